Option Compare Text
Module TPF_Simul_FullyImplicit

    Private I As Integer, Kp As Integer, inr As Integer, I_Dp As Integer
    ''' <summary>
    ''' CL_Sat is 0 or 1. When it is 1, the outlet capillary-gradient coupling is removed from the
    ''' last Jacobian rows, and FullyImplicit_Parametres_S zeroes the outlet column 9.
    ''' </summary>
    Private CL_Sat As Double
    ''' <summary>
    ''' Each is 0 or 1. Qn_IN and Qr_IN are 1 when that phase's inlet rate is not named in
    ''' Entree_Type, so the rate is computed from the potential. They multiply every inlet term, so
    ''' 0 removes the inlet coupling and keeps the imposed rate.
    ''' </summary>
    Private Qn_IN As Double, Qr_IN As Double
    ''' <summary>
    ''' Pn_In is 1 when Entree_Type contains a P, that is when an inlet pressure is imposed, and 0
    ''' otherwise.
    ''' </summary>
    Private Pn_In As Double, Pr_IN As Double
    ''' <summary>
    ''' Outlet masks, 0 or 1. They multiply the outlet transmissibilities, potentials, rates and
    ''' mobility slopes, so 0 closes that phase at the outlet.
    ''' </summary>
    Private Qn_Out As Double, Qr_Out As Double
    ''' <summary>
    ''' Rn_In and Rr_IN are 1 when Resistance_In is positive and Entree_Type names the other phase's
    ''' rate as zero (Qr0 or Qn0). The inlet transmissibility of that phase is then replaced by
    ''' Resistance_In.
    ''' </summary>
    Private Rn_In As Double, Rr_IN As Double
    ''' <summary>
    ''' Outlet counterparts, set to 1 from a positive Resistance_Out only for the outlet types that
    ''' FullyImplicit_Cste_CL lists.
    ''' </summary>
    Private Rn_Out As Double, Rr_Out As Double

    ''' <summary>
    ''' Banded Jacobian with 2 * Nb_Mailles rows, 7 columns and half-bandwidth 3. Rows 2I-1 and 2I
    ''' hold the two phase balances of cell I. The unknowns are interleaved as the saturation
    ''' increment (2I-1) and the pressure increment (2I).
    ''' </summary>
    Private Jacob(,) As Double
    ''' <summary>
    ''' Band LU factors of Jacob, built once per assembly and used by both triangular solves.
    ''' </summary>
    Private Mat_LU(,) As Double
    ''' <summary>
    ''' Newton increments. FullyImplicit_Calcul_P_S adds the odd entries to saturation column 19 and
    ''' the even entries to the primary pressure column.
    ''' </summary>
    Private VectX() As Double
    ''' <summary>
    ''' Negated residuals of the two balances per cell, which form the right-hand side of the Newton
    ''' system.
    ''' </summary>
    Private VectF() As Double

    Private Error_S As Double, Error_P As Double
    ''' <summary>
    ''' Norm_P and Norm_S are sums of absolute step-start pressures and saturations over the cells.
    ''' The ASP and tmp Resolution routines fill them, and ASP uses them to scale its convergence
    ''' threshold.
    ''' </summary>
    Private Norm_P As Double, Norm_S As Double, Norm_C As Double
    Private Norme_VectF As Double

    Private PotNe() As Double, PotNo() As Double
    Private PotRe() As Double, PotRo() As Double
    ''' <summary>
    ''' Upwind flags: 1 when the potential on that face is zero or positive, else 0. Index
    ''' Nb_Mailles + 1 is the outlet face. They are allocated only on the first pass, so they keep
    ''' their values from step to step.
    ''' </summary>
    Private BackN() As Double, BackR() As Double

#Region "Calculs"

    ''' <summary>
    ''' Completes the pressures after a step. It copies the imposed outlet pressures into the
    ''' computed ones and rebuilds the non-primary pressure 11 + Kp from the primary one (12 - Kp)
    ''' and column 9, at the inlet, in each cell and at the outlet. It then sets the computed inlet
    ''' pressure.
    ''' </summary>
    Private Sub FullyImplicit_Calcul_AutreP_PINcalcule()
        With TPF_Simul
            .Pexterne_Out_Calcule = .Pexterne_Out_Impose
            .Pexterne_Out_hybrid_r_Calcule = .Pexterne_Out_hybrid_r_Impose
            .Pexterne_Out_hybrid_n_Calcule = .Pexterne_Out_hybrid_n_Impose
            ' Kp = 1 gives column 12 = column 11 - column 9, and Kp = 0 gives column 11 = column
            ' 12 + column 9. Either way, column 9 is column 11 minus column 12.
            .Vect_Entree(11 + Kp) = .Vect_Entree(12 - Kp) + (-1) ^ Kp * .Vect_Entree(9)
            For I = 1 To .Nb_Mailles
                .Tab_Profil(11 + Kp, I) = .Tab_Profil(12 - Kp, I) + (-1) ^ Kp * .Tab_Profil(9, I)
            Next I
            .Vect_Sortie(11 + Kp) = .Vect_Sortie(12 - Kp) + (-1) ^ Kp * .Vect_Sortie(9)
            ' Pressure-imposed entry types report the imposed inlet pressure. Rate-imposed types
            ' report the larger of the two inlet pressures.
            Select Case .Entree_Type
                Case "E_PnQr0", "E_Qn0Pr", "E_PnQr0", "E_Qn0Pr", "E_PnQr", "E_QnPr"
                    .Pexterne_In_Calcule = .Pexterne_In_Impose
                Case Else
                    .Pexterne_In_Calcule = .Vect_Entree(12)
                    If .Vect_Entree(11) > .Vect_Entree(12) Then .Pexterne_In_Calcule = .Vect_Entree(11)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Updates the boundary quantities after saturations and pressures change: inlet
    ''' transmissibilities, the gradient column I_Dp at the inlet, in each cell and at the outlet,
    ''' the computed inlet rates and the total rate. It also sets the outlet pressure pair and the
    ''' open outlet phases, which depend on Sortie_Type and Breakthrough.
    ''' </summary>
    Private Sub FullyImplicit_Calcul_CL_P_Q_dP()
        Dim loKp As Integer

        With TPF_Simul

#Region "Ajustement des conditions limites"
            ' Inlet transmissibilities use the inlet mobilities only, with no upwind blending.
            ' Each is divided by 1 plus beta times column 32 or 33 times the mobility times the
            ' absolute inlet rate. When Rn_In or Rr_IN is 1, the value is Resistance_In instead.
            .Vect_Entree(22) = (1 - Rn_In) * .Vect_Entree(7) * .Vect_Entree(40) / (1 + .beta(0) * .Vect_Entree(32) * .Vect_Entree(7) * Math.Abs(.Vect_Entree(20))) + Rn_In * .Resistance_In
            .Vect_Entree(23) = (1 - Rr_IN) * .Vect_Entree(8) * .Vect_Entree(34) / (1 + .beta(1) * .Vect_Entree(33) * .Vect_Entree(8) * Math.Abs(.Vect_Entree(21))) + Rr_IN * .Resistance_In

            ' loKp = 1 - Kp selects the primary phase's columns. Kp = 1 uses pressure 11,
            ' potential 5, rate 20 and transmissibility 22. Kp = 0 uses pressure 12, potential 6,
            ' rate 21 and transmissibility 23.
            loKp = 1 - Kp
            ' With no inlet pressure imposed (Pn_In = 0), the inlet gradient follows from the
            ' rate: the potential minus the rate divided by the transmissibility. The inlet
            ' pressure is then projected back from cell 1 across Tab_Profil(3, 1). With Pn_In = 1,
            ' the gradient comes from the imposed inlet pressure instead.
            Select Case Pn_In
                Case 0.0#
                    ' A nonzero Double converts to True here, so this test only guards the
                    ' division against a zero transmissibility; with a zero transmissibility the
                    ' bare potential is used.
                    If .Vect_Entree(22 + loKp) Then
                        .Vect_Entree(I_Dp) = .Tab_Profil(5 + loKp, 1) - .Vect_Entree(20 + loKp) / .Vect_Entree(22 + loKp)
                    Else
                        .Vect_Entree(I_Dp) = .Tab_Profil(5 + loKp, 1)
                    End If
                    .Vect_Entree(11 + loKp) = .Tab_Profil(11 + loKp, 1) - .Tab_Profil(3, 1) * .Vect_Entree(I_Dp)
                Case 1.0#
                    .Vect_Entree(I_Dp) = (.Tab_Profil(11 + loKp, 1) - .Vect_Entree(11 + loKp)) / .Tab_Profil(3, 1)
            End Select
            .Tab_Profil(I_Dp, 1) = .Vect_Entree(I_Dp)
            For I = 2 To .Nb_Mailles
                .Tab_Profil(I_Dp, I) = (.Tab_Profil(11 + loKp, I) - .Tab_Profil(11 + loKp, I - 1)) / .Tab_Profil(3, I)
            Next I

            ' The outlet gradient divides by 1 minus column 1 of the last cell, not by the column
            ' 4 spacing used for the outlet face elsewhere.
            .Vect_Sortie(I_Dp) = (.Vect_Sortie(11 + loKp) - .Tab_Profil(11 + loKp, .Nb_Mailles)) / (1 - .Tab_Profil(1, .Nb_Mailles))

#End Region

#Region "Calcul du FLUX"
            I = 1
            ' A computed inlet rate is the transmissibility times the inlet potential, the same
            ' expression FullyImplicit_Potentiel uses for PotNo(1) and PotRo(1). Imposed rates
            ' (mask 0) keep the value FullyImplicit_Input_Temps read.
            If Qn_IN = 1 Then .Vect_Entree(20) = .Vect_Entree(22) * (.Vect_Entree(5) - .Vect_Entree(I_Dp) - (1 - Kp) * .Vect_Entree(10))
            If Qr_IN = 1 Then .Vect_Entree(21) = .Vect_Entree(23) * (.Vect_Entree(6) - .Vect_Entree(I_Dp) + Kp * .Vect_Entree(10))
            .Q_Total_t_plus = .Vect_Entree(20) + .Vect_Entree(21)

#End Region

#Region "ExperimentType Hydrostatic"
            ' For centri runs, only the pressure on the closed side is re-derived from column 9.
            ' The open phases stay as FullyImplicit_Cste_CL set them.
            If TPF_flow.ExperimentType = "centri" Then
                Select Case .Sortie_Type
                    Case "SL_n-BFr0" : .Vect_Sortie(12) = .Vect_Sortie(11) - .Vect_Sortie(9)
                    Case "SL_r-BFn0" : .Vect_Sortie(11) = .Vect_Sortie(12) + .Vect_Sortie(9)
                End Select
            Else
#End Region
#Region "ExperimentType IP-HP"
                ' For the SL types, the second phase stays closed at the outlet until Breakthrough
                ' is set. It then opens, and CL_Sat becomes 1 unless Pc_Nul is set.
                Select Case .Sortie_Type
                    Case "SL_n", "SL_n-BFr0"
                        .Vect_Sortie(12) = .Vect_Sortie(11) - .Vect_Sortie(9)
                        If Not .Breakthrough Then
                            Qr_Out = 0
                        Else
                            Qr_Out = 1
                            ' CInt(True) is -1 in VB, so Math.Abs gives 1 when Pc_Nul is False and
                            ' 0 when it is True.
                            CL_Sat = Math.Abs(CInt(Not .Pc_Nul))
                        End If
                    Case "SL_r", "SL_r-BFn0"
                        .Vect_Sortie(11) = .Vect_Sortie(12) + .Vect_Sortie(9)
                        If Not .Breakthrough Then
                            Qn_Out = 0
                        Else
                            Qn_Out = 1
                            CL_Sat = Math.Abs(CInt(Not .Pc_Nul))
                        End If
                    Case "Qn0Pr" : .Vect_Sortie(11) = .Vect_Sortie(12) + .Vect_Sortie(9)
                    Case "PnQr0" : .Vect_Sortie(12) = .Vect_Sortie(11) - .Vect_Sortie(9)
                    ' For hybrid, both outlet pressures are imposed, so column 9 is taken as their
                    ' difference and both phases may flow.
                    Case "hybrid"
                        .Vect_Sortie(9) = .Vect_Sortie(11) - .Vect_Sortie(12)
                        Qn_Out = 1
                        Qr_Out = 1
                End Select
#End Region
#Region "ExperimentType Hydrostatic"
            End If
#End Region

        End With

    End Sub

    ''' <summary>
    ''' Sets the inlet and outlet saturations (Vect_Entree(19) and Vect_Sortie(19)) from the cell
    ''' profile and the outlet rule. On SL outlets it also detects breakthrough.
    ''' </summary>
    Private Sub FullyImplicit_Calcul_CL_Sat()

        Dim loPc_Out As Double

        With TPF_Simul

            I = 1
            ' Linear extrapolation from cells 1 and 2, scaled by the spacing ratio. With S1 = 0.4,
            ' S2 = 0.5, Tab_Profil(3,1) = 1 and Tab_Profil(4,1) = 2, the inlet gets 0.4 - 0.1 *
            ' 0.5 = 0.35.
            .Vect_Entree(19) = .Tab_Profil(19, 1) - (.Tab_Profil(19, 2) - .Tab_Profil(19, 1)) * .Tab_Profil(3, I) / .Tab_Profil(4, I)

            I = .Nb_Mailles
            ' With Pc_Nul, the outlet is extrapolated from the last two cells in the same way, and
            ' no breakthrough test is made here.
            If .Pc_Nul Then
                loPc_Out = .Tab_Profil(19, I) + (.Tab_Profil(19, I) - .Tab_Profil(19, I - 1)) * .Tab_Profil(4, I) / .Tab_Profil(3, I)
            Else
                ' centri pins the outlet to SPc0, which FullyImplicit_Hysteresis_SPc0 may move
                ' after a reversal at the outlet.
                If TPF_flow.ExperimentType = "centri" Then
                    loPc_Out = .SPc0

                Else
                    Select Case .Sortie_Type
                        Case "SL_n", "SL_r", "SL_n-BFr0", "SL_r-BFn0"
                            ' Once Breakthrough is set, the outlet stays at SPc0. Code in this
                            ' module only ever sets the flag to True.
                            If .Breakthrough Then
                                loPc_Out = .SPc0
                                GoTo Fin
                            End If
                        Case "hybrid"
                            loPc_Out = TPF_Simul.S_sortie_hybrid
                            GoTo Fin
                    End Select
                    ' Before breakthrough, the extrapolated value is compared with SPc0 using a
                    ' 1e-10 tolerance. An SL_n outlet that reaches or exceeds SPc0, or an SL_r
                    ' outlet that reaches or falls below it, is pinned to SPc0 and sets
                    ' Breakthrough. FullyImplicit_Calcul_CL_P_Q_dP then opens the second phase.
                    loPc_Out = .Tab_Profil(19, I) + (.Tab_Profil(19, I) - .Tab_Profil(19, I - 1)) * .Tab_Profil(4, I) / .Tab_Profil(3, I)
                    Select Case .Sortie_Type
                        Case "SL_n", "SL_n-BFr0"
                            If loPc_Out > .SPc0 - 0.0000000001 Then
                                loPc_Out = .SPc0
                                .Breakthrough = True
                            End If
                        Case "SL_r", "SL_r-BFn0"
                            If loPc_Out < .SPc0 + 0.0000000001 Then loPc_Out = .SPc0 : .Breakthrough = True
                    End Select
                End If
            End If
