' Runs the data-acquisition home window. On load it gathers the indexed control arrays, restores
' the saved window position and colours the controls. It then declares the acquisition library
' revision and error handling on a background worker, probes the DAQ board, opens the balance
' serial port and reports both results in the status label. The buttons set the shared
' DAQ_Misc.DAQ flags (Display_Run, Display_Pause, Display_Reset, Record_Record) and call
' Actualise_Frames to redraw. Most change handlers return early while
' Navigation.Flag_ActualiseFrames or Flag_Initialization is raised, and otherwise call
' Validate_Renamed. Option Compare Text makes the string comparisons here, such as the parity
' names, case-insensitive.
Option Compare Text

Imports QUARIDOR.DarcyCap_Definitions
Imports QUARIDOR.GEN_Fonctions
Imports QUARIDOR.DarcyCap_Conf_DAQ
Imports QUARIDOR.DarcyCap_Gestion_Graph
Imports QUARIDOR.DarcyCap_Create_MDB
Imports QUARIDOR.GEN_Defaut

Imports System.IO.Ports
Imports System.ComponentModel


Partial Friend Class frmDarcyCap_DAQhome
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Private WithEvents shpRecord_end As PowerPacks.OvalShape
    Private WithEvents shpRecord_Pause As PowerPacks.OvalShape
    Private WithEvents shpRecord_Record As PowerPacks.OvalShape
    Private WithEvents shpDisplay_Run As PowerPacks.OvalShape
    Private WithEvents shpDisplay_Pause As PowerPacks.OvalShape
    Private WithEvents ShapeContainer2 As PowerPacks.ShapeContainer
    Private WithEvents ShapeContainer1 As PowerPacks.ShapeContainer
	
	
	''' <summary>
	''' Both record-count text boxes get the read-only colour in Load, like the other computed
	''' fields.
	''' </summary>
	Public WithEvents txtRecordScaleNb As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents txtRecordScaleNb_Send As System.Windows.Forms.TextBox
