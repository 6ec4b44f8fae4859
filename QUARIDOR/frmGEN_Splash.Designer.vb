<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmGEN_Splash
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents picLogo As System.Windows.Forms.PictureBox
    Public WithEvents lblCopyright As System.Windows.Forms.Label
    Public WithEvents lblCompanyProduct As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents fraMainFrame As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGEN_Splash))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraMainFrame = New System.Windows.Forms.Panel()
        Me.txtBox_Login = New System.Windows.Forms.TextBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblCompanyProduct = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.fraMainFrame.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraMainFrame
        '
        Me.fraMainFrame.BackColor = System.Drawing.SystemColors.Window
        Me.fraMainFrame.Controls.Add(Me.txtBox_Login)
        Me.fraMainFrame.Controls.Add(Me.picLogo)
        Me.fraMainFrame.Controls.Add(Me.lblCopyright)
        Me.fraMainFrame.Controls.Add(Me.lblCompanyProduct)
        Me.fraMainFrame.Controls.Add(Me.lblVersion)
        Me.fraMainFrame.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraMainFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMainFrame.Location = New System.Drawing.Point(0, 0)
        Me.fraMainFrame.Name = "fraMainFrame"
        Me.fraMainFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMainFrame.Size = New System.Drawing.Size(612, 334)
        Me.fraMainFrame.TabIndex = 0
        '
        'txtBox_Login
        '
        Me.txtBox_Login.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.txtBox_Login.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBox_Login.ForeColor = System.Drawing.SystemColors.Info
        Me.txtBox_Login.Location = New System.Drawing.Point(0, 260)
        Me.txtBox_Login.Multiline = True
        Me.txtBox_Login.Name = "txtBox_Login"
        Me.txtBox_Login.Size = New System.Drawing.Size(600, 50)
        Me.txtBox_Login.TabIndex = 5
        Me.txtBox_Login.TabStop = False
        Me.txtBox_Login.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.picLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(8, 8)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picLogo.Size = New System.Drawing.Size(296, 228)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 1
        Me.picLogo.TabStop = False
        '
        'lblCopyright
        '
        Me.lblCopyright.BackColor = System.Drawing.SystemColors.Window
        Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCopyright.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCopyright.Location = New System.Drawing.Point(310, 184)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCopyright.Size = New System.Drawing.Size(285, 49)
        Me.lblCopyright.TabIndex = 4
        Me.lblCopyright.Tag = "Copyright"
        Me.lblCopyright.Text = "Copyright: R. MIDETOR"
        '
        'lblCompanyProduct
        '
        Me.lblCompanyProduct.AutoSize = True
        Me.lblCompanyProduct.BackColor = System.Drawing.SystemColors.Window
        Me.lblCompanyProduct.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompanyProduct.Font = New System.Drawing.Font("Arial Black", 22.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyProduct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompanyProduct.Location = New System.Drawing.Point(328, 16)
        Me.lblCompanyProduct.Name = "lblCompanyProduct"
        Me.lblCompanyProduct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompanyProduct.Size = New System.Drawing.Size(132, 42)
        Me.lblCompanyProduct.TabIndex = 3
        Me.lblCompanyProduct.Tag = "ProduitSociété"
        Me.lblCompanyProduct.Text = "QUARIDOR"
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.SystemColors.Window
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVersion.Location = New System.Drawing.Point(328, 72)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(185, 33)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "Label1"
        '
        'frmGEN_Splash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.ClientSize = New System.Drawing.Size(594, 304)
        Me.ControlBox = False
        Me.Controls.Add(Me.fraMainFrame)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(30, 30)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGEN_Splash"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.fraMainFrame.ResumeLayout(False)
        Me.fraMainFrame.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents txtBox_Login As TextBox
#End Region
End Class
