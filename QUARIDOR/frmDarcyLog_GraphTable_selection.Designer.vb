<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDarcyLog_GraphTable_selection
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Public WithEvents _checkChannel_1 As System.Windows.Forms.CheckBox
    Public WithEvents _checkChannel_LED_1 As System.Windows.Forms.CheckBox
    Public WithEvents lblDisplayColonne As System.Windows.Forms.Label
    Public WithEvents lblLEDColonne As System.Windows.Forms.Label
    Public WithEvents lblRecordColonne As System.Windows.Forms.Label
    Public WithEvents FrameData_Acquisition As System.Windows.Forms.GroupBox
    Public WithEvents Check_5 As System.Windows.Forms.CheckBox
    Public WithEvents check_1 As System.Windows.Forms.CheckBox
    Public WithEvents Check_8 As System.Windows.Forms.CheckBox
    Public WithEvents Check_4 As System.Windows.Forms.CheckBox
    Public WithEvents check_3 As System.Windows.Forms.CheckBox
    Public WithEvents Check_2 As System.Windows.Forms.CheckBox
    Public WithEvents FramePressure As System.Windows.Forms.GroupBox
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameData_Acquisition = New System.Windows.Forms.GroupBox()
        Me._checkChannel_1 = New System.Windows.Forms.CheckBox()
        Me._checkChannel_LED_1 = New System.Windows.Forms.CheckBox()
        Me.lblDisplayColonne = New System.Windows.Forms.Label()
        Me.lblLEDColonne = New System.Windows.Forms.Label()
        Me.lblRecordColonne = New System.Windows.Forms.Label()
        Me.FramePressure = New System.Windows.Forms.GroupBox()
        Me.Check_5 = New System.Windows.Forms.CheckBox()
        Me.check_1 = New System.Windows.Forms.CheckBox()
        Me.Check_8 = New System.Windows.Forms.CheckBox()
        Me.Check_4 = New System.Windows.Forms.CheckBox()
        Me.check_3 = New System.Windows.Forms.CheckBox()
        Me.Check_2 = New System.Windows.Forms.CheckBox()
        Me.FrameData_Acquisition.SuspendLayout()
        Me.FramePressure.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameData_Acquisition
        '
        Me.FrameData_Acquisition.BackColor = System.Drawing.SystemColors.Control
        Me.FrameData_Acquisition.Controls.Add(Me._checkChannel_1)
        Me.FrameData_Acquisition.Controls.Add(Me._checkChannel_LED_1)
        Me.FrameData_Acquisition.Controls.Add(Me.lblDisplayColonne)
        Me.FrameData_Acquisition.Controls.Add(Me.lblLEDColonne)
        Me.FrameData_Acquisition.Controls.Add(Me.lblRecordColonne)
        Me.FrameData_Acquisition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameData_Acquisition.Location = New System.Drawing.Point(8, 192)
        Me.FrameData_Acquisition.Name = "FrameData_Acquisition"
        Me.FrameData_Acquisition.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameData_Acquisition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameData_Acquisition.Size = New System.Drawing.Size(225, 81)
        Me.FrameData_Acquisition.TabIndex = 7
        Me.FrameData_Acquisition.TabStop = False
        Me.FrameData_Acquisition.Text = "data acquisition"
        '
        '_checkChannel_1
        '
        Me._checkChannel_1.BackColor = System.Drawing.SystemColors.Control
        Me._checkChannel_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._checkChannel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkChannel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._checkChannel_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._checkChannel_1.Location = New System.Drawing.Point(8, 44)
        Me._checkChannel_1.Name = "_checkChannel_1"
        Me._checkChannel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkChannel_1.Size = New System.Drawing.Size(121, 16)
        Me._checkChannel_1.TabIndex = 9
        Me._checkChannel_1.Text = "channel A"
        Me._checkChannel_1.UseVisualStyleBackColor = False
        '
        '_checkChannel_LED_1
        '
        Me._checkChannel_LED_1.BackColor = System.Drawing.SystemColors.Control
        Me._checkChannel_LED_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkChannel_LED_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._checkChannel_LED_1.Location = New System.Drawing.Point(200, 44)
        Me._checkChannel_LED_1.Name = "_checkChannel_LED_1"
        Me._checkChannel_LED_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkChannel_LED_1.Size = New System.Drawing.Size(13, 16)
        Me._checkChannel_LED_1.TabIndex = 8
        Me._checkChannel_LED_1.Text = "channel A"
        Me._checkChannel_LED_1.UseVisualStyleBackColor = False
        '
        'lblDisplayColonne
        '
        Me.lblDisplayColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblDisplayColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisplayColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisplayColonne.Location = New System.Drawing.Point(100, 24)
        Me.lblDisplayColonne.Name = "lblDisplayColonne"
        Me.lblDisplayColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDisplayColonne.Size = New System.Drawing.Size(41, 17)
        Me.lblDisplayColonne.TabIndex = 12
        Me.lblDisplayColonne.Text = "display"
        '
        'lblLEDColonne
        '
        Me.lblLEDColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblLEDColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLEDColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLEDColonne.Location = New System.Drawing.Point(193, 24)
        Me.lblLEDColonne.Name = "lblLEDColonne"
        Me.lblLEDColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLEDColonne.Size = New System.Drawing.Size(29, 17)
        Me.lblLEDColonne.TabIndex = 11
        Me.lblLEDColonne.Text = "LED"
        '
        'lblRecordColonne
        '
        Me.lblRecordColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblRecordColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecordColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecordColonne.Location = New System.Drawing.Point(148, 24)
        Me.lblRecordColonne.Name = "lblRecordColonne"
        Me.lblRecordColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecordColonne.Size = New System.Drawing.Size(37, 13)
        Me.lblRecordColonne.TabIndex = 10
        Me.lblRecordColonne.Text = "record"
        '
        'FramePressure
        '
        Me.FramePressure.BackColor = System.Drawing.SystemColors.Control
        Me.FramePressure.Controls.Add(Me.Check_5)
        Me.FramePressure.Controls.Add(Me.check_1)
        Me.FramePressure.Controls.Add(Me.Check_8)
        Me.FramePressure.Controls.Add(Me.Check_4)
        Me.FramePressure.Controls.Add(Me.check_3)
        Me.FramePressure.Controls.Add(Me.Check_2)
        Me.FramePressure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePressure.Location = New System.Drawing.Point(8, 8)
        Me.FramePressure.Name = "FramePressure"
        Me.FramePressure.Padding = New System.Windows.Forms.Padding(0)
        Me.FramePressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePressure.Size = New System.Drawing.Size(225, 177)
        Me.FramePressure.TabIndex = 0
        Me.FramePressure.TabStop = False
        Me.FramePressure.Text = "Pressure and volume"
        '
        'Check_5
        '
        Me.Check_5.AutoSize = True
        Me.Check_5.BackColor = System.Drawing.SystemColors.Control
        Me.Check_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Check_5.Location = New System.Drawing.Point(16, 124)
        Me.Check_5.Name = "Check_5"
        Me.Check_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_5.Size = New System.Drawing.Size(101, 17)
        Me.Check_5.TabIndex = 6
        Me.Check_5.Text = "cell temperature"
        Me.Check_5.UseVisualStyleBackColor = False
        '
        'check_1
        '
        Me.check_1.AutoSize = True
        Me.check_1.BackColor = System.Drawing.SystemColors.Control
        Me.check_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.check_1.Location = New System.Drawing.Point(16, 99)
        Me.check_1.Name = "check_1"
        Me.check_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_1.Size = New System.Drawing.Size(108, 17)
        Me.check_1.TabIndex = 5
        Me.check_1.Text = "corrected volume"
        Me.check_1.UseVisualStyleBackColor = False
        '
        'Check_8
        '
        Me.Check_8.AutoSize = True
        Me.Check_8.BackColor = System.Drawing.SystemColors.Control
        Me.Check_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Check_8.Location = New System.Drawing.Point(16, 149)
        Me.Check_8.Name = "Check_8"
        Me.Check_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_8.Size = New System.Drawing.Size(89, 17)
        Me.Check_8.TabIndex = 4
        Me.Check_8.Text = "convergence"
        Me.Check_8.UseVisualStyleBackColor = False
        '
        'Check_4
        '
        Me.Check_4.AutoSize = True
        Me.Check_4.BackColor = System.Drawing.SystemColors.Control
        Me.Check_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Check_4.Location = New System.Drawing.Point(16, 74)
        Me.Check_4.Name = "Check_4"
        Me.Check_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_4.Size = New System.Drawing.Size(60, 17)
        Me.Check_4.TabIndex = 3
        Me.Check_4.Text = "volume"
        Me.Check_4.UseVisualStyleBackColor = False
        '
        'check_3
        '
        Me.check_3.AutoSize = True
        Me.check_3.BackColor = System.Drawing.SystemColors.Control
        Me.check_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.check_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.check_3.Location = New System.Drawing.Point(16, 49)
        Me.check_3.Name = "check_3"
        Me.check_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.check_3.Size = New System.Drawing.Size(114, 17)
        Me.check_3.TabIndex = 2
        Me.check_3.Text = "corrected pressure"
        Me.check_3.UseVisualStyleBackColor = False
        '
        'Check_2
        '
        Me.Check_2.AutoSize = True
        Me.Check_2.BackColor = System.Drawing.SystemColors.Control
        Me.Check_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Check_2.Location = New System.Drawing.Point(16, 24)
        Me.Check_2.Name = "Check_2"
        Me.Check_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check_2.Size = New System.Drawing.Size(131, 17)
        Me.Check_2.TabIndex = 1
        Me.Check_2.Text = "experimental pressure "
        Me.Check_2.UseVisualStyleBackColor = False
        '
        'frmDarcyLog_GraphTable_selection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(241, 279)
        Me.Controls.Add(Me.FrameData_Acquisition)
        Me.Controls.Add(Me.FramePressure)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDarcyLog_GraphTable_selection"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "47"
        Me.Text = "Graphs and Tables"
        Me.FrameData_Acquisition.ResumeLayout(False)
        Me.FramePressure.ResumeLayout(False)
        Me.FramePressure.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
