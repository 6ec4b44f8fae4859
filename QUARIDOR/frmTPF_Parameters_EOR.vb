' Declares the controls of a Windows Forms input form and wires it into the application's MDI
' window. The constructor builds the controls, makes the form a child of frmGEN_Main and shows
' that main form. The controls are value text boxes, unit combo boxes, radio buttons, labels and
' group boxes, and all are Public so other code can read them. Dispose releases the designer's
' component container before the base form's cleanup.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmTPF_Parameters_EOR
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Builds the controls first, then attaches the form to the default instance of frmGEN_Main and
	''' shows that instance so the child has a visible parent.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call
		Me.MdiParent = frmGEN_Main
		frmGEN_Main.Show()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True when called from Dispose() and False from the finalizer; only the True
		' path touches managed components.
		If Disposing Then
			' The container can be Nothing when no designer component needed it.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Runs on both paths so the base form always releases its window and own resources.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets handlers attach to these controls through Handles clauses.
	''' </summary>
	Public WithEvents txtCmax_Alkali As System.Windows.Forms.TextBox
	Public WithEvents cboCmax_Alkali_U As System.Windows.Forms.ComboBox
	Public WithEvents cboLS_U As System.Windows.Forms.ComboBox
	Public WithEvents txtLS As System.Windows.Forms.TextBox
	Public WithEvents lbl_S_LS As System.Windows.Forms.Label
	Public WithEvents cboHS_U As System.Windows.Forms.ComboBox
	Public WithEvents txtHS As System.Windows.Forms.TextBox
	Public WithEvents lbl_S_HS As System.Windows.Forms.Label
	Public WithEvents lblHS As System.Windows.Forms.Label
	Public WithEvents lblLS As System.Windows.Forms.Label
	Public WithEvents optionKrHSNonRef As System.Windows.Forms.RadioButton
	Public WithEvents optionKrHSRef As System.Windows.Forms.RadioButton
	Public WithEvents optionKrLSNonRef As System.Windows.Forms.RadioButton
	Public WithEvents optionKrLSRef As System.Windows.Forms.RadioButton
	Public WithEvents optionPcHS As System.Windows.Forms.RadioButton
	Public WithEvents optionPcLS As System.Windows.Forms.RadioButton
	Public WithEvents optionWeightPc As System.Windows.Forms.RadioButton
	Public WithEvents optionWeightKrRef As System.Windows.Forms.RadioButton
	Public WithEvents lblWeithing_KrPc As System.Windows.Forms.Label
	Public WithEvents optionWeightKrNonRef As System.Windows.Forms.RadioButton
	Public WithEvents cboEOR_Type As System.Windows.Forms.ComboBox
	Public WithEvents GroupBoxDataPoint_APS As System.Windows.Forms.GroupBox
	Public WithEvents GroupBoxDataPoint_HS_LS As System.Windows.Forms.GroupBox
    Public WithEvents cboC_initial_Salinity_U As System.Windows.Forms.ComboBox
    Public WithEvents txtC_initial_Salinity As System.Windows.Forms.TextBox
    Public WithEvents lblC_initial_Salinity As System.Windows.Forms.Label
    Public WithEvents optionViscosity_vs_Salinity As System.Windows.Forms.RadioButton
    Public WithEvents lbl_LH_Sakinity As System.Windows.Forms.Label
#End Region
    ''' <summary>
    ''' Both fields start at 0 and False and are shared by every member of the form.
    ''' </summary>
    Dim I As Short
    Dim success As Boolean
	
End Class