' All branches meet here, so the outlet value is written in one place.
Fin:
            .Vect_Sortie(19) = loPc_Out
        End With

    End Sub

    ''' <summary>
    ''' Builds and solves one Newton step. It assembles the banded Jacobian and the negated
    ''' residuals of both phase balances in every cell, factors the Jacobian by band LU and solves
    ''' into VectX. error_Renamed receives the value set by LU_Ux_Eq_y. Local_Flag_Restart reports
    ''' whether that value is at least Delta_Sat_Maille, which the Resolution loops treat as not yet
    ''' converged.
    ''' </summary>
    Private Sub FullyImplicit_Calcul_DP_DS(Optional ByRef error_Renamed As Double = 0, Optional ByRef Local_Flag_Restart As Boolean = False)
        Local_Flag_Restart = True

        Dim loKp As Integer

        With TPF_Simul


            ' loinr is copied from inr just above, so the Jacobian is assembled and factored on
            ' every call.
            Dim loinr As Integer
            loinr = inr
            If loinr = inr Then
                ' In the cell 1 rows, columns 1 to 3 hold the inlet-side terms. They are scaled by
                ' Qn_IN or Qr_IN, so an imposed inlet rate contributes nothing, and the pressure
                ' coupling is also scaled by 1 - Pn_In.
                I = 1

                ' The diagonal sits in band column 4 of each row, so column c couples to unknown
                ' row + c - 4. In row 2I-1, column 4 is the cell's saturation, column 5 its
                ' pressure, and columns 6 and 7 those of cell I + 1.
                Jacob(2 * I - 1, 2) = -Qn_IN * (BackN(I) * .Vect_Entree(13) * PotNo(I) + (1 - Kp) * .Vect_Entree(30) * .Tab_Profil(22, I) / .Tab_Profil(3, I))
                Jacob(2 * I - 1, 3) = -(1 - Pn_In) * Qn_IN * .Tab_Profil(22, I) / .Tab_Profil(3, I)
                ' The diagonal combines three derivatives: the accumulation term, the
                ' capillary-gradient term through column 30 (present only when Kp = 0), and the
                ' mobility slopes (column 13) weighted by the upwind flags of the faces on both
                ' sides of the cell.
                Jacob(2 * I - 1, 4) = -.Tab_Profil(2, I) * .Tab_Profil(35, I) / .Dt_Courant + (1 - Kp) * .Tab_Profil(30, I) * (.Tab_Profil(22, I + 1) / .Tab_Profil(4, I) + Qn_IN * .Tab_Profil(22, I) / .Tab_Profil(3, I)) + .Tab_Profil(13, I) * (BackN(I + 1) * PotNo(I + 1) - Qn_IN * (1 - BackN(I)) * PotNo(I))
                Jacob(2 * I - 1, 5) = .Tab_Profil(22, I + 1) / .Tab_Profil(4, I) + Qn_IN * .Tab_Profil(22, I) / .Tab_Profil(3, I)
                Jacob(2 * I - 1, 6) = -(1 - Kp) * .Tab_Profil(30, I + 1) * .Tab_Profil(22, I + 1) / .Tab_Profil(4, I) + (1 - BackN(I + 1)) * .Tab_Profil(13, I + 1) * PotNo(I + 1)
                Jacob(2 * I - 1, 7) = -.Tab_Profil(22, I + 1) / .Tab_Profil(4, I)

                ' In the reference-phase rows, the accumulation sign is opposite to the
                ' non-reference rows. The column 30 terms appear only when Kp = 1, matching the
                ' +Kp * column 10 term in that phase's potential.
                Jacob(2 * I, 1) = -Qr_IN * (BackR(I) * .Vect_Entree(14) * PotRo(I) - Kp * .Vect_Entree(30) * .Tab_Profil(23, I) / .Tab_Profil(3, I))
                Jacob(2 * I, 2) = -(1 - Pn_In) * Qr_IN * .Tab_Profil(23, I) / .Tab_Profil(3, I)
                Jacob(2 * I, 3) = .Tab_Profil(2, I) * .Tab_Profil(35, I) / .Dt_Courant - Kp * .Tab_Profil(30, I) * (.Tab_Profil(23, I + 1) / .Tab_Profil(4, I) + Qr_IN * .Tab_Profil(23, I) / .Tab_Profil(3, I)) + .Tab_Profil(14, I) * (BackR(I + 1) * PotRo(I + 1) - Qr_IN * (1 - BackR(I)) * PotRo(I))
                Jacob(2 * I, 4) = .Tab_Profil(23, I + 1) / .Tab_Profil(4, I) + Qr_IN * .Tab_Profil(23, I) / .Tab_Profil(3, I)
                Jacob(2 * I, 5) = Kp * .Tab_Profil(30, I + 1) * .Tab_Profil(23, I + 1) / .Tab_Profil(4, I) + (1 - BackR(I + 1)) * .Tab_Profil(14, I + 1) * PotRo(I + 1)
                Jacob(2 * I, 6) = -.Tab_Profil(23, I + 1) / .Tab_Profil(4, I)
                ' Interior cells repeat the cell 1 pattern without the inlet masks. The upstream
                ' cell I - 1 contributes through its own columns 13 and 14.
                For I = 2 To .Nb_Mailles - 1
                    Jacob(2 * I - 1, 2) = -(BackN(I) * .Tab_Profil(13, I - 1) * PotNo(I) + (1 - Kp) * .Tab_Profil(30, I - 1) * .Tab_Profil(22, I) / .Tab_Profil(3, I))
                    Jacob(2 * I - 1, 3) = -.Tab_Profil(22, I) / .Tab_Profil(3, I)
                    Jacob(2 * I - 1, 4) = -.Tab_Profil(2, I) * .Tab_Profil(35, I) / .Dt_Courant + (1 - Kp) * .Tab_Profil(30, I) * (.Tab_Profil(22, I + 1) / .Tab_Profil(4, I) + .Tab_Profil(22, I) / .Tab_Profil(3, I)) + .Tab_Profil(13, I) * (BackN(I + 1) * PotNo(I + 1) - (1 - BackN(I)) * PotNo(I))
                    Jacob(2 * I - 1, 5) = .Tab_Profil(22, I + 1) / .Tab_Profil(4, I) + .Tab_Profil(22, I) / .Tab_Profil(3, I)
                    Jacob(2 * I - 1, 6) = -(1 - Kp) * .Tab_Profil(30, I + 1) * .Tab_Profil(22, I + 1) / .Tab_Profil(4, I) + (1 - BackN(I + 1)) * .Tab_Profil(13, I + 1) * PotNo(I + 1)
                    Jacob(2 * I - 1, 7) = -.Tab_Profil(22, I + 1) / .Tab_Profil(4, I)

                    Jacob(2 * I, 1) = -(BackR(I) * .Tab_Profil(14, I - 1) * PotRo(I) - Kp * .Tab_Profil(30, I - 1) * .Tab_Profil(23, I) / .Tab_Profil(3, I))
                    Jacob(2 * I, 2) = -.Tab_Profil(23, I) / .Tab_Profil(3, I)
                    Jacob(2 * I, 3) = .Tab_Profil(2, I) * .Tab_Profil(35, I) / .Dt_Courant - Kp * .Tab_Profil(30, I) * (.Tab_Profil(23, I + 1) / .Tab_Profil(4, I) + .Tab_Profil(23, I) / .Tab_Profil(3, I)) + .Tab_Profil(14, I) * (BackR(I + 1) * PotRo(I + 1) - (1 - BackR(I)) * PotRo(I))
                    Jacob(2 * I, 4) = .Tab_Profil(23, I + 1) / .Tab_Profil(4, I) + .Tab_Profil(23, I) / .Tab_Profil(3, I)
                    Jacob(2 * I, 5) = Kp * .Tab_Profil(30, I + 1) * .Tab_Profil(23, I + 1) / .Tab_Profil(4, I) + (1 - BackR(I + 1)) * .Tab_Profil(14, I + 1) * PotRo(I + 1)
                    Jacob(2 * I, 6) = -.Tab_Profil(23, I + 1) / .Tab_Profil(4, I)

                Next I
                ' In the last cell, the outlet face uses the Vect_Sortie transmissibilities and
                ' PotNe/PotRe, each term multiplied by Qn_Out or Qr_Out so that a closed outlet
                ' drops out. When CL_Sat = 1, the outlet capillary coupling is removed as well.
                I = .Nb_Mailles

                Jacob(2 * I - 1, 2) = -(BackN(I) * .Tab_Profil(13, I - 1) * PotNo(I) + (1 - Kp) * .Tab_Profil(30, I - 1) * .Tab_Profil(22, I) / .Tab_Profil(3, I))
                Jacob(2 * I - 1, 3) = -.Tab_Profil(22, I) / .Tab_Profil(3, I)
                Jacob(2 * I - 1, 4) = -.Tab_Profil(2, I) * .Tab_Profil(35, I) / .Dt_Courant + (1 - Kp) * .Tab_Profil(30, I) * (Qn_Out * .Vect_Sortie(22) / .Tab_Profil(4, I) + .Tab_Profil(22, I) / .Tab_Profil(3, I)) + .Tab_Profil(13, I) * (Qn_Out * BackN(I + 1) * PotNe(I) - (1 - BackN(I)) * PotNo(I))
                Jacob(2 * I - 1, 5) = Qn_Out * .Vect_Sortie(22) / .Tab_Profil(4, I) + .Tab_Profil(22, I) / .Tab_Profil(3, I)
                Jacob(2 * I - 1, 6) = Qn_Out * (1 - CL_Sat) * (-(1 - Kp) * .Vect_Sortie(30) * .Vect_Sortie(22) / .Tab_Profil(4, I)) + Qn_Out * (1 - BackN(I + 1)) * .Vect_Sortie(13) * PotNe(I)

                Jacob(2 * I, 1) = -(BackR(I) * .Tab_Profil(14, I - 1) * PotRo(I) - Kp * .Tab_Profil(30, I - 1) * .Tab_Profil(23, I) / .Tab_Profil(3, I))
                Jacob(2 * I, 2) = -.Tab_Profil(23, I) / .Tab_Profil(3, I)
                Jacob(2 * I, 3) = .Tab_Profil(2, I) * .Tab_Profil(35, I) / .Dt_Courant - Kp * .Tab_Profil(30, I) * (Qr_Out * .Vect_Sortie(23) / .Tab_Profil(4, I) + .Tab_Profil(23, I) / .Tab_Profil(3, I)) + .Tab_Profil(14, I) * (Qr_Out * BackR(I + 1) * PotRe(I) - (1 - BackR(I)) * PotRo(I))
                Jacob(2 * I, 4) = Qr_Out * .Vect_Sortie(23) / .Tab_Profil(4, I) + .Tab_Profil(23, I) / .Tab_Profil(3, I)
                Jacob(2 * I, 5) = Qr_Out * (1 - CL_Sat) * (Kp * .Vect_Sortie(30) * .Vect_Sortie(23) / .Tab_Profil(4, I)) + Qr_Out * (1 - BackR(I + 1)) * .Vect_Sortie(14) * PotRe(I)

            End If

            ' Each residual is the accumulation (column 2 times column 35 over Dt_Courant, times
            ' the saturation change since the step start), plus the flow leaving through face I +
            ' 1, minus the flow entering through face I. The accumulation signs are opposite for
            ' the two phases, and the whole is negated so the solve yields the increment directly.
            ' Cell 1 uses the inlet rates in Vect_Entree(20) and (21).
            I = 1
            VectF(2 * I - 1) = -(-.Tab_Profil(2, I) * .Tab_Profil(35, I) / .Dt_Courant * (.Tab_Profil(19, I) - .Tab_Profil(18, I)) + .Tab_Profil(22, I + 1) * PotNo(I + 1) - .Vect_Entree(20))
            VectF(2 * I) = -(.Tab_Profil(2, I) * .Tab_Profil(35, I) / .Dt_Courant * (.Tab_Profil(19, I) - .Tab_Profil(18, I)) + .Tab_Profil(23, I + 1) * PotRo(I + 1) - .Vect_Entree(21))

            For I = 2 To .Nb_Mailles - 1
                VectF(2 * I - 1) = -(-.Tab_Profil(2, I) * .Tab_Profil(35, I) / .Dt_Courant * (.Tab_Profil(19, I) - .Tab_Profil(18, I)) + .Tab_Profil(22, I + 1) * PotNo(I + 1) - .Tab_Profil(22, I) * PotNo(I))
                VectF(2 * I) = -(.Tab_Profil(2, I) * .Tab_Profil(35, I) / .Dt_Courant * (.Tab_Profil(19, I) - .Tab_Profil(18, I)) + .Tab_Profil(23, I + 1) * PotRo(I + 1) - .Tab_Profil(23, I) * PotRo(I))
            Next I
            ' In the last cell, the leaving flow is the outlet transmissibility times the outlet
            ' potential, masked by Qn_Out or Qr_Out.
            I = .Nb_Mailles
            VectF(2 * I - 1) = -(-.Tab_Profil(2, I) * .Tab_Profil(35, I) / .Dt_Courant * (.Tab_Profil(19, I) - .Tab_Profil(18, I)) + Qn_Out * .Vect_Sortie(22) * PotNe(I) - .Tab_Profil(22, I) * PotNo(I))
            VectF(2 * I) = -(.Tab_Profil(2, I) * .Tab_Profil(35, I) / .Dt_Courant * (.Tab_Profil(19, I) - .Tab_Profil(18, I)) + Qr_Out * .Vect_Sortie(23) * PotRe(I) - .Tab_Profil(23, I) * PotRo(I))

            If loinr = inr Then
                ' Half-bandwidth 3 over 2 * Nb_Mailles unknowns matches the 7-column band layout
                ' of Jacob.
                LU_Band_Decomp(Jacob, Mat_LU, 2 * .Nb_Mailles, 3)
            End If
            LU_Ly_eq_b(Mat_LU, VectF, 2 * .Nb_Mailles, 3)
            LU_Ux_Eq_y(Mat_LU, VectX, VectF, error_Renamed, 2 * .Nb_Mailles, 3)

            ' True means not yet converged. The loops exit only once this is False and at least
            ' two iterations have run.
            Local_Flag_Restart = error_Renamed >= .Delta_Sat_Maille
        End With
    End Sub

    ''' <summary>
    ''' Adds the Newton increments: the even entries of loVectX go to the primary pressure column 11
    ''' + (1 - loKp), and the odd entries go to saturation column 19. It then refreshes the boundary
    ''' saturations and applies the optional clamp. loKp must equal the Kp used to build the system,
    ''' or the increments land in the wrong pressure column.
    ''' </summary>
    Public Sub FullyImplicit_Calcul_P_S(ByRef loKp As Integer, ByRef loVectX() As Double)

        Dim loI_P As Integer
        With TPF_Simul

            loI_P = 11 + (1 - loKp)
            For I = 1 To .Nb_Mailles
                .Tab_Profil(loI_P, I) = .Tab_Profil(loI_P, I) + loVectX(2 * I)
                .Tab_Profil(19, I) = .Tab_Profil(19, I) + loVectX(2 * I - 1)
            Next I
            ' The boundary saturations are re-derived from the updated cells before the clamp
            ' runs, so the clamp covers the inlet and outlet as well.
            FullyImplicit_Calcul_CL_Sat()
            FullyImplicit_Sat_CutOff()


        End With

    End Sub

    ''' <summary>
    ''' Derives the outlet rates from the mass balance rather than from the outlet
    ''' transmissibilities. loQ_Bilan is the sum over cells of the saturation change times column 2
    ''' times column 35, and dividing it by Dt_Courant gives the accumulation rate. The reference
    ''' outlet rate is the inlet reference rate minus that accumulation, and the non-reference rate
    ''' is the inlet rate plus it, each masked by its outlet flag. With no saturation change, each
    ''' open outlet rate equals its inlet rate.
    ''' </summary>
    Private Sub FullyImplicit_Calcul_Qout()
        With TPF_Simul

            ' A VB local Double starts at 0, so the sum needs no explicit reset.
            Dim loQ_Bilan As Double
            For I = 1 To .Nb_Mailles
                loQ_Bilan += (.Tab_Profil(19, I) - .Tab_Profil(18, I)) * .Tab_Profil(2, I) * .Tab_Profil(35, I)
            Next I
            .Vect_Sortie(21) = Qr_Out * (-loQ_Bilan / .Dt_Courant + .Vect_Entree(21))
            .Vect_Sortie(20) = Qn_Out * (loQ_Bilan / .Dt_Courant + .Vect_Entree(20))
            .Q_Total_t_plus = .Vect_Sortie(20) + .Vect_Sortie(21)
        End With
    End Sub

    ''' <summary>
    ''' Linearly interpolates the shared saturation tables between SatMin_SI and SatMax_SI. frac is
    ''' the position in that range, ind the lower table row, and interp1 the fraction between rows
    ''' ind and ind + 1. With DimVect_KrPc = 101 and frac = 0.505, 100 * 0.505 = 50.5 gives ind = 51
    ''' and interp1 = 0.5, halfway between rows 51 and 52. Int rounds toward negative infinity, so a
    ''' slightly negative frac gives ind 0 and falls into the first-row case.
    ''' </summary>
    Public Sub FullyImplicit_Calcul_Table(ByRef Sat As Double, ByRef Pc As Double, ByRef lambda_n As Double, ByRef lambda_r As Double, ByRef dPc As Double, ByRef DLambda_n As Double, ByRef Dlambda_r As Double)
        'cocher le bouton gestion table dans new sample

        With TPF_Simul
            Dim ind As Integer
            Dim frac As Double
            Dim interp1 As Double

            frac = (Sat - TwoPhaseFlow.SatMin_SI) / (TwoPhaseFlow.SatMax_SI - TwoPhaseFlow.SatMin_SI)
            ind = 1 + Int((.DimVect_KrPc - 1) * frac)

            Select Case ind
                Case Is >= .DimVect_KrPc
                    'si sat est egal a satmax, on prend 100% de la valeur de pc et 0% de la 2e valeur car il n'y a pas de 2e
                    Pc = .Vect_Pc_S(0, .DimVect_KrPc)
                    lambda_n = .Vect_Lambda_S_NonRef(.DimVect_KrPc)
                    lambda_r = .Vect_Lambda_S_Ref(.DimVect_KrPc)
                    dPc = .Vect_dPc_dS(0, .DimVect_KrPc)
                    DLambda_n = .Vect_dLambda_dS_NonRef(.DimVect_KrPc)
                    Dlambda_r = .Vect_dLambda_dS_Ref(.DimVect_KrPc)

                Case Is < 1
                    'si sat < dimvect, on prend 100% de la 1ere valeur de pc et 0% de la 2e valeur car il n'y a pas de 2e
                    Pc = .Vect_Pc_S(0, 1)
                    lambda_n = .Vect_Lambda_S_NonRef(1)
                    lambda_r = .Vect_Lambda_S_Ref(1)
                    dPc = .Vect_dPc_dS(0, 1)
                    DLambda_n = .Vect_dLambda_dS_NonRef(1)
                    Dlambda_r = .Vect_dLambda_dS_Ref(1)

                Case Else
                    ' interp1 lies in [0, 1) here because ind came from Int of the same product.
                    interp1 = (.DimVect_KrPc - 1) * frac - (ind - 1)

                    Pc = .Vect_Pc_S(0, ind) + interp1 * (.Vect_Pc_S(0, ind + 1) - .Vect_Pc_S(0, ind))
                    lambda_n = .Vect_Lambda_S_NonRef(ind) + interp1 * (.Vect_Lambda_S_NonRef(ind + 1) - .Vect_Lambda_S_NonRef(ind))
                    lambda_r = .Vect_Lambda_S_Ref(ind) + interp1 * (.Vect_Lambda_S_Ref(ind + 1) - .Vect_Lambda_S_Ref(ind))
                    dPc = .Vect_dPc_dS(0, ind) + interp1 * (.Vect_dPc_dS(0, ind + 1) - .Vect_dPc_dS(0, ind))
                    DLambda_n = .Vect_dLambda_dS_NonRef(ind) + interp1 * (.Vect_dLambda_dS_NonRef(ind + 1) - .Vect_dLambda_dS_NonRef(ind))
                    Dlambda_r = .Vect_dLambda_dS_Ref(ind) + interp1 * (.Vect_dLambda_dS_Ref(ind + 1) - .Vect_dLambda_dS_Ref(ind))

            End Select
        End With

    End Sub

