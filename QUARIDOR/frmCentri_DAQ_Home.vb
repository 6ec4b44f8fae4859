' Declares the state of a data-acquisition form: info-label texts, arrays of acquisition controls,
' timing and position fields, and two native entry points, GetTickCount from kernel32 and
' EcritGodet from a stabilisation DLL. The date, time, speed and altitude fields match
' EcritGodet's parameters in name and type, in the same order. Stabilisation has no counterpart
' among those parameters. Option Strict Off permits implicit narrowing conversions and late
' binding throughout this class.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports QUARIDOR_BO
Imports QUARIDOR.QUARIDOR_IHM_Shared.TalriVikceptionNamespace
Imports System.Threading
Imports QUARIDOR.QUARIDOR_IHM_Shared


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmCentri_DAQ_Home
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
#End Region

#Region "Control and variables Declaration"

	''' <summary>
	''' Two-line message built with vbCrLf for when no board is present; the one-line demo text
	''' below omits the board notice.
	''' </summary>
	Private Const labelInfo_NoPMD As String = "No board." & vbCrLf & "Demo mode."
	Private Const labelInfo_Demo As String = "Demo mode."

	Dim Indice_DAQ As Integer
	Dim Num_Godet As Integer
	Dim Temps_Zero_Jour As Double
	
	Dim X_Unit_Type As String
	Dim Flag_Speed_DAQ As Boolean
	
    ''' <summary>
    ''' These arrays are declared without bounds, so each one stays Nothing until it is sized and
    ''' filled; indexing one before then throws a NullReferenceException.
    ''' </summary>
    Public CheckDAQ_GraphPc() As CheckBox
    Public CheckDAQ_GraphSat() As CheckBox
    Public CheckDAQ_GraphV() As CheckBox
    Public CheckDAQ_Graphx() As CheckBox
    Public CheckDAQ_xInit_auto() As CheckBox
    Public CheckDAQ_GraphxCor() As CheckBox
    Public CheckSample_Active() As CheckBox
    Public FrameSample() As GroupBox
    Public OptionSpeed() As RadioButton
    Public lbl_FrameAcquisition_Period() As Label
    Public lbl_FrameNbPoints() As Label
    Public lbl_FrameStabilisation() As Label
    Public lbl_Frame_DAQ_Acquisition() As Label
    Public txtDAQ_Pc() As TextBox
    Public txtDAQ_Sat() As TextBox
    Public txtDAQ_Vol() As TextBox
    Public txtDAQ_x() As TextBox
    Public txtDAQ_xCor() As TextBox
    Public txtDAQ_xInit() As TextBox
    ''' <summary>
    ''' OvalShape comes from the Visual Basic PowerPacks library imported above, not from Windows
    ''' Forms.
    ''' </summary>
    Public shpDAQ_stab() As OvalShape

	''' <summary>
	''' TNow through altitude are declared in the same order and with the same types as EcritGodet's
	''' arguments from TNow onward.
	''' </summary>
	Dim TNow As Double
	Dim Jour As Integer
	Dim Mois As Integer
	Dim Annee As Integer
	Dim Heure As Integer
	Dim Minute_Renamed As Integer
	Dim Seconde As Integer
	Dim MilliSeconde As Integer
	Dim vitesse As Double
	Dim altitude As Double
    Dim Stabilisation As Double

	


    ' Lecture Horloge PMD
    Private Declare Function GetTickCount Lib "kernel32" () As Integer

    ' Ecriture des positions
    Private Declare Sub EcritGodet Lib "CentriShared_StabilDLL.dll" (ByVal NumGodet As Integer, ByVal TNow As Double, ByVal Jour As Integer, ByVal Mois As Integer, ByVal Annee As Integer, ByVal Heure As Integer, ByVal Minute_Renamed As Integer, ByVal Seconde As Integer, ByVal MilliSeconde As Integer, ByVal vitesse As Double, ByVal altitude As Double)
#End Region
End Class
