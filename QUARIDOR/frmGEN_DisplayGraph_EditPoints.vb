Option Strict Off
Option Explicit On

Imports Steema.TeeChart
Imports Steema.TeeChart.Styles
Imports VB = Microsoft.VisualBasic

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmGEN_DisplayGraph_EditPoints
	Inherits System.Windows.Forms.Form

#Region "Code généré par le Concepteur Windows Form "
	''' <summary>
	''' The Windows Forms Designer rewrites this region, so hand edits to these declarations can be
	''' lost the next time the form is saved in the designer.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Without WithEvents, no Handles clause can name ToolTip1, and any event on it has to be
	''' hooked with AddHandler.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' The font and colour dialogs are not WithEvents either, so any event on them must also be
	''' hooked with AddHandler.
	''' </summary>
	Public CommonDialog_Font As System.Windows.Forms.FontDialog
	Public CommonDialog_Color As System.Windows.Forms.ColorDialog
	Friend WithEvents txtGridWidth As System.Windows.Forms.NumericUpDown
	''' <summary>
	''' Arrays cannot be declared WithEvents, so no Handles clause can catch events from the Vanne
	''' items here; any handler must be attached with AddHandler on each element.
	''' </summary>
	Friend VanneArray1() As Control
#End Region

    ' Index of the form (given by the original form)
    Public frmIndex As Integer
    ' 0 if Y1Axis, 1 if Y2Axis
    Private AxisIndice As Integer

    ' For Curve (serie) validation
    Private tChartSeriesIndex() As Integer
    ''' <summary>
    ''' Like tChartSeriesIndex, this array has no bounds and stays Nothing until it is sized with
    ''' ReDim or assigned, so indexing it before then throws a NullReferenceException.
    ''' </summary>
    Private tChartSeriesName() As String

    '********************************************************************************************************
    '*******************************************  INITIALISATION     ****************************************
    '********************************************************************************************************

    ' declaration of variables managing axes label
    '//---------------------------------------------
    Public LabelDistanceAxe() As Label
    ''' <summary>
    ''' These label arrays start as Nothing. The designer fields _LabelDistanceAxe_0/1 and
    ''' _LabelTitreAxes_0/1 are separate controls and are only in these arrays if code puts them
    ''' there. The same holds for the CurveProperties() and AxisProperties() arrays below.
    ''' </summary>
    Public LabelTitreAxes() As Label

    ' Declare a public array of curve (line)
    '//---------------------------------------
    Public CurveProperties() As CurveProperties

    ' Declare a public array of Axis
    '//-------------------------------
    Public AxisProperties() As AxisProperties
End Class
