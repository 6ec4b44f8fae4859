' Declares the designer-managed half of an MDI child form: its text boxes, labels and label
' arrays, a constructor that builds the controls before attaching the form to the main window, and
' cleanup of the designer's component container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Kr_Home
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtLET_NonRefFLuid_L As System.Windows.Forms.TextBox
    Public WithEvents txtLET_RefFLuid_L As System.Windows.Forms.TextBox
    Public WithEvents txtLET_RefFLuid_E As System.Windows.Forms.TextBox
    Public WithEvents txtLET_RefFLuid_T As System.Windows.Forms.TextBox
    Public WithEvents txtLET_NonRefFLuid_E As System.Windows.Forms.TextBox
    Public WithEvents txtLET_NonRefFLuid_T As System.Windows.Forms.TextBox
    Public WithEvents lblLET_NonRefFluid As System.Windows.Forms.Label
    Public WithEvents _lblLET_4 As System.Windows.Forms.Label
    Public WithEvents _lblLET_2 As System.Windows.Forms.Label
    Public WithEvents _lblLET_0 As System.Windows.Forms.Label
    ''' <summary>
    ''' These arrays are declared without bounds, so each stays Nothing until assigned and indexing
    ''' it before then throws.
    ''' </summary>
    Public lblEndPointsSat() As System.Windows.Forms.Label
    Public lblLET() As System.Windows.Forms.Label
    Public lblModCorey() As System.Windows.Forms.Label

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = My.Forms.frmGEN_Main
        ' My.Forms creates the main form's default instance on first access, and Show makes sure
        ' the parent is visible when this child appears.
        My.Forms.frmGEN_Main.Show()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not when called from the
        ' finalizer.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

End Class
