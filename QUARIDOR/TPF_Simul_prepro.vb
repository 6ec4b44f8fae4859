' Prepares, checks and runs the two-phase flow simulation held in the shared TPF_Simul state, then
' records its results. Verif_Simul validates fits, saturations, block times and reference scales.
' Initialise_Vecteurs builds the grid and static cell profiles, the KrPc and Pc routines tabulate
' mobilities and capillary pressure, and Initialise_Vect_Input_temps samples the time axis and
' fills the boundary-condition series for each experiment type. TPF_Simulation_Direct and
' TPF_Simulation_Direct_IMPES then march block time by block time to each acquisition time in
' Optim_Temps_SI, calling the solvers, the dead-volume tracker and the recorders. Most fit
' evaluations set the shared Indice to the wanted slot right before calling Calcul_Analytical, and
' Option Compare Text makes string comparisons and Select Case matches on strings
' case-insensitive.
Option Compare Text

Module TPF_Simul_prepro


#Region "fonctions specifiques au calcul diphasique"

    ''' <summary>
    ''' Validates the simulation set-up and reports the outcome in loSucces. The checks run in a
    ''' fixed order, and the first one that fails shows a message box and leaves with loSucces
    ''' False. Along the way the routine also changes shared state: it normalises ExitFluid, may
    ''' overwrite Duration_Sim_SI, sets the three BlocTime_EOR_* variation flags, substitutes block
    ''' 1's viscosities while the reference scales are computed, and may lower Nb_Maille. loSucces
    ''' becomes True only when every check passes and Check_dx_min raises no grid warning.
    ''' </summary>
    Public Sub Verif_Simul(ByRef loSucces As Boolean)

        Dim NbGrillage As Integer
        ' Nmaille_max receives the admissible cell count from Check_dx_min; NbGrillage receives
        ' its warning flag.
        Dim Nmaille_max As Integer
        Dim Message As String
        Dim llFlag As Boolean
        Dim Xadim, Ynorm As Double

        ' test_algo keeps the reference fluid viscosity from before the block-1 substitution so it
        ' can be put back once the reference scales are computed.
        Dim test_algo As Double
        Dim nComposite As Integer
        Dim i As Integer

        Message = ""
        ' Set to False first, so every early Exit Sub below reports failure without further
        ' bookkeeping.
        loSucces = False

        ' When the fluid test fails the routine stops here and shows no message of its own.
        Call TPF_test_SampleFluids(llFlag)
        If llFlag = False Then Exit Sub

        ' The empty Then branch skips the capillary-pressure fit probe when an HS_LS EOR
        ' simulation is active. Every other case probes the fit at slot 1, unless capillary
        ' pressure is switched off.
        If TPF_EOR.EOR_Type = "HS_LS" And TPF_EOR.Simul_EOR Then
        Else
            Indice = 1
            If TPF_Simul.Pc_Nul = False Then

                ' Evaluating at the mid abscissa 0.5 is only a probe. The value returned in Ynorm
                ' is discarded, and only llFlag matters: it is False when no analytical function
                ' or fit exists for the selected slot.
                Xadim = 0.5
                Call Calcul_Analytical(Xadim, Ynorm, llFlag)
                If llFlag = False Then
                    MsgBox("error: no analytical function or fit for Capillary Pressure")
                    Exit Sub
                End If
            End If

        End If
        nComposite = GetNumberComposite()
        If Sample.Heterogeneity_Pc And nComposite > 0 Then
            For i = 0 To nComposite - 1
                ' Composite curves live in consecutive slots from 202. With three composites,
                ' slots 202, 203 and 204 must all hold data points, and an empty slot stops
                ' validation before any composite fit is probed.
                If VAR_DataPoints(202 + i).NbPoints <= 0 Then
                    MsgBox("error: data for Pc composite missing")
                    Exit Sub
                End If
            Next

            ' Each composite curve is probed the same way as the single curve above, with Indice
            ' moved to that composite's slot.
            If TPF_Simul.Pc_Nul = False Then
                For i = 0 To nComposite - 1
                    Indice = 202 + i
                    Xadim = 0.5
                    Call Calcul_Analytical(Xadim, Ynorm, llFlag)
                    If llFlag = False Then
                        MsgBox("error: no analytical function or fit for Capillary Pressure for composite")
                        Exit Sub
                    End If
                Next
            End If

        End If
        ' Same HS_LS exemption as for capillary pressure; otherwise the two relative-permeability
        ' fits at slots 2 and 3 are probed in turn, and both failures show the same message.
        If TPF_EOR.EOR_Type = "HS_LS" And TPF_EOR.Simul_EOR Then
        Else

            Indice = 2
            Xadim = 0.5
            Call Calcul_Analytical(Xadim, Ynorm, llFlag)
            If llFlag = False Then
                MsgBox("error: no analytical function or fit for Relative Permeability")
                Exit Sub
            End If

            Indice = 3
            Xadim = 0.5
            Call Calcul_Analytical(Xadim, Ynorm, llFlag)
            If llFlag = False Then
                MsgBox("error: no analytical function or fit for Relative Permeability")
                Exit Sub
            End If
        End If

        ' The end points must be recomputed before the range checks below, because those checks
        ' read TwoPhaseFlow.SatMin_SI and SatMax_SI as this call leaves them.
        Call TPF_Calcul_EndPoints()


        With TwoPhaseFlow
            ' End points are real saturations, so both must lie within [0, 1].
            If (.SatMin_SI < 0 Or .SatMax_SI < 0) Then
                MsgBox("error: end points saturation cannot be negative")
                Exit Sub
            End If
            If (.SatMin_SI > 1 Or .SatMax_SI > 1) Then
                MsgBox("error: end points saturation cannot be >1")
                Exit Sub
            End If

            ' The test uses >=, so equal end points are rejected as well, even though the message
            ' mentions only min > max.
            If .SatMin_SI >= .SatMax_SI Then
                MsgBox("error: min end points saturation cannot be > max ")
                Exit Sub
            End If
            ' After the previous check the gap is already positive; this test also rejects gaps
            ' that are positive but below 1e-10.
            If .SatMax_SI - .SatMin_SI < 0.0000000001 Then
                MsgBox("error: min end points saturation are not well defined")
                Exit Sub

            End If

            ' The product is negative only when SatInit_SI lies outside [SatMin_SI, SatMax_SI].
            ' Example: min 0.2, max 0.8 and initial 0.9 give 0.7 × (-0.1) = -0.07, which is an
            ' error. An initial value exactly at 0.8 gives 0 and is accepted.
            If (TPF_flow.SatInit_SI - .SatMin_SI) * (.SatMax_SI - TPF_flow.SatInit_SI) < 0 Then
                MsgBox("error: initial saturation must be within end points ")
                Exit Sub

            End If

            ' The -1e-6 tolerance absorbs rounding. For example, Smax 0.7 with an immobile
            ' saturation of 0.3000004 gives -4e-7 and still passes.
            If ((((1 - .SatMax_SI - TPF_flow.SatImmobile_SI) < -0.000001) Or ((1 - TPF_flow.SatInit_SI - TPF_flow.SatImmobile_SI) < -0.000001))) Then
                Message = "error: (1-Smax) and (1-Sini) cannot be smaller than immobile saturation"
                MsgBox(Message)
                Exit Sub
            End If
        End With


        ' Without block times there is nothing to sample or march through, so validation stops
        ' here.
        If TPF_flow.BlocTime_Nb = 0 Then
            MsgBox("error: block times are not defined")
            Exit Sub
        End If

        Dim IO1 As Integer
        Dim IO2 As Double
        ' For EOR block times, each of columns 8, 9 and 10 is flagged as varying when any block
        ' differs from block 1. Initialise_Vecteurs_KrPc_Next_BT later rescales only the tables
        ' whose column is flagged.
        If TPF_Simul.BlocTime_EOR = True Then
            ' This is an exact comparison, so a difference in the last digit already counts as
            ' variation.
            IO2 = TPF_flow.BlocTime_8_SI(1)
            TPF_Simul.BlocTime_EOR_IFT = False
            For IO1 = 1 To TPF_flow.BlocTime_Nb
                If IO2 <> TPF_flow.BlocTime_8_SI(IO1) Then
                    TPF_Simul.BlocTime_EOR_IFT = True
                    Exit For
                End If
            Next

            IO2 = TPF_flow.BlocTime_9_SI(1)
            TPF_Simul.BlocTime_EOR_Ref = False
            For IO1 = 1 To TPF_flow.BlocTime_Nb
                If IO2 <> TPF_flow.BlocTime_9_SI(IO1) Then
                    TPF_Simul.BlocTime_EOR_Ref = True
                    Exit For
                End If
            Next

            IO2 = TPF_flow.BlocTime_10_SI(1)
            TPF_Simul.BlocTime_EOR_NonRef = False
            For IO1 = 1 To TPF_flow.BlocTime_Nb
                If IO2 <> TPF_flow.BlocTime_10_SI(IO1) Then
                    TPF_Simul.BlocTime_EOR_NonRef = True
                    Exit For
                End If
            Next

            ' Nothing serves as the "no error" marker. A Nothing string compares equal to "" in
            ' VB, so the tests below work whichever of the two the message holds.
            Message = Nothing
            ' IFT values in column 8 are checked for positivity only when they vary between
            ' blocks. Both viscosity columns are always checked.
            If TPF_Simul.BlocTime_EOR_IFT Then
                For IO1 = 1 To TPF_flow.BlocTime_Nb
                    If TPF_flow.BlocTime_8_SI(IO1) <= 0 Then
                        Message = "one of the IFT values is zero"
                        Exit For
                    End If
                Next
            End If

            ' The loop stops at the first block with a non-positive viscosity in either column,
            ' reference column first, so at most one viscosity sentence is added to the message.
            For IO1 = 1 To TPF_flow.BlocTime_Nb
                If TPF_flow.BlocTime_9_SI(IO1) <= 0 Then
                    If Message = Nothing Then
                        Message = "one of the viscosity values is zero."
                    Else
                        Message = Message + vbCrLf & " and one of the viscosity values is zero."
                    End If
                    Exit For
                ElseIf TPF_flow.BlocTime_10_SI(IO1) <= 0 Then
                    If (Message = Nothing) Then
                        Message = "one of the viscosity values is zero."
                    Else

                        Message = Message + vbCrLf & " and one of the viscosity values is zero."
                    End If
                    Exit For

                End If
            Next
            If (Message <> Nothing) Then

                MsgBox(Message)
                Exit Sub
            End If

            ' Until TPF_Calcul_References has run, both fluids use block 1's values. The reference
            ' fluid gets them in Viscosity_SI and Viscosity_Average_SI; the non-reference fluid
            ' only in Viscosity_Average_SI. Each average is rewritten only when it differs.
            If TPF_Simul.BlocTime_EOR Then
                test_algo = RefFluid.Viscosity_SI
                If RefFluid.Viscosity_Average_SI = TPF_flow.BlocTime_9_SI(1) Then
                Else
                    RefFluid.Viscosity_Average_SI = TPF_flow.BlocTime_9_SI(1)
                    RefFluid.Viscosity_SI = TPF_flow.BlocTime_9_SI(1)
                End If

                If NonRefFluid.Viscosity_Average_SI = TPF_flow.BlocTime_10_SI(1) Then
                Else
                    NonRefFluid.Viscosity_Average_SI = TPF_flow.BlocTime_10_SI(1)
                End If
            End If

        End If

        ' This test uses the raw BlocTime_1_SI durations, while the total below is built from the
        ' corrected BlocTime_1_Cor_SI ones.
        For IO1 = 1 To TPF_flow.BlocTime_Nb
            If TPF_flow.BlocTime_1_SI(IO1) < 0.0000000001 Then
                Message = "error: some block times are equal to 0." & vbCrLf & "It may be due to a blanck line or the offset in the BlockTime window."
                MsgBox(Message)
                Exit Sub
            End If
        Next

        ' IO3 is the total corrected duration; for example, blocks of 600, 1200 and 1800 s give
        ' 3600 s.
        Dim IO3 As Double
        IO3 = 0
        For IO1 = 1 To TPF_flow.BlocTime_Nb
            IO3 = IO3 + TPF_flow.BlocTime_1_Cor_SI(IO1)
        Next

        ' When Duration_Cor_From_BT is set, the duration simply becomes that total, so the "must
        ' be smaller" test below cannot fail.
        If TPF_Simul.Duration_Cor_From_BT Then
            TPF_Simul.Duration_Sim_SI = IO3
        End If

        ' Later assignments replace this text, so only the last error found is shown. For example,
        ' a zero total with a 5 s duration ends up reporting the "must be smaller" message
        ' instead.
        If IO3 < 0.0000000001 Then
            Message = "error: the total duration from block times is zero or very small. Please check block times."

        End If

        ' The duration must be positive and no longer than the corrected block total; a 4000 s run
        ' over blocks summing to 3600 s is rejected.
        If TPF_Simul.Duration_Sim_SI > IO3 Then
            Message = "error: the total duration must be smaller or equal to the cumulative time from block times."
        ElseIf TPF_Simul.Duration_Sim_SI < 0.0000000001 Then
            Message = "error: the total duration is zero or very small. Please check its value in the simulation window."

        End If


        If Message <> "" Then
            MsgBox(Message)
            Exit Sub
        End If

        With TPF_flow
            ' Per-type requirements. Gravity needs a non-zero sin(angle) and distinct densities.
            ' Centri needs distinct densities and positive radii. Spontaneous needs capillary
            ' pressure unless gravity acts. The 1e-100 thresholds act as tests for zero.
            Select Case .ExperimentType
                Case "gravity"
                    If Math.Abs(.SinAngle_SI) < 1.0E-100 Then
                        MsgBox("error: gravity displacement needs gravity forces")
                        Exit Sub
                    End If

                    If Math.Abs(RefFluid.Density_SI - NonRefFluid.Density_SI) < 1.0E-100 Then
                        MsgBox("error: densities of the fluids are zero or equal")
                        Exit Sub
                    End If


                Case "centri"

                    If Math.Abs(RefFluid.Density_SI - NonRefFluid.Density_SI) < 1.0E-100 Then
                        MsgBox("error: densities of the fluids are zero or equal")
                        Exit Sub
                    End If

                    ' Radii below 1e-30 m count as zero.
                    If .Centri_RadiusMin_SI < 0.000000000000000000000000000001 Then
                        MsgBox("error: centri radius minimum = 0")
                        Exit Sub
                    End If
                    If .Centri_RadiusMax_SI < 0.000000000000000000000000000001 Then
                        MsgBox("error: centri radius maximum = 0")
                        Exit Sub
                    End If

                Case "spontaneous"

                    ' Without capillary pressure a spontaneous run has to rely on gravity, so a
                    ' horizontal set-up is rejected; vertical ones pass.
                    If TPF_Simul.Pc_Nul Then
                        If .GravityType = "horizontal" Then
                            MsgBox("error: you cannot have spontaneous displacementwithout capillary or gravity forces")
                            Exit Sub
                        End If
                    End If
            End Select

            ' Replaces the "ref" and "nonref" placeholders with the actual fluid names. Later
            ' code, such as the customised and spontaneous set-ups, matches ExitFluid against
            ' RefFluid.Name and NonRefFluid.Name.
            If (.ExitFluid = "ref") Then .ExitFluid = RefFluid.Name
            If (.ExitFluid = "nonref") Then .ExitFluid = NonRefFluid.Name
            ' The two empty cases accept either fluid name; any other value stops validation.
            Select Case .ExitFluid
                Case NonRefFluid.Name
                Case RefFluid.Name
                Case Else
                    MsgBox("error: fluid at exit is not defined")
                    Exit Sub

            End Select
        End With


        ' Reference scales are computed here: after the block-1 viscosity substitution, and before
        ' the density, volume, pressure, rate and time checks that read them.
        Call TPF_Calcul_References()

        ' Restores the reference viscosity saved in test_algo. The change to the non-reference
        ' Viscosity_Average_SI is not undone.
        If TPF_Simul.BlocTime_EOR Then
            RefFluid.Viscosity_SI = test_algo

        End If


        ' Initialise_Vect_Input_temps_Compr divides by ReferenceDensity, so the compressible
        ' solver requires a positive value.
        If TPF_Numerical.Solver = "fully_implicit" Then
            If TwoPhaseFlow.ReferenceDensity < 1.0E-30 Then
                MsgBox("error: the solver is compressible and the reference density is not definedcheck the fluid densities")
                Exit Sub
            End If
        End If

        With TPF_flow
            ' Vertical set-ups: equal densities only raise a warning, but a zero sin(angle) is an
            ' error, since every hydrostatic potential would then be zero.
            Select Case .GravityType
                Case "top", "bottom"
                    If Math.Abs(RefFluid.Density_SI - NonRefFluid.Density_SI) < 1.0E-100 Then
                        MsgBox("warning : you have a vertical experiment and the densities of the fluids are zero or equal")
                    End If
                    If Math.Abs(.SinAngle_SI) < 1.0E-100 Then
                        MsgBox("error : you have a vertical experiment and sin(angle) = 0°;  check value in the window: experiment advanced properties")
                        Exit Sub

                    End If
            End Select
        End With

        ' Each reference scale must exceed 1e-30. Later routines divide by them, for example by
        ' Pref in every boundary series and by Tref in every time target.
        If TwoPhaseFlow.ReferenceVolume < 1.0E-30 Then
            MsgBox("error in reference volume calculation, check sample properties")
            Exit Sub
        End If
        If TwoPhaseFlow.ReferencePressure < 1.0E-30 Then
            MsgBox("error in reference pressure calculation, check sample properties and experiment parameters")
            Exit Sub
        End If
        If TwoPhaseFlow.ReferenceRate < 1.0E-30 Then
            MsgBox("error in reference flow rate calculationcheck sample properties and experiment parameters")
            Exit Sub
        End If
        If TwoPhaseFlow.ReferenceTime < 1.0E-30 Then
            MsgBox("error in reference time calculationcheck sample properties and experiment parameters")
            Exit Sub
        End If


        With TPF_Numerical
            ' The accepted range is 1e-30 < delta_Sat ≤ 0.1. Initialise_Vecteurs copies the value
            ' into TPF_Simul.Delta_Sat_Maille.
            If (.delta_Sat < 1.0E-30) Then
                MsgBox("error in numerical parameters: delta_Sat must be > 10-30")
                Exit Sub
            End If
            If .delta_Sat > 0.1 Then
                MsgBox("error in numerical parameters: delta_Sat must be < 0.1")
                Exit Sub
            End If


            ' For the fully implicit compressible solver, both fluids need a positive density and
            ' each non-gas fluid a positive compressibility. All failures are joined line by line
            ' into one message.
            If .Solver = "fully_implicit" Then

                With RefFluid
                    If .Density_SI < 1.0E-100 Then
                        Message = "error : Solver is fully implicit compressible but the " & .Name & " density is zero"
                    End If
                    ' Gas fluids are exempt from the compressibility test; only the density test
                    ' applies to them.
                    If .Type_Fluid <> "gas" And .Compressibility_SI < 1.0E-100 Then
                        If Message = "" Then
                            Message = "error : Solver is fully implicit compressible but the " & .Name & " compressibility is zero"
                        Else
                            Message = Message + vbCrLf & "error : Solver is fully implicit compressible but the " & .Name & " compressibility is zero"
                        End If
                    End If
                End With

                With NonRefFluid
                    If .Density_SI < 1.0E-100 Then
                        If Message = "" Then
                            Message = "error : Solver is fully implicit compressible but the " & .Name & " density is zero"
                        Else
                            Message = Message + vbCrLf & "error : Solver is fully implicit compressible but the " & .Name & " density is zero"
                        End If
                    End If
                    If .Type_Fluid <> "gas" And .Compressibility_SI < 1.0E-100 Then
                        If Message = "" Then
                            Message = "error : Solver is fully implicit compressible but the " & .Name & " compressibility is zero"
                        Else
                            Message = Message + vbCrLf & "error : Solver is fully implicit compressible but the " & .Name & " compressibility is zero"
                        End If
                    End If
                End With

                If Message <> "" Then
                    MsgBox(Message)
                    Exit Sub
                End If
            End If

            ' Check_dx_min sets NbGrillage to 1 when the current cell count would make the
            ' smallest cell narrower than 1e-8. It also returns the admissible count in
            ' Nmaille_max and the text to show.
            Call Check_dx_min(NbGrillage, Nmaille_max, Message)

            ' The cell count is lowered to the admissible value and the open forms are refreshed,
            ' but loSucces stays False, so the run has to be started again.
            If NbGrillage = 1 Then
                .Nb_Maille = Nmaille_max
                If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then
                    frmTPF_Simulation.Actualise_Frames()
                End If

                If Navigation.Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then
                    TPF_Numerical_Customized.Nb_Maille = TPF_Numerical.Nb_Maille
                    frmTPF_Numerical_Expert.Actualise_Frames()
                End If
                MsgBox(Message)
            Else
                ' Success requires that Check_dx_min left NbGrillage at 0.
                loSucces = True
            End If
        End With

    End Sub
#End Region


#Region "FONCTIONS COMMUNES AUX SIMULATIONS IMPES ET IMPLICITE"


    ''' <summary>
    ''' Builds the run's time sampling and every boundary-condition series sampled on it. It reads
    ''' Tab_Profil, Vect_Entree and Vect_Sortie as sized by Initialise_Vecteurs, and SPc0 as set by
    ''' the capillary-table routines. Steps in order: default step limits, counter reset, normalised
    ''' sample times in VAR_EditPoints(64), hydrostatic potentials, outlet pressures, the
    ''' experiment-specific series, the compressible override, EOR series, and finally the outlet
    ''' saturation clamp.
    ''' </summary>
    Public Sub Initialise_Vect_Input_temps()

        ' Any runtime error in this routine is skipped and execution continues with the next
        ' statement. An out-of-range index or a failed ReDim therefore leaves entries at their
        ' previous values instead of stopping the set-up.
        On Error Resume Next

        Dim i, Ibt, Indice_Vect_Input_temps As Integer
        Dim Xadim As Double
        Dim Tphys, Tpoint, Yphys As Double
        Dim llFlag As Boolean

        Dim Ep_Dt, DtBT As Double
        Dim Nb_par_BT, Nb_temp As Integer
        Dim Pref As Double
        Dim Lref As Double
        Dim P_gravi_In,
            P_gravi_Out As Double
        Dim loInfoProp() As InfoProperties
        Dim loEditPts() As EditPoints


        Cursor.Current = Cursors.WaitCursor


        ' Cached for the hydrostatic potentials further down.
        Pref = TwoPhaseFlow.ReferencePressure
        Lref = TwoPhaseFlow.ReferenceLength


        ' Default limits: Dt_Max = 0.1 × Duration_Cor_SI / Tref, Dt_Init = 0.001 × Dt_Max, Dt_Min
        ' = 1e-6 × Dt_Max. Example: 3600 s with Tref = 10 s gives 36, 0.036 and 3.6e-5 reference
        ' units. Duration_Cor_SI is read here before it is recomputed below, so it holds whatever
        ' value it had before this call; when it is 0 the block is skipped.
        If TPF_Simul.Numerical_Type = "default" And TPF_Simul.Duration_Cor_SI <> 0 Then
            With TPF_Numerical_Default
                .Dt_Max = TPF_Simul.Duration_Cor_SI / TwoPhaseFlow.ReferenceTime * 0.1
                .Dt_Init = 0.001 * .Dt_Max
                .Dt_Min = 0.000001 * .Dt_Max
            End With

            ' Values are copied into TPF_Numerical, and the expert form is refreshed, only when
            ' one of them actually changed.
            If (TPF_Numerical.Dt_Max <> TPF_Numerical_Default.Dt_Max) Or (TPF_Numerical.Dt_Init <> TPF_Numerical_Default.Dt_Init) Or (TPF_Numerical.Dt_Min <> TPF_Numerical_Default.Dt_Min) Then
                TPF_Numerical.Dt_Max = TPF_Numerical_Default.Dt_Max
                TPF_Numerical.Dt_Init = TPF_Numerical_Default.Dt_Init
                TPF_Numerical.Dt_Min = TPF_Numerical_Default.Dt_Min
                If Navigation.Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then
                    frmTPF_Numerical_Expert.Actualise_Frames()
                End If
            End If
        End If

        ' Resets the run clock, the cumulative volumes and the counters so that a repeated run
        ' starts from zero. Dt_Courant and Dt_Ajuste both start at Dt_Init.
        With TPF_Simul
            .Dt_Min = TPF_Numerical.Dt_Min
            .Dt_Max = TPF_Numerical.Dt_Max
            .Dt_Courant = TPF_Numerical.Dt_Init

            .Dt_Ajuste = TPF_Numerical.Dt_Init

            .Result_NbPoints_Acquis = 0

            .Volsorti_RefFluid_SI = 0
            .Volsorti_NonRefFluid_SI = 0

            .Volentre_RefFluid_SI = 0
            .Volentre_NonRefFluid_SI = 0

            .Temps_Courant_Simul = 0

            .Temps_Courant_Reel = 0
            .Premier_Passage = True

            .Duration_Cor_SI = 0

            'Declaration des taille des tableaux

            For Ibt = 1 To TPF_flow.BlocTime_Nb
                ' Duration_Cor_SI becomes the sum of the corrected block durations and is the
                ' divisor for every normalised sample time below.
                .Duration_Cor_SI = .Duration_Cor_SI + TPF_flow.BlocTime_1_Cor_SI(Ibt)
            Next

            ' Samples per block follow the richer of the two corrected data sets, pressure or
            ' rate, spread over the blocks. For example, 1000 pressure points over 4 blocks give
            ' 250. Anything below 101 is raised to 101.
            If TPF_flow.Cor_NbPoints_Pressure > TPF_flow.Cor_NbPoints_QVol Then
                .Vect_Input_Time_Nb_par_BT = TPF_flow.Cor_NbPoints_Pressure / TPF_flow.BlocTime_Nb
            Else
                .Vect_Input_Time_Nb_par_BT = TPF_flow.Cor_NbPoints_QVol / TPF_flow.BlocTime_Nb
            End If

            If .Vect_Input_Time_Nb_par_BT < 101 Then
                .Vect_Input_Time_Nb_par_BT = 101
            End If

            ' Nb_par_BT keeps the per-block sample count. The stored count is one higher, to
            ' cover the extra point placed just after each block start.
            Nb_par_BT = .Vect_Input_Time_Nb_par_BT

            .Vect_Input_Time_Nb_par_BT = .Vect_Input_Time_Nb_par_BT + 1

            Nb_temp = TPF_flow.BlocTime_Nb
            ' With no blocks nothing is sampled, and the series keep their previous sizes.
            If Nb_temp = 0 Then
                Exit Sub
            End If

            'Calcul des differents temps (pour le calcul simul)
            Tphys = 0
            ' Ep_Dt is the 1e-4 s offset of the extra point placed just after each block start.
            Ep_Dt = 0.0001

            ' Every Xadim below divides by this total, so a near-zero total makes the routine
            ' leave before building anything.
            If .Duration_Cor_SI < 0.0000000001 Then
                Exit Sub
            End If

            ' Rows of Values_SI: 1 holds the normalised time, 2 the running point index, 3 the
            ' block number. The point index is the last dimension because ReDim Preserve can only
            ' grow that one.
            ReDim VAR_EditPoints(64).Values_SI(3, Nb_par_BT * Nb_temp)
            Indice_Vect_Input_temps = 0

            For Ibt = 1 To Nb_temp

                DtBT = TPF_flow.BlocTime_1_Cor_SI(Ibt)
                ' Blocks shorter than 0.001 s get no samples. The jump to suite still adds their
                ' duration to Tphys, so later blocks keep their true start times.
                If DtBT < 0.001 Then GoTo suite
                For i = 1 To Nb_par_BT
                    Indice_Vect_Input_temps = Indice_Vect_Input_temps + 1
                    ' Samples start at the block start and stop one step short of its end. For
                    ' example, a 100 s block starting at 0 with Nb_par_BT = 101 gets points at 0,
                    ' 0.990, … 99.01 s.
                    Tpoint = Tphys + (DtBT) * (i - 1) / Nb_par_BT
                    Xadim = (Tpoint) / .Duration_Cor_SI

                    ' The array grows by one point at a time, so its final size always equals the
                    ' number of points written.
                    ReDim Preserve VAR_EditPoints(64).Values_SI(3, Indice_Vect_Input_temps)
                    VAR_EditPoints(64).Values_SI(1, Indice_Vect_Input_temps) = Xadim
                    VAR_EditPoints(64).Values_SI(2, Indice_Vect_Input_temps) = Indice_Vect_Input_temps
                    VAR_EditPoints(64).Values_SI(3, Indice_Vect_Input_temps) = Ibt

                    ' Each kept block therefore contributes Nb_par_BT + 1 points: its start, plus
                    ' a second point Ep_Dt later, which puts two close samples at every block
                    ' start.
                    If i = 1 Then
                        Indice_Vect_Input_temps = Indice_Vect_Input_temps + 1
                        Tpoint = Tpoint + Ep_Dt
                        Xadim = Tpoint / .Duration_Cor_SI

                        ReDim Preserve VAR_EditPoints(64).Values_SI(3, Indice_Vect_Input_temps)
                        VAR_EditPoints(64).Values_SI(1, Indice_Vect_Input_temps) = Xadim
                        VAR_EditPoints(64).Values_SI(2, Indice_Vect_Input_temps) = Indice_Vect_Input_temps
                        VAR_EditPoints(64).Values_SI(3, Indice_Vect_Input_temps) = Ibt

                    End If
                Next i