#End Region

#Region "Condition limites/valeur fixees"
    ''' <summary>
    ''' Sets the constant boundary configuration from Entree_Type and Sortie_Type: Kp, I_Dp, the
    ''' inlet masks and resistance flags, and the outlet masks. The Resolution routines run it once,
    ''' on their first call. An unknown Entree_Type shows a message and returns before the masks are
    ''' set, so the inlet and outlet masks keep their earlier values.
    ''' </summary>
    Private Sub FullyImplicit_Cste_CL()
        Rn_In = 0.0#
        Rr_IN = 0.0#
        Rn_Out = 0.0#
        Rr_Out = 0.0#

        With TPF_Simul
            Select Case .Entree_Type
                Case "E_PnQr", "E_PnQr0", "E_Qn0Qr0", "E_Qn0Qr" : Kp = 1
                Case "E_QnPr", "E_Qn0Pr", "E_QnQr0" : Kp = 0
                ' For E_QnQr, Kp comes from the mean saturation. With SatMin_SI 0.2 and SatMax_SI
                ' 0.8, the midpoint is 0.5, so Sat_Moy_SI = 0.6 gives Kp = 0 and 0.4 gives Kp = 1.
                Case "E_QnQr"
                    If .Sat_Moy_SI > 0.5 * (TwoPhaseFlow.SatMax_SI + TwoPhaseFlow.SatMin_SI) Then
                        Kp = 0
                    Else
                        Kp = 1
                    End If
                Case Else
                    MsgBox("error in FullyImplicit_input_Temps,  inputType not defined")
                    Exit Sub
            End Select
            ' Kp = 1 gives column 17, and Kp = 0 gives column 27.
            I_Dp = 17 + (1 - Kp) * 10

            ' Option Compare Text and vbTextCompare make these tests case-insensitive. InStr
            ' returns 0 when the text is absent, and Math.Abs(CInt(True)) is 1, so each flag is 0
            ' or 1. For E_PnQr0 this gives Pn_In = 1, Qn_IN = 1 and Qr_IN = 0, and Rn_In = 1 if
            ' Resistance_In is positive.
            Pn_In = Math.Abs(CInt(InStr(.Entree_Type, "P", vbTextCompare) > 0))
            Qn_IN = Math.Abs(CInt(InStr(.Entree_Type, "Qn", vbTextCompare) = 0))
            Qr_IN = Math.Abs(CInt(InStr(.Entree_Type, "Qr", vbTextCompare) = 0))
            Rn_In = Math.Abs(CInt(.Resistance_In > 0.0#)) * Math.Abs(CInt(InStr(.Entree_Type, "Qr0", vbTextCompare) > 0))
            Rr_IN = Math.Abs(CInt(.Resistance_In > 0.0#)) * Math.Abs(CInt(InStr(.Entree_Type, "Qn0", vbTextCompare) > 0))

            CL_Sat = 0#
            ' With zero capillary pressure, the outlet is treated as broken through from the
            ' start.
            If .Pc_Nul Then .Breakthrough = True
            ' centri sets CL_Sat = 1, and for the two BF types it opens one phase only. Any other
            ' Sortie_Type leaves the outlet masks unchanged in this mode.
            If TPF_flow.ExperimentType = "centri" Then
                CL_Sat = 1.0#
                Select Case .Sortie_Type
                    Case "SL_n-BFr0"
                        Qr_Out = 1
                        Qn_Out = 0
                        ' -(True) is 1 in VB, so the resistance flag is 1 only for a positive
                        ' Resistance_Out.
                        Rr_Out = -(.Resistance_Out > 0.0#)
                    Case "SL_r-BFn0"
                        Qr_Out = 0
                        Qn_Out = 1
                        Rn_Out = -(.Resistance_Out > 0.0#)
                End Select
            Else
                ' The SL types start with only the named phase open, and
                ' FullyImplicit_Calcul_CL_P_Q_dP opens the other after breakthrough. hybrid sets
                ' nothing here; its masks are set to 1 in FullyImplicit_Calcul_CL_P_Q_dP.
                Select Case .Sortie_Type
                    Case "SL_n", "SL_n-BFr0"
                        Qn_Out = 1
                        Qr_Out = 0
                    Case "SL_r", "SL_r-BFn0"
                        Qn_Out = 0
                        Qr_Out = 1
                    Case "PnQr0"
                        Qn_Out = 1
                        Qr_Out = 0
                        Rn_Out = -(.Resistance_Out > 0.0#)
                    Case "Qn0Pr"
                        Qn_Out = 0
                        Qr_Out = 1
                        Rr_Out = -(.Resistance_Out > 0.0#)
                    Case "hybrid"

                End Select
            End If
        End With

    End Sub

    ''' <summary>
    ''' Builds an initial pressure profile before the first Newton iteration. DP_Semi is a total
    ''' rate taken as uniform along the core. The gradient of each face (column loI_DP) is chosen so
    ''' that the two phase rates, each a transmissibility times a potential, sum to DP_Semi.
    ''' Pressures are then integrated backward from the outlet pressure.
    ''' </summary>
    Public Sub FullyImplicit_FirstGuess_Pressions(ByRef loKp As Integer, ByRef loI_DP As Integer)

        With TPF_Simul

            '------------------------------------------
            ' Premiere estimation de la pression en tout point, y compris en sortie
            '------------------------------------------

            'Determination de p_out  (en fait DP_Tot)

            Select Case .Sortie_Type
                ' The free-side outlet pressure is derived from column 9. For hybrid, column 9 is
                ' derived from the two imposed pressures instead.
                Case "SL_n", "PnQr0", "SL_n-BFr0"
                    .Vect_Sortie(12) = .Vect_Sortie(11) - .Vect_Sortie(9)
                Case "SL_r", "Qn0Pr", "SL_r-BFn0"
                    .Vect_Sortie(11) = .Vect_Sortie(12) + .Vect_Sortie(9)
                Case "hybrid"
                    .Vect_Sortie(9) = .Vect_Sortie(11) - .Vect_Sortie(12)
            End Select

            Dim DP_Semi As Double = 0
            Dim SumQoverB As Double = 0
            Dim SumB As Double = 0
            Dim SumDPc As Double = 0
            Select Case .Entree_Type
                ' When both inlet rates are given, DP_Semi is simply their sum.
                Case "E_QnQr", "E_Qn0Qr", "E_QnQr0", "E_Qn0Qr0"
                    DP_Semi = .Vect_Entree(20) + .Vect_Entree(21)
                ' Otherwise DP_Semi is the uniform rate that reproduces the imposed pressure
                ' difference. Summing spacing times gradient over all faces gives inlet minus
                ' outlet pressure = DP_Semi * SumB - SumQoverB - SumDPc, and the division below
                ' solves this for DP_Semi. Faces with zero total transmissibility are left out of
                ' every sum.
                Case Else
                    'For tube horizontal
                    For I = 1 To .Nb_Mailles
                        If .Tab_Profil(22, I) + .Tab_Profil(23, I) > 0 Then
                            SumB = SumB + (1 / (.Tab_Profil(22, I) + .Tab_Profil(23, I))) * .Tab_Profil(3, I)
                            SumQoverB = SumQoverB + (.Tab_Profil(22, I) * .Tab_Profil(5, I) + .Tab_Profil(23, I) * .Tab_Profil(6, I)) / (.Tab_Profil(22, I) + .Tab_Profil(23, I)) * .Tab_Profil(3, I)
                            ' (-1)^(1 - loKp) is +1 when loKp = 1 and -1 when loKp = 0. This
                            ' matches the sign of the column 10 term in the potential of phase 22
                            ' + loKp.
                            SumDPc = SumDPc + ((-1) ^ (1 - loKp)) * .Tab_Profil(22 + loKp, I) * .Tab_Profil(10, I) / (.Tab_Profil(22, I) + .Tab_Profil(23, I)) * .Tab_Profil(3, I)
                        End If
                    Next I
                    If .Vect_Sortie(22) + .Vect_Sortie(23) > 0 Then
                        SumB = SumB + (1 / (.Vect_Sortie(22) + .Vect_Sortie(23))) * .Vect_Sortie(3)
                        SumQoverB = SumQoverB + (.Vect_Sortie(22) * .Vect_Sortie(5) + .Vect_Sortie(23) * .Vect_Sortie(6)) / (.Vect_Sortie(22) + .Vect_Sortie(23)) * .Vect_Sortie(3)
                        SumDPc = SumDPc + ((-1) ^ (1 - loKp)) * .Vect_Sortie(22 + loKp) * .Vect_Sortie(10) / (.Vect_Sortie(22) + .Vect_Sortie(23)) * .Vect_Sortie(3)
                    End If
                    ' If every face has zero total transmissibility, SumB stays 0 and DP_Semi
                    ' keeps 0.
                    If SumB > 0 Then DP_Semi = ((.Vect_Entree(11 + (1 - loKp)) - (.Vect_Sortie(11 + (1 - loKp)))) + SumQoverB + SumDPc) / SumB
            End Select
            'Valeur de P en tout point

            'For tube horizontal
            If True Then
                For I = 1 To .Nb_Mailles
                    ' This solves T_n * (column 5 - g) + T_r * (column 6 - g) + signed column 10
                    ' term = DP_Semi for the face gradient g. Faces with zero total
                    ' transmissibility keep their previous gradient.
                    If .Tab_Profil(22, I) + .Tab_Profil(23, I) > 0 Then .Tab_Profil(loI_DP, I) = (-DP_Semi + (.Tab_Profil(22, I) * .Tab_Profil(5, I) + .Tab_Profil(23, I) * .Tab_Profil(6, I)) + ((-1) ^ (1 - loKp)) * .Tab_Profil(22 + loKp, I) * .Tab_Profil(10, I)) / (.Tab_Profil(22, I) + .Tab_Profil(23, I))
                Next I
                If .Vect_Sortie(22) + .Vect_Sortie(23) > 0 Then .Vect_Sortie(loI_DP) = (-DP_Semi + (.Vect_Sortie(22) * .Vect_Sortie(5) + .Vect_Sortie(23) * .Vect_Sortie(6)) + ((-1) ^ (1 - loKp)) * .Vect_Sortie(22 + loKp) * .Vect_Sortie(10)) / (.Vect_Sortie(22) + .Vect_Sortie(23))
                'For tube horizontal
            End If

            ' Pressures are integrated from the outlet inward: each cell's pressure is the next
            ' one's minus the spacing times that face's gradient.
            .Vect_Entree(loI_DP) = .Tab_Profil(loI_DP, 1)
            I = .Nb_Mailles
            .Tab_Profil(11 + (1 - loKp), I) = .Vect_Sortie(11 + (1 - loKp)) - .Tab_Profil(4, I) * .Vect_Sortie(loI_DP)
            For I = .Nb_Mailles - 1 To 1 Step -1
                .Tab_Profil(11 + (1 - loKp), I) = .Tab_Profil(11 + (1 - loKp), I + 1) - .Tab_Profil(3, I + 1) * .Tab_Profil(loI_DP, I + 1)
            Next I

        End With
    End Sub

#End Region

#Region "Gestion Dt_Max Hys Kr_PC"
    ''' <summary>
    ''' Sets each face rate to transmissibility times potential; imposed inlet rates (mask 0) are
    ''' kept. It reads the current potentials, so it runs after FullyImplicit_Potentiel. The
    ''' transmissibilities it reads are the ones left by the latest update. The rates it writes to
    ''' columns 20 and 21 feed the rate-dependent denominator in FullyImplicit_Transmissibilities.
    ''' </summary>
    Private Sub FullyImplicit_Flow_Rate()

        With TPF_Simul
            I = 1
            If Qn_IN = 1 Then .Vect_Entree(20) = .Vect_Entree(22) * PotNo(I)
            If Qr_IN = 1 Then .Vect_Entree(21) = .Vect_Entree(23) * PotRo(I)

            .Tab_Profil(20, I) = .Vect_Entree(20)
            .Tab_Profil(21, I) = .Vect_Entree(21)
            For I = 2 To .Nb_Mailles
                .Tab_Profil(20, I) = .Tab_Profil(22, I) * PotNo(I)
                .Tab_Profil(21, I) = .Tab_Profil(23, I) * PotRo(I)
            Next I
            .Vect_Sortie(20) = .Vect_Sortie(22) * PotNe(.Nb_Mailles)
            .Vect_Sortie(21) = .Vect_Sortie(23) * PotRe(.Nb_Mailles)
        End With

    End Sub

    ''' <summary>
    ''' Chooses the next step Dt_Ajuste from the largest saturation change of the accepted step,
    ''' using Facteur = VarSat_Max / Delta_Sat_Maille. Above 1.5 the step shrinks by Facteur; below
    ''' 2/3 it grows by 1 / Facteur, up to Dt_Max; otherwise it is kept. All three outcomes are
    ''' capped at Dt_Target. With VarSat_Max 0.03 and Delta_Sat_Maille 0.01, Facteur = 3 and
    ''' Dt_Ajuste = Dt_Courant / 3. When Flag_Ajuste is True, the current step is kept with no cap.
    ''' </summary>
    Public Sub FullyImplicit_Gestion_Dt_DSMax(ByRef Flag_Ajuste As Boolean)
        '----------------------------------------------------------
        'Gestion du facteur multiplicateur de dt
        '----------------------------------------------------------
        With TPF_Simul

            Dim Facteur As Double

            If Flag_Ajuste Then
                .Dt_Ajuste = .Dt_Courant
            Else
                Facteur = .VarSat_Max / .Delta_Sat_Maille
                If Facteur > 1.5 Then
                    .Code_Debug = 1
                    .Dt_Ajuste = .Dt_Courant / Facteur
                    If .Dt_Ajuste > .Dt_Target Then .Dt_Ajuste = .Dt_Target
                ElseIf Facteur < 2 / 3 Then
                    .Code_Debug = 2
                    ' The floor avoids division by zero when no cell changed, and the huge step
                    ' that results is then capped by Dt_Max.
                    If Facteur < 0.0000000001 Then Facteur = 0.0000000001 '1e-10
                    .Dt_Ajuste = .Dt_Courant / Facteur
                    If .Dt_Ajuste > .Dt_Max Then .Dt_Ajuste = .Dt_Max
                    If .Dt_Ajuste > .Dt_Target Then .Dt_Ajuste = .Dt_Target
                Else
                    .Dt_Ajuste = .Dt_Courant
                    If .Dt_Ajuste > .Dt_Target Then .Dt_Ajuste = .Dt_Target
                End If
            End If


        End With

    End Sub

    ''' <summary>
    ''' Tracks the direction of saturation change at the inlet, in each cell and at the outlet. iDir
    ''' becomes 1 when saturation fell since the step start and 0 when it rose, and nodes with no
    ''' change keep their direction. When a node's direction flips, FullyImplicit_Hysteresis_Calcul
    ''' rebuilds its mapping coefficients (columns 24 and 25) and one end point (column 28 or 29).
    ''' At the outlet, SPc0 is recomputed too.
    ''' </summary>
    Private Sub FullyImplicit_Hysteresis()
        With TPF_Simul
            Dim loVarSat As Double

            'empirique
            loVarSat = 0
            ' The previous directions are copied before any is overwritten, so each comparison
            ' uses the value from before this call.
            Dim loiDir(.Nb_Mailles + 1) As Integer ' 1 = Imbibition; 0= drainage
            loiDir = CType(.iDir.Clone, Integer())
            'In(0)
            If Math.Abs(.Vect_Entree(19) - .Vect_Entree(18)) > loVarSat Then
                .iDir(0) = -(.Vect_Entree(19) < .Vect_Entree(18))
                If loiDir(0) <> .iDir(0) Then FullyImplicit_Hysteresis_Calcul(.iDir(0), .Vect_Entree(19), .Vect_Entree(9), .Vect_Entree(24), .Vect_Entree(25), .Vect_Entree(28), .Vect_Entree(29))

            End If

            'Mailles 1 à Nb_mailles
            For I = 1 To .Nb_Mailles
                If Math.Abs(.Tab_Profil(19, I) - .Tab_Profil(18, I)) > loVarSat Then
                    .iDir(I) = -(.Tab_Profil(19, I) < .Tab_Profil(18, I))
                    If loiDir(I) <> .iDir(I) Then FullyImplicit_Hysteresis_Calcul(.iDir(I), .Tab_Profil(19, I), .Tab_Profil(9, I), .Tab_Profil(24, I), .Tab_Profil(25, I), .Tab_Profil(28, I), .Tab_Profil(29, I))
                End If
            Next
            'Out(nb_mailles+1)
            If Math.Abs(.Vect_Sortie(19) - .Vect_Sortie(18)) > loVarSat Then
                .iDir(.Nb_Mailles + 1) = -(.Vect_Sortie(19) < .Vect_Sortie(18))
                If loiDir(.Nb_Mailles + 1) <> .iDir(.Nb_Mailles + 1) Then
                    FullyImplicit_Hysteresis_Calcul(.iDir(.Nb_Mailles + 1), .Vect_Sortie(19), .Vect_Sortie(9), .Vect_Sortie(24), .Vect_Sortie(25), .Vect_Sortie(28), .Vect_Sortie(29))
                    FullyImplicit_Hysteresis_SPc0(.iDir(.Nb_Mailles + 1), .Vect_Sortie(24), .Vect_Sortie(25))

                End If
            End If

        End With
    End Sub

    Private Sub FullyImplicit_Hysteresis_Calcul(ByRef I As Integer, ByRef Sini As Double, ByRef Pc As Double, ByRef Alpha As Double, ByRef terme As Double, ByRef EndPtsmin As Double, ByRef EndPtsmax As Double)

        Dim loSmax As Double, loSmin As Double
        Dim loS(2) As Double
        With TPF_Simul
            'empirique
            If I = 0 Then
                'inversion = 1
                loS(0) = TwoPhaseFlow.SatMax_SI : loS(1) = TwoPhaseFlow.SatMin_SI : loS(2) = .Vect_Pc_S(I, .DimVect_KrPc + 1)
            Else
                'inverse = 0
                loS(0) = TwoPhaseFlow.SatMin_SI : loS(1) = TwoPhaseFlow.SatMax_SI : loS(2) = .Vect_Pc_S(I, 0)
            End If

            If Sini = loS(I) Then
                I = Math.Abs(I - 1)
                Alpha = 1
                terme = 0
            ElseIf Sini = loS(Math.Abs(I - 1)) Then
                Alpha = 1
                terme = 0
            Else
                ' loSmin is a linear function of Sini, anchored at loS(2). loS(2) is taken from
                ' bound entry 0 or DimVect_KrPc + 1 of Vect_Pc_S row I.
                loSmin = loS(2) + (loS(0) - loS(2)) * (Sini - loS(1)) / (Math.Abs(loS(1) - loS(0)))

                FullyImplicit_Hysteresis_Table(I, loSmax, Pc)

                Alpha = (loS(2) - loSmax) / (loSmin - Sini)
                terme = loSmax - Alpha * Sini

                ' loSmin becomes the node's end point 29 (when I = 0) or 28, which
                ' FullyImplicit_Table_Kr and FullyImplicit_Sat_CutOff then use as Smax or Smin.
                If I = 0 Then
                    EndPtsmax = loSmin
                Else
                    EndPtsmin = loSmin
                End If

            End If
        End With

    End Sub

    ''' <summary>
    ''' Re-expresses SPc0 in the outlet's own saturation scale. The curve value at table entry
    ''' DimVect_KrPc + 2 is passed back through the inverse of Alpha * S + terme. With Alpha = 2,
    ''' terme = -0.1 and a table value of 0.5, SPc0 = (0.5 + 0.1) / 2 = 0.3. With Alpha = 0, the
    ''' table value is kept.
    ''' </summary>
    Private Sub FullyImplicit_Hysteresis_SPc0(ByRef I As Integer, ByRef Alpha As Double, ByRef terme As Double)
        With TPF_Simul
            .SPc0 = .Vect_Pc_S(I, .DimVect_KrPc + 2)
            If Alpha <> 0 Then
                .SPc0 = (.SPc0 - terme) / Alpha
            End If
        End With
    End Sub

    Private Sub FullyImplicit_Hysteresis_Table(ByRef I As Integer, ByRef Sat As Double, ByRef Pc As Double)
        With TPF_Simul
            Dim loDim As Integer
            Dim frac As Double
            Dim interp As Double

            'On a l'intervalle Mini, Maxi et on veut connaitre la valeur de sat correspondant a la pc donnee pc

            Dim loPc_Mini As Double = .Vect_S_Pc(I, 0)
            Dim loPc_Maxi As Double = .Vect_S_Pc(I, .DimVect_KrPc + 1)

            loDim = .DimVect_KrPc

            frac = (Pc - loPc_Mini) / (loPc_Maxi - loPc_Mini)
            loDim = 1 + Int((loDim - 1) * frac)
            Select Case loDim
                Case Is >= .DimVect_KrPc
                    Sat = .Vect_S_Pc(I, .DimVect_KrPc)
                Case Is < 1
                    Sat = .Vect_S_Pc(I, 1)
                Case Else
                    interp = (.DimVect_KrPc - 1) * frac - (loDim - 1)
                    Sat = .Vect_S_Pc(I, loDim) + interp * (.Vect_S_Pc(I, loDim + 1) - .Vect_S_Pc(I, loDim))
            End Select

        End With
    End Sub
#End Region

#Region "Input et temps"

    ''' <summary>
    ''' Loads the boundary inputs for the new time Temps_Courant_Simul. The time is scaled by
    ''' ReferenceTime over Duration_Cor_SI, capped at 1 and passed to Calcul_Analytical. The Weight
    ''' it returns becomes the input-table row loBT, kept between 1 and BT_Courant *
    ''' Vect_Input_Time_Nb_par_BT. Imposed rates and pressures come from that row, while computed
    ''' ones (mask 1) keep their current values.
    ''' </summary>
    Private Sub FullyImplicit_Input_Temps()

        With TPF_Simul
            Dim loBT As Integer, Analy As Double, Weight As Double
            Dim loSucces As Boolean

            Analy = .Temps_Courant_Simul * TwoPhaseFlow.ReferenceTime / TPF_Simul.Duration_Cor_SI
            If Analy > 1 Then Analy = 1
            Indice = 64
            Calcul_Analytical(Analy, Weight, loSucces)
            ' Assigning a Double to an Integer rounds to the nearest integer, with halves going to
            ' the even one.
            loBT = Weight
            If loBT = 0 Then
                loBT = 1
            ElseIf loBT > (.BT_Courant * .Vect_Input_Time_Nb_par_BT) Then
                loBT = .BT_Courant * .Vect_Input_Time_Nb_par_BT
            End If
            ' Mask blend: with Qn_IN = 0 the tabulated rate is used, and with Qn_IN = 1 the
            ' computed rate is kept.
            .Vect_Entree(20) = (1 - Qn_IN) * .Vect_Input_Time_QNonRef_In(loBT) + Qn_IN * .Vect_Entree(20)
            .Vect_Entree(21) = (1 - Qr_IN) * .Vect_Input_Time_QRef_In(loBT) + Qr_IN * .Vect_Entree(21)

            .Pexterne_In_Impose = .Vect_Input_Time_Pext_In(loBT)
            ' Only the primary inlet pressure (column 12 - Kp) is overwritten, and only when Pn_In
            ' = 1.
            .Vect_Entree(12 - Kp) = Pn_In * .Pexterne_In_Impose + (1 - Pn_In) * .Vect_Entree(12 - Kp)

            .Pexterne_Out_Impose = .Vect_Input_Time_Pext_Out(loBT)
            .Pexterne_Out_hybrid_r_Impose = .Vect_input_time_Pext_hybrid_r_out(loBT)
            .Pexterne_Out_hybrid_n_Impose = .Vect_input_time_Pext_hybrid_n_out(loBT)
            .Pexterne_Out_Calcule = .Pexterne_Out_Impose

            ' The outlet side named by Sortie_Type gets the imposed pressure, and the other side
            ' is derived from column 9. hybrid takes both pressures from their own tables.
            Select Case TPF_Simul.Sortie_Type
                Case "hybrid" : .Vect_Sortie(11) = .Pexterne_Out_hybrid_n_Impose
                    .Vect_Sortie(12) = .Pexterne_Out_hybrid_r_Impose
                Case "SL_n", "SL_n-BFr0" : .Vect_Sortie(11) = .Pexterne_Out_Impose : .Vect_Sortie(12) = .Vect_Sortie(11) - .Vect_Sortie(9)
                Case "SL_r", "SL_r-BFn0" : .Vect_Sortie(12) = .Pexterne_Out_Impose : .Vect_Sortie(11) = .Vect_Sortie(12) + .Vect_Sortie(9)
                Case "Qn0Pr" : .Vect_Sortie(12) = .Pexterne_Out_Impose : .Vect_Sortie(11) = .Vect_Sortie(12) + .Vect_Sortie(9)
                Case "PnQr0" : .Vect_Sortie(11) = .Pexterne_Out_Impose : .Vect_Sortie(12) = .Vect_Sortie(11) - .Vect_Sortie(9)
            End Select

#Region "ExperimentType Hydrostatic"
            ' For centri, the tabulated potentials are scaled by column 36 at every node, inlet
            ' and outlet included.
            If TPF_flow.ExperimentType = "centri" Then
                Dim loPot_Ref As Double, loPot_NonRef As Double, Csnr As Double
                loPot_Ref = .Vect_Input_Time_Potential_Ref(loBT)
                loPot_NonRef = .Vect_Input_Time_Potential_NonRef(loBT)
                .Vect_Entree(5) = loPot_NonRef * .Vect_Entree(36)
                .Vect_Entree(6) = loPot_Ref * .Vect_Entree(36)
                For I = 1 To .Nb_Mailles
                    Csnr = .Tab_Profil(36, I)
                    .Tab_Profil(5, I) = loPot_NonRef * Csnr
                    .Tab_Profil(6, I) = loPot_Ref * Csnr
                Next I
                .Vect_Sortie(5) = loPot_NonRef * .Vect_Sortie(36)
                .Vect_Sortie(6) = loPot_Ref * .Vect_Sortie(36)
            End If
#End Region

            ' Concentrations for species 0 to N_Species come from the same row loBT.
            With TPF_EOR
                If .Simul_EOR Then
                    For I = 0 To .N_Species
                        .Vect_Entree(3 + I) = .Vect_Input_Time_C(I, loBT)
                    Next I
                End If
            End With
        End With

    End Sub
#End Region

#Region "Parametres S&Pc"

    ''' <summary>
    ''' Computes the phase potentials on every face from columns 5 and 6, the gradient column I_Dp
    ''' and the capillary-gradient column 10. Column 10 enters the non-reference potential when Kp =
    ''' 0 and the reference one when Kp = 1. Inlet potentials are masked by Qn_IN and Qr_IN, and
    ''' outlet ones by Qn_Out and Qr_Out. The sign of each potential sets the upwind flags BackN and
    ''' BackR.
    ''' </summary>
    Private Sub FullyImplicit_Potentiel()

        With TPF_Simul
            I = 1
            PotNo(I) = Qn_IN * (.Tab_Profil(5, I) - .Tab_Profil(I_Dp, I) - (1 - Kp) * .Tab_Profil(10, I))
            PotRo(I) = Qr_IN * (.Tab_Profil(6, I) - .Tab_Profil(I_Dp, I) + Kp * .Tab_Profil(10, I))

            For I = 2 To .Nb_Mailles
                PotNo(I) = .Tab_Profil(5, I) - .Tab_Profil(I_Dp, I) - (1 - Kp) * .Tab_Profil(10, I)
                PotRo(I) = .Tab_Profil(6, I) - .Tab_Profil(I_Dp, I) + Kp * .Tab_Profil(10, I)
            Next I
            I = .Nb_Mailles
            PotNe(I) = Qn_Out * (.Vect_Sortie(5) - .Vect_Sortie(I_Dp) - (1 - Kp) * .Vect_Sortie(10))
            PotRe(I) = Qr_Out * (.Vect_Sortie(6) - .Vect_Sortie(I_Dp) + Kp * .Vect_Sortie(10))

            For I = 1 To .Nb_Mailles
                ' -(True) is 1, so a zero potential counts as forward flow and takes the upstream
                ' node in FullyImplicit_Transmissibilities.
                BackN(I) = -(PotNo(I) >= 0)
                BackR(I) = -(PotRo(I) >= 0)
            Next I
            I = .Nb_Mailles
            BackN(I + 1) = -(PotNe(I) >= 0)
            BackR(I + 1) = -(PotRe(I) >= 0)

        End With

    End Sub

    ''' <summary>
    ''' Refreshes the saturation-dependent properties at every node. FullyImplicit_Table_Pc gives
    ''' capillary pressure and its slope, and FullyImplicit_Table_Kr gives mobilities and their
    ''' slopes. Then come the inlet mobility adjustments by Entree_Type, heterogeneity scaling, and
    ''' the capillary gradient in column 10. For the HS_LS EOR case, TPF_EOR_Kr_HS_LS replaces the
    ''' table lookups and control jumps to the common tail.
    ''' </summary>
    Private Sub FullyImplicit_Parametres_S()

        With TPF_Simul
            If TPF_EOR.Simul_EOR Then
                If TPF_EOR.EOR_Type = "HS_LS" Then
                    TPF_EOR_Kr_HS_LS()
                    GoTo Sortie
                End If
            End If

            ' Inlet, cells and outlet use the same routines, each with its own direction iDir, its
            ' own mapping coefficients and its own end points.
            FullyImplicit_Table_Pc(.iDir(0), .Vect_Entree(19), .Vect_Entree(9), .Vect_Entree(30), .Vect_Entree(24), .Vect_Entree(25))
            FullyImplicit_Table_Kr(.Vect_Entree(19), .Vect_Entree(7), .Vect_Entree(8), .Vect_Entree(13), .Vect_Entree(14), .Vect_Entree(28), .Vect_Entree(29))

            For I = 1 To .Nb_Mailles
                FullyImplicit_Table_Pc(.iDir(I), .Tab_Profil(19, I), .Tab_Profil(9, I), .Tab_Profil(30, I), .Tab_Profil(24, I), .Tab_Profil(25, I))
                FullyImplicit_Table_Kr(.Tab_Profil(19, I), .Tab_Profil(7, I), .Tab_Profil(8, I), .Tab_Profil(13, I), .Tab_Profil(14, I), .Tab_Profil(28, I), .Tab_Profil(29, I))
            Next I
            FullyImplicit_Table_Pc(.iDir(.Nb_Mailles + 1), .Vect_Sortie(19), .Vect_Sortie(9), .Vect_Sortie(30), .Vect_Sortie(24), .Vect_Sortie(25))

            FullyImplicit_Table_Kr(.Vect_Sortie(19), .Vect_Sortie(7), .Vect_Sortie(8), .Vect_Sortie(13), .Vect_Sortie(14), .Vect_Sortie(28), .Vect_Sortie(29))

            If TPF_EOR.Simul_EOR Then
                TPF_EOR_Kr_Pc()
            End If

Sortie:
            ' CL_Sat is a Double, and any nonzero value converts to True here. The outlet
            ' capillary pressure is zeroed after breakthrough or when CL_Sat is set.
            If .Breakthrough Or CL_Sat Then .Vect_Sortie(9) = 0

            ' At an inlet where one phase's rate is imposed as zero, inflow of the other phase
            ' gives that phase the combined mobility and slope. For the other types, a mobility
            ' below 0.001 is raised to 0.001 while that phase flows in, which keeps the inlet
            ' transmissibility nonzero.
            Select Case .Entree_Type
                Case "E_PnQr0"
                    If PotNo(1) >= 0 Then
                        .Vect_Entree(7) = .Vect_Entree(7) + .Vect_Entree(8)
                        .Vect_Entree(13) = .Vect_Entree(13) + .Vect_Entree(14)
                    End If
                Case "E_PnQr", "E_QnQr0"
                    If (.Vect_Entree(7) < 0.001) Then
                        If PotNo(1) > 0 Then
                            .Vect_Entree(7) = 0.001
                        End If
                    End If
                Case "E_QnPr", "E_Qn0Qr"
                    If (.Vect_Entree(8) < 0.001) Then
                        If PotRo(1) > 0 Then
                            .Vect_Entree(8) = 0.001
                        End If
                    End If
                Case "E_Qn0Pr"
                    If PotRo(1) >= 0 Then
                        .Vect_Entree(8) = .Vect_Entree(7) + .Vect_Entree(8)
                        .Vect_Entree(14) = .Vect_Entree(13) + .Vect_Entree(14)
                    End If
            End Select

            ' PorousPlate either scales capillary pressure by column 39 over column 38, or blends
            ' it with column 39 weighted by column 38, depending on Heterogeneity_Pc. composite
            ' and profiles always scale it. The mobility slopes (13, 14) are scaled by columns 40
            ' and 34, and their inlet and outlet values are also masked by the resistance and
            ' outlet flags.
            Select Case .Heterogeneity
                Case "PorousPlate"
                    'Pc
                    If GEN_Defaut.Sample.Heterogeneity_Pc = True Then
                        .Vect_Entree(9) = .Vect_Entree(9) * (.Vect_Entree(39) / .Vect_Entree(38))
                        For I = 1 To .Nb_Mailles
                            .Tab_Profil(9, I) = .Tab_Profil(9, I) * (.Tab_Profil(39, I) / .Tab_Profil(38, I))
                        Next I
                        .Vect_Sortie(9) = .Vect_Sortie(9) * (.Vect_Sortie(39) / .Vect_Sortie(38))
                    Else
                        .Vect_Entree(9) = .Vect_Entree(38) * .Vect_Entree(9) + (1 - .Vect_Entree(38)) * .Vect_Entree(39)
                        For I = 1 To .Nb_Mailles
                            .Tab_Profil(9, I) = .Tab_Profil(38, I) * .Tab_Profil(9, I) + (1 - .Tab_Profil(38, I)) * .Tab_Profil(39, I)
                        Next I
                        .Vect_Sortie(9) = .Vect_Sortie(38) * .Vect_Sortie(9) + (1 - .Vect_Sortie(38)) * .Vect_Sortie(39)
                    End If

                    ' Capillary gradient per face: the difference in column 9 over the spacing in
                    ' column 3, or column 4 at the outlet. It is skipped when Pc_Nul is set, so
                    ' column 10 keeps its earlier values.
                    If Not .Pc_Nul Then
                        I = 1
                        .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Vect_Entree(9)) / .Tab_Profil(3, I)
                        .Vect_Entree(10) = .Tab_Profil(10, I)
                        For I = 2 To .Nb_Mailles
                            .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Tab_Profil(9, I - 1)) / .Tab_Profil(3, I)
                        Next I
                        I = .Nb_Mailles
                        .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, I)) / .Tab_Profil(4, I)
                    End If
                    '*Kr
                    .Vect_Entree(13) = (1 - Rn_In) * .Vect_Entree(13) * .Vect_Entree(40)
                    .Vect_Entree(14) = (1 - Rr_IN) * .Vect_Entree(14) * .Vect_Entree(34)
                    For I = 1 To .Nb_Mailles
                        .Tab_Profil(13, I) = .Tab_Profil(13, I) * .Tab_Profil(40, I)
                        .Tab_Profil(14, I) = .Tab_Profil(14, I) * .Tab_Profil(34, I)
                    Next I

                    ' A closed outlet or a resistance outlet gets a zero slope, so it adds nothing
                    ' to the Jacobian.
                    .Vect_Sortie(13) = Qn_Out * (1 - Rn_Out) * .Vect_Sortie(13) * .Vect_Sortie(40)
                    .Vect_Sortie(14) = Qr_Out * (1 - Rr_Out) * .Vect_Sortie(14) * .Vect_Sortie(34)

                Case "composite", "profiles"
                    '*Pc
                    .Vect_Entree(9) = .Vect_Entree(9) * (.Vect_Entree(39) / .Vect_Entree(38))
                    For I = 1 To .Nb_Mailles
                        .Tab_Profil(9, I) = .Tab_Profil(9, I) * (.Tab_Profil(39, I) / .Tab_Profil(38, I))
                    Next I
                    .Vect_Sortie(9) = .Vect_Sortie(9) * (.Vect_Sortie(39) / .Vect_Sortie(38))

                    If Not .Pc_Nul Then
                        I = 1
                        .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Vect_Entree(9)) / .Tab_Profil(3, I)
                        .Vect_Entree(10) = .Tab_Profil(10, I)
                        For I = 2 To .Nb_Mailles
                            .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Tab_Profil(9, I - 1)) / .Tab_Profil(3, I)
                        Next I
                        I = .Nb_Mailles
                        .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, I)) / .Tab_Profil(4, I)
                    End If
                    '*Kr
                    .Vect_Entree(13) = (1 - Rn_In) * .Vect_Entree(13) * .Vect_Entree(40)
                    .Vect_Entree(14) = (1 - Rr_IN) * .Vect_Entree(14) * .Vect_Entree(34)
                    For I = 1 To .Nb_Mailles
                        .Tab_Profil(13, I) = .Tab_Profil(13, I) * .Tab_Profil(40, I)
                        .Tab_Profil(14, I) = .Tab_Profil(14, I) * .Tab_Profil(34, I)
                    Next I

                    .Vect_Sortie(13) = Qn_Out * (1 - Rn_Out) * .Vect_Sortie(13) * .Vect_Sortie(40)
                    .Vect_Sortie(14) = Qr_Out * (1 - Rr_Out) * .Vect_Sortie(14) * .Vect_Sortie(34)
                ' Without heterogeneity, only the masks are applied to the slopes.
                Case Else
                    '*Kr
                    .Vect_Entree(13) = (1 - Rn_In) * .Vect_Entree(13)
                    .Vect_Entree(14) = (1 - Rr_IN) * .Vect_Entree(14)

                    .Vect_Sortie(13) = Qn_Out * (1 - Rn_Out) * .Vect_Sortie(13)
                    .Vect_Sortie(14) = Qr_Out * (1 - Rr_Out) * .Vect_Sortie(14)

                    If Not .Pc_Nul Then
                        I = 1
                        .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Vect_Entree(9)) / .Tab_Profil(3, I)
                        .Vect_Entree(10) = .Tab_Profil(10, I)
                        For I = 2 To .Nb_Mailles
                            .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Tab_Profil(9, I - 1)) / .Tab_Profil(3, I)
                        Next I
                        I = .Nb_Mailles
                        .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, I)) / .Tab_Profil(4, I)
                    End If
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Variant of the property refresh that applies the inlet adjustments before the cell lookups
    ''' and sets outlet column 9 to column 11 minus column 12. In the PorousPlate case it always
    ''' blends capillary pressure and computes the gradient even when Pc_Nul is set.
    ''' </summary>
    Private Sub FullyImplicit_Parametres_S_2018_07_06()

        With TPF_Simul

            If TPF_EOR.Simul_EOR Then TPF_EOR_Kr_Pc()

            'S et pc ds les vect(p et s et les tableaux profil(des flux Q)
            '-----------------------------------------------------------------
            FullyImplicit_Table_Pc(.iDir(0), .Vect_Entree(19), .Vect_Entree(9), .Vect_Entree(30), .Vect_Entree(24), .Vect_Entree(25))
            FullyImplicit_Table_Kr(.Vect_Entree(19), .Vect_Entree(7), .Vect_Entree(8), .Vect_Entree(13), .Vect_Entree(14), .Vect_Entree(28), .Vect_Entree(29))

            Select Case .Entree_Type
                Case "E_PnQr0"
                    If PotNo(1) >= 0 Then
                        .Vect_Entree(7) = .Vect_Entree(7) + .Vect_Entree(8)
                        .Vect_Entree(13) = .Vect_Entree(13) + .Vect_Entree(14)
                    End If
                Case "E_PnQr", "E_QnQr0"
                    If (.Vect_Entree(7) < 0.001) Then
                        If PotNo(1) > 0 Then
                            .Vect_Entree(7) = 0.001
                        End If
                    End If
                Case "E_QnPr", "E_Qn0Qr"
                    If (.Vect_Entree(8) < 0.001) Then
                        If PotRo(1) > 0 Then
                            .Vect_Entree(8) = 0.001
                        End If
                    End If
                Case "E_Qn0Pr"
                    If PotRo(1) >= 0 Then
                        .Vect_Entree(8) = .Vect_Entree(7) + .Vect_Entree(8)
                        .Vect_Entree(13) = .Vect_Entree(13) + .Vect_Entree(14)
                    End If
            End Select


            For I = 1 To .Nb_Mailles
                FullyImplicit_Table_Pc(.iDir(I), .Tab_Profil(19, I), .Tab_Profil(9, I), .Tab_Profil(30, I), .Tab_Profil(24, I), .Tab_Profil(25, I))
                FullyImplicit_Table_Kr(.Tab_Profil(19, I), .Tab_Profil(7, I), .Tab_Profil(8, I), .Tab_Profil(13, I), .Tab_Profil(14, I), .Tab_Profil(28, I), .Tab_Profil(29, I))
            Next I

            FullyImplicit_Table_Pc(.iDir(.Nb_Mailles + 1), .Vect_Sortie(19), .Vect_Sortie(9), .Vect_Sortie(30), .Vect_Sortie(24), .Vect_Sortie(25))
            FullyImplicit_Table_Kr(.Vect_Sortie(19), .Vect_Sortie(7), .Vect_Sortie(8), .Vect_Sortie(13), .Vect_Sortie(14), .Vect_Sortie(28), .Vect_Sortie(29))
            If .Breakthrough Or CL_Sat Then .Vect_Sortie(9) = 0

            .Vect_Sortie(9) = .Vect_Sortie(11) - .Vect_Sortie(12)

            Select Case .Heterogeneity
                Case "PorousPlate"
                    'Pc
                    .Vect_Entree(9) = .Vect_Entree(38) * .Vect_Entree(9) + (1 - .Vect_Entree(38)) * .Vect_Entree(39)
                    For I = 1 To .Nb_Mailles
                        .Tab_Profil(9, I) = .Tab_Profil(38, I) * .Tab_Profil(9, I) + (1 - .Tab_Profil(38, I)) * .Tab_Profil(39, I)
                    Next I
                    .Vect_Sortie(9) = .Vect_Sortie(38) * .Vect_Sortie(9) + (1 - .Vect_Sortie(38)) * .Vect_Sortie(39)

                    I = 1
                    .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Vect_Entree(9)) / .Tab_Profil(3, I)
                    .Vect_Entree(10) = .Tab_Profil(10, I)
                    For I = 2 To .Nb_Mailles
                        .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Tab_Profil(9, I - 1)) / .Tab_Profil(3, I)
                    Next I
                    I = .Nb_Mailles
                    .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, I)) / .Tab_Profil(4, I)
                    '*Kr
                    .Vect_Entree(13) = (1 - Rn_In) * .Vect_Entree(13) * .Vect_Entree(40)
                    .Vect_Entree(14) = (1 - Rr_IN) * .Vect_Entree(14) * .Vect_Entree(34)
                    For I = 1 To .Nb_Mailles
                        .Tab_Profil(13, I) = .Tab_Profil(13, I) * .Tab_Profil(40, I)
                        .Tab_Profil(14, I) = .Tab_Profil(14, I) * .Tab_Profil(34, I)
                    Next I

                    .Vect_Sortie(13) = Qn_Out * (1 - Rn_Out) * .Vect_Sortie(13) * .Vect_Sortie(40)
                    .Vect_Sortie(14) = Qr_Out * (1 - Rr_Out) * .Vect_Sortie(14) * .Vect_Sortie(34)

                Case "composite", "profiles"
                    '*Pc
                    .Vect_Entree(9) = .Vect_Entree(9) * (.Vect_Entree(39) / .Vect_Entree(38))
                    For I = 1 To .Nb_Mailles
                        .Tab_Profil(9, I) = .Tab_Profil(9, I) * (.Tab_Profil(39, I) / .Tab_Profil(38, I))
                    Next I
                    .Vect_Sortie(9) = .Vect_Sortie(9) * (.Vect_Sortie(39) / .Vect_Sortie(38))

                    If Not .Pc_Nul Then
                        I = 1
                        .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Vect_Entree(9)) / .Tab_Profil(3, I)
                        .Vect_Entree(10) = .Tab_Profil(10, I)
                        For I = 2 To .Nb_Mailles
                            .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Tab_Profil(9, I - 1)) / .Tab_Profil(3, I)
                        Next I
                        I = .Nb_Mailles
                        .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, I)) / .Tab_Profil(4, I)
                    End If
                    '*Kr
                    .Vect_Entree(13) = (1 - Rn_In) * .Vect_Entree(13) * .Vect_Entree(40)
                    .Vect_Entree(14) = (1 - Rr_IN) * .Vect_Entree(14) * .Vect_Entree(34)
                    For I = 1 To .Nb_Mailles
                        .Tab_Profil(13, I) = .Tab_Profil(13, I) * .Tab_Profil(40, I)
                        .Tab_Profil(14, I) = .Tab_Profil(14, I) * .Tab_Profil(34, I)
                    Next I

                    .Vect_Sortie(13) = Qn_Out * (1 - Rn_Out) * .Vect_Sortie(13) * .Vect_Sortie(40)
                    .Vect_Sortie(14) = Qr_Out * (1 - Rr_Out) * .Vect_Sortie(14) * .Vect_Sortie(34)
                Case Else
                    '*Kr
                    .Vect_Entree(13) = (1 - Rn_In) * .Vect_Entree(13)
                    .Vect_Entree(14) = (1 - Rr_IN) * .Vect_Entree(14)

                    .Vect_Sortie(13) = Qn_Out * (1 - Rn_Out) * .Vect_Sortie(13)
                    .Vect_Sortie(14) = Qr_Out * (1 - Rr_Out) * .Vect_Sortie(14)

                    If Not .Pc_Nul Then
                        I = 1
                        .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Vect_Entree(9)) / .Tab_Profil(3, I)
                        .Vect_Entree(10) = .Tab_Profil(10, I)
                        For I = 2 To .Nb_Mailles
                            .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Tab_Profil(9, I - 1)) / .Tab_Profil(3, I)
                        Next I
                        I = .Nb_Mailles
                        .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, I)) / .Tab_Profil(4, I)
                    End If
            End Select
        End With

    End Sub

