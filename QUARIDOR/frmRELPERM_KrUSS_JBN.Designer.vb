<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmRELPERM_KrUSS_JBN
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
	Public WithEvents _Option_Affichage_1 As System.Windows.Forms.RadioButton
	Public Label1() As System.Windows.Forms.Label
	Public Option_Affichage() As System.Windows.Forms.RadioButton
	Public PictureGraph() As System.Windows.Forms.Panel
	Public checkLargerX_Auto() As System.Windows.Forms.CheckBox
	Public checkLargerY_Auto() As System.Windows.Forms.CheckBox
	Public checkLowerX_Auto() As System.Windows.Forms.CheckBox
	Public checkLowerY_Auto() As System.Windows.Forms.CheckBox
	Public lblsat() As System.Windows.Forms.Label
	Public txtLargerX_Value() As System.Windows.Forms.TextBox
	Public txtLargerY_Value() As System.Windows.Forms.TextBox
	Public txtLowerX_Value() As System.Windows.Forms.TextBox
	Public txtLowerY_Value() As System.Windows.Forms.TextBox
#End Region
End Class
