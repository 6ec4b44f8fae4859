' Moves curve-fitting parameters between an optimiser's numbered parameter slots and the model
' records for relative permeability (indices 2 and 3) and capillary pressure (index 1).
' Optim_To_Simul writes one optimiser value into the record field that its code selects.
' Simul_to_Memory copies the current record fields into column Memory_Index of
' TPF_Defaut.TPF_Optim.Memory_Param, using the same row numbers as those codes. Both routines pick
' fields by the Analytical_Type and Threshold strings. Option Compare Text makes those string
' matches case-insensitive, so "threshold_SMin" and "threshold_Smin" select the same branch.
Option Compare Text

Imports System.Math
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Module TPF_Optimisation

    ''' <summary>
    ''' Sets one model parameter from its optimiser code: 1–2 are saturations, 3–12 are fit
    ''' parameters for indices 2 and 3, 13–32 are their point values, 33–47 are capillary log-beta
    ''' or point values, and 61–69 are capillary LET values. A code with no matching case, such as
    ''' 50, changes nothing.
    ''' </summary>
    Private Sub Optim_To_Simul(ByRef rang As Integer, ByRef Valeur As Double)

        ' Pressure-type codes arrive in bar and are stored in Pa. For example, 2.5 becomes 250000.
        Dim conversion As Double = 100000 'conversion bar to Pa
        Dim code As Integer = rang
        Dim val As Double = Valeur
        Dim temp As Double
        With TPF_Defaut.TPF_Optim
            Select Case code
                Case 1
                    TwoPhaseFlow.SatMin_SI = Valeur
                Case 2
                    TwoPhaseFlow.SatMax_SI = Valeur
                Case 3
                    ' The field written depends on the curve's current fit type. A "LET" type is
                    ' relabelled "Kr LET" before its field is set, and any other type leaves the
                    ' value unused.
                    Select Case VAR_InfoProperties(2).Analytical_Type
                        Case "power"
                            VAR_PowerFit(2).YMax_SI = Valeur
                        Case "modified Power"
                            VAR_ModPowerFit(2).YMax_SI = Valeur
                        Case "LET", "Kr LET"
                            VAR_InfoProperties(2).Analytical_Type = "Kr LET"
                            VAR_LETFit(2).YMax_SI = Valeur
                    End Select
                Case 4
                    Select Case VAR_InfoProperties(3).Analytical_Type
                        Case "power"
                            VAR_PowerFit(3).YMax_SI = Valeur
                        Case "modified Power"
                            VAR_ModPowerFit(3).YMax_SI = Valeur
                        Case "LET", "Kr LET"
                            VAR_InfoProperties(3).Analytical_Type = "Kr LET"
                            VAR_LETFit(3).YMax_SI = Valeur
                    End Select
                ' Codes 5 and 6 always write the power-fit exponent, without checking the curve's
                ' Analytical_Type.
                Case 5
                    VAR_PowerFit(2).Alpha_SI = Valeur
                Case 6
                    VAR_PowerFit(3).Alpha_SI = Valeur
                ' Codes 7–9 (index 2) and 10–12 (index 3) share one slot per position. The
                ' modified-power fit reads that slot as Alpha/H/V, and the LET fit reads it as
                ' L/E/T.
                Case 7
                    Select Case VAR_InfoProperties(2).Analytical_Type
                        Case "modified Power"
                            VAR_ModPowerFit(2).Alpha_SI = Valeur
                        Case "LET", "Kr LET"
                            VAR_InfoProperties(2).Analytical_Type = "Kr LET"
                            VAR_LETFit(2).L_SI = Valeur
                    End Select
                Case 8
                    Select Case VAR_InfoProperties(2).Analytical_Type
                        Case "modified Power"
                            VAR_ModPowerFit(2).H_SI = Valeur
                        Case "LET", "Kr LET"
                            VAR_InfoProperties(2).Analytical_Type = "Kr LET"
                            VAR_LETFit(2).E_SI = Valeur
                    End Select
                Case 9
                    Select Case VAR_InfoProperties(2).Analytical_Type
                        Case "modified Power"
                            VAR_ModPowerFit(2).V_SI = Valeur
                        Case "LET", "Kr LET"
                            VAR_InfoProperties(2).Analytical_Type = "Kr LET"
                            VAR_LETFit(2).T_SI = Valeur
                    End Select
                Case 10
                    Select Case VAR_InfoProperties(3).Analytical_Type
                        Case "modified Power"
                            VAR_ModPowerFit(3).Alpha_SI = Valeur
                        Case "LET", "Kr LET"
                            VAR_InfoProperties(3).Analytical_Type = "Kr LET"
                            VAR_LETFit(3).L_SI = Valeur
                    End Select
                Case 11
                    Select Case VAR_InfoProperties(3).Analytical_Type
                        Case "modified Power"
                            VAR_ModPowerFit(3).H_SI = Valeur
                        Case "LET", "Kr LET"
                            VAR_InfoProperties(3).Analytical_Type = "Kr LET"
                            VAR_LETFit(3).E_SI = Valeur
                    End Select
                Case 12
                    Select Case VAR_InfoProperties(3).Analytical_Type
                        Case "modified Power"
                            VAR_ModPowerFit(3).V_SI = Valeur
                        Case "LET", "Kr LET"
                            VAR_InfoProperties(3).Analytical_Type = "Kr LET"
                            VAR_LETFit(3).T_SI = Valeur
                    End Select
                ' Point values are offset by the code base. Code 15 writes the second-row value of
                ' point 3 (15 − 12) for index 2, and code 25 writes point 3 (25 − 22) for index 3.
                Case 13 To 22
                    VAR_OptimPoints(2).Values_SI(2, code - 12) = Valeur
                Case 23 To 32
                    VAR_OptimPoints(3).Values_SI(2, code - 22) = Valeur
                ' Code 33 is the entry pressure. It goes to the field that matches the current
                ' threshold mode, and an unrecognised mode stores nothing.
                Case 33
                    Select Case VAR_LogBetaFit(1).Threshold
                        Case "threshold_Smax"
                            VAR_LogBetaFit(1).PoSmax_SI = Valeur * conversion
                        Case "threshold_Smin"
                            VAR_LogBetaFit(1).PoSmin_SI = Valeur * conversion
                        Case "nothreshold"
                            VAR_LogBetaFit(1).Po_SI = Valeur * conversion
                    End Select
                Case 34
                    VAR_LogBetaFit(1).Pt_SI = Valeur * conversion
                Case 35
                    VAR_LogBetaFit(1).beta_SI = Valeur
                Case 36
                    ' Indice is set to 1 before the two conversion calls. So_SI is therefore the
                    ' value rebuilt from So_Adim, not Valeur copied directly.
                    Indice = 1
                    temp = Valeur
                    VAR_LogBetaFit(1).So_Adim = GEN_Calcul_XAdim(temp)
                    VAR_LogBetaFit(1).So_SI = GEN_Calcul_XReal(VAR_LogBetaFit(1).So_Adim)
                ' Capillary point values are stored in Pa. Code 40 writes point 4 (40 − 36) as
                ' Valeur × 100000.
                Case 37 To 47
                    VAR_OptimPoints(1).Values_SI(2, code - 36) = Valeur * conversion
                ' Codes 61–69 are the capillary LET parameters. Only Pmax, Pt and Pmin are
                ' pressures and get the bar-to-Pa factor; the shape parameters are stored
                ' unscaled.
                Case 61 'Pmax
                    VAR_Pc_LETFit(1).Pmax_SI = Valeur * conversion
                Case 62 'Pt
                    VAR_Pc_LETFit(1).Pt_SI = Valeur * conversion
                Case 63 'Pmin
                    VAR_Pc_LETFit(1).Pmin_SI = Valeur * conversion
                Case 64 'Forced_L
                    VAR_Pc_LETFit(1).Forced_L_SI = Valeur
                Case 65 'Forced_E
                    VAR_Pc_LETFit(1).Forced_E_SI = Valeur
                Case 66 'Forced_T
                    VAR_Pc_LETFit(1).Forced_T_SI = Valeur
                Case 67 'Spontaneous_L
                    VAR_Pc_LETFit(1).Spontaneous_L_SI = Valeur
                Case 68 'Spontaneous_E
                    VAR_Pc_LETFit(1).Spontaneous_E_SI = Valeur
                Case 69 'Spontaneous_T
                    VAR_Pc_LETFit(1).Spontaneous_T_SI = Valeur
            End Select

        End With

    End Sub

    ''' <summary>
    ''' Saves the current model parameters into column Memory_Index of Memory_Param, using the row
    ''' numbers that Optim_To_Simul takes as codes. Values are copied as held in SI, so pressure
    ''' rows hold Pa, not the bar values Optim_To_Simul receives. Rows not written for the current
    ''' fit types keep whatever that column held before.
    ''' </summary>
    Public Sub Simul_to_Memory()

        Dim Cpt, Cpt_To, Rang As Integer
        Dim temp As Double

        With TPF_Defaut.TPF_Optim
            ' The column stays fixed for the whole call, so every parameter saved here belongs to
            ' the same memory slot.
            Rang = .Memory_Index
            'Saturation
            .Memory_Param(1, Rang) = TwoPhaseFlow.SatMin_SI
            .Memory_Param(2, Rang) = TwoPhaseFlow.SatMax_SI
            ' The type of index 2 alone decides which rows are filled for both index 2 and index
            ' 3. The "splines" type stores neither.
            Select Case VAR_InfoProperties(2).Analytical_Type
                Case "splines"
                'do nothing

                Case "power"
                    .Memory_Param(5, Rang) = VAR_PowerFit(2).Alpha_SI
                    .Memory_Param(6, Rang) = VAR_PowerFit(3).Alpha_SI
                    .Memory_Param(3, Rang) = VAR_PowerFit(2).YMax_SI
                    .Memory_Param(4, Rang) = VAR_PowerFit(3).YMax_SI

                Case "modified Power"
                    .Memory_Param(3, Rang) = VAR_ModPowerFit(2).YMax_SI
                    .Memory_Param(4, Rang) = VAR_ModPowerFit(3).YMax_SI
                    .Memory_Param(7, Rang) = VAR_ModPowerFit(2).Alpha_SI
                    .Memory_Param(8, Rang) = VAR_ModPowerFit(2).H_SI
                    .Memory_Param(9, Rang) = VAR_ModPowerFit(2).V_SI
                    .Memory_Param(10, Rang) = VAR_ModPowerFit(3).Alpha_SI
                    .Memory_Param(11, Rang) = VAR_ModPowerFit(3).H_SI
                    .Memory_Param(12, Rang) = VAR_ModPowerFit(3).V_SI
                ' As in Optim_To_Simul, a plain "LET" label is turned into "Kr LET" here as a side
                ' effect of saving.
                Case "LET", "Kr LET"
                    VAR_InfoProperties(2).Analytical_Type = "Kr LET"
                    .Memory_Param(3, Rang) = VAR_LETFit(2).YMax_SI
                    .Memory_Param(4, Rang) = VAR_LETFit(3).YMax_SI
                    .Memory_Param(7, Rang) = VAR_LETFit(2).L_SI
                    .Memory_Param(8, Rang) = VAR_LETFit(2).E_SI
                    .Memory_Param(9, Rang) = VAR_LETFit(2).T_SI
                    .Memory_Param(10, Rang) = VAR_LETFit(3).L_SI
                    .Memory_Param(11, Rang) = VAR_LETFit(3).E_SI
                    .Memory_Param(12, Rang) = VAR_LETFit(3).T_SI
                ' The three interpolation types store point values rather than fit parameters.
                ' Each curve is stored only when it has points.
                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    If VAR_OptimPoints(2).NbPoints <> 0 Then
                        ' With an offset of 12, point k lands in row 12 + k, which matches codes
                        ' 13–22. Index 3 uses offset 22 for rows 23–32.
                        Cpt_To = 12
                        For Cpt = 1 To VAR_OptimPoints(2).NbPoints
                            .Memory_Param(Cpt_To + Cpt, Rang) = VAR_OptimPoints(2).Values_SI(2, Cpt)
                        Next
                    End If
                    If VAR_OptimPoints(3).NbPoints <> 0 Then
                        Cpt_To = 22
                        For Cpt = 1 To VAR_OptimPoints(3).NbPoints
                            .Memory_Param(Cpt_To + Cpt, Rang) = VAR_OptimPoints(3).Values_SI(2, Cpt)
                        Next
                    End If
            End Select

            ' Capillary pressure rows are chosen from index 1's type, independently of the
            ' relative-permeability choice above.
            Select Case VAR_InfoProperties(1).Analytical_Type
                Case "log(X^beta)"
                    Select Case VAR_LogBetaFit(1).Threshold
                        ' Threshold modes save the threshold-specific entry pressure in row 33 and
                        ' Pt in row 34. They do not save beta or So.
                        Case "threshold_Smax"
                            .Memory_Param(33, Rang) = VAR_LogBetaFit(1).PoSmax_SI
                            .Memory_Param(34, Rang) = VAR_LogBetaFit(1).Pt_SI
                        Case "threshold_SMin"
                            .Memory_Param(33, Rang) = VAR_LogBetaFit(1).PoSmin_SI
                            .Memory_Param(34, Rang) = VAR_LogBetaFit(1).Pt_SI
                        ' Without a threshold, rows 33, 35 and 36 are filled and row 34 is left
                        ' untouched.
                        Case "nothreshold"
                            .Memory_Param(33, Rang) = VAR_LogBetaFit(1).Po_SI
                            .Memory_Param(35, Rang) = VAR_LogBetaFit(1).beta_SI
                            ' Indice is set to 1 before GEN_Calcul_XReal, mirroring code 36 in
                            ' Optim_To_Simul. Row 36 therefore holds the real-scale So computed
                            ' from the stored adimensional value.
                            Indice = 1
                            temp = VAR_LogBetaFit(1).So_Adim
                            .Memory_Param(36, Rang) = GEN_Calcul_XReal(temp)
                    End Select
                ' All nine LET rows 61–69 are saved, in the same order as the codes that
                ' Optim_To_Simul accepts.
                Case "Pc LET"
                    .Memory_Param(61, Rang) = VAR_Pc_LETFit(1).Pmax_SI
                    .Memory_Param(62, Rang) = VAR_Pc_LETFit(1).Pt_SI
                    .Memory_Param(63, Rang) = VAR_Pc_LETFit(1).Pmin_SI
                    .Memory_Param(64, Rang) = VAR_Pc_LETFit(1).Forced_L_SI
                    .Memory_Param(65, Rang) = VAR_Pc_LETFit(1).Forced_E_SI
                    .Memory_Param(66, Rang) = VAR_Pc_LETFit(1).Forced_T_SI
                    .Memory_Param(67, Rang) = VAR_Pc_LETFit(1).Spontaneous_L_SI
                    .Memory_Param(68, Rang) = VAR_Pc_LETFit(1).Spontaneous_E_SI
                    .Memory_Param(69, Rang) = VAR_Pc_LETFit(1).Spontaneous_T_SI
                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    If VAR_OptimPoints(1).NbPoints <> 0 Then
                        ' With an offset of 36, capillary point k goes to row 36 + k, which
                        ' matches codes 37–47.
                        Cpt_To = 36
                        For Cpt = 1 To VAR_OptimPoints(1).NbPoints
                            .Memory_Param(Cpt_To + Cpt, Rang) = VAR_OptimPoints(1).Values_SI(2, Cpt)
                        Next
                    End If
            End Select

        End With

    End Sub

End Module
