<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPDOS_GraphTable_Selection
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _checkChannel_LED_1 As System.Windows.Forms.CheckBox
    Public WithEvents _checkChannel_1 As System.Windows.Forms.CheckBox
    Public WithEvents lblRecordColonne As System.Windows.Forms.Label
    Public WithEvents lblLEDColonne As System.Windows.Forms.Label
    Public WithEvents lblDisplayColonne As System.Windows.Forms.Label
    Public WithEvents FrameData_Acquisition As System.Windows.Forms.GroupBox
    Public WithEvents _CheckGraph_0 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckGraph_1 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckGraph_2 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckGraph_5 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckGraph_3 As System.Windows.Forms.CheckBox
    Public WithEvents _CheckGraph_4 As System.Windows.Forms.CheckBox
    Public WithEvents FramePressure As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameData_Acquisition = New System.Windows.Forms.GroupBox()
        Me._checkChannel_LED_1 = New System.Windows.Forms.CheckBox()
        Me._checkChannel_1 = New System.Windows.Forms.CheckBox()
        Me.lblRecordColonne = New System.Windows.Forms.Label()
        Me.lblLEDColonne = New System.Windows.Forms.Label()
        Me.lblDisplayColonne = New System.Windows.Forms.Label()
        Me.FramePressure = New System.Windows.Forms.GroupBox()
        Me._CheckGraph_0 = New System.Windows.Forms.CheckBox()
        Me._CheckGraph_1 = New System.Windows.Forms.CheckBox()
        Me._CheckGraph_2 = New System.Windows.Forms.CheckBox()
        Me._CheckGraph_5 = New System.Windows.Forms.CheckBox()
        Me._CheckGraph_3 = New System.Windows.Forms.CheckBox()
        Me._CheckGraph_4 = New System.Windows.Forms.CheckBox()
        Me.FrameData_Acquisition.SuspendLayout()
        Me.FramePressure.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameData_Acquisition
        '
        Me.FrameData_Acquisition.BackColor = System.Drawing.SystemColors.Control
        Me.FrameData_Acquisition.Controls.Add(Me._checkChannel_LED_1)
        Me.FrameData_Acquisition.Controls.Add(Me._checkChannel_1)
        Me.FrameData_Acquisition.Controls.Add(Me.lblRecordColonne)
        Me.FrameData_Acquisition.Controls.Add(Me.lblLEDColonne)
        Me.FrameData_Acquisition.Controls.Add(Me.lblDisplayColonne)
        Me.FrameData_Acquisition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameData_Acquisition.Location = New System.Drawing.Point(12, 212)
        Me.FrameData_Acquisition.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FrameData_Acquisition.Name = "FrameData_Acquisition"
        Me.FrameData_Acquisition.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameData_Acquisition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameData_Acquisition.Size = New System.Drawing.Size(300, 92)
        Me.FrameData_Acquisition.TabIndex = 7
        Me.FrameData_Acquisition.TabStop = False
        Me.FrameData_Acquisition.Text = "data acquisition"
        '
        '_checkChannel_LED_1
        '
        Me._checkChannel_LED_1.BackColor = System.Drawing.SystemColors.Control
        Me._checkChannel_LED_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkChannel_LED_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._checkChannel_LED_1.Location = New System.Drawing.Point(261, 54)
        Me._checkChannel_LED_1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._checkChannel_LED_1.Name = "_checkChannel_LED_1"
        Me._checkChannel_LED_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkChannel_LED_1.Size = New System.Drawing.Size(17, 20)
        Me._checkChannel_LED_1.TabIndex = 9
        Me._checkChannel_LED_1.Text = "channel A"
        Me._checkChannel_LED_1.UseVisualStyleBackColor = False
        '
        '_checkChannel_1
        '
        Me._checkChannel_1.BackColor = System.Drawing.SystemColors.Control
        Me._checkChannel_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._checkChannel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._checkChannel_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._checkChannel_1.Location = New System.Drawing.Point(11, 54)
        Me._checkChannel_1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._checkChannel_1.Name = "_checkChannel_1"
        Me._checkChannel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._checkChannel_1.Size = New System.Drawing.Size(161, 20)
        Me._checkChannel_1.TabIndex = 8
        Me._checkChannel_1.Text = "channel A"
        Me._checkChannel_1.UseVisualStyleBackColor = False
        '
        'lblRecordColonne
        '
        Me.lblRecordColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblRecordColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecordColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecordColonne.Location = New System.Drawing.Point(197, 30)
        Me.lblRecordColonne.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRecordColonne.Name = "lblRecordColonne"
        Me.lblRecordColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecordColonne.Size = New System.Drawing.Size(49, 16)
        Me.lblRecordColonne.TabIndex = 12
        Me.lblRecordColonne.Text = "record"
        '
        'lblLEDColonne
        '
        Me.lblLEDColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblLEDColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLEDColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLEDColonne.Location = New System.Drawing.Point(255, 30)
        Me.lblLEDColonne.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLEDColonne.Name = "lblLEDColonne"
        Me.lblLEDColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLEDColonne.Size = New System.Drawing.Size(41, 21)
        Me.lblLEDColonne.TabIndex = 11
        Me.lblLEDColonne.Text = "LED"
        '
        'lblDisplayColonne
        '
        Me.lblDisplayColonne.BackColor = System.Drawing.Color.Transparent
        Me.lblDisplayColonne.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDisplayColonne.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDisplayColonne.Location = New System.Drawing.Point(133, 30)
        Me.lblDisplayColonne.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDisplayColonne.Name = "lblDisplayColonne"
        Me.lblDisplayColonne.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDisplayColonne.Size = New System.Drawing.Size(55, 21)
        Me.lblDisplayColonne.TabIndex = 10
        Me.lblDisplayColonne.Text = "display"
        '
        'FramePressure
        '
        Me.FramePressure.BackColor = System.Drawing.SystemColors.Control
        Me.FramePressure.Controls.Add(Me._CheckGraph_0)
        Me.FramePressure.Controls.Add(Me._CheckGraph_1)
        Me.FramePressure.Controls.Add(Me._CheckGraph_2)
        Me.FramePressure.Controls.Add(Me._CheckGraph_5)
        Me.FramePressure.Controls.Add(Me._CheckGraph_3)
        Me.FramePressure.Controls.Add(Me._CheckGraph_4)
        Me.FramePressure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePressure.Location = New System.Drawing.Point(12, 2)
        Me.FramePressure.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FramePressure.Name = "FramePressure"
        Me.FramePressure.Padding = New System.Windows.Forms.Padding(0)
        Me.FramePressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePressure.Size = New System.Drawing.Size(300, 202)
        Me.FramePressure.TabIndex = 0
        Me.FramePressure.TabStop = False
        '
        '_CheckGraph_0
        '
        Me._CheckGraph_0.AutoSize = True
        Me._CheckGraph_0.BackColor = System.Drawing.SystemColors.Control
        Me._CheckGraph_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CheckGraph_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CheckGraph_0.Location = New System.Drawing.Point(21, 12)
        Me._CheckGraph_0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._CheckGraph_0.Name = "_CheckGraph_0"
        Me._CheckGraph_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CheckGraph_0.Size = New System.Drawing.Size(184, 21)
        Me._CheckGraph_0.TabIndex = 6
        Me._CheckGraph_0.Text = "cell pressure - corrected"
        Me._CheckGraph_0.UseVisualStyleBackColor = False
        '
        '_CheckGraph_1
        '
        Me._CheckGraph_1.AutoSize = True
        Me._CheckGraph_1.BackColor = System.Drawing.SystemColors.Control
        Me._CheckGraph_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CheckGraph_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CheckGraph_1.Location = New System.Drawing.Point(21, 43)
        Me._CheckGraph_1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._CheckGraph_1.Name = "_CheckGraph_1"
        Me._CheckGraph_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CheckGraph_1.Size = New System.Drawing.Size(178, 21)
        Me._CheckGraph_1.TabIndex = 5
        Me._CheckGraph_1.Text = "cell pressure - raw data"
        Me._CheckGraph_1.UseVisualStyleBackColor = False
        '
        '_CheckGraph_2
        '
        Me._CheckGraph_2.AutoSize = True
        Me._CheckGraph_2.BackColor = System.Drawing.SystemColors.Control
        Me._CheckGraph_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CheckGraph_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CheckGraph_2.Location = New System.Drawing.Point(21, 74)
        Me._CheckGraph_2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._CheckGraph_2.Name = "_CheckGraph_2"
        Me._CheckGraph_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CheckGraph_2.Size = New System.Drawing.Size(133, 21)
        Me._CheckGraph_2.TabIndex = 4
        Me._CheckGraph_2.Text = "bottom pressure"
        Me._CheckGraph_2.UseVisualStyleBackColor = False
        '
        '_CheckGraph_5
        '
        Me._CheckGraph_5.AutoSize = True
        Me._CheckGraph_5.BackColor = System.Drawing.SystemColors.Control
        Me._CheckGraph_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._CheckGraph_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CheckGraph_5.Location = New System.Drawing.Point(21, 167)
        Me._CheckGraph_5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._CheckGraph_5.Name = "_CheckGraph_5"
        Me._CheckGraph_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CheckGraph_5.Size = New System.Drawing.Size(112, 21)
        Me._CheckGraph_5.TabIndex = 3
        Me._CheckGraph_5.Text = "convergence"
        Me._CheckGraph_5.UseVisualStyleBackColor = False
        '
        '_CheckGraph_3
        '
        Me._CheckGraph_3.AutoSize = True
        Me._CheckGraph_3.BackColor = System.Drawing.SystemColors.Control
        Me._CheckGraph_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CheckGraph_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CheckGraph_3.Location = New System.Drawing.Point(21, 105)
        Me._CheckGraph_3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._CheckGraph_3.Name = "_CheckGraph_3"
        Me._CheckGraph_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CheckGraph_3.Size = New System.Drawing.Size(167, 21)
        Me._CheckGraph_3.TabIndex = 2
        Me._CheckGraph_3.Text = "atmospheric pressure"
        Me._CheckGraph_3.UseVisualStyleBackColor = False
        '
        '_CheckGraph_4
        '
        Me._CheckGraph_4.AutoSize = True
        Me._CheckGraph_4.BackColor = System.Drawing.SystemColors.Control
        Me._CheckGraph_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._CheckGraph_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._CheckGraph_4.Location = New System.Drawing.Point(21, 136)
        Me._CheckGraph_4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._CheckGraph_4.Name = "_CheckGraph_4"
        Me._CheckGraph_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CheckGraph_4.Size = New System.Drawing.Size(107, 21)
        Me._CheckGraph_4.TabIndex = 1
        Me._CheckGraph_4.Text = "temperature"
        Me._CheckGraph_4.UseVisualStyleBackColor = False
        '
        'frmPDOS_GraphTable_Selection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(317, 309)
        Me.Controls.Add(Me.FrameData_Acquisition)
        Me.Controls.Add(Me.FramePressure)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPDOS_GraphTable_Selection"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "64"
        Me.Text = "Graphs and Tables"
        Me.FrameData_Acquisition.ResumeLayout(False)
        Me.FramePressure.ResumeLayout(False)
        Me.FramePressure.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