#End Region

#Region "Resolution"

    ''' <summary>
    ''' Dispatches by subcategory. Anything other than Two Phase Flow EOR runs
    ''' FullyImplicit_Resolution_LowHigh. Within that subcategory, HS_LS also runs LowHigh, APS runs
    ''' FullyImplicit_Resolution_ASP, and any other EOR_Type runs nothing.
    ''' </summary>
    Public Sub FullyImplicit_Resolution_BackUp_FB_2019_10_16()
        '-------------------------------------------------------
        ' Fully Implicit Scheme on Each Domain
        '-------------------------------------------------------
        ' Calculation of the Potential
        '  - Single phase flow
        '  - only for calculation every iteration, k=0
        '-------------------------------------------------------
        ' Calculation of Transmissibilities
        ' Calculation of Capillary Pressure on Interface
        '-------------------------------------------------------
        ' Calculation of the Jacobian
        ' LU Decomposition
        '-------------------------------------------------------
        Select Case GEN_Defaut.GEN_Info.SousCategorie

            'Fully Implicit for 2 phase flow
            Case "Two Phase Flow EOR"
            Case Else
                FullyImplicit_Resolution_LowHigh()
                Exit Sub
        End Select

        Select Case TPF_EOR.EOR_Type
            'bug (vibrations sur les saturations) (II)
            Case "HS_LS" : FullyImplicit_Resolution_LowHigh()
            Case "APS" : FullyImplicit_Resolution_ASP()
        End Select

    End Sub

    ''' <summary>
    ''' Advances one time step. The Newton loop exits once the solve reports convergence, after at
    ''' least two iterations, or after ten iterations. A diverging attempt divides Dt_Courant by
    ''' ten, restores the step-start saturations and pressure, and starts over. If that cut would
    ''' not stay above Dt_Min, iterating simply continues. Afterwards the step size, outlet rates,
    ''' hysteresis state and saved columns are updated.
    ''' </summary>
    Public Sub FullyImplicit_Resolution()
        Dim trop_loin As Boolean, Flag_Ajuste As Boolean
        Dim Error_P As Double
        With TPF_Simul
            ' The band arrays are re-created, and therefore zeroed, on every call, so entries the
            ' assembly never writes stay 0.
            ReDim Jacob(2 * .Nb_Mailles, 7), Mat_LU(2 * .Nb_Mailles, 7)
            ReDim VectX(2 * .Nb_Mailles), VectF(2 * .Nb_Mailles)
            ReDim PotNe(.Nb_Mailles), PotNo(.Nb_Mailles), PotRe(.Nb_Mailles), PotRo(.Nb_Mailles)

            Dim loTemps_Courant As Double
            loTemps_Courant = .Temps_Courant_Simul
            'initialisations valables uniquement au 1er appel à fullyimplicit_resolution
            If .Premier_Passage Then
                TPF_Numerical.Nb_Iterations = 1
                If TPF_EOR.Simul_EOR Then TPF_EOR_Initialise()
                .Vect_Entree(19) = .Vect_Entree(18)
                For I = 1 To .Nb_Mailles
                    .Tab_Profil(19, I) = .Tab_Profil(18, I)
                Next I
                .Vect_Sortie(19) = .Vect_Sortie(18)

                ' BackN and BackR are allocated only here, so they persist across steps and
                ' restarts.
                ReDim BackN(.Nb_Mailles + 1), BackR(.Nb_Mailles + 1)
                For I = 1 To .Nb_Mailles
                    BackN(I) = 1 : BackR(I) = 1
                Next I

                FullyImplicit_Cste_CL()
                .Premier_Passage = False
            End If

