' Windows Forms designer half of a data-acquisition child form. It declares the form's controls
' (per-channel checkboxes, recording fields, status shapes), the status label texts, the channel
' control arrays, an MccBoard instance and a BackgroundWorker. The constructor builds the controls
' and attaches the form to frmGEN_Main as its MDI parent. Dispose releases the designer component
' container before the base form cleanup.
Imports CalreVex.Utils
Imports MccDaq
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Timers
Imports System.Windows.Forms
Imports CalreVex
Imports CalreVex.SensorTypeBus
Imports CalreVex.DarcyLogBus
Imports QUARIDOR.GlobalModule
Imports CalreVex.DeviceModelBus
Imports CalreVex.DeviceTypeBus
Imports CalreVex.SignalTypeBus

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDAQ_home_multi
	Inherits System.Windows.Forms.Form

	'Requise par le Concepteur Windows Form
	Private components As System.ComponentModel.IContainer

	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CheckShowSetUpPanel As System.Windows.Forms.CheckBox
	Public WithEvents _CheckChannel_1 As System.Windows.Forms.CheckBox
	Public WithEvents FrameData As System.Windows.Forms.Panel
	Public WithEvents CheckSave_Ascii As System.Windows.Forms.CheckBox
	Public WithEvents txtRecordNb As System.Windows.Forms.TextBox
	Public WithEvents txtRecordTime As System.Windows.Forms.TextBox
	Public WithEvents cboUnit_Period_Record As System.Windows.Forms.ComboBox
	Public WithEvents txtPeriod_Record As System.Windows.Forms.TextBox
	Public WithEvents cmdRecordFile As System.Windows.Forms.Button
	Public WithEvents cmdRecord_End As System.Windows.Forms.Button
	Public WithEvents GroupBoxConfiguration As System.Windows.Forms.GroupBox
	Public WithEvents LabelDAQBoard As System.Windows.Forms.Label
	Public WithEvents ComboBoxDAQBoard As System.Windows.Forms.ComboBox
	Public WithEvents cmdConfig As System.Windows.Forms.Button
	Public WithEvents shpRecord_end As Microsoft.VisualBasic.PowerPacks.OvalShape
	Public WithEvents shpRecord_Pause As Microsoft.VisualBasic.PowerPacks.OvalShape
	Public WithEvents shpRecord_Record As Microsoft.VisualBasic.PowerPacks.OvalShape
	Public WithEvents shpDisplay_Run As Microsoft.VisualBasic.PowerPacks.OvalShape
	Public WithEvents shpDisplay_Pause As Microsoft.VisualBasic.PowerPacks.OvalShape
	Public WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
	Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer


	''' <summary>
	''' Status texts for the info label; the no-board text contains vbCrLf, so it shows on two
	''' lines.
	''' </summary>
	Private Const labelInfo_NoPMD As String = "no board" & vbCrLf & "demo mode"
	Private Const labelInfo_Demo As String = "demo mode"
	Private Const labelInfo_MemFull As String = "memory full"
	Private Const labelInfo_DataExist As String = "existing data"

	Private Const PERIODLIMIT As Double = 0.25

	Private NbChannel As Integer
	Private PeriodMin As Double
	Private Flag_Entering_Rec_Period As Boolean

	Private Flag_Check_ExistingData As Boolean

	''' <summary>
	''' These control arrays are Nothing until assigned, so indexing them before that throws a
	''' NullReferenceException.
	''' </summary>
	Public CheckChannel() As CheckBox

	Public lblAverage() As Label
	Public lblDataDisplay() As Label
	Public lblDataRecord() As Label


	''' <summary>
	''' Field initializers like this one run before the constructor body, so the board object
	''' already exists when InitializeComponent fires any control events.
	''' </summary>
	Public Daqboard As New MccBoard
	'lancement du load dll
	Private Declare Function LockWindowUpdate Lib "user32" (ByVal hwnd As Integer) As Integer
	Private dllLoader As New BackgroundWorker

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()


		InitializeComponent()

		'Set the Parent Form of the Child window  
		Me.MdiParent = frmGEN_Main

		' The parent is shown after the child is attached, so the MDI container that holds this
		' form is on screen.
		frmGEN_Main.Show()

	End Sub

	'Form remplace la méthode Dispose pour nettoyer la liste des composants.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		' The component container is released only on an explicit Dispose, not from a finalizer.
		' The base cleanup runs in both cases.
		If Disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

End Class
