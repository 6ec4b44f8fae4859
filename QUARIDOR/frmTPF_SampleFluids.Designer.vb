<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTPF_SampleFluids
	Inherits System.Windows.Forms.Form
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
	Public WithEvents cmdRefFluidProperties As System.Windows.Forms.Button
	Public WithEvents cboRefFluid As System.Windows.Forms.ComboBox
	Public WithEvents cboUnitRefFluidViscosity As System.Windows.Forms.ComboBox
	Public WithEvents cboUnitRefFluidDensity As System.Windows.Forms.ComboBox
	Public WithEvents txtRefFluidViscosity As System.Windows.Forms.TextBox
	Public WithEvents txtRefFluidDensity As System.Windows.Forms.TextBox
	Public WithEvents _lblRef_0 As System.Windows.Forms.Label
	Public WithEvents _lblRef_1 As System.Windows.Forms.Label
	Public WithEvents frameRefFluid As System.Windows.Forms.GroupBox
	Public WithEvents CheckInertial As System.Windows.Forms.CheckBox
	Public OptionInertial() As System.Windows.Forms.RadioButton
    Public cboUnitPermeability() As System.Windows.Forms.ComboBox
	Public cboUnitPorosity() As System.Windows.Forms.ComboBox
	Public lblInertial() As System.Windows.Forms.Label
	Public lblNonRef() As System.Windows.Forms.Label
	Public lblPerm() As System.Windows.Forms.Label
	Public lblPorosity() As System.Windows.Forms.Label
	Public lblRef() As System.Windows.Forms.Label
	Public txtSamplePermeability() As System.Windows.Forms.TextBox
	Public txtSamplePorosity() As System.Windows.Forms.TextBox
#End Region
End Class