retry_:
            'Evaluation of error in P_Out for Nr/Nr-1 <10-4
            '------------------------------------------------------
            Dim local_Delta_Saturation As Double
            ReDim PotNe(.Nb_Mailles), PotNo(.Nb_Mailles), PotRe(.Nb_Mailles), PotRo(.Nb_Mailles)

            ' With Error_P = 100, the first-iteration jump test needs an error above 10000 * 100 =
            ' 1,000,000.
            Error_P = 100 : inr = 1

            ' The time is always set from the saved start, so a restart after a cut does not add
            ' time twice.
            .Temps_Courant_Simul = loTemps_Courant + .Dt_Courant

            FullyImplicit_Input_Temps()
            FullyImplicit_Parametres_S()
            ' Only the EOR subcategory refreshes the boundary gradients and inlet rates before the
            ' first iteration.
            If GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow EOR" Then FullyImplicit_Calcul_CL_P_Q_dP()
            ' On the first time step, pressures get an initial profile. Transmissibilities are
            ' computed first because FullyImplicit_FirstGuess_Pressions reads them.
            If GEN_Defaut.Navigation.Flag_Simul_Premier_Dt Then
                FullyImplicit_Transmissibilities()
                FullyImplicit_FirstGuess_Pressions(Kp, I_Dp)
            End If

            'Determination of P,S
            '------------------------------------------------------
            Do
                ' Order matters here. The potentials set the upwind flags that the
                ' transmissibilities read. The no-backflow check may then zero an outlet potential
                ' and transmissibility. Only after that is the system assembled.
                FullyImplicit_Potentiel()
                If .inertial Then FullyImplicit_Flow_Rate()
                FullyImplicit_Transmissibilities()
                FullyImplicit_Sortie_NoBckFl()
                FullyImplicit_Calcul_DP_DS(local_Delta_Saturation, trop_loin)
                ' inr <> 1 forces a second pass, so convergence can only be accepted after the
                ' first increment has been applied.
                If Not trop_loin And inr <> 1 Then Exit Do

                ' Cut conditions: more than four iterations; from the third iteration on, an error
                ' above 1.5 times the previous one; or a jump above 10000 times the previous one.
                ' For example, errors of 0.02 and then 0.05 at inr = 3 trigger a cut because 0.05
                ' > 0.03.
                If inr > 4 Or ((local_Delta_Saturation > 1.5 * Error_P) And inr >= 3) Or local_Delta_Saturation > 10000 * Error_P Then
                    ' The cut is refused once Dt_Courant / 10 would not exceed Dt_Min, and the
                    ' loop then runs on toward its ten-iteration limit.
                    If .Dt_Courant / 10 > .Dt_Min Then
                        ' Flag_Ajuste keeps whether the latest cut came from the 10000-fold jump. In
                        ' that case FullyImplicit_Gestion_Dt_DSMax keeps the reduced step as it is
                        ' instead of rescaling it.
                        Flag_Ajuste = local_Delta_Saturation > 10000 * Error_P
                        .Dt_Courant = .Dt_Courant / 10


                        ' Restores column 19 and the primary pressure from their step-start copies
                        ' before retrying.
                        FullyImplicit_Retour_InputTemps_Vect()
                        GoTo retry_
                    End If
                End If

                inr = inr + 1

                ' inr passes 10 only after the tenth solve, so at most ten systems are solved per
                ' attempt.
                If inr > 10 Then Exit Do

                ' The increment is applied here, and properties and boundary values are recomputed
                ' from the new state before the next assembly.
                FullyImplicit_Calcul_P_S(Kp, VectX)
                FullyImplicit_Parametres_S()
                FullyImplicit_Calcul_CL_P_Q_dP()

                ' This iteration's error becomes the reference for the next iteration's divergence
                ' tests.
                Error_P = local_Delta_Saturation
            Loop

            ' The loop exits before applying its last solve, so that increment is added here, both
            ' after convergence and after the ten-iteration limit.
            FullyImplicit_Calcul_P_S(Kp, VectX)

            FullyImplicit_Parametres_S()
            FullyImplicit_Calcul_CL_P_Q_dP()

            ' With EOR active, concentrations are solved on the converged flow field for up to ten
            ' passes, stopping from the second pass on once Sum_DeltaC is below Delta_Sat_Maille.
            ' This loop never cuts the step.
            If TPF_EOR.Simul_EOR Then
                FullyImplicit_Transmissibilities()
                FullyImplicit_Sortie_NoBckFl()
                FullyImplicit_Potentiel()
                FullyImplicit_Flow_Rate()
                inr = 1
                Do
                    TPF_EOR_Resolution(BackN, BackR)
                    trop_loin = TPF_EOR.Sum_DeltaC >= .Delta_Sat_Maille
                    If Not trop_loin And inr <> 1 Then Exit Do
                    inr = inr + 1
                    If inr > 10 Then Exit Do
                Loop
            End If

            ' VarSat_Max is the largest absolute saturation change of any cell over the step, and
            ' it drives the next step size.
            .VarSat_Max = 0.0#
            For I = 1 To .Nb_Mailles
                If Math.Abs(.Tab_Profil(19, I) - .Tab_Profil(18, I)) > .VarSat_Max Then .VarSat_Max = Math.Abs(.Tab_Profil(19, I) - .Tab_Profil(18, I))
            Next I

            TPF_Numerical.Nb_Iterations = TPF_Numerical.Nb_Iterations + 1
            ' Order: the step size comes from VarSat_Max, then the derived pressures and outlet
            ' rates are computed. Hysteresis compares columns 18 and 19, so it must run before
            ' FullyImplicit_Mise_A_Jour_Vect makes them equal.
            FullyImplicit_Gestion_Dt_DSMax(Flag_Ajuste)
            FullyImplicit_Calcul_AutreP_PINcalcule()
            FullyImplicit_Calcul_Qout()
            If .Hysteresis Then FullyImplicit_Hysteresis()
            FullyImplicit_Mise_A_Jour_Vect()
            If TPF_EOR.Simul_EOR Then TPF_EOR_Update_Vect()

        End With
    End Sub

    ''' <summary>
    ''' Same flow step as FullyImplicit_Resolution but without the pre-loop boundary refresh. For
    ''' EOR it is followed by a separate concentration loop with its own step cuts. A cut there
    ''' restarts only the concentration loop at retry_2 and calls TPF_EOR_Retour_InputTemps_Vect
    ''' rather than FullyImplicit_Retour_InputTemps_Vect.
    ''' </summary>
    Public Sub FullyImplicit_Resolution_LowHigh()

        Dim trop_loin As Boolean, Flag_Ajuste As Boolean
        Dim Error_P As Double

        With TPF_Simul
            ReDim Jacob(2 * .Nb_Mailles, 7), Mat_LU(2 * .Nb_Mailles, 7)
            ReDim VectX(2 * .Nb_Mailles), VectF(2 * .Nb_Mailles)
            ReDim PotNe(.Nb_Mailles), PotNo(.Nb_Mailles), PotRe(.Nb_Mailles), PotRo(.Nb_Mailles)

            Dim loTemps_Courant As Double
            loTemps_Courant = .Temps_Courant_Simul
            'initialisations valables uniquement au 1er appel à fullyimplicit_resolution
            If .Premier_Passage Then
                TPF_Numerical.Nb_Iterations = 1
                If TPF_EOR.Simul_EOR Then TPF_EOR_Initialise()
                .Vect_Entree(19) = .Vect_Entree(18)
                For I = 1 To .Nb_Mailles
                    .Tab_Profil(19, I) = .Tab_Profil(18, I)
                Next I
                .Vect_Sortie(19) = .Vect_Sortie(18)

                ReDim BackN(.Nb_Mailles + 1), BackR(.Nb_Mailles + 1)
                For I = 1 To .Nb_Mailles
                    BackN(I) = 1 : BackR(I) = 1
                Next I

                FullyImplicit_Cste_CL()
                .Premier_Passage = False
            End If

