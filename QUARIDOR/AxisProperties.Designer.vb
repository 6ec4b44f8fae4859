<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AxisProperties
    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public FontDialogFont As System.Windows.Forms.FontDialog
    Public FontDialogColor As System.Windows.Forms.ColorDialog
    Friend WithEvents cmdValidate As System.Windows.Forms.Button
    Friend WithEvents txtIncrement As System.Windows.Forms.TextBox
    Friend WithEvents checkTickMinor As System.Windows.Forms.CheckBox
    Friend WithEvents checkGridMajor As System.Windows.Forms.CheckBox
    Friend WithEvents checkGridMinor As System.Windows.Forms.CheckBox
    Friend WithEvents cmdFontsAxis As System.Windows.Forms.Button
    Friend WithEvents cboUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblUnit As System.Windows.Forms.Label
    Friend WithEvents frameUnit As System.Windows.Forms.GroupBox
    Friend WithEvents txtFormat As System.Windows.Forms.TextBox
    Friend WithEvents HScroll_Separation As System.Windows.Forms.HScrollBar
    Friend WithEvents checkLogScale As System.Windows.Forms.CheckBox
    Friend WithEvents txtMax As System.Windows.Forms.TextBox
    Friend WithEvents txtMin As System.Windows.Forms.TextBox
    Friend WithEvents checkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents LabelIncrement As System.Windows.Forms.Label
    Friend WithEvents LabelMax As System.Windows.Forms.Label
    Friend WithEvents Labelmin As System.Windows.Forms.Label
    Friend WithEvents LabelNeumberFormat As System.Windows.Forms.Label
    Friend WithEvents lblSeparation As System.Windows.Forms.Label
    Friend WithEvents LabelSeparation As System.Windows.Forms.Label
    Friend WithEvents FrameAxes As System.Windows.Forms.GroupBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FontDialogFont = New System.Windows.Forms.FontDialog()
        Me.FontDialogColor = New System.Windows.Forms.ColorDialog()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.FrameAxes = New System.Windows.Forms.GroupBox()
        Me.txtIncrement = New System.Windows.Forms.TextBox()
        Me.checkTickMinor = New System.Windows.Forms.CheckBox()
        Me.checkGridMajor = New System.Windows.Forms.CheckBox()
        Me.checkGridMinor = New System.Windows.Forms.CheckBox()
        Me.cmdFontsAxis = New System.Windows.Forms.Button()
        Me.frameUnit = New System.Windows.Forms.GroupBox()
        Me.cboUnit = New System.Windows.Forms.ComboBox()
        Me.lblUnit = New System.Windows.Forms.Label()
        Me.txtFormat = New System.Windows.Forms.TextBox()
        Me.HScroll_Separation = New System.Windows.Forms.HScrollBar()
        Me.checkLogScale = New System.Windows.Forms.CheckBox()
        Me.txtMax = New System.Windows.Forms.TextBox()
        Me.txtMin = New System.Windows.Forms.TextBox()
        Me.checkAuto = New System.Windows.Forms.CheckBox()
        Me.LabelIncrement = New System.Windows.Forms.Label()
        Me.LabelMax = New System.Windows.Forms.Label()
        Me.Labelmin = New System.Windows.Forms.Label()
        Me.LabelNeumberFormat = New System.Windows.Forms.Label()
        Me.lblSeparation = New System.Windows.Forms.Label()
        Me.LabelSeparation = New System.Windows.Forms.Label()
        Me.FrameAxes.SuspendLayout()
        Me.frameUnit.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(256, 16)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(61, 17)
        Me.cmdValidate.TabIndex = 21
        Me.cmdValidate.TabStop = False
        Me.cmdValidate.Text = "Validate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        Me.cmdValidate.Visible = False
        '
        'FrameAxes
        '
        Me.FrameAxes.BackColor = System.Drawing.SystemColors.Control
        Me.FrameAxes.Controls.Add(Me.txtIncrement)
        Me.FrameAxes.Controls.Add(Me.checkTickMinor)
        Me.FrameAxes.Controls.Add(Me.checkGridMajor)
        Me.FrameAxes.Controls.Add(Me.checkGridMinor)
        Me.FrameAxes.Controls.Add(Me.cmdFontsAxis)
        Me.FrameAxes.Controls.Add(Me.frameUnit)
        Me.FrameAxes.Controls.Add(Me.txtFormat)
        Me.FrameAxes.Controls.Add(Me.HScroll_Separation)
        Me.FrameAxes.Controls.Add(Me.checkLogScale)
        Me.FrameAxes.Controls.Add(Me.txtMax)
        Me.FrameAxes.Controls.Add(Me.txtMin)
        Me.FrameAxes.Controls.Add(Me.checkAuto)
        Me.FrameAxes.Controls.Add(Me.LabelIncrement)
        Me.FrameAxes.Controls.Add(Me.LabelMax)
        Me.FrameAxes.Controls.Add(Me.Labelmin)
        Me.FrameAxes.Controls.Add(Me.LabelNeumberFormat)
        Me.FrameAxes.Controls.Add(Me.lblSeparation)
        Me.FrameAxes.Controls.Add(Me.LabelSeparation)
        Me.FrameAxes.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FrameAxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAxes.Location = New System.Drawing.Point(0, 0)
        Me.FrameAxes.Name = "FrameAxes"
        Me.FrameAxes.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameAxes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameAxes.Size = New System.Drawing.Size(241, 201)
        Me.FrameAxes.TabIndex = 0
        Me.FrameAxes.TabStop = False
        '
        'txtIncrement
        '
        Me.txtIncrement.AcceptsReturn = True
        Me.txtIncrement.BackColor = System.Drawing.SystemColors.Window
        Me.txtIncrement.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIncrement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtIncrement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIncrement.Location = New System.Drawing.Point(148, 120)
        Me.txtIncrement.MaxLength = 0
        Me.txtIncrement.Name = "txtIncrement"
        Me.txtIncrement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIncrement.Size = New System.Drawing.Size(73, 20)
        Me.txtIncrement.TabIndex = 15
        Me.txtIncrement.Text = "1"
        Me.txtIncrement.Visible = False
        '
        'checkTickMinor
        '
        Me.checkTickMinor.BackColor = System.Drawing.SystemColors.Control
        Me.checkTickMinor.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkTickMinor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.checkTickMinor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkTickMinor.Location = New System.Drawing.Point(128, 142)
        Me.checkTickMinor.Name = "checkTickMinor"
        Me.checkTickMinor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkTickMinor.Size = New System.Drawing.Size(82, 17)
        Me.checkTickMinor.TabIndex = 17
        Me.checkTickMinor.Text = "minor tick"
        Me.checkTickMinor.UseVisualStyleBackColor = False
        '
        'checkGridMajor
        '
        Me.checkGridMajor.BackColor = System.Drawing.SystemColors.Control
        Me.checkGridMajor.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkGridMajor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.checkGridMajor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkGridMajor.Location = New System.Drawing.Point(8, 121)
        Me.checkGridMajor.Name = "checkGridMajor"
        Me.checkGridMajor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkGridMajor.Size = New System.Drawing.Size(73, 20)
        Me.checkGridMajor.TabIndex = 13
        Me.checkGridMajor.Text = "major grid"
        Me.checkGridMajor.UseVisualStyleBackColor = False
        '
        'checkGridMinor
        '
        Me.checkGridMinor.BackColor = System.Drawing.SystemColors.Control
        Me.checkGridMinor.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkGridMinor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.checkGridMinor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkGridMinor.Location = New System.Drawing.Point(8, 142)
        Me.checkGridMinor.Name = "checkGridMinor"
        Me.checkGridMinor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkGridMinor.Size = New System.Drawing.Size(73, 17)
        Me.checkGridMinor.TabIndex = 16
        Me.checkGridMinor.Text = "minor grid"
        Me.checkGridMinor.UseVisualStyleBackColor = False
        '
        'cmdFontsAxis
        '
        Me.cmdFontsAxis.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFontsAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFontsAxis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdFontsAxis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFontsAxis.Location = New System.Drawing.Point(192, 16)
        Me.cmdFontsAxis.Name = "cmdFontsAxis"
        Me.cmdFontsAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFontsAxis.Size = New System.Drawing.Size(41, 22)
        Me.cmdFontsAxis.TabIndex = 3
        Me.cmdFontsAxis.TabStop = False
        Me.cmdFontsAxis.Text = "fonts"
        Me.cmdFontsAxis.UseVisualStyleBackColor = False
        '
        'frameUnit
        '
        Me.frameUnit.BackColor = System.Drawing.SystemColors.Control
        Me.frameUnit.Controls.Add(Me.cboUnit)
        Me.frameUnit.Controls.Add(Me.lblUnit)
        Me.frameUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.frameUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameUnit.Location = New System.Drawing.Point(20, 157)
        Me.frameUnit.Name = "frameUnit"
        Me.frameUnit.Padding = New System.Windows.Forms.Padding(0)
        Me.frameUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameUnit.Size = New System.Drawing.Size(209, 41)
        Me.frameUnit.TabIndex = 18
        Me.frameUnit.TabStop = False
        Me.frameUnit.Text = " unit"
        '
        'cboUnit
        '
        Me.cboUnit.BackColor = System.Drawing.SystemColors.Window
        Me.cboUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUnit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUnit.Items.AddRange(New Object() {"Pa", "kPa", "khPa", "bar", "mbar", "psi"})
        Me.cboUnit.Location = New System.Drawing.Point(104, 11)
        Me.cboUnit.Name = "cboUnit"
        Me.cboUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUnit.Size = New System.Drawing.Size(97, 21)
        Me.cboUnit.TabIndex = 20
        '
        'lblUnit
        '
        Me.lblUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnit.Location = New System.Drawing.Point(8, 14)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnit.Size = New System.Drawing.Size(93, 17)
        Me.lblUnit.TabIndex = 19
        Me.lblUnit.Text = "Unit"
        Me.lblUnit.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtFormat
        '
        Me.txtFormat.AcceptsReturn = True
        Me.txtFormat.BackColor = System.Drawing.SystemColors.Window
        Me.txtFormat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtFormat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFormat.Location = New System.Drawing.Point(8, 92)
        Me.txtFormat.MaxLength = 0
        Me.txtFormat.Name = "txtFormat"
        Me.txtFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFormat.Size = New System.Drawing.Size(121, 20)
        Me.txtFormat.TabIndex = 10
        Me.txtFormat.Text = "0.000"
        '
        'HScroll_Separation
        '
        Me.HScroll_Separation.Cursor = System.Windows.Forms.Cursors.Default
        Me.HScroll_Separation.LargeChange = 1
        Me.HScroll_Separation.Location = New System.Drawing.Point(132, 92)
        Me.HScroll_Separation.Minimum = 1
        Me.HScroll_Separation.Name = "HScroll_Separation"
        Me.HScroll_Separation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HScroll_Separation.Size = New System.Drawing.Size(65, 17)
        Me.HScroll_Separation.TabIndex = 11
        Me.HScroll_Separation.TabStop = True
        Me.HScroll_Separation.Value = 1
        '
        'checkLogScale
        '
        Me.checkLogScale.BackColor = System.Drawing.SystemColors.Control
        Me.checkLogScale.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkLogScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkLogScale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkLogScale.Location = New System.Drawing.Point(8, 16)
        Me.checkLogScale.Name = "checkLogScale"
        Me.checkLogScale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkLogScale.Size = New System.Drawing.Size(73, 17)
        Me.checkLogScale.TabIndex = 1
        Me.checkLogScale.Text = "log scale"
        Me.checkLogScale.UseVisualStyleBackColor = False
        '
        'txtMax
        '
        Me.txtMax.AcceptsReturn = True
        Me.txtMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMax.Location = New System.Drawing.Point(136, 48)
        Me.txtMax.MaxLength = 0
        Me.txtMax.Name = "txtMax"
        Me.txtMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMax.Size = New System.Drawing.Size(100, 20)
        Me.txtMax.TabIndex = 7
        Me.txtMax.Text = "1"
        '
        'txtMin
        '
        Me.txtMin.AcceptsReturn = True
        Me.txtMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMin.Location = New System.Drawing.Point(12, 48)
        Me.txtMin.MaxLength = 0
        Me.txtMin.Name = "txtMin"
        Me.txtMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMin.Size = New System.Drawing.Size(100, 20)
        Me.txtMin.TabIndex = 6
        Me.txtMin.Text = "12/07/10 12:09:31"
        '
        'checkAuto
        '
        Me.checkAuto.BackColor = System.Drawing.SystemColors.Control
        Me.checkAuto.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.checkAuto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkAuto.Location = New System.Drawing.Point(84, 16)
        Me.checkAuto.Name = "checkAuto"
        Me.checkAuto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkAuto.Size = New System.Drawing.Size(105, 17)
        Me.checkAuto.TabIndex = 2
        Me.checkAuto.Text = "automatic scale"
        Me.checkAuto.UseVisualStyleBackColor = False
        '
        'LabelIncrement
        '
        Me.LabelIncrement.BackColor = System.Drawing.SystemColors.Control
        Me.LabelIncrement.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelIncrement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelIncrement.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelIncrement.Location = New System.Drawing.Point(80, 121)
        Me.LabelIncrement.Name = "LabelIncrement"
        Me.LabelIncrement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelIncrement.Size = New System.Drawing.Size(65, 18)
        Me.LabelIncrement.TabIndex = 14
        Me.LabelIncrement.Text = "increment"
        Me.LabelIncrement.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelIncrement.Visible = False
        '
        'LabelMax
        '
        Me.LabelMax.BackColor = System.Drawing.SystemColors.Control
        Me.LabelMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMax.Location = New System.Drawing.Point(164, 32)
        Me.LabelMax.Name = "LabelMax"
        Me.LabelMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelMax.Size = New System.Drawing.Size(33, 17)
        Me.LabelMax.TabIndex = 5
        Me.LabelMax.Text = "max"
        '
        'Labelmin
        '
        Me.Labelmin.BackColor = System.Drawing.SystemColors.Control
        Me.Labelmin.Cursor = System.Windows.Forms.Cursors.Default
        Me.Labelmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Labelmin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Labelmin.Location = New System.Drawing.Point(43, 32)
        Me.Labelmin.Name = "Labelmin"
        Me.Labelmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Labelmin.Size = New System.Drawing.Size(31, 23)
        Me.Labelmin.TabIndex = 4
        Me.Labelmin.Text = "min "
        '
        'LabelNeumberFormat
        '
        Me.LabelNeumberFormat.BackColor = System.Drawing.SystemColors.Control
        Me.LabelNeumberFormat.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelNeumberFormat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelNeumberFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNeumberFormat.Location = New System.Drawing.Point(24, 76)
        Me.LabelNeumberFormat.Name = "LabelNeumberFormat"
        Me.LabelNeumberFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelNeumberFormat.Size = New System.Drawing.Size(88, 17)
        Me.LabelNeumberFormat.TabIndex = 8
        Me.LabelNeumberFormat.Text = "number format"
        '
        'lblSeparation
        '
        Me.lblSeparation.BackColor = System.Drawing.Color.Transparent
        Me.lblSeparation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSeparation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblSeparation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSeparation.Location = New System.Drawing.Point(200, 92)
        Me.lblSeparation.Name = "lblSeparation"
        Me.lblSeparation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSeparation.Size = New System.Drawing.Size(29, 17)
        Me.lblSeparation.TabIndex = 12
        Me.lblSeparation.Text = "100"
        '
        'LabelSeparation
        '
        Me.LabelSeparation.BackColor = System.Drawing.SystemColors.Control
        Me.LabelSeparation.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelSeparation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelSeparation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSeparation.Location = New System.Drawing.Point(144, 76)
        Me.LabelSeparation.Name = "LabelSeparation"
        Me.LabelSeparation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelSeparation.Size = New System.Drawing.Size(85, 17)
        Me.LabelSeparation.TabIndex = 9
        Me.LabelSeparation.Text = "label separation"
        '
        'AxisProperties
        '
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.FrameAxes)
        Me.Name = "AxisProperties"
        Me.Size = New System.Drawing.Size(249, 210)
        Me.FrameAxes.ResumeLayout(False)
        Me.FrameAxes.PerformLayout()
        Me.frameUnit.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
