<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPDOS_DataPoints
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
	Public WithEvents cmdvalidate As System.Windows.Forms.Button
    Public WithEvents cmdremove As System.Windows.Forms.Button
    Public WithEvents cmdFit As System.Windows.Forms.Button
    Public WithEvents cboFit_Type As System.Windows.Forms.ComboBox
    Public WithEvents cmdEditPoints As System.Windows.Forms.Button
	Public WithEvents cmdLoadData As System.Windows.Forms.Button
	Public WithEvents cmdModifyPoints As System.Windows.Forms.Button
	Public WithEvents FrameFit_Edit As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdvalidate = New System.Windows.Forms.Button()
        Me.FrameFit_Edit = New System.Windows.Forms.GroupBox()
        Me.cmdremove = New System.Windows.Forms.Button()
        Me.cmdFit = New System.Windows.Forms.Button()
        Me.cboFit_Type = New System.Windows.Forms.ComboBox()
        Me.cmdEditPoints = New System.Windows.Forms.Button()
        Me.cmdLoadData = New System.Windows.Forms.Button()
        Me.cmdModifyPoints = New System.Windows.Forms.Button()
        Me.FrameFit_Edit.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdvalidate
        '
        Me.cmdvalidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdvalidate.CausesValidation = False
        Me.cmdvalidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdvalidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdvalidate.Location = New System.Drawing.Point(272, 24)
        Me.cmdvalidate.Name = "cmdvalidate"
        Me.cmdvalidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdvalidate.Size = New System.Drawing.Size(89, 33)
        Me.cmdvalidate.TabIndex = 7
        Me.cmdvalidate.Text = "validate"
        Me.cmdvalidate.UseVisualStyleBackColor = False
        '
        'FrameFit_Edit
        '
        Me.FrameFit_Edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FrameFit_Edit.Controls.Add(Me.cmdremove)
        Me.FrameFit_Edit.Controls.Add(Me.cmdFit)
        Me.FrameFit_Edit.Controls.Add(Me.cboFit_Type)
        Me.FrameFit_Edit.Controls.Add(Me.cmdEditPoints)
        Me.FrameFit_Edit.Controls.Add(Me.cmdLoadData)
        Me.FrameFit_Edit.Controls.Add(Me.cmdModifyPoints)
        Me.FrameFit_Edit.ForeColor = System.Drawing.Color.Black
        Me.FrameFit_Edit.Location = New System.Drawing.Point(4, 0)
        Me.FrameFit_Edit.Name = "FrameFit_Edit"
        Me.FrameFit_Edit.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFit_Edit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFit_Edit.Size = New System.Drawing.Size(245, 89)
        Me.FrameFit_Edit.TabIndex = 0
        Me.FrameFit_Edit.TabStop = False
        '
        'cmdremove
        '
        Me.cmdremove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdremove.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdremove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdremove.Location = New System.Drawing.Point(184, 24)
        Me.cmdremove.Name = "cmdremove"
        Me.cmdremove.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdremove.Size = New System.Drawing.Size(57, 25)
        Me.cmdremove.TabIndex = 6
        Me.cmdremove.Text = "remove"
        Me.cmdremove.UseVisualStyleBackColor = False
        '
        'cmdFit
        '
        Me.cmdFit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdFit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFit.Location = New System.Drawing.Point(184, 56)
        Me.cmdFit.Name = "cmdFit"
        Me.cmdFit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFit.Size = New System.Drawing.Size(57, 24)
        Me.cmdFit.TabIndex = 5
        Me.cmdFit.Text = "fit"
        Me.cmdFit.UseVisualStyleBackColor = False
        '
        'cboFit_Type
        '
        Me.cboFit_Type.BackColor = System.Drawing.SystemColors.Window
        Me.cboFit_Type.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFit_Type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFit_Type.Items.AddRange(New Object() {"linear", "splines", "power", "modified power", "bi-exponential", "parabola"})
        Me.cboFit_Type.Location = New System.Drawing.Point(68, 56)
        Me.cboFit_Type.Name = "cboFit_Type"
        Me.cboFit_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFit_Type.Size = New System.Drawing.Size(113, 21)
        Me.cboFit_Type.TabIndex = 4
        Me.cboFit_Type.Text = "linear"
        '
        'cmdEditPoints
        '
        Me.cmdEditPoints.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdEditPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditPoints.Location = New System.Drawing.Point(8, 56)
        Me.cmdEditPoints.Name = "cmdEditPoints"
        Me.cmdEditPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditPoints.Size = New System.Drawing.Size(57, 24)
        Me.cmdEditPoints.TabIndex = 3
        Me.cmdEditPoints.Text = "Edit"
        Me.cmdEditPoints.UseVisualStyleBackColor = False
        '
        'cmdLoadData
        '
        Me.cmdLoadData.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdLoadData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLoadData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoadData.Location = New System.Drawing.Point(8, 24)
        Me.cmdLoadData.Name = "cmdLoadData"
        Me.cmdLoadData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLoadData.Size = New System.Drawing.Size(89, 25)
        Me.cmdLoadData.TabIndex = 2
        Me.cmdLoadData.Text = "load data points"
        Me.cmdLoadData.UseVisualStyleBackColor = False
        '
        'cmdModifyPoints
        '
        Me.cmdModifyPoints.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModifyPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModifyPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModifyPoints.Location = New System.Drawing.Point(104, 24)
        Me.cmdModifyPoints.Name = "cmdModifyPoints"
        Me.cmdModifyPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModifyPoints.Size = New System.Drawing.Size(73, 25)
        Me.cmdModifyPoints.TabIndex = 1
        Me.cmdModifyPoints.Text = "view/modify"
        Me.cmdModifyPoints.UseVisualStyleBackColor = False
        '
        'frmPDOS_DataPoints
        '
        Me.AcceptButton = Me.cmdvalidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(251, 94)
        Me.Controls.Add(Me.cmdvalidate)
        Me.Controls.Add(Me.FrameFit_Edit)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 26)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPDOS_DataPoints"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "80"
        Me.Text = "Load/Edit Data Points"
        Me.FrameFit_Edit.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
