<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Fit_Bounds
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
    Public WithEvents cmdValidate_LogX As System.Windows.Forms.Button
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Text8 As System.Windows.Forms.TextBox
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents Text10 As System.Windows.Forms.TextBox
    Public WithEvents Text11 As System.Windows.Forms.TextBox
    Public WithEvents Text12 As System.Windows.Forms.TextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdDefault_LogX As System.Windows.Forms.Button
    Public WithEvents txtLogX_Eps_Low As System.Windows.Forms.TextBox
    Public WithEvents txtLogX_Eps_Up As System.Windows.Forms.TextBox
    Public WithEvents txtLogX_B_Up As System.Windows.Forms.TextBox
    Public WithEvents txtLogX_B_Low As System.Windows.Forms.TextBox
    Public WithEvents txtLogX_A_Up As System.Windows.Forms.TextBox
    Public WithEvents txtLogX_A_Low As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents _Label4_1 As System.Windows.Forms.Label
    Public WithEvents frameLoxXFit As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public Label4() As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdValidate_LogX = New System.Windows.Forms.Button()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Text7 = New System.Windows.Forms.TextBox()
        Me.Text8 = New System.Windows.Forms.TextBox()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Text10 = New System.Windows.Forms.TextBox()
        Me.Text11 = New System.Windows.Forms.TextBox()
        Me.Text12 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.Text3 = New System.Windows.Forms.TextBox()
        Me.Text4 = New System.Windows.Forms.TextBox()
        Me.Text5 = New System.Windows.Forms.TextBox()
        Me.Text6 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.frameLoxXFit = New System.Windows.Forms.GroupBox()
        Me.cmdDefault_LogX = New System.Windows.Forms.Button()
        Me.txtLogX_Eps_Low = New System.Windows.Forms.TextBox()
        Me.txtLogX_Eps_Up = New System.Windows.Forms.TextBox()
        Me.txtLogX_B_Up = New System.Windows.Forms.TextBox()
        Me.txtLogX_B_Low = New System.Windows.Forms.TextBox()
        Me.txtLogX_A_Up = New System.Windows.Forms.TextBox()
        Me.txtLogX_A_Low = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me._Label4_1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frameLoxXFit.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdValidate_LogX
        '
        Me.cmdValidate_LogX.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate_LogX.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate_LogX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate_LogX.Location = New System.Drawing.Point(96, 360)
        Me.cmdValidate_LogX.Name = "cmdValidate_LogX"
        Me.cmdValidate_LogX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate_LogX.Size = New System.Drawing.Size(65, 33)
        Me.cmdValidate_LogX.TabIndex = 38
        Me.cmdValidate_LogX.Text = "validate"
        Me.cmdValidate_LogX.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Text7)
        Me.Frame4.Controls.Add(Me.Text8)
        Me.Frame4.Controls.Add(Me.Text9)
        Me.Frame4.Controls.Add(Me.Text10)
        Me.Frame4.Controls.Add(Me.Text11)
        Me.Frame4.Controls.Add(Me.Text12)
        Me.Frame4.Controls.Add(Me.Label18)
        Me.Frame4.Controls.Add(Me.Label19)
        Me.Frame4.Controls.Add(Me.Label20)
        Me.Frame4.Controls.Add(Me.Label22)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(240, 16)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(209, 137)
        Me.Frame4.TabIndex = 25
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "bounds for automatic fit"
        '
        'Text7
        '
        Me.Text7.AcceptsReturn = True
        Me.Text7.BackColor = System.Drawing.SystemColors.Window
        Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text7.Location = New System.Drawing.Point(96, 80)
        Me.Text7.MaxLength = 0
        Me.Text7.Name = "Text7"
        Me.Text7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text7.Size = New System.Drawing.Size(49, 22)
        Me.Text7.TabIndex = 31
        Me.Text7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text8
        '
        Me.Text8.AcceptsReturn = True
        Me.Text8.BackColor = System.Drawing.SystemColors.Window
        Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text8.Location = New System.Drawing.Point(152, 80)
        Me.Text8.MaxLength = 0
        Me.Text8.Name = "Text8"
        Me.Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text8.Size = New System.Drawing.Size(49, 22)
        Me.Text8.TabIndex = 30
        Me.Text8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text9
        '
        Me.Text9.AcceptsReturn = True
        Me.Text9.BackColor = System.Drawing.SystemColors.Window
        Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text9.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text9.Location = New System.Drawing.Point(96, 104)
        Me.Text9.MaxLength = 0
        Me.Text9.Name = "Text9"
        Me.Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text9.Size = New System.Drawing.Size(49, 22)
        Me.Text9.TabIndex = 29
        Me.Text9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text10
        '
        Me.Text10.AcceptsReturn = True
        Me.Text10.BackColor = System.Drawing.SystemColors.Window
        Me.Text10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text10.Location = New System.Drawing.Point(152, 104)
        Me.Text10.MaxLength = 0
        Me.Text10.Name = "Text10"
        Me.Text10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text10.Size = New System.Drawing.Size(49, 22)
        Me.Text10.TabIndex = 28
        Me.Text10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text11
        '
        Me.Text11.AcceptsReturn = True
        Me.Text11.BackColor = System.Drawing.SystemColors.Window
        Me.Text11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text11.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text11.Location = New System.Drawing.Point(152, 56)
        Me.Text11.MaxLength = 0
        Me.Text11.Name = "Text11"
        Me.Text11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text11.Size = New System.Drawing.Size(49, 22)
        Me.Text11.TabIndex = 27
        Me.Text11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text12
        '
        Me.Text12.AcceptsReturn = True
        Me.Text12.BackColor = System.Drawing.SystemColors.Window
        Me.Text12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text12.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text12.Location = New System.Drawing.Point(96, 56)
        Me.Text12.MaxLength = 0
        Me.Text12.Name = "Text12"
        Me.Text12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text12.Size = New System.Drawing.Size(49, 22)
        Me.Text12.TabIndex = 26
        Me.Text12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(81, 17)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "permeability"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(65, 30)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "inital gas sat unit (0.00)"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(112, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(81, 17)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "low         up"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 56)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(81, 17)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "ouside gas vol."
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Text2)
        Me.Frame1.Controls.Add(Me.Text3)
        Me.Frame1.Controls.Add(Me.Text4)
        Me.Frame1.Controls.Add(Me.Text5)
        Me.Frame1.Controls.Add(Me.Text6)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(240, 160)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(209, 137)
        Me.Frame1.TabIndex = 13
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "bounds for automatic fit"
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(96, 80)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(49, 22)
        Me.Text1.TabIndex = 19
        Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(152, 80)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(49, 22)
        Me.Text2.TabIndex = 18
        Me.Text2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text3
        '
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.SystemColors.Window
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(96, 104)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = "Text3"
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(49, 22)
        Me.Text3.TabIndex = 17
        Me.Text3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text4
        '
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.SystemColors.Window
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(152, 104)
        Me.Text4.MaxLength = 0
        Me.Text4.Name = "Text4"
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(49, 22)
        Me.Text4.TabIndex = 16
        Me.Text4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text5
        '
        Me.Text5.AcceptsReturn = True
        Me.Text5.BackColor = System.Drawing.SystemColors.Window
        Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text5.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text5.Location = New System.Drawing.Point(152, 56)
        Me.Text5.MaxLength = 0
        Me.Text5.Name = "Text5"
        Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text5.Size = New System.Drawing.Size(49, 22)
        Me.Text5.TabIndex = 15
        Me.Text5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text6
        '
        Me.Text6.AcceptsReturn = True
        Me.Text6.BackColor = System.Drawing.SystemColors.Window
        Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6.Location = New System.Drawing.Point(96, 56)
        Me.Text6.MaxLength = 0
        Me.Text6.Name = "Text6"
        Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text6.Size = New System.Drawing.Size(49, 22)
        Me.Text6.TabIndex = 14
        Me.Text6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(81, 17)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "permeability"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(81, 33)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "inital gas sat unit (0.00)"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(112, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(81, 17)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "low         up"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(40, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(121, 17)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "fraction of initial value"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(81, 17)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "ouside gas vol."
        '
        'frameLoxXFit
        '
        Me.frameLoxXFit.BackColor = System.Drawing.SystemColors.Control
        Me.frameLoxXFit.Controls.Add(Me.cmdDefault_LogX)
        Me.frameLoxXFit.Controls.Add(Me.txtLogX_Eps_Low)
        Me.frameLoxXFit.Controls.Add(Me.txtLogX_Eps_Up)
        Me.frameLoxXFit.Controls.Add(Me.txtLogX_B_Up)
        Me.frameLoxXFit.Controls.Add(Me.txtLogX_B_Low)
        Me.frameLoxXFit.Controls.Add(Me.txtLogX_A_Up)
        Me.frameLoxXFit.Controls.Add(Me.txtLogX_A_Low)
        Me.frameLoxXFit.Controls.Add(Me.Label1)
        Me.frameLoxXFit.Controls.Add(Me.Label3)
        Me.frameLoxXFit.Controls.Add(Me.Label10)
        Me.frameLoxXFit.Controls.Add(Me.Label11)
        Me.frameLoxXFit.Controls.Add(Me.Label12)
        Me.frameLoxXFit.Controls.Add(Me.Label13)
        Me.frameLoxXFit.Controls.Add(Me._Label4_1)
        Me.frameLoxXFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameLoxXFit.Location = New System.Drawing.Point(0, 64)
        Me.frameLoxXFit.Name = "frameLoxXFit"
        Me.frameLoxXFit.Padding = New System.Windows.Forms.Padding(0)
        Me.frameLoxXFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameLoxXFit.Size = New System.Drawing.Size(225, 241)
        Me.frameLoxXFit.TabIndex = 0
        Me.frameLoxXFit.TabStop = False
        Me.frameLoxXFit.Text = "Y = a.LN(X*/1-X*) + b"
        '
        'cmdDefault_LogX
        '
        Me.cmdDefault_LogX.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefault_LogX.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefault_LogX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefault_LogX.Location = New System.Drawing.Point(88, 200)
        Me.cmdDefault_LogX.Name = "cmdDefault_LogX"
        Me.cmdDefault_LogX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefault_LogX.Size = New System.Drawing.Size(57, 25)
        Me.cmdDefault_LogX.TabIndex = 37
        Me.cmdDefault_LogX.Text = "default"
        Me.cmdDefault_LogX.UseVisualStyleBackColor = False
        '
        'txtLogX_Eps_Low
        '
        Me.txtLogX_Eps_Low.AcceptsReturn = True
        Me.txtLogX_Eps_Low.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogX_Eps_Low.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogX_Eps_Low.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogX_Eps_Low.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogX_Eps_Low.Location = New System.Drawing.Point(48, 64)
        Me.txtLogX_Eps_Low.MaxLength = 0
        Me.txtLogX_Eps_Low.Name = "txtLogX_Eps_Low"
        Me.txtLogX_Eps_Low.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogX_Eps_Low.Size = New System.Drawing.Size(65, 22)
        Me.txtLogX_Eps_Low.TabIndex = 6
        Me.txtLogX_Eps_Low.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLogX_Eps_Up
        '
        Me.txtLogX_Eps_Up.AcceptsReturn = True
        Me.txtLogX_Eps_Up.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogX_Eps_Up.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogX_Eps_Up.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogX_Eps_Up.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogX_Eps_Up.Location = New System.Drawing.Point(128, 64)
        Me.txtLogX_Eps_Up.MaxLength = 0
        Me.txtLogX_Eps_Up.Name = "txtLogX_Eps_Up"
        Me.txtLogX_Eps_Up.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogX_Eps_Up.Size = New System.Drawing.Size(73, 22)
        Me.txtLogX_Eps_Up.TabIndex = 5
        Me.txtLogX_Eps_Up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLogX_B_Up
        '
        Me.txtLogX_B_Up.AcceptsReturn = True
        Me.txtLogX_B_Up.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogX_B_Up.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogX_B_Up.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogX_B_Up.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogX_B_Up.Location = New System.Drawing.Point(128, 144)
        Me.txtLogX_B_Up.MaxLength = 0
        Me.txtLogX_B_Up.Name = "txtLogX_B_Up"
        Me.txtLogX_B_Up.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogX_B_Up.Size = New System.Drawing.Size(73, 22)
        Me.txtLogX_B_Up.TabIndex = 4
        Me.txtLogX_B_Up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLogX_B_Low
        '
        Me.txtLogX_B_Low.AcceptsReturn = True
        Me.txtLogX_B_Low.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogX_B_Low.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogX_B_Low.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogX_B_Low.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogX_B_Low.Location = New System.Drawing.Point(48, 144)
        Me.txtLogX_B_Low.MaxLength = 0
        Me.txtLogX_B_Low.Name = "txtLogX_B_Low"
        Me.txtLogX_B_Low.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogX_B_Low.Size = New System.Drawing.Size(65, 22)
        Me.txtLogX_B_Low.TabIndex = 3
        Me.txtLogX_B_Low.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLogX_A_Up
        '
        Me.txtLogX_A_Up.AcceptsReturn = True
        Me.txtLogX_A_Up.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogX_A_Up.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogX_A_Up.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogX_A_Up.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogX_A_Up.Location = New System.Drawing.Point(128, 120)
        Me.txtLogX_A_Up.MaxLength = 0
        Me.txtLogX_A_Up.Name = "txtLogX_A_Up"
        Me.txtLogX_A_Up.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogX_A_Up.Size = New System.Drawing.Size(73, 22)
        Me.txtLogX_A_Up.TabIndex = 2
        Me.txtLogX_A_Up.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLogX_A_Low
        '
        Me.txtLogX_A_Low.AcceptsReturn = True
        Me.txtLogX_A_Low.BackColor = System.Drawing.SystemColors.Window
        Me.txtLogX_A_Low.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogX_A_Low.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogX_A_Low.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLogX_A_Low.Location = New System.Drawing.Point(48, 120)
        Me.txtLogX_A_Low.MaxLength = 0
        Me.txtLogX_A_Low.Name = "txtLogX_A_Low"
        Me.txtLogX_A_Low.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogX_A_Low.Size = New System.Drawing.Size(65, 22)
        Me.txtLogX_A_Low.TabIndex = 1
        Me.txtLogX_A_Low.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(64, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(121, 17)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "e :  absolute value"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(41, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "e"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(24, 176)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(169, 17)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "bounds on a and b : fraction of a"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(193, 17)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "bounds     low                up"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 144)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(33, 17)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "b"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 120)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(41, 17)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "a"
        '
        '_Label4_1
        '
        Me._Label4_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_1.Location = New System.Drawing.Point(56, 24)
        Me._Label4_1.Name = "_Label4_1"
        Me._Label4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_1.Size = New System.Drawing.Size(137, 25)
        Me._Label4_1.TabIndex = 7
        Me._Label4_1.Text = "X*=(X+e)/(1-X+e)"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(177, 33)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "bounds for fit"
        '
        'frmGEN_Fit_Bounds
        '
        Me.AcceptButton = Me.cmdValidate_LogX
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(452, 405)
        Me.Controls.Add(Me.cmdValidate_LogX)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.frameLoxXFit)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Fit_Bounds"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "28"
        Me.Text = "'ai"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.frameLoxXFit.ResumeLayout(False)
        Me.frameLoxXFit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
