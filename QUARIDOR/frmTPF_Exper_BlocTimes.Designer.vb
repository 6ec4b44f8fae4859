<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmTPF_Exper_BlocTimes
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        MdiParent = frmGEN_Main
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
    Public WithEvents cboUnit_Pc As System.Windows.Forms.ComboBox
    Public WithEvents CheckPcInletFace As System.Windows.Forms.CheckBox
    Public WithEvents CheckIFT_Viscosity_col As System.Windows.Forms.CheckBox
    Public WithEvents cboUnit_Theta As System.Windows.Forms.ComboBox
    Public WithEvents cboUnit_IFT As System.Windows.Forms.ComboBox
    Public WithEvents txtIFT As System.Windows.Forms.TextBox
    Public WithEvents txtTheta As System.Windows.Forms.TextBox
    Public WithEvents _lblParameters_0 As System.Windows.Forms.Label
    Public WithEvents _lblParameters_1 As System.Windows.Forms.Label
    Public WithEvents frmITWANumber As System.Windows.Forms.GroupBox
    Public WithEvents CheckCapillaryNumber As System.Windows.Forms.CheckBox
    Public WithEvents CheckBondNumber As System.Windows.Forms.CheckBox
    Public WithEvents TextOffsetTime As System.Windows.Forms.TextBox
    Public WithEvents _OptionCentriSpeedFrom_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionCentriSpeedFrom_0 As System.Windows.Forms.RadioButton
    Public WithEvents LblCentriSpeedFrom As System.Windows.Forms.Label
    Public WithEvents FrameCentriSpeedFromData As System.Windows.Forms.Panel
    Public WithEvents CheckVitesseMontee As System.Windows.Forms.CheckBox
    Public WithEvents TextVitesseMontee As System.Windows.Forms.TextBox
    Public WithEvents LblUnitVitesseMontee As System.Windows.Forms.Label
    Public WithEvents LblVitesseMontee As System.Windows.Forms.Label
    Public WithEvents FrameVitesseMontee As System.Windows.Forms.Panel
    Public WithEvents OptionTimeIncremental As System.Windows.Forms.RadioButton
    Friend WithEvents flextable As System.Windows.Forms.DataGridView
    Friend WithEvents BtnGetBTFromSpeed As System.Windows.Forms.Button
    Private Value As Double
    Public OptionCentriSpeedFrom() As System.Windows.Forms.RadioButton
    Public lblParameters() As System.Windows.Forms.Label
    Private WithEvents popUp As New System.Windows.Forms.ContextMenuStrip()
#End Region
End Class
