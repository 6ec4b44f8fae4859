' Declares the fields of a designer-generated partial form class. These are arrays of shapes,
' tubing, valves, labels, text boxes, radio buttons and arrows, plus integer counters, saved size
' values, a flag and a Win32 drawing-lock call. Option Strict Off permits late binding and
' implicit narrowing conversions in this class.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmATAP_Panel
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' These control arrays are declared without bounds, so each stays Nothing until it is
    ''' allocated; indexing one before that throws NullReferenceException.
    ''' </summary>
    Public LineGasometr() As Microsoft.VisualBasic.PowerPacks.LineShape
    Public LineP() As Microsoft.VisualBasic.PowerPacks.LineShape
    Public Tub_CO2_Gasometr() As QUARIDOR.Tubing
    Public Tub_CO2_Pompe() As QUARIDOR.Tubing
    Public Tub_Embout() As QUARIDOR.Tubing
    Public Tub_PompeSeparateur_0() As QUARIDOR.Tubing
    Public Tub_Pompe_0() As QUARIDOR.Tubing
    Public Tub_Pompe_1() As QUARIDOR.Tubing
    Public Tub_Sep() As QUARIDOR.Tubing
    Public TubingConfining_P() As QUARIDOR.Tubing
    Public Vanne_In_A() As QUARIDOR.Vanne
    Public Vanne_In_B() As QUARIDOR.Vanne
    Public Vanne_Out_A() As QUARIDOR.Vanne
    Public Vanne_Out_B() As QUARIDOR.Vanne
    Public ShapeConfining_P() As Microsoft.VisualBasic.PowerPacks.OvalShape
    Public ShapeIscoPump0() As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public ShapeIscoPump1() As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public ShapeIscoPump2() As Microsoft.VisualBasic.PowerPacks.RectangleShape
    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these two Arrow instances; the
    ''' ArrowFluide array below is not WithEvents.
    ''' </summary>
    Friend WithEvents _ArrowFluide_2 As QUARIDOR.Arrow
    Friend WithEvents _ArrowFluide_1 As QUARIDOR.Arrow
#End Region
	
	''' <summary>
	''' These counters are fields shared by the class's methods rather than locals, so a value left
	''' by one call remains for the next.
	''' </summary>
	Private J As Integer
	Private I As Integer
	Private K As Integer
	Private SaveWidth As Single
	Private SaveHeight As Single
	Private SaveFontSize As Single
	''' <summary>
	''' A class-level Dim is Private and starts as False.
	''' </summary>
	Dim ReadVanneFromCard As Boolean
	Public FrameP() As System.Windows.Forms.GroupBox
	Public LabelCO2() As System.Windows.Forms.Label
	Public LabelConfining_P() As System.Windows.Forms.Label
	Public LabelIscoPump() As System.Windows.Forms.Label
	Public Label_P() As System.Windows.Forms.Label
	Public OptionPanelType() As System.Windows.Forms.RadioButton
	Public lblGasometr() As System.Windows.Forms.Label
	Public lbl_In_A() As System.Windows.Forms.Label
	Public lbl_In_B() As System.Windows.Forms.Label
	Public lbl_Out_A() As System.Windows.Forms.Label
	Public lbl_Out_B() As System.Windows.Forms.Label
	Public txtP() As System.Windows.Forms.TextBox
	Public ArrowFluide() As QUARIDOR.Arrow
	''' <summary>
	''' This Win32 call suspends drawing of the window whose handle is passed until it is called
	''' again with zero.
	''' </summary>
	Private Declare Function LockWindowUpdate Lib "user32" (ByVal hwnd As Integer) As Integer
End Class