suite:
                Tphys = Tphys + (DtBT)
            Next Ibt

            ' A closing point at normalised time 1 ends the series; its block column keeps the 0
            ' left by ReDim Preserve. Example: two kept blocks with 101 samples each give 2 × 102
            ' + 1 = 205 points.
            Indice_Vect_Input_temps = Indice_Vect_Input_temps + 1
            Xadim = 1
            ReDim Preserve VAR_EditPoints(64).Values_SI(3, Indice_Vect_Input_temps)
            VAR_EditPoints(64).Values_SI(1, Indice_Vect_Input_temps) = Xadim
            VAR_EditPoints(64).Values_SI(2, Indice_Vect_Input_temps) = Indice_Vect_Input_temps
            ' NbPoints and Vect_Input_Time_Nb_total both hold the final count, and every series
            ' below is sized from it.
            VAR_EditPoints(64).NbPoints = Indice_Vect_Input_temps
            .Vect_Input_Time_Nb_total = Indice_Vect_Input_temps
            ' Indice must point at slot 64 before the refresh, so that the new sample points are
            ' the ones processed.
            Indice = 64
            Call GEN_Actualise_EditPoints_Sans_datapoints()


            'initialisation des vecteurs de sortie pc and Pext
            Nb_temp = .Vect_Input_Time_Nb_total

            ' Every series is sized to the total point count and used from index 1; index 0 stays
            ' unused.
            ReDim .Vect_Input_Time_Pext_In(Nb_temp)
            ReDim .Vect_Input_Time_Pext_Out(Nb_temp)
            ReDim .Vect_input_time_Pext_hybrid_r_out(Nb_temp)
            ReDim .Vect_input_time_Pext_hybrid_n_out(Nb_temp)

            ReDim .Vect_Input_Time_QRef_In(Nb_temp)
            ReDim .Vect_Input_Time_QNonRef_In(Nb_temp)


            ReDim .Vect_Input_Time_Potential_Ref(Nb_temp)
            ReDim .Vect_Input_Time_Potential_NonRef(Nb_temp)

            P_gravi_In = 0
            P_gravi_Out = 0


            ' Hydrostatic potentials in reference-pressure units: 9.81 × sin(angle) × density ×
            ' Lref / Pref, positive for "top", negative for "bottom" and 0 otherwise. Example: sin
            ' 1, density 1000, Lref 0.05 m and Pref 1e5 Pa give 0.004905.
            Select Case TPF_flow.GravityType
                Case "top"
                    P_gravi_In = 9.81 * TPF_flow.SinAngle_SI * RefFluid.Density_SI * Lref / Pref
                    P_gravi_Out = 9.81 * TPF_flow.SinAngle_SI * NonRefFluid.Density_SI * Lref / Pref
                Case "bottom"
                    P_gravi_In = -9.81 * TPF_flow.SinAngle_SI * RefFluid.Density_SI * Lref / Pref
                    P_gravi_Out = -9.81 * TPF_flow.SinAngle_SI * NonRefFluid.Density_SI * Lref / Pref
            End Select

            ' Potentials are constant in time here. The centri set-up and the compressible
            ' override replace these values later.
            For i = 1 To Nb_temp

                .Vect_Input_Time_Potential_Ref(i) = P_gravi_In
                .Vect_Input_Time_Potential_NonRef(i) = P_gravi_Out
            Next
            ' In the boundary vectors and in every profile cell, slot 5 takes the non-reference
            ' potential and slot 6 the reference one. Tab_Profil must already be sized to
            ' Nb_Mailles cells.
            .Vect_Entree(5) = P_gravi_Out
            .Vect_Entree(6) = P_gravi_In
            For i = 1 To .Nb_Mailles
                .Tab_Profil(5, i) = P_gravi_Out
                .Tab_Profil(6, i) = P_gravi_In
            Next

            .Vect_Sortie(5) = P_gravi_Out
            .Vect_Sortie(6) = P_gravi_In

            'initialisation vecteurs entrée
            Call Initialise_Vect_Input_temps_Edit_Temporaire(loInfoProp, loEditPts, "Calcul_Edit")


            'initialisation Pext
            If TPF_flow.ExperimentType <> "centri" Then
                ' Outlet pressure series for every experiment type except centri, which fills its
                ' own in Initialise_Vect_Input_temps_Centri. In hybrid mode both outlet pressures
                ' are constants divided by Pref. Otherwise the single outlet pressure is either a
                ' constant or the fit at slot 66, evaluated at each normalised sample time.
                Select Case TPF_flow.ExperimentSousType_Out
                    Case "hybrid"
                        Nb_temp = .Vect_Input_Time_Nb_total
                        For i = 1 To Nb_temp
                            Xadim = VAR_EditPoints(64).Values_SI(1, i)
                            Yphys = TPF_flow.ExternalPressure_hybrid_r_SI
                            ' llFlag is forced to True, so the constant is always stored.
                            llFlag = True

                            If llFlag = True Then .Vect_input_time_Pext_hybrid_r_out(i) = Yphys / Pref
                            Yphys = TPF_flow.ExternalPressure_hybrid_n_SI
                            llFlag = True

                            If llFlag = True Then .Vect_input_time_Pext_hybrid_n_out(i) = Yphys / Pref

                        Next
                    Case Else
                        Nb_temp = .Vect_Input_Time_Nb_total
                        For i = 1 To Nb_temp
                            Xadim = VAR_EditPoints(64).Values_SI(1, i)
                            If TPF_flow.ExternalPressure_Constant Then
                                Yphys = TPF_flow.ExternalPressure_SI
                                llFlag = True
                            Else
                                Indice = 66
                                Call Calcul_Analytical(Xadim, Yphys, llFlag)

                            End If
                            ' When the fit fails, the entry keeps the 0 left by the ReDim above.
                            If llFlag = True Then .Vect_Input_Time_Pext_Out(i) = Yphys / Pref

                        Next

                End Select
            End If

            ' Each experiment routine sets the mesh, inlet and outlet types and fills its own
            ' input series. An unknown type clears Navigation.Flag_Succes and leaves before the
            ' compressible, EOR and clamp steps.
            Select Case TPF_flow.ExperimentType
                Case "customized"
                    Call Initialise_Vect_Input_temps_Customized()
                Case "KrSS"
                    Call Initialise_Vect_Input_temps_KrSS()
                Case "KrUSS"
                    Call Initialise_Vect_Input_temps_KrUSS()
                Case "SDM_Pos"
                    Call Initialise_Vect_Input_temps_SDM_Pos()
                Case "SDM_Neg"
                    Call Initialise_Vect_Input_temps_SDM_neg()
                Case "spontaneous"
                    Call Initialise_Vect_Input_temps_Spontaneous()
                Case "gravity"
                    Call Initialise_Vect_Input_temps_Gravity()
                Case "centri"
                    Call Initialise_Vect_Input_temps_Centri()
                Case "PorousPlate"
                    Call Initialise_Vect_Input_temps_PorousPlate()
                Case Else
                    MsgBox("type of experiment non implemented")
                    Navigation.Flag_Succes = False
                    Exit Sub
            End Select


            'initialisation vecteurs entrée corection TP

            Select Case TPF_Numerical.Solver
                ' For the compressible solver, Initialise_Vect_Input_temps_Compr overwrites both
                ' potential series with acceleration ratios, replacing the values computed above.
                Case "fully_implicit"
                    TPF_Simul.Breakthrough = False
                    Call Initialise_Vect_Input_temps_Compr()
            End Select

            ' Second half of the pair started before the outlet-pressure loop: Reload_Edit
            ' restores the fit settings that Calcul_Edit had switched for the centri speed fit.
            Call Initialise_Vect_Input_temps_Edit_Temporaire(loInfoProp, loEditPts, "Reload_Edit")

            If TPF_EOR.Simul_EOR Then
                Call TPF_EOR_Initialise_Vect_Input_temps()
            End If

            'sortie contact avec potentiel nul

            With TPF_Simul
                ' Outlet clamp: for SL_n outlets the saturation may not exceed SPc0, and for SL_r
                ' outlets it may not fall below it; any clamp sets Breakthrough. Example: SPc0 =
                ' 0.3 and an outlet saturation of 0.45 with "SL_n-BFr0" set the saturation to 0.3
                ' and Breakthrough to True.
                .Breakthrough = False
                Select Case .Sortie_Type
                    Case "SL_n", "SL_n-BFr0"
                        If .Vect_Sortie(TPF_Var.Sat) > .SPc0 Then
                            .Vect_Sortie(TPF_Var.Sat) = .SPc0
                            .Breakthrough = True
                        End If
                    Case "SL_r", "SL_r-BFn0"
                        If .Vect_Sortie(TPF_Var.Sat) < .SPc0 Then
                            .Vect_Sortie(TPF_Var.Sat) = .SPc0
                            .Breakthrough = True
                        End If
                End Select
            End With


        End With

    End Sub

    ''' <summary>
    ''' Centri set-up: mesh CC0, inlet and outlet types chosen by displacement type, inlet and
    ''' outlet pressures from fits 65 and 66, and both potential series proportional to the square
    ''' of fit 67. Unlike the customised and steady-state routines, sample times go through
    ''' GEN_Calcul_XAdim before each fit evaluation. Navigation.Flag_Succes is always set at the
    ''' end.
    ''' </summary>
    Private Sub Initialise_Vect_Input_temps_Centri()

        Dim Nb_temp As Integer
        Dim i As Integer
        Dim Potential_Factor_Ref, Potential_Factor_NonRef As Double
        Dim Tphys, Xadim, LocaValue As Double
        Dim llFlag As Boolean

        Cursor.Current = Cursors.WaitCursor

        With TPF_Simul
            Nb_temp = .Vect_Input_Time_Nb_total
            .Maille_Type = "CC0"
            ' Only the injection-rate series of the fluid that is not pressure-driven is cleared,
            ' to zeros, by its ReDim. An unlisted displacement type leaves all types unchanged.
            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    .Entree_Type = "E_PnQr0"
                    .Sortie_Type = "SL_n"
                    ReDim .Vect_Input_Time_QRef_In(Nb_temp)
                Case "imbibition"
                    .Entree_Type = "E_Qn0Pr"
                    .Sortie_Type = "SL_r"
                    ReDim .Vect_Input_Time_QNonRef_In(Nb_temp)
            End Select

            ' Implicit solvers get the suffixed outlet types "SL_n-BFr0" and "SL_r-BFn0", which
            ' the clamp at the end of Initialise_Vect_Input_temps also recognises.
            Select Case TPF_Numerical.Solver
                Case "fully_implicit_incomp", "fully_implicit"
                    If .Sortie_Type = "SL_n" Then
                        .Sortie_Type = .Sortie_Type & "-BFr0"
                    Else
                        .Sortie_Type = .Sortie_Type & "-BFn0"
                    End If
            End Select

            For i = 1 To Nb_temp
                Indice = 66
                ' Sample times are turned back into seconds and then converted with
                ' GEN_Calcul_XAdim. Indice is set first, so both calls see the same slot.
                Tphys = VAR_EditPoints(64).Values_SI(1, i) * .Duration_Cor_SI
                Xadim = GEN_Calcul_XAdim(Tphys)
                Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                ' A failed evaluation leaves the entry at its previous value.
                If llFlag Then .Vect_Input_Time_Pext_Out(i) = LocaValue / TwoPhaseFlow.ReferencePressure


                Indice = 65
                Tphys = VAR_EditPoints(64).Values_SI(1, i) * .Duration_Cor_SI
                Xadim = GEN_Calcul_XAdim(Tphys)
                Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                If llFlag Then .Vect_Input_Time_Pext_In(i) = LocaValue / TwoPhaseFlow.ReferencePressure

            Next i

            ' Clears the hydrostatic potentials set by the caller before the centrifugal values
            ' are written.
            ReDim .Vect_Input_Time_Potential_Ref(Nb_temp)
            ReDim .Vect_Input_Time_Potential_NonRef(Nb_temp)

            ' The factor is density × Lref / Pref, negated for "bottom", then multiplied by the
            ' square of fit 67. Example: density 1000, Lref 0.05 m and Pref 1e5 Pa give 5e-4, and
            ' a fit value of 100 then gives a potential of 5.
            Potential_Factor_Ref = (RefFluid.Density_SI * (TwoPhaseFlow.ReferenceLength) / TwoPhaseFlow.ReferencePressure)
            Potential_Factor_NonRef = (NonRefFluid.Density_SI * (TwoPhaseFlow.ReferenceLength) / TwoPhaseFlow.ReferencePressure)
            If TPF_flow.CentriType = "bottom" Then
                Potential_Factor_Ref = -Potential_Factor_Ref
                Potential_Factor_NonRef = -Potential_Factor_NonRef
            End If

            For i = 1 To Nb_temp
                Indice = 67
                Tphys = VAR_EditPoints(64).Values_SI(1, i) * .Duration_Cor_SI
                Xadim = GEN_Calcul_XAdim(Tphys)
                Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                If llFlag Then
                    .Vect_Input_Time_Potential_Ref(i) = Potential_Factor_Ref * LocaValue ^ 2
                    .Vect_Input_Time_Potential_NonRef(i) = Potential_Factor_NonRef * LocaValue ^ 2
                End If

            Next i
            Navigation.Flag_Succes = True
        End With

    End Sub

    ''' <summary>
    ''' For the compressible solver, replaces both potential series with the same dimensionless
    ''' acceleration: the field divided by Pref / Lref / ReferenceDensity. Example: Pref 1e5 Pa,
    ''' Lref 0.05 m and density 1000 give a reference acceleration of 2000; gravity with sin 1 then
    ''' gives 9.81 / 2000 = 0.004905.
    ''' </summary>
    Private Sub Initialise_Vect_Input_temps_Compr()

        Dim Nb_temp As Integer
        Dim i As Integer
        Dim Reference_Acceleration As Double
        Dim Tphys, Xadim, LocaValue As Double
        Dim llFlag As Boolean

        Cursor.Current = Cursors.WaitCursor


        Reference_Acceleration = (TwoPhaseFlow.ReferencePressure / TwoPhaseFlow.ReferenceLength) / TwoPhaseFlow.ReferenceDensity

        With TPF_Simul
            Nb_temp = .Vect_Input_Time_Nb_total

            Select Case TPF_flow.ExperimentType
                Case "centri"
                    ' Only "top" and "bottom" are handled, and "bottom" flips the sign. Any other
                    ' value leaves without touching the series or Navigation.Flag_Succes.
                    Select Case TPF_flow.CentriType

                        Case "top"

                        Case "bottom"
                            Reference_Acceleration = -Reference_Acceleration

                        Case Else
                            Exit Sub
                    End Select

                    For i = 1 To Nb_temp
                        Indice = 67
                        Tphys = VAR_EditPoints(64).Values_SI(1, i) * .Duration_Cor_SI
                        Xadim = GEN_Calcul_XAdim(Tphys)
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                        If llFlag Then
                            ' The square of fit 67 over the reference acceleration, identical for
                            ' both fluids.
                            .Vect_Input_Time_Potential_Ref(i) = LocaValue ^ 2 / Reference_Acceleration
                            .Vect_Input_Time_Potential_NonRef(i) = LocaValue ^ 2 / Reference_Acceleration
                        End If

                    Next i

                Case Else
                    ' Outside centri, horizontal and other gravity types leave the potentials as
                    ' the caller set them, which is zero for those types.
                    Select Case TPF_flow.GravityType

                        Case "top"

                        Case "bottom"
                            Reference_Acceleration = -Reference_Acceleration

                        Case Else
                            Exit Sub
                    End Select

                    For i = 1 To Nb_temp
                        ' Constant over time: 9.81 × sin(angle) / reference acceleration.
                        .Vect_Input_Time_Potential_Ref(i) = (9.81 * (TPF_flow.SinAngle_SI)) / Reference_Acceleration
                        .Vect_Input_Time_Potential_NonRef(i) = (9.81 * (TPF_flow.SinAngle_SI)) / Reference_Acceleration

                    Next i


            End Select

            Navigation.Flag_Succes = True
        End With
    End Sub

    ''' <summary>
    ''' Customised experiment: mesh CCnr, inlet series chosen by ExperimentSousType_In and outlet
    ''' type by ExperimentSousType_Out. Fit slot 17 feeds the non-reference injection rate, 16 the
    ''' reference rate and 65 the inlet pressure. Each is evaluated at the normalised sample time
    ''' and divided by its reference scale.
    ''' </summary>
    Private Sub Initialise_Vect_Input_temps_Customized()
        'initialisation des vecteurs de sortie Qext_vol, Qext_in et Qext_out

        Dim Nb_temp As Integer
        Dim i As Integer
        Dim Qvol_ref As Double
        Dim Pext_ref As Double
        Dim Xadim, LocaValue As Double
        Dim llFlag As Boolean

        Qvol_ref = TwoPhaseFlow.ReferenceRate
        Pext_ref = TwoPhaseFlow.ReferencePressure

        With TPF_Simul
            Nb_temp = .Vect_Input_Time_Nb_total

            .Maille_Type = "CCnr"
            Select Case TPF_flow.ExperimentSousType_In
                Case "QnQr"
                    .Entree_Type = "E_QnQr"
                    For i = 1 To Nb_temp
                        ' Normalised sample times are passed to the fit directly, with no
                        ' GEN_Calcul_XAdim step.
                        Xadim = VAR_EditPoints(64).Values_SI(1, i)
                        Indice = 17
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)

                        If llFlag Then .Vect_Input_Time_QNonRef_In(i) = LocaValue / Qvol_ref

                        Indice = 16
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                        If llFlag Then .Vect_Input_Time_QRef_In(i) = LocaValue / Qvol_ref
                    Next i
                Case "QnPr"
                    .Entree_Type = "E_QnPr"
                    For i = 1 To Nb_temp
                        Xadim = VAR_EditPoints(64).Values_SI(1, i)
                        Indice = 65
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                        If llFlag Then .Vect_Input_Time_Pext_In(i) = LocaValue / Pext_ref


                        Indice = 17
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)

                        If llFlag Then .Vect_Input_Time_QNonRef_In(i) = LocaValue / Qvol_ref
                    Next
                Case "PnQr"
                    .Entree_Type = "E_PnQr"
                    For i = 1 To Nb_temp
                        Xadim = VAR_EditPoints(64).Values_SI(1, i)
                        Indice = 65
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                        If llFlag Then .Vect_Input_Time_Pext_In(i) = LocaValue / Pext_ref


                        Indice = 16
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)

                        If llFlag Then .Vect_Input_Time_QRef_In(i) = LocaValue / Qvol_ref
                    Next

            End Select

            ' Free-surface outlets take their type from the exit fluid and, for implicit solvers,
            ' the same -BFr0/-BFn0 suffixes as in the centri routine. An undefined exit fluid
            ' leaves before Flag_Succes is set.
            Select Case TPF_flow.ExperimentSousType_Out
                Case "hybrid"
                    .Sortie_Type = "hybrid"
                Case "FreeSurface"
                    Select Case TPF_flow.ExitFluid
                        Case RefFluid.Name
                            .Sortie_Type = "SL_r"
                        Case NonRefFluid.Name
                            .Sortie_Type = "SL_n"
                        Case Else
                            MsgBox("error in output CL, you must specify a fluid at exit")
                            Exit Sub
                    End Select

                    Select Case TPF_Numerical.Solver
                        Case "fully_implicit_incomp", "fully_implicit"
                            If .Sortie_Type = "SL_n" Then
                                .Sortie_Type = .Sortie_Type & "-BFr0"
                            Else
                                .Sortie_Type = .Sortie_Type & "-BFn0"
                            End If
                    End Select
                ' Pressure-or-rate outlets map to fixed types. An unlisted outlet subtype leaves
                ' Sortie_Type unchanged.
                Case "PnQr"
                    .Sortie_Type = "PnQr0"
                Case "QnPr"
                    .Sortie_Type = "Qn0Pr"
            End Select

        End With
        Navigation.Flag_Succes = True
    End Sub
    ''' <summary>
    ''' Temporarily switches the centri speed fit at slot 67 onto its corrected points, and later
    ''' restores it; only centri with Centri_Speed_From_Data False does anything. "Calcul_Edit"
    ''' snapshots VAR_InfoProperties(67) into loInfoProp(0), rebuilds the fit linearly from
    ''' VAR_EditPoints_Cor(67) after TPF_Calcul_Omega_from_bloctimes, then puts both edit-point
    ''' arrays back. "Reload_Edit" copies the snapshot back and refits. Callers must pass the same
    ''' arrays to both calls, in that order. Indice is restored on every path.
    ''' </summary>
    Private Sub Initialise_Vect_Input_temps_Edit_Temporaire(ByRef loInfoProp() As InfoProperties, ByRef loEditPts() As EditPoints, ByRef WhatToDo As String)

        Dim lnNumeroFitSauvegarde As Integer

        ' A single-element list of slots; the value 0 means no slot needs processing.
        Dim loTableauFitTemporaire(0) As Integer
        Dim liIndiceFit As Integer

        lnNumeroFitSauvegarde = Indice
        loTableauFitTemporaire(0) = 0

        Select Case TPF_flow.ExperimentType

            Case "centri"
                If TPF_flow.Centri_Speed_From_Data = False Then
                    Select Case WhatToDo
                        Case "Reload_Edit"
                            VAR_InfoProperties(67) = loInfoProp(0)

                            Indice = 67

                            Call GEN_CalculFit_Fit()

                        Case "Calcul_Edit"
                            ' Fills the slot list and the snapshot arrays. loEditPts gets two
                            ' elements, one for the edit points and one for the corrected ones.
                            ReDim loTableauFitTemporaire(0)
                            ReDim loInfoProp(0)
                            ReDim loEditPts(1)
                            loTableauFitTemporaire(0) = 67

                            loInfoProp(0) = VAR_InfoProperties(67)


                    End Select
                End If

            Case Else
                GoTo suite

        End Select
        ' Reload_Edit leaves the list at 0, so only Calcul_Edit reaches the loop.
        If loTableauFitTemporaire(0) = 0 Then
        Else
            For Each liIndiceFit In loTableauFitTemporaire
                Indice = liIndiceFit
                ' Slots without data points are left alone.
                If VAR_DataPoints(Indice).NbPoints > 0 Then
                    loEditPts(0) = VAR_EditPoints(Indice)
                    loEditPts(1) = VAR_EditPoints_Cor(Indice)
                    Select Case Indice
                        Case 67
                            Call TPF_Calcul_Omega_from_bloctimes()
                    End Select

                    ' The refresh runs while the corrected clone is in place, so the fit is
                    ' rebuilt from corrected points. Restoring the saved clones afterwards leaves
                    ' the edit points unchanged, while VAR_InfoProperties keeps the linear type
                    ' until Reload_Edit.
                    VAR_EditPoints(Indice) = VAR_EditPoints_Cor(Indice).Clone
                    VAR_InfoProperties(Indice).Analytical_Type = "linear"
                    Call GEN_Actualise_EditPoints_Sans_datapoints()


                    VAR_EditPoints(Indice) = loEditPts(0).Clone
                    VAR_EditPoints_Cor(Indice) = loEditPts(1).Clone
                End If
            Next
        End If
suite:
        ' The jump taken for other experiment types lands here too, so Indice is always restored.
        Indice = lnNumeroFitSauvegarde

    End Sub

    ''' <summary>
    ''' Gravity experiment with mesh CC0. Drainage imposes the inlet pressure from fit 65 with zero
    ''' reference inflow and an outlet of type Qn0Pr. Imbibition imposes the inlet pressure with
    ''' zero non-reference inflow and outlet PnQr0. Any other displacement type sets no types but
    ''' still reports success.
    ''' </summary>
    Private Sub Initialise_Vect_Input_temps_Gravity()

        Dim Nb_temp As Integer
        Dim i As Integer
        Dim Qvol_ref As Double
        Dim Pref As Double
        Dim Xadim, LocaValue As Double
        Dim llFlag As Boolean


        Qvol_ref = TwoPhaseFlow.ReferenceRate
        Pref = TwoPhaseFlow.ReferencePressure

        With TPF_Simul
            Nb_temp = .Vect_Input_Time_Nb_total
            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    .Entree_Type = "E_PnQr0"
                    .Maille_Type = "CC0"
                    .Sortie_Type = "Qn0Pr"

                    For i = 1 To Nb_temp
                        Xadim = VAR_EditPoints(64).Values_SI(1, i)
                        Indice = 65
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                        If llFlag Then .Vect_Input_Time_Pext_In(i) = LocaValue / Pref
                        .Vect_Input_Time_QRef_In(i) = 0

                    Next


                Case "imbibition"
                    .Entree_Type = "E_Qn0Pr"
                    .Maille_Type = "CC0"
                    .Sortie_Type = "PnQr0"


                    For i = 1 To Nb_temp
                        Xadim = VAR_EditPoints(64).Values_SI(1, i)
                        Indice = 65
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                        If llFlag Then .Vect_Input_Time_Pext_In(i) = LocaValue / Pref
                        .Vect_Input_Time_QNonRef_In(i) = 0
                    Next
            End Select
            Navigation.Flag_Succes = True

        End With
    End Sub
    ''' <summary>
    ''' Steady-state relative-permeability set-up: mesh CC0, inlet series by subtype from fits 16,
    ''' 17 and 65, and outlet SL_r for drainage or SL_n for imbibition. Unlike the centri and
    ''' customised routines, no -BFr0/-BFn0 suffix is added for implicit solvers.
    ''' </summary>
    Private Sub Initialise_Vect_Input_temps_KrSS()
        'initialisation des vecteurs de sortie Qext_vol, Qext_in et Qext_out

        Dim Nb_temp As Integer
        Dim i As Integer
        Dim Qvol_ref As Double
        Dim Pext_ref As Double
        Dim Xadim, QRef_Value, LocaValue As Double
        Dim llFlag As Boolean
        Dim QNonRef_Value As Double


        Qvol_ref = TwoPhaseFlow.ReferenceRate
        Pext_ref = TwoPhaseFlow.ReferencePressure

        With TPF_Simul
            Nb_temp = .Vect_Input_Time_Nb_total

            .Maille_Type = "CC0"

            Select Case TPF_flow.ExperimentSousType_In
                Case "QnQr"
                    .Entree_Type = "E_QnQr"
                    For i = 1 To Nb_temp
                        Xadim = VAR_EditPoints(64).Values_SI(1, i)
                        Indice = 17
                        Call Calcul_Analytical(Xadim, QNonRef_Value, llFlag)

                        If llFlag Then .Vect_Input_Time_QNonRef_In(i) = QNonRef_Value / Qvol_ref

                        Indice = 16
                        Call Calcul_Analytical(Xadim, QRef_Value, llFlag)
                        If llFlag Then .Vect_Input_Time_QRef_In(i) = QRef_Value / Qvol_ref
                    Next i
                Case "PnQr"
                    .Entree_Type = "E_PnQr"
                    For i = 1 To Nb_temp
                        Xadim = VAR_EditPoints(64).Values_SI(1, i)
                        Indice = 65
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                        If llFlag Then .Vect_Input_Time_Pext_In(i) = LocaValue / Pext_ref


                        Indice = 16
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)

                        If llFlag Then .Vect_Input_Time_QRef_In(i) = LocaValue / Qvol_ref
                    Next
                Case "QnPr"
                    .Entree_Type = "E_QnPr"
                    For i = 1 To Nb_temp
                        Xadim = VAR_EditPoints(64).Values_SI(1, i)
                        Indice = 17
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)

                        If llFlag Then .Vect_Input_Time_QNonRef_In(i) = LocaValue / Qvol_ref

                        Indice = 65
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                        If llFlag Then .Vect_Input_Time_Pext_In(i) = LocaValue / Pext_ref

                    Next i
            End Select

            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    .Sortie_Type = "SL_r"
                Case "imbibition"
                    .Sortie_Type = "SL_n"
            End Select


            Navigation.Flag_Succes = True
        End With
    End Sub
    ''' <summary>
    ''' Unsteady-state set-up: one fluid is injected by rate (QnQr) or by pressure (PnQr and QnPr
    ''' share a branch), and the other's injection is zero. The outlet is SL_r for drainage and SL_n
    ''' for imbibition. The "Drainage" labels also match "drainage" because Option Compare Text
    ''' makes Select Case case-insensitive. This routine never sets Navigation.Flag_Succes;
    ''' undefined types only show a message.
    ''' </summary>
    Private Sub Initialise_Vect_Input_temps_KrUSS()
        'initialisation des vecteurs de sortie Qext_vol, Qext_in et Qext_out

        Dim Nb_temp As Integer
        Dim i As Integer
        Dim Qvol_ref As Double
        Dim Pext_ref As Double
        Dim Xadim, LocaValue As Double
        Dim llFlag As Boolean


        Qvol_ref = TwoPhaseFlow.ReferenceRate
        Pext_ref = TwoPhaseFlow.ReferencePressure

        With TPF_Simul
            Nb_temp = .Vect_Input_Time_Nb_total

            Select Case TPF_flow.ExperimentSousType_In
                Case "QnQr"
                    Select Case TPF_flow.DisplacementType
                        Case "Drainage"
                            .Entree_Type = "E_QnQr0"
                            .Maille_Type = "CC0"
                            .Sortie_Type = "SL_r"
                            For i = 1 To Nb_temp
                                Xadim = VAR_EditPoints(64).Values_SI(1, i)
                                Indice = 17
                                Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                                If llFlag Then .Vect_Input_Time_QNonRef_In(i) = LocaValue / Qvol_ref
                                .Vect_Input_Time_QRef_In(i) = 0
                            Next

                        Case "imbibition"
                            .Entree_Type = "E_Qn0Qr"
                            .Maille_Type = "CC0"
                            .Sortie_Type = "SL_n"
                            For i = 1 To Nb_temp
                                Xadim = VAR_EditPoints(64).Values_SI(1, i)
                                Indice = 16
                                Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                                If llFlag Then .Vect_Input_Time_QRef_In(i) = LocaValue / Qvol_ref
                                .Vect_Input_Time_QNonRef_In(i) = 0
                            Next
                        Case Else
                            MsgBox("imbibition or drainage is not defined")
                    End Select

                ' Both pressure subtypes take the inlet pressure from fit 65; which of the two it
                ' is does not change the series built.
                Case "PnQr", "QnPr"

                    Select Case TPF_flow.DisplacementType
                        Case "Drainage"
                            .Entree_Type = "E_PnQr0"
                            .Maille_Type = "CC0"
                            .Sortie_Type = "SL_r"
                            For i = 1 To Nb_temp
                                Xadim = VAR_EditPoints(64).Values_SI(1, i)
                                Indice = 65
                                Call Calcul_Analytical(Xadim, LocaValue, llFlag)


                                If llFlag Then .Vect_Input_Time_Pext_In(i) = LocaValue / Pext_ref
                                .Vect_Input_Time_QRef_In(i) = 0
                            Next

                        Case "imbibition"
                            .Entree_Type = "E_Qn0Pr"
                            .Maille_Type = "CC0"
                            .Sortie_Type = "SL_n"

                            For i = 1 To Nb_temp
                                Xadim = VAR_EditPoints(64).Values_SI(1, i)
                                Indice = 65
                                Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                                If llFlag Then .Vect_Input_Time_Pext_In(i) = LocaValue / Pext_ref

                                .Vect_Input_Time_QNonRef_In(i) = 0
                            Next
                        Case Else
                            MsgBox("error in output CL, cycle not working")
                    End Select
                Case Else
                    MsgBox("error: type of injection (constant pressure or rate) is not defined")
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Porous-plate set-up, with the same logic as the gravity one: inlet pressure from fit 65,
    ''' zero inflow of the other fluid, and an outlet of type Qn0Pr for drainage and PnQr0 for
    ''' imbibition.
    ''' </summary>
    Private Sub Initialise_Vect_Input_temps_PorousPlate()
        'initialisation des vecteurs de sortie Qext_vol, Qext_in et Qext_out

        Dim Nb_temp As Integer
        Dim i As Integer
        Dim Qvol_ref As Double
        Dim Pref As Double
        Dim Xadim, LocaValue As Double
        Dim llFlag As Boolean


        Qvol_ref = TwoPhaseFlow.ReferenceRate
        Pref = TwoPhaseFlow.ReferencePressure

        With TPF_Simul
            Nb_temp = .Vect_Input_Time_Nb_total
            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    .Entree_Type = "E_PnQr0"
                    .Maille_Type = "CC0"
                    .Sortie_Type = "Qn0Pr"

                    For i = 1 To Nb_temp
                        Xadim = VAR_EditPoints(64).Values_SI(1, i)
                        Indice = 65
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                        If llFlag Then .Vect_Input_Time_Pext_In(i) = LocaValue / Pref
                        .Vect_Input_Time_QRef_In(i) = 0

                    Next


                Case "imbibition"
                    .Entree_Type = "E_Qn0Pr"
                    .Maille_Type = "CC0"
                    .Sortie_Type = "PnQr0"


                    For i = 1 To Nb_temp
                        Xadim = VAR_EditPoints(64).Values_SI(1, i)
                        Indice = 65
                        Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                        If llFlag Then .Vect_Input_Time_Pext_In(i) = LocaValue / Pref
                        .Vect_Input_Time_QNonRef_In(i) = 0
                    Next
            End Select
            Navigation.Flag_Succes = True

        End With
    End Sub
    ''' <summary>
    ''' Negative SDM set-up: reference inflow from fit 16, no non-reference inflow, mesh CC0, outlet
    ''' SL_n.
    ''' </summary>
    Private Sub Initialise_Vect_Input_temps_SDM_neg()
        'initialisation des vecteurs de sortie Qext_vol, Qext_in et Qext_out

        Dim Nb_temp As Integer
        Dim i As Integer
        Dim Qvol_ref As Double
        Dim Xadim, LocaValue As Double
        Dim llFlag As Boolean


        Qvol_ref = TwoPhaseFlow.ReferenceRate

        With TPF_Simul
            Nb_temp = .Vect_Input_Time_Nb_total
            .Entree_Type = "E_Qn0Qr"
            .Maille_Type = "CC0"
            .Sortie_Type = "SL_n"

            For i = 1 To Nb_temp
                Xadim = VAR_EditPoints(64).Values_SI(1, i)
                Indice = 16
                Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                If llFlag Then .Vect_Input_Time_QRef_In(i) = LocaValue / Qvol_ref
                .Vect_Input_Time_QNonRef_In(i) = 0


            Next i

            Navigation.Flag_Succes = True
        End With
    End Sub
    ''' <summary>
    ''' Positive SDM set-up: non-reference inflow from fit 17, no reference inflow, mesh CCr, outlet
    ''' SL_r.
    ''' </summary>
    Private Sub Initialise_Vect_Input_temps_SDM_Pos()
        'initialisation des vecteurs de sortie Qext_vol, Qext_in et Qext_out

        Dim Nb_temp As Integer
        Dim i As Integer
        Dim Qvol_ref As Double
        Dim Xadim, LocaValue As Double
        Dim llFlag As Boolean

        Qvol_ref = TwoPhaseFlow.ReferenceRate

        With TPF_Simul
            Nb_temp = .Vect_Input_Time_Nb_total
            .Entree_Type = "E_QnQr0"
            .Maille_Type = "CCr"
            .Sortie_Type = "SL_r"

            For i = 1 To Nb_temp
                Xadim = VAR_EditPoints(64).Values_SI(1, i)
                Indice = 17
                Call Calcul_Analytical(Xadim, LocaValue, llFlag)
                If llFlag Then .Vect_Input_Time_QNonRef_In(i) = LocaValue / Qvol_ref
                .Vect_Input_Time_QRef_In(i) = 0

            Next i


            Navigation.Flag_Succes = True
        End With
    End Sub

    ''' <summary>
    ''' Spontaneous set-up: no inflow of either fluid. The mesh and outlet types follow the exit
    ''' fluid, and the outlet saturation starts at SPc0, the saturation where the tabulated
    ''' capillary pressure crosses zero. An undefined exit fluid leaves before Flag_Succes is set.
    ''' </summary>
    Private Sub Initialise_Vect_Input_temps_Spontaneous()
        'initialisation des vecteurs de sortie Qext_vol, Qext_in et Qext_out

        Dim Nb_temp As Integer
        Dim i As Integer
        Dim Qvol_ref As Double

        Qvol_ref = TwoPhaseFlow.ReferenceRate

        With TPF_Simul
            Nb_temp = .Vect_Input_Time_Nb_total
            .Entree_Type = "E_Qn0Qr0"

            Select Case TPF_flow.ExitFluid
                Case NonRefFluid.Name
                    .Maille_Type = "CCn"
                    .Sortie_Type = "SL_n"
                Case RefFluid.Name
                    .Maille_Type = "CCr"
                    .Sortie_Type = "SL_r"
                Case Else
                    MsgBox("error in output CL, you must specify a fluid at exit")
                    Exit Sub
            End Select

            For i = 1 To Nb_temp

                .Vect_Input_Time_QRef_In(i) = 0
                .Vect_Input_Time_QNonRef_In(i) = 0

            Next i
            ' The clamp at the end of Initialise_Vect_Input_temps then finds the outlet exactly at
            ' SPc0, so it does not flag breakthrough.
            .Vect_Sortie(TPF_Var.Sat) = .SPc0
            Navigation.Flag_Succes = True
        End With
    End Sub


    ''' <summary>
    ''' Builds the grid and every static cell profile: cell widths and centres, boundary vectors,
    ''' initial saturation, hysteresis or grain indices in iDir, centri radii, permeability and
    ''' porosity ratios, boundary resistances, inertial coefficients, densities, and the cell
    ''' indices used to interpolate sensors. GlobSucces turns False only when
    ''' Initialise_Vecteurs_Tab_Prof_K_Phi rejects a profile, and the routine stops there.
    ''' </summary>
    Public Sub Initialise_Vecteurs(Optional ByRef GlobSucces As Boolean = False)
        Dim i, j, StepHete As Integer
        Dim Longueur_maille, LegrainSI As Double
        Dim ElemPrec, time As Double
        Dim llFlag As Boolean
        Dim Message As String = ""
        Dim NbGrillage As Integer
        Dim NbMailleGrain As Integer


        GlobSucces = True
        ' Same placeholder normalisation as in Verif_Simul, so later matches against fluid names
        ' work even when that check did not run first.
        If TPF_flow.ExitFluid = "ref" Then TPF_flow.ExitFluid = RefFluid.Name
        If TPF_flow.ExitFluid = "nonref" Then TPF_flow.ExitFluid = NonRefFluid.Name
        With TPF_Simul

            NbGrillage = 1
            ' Composite and porous-plate samples get one grid per grain; anything else uses a
            ' single grid.
            Select Case .Heterogeneity
                Case "composite", "PorousPlate"
                    NbGrillage = GetNumberComposite()
                Case Else


            End Select
            .Validated = False

            ' Example: 3 grains of 50 cells give 150 cells. iDir and Result_Space also have room
            ' for the inlet and outlet: Result_Space index 1 is the inlet, 2 to Nb_Mailles+1 the
            ' cell centres, and Nb_Mailles+2 the outlet.
            .Nb_Mailles = NbGrillage * TPF_Numerical.Nb_Maille
            ReDim .iDir(.Nb_Mailles + 1)
            ReDim .Tab_Profil(.DimTab_Profil, .Nb_Mailles)
            ReDim .Vect_Entree(.DimTab_Profil)
            ReDim .Vect_Sortie(.DimTab_Profil)
            ReDim .Result_Space(.Nb_Mailles + 2)


            ' The second dimension starts with one record and is grown by ReDim Preserve in
            ' Enregistrement and Enregistrement_Impes.
            ReDim .Result_SatProfRef(.Nb_Mailles + 2, 1)
            ReDim .Result_SatProfNonRef(.Nb_Mailles + 2, 1)
            ReDim .Result_PressProf(.Nb_Mailles + 2, 1)
            ReDim .Result_PressProf_Ref(.Nb_Mailles + 2, 1)
            ReDim .Result_PressProf_NonRef(.Nb_Mailles + 2, 1)
            If TPF_EOR.Simul_EOR Then
                ReDim .Result_CProf(5, .Nb_Mailles + 2, 1)
                ReDim .Result_NcProf(.Nb_Mailles + 2, 1)
            End If

            .Result_NbPoints_Acquis = 0
            .Q_Total_t = 0
            .Q_Total_t_plus = 0
            .VarSat_Max = 0

            ' Normalised initial saturation, used as the inlet value by the IMPES incompressible
            ' solver below.
            .SatInit_Adim = Sat_Adim_simul(TPF_flow.SatInit_SI)
            .Delta_Sat_Maille = TPF_Numerical.delta_Sat
            NbMailleGrain = TPF_Numerical.Nb_Maille
            For j = 0 To NbGrillage - 1
                If TPF_Numerical.Non_Uniform_Grid Then
                    ' Row 2 of Tab_Profil holds cell widths in units of the grain or sample
                    ' length. For an even count n, the first width is 0.5(1-g)/(1-g^(n/2)), so the
                    ' geometric half series sums to 0.5, and each width is mirrored. Example: n =
                    ' 4, g = 2 give 1/6, 1/3, 1/3, 1/6.
                    If Int(NbMailleGrain / 2) = NbMailleGrain / 2 Then
                        'on impose un gridbase fixe et la dernière maille fixe le gridbase
                        .Tab_Profil(2, 1 + j * NbMailleGrain) = 0.5 * (1 - TPF_Numerical.GridBase) / (1 - TPF_Numerical.GridBase ^ (NbMailleGrain / 2))
                        .Tab_Profil(2, NbMailleGrain + j * NbMailleGrain) = .Tab_Profil(2, 1 + j * NbMailleGrain)
                        For i = 2 To NbMailleGrain / 2
                            .Tab_Profil(2, i + j * NbMailleGrain) = .Tab_Profil(2, i - 1 + j * NbMailleGrain) * TPF_Numerical.GridBase
                            .Tab_Profil(2, NbMailleGrain + 1 - i + j * NbMailleGrain) = .Tab_Profil(2, i + j * NbMailleGrain)
                        Next i
                    Else

                        'on impose un gridbase fixe et un nb de maille impair, la double maille centrale vaut 1/(2*(gridbase^(nbgrillage/2))) * (gridbase^(nbgrillage/2 + 0.5))
                        .Tab_Profil(2, 1 + j * NbMailleGrain) = 1 / (2 * (1 - (TPF_Numerical.GridBase) ^ ((NbMailleGrain - 1) / 2)) / (1 - TPF_Numerical.GridBase) + TPF_Numerical.GridBase ^ ((NbMailleGrain - 1) / 2 + 1))
                        ' For an odd count n with m = (n-1)/2, the line above sets the first width
                        ' to 1/(2(1-g^m)/(1-g) + g^(m+1)). Pairs are mirrored, and the middle cell
                        ' takes 1 minus all the others, so the widths sum to exactly 1. Example: n
                        ' = 3, g = 2 give 1/6, 2/3, 1/6.
                        .Tab_Profil(2, NbMailleGrain + j * NbMailleGrain) = .Tab_Profil(2, 1 + j * NbMailleGrain)
                        ElemPrec = .Tab_Profil(2, 1 + j * NbMailleGrain) + .Tab_Profil(2, NbMailleGrain + j * NbMailleGrain)
                        For i = 2 To (NbMailleGrain - 1) / 2
                            .Tab_Profil(2, i + j * NbMailleGrain) = .Tab_Profil(2, i - 1 + j * NbMailleGrain) * TPF_Numerical.GridBase
                            .Tab_Profil(2, NbMailleGrain + 1 - i + j * NbMailleGrain) = .Tab_Profil(2, i + j * NbMailleGrain)
                            ElemPrec = ElemPrec + .Tab_Profil(2, i + j * NbMailleGrain) + .Tab_Profil(2, NbMailleGrain + 1 - i + j * NbMailleGrain)
                        Next i
                        .Tab_Profil(2, (NbMailleGrain - 1) / 2 + 1 + j * NbMailleGrain) = 1 - ElemPrec
                    End If
                Else
                    'le gridbase n'est plus fixe, il ne reste plus que le nb de maille : mailles egales
                    Longueur_maille = 1 / NbMailleGrain
                    ' Uniform grid: every cell is 1/n wide.
                    For i = 1 To NbMailleGrain
                        .Tab_Profil(2, i + j * NbMailleGrain) = Longueur_maille
                    Next i
                End If
            Next
            ' For grains, each grain's unit widths are scaled by its length over Lref. Centres
            ' accumulate as x1 = w1/2 and xi = x(i-1) + (w(i-1) + wi)/2. Example: widths 0.2 and
            ' 0.3 give centres 0.1 and 0.35.
            Select Case .Heterogeneity
                Case "composite", "PorousPlate"
                    For j = 0 To NbGrillage - 1
                        ' Grain length in metres, from row 1 of data slot 96, made dimensionless
                        ' with Lref.
                        LegrainSI = (VAR_DataPoints(96).Values_SI(1, j + 1)) / TwoPhaseFlow.ReferenceLength

                        .Tab_Profil(2, 1 + j * NbMailleGrain) = LegrainSI * .Tab_Profil(2, 1 + j * NbMailleGrain)

                        If j = 0 Then
                            .Tab_Profil(TPF_Var.Position, 1 + j * NbMailleGrain) = 0.5 * .Tab_Profil(2, 1 + j * NbMailleGrain)
                        Else
                            ' A grain after the first continues from the last cell of the previous
                            ' grain, at index j × n.
                            .Tab_Profil(TPF_Var.Position, 1 + j * NbMailleGrain) = .Tab_Profil(TPF_Var.Position, 0 + j * NbMailleGrain) + 0.5 * (.Tab_Profil(2, 0 + j * NbMailleGrain) + .Tab_Profil(2, 1 + j * NbMailleGrain))
                        End If

                        For i = 2 To NbMailleGrain
                            .Tab_Profil(2, i + j * NbMailleGrain) = LegrainSI * .Tab_Profil(2, i + j * NbMailleGrain)
                            .Tab_Profil(TPF_Var.Position, i + j * NbMailleGrain) = .Tab_Profil(TPF_Var.Position, i - 1 + j * NbMailleGrain) + 0.5 * (.Tab_Profil(2, i - 1 + j * NbMailleGrain) + (.Tab_Profil(2, i + j * NbMailleGrain)))
                        Next i
                        ' Result_Space is rewritten for all cells after each grain; the pass after
                        ' the last grain holds the final positions.
                        For i = 1 To .Nb_Mailles
                            .Result_Space(i + 1) = .Tab_Profil(TPF_Var.Position, i) * TwoPhaseFlow.ReferenceLength
                        Next
                    Next j
                Case Else

                    .Tab_Profil(TPF_Var.Position, 1) = 0.5 * .Tab_Profil(2, 1)
                    For i = 2 To .Nb_Mailles
                        .Tab_Profil(TPF_Var.Position, i) = .Tab_Profil(TPF_Var.Position, i - 1) + 0.5 * (.Tab_Profil(2, i - 1) + (.Tab_Profil(2, i)))
                    Next i
                    For i = 1 To .Nb_Mailles
                        .Result_Space(i + 1) = .Tab_Profil(TPF_Var.Position, i) * TwoPhaseFlow.ReferenceLength
                    Next
            End Select

            ' The inlet is at 0 and the outlet at the length Lref, both in metres.
            .Result_Space(1) = 0
            .Result_Space(.Nb_Mailles + 2) = TwoPhaseFlow.ReferenceLength

            .Vect_Entree(TPF_Var.Position) = 0
            .Vect_Entree(TPF_Var.Perm) = 0

            .Vect_Sortie(TPF_Var.Position) = 1
            .Vect_Sortie(TPF_Var.Perm) = 0
            ' Longueur_Maille is the distance from the previous centre (the inlet for cell 1), and
            ' Pas_Maille the distance to the next centre (the outlet, at 1, for the last cell).
            ' Example: 4 equal cells have centres 0.125 to 0.875, so Longueur(1) = 0.125, Pas(1) =
            ' 0.25 and Pas(4) = 0.125. These steps read cells 2 and Nb_Mailles - 1, so at least
            ' two cells are needed.
            i = 1
            .Tab_Profil(TPF_Var.Longueur_Maille, i) = .Tab_Profil(TPF_Var.Position, i)
            .Tab_Profil(TPF_Var.Pas_Maille, i) = .Tab_Profil(TPF_Var.Position, i + 1) - .Tab_Profil(TPF_Var.Position, i)
            .Vect_Entree(TPF_Var.Longueur_Maille) = 0
            .Vect_Entree(TPF_Var.Pas_Maille) = .Tab_Profil(TPF_Var.Longueur_Maille, i)

            For i = 2 To .Nb_Mailles - 1
                .Tab_Profil(TPF_Var.Longueur_Maille, i) = .Tab_Profil(TPF_Var.Position, i) - .Tab_Profil(TPF_Var.Position, i - 1)
                .Tab_Profil(TPF_Var.Pas_Maille, i) = .Tab_Profil(TPF_Var.Position, i + 1) - .Tab_Profil(TPF_Var.Position, i)

            Next i
            i = .Nb_Mailles
            .Tab_Profil(TPF_Var.Longueur_Maille, i) = .Tab_Profil(TPF_Var.Position, i) - .Tab_Profil(TPF_Var.Position, i - 1)
            .Tab_Profil(TPF_Var.Pas_Maille, i) = 1 - .Tab_Profil(TPF_Var.Position, i)

            .Vect_Sortie(TPF_Var.Longueur_Maille) = .Tab_Profil(TPF_Var.Pas_Maille, i)
            .Vect_Sortie(TPF_Var.Pas_Maille) = 0
            ' The IMPES incompressible solver works on normalised saturation. The other solvers
            ' keep real saturation and store the end points in every cell.
            Select Case TPF_Numerical.Solver
                Case "impes_incomp"
                    .Vect_Entree(TPF_Var.Sat) = .SatInit_Adim
                Case Else
                    .Vect_Entree(TPF_Var.Sat) = TPF_flow.SatInit_SI
                    .Vect_Entree(TPF_Var.Sw_Min) = TwoPhaseFlow.SatMin_SI
                    .Vect_Entree(TPF_Var.Sw_Max) = TwoPhaseFlow.SatMax_SI

                    For i = 1 To .Nb_Mailles
                        .Tab_Profil(TPF_Var.Sw_Min, i) = TwoPhaseFlow.SatMin_SI
                        .Tab_Profil(TPF_Var.Sw_Max, i) = TwoPhaseFlow.SatMax_SI
                    Next
                    .Vect_Sortie(TPF_Var.Sw_Min) = TwoPhaseFlow.SatMin_SI
                    .Vect_Sortie(TPF_Var.Sw_Max) = TwoPhaseFlow.SatMax_SI

            End Select

            ' A uniform start copies the inlet value everywhere. Otherwise fit slot 39 is
            ' evaluated at the normalised position of the inlet, of each centre and of the outlet,
            ' and each result is written into the element passed.
            Select Case TPF_flow.SatInit_Type
                Case "uniform"
                    For i = 1 To .Nb_Mailles
                        .Tab_Profil(TPF_Var.Sat, i) = .Vect_Entree(TPF_Var.Sat)
                    Next
                    .Vect_Sortie(TPF_Var.Sat) = .Vect_Entree(TPF_Var.Sat)
                Case Else
                    Indice = 39
                    Call Calcul_Analytical(.Vect_Entree(TPF_Var.Position), .Vect_Entree(TPF_Var.Sat), llFlag)
                    For i = 1 To .Nb_Mailles
                        Call Calcul_Analytical(.Tab_Profil(TPF_Var.Position, i), .Tab_Profil(TPF_Var.Sat, i), llFlag)
                    Next i
                    Call Calcul_Analytical(.Vect_Sortie(TPF_Var.Position), .Vect_Sortie(TPF_Var.Sat), llFlag)

            End Select


            .Vect_Entree(TPF_Var.Sigma_F) = 1
            For i = 1 To .Nb_Mailles
                .Tab_Profil(TPF_Var.Sigma_F, i) = 1
            Next i

            .Vect_Sortie(TPF_Var.Sigma_F) = 1

            ' Hysteresis direction: -(True) is 1 in VB, so every entry becomes 1 when SatInit_Type
            ' is "drainage" and 0 otherwise. After the loop i equals Nb_Mailles + 1, so the
            ' assignment after it sets the outlet entry.
            If .Hysteresis Then
                .iDir(0) = Math.Abs(-(TPF_flow.SatInit_Type = "drainage"))

                For i = 1 To .Nb_Mailles
                    .iDir(i) = .iDir(0)
                Next i
                .iDir(i) = .iDir(0)

            End If

            'initialisation map pc
            If Sample.Heterogeneity_Pc Then
                ' With heterogeneous capillary pressure on grains, iDir instead holds each cell's
                ' grain number and overrides any hysteresis value. For example, with 50 cells per
                ' grain, cell 51 is in grain 1; the outlet takes the last grain.
                Select Case .Heterogeneity
                    Case "composite", "PorousPlate"
                        .iDir(0) = 0
                        For i = 1 To .Nb_Mailles
                            .iDir(i) = (i - 1) \ (TPF_Numerical.Nb_Maille)

                        Next i
                        .iDir(i) = NbGrillage - 1
                End Select
            End If


            'initialisation vecteurs geometrique
            Select Case TPF_flow.ExperimentType
                ' Centrifuge radii in metres: cell 1 sits at the inner ("top") or outer ("bottom")
                ' radius, and each later cell at the midpoint between its centre and the previous
                ' centre, measured from that end.
                Case "centri"
                    Select Case TPF_flow.CentriType
                        Case "top"
                            For i = 1 To .Nb_Mailles
                                If i = 1 Then
                                    .Tab_Profil(TPF_Var.Centri_Radius, i) = PcCentri.Sample_Rmin
                                Else
                                    .Tab_Profil(TPF_Var.Centri_Radius, i) = PcCentri.Sample_Rmin + (.Tab_Profil(TPF_Var.Position, i) - 0.5 * .Tab_Profil(TPF_Var.Longueur_Maille, i)) * TwoPhaseFlow.ReferenceLength
                                End If
                            Next
                            .Vect_Entree(TPF_Var.Centri_Radius) = PcCentri.Sample_Rmin
                            .Vect_Sortie(TPF_Var.Centri_Radius) = PcCentri.Sample_Rmax
                        Case "bottom"
                            For i = 1 To .Nb_Mailles
                                If i = 1 Then
                                    .Tab_Profil(TPF_Var.Centri_Radius, i) = PcCentri.Sample_Rmax
                                Else
                                    .Tab_Profil(TPF_Var.Centri_Radius, i) = PcCentri.Sample_Rmax - (.Tab_Profil(TPF_Var.Position, i) - 0.5 * .Tab_Profil(TPF_Var.Longueur_Maille, i)) * TwoPhaseFlow.ReferenceLength
                                End If
                            Next
                            .Vect_Entree(TPF_Var.Centri_Radius) = PcCentri.Sample_Rmax
                            .Vect_Sortie(TPF_Var.Centri_Radius) = PcCentri.Sample_Rmin
                    End Select


            End Select
            'initialisation profils perm et phi

            Call Initialise_Vecteurs_Tab_Prof_K_Phi(GlobSucces)
            ' Stops before the resistances and densities when a permeability or porosity profile
            ' was rejected.
            If GlobSucces = False Then
                Exit Sub
            End If

            'initialisation vecteurs tableaux et resistances
            Call Initialise_Vecteurs_Tab_Prof_Specific()

            ' Resistances are made dimensionless with Qref × viscosity / Pref. IMPES uses the
            ' reference viscosity at both ends. The other solvers use the non-reference viscosity
            ' at the inlet for drainage and at the outlet otherwise; porous plates get none. For
            ' those solvers a positive SI resistance is then replaced by the adjacent boundary
            ' half-cell distance divided by it.
            Select Case TPF_Numerical.Solver
                Case "impes_incomp"
                    If Math.Abs(TwoPhaseFlow.ReferencePressure) > 0.0000000001 Then
                        .Resistance_In = TPF_flow.Resistance_In_SI * TwoPhaseFlow.ReferenceRate * RefFluid.Viscosity_SI / TwoPhaseFlow.ReferencePressure
                        .Resistance_Out = TPF_flow.Resistance_out_SI * TwoPhaseFlow.ReferenceRate * RefFluid.Viscosity_SI / TwoPhaseFlow.ReferencePressure
                    End If
                Case Else
                    If .Heterogeneity = "PorousPlate" Then
                        .Resistance_In = 0
                        .Resistance_Out = 0
                    ElseIf Math.Abs(TwoPhaseFlow.ReferencePressure) > 0.0000000001 Then
                        If TPF_flow.DisplacementType = "drainage" Then
                            .Resistance_In = TPF_flow.Resistance_In_SI * TwoPhaseFlow.ReferenceRate * NonRefFluid.Viscosity_SI / TwoPhaseFlow.ReferencePressure
                            .Resistance_Out = TPF_flow.Resistance_out_SI * TwoPhaseFlow.ReferenceRate * RefFluid.Viscosity_SI / TwoPhaseFlow.ReferencePressure
                        Else
                            .Resistance_In = TPF_flow.Resistance_In_SI * TwoPhaseFlow.ReferenceRate * RefFluid.Viscosity_SI / TwoPhaseFlow.ReferencePressure
                            .Resistance_Out = TPF_flow.Resistance_out_SI * TwoPhaseFlow.ReferenceRate * NonRefFluid.Viscosity_SI / TwoPhaseFlow.ReferencePressure
                        End If
                        If TPF_flow.Resistance_In_SI > 0 Then
                            .Resistance_In = .Vect_Entree(TPF_Var.Pas_Maille) / .Resistance_In
                        End If
                        If TPF_flow.Resistance_out_SI > 0 Then
                            .Resistance_Out = .Vect_Sortie(TPF_Var.Longueur_Maille) / .Resistance_Out
                        End If
                    End If
            End Select


            Dim UnSurK As Double
            ' Inertial scale: ReferenceDensity × Qref² × Lref / (Pref × Section²). It is used only
            ' when inertial is set and density × rate exceeds 1e-100. beta(0) takes the
            ' non-reference coefficient and beta(1) the reference one.
            If TwoPhaseFlow.ReferenceDensity * TwoPhaseFlow.ReferenceRate > 1.0E-100 And .inertial Then
                UnSurK = TwoPhaseFlow.ReferenceDensity * (TwoPhaseFlow.ReferenceRate) ^ 2 * TwoPhaseFlow.ReferenceLength / (TwoPhaseFlow.ReferencePressure * (Sample.Section_SI) ^ 2)
            Else
                UnSurK = 0
            End If
            .beta(0) = TPF_flow.beta_NonRef_SI * UnSurK
            .beta(1) = TPF_flow.beta_Ref_SI * UnSurK

            ' Densities default to 1. The fully implicit solver keeps that inlet value and leaves
            ' the profile untouched. The other solvers use the ratio to ReferenceDensity for any
            ' fluid whose density is positive.
            .Vect_Entree(TPF_Var.Rho_NonRef) = 1
            .Vect_Entree(TPF_Var.Rho_Ref) = 1

            'initialisation vecteur tableaux densité
            Select Case TPF_Numerical.Solver
                Case "fully_implicit"


                Case Else
                    If NonRefFluid.Density_SI > 0 Then
                        .Vect_Entree(TPF_Var.Rho_NonRef) = NonRefFluid.Density_SI / TwoPhaseFlow.ReferenceDensity
                    End If
                    If RefFluid.Density_SI > 0 Then
                        .Vect_Entree(TPF_Var.Rho_Ref) = RefFluid.Density_SI / TwoPhaseFlow.ReferenceDensity
                    End If

                    For i = 1 To .Nb_Mailles
                        .Tab_Profil(TPF_Var.Rho_NonRef, i) = .Vect_Entree(TPF_Var.Rho_NonRef)
                        .Tab_Profil(TPF_Var.Rho_Ref, i) = .Vect_Entree(TPF_Var.Rho_Ref)
                    Next

                    .Vect_Sortie(TPF_Var.Rho_NonRef) = .Vect_Entree(TPF_Var.Rho_NonRef)
                    .Vect_Sortie(TPF_Var.Rho_Ref) = .Vect_Entree(TPF_Var.Rho_Ref)

            End Select

            ' Sensor positions in slot 114 are taken in order. For each one, the first index i
            ' whose position is at or below Result_Space(i + 1) is stored, and the recorders
            ' interpolate between Result_Space(i) and Result_Space(i + 1). Example: Result_Space
            ' values 0, 0.01, 0.03, 0.05 and a sensor at 0.02 give i = 2. Each i is given to at
            ' most one sensor.
            .Psensors_Nb = 0
            ReDim .Psensors_I(1)
            If VAR_EditPoints(114).NbPoints > 0 Then

                .Psensors_Nb = VAR_EditPoints(114).NbPoints
                ReDim .Psensors_I(.Psensors_Nb)
                StepHete = 1
                j = 1
                For i = 1 To .Nb_Mailles + 1

                    If VAR_EditPoints(114).Values_SI(1, j) <= .Result_Space(i + 1) Then
                        .Psensors_I(j) = i
                        j = j + 1
                    End If
                    If j = VAR_EditPoints(114).NbPoints + 1 Then
                        Exit For
                    End If
                Next i
            End If

            .RI_Sw_Nb = 0
            ReDim .RI_Sw_I(1)
            If VAR_EditPoints(155).NbPoints > 0 Then
                ' For "resistance" data the recorded positions are the points themselves.
                ' Otherwise there is one extra position, and positions are midpoints: half the
                ' first point, then between successive points, and last between the final point
                ' and the sample length. Example: points 0.02 and 0.04 with a 0.06 m length give
                ' 0.01, 0.03 and 0.05.
                Select Case VAR_DataPoints(161).UnitY_type
                    Case "resistance"
                        .RI_Sw_Nb = VAR_EditPoints(155).NbPoints
                        ReDim .RI_Sw_I(.RI_Sw_Nb)
                        ReDim .RI_Sw_x_SI(.RI_Sw_Nb)
                        StepHete = 1
                        j = 1
                        For i = 1 To .Nb_Mailles + 1

                            If VAR_EditPoints(155).Values_SI(1, j) <= .Result_Space(i + 1) Then
                                .RI_Sw_I(j) = i
                                .RI_Sw_x_SI(j) = VAR_EditPoints(155).Values_SI(1, j)
                                j = j + 1
                            End If
                            If j = VAR_EditPoints(155).NbPoints + 1 Then
                                Exit For
                            End If
                        Next i
                    Case Else
                        .RI_Sw_Nb = VAR_EditPoints(155).NbPoints + 1
                        ReDim .RI_Sw_I(.RI_Sw_Nb)
                        ReDim .RI_Sw_x_SI(.RI_Sw_Nb)
                        StepHete = 1
                        j = 1

                        ' The first position is half the first point, which is the midpoint
                        ' between the inlet and that point.
                        time = 0.5 * VAR_EditPoints(155).Values_SI(1, j)

                        For i = 1 To .Nb_Mailles + 1

                            If time <= .Result_Space(i + 1) Then
                                .RI_Sw_I(j) = i
                                .RI_Sw_x_SI(j) = time
                                j = j + 1
                                If j = .RI_Sw_Nb + 1 Then
                                    Exit For
                                End If
                                If j < .RI_Sw_Nb Then
                                    time = 0.5 * (VAR_EditPoints(155).Values_SI(1, j - 1) + VAR_EditPoints(155).Values_SI(1, j))
                                Else
                                    time = 0.5 * (VAR_EditPoints(155).Values_SI(1, j - 1) + Sample.Length_SI)
                                End If
                            End If

                        Next i
                End Select
            End If

        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the capillary tables with Initialise_Vecteurs_Pc, then tabulates the two mobilities
    ''' at DimVect_KrPc evenly spaced normalised saturations. Fit slot 2 gives the reference value
    ''' and slot 3 the non-reference one, which is divided by LambdaG, the non-reference over
    ''' reference average viscosity. Negative values are clipped to 0, setting Kr_FlagNeg when below
    ''' -1e-10. End values are forced to 0; derivatives use one-sided differences at the ends and
    ''' central ones inside.
    ''' </summary>
    Public Sub Initialise_Vecteurs_KrPc()
        Dim i As Integer
        Dim Pc_temp As Double
        Dim Qvol_NonRef_temp As Double
        Dim Qvol_Ref_temp As Double
        Dim LambdaG As Double

        TwoPhaseFlow.Kr_FlagNeg = False

        'on récupère les ddt des fits kr et pc
        LambdaG = NonRefFluid.Viscosity_Average_SI / RefFluid.Viscosity_Average_SI

        'initialisation des deux vecteurs Pc et lambda pour l'interpolation
        Call Initialise_Vecteurs_Pc()

        Dim llFlag As Boolean

        'kr
        With TPF_Simul

            ReDim .Vect_Lambda_S_NonRef(.DimVect_KrPc)
            ReDim .Vect_Lambda_S_Ref(.DimVect_KrPc)
            ReDim .Vect_dLambda_dS_Ref(.DimVect_KrPc)
            ReDim .Vect_dLambda_dS_NonRef(.DimVect_KrPc)

            ' Spacing in real saturation. Example: end points 0.2 and 0.8 with 101 entries give
            ' 0.006, while the fit abscissa steps by 0.01.
            Dim DeltaS As Double = (TwoPhaseFlow.SatMax_SI - TwoPhaseFlow.SatMin_SI) / (.DimVect_KrPc - 1)

            'initialisation des vecteur
            For i = 1 To .DimVect_KrPc
                Qvol_NonRef_temp = (i - 1) / (.DimVect_KrPc - 1)
                Indice = 2
                Call Calcul_Analytical(Qvol_NonRef_temp, Qvol_Ref_temp, llFlag) ' On calcule kr_ref
                Indice = 3
                Call Calcul_Analytical(Qvol_NonRef_temp, Pc_temp, llFlag) ' On calcul kr_nonref

                If Qvol_Ref_temp < 0 Then
                    If Qvol_Ref_temp < -0.0000000001 Then
                        TwoPhaseFlow.Kr_FlagNeg = True
                    End If
                    Qvol_Ref_temp = 0
                End If

                If Pc_temp < 0 Then
                    If Pc_temp < -0.0000000001 Then
                        TwoPhaseFlow.Kr_FlagNeg = True
                    End If
                    Pc_temp = 0
                End If
                .Vect_Lambda_S_NonRef(i) = Pc_temp / LambdaG
                .Vect_Lambda_S_Ref(i) = Qvol_Ref_temp
            Next i

            ' Kr_NonNul records that the fits did not vanish at the ends, before those ends are
            ' forced to 0 below.
            TwoPhaseFlow.Kr_NonNul = False 'for warning

            If .Vect_Lambda_S_NonRef(.DimVect_KrPc) > 0.0000000001 Then TwoPhaseFlow.Kr_NonNul = True
            If .Vect_Lambda_S_Ref(1) > 0.0000000001 Then TwoPhaseFlow.Kr_NonNul = True

            .Vect_Lambda_S_Ref(1) = 0
            .Vect_Lambda_S_NonRef(.DimVect_KrPc) = 0

            'dérivées kr
            i = 1
            .Vect_dLambda_dS_NonRef(i) = (.Vect_Lambda_S_NonRef(i + 1) - .Vect_Lambda_S_NonRef(i)) / DeltaS
            For i = 2 To .DimVect_KrPc - 1
                .Vect_dLambda_dS_NonRef(i) = 0.5 * (.Vect_Lambda_S_NonRef(i + 1) - .Vect_Lambda_S_NonRef(i - 1)) / DeltaS
            Next i
            i = .DimVect_KrPc
            .Vect_dLambda_dS_NonRef(i) = (.Vect_Lambda_S_NonRef(i) - .Vect_Lambda_S_NonRef(i - 1)) / DeltaS

            i = 1
            .Vect_dLambda_dS_Ref(i) = (.Vect_Lambda_S_Ref(i + 1) - .Vect_Lambda_S_Ref(i)) / DeltaS
            For i = 2 To .DimVect_KrPc - 1
                .Vect_dLambda_dS_Ref(i) = 0.5 * (.Vect_Lambda_S_Ref(i + 1) - .Vect_Lambda_S_Ref(i - 1)) / DeltaS
            Next i
            i = .DimVect_KrPc
            .Vect_dLambda_dS_Ref(i) = (.Vect_Lambda_S_Ref(i) - .Vect_Lambda_S_Ref(i - 1)) / DeltaS


        End With
    End Sub

    ''' <summary>
    ''' IMPES variant. It tabulates capillary pressure over Pref against normalised saturation in
    ''' row 0 of Vect_Pc_S and derives SPc0 as its zero crossing. It then fills the two mobilities
    ''' as Initialise_Vecteurs_KrPc does, but without derivatives. The Pc loop calls
    ''' Calcul_Analytical without setting Indice, so it evaluates whichever slot the caller left
    ''' selected.
    ''' </summary>
    Public Sub Initialise_Vecteurs_KrPc_Impes()
        Dim i As Integer
        Dim Pc_temp As Double
        Dim Qvol_NonRef_temp As Double
        Dim Qvol_Ref_temp As Double
        Dim LambdaG As Double
        Dim S1, S2, S3 As Double
        Dim Sinf, Ssup As Double
        Dim llFlag As Boolean
        Dim liSignDvp As Integer
        Dim lnPref As Double = TwoPhaseFlow.ReferencePressure

        TwoPhaseFlow.Kr_FlagNeg = False
        'on récupère les ddt des fits kr et pc
        LambdaG = NonRefFluid.Viscosity_Average_SI / RefFluid.Viscosity_Average_SI

        'initialisation des deux vecteurs Pc et lambda pour l'interpolation

        'kr
        With TPF_Simul

            ReDim .Vect_Pc_S(1, .DimVect_KrPc)
            ReDim .Vect_Lambda_S_NonRef(.DimVect_KrPc)
            ReDim .Vect_Lambda_S_Ref(.DimVect_KrPc)
            S1 = 1 / (.DimVect_KrPc - 1)
            TwoPhaseFlow.Pc_Flag_NonDecroissant = False
            ' Without capillary pressure the row stays zero, and no zero crossing is searched for.
            If TPF_Simul.Pc_Nul Then
                For i = 1 To .DimVect_KrPc
                    Qvol_NonRef_temp = (i - 1) / (.DimVect_KrPc - 1)
                    .Vect_Pc_S(0, i) = 0
                Next i

            Else
                ' SPc0 ends as the last sample with non-negative Pc, and liSignDvp as its index.
                ' Any rise in Pc from one sample to the next flags a non-monotonic curve.
                .SPc0 = 0
                S2 = 10 ^ 300
                For i = 1 To .DimVect_KrPc
                    S3 = S1 * (i - 1)
                    Call Calcul_Analytical(S3, Pc_temp, llFlag)
                    If Pc_temp >= 0 Then
                        .SPc0 = S3
                        liSignDvp = i
                    End If
                    If Pc_temp >= S2 Then TwoPhaseFlow.Pc_Flag_NonDecroissant = True
                    S2 = Pc_temp
                    .Vect_Pc_S(0, i) = Pc_temp / lnPref

                Next i


            End If

            ' An empty displacement type is stored back as "drainage", which persists after this
            ' call.
            If TPF_flow.DisplacementType = "" Then TPF_flow.DisplacementType = "drainage"
            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    ' liSignDvp = 0 means no sample was non-negative, or Pc was switched off, and
                    ' gives SPc0 = 0. Pc non-negative up to the last sample gives SPc0 = 1.
                    If liSignDvp = 0 Then
                        .SPc0 = 0
                        .Vect_Pc_S(0, 1) = 0
                        GoTo on_a_le_sPc0
                    End If

                    If liSignDvp = .DimVect_KrPc Then
                        .SPc0 = 1
                        GoTo on_a_le_sPc0
                    End If

                Case "imbibition"
                    If liSignDvp = 0 Then
                        .SPc0 = 0
                        GoTo on_a_le_sPc0
                    End If
                    If liSignDvp = .DimVect_KrPc Then
                        .SPc0 = 1
                        .Vect_Pc_S(0, .DimVect_KrPc) = 0
                        GoTo on_a_le_sPc0
                    End If

            End Select

            If liSignDvp = .DimVect_KrPc Then
                GoTo on_a_le_sPc0
            Else
                If liSignDvp = 0 Then
                    GoTo on_a_le_sPc0
                End If
                ' Linear zero crossing between samples liSignDvp and liSignDvp + 1. Example: step
                ' 0.01, liSignDvp = 31, Pc 0.02 then -0.02 give 0.30 - 0.02 × 0.01 / (-0.04) =
                ' 0.305.
                Sinf = S1 * (liSignDvp - 1)
                Ssup = S1 * liSignDvp
                S3 = .Vect_Pc_S(0, liSignDvp)
                Dim S4 As Double = .Vect_Pc_S(0, liSignDvp + 1)

                ' si S3-S4 est trop petit, cela provoque une erreur de dépassement de capacités
                If Math.Abs(S4 - S3) < 0.0000000001 Then
                    GoTo on_a_le_sPc0
                End If
                .SPc0 = Sinf - S3 * (Ssup - Sinf) / (S4 - S3)
            End If
on_a_le_sPc0:

            'On détermine la longueur du vecteur
            For i = 1 To .DimVect_KrPc
                ' Same sampling and clipping as in Initialise_Vecteurs_KrPc.
                Qvol_NonRef_temp = S1 * (i - 1)
                Indice = 2
                Call Calcul_Analytical(Qvol_NonRef_temp, Qvol_Ref_temp, llFlag) ' On calcule kr_ref
                Indice = 3
                Call Calcul_Analytical(Qvol_NonRef_temp, Pc_temp, llFlag) ' On calcul kr_nonref
                If Qvol_Ref_temp < 0 Then
                    If Qvol_Ref_temp < -0.0000000001 Then
                        TwoPhaseFlow.Kr_FlagNeg = True
                    End If
                    Qvol_Ref_temp = 0
                End If
                If Pc_temp < 0 Then
                    If Pc_temp < -0.0000000001 Then
                        TwoPhaseFlow.Kr_FlagNeg = True
                    End If
                    Pc_temp = 0
                End If

                .Vect_Lambda_S_NonRef(i) = Pc_temp / LambdaG
                .Vect_Lambda_S_Ref(i) = Qvol_Ref_temp
            Next i

            TwoPhaseFlow.Kr_NonNul = False 'for warning

            If .Vect_Lambda_S_NonRef(.DimVect_KrPc) > 0.0000000001 Then TwoPhaseFlow.Kr_NonNul = True
            If .Vect_Lambda_S_Ref(1) > 0.0000000001 Then TwoPhaseFlow.Kr_NonNul = True

            .Vect_Lambda_S_Ref(1) = 0
            .Vect_Lambda_S_NonRef(.DimVect_KrPc) = 0

            ' The warning is not shown during optimisation runs.
            If TwoPhaseFlow.Pc_Flag_NonDecroissant And Navigation.Flag_Optim = False Then MsgBox("warning: Pc is a non monotonic curve, that may induce numerical instabilities")

        End With

    End Sub
    ''' <summary>
    ''' At a block change in an EOR block-time run, rescales the tables for the next block.
    ''' Capillary pressure and its derivative are multiplied by IFT(next)/IFT(current); each
    ''' mobility and its derivative by viscosity(current)/viscosity(next). Example: IFT 30 then 15
    ''' halves Pc. It must run while BT_Courant still names the finished block, and does nothing
    ''' after the last block.
    ''' </summary>
    Private Sub Initialise_Vecteurs_KrPc_Next_BT()
        Dim i As Integer
        Dim Fac_corr As Double
        Dim imax, ibt As Integer

        Dim Nb_heteroGeo As Integer
        Nb_heteroGeo = GetNumberComposite()


        If TPF_Simul.BT_Courant < TPF_flow.BlocTime_Nb Then
            With TPF_Simul
                'Vecteurs Pc and kr
                If .BlocTime_EOR_IFT Then
                    ' The row count follows Initialise_Vecteurs_Pc: 2 curves with hysteresis, one
                    ' per grain with heterogeneous capillary pressure, otherwise 1.
                    If Not .Pc_Nul Then
                        If .Hysteresis = True Then
                            imax = 1
                        Else
                            imax = 0
                        End If
                        If Sample.Heterogeneity_Pc And Nb_heteroGeo > 0 Then
                            imax = Nb_heteroGeo - 1

                        End If

                        Fac_corr = TPF_flow.BlocTime_8_SI(.BT_Courant + 1) / TPF_flow.BlocTime_8_SI(.BT_Courant)

                        For ibt = 0 To imax
                            For i = 1 To .DimVect_KrPc
                                .Vect_Pc_S(ibt, i) = .Vect_Pc_S(ibt, i) * Fac_corr 'En Pa
                                .Vect_dPc_dS(ibt, i) = .Vect_dPc_dS(ibt, i) * Fac_corr
                            Next i
                        Next

                    End If
                End If

                If .BlocTime_EOR_Ref Then

                    ' Inverse ratio: a viscosity that doubles from one block to the next halves
                    ' the mobility table.
                    Fac_corr = TPF_flow.BlocTime_9_SI(.BT_Courant) / TPF_flow.BlocTime_9_SI(.BT_Courant + 1)

                    For i = 1 To .DimVect_KrPc
                        .Vect_Lambda_S_Ref(i) = .Vect_Lambda_S_Ref(i) * Fac_corr
                        .Vect_dLambda_dS_Ref(i) = .Vect_dLambda_dS_Ref(i) * Fac_corr
                    Next i
                End If


                If .BlocTime_EOR_NonRef Then
                    Fac_corr = TPF_flow.BlocTime_10_SI(.BT_Courant) / TPF_flow.BlocTime_10_SI(.BT_Courant + 1)

                    For i = 1 To .DimVect_KrPc
                        .Vect_Lambda_S_NonRef(i) = .Vect_Lambda_S_NonRef(i) * Fac_corr
                        .Vect_dLambda_dS_NonRef(i) = .Vect_dLambda_dS_NonRef(i) * Fac_corr
                    Next i

                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Tabulates capillary pressure for every curve: one curve, two with hysteresis (slots 92 and
    ''' 93), or one per grain (slots from 202). Columns 1 to DimVect_KrPc of Vect_Pc_S hold Pc /
    ''' Pref; columns 0 and DimVect_KrPc + 1 hold the saturation range, and DimVect_KrPc + 2 the
    ''' curve's zero-crossing saturation. Vect_dPc_dS holds derivatives against real saturation. The
    ''' routine also sets SPc0, the hybrid outlet saturation and, with hysteresis, the inverse
    ''' tables in Vect_S_Pc. Indice is left on the last slot used.
    ''' </summary>
    Public Sub Initialise_Vecteurs_Pc()
        Dim i, ibt, k, im As Integer
        Dim ind() As Integer
        Dim indHybrid() As Integer
        Dim supS() As Double
        Dim LambdaG(,) As Double
        Dim Pc_temp As Double
        Dim Pc_out As Double
        Dim junk As Boolean
        Dim ValueMax As Double
        Dim NbGrillage As Integer
        Dim lambda As Double
        Dim IndMinGrain, IndMaxGrain As Double
        Dim savingindex As Integer

        NbGrillage = GetNumberComposite()
        savingindex = Indice

        'initialisation des deux vecteurs Pc et lambda pour l'interpolation
        With TPF_Simul
            TwoPhaseFlow.Pc_Flag_NonDecroissant = False

            ' Hysteresis uses slots 92 and 93 in two rows. Heterogeneous grain curves override
            ' this with one row per grain, starting at slot 202.
            If .Hysteresis Then
                im = 1
                Indice = 92
            Else
                im = 0
                Indice = 1
            End If

            If Sample.Heterogeneity_Pc And NbGrillage > 0 Then
                im = NbGrillage - 1
                Indice = 202
            End If

            savingindex = Indice

            ' Column DimVect_KrPc + 2 is the extra slot that holds each curve's zero crossing.
            ReDim .Vect_Pc_S(im, .DimVect_KrPc + 2)
            ReDim .Vect_dPc_dS(im, .DimVect_KrPc)
            ReDim .Vect_S_Pc(im, .DimVect_KrPc + 1)

            ReDim supS(.DimVect_KrPc)
            ReDim LambdaG(im, .DimVect_KrPc)
            ReDim ind(im)
            ReDim indHybrid(im)


            IndMinGrain = VAR_InfoProperties(Indice).LowerX_Values_SI
            IndMaxGrain = VAR_InfoProperties(Indice).LargerX_Values_SI

            ' Several curves share one saturation scale: the abscissa range over all slots is
            ' mapped onto [SatMin_SI, SatMax_SI]. Example: ranges [0.1, 0.7] and [0.2, 0.9] with
            ' end points 0.2 and 0.8 give lambda = 0.6 / 0.8 = 0.75, so x = 0.5 maps to 0.2 + 0.75
            ' × 0.4 = 0.5.
            If im > 0 Then
                For k = 0 To im - 1
                    If VAR_InfoProperties(Indice + 1).LowerX_Values_SI < IndMinGrain Then
                        IndMinGrain = VAR_InfoProperties(Indice + 1).LowerX_Values_SI
                    End If

                    If VAR_InfoProperties(Indice + 1).LargerX_Values_SI > IndMaxGrain Then
                        IndMaxGrain = VAR_InfoProperties(Indice + 1).LargerX_Values_SI
                    End If

                    lambda = (TwoPhaseFlow.SatMax_SI - TwoPhaseFlow.SatMin_SI) / (IndMaxGrain - IndMinGrain)
                    Indice = Indice + 1
                Next k
                Indice = savingindex
            Else
                lambda = 1
                IndMinGrain = 0

            End If


            For ibt = 0 To im
                .Vect_Pc_S(ibt, 0) = TwoPhaseFlow.SatMin_SI
                .Vect_Pc_S(ibt, .DimVect_KrPc + 1) = TwoPhaseFlow.SatMax_SI
            Next

            ' Without capillary pressure the Pc columns stay 0, and SPc0 is left unchanged.
            If .Pc_Nul Then
            Else
                'calcul du Pc au niveau du separateur gaz liquide en mode hybride
                Select Case TPF_flow.ExperimentSousType_Out
                    Case "hybrid"
                        ' In hybrid mode Pc_out is the difference of the two imposed outlet
                        ' pressures; it is compared below with the tabulated Pc / Pref values.
                        Pc_out = .Pexterne_Out_hybrid_n_Impose - .Pexterne_Out_hybrid_r_Impose

                End Select

                'calcul du Pc dans la sample
                For ibt = 0 To im
                    Indice = ibt + savingindex

                    'On construit la colonne avec les differents Sw associés
                    ind(ibt) = 0
                    ValueMax = 10 ^ 300

                    ' Each curve is evaluated at evenly spaced normalised positions; with 101
                    ' entries they step by 0.01.
                    For i = 1 To .DimVect_KrPc
                        supS(i) = (i - 1) / (.DimVect_KrPc - 1)
                        Call Calcul_Analytical(supS(i), Pc_temp, junk)
                        If im > 0 Then
                            ' GEN_Calcul_XReal turns the normalised position into the fit's
                            ' abscissa, which lambda then maps onto real saturation. With one
                            ' curve the map is linear between the end points.
                            LambdaG(ibt, i) = GEN_Calcul_XReal(supS(i))
                            LambdaG(ibt, i) = TwoPhaseFlow.SatMin_SI + lambda * (LambdaG(ibt, i) - IndMinGrain)
                        Else
                            LambdaG(ibt, i) = TwoPhaseFlow.SatMin_SI + supS(i) * (TwoPhaseFlow.SatMax_SI - TwoPhaseFlow.SatMin_SI)

                        End If
                        ' ind keeps the last sample with non-negative Pc anywhere in the table,
                        ' not necessarily the end of a leading run.
                        If Pc_temp >= 0 Then ind(ibt) = i

                        If Pc_temp > ValueMax Then
                            TwoPhaseFlow.Pc_Flag_NonDecroissant = True

                        End If
                        ValueMax = Pc_temp

                        .Vect_Pc_S(ibt, i) = Pc_temp / TwoPhaseFlow.ReferencePressure
                    Next i

                    Select Case TPF_flow.ExperimentSousType_Out
                        Case "hybrid"
                            TPF_Simul.S_sortie_hybrid = 0
                            Indice = ibt + savingindex

                            'On construit la colonne avec les differents Sw associés
                            indHybrid(ibt) = 0

                            For i = 1 To .DimVect_KrPc
                                supS(i) = (i - 1) / (.DimVect_KrPc - 1)
                                Call Calcul_Analytical(supS(i), Pc_temp, junk)
                                If im > 0 Then
                                    LambdaG(ibt, i) = GEN_Calcul_XReal(supS(i))
                                    LambdaG(ibt, i) = TwoPhaseFlow.SatMin_SI + lambda * (LambdaG(ibt, i) - IndMinGrain)
                                Else
                                    LambdaG(ibt, i) = TwoPhaseFlow.SatMin_SI + supS(i) * (TwoPhaseFlow.SatMax_SI - TwoPhaseFlow.SatMin_SI)

                                End If
                                ' Hybrid outlet: indHybrid marks the end of the leading run of
                                ' samples whose Pc is at least Pc_out. S_sortie_hybrid is the
                                ' midpoint between that sample and the one before it; when no
                                ' sample qualifies, the first saturation is used.
                                If Pc_temp / TwoPhaseFlow.ReferencePressure >= Pc_out Then
                                    indHybrid(ibt) = i
                                Else
                                    Exit For
                                End If

                            Next i
                            If indHybrid(ibt) = 0 Then
                                TPF_Simul.S_sortie_hybrid = LambdaG(ibt, 1)
                            Else
                                TPF_Simul.S_sortie_hybrid = 0.5 * (LambdaG(ibt, indHybrid(ibt)) + LambdaG(ibt, indHybrid(ibt) - 1))
                            End If

                    End Select

                    'calcul de la dérivée de pc
                    i = 1
                    ' One-sided differences at the ends and central differences inside, all
                    ' against the real saturations in LambdaG.
                    .Vect_dPc_dS(ibt, i) = (.Vect_Pc_S(ibt, i + 1) - .Vect_Pc_S(ibt, i)) / (LambdaG(ibt, i + 1) - LambdaG(ibt, i))
                    For i = 2 To .DimVect_KrPc - 1
                        .Vect_dPc_dS(ibt, i) = (.Vect_Pc_S(ibt, i + 1) - .Vect_Pc_S(ibt, i - 1)) / (LambdaG(ibt, i + 1) - LambdaG(ibt, i - 1))
                    Next i

                    i = .DimVect_KrPc
                    .Vect_dPc_dS(ibt, i) = (.Vect_Pc_S(ibt, i) - .Vect_Pc_S(ibt, i - 1)) / (LambdaG(ibt, i) - LambdaG(ibt, i - 1))

                    ' Zero-crossing saturation. ind 0 or 1 gives the first saturation, and the
                    ' last index gives the last one. Otherwise it is the zero of the straight line
                    ' through samples ind - 1 and ind, or their midpoint when the two Pc values
                    ' are equal. Example: saturations 0.40 and 0.41 with Pc 0.03 and 0.01 give
                    ' 0.40 - 0.03 × 0.01 / (-0.02) = 0.415.
                    Select Case ind(ibt)
                        Case 0, 1
                            .SPc0 = LambdaG(ibt, 1)

                        Case .DimVect_KrPc
                            .SPc0 = LambdaG(ibt, ind(ibt))
                        Case Else

                            If (.Vect_Pc_S(ibt, ind(ibt)) - .Vect_Pc_S(ibt, ind(ibt) - 1)) = 0 Then

                                .SPc0 = 0.5 * (LambdaG(ibt, (ind(ibt))) + LambdaG(ibt, (ind(ibt) - 1)))
                            Else
                                .SPc0 = LambdaG(ibt, ind(ibt) - 1) - .Vect_Pc_S(ibt, ind(ibt) - 1) * (LambdaG(ibt, (ind(ibt))) - LambdaG(ibt, (ind(ibt) - 1))) / (.Vect_Pc_S(ibt, ind(ibt)) - .Vect_Pc_S(ibt, ind(ibt) - 1))
                            End If
                    End Select

                    ' Overwrites the range columns written before the loop with the mapped first
                    ' and last saturations, and keeps this curve's zero crossing in the last
                    ' column.
                    .Vect_Pc_S(ibt, 0) = LambdaG(ibt, 1)
                    .Vect_Pc_S(ibt, .DimVect_KrPc + 1) = LambdaG(ibt, .DimVect_KrPc)
                    .Vect_Pc_S(ibt, .DimVect_KrPc + 2) = .SPc0

                Next ibt
                ' With several curves, the starting SPc0 comes from row 1 when SatInit_Type is
                ' "drainage" and from row 0 otherwise.
                If im > 0 Then
                    ibt = Math.Abs(-(TPF_flow.SatInit_Type = "drainage"))
                Else
                    ibt = 0
                End If
                .SPc0 = .Vect_Pc_S(ibt, .DimVect_KrPc + 2)
            End If

            If TwoPhaseFlow.Pc_Flag_NonDecroissant And Navigation.Flag_Optim = False Then
                ' The non-monotonic warning is suppressed for heterogeneous capillary pressure and
                ' during optimisation.
                If Sample.Heterogeneity_Pc Then
                Else
                    MsgBox("warning: Pc is a non monotonic curve; this may induce numerical instabilities")
                End If
            End If

            ' With hysteresis each curve is inverted. Slot 62 receives Pc in column 1 and
            ' saturation in column 2, is reordered by Div_Reclass_TwoDim and refitted. Vect_S_Pc
            ' then holds the first and last Pc at columns 0 and NbPoints + 1, and the refitted
            ' values at evenly spaced positions in between.
            If .Hysteresis Then
                For ibt = 0 To 1

                    Indice = 62
                    With VAR_EditPoints(Indice)
                        .NbPoints = TPF_Simul.DimVect_KrPc
                        ReDim .Values_SI(3, .NbPoints)

                        For i = 1 To .NbPoints

                            .Values_SI(1, i) = TPF_Simul.Vect_Pc_S(ibt, i)
                            .Values_SI(2, i) = LambdaG(ibt, i)
                        Next
                        Call Div_Reclass_TwoDim(.Values_SI, 3, .NbPoints)

                        Call GEN_Actualise_EditPoints_Sans_datapoints()
                        'différents vecteurs du modele UDM et UODM

                        TPF_Simul.Vect_S_Pc(ibt, 0) = .Values_SI(1, 1)
                        For i = 1 To .NbPoints
                            Pc_temp = (i - 1) / (.NbPoints - 1)
                            Call Calcul_Analytical(Pc_temp, TPF_Simul.Vect_S_Pc(ibt, i), junk)

                        Next i

                        ' After the loop i equals NbPoints + 1, the extra column provided by the
                        ' earlier ReDim.
                        TPF_Simul.Vect_S_Pc(ibt, i) = .Values_SI(1, .NbPoints)

                    End With
                Next ibt
            End If


        End With


    End Sub

    ''' <summary>
    ''' Fills columns 34 and 35 from slots 97 and 96, and columns 38 and 39 from the same values
    ''' over a second divisor. It then takes square roots of 38 and 39 and copies 34 into 40, for
    ''' the boundary vectors and every cell. Values come from fits along the sample for "profiles",
    ''' per-grain constants for composites and porous plates, and 1 otherwise. A missing or
    ''' non-positive value clears GlobSucces and jumps to the message.
    ''' </summary>
    Private Sub Initialise_Vecteurs_Tab_Prof_K_Phi(Optional ByRef GlobSucces As Boolean = False)
        Dim i As Integer
        Dim j As Short
        Dim liCol As Short
        Dim Grad_su_Gradu_Gr_Adim, Grad_su_Gradu_Gr_eq_Adim As Double
        Dim llFLAG As Boolean
        Dim Message As String = ""
        Dim PorosExt As Double
        Dim PermExt As Double
        Dim savingindex As Integer
        GlobSucces = True

        With TPF_Simul
            ' Preloaded so that every jump to fin_profils shows it; the success path clears it
            ' just before the label.
            Message = Space(15) + "Check permeability and porosity profiles." & vbCrLf & "They must be strictly positive and must exist over the entire sample."
            savingindex = Indice


            'initialisation tableau perm et phi
            Select Case .Heterogeneity

                Case "profiles"

                    Indice = 96
                    Do While Indice <= 97

                        ' Slot 96 goes to column 35 over Porosity_Average_SI and to column 39 over
                        ' Pc_Phi_SI. Slot 97 goes to column 34 over Permeability_Average_SI and to
                        ' column 38 over Pc_Perm_SI. A zero second divisor falls back to the
                        ' first.
                        If Indice = 96 Then
                            liCol = 35
                            PorosExt = Sample.Porosity_Average_SI
                            PermExt = TPF_flow.Pc_Phi_SI
                        Else
                            liCol = 34
                            PorosExt = Sample.Permeability_Average_SI
                            PermExt = TPF_flow.Pc_Perm_SI
                        End If
                        If PermExt = 0 Then
                            PermExt = PorosExt
                        End If

                        ' Values come from the fit at the normalised position of the inlet, of
                        ' each cell centre and of the outlet; the first failure ends the whole
                        ' routine.
                        Grad_su_Gradu_Gr_Adim = GEN_Calcul_XAdim(.Result_Space(1))
                        Call Calcul_Analytical(Grad_su_Gradu_Gr_Adim, .Vect_Entree(liCol), llFLAG)
                        If llFLAG = False Or .Vect_Entree(liCol) <= 0 Then
                            GlobSucces = False
                            GoTo fin_profils
                        End If
                        ' Column liCol + 4 is computed before liCol is divided in place, since
                        ' both start from the raw fit value.
                        .Vect_Entree(liCol + 4) = .Vect_Entree(liCol) / PermExt
                        .Vect_Entree(liCol) = .Vect_Entree(liCol) / PorosExt

                        For j = 1 To .Nb_Mailles

                            Grad_su_Gradu_Gr_Adim = GEN_Calcul_XAdim(.Result_Space(j + 1))
                            Call Calcul_Analytical(Grad_su_Gradu_Gr_Adim, .Tab_Profil(liCol, j), llFLAG)
                            If llFLAG = False Or .Tab_Profil(liCol, j) <= 0 Then
                                GlobSucces = False
                                GoTo fin_profils
                            End If
                            .Tab_Profil(liCol + 4, j) = .Tab_Profil(liCol, j) / PermExt
                            .Tab_Profil(liCol, j) = .Tab_Profil(liCol, j) / PorosExt
                        Next
                        Grad_su_Gradu_Gr_Adim = GEN_Calcul_XAdim(.Result_Space(.Nb_Mailles + 2))
                        Call Calcul_Analytical(Grad_su_Gradu_Gr_Adim, .Vect_Sortie(liCol), llFLAG)
                        If llFLAG = False Or .Vect_Sortie(liCol) <= 0 Then
                            GlobSucces = False
                            GoTo fin_profils
                        End If
                        .Vect_Sortie(liCol + 4) = .Vect_Sortie(liCol) / PermExt
                        .Vect_Sortie(liCol) = .Vect_Sortie(liCol) / PorosExt
                        Indice = Indice + 1
                    Loop
                Case "composite", "PorousPlate"

                    Indice = 96
                    Do While Indice <= 97
                        If Indice = 96 Then
                            liCol = 35
                            PorosExt = Sample.Porosity_Average_SI
                            PermExt = TPF_flow.Pc_Phi_SI
                        Else
                            liCol = 34
                            PorosExt = Sample.Permeability_Average_SI
                            PermExt = TPF_flow.Pc_Perm_SI
                        End If
                        If PermExt = 0 Then
                            PermExt = PorosExt
                        End If

                        ' Walks the cells through the grains. Row 1 of the slot holds each grain's
                        ' length and row 2 its value, and the grain advances once the cell centre
                        ' in metres passes the cumulative length. Example: lengths 0.02 and 0.03 m
                        ' put a centre at 0.025 m in grain 2, whose end is at 0.05 m. At most one
                        ' grain is advanced per cell.
                        j = 1
                        Grad_su_Gradu_Gr_eq_Adim = VAR_DataPoints(Indice).Values_SI(1, j)
                        For i = 1 To .Nb_Mailles
                            If .Tab_Profil(1, i) * TwoPhaseFlow.ReferenceLength > Grad_su_Gradu_Gr_eq_Adim Then

                                j = j + 1
                                Grad_su_Gradu_Gr_eq_Adim = Grad_su_Gradu_Gr_eq_Adim + VAR_DataPoints(Indice).Values_SI(1, j)

                            End If
                            .Tab_Profil(liCol + 4, i) = VAR_DataPoints(Indice).Values_SI(2, j) / PermExt
                            .Tab_Profil(liCol, i) = VAR_DataPoints(Indice).Values_SI(2, j) / PorosExt
                            If .Tab_Profil(liCol, i) <= 0 Then
                                GlobSucces = False
                                GoTo fin_profils
                            End If
                        Next i

                        ' The boundaries copy the first and last cell values rather than being
                        ' evaluated separately.
                        .Vect_Entree(liCol) = .Tab_Profil(liCol, 1)
                        .Vect_Sortie(liCol) = .Tab_Profil(liCol, .Nb_Mailles)
                        .Vect_Entree(liCol + 4) = .Tab_Profil(liCol + 4, 1)
                        .Vect_Sortie(liCol + 4) = .Tab_Profil(liCol + 4, .Nb_Mailles)
                        Indice = Indice + 1
                    Loop
                Case Else
                    ' Homogeneous samples: every ratio is 1, so the square roots below leave them
                    ' at 1.
                    For liCol = 34 To 35
                        .Vect_Entree(liCol) = 1
                        For j = 1 To .Nb_Mailles
                            .Tab_Profil(liCol, j) = 1
                        Next j
                        .Vect_Sortie(liCol) = 1
                    Next
                    For liCol = 34 To 35
                        .Vect_Entree(liCol + 4) = .Vect_Entree(liCol)
                        For j = 1 To .Nb_Mailles
                            .Tab_Profil(liCol + 4, j) = .Tab_Profil(liCol, j)
                        Next j
                        .Vect_Sortie(liCol + 4) = .Vect_Sortie(liCol)

                    Next
            End Select
            ' A jump to fin_profils skips this restore of Indice as well as the square roots
            ' below.
            Indice = savingindex


            ' Columns 38 and 39 end as square roots of their ratios; for example, a ratio of 4
            ' becomes 2.
            For liCol = 38 To 39

                .Vect_Entree(liCol) = Math.Sqrt(.Vect_Entree(liCol))
                For j = 1 To .Nb_Mailles
                    .Tab_Profil(liCol, j) = Math.Sqrt(.Tab_Profil(liCol, j))
                Next j
                .Vect_Sortie(liCol) = Math.Sqrt(.Vect_Sortie(liCol))

            Next

            ' Column 40 is a copy of column 34, which the square roots do not touch.
            .Vect_Entree(40) = .Vect_Entree(34)

            For j = 1 To .Nb_Mailles
                .Tab_Profil(40, j) = .Tab_Profil(34, j)
            Next j

            .Vect_Sortie(40) = .Vect_Sortie(34)
            Message = ""

        End With
fin_profils:
        If Message <> "" Then
            MsgBox(Message)
        End If


    End Sub
    ''' <summary>
    ''' For porous plates without heterogeneous capillary pressure, rewrites columns 18, 28, 29, 34
    ''' and 38 to 40 in the plate cells. These are the first grain when PorousPlate_Type is "two
    ''' plates", and the last grain always; middle grains get 1 in columns 38 and 39. It reads the
    ''' end values of Vect_Lambda_S_Ref and Vect_Lambda_S_NonRef, so the mobility tables must
    ''' already exist. Other heterogeneity types leave everything unchanged.
    ''' </summary>
    Private Sub Initialise_Vecteurs_Tab_Prof_Specific()
        Dim j As Short
        Dim i As Integer
        Dim InjGrainMarker As Double
        Dim kr_ext(1), kr_vect_sortie(1), porportion(1) As Double
        Dim savingindex As Integer

        With TPF_Simul
            savingindex = Indice
            Select Case .Heterogeneity
                Case "profiles"

                Case "composite"
                Case "PorousPlate"
                    If Sample.Heterogeneity_Pc Then
                    Else
                        ' Both entries start at 7.5·10^6 / Pref. Drainage negates the first and
                        ' imbibition the second, and the kr_vect_sortie pair swaps 0 and 1
                        ' accordingly.
                        kr_ext(0) = 7.5 * 10 ^ 6 / TwoPhaseFlow.ReferencePressure
                        kr_ext(1) = 7.5 * 10 ^ 6 / TwoPhaseFlow.ReferencePressure
                        If TPF_flow.DisplacementType = "drainage" Then
                            kr_ext(0) = -kr_ext(0)
                            kr_vect_sortie(0) = 0
                            kr_vect_sortie(1) = 1
                        Else
                            kr_ext(1) = -kr_ext(1)
                            kr_vect_sortie(0) = 1
                            kr_vect_sortie(1) = 0
                        End If
                        ' The end mobilities divide columns 34 and 40; a non-positive end value is
                        ' replaced by 1 so the division stays defined.
                        If .Vect_Lambda_S_Ref(.DimVect_KrPc) > 0 Then
                            porportion(0) = .Vect_Lambda_S_Ref(.DimVect_KrPc)
                        Else
                            porportion(0) = 1
                        End If
                        If .Vect_Lambda_S_NonRef(.DimVect_KrPc) > 0 Then
                            porportion(1) = .Vect_Lambda_S_NonRef(.DimVect_KrPc)
                        Else
                            porportion(1) = 1
                        End If
                        Indice = 96
                        j = 1
                        ' Same grain walk as in Initialise_Vecteurs_Tab_Prof_K_Phi, using the
                        ' lengths in slot 96.
                        InjGrainMarker = VAR_DataPoints(Indice).Values_SI(1, j)

                        For i = 1 To .Nb_Mailles
                            If (.Tab_Profil(1, i) * TwoPhaseFlow.ReferenceLength) > InjGrainMarker Then
                                j = j + 1
                                InjGrainMarker = InjGrainMarker + VAR_DataPoints(Indice).Values_SI(1, j)

                            End If
                            If j = 1 And TPF_flow.PorousPlate_Type = "two plates" Then
                                .Tab_Profil(39, i) = kr_ext(0)
                                .Tab_Profil(38, i) = 0
                                .Tab_Profil(18, i) = kr_vect_sortie(0)
                                ' Column 40 is computed from column 34 before the next line
                                ' overwrites 34, so both use the earlier value; the last-grain
                                ' branch keeps the same order.
                                .Tab_Profil(40, i) = .Tab_Profil(34, i) * kr_vect_sortie(1) / porportion(1)
                                .Tab_Profil(34, i) = .Tab_Profil(34, i) * kr_vect_sortie(0) / porportion(0)
                                .Tab_Profil(28, i) = 0
                                .Tab_Profil(29, i) = 1

                            ElseIf j = VAR_DataPoints(Indice).NbPoints Then
                                .Tab_Profil(39, i) = kr_ext(1)
                                .Tab_Profil(38, i) = 0
                                .Tab_Profil(18, i) = kr_vect_sortie(1)
                                .Tab_Profil(40, i) = .Tab_Profil(34, i) * kr_vect_sortie(0) / porportion(1)
                                .Tab_Profil(34, i) = .Tab_Profil(34, i) * kr_vect_sortie(1) / porportion(0)

                                .Tab_Profil(28, i) = 0
                                .Tab_Profil(29, i) = 1
                            Else
                                .Tab_Profil(38, i) = 1
                                .Tab_Profil(39, i) = 1
                            End If
                        Next i
                        ' The boundary vectors copy the first and last cell for every column
                        ' rewritten above.
                        .Vect_Entree(18) = .Tab_Profil(18, 1)
                        .Vect_Sortie(18) = .Tab_Profil(18, .Nb_Mailles)
                        .Vect_Entree(34) = .Tab_Profil(34, 1)
                        .Vect_Sortie(34) = .Tab_Profil(34, .Nb_Mailles)
                        For i = 28 To 29
                            .Vect_Entree(i) = .Tab_Profil(i, 1)
                            .Vect_Sortie(i) = .Tab_Profil(i, .Nb_Mailles)

                        Next
                        For i = 38 To 40
                            .Vect_Entree(i) = .Tab_Profil(i, 1)
                            .Vect_Sortie(i) = .Tab_Profil(i, .Nb_Mailles)

                        Next

                    End If
            End Select


            Indice = savingindex

        End With
    End Sub



#End Region

#Region "SIMULATION IMPLICITE"

    ''' <summary>
    ''' Runs the implicit simulation block time by block time, stepping to each acquisition time in
    ''' Optim_Temps_SI and calling the solver chosen in TPF_Numerical. After each step it
    ''' accumulates inflow and outflow, the dead volume and the mean saturation. At acquisition
    ''' times it records a point, with Enregistrement during optimisation and TPF_Simul_Graph
    ''' otherwise. Err.Number is checked once per step, right after the solver call; a non-zero
    ''' value leads to fin_erreur, which clears Navigation.Flag_Succes.
    ''' </summary>
    Public Sub TPF_Simulation_Direct()
        Dim Indice_bt(1) As Short
        Dim DtBT As Integer
        Dim DtBG As Double
        Dim DtMicroP, DtMicroG, DtMicroM1, DtMG_magic_M1 As Double
        Dim j As Integer
        Dim kG As Integer

        Dim Message As String = ""

        Dim temps_depart As Double = DateAndTime.Timer

        Dim Pref As Double
        Dim Sref As Double
        Dim Tref As Double
        Dim DxRelatif As Double


        On Error Resume Next

        'initialisation du volume mort
        If TPF_flow.Outlet_DeadVolume_Active Then
            ' Fills the outlet tubing with its initial fluid before the first step.
            DeadVolume_Init()
        End If


        ' The mean saturation covers only the sample cells. With porous plates and uniform Pc, two
        ' grains use the first grain and three grains the middle one, and DxRelatif rescales
        ' widths from Lref to the sample length. In every other case all cells count.
        If TPF_Simul.Heterogeneity = "PorousPlate" Then
            If Sample.Heterogeneity_Pc Then
                DxRelatif = 1
                Indice_bt(0) = 1
                Indice_bt(1) = TPF_Simul.Nb_Mailles
            Else
                DxRelatif = TwoPhaseFlow.ReferenceLength / Sample.Length_SI
                If VAR_DataPoints(96).NbPoints = 2 Then
                    Indice_bt(0) = 1
                    Indice_bt(1) = TPF_Numerical.Nb_Maille

                Else
                    If VAR_DataPoints(96).NbPoints = 3 Then
                        Indice_bt(0) = TPF_Numerical.Nb_Maille + 1
                        Indice_bt(1) = 2 * TPF_Numerical.Nb_Maille
                    Else
                        Indice_bt(0) = 1
                        Indice_bt(1) = TPF_Simul.Nb_Mailles
                    End If
                End If
            End If
        Else
            DxRelatif = 1
            Indice_bt(0) = 1
            Indice_bt(1) = TPF_Simul.Nb_Mailles
        End If


        Tref = TwoPhaseFlow.ReferenceTime
        Sref = TwoPhaseFlow.ReferenceVolume
        Pref = TwoPhaseFlow.ReferencePressure

        ' Control flags are cleared so that a stop or pause left over from an earlier run does not
        ' carry over.
        Navigation.Flag_Simul_Stop = False
        Navigation.Flag_Simul_Pause = False
        Navigation.Flag_Simul_Continue = False
        Navigation.Flag_Simul_Premier_Dt = True

        If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then
            frmTPF_Simulation.cmdPauseContinue.Text = "pause"
        End If

        With TPF_Simul

            'initialisation de la saturation interne
            .Sat_Moy_SI = 0
            ' Width-weighted sum of the cell saturations, in units of the sample length.
            For j = Indice_bt(0) To Indice_bt(1)
                .Sat_Moy_SI = .Sat_Moy_SI + .Tab_Profil(2, j) * .Tab_Profil(TPF_Var.Sat, j) * DxRelatif
            Next

            'initialisation volumes cumules
            DtMicroP = 0
            DtMicroG = 0
            DtMicroM1 = 0
            DtMG_magic_M1 = 0

            kG = 1

            ' An acquisition time below 0.001 s is skipped, so the first target is the next one.
            If .Optim_Temps_SI(kG) < 0.001 Then kG = kG + 1


            DtBG = 0
            Navigation.Flag_Simul_Adjust = False
            For DtBT = 1 To TPF_flow.BlocTime_Nb
                ' BT_Courant is read by Initialise_Vecteurs_KrPc_Next_BT and shown on the form.
                .BT_Courant = DtBT
                If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then
                    frmTPF_Simulation.lblBlocTime.Text = .BT_Courant
                End If

                'on passe le blocktime s'il dure moins de 0.001 s
                If TPF_flow.BlocTime_1_Cor_SI(DtBT) < 0.001 Then GoTo suite2
                ' DtBG is the cumulative end time of the current block, capped at Duration_Sim_SI.
                ' Blocks shorter than 0.001 s are skipped before it is advanced.
                DtBG = DtBG + TPF_flow.BlocTime_1_Cor_SI(DtBT)

                'on s'assure que la simulation s'arrete bien au bout du dernier bloc time
                If DtBG > .Duration_Sim_SI Then
                    DtBG = .Duration_Sim_SI


                End If

                .Code_Debug = 0
                .Dt_Target = 0
                'Boucle sur les différentes méso-échelles
                While .Temps_Courant_Reel < DtBG

                    Cursor.Current = Cursors.WaitCursor
                    ' DoEvents lets the pause and stop buttons be handled between steps.
                    Application.DoEvents()

                    Navigation.Flag_Simul_Adjust = False

                    'calcul du temps physique

                    .Temps_Courant_Reel = .Temps_Courant_Simul * Tref
                    ' Dt_Target is the remaining time to acquisition kG, in reference units.
                    .Dt_Target = (.Optim_Temps_SI(kG) - .Temps_Courant_Reel) / Tref
                    Select Case .Dt_Target
                        Case Is < 0
                            ' A target already in the past advances kG until one lies ahead. If
                            ' even the last target is past, the run stops with an error; when kG
                            ' was already the last, the run just ends.
                            Do While kG <> .Temps_Nb_Total
                                kG = kG + 1
                                .Dt_Target = (.Optim_Temps_SI(kG) - .Temps_Courant_Reel) / Tref
                                If .Dt_Target < 0 Then
                                    If kG = .Temps_Nb_Total Then
                                        Message = "error: Dt_target <0"
                                        GoTo fin_erreur
                                    End If

                                Else
                                    GoTo tutu
                                End If
                            Loop

                            GoTo fin_Simul
' Reaching tutu ends the first Case, so the Dt_Min test below is not applied to the new target.
tutu:
                        ' A target no longer than Dt_Min counts as reached. The point is then
                        ' recorded at suite without a solver step, or the run ends if this was the
                        ' last acquisition.
                        Case Is <= .Dt_Min
                            If kG = .Temps_Nb_Total Then
                                GoTo fin_Simul
                            Else
                                Navigation.Flag_Simul_Adjust = True
                                GoTo suite
                            End If
                    End Select

                    ' Shortens the step so that it lands exactly on the acquisition time.
                    If .Dt_Courant >= .Dt_Target Then
                        .Dt_Courant = .Dt_Target

                    End If


                    Select Case TPF_Numerical.Solver

                        Case "semiimpl_incomp"
                            Call SemiImplicit_Resolution()


                        Case "fully_implicit_incomp"
                            Call FullyImplicit_Resolution()


                        Case "fully_implicit"
                            Call FullyImplicit_Compr_Resolution()


                    End Select

                    ' Adjust stays set when the step taken reached the target, which triggers the
                    ' recording at suite.
                    Navigation.Flag_Simul_Adjust = .Dt_Courant >= .Dt_Target


                    'gestion des erreurs (probleme ou OK)
                    If Err.Number <> 0 Then

                        ' ErrorToString turns the error code into the message shown at fin_erreur.
                        Message = ErrorToString(Err.Number)
                        GoTo fin_erreur
                    End If

                    ' Cumulative mass in reference units: step × flow × density, with column 21
                    ' for the reference fluid and column 20 for the non-reference fluid. Unlike
                    ' the IMPES loop, nothing here adds Dt_Courant to Temps_Courant_Simul.
                    DtMicroP = DtMicroP + (.Dt_Courant * .Vect_Entree(21) * .Vect_Entree(TPF_Var.Rho_Ref))
                    DtMicroG = DtMicroG + (.Dt_Courant * .Vect_Entree(20) * .Vect_Entree(TPF_Var.Rho_NonRef))

                    DtMicroM1 = DtMicroM1 + (.Dt_Courant * .Vect_Sortie(21) * .Vect_Sortie(TPF_Var.Rho_Ref))
                    DtMG_magic_M1 = DtMG_magic_M1 + (.Dt_Courant * .Vect_Sortie(20) * .Vect_Sortie(TPF_Var.Rho_NonRef))


                    .Sat_Moy_SI = 0
                    For j = Indice_bt(0) To Indice_bt(1)
                        .Sat_Moy_SI = .Sat_Moy_SI + .Tab_Profil(2, j) * .Tab_Profil(TPF_Var.Sat, j) * DxRelatif

                    Next

                    ' Volumes divide the mass sums by the current boundary density. Example: a sum
                    ' of 0.05 with density ratio 1 and Sref 2e-5 gives 1e-6.
                    .Volentre_RefFluid_SI = DtMicroP * Sref / .Vect_Entree(TPF_Var.Rho_Ref)
                    .Volentre_NonRefFluid_SI = DtMicroG * Sref / .Vect_Entree(TPF_Var.Rho_NonRef)

                    .Volsorti_RefFluid_SI = DtMicroM1 * Sref / .Vect_Sortie(TPF_Var.Rho_Ref)
                    .Volsorti_NonRefFluid_SI = DtMG_magic_M1 * Sref / .Vect_Sortie(TPF_Var.Rho_NonRef)

                    'CalculDeadVolume
                    If TPF_flow.Outlet_DeadVolume_Active Then
                        Call DeadVolume_Calculation()
                    End If
                    If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then
                        frmTPF_Simulation.TxtSat_Moy.Text = Format(.Sat_Moy_SI, TPF_Numerical.Sat_Moy_F)

                    End If


                    If TPF_Simul.Debug_Window Then frmTPF_Debug.Affichage_Debug()

                    ' Step mode records a point after every step and pauses the form.
                    If .StepDt Then
                        If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then
                            frmTPF_Simulation.pauseContinue()
                        End If
                        .Result_NbPoints_Acquis = .Result_NbPoints_Acquis + 1
                        Call TPF_Simul_Graph()
                    End If


                    ' The first step is recorded once, except during optimisation or when the step
                    ' already hit an acquisition time.
                    If Navigation.Flag_Simul_Premier_Dt Then
                        If (Navigation.Flag_Optim = False) And (Navigation.Flag_Simul_Adjust = False) Then
                            .Result_NbPoints_Acquis = .Result_NbPoints_Acquis + 1
                            Call TPF_Simul_Graph()
                        End If
                        Navigation.Flag_Simul_Premier_Dt = False
                    End If


suite:              'detection du pas de temps physique 
                    'si on est sur un t d'acquisition on doit modifier le Dt sinon continu

                    If Navigation.Flag_Simul_Adjust Then
                        ' At an acquisition time, optimisation runs store the point with
                        ' Enregistrement and interactive runs plot it with TPF_Simul_Graph. kG
                        ' then advances, or the run ends at the last acquisition. In step-pause
                        ' mode the loop waits here until Continue or Stop.
                        If Navigation.Flag_Optim Then
                            .Result_NbPoints_Acquis = .Result_NbPoints_Acquis + 1
                            Enregistrement()
                            If kG = TPF_Simul.Temps_Nb_Total Then
                                GoTo fin_Simul
                            Else
                                kG = kG + 1
                            End If
                        Else
                            .Result_NbPoints_Acquis = .Result_NbPoints_Acquis + 1
                            Call TPF_Simul_Graph()
                            If kG = .Temps_Nb_Total Then
                                GoTo fin_Simul
                            Else
                                kG = kG + 1
                                If Navigation.Flag_Simul_StepPause Then
                                    Do Until Navigation.Flag_Simul_StepContinue
                                        Cursor.Current = Cursors.Default

                                        If Navigation.Flag_Simul_Stop Then
                                            GoTo fin_Simul
                                        End If
                                        Application.DoEvents()
                                    Loop
                                    Navigation.Flag_Simul_StepContinue = False
                                End If
                            End If
                        End If

                    End If

                    ' Within Dt_Min of the block end the block counts as finished, and control
                    ' skips to suite2.
                    If Math.Abs(.Temps_Courant_Simul * Tref - DtBG) <= .Dt_Min Then GoTo suite2

                    ' While paused, DoEvents keeps the interface responsive until Continue; Stop
                    ' during the pause ends the run.
                    If Navigation.Flag_Simul_Pause Then
                        Do Until Navigation.Flag_Simul_Continue
                            Application.DoEvents()
                            Cursor.Current = Cursors.Default
                            If Navigation.Flag_Simul_Stop Then

                                Navigation.Flag_Simul_Continue = True
                                GoTo fin_Simul
                            End If
                        Loop
                        Navigation.Flag_Simul_Continue = False
                        Navigation.Flag_Simul_Pause = False
                    End If


                    If Navigation.Flag_Simul_Stop Then GoTo fin_Simul
                    ' The next step uses Dt_Ajuste as its size.
                    .Dt_Courant = .Dt_Ajuste

                End While

                ' Reaching the simulation duration ends the run without processing later blocks.
                If DtBG >= .Duration_Sim_SI Then GoTo fin_Simul


suite2:
                ' A new block restarts with a step no larger than Dt_Init.
                If .Dt_Courant > TPF_Numerical.Dt_Init Then
                    .Dt_Courant = TPF_Numerical.Dt_Init
                End If

                ' EOR tables are rescaled here, while BT_Courant still holds the finished block.
                If .BlocTime_EOR Then
                    Call Initialise_Vecteurs_KrPc_Next_BT()
                End If

            Next


            ' Records a final point after all blocks.
            .Result_NbPoints_Acquis = .Result_NbPoints_Acquis + 1
            Call TPF_Simul_Graph()


            If TPF_Simul.Result_NbPoints_Acquis = 0 Then
                Cursor.Current = Cursors.Default
                Message = "error: no result in numerical simulation"

                GoTo fin_erreur
            End If
fin_Simul:

        End With

        Dim temps_succes As Double = DateAndTime.Timer
        Cursor.Current = Cursors.Default
        If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then

            frmTPF_Simulation.lblBlocTime.Text = 0
        End If
        'debug des flags
        If Navigation.Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then
            frmTPF_Numerical_Expert.txtNb_iterations.Text = TPF_Numerical.Nb_Iterations
        End If

        Exit Sub

fin_erreur:

        ' Only this error path clears Flag_Succes; the message is not shown during optimisation.
        Navigation.Flag_Succes = False
        If Navigation.Flag_Optim = False Then MsgBox(Message)

        Cursor.Current = Cursors.Default
        If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then
            frmTPF_Simulation.lblBlocTime.Text = 0
        End If
        'debug des flags
        If Navigation.Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then
            frmTPF_Numerical_Expert.txtNb_iterations.Text = TPF_Numerical.Nb_Iterations
        End If
    End Sub


#End Region

#Region "SIMULATION IMPES"


    ''' <summary>
    ''' IMPES counterpart of TPF_Simulation_Direct. It resets its own counters, advances
    ''' Temps_Courant_Simul itself by Dt_Courant after each step, and records with
    ''' TPF_Simul_Graph_Impes or Enregistrement_Impes. Volumes are step × flow × ReferenceVolume,
    ''' with no density factor. An error after a step shows a message and ends the run without
    ''' clearing Navigation.Flag_Succes.
    ''' </summary>
    Public Sub TPF_Simulation_Direct_IMPES()
        Dim DtBlT As Integer
        Dim Dt As Double
        Dim kMicroM1, TempsAff As Integer
        Dim temps_partiel, storeDtBlT, Tphys As Double
        Dim DtMicroP, DtMicroG, DtMicroM1, DtMG_magic_M1 As Double
        Dim Vsref As Double
        Dim Nb_Mailles As Integer
        Dim Dqv1M1SAUV As Double
        Dim ReferenceTime As Double
        Dim referenceVolume As Double
        Dim ReferencePressure As Double

        Dim temps_depart As Double = DateAndTime.Timer

        On Error Resume Next
        Application.DoEvents()

        referenceVolume = TwoPhaseFlow.ReferenceVolume
        ReferencePressure = TwoPhaseFlow.ReferencePressure
        ReferenceTime = TwoPhaseFlow.ReferenceTime
        Navigation.Flag_Simul_Stop = False
        Navigation.Flag_Simul_Pause = False
        Navigation.Flag_Simul_Continue = False
        ' During optimisation the first-step plot is skipped.
        If Navigation.Flag_Optim = True Then
            Navigation.Flag_Simul_Premier_Dt = False
        Else
            Navigation.Flag_Simul_Premier_Dt = True
        End If


        If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then
            frmTPF_Simulation.cmdPauseContinue.Text = "pause"
        End If

        If TPF_flow.Outlet_DeadVolume_Active Then
            DeadVolume_Init()
        End If

        With TPF_Simul
            Nb_Mailles = .Nb_Mailles
            'initialisation des champs de résultats
            .Result_NbPoints_Acquis = 0

            .Volsorti_RefFluid_SI = 0
            .Volsorti_NonRefFluid_SI = 0

            .Volentre_RefFluid_SI = 0
            .Volentre_NonRefFluid_SI = 0

            .Temps_Courant_Simul = 0

            DtMicroP = 0
            DtMicroG = 0
            DtMicroM1 = 0
            DtMG_magic_M1 = 0

            .Temps_Courant_Reel = 0
            .Dt_Courant = TPF_Numerical.Dt_Init

            DtBlT = 1
            .Premier_Passage = True
            Application.DoEvents()
            Tphys = 0
            Navigation.Flag_Simul_Adjust = False
            For TempsAff = 1 To TPF_flow.BlocTime_Nb
                .BT_Courant = TempsAff
                If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then
                    frmTPF_Simulation.lblBlocTime.Text = .BT_Courant
                End If

                temps_partiel = Tphys
                Dt = TPF_flow.BlocTime_1_Cor_SI(TempsAff)
                If Dt < 0.001 Then
                    GoTo suite2
                End If

                ' Tphys is the cumulative end of the current block, capped at Duration_Sim_SI.
                ' Blocks shorter than 0.001 s are skipped before it is advanced.
                Tphys = Tphys + Dt

                'on détecte si le bloc time est plus long que la duree de la simulation
                If Tphys > .Duration_Sim_SI Then
                    Tphys = .Duration_Sim_SI

                End If
                .Code_Debug = 0
                .Dt_Target = 0
                ' The mean saturation and the imposed and computed external pressures are reset at
                ' each block.
                .Sat_Moy_SI = 0

                .Pexterne_In_Calcule = 0
                .Pexterne_In_Impose = 0
                .Pexterne_Out_Calcule = 0
                .Pexterne_Out_Impose = 0

                'Boucle sur le temps physique
                While .Temps_Courant_Reel < Tphys
                    Dim storeDt As Double

                    Cursor.Current = Cursors.WaitCursor

                    'niveau mesoscopique 
                    storeDt = .Dt_Courant


                    Application.DoEvents()
                    Navigation.Flag_Simul_Adjust = False


                    'calcul du temps physique

                    .Temps_Courant_Reel = .Temps_Courant_Simul * ReferenceTime
                    ' Acquisition times below 0.001 s are skipped.
                    If .Optim_Temps_SI(DtBlT) < 0.001 Then
                        DtBlT = DtBlT + 1
                    End If
                    .Dt_Target = (.Optim_Temps_SI(DtBlT) - .Temps_Courant_Reel) / ReferenceTime

                    ' A past target shows a message, even during optimisation, and moves to the
                    ' next acquisition time; if that one is past too, the run ends. A zero target
                    ' simply moves on.
                    If .Dt_Target < 0 Then
                        MsgBox("error: Dt_target <0")
                        DtBlT = DtBlT + 1
                        .Dt_Target = (.Optim_Temps_SI(DtBlT) - .Temps_Courant_Reel) / ReferenceTime
                        If .Dt_Target < 0 Then
                            GoTo dernier_test
                        End If
                    End If
                    If .Dt_Target = 0 Then
                        DtBlT = DtBlT + 1
                        .Dt_Target = (.Optim_Temps_SI(DtBlT) - .Temps_Courant_Reel) / ReferenceTime
                        If .Dt_Target < 0 Then
                            GoTo dernier_test
                        End If
                    End If

                    ' storeDtBlT keeps the step before clipping, so the step after an acquisition
                    ' time resumes at the earlier size.
                    storeDtBlT = .Dt_Courant
                    If .Dt_Courant > .Dt_Target Then
                        .Dt_Courant = .Dt_Target
                        Navigation.Flag_Simul_Adjust = True
                    End If

                    ' dans la suite on utilise que Dt_courant

                    Select Case TPF_Numerical.Solver

                        ' Only impes_incomp is solved here. For any other solver value no
                        ' resolution runs, but the clock still advances below.
                        Case "impes_incomp"

                            ' Spontaneous, customised and SDM runs use Impes_Resolution_avecCC;
                            ' the steady and unsteady Kr, gravity, centri and porous-plate runs
                            ' use Impes_Resolution_SansCC.
                            Select Case TPF_flow.ExperimentType
                                Case "spontaneous"
                                    Call Impes_Resolution_avecCC()

                                Case "customized", "SDM_Pos", "SDM_Neg"
                                    Call Impes_Resolution_avecCC()

                                Case "KrSS", "KrUSS", "gravity", "centri", "PorousPlate"
                                    Call Impes_Resolution_SansCC()
                                Case Else
                                    MsgBox("type of experiment non implemented")
                                    GoTo dernier_test
                            End Select

                    End Select

                    ' Premier_Passage is True only during the first resolution of the run.
                    .Premier_Passage = False

                    If Err.Number <> 0 Then
                        MsgBox(ErrorToString(Err.Number))
                        GoTo dernier_test
                    End If
                    .Temps_Courant_Simul = .Temps_Courant_Simul + .Dt_Courant

                    'calcul des volumes cumulés
                    Dqv1M1SAUV = .Dt_Courant


                    'on fait la somme de la quantité sortant au cours du temps simule 
                    'ExternalFlow_1_Input
                    DtMicroP = DtMicroP + (Dqv1M1SAUV * .Vect_Entree(21))

                    'ExternalFlow_2_Input
                    DtMicroG = DtMicroG + (Dqv1M1SAUV * .Vect_Entree(20))

                    'ExternalFlow_1_Output
                    DtMicroM1 = DtMicroM1 + (Dqv1M1SAUV * .Vect_Sortie(21))

                    'ExternalFlow_2_Output
                    DtMG_magic_M1 = DtMG_magic_M1 + (Dqv1M1SAUV * .Vect_Sortie(20))

                    ' Width-weighted normalised saturation over every cell; Sat_Real_simul
                    ' converts the sum to real saturation below.
                    Vsref = 0
                    For kMicroM1 = 1 To Nb_Mailles
                        Vsref = Vsref + .Tab_Profil(2, kMicroM1) * .Tab_Profil(TPF_Var.Sat, kMicroM1)
                    Next
                    ' Volumes are the flow sums times ReferenceVolume.
                    .Volentre_RefFluid_SI = DtMicroP * referenceVolume
                    .Volentre_NonRefFluid_SI = DtMicroG * referenceVolume

                    .Volsorti_RefFluid_SI = DtMicroM1 * referenceVolume
                    .Volsorti_NonRefFluid_SI = DtMG_magic_M1 * referenceVolume


                    'CalculDeadVolume
                    If TPF_flow.Outlet_DeadVolume_Active Then
                        Call DeadVolume_Calculation()
                    End If

                    .Sat_Moy_SI = Sat_Real_simul(Vsref)

                    If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then
                        frmTPF_Simulation.TxtSat_Moy.Text = Format(.Sat_Moy_SI, TPF_Numerical.Sat_Moy_F)
                    End If

                    If TPF_Simul.Debug_Window Then frmTPF_Debug.Affichage_Debug()


                    'gestion des enregistrements et affichage
                    If .StepDt Then
                        If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then
                            frmTPF_Simulation.pauseContinue()
                        End If
                        .Result_NbPoints_Acquis = .Result_NbPoints_Acquis + 1
                        Call TPF_Simul_Graph_Impes()
                    End If

                    'Affichage du premier passage

                    If Navigation.Flag_Simul_Premier_Dt Then

                        .Result_NbPoints_Acquis = .Result_NbPoints_Acquis + 1
                        Call TPF_Simul_Graph_Impes()

                        Navigation.Flag_Simul_Premier_Dt = False

                    End If

                    'detection du pas de temps physique 
                    'si on est sur un t d'acquisition on doit modifier la Dt sinon continu
                    If Navigation.Flag_Simul_Adjust Then
                        ' At an acquisition time, optimisation runs store with
                        ' Enregistrement_Impes and interactive runs plot; DtBlT then advances, or
                        ' the run ends at the last acquisition.
                        If Navigation.Flag_Optim Then
                            .Result_NbPoints_Acquis = .Result_NbPoints_Acquis + 1
                            Call Enregistrement_Impes()

                            If DtBlT = TPF_Simul.Temps_Nb_Total Then
                                GoTo dernier_test
                            Else
                                DtBlT = DtBlT + 1

                            End If
                        Else
                            .Result_NbPoints_Acquis = .Result_NbPoints_Acquis + 1
                            Call TPF_Simul_Graph_Impes()

                            If DtBlT = .Temps_Nb_Total Then

                                GoTo dernier_test
                            Else

                                DtBlT = DtBlT + 1
                                Application.DoEvents()

                                If Navigation.Flag_Simul_StepPause Then
                                    Do Until Navigation.Flag_Simul_StepContinue
                                        Cursor.Current = Cursors.Default
                                        If Navigation.Flag_Simul_Stop Then
                                            GoTo dernier_test
                                        End If
                                        Application.DoEvents()
                                    Loop
                                    Navigation.Flag_Simul_StepContinue = False
                                End If
                                Application.DoEvents()
                            End If
                        End If
                    End If

                    ' Before the block end, a clipped step is restored from storeDtBlT; once the
                    ' block end is reached, the loop leaves for the next block.
                    If .Temps_Courant_Simul * ReferenceTime < Tphys Then
                        If Navigation.Flag_Simul_Adjust Then
                            .Dt_Courant = storeDtBlT
                            Navigation.Flag_Simul_Adjust = False

                        Else
                            .Dt_Courant = .Dt_Courant

                        End If
                        Application.DoEvents()

                        If Navigation.Flag_Simul_Pause Then
                            Do Until Navigation.Flag_Simul_Continue
                                Application.DoEvents()
                                Cursor.Current = Cursors.Default

                                If Navigation.Flag_Simul_Stop Then
                                    Navigation.Flag_Simul_Continue = True
                                    GoTo dernier_test
                                End If
                            Loop
                            Navigation.Flag_Simul_Continue = False
                            Navigation.Flag_Simul_Pause = False
                        End If
                        Application.DoEvents()
                        If Navigation.Flag_Simul_Stop Then
                            GoTo dernier_test
                        End If

                        Application.DoEvents()
                    Else
                        GoTo suite2
                    End If

                End While

                ' Reaching the simulation duration ends the run without processing later blocks.
                If Tphys >= .Duration_Sim_SI Then GoTo dernier_test

suite2:     'on sort de la boucle de temps physique du bloc time courant
            Next 'condition bloc time

            .Result_NbPoints_Acquis = .Result_NbPoints_Acquis + 1
            Call TPF_Simul_Graph_Impes()

            If TPF_Simul.Result_NbPoints_Acquis = 0 Then
                Cursor.Current = Cursors.Default
                MsgBox("error : no result in numerical simulation")
                Exit Sub
            End If

        End With

dernier_test:

        Dim temps_succes As Double = DateAndTime.Timer
        Cursor.Current = Cursors.Default
        If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then
            frmTPF_Simulation.lblBlocTime.Text = 0
        End If

    End Sub

#End Region

#Region "checking of the simulation"

    ''' <summary>
    ''' Checks the smallest cell width of the default numerical settings against dxmin = 1e-8. It
    ''' returns in nMax the largest admissible cell count, and sets Warn = 1 with a message when
    ''' Nb_Maille exceeds it. On a non-uniform grid an even count gives nMax = 2 × Int(ln(1 - (1 -
    ''' g)/(2 dxmin)) / ln g); for g = 1.1 that is 2 × Int(161.8) = 322.
    ''' </summary>
    Private Sub Check_dx_min(ByRef Warn As Integer, ByRef nMax As Integer, ByRef Message As String)

        Dim dxmin As Double = 0.00000001
        Dim nb As Double
        Dim base As Double
        Dim Nxmax As Double
        Warn = 0
        With TPF_Defaut.TPF_Numerical
            base = .GridBase
            nb = .Nb_Maille
            nMax = nb
            If .Non_Uniform_Grid Then
                Do
                    If Int(nb / 2) = nb / 2 Then
                        Nxmax = 1 - (1 - base) / (2 * dxmin)
                        If Nxmax > 0 Then nMax = 2 * Int(Math.Log(Nxmax) / Math.Log(base))
                        Exit Do
                    Else
                        ' An odd count is first replaced by the even number 2 × Int((2 ln Nxmax /
                        ' ln g + 1) / 2), and the Do loop repeats through the even branch.
                        Nxmax = (1 - base - 2) / (base - base ^ 2 - 2) / dxmin
                        If Nxmax > 0 Then nb = 2 * Int((2 * Math.Log(Nxmax) / Math.Log(base) + 1) / 2)
                    End If
                Loop
            Else
                ' In the uniform case only nb changes. nMax keeps the starting count, so this
                ' branch never raises the warning.
                If 1 / nb < dxmin Then
                    nb = Int(1 / dxmin)
                End If
            End If

            If .Nb_Maille > nMax Then
                Message = "min(dx) < 1e-8" & vbCrLf & "Nmaille has been set as min(dx) = 1e-8" & vbCrLf & "That may lead to no-convergence." & vbCrLf & "Restart run"
                Warn = 1
            End If
        End With

    End Sub

#End Region

#Region "FONCTIONS COMMUNES AUX SIMULATIONS IMPES ET IMPLICITE"


    ''' <summary>
    ''' Delays outlet production through a dead volume of tubing, filled first-in first-out. Each
    ''' step's outflow enters as a new slug (column) at the end of DeadVolume_HistoryMatrix_SI, with
    ''' row 1 for reference, row 2 for non-reference and row 3 for the total. The same volume is
    ''' drained from the oldest slugs, reference part first, into the VolSortiTubing totals. With no
    ''' dead volume the outflow passes straight through.
    ''' </summary>
    Public Sub DeadVolume_Calculation()

        Dim DtVolEntreeRef As Double
        Dim DtVolEntreeNonRef As Double
        Dim deadvolumeVect(,) As Double
        Dim j As Short
        Dim reffluidDV_SUM, nonreffluidDV_SUM, sumDV As Double
        Dim myresultat, myvalue, difference As Double
        Dim Ref_MacroP As Double


        Ref_MacroP = TwoPhaseFlow.ReferenceVolume


        On Error Resume Next

        With TPF_Simul

            ' Density multiplies and then divides out, leaving step × outlet flow ×
            ' ReferenceVolume.
            DtVolEntreeRef = .Dt_Courant * .Vect_Sortie(21) * .Vect_Sortie(TPF_Var.Rho_Ref) * Ref_MacroP / .Vect_Sortie(TPF_Var.Rho_Ref)

            DtVolEntreeNonRef = .Dt_Courant * .Vect_Sortie(20) * .Vect_Sortie(TPF_Var.Rho_NonRef) * Ref_MacroP / .Vect_Sortie(TPF_Var.Rho_NonRef)


            'calcul du volume mort de sortie 
            If TPF_flow.Outlet_DeadVolume_SI = 0 Then
                .VolSortiTubing_RefFluid_SI = (.VolSortiTubing_RefFluid_SI) + DtVolEntreeRef
                .VolSortiTubing_NonRefFluid_SI = (.VolSortiTubing_NonRefFluid_SI) + DtVolEntreeNonRef
            Else
                'on va faire la somme des deadvolume dans la matrix
                myresultat = 0
                For j = 1 To UBound(.DeadVolume_HistoryMatrix_SI, 2)
                    myresultat = myresultat + .DeadVolume_HistoryMatrix_SI(3, j)
                Next j

                'il ajoute le bon à la derniere case
                myvalue = DtVolEntreeRef + DtVolEntreeNonRef
                difference = Math.Abs(myresultat - TPF_flow.Outlet_DeadVolume_SI)
                If difference > 0.000000000000000001 Then
                    myresultat = myresultat

                End If
                ' The new slug is appended after the existing ones, so the oldest stays in column
                ' 1.
                ReDim Preserve .DeadVolume_HistoryMatrix_SI(3, UBound(.DeadVolume_HistoryMatrix_SI, 2) + 1)
                .DeadVolume_HistoryMatrix_SI(1, UBound(.DeadVolume_HistoryMatrix_SI, 2)) = DtVolEntreeRef
                .DeadVolume_HistoryMatrix_SI(2, UBound(.DeadVolume_HistoryMatrix_SI, 2)) = DtVolEntreeNonRef
                .DeadVolume_HistoryMatrix_SI(3, UBound(.DeadVolume_HistoryMatrix_SI, 2)) = DtVolEntreeRef + DtVolEntreeNonRef

                'on coupe les anciennes valeurs de la matrice
                'on initialise les sommes des volumes morts et on calcule combien on a de cases a effacer
                reffluidDV_SUM = 0
                nonreffluidDV_SUM = 0
                sumDV = DtVolEntreeRef + DtVolEntreeNonRef
                ' Example: the tubing holds one slug of 2 reference. A new slug of 0.5 + 0.5
                ' drains 1 from the old slug's reference part, so 1 is produced and the old slug
                ' keeps 1; the tubing total stays at 2.
                Do Until sumDV = 0
                    If .DeadVolume_HistoryMatrix_SI(1, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) > 0 Then
                        If .DeadVolume_HistoryMatrix_SI(1, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) > sumDV Then
                            .DeadVolume_HistoryMatrix_SI(1, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) = .DeadVolume_HistoryMatrix_SI(1, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) - sumDV
                            .DeadVolume_HistoryMatrix_SI(3, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) = .DeadVolume_HistoryMatrix_SI(1, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) + .DeadVolume_HistoryMatrix_SI(2, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1)
                            reffluidDV_SUM = reffluidDV_SUM + sumDV
                            sumDV = 0
                        Else
                            reffluidDV_SUM = reffluidDV_SUM + .DeadVolume_HistoryMatrix_SI(1, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1)
                            sumDV = sumDV - .DeadVolume_HistoryMatrix_SI(1, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1)
                            .DeadVolume_HistoryMatrix_SI(1, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) = 0
                            .DeadVolume_HistoryMatrix_SI(3, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) = .DeadVolume_HistoryMatrix_SI(2, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1)
                        End If
                    End If

                    If .DeadVolume_HistoryMatrix_SI(2, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) > 0 Then
                        If .DeadVolume_HistoryMatrix_SI(2, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) > sumDV Then
                            .DeadVolume_HistoryMatrix_SI(2, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) = .DeadVolume_HistoryMatrix_SI(2, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) - sumDV
                            .DeadVolume_HistoryMatrix_SI(3, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) = .DeadVolume_HistoryMatrix_SI(1, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) + .DeadVolume_HistoryMatrix_SI(2, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1)
                            nonreffluidDV_SUM = nonreffluidDV_SUM + sumDV
                            sumDV = 0
                        Else
                            nonreffluidDV_SUM = nonreffluidDV_SUM + .DeadVolume_HistoryMatrix_SI(2, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1)
                            sumDV = sumDV - .DeadVolume_HistoryMatrix_SI(2, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1)
                            .DeadVolume_HistoryMatrix_SI(2, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) = 0
                            .DeadVolume_HistoryMatrix_SI(3, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) = .DeadVolume_HistoryMatrix_SI(1, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1)
                        End If
                    End If

                    ' An emptied oldest slug is dropped by copying columns 2 to n down one place;
                    ' column 0 is never used.
                    If .DeadVolume_HistoryMatrix_SI(3, LBound(.DeadVolume_HistoryMatrix_SI, 2) + 1) <= 0 Then
                        ReDim deadvolumeVect(3, UBound(.DeadVolume_HistoryMatrix_SI, 2) - 1)
                        For j = 1 To UBound(deadvolumeVect, 2)
                            deadvolumeVect(1, j) = .DeadVolume_HistoryMatrix_SI(1, j + 1)
                            deadvolumeVect(2, j) = .DeadVolume_HistoryMatrix_SI(2, j + 1)
                            deadvolumeVect(3, j) = .DeadVolume_HistoryMatrix_SI(3, j + 1)
                        Next j
                        .DeadVolume_HistoryMatrix_SI = deadvolumeVect.Clone
                        j = 0
                    End If

                Loop

                'on supprime la matrix ligne a ligne si elle est entiere a zero
                Do While .DeadVolume_HistoryMatrix_SI(3, 1) = 0

                    ' Also drops any further leading slugs whose total is exactly 0.
                    ReDim deadvolumeVect(3, UBound(.DeadVolume_HistoryMatrix_SI, 2) - 1)
                    For j = 1 To UBound(deadvolumeVect, 2)
                        deadvolumeVect(1, j) = .DeadVolume_HistoryMatrix_SI(1, j + 1)
                        deadvolumeVect(2, j) = .DeadVolume_HistoryMatrix_SI(2, j + 1)
                        deadvolumeVect(3, j) = .DeadVolume_HistoryMatrix_SI(3, j + 1)
                    Next j
                    .DeadVolume_HistoryMatrix_SI = deadvolumeVect.Clone
                    j = 0
                Loop
                .VolSortiTubing_RefFluid_SI = .VolSortiTubing_RefFluid_SI + reffluidDV_SUM
                .VolSortiTubing_NonRefFluid_SI = .VolSortiTubing_NonRefFluid_SI + nonreffluidDV_SUM

            End If


        End With

    End Sub
    ''' <summary>
    ''' Resets the tubing totals and fills the dead volume with one slug of the initial outlet
    ''' fluid. "ref fluid" puts it in row 1, and any other value in row 2.
    ''' </summary>
    Public Sub DeadVolume_Init()

        'reinitialisation de la matrix
        With TPF_Simul

            .VolSortiTubing_RefFluid_SI = 0
            .VolSortiTubing_NonRefFluid_SI = 0
            ReDim .DeadVolume_HistoryMatrix_SI(3, 1)

            If TPF_flow.Outlet_InitialFluid = "ref fluid" Then
                .DeadVolume_HistoryMatrix_SI(1, 1) = TPF_flow.Outlet_DeadVolume_SI
                .DeadVolume_HistoryMatrix_SI(2, 1) = 0
            Else
                .DeadVolume_HistoryMatrix_SI(1, 1) = 0
                .DeadVolume_HistoryMatrix_SI(2, 1) = TPF_flow.Outlet_DeadVolume_SI
            End If

            .DeadVolume_HistoryMatrix_SI(3, 1) = .DeadVolume_HistoryMatrix_SI(1, 1) + .DeadVolume_HistoryMatrix_SI(2, 1)

        End With

    End Sub
    ''' <summary>
    ''' Appends one record at index Result_NbPoints_Acquis, which callers increment before calling;
    ''' every result array grows its last dimension by ReDim Preserve. Pressures and rates are
    ''' converted to SI by multiplying with their reference scales. Profile rows follow
    ''' Result_Space: 1 is the inlet, 2 to Nb_Mailles+1 the cells, and Nb_Mailles+2 the outlet.
    ''' </summary>
    Public Sub Enregistrement()

        Dim j, ibt, k As Integer
        Dim Pref, Tref, QV_ref, Vsref As Double


        'Temps_courant, Volsorti_SI, VolEntree_SI
        Tref = TwoPhaseFlow.ReferenceTime
        Vsref = TwoPhaseFlow.ReferenceVolume
        Pref = TwoPhaseFlow.ReferencePressure
        QV_ref = TwoPhaseFlow.ReferenceRate

        With TPF_Simul


            'Exploration du temps
            ReDim Preserve .Result_Time(.Result_NbPoints_Acquis)
            ReDim Preserve .Result_vs_Time(GEN_IndexMax, .Result_NbPoints_Acquis)

            'exploration de l'Espace
            ReDim Preserve .Result_SatProfRef(.Nb_Mailles + 2, .Result_NbPoints_Acquis)
            ReDim Preserve .Result_SatProfNonRef(.Nb_Mailles + 2, .Result_NbPoints_Acquis)
            ReDim Preserve .Result_PressProf(.Nb_Mailles + 2, .Result_NbPoints_Acquis)

            ReDim Preserve .Result_PressProf_Ref(.Nb_Mailles + 2, .Result_NbPoints_Acquis)
            ReDim Preserve .Result_PressProf_NonRef(.Nb_Mailles + 2, .Result_NbPoints_Acquis)


            'Ajout des resultats
            .Result_Time(.Result_NbPoints_Acquis) = .Temps_Courant_Simul * Tref


            '..............................CALCUL ENTREE...............................'

            'calcul du dP ext
            .Result_vs_Time(9, .Result_NbPoints_Acquis) = (.Pexterne_In_Calcule - .Pexterne_Out_Calcule) * Pref

            .Result_vs_Time(65, .Result_NbPoints_Acquis) = .Pexterne_In_Calcule * Pref
            .Result_vs_Time(66, .Result_NbPoints_Acquis) = .Pexterne_Out_Calcule * Pref

            '..............................CALCUL SORTIE...............................'
            'calcul des volumes de sortie, entree et residu, ajout des deadvolume
            .Result_vs_Time(10, .Result_NbPoints_Acquis) = .Volsorti_RefFluid_SI
            .Result_vs_Time(11, .Result_NbPoints_Acquis) = .Volsorti_NonRefFluid_SI
            .Result_vs_Time(12, .Result_NbPoints_Acquis) = (.Volsorti_NonRefFluid_SI + .Volsorti_RefFluid_SI)

            'ajout des deadvolumes
            .Result_vs_Time(104, .Result_NbPoints_Acquis) = .VolSortiTubing_RefFluid_SI
            .Result_vs_Time(105, .Result_NbPoints_Acquis) = .VolSortiTubing_NonRefFluid_SI
            .Result_vs_Time(106, .Result_NbPoints_Acquis) = (.VolSortiTubing_RefFluid_SI + .VolSortiTubing_NonRefFluid_SI)


            .Result_vs_Time(13, .Result_NbPoints_Acquis) = .Volentre_RefFluid_SI
            .Result_vs_Time(14, .Result_NbPoints_Acquis) = .Volentre_NonRefFluid_SI
            .Result_vs_Time(15, .Result_NbPoints_Acquis) = (.Volentre_NonRefFluid_SI + .Volentre_RefFluid_SI)


            'niveau macroscopique en entree
            .Result_vs_Time(17, .Result_NbPoints_Acquis) = .Vect_Entree(20) * QV_ref
            .Result_vs_Time(16, .Result_NbPoints_Acquis) = .Vect_Entree(21) * QV_ref
            .Result_vs_Time(18, .Result_NbPoints_Acquis) = .Q_Total_t * QV_ref

            'pressions en sortie et en entree
            .Result_vs_Time(20, .Result_NbPoints_Acquis) = .Vect_Sortie(TPF_Var.Pl) * Pref
            .Result_vs_Time(19, .Result_NbPoints_Acquis) = .Vect_Sortie(TPF_Var.Pg) * Pref
            .Result_vs_Time(21, .Result_NbPoints_Acquis) = .Vect_Sortie(TPF_Var.Pext) * Pref
            .Result_vs_Time(23, .Result_NbPoints_Acquis) = .Vect_Entree(TPF_Var.Pl) * Pref
            .Result_vs_Time(22, .Result_NbPoints_Acquis) = .Vect_Entree(TPF_Var.Pg) * Pref
            .Result_vs_Time(24, .Result_NbPoints_Acquis) = .Vect_Entree(TPF_Var.Pext) * Pref

            'niveau macroscopique en sortie
            .Result_vs_Time(26, .Result_NbPoints_Acquis) = .Vect_Sortie(20) * QV_ref
            .Result_vs_Time(25, .Result_NbPoints_Acquis) = .Vect_Sortie(21) * QV_ref
            .Result_vs_Time(27, .Result_NbPoints_Acquis) = .Q_Total_t * QV_ref

            'niveau mesoscopique en sortie
            .Result_vs_Time(60, .Result_NbPoints_Acquis) = .Sat_Moy_SI
            ' Row 112 adds the immobile saturation, and row 113 is its complement to 1.
            .Result_vs_Time(112, .Result_NbPoints_Acquis) = .Sat_Moy_SI + TPF_flow.SatImmobile_SI
            .Result_vs_Time(113, .Result_NbPoints_Acquis) = 1 - .Sat_Moy_SI - TPF_flow.SatImmobile_SI

            'niveau ajout des differents deplacement et ING
            .Result_vs_Time(100, .Result_NbPoints_Acquis) = (.Result_vs_Time(10, .Result_NbPoints_Acquis) * .Vect_Sortie(TPF_Var.Rho_Ref) - .Result_vs_Time(13, .Result_NbPoints_Acquis) * .Vect_Entree(TPF_Var.Rho_Ref)) / .Vect_Sortie(TPF_Var.Rho_Ref)
            .Result_vs_Time(101, .Result_NbPoints_Acquis) = (.Result_vs_Time(11, .Result_NbPoints_Acquis) * .Vect_Sortie(TPF_Var.Rho_NonRef) - .Result_vs_Time(14, .Result_NbPoints_Acquis) * .Vect_Entree(TPF_Var.Rho_NonRef)) / .Vect_Sortie(TPF_Var.Rho_NonRef)

            .Result_vs_Time(107, .Result_NbPoints_Acquis) = (.Result_vs_Time(104, .Result_NbPoints_Acquis) * .Vect_Sortie(TPF_Var.Rho_Ref) - .Result_vs_Time(13, .Result_NbPoints_Acquis) * .Vect_Entree(TPF_Var.Rho_Ref)) / .Vect_Sortie(TPF_Var.Rho_Ref)
            .Result_vs_Time(108, .Result_NbPoints_Acquis) = (.Result_vs_Time(105, .Result_NbPoints_Acquis) * .Vect_Sortie(TPF_Var.Rho_NonRef) - .Result_vs_Time(14, .Result_NbPoints_Acquis) * .Vect_Entree(TPF_Var.Rho_NonRef)) / .Vect_Sortie(TPF_Var.Rho_NonRef)

            'niveau mesoscopique en entree
            .Result_SatProfRef(1, .Result_NbPoints_Acquis) = .Vect_Entree(TPF_Var.Sat)
            ' The non-reference saturation is 1 minus the reference saturation minus the immobile
            ' one.
            .Result_SatProfNonRef(1, .Result_NbPoints_Acquis) = 1 - .Vect_Entree(TPF_Var.Sat) - TPF_flow.SatImmobile_SI


            'niveau macroscopique en entree
            .Result_PressProf(1, .Result_NbPoints_Acquis) = .Vect_Entree(TPF_Var.Pext) * Pref
            .Result_PressProf_Ref(1, .Result_NbPoints_Acquis) = .Vect_Entree(TPF_Var.Pg) * Pref
            .Result_PressProf_NonRef(1, .Result_NbPoints_Acquis) = .Vect_Entree(TPF_Var.Pl) * Pref

            'profils des resultats mesoscopique 

            For j = 1 To .Nb_Mailles

                .Result_SatProfRef(j + 1, .Result_NbPoints_Acquis) = .Tab_Profil(TPF_Var.Sat, j)
                .Result_SatProfNonRef(j + 1, .Result_NbPoints_Acquis) = 1 - .Result_SatProfRef(j + 1, .Result_NbPoints_Acquis) - TPF_flow.SatImmobile_SI

                .Result_PressProf(j + 1, .Result_NbPoints_Acquis) = .Tab_Profil(TPF_Var.Pext, j) * Pref
                .Result_PressProf_Ref(j + 1, .Result_NbPoints_Acquis) = .Tab_Profil(TPF_Var.Pg, j) * Pref
                .Result_PressProf_NonRef(j + 1, .Result_NbPoints_Acquis) = .Tab_Profil(TPF_Var.Pl, j) * Pref
            Next j
            .Result_SatProfRef(.Nb_Mailles + 2, .Result_NbPoints_Acquis) = .Vect_Sortie(TPF_Var.Sat)
            .Result_SatProfNonRef(.Nb_Mailles + 2, .Result_NbPoints_Acquis) = 1 - .Vect_Sortie(TPF_Var.Sat) - TPF_flow.SatImmobile_SI


            .Result_PressProf(.Nb_Mailles + 2, .Result_NbPoints_Acquis) = .Vect_Sortie(TPF_Var.Pext) * Pref
            .Result_PressProf_Ref(.Nb_Mailles + 2, .Result_NbPoints_Acquis) = .Vect_Sortie(TPF_Var.Pg) * Pref
            .Result_PressProf_NonRef(.Nb_Mailles + 2, .Result_NbPoints_Acquis) = .Vect_Sortie(TPF_Var.Pl) * Pref

            'enregistrement des capteurs de pression
            If .Psensors_Nb > 0 Then
                ' Linear interpolation between the bracketing positions found in
                ' Initialise_Vecteurs. Example: 1000 Pa at 0.01 m and 1200 Pa at 0.03 m give 1100
                ' Pa at 0.02 m. Non-reference sensor rows sit Psensor_Max rows after the reference
                ' ones.
                For ibt = 1 To .Psensors_Nb
                    j = .Psensors_I(ibt)


                    .Result_vs_Time(114 + ibt, .Result_NbPoints_Acquis) = .Result_PressProf_Ref(j, .Result_NbPoints_Acquis) _
                    + ((.Result_PressProf_Ref(j + 1, .Result_NbPoints_Acquis) - .Result_PressProf_Ref(j, .Result_NbPoints_Acquis)) _
                    / (.Result_Space(j + 1) - .Result_Space(j))) _
                    * (VAR_EditPoints(114).Values_SI(1, ibt) - .Result_Space(j))

                    .Result_vs_Time(114 + TPF_flow.Psensor_Max + ibt, .Result_NbPoints_Acquis) _
                    = .Result_PressProf_NonRef(j, .Result_NbPoints_Acquis) _
                    + ((.Result_PressProf_NonRef(j + 1, .Result_NbPoints_Acquis) - .Result_PressProf_NonRef(j, .Result_NbPoints_Acquis)) _
                    / (.Result_Space(j + 1) - .Result_Space(j))) _
                    * (VAR_EditPoints(114).Values_SI(1, ibt) - .Result_Space(j))
                Next
            End If


            ' Row 162 stores the mean saturation, and the rows from 163 the saturation
            ' interpolated at each RI_Sw_x_SI position.
            If .RI_Sw_Nb > 0 Then
                .Result_vs_Time(162, .Result_NbPoints_Acquis) = .Sat_Moy_SI
                For ibt = 1 To .RI_Sw_Nb

                    j = .RI_Sw_I(ibt)
                    .Result_vs_Time(162 + ibt, .Result_NbPoints_Acquis) _
                    = .Result_SatProfRef(j, .Result_NbPoints_Acquis) _
                    + ((.Result_SatProfRef(j + 1, .Result_NbPoints_Acquis) - .Result_SatProfRef(j, .Result_NbPoints_Acquis)) _
                    / (.Result_Space(j + 1) - .Result_Space(j))) _
                    * (.RI_Sw_x_SI(ibt) - .Result_Space(j))
                Next
            End If
            'Methode de calcul du debit microscopique
            .Result_vs_Time(99, .Result_NbPoints_Acquis) = .Result_vs_Time(26, .Result_NbPoints_Acquis)
            ' Row 99 starts as the non-reference outlet rate. For the compressible solver it is
            ' multiplied by RhoNR at the mean external pressure over RhoNR at the outlet pressure.
            Select Case TPF_Numerical.Solver

                Case "fully_implicit"
                    Dim Rhoexp As Double
                    Rhoexp = RhoNR(0.5 * (.Pexterne_In_Calcule + .Pexterne_Out_Calcule))
                    Rhoexp = Rhoexp / RhoNR(.Pexterne_Out_Calcule)
                    .Result_vs_Time(99, .Result_NbPoints_Acquis) = .Result_vs_Time(99, .Result_NbPoints_Acquis) * Rhoexp
            End Select

            'EOR resultats
            With TPF_EOR
                ' Inside With TPF_EOR, the unqualified .Vect_Entree, .Tab_Profil and .Vect_Sortie
                ' are the EOR arrays, while TPF_Simul's arrays are named in full.
                If .Simul_EOR = True Then
                    ReDim Preserve TPF_Simul.Result_CProf(5, TPF_Simul.Nb_Mailles + 2, TPF_Simul.Result_NbPoints_Acquis)
                    ReDim Preserve TPF_Simul.Result_NcProf(TPF_Simul.Nb_Mailles + 2, TPF_Simul.Result_NbPoints_Acquis)


                    ' Column 21 flow over Section / Lref², times EOR column 1 over column 2, at
                    ' the inlet, then for each cell and the outlet below.
                    TPF_Simul.Result_NcProf(1, TPF_Simul.Result_NbPoints_Acquis) = TPF_Simul.Vect_Entree(21) / (Sample.Section_SI / TwoPhaseFlow.ReferenceLength ^ 2) * .Vect_Entree(1) / .Vect_Entree(2)
                    For j = 1 To TPF_Simul.Nb_Mailles
                        TPF_Simul.Result_NcProf(j + 1, TPF_Simul.Result_NbPoints_Acquis) = TPF_Simul.Tab_Profil(21, j) / (Sample.Section_SI / TwoPhaseFlow.ReferenceLength ^ 2) * .Tab_Profil(1, j) / .Tab_Profil(2, j)

                    Next
                    TPF_Simul.Result_NcProf(TPF_Simul.Nb_Mailles + 2, TPF_Simul.Result_NbPoints_Acquis) = TPF_Simul.Vect_Sortie(21) / (Sample.Section_SI / TwoPhaseFlow.ReferenceLength ^ 2) * .Vect_Sortie(1) / .Vect_Sortie(2)

                    'niveau macroscopique
                    For k = 0 To .N_Species
                        ' Concentrations for species 0 to N_Species are scaled by Reference_C /
                        ' Reference_Density_Ratio. Result_CProf's first dimension stops at 5, and
                        ' rows 190 + k and 196 + k hold the inlet and outlet values.
                        TPF_Simul.Result_CProf(k, 1, TPF_Simul.Result_NbPoints_Acquis) = .Vect_Entree(3 + k) * .Reference_C / .Reference_Density_Ratio
                        For j = 1 To TPF_Simul.Nb_Mailles
                            TPF_Simul.Result_CProf(k, j + 1, TPF_Simul.Result_NbPoints_Acquis) = .Tab_Profil(3 + k, j) * .Reference_C / .Reference_Density_Ratio
                        Next
                        TPF_Simul.Result_CProf(k, TPF_Simul.Nb_Mailles + 2, TPF_Simul.Result_NbPoints_Acquis) = .Vect_Sortie(3 + k) * .Reference_C / .Reference_Density_Ratio

                        TPF_Simul.Result_vs_Time(190 + k, TPF_Simul.Result_NbPoints_Acquis) = .Vect_Entree(3 + k) * .Reference_C / .Reference_Density_Ratio
                        TPF_Simul.Result_vs_Time(196 + k, TPF_Simul.Result_NbPoints_Acquis) = .Vect_Sortie(3 + k) * .Reference_C / .Reference_Density_Ratio
                    Next
                End If

            End With

        End With

    End Sub
    ''' <summary>
    ''' IMPES counterpart of Enregistrement, with the same record layout. Rates come from the
    ''' Q_Total columns, and saturations go through Sat_Real_simul because IMPES stores normalised
    ''' values. Net production rows use plain differences without density, and rows 112, 113 and the
    ''' EOR profiles are not filled.
    ''' </summary>
    Public Sub Enregistrement_Impes()

        Dim j, ibt As Integer
        Dim Pref, Tref, QV_ref, Vsref As Double


        'Temps_courant, Volsorti_SI, VolEntree_SI
        Tref = TwoPhaseFlow.ReferenceTime
        Vsref = TwoPhaseFlow.ReferenceVolume
        Pref = TwoPhaseFlow.ReferencePressure
        QV_ref = TwoPhaseFlow.ReferenceRate

        With TPF_Simul


            'Exploration du temps
            ReDim Preserve .Result_Time(.Result_NbPoints_Acquis)
            ReDim Preserve .Result_vs_Time(GEN_IndexMax, .Result_NbPoints_Acquis)

            'exploration de l'Espace
            ReDim Preserve .Result_SatProfRef(.Nb_Mailles + 2, .Result_NbPoints_Acquis)
            ReDim Preserve .Result_SatProfNonRef(.Nb_Mailles + 2, .Result_NbPoints_Acquis)
            ReDim Preserve .Result_PressProf(.Nb_Mailles + 2, .Result_NbPoints_Acquis)
            ReDim Preserve .Result_PressProf_Ref(.Nb_Mailles + 2, .Result_NbPoints_Acquis)
            ReDim Preserve .Result_PressProf_NonRef(.Nb_Mailles + 2, .Result_NbPoints_Acquis)


            'Ajout des resultats
            .Result_Time(.Result_NbPoints_Acquis) = .Temps_Courant_Simul * Tref


            '..............................CALCUL ENTREE...............................'

            'calcul du dP ext
            .Result_vs_Time(9, .Result_NbPoints_Acquis) = (.Pexterne_In_Calcule - .Pexterne_Out_Calcule) * Pref


            .Result_vs_Time(65, .Result_NbPoints_Acquis) = .Pexterne_In_Calcule * Pref
            .Result_vs_Time(66, .Result_NbPoints_Acquis) = .Pexterne_Out_Calcule * Pref


            '..............................CALCUL SORTIE...............................'
            'calcul des volumes de sortie, entree et residu, ajout des deadvolume
            .Result_vs_Time(10, .Result_NbPoints_Acquis) = .Volsorti_RefFluid_SI

            .Result_vs_Time(11, .Result_NbPoints_Acquis) = .Volsorti_NonRefFluid_SI
            .Result_vs_Time(12, .Result_NbPoints_Acquis) = (.Volsorti_NonRefFluid_SI + .Volsorti_RefFluid_SI)

            'ajout des deadvolumes
            .Result_vs_Time(104, .Result_NbPoints_Acquis) = .VolSortiTubing_RefFluid_SI
            .Result_vs_Time(105, .Result_NbPoints_Acquis) = .VolSortiTubing_NonRefFluid_SI
            .Result_vs_Time(106, .Result_NbPoints_Acquis) = (.VolSortiTubing_RefFluid_SI + .VolSortiTubing_NonRefFluid_SI)


            .Result_vs_Time(13, .Result_NbPoints_Acquis) = .Volentre_RefFluid_SI
            .Result_vs_Time(14, .Result_NbPoints_Acquis) = .Volentre_NonRefFluid_SI
            .Result_vs_Time(15, .Result_NbPoints_Acquis) = (.Volentre_NonRefFluid_SI + .Volentre_RefFluid_SI)


            'niveau macroscopique en entree
            .Result_vs_Time(17, .Result_NbPoints_Acquis) = (.Vect_Entree(TPF_Var.Q_Total_NonRef)) * QV_ref
            ' Inlet rates come from the Q_Total columns rather than from columns 20 and 21 as in
            ' Enregistrement.
            .Result_vs_Time(16, .Result_NbPoints_Acquis) = (.Vect_Entree(TPF_Var.Q_Total_Ref)) * QV_ref

            .Result_vs_Time(18, .Result_NbPoints_Acquis) = .Q_Total_t * QV_ref

            'pressions en sortie et en entree
            .Result_vs_Time(20, .Result_NbPoints_Acquis) = .Vect_Sortie(TPF_Var.Pl) * Pref
            .Result_vs_Time(19, .Result_NbPoints_Acquis) = .Vect_Sortie(TPF_Var.Pg) * Pref
            .Result_vs_Time(21, .Result_NbPoints_Acquis) = .Vect_Sortie(TPF_Var.Pext) * Pref
            .Result_vs_Time(23, .Result_NbPoints_Acquis) = .Vect_Entree(TPF_Var.Pl) * Pref
            .Result_vs_Time(22, .Result_NbPoints_Acquis) = .Vect_Entree(TPF_Var.Pg) * Pref
            .Result_vs_Time(24, .Result_NbPoints_Acquis) = .Vect_Entree(TPF_Var.Pext) * Pref


            'niveau macroscopique en sortie
            .Result_vs_Time(26, .Result_NbPoints_Acquis) = (.Vect_Sortie(TPF_Var.Q_Total_NonRef)) * QV_ref
            .Result_vs_Time(25, .Result_NbPoints_Acquis) = (.Vect_Sortie(TPF_Var.Q_Total_Ref)) * QV_ref
            .Result_vs_Time(27, .Result_NbPoints_Acquis) = .Q_Total_t * QV_ref

            'niveau mesoscopique en sortie
            .Result_vs_Time(60, .Result_NbPoints_Acquis) = .Sat_Moy_SI


            'niveau ajout des differents deplacement et ING
            .Result_vs_Time(100, .Result_NbPoints_Acquis) = (.Result_vs_Time(10, .Result_NbPoints_Acquis) - .Result_vs_Time(13, .Result_NbPoints_Acquis))
            ' Plain differences: no density rescaling here, unlike rows 100 and 101 in
            ' Enregistrement.
            .Result_vs_Time(101, .Result_NbPoints_Acquis) = (.Result_vs_Time(11, .Result_NbPoints_Acquis) - .Result_vs_Time(14, .Result_NbPoints_Acquis))


            .Result_vs_Time(107, .Result_NbPoints_Acquis) = .Result_vs_Time(104, .Result_NbPoints_Acquis) - .Result_vs_Time(13, .Result_NbPoints_Acquis)
            .Result_vs_Time(108, .Result_NbPoints_Acquis) = .Result_vs_Time(105, .Result_NbPoints_Acquis) - .Result_vs_Time(14, .Result_NbPoints_Acquis)

            'niveau mesoscopique en entree
            .Result_SatProfRef(1, .Result_NbPoints_Acquis) = Sat_Real_simul(.Vect_Entree(TPF_Var.Sat))
            ' Inlet saturation converted from normalised to real before the non-reference
            ' complement is taken.
            .Result_SatProfNonRef(1, .Result_NbPoints_Acquis) = 1 - Sat_Real_simul(.Vect_Entree(TPF_Var.Sat)) - TPF_flow.SatImmobile_SI

            'niveau macroscopique en entree
            .Result_PressProf(1, .Result_NbPoints_Acquis) = .Vect_Entree(TPF_Var.Pext) * Pref
            .Result_PressProf_Ref(1, .Result_NbPoints_Acquis) = .Vect_Entree(TPF_Var.Pg) * Pref
            .Result_PressProf_NonRef(1, .Result_NbPoints_Acquis) = .Vect_Entree(TPF_Var.Pl) * Pref

            'profils des resultats mesoscopique 

            For j = 1 To .Nb_Mailles
                'saturations
                .Result_SatProfRef(j + 1, .Result_NbPoints_Acquis) = Sat_Real_simul(.Tab_Profil(TPF_Var.Sat, j))
                .Result_SatProfNonRef(j + 1, .Result_NbPoints_Acquis) = 1 - .Result_SatProfRef(j + 1, .Result_NbPoints_Acquis) - TPF_flow.SatImmobile_SI

                'pressions
                .Result_PressProf(j + 1, .Result_NbPoints_Acquis) = .Tab_Profil(TPF_Var.Pext, j) * Pref
                .Result_PressProf_Ref(j + 1, .Result_NbPoints_Acquis) = .Tab_Profil(TPF_Var.Pg, j) * Pref
                .Result_PressProf_NonRef(j + 1, .Result_NbPoints_Acquis) = .Tab_Profil(TPF_Var.Pl, j) * Pref

            Next j
            .Result_SatProfRef(.Nb_Mailles + 2, .Result_NbPoints_Acquis) = Sat_Real_simul(.Vect_Sortie(TPF_Var.Sat))

            .Result_SatProfNonRef(.Nb_Mailles + 2, .Result_NbPoints_Acquis) = 1 - Sat_Real_simul(.Vect_Sortie(TPF_Var.Sat)) - TPF_flow.SatImmobile_SI

            .Result_PressProf(.Nb_Mailles + 2, .Result_NbPoints_Acquis) = .Vect_Sortie(TPF_Var.Pext) * Pref
            .Result_PressProf_Ref(.Nb_Mailles + 2, .Result_NbPoints_Acquis) = .Vect_Sortie(TPF_Var.Pg) * Pref
            .Result_PressProf_NonRef(.Nb_Mailles + 2, .Result_NbPoints_Acquis) = .Vect_Sortie(TPF_Var.Pl) * Pref

            'enregistrement des capteurs de pression
            If .Psensors_Nb > 0 Then
                For ibt = 1 To .Psensors_Nb
                    j = .Psensors_I(ibt)


                    .Result_vs_Time(114 + ibt, .Result_NbPoints_Acquis) = .Result_PressProf_Ref(j, .Result_NbPoints_Acquis) _
                    + ((.Result_PressProf_Ref(j + 1, .Result_NbPoints_Acquis) - .Result_PressProf_Ref(j, .Result_NbPoints_Acquis)) _
                    / (.Result_Space(j + 1) - .Result_Space(j))) _
                    * (VAR_EditPoints(114).Values_SI(1, ibt) - .Result_Space(j))

                    .Result_vs_Time(114 + TPF_flow.Psensor_Max + ibt, .Result_NbPoints_Acquis) _
                    = .Result_PressProf_NonRef(j, .Result_NbPoints_Acquis) _
                    + ((.Result_PressProf_NonRef(j + 1, .Result_NbPoints_Acquis) - .Result_PressProf_NonRef(j, .Result_NbPoints_Acquis)) _
                    / (.Result_Space(j + 1) - .Result_Space(j))) _
                    * (VAR_EditPoints(114).Values_SI(1, ibt) - .Result_Space(j))
                Next
            End If


            If .RI_Sw_Nb > 0 Then
                .Result_vs_Time(162, .Result_NbPoints_Acquis) = .Sat_Moy_SI
                For ibt = 1 To .RI_Sw_Nb

                    j = .RI_Sw_I(ibt)
                    .Result_vs_Time(162 + ibt, .Result_NbPoints_Acquis) = .Result_SatProfRef(j, .Result_NbPoints_Acquis) _
                    + ((.Result_SatProfRef(j + 1, .Result_NbPoints_Acquis) - .Result_SatProfRef(j, .Result_NbPoints_Acquis)) _
                    / (.Result_Space(j + 1) - .Result_Space(j))) _
                    * (.RI_Sw_x_SI(ibt) - .Result_Space(j))
                Next
            End If

            'Methode de calcul du debit microscopique
            .Result_vs_Time(99, .Result_NbPoints_Acquis) = .Result_vs_Time(26, .Result_NbPoints_Acquis)
            'debit vol
            If TPF_Numerical.Solver = "fully_implicit" Then
                Dim Rhoexp As Double
                Rhoexp = RhoNR(0.5 * (.Pexterne_In_Calcule + .Pexterne_Out_Calcule))
                Rhoexp = Rhoexp / RhoNR(.Pexterne_Out_Calcule)
                .Result_vs_Time(99, .Result_NbPoints_Acquis) = .Result_vs_Time(99, .Result_NbPoints_Acquis) * Rhoexp

            End If

        End With

    End Sub

#End Region

End Module
