' Drives the DAQ home form's acquisition and recording controls. The record start, pause and end
' buttons and the stop button change the shared DAQ flags (Record_Record, Record_Pause,
' Record_End, Display_Run, Display_Pause, Stop_Loop), then call Actualise_Frames, which redraws
' every button, indicator and period box from those flags. Start_DAQ_Boucle picks how scans run:
' when PeriodMin is at or above PERIODLIMIT a 1 ms timer runs DAQ_Loop_Step on each tick,
' otherwise DAQ_Boucle_PMD spins a DoEvents loop, and each path hands over to the other when
' PeriodMin crosses the limit. Navigation.Flag_ActualiseFrames is raised during refreshes so the
' handlers that return early on it ignore events caused by the refresh itself. Option Compare Text
' makes string tests such as the control name and category cases case-insensitive.
Option Compare Text

Partial Friend Class frmDAQ_home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ends the recording. It closes the ASCII file if one is open, clears the record flags, and
    ''' refreshes once with Record_End raised so Actualise_Frames disables all three record buttons.
    ''' It then re-enables only Record so a new recording can be started.
    ''' </summary>
    Private Sub cmdRecord_end_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecord_End.Click

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim BouttonNom As String

        BouttonNom = cmdRecord_End.Text

        'Color the button to show that it has been selected.
        cmdRecord_End.BackColor = Color.Lime

        ' DAQ.Fic holds the file number given to FileClose, with 0 marking that no file is open,
        ' so it is closed only when positive and then reset to 0.
        If DAQ.Fic > 0 Then FileClose(DAQ.Fic)
        DAQ.Fic = 0
        DAQ.Record_Record = False
        DAQ.Record_Pause = False
        ' Record_End is true only for this one refresh: Actualise_Frames greys out record, pause
        ' and end and colours End lime, and clearing it afterwards keeps later refreshes from
        ' repeating that layout.
        DAQ.Record_End = True
        Actualise_Frames()
        DAQ.Record_End = False
        ' The refresh above left Record disabled with the caption "start", because both record
        ' flags are now false; enabling it here makes that start usable.
        cmdRecord_Record.Enabled = True
        Select_Retour_DAQ_EndRecord()
        lblRecordFile_Name.Text = "no file"
        ' With the name and label cleared, the next recording needs a file chosen again through
        ' cmdRecordFile.
        DAQ.Filename = ""
        frmGEN_Main.EnableTimerMain()
        If Navigation.Feuille_Visible(FORM_DAQ_CONFIG) Then frmDAQ_Config_8.Actualise_Frames()

        'Reset the button back to its original colour.
        cmdRecord_End.BackColor = SystemColors.Control
        cmdRecord_End.Text = BouttonNom


        Cursor.Current = System.Windows.Forms.Cursors.Default


    End Sub

    ''' <summary>
    ''' Pausing keeps Record_Record true and sets Record_Pause, so DAQ_Loop_Step skips the record
    ''' channels while display scans go on, and Actualise_Frames offers "continue" on the Record
    ''' button.
    ''' </summary>
    Private Sub cmdRecord_Pause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecord_Pause.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        DAQ.Record_Record = True
        DAQ.Record_Pause = True
        DAQ.Record_End = False
        Actualise_Frames()

        ' The marks tooltip flag follows the display state; for example, Display_Run = True and
        ' Display_Pause = False gives True.
        Navigation.Flag_tcMarksTip_Disabled = DAQ.Display_Run And Not DAQ.Display_Pause

    End Sub

    ''' <summary>
    ''' Starts or resumes a recording. A fresh start (Record_Pause false) builds the list of record
    ''' channels, clears graphs, decides between erasing and appending, selects the engine and
    ''' writes the ASCII header when asked. A resume from pause skips all of that and only changes
    ''' the flags.
    ''' </summary>
    Private Sub cmdRecord_Record_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecord_Record.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim I, J As Integer
        Dim R As Short
        Dim tString As String
        Dim Test As Object
        Dim Correct As Boolean
        Dim Flag_Start_Loop As Boolean

        'Ensure there is not an equipment number problem
        Correct = False
        ' Checking_Board reports through its ByRef argument; recording is refused when the board
        ' does not match.
        Checking_Board(Correct)
        If Not Correct Then
            MsgBox("Card Number does not match records")
            Exit Sub
        End If

        Validate_Renamed()

        ' A click while already recording and not paused is ignored; a click while paused falls
        ' through and resumes.
        If DAQ.Record_Record Then
            If Not DAQ.Record_Pause Then Exit Sub
        ElseIf Not DAQ.Record_Pause And Flag_Check_ExistingData Then

            ' The erase-or-append question is asked at most once, at the first record series that
            ' already holds points. Yes sets Record_PremierPassage so the data are cleared below,
            ' No clears it so new points are appended, and Cancel aborts. If no series holds
            ' points, Record_PremierPassage keeps its earlier value.
            For J = Channel(1).I_Data_Record To Channel(DAQ.Total_NumberChannels).I_Data_Record

                If VAR_DataPoints(J).NbPoints <> 0 Then
                    tString = "Start a new recording?" & Chr(13) & Chr(10) & "Yes - will erase existing data." & Chr(13) & Chr(10) & "No  - will add records to existing data."
                    Test = MsgBox(tString, MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton3 + MsgBoxStyle.YesNoCancel, My.Application.Info.Title)
                    Select Case Test
                        Case MsgBoxResult.Yes
                            DAQ.Record_PremierPassage = True
                            'Erase the existing data
                            Exit For
                        Case MsgBoxResult.No
                            DAQ.Record_PremierPassage = False
                            Exit For
                        Case MsgBoxResult.Cancel
                            Exit Sub
                    End Select
                End If
            Next J
        Else
            ' When existing-data checking is off, or a pause is set without recording, the
            ' question is skipped and the check is re-armed for the next start.
            Flag_Check_ExistingData = True
        End If
        ' With the cuttings frame shown, the connected board number is stored as the one this
        ' recording used, which Actualise_Frames_CUT then displays.
        If FrameCUT.Visible Then Cuttings.Darcylog_Recorded = Cuttings.Darcylog_Number_Board

        ' Computed before the flags change: a new loop is wanted only when the display is not
        ' running and no paused record exists. For example, Display_Run False and Record_Pause
        ' False gives True.
        Flag_Start_Loop = Not (DAQ.Display_Run Or DAQ.Record_Pause)
        If Not DAQ.Record_Pause Then  'start record


            'Set up the recording
            R = 0
            ' iRecord_Array is rebuilt as a zero-based list of the indices of channels with Record
            ' set, growing one slot per match. With channels 2 and 5 marked, it ends as (2, 5) and
            ' R = 2.
            ReDim DAQ.iRecord_Array(1)
            For I = 1 To DAQ.Total_NumberChannels
                If Channel(I).Record Then
                    ReDim Preserve DAQ.iRecord_Array(R)
                    DAQ.iRecord_Array(R) = I
                    R = R + 1
                End If
            Next I
            ' If no channel is marked, recording is refused before any data are cleared.
            If R = 0 Then
                MsgBox("error : no channel to record")
                Exit Sub
            End If


            'Clear Graph if needed
            If Not DAQ.Display_Run Then
                ' Only when the display is not already running, each channel's display series and
                ' the series at iDisplay_CP are emptied. Each GEN_Efface_GraphData call follows
                ' setting the shared Indice to that series.
                For I = 1 To DAQ.Total_NumberChannels
                    Indice = Channel(I).I_Data_Display
                    VAR_DataPoints(Indice).NbPoints = 0
                    GEN_Efface_GraphData()
                Next I
                Indice = DAQ.iDisplay_CP
                VAR_DataPoints(Indice).NbPoints = 0
                GEN_Efface_GraphData()
            End If

            ' On a fresh recording, the point count, period index, every record series, the series
            ' at iRecord_CP and the annotation arrays all start empty.
            If DAQ.Record_PremierPassage Then
                DAQ.Record_Nb = 0
                ' The CheckPeriodAuto state (0 unchecked, 1 checked) is stored as
                ' Record_Period_Loop.
                DAQ.Record_Period_Loop = (CheckPeriodAuto.CheckState)
                DAQ.Record_Period_I = 0

                For I = 1 To DAQ.Total_NumberChannels
                    Indice = Channel(I).I_Data_Record
                    VAR_DataPoints(Indice).NbPoints = 0
                    GEN_Efface_GraphData()
                Next I

                Indice = DAQ.iRecord_CP
                VAR_DataPoints(Indice).NbPoints = 0
                GEN_Efface_GraphData()

                Anot.Nb = 0
                ReDim Anot.Ipt(1)
                ReDim Anot.X_SI(1)
                ReDim Anot.Text(1)
                ReDim VAR_GraphData(DAQ.iRecord_CP).BlocTimes_Value(1, 0)
                Anot.Indice = DAQ.iRecord_CP
                Select_Retour_DAQ_StartRecord()
            Else
                ' When appending, Record_Nb continues from the point count of the first record
                ' channel's record series, so new points follow the existing ones.
                I = DAQ.iRecord_Array(0)
                I = Channel(I).I_Data_Record
                DAQ.Record_Nb = VAR_DataPoints(I).NbPoints

                ' The annotation arrays are reset only when no annotation exists, so annotations
                ' already made are kept when appending.
                If Anot.Nb = 0 Then
                    ReDim Anot.Ipt(1)
                    ReDim Anot.X_SI(1)
                    ReDim Anot.Text(1)
                    ReDim VAR_GraphData(DAQ.iRecord_CP).BlocTimes_Value(1, 0)
                    Anot.Indice = DAQ.iRecord_CP
                End If

                ' Record_Period_I becomes the highest index from 0 to 2 whose
                ' Record_Period_Time_SI is below the elapsed RecordTime_SI. For example,
                ' thresholds (0, 60, 600) with RecordTime_SI = 120 give 1. If none is below, the
                ' index keeps its value.
                For I = 0 To 2
                    If DAQ.Record_Period_Time_SI(I) < DAQ.RecordTime_SI Then
                        DAQ.Record_Period_I = I
                    End If
                Next I


            End If

            'SELECT the moteur
            Select_Moteur()

            'Saving a new file?
            If DAQ.Save_Ascii Then
                DAQ_ASCII_File_Entete()
            End If

            ' Recording also switches the display on, with its count from zero, when it was not
            ' running.
            If Not DAQ.Display_Run Then
                DAQ.Display_Nb = 0
                DAQ.Display_Run = True
            End If
        End If 'End start record  


        ' These flags apply both to a fresh start and to a resume. Actualise_Frames then shows
        ' Record disabled as "record", with Pause and End enabled.
        DAQ.Record_Record = True
        DAQ.Record_Pause = False
        DAQ.Record_End = False
        Actualise_Frames()

        'Start the acquisition loop
        If Flag_Start_Loop Then
            Start_DAQ_Boucle()
        Else

        End If

        ' Keeps the configuration form, when shown, in step with the new record state.
        If Navigation.Feuille_Visible(FORM_DAQ_CONFIG) Then frmDAQ_Config_8.Actualise_Frames()

    End Sub

    Private Sub cmdRecordFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecordFile.Click
        DAQ_Record_File()
    End Sub

    ''' <summary>
    ''' Stopping is refused while a recording is running or paused (Record_Record true, Record_End
    ''' false). Otherwise Stop_Loop ends the timer or the DoEvents loop at its next check, and the
    ''' display buttons return to "start".
    ''' </summary>
    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If DAQ.Record_Record And Not DAQ.Record_End Then
            MsgBox("End record first.")
            Exit Sub
        End If

        DAQ.Stop_Loop = True
        DAQ.Display_Run = False
        DAQ.Display_Pause = False
        DAQ.Display_Reset = False
        cmdDisplay_Run.Enabled = True
        cmdDisplay_Run.Text = "start"
        cmdDisplay_Pause.Enabled = False
        cmdDisplay_Reset.Enabled = False

        Actualise_Frames()

    End Sub


    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click

        ' When Validate is clicked while the annotation box has focus, the annotation is submitted
        ' first, as if its own button had been clicked.
        If ActiveControl.Name = "txtAnot" Then cmdAnot_Click(cmdAnot, New System.EventArgs())
        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' Slow mode runs one DAQ_Loop_Step per tick, and exit or Stop_Loop turns the timer off. If
    ''' PeriodMin has dropped below PERIODLIMIT after the step, the timer is stopped and control
    ''' moves into the DoEvents loop of DAQ_Boucle_PMD.
    ''' </summary>
    Private Sub tmrScan_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrScan.Tick

        If Navigation.Flag_exit Or DAQ.Stop_Loop Then
            tmrScan.Enabled = False
            Exit Sub
        End If

        DAQ_Loop_Step()
        If PeriodMin >= PERIODLIMIT Then Exit Sub

        tmrScan.Enabled = False
        DAQ_Boucle_PMD()

    End Sub

    Private Sub txtAnot_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAnot.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub txtDAQAverage_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDAQAverage.Enter
        ' Selecting the whole text on entry lets a typed value replace the old one; the other
        ' Enter handlers below do the same.
        SelectAllText(ActiveControl)
        Exit Sub

    End Sub

    Private Sub txtDAQAverage_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDAQAverage.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' Edits to the period and average boxes are applied through Validate_Renamed, except
        ' during a refresh, when the text was set by code.
        Validate_Renamed()

    End Sub



    Private Sub txtPeriod_asked_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPeriod_asked.Enter
        SelectAllText(ActiveControl)
        Exit Sub

    End Sub

    Private Sub txtPeriod_asked_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPeriod_asked.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()

    End Sub

    Private Sub txtPeriod_Average_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPeriod_Average.Enter
        SelectAllText(ActiveControl)
        Exit Sub

    End Sub

    Private Sub txtPeriod_Average_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPeriod_Average.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()

    End Sub

    Private Sub txtPeriod_Record_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPeriod_Record.Enter
        SelectAllText(ActiveControl)
        Exit Sub

    End Sub

    Private Sub txtPeriod_Record_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtPeriod_Record.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Marks that the user is typing a record period, so Actualise_Frames_DAQ_Loop stops
        ' overwriting txtPeriod_Record on each scan.
        Flag_Entering_Rec_Period = True
    End Sub

    Private Sub txtPeriod_Record_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPeriod_Record.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub


        Validate_Renamed()

    End Sub

    Private Sub txtTimeWindow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTimeWindow.Enter
        SelectAllText(ActiveControl)
        Exit Sub

    End Sub
    ''' <summary>
    ''' Each period box keeps its number format in its AccessibleDescription. This copies the
    ''' formats back into DAQ, and Actualise_Frames writes them out to the boxes again, so both
    ''' sides stay in step.
    ''' </summary>
    Sub Actualise_Format()
        DAQ.Period_Display_F = txtPeriod_asked.AccessibleDescription
        DAQ.Period_actual_F = txtPeriod_actual.AccessibleDescription
        DAQ.Period_Record_F = txtPeriod_Record.AccessibleDescription
        DAQ.RecordTime_F = txtRecordTime.AccessibleDescription
        DAQ.TimeWindow_F = txtTimeWindow.AccessibleDescription
        DAQ.Period_Average_F = txtPeriod_Average.AccessibleDescription
    End Sub

    ''' <summary>
    ''' Full refresh from the DAQ state. With On Error Resume Next, a failing step is skipped and
    ''' the rest still run. Flag_ActualiseFrames stays set throughout, so the Validating handlers
    ''' fired by these text changes do nothing.
    ''' </summary>
    Sub Actualise_Frames()
        'Updates the Frames("DAQ")

        On Error Resume Next
        Navigation.Flag_ActualiseFrames = True

        Dim Factor As Double

        With DAQ
            ' An average count of 0 is replaced by 1000 before it is shown.
            If .DAQ_AverageNb = 0 Then .DAQ_AverageNb = 1000
            txtDAQAverage.Text = Format(.DAQ_AverageNb, "0")

            ' Display layout: stopped gives an enabled "start"; running gives a disabled "run"
            ' with pause and reset on; paused gives "continue" with pause off.
            If Not .Display_Run And Not .Display_Pause Then
                cmdDisplay_Run.Enabled = True
                cmdDisplay_Run.Text = "start"
                cmdDisplay_Pause.Enabled = False
                cmdDisplay_Reset.Enabled = False
                shpDisplay_Run.Visible = False
                shpDisplay_Pause.Visible = False
            End If
            If .Display_Run Then
                If Not .Display_Pause Then
                    cmdDisplay_Run.Text = "run"
                    cmdDisplay_Run.Enabled = False
                    cmdDisplay_Pause.Enabled = True
                    cmdDisplay_Reset.Enabled = True
                    shpDisplay_Run.Visible = True
                    shpDisplay_Pause.Visible = False
                Else
                    cmdDisplay_Run.Text = "continue"
                    cmdDisplay_Run.Enabled = True
                    cmdDisplay_Pause.Enabled = False
                    cmdDisplay_Reset.Enabled = True
                    shpDisplay_Run.Visible = False
                    shpDisplay_Pause.Visible = True
                End If
            End If

            ' Applied after the branches above, so Display_Reset overrides their run caption with
            ' "start" and relabels reset as "restore".
            If .Display_Reset Then
                cmdDisplay_Reset.Enabled = True
                cmdDisplay_Reset.Text = "restore"
                cmdDisplay_Run.Text = "start"
            Else
                cmdDisplay_Reset.Text = "reset"
            End If


            If Not .Record_Record And Not .Record_Pause Then
                cmdRecord_Record.Text = "start"
                cmdRecord_Pause.Enabled = False
                cmdRecord_End.Enabled = False
                shpRecord_Record.Visible = False
                shpRecord_Pause.Visible = False
                shpRecord_end.Visible = False
            End If

            If .Record_Record Then
                If .Record_Pause Then
                    cmdRecord_Record.Enabled = True
                    cmdRecord_Record.Text = "continue"
                    cmdRecord_Pause.Enabled = False
                    cmdRecord_End.Enabled = True
                    shpRecord_Record.Visible = False
                    shpRecord_Pause.Visible = True
                    shpRecord_end.Visible = False
                Else
                    cmdRecord_Record.Enabled = False
                    cmdRecord_Record.Text = "record"
                    cmdRecord_Pause.Enabled = True
                    cmdRecord_End.Enabled = True
                    shpRecord_Record.Visible = True
                    shpRecord_Pause.Visible = False
                    shpRecord_end.Visible = False
                End If
            End If

            ' Applied last, so Record_End overrides the paused or running layout and disables all
            ' three record buttons.
            If .Record_End Then
                cmdRecord_Record.Enabled = False
                cmdRecord_Pause.Enabled = False
                cmdRecord_End.Enabled = False
                cmdRecord_Record.BackColor = SystemColors.Control
                cmdRecord_Pause.BackColor = SystemColors.Control
                cmdRecord_End.BackColor = Color.Lime
            End If

            ' The record warning is hidden on every full refresh, the display warning too unless in
            ' demo mode. Actualise_Frames_DAQ_Loop shows them again while memory stays full.
            lblDisplay_Warning.Visible = (DAQ.Demo = 1)
            If DAQ.Demo = 1 Then
                lblDisplay_Warning.Height = 20
                lblDisplay_Warning.Text = labelInfo_Demo
            End If
            lblRecord_Warning.Visible = False
            Load_Controls()
        End With

        With DAQ
            'Display average loop period
            CheckPeriod_Average.CheckState = -.Period_Average_On
            txtPeriod_Average.Enabled = .Period_Average_On
            cboUnit_Period_Average.Enabled = .Period_Average_On
            'also need to enable/disable average auto check box
            CheckPeriod_Avgerage_CTR.Enabled = .Period_Average_On
            CheckPeriod_Avgerage_CTR.CheckState = -.Period_CTR_DAQ

            ' An empty unit defaults to seconds before it is used for display and scaling.
            If .Period_Average_U = "" Then .Period_Average_U = "s"
            cboUnit_Period_Average.Text = .Period_Average_U
            ' Values are kept in SI seconds and shown in the chosen unit by dividing by
            ' GEN_Units.Factor_Unit. For example, if the factor is 0.001, then 0.5 s shows as 500.
            Factor = .Period_Average_SI / GEN_Units.Factor_Unit("time", .Period_Average_U)
            txtPeriod_Average.Text = Format(Factor, .Period_Average_F)
            txtPeriod_Average.AccessibleDescription = .Period_Average_F

            'Display loop period
            If .Period_Display_U = "" Then .Period_Display_U = "s"
            cboUnit_Period.Text = .Period_Display_U
            Factor = .Period_Display_SI / GEN_Units.Factor_Unit("time", .Period_Display_U)
            txtPeriod_asked.Text = Format(Factor, .Period_Display_F)
            txtPeriod_asked.AccessibleDescription = .Period_Display_F

            'Display actual loop period
            txtPeriod_actual.AccessibleDescription = .Period_actual_F


            'Display record loop period
            If .Period_Record_U = "" Then .Period_Record_U = "s"
            cboUnit_Period_Record.Text = .Period_Record_U
            Factor = .Period_Record_SI / GEN_Units.Factor_Unit("time", .Period_Record_U)
            txtPeriod_Record.Text = Format(Factor, .Period_Record_F)
            txtPeriod_Record.AccessibleDescription = .Period_Record_F


            ' The elapsed record time is shown in the record period's unit, and the time window in
            ' the display period's unit.
            Factor = .RecordTime_SI / GEN_Units.Factor_Unit("time", .Period_Record_U)
            txtRecordTime.Text = Format(Factor, .RecordTime_F)
            txtRecordTime.AccessibleDescription = .RecordTime_F

            txtRecordNb.Text = Format(DAQ.Record_Nb, "0")

            'Display Time window 
            checkTimeWindow.CheckState = -.TimeWindow
            Factor = .TimeWindow_SI / GEN_Units.Factor_Unit("time", .Period_Display_U)
            txtTimeWindow.Text = Format(Factor, .TimeWindow_F)
            txtTimeWindow.AccessibleDescription = .TimeWindow_F
            'display auto check
            CheckPeriodAuto.CheckState = -.Record_Period_Auto

        End With

        ' The category-specific part of the refresh runs after the common one; any category other
        ' than the two named goes to the PMD variant.
        Select Case GEN_Info.Categorie
            Case "cuttings"
                Actualise_Frames_CUT()
            Case "darcypress"
                Actualise_Frames_DarcyPress()
            Case Else
                Actualise_Frames_PMD()
        End Select

        Navigation.Flag_ActualiseFrames = False

    End Sub
    ''' <summary>
    ''' Shows the cuttings board, recorded board, temperature and time, and copies the averaging
    ''' count into Cuttings so it follows the DAQ setting.
    ''' </summary>
    Private Sub Actualise_Frames_CUT()
        Dim tTxt As String
        tTxt = Format(Cuttings.Darcylog_Number_Board, "0")
        lblDarcylog.Text = "connected to Darcylog: " & tTxt
        tTxt = Format(Cuttings.Darcylog_Recorded, "0")
        lblDarcylog_Recorded.Text = "file recorded with Darcylog: " & tTxt
        tTxt = Format(Fluid.Temperature_SI, "0.0")
        lblTemperature.Text = "recorded temp. " & tTxt & " Celsius"
        tTxt = Format(Cuttings.Heure, "long time")
        lblTime.Text = "recorded time " & tTxt

        Cuttings.DAQ_AverageNb = DAQ.DAQ_AverageNb
    End Sub

    ''' <summary>
    ''' A light refresh run after every scan, covering the actual period, record time and count,
    ''' memory-full warnings and record period. The full Actualise_Frames hides the warnings again.
    ''' </summary>
    Sub Actualise_Frames_DAQ_Loop()
        'Updates the DAQ display

        On Error Resume Next
        Navigation.Flag_ActualiseFrames = True

        Dim Factor As Double

        With DAQ

            ' Once Display_Nb reaches Display_Nb_Total, the display warning turns red with the
            ' memory-full text; DAQ_Loop_Step stops measuring the display series at the same
            ' bound.
            If .Display_Nb >= .Display_Nb_Total Then
                lblDisplay_Warning.BackColor = Color.Red
                lblDisplay_Warning.Visible = True
                lblDisplay_Warning.Height = 20
                lblDisplay_Warning.Text = labelInfo_MemFull
            End If

            'Display actual loop period
            Factor = .Period_actual_SI / GEN_Units.Factor_Unit("time", .Period_Display_U)
            txtPeriod_actual.Text = Format(Factor, .Period_actual_F)

            Factor = .RecordTime_SI / GEN_Units.Factor_Unit("time", DAQ.Period_Record_U)
            txtRecordTime.Text = Format(Factor, DAQ.RecordTime_F)
            txtRecordNb.Text = Format(DAQ.Record_Nb, "0")

            ' The record warning follows the same rule, using Record_Nb against Record_Nb_Total.
            If .Record_Nb >= .Record_Nb_Total Then
                lblRecord_Warning.Text = labelInfo_MemFull
                lblRecord_Warning.Visible = True
            End If

            If Not Flag_Entering_Rec_Period Then
                Factor = .Period_Record_SI / GEN_Units.Factor_Unit("time", .Period_Record_U)
                txtPeriod_Record.Text = Format(Factor, .Period_Record_F)
            End If
            ' DAQ_Period_Min runs on every scan; PeriodMin, checked after each DAQ_Loop_Step by
            ' the timer and by the DoEvents loop, decides which mode runs.
            DAQ_Period_Min()

        End With

        Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Only while Record shows an enabled "start", the data-exists warning is shown if series 7 to
    ''' 19, or series 20+N to 19+2N (N channels), hold points. For example, with 4 channels the
    ''' second range is 24 to 27.
    ''' </summary>
    Private Sub Actualise_Frames_DarcyPress()
        If cmdRecord_Record.Enabled And cmdRecord_Record.Text = "start" Then
            lblRecord_Warning.Text = labelInfo_DataExist
            Dim J As Short
            For J = 7 To 19
                If VAR_DataPoints(J).NbPoints <> 0 Then
                    lblRecord_Warning.Visible = True
                    Exit Sub
                End If
            Next J
            For J = 20 + DAQ.Total_NumberChannels To 19 + 2 * DAQ.Total_NumberChannels
                If VAR_DataPoints(J).NbPoints <> 0 Then
                    lblRecord_Warning.Visible = True
                    Exit For
                End If
            Next J
        End If
    End Sub
    ''' <summary>
    ''' The set-up panel check box mirrors whether the subcategory's panel form is shown; other
    ''' subcategories leave it unchanged.
    ''' </summary>
    Private Sub Actualise_Frames_PMD()
        Select Case GEN_Info.SousCategorie
            Case "LabCon"
                CheckShowSetUpPanel.Checked = Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME)
            Case "ATAP"
                CheckShowSetUpPanel.Checked = Navigation.Feuille_Visible(FORM_PERM_ATAP)
        End Select

    End Sub
    ''' <summary>
    ''' DAQ_Init reports success through OK. On failure the timer is stopped, the display flags are
    ''' cleared and the frames are redrawn to the stopped state.
    ''' </summary>
    Private Sub Start_DAQ_Boucle()
        Dim OK As Boolean
        DAQ_Init(OK)

        If OK Then
            'Select fast or slow mode
            DAQ_Period_Min()
            DAQ.Stop_Loop = False

            ' At or above PERIODLIMIT, the timer drives the scans and one step runs immediately.
            ' Below it, the blocking loop runs instead.
            If PeriodMin >= PERIODLIMIT Then
                tmrScan.Enabled = True
                tmrScan.Interval = 1
                DAQ_Loop_Step()
            Else
                ' A display period of zero or less starts neither mode, even though Stop_Loop was
                ' already cleared.
                If DAQ.Period_Display_SI <= 0 Then Exit Sub
                tmrScan.Enabled = False
                DAQ_Boucle_PMD()
            End If
        Else
            tmrScan.Enabled = False
            DAQ.Display_Run = False
            DAQ.Display_Pause = False
            Actualise_Frames()
        End If
    End Sub

    ''' <summary>
    ''' Fast mode runs scans back to back on the UI thread. DoEvents before each scan lets clicks
    ''' such as Stop set Stop_Loop or Flag_exit, which end the loop. When PeriodMin reaches
    ''' PERIODLIMIT, the timer takes over and this loop returns.
    ''' </summary>
    Private Sub DAQ_Boucle_PMD()

        Do

            Application.DoEvents()
            If Navigation.Flag_exit Or DAQ.Stop_Loop Then Exit Sub

            DAQ_Loop_Step()

            If PeriodMin >= PERIODLIMIT Then
                tmrScan.Enabled = True
                tmrScan.Interval = 1
                Exit Do
            End If

        Loop

    End Sub

    ''' <summary>
    ''' One acquisition scan, as frmCentri_DAQ_Home.Centri_Loop_Step: the display channels, then the
    ''' record channels while recording. A new point goes to the graphs and LED windows, a pending
    ''' annotation to the record; a series whose memory is full is no longer measured.
    ''' </summary>
    Private Sub DAQ_Loop_Step()
        Dim j As Integer

        On Error Resume Next
        Navigation.Modif = True
        ' Both loop records share one timestamp per scan, so the display and record points of a
        ' scan carry the same time.
        Var_loop(0).T_SI = SystemTime_SI()
        Var_loop(1).T_SI = Var_loop(0).T_SI

        ' A display point is measured only while the display runs unpaused and below its memory
        ' bound; otherwise T_start is zeroed.
        If DAQ.Display_Run And Not DAQ.Display_Pause And DAQ.Display_Nb < DAQ.Display_Nb_Total Then
            DAQ_Mesure(Var_loop(0), DAQ.Period_Display_SI, DAQ.Display_Temps_Zero, DAQ.iDisplay_Array, DAQ.Display_Nb, DAQ.Display_PremierPassage, False)
            If Not Var_loop(0).Flag_End Then
                DAQ_Graphs(DAQ.iDisplay_Array, CShort(DAQ.iDisplay_CP), Var_loop(0).T_SI - DAQ.Display_Temps_Zero, False)
                DAQ_Actualise_LED()
            End If
        Else
            Var_loop(0).T_start = 0
        End If

        If DAQ.Record_Record And Not DAQ.Record_Pause And DAQ.Record_Nb < DAQ.Record_Nb_Total Then
            DAQ_Mesure(Var_loop(1), DAQ.Period_Record_SI, DAQ.Record_Temps_Zero, DAQ.iRecord_Array, DAQ.Record_Nb, DAQ.Record_PremierPassage, True)
            ' RecordTime_SI is the time elapsed since Record_Temps_Zero; for example, T_SI 1250
            ' with zero 1200 gives 50 s, which txtRecordTime shows.
            DAQ.RecordTime_SI = Var_loop(1).T_SI - DAQ.Record_Temps_Zero
            If Not Var_loop(1).Flag_End Then
                DAQ_Graphs(DAQ.iRecord_Array, CShort(DAQ.iRecord_CP), DAQ.RecordTime_SI, True)
                DAQ_Insert_Anot()
            End If
        Else
            Var_loop(1).T_start = 0
        End If

        ' After both series are handled, DAQ_RAZ_CTR receives both loop records, and then any open
        ' panel and this form's loop fields are refreshed.
        DAQ_RAZ_CTR(Var_loop)
        If Navigation.Feuille_Visible(FORM_PERM_ATAP) Then frmATAP_Panel.Actualise_Frames_DAQ_Loop()
        If Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) Then frmLabCon_Panel.Actualise_Frames()
        Actualise_Frames_DAQ_Loop()

    End Sub

End Class
