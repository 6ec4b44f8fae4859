' Home window for data acquisition. On load it gathers the indexed control arrays, picks colors
' and a settings-key prefix from GEN_Info.Categorie, restores the saved window position, and
' starts a background worker that makes the acquisition library's setup calls. Its buttons and
' check boxes set the shared DAQ, DAQ_Misc and Navigation flags, then call Actualise_Frames or
' Validate_Renamed to apply them. Most change handlers return early while
' Navigation.Flag_ActualiseFrames or Flag_Initialization is set, so changes made by code do not
' re-trigger validation. Closing is refused while recording, and while the display runs the window
' is hidden instead.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Partial Friend Class frmDAQ_home
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Private WithEvents shpRecord_end As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents shpRecord_Pause As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents shpRecord_Record As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents shpDisplay_Run As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents shpDisplay_Pause As Microsoft.VisualBasic.PowerPacks.OvalShape
    Private WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
#End Region

    Private Sub frmDAQ_home_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData holds the modifier bits above the key code (Shift &H10000, Control &H20000, Alt
        ' &H40000), so integer division leaves 1, 2 or 4 and And 7 keeps their sum; for example
        ' Ctrl+Shift+A gives &H30041 \ &H10000 = 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmDAQ_home_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Both flags are cleared on any key release, so Navigation sees a key only from its press
        ' until the next release of any key.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmDAQ_home_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        Dim j As Integer
        Dim Color_B As System.Drawing.Color
        Dim Color_F As System.Drawing.Color
        Dim Titre_Settings As String
        Dim A() As Object

        Me.KeyPreview = True

        ' Each InitArray result is copied into a typed control array sized from its length; an
        ' empty result gives ReDim (-1), a zero-length array, and Array.Copy casts every element
        ' to the target control type.
        A = InitArray(Me, "_CheckChannel_", Nothing)
        ReDim CheckChannel(A.Length - 1)
        Array.Copy(A, CheckChannel, CheckChannel.Length)

        A = InitArray(Me, "_lblAverage_", Nothing)
        ReDim lblAverage(A.Length - 1)
        Array.Copy(A, lblAverage, lblAverage.Length)

        A = InitArray(Me, "_lblDataDisplay_", Nothing)
        ReDim lblDataDisplay(A.Length - 1)
        Array.Copy(A, lblDataDisplay, lblDataDisplay.Length)

        A = InitArray(Me, "_lblDataRecord_", Nothing)
        ReDim lblDataRecord(A.Length - 1)
        Array.Copy(A, lblDataRecord, lblDataRecord.Length)

        ' The category sets the background and text colors and Titre_Settings, the prefix of the
        ' registry keys that hold the window position; FormClosing and FormClosed repeat the same
        ' prefix mapping, and the three must agree or the position saved is not the one loaded.
        Select Case GEN_Info.Categorie

            ' ------------------------------------
            ' DARCY
            ' ------------------------------------
            Case "darcypress"
                Color_B = Color_Data
                Color_F = System.Drawing.Color.Black
                cmdAnot.Visible = True
                txtAnot.Visible = True
                Titre_Settings = "PERM_"

                ' ------------------------------------
                ' CUTTINGS
                ' ------------------------------------
            Case "cuttings"
                Color_B = Color_Data
                Color_F = System.Drawing.Color.Black
                Titre_Settings = "CUT_"

                ' ------------------------------------
                ' PDOS
                ' ------------------------------------
            Case "PDOS"
                Color_B = Color_Data
                Color_F = System.Drawing.Color.Black
                cmdAnot.Visible = True
                txtAnot.Visible = True
                Titre_Settings = "PDOS_"

            Case Else
                Color_B = Color_Home
                Color_F = System.Drawing.Color.White
                cmdInfos.Visible = True
                cmdAnot.Visible = True
                txtAnot.Visible = True
                Titre_Settings = ""

                ' Only the LabCon and ATAP sub-categories show the panel check box; its handler
                ' acts on the same two values.
                With CheckShowSetUpPanel
                    Select Case GEN_Info.SousCategorie
                        Case "LabCon"
                            .Text = "Show LabCon panel"
                            .Visible = True
                        Case "ATAP"
                            .Text = "Show ATAP panel"
                            .Visible = True
                        Case Else
                            .Visible = False
                    End Select
                End With

                ' For LabCon, PMD and ATAP the title-bar close button is removed.
                Select Case GEN_Info.SousCategorie
                    Case "LabCon", "PMD", "ATAP"
                        Me.ControlBox = False
                    Case Else
                        Me.ControlBox = True
                End Select

        End Select


        ' GetSetting returns the default 0 when the key is missing, so a first run places the
        ' window at 0, 0.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", Titre_Settings & "DAQ_HomeLeft", 0))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", Titre_Settings & "DAQ_HomeTop", 0))
        ' The size is fixed here whatever size the window had when it was last closed.
        Me.Width = 264
        Me.Height = 584

        ' A saved position near or past the main window's edge is pulled back; with Main_Height
        ' 800 a saved Top of 700 gives 700 + 160 = 860 > 800, so Top becomes 20.
        If Me.Top + 160 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 60 > GEN_Info.Main_Width Then Me.Left = 60

        NbChannel = 0

        Load_Controls()

        Me.BackColor = Color_B
        ' The bulk recolor runs first, so the specific colors set just below for the config button
        ' and read-only boxes override it.
        modifyFieldForAllControls(Me, "BackColor", Color_B, New String() {"GroupBox", "CheckBox", "Panel"})
        modifyFieldForAllControls(Me, "ForeColor", Color_F, New String() {"GroupBox", "CheckBox"})
        modifyFieldForAllControls(Me, "ForeColor", Color_F, New String() {"Label"})

        cmdConfig.BackColor = Color_Parameter
        txtPeriod_actual.BackColor = Color_Read_Only
        txtRecordTime.BackColor = Color_Read_Only
        txtRecordNb.BackColor = Color_Read_Only

        GEN_Combo_Unit(cboUnit_Period, "time")
        GEN_Combo_Unit(cboUnit_Period_Record, "time")
        GEN_Combo_Unit(cboUnit_Period_Average, "time")

        ' ------------------------------------
        ' Loading DLls
        ' ------------------------------------

        Me.dllLoader.WorkerSupportsCancellation = True
        ' The handlers are attached at run time; DoWork runs on a thread-pool thread,
        ' RunWorkerCompleted back on the UI thread.
        AddHandler dllLoader.DoWork, AddressOf dllLoader_DoWork
        AddHandler dllLoader.RunWorkerCompleted, AddressOf dllLoader_RunWorkerCompleted
        ' DoEvents lets the status bar paint the loading message before the worker starts.
        CType(frmGEN_Main.sbStatusBar.Items.Item(0), System.Windows.Forms.ToolStripStatusLabel).Text = "Loading Acquisition DLLs..."
        Application.DoEvents()
        ' If the worker is already busy, the same revision call is made directly on the UI thread,
        ' with error-handling arguments 0, 0 instead of PRINTALL, STOPALL.
        If Not dllLoader.IsBusy Then
            dllLoader.RunWorkerAsync()
        Else
            j = cbDeclareRevision(CType(5.55, Single))
            j = cbErrHandling(0, 0)
        End If

        ' ------------------------------------
        ' FIN Loading DLls
        ' ------------------------------------

        Navigation.Flag_exit = False
        Navigation.Feuille_Visible(FORM_DAQ_HOME) = True
    End Sub

    Private Sub dllLoader_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim i As Long
        ' On Error Resume Next skips errors from the two calls, so they do not reach e.Error in
        ' the completion handler.
        On Error Resume Next
        i = cbDeclareRevision(CType(5.55, Single))
        i = cbErrHandling(PRINTALL, STOPALL)
    End Sub

    ''' <summary>
    ''' Cancelled is set only if CancelAsync was requested; on success the status text is cleared.
    ''' </summary>
    Private Sub dllLoader_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If e.Cancelled Then
            CType(frmGEN_Main.sbStatusBar.Items.Item(0), System.Windows.Forms.ToolStripStatusLabel).Text = "DLLs loading canceld !"
        ElseIf e.Error IsNot Nothing Then
            CType(frmGEN_Main.sbStatusBar.Items.Item(0), System.Windows.Forms.ToolStripStatusLabel).Text = "DLLs loading error: " & e.Error.Message
        Else
            CType(frmGEN_Main.sbStatusBar.Items.Item(0), System.Windows.Forms.ToolStripStatusLabel).Text = Nothing
        End If
    End Sub

    Private Sub frmDAQ_home_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
        ' Records this form in Navigation.Feuille_Focus as the last one that had focus.
        Navigation.Feuille_Focus = FORM_DAQ_HOME
    End Sub

    Private Sub frmDAQ_home_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Dim Filename As String
        ' Only closes started by the user are checked; other reasons, such as application
        ' shutdown, go straight through.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then

            If DAQ.Record_Record Then
                VB.MsgBox("error: you cannot close this window while recording data")
                ' Assigning 1 to a Boolean gives True, which cancels the close.
                Cancel = 1
                eventArgs.Cancel = Cancel
                Exit Sub
            End If

            ' While the display runs, the window is hidden instead of closed, so the form stays
            ' alive during acquisition. Feuille_Visible(FORM_DAQ_HOME) is still cleared as for a real close.
            If DAQ.Display_Run Then
                ' Position is saved only in the normal state, because a minimized or maximized
                ' window's Left and Top are not its restore position.
                If Not (Me.WindowState = FormWindowState.Minimized) And Not (Me.WindowState = FormWindowState.Maximized) Then

                    Select Case GEN_Info.Categorie
                        Case "PDOS"
                            Filename = "PDOS_"
                        Case "darcypress"
                            Filename = "PERM_"
                        Case "cuttings"
                            Filename = "CUT_"
                        Case Else
                            Filename = ""
                    End Select

                    SaveSetting(My.Application.Info.Title, "Settings_v8", Filename & "DAQ_HomeLeft", Me.Left)
                    SaveSetting(My.Application.Info.Title, "Settings_v8", Filename & "DAQ_HomeTop", Me.Top)

                End If
                Me.Hide()
                Navigation.Feuille_Visible(FORM_DAQ_HOME) = False
                Cancel = 1
                eventArgs.Cancel = Cancel
                Exit Sub
            End If
        End If
        ' On the remaining paths the original Cancel value is written back, leaving the close as
        ' requested.
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub frmDAQ_home_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Dim Filename As String

        Navigation.Feuille_Visible(FORM_DAQ_HOME) = False
        ' Flag_exit stays True until the next Load sets it back to False.
        Navigation.Flag_exit = True
        ' Same position save as in FormClosing, under the same category prefix.
        If Not (Me.WindowState = FormWindowState.Minimized) And Not (Me.WindowState = FormWindowState.Maximized) Then

            Select Case GEN_Info.Categorie
                Case "PDOS"
                    Filename = "PDOS_"
                Case "darcypress"
                    Filename = "PERM_"
                Case "cuttings"
                    Filename = "CUT_"
                Case Else
                    Filename = ""
            End Select

            SaveSetting(My.Application.Info.Title, "Settings_v8", Filename & "DAQ_HomeLeft", Me.Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", Filename & "DAQ_HomeTop", Me.Top)
        End If

    End Sub

    Private Sub cboUnit_Period_Average_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Period_Average.SelectedIndexChanged
        ' The three unit combos, the period check boxes and the time-window box share this guard
        ' and then call Validate_Renamed.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_Period_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Period.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_Period_record_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Period_Record.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub CheckChannel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CheckChannel_1.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' getIndex maps the sender to its slot in CheckChannel; the channel number itself comes
        ' from the control's Tag.
        Dim Index As Short = getIndex((eventSender))
        Dim Channel As Short

        ' Flag_Misc marks the check change this handler makes itself when undoing a change during
        ' recording, so that re-entrant event is swallowed once and the flag cleared.
        If Navigation.Flag_Misc Then Navigation.Flag_Misc = False : Exit Sub
        Channel = CInt(CheckChannel(Index).Tag)

        If DAQ.Record_Record Then
            VB.MsgBox("error: you cannot change the channels when recording")
            Navigation.Flag_Misc = True
            ' Restores the box from the channel's stored Record value, which raises this event
            ' again and is caught by the Flag_Misc test.
            CheckChannel(Index).CheckState = -DAQ_Misc.Channel(Channel).Record
            Exit Sub
        End If

        ' The check state is stored as the channel's Record value, and the XY graph selection is
        ' then rebuilt from it.
        DAQ_Misc.Channel(Channel).Record = CheckChannel(Index).CheckState

        Select_Lance_Graph_XY()

    End Sub

    Private Sub CheckChannel_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _CheckChannel_1.MouseDown
        ' Left, Right and Middle buttons are &H100000, &H200000 and &H400000, so this gives 1, 2
        ' or 4; only X and Y are used below.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        Dim Index As Short = getIndex((eventSender))
        ' The form is activated only when the click is beyond 200 pixels on either axis; a click
        ' at 250, 10 activates it, one at 10, 10 does not.
        If X - 200 > 0 Or Y - 200 > 0 Then Me.Activate()
    End Sub

    Private Sub CheckPeriod_Average_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPeriod_Average.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub CheckPeriod_Avgerage_CTR_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPeriod_Avgerage_CTR.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub CheckPeriodAuto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPeriodAuto.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub CheckShowSetUpPanel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckShowSetUpPanel.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' Feuille_Visible is checked before Close or Show so a panel is never closed twice or
        ' opened a second time; the LabCon panel is tracked under FORM_PERM_CONFINER_PC_HOME.
        Select Case GEN_Info.SousCategorie
            Case "LabCon"
                If Navigation.Flag_ActualiseFrames Then Exit Sub
                If CheckShowSetUpPanel.CheckState = 0 Then
                    If Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) Then frmLabCon_Panel.Close()
                Else
                    If Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) = False Then
                        ' Flag_Initialization is held True during Show, so this form's change
                        ' handlers ignore events raised meanwhile, and is released before
                        ' Actualise_Frames fills the panel.
                        Navigation.Flag_Initialization = True
                        frmLabCon_Panel.Show()
                        Navigation.Flag_Initialization = False
                        frmLabCon_Panel.Actualise_Frames()
                    End If
                End If
            Case "ATAP"
                If Navigation.Flag_ActualiseFrames Then Exit Sub
                If CheckShowSetUpPanel.CheckState = 0 Then
                    If Navigation.Feuille_Visible(FORM_PERM_ATAP) Then frmATAP_Panel.Close()
                Else
                    If Navigation.Feuille_Visible(FORM_PERM_ATAP) = False Then
                        Navigation.Flag_Initialization = True
                        frmATAP_Panel.Show()
                        Navigation.Flag_Initialization = False
                        frmATAP_Panel.Actualise_Frames()
                    End If
                End If
        End Select
    End Sub

    Private Sub Checktimewindow_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkTimeWindow.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' FlagCallMoteur is set from DAQ.TimeWindow before validation runs.
        Navigation.FlagCallMoteur = DAQ.TimeWindow
        Validate_Renamed()
    End Sub

    Private Sub cmdAnot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnot.Click
        If Navigation.Flag_Initialization Then Exit Sub
        ' Annotations are only taken while recording.
        If DAQ.Record_Record = False Then Exit Sub
        With Anot
            ' Nb is incremented before the arrays grow, so with Nb starting at 0 the first note
            ' lands at index 1; X_SI and Ipt are sized but not set here, and Insert = True marks a
            ' pending note.
            .Nb = .Nb + 1
            ReDim Preserve .Text(.Nb)
            ReDim Preserve .X_SI(.Nb)
            ReDim Preserve .Ipt(.Nb)
            .Text(.Nb) = txtAnot.Text : txtAnot.Text = ""
            .Insert = True
        End With
    End Sub

    Private Sub cmdConfig_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConfig.Click
        ' LockWindowUpdate freezes painting of whichever panel is open while the config form
        ' appears; the unlock below uses the same visibility test, so it runs only when a lock was
        ' taken.
        If Navigation.Feuille_Visible(FORM_PERM_ATAP) Then
            LockWindowUpdate(frmATAP_Panel.Handle.ToInt32)
        ElseIf Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) Then
            LockWindowUpdate(frmLabCon_Panel.Handle.ToInt32)
        End If
        Navigation.Flag_Initialization = True
        frmDAQ_Config_8.Show()
        Navigation.Flag_Initialization = False
        frmDAQ_Config_8.Activate()
        frmDAQ_Config_8.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_PERM_ATAP) Or Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) Then
            LockWindowUpdate(0)
        End If
    End Sub

    Private Sub cmdDisplay_Pause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplay_Pause.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' Pause leaves Display_Run True, so the display counts as running but paused, and clears
        ' any pending reset.
        DAQ.Display_Run = True
        DAQ.Display_Pause = True
        DAQ.Display_Reset = False
        Actualise_Frames()

        ' Mark tips are disabled only while a record runs unpaused.
        Navigation.Flag_tcMarksTip_Disabled = If(DAQ.Record_Record = True And DAQ.Record_Pause = False, True, False)

    End Sub

    Private Sub cmdDisplay_Reset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplay_Reset.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        ' The warning is hidden on every press, except the demo warning in demo mode.
        lblDisplay_Warning.Visible = (DAQ.Demo = 1)
        If DAQ.Demo = 1 Then
            lblDisplay_Warning.Height = 20
            lblDisplay_Warning.Text = labelInfo_Demo
        End If
        ' Reset is a toggle: the first press calls DAQ_RAZTemps, a second press undoes it with
        ' DAQ_RAZTemps_cancel; both leave the display running and paused.
        If DAQ.Display_Reset = False Then
            DAQ.Display_Reset = True
            DAQ.Display_Run = True
            DAQ.Display_Pause = True
            DAQ_RAZTemps()
        Else
            DAQ.Display_Reset = False
            DAQ.Display_Run = True
            DAQ.Display_Pause = True
            DAQ_RAZTemps_cancel()

        End If
        Actualise_Frames()
    End Sub

    Private Sub cmdDisplay_Run_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplay_Run.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim Flag_Verif As Boolean
        Dim Flag_DisplayStart As Boolean

        Flag_Verif = False
        ' Flag_Verif starts False, so unless Checking_Board sets it True the error message is
        ' shown and nothing starts.
        DAQ_Misc.Checking_Board(Flag_Verif)

        If Flag_Verif = False Then
            VB.MsgBox("Incorrect data acquisition card. Data acquisition is endding." & vbCrLf & "Contact TALRIVIK if problem persists.")
        Else

            ' The display counter is zeroed only when starting from a stopped display, so resuming
            ' from pause keeps the count.
            If DAQ.Display_Run = False Then DAQ.Display_Nb = 0

            ' Taken before the flags change: Start_DAQ_Boucle is called only when, before this
            ' click, the display was not paused and no record was running; otherwise only the
            ' flags change.
            Flag_DisplayStart = Not (DAQ.Display_Pause Or DAQ.Record_Record)
            DAQ.Display_Run = True
            DAQ.Display_Pause = False
            DAQ.Display_Reset = False
            Actualise_Frames()
            If Flag_DisplayStart Then
                Start_DAQ_Boucle()
            Else

            End If
        End If

    End Sub

    Private Sub cmdDisplayToRecord_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplayToRecord.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim j As Short
        Dim time As Double
        Dim Text As String
        Dim Nb As Short

        If DAQ.Record_Record Then
            VB.MsgBox("End record first.")
            Exit Sub
        End If

        ' The prompt appears at most once: Yes leaves the loop and continues, No cancels; if no
        ' record buffer holds points there is no prompt.
        For j = 1 To DAQ.Total_NumberChannels
            If VAR_DataPoints(Channel(j).I_Data_Record).NbPoints > 0 Then
                Select Case VB.MsgBox("This will erase existing records. Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, My.Application.Info.Title)
                    Case MsgBoxResult.Yes
                        Exit For
                    Case MsgBoxResult.No
                        Exit Sub
                End Select
            End If
        Next

        Cursor.Current = Cursors.WaitCursor

        Text = cmdDisplayToRecord.Text
        cmdDisplayToRecord.BackColor = System.Drawing.Color.Lime

        ' The copy is bracketed by Select_Retour_DAQ_StartRecord and Select_Retour_DAQ_EndRecord,
        ' with the button turned lime and a wait cursor meanwhile.
        Select_Retour_DAQ_StartRecord()

        Nb = 0

        For j = 1 To DAQ.Total_NumberChannels
            With Channel(j)
                ' Channels with no displayed points are skipped and keep their record buffer as it
                ' was.
                If VAR_DataPoints(.I_Data_Display).NbPoints > 0 Then
                    If .Record Then
                        ' iRecord_Array collects, from index 0, the numbers of the channels
                        ' copied; if channels 2 and 5 are recorded it becomes {2, 5}, and if none
                        ' qualifies it keeps its previous contents.
                        ReDim Preserve DAQ.iRecord_Array(Nb)
                        DAQ.iRecord_Array(Nb) = j
                        Nb = Nb + 1
                        VAR_DataPoints(.I_Data_Record) = VAR_DataPoints(.I_Data_Display).Clone
                    Else
                        ' A channel with display data that is not marked for recording has its
                        ' record buffer emptied.
                        VAR_DataPoints(.I_Data_Record).Values_SI = Nothing
                        VAR_DataPoints(.I_Data_Record).NbPoints = 0
                    End If
                End If
            End With
        Next

        Select_Retour_DAQ_EndRecord()

        cmdDisplayToRecord.BackColor = System.Drawing.SystemColors.Control
        cmdDisplayToRecord.Text = Text
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdInfos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfos.Click
        ' Same open sequence as the config button: handlers are muted during Show, then the info
        ' form is activated and refreshed.
        Navigation.Flag_Initialization = True
        frmDAQ_Infos.Show()
        Navigation.Flag_Initialization = False
        frmDAQ_Infos.Activate()
        frmDAQ_Infos.Actualise_Frames()
    End Sub

End Class
