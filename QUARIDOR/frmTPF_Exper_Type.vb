' Partial Windows Forms class holding only the form's field declarations: private value fields,
' check boxes wired for event handling, arrays for groups of labels, text boxes, combo boxes,
' radio buttons and buttons, a file-open dialog, a tooltip and a Win32 import, all to be filled
' and used by the class's other parts.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTPF_Exper_Type
    Inherits System.Windows.Forms.Form

	'VB6 FORM DECLARATIONS TO BE PLACED AT THE HEAD OF THE COMPLETED CLASS
    Dim Value As Double
    ''' <summary>
    ''' Dim at class level makes Value and this field Private, so every part of the partial class
    ''' shares them.
    ''' </summary>
    Dim Feuille_Type As String

    'END VB6 FORM DECLARATIONS TO BE PLACED AT THE HEAD OF THE COMPLETED CLASS

	Public cDiaologOpen As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this check box's events, and assigning a new control
    ''' to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents CheckBoxShowMoreLess As Windows.Forms.CheckBox
    Friend WithEvents CheckBoxEnterPcCurvesForEachPorousPlates As Windows.Forms.CheckBox
    ''' <summary>
    ''' These arrays are only declared here; each stays Nothing until created, so indexing one
    ''' before it is assigned throws.
    ''' </summary>
    Public LblPorousPlate() As System.Windows.Forms.Label
    Public cboPorousPlate_Unit() As System.Windows.Forms.ComboBox
    Public txtPorousPlate_L() As System.Windows.Forms.TextBox
    Public txtPorousPlate_Perm() As System.Windows.Forms.TextBox

    Private components As System.ComponentModel.IContainer
    Public cmdPsensors() As System.Windows.Forms.Button
    Public lblCentri() As System.Windows.Forms.Label
    Public lblCentri_DAQ() As System.Windows.Forms.Label
    Public lblGravity() As System.Windows.Forms.Label
    Public lblPlate() As System.Windows.Forms.Label
    Public lblPsensors() As System.Windows.Forms.Label
    Public lblResitance() As System.Windows.Forms.Label
    Public lblSatInit_Fluid() As System.Windows.Forms.Label
    Public optionExperimentType() As System.Windows.Forms.RadioButton
    Public optionR_InputRadius() As System.Windows.Forms.RadioButton
    Public optionSatInit() As System.Windows.Forms.RadioButton
    Public txtCentri_InputRadius() As System.Windows.Forms.TextBox
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ' pour accélérer de dessin 
    Private Declare Function LockWindowUpdate Lib "user32" (ByVal hwnd As Int32) As Int32
End Class
