' Declares a recording form's controls, per-channel control arrays, status texts, recording
' settings, a serial port and a background worker. The constructor builds the controls, then makes
' the form an MDI child of frmGEN_Main and shows that parent. Dispose releases the designer's
' component container before the base form cleans up.
Imports AxInterop.TeeChart
Imports System.Threading
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmDarcyCap_DAQhome
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _CheckChannel_1 As System.Windows.Forms.CheckBox
    Public WithEvents FrameData As System.Windows.Forms.Panel
    Public WithEvents CheckSave_Ascii As System.Windows.Forms.CheckBox
    Public WithEvents txtRecordNb As System.Windows.Forms.TextBox
    Public WithEvents txtRecordTime As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Period_Record As System.Windows.Forms.ComboBox
    Public WithEvents txtPeriod_Record As System.Windows.Forms.TextBox
    Public WithEvents cmdRecordFile As System.Windows.Forms.Button
    Public WithEvents cmdRecord_End As System.Windows.Forms.Button
    Public WithEvents cmdRecord_Pause As System.Windows.Forms.Button
    Public WithEvents cmdRecord_Record As System.Windows.Forms.Button
    Public WithEvents cmdAnot As System.Windows.Forms.Button
    Public WithEvents txtAnot As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents SerialPortRS232 As System.IO.Ports.SerialPort

    ''' <summary>
    ''' MdiParent is set only after InitializeComponent, so the controls already exist when the form
    ''' joins the parent window.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmGEN_Main
        frmGEN_Main.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            ' components is Nothing when no container-held components were created, so the check
            ' skips disposing in that case.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' These per-channel arrays are not sized here, so each stays Nothing until it is assigned.
    ''' </summary>
    Public CheckChannel() As CheckBox
    Public lblAverage() As System.Windows.Forms.Label
    Public lblDataDisplay() As System.Windows.Forms.Label
    Public lblDataRecord() As System.Windows.Forms.Label
    Private NbChannel As Integer
    Private PeriodMin As Double
    ''' <summary>
    ''' ChrW(13) and ChrW(10) form a carriage return and line feed, so the label shows the two
    ''' phrases on separate lines.
    ''' </summary>
    Const labelInfo_NoPMD As String = "no board" + Microsoft.VisualBasic.ChrW(13) + Microsoft.VisualBasic.ChrW(10) + "demo mode"
    Const labelInfo_Demo As String = "demo mode"
    Const labelInfo_MemFull As String = "memory full"
    Const labelInfo_DataExist As String = "existing data"
    Const PERIODLIMIT As Double = 0.25
    Private Flag_Entering_Rec_Period As Boolean
    Private Flag_Check_ExistingData As Boolean


    ''' <summary>
    ''' The Win32 LockWindowUpdate call stops one window from redrawing, and a handle of 0 releases
    ''' the lock.
    ''' </summary>
    Private Declare Function LockWindowUpdate Lib "user32" (ByVal hwnd As Integer) As Integer

    ''' <summary>
    ''' The worker is created along with the form, so each form instance has its own worker.
    ''' </summary>
    Private dllLoader As New System.ComponentModel.BackgroundWorker
End Class
