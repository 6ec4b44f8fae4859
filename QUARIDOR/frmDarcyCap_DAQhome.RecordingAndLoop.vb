' Runs the recording controls and the acquisition loop of the DAQ home form. The record, pause and
' end buttons set the three DAQ.Record_* flags and then call Actualise_Frames, which redraws every
' button from those flags. While it runs, it holds Navigation.Flag_ActualiseFrames, so handlers
' fired by its own control updates exit at once. Each scan is one DAQ_Loop_Step, driven by tmrScan
' at a 1 ms interval when PeriodMin is at least PERIODLIMIT, otherwise by the DoEvents loop
' DAQ_Boucle_PMD. The two hand control to each other after every step and both stop once
' Navigation.Flag_exit or DAQ.Stop_Loop is set.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmDarcyCap_DAQhome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each click creates and shows a new, non-modal balance acquisition window, so several can be
    ''' open at once.
    ''' </summary>
    Private Sub cmdBalanceConfig_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBalanceConfig.Click
        Dim Balance_form As frmDarcyCap_BalanceAcquisition = New frmDarcyCap_BalanceAcquisition
        Balance_form.Show()
    End Sub
    ''' <summary>
    ''' Ends the recording: closes the output file, briefly sets the End state so Actualise_Frames
    ''' greys out all three record buttons, then clears it so a new recording can be started.
    ''' </summary>
    Private Sub cmdRecord_end_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecord_End.Click
        ''Permet de stopper une aquisition dans la feuille
        'si navigation
        If Navigation.Flag_ActualiseFrames = True Then
            Exit Sub
        End If

        'Appel de modules avancés
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The caption is saved here and restored at the end, so the button text is the same after
        ' the close.
        Dim cdes As String = cmdRecord_End.Text
        cmdRecord_End.BackColor = Color.Lime
        'fermeture des Fichiers
        If DAQ.Fic > 0 Then FileClose(DAQ.Fic)
        DAQ.Fic = 0

        DAQ.Record_Record = 0
        DAQ.Record_Pause = 0
        DAQ.Record_End = 1


        ' Actualise_Frames must run while Record_End is still set, because that branch is what
        ' disables the record buttons and colours the end button lime.
        Actualise_Frames()
        DAQ.Record_End = 0
        cmdRecord_Record.Enabled = True

        Call Select_Retour_DAQ_EndRecord()

        lblRecordFile_Name.Text = "no file"
        DAQ.Filename = ""

        ' Re-enables the main form's timer and refreshes the configuration form if it is shown, so
        ' both reflect that recording has stopped.
        frmGEN_Main.EnableTimerMain()
        If Navigation.Feuille_Visible(FORM_DAQ_CONFIG) = True Then frmDAQ_Config_8.Actualise_Frames()

        cmdRecord_End.BackColor = System.Drawing.SystemColors.Control
        cmdRecord_End.Text = cdes
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Pausing keeps Record_Record set and only sets Record_Pause, so DAQ_Loop_Step skips the
    ''' record channels while the display keeps measuring; a later record click resumes instead of
    ''' restarting.
    ''' </summary>
    Private Sub cmdRecord_Pause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecord_Pause.Click

        'si navigation
        If Navigation.Flag_ActualiseFrames = True Then
            Exit Sub
        End If

        DAQ.Record_Record = 1
        DAQ.Record_Pause = 1
        DAQ.Record_End = 0

        Actualise_Frames()
        ' Mark tips are disabled only while the display is live, that is running and not paused.
        Navigation.Flag_tcMarksTip_Disabled = (DAQ.Display_Run = True And DAQ.Display_Pause = False)

    End Sub
    ''' <summary>
    ''' Starts or resumes a recording. A fresh start builds the list of recorded channels, asks
    ''' whether existing data are erased or appended, and clears the series when erasing. Resuming
    ''' from pause skips all set-up and only flips the flags.
    ''' </summary>
    Private Sub cmdRecord_Record_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecord_Record.Click

        'si navigation
        If Navigation.Flag_ActualiseFrames = True Then
            Exit Sub
        End If

        'Check that card Number matches with existing records (ID)
        Dim FlagChecking As Boolean = False
        ' Checking_Board reports through its ByRef argument; recording is refused when the board
        ' does not match the stored records.
        Call Checking_Board(FlagChecking)
        If FlagChecking = False Then
            MsgBox("Card Number does not match records")
            Exit Sub
        End If

        Dim ii As Integer
        Dim numChannels As Short
        Dim chanTypeArray() As Short
        Dim cdes As String
        Dim Rep As Object
        Dim FlagStartLoop As Boolean


        ' Already recording and not paused means nothing to do; recording and paused falls through
        ' as a resume.
        If DAQ.Record_Record = True Then
            If DAQ.Record_Pause = True Then
            Else : Exit Sub
            End If

        Else
            ' Only the first record series that holds points raises the prompt. Yes erases
            ' (PremierPassage True), No appends (False), Cancel aborts. If every series is empty,
            ' no prompt is shown and PremierPassage keeps its earlier value.
            If DAQ.Record_Pause = False And Flag_Check_ExistingData Then
                For ii = Channel(1).I_Data_Record To Channel(DAQ.Total_NumberChannels).I_Data_Record
                    If VAR_DataPoints(ii).NbPoints <> 0 Then

                        cdes = "Start a new recording?" & vbCrLf & "Yes - will erase existing data." & vbCrLf & "No  - will add records to existing data."
                        Rep = MsgBox(cdes, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton3, My.Application.Info.Title)
                        Select Case Rep

                            Case MsgBoxResult.Yes
                                DAQ.Record_PremierPassage = True
                                Exit For
                            Case MsgBoxResult.No
                                DAQ.Record_PremierPassage = False
                                Exit For
                            Case MsgBoxResult.Cancel
                                Exit Sub
                        End Select
                    End If
                Next
            Else
                ' When the check is skipped, the flag is re-armed so the next fresh start checks
                ' again.
                Flag_Check_ExistingData = True
            End If
        End If
        ' Evaluated before Display_Run is forced on further down, so the loop is started only when
        ' no display loop was already running and this is not a resume from pause.
        FlagStartLoop = DAQ.Display_Run = False And DAQ.Record_Pause = False
        'redemarrer la boucle avec les modifications de parametres
        If DAQ.Record_Pause = False Then
            'initialisation


            numChannels = 0
            ' The array is grown one slot per recorded channel. For example, with channels 2 and 5
            ' marked for recording it ends as {2, 5} and numChannels = 2.
            ReDim DAQ.iRecord_Array(1)
            For ii = 1 To DAQ.Total_NumberChannels
                If (Channel(ii).Record = True) Then
                    ReDim Preserve DAQ.iRecord_Array(numChannels)
                    DAQ.iRecord_Array(numChannels) = ii
                    numChannels = numChannels + 1
                End If
            Next

            If numChannels = 0 Then
                MsgBox("error: no channel to record")
                Exit Sub
            End If

            ' When the display was idle, its series and its CP series are emptied so the restarted
            ' display begins from zero.
            If DAQ.Display_Run = False Then
                ''vider les Donnees sur Display
                For ii = 1 To DAQ.Total_NumberChannels
                    indice = Channel(ii).I_Data_Display
                    VAR_DataPoints(indice).NbPoints = 0
                    ' GEN_Efface_GraphData takes no argument and works on the shared indice, so
                    ' indice must be set before each call.
                    Call GEN_Efface_GraphData()
                Next

                indice = DAQ.iDisplay_CP
                VAR_DataPoints(indice).NbPoints = 0
                Call GEN_Efface_GraphData()
            End If


            'vider les Donnees sur Record
            If DAQ.Record_PremierPassage = True Then

                ' Fresh recording: counters, the period cycle and every record series, including
                ' the CP series, are reset.
                DAQ.Record_Nb = 0
                DAQ.RecordScale_NbSend = 0
                DAQ.RecordScale_Nb = 0
                DAQ.Record_Period_Loop = True
                DAQ.Record_Period_I = 0
                For ii = 1 To DAQ.Total_NumberChannels
                    indice = Channel(ii).I_Data_Record
                    VAR_DataPoints(indice).NbPoints = 0
                    Call GEN_Efface_GraphData()
                Next
                indice = DAQ.iRecord_CP
                VAR_DataPoints(indice).NbPoints = 0
                Call GEN_Efface_GraphData()


                'predimensionnement de Anot

                Anot.Nb = 0
                ' Annotation storage is restarted with minimal arrays and tied to the record CP
                ' series so annotations land on the recorded time axis.
                ReDim Anot.Ipt(1)
                ReDim Anot.X_SI(1)
                ReDim Anot.Text(1)
                ReDim VAR_GraphData(DAQ.iRecord_CP).BlocTimes_Value(1, 0)
                Anot.Indice = DAQ.iRecord_CP

                'inscription de colonnes sur le fichier si sauvegarde .lxt
                Call Select_Retour_DAQ_StartRecord()

            Else

                ' Append mode: the point count of the first recorded channel's record series
                ' becomes Record_Nb, so new points follow the old ones. For example, 250 existing
                ' points give Record_Nb = 250.
                ii = DAQ.iRecord_Array(0)
                ii = Channel(ii).I_Data_Record

                DAQ.Record_Nb = VAR_DataPoints(ii).NbPoints

                'predimensionnement de Anot
                If Anot.Nb = 0 Then

                    ReDim Anot.Ipt(1)
                    ReDim Anot.X_SI(1)
                    ReDim Anot.Text(1)
                    ReDim VAR_GraphData(DAQ.iRecord_CP).BlocTimes_Value(1, 0)
                    Anot.Indice = DAQ.iRecord_CP
                End If



                'Initialisation boucle  Record_Period_Time
                For ii = 0 To 2
                    ' Leaves Record_Period_I at the last of indices 0 to 2 whose time is below the
                    ' elapsed record time. With times 10, 60 and 600 and 100 elapsed, indices 0
                    ' and 1 qualify, so it ends at 1.
                    If DAQ.Record_Period_Time_SI(ii) < DAQ.RecordTime_SI Then DAQ.Record_Period_I = ii
                Next ii

            End If

            Call Select_Moteur()

            ' When ASCII saving is on, the file header is written before any point.
            If DAQ.Save_Ascii = True Then DAQ_ASCII_File_Entete()

            ' Recording needs the display loop, so the display is switched on with its counter
            ' reset if it was idle.
            If DAQ.Display_Run = False Then
                DAQ.Display_Nb = 0
                DAQ.Display_Run = 1
            End If

        End If

        DAQ.Record_Record = 1
        DAQ.Record_Pause = 0
        DAQ.Record_End = 0

        Actualise_Frames()

        ' If a loop is already running, it picks up the new record flags on its next
        ' DAQ_Loop_Step, so nothing more is started.
        If FlagStartLoop Then
            Call Start_DAQ_Boucle()
        Else
        End If

        If Navigation.Feuille_Visible(FORM_DAQ_CONFIG) = True Then frmDAQ_Config_8.Actualise_Frames()

    End Sub
    ''' <summary>
    ''' Delegates the choice of the record file to DAQ_Record_File.
    ''' </summary>
    Private Sub cmdRecordFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecordFile.Click

        Call DAQ_Record_File()


    End Sub
    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click

        'double verification pour s'assurer que antiloop
        'si navigation
        If Navigation.Flag_ActualiseFrames = True Then
            Exit Sub
        End If

        ' Stopping is refused while a recording is active and not ended, so the file is always
        ' closed through the end button.
        If DAQ.Record_Record = True And DAQ.Record_End = False Then
            MsgBox("End record first.")
            Exit Sub
        End If

        ' Stop_Loop makes tmrScan_Tick disable the timer and makes DAQ_Boucle_PMD return on their
        ' next pass.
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
        ' When focus is in the annotation box, the annotation is submitted first so it is not lost
        ' on validation.
        If Me.ActiveControl.Name = "txtAnot" Then Call cmdAnot_Click(cmdAnot, New System.EventArgs())
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' One scan per tick. After the step, if PeriodMin has dropped below PERIODLIMIT, the timer is
    ''' switched off and the tight loop takes over.
    ''' </summary>
    Private Sub tmrScan_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrScan.Tick
        If (Navigation.Flag_exit = True) Or (DAQ.Stop_Loop = True) Then
            tmrScan.Enabled = False
        Else
            DAQ_Loop_Step()
            If PeriodMin < PERIODLIMIT Then
                tmrScan.Enabled = False
                Call DAQ_Boucle_PMD()
            End If
        End If

    End Sub


    Private Sub txtAnot_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAnot.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel

    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets a typed value replace the old one.
    ''' </summary>
    Private Sub txtDAQAverage_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDAQAverage.Enter
        Call SelectAllText(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' Validate_Renamed applies the typed value. Cancel is written back unchanged, so validation
    ''' never holds the focus, and nothing is applied while Actualise_Frames is filling the box.
    ''' </summary>
    Private Sub txtDAQAverage_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDAQAverage.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        'si navigation
        If Navigation.Flag_ActualiseFrames = True Then
            eventArgs.Cancel = Cancel
            Exit Sub
        End If

        Validate_Renamed()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtPeriod_asked_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPeriod_asked.Enter
        Call SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtPeriod_asked_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPeriod_asked.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        'si navigation
        If Navigation.Flag_ActualiseFrames = True Then
            eventArgs.Cancel = Cancel
            Exit Sub
        End If

        Validate_Renamed()
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtPeriod_Average_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPeriod_Average.Enter
        Call SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtPeriod_Average_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPeriod_Average.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        'si navigation
        If Navigation.Flag_ActualiseFrames = True Then
            eventArgs.Cancel = Cancel
            Exit Sub
        End If

        Validate_Renamed()
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtPeriod_Record_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPeriod_Record.Enter
        Call SelectAllText(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' The flag stops Actualise_Frames_DAQ_Loop from overwriting this box on every scan while the
    ''' user is typing a period.
    ''' </summary>
    Private Sub txtPeriod_Record_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtPeriod_Record.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Flag_Entering_Rec_Period = True

    End Sub
    Private Sub txtPeriod_Record_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPeriod_Record.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        'si navigation
        If Navigation.Flag_ActualiseFrames = True Then
            eventArgs.Cancel = Cancel
            Exit Sub
        End If

        Validate_Renamed()
        eventArgs.Cancel = Cancel

    End Sub
    Private Sub txtTimeWindow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTimeWindow.Enter
        Call SelectAllText(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' Reads the numeric format strings kept in each text box's AccessibleDescription back into
    ''' DAQ; Actualise_Frames writes them into the same property.
    ''' </summary>
    Public Sub Actualise_Format()
        DAQ.Period_Display_F = txtPeriod_asked.AccessibleDescription
        DAQ.Period_actual_F = txtPeriod_actual.AccessibleDescription
        DAQ.Period_Record_F = txtPeriod_Record.AccessibleDescription
        DAQ.RecordTime_F = txtRecordTime.AccessibleDescription
        DAQ.TimeWindow_F = txtTimeWindow.AccessibleDescription
        DAQ.Period_Average_F = txtPeriod_Average.AccessibleDescription
    End Sub
    Sub Actualise_Frames() 'DOIT ETRE LA DERNIERE ROUTINE CALLEE POUR ASSURER L'ACTUALISATION DES CHECKBOX EN DERNIER
        ' Time values are stored in SI and shown divided by Factor_Unit of the chosen unit. If
        ' Factor_Unit returns 60 for the unit, 120 shows as 2.
        Dim factor As Double
        ' Any failing line is skipped, so a bad value or format leaves that control as it was and
        ' the refresh continues.
        On Error Resume Next
        ' While set, the Validating and click handlers return at once, so setting control text
        ' here does not feed the values back.
        Navigation.Flag_ActualiseFrames = True

        With DAQ

            ' An averaging count of 0 is replaced by 1000 before it is shown.
            If .DAQ_AverageNb = 0 Then .DAQ_AverageNb = 1000
            txtDAQAverage.Text = Format(.DAQ_AverageNb, "0")

            'Display
            If .Display_Run = False And .Display_Pause = False Then
                cmdDisplay_Run.Enabled = True
                cmdDisplay_Run.Text = "start"
                cmdDisplay_Pause.Enabled = False
                cmdDisplay_Reset.Enabled = False
                shpDisplay_Run.Visible = False
                shpDisplay_Pause.Visible = False
            End If

            ' Running and not paused shows "run" with only pause and reset enabled; paused shows
            ' "continue" with run re-enabled.
            If .Display_Run = True Then
                If .Display_Pause = False Then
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

            If .Display_Reset = True Then
                cmdDisplay_Reset.Enabled = True
                cmdDisplay_Reset.Text = "restore"
                cmdDisplay_Run.Text = "start"
            Else
                cmdDisplay_Reset.Text = "reset"
            End If

            'Record
            If .Record_Record = False And .Record_Pause = False Then
                cmdRecord_Record.Text = "start"
                cmdRecord_Pause.Enabled = False
                cmdRecord_End.Enabled = False
                shpRecord_Record.Visible = False
                shpRecord_Pause.Visible = False
                shpRecord_end.Visible = False
            End If
            If .Record_Record = True Then
                If .Record_Pause = True Then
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
            If .Record_End = True Then
                cmdRecord_Record.Enabled = False
                cmdRecord_Pause.Enabled = False
                cmdRecord_End.Enabled = False
                cmdRecord_Record.BackColor = System.Drawing.SystemColors.Control
                cmdRecord_Pause.BackColor = System.Drawing.SystemColors.Control
                cmdRecord_End.BackColor = Color.Lime
            End If

            lblDisplay_Warning.Visible = False
            ' In demo mode the warning label gets its demo text, but it stays hidden because
            ' Visible was just set to False.
            If DAQ.Demo = 1 Then
                lblDisplay_Warning.Height = 20
                lblDisplay_Warning.Text = labelInfo_Demo
            End If
            lblRecord_Warning.Visible = False

        End With

        Call Load_Controls()

        'Protection enregistrement plage dynamique effacee
        With DAQ
            ' A True flag (-1) negated gives 1, which is Checked; False gives 0, Unchecked.
            CheckPeriod_Average.CheckState = -.Period_Average_On
            txtPeriod_Average.Enabled = .Period_Average_On
            cboUnit_Period_Average.Enabled = .Period_Average_On
            CheckPeriod_Avgerage_CTR.Enabled = .Period_Average_On
            CheckPeriod_Avgerage_CTR.CheckState = -.Period_CTR_DAQ
            ' An empty unit defaults to seconds so Factor_Unit always gets a unit.
            If .Period_Average_U = "" Then .Period_Average_U = "s"
            cboUnit_Period_Average.Text = .Period_Average_U
            factor = Factor_Unit("time", .Period_Average_U)
            txtPeriod_Average.Text = Format(.Period_Average_SI / factor, .Period_Average_F)
            txtPeriod_Average.AccessibleDescription = .Period_Average_F

            If .Period_Display_U = "" Then .Period_Display_U = "s"
            cboUnit_Period.Text = .Period_Display_U

            factor = Factor_Unit("time", .Period_Display_U)
            txtPeriod_asked.Text = Format(.Period_Display_SI / factor, .Period_Display_F)
            txtPeriod_asked.AccessibleDescription = .Period_Display_F
            txtPeriod_actual.AccessibleDescription = .Period_actual_F

            If .Period_Record_U = "" Then .Period_Record_U = "s"
            cboUnit_Period_Record.Text = .Period_Record_U

            factor = Factor_Unit("time", .Period_Record_U)
            txtPeriod_Record.Text = Format(.Period_Record_SI / factor, .Period_Record_F)
            txtPeriod_Record.AccessibleDescription = .Period_Record_F
            ' Elapsed record time is shown in the record period's unit; the time window below uses
            ' the display period's unit.
            factor = Factor_Unit("time", .Period_Record_U)
            txtRecordTime.Text = Format(.RecordTime_SI / factor, .RecordTime_F)
            txtRecordTime.AccessibleDescription = .RecordTime_F

            txtRecordNb.Text = Format(DAQ.Record_Nb, "0")
            txtRecordScaleNb.Text = Format(DAQ.RecordScale_Nb, "0")
            txtRecordScaleNb_Send.Text = Format(DAQ.RecordScale_NbSend, "0")

            checkTimeWindow.CheckState = -.TimeWindow
            factor = Factor_Unit("time", .Period_Display_U)
            txtTimeWindow.Text = Format(.TimeWindow_SI / factor, .TimeWindow_F)
            txtTimeWindow.AccessibleDescription = .TimeWindow_F

            'directives record
            CheckPeriodAuto.CheckState = -.Record_Period_Auto
        End With


        'special DarcyPress Microfluid
        Select Case GEN_Info.SousCategorie
            Case "DarcyCap"


            Case Else

        End Select

        ' Cleared only at the end, so every control change above happened with the handlers muted.
        Navigation.Flag_ActualiseFrames = False
        Exit Sub
    End Sub
    ''' <summary>
    ''' Lighter refresh run after every scan: counters, elapsed times, memory-full warnings and the
    ''' balance check. It ends by recomputing PeriodMin, which the caller reads right after the
    ''' step.
    ''' </summary>
    Sub Actualise_Frames_DAQ_Loop()

        Dim factor As Double

        On Error Resume Next
        Navigation.Flag_ActualiseFrames = True

        With DAQ
            ' Once Display_Nb reaches Display_Nb_Total, a red memory-full warning is shown;
            ' DAQ_Loop_Step also stops measuring that series at this point.
            If .Display_Nb < .Display_Nb_Total Then
            Else
                lblDisplay_Warning.BackColor = System.Drawing.Color.Red
                lblDisplay_Warning.Visible = True
                lblDisplay_Warning.Height = 20
                lblDisplay_Warning.Text = labelInfo_MemFull
            End If

            factor = Factor_Unit("time", .Period_Display_U)
            txtPeriod_actual.Text = Format(.Period_actual_SI / factor, .Period_actual_F)

            factor = Factor_Unit("time", DAQ.Period_Record_U)
            txtRecordTime.Text = Format(.RecordTime_SI / factor, .RecordTime_F)

            txtRecordNb.Text = Format(DAQ.Record_Nb, "0")
            txtRecordScaleNb.Text = Format(DAQ.RecordScale_Nb, "0")
            txtRecordScaleNb_Send.Text = Format(DAQ.RecordScale_NbSend, "0")

            If .Record_Nb < .Record_Nb_Total Then
            Else
                lblRecord_Warning.Text = labelInfo_MemFull
                lblRecord_Warning.Visible = True
            End If

            If IsNothing(RS232_Balance) = False AndAlso RS232_Balance.PortOpen Then
                ' With the balance port open, the two scale counters turn red when they differ by
                ' more than 2. For example, 10 and 13 turn red, 10 and 12 do not.
                If Math.Abs(.RecordScale_Nb - .RecordScale_NbSend) > 2 Then
                    txtRecordScaleNb.BackColor = System.Drawing.Color.Red
                    txtRecordScaleNb_Send.BackColor = System.Drawing.Color.Red
                Else
                    txtRecordScaleNb.BackColor = Color_Read_Only
                    txtRecordScaleNb_Send.BackColor = Color_Read_Only
                End If
            End If

            ' The record period box is left alone while the user is typing in it.
            If Flag_Entering_Rec_Period = False Then
                factor = Factor_Unit("time", .Period_Record_U)
                txtPeriod_Record.Text = Format(.Period_Record_SI / factor, .Period_Record_F)
            End If
            ' Recomputes PeriodMin, which decides whether the timer or the tight loop drives the
            ' next scans.
            Call DAQ_Period_Min()
        End With
        Navigation.Flag_ActualiseFrames = False
    End Sub
    ''' <summary>
    ''' Shows the data-exist warning when a fresh start is possible and a series in the fixed index
    ''' ranges holds points. With 4 channels, the second range is 24 to 27.
    ''' </summary>
    Private Sub Actualise_Frames_DarcyPress()
        Dim ii As Short

        If cmdRecord_Record.Enabled And cmdRecord_Record.Text = "start" Then
            lblRecord_Warning.Text = labelInfo_DataExist
            For ii = 7 To 19
                If VAR_DataPoints(ii).NbPoints <> 0 Then
                    lblRecord_Warning.Visible = True
                    Exit Sub
                End If
            Next
            For ii = 20 + DAQ.Total_NumberChannels To 19 + 2 * DAQ.Total_NumberChannels
                If VAR_DataPoints(ii).NbPoints <> 0 Then
                    lblRecord_Warning.Visible = True
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' DAQ_Init reports success through FlagInit. On success, PeriodMin picks the timer or the
    ''' tight loop; if PeriodMin is below the limit and the display period is not positive, neither
    ''' starts. On failure the display flags are reset and the form redrawn.
    ''' </summary>
    Private Sub Start_DAQ_Boucle()
        Dim FlagInit As Boolean
        Call DAQ_Init(FlagInit)
        If FlagInit Then
            Call DAQ_Period_Min()
            DAQ.Stop_Loop = False
            If PeriodMin >= PERIODLIMIT Then
                ' The first step runs at once rather than waiting for the first tick.
                tmrScan.Enabled = True
                tmrScan.Interval = 1
                DAQ_Loop_Step()
            ElseIf DAQ.Period_Display_SI > 0 Then
                tmrScan.Enabled = False
                Call DAQ_Boucle_PMD()
            End If
        Else
            tmrScan.Enabled = False
            DAQ.Display_Run = False
            DAQ.Display_Pause = False
            Call Actualise_Frames()
        End If

    End Sub
    ''' <summary>
    ''' Tight loop for short periods. DoEvents lets clicks such as stop run and set Stop_Loop
    ''' between steps. It exits to the timer once PeriodMin reaches PERIODLIMIT.
    ''' </summary>
    Private Sub DAQ_Boucle_PMD()
        Do
            System.Windows.Forms.Application.DoEvents()

            If (Navigation.Flag_exit = True) Or (DAQ.Stop_Loop = True) Then
                Exit Sub
            End If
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
        ' Navigation.Modif is set on every scan.
        Navigation.Modif = True
        ' Display and record slots share one timestamp so both series of a step use the same time.
        Var_loop(0).T_SI = SystemTime_SI()
        Var_loop(1).T_SI = Var_loop(0).T_SI

        ' The display is measured only when it is running, not paused and its memory is not full;
        ' otherwise its T_start is reset to 0.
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
            ' Record measurement follows the same rule, using the record period, origin and
            ' channel list.
            DAQ_Mesure(Var_loop(1), DAQ.Period_Record_SI, DAQ.Record_Temps_Zero, DAQ.iRecord_Array, DAQ.Record_Nb, DAQ.Record_PremierPassage, True)
            ' Elapsed record time is measured from Record_Temps_Zero and is what
            ' Actualise_Frames_DAQ_Loop shows and the period index is compared with.
            DAQ.RecordTime_SI = Var_loop(1).T_SI - DAQ.Record_Temps_Zero
            If Not Var_loop(1).Flag_End Then
                DAQ_Graphs(DAQ.iRecord_Array, CShort(DAQ.iRecord_CP), DAQ.RecordTime_SI, True)
                DAQ_Insert_Anot()
            End If
        Else
            Var_loop(1).T_start = 0
        End If

        ' Counters of both slots are handled after both measurements, then the form is refreshed
        ' and PeriodMin recomputed for the caller.
        DAQ_RAZ_CTR(Var_loop)
        Actualise_Frames_DAQ_Loop()

    End Sub

End Class
