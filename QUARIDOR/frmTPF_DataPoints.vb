' Declares the controls of an MDI child form and its radio-button array fields; the constructor
' builds the controls, then attaches the form to frmGEN_Main and shows that main window.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmTPF_DataPoints
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in this partial class bind to these controls'
    ''' events.
    ''' </summary>
    Public WithEvents cmdCor_QVol As System.Windows.Forms.Button
    Public WithEvents cmdCor_Offsets As System.Windows.Forms.Button
    Public WithEvents frameCorrections As System.Windows.Forms.GroupBox
    Public WithEvents cmdremove As System.Windows.Forms.Button
    Public WithEvents cmdFit As System.Windows.Forms.Button
    Public WithEvents cboFit_Type As System.Windows.Forms.ComboBox
    Public WithEvents cmdEditPoints As System.Windows.Forms.Button
    Public WithEvents cmdLoadData As System.Windows.Forms.Button
    Public WithEvents cmdModifyPoints As System.Windows.Forms.Button
    Public WithEvents FrameFit_Edit As System.Windows.Forms.GroupBox
    Public WithEvents _OptionVolBalanceTubing_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionVolBalanceTubing_0 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxShowMoreLess As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxVolumeBalancesteadyState As System.Windows.Forms.GroupBox
    Friend WithEvents cboPcMulti As System.Windows.Forms.ComboBox

#Region "Variables"

    Private Message As String = ""
    ''' <summary>
    ''' These arrays are declared without a size, so each stays Nothing until assigned.
    ''' </summary>
    Public OptionPcHysteresis() As RadioButton
    Public OptionVolBalance() As RadioButton
    Public OptionVolBalanceTubing() As RadioButton
    Public OptionElectrical() As RadioButton

#End Region
#Region "Form Creation & Formatting"
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' This runs after InitializeComponent so the controls exist first; setting MdiParent
        ' throws unless frmGEN_Main is an MDI container.
        MdiParent = frmGEN_Main
        frmGEN_Main.Show()
    End Sub
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Only a true Disposing, from an explicit Dispose call, releases the component container;
        ' components can be Nothing when no designer component needed it.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form then releases its window handle and child controls.
        MyBase.Dispose(Disposing)
    End Sub
End Class
