Imports System.Drawing.Drawing2D
Imports CalreVex.Models
Imports Newtonsoft.Json
Imports System.Security.Permissions
Imports NLog

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDAQ_home
	Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, never from the finalizer
        ' path.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs in both paths so the base form always frees its window handle.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As ToolTip
    Public WithEvents CheckShowSetUpPanel As CheckBox
    Public WithEvents _CheckChannel_1 As CheckBox
    Public WithEvents FrameData As Panel
    Public WithEvents CheckSave_Ascii As CheckBox
    Public WithEvents txtRecordNb As TextBox
    Public WithEvents txtRecordTime As TextBox
    Public WithEvents cboUnit_Period_Record As ComboBox
    Public WithEvents txtPeriod_Record As TextBox
    Public WithEvents cmdRecordFile As Button
    Public WithEvents cmdRecord_End As Button
    Public WithEvents cmdRecord_Pause As Button
    Public WithEvents cmdRecord_Record As Button

    ' List of valid channels
	Private NbChannel As Integer

    ' Minimum interval period
	Private PeriodMin As Double

	'constant for the minimum time interval
	Private Const PERIODLIMIT As Double = 0.25

	' Information messages
	Private Const labelInfo_NoPMD As String = "no board" & vbCrLf & "demo mode"
	Private Const labelInfo_Demo As String = "demo mode"
	Private Const labelInfo_MemFull As String = "memory full"
	Private Const labelInfo_DataExist As String = "existing data"

	' Flag to detect that a period is entering for record period
	Private Flag_Entering_Rec_Period As Boolean

	' Flag to check that data already exist when user enters the file
	Private Flag_Check_ExistingData As Boolean

	''' <summary>
	''' These control arrays have no bounds here and stay Nothing until assigned, so indexing them
	''' earlier fails.
	''' </summary>
	Public CheckChannel() As CheckBox
	Public lblAverage() As Label
	Public lblDataDisplay() As Label
	Public lblDataRecord() As Label
	Private dllLoader As New System.ComponentModel.BackgroundWorker

	''' <summary>
	''' Passing 0 releases the lock, and only one window can be locked at a time, so every lock must
	''' be paired with an unlock or that window stops repainting.
	''' </summary>
	Private Declare Function LockWindowUpdate Lib "user32" (ByVal hwnd As Integer) As Integer

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		Me.InitializeComponent()
		' frmGEN_Main here is the default form instance; assigning it as MdiParent throws unless
		' that form has IsMdiContainer set to True.
		Me.MdiParent = frmGEN_Main
		' Showing the parent gives this child a visible container; this form itself is not shown
		' by the constructor.
		frmGEN_Main.Show()
	End Sub
End Class
