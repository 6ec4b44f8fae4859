Partial Class frmTPF_Optim_Pc
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Cette forme MDI n'a pas besoin d'être affichée auparavant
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
	Public WithEvents checkDisplayBounds As System.Windows.Forms.CheckBox
	Public WithEvents checkGraphPc As System.Windows.Forms.CheckBox
	Public WithEvents cboLogbeta_Pressure_U As System.Windows.Forms.ComboBox
	Public WithEvents _TextUpValue_3 As System.Windows.Forms.TextBox
	Public WithEvents _TextLowValue_3 As System.Windows.Forms.TextBox
	Public WithEvents txtLogBeta_So_final As System.Windows.Forms.TextBox
	Public WithEvents checkLogBeta_So_Fit As System.Windows.Forms.CheckBox
	Public WithEvents txtLogBeta_So_initial As System.Windows.Forms.TextBox
	Public WithEvents FrameLogBeta_So As System.Windows.Forms.Panel
	Public WithEvents _TextUpValue_2 As System.Windows.Forms.TextBox
	Public WithEvents _TextLowValue_2 As System.Windows.Forms.TextBox
	Public WithEvents txtLogBeta_beta_final As System.Windows.Forms.TextBox
	Public WithEvents txtLogBeta_beta_initial As System.Windows.Forms.TextBox
	Public WithEvents checkLogBeta_Beta_Fit As System.Windows.Forms.CheckBox
	Public WithEvents FrameLogBeta_Beta As System.Windows.Forms.Panel
	Public WithEvents _TextUpValue_1 As System.Windows.Forms.TextBox
	Public WithEvents _TextLowValue_1 As System.Windows.Forms.TextBox
	Public WithEvents txtLogBeta_Pt_final As System.Windows.Forms.TextBox
	Public WithEvents checkLogBeta_Pt_Fit As System.Windows.Forms.CheckBox
	Public WithEvents txtLogBeta_Pt_initial As System.Windows.Forms.TextBox
	Public WithEvents FrameLogBeta_Pt As System.Windows.Forms.Panel
	Public WithEvents txtLogBeta_Po_Initial As System.Windows.Forms.TextBox
	Public WithEvents checkLogBeta_Po_Fit As System.Windows.Forms.CheckBox
	Public WithEvents txtLogBeta_Po_final As System.Windows.Forms.TextBox
	Public WithEvents _TextLowValue_0 As System.Windows.Forms.TextBox
	Public WithEvents _TextUpValue_0 As System.Windows.Forms.TextBox
	Public WithEvents FrameLogBeta_Po As System.Windows.Forms.Panel
	Public WithEvents optionLogBeta_Threshold_SMin As System.Windows.Forms.RadioButton
	Public WithEvents optionLogBeta_Threshold_SMax As System.Windows.Forms.RadioButton
	Public WithEvents optionLogBeta_NoThreshold As System.Windows.Forms.RadioButton
	Public WithEvents lblUnit As System.Windows.Forms.Label
	Public WithEvents lblUpper As System.Windows.Forms.Label
	Public WithEvents lblLower As System.Windows.Forms.Label
	Public WithEvents lblColonnes As System.Windows.Forms.Label
	Public WithEvents FrameLogBeta As System.Windows.Forms.GroupBox
	Public WithEvents cmdValidate As System.Windows.Forms.Button
#End Region 
End Class
