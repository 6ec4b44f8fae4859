Partial Friend Class frmGEN_DisplayGraph_EditPoints
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		tChartSeriesIndex = New Integer(3) {}
		tChartSeriesName = New String(3) {}
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Dim VanneArray1 As Object()
1:		VanneArray1 = GEN_Fonctions.InitArray(Me, "_VanneArray1_", Nothing)
2:		ReDim Me.VanneArray1(UBound(VanneArray1))
3:		Array.Copy(VanneArray1, Me.VanneArray1, Me.VanneArray1.Length)

		'Add any initialization after the InitializeComponent() call

		'parent à main
		Me.MdiParent = frmGEN_Main
		frmGEN_Main.Show()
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
	Public WithEvents cmdValidate As System.Windows.Forms.Button
	Public WithEvents Frame13 As System.Windows.Forms.GroupBox
	Public WithEvents checkAnalytical_P As System.Windows.Forms.CheckBox
	Public WithEvents checkDataPoints_P As System.Windows.Forms.CheckBox
	Public WithEvents checkeditPoints_P As System.Windows.Forms.CheckBox
	Public WithEvents checkDataPoints_L As System.Windows.Forms.CheckBox
	Public WithEvents checkeditPoints_Cor_P As System.Windows.Forms.CheckBox
	Public WithEvents checkeditPoints_Cor_L As System.Windows.Forms.CheckBox
	Public WithEvents checkeditPoints_L As System.Windows.Forms.CheckBox
	Public WithEvents checkAnalytical_L As System.Windows.Forms.CheckBox
	Public WithEvents checkEndPoints As System.Windows.Forms.CheckBox
	Public WithEvents checkAddedPoints As System.Windows.Forms.CheckBox
	Public WithEvents checkMinMax As System.Windows.Forms.CheckBox
	Public WithEvents checkOrigine As System.Windows.Forms.CheckBox
	Public WithEvents checkKnots As System.Windows.Forms.CheckBox
	Public WithEvents txtNbPoints As System.Windows.Forms.TextBox
	Public WithEvents checkReticule As System.Windows.Forms.CheckBox
	Public WithEvents CheckBlocTimes As System.Windows.Forms.CheckBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label39 As System.Windows.Forms.Label
	Public WithEvents Frame9 As System.Windows.Forms.GroupBox
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents CheckEchangeAxe As System.Windows.Forms.CheckBox
	Public WithEvents optionDash As System.Windows.Forms.RadioButton
	Public WithEvents optionDot As System.Windows.Forms.RadioButton
	Public WithEvents optionSolid As System.Windows.Forms.RadioButton
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents lblAxesFormatNb As System.Windows.Forms.Label
	Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents cmdSaveDefault As System.Windows.Forms.Button
	Public WithEvents cmdLoadDefault As System.Windows.Forms.Button
	Public WithEvents cmdDefault_Cancel As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents HScroll3 As System.Windows.Forms.HScrollBar
	Public WithEvents HScroll4 As System.Windows.Forms.HScrollBar
	Public WithEvents VScroll3 As System.Windows.Forms.VScrollBar
	Public WithEvents VScroll4 As System.Windows.Forms.VScrollBar
	Public WithEvents cmdMargin_Reset As System.Windows.Forms.Button
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents CheckNoBackColor As System.Windows.Forms.CheckBox
	Public WithEvents checkPanelBorder As System.Windows.Forms.CheckBox
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents cmdBackColor As System.Windows.Forms.Button
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents cmdPanelColor As System.Windows.Forms.Button
	Public WithEvents checkGradient As System.Windows.Forms.CheckBox
	Public WithEvents txtStartColor As System.Windows.Forms.TextBox
	Public WithEvents txtEndColor As System.Windows.Forms.TextBox

#End Region
End Class
