<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Table
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Friend WithEvents flextable As System.Windows.Forms.DataGridView
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()


        components = New System.ComponentModel.Container()
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        flextable = New System.Windows.Forms.DataGridView()
        CType(Me.flextable, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        '
        'flextable
        '
        flextable.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        flextable.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        flextable.Dock = DockStyle.Fill
        flextable.Location = New System.Drawing.Point(0, 0)
        flextable.Name = "flextable"
        flextable.Size = New System.Drawing.Size(238, 461)
        flextable.TabIndex = 0
        '
        'frmGEN_Table
        '
        AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        BackColor = System.Drawing.SystemColors.Control
        ClientSize = New System.Drawing.Size(238, 461)
        Controls.Add(flextable)
        Cursor = System.Windows.Forms.Cursors.Default
        FormBorderStyle = FormBorderStyle.SizableToolWindow
        KeyPreview = True
        Location = New System.Drawing.Point(4, 23)
        MinimizeBox = False
        MinimumSize = New Drawing.Size(200, 200)
        Name = "frmGEN_Table"
        RightToLeft = System.Windows.Forms.RightToLeft.No
        ShowIcon = False
        StartPosition = FormStartPosition.WindowsDefaultBounds
        Tag = "19"
        Text = "Form1"
        CType(flextable, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)

    End Sub
End Class
