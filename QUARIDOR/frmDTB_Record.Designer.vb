<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDTB_Record
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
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
    Public WithEvents cmdChangeRecord_File As System.Windows.Forms.Button
    Public WithEvents optionFiles_Local As System.Windows.Forms.RadioButton
    Public WithEvents optionFiles_Customized As System.Windows.Forms.RadioButton
    Public WithEvents optionFiles_network As System.Windows.Forms.RadioButton
    Public WithEvents optionFileRecord_yes As System.Windows.Forms.RadioButton
    Public WithEvents optionFileRecord_No As System.Windows.Forms.RadioButton
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents rtfRecord_File As System.Windows.Forms.RichTextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.cmdChangeRecord_File = New System.Windows.Forms.Button
        Me.optionFiles_Local = New System.Windows.Forms.RadioButton
        Me.optionFiles_Customized = New System.Windows.Forms.RadioButton
        Me.optionFiles_network = New System.Windows.Forms.RadioButton
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.optionFileRecord_yes = New System.Windows.Forms.RadioButton
        Me.optionFileRecord_No = New System.Windows.Forms.RadioButton
        Me.rtfRecord_File = New System.Windows.Forms.RichTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.cmdChangeRecord_File)
        Me.Frame3.Controls.Add(Me.optionFiles_Local)
        Me.Frame3.Controls.Add(Me.optionFiles_Customized)
        Me.Frame3.Controls.Add(Me.optionFiles_network)
        Me.Frame3.Controls.Add(Me.Frame4)
        Me.Frame3.Controls.Add(Me.rtfRecord_File)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(505, 217)
        Me.Frame3.TabIndex = 0
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "record information in a data base"
        '
        'cmdChangeRecord_File
        '
        Me.cmdChangeRecord_File.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChangeRecord_File.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChangeRecord_File.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChangeRecord_File.Location = New System.Drawing.Point(360, 96)
        Me.cmdChangeRecord_File.Name = "cmdChangeRecord_File"
        Me.cmdChangeRecord_File.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChangeRecord_File.Size = New System.Drawing.Size(97, 33)
        Me.cmdChangeRecord_File.TabIndex = 7
        Me.cmdChangeRecord_File.Text = "change file"
        Me.cmdChangeRecord_File.UseVisualStyleBackColor = False
        '
        'optionFiles_Local
        '
        Me.optionFiles_Local.BackColor = System.Drawing.SystemColors.Control
        Me.optionFiles_Local.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionFiles_Local.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionFiles_Local.Location = New System.Drawing.Point(240, 72)
        Me.optionFiles_Local.Name = "optionFiles_Local"
        Me.optionFiles_Local.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionFiles_Local.Size = New System.Drawing.Size(97, 17)
        Me.optionFiles_Local.TabIndex = 6
        Me.optionFiles_Local.TabStop = True
        Me.optionFiles_Local.Text = "default local"
        Me.optionFiles_Local.UseVisualStyleBackColor = False
        '
        'optionFiles_Customized
        '
        Me.optionFiles_Customized.BackColor = System.Drawing.SystemColors.Control
        Me.optionFiles_Customized.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionFiles_Customized.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionFiles_Customized.Location = New System.Drawing.Point(240, 120)
        Me.optionFiles_Customized.Name = "optionFiles_Customized"
        Me.optionFiles_Customized.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionFiles_Customized.Size = New System.Drawing.Size(89, 17)
        Me.optionFiles_Customized.TabIndex = 5
        Me.optionFiles_Customized.TabStop = True
        Me.optionFiles_Customized.Text = "customized"
        Me.optionFiles_Customized.UseVisualStyleBackColor = False
        '
        'optionFiles_network
        '
        Me.optionFiles_network.BackColor = System.Drawing.SystemColors.Control
        Me.optionFiles_network.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionFiles_network.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionFiles_network.Location = New System.Drawing.Point(240, 96)
        Me.optionFiles_network.Name = "optionFiles_network"
        Me.optionFiles_network.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionFiles_network.Size = New System.Drawing.Size(97, 17)
        Me.optionFiles_network.TabIndex = 4
        Me.optionFiles_network.TabStop = True
        Me.optionFiles_network.Text = "default network"
        Me.optionFiles_network.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Info
        Me.Frame4.Controls.Add(Me.optionFileRecord_yes)
        Me.Frame4.Controls.Add(Me.optionFileRecord_No)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(120, 24)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(225, 41)
        Me.Frame4.TabIndex = 1
        Me.Frame4.TabStop = False
        '
        'optionFileRecord_yes
        '
        Me.optionFileRecord_yes.BackColor = System.Drawing.SystemColors.Info
        Me.optionFileRecord_yes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionFileRecord_yes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionFileRecord_yes.Location = New System.Drawing.Point(8, 16)
        Me.optionFileRecord_yes.Name = "optionFileRecord_yes"
        Me.optionFileRecord_yes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionFileRecord_yes.Size = New System.Drawing.Size(73, 17)
        Me.optionFileRecord_yes.TabIndex = 3
        Me.optionFileRecord_yes.TabStop = True
        Me.optionFileRecord_yes.Text = "record"
        Me.optionFileRecord_yes.UseVisualStyleBackColor = False
        '
        'optionFileRecord_No
        '
        Me.optionFileRecord_No.BackColor = System.Drawing.SystemColors.Info
        Me.optionFileRecord_No.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionFileRecord_No.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionFileRecord_No.Location = New System.Drawing.Point(96, 16)
        Me.optionFileRecord_No.Name = "optionFileRecord_No"
        Me.optionFileRecord_No.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionFileRecord_No.Size = New System.Drawing.Size(97, 17)
        Me.optionFileRecord_No.TabIndex = 2
        Me.optionFileRecord_No.TabStop = True
        Me.optionFileRecord_No.Text = "no record"
        Me.optionFileRecord_No.UseVisualStyleBackColor = False
        '
        'rtfRecord_File
        '
        Me.rtfRecord_File.Location = New System.Drawing.Point(24, 152)
        Me.rtfRecord_File.Multiline = False
        Me.rtfRecord_File.Name = "rtfRecord_File"
        Me.rtfRecord_File.ReadOnly = True
        Me.rtfRecord_File.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Horizontal
        Me.rtfRecord_File.Size = New System.Drawing.Size(465, 41)
        Me.rtfRecord_File.TabIndex = 8
        Me.rtfRecord_File.Text = ""
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(144, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(89, 17)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "record file"
        '
        'frmDTB_Record
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(521, 230)
        Me.Controls.Add(Me.Frame3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDTB_Record"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "50"
        Me.Text = "data base"
        Me.Frame3.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
