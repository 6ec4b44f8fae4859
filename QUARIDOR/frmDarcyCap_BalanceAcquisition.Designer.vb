<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDarcyCap_BalanceAcquisition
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
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents cboBalanceType As System.Windows.Forms.ComboBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents cboPortName As System.Windows.Forms.ComboBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents cboBaud As System.Windows.Forms.ComboBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents cboDataBits As System.Windows.Forms.ComboBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents cboParity As System.Windows.Forms.ComboBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents cboStopBits As System.Windows.Forms.ComboBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents cboRts As System.Windows.Forms.ComboBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents cboDtr As System.Windows.Forms.ComboBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents txtBytesToRead As System.Windows.Forms.TextBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents txtSendingInstruction As System.Windows.Forms.TextBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents txtBytesToSend As System.Windows.Forms.TextBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.cboBalanceType = New System.Windows.Forms.ComboBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.cboPortName = New System.Windows.Forms.ComboBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.cboBaud = New System.Windows.Forms.ComboBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.cboDataBits = New System.Windows.Forms.ComboBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.cboParity = New System.Windows.Forms.ComboBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.cboStopBits = New System.Windows.Forms.ComboBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.cboRts = New System.Windows.Forms.ComboBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.cboDtr = New System.Windows.Forms.ComboBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.txtBytesToRead = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.txtSendingInstruction = New System.Windows.Forms.TextBox()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.txtBytesToSend = New System.Windows.Forms.TextBox()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'Label1
		Me.Label1.Location = New System.Drawing.Point(12, 15)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(120, 17)
		Me.Label1.Text = "balance model"
		'cboBalanceType
		Me.cboBalanceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBalanceType.Location = New System.Drawing.Point(140, 12)
		Me.cboBalanceType.Name = "cboBalanceType"
		Me.cboBalanceType.Size = New System.Drawing.Size(130, 21)
		Me.cboBalanceType.TabIndex = 0
		'Label2
		Me.Label2.Location = New System.Drawing.Point(12, 42)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(120, 17)
		Me.Label2.Text = "port"
		'cboPortName
		Me.cboPortName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
		Me.cboPortName.Location = New System.Drawing.Point(140, 39)
		Me.cboPortName.Name = "cboPortName"
		Me.cboPortName.Size = New System.Drawing.Size(130, 21)
		Me.cboPortName.TabIndex = 1
		'Label3
		Me.Label3.Location = New System.Drawing.Point(12, 69)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(120, 17)
		Me.Label3.Text = "baud rate"
		'cboBaud
		Me.cboBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboBaud.Location = New System.Drawing.Point(140, 66)
		Me.cboBaud.Name = "cboBaud"
		Me.cboBaud.Size = New System.Drawing.Size(130, 21)
		Me.cboBaud.TabIndex = 2
		'Label4
		Me.Label4.Location = New System.Drawing.Point(12, 96)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(120, 17)
		Me.Label4.Text = "data bits"
		'cboDataBits
		Me.cboDataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDataBits.Location = New System.Drawing.Point(140, 93)
		Me.cboDataBits.Name = "cboDataBits"
		Me.cboDataBits.Size = New System.Drawing.Size(130, 21)
		Me.cboDataBits.TabIndex = 3
		'Label5
		Me.Label5.Location = New System.Drawing.Point(12, 123)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(120, 17)
		Me.Label5.Text = "parity"
		'cboParity
		Me.cboParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboParity.Location = New System.Drawing.Point(140, 120)
		Me.cboParity.Name = "cboParity"
		Me.cboParity.Size = New System.Drawing.Size(130, 21)
		Me.cboParity.TabIndex = 4
		'Label6
		Me.Label6.Location = New System.Drawing.Point(12, 150)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(120, 17)
		Me.Label6.Text = "stop bits"
		'cboStopBits
		Me.cboStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboStopBits.Location = New System.Drawing.Point(140, 147)
		Me.cboStopBits.Name = "cboStopBits"
		Me.cboStopBits.Size = New System.Drawing.Size(130, 21)
		Me.cboStopBits.TabIndex = 5
		'Label7
		Me.Label7.Location = New System.Drawing.Point(12, 177)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(120, 17)
		Me.Label7.Text = "RTS enable"
		'cboRts
		Me.cboRts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboRts.Location = New System.Drawing.Point(140, 174)
		Me.cboRts.Name = "cboRts"
		Me.cboRts.Size = New System.Drawing.Size(130, 21)
		Me.cboRts.TabIndex = 6
		'Label8
		Me.Label8.Location = New System.Drawing.Point(12, 204)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(120, 17)
		Me.Label8.Text = "DTR enable"
		'cboDtr
		Me.cboDtr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDtr.Location = New System.Drawing.Point(140, 201)
		Me.cboDtr.Name = "cboDtr"
		Me.cboDtr.Size = New System.Drawing.Size(130, 21)
		Me.cboDtr.TabIndex = 7
		'Label9
		Me.Label9.Location = New System.Drawing.Point(12, 231)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(120, 17)
		Me.Label9.Text = "bytes to read"
		'txtBytesToRead
		Me.txtBytesToRead.Location = New System.Drawing.Point(140, 228)
		Me.txtBytesToRead.Name = "txtBytesToRead"
		Me.txtBytesToRead.Size = New System.Drawing.Size(130, 21)
		Me.txtBytesToRead.TabIndex = 8
		'Label10
		Me.Label10.Location = New System.Drawing.Point(12, 258)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(120, 17)
		Me.Label10.Text = "instruction sent"
		'txtSendingInstruction
		Me.txtSendingInstruction.Location = New System.Drawing.Point(140, 255)
		Me.txtSendingInstruction.Name = "txtSendingInstruction"
		Me.txtSendingInstruction.Size = New System.Drawing.Size(130, 21)
		Me.txtSendingInstruction.TabIndex = 9
		'Label11
		Me.Label11.Location = New System.Drawing.Point(12, 285)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(120, 17)
		Me.Label11.Text = "or bytes sent (4)"
		'txtBytesToSend
		Me.txtBytesToSend.Location = New System.Drawing.Point(140, 282)
		Me.txtBytesToSend.Name = "txtBytesToSend"
		Me.txtBytesToSend.Size = New System.Drawing.Size(130, 21)
		Me.txtBytesToSend.TabIndex = 10
		'cmdOK
		Me.cmdOK.Location = New System.Drawing.Point(60, 317)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(80, 25)
		Me.cmdOK.TabIndex = 11
		Me.cmdOK.Text = "OK"
		'cmdCancel
		Me.cmdCancel.Location = New System.Drawing.Point(170, 317)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(80, 25)
		Me.cmdCancel.TabIndex = 12
		Me.cmdCancel.Text = "cancel"
		'frmDarcyCap_BalanceAcquisition
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(290, 357)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.cboBalanceType)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.cboPortName)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.cboBaud)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.cboDataBits)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.cboParity)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.cboStopBits)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.cboRts)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.cboDtr)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.txtBytesToRead)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.txtSendingInstruction)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.txtBytesToSend)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdCancel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDarcyCap_BalanceAcquisition"
		Me.Text = "DarcyCap - balance"
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
