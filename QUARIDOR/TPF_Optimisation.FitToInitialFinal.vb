' Seeds the optimisation record TPF_Optim by copying the current fitted parameters into both its
' Initial and Final fields, so each optimisation run starts from the fit and Final equals Initial
' until other code changes it. Saturation bounds are copied every time. The fitted relative
' permeability parameters for index 2 (Ref) and index 3 (NonRef) are chosen by
' VAR_InfoProperties(2).Analytical_Type. The Pc fields are chosen by
' VAR_InfoProperties(1).Analytical_Type. Option Compare Text makes every Select Case label below
' match without regard to case.
Option Compare Text
Option Strict Off
Option Explicit On

Imports TeeChart
Imports System.Math

Partial Module TPF_Optimisation

#Region "Optimisation - TPF_Fit_to_Initial_Final"
    ''' <summary>Fitted values are copied to Initial and Final points</summary>
    Public Sub TPF_Fit_to_Initial_Final()
        Dim k As Integer
        Dim nb As Integer

        ' All targets are fields of the shared TPF_Optim; a type label that matches no Case leaves
        ' its fields holding whatever values they had before.
        With TPF_Optim
            'Saturation Values
            .SatMin_Initial_SI = TwoPhaseFlow.SatMin_SI
            .SatMax_Initial_SI = TwoPhaseFlow.SatMax_SI
            .SatMin_Final_SI = TwoPhaseFlow.SatMin_SI
            .SatMax_Final_SI = TwoPhaseFlow.SatMax_SI

            ' Each branch copies the parameters of one fit kind from index 2 (Ref) and index 3
            ' (NonRef) of the matching VAR_*Fit array.
            Select Case VAR_InfoProperties(2).Analytical_Type
                ' The power model carries only an exponent and an end-point value per phase, so
                ' four pairs of fields are written here.
                Case "power"
                    'Ref Power
                    .Ref_Power_Alpha_Initial_SI = VAR_PowerFit(2).Alpha_SI
                    .NonRef_Power_Alpha_Initial_SI = VAR_PowerFit(3).Alpha_SI
                    .Ref_Power_Alpha_Final_SI = VAR_PowerFit(2).Alpha_SI
                    .NonRef_Power_Alpha_Final_SI = VAR_PowerFit(3).Alpha_SI
                    .Ref_KrMax_Initial_SI = VAR_PowerFit(2).YMax_SI
                    .NonRef_KrMax_Initial_SI = VAR_PowerFit(3).YMax_SI
                    .Ref_KrMax_Final_SI = VAR_PowerFit(2).YMax_SI
                    .NonRef_KrMax_Final_SI = VAR_PowerFit(3).YMax_SI
                ' Because comparison is text-based, a stored "Modified Power" also lands here.
                Case "modified Power"
                    'Ref modified Power
                    .Ref_KrMax_Initial_SI = VAR_ModPowerFit(2).YMax_SI
                    .Ref_ModPower_Alpha_Initial_SI = VAR_ModPowerFit(2).Alpha_SI
                    .Ref_ModPower_H_Initial_SI = VAR_ModPowerFit(2).H_SI
                    .Ref_ModPower_V_Initial_SI = VAR_ModPowerFit(2).V_SI

                    .NonRef_KrMax_Initial_SI = VAR_ModPowerFit(3).YMax_SI
                    .NonRef_ModPower_Alpha_Initial_SI = VAR_ModPowerFit(3).Alpha_SI
                    .NonRef_ModPower_H_Initial_SI = VAR_ModPowerFit(3).H_SI
                    .NonRef_ModPower_V_Initial_SI = VAR_ModPowerFit(3).V_SI

                    .Ref_KrMax_Final_SI = VAR_ModPowerFit(2).YMax_SI
                    .Ref_ModPower_Alpha_Final_SI = VAR_ModPowerFit(2).Alpha_SI
                    .Ref_ModPower_H_Final_SI = VAR_ModPowerFit(2).H_SI
                    .Ref_ModPower_V_Final_SI = VAR_ModPowerFit(2).V_SI

                    .NonRef_KrMax_Final_SI = VAR_ModPowerFit(3).YMax_SI
                    .NonRef_ModPower_Alpha_Final_SI = VAR_ModPowerFit(3).Alpha_SI
                    .NonRef_ModPower_H_Final_SI = VAR_ModPowerFit(3).H_SI
                    .NonRef_ModPower_V_Final_SI = VAR_ModPowerFit(3).V_SI

                Case "LET", "Kr LET"
                    ' This rewrites the shared type label, so code run later sees "Kr LET" even if
                    ' the label was stored as "LET".
                    VAR_InfoProperties(2).Analytical_Type = "Kr LET"
                    'Ref LET
                    .Ref_KrMax_Initial_SI = VAR_LETFit(2).YMax_SI
                    .Ref_LET_L_Initial_SI = VAR_LETFit(2).L_SI
                    .Ref_LET_E_Initial_SI = VAR_LETFit(2).E_SI
                    .Ref_LET_T_Initial_SI = VAR_LETFit(2).T_SI

                    .NonRef_KrMax_Initial_SI = VAR_LETFit(3).YMax_SI
                    .NonRef_LET_L_Initial_SI = VAR_LETFit(3).L_SI
                    .NonRef_LET_E_Initial_SI = VAR_LETFit(3).E_SI
                    .NonRef_LET_T_Initial_SI = VAR_LETFit(3).T_SI

                    .Ref_KrMax_Final_SI = VAR_LETFit(2).YMax_SI
                    .Ref_LET_L_Final_SI = VAR_LETFit(2).L_SI
                    .Ref_LET_E_Final_SI = VAR_LETFit(2).E_SI
                    .Ref_LET_T_Final_SI = VAR_LETFit(2).T_SI
                    .NonRef_KrMax_Final_SI = VAR_LETFit(3).YMax_SI
                    .NonRef_LET_L_Final_SI = VAR_LETFit(3).L_SI
                    .NonRef_LET_E_Final_SI = VAR_LETFit(3).E_SI
                    .NonRef_LET_T_Final_SI = VAR_LETFit(3).T_SI

                ' The interpolated curves are copied point by point instead of as parameters. Row
                ' 2 of Values_SI is copied, and row 1 is not.
                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    'Ref

                    If VAR_OptimPoints(2).NbPoints Then
                        ' With Option Strict Off, a nonzero NbPoints counts as true. A negative
                        ' count passes the test, but the For loop then runs zero times, so nothing
                        ' is copied.
                        nb = VAR_OptimPoints(2).NbPoints
                        For k = 1 To nb
                            .OptimPoints_Initial_SI(2, k) = VAR_OptimPoints(2).Values_SI(2, k)
                            .OptimPoints_Final_SI(2, k) = VAR_OptimPoints(2).Values_SI(2, k)
                        Next
                    End If

                    ' The NonRef points are handled the same way, written into row 3 of the
                    ' OptimPoints arrays.
                    If VAR_OptimPoints(3).NbPoints Then
                        nb = VAR_OptimPoints(3).NbPoints
                        For k = 1 To nb
                            .OptimPoints_Initial_SI(3, k) = VAR_OptimPoints(3).Values_SI(2, k)
                            .OptimPoints_Final_SI(3, k) = VAR_OptimPoints(3).Values_SI(2, k)
                        Next
                    End If
            End Select

            ' Index 1 drives only the Pc_ and PcLET_ fields.
            Select Case VAR_InfoProperties(1).Analytical_Type
                Case "log(X^beta)"
                    ' The threshold label decides which Po value is taken: PoSmax, PoSmin or the
                    ' plain Po. Any other label writes no LogBeta fields.
                    Select Case VAR_LogBetaFit(1).Threshold
                        Case "threshold_Smax"
                            .Pc_LogBeta_Po_Initial_SI = VAR_LogBetaFit(1).PoSmax_SI
                            .Pc_LogBeta_Pt_Initial_SI = VAR_LogBetaFit(1).Pt_SI
                            .Pc_LogBeta_Po_Final_SI = VAR_LogBetaFit(1).PoSmax_SI
                            .Pc_LogBeta_Pt_Final_SI = VAR_LogBetaFit(1).Pt_SI
                        Case "threshold_SMin"
                            .Pc_LogBeta_Po_Initial_SI = VAR_LogBetaFit(1).PoSmin_SI
                            .Pc_LogBeta_Pt_Initial_SI = VAR_LogBetaFit(1).Pt_SI
                            .Pc_LogBeta_Po_Final_SI = VAR_LogBetaFit(1).PoSmin_SI
                            .Pc_LogBeta_Pt_Final_SI = VAR_LogBetaFit(1).Pt_SI
                        Case "nothreshold"
                            ' Only the no-threshold case also sets Beta and So, and it does not
                            ' touch Pt.
                            .Pc_LogBeta_Po_Initial_SI = VAR_LogBetaFit(1).Po_SI
                            .Pc_LogBeta_Beta_Initial_SI = VAR_LogBetaFit(1).beta_SI
                            Indice = 1
                            ' Indice is a shared value assigned just before each GEN_Calcul_XReal
                            ' call. The extra parentheses make VB pass a copy of So_Adim rather
                            ' than the field itself.
                            .Pc_LogBeta_So_Initial_SI = GEN_Calcul_XReal((VAR_LogBetaFit(1).So_Adim))
                            .Pc_LogBeta_Po_Final_SI = VAR_LogBetaFit(1).Po_SI
                            .Pc_LogBeta_Beta_Final_SI = VAR_LogBetaFit(1).beta_SI
                            Indice = 1
                            ' The conversion is repeated instead of reusing the Initial result,
                            ' with Indice set again first.
                            .Pc_LogBeta_So_Final_SI = GEN_Calcul_XReal((VAR_LogBetaFit(1).So_Adim))

                    End Select
                Case "Pc LET"
                    ' Pc LET copies three pressure levels and then two LET triplets, Forced and
                    ' Spontaneous, each into both Initial and Final.
                    .PcLET_Pmax_Initial_SI = VAR_Pc_LETFit(1).Pmax_SI
                    .PcLET_Pt_Initial_SI = VAR_Pc_LETFit(1).Pt_SI
                    .PcLET_Pmin_Initial_SI = VAR_Pc_LETFit(1).Pmin_SI

                    .PcLET_Forced_L_Initial_SI = VAR_Pc_LETFit(1).Forced_L_SI
                    .PcLET_Forced_E_Initial_SI = VAR_Pc_LETFit(1).Forced_E_SI
                    .PcLET_Forced_T_Initial_SI = VAR_Pc_LETFit(1).Forced_T_SI

                    .PcLET_Spontaneous_L_Initial_SI = VAR_Pc_LETFit(1).Spontaneous_L_SI
                    .PcLET_Spontaneous_E_Initial_SI = VAR_Pc_LETFit(1).Spontaneous_E_SI
                    .PcLET_Spontaneous_T_Initial_SI = VAR_Pc_LETFit(1).Spontaneous_T_SI

                    .PcLET_Pmax_Final_SI = VAR_Pc_LETFit(1).Pmax_SI
                    .PcLET_Pt_Final_SI = VAR_Pc_LETFit(1).Pt_SI
                    .PcLET_Pmin_Final_SI = VAR_Pc_LETFit(1).Pmin_SI

                    .PcLET_Forced_L_Final_SI = VAR_Pc_LETFit(1).Forced_L_SI
                    .PcLET_Forced_E_Final_SI = VAR_Pc_LETFit(1).Forced_E_SI
                    .PcLET_Forced_T_Final_SI = VAR_Pc_LETFit(1).Forced_T_SI

                    .PcLET_Spontaneous_L_Final_SI = VAR_Pc_LETFit(1).Spontaneous_L_SI
                    .PcLET_Spontaneous_E_Final_SI = VAR_Pc_LETFit(1).Spontaneous_E_SI
                    .PcLET_Spontaneous_T_Final_SI = VAR_Pc_LETFit(1).Spontaneous_T_SI

                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    ' This mirrors the Ref and NonRef point copy, using row 1 of the OptimPoints
                    ' arrays for Pc, under the same zero and negative count behaviour.
                    If VAR_OptimPoints(1).NbPoints Then
                        nb = VAR_OptimPoints(1).NbPoints
                        For k = 1 To nb
                            .OptimPoints_Initial_SI(1, k) = VAR_OptimPoints(1).Values_SI(2, k)
                            .OptimPoints_Final_SI(1, k) = VAR_OptimPoints(1).Values_SI(2, k)
                        Next
                    End If
            End Select


        End With


    End Sub
#End Region


End Module