retry_:
            'Evaluation of error in P_Out for Nr/Nr-1 <10-4
            '------------------------------------------------------
            Dim local_Delta_Saturation As Double
            ReDim PotNe(.Nb_Mailles), PotNo(.Nb_Mailles), PotRe(.Nb_Mailles), PotRo(.Nb_Mailles)

            Error_P = 100 : inr = 1

            .Temps_Courant_Simul = loTemps_Courant + .Dt_Courant

            FullyImplicit_Input_Temps()
            FullyImplicit_Parametres_S()
            If GEN_Defaut.Navigation.Flag_Simul_Premier_Dt Then
                FullyImplicit_Transmissibilities()
                FullyImplicit_FirstGuess_Pressions(Kp, I_Dp)
            End If

            'Determination of P,S
            '------------------------------------------------------
            Do
                FullyImplicit_Potentiel()
                If .inertial Then FullyImplicit_Flow_Rate()
                FullyImplicit_Transmissibilities()
                FullyImplicit_Sortie_NoBckFl()
                FullyImplicit_Calcul_DP_DS(local_Delta_Saturation, trop_loin)
                If Not trop_loin And inr <> 1 Then Exit Do

                If inr > 4 Or ((local_Delta_Saturation > 1.5 * Error_P) And inr >= 3) Or local_Delta_Saturation > 10000 * Error_P Then
                    If .Dt_Courant / 10 > .Dt_Min Then
                        Flag_Ajuste = local_Delta_Saturation > 10000 * Error_P
                        .Dt_Courant = .Dt_Courant / 10


                        FullyImplicit_Retour_InputTemps_Vect()
                        GoTo retry_
                    End If
                End If

                inr = inr + 1
                If inr > 10 Then Exit Do

                FullyImplicit_Calcul_P_S(Kp, VectX)

                FullyImplicit_Parametres_S()
                FullyImplicit_Calcul_CL_P_Q_dP()

                Error_P = local_Delta_Saturation
            Loop

            FullyImplicit_Calcul_P_S(Kp, VectX)
            If TPF_EOR.Simul_EOR Then
