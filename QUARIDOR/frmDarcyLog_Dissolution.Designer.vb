<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDarcyLog_Dissolution
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        Me.MdiParent = Global.QUARIDOR.frmGEN_Main
        Global.QUARIDOR.frmGEN_Main.Show()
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
    Public WithEvents optionCorDiss_Value As System.Windows.Forms.RadioButton
    Public WithEvents optionCorDiss_Calculate As System.Windows.Forms.RadioButton
    Public WithEvents txtCorDiss_C As System.Windows.Forms.TextBox
    Public WithEvents txtCorDiss_T1 As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_CorDiss_T As System.Windows.Forms.ComboBox
    Public WithEvents txtCorDiss_T2 As System.Windows.Forms.TextBox
    Public WithEvents optionCorDiss_NoCorrection As System.Windows.Forms.RadioButton
    Public WithEvents labelTime2 As System.Windows.Forms.Label
    Public WithEvents labelTime1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmd_validate As System.Windows.Forms.Button
    Public WithEvents cmdVolume_Calculate As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.optionCorDiss_Value = New System.Windows.Forms.RadioButton
        Me.optionCorDiss_Calculate = New System.Windows.Forms.RadioButton
        Me.txtCorDiss_C = New System.Windows.Forms.TextBox
        Me.txtCorDiss_T1 = New System.Windows.Forms.TextBox
        Me.cboUnit_CorDiss_T = New System.Windows.Forms.ComboBox
        Me.txtCorDiss_T2 = New System.Windows.Forms.TextBox
        Me.optionCorDiss_NoCorrection = New System.Windows.Forms.RadioButton
        Me.labelTime2 = New System.Windows.Forms.Label
        Me.labelTime1 = New System.Windows.Forms.Label
        Me.cmd_validate = New System.Windows.Forms.Button
        Me.cmdVolume_Calculate = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optionCorDiss_Value)
        Me.Frame1.Controls.Add(Me.optionCorDiss_Calculate)
        Me.Frame1.Controls.Add(Me.txtCorDiss_C)
        Me.Frame1.Controls.Add(Me.txtCorDiss_T1)
        Me.Frame1.Controls.Add(Me.cboUnit_CorDiss_T)
        Me.Frame1.Controls.Add(Me.txtCorDiss_T2)
        Me.Frame1.Controls.Add(Me.optionCorDiss_NoCorrection)
        Me.Frame1.Controls.Add(Me.labelTime2)
        Me.Frame1.Controls.Add(Me.labelTime1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(5, 5)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(225, 121)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "dissolution correction "
        Me.optionCorDiss_Value.BackColor = System.Drawing.SystemColors.Control
        Me.optionCorDiss_Value.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionCorDiss_Value.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionCorDiss_Value.Location = New System.Drawing.Point(8, 96)
        Me.optionCorDiss_Value.Name = "optionCorDiss_Value"
        Me.optionCorDiss_Value.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionCorDiss_Value.Size = New System.Drawing.Size(105, 17)
        Me.optionCorDiss_Value.TabIndex = 7
        Me.optionCorDiss_Value.TabStop = True
        Me.optionCorDiss_Value.Text = "value (C in SI)"
        Me.optionCorDiss_Value.UseVisualStyleBackColor = False
        Me.optionCorDiss_Calculate.BackColor = System.Drawing.SystemColors.Control
        Me.optionCorDiss_Calculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionCorDiss_Calculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionCorDiss_Calculate.Location = New System.Drawing.Point(8, 24)
        Me.optionCorDiss_Calculate.Name = "optionCorDiss_Calculate"
        Me.optionCorDiss_Calculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionCorDiss_Calculate.Size = New System.Drawing.Size(73, 17)
        Me.optionCorDiss_Calculate.TabIndex = 0
        Me.optionCorDiss_Calculate.TabStop = True
        Me.optionCorDiss_Calculate.Text = "calculate"
        Me.optionCorDiss_Calculate.UseVisualStyleBackColor = False
        Me.txtCorDiss_C.AcceptsReturn = True
        Me.txtCorDiss_C.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorDiss_C.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCorDiss_C.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCorDiss_C.Location = New System.Drawing.Point(136, 96)
        Me.txtCorDiss_C.MaxLength = 0
        Me.txtCorDiss_C.Name = "txtCorDiss_C"
        Me.txtCorDiss_C.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCorDiss_C.Size = New System.Drawing.Size(65, 20)
        Me.txtCorDiss_C.TabIndex = 8
        Me.txtCorDiss_T1.AcceptsReturn = True
        Me.txtCorDiss_T1.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorDiss_T1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCorDiss_T1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorDiss_T1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCorDiss_T1.Location = New System.Drawing.Point(72, 48)
        Me.txtCorDiss_T1.MaxLength = 0
        Me.txtCorDiss_T1.Name = "txtCorDiss_T1"
        Me.txtCorDiss_T1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCorDiss_T1.Size = New System.Drawing.Size(65, 22)
        Me.txtCorDiss_T1.TabIndex = 3
        Me.txtCorDiss_T1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cboUnit_CorDiss_T.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit_CorDiss_T.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit_CorDiss_T.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit_CorDiss_T.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit_CorDiss_T.Items.AddRange(New Object() {"mm", "cm", "m", "inch", "foot"})
        Me.cboUnit_CorDiss_T.Location = New System.Drawing.Point(152, 56)
        Me.cboUnit_CorDiss_T.Name = "cboUnit_CorDiss_T"
        Me.cboUnit_CorDiss_T.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit_CorDiss_T.Size = New System.Drawing.Size(65, 21)
        Me.cboUnit_CorDiss_T.TabIndex = 4
        Me.txtCorDiss_T2.AcceptsReturn = True
        Me.txtCorDiss_T2.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorDiss_T2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCorDiss_T2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorDiss_T2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCorDiss_T2.Location = New System.Drawing.Point(72, 72)
        Me.txtCorDiss_T2.MaxLength = 0
        Me.txtCorDiss_T2.Name = "txtCorDiss_T2"
        Me.txtCorDiss_T2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCorDiss_T2.Size = New System.Drawing.Size(65, 22)
        Me.txtCorDiss_T2.TabIndex = 6
        Me.txtCorDiss_T2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.optionCorDiss_NoCorrection.BackColor = System.Drawing.SystemColors.Control
        Me.optionCorDiss_NoCorrection.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionCorDiss_NoCorrection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionCorDiss_NoCorrection.Location = New System.Drawing.Point(120, 24)
        Me.optionCorDiss_NoCorrection.Name = "optionCorDiss_NoCorrection"
        Me.optionCorDiss_NoCorrection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionCorDiss_NoCorrection.Size = New System.Drawing.Size(97, 17)
        Me.optionCorDiss_NoCorrection.TabIndex = 1
        Me.optionCorDiss_NoCorrection.TabStop = True
        Me.optionCorDiss_NoCorrection.Text = "no correction"
        Me.optionCorDiss_NoCorrection.UseVisualStyleBackColor = False
        Me.labelTime2.AutoSize = True
        Me.labelTime2.BackColor = System.Drawing.SystemColors.Control
        Me.labelTime2.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelTime2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTime2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelTime2.Location = New System.Drawing.Point(32, 72)
        Me.labelTime2.Name = "labelTime2"
        Me.labelTime2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labelTime2.Size = New System.Drawing.Size(35, 14)
        Me.labelTime2.TabIndex = 5
        Me.labelTime2.Text = "time 2"
        Me.labelTime1.AutoSize = True
        Me.labelTime1.BackColor = System.Drawing.SystemColors.Control
        Me.labelTime1.Cursor = System.Windows.Forms.Cursors.Default
        Me.labelTime1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTime1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labelTime1.Location = New System.Drawing.Point(32, 48)
        Me.labelTime1.Name = "labelTime1"
        Me.labelTime1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labelTime1.Size = New System.Drawing.Size(35, 14)
        Me.labelTime1.TabIndex = 2
        Me.labelTime1.Text = "time 1"
        Me.cmd_validate.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_validate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_validate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_validate.Location = New System.Drawing.Point(152, 80)
        Me.cmd_validate.Name = "cmd_validate"
        Me.cmd_validate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_validate.Size = New System.Drawing.Size(57, 33)
        Me.cmd_validate.TabIndex = 1
        Me.cmd_validate.TabStop = False
        Me.cmd_validate.Text = "validate"
        Me.cmd_validate.UseVisualStyleBackColor = False
        Me.cmdVolume_Calculate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVolume_Calculate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdVolume_Calculate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVolume_Calculate.Location = New System.Drawing.Point(37, 132)
        Me.cmdVolume_Calculate.Name = "cmdVolume_Calculate"
        Me.cmdVolume_Calculate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdVolume_Calculate.Size = New System.Drawing.Size(169, 25)
        Me.cmdVolume_Calculate.TabIndex = 2
        Me.cmdVolume_Calculate.Text = "calculate corrected volume"
        Me.cmdVolume_Calculate.UseVisualStyleBackColor = False
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(74, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "dV / V= C dT"
        Me.AcceptButton = Me.cmd_validate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(234, 184)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmd_validate)
        Me.Controls.Add(Me.cmdVolume_Calculate)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCUT_Dissolution"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "43"
        Me.Text = "Dissolution correction"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
