<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCentri_Kr_Home
    Inherits System.Windows.Forms.Form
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
    Public WithEvents txtNbPoints_Kr As System.Windows.Forms.TextBox
    Public WithEvents txtHagoortKro As System.Windows.Forms.TextBox
    Public WithEvents txtHagoortN As System.Windows.Forms.TextBox
    Public WithEvents cmdAcceptCoeff As System.Windows.Forms.Button
    Public WithEvents cboSpeed_Cor_Type As System.Windows.Forms.ComboBox
    Public WithEvents check_Speed_Cor As System.Windows.Forms.CheckBox
    Public WithEvents FrameSpeedCorrection As System.Windows.Forms.GroupBox
    Public WithEvents txtFirstPoint As System.Windows.Forms.TextBox
    Public WithEvents cboFirstPoint As System.Windows.Forms.ComboBox
    Public WithEvents txtEndPoints_SatMin As System.Windows.Forms.TextBox
    Public WithEvents txtEndPoints_SatMax As System.Windows.Forms.TextBox
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents cmdAnalytical_Kr As System.Windows.Forms.Button
    Public WithEvents lblInfoKrHagoort As System.Windows.Forms.Label
    Public WithEvents lblFirstPoint As System.Windows.Forms.Label
    Public WithEvents LblSminUnit As System.Windows.Forms.Label
    Public WithEvents LblSmaxUnit As System.Windows.Forms.Label
    Public WithEvents LblSmin As System.Windows.Forms.Label
    Public WithEvents LblSmax As System.Windows.Forms.Label
    Public WithEvents FrameHagoort As System.Windows.Forms.GroupBox
    Public WithEvents LblNbPoints_Kr As System.Windows.Forms.Label
    Public WithEvents LblHagoortKro As System.Windows.Forms.Label
    Public WithEvents LblHagoortN As System.Windows.Forms.Label
    Public WithEvents LblHagoortCoreyCoef As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtNbPoints_Kr = New System.Windows.Forms.TextBox()
        Me.txtHagoortKro = New System.Windows.Forms.TextBox()
        Me.txtHagoortN = New System.Windows.Forms.TextBox()
        Me.cmdAcceptCoeff = New System.Windows.Forms.Button()
        Me.FrameSpeedCorrection = New System.Windows.Forms.GroupBox()
        Me.cboSpeed_Cor_Type = New System.Windows.Forms.ComboBox()
        Me.check_Speed_Cor = New System.Windows.Forms.CheckBox()
        Me.FrameHagoort = New System.Windows.Forms.GroupBox()
        Me.txtFirstPoint = New System.Windows.Forms.TextBox()
        Me.cboFirstPoint = New System.Windows.Forms.ComboBox()
        Me.txtEndPoints_SatMin = New System.Windows.Forms.TextBox()
        Me.txtEndPoints_SatMax = New System.Windows.Forms.TextBox()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.cmdAnalytical_Kr = New System.Windows.Forms.Button()
        Me.lblInfoKrHagoort = New System.Windows.Forms.Label()
        Me.lblFirstPoint = New System.Windows.Forms.Label()
        Me.LblSminUnit = New System.Windows.Forms.Label()
        Me.LblSmaxUnit = New System.Windows.Forms.Label()
        Me.LblSmin = New System.Windows.Forms.Label()
        Me.LblSmax = New System.Windows.Forms.Label()
        Me.LblNbPoints_Kr = New System.Windows.Forms.Label()
        Me.LblHagoortKro = New System.Windows.Forms.Label()
        Me.LblHagoortN = New System.Windows.Forms.Label()
        Me.LblHagoortCoreyCoef = New System.Windows.Forms.Label()
        Me.FrameSpeedCorrection.SuspendLayout()
        Me.FrameHagoort.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNbPoints_Kr
        '
        Me.txtNbPoints_Kr.AcceptsReturn = True
        Me.txtNbPoints_Kr.BackColor = System.Drawing.SystemColors.Window
        Me.txtNbPoints_Kr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNbPoints_Kr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNbPoints_Kr.Location = New System.Drawing.Point(324, 124)
        Me.txtNbPoints_Kr.MaxLength = 0
        Me.txtNbPoints_Kr.Name = "txtNbPoints_Kr"
        Me.txtNbPoints_Kr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNbPoints_Kr.Size = New System.Drawing.Size(33, 20)
        Me.txtNbPoints_Kr.TabIndex = 20
        Me.txtNbPoints_Kr.TabStop = False
        Me.txtNbPoints_Kr.Text = "1000"
        Me.txtNbPoints_Kr.Visible = False
        '
        'txtHagoortKro
        '
        Me.txtHagoortKro.AcceptsReturn = True
        Me.txtHagoortKro.BackColor = System.Drawing.SystemColors.Window
        Me.txtHagoortKro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHagoortKro.Enabled = False
        Me.txtHagoortKro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHagoortKro.Location = New System.Drawing.Point(272, 56)
        Me.txtHagoortKro.MaxLength = 0
        Me.txtHagoortKro.Name = "txtHagoortKro"
        Me.txtHagoortKro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHagoortKro.Size = New System.Drawing.Size(45, 20)
        Me.txtHagoortKro.TabIndex = 14
        Me.txtHagoortKro.TabStop = False
        Me.txtHagoortKro.Text = "Text1"
        '
        'txtHagoortN
        '
        Me.txtHagoortN.AcceptsReturn = True
        Me.txtHagoortN.BackColor = System.Drawing.SystemColors.Window
        Me.txtHagoortN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHagoortN.Enabled = False
        Me.txtHagoortN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHagoortN.Location = New System.Drawing.Point(348, 56)
        Me.txtHagoortN.MaxLength = 0
        Me.txtHagoortN.Name = "txtHagoortN"
        Me.txtHagoortN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHagoortN.Size = New System.Drawing.Size(33, 20)
        Me.txtHagoortN.TabIndex = 16
        Me.txtHagoortN.TabStop = False
        Me.txtHagoortN.Text = "Text1"
        '
        'cmdAcceptCoeff
        '
        Me.cmdAcceptCoeff.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAcceptCoeff.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAcceptCoeff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAcceptCoeff.Location = New System.Drawing.Point(272, 84)
        Me.cmdAcceptCoeff.Name = "cmdAcceptCoeff"
        Me.cmdAcceptCoeff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAcceptCoeff.Size = New System.Drawing.Size(77, 21)
        Me.cmdAcceptCoeff.TabIndex = 18
        Me.cmdAcceptCoeff.TabStop = False
        Me.cmdAcceptCoeff.Text = "Accept coeff."
        Me.cmdAcceptCoeff.UseVisualStyleBackColor = False
        '
        'FrameSpeedCorrection
        '
        Me.FrameSpeedCorrection.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameSpeedCorrection.Controls.Add(Me.cboSpeed_Cor_Type)
        Me.FrameSpeedCorrection.Controls.Add(Me.check_Speed_Cor)
        Me.FrameSpeedCorrection.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.FrameSpeedCorrection.Location = New System.Drawing.Point(8, 176)
        Me.FrameSpeedCorrection.Name = "FrameSpeedCorrection"
        Me.FrameSpeedCorrection.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameSpeedCorrection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameSpeedCorrection.Size = New System.Drawing.Size(169, 73)
        Me.FrameSpeedCorrection.TabIndex = 21
        Me.FrameSpeedCorrection.TabStop = False
        Me.FrameSpeedCorrection.Text = "Speed correction"
        '
        'cboSpeed_Cor_Type
        '
        Me.cboSpeed_Cor_Type.BackColor = System.Drawing.SystemColors.Window
        Me.cboSpeed_Cor_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSpeed_Cor_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSpeed_Cor_Type.Items.AddRange(New Object() {"No available P(<S>)"})
        Me.cboSpeed_Cor_Type.Location = New System.Drawing.Point(12, 16)
        Me.cboSpeed_Cor_Type.Name = "cboSpeed_Cor_Type"
        Me.cboSpeed_Cor_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSpeed_Cor_Type.Size = New System.Drawing.Size(145, 21)
        Me.cboSpeed_Cor_Type.TabIndex = 22
        Me.cboSpeed_Cor_Type.Text = "No available P(<S>)"
        '
        'check_Speed_Cor
        '
        Me.check_Speed_Cor.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.check_Speed_Cor.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.check_Speed_Cor.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_Speed_Cor.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.check_Speed_Cor.Location = New System.Drawing.Point(44, 48)
        Me.check_Speed_Cor.Name = "check_Speed_Cor"
        Me.check_Speed_Cor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_Speed_Cor.Size = New System.Drawing.Size(73, 19)
        Me.check_Speed_Cor.TabIndex = 23
        Me.check_Speed_Cor.Text = "Activated"
        Me.check_Speed_Cor.UseVisualStyleBackColor = False
        '
        'FrameHagoort
        '
        Me.FrameHagoort.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.FrameHagoort.Controls.Add(Me.txtFirstPoint)
        Me.FrameHagoort.Controls.Add(Me.cboFirstPoint)
        Me.FrameHagoort.Controls.Add(Me.txtEndPoints_SatMin)
        Me.FrameHagoort.Controls.Add(Me.txtEndPoints_SatMax)
        Me.FrameHagoort.Controls.Add(Me.cmdAccept)
        Me.FrameHagoort.Controls.Add(Me.cmdAnalytical_Kr)
        Me.FrameHagoort.Controls.Add(Me.lblInfoKrHagoort)
        Me.FrameHagoort.Controls.Add(Me.lblFirstPoint)
        Me.FrameHagoort.Controls.Add(Me.LblSminUnit)
        Me.FrameHagoort.Controls.Add(Me.LblSmaxUnit)
        Me.FrameHagoort.Controls.Add(Me.LblSmin)
        Me.FrameHagoort.Controls.Add(Me.LblSmax)
        Me.FrameHagoort.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.FrameHagoort.Location = New System.Drawing.Point(8, 8)
        Me.FrameHagoort.Name = "FrameHagoort"
        Me.FrameHagoort.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameHagoort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameHagoort.Size = New System.Drawing.Size(169, 163)
        Me.FrameHagoort.TabIndex = 0
        Me.FrameHagoort.TabStop = False
        Me.FrameHagoort.Text = "Hagoort"
        '
        'txtFirstPoint
        '
        Me.txtFirstPoint.AcceptsReturn = True
        Me.txtFirstPoint.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstPoint.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstPoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstPoint.Location = New System.Drawing.Point(72, 92)
        Me.txtFirstPoint.MaxLength = 0
        Me.txtFirstPoint.Name = "txtFirstPoint"
        Me.txtFirstPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstPoint.Size = New System.Drawing.Size(81, 20)
        Me.txtFirstPoint.TabIndex = 9
        '
        'cboFirstPoint
        '
        Me.cboFirstPoint.BackColor = System.Drawing.SystemColors.Window
        Me.cboFirstPoint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFirstPoint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFirstPoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFirstPoint.Location = New System.Drawing.Point(72, 68)
        Me.cboFirstPoint.Name = "cboFirstPoint"
        Me.cboFirstPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFirstPoint.Size = New System.Drawing.Size(81, 21)
        Me.cboFirstPoint.TabIndex = 8
        '
        'txtEndPoints_SatMin
        '
        Me.txtEndPoints_SatMin.AcceptsReturn = True
        Me.txtEndPoints_SatMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtEndPoints_SatMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEndPoints_SatMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEndPoints_SatMin.Location = New System.Drawing.Point(58, 15)
        Me.txtEndPoints_SatMin.MaxLength = 0
        Me.txtEndPoints_SatMin.Name = "txtEndPoints_SatMin"
        Me.txtEndPoints_SatMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEndPoints_SatMin.Size = New System.Drawing.Size(65, 20)
        Me.txtEndPoints_SatMin.TabIndex = 2
        Me.txtEndPoints_SatMin.TabStop = False
        Me.txtEndPoints_SatMin.Text = "Text1"
        '
        'txtEndPoints_SatMax
        '
        Me.txtEndPoints_SatMax.AcceptsReturn = True
        Me.txtEndPoints_SatMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtEndPoints_SatMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEndPoints_SatMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEndPoints_SatMax.Location = New System.Drawing.Point(58, 39)
        Me.txtEndPoints_SatMax.MaxLength = 0
        Me.txtEndPoints_SatMax.Name = "txtEndPoints_SatMax"
        Me.txtEndPoints_SatMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEndPoints_SatMax.Size = New System.Drawing.Size(65, 20)
        Me.txtEndPoints_SatMax.TabIndex = 5
        Me.txtEndPoints_SatMax.TabStop = False
        Me.txtEndPoints_SatMax.Text = "Text1"
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(88, 134)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(73, 21)
        Me.cmdAccept.TabIndex = 12
        Me.cmdAccept.Text = "Accept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'cmdAnalytical_Kr
        '
        Me.cmdAnalytical_Kr.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnalytical_Kr.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnalytical_Kr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnalytical_Kr.Location = New System.Drawing.Point(8, 134)
        Me.cmdAnalytical_Kr.Name = "cmdAnalytical_Kr"
        Me.cmdAnalytical_Kr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnalytical_Kr.Size = New System.Drawing.Size(73, 21)
        Me.cmdAnalytical_Kr.TabIndex = 11
        Me.cmdAnalytical_Kr.Text = "Analytical Kr"
        Me.cmdAnalytical_Kr.UseVisualStyleBackColor = False
        '
        'lblInfoKrHagoort
        '
        Me.lblInfoKrHagoort.BackColor = System.Drawing.Color.Transparent
        Me.lblInfoKrHagoort.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfoKrHagoort.ForeColor = System.Drawing.Color.White
        Me.lblInfoKrHagoort.Location = New System.Drawing.Point(16, 114)
        Me.lblInfoKrHagoort.Name = "lblInfoKrHagoort"
        Me.lblInfoKrHagoort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfoKrHagoort.Size = New System.Drawing.Size(141, 13)
        Me.lblInfoKrHagoort.TabIndex = 10
        Me.lblInfoKrHagoort.Text = "speed from the last block time"
        Me.lblInfoKrHagoort.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblFirstPoint
        '
        Me.lblFirstPoint.BackColor = System.Drawing.Color.Transparent
        Me.lblFirstPoint.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirstPoint.ForeColor = System.Drawing.Color.White
        Me.lblFirstPoint.Location = New System.Drawing.Point(8, 70)
        Me.lblFirstPoint.Name = "lblFirstPoint"
        Me.lblFirstPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirstPoint.Size = New System.Drawing.Size(61, 17)
        Me.lblFirstPoint.TabIndex = 7
        Me.lblFirstPoint.Text = "Kr(Smin)"
        '
        'LblSminUnit
        '
        Me.LblSminUnit.AutoSize = True
        Me.LblSminUnit.BackColor = System.Drawing.Color.Transparent
        Me.LblSminUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSminUnit.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.LblSminUnit.Location = New System.Drawing.Point(127, 16)
        Me.LblSminUnit.Name = "LblSminUnit"
        Me.LblSminUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSminUnit.Size = New System.Drawing.Size(34, 13)
        Me.LblSminUnit.TabIndex = 3
        Me.LblSminUnit.Text = "(frac.)"
        '
        'LblSmaxUnit
        '
        Me.LblSmaxUnit.AutoSize = True
        Me.LblSmaxUnit.BackColor = System.Drawing.Color.Transparent
        Me.LblSmaxUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSmaxUnit.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.LblSmaxUnit.Location = New System.Drawing.Point(127, 40)
        Me.LblSmaxUnit.Name = "LblSmaxUnit"
        Me.LblSmaxUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSmaxUnit.Size = New System.Drawing.Size(34, 13)
        Me.LblSmaxUnit.TabIndex = 6
        Me.LblSmaxUnit.Text = "(frac.)"
        '
        'LblSmin
        '
        Me.LblSmin.AutoSize = True
        Me.LblSmin.BackColor = System.Drawing.Color.Transparent
        Me.LblSmin.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSmin.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.LblSmin.Location = New System.Drawing.Point(8, 16)
        Me.LblSmin.Name = "LblSmin"
        Me.LblSmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSmin.Size = New System.Drawing.Size(30, 13)
        Me.LblSmin.TabIndex = 1
        Me.LblSmin.Text = "Smin"
        '
        'LblSmax
        '
        Me.LblSmax.BackColor = System.Drawing.Color.Transparent
        Me.LblSmax.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSmax.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.LblSmax.Location = New System.Drawing.Point(8, 40)
        Me.LblSmax.Name = "LblSmax"
        Me.LblSmax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSmax.Size = New System.Drawing.Size(33, 17)
        Me.LblSmax.TabIndex = 4
        Me.LblSmax.Text = "Smax"
        '
        'LblNbPoints_Kr
        '
        Me.LblNbPoints_Kr.BackColor = System.Drawing.Color.Transparent
        Me.LblNbPoints_Kr.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblNbPoints_Kr.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.LblNbPoints_Kr.Location = New System.Drawing.Point(228, 120)
        Me.LblNbPoints_Kr.Name = "LblNbPoints_Kr"
        Me.LblNbPoints_Kr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblNbPoints_Kr.Size = New System.Drawing.Size(89, 33)
        Me.LblNbPoints_Kr.TabIndex = 19
        Me.LblNbPoints_Kr.Text = "Nb of points for calculation (1000)"
        Me.LblNbPoints_Kr.Visible = False
        '
        'LblHagoortKro
        '
        Me.LblHagoortKro.BackColor = System.Drawing.Color.Transparent
        Me.LblHagoortKro.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHagoortKro.ForeColor = System.Drawing.Color.White
        Me.LblHagoortKro.Location = New System.Drawing.Point(232, 57)
        Me.LblHagoortKro.Name = "LblHagoortKro"
        Me.LblHagoortKro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblHagoortKro.Size = New System.Drawing.Size(41, 17)
        Me.LblHagoortKro.TabIndex = 15
        Me.LblHagoortKro.Text = "Kr max"
        '
        'LblHagoortN
        '
        Me.LblHagoortN.BackColor = System.Drawing.Color.Transparent
        Me.LblHagoortN.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHagoortN.ForeColor = System.Drawing.Color.White
        Me.LblHagoortN.Location = New System.Drawing.Point(336, 57)
        Me.LblHagoortN.Name = "LblHagoortN"
        Me.LblHagoortN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblHagoortN.Size = New System.Drawing.Size(13, 17)
        Me.LblHagoortN.TabIndex = 17
        Me.LblHagoortN.Text = "n"
        '
        'LblHagoortCoreyCoef
        '
        Me.LblHagoortCoreyCoef.BackColor = System.Drawing.Color.Transparent
        Me.LblHagoortCoreyCoef.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblHagoortCoreyCoef.ForeColor = System.Drawing.Color.White
        Me.LblHagoortCoreyCoef.Location = New System.Drawing.Point(232, 36)
        Me.LblHagoortCoreyCoef.Name = "LblHagoortCoreyCoef"
        Me.LblHagoortCoreyCoef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblHagoortCoreyCoef.Size = New System.Drawing.Size(133, 17)
        Me.LblHagoortCoreyCoef.TabIndex = 13
        Me.LblHagoortCoreyCoef.Text = " Hagoort Corey coefficients:"
        '
        'frmCentri_Kr_Home
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(462, 282)
        Me.Controls.Add(Me.txtNbPoints_Kr)
        Me.Controls.Add(Me.txtHagoortKro)
        Me.Controls.Add(Me.txtHagoortN)
        Me.Controls.Add(Me.cmdAcceptCoeff)
        Me.Controls.Add(Me.FrameSpeedCorrection)
        Me.Controls.Add(Me.FrameHagoort)
        Me.Controls.Add(Me.LblNbPoints_Kr)
        Me.Controls.Add(Me.LblHagoortKro)
        Me.Controls.Add(Me.LblHagoortN)
        Me.Controls.Add(Me.LblHagoortCoreyCoef)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCentri_Kr_Home"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "85"
        Me.Text = "centri Kr "
        Me.FrameSpeedCorrection.ResumeLayout(False)
        Me.FrameHagoort.ResumeLayout(False)
        Me.FrameHagoort.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
