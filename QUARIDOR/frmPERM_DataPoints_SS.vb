' Declares the controls of a child form: groups for Pin, Pout and DP, each with a unit ComboBox,
' constant or measured CheckBoxes and constant or offset TextBoxes, plus a validate button, a
' DataGridView and a context menu. The constructor builds the controls, then attaches the form to
' frmGEN_Main as an MDI child and shows that parent. Dispose releases the designer's component
' container before base disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPERM_DataPoints_SS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents txtPin_Offset As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Pin As System.Windows.Forms.ComboBox
    Public WithEvents txtPin_Constant As System.Windows.Forms.TextBox
    Public WithEvents checkPin_measured As System.Windows.Forms.CheckBox
    Public WithEvents checkPin_Constant As System.Windows.Forms.CheckBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents FramePinlet As System.Windows.Forms.GroupBox
    Public WithEvents cboUnit_Pout As System.Windows.Forms.ComboBox
    Public WithEvents txtPout_Constant As System.Windows.Forms.TextBox
    Public WithEvents checkPout_measured As System.Windows.Forms.CheckBox
    Public WithEvents checkPout_Constant As System.Windows.Forms.CheckBox
    Public WithEvents framePoutlet As System.Windows.Forms.GroupBox
    Public WithEvents cboUnit_DP As System.Windows.Forms.ComboBox
    Public WithEvents checkDP_measured As System.Windows.Forms.CheckBox
    Public WithEvents txtDP_Offset As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents flextable As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Created as a field initializer, so it exists once MyBase.New returns and before
    ''' InitializeComponent runs.
    ''' </summary>
    Private WithEvents popUp As New System.Windows.Forms.ContextMenuStrip()

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Setting MdiParent throws an ArgumentException unless frmGEN_Main has IsMdiContainer set
        ' to True.
        MdiParent = My.Forms.frmGEN_Main
        frmGEN_Main.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is False when called from the finalizer, so the managed components are
        ' released only on an explicit Dispose.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

End Class
