' Handles the buttons and entry fields of the centrifuge acquisition home form. Picking a sample
' number copies that coreholder's records into the shared GEN_Info, Sample, fluid and flow
' variables before opening an editor form for that sample. Run, Pause and Reset set the DAQ
' display flags, and Run chooses timer-driven stepping or CentriDAQ_Boucle_PMD from the display
' period. Nearly every entry funnels into Validate_Renamed, and Navigation.Flag_ActualiseFrames,
' raised by Actualise_Frame_DAQ_Loop while it writes the fields, makes those handlers return at
' once. With Option Compare Text, string tests such as the SousCategorie cases and the "txtAnot"
' name check ignore case.
Option Compare Text

Imports QUARIDOR.DAQ_Misc
Imports QUARIDOR.GEN_Fonctions
Imports QUARIDOR.GEN_GraphFunctions
Imports QUARIDOR.SystemMsg
Imports QUARIDOR.TPF_Centri_DAQ_Misc
Imports QUARIDOR.GEN_Units
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.GEN_Definitions
Partial Friend Class frmCentri_DAQ_Home
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Display period threshold in seconds: periods at or above it run through tmrScan, shorter
	''' positive periods run through CentriDAQ_Boucle_PMD, and a period of zero or less starts
	''' neither.
	''' </summary>
	Private Const PERIODLIMIT As Double = 0.25 ' in s

    ''' <summary>
    ''' Opens the general-information editor for the coreholder chosen in txtDAQ_SampleNb, after
    ''' closing the other two per-sample editors.
    ''' </summary>
    Sub cmdDaq_Infos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDaq_Infos.Click

        If Navigation.Feuille_Visible(FORM_TPF_SAMPLE_PROPERTIES) = True Then frmTPF_SampleFluids.Close()
        If Navigation.Feuille_Visible(FORM_TPF_Exper_Type) = True Then frmTPF_Exper_Type.Close()

        Dim B As Integer
        ' The 1-based sample number becomes a coreholder index clamped to 0..5, so 7 gives 5 and 0
        ' gives 0.
        B = txtDAQ_SampleNb.Value - 1
        If B > 5 Then B = 5
        If B < 0 Then B = 0

        'select conditions on which final choice of coreholder nb will be decided
        CentriDAQ_Data.Godet_Nb = B

        'check if coreholder is used
        If CentriDAQ_Data.Godet_Active(B) = False Then
            ' Godet_Nb has already been changed at this point, so picking an inactive coreholder
            ' still updates it even though no editor opens.
            MsgBox(" coreholder not selected")
            Exit Sub
        End If

        ' The shared variables read by the editor forms are loaded from the chosen coreholder's
        ' entries in the CentriDAQ arrays.
        GEN_Info = GEN_Info_CentriDAQ(B)
        Sample = Sample_CentriDAQ(B)
        RefFluid = RefFluid_CentriDAQ(B)
        NonRefFluid = NonRefFluid_CentriDAQ(B)
        TPF_Flow = TPF_Flow_CentriDAQ(B)

        ' Flag_Initialization is raised around Show and the caption change and lowered before
        ' Actualise_Frames fills the editor, so handlers that test it, like the ones here, skip
        ' work during that window.
        Navigation.Flag_Initialization = True
        frmGEN_Infos.Show()
        frmGEN_Infos.Text = "General Information - Sample " & CStr(B + 1)
        Navigation.Flag_Initialization = False
        frmGEN_Infos.Actualise_Frames()
        frmGEN_Infos.Activate()

    End Sub

    ''' <summary>
    ''' Same sequence as cmdDaq_Infos_Click, but it opens the sample and fluids editor and closes
    ''' the general-information editor instead.
    ''' </summary>
    Sub cmdDAQ_SampleFluids_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDaq_SampleFluids.Click

        If Navigation.Feuille_Visible(FORM_GEN_EDITINFO) = True Then frmGEN_Infos.Close()
        If Navigation.Feuille_Visible(FORM_TPF_Exper_Type) = True Then frmTPF_Exper_Type.Close()

        Dim B As Integer
        B = txtDAQ_SampleNb.Value - 1
        If B > 5 Then B = 5
        If B < 0 Then B = 0

        'select conditions on which final choice of coreholder nb will be decided
        CentriDAQ_Data.Godet_Nb = B

        'check if coreholder is used
        If CentriDAQ_Data.Godet_Active(B) = False Then
            MsgBox(" coreholder not selected")
            Exit Sub
        End If

        GEN_Info = GEN_Info_CentriDAQ(B)
        Sample = Sample_CentriDAQ(B)
        RefFluid = RefFluid_CentriDAQ(B)
        NonRefFluid = NonRefFluid_CentriDAQ(B)
        TPF_Flow = TPF_Flow_CentriDAQ(B)

        Navigation.Flag_Initialization = True
        frmTPF_SampleFluids.Show()
        frmTPF_SampleFluids.Text = "Sample and Fluids - Sample " & CStr(B + 1)
        Navigation.Flag_Initialization = False
        frmTPF_SampleFluids.Actualise_Frames()
        frmTPF_SampleFluids.Activate()

    End Sub
	
	''' <summary>
	''' Pause keeps Display_Run True while setting Display_Pause and stopping the timer, so the next
	''' Run click takes the resume branch rather than the full restart.
	''' </summary>
	Sub cmdDisplay_Pause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplay_Pause.Click
		
		
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		DAQ.Display_Run = True
		DAQ.Display_Pause = True
		DAQ.Display_Reset = False
		tmrScan.Enabled = False
		
		Actualise_Frames()
	End Sub
	
	''' <summary>
	''' Reset asks for confirmation only when not already reset; Yes clears run and pause, raises
	''' Flag_exit and calls DAQ_RAZTemps, while No or Cancel leave everything unchanged.
	''' </summary>
	Sub cmdDisplay_Reset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplay_Reset.Click
		
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		
		If DAQ.Display_Reset = False Then
			Select Case MsgBox("this action will erease the existing points. Continue ?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel + MsgBoxStyle.ApplicationModal, "remove data points ")
				Case MsgBoxResult.No
					Exit Sub
				Case MsgBoxResult.Cancel
					Exit Sub
			End Select
			DAQ.Display_Reset = True
			DAQ.Display_Run = False
			DAQ.Display_Pause = False
			Navigation.Flag_exit = True
			DAQ_RAZTemps()
		End If
		
		' The frames are refreshed even when the display was already reset and no question was
		' asked.
		Actualise_Frames()
	End Sub
	
	''' <summary>
	''' Run has two paths: a first start, which prepares annotations, channels and files, and a
	''' resume after Pause, which only restarts acquisition.
	''' </summary>
	Sub cmdDisplay_Run_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDisplay_Run.Click
		Dim iChannel As Short
		Dim iActiveChannel As Short
        Dim Flag_SaveExcel As Boolean

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Navigation.Flag_exit = False

        ' Display_Run is False after Reset or before any run, which selects the full start path.
        If DAQ.Display_Run = False Then
            DAQ.Display_Run = True
            DAQ.Display_Pause = False
            DAQ.Display_Reset = False
            Actualise_Frames()
            Select Case GEN_Info.SousCategorie
                Case "CentriDAQ", "CentriVinci"

                    ' Annotation arrays and the block-time array of the displayed curve are
                    ' emptied only on a first pass or when no annotation exists yet.
                    If (DAQ.Display_PremierPassage Or Anot.Nb = 0) Then
                        Anot.Nb = 0
                        ReDim Anot.Ipt(1)
                        ReDim Anot.X_SI(1)
                        ReDim Anot.Text(1)
                        ReDim VAR_GraphData(DAQ.iDisplay_CP).BlocTimes_Value(1, 0)
                    End If


                    ' Builds the list of active channel numbers from channels 1 to 8; with
                    ' channels 2 and 5 active, iDisplay_Array becomes {2, 5}, and with none active
                    ' it keeps one element holding 0.
                    iActiveChannel = 0
                    ReDim DAQ.iDisplay_Array(iActiveChannel)
                    For iChannel = 1 To 8
                        If Channel(iChannel).Actif = True Then
                            ReDim Preserve DAQ.iDisplay_Array(iActiveChannel)
                            DAQ.iDisplay_Array(iActiveChannel) = iChannel
                            iActiveChannel = iActiveChannel + 1
                        End If
                    Next

                    ' When Flag_KeyShift equals 1, demo mode is switched off and the flag cleared
                    ' before initialisation.
                    If Navigation.Flag_KeyShift = 1 Then
                        DAQ.Demo = False
                        Navigation.Flag_KeyShift = False
                    End If

                    'file names location and initialisation
                    CentriDAQ_Init(Flag_SaveExcel)
                    ' Flag_SaveExcel starts False and is changed only through the CentriDAQ_Init
                    ' call; if it is still False, the run is rolled back to stopped and the frames
                    ' show that state.
                    If Flag_SaveExcel = True Then
                        ' For example, a 1 s period enables tmrScan with a 1 ms interval and runs
                        ' one step at once, while 0.1 s stops the timer and hands control to
                        ' CentriDAQ_Boucle_PMD.
                        If DAQ.Period_Display_SI >= PERIODLIMIT Then
                            tmrScan.Enabled = True
                            tmrScan.Interval = 1
                            Centri_Loop_Step()
                        ElseIf DAQ.Period_Display_SI > 0 Then
                            tmrScan.Enabled = False
                            CentriDAQ_Boucle_PMD()
                        End If
                    Else
                        tmrScan.Enabled = False
                        DAQ.Display_Run = False
                        DAQ.Display_Pause = False
                        Actualise_Frames()
                    End If
            End Select

        Else 'Display_Run = True

            ' The resume path resets T_start of the first loop entry to 0 but does not rebuild the
            ' channel list, annotations or files.
            Var_loop(0).T_start = 0

            DAQ.Display_Run = True
            DAQ.Display_Pause = False
            DAQ.Display_Reset = False

            If DAQ.Period_Display_SI >= PERIODLIMIT Then
                tmrScan.Enabled = True
                tmrScan.Interval = 1
                Centri_Loop_Step()
            ElseIf DAQ.Period_Display_SI > 0 Then
                tmrScan.Enabled = False
                CentriDAQ_Boucle_PMD()
            End If
            ' Here the frames are refreshed after acquisition is started, so on the
            ' CentriDAQ_Boucle_PMD path the refresh happens only once that call returns.
            Actualise_Frames()
        End If

    End Sub
	
	Sub cmdExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExcel.Click
		CentriDAQ_EXCEL()
	End Sub
	
	''' <summary>
	''' Each click adds a step mark: New_Step_Nb is incremented and New_Step_Time grown to that
	''' index with ReDim Preserve, keeping earlier marks; starting from 0, the first mark lands at
	''' index 1.
	''' </summary>
	Sub cmdNew_Step_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew_Step.Click
		Dim iData As Integer
		With CentriDAQ_Data
			.New_Step_Nb = .New_Step_Nb + 1
			iData = .New_Step_Nb
			ReDim Preserve .New_Step_Time(iData)
			' Step times are stored relative to Display_Temps_Zero, the same time origin as the
			' displayed data.
			.New_Step_Time(iData) = SystemTime_SI - DAQ.Display_Temps_Zero
		End With
	End Sub
	
	Sub cmdSave_QUARIDOR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave_QUARIDOR.Click
		CentriDAQ_Save_QUARIDOR()
	End Sub
	
    ''' <summary>
    ''' The validate button submits the annotation when the annotation box has focus, and otherwise
    ''' validates all the form's entries.
    ''' </summary>
    Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click

        If Me.ActiveControl.Name = "txtAnot" Then
            cmdAnot_Click(cmdAnot, New System.EventArgs())

        Else
            Validate_Renamed()
        End If

    End Sub
    ''' <summary>
    ''' Option index 1 takes the speed from acquisition and makes txtspeed read-only; index 0 lets
    ''' the user type a speed.
    ''' </summary>
    Sub OptionSpeed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionSpeed_1.CheckedChanged, _OptionSpeed_0.CheckedChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Dim Index As Short = GetIndex(eventSender)

        Flag_Speed_DAQ = (Index = 1)

        If Flag_Speed_DAQ = False Then
            txtspeed.BackColor = System.Drawing.SystemColors.Window
            txtspeed.Enabled = True
        Else
            txtspeed.BackColor = Color_Read_Only
            txtspeed.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Each tick runs one acquisition step; Run sets the interval to 1 ms, so steps follow one
    ''' another as fast as the form dispatches ticks.
    ''' </summary>
    Sub tmrScan_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrScan.Tick
        Centri_Loop_Step()
    End Sub

    ''' <summary>
    ''' Like the other Validating handlers below, it skips validation while the frames are being
    ''' written and does not set Cancel itself.
    ''' </summary>
    Private Sub TxtAutoRecord_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtAutoRecord.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub txtDAQ_Pc_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtDAQ_Pc_5.Validating, _txtDAQ_Pc_4.Validating, _txtDAQ_Pc_3.Validating, _txtDAQ_Pc_2.Validating, _txtDAQ_Pc_1.Validating, _txtDAQ_Pc_0.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Validate_Renamed()

    End Sub
    ''' <summary>
    ''' When the sample number changes, each per-sample editor that is open is reopened for the new
    ''' sample; each click handler first closes the other editors, so later checks see the state
    ''' left by the earlier one.
    ''' </summary>
    Private Sub txtDAQ_SampleNb_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDAQ_SampleNb.ValueChanged

        If Navigation.Flag_ActualiseFrames = True Then
            Exit Sub
        End If
        If Navigation.Flag_Initialization Then Exit Sub

        If Navigation.Feuille_Visible(FORM_GEN_EDITINFO) = True Then cmdDaq_Infos_Click(cmdDaq_Infos, New System.EventArgs())
        If Navigation.Feuille_Visible(FORM_TPF_SAMPLE_PROPERTIES) = True Then cmdDAQ_SampleFluids_Click(cmdDaq_SampleFluids, New System.EventArgs())
        If Navigation.Feuille_Visible(FORM_TPF_Exper_Type) = True Then cmdDAQ_Experiment_Click(cmdDaq_experiment, New System.EventArgs())

    End Sub

    ''' <summary>
    ''' The same pattern applies to the saturation, volume, x and initial x arrays: any of the six
    ''' boxes triggers validation of the whole form.
    ''' </summary>
    Private Sub txtDAQ_Sat_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtDAQ_Sat_5.Validating, _txtDAQ_Sat_4.Validating, _txtDAQ_Sat_3.Validating, _txtDAQ_Sat_2.Validating, _txtDAQ_Sat_1.Validating, _txtDAQ_Sat_0.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Dim Index As Short = GetIndex(eventSender)
        Validate_Renamed()

    End Sub
    Private Sub txtDAQ_Vol_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtDAQ_Vol_5.Validating, _txtDAQ_Vol_4.Validating, _txtDAQ_Vol_3.Validating, _txtDAQ_Vol_2.Validating, _txtDAQ_Vol_1.Validating, _txtDAQ_Vol_0.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Dim Index As Short = GetIndex(eventSender)
        Validate_Renamed()

    End Sub

    Private Sub txtDAQ_x_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtDAQ_x_5.Validating, _txtDAQ_x_4.Validating, _txtDAQ_x_3.Validating, _txtDAQ_x_2.Validating, _txtDAQ_x_1.Validating, _txtDAQ_x_0.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Dim Index As Short = GetIndex(eventSender)
        Validate_Renamed()

    End Sub

    Private Sub txtDAQ_xInit_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtDAQ_xInit_5.Validating, _txtDAQ_xInit_4.Validating, _txtDAQ_xInit_3.Validating, _txtDAQ_xInit_2.Validating, _txtDAQ_xInit_1.Validating, _txtDAQ_xInit_0.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Dim Index As Short = GetIndex(eventSender)
        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' Averaging, duration, point counts, period, speed and stabilization fields all go through the
    ''' same full validation.
    ''' </summary>
    Private Sub txtDAQAverage_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDAQAverage.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub txtDuration_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDuration.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Validate_Renamed()

    End Sub
    Private Sub txtMaxPoints_Display_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtMaxPoints_Display.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub txtPeriod_asked_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPeriod_asked.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Validate_Renamed()

    End Sub
    Private Sub txtPeriod_Average_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPeriod_Average.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Validate_Renamed()

    End Sub
    Private Sub txtPoints_Display_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPoints_Display.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub txtSpeed_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtspeed.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Validate_Renamed()

    End Sub
    Private Sub txtStab_Duree_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtStab_Duree.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Validate_Renamed()

    End Sub
    Private Sub TxtStabilization_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TxtStabilization.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub txtTimeWindow_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTimeWindow.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Validate_Renamed()

    End Sub
    'affecte le format type aux différents champs

    Public Sub Actualise_Format()
        Dim Index As Short

        With DAQ

            ' Each field's number format is read from its control's AccessibleDescription;
            ' Actualise_Frame_DAQ_Loop formats values with these _F fields, so they must be loaded
            ' before a refresh.
            .Period_Display_F = txtPeriod_asked.AccessibleDescription
            .TimeWindow_F = txtTimeWindow.AccessibleDescription
            .Period_Average_F = txtPeriod_Average.AccessibleDescription
            .Display_Nb_Total_F = txtMaxPoints_Display.AccessibleDescription
            .Display_Nb_F = txtPoints_Display.AccessibleDescription
            .RecordTime_F = txtDuration.AccessibleDescription

        End With

        With CentriDAQ_Data

            .Stabilization_F = TxtStabilization.AccessibleDescription
            .Stab_Duree_F = txtStab_Duree.AccessibleDescription
            .Speed_F = txtspeed.AccessibleDescription
            .Recording_Auto_F = TxtAutoRecord.AccessibleDescription

            ' Indices 0 to 5 match the six coreholders and the six-element control arrays.
            For Index = 0 To 5

                .X_F(Index) = txtDAQ_x(Index).AccessibleDescription
                .X_Cor_F(Index) = txtDAQ_xCor(Index).AccessibleDescription
                .Xinit_F(Index) = txtDAQ_xInit(Index).AccessibleDescription
                .Vol_F(Index) = txtDAQ_Vol(Index).AccessibleDescription
                .Sat_F(Index) = txtDAQ_Sat(Index).AccessibleDescription
                .Pc_F(Index) = txtDAQ_Pc(Index).AccessibleDescription

            Next

        End With

    End Sub

    ''' <summary>
    ''' Writes the current coreholder values, speed, record time and display point count into the
    ''' fields, converting from SI units to display units.
    ''' </summary>
    Private Sub Actualise_Frame_DAQ_Loop()
        Dim iCoreholder As Short
        Dim Temp_Value_SI As Double
        ' With On Error Resume Next a failing line, such as a bad format string, is skipped and
        ' later fields are still written, so the flag below is always lowered.
        On Error Resume Next

        ' While this flag is set, the Validating and CheckedChanged handlers of this form return
        ' at once, so writing the fields does not start a validation.
        Navigation.Flag_ActualiseFrames = True

        With CentriDAQ_Data

            For iCoreholder = 0 To 5

                ' Fields of inactive coreholders are left with their previous text.
                If .Godet_Active(iCoreholder) = True Then

                    ' SI values are divided by the unit factor: a stored 0.05 with a factor of
                    ' 0.01 displays as 5 before X_F formatting.
                    Temp_Value_SI = .X_SI(iCoreholder) / Factor_Unit(X_Unit_Type, .X_U)
                    txtDAQ_x(iCoreholder).Text = Format(Temp_Value_SI, .X_F(iCoreholder))

                    Temp_Value_SI = .X_Cor_SI(iCoreholder) / Factor_Unit(X_Unit_Type, .X_U)
                    txtDAQ_xCor(iCoreholder).Text = Format(Temp_Value_SI, .X_Cor_F(iCoreholder))

                    Temp_Value_SI = .Xinit_SI(iCoreholder) / Factor_Unit(X_Unit_Type, .X_U)
                    txtDAQ_xInit(iCoreholder).Text = Format(Temp_Value_SI, .Xinit_F(iCoreholder))

                    Temp_Value_SI = .Vol_SI(iCoreholder) / Factor_Unit("volume", .Vol_U)
                    txtDAQ_Vol(iCoreholder).Text = Format(Temp_Value_SI, .Vol_F(iCoreholder))

                    Temp_Value_SI = .Sat_SI(iCoreholder) / Factor_Unit("saturation", .Sat_U)
                    txtDAQ_Sat(iCoreholder).Text = Format(Temp_Value_SI, .Sat_F(iCoreholder))

                    Temp_Value_SI = .Pc_SI(iCoreholder) / Factor_Unit("pressure", .Pc_U)
                    txtDAQ_Pc(iCoreholder).Text = Format(Temp_Value_SI, .Pc_F(iCoreholder))

                    ' The stability indicator takes the coreholder's current Stab_Color.
                    shpDAQ_stab(iCoreholder).FillColor = .Stab_Color(iCoreholder)

                End If

            Next

            ' Speed and record time are converted with their own unit types in the same way as the
            ' coreholder values.
            Temp_Value_SI = .Speed_SI / Factor_Unit("speed", .Speed_U)
            txtspeed.Text = Format(Temp_Value_SI, .Speed_F)

        End With

        With DAQ

            Temp_Value_SI = .RecordTime_SI / Factor_Unit("time", .RecordTime_U)
            txtDuration.Text = Format(Temp_Value_SI, .RecordTime_F)

            ' The displayed point count is a plain count, formatted without any unit conversion.
            txtPoints_Display.Text = Format(.Display_Nb, .Display_Nb_F)

        End With

        ' Lowering the flag lets user edits trigger validation again.
        Navigation.Flag_ActualiseFrames = False

    End Sub
    
End Class
