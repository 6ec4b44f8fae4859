' Declares the fields of a Windows Form that holds a curves display control, a numeric grid width
' spinner, font and color dialogs and a tooltip, plus arrays of labels, radio buttons and curve
' and axis property objects, and private state kept for each form instance.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports CalreVex

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmGEN_DisplayGraph_XY
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CommonDialog_Font As System.Windows.Forms.FontDialog
    Public CommonDialog_Color As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' WithEvents lets event handlers bind to this control through Handles clauses.
    ''' </summary>
    Friend WithEvents txtGridWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents CurvesDisplay0 As CurvesDisplay
#End Region

    Public frmIndex As Integer
    Dim iMultiAxes As Integer
    Dim AxisTabIndice As Integer
    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until they are sized or assigned.
    ''' </summary>
    Dim tChartSeriesIndex() As Integer
    Dim defaultMe_Height As Integer
    Dim tChartSeriesName() As String
    Dim InitDate As Double
    Dim FlagActivateAxisTab As Boolean
    Dim Flag_Series As Boolean

    ''' <summary>
    ''' Because the class is Friend, these Public arrays are reachable only within this assembly.
    ''' </summary>
    Public LabelDistanceAxe() As System.Windows.Forms.Label
    Public LabelTitreAxes() As System.Windows.Forms.Label
    Public Label_Curve_Nb() As System.Windows.Forms.Label
    Public OptionGradient() As System.Windows.Forms.RadioButton
    Public lblAxesGrid() As System.Windows.Forms.Label
    Public lblCurve() As System.Windows.Forms.Label
    Public lblExport() As System.Windows.Forms.Label
    Public lblXY() As System.Windows.Forms.Label
    Public lblZ() As System.Windows.Forms.Label
    Public CurveProperties() As CurveProperties
    Public CurvesDisplay() As CurvesDisplay
    Public AxisProperties() As AxisProperties
    Dim axPageLoc As Point
    Dim axFormLoc As Point
    Dim SSTabAxeYTabsPerRow As Integer
End Class
