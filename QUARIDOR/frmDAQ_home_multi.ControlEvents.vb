' Handlers for the multi-channel acquisition home form. They turn button, checkbox, combo and text
' events into changes on the shared DAQ, Navigation, Channel and VAR_DataPoints state, then call
' Actualise_Frames so the controls match the new state. Most handlers return at once while
' Navigation.Flag_ActualiseFrames or Flag_Initialization is set, so controls being filled in code
' do not start validation or acquisition again. Display and record each have run, pause and end
' flags. Start_DAQ_Boucle is called only when neither side was already running. tmrScan then
' drives DAQ_Loop_Step until Stop_Loop or Flag_exit is set.
Option Compare Text

Partial Friend Class frmDAQ_home_multi
    Inherits System.Windows.Forms.Form
	'
    '
    '


    Private Sub frmDAQ_home_multi_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Marks the form as closed in the shared visibility table and raises Flag_exit, which
        ' makes the next tmrScan tick disable the timer.
        Navigation.Feuille_Visible(102) = False
        Navigation.Flag_exit = True

        'Save the position of form
        If Me.WindowState = FormWindowState.Minimized = False And Me.WindowState = FormWindowState.Maximized = False Then
            ' Each category writes its position under its own registry keys: "darcypress" stores
            ' "PERM_DAQ_HomeLeft" and "PERM_DAQ_HomeTop", and any other category stores the bare
            ' "DAQ_HomeLeft" and "DAQ_HomeTop". The enclosing test parses as (WindowState =
            ' Minimized) = False, so only a normal window state saves a position.
            Dim Type As String
            Select Case GEN_Info.Categorie
                Case "PDOS"
                    Type = "PDOS_"
                Case "darcypress"
                    Type = "PERM_"
                Case "cuttings"
                    Type = "CUT_"
                Case Else
                    Type = ""
            End Select
            SaveSetting(My.Application.Info.Title, "Settings_v8", Type & "DAQ_HomeLeft", Me.Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", Type & "DAQ_HomeTop", Me.Top)
        End If
    End Sub


    Private Sub cboUnit_Period_Average_SelectedIndexChanged( eventSender As Object, eventArgs As EventArgs) Handles cboUnit_Period_Average.SelectedIndexChanged
        ' The period and average combos both go through Validate_Renamed. The two flag checks stop
        ' the combos from validating while Actualise_Frames or a form load sets their values in
        ' code.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub


    Private Sub cboUnit_Period_SelectedIndexChanged( eventSender As Object, eventArgs As EventArgs) Handles cboUnit_Period.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub


    Private Sub cboUnit_Period_record_SelectedIndexChanged( eventSender As Object, eventArgs As EventArgs) Handles cboUnit_Period_Record.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub


    ''' <summary>
    ''' Checking or unchecking a channel's box sets whether that channel is recorded. This is
    ''' refused while a recording is active.
    ''' </summary>
    Private Sub CheckChannel_CheckStateChanged( eventSender As Object, eventArgs As EventArgs) Handles _CheckChannel_1.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        ' The guard below absorbs the second CheckStateChanged event that fires when this handler
        ' resets the box itself. It clears the flag so that the next user click is handled
        ' normally.
        Dim index As Short = getIndex(eventSender)
        '
        If Navigation.Flag_Misc = True Then
            Navigation.Flag_Misc = False
            Exit Sub
        End If
        '
        Dim I As Short = CheckChannel(index).Tag
        '
        If DAQ.Record_Record = True Then
            ' Record is a Boolean, so True (-1) negated gives CheckState 1 (Checked) and False
            ' gives 0 (Unchecked). This puts the box back to the stored value. Flag_Misc is raised
            ' first so that the event this assignment raises exits early.
            MsgBox("error: you cannot change the channels when recording")
            Navigation.Flag_Misc = True
            CheckChannel(index).CheckState = -Channel(I).Record
            Exit Sub
        End If
        '
        Channel(I).Record = -CheckChannel(index).CheckState
        ' Select_Lance_Graph_XY runs once per entry in iRecord_CPArray and then once more. An
        ' empty array therefore still gives one call.
        For Each Indice In DAQ.iRecord_CPArray
            Select_Lance_Graph_XY()
        Next
        Select_Lance_Graph_XY()
    End Sub


    Private Sub CheckChannel_MouseDown( eventSender As Object, eventArgs As MouseEventArgs) Handles _CheckChannel_1.MouseDown
        ' The button and modifier values are computed but not used further. Only the click
        ' position decides the outcome: the form is activated when X or Y is beyond 200.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y
        Dim index As Short = getIndex(eventSender)
        If X - 200 > 0 Or Y - 200 > 0 Then Activate()
    End Sub


    Private Sub CheckPeriod_Average_CheckStateChanged( eventSender As Object, eventArgs As EventArgs) Handles CheckPeriod_Average.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub


    Private Sub CheckPeriod_Avgerage_CTR_CheckStateChanged( eventSender As Object, eventArgs As EventArgs) Handles CheckPeriod_Avgerage_CTR.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub


    Private Sub CheckPeriodAuto_CheckStateChanged( eventSender As Object, eventArgs As EventArgs) Handles CheckPeriodAuto.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub


    ''' <summary>
    ''' Shows or closes the sub-category's set-up panel to match the checkbox. Only "LabCon" and
    ''' "ATAP" have a panel; other sub-categories do nothing.
    ''' </summary>
    Private Sub CheckShowSetUpPanel_CheckStateChanged( eventSender As Object, eventArgs As EventArgs) Handles CheckShowSetUpPanel.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Select Case GEN_Info.SousCategorie
            Case "LabCon"
                If Navigation.Flag_ActualiseFrames = True Then Exit Sub
                If CheckShowSetUpPanel.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    If Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) = True Then
                        frmLabCon_Panel.Close()
                    End If
                Else
                    If Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) = False Then
                        ' Flag_Initialization is held while the panel loads so that its own event
                        ' handlers ignore the load. Actualise_Frames then fills its controls once
                        ' the flag is cleared.
                        Navigation.Flag_Initialization = True
                        frmLabCon_Panel.Show()
                        Navigation.Flag_Initialization = False
                        frmLabCon_Panel.Actualise_Frames()
                    End If
                End If
            Case "ATAP"
                If Navigation.Flag_ActualiseFrames = True Then Exit Sub
                If CheckShowSetUpPanel.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    If Navigation.Feuille_Visible(FORM_PERM_ATAP) = True Then
                        frmATAP_Panel.Close()
                    End If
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


    Private Sub Checktimewindow_CheckStateChanged( eventSender As Object, eventArgs As EventArgs) Handles checkTimeWindow.CheckStateChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        ' FlagCallMoteur takes the time-window value from before validation, presumably so that
        ' Validate_Renamed can compare it with the new setting.
        Navigation.FlagCallMoteur = DAQ.TimeWindow
        Validate_Renamed()
    End Sub


    ''' <summary>
    ''' Queues an annotation from txtAnot, but only while recording. Each array grows by one and
    ''' keeps its contents, so the new note sits at index Nb; for example, with Nb = 2 the text goes
    ''' into Text(3). X_SI and Ipt are sized here but not filled. Insert is left set for the
    ''' acquisition code to pick up.
    ''' </summary>
    Private Sub cmdAnot_Click( eventSender As Object, eventArgs As EventArgs) Handles cmdAnot.Click
        If Navigation.Flag_Initialization = True Then Exit Sub
        If DAQ.Record_Record = False Then Exit Sub
        With Anot
            .Nb = .Nb + 1
            ReDim Preserve .Text(.Nb)
            ReDim Preserve .X_SI(.Nb)
            ReDim Preserve .Ipt(.Nb)
            .Text(.Nb) = txtAnot.Text
            txtAnot.Text = ""
            .Insert = True
        End With
    End Sub


    ''' <summary>
    ''' Opens the configuration form for the board selected in ComboBoxDAQBoard, or brings it
    ''' forward if it is already open. Redraw of any visible set-up panel is frozen until the end so
    ''' that the panel does not flicker.
    ''' </summary>
    Private Sub cmdConfig_Click( eventSender As Object, eventArgs As EventArgs) Handles cmdConfig.Click
        Dim fc As frmDAQ_Config_Multi
        Dim DAQ_Board As Integer = 0
        If Navigation.Feuille_Visible(FORM_PERM_ATAP) = True Then
            LockWindowUpdate(frmATAP_Panel.Handle.ToInt32)
        ElseIf Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) = True Then
            LockWindowUpdate(frmLabCon_Panel.Handle.ToInt32)
        End If

        '
        Try
            ' Non-numeric combo text leaves DAQ_Board at 0, so board 0's configuration form is
            ' opened instead.
            DAQ_Board = CInt(ComboBoxDAQBoard.Text)
        Catch ex As Exception

        End Try

        ' Config forms are matched by name and by the board number stored in Tag. Each board has
        ' at most one open form, which is reactivated instead of duplicated.
        For Each form As Form In Application.OpenForms
            If form.Name = "frmDAQ_Config_Multi" Then
                If form.Tag = DAQ_Board Then
                    form.Activate()
                    GoTo Suite
                End If
            End If
        Next

        Navigation.Flag_Initialization = True
        fc = New frmDAQ_Config_Multi()
        fc.Show()
        ' Tag is set after Show, so it identifies this form to the search above on later clicks.
        fc.Tag = DAQ_Board
        Navigation.Flag_Initialization = False
        fc.Activate()
        fc.Actualise_Frames()

Suite:
        ' LockWindowUpdate(0) releases the redraw lock on whichever panel was frozen at the start.
        If Navigation.Feuille_Visible(FORM_PERM_ATAP) = True Or Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) = True Then LockWindowUpdate(0)

    End Sub


    ''' <summary>
    ''' Pausing keeps Display_Run true, so the acquisition loop still exists but display updates
    ''' stop.
    ''' </summary>
    Private Sub cmdDisplay_Pause_Click( eventSender As Object, eventArgs As EventArgs) Handles cmdDisplay_Pause.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        '
        DAQ.Display_Run = True
        DAQ.Display_Pause = True
        DAQ.Display_Reset = False
        Actualise_Frames()
        '
        Navigation.Flag_tcMarksTip_Disabled = (DAQ.Record_Record = True And DAQ.Record_Pause = False)
    End Sub


    Private Sub cmdDisplay_Reset_Click( eventSender As Object, eventArgs As EventArgs) Handles cmdDisplay_Reset.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        '
        lblDisplay_Warning.Visible = (DAQ.Demo = 1)
        If DAQ.Demo = 1 Then
            lblDisplay_Warning.Height = 20
            lblDisplay_Warning.Text = labelInfo_Demo
        End If
        '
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
        '
        Actualise_Frames()
    End Sub


    Private Sub cmdDisplay_Run_Click( eventSender As Object, eventArgs As EventArgs) Handles cmdDisplay_Run.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        '
        Dim Comm_Parmi8_Existe As Boolean = False

        ' Checking_Board sets its argument; a false result means the card number does not match
        ' the records, and nothing starts.
        Checking_Board(Comm_Parmi8_Existe)
        '
        If Comm_Parmi8_Existe = False Then
            MsgBox("Card Number does not match records")
            Exit Sub
        End If
        '
        Dim Flag_CpuVide As Boolean
        '
        If DAQ.Display_Run = False Then DAQ.Display_Nb = 0
        ' The loop is started only if nothing is already driving it: not a paused display (whose
        ' loop still exists) and not an active recording. For example, display paused and no
        ' recording gives Flag_CpuVide = False, so Run only unpauses.
        Flag_CpuVide = Not (DAQ.Display_Pause = True Or DAQ.Record_Record = True)
        '
        DAQ.Display_Run = True
        DAQ.Display_Pause = False
        DAQ.Display_Reset = False
        Actualise_Frames()
        '
        If Flag_CpuVide = True Then
            Start_DAQ_Boucle()
        End If
    End Sub


    ''' <summary>
    ''' Copies the current display buffers into the record buffers, as though the displayed data had
    ''' been recorded. This is refused during a recording.
    ''' </summary>
    Private Sub cmdDisplayToRecord_Click( eventSender As Object, eventArgs As EventArgs) Handles cmdDisplayToRecord.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        '
        Dim i As Short
        '
        If DAQ.Record_Record = True Then
            MsgBox("End record first.")
            Exit Sub
        End If
        '
        For i = 1 To DAQ.Total_NumberChannels
            ' The first channel with existing recorded points triggers one confirmation prompt.
            ' Exit For stops it from being asked again for each channel.
            If VAR_DataPoints(Channel(i).I_Data_Record).NbPoints > 0 Then
                Dim response As Microsoft.VisualBasic.MsgBoxResult
                response = MsgBox("This will erase existing records. Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, My.Application.Info.Title)

                Select Case response
                    Case MsgBoxResult.Yes ' User chose Yes.
                    Case MsgBoxResult.No ' User chose No.
                        Exit Sub
                End Select
                Exit For
            End If
        Next

        '
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim Text As String = cmdDisplayToRecord.Text
        cmdDisplayToRecord.BackColor = System.Drawing.Color.Lime
        '
        Select_Retour_DAQ_StartRecord()
        '
        Dim iBase As Short = 0

        ' iRecord_Array is rebuilt with the channel numbers that are both marked for recording and
        ' have display data, packed from index 0. Unmarked channels with display data get their
        ' record buffer emptied. Channels with no display data are left as they are.
        For i = 1 To DAQ.Total_NumberChannels
            With Channel(i)
                '
                If VAR_DataPoints(.I_Data_Display).NbPoints > 0 Then
                    '
                    If .Record = True Then
                        ReDim Preserve DAQ.iRecord_Array(iBase)
                        DAQ.iRecord_Array(iBase) = i
                        iBase = iBase + 1
                        ' Clone gives the record slot its own copy of the display series.
                        ' Otherwise later display updates would change the recorded data.
                        VAR_DataPoints(.I_Data_Record) = VAR_DataPoints(.I_Data_Display).Clone
                    Else
                        VAR_DataPoints(.I_Data_Record).Values_SI = Nothing
                        VAR_DataPoints(.I_Data_Record).NbPoints = 0
                    End If
                End If
            End With
        Next i

        '
        Select_Retour_DAQ_EndRecord()
        '
        cmdDisplayToRecord.BackColor = SystemColors.Control
        cmdDisplayToRecord.Text = Text
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub


    Private Sub cmdInfos_Click( eventSender As Object, eventArgs As EventArgs) Handles cmdInfos.Click
        Navigation.Flag_Initialization = True
        frmDAQ_Infos.Show()
        Navigation.Flag_Initialization = False
        frmDAQ_Infos.Activate()
        frmDAQ_Infos.Actualise_Frames()

    End Sub
    ''' <summary>
    ''' Ends a recording by closing the ASCII output file if one is open, clearing the record flags
    ''' and resetting the file name shown. Record_End is true only for the Actualise_Frames call, so
    ''' the frames can show the end state before the flag is cleared.
    ''' </summary>
    Private Sub cmdRecord_end_Click( eventSender As Object, eventArgs As EventArgs) Handles cmdRecord_End.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        '
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim Text As String = cmdRecord_End.Text
        cmdRecord_End.BackColor = System.Drawing.Color.Lime
        '
        If DAQ.Fic > 0 Then FileClose(DAQ.Fic)
        DAQ.Fic = 0
        '
        DAQ.Record_Record = False
        DAQ.Record_Pause = False
        DAQ.Record_End = True
        Actualise_Frames()
        DAQ.Record_End = False
        cmdRecord_Record.Enabled = True
        '
        Select_Retour_DAQ_EndRecord()
        lblRecordFile_Name.Text = "no file"
        DAQ.Filename = ""
        frmGEN_Main.EnableTimerMain()
        '
        cmdRecord_End.BackColor = SystemColors.Control
        cmdRecord_End.Text = Text
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub


    ''' <summary>
    ''' Record pause keeps Record_Record true, so Resume takes the Record_Pause path in
    ''' cmdRecord_Record_Click.
    ''' </summary>
    Private Sub cmdRecord_Pause_Click( eventSender As Object, eventArgs As EventArgs) Handles cmdRecord_Pause.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        '
        DAQ.Record_Record = True
        DAQ.Record_Pause = True
        DAQ.Record_End = False
        Actualise_Frames()
        '
        Navigation.Flag_tcMarksTip_Disabled = (DAQ.Display_Run = True And DAQ.Display_Pause = False)
    End Sub


    ''' <summary>
    ''' Starts or resumes a recording. A fresh start builds the list of recorded channels, clears
    ''' the buffers and annotations as chosen, and starts the engine. A resume from pause only
    ''' clears the pause flag.
    ''' </summary>
    Private Sub cmdRecord_Record_Click( eventSender As Object, eventArgs As EventArgs) Handles cmdRecord_Record.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Dim i As Integer
        Dim Nb As Short
        Dim MsgBoxText As String
        Dim Response As Object
        Dim Flag_CpuVide As Boolean

        Dim Comm_Parmi8_Existe As Boolean = False
        Checking_Board(Comm_Parmi8_Existe)

        '
        If Comm_Parmi8_Existe = False Then
            MsgBox("Card Number does not match records")
            Exit Sub
        End If
        '
        If DAQ.Record_Record = True Then
            ' Clicking Record while already recording and not paused does nothing.
            If DAQ.Record_Pause = False Then Exit Sub
        ElseIf DAQ.Record_Pause = False And Flag_Check_ExistingData = True Then
            ' This scan relies on the record data slots of channels 1 to Total_NumberChannels
            ' being one contiguous index range.
            For i = Channel(1).I_Data_Record To Channel(DAQ.Total_NumberChannels).I_Data_Record
                If VAR_DataPoints(i).NbPoints Then
                    MsgBoxText = "Start a new recording?" & Chr(13) & Chr(10) & "Yes - will erase existing data." & Chr(13) & Chr(10) & "No  - will add records to existing data."
                    ' vbOKCancel (1) plus vbAbortRetryIgnore (2) gives 3, the Yes/No/Cancel button
                    ' set. DefaultButton3 makes Cancel the default. If no channel has data,
                    ' Record_PremierPassage keeps its previous value.
                    Response = MsgBox(MsgBoxText, vbOKCancel + vbAbortRetryIgnore + MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton3, My.Application.Info.Title)
                    Select Case Response
                        Case vbYes
                            DAQ.Record_PremierPassage = True
                            Exit For
                        Case vbNo
                            DAQ.Record_PremierPassage = False
                            Exit For
                        Case vbCancel
                            Exit Sub
                    End Select
                End If
            Next i
        Else
            ' The first click after a pause or without the check flag skips the prompt and arms it
            ' for later starts.
            Flag_Check_ExistingData = True
        End If
        '
        If FrameCUT.Visible = True Then Cuttings.Darcylog_Recorded = Cuttings.Darcylog_Number_Board
        ''''
        Flag_CpuVide = Not (DAQ.Display_Run = True Or DAQ.Record_Pause = True)
        If DAQ.Record_Pause = False Then 'true au debut de l'enregistrement
            Nb = 0
            ' Lists the channel numbers to record, packed from index 0. For example, if channels 2
            ' and 5 are marked, the list is (2, 5) and Nb = 2. Nb = 0 means there is nothing to
            ' record.
            ReDim DAQ.iRecord_Array(0)
            For i = 1 To DAQ.Total_NumberChannels
                If Channel(i).Record = True Then
                    ReDim Preserve DAQ.iRecord_Array(Nb)
                    DAQ.iRecord_Array(Nb) = i
                    Nb = Nb + 1
                End If
            Next i
            If Nb = 0 Then
                MsgBox("error : no channel to record")
                Exit Sub
            End If
            '
            If DAQ.Display_Run = False Then
                For i = 1 To DAQ.Total_NumberChannels
                    Indice = Channel(i).I_Data_Display
                    VAR_DataPoints(Indice).NbPoints = 0
                    GEN_Efface_GraphData()
                Next i
                '
                For Each Indice In DAQ.iDisplay_CPArray
                    VAR_DataPoints(Indice).NbPoints = 0
                    GEN_Efface_GraphData()
                Next
            End If
            '
            If DAQ.Record_PremierPassage = True Then
                DAQ.Record_Nb = 0
                DAQ.Record_Period_Loop = CheckPeriodAuto.CheckState
                DAQ.Record_Period_I = 0
                For i = 1 To DAQ.Total_NumberChannels
                    Indice = Channel(i).I_Data_Record
                    VAR_DataPoints(Indice).NbPoints = 0
                    GEN_Efface_GraphData()
                Next i
                For Each Indice In DAQ.iRecord_CPArray
                    VAR_DataPoints(Indice).NbPoints = 0
                    GEN_Efface_GraphData()
                Next
                With Anot
                    .Nb = 0
                    ReDim .Ipt(1)
                    ReDim .X_SI(1)
                    ReDim .Text(1)
                End With
                ReDim VAR_GraphData(DAQ.iRecord_CPArray(0)).BlocTimes_Value(1, 0)
                Anot.Indice = DAQ.iRecord_CPArray(0)
                Select_Retour_DAQ_StartRecord()
            Else
                '
                i = DAQ.iRecord_Array(0)
                i = Channel(i).I_Data_Record
                DAQ.Record_Nb = VAR_DataPoints(i).NbPoints
                If Anot.Nb = 0 Then
                    ReDim Anot.Ipt(1)
                    ReDim Anot.X_SI(1)
                    ReDim Anot.Text(1)
                    ReDim VAR_GraphData(DAQ.iRecord_CPArray(0)).BlocTimes_Value(1, 0)
                    Anot.Indice = DAQ.iRecord_CPArray(0)
                End If
                ' Record_Period_I ends up as the highest of the three indexes whose period time is
                ' below RecordTime_SI. For example, times (10, 60, 600) with RecordTime_SI = 100
                ' give 1.
                For i = 0 To 2
                    If DAQ.Record_Period_Time_SI(i) < DAQ.RecordTime_SI Then DAQ.Record_Period_I = i
                Next i
            End If
            '
            Select_Moteur()
            '
            If DAQ.Save_Ascii = True Then DAQ_ASCII_File_Entete()
            '
            If DAQ.Display_Run = False Then
                DAQ.Display_Nb = 0
                DAQ.Display_Run = True
            End If
        End If
        '
        DAQ.Record_Record = True
        DAQ.Record_Pause = False
        DAQ.Record_End = False
        ''''
        Actualise_Frames()
        If Flag_CpuVide = True Then
            Start_DAQ_Boucle()
        End If
    End Sub


    Private Sub cmdRecordFile_Click( eventSender As Object, eventArgs As EventArgs) Handles cmdRecordFile.Click
        DAQ_Record_File()
    End Sub


    ''' <summary>
    ''' Stop is refused while a recording is running, paused or not. Stop_Loop makes the next
    ''' tmrScan tick disable the timer.
    ''' </summary>
    Private Sub cmdStop_Click( eventSender As Object, eventArgs As EventArgs) Handles cmdStop.Click
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        '
        If DAQ.Record_Record = True And DAQ.Record_End = False Then
            MsgBox("End record first.")
            Exit Sub
        End If
        '
        DAQ.Stop_Loop = True
        '
        DAQ.Display_Run = False
        DAQ.Display_Pause = False
        DAQ.Display_Reset = False
        '
        cmdDisplay_Run.Enabled = True
        cmdDisplay_Run.Text = "start"
        cmdDisplay_Pause.Enabled = False
        cmdDisplay_Reset.Enabled = False
        Actualise_Frames()
    End Sub


    Private Sub cmdvalidate_Click( eventSender As Object, eventArgs As EventArgs) Handles cmdValidate.Click
        ' If the annotation box has focus, its text is queued as an annotation before the other
        ' fields are validated.
        If ActiveControl.Name = "txtAnot" Then cmdAnot_Click(cmdAnot, New System.EventArgs())
        Call Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Each tick runs one acquisition step. When PeriodMin falls below PERIODLIMIT, timer-driven
    ''' acquisition is replaced by DAQ_Boucle_PMD, and the timer is disabled before that call.
    ''' </summary>
    Private Sub tmrScan_Tick( eventSender As Object, eventArgs As EventArgs) Handles tmrScan.Tick
        If Navigation.Flag_exit = True Or DAQ.Stop_Loop = True Then
            tmrScan.Enabled = False
        Else
            Call DAQ_Loop_Step()
            If PeriodMin < PERIODLIMIT Then
                'stop Timer
                tmrScan.Enabled = False
                Call DAQ_Boucle_PMD()
            End If
        End If
    End Sub

    Private Sub txtAnot_Validating( eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAnot.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub


    ''' <summary>
    ''' The Enter handlers select the whole field so that a typed value replaces the old one.
    ''' </summary>
    Private Sub txtDAQAverage_Enter( eventSender As Object, eventArgs As EventArgs) Handles txtDAQAverage.Enter
        SelectAllText(ActiveControl)
    End Sub


    ''' <summary>
    ''' The Validating handlers apply edits when focus leaves a field. The Flag_ActualiseFrames
    ''' check skips this while Actualise_Frames is refilling the form.
    ''' </summary>
    Private Sub txtDAQAverage_Validating( eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDAQAverage.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub


    Private Sub txtPeriod_asked_Enter( eventSender As Object, eventArgs As EventArgs) Handles txtPeriod_asked.Enter
        SelectAllText(ActiveControl)
    End Sub


    Private Sub txtPeriod_asked_Validating( eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPeriod_asked.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPeriod_Average_Enter( eventSender As Object, eventArgs As EventArgs) Handles txtPeriod_Average.Enter
        SelectAllText(ActiveControl)
    End Sub
    Private Sub txtPeriod_Average_Validating( eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPeriod_Average.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Validate_Renamed()
    End Sub
End Class