retry_2:
                ReDim PotNe(.Nb_Mailles), PotNo(.Nb_Mailles), PotRe(.Nb_Mailles), PotRo(.Nb_Mailles)
                ' Error_P and inr are reset, so the concentration loop's jump and iteration tests
                ' start fresh.
                Error_P = 100 : inr = 1
                .Temps_Courant_Simul = loTemps_Courant + .Dt_Courant
                ' Re-reads the inlet concentrations for the retried step's time, choosing the row
                ' the same way as FullyImplicit_Input_Temps.
                Dim loDT_output As Double, loBT As Integer, Weight As Double
                loDT_output = .Temps_Courant_Simul * TwoPhaseFlow.ReferenceTime / TPF_Simul.Duration_Cor_SI

                If loDT_output > 1 Then loDT_output = 1
                Indice = 64
                Calcul_Analytical(loDT_output, Weight, succes)
                loBT = Weight

                If loBT = 0 Then
                    loBT = 1
                ElseIf loBT > (.BT_Courant * .Vect_Input_Time_Nb_par_BT) Then
                    loBT = .BT_Courant * .Vect_Input_Time_Nb_par_BT
                End If

                With TPF_EOR
                    If TPF_EOR.Simul_EOR Then
                        For I = 0 To .N_Species
                            .Vect_Entree(3 + I) = .Vect_Input_Time_C(I, loBT)
                        Next I
                    End If
                End With

                Do
                    FullyImplicit_Potentiel()
                    If .inertial Then FullyImplicit_Flow_Rate()
                    FullyImplicit_Transmissibilities()
                    FullyImplicit_Sortie_NoBckFl()
                    FullyImplicit_Flow_Rate()
                    TPF_EOR_Resolution(BackN, BackR)
                    ' The concentration loop uses Sum_DeltaC as its convergence and cut measure,
                    ' with the same thresholds as the flow loop.
                    trop_loin = TPF_EOR.Sum_DeltaC >= .Delta_Sat_Maille
                    If Not trop_loin And inr <> 1 Then Exit Do

                    If inr > 4 Or ((TPF_EOR.Sum_DeltaC > 1.5 * Error_P) And inr >= 3) Or TPF_EOR.Sum_DeltaC > 10000 * Error_P Then
                        If .Dt_Courant / 10 > .Dt_Min Then
                            Flag_Ajuste = TPF_EOR.Sum_DeltaC > 10000 * Error_P
                            .Dt_Courant = .Dt_Courant / 10

                            TPF_EOR_Retour_InputTemps_Vect()

                            GoTo retry_2
                        End If
                    End If
                    inr = inr + 1
                    If inr > 10 Then Exit Do

                    TPF_EOR_Calcul_C()
                    FullyImplicit_Parametres_S()
                    FullyImplicit_Calcul_CL_P_Q_dP()
                    Error_P = TPF_EOR.Sum_DeltaC
                Loop
            End If

            ' After both loops, concentrations, properties and boundary values are refreshed once
            ' more from the final state.
            If TPF_EOR.Simul_EOR Then TPF_EOR_Calcul_C()
            FullyImplicit_Parametres_S()
            FullyImplicit_Calcul_CL_P_Q_dP()

            .VarSat_Max = 0.0#
            For I = 1 To .Nb_Mailles
                If Math.Abs(.Tab_Profil(19, I) - .Tab_Profil(18, I)) > .VarSat_Max Then .VarSat_Max = Math.Abs(.Tab_Profil(19, I) - .Tab_Profil(18, I))
            Next I

            TPF_Numerical.Nb_Iterations = TPF_Numerical.Nb_Iterations + 1
            FullyImplicit_Gestion_Dt_DSMax(Flag_Ajuste)
            FullyImplicit_Calcul_AutreP_PINcalcule()
            FullyImplicit_Calcul_Qout()
            If .Hysteresis Then FullyImplicit_Hysteresis()
            FullyImplicit_Mise_A_Jour_Vect()
            If TPF_EOR.Simul_EOR Then TPF_EOR_Update_Vect()

        End With
    End Sub

    ''' <summary>
    ''' Variant that solves the EOR concentrations inside each Newton iteration. With EOR,
    ''' convergence compares the saturation error plus Sum_DeltaC against Delta_Sat_Maille times
    ''' (Norm_P + Norm_S), computed from the step-start pressures (column 31) and saturations. The
    ''' cut tests still use the saturation error alone. A cut restores both the flow values and the
    ''' EOR values.
    ''' </summary>
    Public Sub FullyImplicit_Resolution_ASP()

        Dim trop_loin As Boolean, Flag_Ajuste As Boolean
        Dim Error_P As Double
        With TPF_Simul
            ReDim Jacob(2 * .Nb_Mailles, 7), Mat_LU(2 * .Nb_Mailles, 7)
            ReDim VectX(2 * .Nb_Mailles), VectF(2 * .Nb_Mailles)
            ReDim PotNe(.Nb_Mailles), PotNo(.Nb_Mailles), PotRe(.Nb_Mailles), PotRo(.Nb_Mailles)

            'Conditions aux limites et temperature
            '------------------------------------------------------
            Dim loTemps_Courant As Double
            loTemps_Courant = .Temps_Courant_Simul
            'initialisations valables uniquement au 1er appel à fullyimplicit_resolution
            If .Premier_Passage Then
                TPF_Numerical.Nb_Iterations = 1
                If TPF_EOR.Simul_EOR Then TPF_EOR_Initialise()
                .Vect_Entree(19) = .Vect_Entree(18)
                For I = 1 To .Nb_Mailles
                    .Tab_Profil(19, I) = .Tab_Profil(18, I)
                Next I
                .Vect_Sortie(19) = .Vect_Sortie(18)

                ReDim BackN(.Nb_Mailles + 1), BackR(.Nb_Mailles + 1)
                For I = 1 To .Nb_Mailles
                    BackN(I) = 1 : BackR(I) = 1
                Next I


                FullyImplicit_Cste_CL()
                .Premier_Passage = False
            End If

            'ASP : Adaptatif en saturation et en Pression
            '------------------------------------------------------
            Dim local_Delta_Saturation As Double

            ' The norms are computed before retry_, so a cut step keeps the same threshold.
            If TPF_EOR.Simul_EOR Then
                Norm_P = 0 : Norm_S = 0 : Norm_C = 0
                For I = 1 To .Nb_Mailles
                    Norm_P += Math.Abs(.Tab_Profil(31, I))
                    Norm_S += Math.Abs(.Tab_Profil(18, I))
                Next

                For loSpecies As Integer = 0 To TPF_EOR.N_Species
                    If TPF_EOR.C_Calcul(loSpecies) Then
                        For I = 1 To .Nb_Mailles
                            Norm_C += Math.Abs(TPF_EOR.Tab_Profil(3 + loSpecies, I))
                        Next
                    End If
                Next
            End If

            '------------------------------------------------------
retry_:
            '------------------------------------------------------
            ReDim PotNe(.Nb_Mailles), PotNo(.Nb_Mailles), PotRe(.Nb_Mailles), PotRo(.Nb_Mailles)
            Error_P = 100 : inr = 1
            .Temps_Courant_Simul = loTemps_Courant + .Dt_Courant
            FullyImplicit_Input_Temps()

            FullyImplicit_Parametres_S()
            If GEN_Defaut.Navigation.Flag_Simul_Premier_Dt Then
                FullyImplicit_Transmissibilities()
                FullyImplicit_FirstGuess_Pressions(Kp, I_Dp)
            End If

            'Determination of P,S
            '------------------------------------------------------
            Do
                FullyImplicit_Potentiel()
                If .inertial Then FullyImplicit_Flow_Rate()
                FullyImplicit_Transmissibilities()
                FullyImplicit_Sortie_NoBckFl()

                FullyImplicit_Calcul_DP_DS(local_Delta_Saturation, trop_loin)
                'AJOUT DELTASAT EOR
                If TPF_EOR.Simul_EOR Then
                    FullyImplicit_Flow_Rate()
                    TPF_EOR_Resolution(BackN, BackR)
                    ' For example, Norm_P + Norm_S = 500 and Delta_Sat_Maille = 0.001 give a
                    ' threshold of 0.5 on the summed error.
                    trop_loin = local_Delta_Saturation + TPF_EOR.Sum_DeltaC >= .Delta_Sat_Maille * (Norm_P + Norm_S)
                End If
                'fin AJOUT DELTASAT EOR

                If Not trop_loin And inr <> 1 Then Exit Do

                If inr > 4 Or ((local_Delta_Saturation > 1.5 * Error_P) And inr >= 3) Or local_Delta_Saturation > 10000 * Error_P Then
                    If .Dt_Courant / 10 > .Dt_Min Then
                        Flag_Ajuste = local_Delta_Saturation > 10000 * Error_P
                        .Dt_Courant = .Dt_Courant / 10

                        FullyImplicit_Retour_InputTemps_Vect()
                        If TPF_EOR.Simul_EOR Then TPF_EOR_Retour_InputTemps_Vect()

                        GoTo retry_
                    End If
                End If

                inr = inr + 1
                If inr > 10 Then Exit Do

                FullyImplicit_Calcul_P_S(Kp, VectX)

                If TPF_EOR.Simul_EOR Then TPF_EOR_Calcul_C()
                FullyImplicit_Parametres_S()
                FullyImplicit_Calcul_CL_P_Q_dP()
                Error_P = local_Delta_Saturation
            Loop
            ' As in FullyImplicit_Resolution, the last solve's increment is applied after the
            ' loop.
            FullyImplicit_Calcul_P_S(Kp, VectX)
            If TPF_EOR.Simul_EOR Then TPF_EOR_Calcul_C()
            FullyImplicit_Parametres_S()
            FullyImplicit_Calcul_CL_P_Q_dP()

            .VarSat_Max = 0.0#
            For I = 1 To .Nb_Mailles
                If Math.Abs(.Tab_Profil(19, I) - .Tab_Profil(18, I)) > .VarSat_Max Then .VarSat_Max = Math.Abs(.Tab_Profil(19, I) - .Tab_Profil(18, I))
            Next I

            TPF_Numerical.Nb_Iterations = TPF_Numerical.Nb_Iterations + 1
            FullyImplicit_Gestion_Dt_DSMax(Flag_Ajuste)
            FullyImplicit_Calcul_AutreP_PINcalcule()
            FullyImplicit_Calcul_Qout()
            If .Hysteresis Then FullyImplicit_Hysteresis()
            FullyImplicit_Mise_A_Jour_Vect()
            If TPF_EOR.Simul_EOR Then TPF_EOR_Update_Vect()


        End With
    End Sub

    ''' <summary>
    ''' Same Newton step as FullyImplicit_Resolution, with no EOR coupling inside the loop. Its
    ''' norms read column 31 + (1 - Kp). On the first step, the pressure guess is made without
    ''' recomputing the transmissibilities first.
    ''' </summary>
    Public Sub FullyImplicit_Resolution_tmp()

        Dim trop_loin As Boolean, Flag_Ajuste As Boolean
        Dim Error_P As Double
        With TPF_Simul
            ReDim Jacob(2 * .Nb_Mailles, 7), Mat_LU(2 * .Nb_Mailles, 7)
            ReDim VectX(2 * .Nb_Mailles), VectF(2 * .Nb_Mailles)
            ReDim PotNe(.Nb_Mailles), PotNo(.Nb_Mailles), PotRe(.Nb_Mailles), PotRo(.Nb_Mailles)

            'Conditions aux limites et temperature
            '------------------------------------------------------
            Dim loTemps_Courant As Double
            loTemps_Courant = .Temps_Courant_Simul
            'initialisations valables uniquement au 1er appel à fullyimplicit_resolution
            If .Premier_Passage Then
                TPF_Numerical.Nb_Iterations = 1
                If TPF_EOR.Simul_EOR Then TPF_EOR_Initialise()
                .Vect_Entree(19) = .Vect_Entree(18)
                For I = 1 To .Nb_Mailles
                    .Tab_Profil(19, I) = .Tab_Profil(18, I)
                Next I
                .Vect_Sortie(19) = .Vect_Sortie(18)

                ReDim BackN(.Nb_Mailles + 1), BackR(.Nb_Mailles + 1)
                For I = 1 To .Nb_Mailles
                    BackN(I) = 1 : BackR(I) = 1
                Next I


                FullyImplicit_Cste_CL()
                .Premier_Passage = False
            End If

            'ASP : Adaptatif en saturation et en Pression
            '------------------------------------------------------
            Dim local_Delta_Saturation As Double

            If TPF_EOR.Simul_EOR Then
                Norm_P = 0 : Norm_S = 0 : Norm_C = 0
                For I = 1 To .Nb_Mailles
                    Norm_P += Math.Abs(.Tab_Profil(31 + (1 - Kp), I))
                    Norm_S += Math.Abs(.Tab_Profil(18, I))
                Next

                For loSpecies As Integer = 0 To TPF_EOR.N_Species
                    If TPF_EOR.C_Calcul(loSpecies) Then
                        For I = 1 To .Nb_Mailles
                            Norm_C += Math.Abs(TPF_EOR.Tab_Profil(3 + loSpecies, I))
                        Next
                    End If
                Next
            End If

            '------------------------------------------------------
retry_:
            '------------------------------------------------------
            ReDim PotNe(.Nb_Mailles), PotNo(.Nb_Mailles), PotRe(.Nb_Mailles), PotRo(.Nb_Mailles)
            Error_P = 100 : inr = 1
            .Temps_Courant_Simul = loTemps_Courant + .Dt_Courant
            FullyImplicit_Input_Temps()

            FullyImplicit_Parametres_S()
            If GEN_Defaut.Navigation.Flag_Simul_Premier_Dt Then FullyImplicit_FirstGuess_Pressions(Kp, I_Dp) 'ajout de la cond 17.11.2021

            'Determination of P,S
            '------------------------------------------------------
            Do
                FullyImplicit_Potentiel()
                If .inertial Then FullyImplicit_Flow_Rate()
                FullyImplicit_Transmissibilities()
                FullyImplicit_Sortie_NoBckFl()

                FullyImplicit_Calcul_DP_DS(local_Delta_Saturation, trop_loin)
                If Not trop_loin And inr <> 1 Then Exit Do

                If inr > 4 Or ((local_Delta_Saturation > 1.5 * Error_P) And inr >= 3) Or local_Delta_Saturation > 10000 * Error_P Then
                    If .Dt_Courant / 10 > .Dt_Min Then
                        Flag_Ajuste = local_Delta_Saturation > 10000 * Error_P
                        .Dt_Courant = .Dt_Courant / 10

                        FullyImplicit_Retour_InputTemps_Vect()

                        GoTo retry_
                    End If
                End If

                inr = inr + 1
                If inr > 10 Then Exit Do

                FullyImplicit_Calcul_P_S(Kp, VectX)
                FullyImplicit_Parametres_S()
                FullyImplicit_Calcul_CL_P_Q_dP()
                Error_P = local_Delta_Saturation
            Loop

            FullyImplicit_Calcul_P_S(Kp, VectX)

            FullyImplicit_Parametres_S()
            FullyImplicit_Calcul_CL_P_Q_dP()

            .VarSat_Max = 0.0#
            For I = 1 To .Nb_Mailles
                If Math.Abs(.Tab_Profil(19, I) - .Tab_Profil(18, I)) > .VarSat_Max Then .VarSat_Max = Math.Abs(.Tab_Profil(19, I) - .Tab_Profil(18, I))
            Next I

            TPF_Numerical.Nb_Iterations = TPF_Numerical.Nb_Iterations + 1
            FullyImplicit_Gestion_Dt_DSMax(Flag_Ajuste)
            FullyImplicit_Calcul_AutreP_PINcalcule()
            FullyImplicit_Calcul_Qout()
            If .Hysteresis Then FullyImplicit_Hysteresis()
            FullyImplicit_Mise_A_Jour_Vect()
            If TPF_EOR.Simul_EOR Then TPF_EOR_Update_Vect()


        End With
    End Sub

#End Region

