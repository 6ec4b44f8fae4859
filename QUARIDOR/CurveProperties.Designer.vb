<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CurveProperties
    Inherits System.Windows.Forms.UserControl
#Region "Windows Form Designer generated code "
	'UserControl overrides dispose to clean up the component list.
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
	Friend WithEvents cmdValidate As System.Windows.Forms.Button
	Friend WithEvents ImageListSymbol As System.Windows.Forms.ImageList
	Friend WithEvents cboSymStyle As System.Windows.Forms.ComboBox
	Friend WithEvents cboLineStyle As System.Windows.Forms.ComboBox
    Friend WithEvents lblSymColor As System.Windows.Forms.Label
    Friend WithEvents lblLineColor As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CurveProperties))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.ImageListSymbol = New System.Windows.Forms.ImageList(Me.components)
        Me.cboSymStyle = New System.Windows.Forms.ComboBox()
        Me.cboLineStyle = New System.Windows.Forms.ComboBox()
        Me.lblSymColor = New System.Windows.Forms.Label()
        Me.lblLineColor = New System.Windows.Forms.Label()
        Me.txtLineSize = New System.Windows.Forms.NumericUpDown()
        Me.txtSymSize = New System.Windows.Forms.NumericUpDown()
        Me.CommonDialogColorColor = New System.Windows.Forms.ColorDialog()
        Me.SymbolCombo = New System.Windows.Forms.ComboBox()
        CType(Me.txtLineSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSymSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.CausesValidation = False
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(76, 80)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(65, 21)
        Me.cmdValidate.TabIndex = 7
        Me.cmdValidate.Text = "Validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        Me.cmdValidate.Visible = False
        '
        'ImageListSymbol
        '
        Me.ImageListSymbol.ImageStream = CType(resources.GetObject("ImageListSymbol.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListSymbol.TransparentColor = System.Drawing.Color.White
        Me.ImageListSymbol.Images.SetKeyName(0, "")
        Me.ImageListSymbol.Images.SetKeyName(1, "")
        Me.ImageListSymbol.Images.SetKeyName(2, "")
        Me.ImageListSymbol.Images.SetKeyName(3, "")
        Me.ImageListSymbol.Images.SetKeyName(4, "")
        Me.ImageListSymbol.Images.SetKeyName(5, "")
        Me.ImageListSymbol.Images.SetKeyName(6, "")
        Me.ImageListSymbol.Images.SetKeyName(7, "")
        Me.ImageListSymbol.Images.SetKeyName(8, "")
        Me.ImageListSymbol.Images.SetKeyName(9, "")
        Me.ImageListSymbol.Images.SetKeyName(10, "")
        '
        'cboSymStyle
        '
        Me.cboSymStyle.BackColor = System.Drawing.SystemColors.Window
        Me.cboSymStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSymStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSymStyle.Items.AddRange(New Object() {"nothing", "square", "triangle", "down triangle", "cross", "diagonal cross", "circle"})
        Me.cboSymStyle.Location = New System.Drawing.Point(156, 80)
        Me.cboSymStyle.Name = "cboSymStyle"
        Me.cboSymStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSymStyle.Size = New System.Drawing.Size(69, 21)
        Me.cboSymStyle.TabIndex = 3
        Me.cboSymStyle.Text = "nothing"
        '
        'cboLineStyle
        '
        Me.cboLineStyle.BackColor = System.Drawing.SystemColors.Window
        Me.cboLineStyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLineStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLineStyle.Items.AddRange(New Object() {"solid", "dash", "dot", "dash dot", "dash dot dot"})
        Me.cboLineStyle.Location = New System.Drawing.Point(0, 1)
        Me.cboLineStyle.Name = "cboLineStyle"
        Me.cboLineStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLineStyle.Size = New System.Drawing.Size(57, 21)
        Me.cboLineStyle.TabIndex = 0
        Me.cboLineStyle.Text = "solid"
        '
        'lblSymColor
        '
        Me.lblSymColor.BackColor = System.Drawing.Color.Blue
        Me.lblSymColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSymColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSymColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSymColor.Location = New System.Drawing.Point(204, 0)
        Me.lblSymColor.Name = "lblSymColor"
        Me.lblSymColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSymColor.Size = New System.Drawing.Size(17, 21)
        Me.lblSymColor.TabIndex = 5
        '
        'lblLineColor
        '
        Me.lblLineColor.BackColor = System.Drawing.Color.Blue
        Me.lblLineColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLineColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLineColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLineColor.Location = New System.Drawing.Point(96, 0)
        Me.lblLineColor.Name = "lblLineColor"
        Me.lblLineColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLineColor.Size = New System.Drawing.Size(17, 21)
        Me.lblLineColor.TabIndex = 2
        '
        'txtLineSize
        '
        Me.txtLineSize.Location = New System.Drawing.Point(63, 1)
        Me.txtLineSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtLineSize.Name = "txtLineSize"
        Me.txtLineSize.Size = New System.Drawing.Size(31, 20)
        Me.txtLineSize.TabIndex = 10
        Me.txtLineSize.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'txtSymSize
        '
        Me.txtSymSize.Location = New System.Drawing.Point(171, 0)
        Me.txtSymSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSymSize.Name = "txtSymSize"
        Me.txtSymSize.Size = New System.Drawing.Size(31, 20)
        Me.txtSymSize.TabIndex = 11
        Me.txtSymSize.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'CommonDialogColorColor
        '
        Me.CommonDialogColorColor.SolidColorOnly = True
        '
        'SymbolCombo
        '
        Me.SymbolCombo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.SymbolCombo.FormattingEnabled = True
        Me.SymbolCombo.ItemHeight = 16
        Me.SymbolCombo.Location = New System.Drawing.Point(119, 0)
        Me.SymbolCombo.Margin = New System.Windows.Forms.Padding(0)
        Me.SymbolCombo.MaxDropDownItems = 6
        Me.SymbolCombo.Name = "SymbolCombo"
        Me.SymbolCombo.Size = New System.Drawing.Size(46, 22)
        Me.SymbolCombo.TabIndex = 12
        '
        'CurveProperties
        '
        Me.Controls.Add(Me.SymbolCombo)
        Me.Controls.Add(Me.txtSymSize)
        Me.Controls.Add(Me.txtLineSize)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.cboSymStyle)
        Me.Controls.Add(Me.cboLineStyle)
        Me.Controls.Add(Me.lblSymColor)
        Me.Controls.Add(Me.lblLineColor)
        Me.Name = "CurveProperties"
        Me.Size = New System.Drawing.Size(230, 23)
        CType(Me.txtLineSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSymSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents txtLineSize As System.Windows.Forms.NumericUpDown
    Private WithEvents txtSymSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents SymbolCombo As System.Windows.Forms.ComboBox
    Public WithEvents CommonDialogColorColor As ColorDialog
#End Region
End Class
