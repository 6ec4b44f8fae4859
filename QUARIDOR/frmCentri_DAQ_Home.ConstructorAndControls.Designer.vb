Option Strict Off
Option Explicit On

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
Imports Microsoft.Office.Interop
Imports NLog
Partial Friend Class frmCentri_DAQ_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB bounds are upper indices, so this holds exactly one element, at index 0.
    ''' </summary>
    Protected Var_loop(0) As DAQ_Misc.DAQ_Loop_Var

    ''' <summary>
    ''' Six elements, indices 0 through 5.
    ''' </summary>
    Protected X_Factor_Vol(5) As Double

    Public WithEvents cmdConfig As System.Windows.Forms.Button
    Public WithEvents CheckPeriod_Avgerage_CTR As System.Windows.Forms.CheckBox
    Public WithEvents txtDAQAverage As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Period_Average As System.Windows.Forms.ComboBox
    Public WithEvents txtPeriod_Average As System.Windows.Forms.TextBox
    Public WithEvents CheckPeriod_Average As System.Windows.Forms.CheckBox
    Public WithEvents lblAverage As System.Windows.Forms.Label
    Public WithEvents FrameAveraging As System.Windows.Forms.GroupBox
    Public WithEvents CheckDAQ_Graph_Temperature As System.Windows.Forms.CheckBox
    Public WithEvents CheckDAQ_ControlPanel As System.Windows.Forms.CheckBox
    Public WithEvents cmdAnot As System.Windows.Forms.Button
    Public WithEvents txtAnot As System.Windows.Forms.TextBox
    Public WithEvents FrameDAQ_ControlPanel As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can update controls
    ''' directly but freezes the form for as long as it runs.
    ''' </summary>
    Public WithEvents tmrScan As System.Windows.Forms.Timer
    Public WithEvents cmdValidate As System.Windows.Forms.Button
    Public WithEvents cboUnit_Autorecord As System.Windows.Forms.ComboBox
    Public WithEvents TxtAutoRecord As System.Windows.Forms.TextBox
    Public WithEvents lbl_Temp As System.Windows.Forms.Label
    Public WithEvents FrameFile_recording As System.Windows.Forms.GroupBox
    Public WithEvents txtMaxPoints_Display As System.Windows.Forms.TextBox
    Public WithEvents txtPoints_Display As System.Windows.Forms.TextBox
    Public WithEvents _lbl_FrameNbPoints_0 As System.Windows.Forms.Label
    Public WithEvents _lbl_FrameNbPoints_1 As System.Windows.Forms.Label
    Public WithEvents FrameNbPoints As System.Windows.Forms.GroupBox
    Public WithEvents txtDuration As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Duration As System.Windows.Forms.ComboBox
    Public WithEvents FrameElapsed_time As System.Windows.Forms.GroupBox
    Public WithEvents txtPeriod_asked As System.Windows.Forms.TextBox
    Public WithEvents cboUnit_Period As System.Windows.Forms.ComboBox
    Public WithEvents checkTimeWindow As System.Windows.Forms.CheckBox
    Public WithEvents txtTimeWindow As System.Windows.Forms.TextBox
    Public WithEvents _lbl_FrameAcquisition_Period_1 As System.Windows.Forms.Label
    Public WithEvents _lbl_FrameAcquisition_Period_0 As System.Windows.Forms.Label
    Public WithEvents FrameAcquisition_Period As System.Windows.Forms.GroupBox
    Public WithEvents cmdDisplay_Run As System.Windows.Forms.Button
    Public WithEvents cmdDisplay_Reset As System.Windows.Forms.Button
    Public WithEvents cmdDisplay_Pause As System.Windows.Forms.Button
    Public WithEvents lblDisplay_Memory As System.Windows.Forms.Label
    Public WithEvents Frame_CMD_Run As System.Windows.Forms.GroupBox
    Public WithEvents PictureLogo_Licenced_Client As System.Windows.Forms.PictureBox
    Public WithEvents cmdSave_QUARIDOR As System.Windows.Forms.Button
    Public WithEvents cmdExcel As System.Windows.Forms.Button
    Public WithEvents cmdLoad_x As System.Windows.Forms.Button
    Public WithEvents cmdDaq_Infos As System.Windows.Forms.Button
    Public WithEvents cmdDaq_SampleFluids As System.Windows.Forms.Button
    Public WithEvents cmdDaq_experiment As System.Windows.Forms.Button
    Public WithEvents FrameDAQ_Infos As System.Windows.Forms.GroupBox
    Public WithEvents _OptionSpeed_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionSpeed_0 As System.Windows.Forms.RadioButton

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
        ' The parent must be an MDI container, or assigning it throws; this ties the form to the
        ' main window from construction on.
        Me.MdiParent = frmGEN_Main
        ' Showing the parent here means that creating this form also brings up the main window.
        frmGEN_Main.Show()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed resources are released only on an explicit Dispose; during finalization other
        ' objects may already be gone.
        If Disposing Then
            ' The check keeps Dispose from failing when no components container was created.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call must still run so the window handle and child controls are released.
        MyBase.Dispose(Disposing)
    End Sub

End Class
