<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGEN_Fit_LogX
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
    Public WithEvents checkA_Fit As System.Windows.Forms.CheckBox
    Public WithEvents checkB_Fit As System.Windows.Forms.CheckBox
    Public WithEvents txtA_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtB_Initial As System.Windows.Forms.TextBox
    Public WithEvents txtA_Final As System.Windows.Forms.TextBox
    Public WithEvents txtB_Final As System.Windows.Forms.TextBox
    Public WithEvents txtEps_Final As System.Windows.Forms.TextBox
    Public WithEvents txtEps_Initial As System.Windows.Forms.TextBox
    Public WithEvents checkEps_Fit As System.Windows.Forms.CheckBox
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents cmdAccept As System.Windows.Forms.Button
    Public WithEvents cmdBounds As System.Windows.Forms.Button
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Fit_LogX))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.checkA_Fit = New System.Windows.Forms.CheckBox()
        Me.checkB_Fit = New System.Windows.Forms.CheckBox()
        Me.txtA_Initial = New System.Windows.Forms.TextBox()
        Me.txtB_Initial = New System.Windows.Forms.TextBox()
        Me.txtA_Final = New System.Windows.Forms.TextBox()
        Me.txtB_Final = New System.Windows.Forms.TextBox()
        Me.txtEps_Final = New System.Windows.Forms.TextBox()
        Me.txtEps_Initial = New System.Windows.Forms.TextBox()
        Me.checkEps_Fit = New System.Windows.Forms.CheckBox()
        Me.cmdValidate = New System.Windows.Forms.Button()
        Me.cmdAccept = New System.Windows.Forms.Button()
        Me.cmdBounds = New System.Windows.Forms.Button()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'checkA_Fit
        '
        Me.checkA_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkA_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkA_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkA_Fit.Location = New System.Drawing.Point(8, 360)
        Me.checkA_Fit.Name = "checkA_Fit"
        Me.checkA_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkA_Fit.Size = New System.Drawing.Size(41, 17)
        Me.checkA_Fit.TabIndex = 5
        Me.checkA_Fit.Text = "a"
        Me.checkA_Fit.UseVisualStyleBackColor = False
        '
        'checkB_Fit
        '
        Me.checkB_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkB_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkB_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkB_Fit.Location = New System.Drawing.Point(8, 384)
        Me.checkB_Fit.Name = "checkB_Fit"
        Me.checkB_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkB_Fit.Size = New System.Drawing.Size(41, 17)
        Me.checkB_Fit.TabIndex = 8
        Me.checkB_Fit.Text = "b"
        Me.checkB_Fit.UseVisualStyleBackColor = False
        '
        'txtA_Initial
        '
        Me.txtA_Initial.AcceptsReturn = True
        Me.txtA_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtA_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtA_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtA_Initial.Location = New System.Drawing.Point(56, 360)
        Me.txtA_Initial.MaxLength = 0
        Me.txtA_Initial.Name = "txtA_Initial"
        Me.txtA_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtA_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtA_Initial.TabIndex = 6
        Me.txtA_Initial.Text = "2"
        '
        'txtB_Initial
        '
        Me.txtB_Initial.AcceptsReturn = True
        Me.txtB_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtB_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtB_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtB_Initial.Location = New System.Drawing.Point(56, 384)
        Me.txtB_Initial.MaxLength = 0
        Me.txtB_Initial.Name = "txtB_Initial"
        Me.txtB_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtB_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtB_Initial.TabIndex = 9
        Me.txtB_Initial.Text = "1"
        '
        'txtA_Final
        '
        Me.txtA_Final.AcceptsReturn = True
        Me.txtA_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtA_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtA_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtA_Final.Location = New System.Drawing.Point(128, 360)
        Me.txtA_Final.MaxLength = 0
        Me.txtA_Final.Name = "txtA_Final"
        Me.txtA_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtA_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtA_Final.TabIndex = 7
        '
        'txtB_Final
        '
        Me.txtB_Final.AcceptsReturn = True
        Me.txtB_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtB_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtB_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtB_Final.Location = New System.Drawing.Point(128, 384)
        Me.txtB_Final.MaxLength = 0
        Me.txtB_Final.Name = "txtB_Final"
        Me.txtB_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtB_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtB_Final.TabIndex = 10
        '
        'txtEps_Final
        '
        Me.txtEps_Final.AcceptsReturn = True
        Me.txtEps_Final.BackColor = System.Drawing.SystemColors.Window
        Me.txtEps_Final.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEps_Final.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEps_Final.Location = New System.Drawing.Point(128, 408)
        Me.txtEps_Final.MaxLength = 0
        Me.txtEps_Final.Name = "txtEps_Final"
        Me.txtEps_Final.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEps_Final.Size = New System.Drawing.Size(65, 20)
        Me.txtEps_Final.TabIndex = 13
        '
        'txtEps_Initial
        '
        Me.txtEps_Initial.AcceptsReturn = True
        Me.txtEps_Initial.BackColor = System.Drawing.SystemColors.Window
        Me.txtEps_Initial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEps_Initial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEps_Initial.Location = New System.Drawing.Point(56, 408)
        Me.txtEps_Initial.MaxLength = 0
        Me.txtEps_Initial.Name = "txtEps_Initial"
        Me.txtEps_Initial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEps_Initial.Size = New System.Drawing.Size(65, 20)
        Me.txtEps_Initial.TabIndex = 12
        Me.txtEps_Initial.Text = "1"
        '
        'checkEps_Fit
        '
        Me.checkEps_Fit.BackColor = System.Drawing.SystemColors.Control
        Me.checkEps_Fit.Cursor = System.Windows.Forms.Cursors.Default
        Me.checkEps_Fit.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.checkEps_Fit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.checkEps_Fit.Location = New System.Drawing.Point(8, 408)
        Me.checkEps_Fit.Name = "checkEps_Fit"
        Me.checkEps_Fit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.checkEps_Fit.Size = New System.Drawing.Size(41, 20)
        Me.checkEps_Fit.TabIndex = 11
        Me.checkEps_Fit.Text = "e"
        Me.checkEps_Fit.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.checkEps_Fit.UseVisualStyleBackColor = False
        '
        'cmdValidate
        '
        Me.cmdValidate.BackColor = System.Drawing.SystemColors.Info
        Me.cmdValidate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidate.Location = New System.Drawing.Point(24, 472)
        Me.cmdValidate.Name = "cmdValidate"
        Me.cmdValidate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidate.Size = New System.Drawing.Size(65, 25)
        Me.cmdValidate.TabIndex = 15
        Me.cmdValidate.Text = "calculate"
        Me.cmdValidate.UseVisualStyleBackColor = False
        '
        'cmdAccept
        '
        Me.cmdAccept.BackColor = System.Drawing.SystemColors.Info
        Me.cmdAccept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccept.Location = New System.Drawing.Point(112, 472)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccept.Size = New System.Drawing.Size(65, 25)
        Me.cmdAccept.TabIndex = 16
        Me.cmdAccept.Text = "accept"
        Me.cmdAccept.UseVisualStyleBackColor = False
        '
        'cmdBounds
        '
        Me.cmdBounds.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBounds.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBounds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBounds.Location = New System.Drawing.Point(72, 440)
        Me.cmdBounds.Name = "cmdBounds"
        Me.cmdBounds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBounds.Size = New System.Drawing.Size(65, 25)
        Me.cmdBounds.TabIndex = 14
        Me.cmdBounds.Text = "bounds"
        Me.cmdBounds.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(8, 40)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(185, 233)
        Me.Picture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture1.TabIndex = 1
        Me.Picture1.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(24, 296)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(161, 41)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "parameters calculated with x in dimensionless form X*=(x-x1)/(xn-x1)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(11, 344)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(169, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "fit                  initial               result"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(177, 33)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "log(X*/(1-X*)) fit"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(40, 280)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(137, 17)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "values in graph (edit) units"
        '
        'frmGEN_Fit_LogX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(202, 504)
        Me.Controls.Add(Me.checkA_Fit)
        Me.Controls.Add(Me.checkB_Fit)
        Me.Controls.Add(Me.txtA_Initial)
        Me.Controls.Add(Me.txtB_Initial)
        Me.Controls.Add(Me.txtA_Final)
        Me.Controls.Add(Me.txtB_Final)
        Me.Controls.Add(Me.txtEps_Final)
        Me.Controls.Add(Me.txtEps_Initial)
        Me.Controls.Add(Me.checkEps_Fit)
        Me.Controls.Add(Me.cmdValidate)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.cmdBounds)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Fit_LogX"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "25"
        Me.Text = "curve fitting"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