#End Region 

	Private Sub frmDarcyCap_DAQhome_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData carries the modifier bits above the key code (Shift 0x10000, Control 0x20000,
		' Alt 0x40000), so integer division by 0x10000 gives 1, 2 and 4. For example, Ctrl+Shift+A
		' is 0x30041, which gives 3, and And 7 keeps only those three modifiers.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	
	Private Sub frmDarcyCap_DAQhomee_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Releasing any key clears both shared key flags, so Navigation sees a key only while it
		' is held.
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	Private Sub frmDarcyCap_DAQhome_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim arrControls() As Object
		Dim nResult As Integer
		Dim LoSucces, loRSsucces As Boolean
		Dim EnableIndic As Color
		Dim DisableIndic As Color
        Dim DeflaultText As String
		' KeyPreview lets the form's KeyDown and KeyUp handlers see keys before the focused
		' control does, which keeps the Navigation key flags current whatever control has focus.
		KeyPreview = True
        ' Each control group is collected by its name prefix. ReDim to UBound gives one slot per
        ' returned item (UBound 3 gives 4 slots), so Array.Copy with the target's length copies
        ' every item.
        arrControls = InitArray(Me, "_CheckChannel_")
		ReDim CheckChannel(UBound(arrControls))
		Array.Copy(arrControls, CheckChannel, CheckChannel.Length)

        arrControls = InitArray(Me, "_lblAverage_")
		ReDim lblAverage(UBound(arrControls))
		Array.Copy(arrControls, lblAverage, lblAverage.Length)

        arrControls = InitArray(Me, "_lblDataDisplay_")
		ReDim lblDataDisplay(UBound(arrControls))
		Array.Copy(arrControls, lblDataDisplay, lblDataDisplay.Length)

        arrControls = InitArray(Me, "_lblDataRecord_")
		ReDim lblDataRecord(UBound(arrControls))
		Array.Copy(arrControls, lblDataRecord, lblDataRecord.Length)
		
		cmdBalanceConfig.Visible = True
		
		'===Color definition (shape, buttons, etc...)
		EnableIndic = Color_Data
		DisableIndic = System.Drawing.Color.Black
		
		cmdAnot.Visible = True
		txtAnot.Visible = True
		
		ControlBox = True
		
        ' When no setting is stored under Settings_v8, the window opens just right of
        ' frmDarcyCap_Home and level with its top. FormClosing and FormClosed write these same
        ' keys back.
        Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_DAQ_HomeLeft", CStr(QUARIDOR.frmDarcyCap_Home.Left + QUARIDOR.frmDarcyCap_Home.Width)))
        Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_DAQ_HomeTop", CStr(QUARIDOR.frmDarcyCap_Home.Top)))
		Width = 264
		Height = 584
		
		
		' The window is pulled back if a saved position would put it off the main area. For
		' example, with Main_Height 800 and a saved Top of 700, 700 + 160 = 860 > 800, so Top
		' becomes 20.
		If Top + 160 > GEN_Info.Main_Height Then Top = 20
		If Left + 60 > GEN_Info.Main_Width Then Left = 60

		NbChannel = 0
		
		Load_Controls()
		
		'===Color affectation (shape, buttons, etc...)
		BackColor = EnableIndic
		'===Recursive color affectation (leaf, masks, control frame arrays, etc...)
        ModifyFieldForAllControls(Me, "BackColor", EnableIndic, New String() {"GroupBox", "CheckBox", "Panel"})
		ModifyFieldForAllControls(Me, "ForeColor", DisableIndic, New String() {"GroupBox", "CheckBox"})
        ModifyFieldForAllControls(Me, "ForeColor", DisableIndic, New String() {"Label"})
		
		cmdConfig.BackColor = Color_Parameter
		cmdBalanceConfig.BackColor = Color_Parameter
		
		txtPeriod_actual.BackColor = Color_Read_Only
		txtRecordTime.BackColor = Color_Read_Only
		txtRecordNb.BackColor = Color_Read_Only
		txtRecordScaleNb.BackColor = Color_Read_Only
		txtRecordScaleNb_Send.BackColor = Color_Read_Only
		
		' Fills the three period unit lists with time units before their change handlers can run
		' validation.
		GEN_Combo_Unit(cboUnit_Period, "time")
		GEN_Combo_Unit(cboUnit_Period_Record, "time")
		GEN_Combo_Unit(cboUnit_Period_Average, "time")
		'Defining worker process.
		dllLoader.WorkerSupportsCancellation = True
		' Both handlers are attached before RunWorkerAsync, so the completion handler is in place
		' when the worker finishes and can update the main status bar.
		AddHandler dllLoader.DoWork, AddressOf dllLoader_DoWork
		AddHandler dllLoader.RunWorkerCompleted, AddressOf dllLoader_RunWorkerCompleted
		
        frmGEN_Main.sbStatusBar.Items(0).Text = "Loading Acquisition DLLs..."
		Application.DoEvents()
		' If the worker is already busy, the same revision and error-handling declarations are
		' made directly on this thread instead.
		If dllLoader.IsBusy <> True Then
			' Start the asynchronous operation.
			dllLoader.RunWorkerAsync()
		Else
			Dim l As Single
			l = 5.55
            nResult = DAQ_Misc.cbDeclareRevision(l)
            nResult = DAQ_Misc.cbErrHandling(0, 0)
		End If
		' The board check below waits until the worker has declared the revision and error handling.
		Do While dllLoader.IsBusy
			' DoEvents keeps the form pumping messages while it waits, so the window stays
			' responsive until the worker is done.
			Application.DoEvents()
		Loop
		
		
		' Both success flags start False, and DAQ_Init and RS232_Init set them through their ByRef
		' parameters.
		LoSucces = False
		loRSsucces = False
		DeflaultText = ""
		
		lblStatus.Text = "Status: ckecking acquisition card"
        DAQ_Init(LoSucces)
		
		lblStatus.Text = "Status: ckecking balance connection"
		RS232_Init(loRSsucces)
		
		' The four tests cover every combination of the two results, so exactly one status message
		' is shown.
		If LoSucces = True And loRSsucces = True Then
			lblStatus.Text = "Status: OK"
		End If
		If LoSucces = False And loRSsucces = True Then
			lblStatus.Text = "Status: check DAQ card"
		End If
		If LoSucces = True And loRSsucces = False Then
			lblStatus.Text = "Status: check balance connection"
		End If
		If LoSucces = False And loRSsucces = False Then
			lblStatus.Text = "Status: check DAQ and balance connections"
		End If
		

        ' Slot 107 in Feuille_Visible marks this window as shown; FormClosing, FormClosed and
        ' LostFocus use the same index.
        Navigation.Flag_exit = False
        Navigation.Feuille_Visible(107) = True
    End Sub

    ''' <summary>
    ''' Reconfigures and opens the balance serial port from RS232_Balance and sends one initial
    ''' message. loSucces and RS232_Balance.PortOpen end True only when every step succeeds; any
    ''' runtime error jumps to L1, which closes the port and clears both.
    ''' </summary>
    Public Sub RS232_Init(ByRef loSucces As Boolean)

        loSucces = False
        On Error GoTo L1

        ' The port is closed first because SerialPort rejects a change of PortName while it is
        ' open.
        If SerialPortRS232.IsOpen = True Then
            SerialPortRS232.Close()
        End If
        SerialPortRS232.PortName = RS232_Balance.PortName
        SerialPortRS232.DataBits = RS232_Balance.DataBits
        ' StopBits is converted numerically into the enumeration, so the stored value must match
        ' the enumeration's numbering.
        SerialPortRS232.StopBits = CType(RS232_Balance.StopBits, StopBits)  '======Defines meaning of in RS232_Balance is done in module
        'DarcyCap_Definitions.vb
        SerialPortRS232.RtsEnable = RS232_Balance.RtsEnable
        SerialPortRS232.DtrEnable = RS232_Balance.DtrEnable
        SerialPortRS232.BaudRate = RS232_Balance.Baud
        ''===Parity
        Select Case RS232_Balance.Parity
            Case "none"
                SerialPortRS232.Parity = Parity.None
            Case "even"
                SerialPortRS232.Parity = Parity.Even
            Case "odd"
                SerialPortRS232.Parity = Parity.Odd
            Case "mark"
                SerialPortRS232.Parity = Parity.Mark
            Case "space"
                SerialPortRS232.Parity = Parity.Space
            ' An unrecognised parity name fails the setup before the port is opened. Because of
            ' Option Compare Text, "Even" and "EVEN" still match "even".
            Case Else
                GoTo L1
        End Select


        SerialPortRS232.Open()
        ' Exactly one write follows the open: the first four bytes of BytesToSend when
        ' SendingInstruction is empty, otherwise the instruction text.
        If RS232_Balance.SendingInstruction = "" Then
            SerialPortRS232.Write(RS232_Balance.BytesToSend, 0, 4)
        Else
            SerialPortRS232.Write(RS232_Balance.SendingInstruction)
        End If
        loSucces = True
        RS232_Balance.PortOpen = True
        Exit Sub
' Reached through On Error GoTo on any exception, or from the parity Case Else; the port is closed
' whether or not it was opened.
L1:
        SerialPortRS232.Close()
        loSucces = False
        RS232_Balance.PortOpen = False

    End Sub
    ''' <summary>
    ''' Runs on the worker thread started in Load. On Error Resume Next lets the error-handling
    ''' declaration run even if the revision call raises.
    ''' </summary>
    Private Sub dllLoader_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)

        On Error Resume Next
        Dim nRev As Single, nError As Long
        nRev = 5.55
        nRev = DAQ_Misc.cbDeclareRevision(nRev)
        nError = DAQ_Misc.cbErrHandling(0, 0)

    End Sub


    ''' <summary>
    ''' Reports the worker's outcome on the main status bar; on success it clears the "Loading
    ''' Acquisition DLLs..." text set in Load.
    ''' </summary>
    Private Sub dllLoader_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        If e.Cancelled = True Then
            frmGEN_Main.sbStatusBar.Items(0).Text = "DLLs loading canceld !"
        ElseIf Not (e.Error Is Nothing) Then
            frmGEN_Main.sbStatusBar.Items(0).Text = "DLLs loading error: " & e.Error.Message
        Else
            frmGEN_Main.sbStatusBar.Items(0).Text = Nothing

        End If
    End Sub

    Private Sub frmDarcyCap_DAQhome_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
        ' Records this window's index 107 in the shared focus slot when it loses focus.
        Navigation.Feuille_Focus = 107
    End Sub

    ''' <summary>
    ''' Only a user close is intercepted: it is refused while recording, and while the display runs
    ''' the window is hidden instead of closed. Any other reason, or a user close when neither is
    ''' active, keeps the incoming Cancel value and lets the form close.
    ''' </summary>
    Private Sub frmDarcyCap_DAQhome_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        Select Case UnloadMode
            Case System.Windows.Forms.CloseReason.UserClosing
                If DAQ_Misc.DAQ.Record_Record Then
                    MsgBox("error: you cannot close this window while recording data")
                    Cancel = True
                    eventArgs.Cancel = Cancel
                    Exit Sub
                ElseIf DAQ_Misc.DAQ.Display_Run Then
                    ' The position is saved only in the normal window state, because minimised or
                    ' maximised bounds are not a position to restore at the next Load.
                    If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
                        SaveSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_DAQ_HomeLeft", CStr(Me.Left))
                        SaveSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_DAQ_HomeTop", CStr(Me.Top))
                    End If
                    ' Hiding keeps the form alive, so the running display continues; the
                    ' visibility slot is cleared to match.
                    Me.Hide()
                    Navigation.Feuille_Visible(107) = False
                    Cancel = True
                    eventArgs.Cancel = Cancel
                    Exit Sub
                End If
        End Select
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub frmDarcyCap_DAQhome_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Flag_exit is raised here and cleared again in Load, so it is True only after the form
        ' has actually closed.
        Navigation.Feuille_Visible(107) = False
        Navigation.Flag_exit = True

        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_DAQ_HomeLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_DAQ_HomeTop", CStr(Me.Top))
        End If
    End Sub


    'UPGRADE_WARNING: Event cboUnit_Period_Average.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cboUnit_Period_Average_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Period_Average.SelectedIndexChanged
        ' While frames are being refreshed or a form is initialising, a programmatic change of the
        ' selection does not trigger validation.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub

    'UPGRADE_WARNING: Event cboUnit_Period.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cboUnit_Period_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Period.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub

    'UPGRADE_WARNING: Event cboUnit_Period_record.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cboUnit_Period_record_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Period_Record.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub


    'UPGRADE_WARNING: Event CheckChannel.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub CheckChannel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CheckChannel_1.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim Index As Short = GetIndex(eventSender)
        Dim I As Short
        ' Flag_Misc is a one-shot guard: when a change is refused below, resetting the check box
        ' raises this event again, and that second event only clears the flag.
        If Navigation.Flag_Misc Then
            Navigation.Flag_Misc = False
            Exit Sub
        Else
            ' The check box Tag holds the channel number, which can differ from the array index of
            ' the control.
            I = CInt(CheckChannel(Index).Tag)
            If DAQ_Misc.DAQ.Record_Record Then
                MsgBox("error: you cannot change the channels when recording")
                Navigation.Flag_Misc = True
                ' The check box is put back to the channel's stored state. For a Boolean,
                ' CInt(True) is -1, so negating it gives 1 (Checked), while False gives 0
                ' (Unchecked).
                CheckChannel(Index).CheckState = -CInt(DAQ_Misc.Channel(I).Record)
            Else
                ' Outside recording the new check state is stored for the channel and the XY graph
                ' is relaunched so it reflects the channel selection.
                DAQ_Misc.Channel(I).Record = CheckChannel(Index).CheckState
                DarcyCap_Lance_Graph_XY()
            End If
        End If
    End Sub


    'UPGRADE_WARNING: Event CheckChannel.MouseDown may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub CheckChannel_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CheckChannel_1.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        Dim Index As Short = GetIndex(eventSender)
        ' The window is activated when the press is more than 200 units right of or below the
        ' control's origin. For example, X = 250 and Y = 10 activates it, while X = 150 and Y =
        ' 150 does not.
        If X - 200 > 0 Or Y - 200 > 0 Then
            Activate()
        End If

    End Sub

    'UPGRADE_WARNING: Event CheckPeriod_Average.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub CheckPeriod_Average_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPeriod_Average.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub
    'UPGRADE_WARNING: Event CheckPeriod_Avgerage_CTR.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub CheckPeriod_Avgerage_CTR_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPeriod_Avgerage_CTR.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub

    'UPGRADE_WARNING: Event CheckPeriodAuto.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub CheckPeriodAuto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPeriodAuto.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub
    'UPGRADE_WARNING: Event Checktimewindow.CheckStateChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub Checktimewindow_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkTimeWindow.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        ' FlagCallMoteur takes the current DAQ.TimeWindow value before validation runs.
        Navigation.FlagCallMoteur = DAQ_Misc.DAQ.TimeWindow
        Validate_Renamed()
    End Sub

    'UPGRADE_WARNING: Event cmdAnot.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdAnot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnot.Click
        If Navigation.Flag_Initialization Then Exit Sub
        'For anotation during recordinf phase
        If Not DAQ_Misc.DAQ.Record_Record Then Exit Sub

        'display change when recording
        With DAQ_Misc.Anot
            ' Annotations are numbered from 1. For example, with Nb at 0 the three arrays are
            ' grown to index 1, keeping earlier entries, and only Text(1) is filled here; X_SI and
            ' Ipt at that index keep their default values.
            .Nb += 1
            ReDim Preserve .Text(.Nb)
            ReDim Preserve .X_SI(.Nb)
            ReDim Preserve .Ipt(.Nb)
            .Text(.Nb) = txtAnot.Text
            txtAnot.Text = ""
            ' Insert marks that a new annotation is waiting to be placed; the text box is cleared
            ' for the next entry.
            .Insert = True
        End With

    End Sub

    'UPGRADE_WARNING: Event cmdConfig.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdConfig_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConfig.Click
        ' Screen redraw of whichever panel is visible is frozen while the configuration form opens
        ' and refreshes, and it is released by LockWindowUpdate(0) at the end.
        If Navigation.Feuille_Visible(FORM_PERM_ATAP) Then LockWindowUpdate(QUARIDOR.frmATAP_Panel.Handle.ToInt32) Else If Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) = True Then LockWindowUpdate(QUARIDOR.frmLabCon_Panel.Handle.ToInt32)
        ' Raising Flag_Initialization while the configuration form is shown makes handlers that
        ' test it, such as this form's, exit early during that time.
        Navigation.Flag_Initialization = True
        QUARIDOR.frmDAQ_Config_8.Show()
        Navigation.Flag_Initialization = False
        QUARIDOR.frmDAQ_Config_8.Activate()
        QUARIDOR.frmDAQ_Config_8.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_PERM_ATAP) Or Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) Then LockWindowUpdate(0)
    End Sub

    'UPGRADE_WARNING: Event cmdDisplay.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdDisplay_Pause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplay_Pause.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        DAQ_Misc.DAQ.Display_Run = True
        DAQ_Misc.DAQ.Display_Pause = True
        DAQ_Misc.DAQ.Display_Reset = False
        Actualise_Frames()
        ' The "False Or" leaves the second operand as the result, so tips are disabled only while
        ' recording is active and not paused.
        Navigation.Flag_tcMarksTip_Disabled = False Or (DAQ_Misc.DAQ.Record_Record And Not DAQ_Misc.DAQ.Record_Pause)

    End Sub

    'UPGRADE_WARNING: Event cmdDisplay_Reset.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdDisplay_Reset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplay_Reset.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        lblDisplay_Warning.Visible = False
        If DAQ_Misc.DAQ.Demo = 1 Then
            lblDisplay_Warning.Height = 20
            lblDisplay_Warning.Text = labelInfo_Demo
        End If

        ' The button toggles: the first press resets the time base with DAQ_RAZTemps, the next
        ' press undoes it with DAQ_RAZTemps_cancel. Both leave the display running but paused
        ' until Run is pressed.
        If Not DAQ_Misc.DAQ.Display_Reset Then 'Reset Time
            DAQ_Misc.DAQ.Display_Reset = True
            DAQ_Misc.DAQ.Display_Run = True
            DAQ_Misc.DAQ.Display_Pause = True
            DAQ_RAZTemps()
        Else
            'UnDo
            DAQ_Misc.DAQ.Display_Reset = False
            DAQ_Misc.DAQ.Display_Run = True
            DAQ_Misc.DAQ.Display_Pause = True
            DAQ_RAZTemps_cancel()
        End If
        Actualise_Frames()

    End Sub

    'UPGRADE_WARNING: Event cmdDisplay_Run.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdDisplay_Run_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplay_Run.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Dim NoError As Boolean = False

        ' The board is checked first; on a mismatch nothing changes.
        Checking_Board(NoError)
        If Not NoError Then
            MsgBox("Card Number does not match records")
            Exit Sub
        End If

        Dim verif As Boolean

        ' The display point count is zeroed only on a fresh start; resuming from pause keeps the
        ' points gathered so far.
        If Not DAQ_Misc.DAQ.Display_Run Then
            DAQ_Misc.DAQ.Display_Nb = 0
        End If
        ' verif is taken before the flags change. The acquisition loop is started only when the
        ' display was not paused and no recording was running; for example, pressing Run while
        ' paused only clears the pause flag.
        verif = Not (DAQ_Misc.DAQ.Display_Pause Or DAQ_Misc.DAQ.Record_Record)

        DAQ_Misc.DAQ.Display_Run = True
        DAQ_Misc.DAQ.Display_Pause = False
        DAQ_Misc.DAQ.Display_Reset = False
        Actualise_Frames()

        If verif Then
            Start_DAQ_Boucle()

        Else
            'reset handeled in FormStartIteration
            'DataPoints Values should not be erased
        End If

    End Sub

    'UPGRADE_WARNING: Event cmdDisplayToRecord.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub cmdDisplayToRecord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplayToRecord.Click
        '----------------------------------------------------------------------------------------
        'MODULE NAME            : cmdDisplayToRecord
        'DESCRIPTION                :  -> Saving DAQ files
        '----------------------------------------------------------------------------------------

        If Navigation.Flag_ActualiseFrames Then Exit Sub

        If DAQ_Misc.DAQ.Record_Record Then
            MsgBox("End record first.")
            Exit Sub
        End If

        Dim ic, I As Short
        Dim scrText As String


        ' Asks once for confirmation if any channel's record buffer already holds points: Yes
        ' stops the scan and proceeds, No abandons the copy without changing anything.
        I = DAQ_Misc.DAQ.Total_NumberChannels
        For ic = 1 To I
            With VAR_DataPoints(DAQ_Misc.Channel(ic).I_Data_Record)
                If .NbPoints > 0 Then
                    Dim intRes As MsgBoxResult = MsgBox("This will erase existing records. Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, My.Application.Info.Title)
                    If intRes = MsgBoxResult.Yes Then
                        Exit For
                    Else
                        Exit Sub
                    End If
                End If
            End With
        Next ic

        Cursor.Current = Cursors.WaitCursor

        scrText = cmdDisplayToRecord.Text
        ' The button turns lime while the copy runs; its text and colour are restored after
        ' Select_Retour_DAQ_EndRecord.
        cmdDisplayToRecord.BackColor = System.Drawing.Color.Lime
        'reset current record content

        Select_Retour_DAQ_StartRecord()

        I = 0
        ' Only channels whose display buffer has points are processed. Those marked Record get a
        ' copy of the display data in their record buffer, and their numbers are listed from index
        ' 0 in iRecord_Array. For example, if channels 1 and 3 are marked Record, iRecord_Array
        ' becomes {1, 3}.
        For ic = 1 To DAQ_Misc.DAQ.Total_NumberChannels
            With DAQ_Misc.Channel(ic)
                If VAR_DataPoints(.I_Data_Display).NbPoints > 0 Then
                    If .Record Then 'WIthin recording, a channel is reconized by the 
                        ReDim Preserve DAQ_Misc.DAQ.iRecord_Array(I)
                        DAQ_Misc.DAQ.iRecord_Array(I) = ic
                        I = I + 1

                        ' Clone gives the record buffer a separate copy of the display buffer.
                        VAR_DataPoints(.I_Data_Record) = VAR_DataPoints(.I_Data_Display).Clone
                    Else
                        'Channels Adequation
                        'No data in Variable Data_DAQ_XX_record
                        VAR_DataPoints(.I_Data_Record).Values_SI = Nothing
                        ' A channel with display data but not selected for recording has its
                        ' record buffer emptied, so the records hold only the selected channels.
                        VAR_DataPoints(.I_Data_Record).NbPoints = 0

                    End If
                End If
            End With
        Next ic


        Select_Retour_DAQ_EndRecord()

        cmdDisplayToRecord.BackColor = System.Drawing.SystemColors.Control
        cmdDisplayToRecord.Text = scrText
        Cursor.Current = Cursors.Default



    End Sub
End Class
