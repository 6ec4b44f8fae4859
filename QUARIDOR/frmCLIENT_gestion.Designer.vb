<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCLIENT_gestion
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Public WithEvents PictureLogo_Licenced_TALRIVIK As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCLIENT_gestion))
        Me.PictureLogo_Licenced_TALRIVIK = New System.Windows.Forms.PictureBox()
        CType(Me.PictureLogo_Licenced_TALRIVIK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureLogo_Licenced_TALRIVIK
        '
        Me.PictureLogo_Licenced_TALRIVIK.Image = CType(resources.GetObject("PictureLogo_Licenced_TALRIVIK.Image"), System.Drawing.Image)
        Me.PictureLogo_Licenced_TALRIVIK.Location = New System.Drawing.Point(0, 0)
        Me.PictureLogo_Licenced_TALRIVIK.Name = "PictureLogo_Licenced_TALRIVIK"
        Me.PictureLogo_Licenced_TALRIVIK.Size = New System.Drawing.Size(114, 51)
        Me.PictureLogo_Licenced_TALRIVIK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureLogo_Licenced_TALRIVIK.TabStop = False
        '
        'frmCLIENT_gestion
        '
        Me.ClientSize = New System.Drawing.Size(114, 51)
        Me.Controls.Add(Me.PictureLogo_Licenced_TALRIVIK)
        Me.Name = "frmCLIENT_gestion"
        Me.ShowInTaskbar = False
        CType(Me.PictureLogo_Licenced_TALRIVIK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
End Class
