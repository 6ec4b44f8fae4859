' Three routines copy one stored optimisation result, the column of TPF_Optim.Memory_Param picked
' by Memory_Index, into one of three parameter sets: the Final fields of TPF_Optim, its Initial
' fields, or the live simulation structures (TwoPhaseFlow and the per-model fit arrays). All three
' read the same slot layout. Slots 1–4 hold the saturation bounds and two kr maxima, 5–12 the kr
' model parameters, 13–32 the kr points, 33–36 the log-beta Pc parameters, 37 onward the Pc
' points, and 61–69 the Pc LET parameters. The current Analytical_Type of curve 2 (kr) and curve 1
' (Pc) decides which slots are read. Each routine also resets the saturation bounds in
' VAR_InfoProperties for whichever optimisation form or interpolation table is visible. Option
' Compare Text makes every Select Case match on model names case-insensitive, so "power" also
' matches "Power".
Option Compare Text

Imports Steema.TeeChart
Imports System.Math
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.GEN_Fonctions
Imports QUARIDOR.TPF_Defaut
Imports QUARIDOR.TPF_Definitions
Partial Module TPF_Optimisation
    'Optimisation07.08.13
    'Copy of memorized features to final ones
    Public Sub Memory_to_Final()
        Dim I As Integer
        Dim b As Integer
        Dim K As Integer

        With TPF_Optim
            ' Memory_Param is indexed (slot, column), and every read below uses this one column,
            ' so Memory_Index must already point at a filled entry before the call.
            I = .Memory_Index
            ' Slots 1–4 are copied whatever the model type, so the Final bounds and kr maxima
            ' always follow the memorised entry.
            .SatMin_Final_SI = .Memory_Param(1, I)
            .SatMax_Final_SI = .Memory_Param(2, I)
            .Ref_KrMax_Final_SI = .Memory_Param(3, I)
            .NonRef_KrMax_Final_SI = .Memory_Param(4, I)
            ' These bounds come from the Initial saturations, which this sub never changes, so the
            ' form axes keep the previous initial range even though the Final values move.
            If Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) Then
                VAR_InfoProperties(1).LowerX_Values_SI = .SatMin_Initial_SI
                VAR_InfoProperties(1).LargerX_Values_SI = .SatMax_Initial_SI
            End If
            If Navigation.Feuille_Visible(FORM_TPF_OPTIM_KR) Then
                VAR_InfoProperties(2).LowerX_Values_SI = .SatMin_Initial_SI
                VAR_InfoProperties(2).LargerX_Values_SI = .SatMax_Initial_SI
                VAR_InfoProperties(3).LowerX_Values_SI = .SatMin_Initial_SI
                VAR_InfoProperties(3).LargerX_Values_SI = .SatMax_Initial_SI
            End If
            ' The table checks run after the form checks, so when an interpolation table is
            ' visible its TwoPhaseFlow bounds override what the form block just wrote for the same
            ' curve.
            If Navigation.Table_OptimInterpol_Visible(1) Then
                VAR_InfoProperties(1).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                VAR_InfoProperties(1).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
            End If
            If Navigation.Table_OptimInterpol_Visible(2) Then
                VAR_InfoProperties(2).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                VAR_InfoProperties(2).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
                VAR_InfoProperties(3).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                VAR_InfoProperties(3).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
            End If
            ' Curves 2 and 3 share the model type stored on curve 2, so this one choice decides
            ' the slots for both kr curves.
            Select Case VAR_InfoProperties(2).Analytical_Type
                ' For "splines" nothing beyond slots 1–4 is copied.
                Case "splines"

                Case "power"
                    .Ref_Power_Alpha_Final_SI = .Memory_Param(5, I)
                    .NonRef_Power_Alpha_Final_SI = .Memory_Param(6, I)

                ' Modified power and LET reuse the same slots 7–12: the first three belong to the
                ' ref curve and the last three to the non-ref curve. Only the active type's fields
                ' are written, so the other model's Final values stay as they were.
                Case "modified Power"
                    .Ref_ModPower_Alpha_Final_SI = .Memory_Param(7, I)
                    .Ref_ModPower_H_Final_SI = .Memory_Param(8, I)
                    .Ref_ModPower_V_Final_SI = .Memory_Param(9, I)
                    .NonRef_ModPower_Alpha_Final_SI = .Memory_Param(10, I)
                    .NonRef_ModPower_H_Final_SI = .Memory_Param(11, I)
                    .NonRef_ModPower_V_Final_SI = .Memory_Param(12, I)

                Case "LET", "Kr LET"
                    ' "LET" is renamed to "Kr LET", so a copy also changes the stored type, and
                    ' later code only ever sees the one name.
                    VAR_InfoProperties(2).Analytical_Type = "Kr LET"
                    .Ref_LET_L_Final_SI = .Memory_Param(7, I)
                    .Ref_LET_E_Final_SI = .Memory_Param(8, I)
                    .Ref_LET_T_Final_SI = .Memory_Param(9, I)
                    .NonRef_LET_L_Final_SI = .Memory_Param(10, I)
                    .NonRef_LET_E_Final_SI = .Memory_Param(11, I)
                    .NonRef_LET_T_Final_SI = .Memory_Param(12, I)

                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    ' Curve 2 points start at slot 13 (b = 12, K = 1). For example, with NbPoints
                    ' = 4 they are read from slots 13–16. Curve 3's block starts at slot 23, ten
                    ' slots later.
                    If VAR_OptimPoints(2).NbPoints <> 0 Then
                        b = 12
                        For K = 1 To VAR_OptimPoints(2).NbPoints
                            .OptimPoints_Final_SI(2, K) = .Memory_Param(b + K, I)
                        Next K
                    End If


                    If VAR_OptimPoints(3).NbPoints <> 0 Then
                        b = 22
                        For K = 1 To VAR_OptimPoints(3).NbPoints
                            .OptimPoints_Final_SI(3, K) = .Memory_Param(b + K, I)
                        Next K
                    End If
            End Select


            ' The Pc model on curve 1 is chosen on its own, independently of the kr choice above,
            ' so kr and Pc parameters can both be copied in one call.
            Select Case VAR_InfoProperties(1).Analytical_Type
                Case "log(X^beta)"
                    ' Slots 33–36 are read in the order Po, Pt, Beta, So.
                    .Pc_LogBeta_Po_Final_SI = .Memory_Param(33, I)
                    .Pc_LogBeta_Pt_Final_SI = .Memory_Param(34, I)
                    .Pc_LogBeta_Beta_Final_SI = .Memory_Param(35, I)
                    .Pc_LogBeta_So_Final_SI = .Memory_Param(36, I)


                Case "Pc LET"
                    ' Pc LET uses slots 61–69: three pressures, then L, E, T for the forced
                    ' branch, then L, E, T for the spontaneous branch.
                    .PcLET_Pmax_Final_SI = .Memory_Param(61, I)
                    .PcLET_Pt_Final_SI = .Memory_Param(62, I)
                    .PcLET_Pmin_Final_SI = .Memory_Param(63, I)
                    .PcLET_Forced_L_Final_SI = .Memory_Param(64, I)
                    .PcLET_Forced_E_Final_SI = .Memory_Param(65, I)
                    .PcLET_Forced_T_Final_SI = .Memory_Param(66, I)
                    .PcLET_Spontaneous_L_Final_SI = .Memory_Param(67, I)
                    .PcLET_Spontaneous_E_Final_SI = .Memory_Param(68, I)
                    .PcLET_Spontaneous_T_Final_SI = .Memory_Param(69, I)

                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    If VAR_OptimPoints(1).NbPoints <> 0 Then
                        ' Curve 1 points begin at slot 37. For example, 5 points are read from
                        ' slots 37–41.
                        b = 36
                        For K = 1 To VAR_OptimPoints(1).NbPoints
                            .OptimPoints_Final_SI(1, K) = .Memory_Param(b + K, I)
                        Next K
                    End If
            End Select

        End With
    End Sub

    'Optimisation07.08.13
    'Copy of memorized features to initial ones
    Public Sub Memory_to_Initial()
        ' This sub reads the same slot layout as Memory_to_Final, so a change to the layout has to
        ' be made in all three routines.
        Dim I As Integer
        Dim b As Integer
        Dim K As Integer

        With TPF_Optim
            'Pour le kr : cela met les valeurs récentes en "format initial"
            I = .Memory_Index
            ' Unlike Memory_to_Final, this sub loads the Initial bounds before the visibility
            ' blocks, so the form bounds below take the memorised range.
            .SatMin_Initial_SI = .Memory_Param(1, I)
            .SatMax_Initial_SI = .Memory_Param(2, I)
            If Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) Then
                VAR_InfoProperties(1).LowerX_Values_SI = .SatMin_Initial_SI
                VAR_InfoProperties(1).LargerX_Values_SI = .SatMax_Initial_SI
            End If
            If Navigation.Feuille_Visible(FORM_TPF_OPTIM_KR) Then
                VAR_InfoProperties(2).LowerX_Values_SI = .SatMin_Initial_SI
                VAR_InfoProperties(2).LargerX_Values_SI = .SatMax_Initial_SI
                VAR_InfoProperties(3).LowerX_Values_SI = .SatMin_Initial_SI
                VAR_InfoProperties(3).LargerX_Values_SI = .SatMax_Initial_SI
            End If
            If Navigation.Table_OptimInterpol_Visible(1) Then
                VAR_InfoProperties(1).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                VAR_InfoProperties(1).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
            End If
            If Navigation.Table_OptimInterpol_Visible(2) Then
                VAR_InfoProperties(2).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                VAR_InfoProperties(2).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
                VAR_InfoProperties(3).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                VAR_InfoProperties(3).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
            End If
            ' The kr maxima are set after the bound updates; they are independent of them, so this
            ' order has no effect on the result.
            .Ref_KrMax_Initial_SI = .Memory_Param(3, I)
            .NonRef_KrMax_Initial_SI = .Memory_Param(4, I)
            Select Case VAR_InfoProperties(2).Analytical_Type
                Case "splines"

                Case "power"
                    .Ref_Power_Alpha_Initial_SI = .Memory_Param(5, I)
                    .NonRef_Power_Alpha_Initial_SI = .Memory_Param(6, I)

                Case "modified Power"
                    .Ref_ModPower_Alpha_Initial_SI = .Memory_Param(7, I)
                    .Ref_ModPower_H_Initial_SI = .Memory_Param(8, I)
                    .Ref_ModPower_V_Initial_SI = .Memory_Param(9, I)
                    .NonRef_ModPower_Alpha_Initial_SI = .Memory_Param(10, I)
                    .NonRef_ModPower_H_Initial_SI = .Memory_Param(11, I)
                    .NonRef_ModPower_V_Initial_SI = .Memory_Param(12, I)

                Case "LET", "Kr LET"
                    ' This is the same normalisation to "Kr LET" as in Memory_to_Final.
                    VAR_InfoProperties(2).Analytical_Type = "Kr LET"
                    .Ref_LET_L_Initial_SI = .Memory_Param(7, I)
                    .Ref_LET_E_Initial_SI = .Memory_Param(8, I)
                    .Ref_LET_T_Initial_SI = .Memory_Param(9, I)
                    .NonRef_LET_L_Initial_SI = .Memory_Param(10, I)
                    .NonRef_LET_E_Initial_SI = .Memory_Param(11, I)
                    .NonRef_LET_T_Initial_SI = .Memory_Param(12, I)

                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    ' Points go into row 2 or 3 of OptimPoints_Initial_SI by curve number, with
                    ' the same slot blocks (13 onward and 23 onward) as the Final copy.
                    If VAR_OptimPoints(2).NbPoints <> 0 Then
                        b = 12
                        For K = 1 To VAR_OptimPoints(2).NbPoints
                            .OptimPoints_Initial_SI(2, K) = .Memory_Param(b + K, I)
                        Next K
                    End If


                    If VAR_OptimPoints(3).NbPoints <> 0 Then
                        b = 22
                        For K = 1 To VAR_OptimPoints(3).NbPoints
                            .OptimPoints_Initial_SI(3, K) = .Memory_Param(b + K, I)
                        Next K
                    End If
            End Select


            Select Case VAR_InfoProperties(1).Analytical_Type
                Case "log(X^beta)"
                    ' Only the log-beta Initial fields are written, so any Pc LET Initial values
                    ' stay untouched.
                    .Pc_LogBeta_Po_Initial_SI = .Memory_Param(33, I)
                    .Pc_LogBeta_Pt_Initial_SI = .Memory_Param(34, I)
                    .Pc_LogBeta_Beta_Initial_SI = .Memory_Param(35, I)
                    .Pc_LogBeta_So_Initial_SI = .Memory_Param(36, I)


                Case "Pc LET"
                    .PcLET_Pmax_Initial_SI = .Memory_Param(61, I)
                    .PcLET_Pt_Initial_SI = .Memory_Param(62, I)
                    .PcLET_Pmin_Initial_SI = .Memory_Param(63, I)
                    .PcLET_Forced_L_Initial_SI = .Memory_Param(64, I)
                    .PcLET_Forced_E_Initial_SI = .Memory_Param(65, I)
                    .PcLET_Forced_T_Initial_SI = .Memory_Param(66, I)
                    .PcLET_Spontaneous_L_Initial_SI = .Memory_Param(67, I)
                    .PcLET_Spontaneous_E_Initial_SI = .Memory_Param(68, I)
                    .PcLET_Spontaneous_T_Initial_SI = .Memory_Param(69, I)

                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    ' Curve 1 points fill row 1 of OptimPoints_Initial_SI from slot 37 onward.
                    If VAR_OptimPoints(1).NbPoints <> 0 Then
                        b = 36
                        For K = 1 To VAR_OptimPoints(1).NbPoints
                            .OptimPoints_Initial_SI(1, K) = .Memory_Param(b + K, I)
                        Next K
                    End If
            End Select

        End With

    End Sub

    'Optimisation08.08.13
    'Copy of memorized features to simulated ones
    Public Sub Memory_to_Simul(ByRef succes As Boolean)

        ' Modif is raised before any copy, so the simulation is flagged as changed even if the sub
        ' stops partway.
        TPF_Simul.Modif = True
        ' succes is cleared first and set True only at the very end, so a caller sees True only
        ' when every copy below has run.
        succes = False

        'Pour le kr : cela met les valeurs récentes en simulation
        With TPF_Optim
            Dim I As Integer
            Dim b As Integer
            Dim K As Integer
            I = .Memory_Index
            ' The TwoPhaseFlow bounds are set first, so all four visibility blocks below write the
            ' same memorised range.
            TwoPhaseFlow.SatMin_SI = .Memory_Param(1, I)
            TwoPhaseFlow.SatMax_SI = .Memory_Param(2, I)
            If Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) Then
                VAR_InfoProperties(1).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                VAR_InfoProperties(1).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
            End If
            If Navigation.Feuille_Visible(FORM_TPF_OPTIM_KR) Then
                VAR_InfoProperties(2).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                VAR_InfoProperties(2).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
                VAR_InfoProperties(3).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                VAR_InfoProperties(3).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
            End If
            If Navigation.Table_OptimInterpol_Visible(1) Then
                VAR_InfoProperties(1).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                VAR_InfoProperties(1).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
            End If
            If Navigation.Table_OptimInterpol_Visible(2) Then
                VAR_InfoProperties(2).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                VAR_InfoProperties(2).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
                VAR_InfoProperties(3).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                VAR_InfoProperties(3).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
            End If
            ' In simulation, slots 3 and 4 go into the YMax of whichever fit array matches the
            ' model rather than into a separate KrMax field, so for "splines" they are not applied
            ' at all.
            Select Case VAR_InfoProperties(2).Analytical_Type
                Case "splines"

                Case "power"
                    VAR_PowerFit(2).YMax_SI = .Memory_Param(3, I)
                    VAR_PowerFit(3).YMax_SI = .Memory_Param(4, I)

                    VAR_PowerFit(2).Alpha_SI = .Memory_Param(5, I)
                    VAR_PowerFit(3).Alpha_SI = .Memory_Param(6, I)
                    ' Each fit keeps its own copy of the bounds, refreshed here from TwoPhaseFlow,
                    ' so the curve is evaluated over the memorised saturation range.
                    VAR_PowerFit(2).SatMin_SI = TwoPhaseFlow.SatMin_SI
                    VAR_PowerFit(2).SatMax_SI = TwoPhaseFlow.SatMax_SI
                    VAR_PowerFit(3).SatMin_SI = TwoPhaseFlow.SatMin_SI
                    VAR_PowerFit(3).SatMax_SI = TwoPhaseFlow.SatMax_SI

                Case "modified Power"
                    VAR_ModPowerFit(2).YMax_SI = .Memory_Param(3, I)
                    VAR_ModPowerFit(3).YMax_SI = .Memory_Param(4, I)

                    VAR_ModPowerFit(2).Alpha_SI = .Memory_Param(7, I)
                    VAR_ModPowerFit(2).H_SI = .Memory_Param(8, I)
                    VAR_ModPowerFit(2).V_SI = .Memory_Param(9, I)
                    VAR_ModPowerFit(3).Alpha_SI = .Memory_Param(10, I)
                    VAR_ModPowerFit(3).H_SI = .Memory_Param(11, I)
                    VAR_ModPowerFit(3).V_SI = .Memory_Param(12, I)
                    VAR_ModPowerFit(2).SatMin_SI = TwoPhaseFlow.SatMin_SI
                    VAR_ModPowerFit(2).SatMax_SI = TwoPhaseFlow.SatMax_SI
                    VAR_ModPowerFit(3).SatMin_SI = TwoPhaseFlow.SatMin_SI
                    VAR_ModPowerFit(3).SatMax_SI = TwoPhaseFlow.SatMax_SI


                Case "LET", "Kr LET"
                    ' The type is renamed to "Kr LET", as in the other two routines.
                    VAR_InfoProperties(2).Analytical_Type = "Kr LET"
                    VAR_LETFit(2).YMax_SI = .Memory_Param(3, I)
                    VAR_LETFit(3).YMax_SI = .Memory_Param(4, I)

                    VAR_LETFit(2).L_SI = .Memory_Param(7, I)
                    VAR_LETFit(2).E_SI = .Memory_Param(8, I)
                    VAR_LETFit(2).T_SI = .Memory_Param(9, I)
                    VAR_LETFit(3).L_SI = .Memory_Param(10, I)
                    VAR_LETFit(3).E_SI = .Memory_Param(11, I)
                    VAR_LETFit(3).T_SI = .Memory_Param(12, I)

                    VAR_LETFit(2).SatMin_SI = TwoPhaseFlow.SatMin_SI
                    VAR_LETFit(2).SatMax_SI = TwoPhaseFlow.SatMax_SI
                    VAR_LETFit(3).SatMin_SI = TwoPhaseFlow.SatMin_SI
                    VAR_LETFit(3).SatMax_SI = TwoPhaseFlow.SatMax_SI

                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    If VAR_OptimPoints(2).NbPoints <> 0 Then
                        b = 12
                        For K = 1 To VAR_OptimPoints(2).NbPoints
                            ' Only row 2 of Values_SI is overwritten, so row 1 of each point table
                            ' keeps its existing values.
                            VAR_OptimPoints(2).Values_SI(2, K) = .Memory_Param(b + K, I)
                        Next K
                    End If


                    If VAR_OptimPoints(3).NbPoints <> 0 Then
                        b = 22
                        For K = 1 To VAR_OptimPoints(3).NbPoints
                            VAR_OptimPoints(3).Values_SI(2, K) = .Memory_Param(b + K, I)
                        Next K
                    End If
            End Select


            Select Case VAR_InfoProperties(1).Analytical_Type
                Case "log(X^beta)"

                    ' The saturation bounds of the log-beta fit are set before the threshold
                    ' branch, ahead of the So conversions below.
                    VAR_LogBetaFit(1).Smax_SI = TwoPhaseFlow.SatMax_SI
                    VAR_LogBetaFit(1).Smin_SI = TwoPhaseFlow.SatMin_SI
                    Dim TempX As Double
                    ' This inner With hides TPF_Optim, which is why the memory reads below spell
                    ' out TPF_Optim.Memory_Param in full.
                    With VAR_LogBetaFit(1)
                        ' Threshold decides which slots are used. "threshold_Smax" puts slot 33
                        ' into PoSmax and slot 34 into Pt. "threshold_Smin" puts slot 33 into
                        ' PoSmin and slot 34 into Pt. "nothreshold" uses slots 33, 35 and 36. Any
                        ' other value copies nothing into the fit.
                        Select Case .Threshold
                            Case "threshold_Smax"
                                .PoSmax_SI = TPF_Optim.Memory_Param(33, I)
                                .Pt_SI = TPF_Optim.Memory_Param(34, I)
                            Case "threshold_Smin"
                                .PoSmin_SI = TPF_Optim.Memory_Param(33, I)
                                .Pt_SI = TPF_Optim.Memory_Param(34, I)
                            Case "nothreshold"
                                .Po_SI = TPF_Optim.Memory_Param(33, I)
                                .beta_SI = TPF_Optim.Memory_Param(35, I)
                                ' The message only warns: beta_SI keeps the value read, including
                                ' zero or negative values, and processing continues.
                                If VAR_LogBetaFit(1).beta_SI < 0.0000000001 Then MsgBox("error: beta cannot be <=0 ")
                                ' The memorised So is converted to an adimensional value, checked
                                ' against 0..1 and converted back, so So_SI holds the result of
                                ' that round trip rather than the raw contents of slot 36.
                                TempX = TPF_Optim.Memory_Param(36, I)
                                Indice = 1
                                VAR_LogBetaFit(1).So_Adim = GEN_Calcul_XAdim(TempX)
                                ' Like the beta check, this is only a warning: So_Adim is kept and
                                ' So_SI is still computed from it.
                                If VAR_LogBetaFit(1).So_Adim < 0 Or VAR_LogBetaFit(1).So_Adim > 1 Then MsgBox("error So must be within the saturation interval")
                                Indice = 1
                                VAR_LogBetaFit(1).So_SI = GEN_Calcul_XReal(VAR_LogBetaFit(1).So_Adim)
                        End Select
                    End With


                Case "Pc LET"
                    ' The Pc LET fit receives the current bounds and all nine slots, 61–69, in the
                    ' same order as the Final and Initial copies.
                    With VAR_Pc_LETFit(1)
                        .Satmax_SI = TwoPhaseFlow.SatMax_SI
                        .Satmin_SI = TwoPhaseFlow.SatMin_SI
                        .Pmax_SI = TPF_Optim.Memory_Param(61, I)
                        .Pt_SI = TPF_Optim.Memory_Param(62, I)
                        .Pmin_SI = TPF_Optim.Memory_Param(63, I)
                        .Forced_L_SI = TPF_Optim.Memory_Param(64, I)
                        .Forced_E_SI = TPF_Optim.Memory_Param(65, I)
                        .Forced_T_SI = TPF_Optim.Memory_Param(66, I)
                        .Spontaneous_L_SI = TPF_Optim.Memory_Param(67, I)
                        .Spontaneous_E_SI = TPF_Optim.Memory_Param(68, I)
                        .Spontaneous_T_SI = TPF_Optim.Memory_Param(69, I)
                    End With

                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    If VAR_OptimPoints(1).NbPoints <> 0 Then
                        b = 36
                        For K = 1 To VAR_OptimPoints(1).NbPoints
                            ' As for the kr curves, only row 2 of the Pc point table is replaced.
                            VAR_OptimPoints(1).Values_SI(2, K) = .Memory_Param(b + K, I)
                        Next K
                    End If
            End Select

            ' This line runs only after every copy has run. The warning messages above do not stop
            ' execution or leave succes False.
            succes = True

        End With

    End Sub
End Module
