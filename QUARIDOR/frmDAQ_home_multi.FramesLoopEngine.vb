' Keeps the acquisition home form's controls in step with the shared DAQ state and drives the
' acquisition loop. Actualise_Frames rebuilds button states and period fields from DAQ, dividing
' SI values by Factor_Unit and formatting them with number-format strings kept in each text box's
' AccessibleDescription; Actualise_Frames_DAQ_Loop is the lighter refresh run after every scan.
' Start_DAQ_Boucle checks the setup with DAQ_Init, computes PeriodMin with DAQ_Period_Min, then
' either enables tmrScan or spins a DoEvents loop in DAQ_Boucle_PMD that calls DAQ_Loop_Step.
' While a refresh writes to the boxes, Navigation.Flag_ActualiseFrames is True so the
' record-period Validating handler ignores those writes. DAQ_RAZTemps and DAQ_RAZTemps_cancel
' clear and restore the display series and counters as a pair.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmDAQ_home_multi
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Selects the whole value when the box gains focus, so a typed entry replaces it rather than
    ''' being inserted into it.
    ''' </summary>
    Private Sub txtPeriod_Record_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPeriod_Record.Enter
        Dim ctl As Control
        ctl = Me.ActiveControl 'active control
        SelectAllText(ctl)
        Me.ActiveControl = ctl
    End Sub
    Private Sub txtPeriod_Record_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtPeriod_Record.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer-dividing KeyData by &H10000 moves the modifier bits into the low bits: Shift
        ' gives 1, Control 2 and Alt 4, so Ctrl+A yields 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Any key press marks the record period as being edited, which stops
        ' Actualise_Frames_DAQ_Loop from overwriting txtPeriod_Record on each scan.
        Flag_Entering_Rec_Period = True
    End Sub
    Private Sub txtPeriod_Record_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPeriod_Record.Validating
        ' Writes made by the refresh routines raise Validating too; the flag lets those pass
        ' without running Validate_Renamed.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub txtTimeWindow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTimeWindow.Enter
        Dim ctl As Control
        ctl = Me.ActiveControl 'active control
        SelectAllText(ctl)
        Me.ActiveControl = ctl
    End Sub
    ''' <summary>
    ''' Pulls the number formats back from the boxes into DAQ, so a format set on the form is reused
    ''' when Actualise_Frames writes the values out again.
    ''' </summary>
    Sub Actualise_Format()

        DAQ.Period_Display_F = txtPeriod_asked.AccessibleDescription
        DAQ.Period_actual_F = txtPeriod_actual.AccessibleDescription
        DAQ.Period_Record_F = txtPeriod_Record.AccessibleDescription
        DAQ.RecordTime_F = txtRecordTime.AccessibleDescription
        DAQ.TimeWindow_F = txtTimeWindow.AccessibleDescription
        DAQ.Period_Average_F = txtPeriod_Average.AccessibleDescription
    End Sub

    Sub Actualise_Frames()

        ' Errors skip only the failing statement, so the method always reaches the end and clears
        ' Flag_ActualiseFrames.
        On Error Resume Next
        Dim disp_value As Double
        Dim Unite As String
        Dim Categorie As String
        Dim Sous_Categorie As String

        ' Must run before the DAQ block below, which formats the values with DAQ's format fields.
        Call GEN_Copy_Frames_To_Variables(Me)

        Unite = "time"

        '_________________ DAQ ______________________________________________________________________

        Navigation.Flag_ActualiseFrames = True

        With DAQ


            ' A zero average count is shown and stored as 1000 here, whereas DAQ_Init turns zero
            ' into 1.
            If .DAQ_AverageNb = 0 Then .DAQ_AverageNb = 1000

            txtDAQAverage.Text = Format(.DAQ_AverageNb, "0")

            'Run or pause
            If Not .Display_Run And Not .Display_Pause Then
                ' Idle display (neither running nor paused): only start is offered and both state
                ' shapes are hidden.
                cmdDisplay_Run.Enabled = True
                cmdDisplay_Run.Text = "start"

                cmdDisplay_Pause.Enabled = False

                cmdDisplay_Reset.Enabled = False

                shpDisplay_Run.Visible = False
                shpDisplay_Pause.Visible = False

            End If

            ' Running disables the run button and enables pause; paused relabels run as "continue"
            ' and disables pause. Reset is enabled in both.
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

            ' Applied after the run/pause block, so while Display_Reset is set the run button
            ' always reads "start" and reset offers "restore".
            If .Display_Reset Then
                cmdDisplay_Reset.Enabled = True
                cmdDisplay_Reset.Text = "restore"
                cmdDisplay_Run.Text = "start"
            Else
                cmdDisplay_Reset.Text = "reset"
            End If
            'end Run or pause


            If Not .Record_Record And Not .Record_Pause Then
                ' Idle recording: start is shown, pause and end are disabled.
                cmdRecord_Record.Text = "start"
                cmdRecord_Pause.Enabled = False
                cmdRecord_End.Enabled = False

                shpRecord_Record.Visible = False
                shpRecord_Pause.Visible = False
                shpRecord_end.Visible = False

            End If

            ' Same running/paused pattern as the display, except end stays enabled in both states.
            If .Record_Record Then
                If Not .Record_Pause Then
                    cmdRecord_Record.Enabled = False
                    cmdRecord_Record.Text = "record"
                    cmdRecord_Pause.Enabled = True
                    cmdRecord_End.Enabled = True

                    shpRecord_Record.Visible = True
                    shpRecord_Pause.Visible = False
                    shpRecord_end.Visible = False
                Else
                    cmdRecord_Record.Enabled = True
                    cmdRecord_Record.Text = "continue"
                    cmdRecord_Pause.Enabled = False
                    cmdRecord_End.Enabled = True

                    shpRecord_Record.Visible = False
                    shpRecord_Pause.Visible = True
                    shpRecord_end.Visible = False
                End If
            End If

            ' Checked last, so an ended record disables all three buttons whatever the earlier
            ' blocks set, and marks the end button in lime.
            If .Record_End Then
                cmdRecord_Record.Enabled = False
                cmdRecord_Pause.Enabled = False
                cmdRecord_End.Enabled = False

                cmdRecord_Record.BackColor = System.Drawing.SystemColors.Control
                cmdRecord_Pause.BackColor = System.Drawing.SystemColors.Control
                cmdRecord_End.BackColor = System.Drawing.Color.Lime

            End If
            'end Record or pause

        End With

        ' The demo warning is visible exactly when DAQ.Demo is 1.
        lblDisplay_Warning.Visible = (DAQ.Demo = 1)
        If DAQ.Demo = 1 Then
            lblDisplay_Warning.Height = 20
            lblDisplay_Warning.Text = labelInfo_Demo
        End If

        lblRecord_Warning.Visible = False

        Call Load_Controls()

        ' CInt(True) is -1 in VB, so -CInt(flag) gives CheckState 1 (Checked) for True and 0
        ' (Unchecked) for False.
        With DAQ
            '===Averaging
            CheckPeriod_Average.CheckState = -CInt(.Period_Average_On)
            txtPeriod_Average.Enabled = .Period_Average_On
            cboUnit_Period_Average.Enabled = .Period_Average_On
            CheckPeriod_Avgerage_CTR.Enabled = .Period_Average_On
            CheckPeriod_Avgerage_CTR.CheckState = -CInt(.Period_CTR_DAQ)

            ' An empty unit is written back to DAQ as "s" before it is used as a divisor key.
            If .Period_Average_U = "" Then .Period_Average_U = "s"
            cboUnit_Period_Average.Text = .Period_Average_U
            ' The box shows SI value divided by the unit factor; with a factor of 0.001 for the
            ' chosen unit, 0.5 s SI is shown as 500.
            disp_value = .Period_Average_SI / Factor_Unit(Unite, .Period_Average_U)
            txtPeriod_Average.Text = Format(disp_value, .Period_Average_F)
            txtPeriod_Average.AccessibleDescription = .Period_Average_F

            '===Display

            If .Period_Display_U = "" Then .Period_Display_U = "s"
            cboUnit_Period.Text = .Period_Display_U
            disp_value = .Period_Display_SI / Factor_Unit(Unite, .Period_Display_U)
            txtPeriod_asked.Text = Format(disp_value, .Period_Display_F)
            txtPeriod_asked.AccessibleDescription = .Period_Display_F

            txtPeriod_actual.AccessibleDescription = .Period_actual_F

            '===Record
            If .Period_Record_U = "" Then .Period_Record_U = "s"
            cboUnit_Period_Record.Text = .Period_Record_U
            disp_value = .Period_Record_SI / Factor_Unit(Unite, .Period_Record_U)
            txtPeriod_Record.Text = Format(disp_value, .Period_Record_F)
            txtPeriod_Record.AccessibleDescription = .Period_Record_F


            ' The elapsed record time is shown in the record period's unit, not a unit of its own.
            disp_value = .RecordTime_SI / Factor_Unit(Unite, .Period_Record_U)
            txtRecordTime.Text = Format(disp_value, .RecordTime_F)
            txtRecordTime.AccessibleDescription = .RecordTime_F

            txtRecordNb.Text = Format(DAQ.Record_Nb, "0")

            '===Time Window
            checkTimeWindow.CheckState = -CInt(.TimeWindow)
            ' The time window uses the display period's unit.
            disp_value = .TimeWindow_SI / Factor_Unit(Unite, .Period_Display_U)
            txtTimeWindow.Text = Format(disp_value, .TimeWindow_F)
            txtTimeWindow.AccessibleDescription = .TimeWindow_F

            '===Record Period Auto
            CheckPeriodAuto.CheckState = -CInt(.Record_Period_Auto)
        End With
        ' Category picks the extra refresh; any value other than "cuttings" or "darcypress",
        ' including empty, takes the PMD branch.
        Categorie = GEN_Info.Categorie
        Sous_Categorie = GEN_Info.SousCategorie
        Select Case Categorie
            Case "cuttings"
                Call Actualise_Frames_CUT()
            Case "darcypress"
                Call Actualise_Frames_DarcyPress()
            Case Else ' "physiomesure"
                Call Actualise_Frames_PMD()
        End Select

        ' Cleared last so every write above was made with validation suppressed.
        Navigation.Flag_ActualiseFrames = False


    End Sub

    ''' <summary>
    ''' Fills the information labels from Cuttings and GEN_Defaut, then passes DAQ's average count
    ''' to Cuttings so both use the same value.
    ''' </summary>
    Private Sub Actualise_Frames_CUT()
        Dim DAQ_number As String

        DAQ_number = Format(Cuttings.Darcylog_Number_Board, "0")
        lblDarcylog.Text = "connected to Darcylog: " & DAQ_number
        DAQ_number = Format(Cuttings.Darcylog_Recorded, "0")
        lblDarcylog_Recorded.Text = "file recorded with Darcylog: " & DAQ_number

        DAQ_number = Format(GEN_Defaut.Fluid.Temperature_SI, "0.0")
        lblTemperature.Text = "recorded temp. " & DAQ_number & " Celsius"

        DAQ_number = Format(Cuttings.Heure, "long time")
        lblTime.Text = "recorded time " & DAQ_number

        Cuttings.DAQ_AverageNb = DAQ.DAQ_AverageNb

    End Sub
    ''' <summary>
    ''' Per-scan refresh: memory warnings, actual period, record time and count, record period, then
    ''' PeriodMin.
    ''' </summary>
    Sub Actualise_Frames_DAQ_Loop()

        On Error Resume Next
        Dim disp_value As Double
        ' Flag_MemFullShown is static and is never cleared here, so the memory-full warning is raised at most
        ' once. Whichever of display or record fills first sets it, and the other check is skipped
        ' afterwards.
        Static Flag_MemFullShown As Boolean

        '_________________ DAQ ______________________________________________________________________
        Navigation.Flag_ActualiseFrames = True
        With DAQ
            ' The empty branches mean: nothing to do while display points remain, nor once a
            ' memory-full warning has been shown.
            If .Display_Nb < .Display_Nb_Total Then
            ElseIf Flag_MemFullShown Then
            Else
                lblDisplay_Warning.BackColor = Color.Red
                lblDisplay_Warning.Visible = True
                lblDisplay_Warning.Height = 20
                lblDisplay_Warning.Text = labelInfo_MemFull

                Flag_MemFullShown = True
            End If

            ' Actual scan period in the display unit, with its own format.
            disp_value = .Period_actual_SI / Factor_Unit("time", .Period_Display_U)
            txtPeriod_actual.Text = Format(disp_value, .Period_actual_F)

            disp_value = .RecordTime_SI / Factor_Unit("time", DAQ.Period_Record_U)
            txtRecordTime.Text = Format(disp_value, DAQ.RecordTime_F)
            txtRecordNb.Text = Format(DAQ.Record_Nb, "0")

            ' Record memory check, following the same rule as the display check above.
            If .Record_Nb < .Record_Nb_Total Then
            ElseIf Flag_MemFullShown Then
            Else
                lblRecord_Warning.Text = labelInfo_MemFull
                lblRecord_Warning.Visible = True

                Flag_MemFullShown = True
            End If
            ' While the user is typing a record period, the box is left alone so the entry is not
            ' overwritten.
            If Flag_Entering_Rec_Period Then
            Else
                disp_value = .Period_Record_SI / Factor_Unit("time", .Period_Record_U)
                txtPeriod_Record.Text = Format(disp_value, .Period_Record_F)
            End If
        End With
        ' PeriodMin is recomputed on every scan so run, pause and record changes reach the pacing
        ' choice in DAQ_Boucle_PMD.
        Call DAQ_Period_Min()
        Navigation.Flag_ActualiseFrames = False
    End Sub
    Private Sub Actualise_Frames_DarcyPress()
        ' Only in the idle record state set by Actualise_Frames (start shown and enabled) does the
        ' code look for existing data.
        If cmdRecord_Record.Enabled = True And cmdRecord_Record.Text = "start" Then
            lblRecord_Warning.Text = labelInfo_DataExist
            ' Slots 7 to 19 and then 20+N to 19+2N (N = Total_NumberChannels; N = 4 gives 24 to
            ' 27) are checked; any non-zero NbPoints shows the warning.
            For I As Short = 7 To 19
                If VAR_DataPoints(I).NbPoints Then
                    lblRecord_Warning.Visible = True
                    Exit For
                End If
            Next I

            For I As Short = 20 + DAQ.Total_NumberChannels To 19 + 2 * DAQ.Total_NumberChannels
                If VAR_DataPoints(I).NbPoints Then
                    lblRecord_Warning.Visible = True
                    Exit For
                End If
            Next I
        End If
    End Sub
    ''' <summary>
    ''' For LabCon and ATAP the set-up checkbox mirrors whether that panel is flagged visible; other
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
    Private Sub Start_DAQ_Boucle()


        Dim OK As Boolean
        'start the DAQ with checking everything
        Call DAQ_Init(OK)
        ' Only a successful DAQ_Init starts scanning; it also clears Stop_Loop so the loop is not
        ' halted at once.
        If OK Then
            Call DAQ_Period_Min()
            DAQ.Stop_Loop = False

            ' Long periods are paced by tmrScan at a 1 ms interval after one immediate step;
            ' shorter ones run the DoEvents loop. If the display period is 0 and PeriodMin is
            ' below PERIODLIMIT, neither starts.
            If PeriodMin >= PERIODLIMIT Then
                tmrScan.Enabled = True
                tmrScan.Interval = 1
                Call DAQ_Loop_Step()
            Else
                If DAQ.Period_Display_SI > 0 Then
                    tmrScan.Enabled = False
                    Call DAQ_Boucle_PMD()
                End If
            End If
        Else
            ' On failure the display returns to idle and the refresh shows "start" again.
            tmrScan.Enabled = False
            DAQ.Display_Run = False
            DAQ.Display_Pause = False
            Call Actualise_Frames()
        End If


    End Sub

    ''' <summary>
    ''' Busy loop for periods below PERIODLIMIT. DoEvents lets button clicks set Stop_Loop or
    ''' Flag_exit between steps.
    ''' </summary>
    Private Sub DAQ_Boucle_PMD()

        Do While True
            System.Windows.Forms.Application.DoEvents()
            If Navigation.Flag_exit Or DAQ.Stop_Loop Then Exit Do
            Call DAQ_Loop_Step()
            ' When PeriodMin reaches PERIODLIMIT (for example after recording with the shorter
            ' period stops), pacing passes to tmrScan and the loop ends.
            If PeriodMin >= PERIODLIMIT Then
                tmrScan.Enabled = True
                tmrScan.Interval = 1
                Exit Do
            End If

        Loop

    End Sub
    ''' <summary>
    ''' Copies the number formats the frames hold (AccessibleDescription) into DAQ before the frames
    ''' are refreshed from DAQ; frames not given a format yet leave DAQ's own.
    ''' </summary>
    Private Sub GEN_Copy_Frames_To_Variables(ByRef frm As frmDAQ_home_multi)
        ' The displayed-period box stands in for all six: if it has no format yet, none are
        ' copied.
        If frm.txtPeriod_asked.AccessibleDescription <> "" Then frm.Actualise_Format()
    End Sub

    Private Flag_DispSetup As Short 'set to 0 when no board answers

    Private Sub DAQ_Init(ByRef loSucces As Boolean)

        '_________________ DAQ ______________________________________________________________________
        On Error Resume Next

        Dim ErrCode As Long
        Dim BoardNb As Integer
        Dim I, J As Short
        ' loSucces stays False through every early Exit Sub below; only the last step sets it
        ' True.
        loSucces = False
        With DAQ
            'check number of channel
            If .NumberChannels = 0 Then
                MsgBox("no channel to display")
                Exit Sub
            End If
            'check average is defined

            If Not loIsNumeric(.DAQ_AverageNb) Then
                MsgBox("the number of points for average is not defined")
                Exit Sub
            End If
            ' Zero becomes 1 here, so DAQ_Period_Min divides PeriodMin by 1 and leaves it
            ' unchanged.
            If DAQ.DAQ_AverageNb = 0 Then DAQ.DAQ_AverageNb = 1

            'Data Initialisation

            If .Demo = 1 Then

            Else

                ' 1000 serves as the "no board probed yet" start value. A board is probed whenever
                ' it differs from the previous active channel's board, so boards 0,0,1,0 are
                ' probed as 0, 1, 0.
                BoardNb = 1000
                For I = 1 To .Total_NumberChannels
                    With Channel(I)
                        If .Actif Then
                            ErrCode = 0
                            ' For ConfigIndex 8 on the first display pass, that call's return code
                            ' is checked like a probe's.
                            If .ConfigIndex = 8 And DAQ.Display_PremierPassage Then
                                ErrCode = cbCLoad32(.BoardNb, 1, 0)
                            End If
                            If .BoardNb <> BoardNb Then
                                BoardNb = .BoardNb
                                ErrCode = cbAIn(.BoardNb, 0, 0, J)
                            End If
                            ' Any non-zero code stops initialisation: a warning is shown, Demo and
                            ' Flag_DispSetup are set to 0, and loSucces stays False.
                            If ErrCode <> 0 Then
                                MsgBox("error: no PMD acquisition board detected." & "error code" & ErrCode & vbCr & vbLf & "Demo mode available with Instacal")
                                DAQ.Demo = 0
                                lblDisplay_Warning.Visible = True
                                lblDisplay_Warning.BackColor = Color.Red
                                lblDisplay_Warning.Height = 26
                                lblDisplay_Warning.Text = labelInfo_NoPMD
                                Flag_DispSetup = 0
                                Navigation.FirstPassage = False

                                Exit Sub
                            End If
                        End If
                    End With
                Next I

            End If

            'test calibration
            For I = 1 To .Total_NumberChannels
                ' ConfigIndex values above 8 are reset to 0 before measuring.
                If Channel(I).ConfigIndex > 8 Then Channel(I).ConfigIndex = 0
            Next I

            'VisualLoop init
            J = 0
            ' Builds iDisplay_Array as the 1-based numbers of the active channels packed from
            ' index 0: active channels 2 and 5 give (2, 5). With none active, it holds a single 0.
            ReDim .iDisplay_Array(J)
            For I = 1 To .Total_NumberChannels
                If Channel(I).Actif Then
                    ReDim Preserve .iDisplay_Array(J)
                    .iDisplay_Array(J) = I
                    J = J + 1
                End If
            Next I

            loSucces = True
        End With
    End Sub

    ''' <summary>
    ''' Returns recording to idle for this form. Existing-data checking is switched on unless Save
    ''' As is in progress.
    ''' </summary>
    Public Sub DAQ_Init_Feuille()

        'initialisation of recording loop of recording variables
        Navigation.Flag_exit = False
        lblDisplay_Warning.Visible = (DAQ.Demo = 1)
        If DAQ.Demo = 1 Then
            lblDisplay_Warning.Height = 20
            lblDisplay_Warning.Text = labelInfo_Demo
        End If

        lblRecord_Warning.Visible = False

        With DAQ
            .Record_Record = False
            .Record_Pause = False
            .Record_End = False
            cmdRecord_Record.Enabled = True
            .Record_PremierPassage = True

            Flag_Check_ExistingData = Not Navigation.Flag_SaveAs
        End With

    End Sub
    ''' <summary>
    ''' Full redraw. Global Indice is the argument for the graph and LED helpers, so it is saved
    ''' first and restored after each group of calls.
    ''' </summary>
    Sub DAQ_Moteur()

        Dim I As Integer
        Dim Indice_Sauv As Integer

        Indice_Sauv = Indice
        Call Actualise_Frames()

        For I = 1 To DAQ.Total_NumberChannels
            If Channel(I).Actif Then
                VAR_InfoGraph_XY(I).GraphDefault = False
            End If
        Next I

        ' One graph launch per index from 1 to 2N + 2 × NumberBoards, where N is
        ' Total_NumberChannels.
        For I = 1 To 2 * DAQ.Total_NumberChannels + 2 * DAQ.NumberBoards
            Indice = I
            DAQ_Lance_Graph_Multi_XY()
        Next I


        Indice = Indice_Sauv

        For I = 1 To DAQ.Total_NumberChannels
            Indice = I
            DAQ_Lance_LED()
        Next I

        If Navigation.Feuille_Visible(104) Then
            Call frmDAQ_GraphTable_Selection_Multi.Actualise_Frames()
        End If

        Indice = Indice_Sauv

        'open Labcon_Panel 
        If Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) Then 'tj visible

            ' An already visible panel is refreshed; otherwise it is shown with
            ' Flag_Initialization held True only during Show.
            If frmLabCon_Panel.Visible Then
                Call frmLabCon_Panel.Actualise_Frames()
            Else
                Navigation.Flag_Initialization = True
                frmLabCon_Panel.Show()
                Navigation.Flag_Initialization = False
            End If
        End If

        'open ATAP_Panel 
        Indice = Indice_Sauv
        If Navigation.Feuille_Visible(FORM_PERM_ATAP) Then 'tj visible
            If frmATAP_Panel Is Nothing Then
                Navigation.Flag_Initialization = True
                frmATAP_Panel.Show()
                Navigation.Flag_Initialization = False
            End If
            frmATAP_Panel.Visible = True
            Call frmATAP_Panel.Actualise_Frames()
        End If

        'open frmGEN_DisplayGraph_XY
        Indice = Indice_Sauv
        If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
            frmGEN_DisplayGraph_XY.Visible = True
            Navigation.Flag_Initialization = True
            frmGEN_DisplayGraph_XY.Show()
            frmGEN_DisplayGraph_XY.notFirstTime()
            Navigation.Flag_Initialization = False
            frmGEN_DisplayGraph_XY.Activate()
            Call frmGEN_DisplayGraph_XY.Actualise_Frames()
        End If

        With Navigation
            ' Re-shows and activates the form that had focus; case 61 leaves focus as it is.
            Select Case .Feuille_Focus
                Case 60
                    If .Feuille_Visible(102) Then
                        Navigation.Flag_Initialization = True
                        Me.Show()
                        Navigation.Flag_Initialization = False
                        Me.Activate()
                    End If
                Case 61
                Case FORM_DAQ_GRAPHTABLE
                    If .Feuille_Visible(FORM_DAQ_GRAPHTABLE) Then
                        Navigation.Flag_Initialization = True
                        frmDAQ_GraphTable_Selection.Show()
                        Navigation.Flag_Initialization = False
                        frmDAQ_GraphTable_Selection.Activate()
                    End If
            End Select
        End With

    End Sub

    ''' <summary>
    ''' PeriodMin is the shortest active period divided by the average count. Example: display 1 s
    ''' and record 10 s both on, averaging off, 1000 points gives 0.001 s.
    ''' </summary>
    Private Sub DAQ_Period_Min()

        With DAQ

            If (.Record_Record And .Display_Run) Then
                If .Period_Display_SI < .Period_Record_SI Then
                    PeriodMin = .Period_Display_SI
                Else
                    PeriodMin = .Period_Record_SI
                End If
            Else
                ' With only one running, Boolean arithmetic picks its period: True is -1, so
                ' -Display_Run gives 1 and -Record_Record × period adds +period. With neither
                ' running, the result is 0.
                PeriodMin = (-.Display_Run) * .Period_Display_SI - .Record_Record * .Period_Record_SI
            End If


            'averaging
            If .Period_Average_On Then
                ' Averaging can only lower PeriodMin, to the averaging period.
                If PeriodMin > .Period_Average_SI Then PeriodMin = .Period_Average_SI
            End If

            If .DAQ_AverageNb > 0 Then PeriodMin = PeriodMin / .DAQ_AverageNb

        End With

    End Sub
    ''' <summary>
    ''' Zeroes the display time base; the previous zero time and count are saved first so
    ''' DAQ_RAZTemps_cancel can restore them.
    ''' </summary>
    Sub DAQ_RAZTemps()

        Dim I As Short
        Dim I_sauv As Integer
        Dim item As Integer

        I_sauv = Indice

        With DAQ
            .Display_Temps_Zero_Save = .Display_Temps_Zero
            .Display_Nb_Save = .Display_Nb
            .Display_Nb = 0
        End With

        With DAQ

            'empty Display Graphtable 
            For I = 1 To .Total_NumberChannels
                ' Each channel's display series is emptied through the global Indice that
                ' GEN_Efface_GraphData reads.
                Indice = Channel(I).I_Data_Display
                VAR_DataPoints(Indice).NbPoints = 0
                GEN_Efface_GraphData()
            Next

            'empty RAW data 
            For Each item In .iDisplay_CPArray
                ' The raw series listed in iDisplay_CPArray are emptied the same way.
                Indice = item
                VAR_DataPoints(Indice).NbPoints = 0
                GEN_Efface_GraphData()
            Next
            Indice = I_sauv
            Call GEN_Selection_FULL.Select_Moteur()

            ' Marks the next display measurement as a first pass.
            .Display_PremierPassage = True

        End With

    End Sub
    ''' <summary>
    ''' Undoes DAQ_RAZTemps: restores the time zero and the count, and sets each channel's display
    ''' series back to the saved point count.
    ''' </summary>
    Private Sub DAQ_RAZTemps_cancel()

        Dim I As Short

        With DAQ
            .Display_Temps_Zero = .Display_Temps_Zero_Save
            .Display_Nb = .Display_Nb_Save

            For I = 1 To DAQ.Total_NumberChannels
                VAR_DataPoints(Channel(I).I_Data_Display).NbPoints = DAQ.Display_Nb_Save
            Next

            ' Clears the first-pass mark that DAQ_RAZTemps set.
            .Display_PremierPassage = False
            Call GEN_Selection_FULL.Select_Moteur()
        End With

    End Sub

    ''' <summary>
    ''' One acquisition scan, as frmCentri_DAQ_Home.Centri_Loop_Step: the display channels, then the
    ''' record channels while recording. A new point goes to the graphs and LED windows, a pending
    ''' annotation to the record; a series whose memory is full is no longer measured.
    ''' </summary>
    Private Sub DAQ_Loop_Step()
        Dim j As Integer

        On Error Resume Next
        ' Each scan marks the document as modified.
        Navigation.Modif = True
        ' Display and record use one shared timestamp per scan.
        Var_loop(0).T_SI = SystemTime_SI()
        Var_loop(1).T_SI = Var_loop(0).T_SI

        ' Display measures only while running, not paused, and below its point capacity; otherwise
        ' its T_start is set to 0.
        If DAQ.Display_Run And Not DAQ.Display_Pause And DAQ.Display_Nb < DAQ.Display_Nb_Total Then
            DAQ_Mesure(Var_loop(0), DAQ.Period_Display_SI, DAQ.Display_Temps_Zero, DAQ.iDisplay_Array, DAQ.Display_Nb, DAQ.Display_PremierPassage, False)
            If Not Var_loop(0).Flag_End Then
                DAQ_Graphs_Multi(DAQ.iDisplay_Array, DAQ.iDisplay_CPArray, Var_loop(0).T_SI - DAQ.Display_Temps_Zero, False)
                DAQ_Actualise_LED()
            End If
        Else
            Var_loop(0).T_start = 0
        End If

        If DAQ.Record_Record And Not DAQ.Record_Pause And DAQ.Record_Nb < DAQ.Record_Nb_Total Then
            DAQ_Mesure(Var_loop(1), DAQ.Period_Record_SI, DAQ.Record_Temps_Zero, DAQ.iRecord_Array, DAQ.Record_Nb, DAQ.Record_PremierPassage, True)
            ' Elapsed record time is updated even when the measurement reports Flag_End; graphs
            ' and annotation are skipped in that case.
            DAQ.RecordTime_SI = Var_loop(1).T_SI - DAQ.Record_Temps_Zero
            If Not Var_loop(1).Flag_End Then
                DAQ_Graphs_Multi(DAQ.iRecord_Array, DAQ.iRecord_CPArray, DAQ.RecordTime_SI, True)
                DAQ_Insert_Anot()
            End If
        Else
            Var_loop(1).T_start = 0
        End If

        ' Both loop entries are passed together after the two measurements.
        DAQ_RAZ_CTR(Var_loop)
        If Navigation.Feuille_Visible(FORM_PERM_ATAP) Then frmATAP_Panel.Actualise_Frames_DAQ_Loop()
        If Navigation.Feuille_Visible(FORM_PERM_CONFINER_PC_HOME) Then frmLabCon_Panel.Actualise_Frames()
        ' The form's own refresh runs last, after the panels, so it shows this scan's counts.
        Actualise_Frames_DAQ_Loop()

    End Sub

End Class