#Region "Retour Commun Ftn"
    ''' <summary>
    ''' Accepts the step. The new saturations (column 19) become the saved ones (column 18), the
    ''' primary pressure (12 - Kp) is saved in column 31, and the total rate is carried over.
    ''' FullyImplicit_Retour_InputTemps_Vect restores from these same columns.
    ''' </summary>
    Private Sub FullyImplicit_Mise_A_Jour_Vect()
        With TPF_Simul
            .Q_Total_t = .Q_Total_t_plus
            .Vect_Entree(18) = .Vect_Entree(19)
            For I = 1 To .Nb_Mailles
                .Tab_Profil(18, I) = .Tab_Profil(19, I)
            Next I
            .Vect_Sortie(18) = .Vect_Sortie(19)
            '----------------------------
            .Vect_Entree(31) = .Vect_Entree(12 - Kp)
            For I = 1 To .Nb_Mailles
                .Tab_Profil(31, I) = .Tab_Profil(12 - Kp, I)
            Next I
            .Vect_Sortie(31) = .Vect_Sortie(12 - Kp)
        End With
    End Sub

    ''' <summary>
    ''' Undoes a rejected attempt by copying the saved saturations and primary pressure back. On the
    ''' retry, FullyImplicit_Parametres_S recomputes the properties from them.
    ''' </summary>
    Private Sub FullyImplicit_Retour_InputTemps_Vect()
        With TPF_Simul
            .Vect_Entree(19) = .Vect_Entree(18)
            For I = 1 To .Nb_Mailles
                .Tab_Profil(19, I) = .Tab_Profil(18, I)
            Next I
            .Vect_Sortie(19) = .Vect_Sortie(18)
            '----------------------------
            'Retour arriere pression
            .Vect_Entree(12 - Kp) = .Vect_Entree(31)
            For I = 1 To .Nb_Mailles
                .Tab_Profil(12 - Kp, I) = .Tab_Profil(31, I)
            Next I
            .Vect_Sortie(12 - Kp) = .Vect_Sortie(31)
        End With
    End Sub
#End Region
#Region "Table"

    ''' <summary>
    ''' Optional clamp that keeps each node's saturation within that node's end points [column 28,
    ''' column 29]; it is not applied in EOR runs. With end points 0.2 and 0.8, a value of 0.85
    ''' becomes 0.8.
    ''' </summary>
    Public Sub FullyImplicit_Sat_CutOff()

        If TPF_EOR.Simul_EOR Then Exit Sub

        If TPF_Numerical.CutOff_sat Then
            With TPF_Simul
                If .Vect_Entree(19) < .Vect_Entree(28) Then
                    .Vect_Entree(19) = .Vect_Entree(28)
                ElseIf .Vect_Entree(19) > .Vect_Entree(29) Then
                    .Vect_Entree(19) = .Vect_Entree(29)
                End If
                For I = 1 To .Nb_Mailles
                    If .Tab_Profil(19, I) < .Tab_Profil(28, I) Then
                        .Tab_Profil(19, I) = .Tab_Profil(28, I)
                    ElseIf .Tab_Profil(19, I) > .Tab_Profil(29, I) Then
                        .Tab_Profil(19, I) = .Tab_Profil(29, I)
                    End If
                Next I
                If .Vect_Sortie(19) < .Vect_Sortie(28) Then
                    .Vect_Sortie(19) = .Vect_Sortie(28)
                ElseIf .Vect_Sortie(19) > .Vect_Sortie(29) Then
                    .Vect_Sortie(19) = .Vect_Sortie(29)
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Blocks backflow at BF outlets. When the closed-side phase has a negative outlet potential,
    ''' its potential and outlet transmissibility are zeroed and its upwind flag is set to forward.
    ''' The outlet gradient I_Dp is then set so the potential recomputes to zero: column 6 - (column
    ''' 6 + Kp * column 10) + Kp * column 10 = 0.
    ''' </summary>
    Private Sub FullyImplicit_Sortie_NoBckFl()
        With TPF_Simul
            Select Case .Sortie_Type
                Case "SL_n-BFr0"
                    If PotRe(.Nb_Mailles) < 0 Then
                        PotRe(.Nb_Mailles) = 0 : BackR(.Nb_Mailles + 1) = 1 : .Vect_Sortie(23) = 0
                        .Vect_Sortie(I_Dp) = .Vect_Sortie(6) + Kp * .Vect_Sortie(10)
                    End If
                Case "SL_r-BFn0"
                    If PotNe(.Nb_Mailles) < 0 Then
                        PotNe(.Nb_Mailles) = 0 : BackN(.Nb_Mailles + 1) = 1 : .Vect_Sortie(22) = 0
                        .Vect_Sortie(I_Dp) = .Vect_Sortie(5) - (1 - Kp) * .Vect_Sortie(10)
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Interpolates both mobilities and their slopes at Sat, using the node's own end points Smin
    ''' and Smax as the table range. Row choice, interpolation and end clamping follow
    ''' FullyImplicit_Calcul_Table. Smax must differ from Smin.
    ''' </summary>
    Public Sub FullyImplicit_Table_Kr(ByRef Sat As Double, ByRef lambda_n As Double, ByRef lambda_r As Double, ByRef DLambda_n As Double, ByRef Dlambda_r As Double,
                                      ByRef Smin As Double, ByRef Smax As Double)

        With TPF_Simul
            Dim ind As Integer
            Dim frac As Double
            Dim interp1 As Double

            frac = (Sat - Smin) / (Smax - Smin)
            ind = 1 + Int((.DimVect_KrPc - 1) * frac)

            Select Case ind
                Case Is >= .DimVect_KrPc
                    lambda_n = .Vect_Lambda_S_NonRef(.DimVect_KrPc)
                    lambda_r = .Vect_Lambda_S_Ref(.DimVect_KrPc)
                    DLambda_n = .Vect_dLambda_dS_NonRef(.DimVect_KrPc)
                    Dlambda_r = .Vect_dLambda_dS_Ref(.DimVect_KrPc)
                Case Is < 1
                    lambda_n = .Vect_Lambda_S_NonRef(1)
                    lambda_r = .Vect_Lambda_S_Ref(1)
                    DLambda_n = .Vect_dLambda_dS_NonRef(1)
                    Dlambda_r = .Vect_dLambda_dS_Ref(1)
                Case Else
                    interp1 = (.DimVect_KrPc - 1) * frac - (ind - 1)

                    lambda_n = .Vect_Lambda_S_NonRef(ind) + interp1 * (.Vect_Lambda_S_NonRef(ind + 1) - .Vect_Lambda_S_NonRef(ind))
                    lambda_r = .Vect_Lambda_S_Ref(ind) + interp1 * (.Vect_Lambda_S_Ref(ind + 1) - .Vect_Lambda_S_Ref(ind))
                    DLambda_n = .Vect_dLambda_dS_NonRef(ind) + interp1 * (.Vect_dLambda_dS_NonRef(ind + 1) - .Vect_dLambda_dS_NonRef(ind))
                    Dlambda_r = .Vect_dLambda_dS_Ref(ind) + interp1 * (.Vect_dLambda_dS_Ref(ind + 1) - .Vect_dLambda_dS_Ref(ind))
            End Select
        End With

    End Sub
    ''' <summary>
    ''' Looks up capillary pressure on curve I (the node's direction) at the mapped saturation Alpha
    ''' * Sat + imbib, within the range held in entries 0 and DimVect_KrPc + 1 of Vect_Pc_S. The
    ''' slope is multiplied by Alpha, the derivative of the mapping, so it stays a slope with
    ''' respect to the node's own saturation. With Alpha = 1 and imbib = 0, which
    ''' FullyImplicit_Hysteresis_Calcul sets at range ends, the plain curve is used.
    ''' </summary>
    Public Sub FullyImplicit_Table_Pc(ByRef I As Integer, ByRef Sat As Double, ByRef Pc As Double, ByRef dPc As Double, ByRef Alpha As Double, ByRef imbib As Double)

        'a et b sont les points les plus proches
        'c est le pourcentage par rapport à a

        With TPF_Simul
            Dim loDim As Integer
            Dim frac As Double
            Dim interp As Double


            frac = (Alpha * Sat + imbib - .Vect_Pc_S(I, 0)) / (.Vect_Pc_S(I, .DimVect_KrPc + 1) - .Vect_Pc_S(I, 0))
            'frac = δS/ΔS


            loDim = 1 + Int((.DimVect_KrPc - 1) * frac)

            Select Case loDim
                Case Is >= .DimVect_KrPc
                    Pc = .Vect_Pc_S(I, .DimVect_KrPc)
                    dPc = Alpha * .Vect_dPc_dS(I, .DimVect_KrPc)
                Case Is < 1
                    Pc = .Vect_Pc_S(I, 1)
                    dPc = Alpha * .Vect_dPc_dS(I, 1)
                Case Else

                    interp = (.DimVect_KrPc - 1) * frac - (loDim - 1)

                    Pc = .Vect_Pc_S(I, loDim) + interp * (.Vect_Pc_S(I, loDim + 1) - .Vect_Pc_S(I, loDim))
                    dPc = Alpha * (.Vect_dPc_dS(I, loDim) + interp * (.Vect_dPc_dS(I, loDim + 1) - .Vect_dPc_dS(I, loDim)))
            End Select
        End With
    End Sub
#End Region

#Region "Terme de transmission"
    ''' <summary>
    ''' Transmissibility of each face and phase: the mobility (column 7 or 8) times column 40 or 34,
    ''' divided by 1 + beta * column 32 or 33 * mobility * |rate|. It therefore falls as the rate
    ''' grows, and equals mobility times that column when beta or the rate is 0. BackN and BackR
    ''' pick the node: 1 takes the node before the face, 0 the node after. Resistance flags replace
    ''' the inlet and outlet values, and Qn_Out and Qr_Out mask the outlet ones.
    ''' </summary>
    Private Sub FullyImplicit_Transmissibilities()
        With TPF_Simul
            I = 1
            'MAJ transmissibilites  
            .Vect_Entree(22) = (1 - Rn_In) * (BackN(I) * .Vect_Entree(7) * .Vect_Entree(40) / (1 + .beta(0) * .Vect_Entree(32) * .Vect_Entree(7) * Math.Abs(.Vect_Entree(20))) + (1 - BackN(I)) * .Tab_Profil(7, I) * .Tab_Profil(40, I) / (1 + .beta(0) * .Tab_Profil(32, I) * .Tab_Profil(7, I) * Math.Abs(.Vect_Entree(20)))) + Rn_In * .Resistance_In
            .Vect_Entree(23) = (1 - Rr_IN) * (BackR(I) * .Vect_Entree(8) * .Vect_Entree(34) / (1 + .beta(1) * .Vect_Entree(33) * .Vect_Entree(8) * Math.Abs(.Vect_Entree(21))) + (1 - BackR(I)) * .Tab_Profil(8, I) * .Tab_Profil(34, I) / (1 + .beta(1) * .Tab_Profil(33, I) * .Tab_Profil(8, I) * Math.Abs(.Vect_Entree(21)))) + Rr_IN * .Resistance_In
            .Tab_Profil(22, I) = .Vect_Entree(22)
            .Tab_Profil(23, I) = .Vect_Entree(23)
            For I = 2 To .Nb_Mailles
                .Tab_Profil(22, I) = BackN(I) * .Tab_Profil(7, I - 1) * .Tab_Profil(40, I - 1) / (1 + .beta(0) * .Tab_Profil(32, I - 1) * .Tab_Profil(7, I - 1) * Math.Abs(.Tab_Profil(20, I))) + (1 - BackN(I)) * .Tab_Profil(7, I) * .Tab_Profil(40, I) / (1 + .beta(0) * .Tab_Profil(32, I) * .Tab_Profil(7, I) * Math.Abs(.Tab_Profil(20, I)))
                .Tab_Profil(23, I) = BackR(I) * .Tab_Profil(8, I - 1) * .Tab_Profil(34, I - 1) / (1 + .beta(1) * .Tab_Profil(33, I - 1) * .Tab_Profil(8, I - 1) * Math.Abs(.Tab_Profil(21, I))) + (1 - BackR(I)) * .Tab_Profil(8, I) * .Tab_Profil(34, I) / (1 + .beta(1) * .Tab_Profil(33, I) * .Tab_Profil(8, I) * Math.Abs(.Tab_Profil(21, I)))
            Next I
            I = .Nb_Mailles
            .Vect_Sortie(22) = Qn_Out * ((1 - Rn_Out) * (BackN(I + 1) * .Tab_Profil(7, I) * .Tab_Profil(40, I) / (1 + .beta(0) * .Tab_Profil(32, I) * .Tab_Profil(7, I) * Math.Abs(.Vect_Sortie(20))) + (1 - BackN(I + 1)) * .Vect_Sortie(7) * .Vect_Sortie(40) / (1 + .beta(0) * .Vect_Sortie(32) * .Vect_Sortie(7) * Math.Abs(.Vect_Sortie(20)))) + Rn_Out * .Resistance_Out)
            .Vect_Sortie(23) = Qr_Out * ((1 - Rr_Out) * (BackR(I + 1) * .Tab_Profil(8, I) * .Tab_Profil(34, I) / (1 + .beta(1) * .Tab_Profil(33, I) * .Tab_Profil(8, I) * Math.Abs(.Vect_Sortie(21))) + (1 - BackR(I + 1)) * .Vect_Sortie(8) * .Vect_Sortie(34) / (1 + .beta(1) * .Vect_Sortie(33) * .Vect_Sortie(8) * Math.Abs(.Vect_Sortie(21)))) + Rr_Out * .Resistance_Out)
        End With
    End Sub

    ''' <summary>
    ''' Replaces the slopes in columns 13 and 14 with slopes of the rate-corrected mobility λ * c,
    ''' where c = 1 / (1 + k * λ) and k = beta * column 32 or 33 * |rate|. The new value c * dλ +
    ''' beta_n * λ equals c² * dλ, because 1 - k * λ * c = c. With k * λ = 1, c = 0.5 and the slope
    ''' is quartered. It works in place, so a second call would apply the factor again.
    ''' </summary>
    Public Sub FullyImplicit_Transmissibilities_Deriv()

        'FullyImplicit_Transmissibilities_Deriv Pas bon lorsque les Transmissibilités ne sont pas ds 'vect_entree, autrement dit lorsque CSN= CSR=1
        'lorsque CSN ou CSR est différente de 1, il faut recalculer Kn/r=f(S) en faisant une interpolation à l'indice S'=indice S*(1/CSN ou CSR) 
        Dim beta_n As Double, c_n As Double
        Dim loPhase As Integer

        With TPF_Simul

            For loPhase = 0 To 1

                c_n = 1 / (1 + .beta(0 + loPhase) * .Vect_Entree(32 + loPhase) * .Vect_Entree(7 + loPhase) * Math.Abs(.Vect_Entree(20 + loPhase)))
                beta_n = -.beta(0 + loPhase) * .Vect_Entree(32 + loPhase) * Math.Abs(.Vect_Entree(20 + loPhase)) * (c_n ^ 2) * .Vect_Entree(13 + loPhase)
                .Vect_Entree(13 + loPhase) = c_n * .Vect_Entree(13 + loPhase) + beta_n * .Vect_Entree(7 + loPhase)

                For I = 1 To .Nb_Mailles

                    c_n = 1 / (1 + .beta(0 + loPhase) * .Tab_Profil(32 + loPhase, I) * .Tab_Profil(7 + loPhase, I) * Math.Abs(.Tab_Profil(20 + loPhase, I)))
                    beta_n = -.beta(0 + loPhase) * .Tab_Profil(32 + loPhase, I) * Math.Abs(.Tab_Profil(20 + loPhase, I)) * (c_n ^ 2) * .Tab_Profil(13 + loPhase, I)
                    .Tab_Profil(13 + loPhase, I) = c_n * .Tab_Profil(13 + loPhase, I) + beta_n * .Tab_Profil(7 + loPhase, I)

                Next I

                c_n = 1 / (1 + .beta(0 + loPhase) * .Vect_Sortie(32 + loPhase) * .Vect_Sortie(7 + loPhase) * Math.Abs(.Vect_Sortie(20 + loPhase)))
                beta_n = -.beta(0 + loPhase) * .Vect_Sortie(32 + loPhase) * Math.Abs(.Vect_Sortie(20 + loPhase)) * (c_n ^ 2) * .Vect_Sortie(13 + loPhase)
                .Vect_Sortie(13 + loPhase) = c_n * .Vect_Sortie(13 + loPhase) + beta_n * .Vect_Sortie(7 + loPhase)
            Next loPhase

        End With

    End Sub

#End Region

End Module
