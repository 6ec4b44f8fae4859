Partial Friend Class frmGEN_DisplayGraph_XY
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        'Modif  12/07/2010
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

    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents checkMemory As System.Windows.Forms.CheckBox
    Public WithEvents txtNbPoints As System.Windows.Forms.TextBox
    Public WithEvents checkAnalytical_LogScale As System.Windows.Forms.CheckBox
    Public WithEvents lblAnalPtNb As System.Windows.Forms.Label
	Public WithEvents FrameAnalyticalCurves As System.Windows.Forms.GroupBox
    Public WithEvents CheckPsensors As System.Windows.Forms.CheckBox
    Public WithEvents CheckBlocTimes As System.Windows.Forms.CheckBox
    Public WithEvents checkKnots As System.Windows.Forms.CheckBox
    Public WithEvents checkFullWindow As System.Windows.Forms.CheckBox
    Public WithEvents checkOrigine As System.Windows.Forms.CheckBox
	Public WithEvents checkReticule As System.Windows.Forms.CheckBox
	Public WithEvents FrameCheckBoxsTools As System.Windows.Forms.Panel
    Public WithEvents _lblCurve_1 As System.Windows.Forms.Label
    Public WithEvents _lblCurve_0 As System.Windows.Forms.Label
    Public WithEvents _lblCurve_2 As System.Windows.Forms.Label
    Public WithEvents FrameCurvesLabel As System.Windows.Forms.Panel
	Public WithEvents CheckLegend As System.Windows.Forms.CheckBox

    Public WithEvents _CurvesDisplay_0 As CurvesDisplay

    Public WithEvents _Label_Curve_Nb_0 As System.Windows.Forms.Label
	Public WithEvents _Label_Curve_Nb_2 As System.Windows.Forms.Label
	Public WithEvents lblPtsCurves As System.Windows.Forms.Label
	Public WithEvents _Label_Curve_Nb_1 As System.Windows.Forms.Label
	Public WithEvents frameCurves_GEN As System.Windows.Forms.GroupBox
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents CheckEchangeAxe As System.Windows.Forms.CheckBox
	Public WithEvents optionDash As System.Windows.Forms.RadioButton
	Public WithEvents optionDot As System.Windows.Forms.RadioButton
	Public WithEvents optionSolid As System.Windows.Forms.RadioButton
	Public WithEvents _lblAxesGrid_0 As System.Windows.Forms.Label
	Public WithEvents FrameAxesGrids As System.Windows.Forms.GroupBox
	Public WithEvents _SSTabAxeY_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents SSTabAxeY As System.Windows.Forms.TabControl
	Public WithEvents lblAxesFormatNb As System.Windows.Forms.Label
	Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents _OptionGradient_1 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionGradient_0 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionGradient_2 As System.Windows.Forms.RadioButton
	Public WithEvents _OptionGradient_3 As System.Windows.Forms.RadioButton
	Public WithEvents FrameGeneralDirection As System.Windows.Forms.GroupBox
    Public WithEvents cmdEndColor As System.Windows.Forms.Button
    Public WithEvents cmdStartColor As System.Windows.Forms.Button
    Public WithEvents txtGradient_EndColor As System.Windows.Forms.TextBox
	Public WithEvents txtGradient_StartColor As System.Windows.Forms.TextBox
    Public WithEvents checkGradient As System.Windows.Forms.CheckBox
	Public WithEvents cmdPanelColor As System.Windows.Forms.Button
	Public WithEvents txtPanelColor As System.Windows.Forms.TextBox
	Public WithEvents cmdBackColor As System.Windows.Forms.Button
	Public WithEvents txtBackColor As System.Windows.Forms.TextBox
	Public WithEvents checkPanelBorder As System.Windows.Forms.CheckBox
	Public WithEvents CheckNoBackColor As System.Windows.Forms.CheckBox
	Public WithEvents FrameGeneralColors As System.Windows.Forms.GroupBox
    Public WithEvents cmdSaveDefault As System.Windows.Forms.Button

#End Region
End Class
