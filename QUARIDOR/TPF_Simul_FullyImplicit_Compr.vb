' Advances a one-dimensional two-phase flow with pressure-dependent densities by one time step,
' using Newton iterations on per-cell mass balances of a non-reference (N) phase and a reference
' (R) phase. FullyImplicit_Compr_Resolution drives each step: it loads time-table boundary values,
' refreshes densities, body-force terms, saturation-dependent parameters, boundary flags and
' transmissibilities, then loops over potentials, residuals, the banded Jacobian and the linear
' solve until the increment passes a tolerance. A poorly converging step divides Dt_Courant by 10,
' restores the saved state and restarts. All routines share module-level arrays and the 0/1 flags
' Kp, Qn_IN, Qr_IN, Pn_In, Qn_Out and Qr_Out, which FullyImplicit_Compr_Cste_CL sets on the first
' pass before anything reads them. Once accepted, the step's saturations, pressures and densities
' become the previous-time values for the next step.
Option Compare Text
Imports System.Math

Module TPF_Simul_FullyImplicit_Compr

    ''' <summary>
    ''' Newton iteration counter for the current time step, reset to 1 at each start or restart;
    ''' FullyImplicit_Compr_Resolution stops iterating once it passes 10.
    ''' </summary>
    Dim inr As Integer
    ''' <summary>
    ''' Either 0 or 1, selecting the primary pressure unknown: profile column 12 - Kp, so column 11
    ''' when Kp = 1 and column 12 when Kp = 0; the other phase pressure is derived from it with
    ''' column 9.
    ''' </summary>
    Dim Kp As Integer
    ''' <summary>
    ''' Profile column holding the primary-pressure gradient, 17 + (1 - Kp) * 10: column 17 when Kp
    ''' = 1, column 27 when Kp = 0.
    ''' </summary>
    Dim I_Dp As Integer
    ''' <summary>
    ''' Outlet flag (0 or 1); when 1, FullyImplicit_Compr_Parametres_S zeroes the outlet column 9
    ''' value and the outlet-side column 30 coupling terms of the Jacobian vanish.
    ''' </summary>
    Dim CL_Sat As Double

    ''' <summary>
    ''' 0/1 inlet flags: 1 makes that phase's inlet rate computed from transmissibility times
    ''' potential, 0 keeps the rate taken from the time table.
    ''' </summary>
    Dim Qr_IN, Qn_IN, Qtot_IN As Double
    ''' <summary>
    ''' 1 when the primary inlet pressure is imposed from the time table, 0 when it is deduced from
    ''' the inlet flow in FullyImplicit_Compr_Calcul_Qin_dP.
    ''' </summary>
    Dim Pn_In As Double
    Dim Pr_IN As Double
    ''' <summary>
    ''' 0/1 outlet flags: 0 closes that phase at the outlet by zeroing its outlet transmissibility,
    ''' column 13/14 value, potential and computed outflow.
    ''' </summary>
    Dim Qn_Out, Qr_Out As Double
    ''' <summary>
    ''' 0/1 flags built as -(Resistance &gt; 0), turning VB's True (-1) into 1; when 1, that face's
    ''' transmissibility becomes Resistance_In or Resistance_Out and its column 13/14 value is
    ''' zeroed.
    ''' </summary>
    Dim Rn_In, Rr_IN As Double
    Dim Rn_Out, Rr_Out As Double

    ''' <summary>
    ''' Newton system for 2 * Nb_Mailles unknowns in band form: row 2i-1 is cell i's N balance, row
    ''' 2i its R balance, and column c of row r multiplies unknown r + c - 4, so column 4 is the
    ''' diagonal with three neighbours on each side. Odd unknowns are the cell's column 19
    ''' increment, even ones its pressure increment. VectF holds negated residuals; VectX is filled
    ''' by LU_Ux_Eq_y and handed to FullyImplicit_Calcul_P_S.
    ''' </summary>
    Dim Jacob(,), VectX(), VectF() As Double
    ''' <summary>
    ''' Receives the factorisation of Jacob from LU_Band_Decomp and is read by both substitution
    ''' calls.
    ''' </summary>
    Dim Mat_LU(,) As Double
    Dim NormVectF, NormVectFold As Double
    Dim Error_P, Error_S As Double
    ''' <summary>
    ''' Scales for the convergence tolerance: sums over cells of |primary pressure| and |column 19|,
    ''' taken once per call before any restart.
    ''' </summary>
    Dim NormP, NormS As Double


    ''' <summary>
    ''' Immobile saturation subtracted in every N accumulation term, read from
    ''' TPF_flow.SatImmobile_SI on each call.
    ''' </summary>
    Dim Sat_Im_Adim As Double
    ''' <summary>
    ''' Body-force factor read from the time table; multiplied by face densities to give profile
    ''' columns 5 and 6.
    ''' </summary>
    Dim Facteur_Potentiel As Double

    ''' <summary>
    ''' Face potentials indexed 1..Nb_Mailles: PotNo/PotRo for the inlet and interior faces,
    ''' PotNe/PotRe only at index Nb_Mailles for the outlet face. Reallocated, hence zeroed, at
    ''' every restart.
    ''' </summary>
    Dim PotNe(), PotNo(), PotRe(), PotRo() As Double
    ''' <summary>
    ''' Upwind flags per face 1..Nb_Mailles + 1: 1 when that phase's potential at the face is zero
    ''' or positive, so properties come from the lower-index side, 0 when it is negative.
    ''' </summary>
    Dim BackN(), BackR() As Double

    ''' <summary>
    ''' Densities stored faces first: index 1 is the inlet, 2..Nb_Mailles the interior faces,
    ''' Nb_Mailles + 1 the outlet, and Nb_Mailles + 1 + i the centre of cell i. Cn and Cr hold the
    ''' matching ComprNR/ComprR values, which the Jacobian multiplies by the density in its
    ''' pressure-derivative columns.
    ''' </summary>
    Dim Dn(), DR() As Double
    Dim Cn(), Cr() As Double
    ''' <summary>
    ''' Derivatives of each face's averaged pressure: dPdP(1, i) with respect to cell i - 1 and
    ''' dPdP(2, i) with respect to cell i; fixed at 0 and 1 on the inlet face and 1 and 0 on the
    ''' outlet face.
    ''' </summary>
    Dim dPdP(,) As Double

    ''' <summary>
    ''' Sets the body-force terms in columns 5 (N) and 6 (R) as Facteur_Potentiel times the face
    ''' density, also multiplied by column 36 in a centrifuge experiment; cell i uses face i's
    ''' density, the inlet face 1 and the outlet face Nb_Mailles + 1. Must follow
    ''' FullyImplicit_Compr_Rho_Compr so that Dn and DR are current.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Calcul_Centri_Force()
        With TPF_Simul
            Dim i As Integer
            If TPF_flow.ExperimentType = "centri" Then
                For i = 1 To .Nb_Mailles
                    .Tab_Profil(5, i) = Facteur_Potentiel * .Tab_Profil(36, i) * Dn(i)
                    .Tab_Profil(6, i) = Facteur_Potentiel * .Tab_Profil(36, i) * DR(i)
                Next i
                .Vect_Entree(5) = Facteur_Potentiel * .Vect_Entree(36) * Dn(1)
                .Vect_Entree(6) = Facteur_Potentiel * .Vect_Entree(36) * DR(1)
                .Vect_Sortie(5) = Facteur_Potentiel * .Vect_Sortie(36) * Dn(.Nb_Mailles + 1)
                .Vect_Sortie(6) = Facteur_Potentiel * .Vect_Sortie(36) * DR(.Nb_Mailles + 1)
            Else
                For i = 1 To .Nb_Mailles
                    .Tab_Profil(5, i) = Facteur_Potentiel * Dn(i)
                    .Tab_Profil(6, i) = Facteur_Potentiel * DR(i)
                Next i
                .Vect_Entree(5) = Facteur_Potentiel * Dn(1)
                .Vect_Entree(6) = Facteur_Potentiel * DR(1)
                .Vect_Sortie(5) = Facteur_Potentiel * Dn(.Nb_Mailles + 1)
                .Vect_Sortie(6) = Facteur_Potentiel * DR(.Nb_Mailles + 1)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Builds the residual and banded Jacobian at the current iterate and solves for VectX. Through
    ''' error_renamed it returns what LU_Ux_Eq_y gives; through Local_Flag_Restart, whether that
    ''' value is at or above Delta_Sat_Maille * (NormS + NormP). Example: Delta_Sat_Maille = 0.001,
    ''' NormS = 5 and NormP = 995 give a limit of 1, so an error of 0.5 yields False and
    ''' FullyImplicit_Compr_Resolution leaves its Newton loop.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Calcul_DP_DS(Optional ByRef error_renamed As Double = 0, Optional ByRef Local_Flag_Restart As Boolean = False)
        Local_Flag_Restart = True
        With TPF_Simul

            Dim i As Integer
            Dim inr_prec As Integer
            ' inr_prec is copied from inr just before both tests, so both If blocks run on every
            ' call: the Jacobian is rebuilt and refactored at each iteration.
            inr_prec = inr

            If inr = inr_prec Then

                ' Cell 1 couples to the inlet face; its inlet terms carry Qn_IN or Qr_IN, and in
                ' the pressure columns also 1 - Pn_In, so they vanish for an imposed inlet rate.
                i = 1
                Jacob(2 * i - 1, 2) = -Qn_IN * (BackN(i) * .Vect_Entree(13) * Dn(i) * PotNo(i) + _
                                        (1 - Kp) * .Vect_Entree(30) * Dn(i) * .Tab_Profil(22, i) / .Tab_Profil(3, i))
                Jacob(2 * i - 1, 3) = -(1 - Pn_In) * Qn_IN * Dn(i) * .Tab_Profil(22, i) / .Tab_Profil(3, i) - Cn(i) * Dn(i) * .Tab_Profil(22, i) * _
                                      dPdP(1, i) * (Dn(i) * .Tab_Profil(5, i) + PotNo(i))

                ' Diagonal of the N row. The first term is the accumulation derivative -Dn(cell) *
                ' column 2 * column 35 / Dt with respect to column 19. The column 30 terms,
                ' weighted by 1 - Kp, appear only when column 12 is primary. The column 13 terms
                ' with BackN carry the upwind mobility derivatives.
                Jacob(2 * i - 1, 4) = -Dn(i + .Nb_Mailles + 1) * .Tab_Profil(2, i) _
                                        * .Tab_Profil(35, i) / .Dt_Courant _
                                        + (1 - Kp) * .Tab_Profil(30, i) * (Dn(i + 1) * .Tab_Profil(22, i + 1) / .Tab_Profil(4, i) _
                                        + Qn_IN * Dn(i) * .Tab_Profil(22, i) / .Tab_Profil(3, i)) + .Tab_Profil(13, i) _
                                        * (BackN(i + 1) * Dn(i + 1) * PotNo(i + 1) - Qn_IN * (1 - BackN(i)) * Dn(i) * PotNo(i))

                ' Derivative of the N balance with respect to cell i's pressure: both face
                ' transmissibilities, the Cn * Dn compressibility part of the accumulation, and
                ' the face-density terms, scaled by dPdP(1, i + 1) for the right face and by
                ' dPdP(2, i) for the left face.
                Jacob(2 * i - 1, 5) = Dn(i + 1) * .Tab_Profil(22, i + 1) / .Tab_Profil(4, i) _
                                         + Qn_IN * Dn(i) * .Tab_Profil(22, i) / .Tab_Profil(3, i) _
                                         + Cn(i + .Nb_Mailles + 1) * Dn(i + .Nb_Mailles + 1) _
                                         * (1 - .Tab_Profil(19, i) - Sat_Im_Adim) * .Tab_Profil(2, i) * .Tab_Profil(35, i) / .Dt_Courant _
                                        + Cn(i + 1) * Dn(i + 1) * .Tab_Profil(22, i + 1) * dPdP(1, i + 1) * (Dn(i + 1) * .Tab_Profil(5, i + 1) + PotNo(i + 1)) _
                                        - Cn(i) * Dn(i) * .Tab_Profil(22, i) * dPdP(2, i) * (Dn(i) * .Tab_Profil(5, i) + PotNo(i))

                Jacob(2 * i - 1, 6) = -(1 - Kp) * .Tab_Profil(30, i + 1) * Dn(i + 1) * .Tab_Profil(22, i + 1) / .Tab_Profil(4, i) _
                                         + (1 - BackN(i + 1)) * .Tab_Profil(13, i + 1) * Dn(i + 1) * PotNo(i + 1)

                Jacob(2 * i - 1, 7) = -Dn(i + 1) * .Tab_Profil(22, i + 1) / .Tab_Profil(4, i) _
                                         + Cn(i + 1) * Dn(i + 1) * .Tab_Profil(22, i + 1) * dPdP(2, i + 1) * (Dn(i + 1) * .Tab_Profil(5, i + 1) + PotNo(i + 1))


                ' The R row follows the N pattern with columns 14, 23, 6 and PotRo. Its column 30
                ' terms are weighted by Kp and carry the opposite sign. Its accumulation is
                ' proportional to column 19 rather than to 1 - column 19 - Sat_Im_Adim, so the
                ' accumulation derivative enters with a plus sign.
                Jacob(2 * i, 1) = -Qr_IN * (BackR(i) * .Vect_Entree(14) * DR(i) * PotRo(i) _
                                - Kp * .Vect_Entree(30) * DR(i) * .Tab_Profil(23, i) / .Tab_Profil(3, i))
                Jacob(2 * i, 2) = -(1 - Pn_In) * Qr_IN * DR(i) * .Tab_Profil(23, i) / .Tab_Profil(3, i) - Cr(i) * DR(i) * .Tab_Profil(23, i) _
                                * dPdP(1, i) * (DR(i) * .Tab_Profil(6, i) + PotRo(i))

                Jacob(2 * i, 3) = DR(i + .Nb_Mailles + 1) * .Tab_Profil(2, i) _
                                * .Tab_Profil(35, i) / .Dt_Courant _
                                - Kp * .Tab_Profil(30, i) * (DR(i + 1) * .Tab_Profil(23, i + 1) / .Tab_Profil(4, i) + Qr_IN _
                                * DR(i) * .Tab_Profil(23, i) / .Tab_Profil(3, i)) + .Tab_Profil(14, i) * (BackR(i + 1) * DR(i + 1) * PotRo(i + 1) _
                                - Qr_IN * (1 - BackR(i)) * DR(i) * PotRo(i))

                Jacob(2 * i, 4) = DR(i + 1) * .Tab_Profil(23, i + 1) / .Tab_Profil(4, i) _
                               + Qr_IN * DR(i) * .Tab_Profil(23, i) / .Tab_Profil(3, i) _
                               + Cr(i + .Nb_Mailles + 1) * DR(i + .Nb_Mailles + 1) * .Tab_Profil(19, i) * .Tab_Profil(2, i) _
                                        * .Tab_Profil(35, i) / .Dt_Courant _
                               + Cr(i + 1) * DR(i + 1) * .Tab_Profil(23, i + 1) * dPdP(1, i + 1) * (DR(i + 1) * .Tab_Profil(6, i + 1) + PotRo(i + 1)) _
                               - Cr(i) * DR(i) * .Tab_Profil(23, i) * dPdP(2, i) * (DR(i) * .Tab_Profil(6, i) + PotRo(i))

                Jacob(2 * i, 5) = Kp * .Tab_Profil(30, i + 1) * DR(i + 1) * .Tab_Profil(23, i + 1) / .Tab_Profil(4, i) _
                                         + (1 - BackR(i + 1)) * .Tab_Profil(14, i + 1) * DR(i + 1) * PotRo(i + 1)

                Jacob(2 * i, 6) = -DR(i + 1) * .Tab_Profil(23, i + 1) / .Tab_Profil(4, i) _
                                         + Cr(i + 1) * DR(i + 1) * .Tab_Profil(23, i + 1) * dPdP(2, i + 1) * (DR(i + 1) * .Tab_Profil(6, i + 1) + PotRo(i + 1))

                ' Interior cells: both faces are ordinary, so the inlet flags drop out, and the
                ' left-face terms read columns 13, 14 and 30 of cell i - 1.
                For i = 2 To .Nb_Mailles - 1
                    Jacob(2 * i - 1, 2) = -(BackN(i) * .Tab_Profil(13, i - 1) * Dn(i) * PotNo(i) _
                                        + (1 - Kp) * .Tab_Profil(30, i - 1) * Dn(i) * .Tab_Profil(22, i) / .Tab_Profil(3, i))
                    Jacob(2 * i - 1, 3) = -Dn(i) * .Tab_Profil(22, i) / .Tab_Profil(3, i) - Cn(i) * Dn(i) * .Tab_Profil(22, i) _
                                      * dPdP(1, i) * (Dn(i) * .Tab_Profil(5, i) + PotNo(i))

                    Jacob(2 * i - 1, 4) = -Dn(i + .Nb_Mailles + 1) * .Tab_Profil(2, i) _
                                            * .Tab_Profil(35, i) / .Dt_Courant _
                                            + (1 - Kp) * .Tab_Profil(30, i) * (Dn(i + 1) * .Tab_Profil(22, i + 1) / .Tab_Profil(4, i) _
                                            + Dn(i) * .Tab_Profil(22, i) / .Tab_Profil(3, i)) + .Tab_Profil(13, i) _
                                            * (BackN(i + 1) * Dn(i + 1) * PotNo(i + 1) - (1 - BackN(i)) * Dn(i) * PotNo(i))

                    Jacob(2 * i - 1, 5) = Dn(i + 1) * .Tab_Profil(22, i + 1) / .Tab_Profil(4, i) _
                                             + Dn(i) * .Tab_Profil(22, i) / .Tab_Profil(3, i) _
                                             + Cn(i + .Nb_Mailles + 1) * Dn(i + .Nb_Mailles + 1) _
                                            * (1 - .Tab_Profil(19, i) - Sat_Im_Adim) * .Tab_Profil(2, i) * .Tab_Profil(35, i) / .Dt_Courant _
                                            + Cn(i + 1) * Dn(i + 1) * .Tab_Profil(22, i + 1) * dPdP(1, i + 1) * (Dn(i + 1) * .Tab_Profil(5, i + 1) + PotNo(i + 1)) _
                                            - Cn(i) * Dn(i) * .Tab_Profil(22, i) * dPdP(2, i) * (Dn(i) * .Tab_Profil(5, i) + PotNo(i))

                    Jacob(2 * i - 1, 6) = -(1 - Kp) * .Tab_Profil(30, i + 1) * Dn(i + 1) * .Tab_Profil(22, i + 1) / .Tab_Profil(4, i) _
                                             + (1 - BackN(i + 1)) * .Tab_Profil(13, i + 1) * Dn(i + 1) * PotNo(i + 1)

                    Jacob(2 * i - 1, 7) = -Dn(i + 1) * .Tab_Profil(22, i + 1) / .Tab_Profil(4, i) _
                                             + Cn(i + 1) * Dn(i + 1) * .Tab_Profil(22, i + 1) * dPdP(2, i + 1) * (Dn(i + 1) * .Tab_Profil(5, i + 1) + PotNo(i + 1))



                    Jacob(2 * i, 1) = -(BackR(i) * .Tab_Profil(14, i - 1) * DR(i) * PotRo(i) _
                              - Kp * .Tab_Profil(30, i - 1) * DR(i) * .Tab_Profil(23, i) / .Tab_Profil(3, i))
                    Jacob(2 * i, 2) = -DR(i) * .Tab_Profil(23, i) / .Tab_Profil(3, i) - Cr(i) * DR(i) * .Tab_Profil(23, i) _
                                * dPdP(1, i) * (DR(i) * .Tab_Profil(6, i) + PotRo(i))

                    Jacob(2 * i, 3) = DR(i + .Nb_Mailles + 1) * .Tab_Profil(2, i) _
                               * .Tab_Profil(35, i) / .Dt_Courant _
                               - Kp * .Tab_Profil(30, i) * (DR(i + 1) * .Tab_Profil(23, i + 1) / .Tab_Profil(4, i) + DR(i) _
                               * .Tab_Profil(23, i) / .Tab_Profil(3, i)) + .Tab_Profil(14, i) * (BackR(i + 1) * DR(i + 1) * PotRo(i + 1) _
                               - (1 - BackR(i)) * DR(i) * PotRo(i))

                    Jacob(2 * i, 4) = DR(i + 1) * .Tab_Profil(23, i + 1) / .Tab_Profil(4, i) _
                                + DR(i) * .Tab_Profil(23, i) / .Tab_Profil(3, i) _
                                + Cr(i + .Nb_Mailles + 1) * DR(i + .Nb_Mailles + 1) * .Tab_Profil(19, i) * .Tab_Profil(2, i) _
                                 * .Tab_Profil(35, i) / .Dt_Courant _
                                + Cr(i + 1) * DR(i + 1) * .Tab_Profil(23, i + 1) * dPdP(1, i + 1) * (DR(i + 1) * .Tab_Profil(6, i + 1) + PotRo(i + 1)) _
                                - Cr(i) * DR(i) * .Tab_Profil(23, i) * dPdP(2, i) * (DR(i) * .Tab_Profil(6, i) + PotRo(i))

                    Jacob(2 * i, 5) = Kp * .Tab_Profil(30, i + 1) * DR(i + 1) * .Tab_Profil(23, i + 1) / .Tab_Profil(4, i) _
                                               + (1 - BackR(i + 1)) * .Tab_Profil(14, i + 1) * DR(i + 1) * PotRo(i + 1)

                    Jacob(2 * i, 6) = -DR(i + 1) * .Tab_Profil(23, i + 1) / .Tab_Profil(4, i) _
                                               + Cr(i + 1) * DR(i + 1) * .Tab_Profil(23, i + 1) * dPdP(2, i + 1) * (DR(i + 1) * .Tab_Profil(6, i + 1) + PotRo(i + 1))
                Next i

                ' Last cell: the right face is the outlet. Its terms use Vect_Sortie columns 5, 6,
                ' 13, 14, 22, 23 and 30 and the outlet potentials PotNe/PotRe, scaled by Qn_Out or
                ' Qr_Out. The outlet-side column 30 couplings are also scaled by 1 - CL_Sat.
                i = .Nb_Mailles
                Jacob(2 * i - 1, 2) = -(BackN(i) * .Tab_Profil(13, i - 1) * Dn(i) * PotNo(i) _
                                        + (1 - Kp) * .Tab_Profil(30, i - 1) * Dn(i) * .Tab_Profil(22, i) / .Tab_Profil(3, i))
                Jacob(2 * i - 1, 3) = -Dn(i) * .Tab_Profil(22, i) / .Tab_Profil(3, i) _
                              - Cn(i) * Dn(i) * .Tab_Profil(22, i) * dPdP(1, i) * (Dn(i) * .Tab_Profil(5, i) + PotNo(i))

                Jacob(2 * i - 1, 4) = -Dn(i + .Nb_Mailles + 1) * .Tab_Profil(2, i) _
                                        * .Tab_Profil(35, i) / .Dt_Courant _
                                        + (1 - Kp) * .Tab_Profil(30, i) * (Qn_Out * Dn(i + 1) _
                                        * .Vect_Sortie(22) / .Tab_Profil(4, i) + Dn(i) _
                                        * .Tab_Profil(22, i) / .Tab_Profil(3, i)) _
                                        + .Tab_Profil(13, i) * (Qn_Out * BackN(i + 1) * Dn(i + 1) * PotNe(i) - (1 - BackN(i)) * Dn(i) * PotNo(i))

                Jacob(2 * i - 1, 5) = Qn_Out * Dn(i + 1) * .Vect_Sortie(22) / .Tab_Profil(4, i) _
                                         + Dn(i) * .Tab_Profil(22, i) / .Tab_Profil(3, i) _
                                         + Cn(i + .Nb_Mailles + 1) * Dn(i + .Nb_Mailles + 1) * (1 - .Tab_Profil(19, i) - Sat_Im_Adim) * .Tab_Profil(2, i) * .Tab_Profil(35, i) / .Dt_Courant _
                                         + Cn(i + 1) * Qn_Out * Dn(i + 1) * .Vect_Sortie(22) * dPdP(1, i + 1) * (.Vect_Sortie(5) + PotNe(i)) _
                                         - Cn(i) * Dn(i) * .Tab_Profil(22, i) * dPdP(2, i) * (Dn(i) * .Tab_Profil(5, i) + PotNo(i))

                Jacob(2 * i - 1, 6) = Qn_Out * (1 - CL_Sat) * (-(1 - Kp) * .Vect_Sortie(30) _
                                         * Dn(i + 1) * .Vect_Sortie(22) / .Tab_Profil(4, i)) + Qn_Out * (1 - BackN(i + 1)) * .Vect_Sortie(13) * Dn(i + 1) * PotNe(i)


                Jacob(2 * i, 1) = -(BackR(i) * .Tab_Profil(14, i - 1) * DR(i) * PotRo(i) _
                                  - Kp * .Tab_Profil(30, i - 1) * DR(i) * .Tab_Profil(23, i) / .Tab_Profil(3, i))
                Jacob(2 * i, 2) = -DR(i) * .Tab_Profil(23, i) / .Tab_Profil(3, i) _
                            - Cr(i) * DR(i) * .Tab_Profil(23, i) * dPdP(1, i) * (DR(i) * .Tab_Profil(6, i) + PotRo(i))

                Jacob(2 * i, 3) = DR(i + .Nb_Mailles + 1) * .Tab_Profil(2, i) _
                                   * .Tab_Profil(35, i) / .Dt_Courant _
                                   - Kp * .Tab_Profil(30, i) * (Qr_Out * DR(i + 1) * .Vect_Sortie(23) _
                                   / .Tab_Profil(4, i) + DR(i) * .Tab_Profil(23, i) / .Tab_Profil(3, i)) _
                                   + .Tab_Profil(14, i) * (Qr_Out * BackR(i + 1) * DR(i + 1) * PotRe(i) - (1 - BackR(i)) * DR(i) * PotRo(i))


                Jacob(2 * i, 4) = Qr_Out * DR(i + 1) * .Vect_Sortie(23) / .Tab_Profil(4, i) _
                        + DR(i) * .Tab_Profil(23, i) / .Tab_Profil(3, i) _
                                   + Cr(i + .Nb_Mailles + 1) * DR(i + .Nb_Mailles + 1) * .Tab_Profil(19, i) * .Tab_Profil(2, i) _
                                   * .Tab_Profil(35, i) / .Dt_Courant _
                                   + Cr(i + 1) * Qr_Out * DR(i + 1) * .Vect_Sortie(23) * dPdP(1, i + 1) * (.Vect_Sortie(6) + PotRe(i)) _
                                   - Cr(i) * DR(i) * .Tab_Profil(23, i) * dPdP(2, i) * (DR(i) * .Tab_Profil(6, i) + PotRo(i))

                Jacob(2 * i, 5) = Qr_Out * (1 - CL_Sat) * (Kp * .Vect_Sortie(30) * DR(i + 1) _
                                           * .Vect_Sortie(23) / .Tab_Profil(4, i)) + Qr_Out * (1 - BackR(i + 1)) * .Vect_Sortie(14) * DR(i + 1) * PotRe(i)

            End If

            NormVectFold = NormVectF

            ' Residuals are negated mass balances: accumulation (column 2 * column 35 / Dt times
            ' the change from column 32/33 density with column 18 to current density with column
            ' 19), plus outflow through face i + 1, minus inflow through face i; each flow is face
            ' density * transmissibility * potential.
            i = 1
            ' Cell 1 takes its inflow from the inlet rates Vect_Entree(20) and (21) times the
            ' inlet density, not from a transmissibility and potential.
            VectF(2 * i - 1) = -(.Tab_Profil(2, i) * .Tab_Profil(35, i) / .Dt_Courant _
                                * (Dn(i + .Nb_Mailles + 1) * (1 - .Tab_Profil(19, i) - Sat_Im_Adim) - .Tab_Profil(32, i) * (1 - .Tab_Profil(18, i) - Sat_Im_Adim)) _
                                + Dn(i + 1) * .Tab_Profil(22, i + 1) * PotNo(i + 1) - Dn(i) * .Vect_Entree(20))

            VectF(2 * i) = -(.Tab_Profil(2, i) * .Tab_Profil(35, i) / .Dt_Courant _
                              * (DR(i + .Nb_Mailles + 1) * .Tab_Profil(19, i) - .Tab_Profil(33, i) * .Tab_Profil(18, i)) _
                                + DR(i + 1) * .Tab_Profil(23, i + 1) * PotRo(i + 1) - DR(i) * .Vect_Entree(21))

            ' The norm adds the two phase residuals before taking the absolute value, so opposite
            ' errors in one cell partly cancel: residuals 0.3 and -0.1 contribute 0.2.
            NormVectF = Abs(VectF(2 * i - 1) + VectF(2 * i))

            For i = 2 To .Nb_Mailles - 1
                VectF(2 * i - 1) = -(.Tab_Profil(2, i) * .Tab_Profil(35, i) / .Dt_Courant _
                                    * (Dn(i + .Nb_Mailles + 1) * (1 - .Tab_Profil(19, i) - Sat_Im_Adim) - .Tab_Profil(32, i) * (1 - .Tab_Profil(18, i) - Sat_Im_Adim)) _
                                    + Dn(i + 1) * .Tab_Profil(22, i + 1) * PotNo(i + 1) - Dn(i) * .Tab_Profil(22, i) * PotNo(i))

                VectF(2 * i) = -(.Tab_Profil(2, i) * .Tab_Profil(35, i) / .Dt_Courant _
                                  * (DR(i + .Nb_Mailles + 1) * .Tab_Profil(19, i) - .Tab_Profil(33, i) * .Tab_Profil(18, i)) _
                                    + DR(i + 1) * .Tab_Profil(23, i + 1) * PotRo(i + 1) - DR(i) * .Tab_Profil(23, i) * PotRo(i))

                NormVectF = NormVectF + Abs(VectF(2 * i - 1) + VectF(2 * i))
            Next i

            i = .Nb_Mailles

            ' The last cell's outflow uses the outlet transmissibility and potential, scaled by
            ' Qn_Out or Qr_Out so a closed outlet phase has no outflow.
            VectF(2 * i - 1) = -(.Tab_Profil(2, i) * .Tab_Profil(35, i) / .Dt_Courant _
                                    * (Dn(i + .Nb_Mailles + 1) * (1 - .Tab_Profil(19, i) - Sat_Im_Adim) - .Tab_Profil(32, i) * (1 - .Tab_Profil(18, i) - Sat_Im_Adim)) _
                                    + Qn_Out * Dn(i + 1) * .Vect_Sortie(22) * PotNe(i) - Dn(i) * .Tab_Profil(22, i) * PotNo(i))

            VectF(2 * i) = -(.Tab_Profil(2, i) * .Tab_Profil(35, i) / .Dt_Courant _
                                  * (DR(i + .Nb_Mailles + 1) * .Tab_Profil(19, i) - .Tab_Profil(33, i) * .Tab_Profil(18, i)) _
                                    + Qr_Out * DR(i + 1) * .Vect_Sortie(23) * PotRe(i) - DR(i) * .Tab_Profil(23, i) * PotRo(i))

            NormVectF = NormVectF + Abs(VectF(2 * i - 1) + VectF(2 * i))

            If inr = inr_prec Then

                ' Jacob, with 2 * Nb_Mailles rows and 3 band columns on each side of the diagonal,
                ' goes to LU_Band_Decomp into Mat_LU; LU_Ly_eq_b and LU_Ux_Eq_y then take VectF
                ' and fill VectX and error_renamed.
                LU_Band_Decomp(Jacob, Mat_LU, 2 * .Nb_Mailles, 3)
            End If
            LU_Ly_eq_b(Mat_LU, VectF, 2 * .Nb_Mailles, 3)

            LU_Ux_Eq_y(Mat_LU, VectX, VectF, error_renamed, 2 * .Nb_Mailles, 3)
            Local_Flag_Restart = (error_renamed >= .Delta_Sat_Maille * (NormS + NormP))


        End With
    End Sub
    ''' <summary>
    ''' Records the boundary pressures reported for the step. The outlet value is the imposed one.
    ''' The inlet value is the imposed one for the four entry types that impose a pressure,
    ''' otherwise the larger of the two inlet phase pressures: 105 when columns 11 and 12 hold 105
    ''' and 100.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Calcul_P_calcule()
        With TPF_Simul

            .Pexterne_Out_Calcule = .Pexterne_Out_Impose
            Select Case .Entree_Type
                Case "E_PnQr0", "E_Qn0Pr", "E_PnQr", "E_QnPr"
                    .Pexterne_In_Calcule = .Pexterne_In_Impose
                Case Else

                    .Pexterne_In_Calcule = .Vect_Entree(12)
                    If .Vect_Entree(11) > .Vect_Entree(12) Then
                        .Pexterne_In_Calcule = .Vect_Entree(11)
                    End If
            End Select

        End With
    End Sub
    ''' <summary>
    ''' Derives the primary-pressure gradient in column I_Dp at the inlet, each interior face and
    ''' the outlet, plus the computed inlet rates. Ir = 1 - Kp picks the primary phase's columns:
    ''' with Kp = 1 it reads columns 5, 11, 20 and 22; with Kp = 0, columns 6, 12, 21 and 23.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Calcul_Qin_dP()

        With TPF_Simul
            Dim Ir As Integer
            Ir = 1 - Kp
            Dim i As Integer
            i = 1
            Select Case Pn_In
                ' Free inlet pressure: the inlet flow law is inverted for the gradient, then the
                ' inlet pressure is set one column 3 distance before cell 1. Example: body force
                ' 5, rate 4, transmissibility 2 give gradient 3; cell pressure 100 and column 3 =
                ' 0.5 give 98.5. A zero transmissibility leaves only the body-force term.
                Case 0.0

                    If .Vect_Entree(22 + Ir) = 0.0 Then
                        .Vect_Entree(I_Dp) = .Tab_Profil(5 + Ir, 1)
                    Else
                        .Vect_Entree(I_Dp) = .Tab_Profil(5 + Ir, 1) - _
                            .Vect_Entree(20 + Ir) / .Vect_Entree(22 + Ir)

                    End If
                    .Vect_Entree(11 + Ir) = .Tab_Profil(11 + Ir, 1) - _
                    .Tab_Profil(3, 1) * .Vect_Entree(I_Dp)


                ' Imposed inlet pressure: the gradient is the difference between cell 1 and the
                ' inlet pressure divided by column 3.
                Case 1.0
                    .Vect_Entree(I_Dp) = (.Tab_Profil(11 + Ir, 1) - .Vect_Entree(11 + Ir)) / _
                    .Tab_Profil(3, 1)
            End Select

            ' The computed inlet rates use the same potential expression as
            ' FullyImplicit_Compr_Potentiel, so the column 10 term enters the N rate only when Kp
            ' = 0 and the R rate only when Kp = 1.
            If Qn_IN = 1 Then
                .Vect_Entree(20) = .Vect_Entree(22) * (.Vect_Entree(5) - .Vect_Entree(I_Dp) - (1 - Kp) * .Vect_Entree(10))
            End If
            If Qr_IN = 1 Then
                .Vect_Entree(21) = .Vect_Entree(23) * (.Vect_Entree(6) - .Vect_Entree(I_Dp) + Kp * .Vect_Entree(10))
            End If
            ' Replaced later in the step by the outlet total from FullyImplicit_Compr_Calcul_Qout.
            .Q_Total_t_plus = .Vect_Entree(20) + .Vect_Entree(21)

            .Tab_Profil(I_Dp, 1) = .Vect_Entree(I_Dp)

            For i = 2 To .Nb_Mailles

                .Tab_Profil(I_Dp, i) = (.Tab_Profil(11 + Ir, i) - .Tab_Profil(11 + Ir, i - 1)) / .Tab_Profil(3, i)

            Next i

            i = .Nb_Mailles

            ' The outlet gradient divides by 1 - column 1 of the last cell, whereas the column 10
            ' outlet gradient in FullyImplicit_Compr_Parametres_S uses column 4.
            .Vect_Sortie(I_Dp) = (.Vect_Sortie(11 + Ir) - .Tab_Profil(11 + Ir, i)) / (1 - .Tab_Profil(1, i))
        End With
    End Sub
    ''' <summary>
    ''' Computes outlet rates from a global mass balance rather than from the outlet
    ''' transmissibility: mass in at inlet density, minus mass accumulated over all cells during Dt,
    ''' converted to a rate at the outlet density. Inlet rate 2 at density 1, accumulation 0.5 and
    ''' outlet density 1.25 give (2 - 0.5) / 1.25 = 1.2, which is zeroed when the outlet flag is 0.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Calcul_Qout()
        Dim Sum As Double


        With TPF_Simul
            Dim i As Integer
            Sum = 0


            For i = 1 To .Nb_Mailles
                Sum = Sum + (DR(i + .Nb_Mailles + 1) * .Tab_Profil(19, i) - _
                    .Tab_Profil(33, i) * .Tab_Profil(18, i)) * _
                                           .Tab_Profil(2, i) * _
                                           .Tab_Profil(35, i) / _
                                           .Dt_Courant
            Next i
            .Vect_Sortie(21) = Qr_Out * (-Sum + .Vect_Entree(21) * DR(1)) / DR(.Nb_Mailles + 1)


            Sum = 0

            ' The N accumulation uses 1 - column 19 - Sat_Im_Adim, matching the residual in
            ' FullyImplicit_Compr_Calcul_DP_DS.
            For i = 1 To .Nb_Mailles
                Sum = Sum + (Dn(i + .Nb_Mailles + 1) * (1 - .Tab_Profil(19, i) - Sat_Im_Adim) - _
                    .Tab_Profil(32, i) * (1 - .Tab_Profil(18, i) - Sat_Im_Adim)) * _
                                       .Tab_Profil(2, i) * _
                                       .Tab_Profil(35, i) / _
                                       .Dt_Courant
            Next i
            .Vect_Sortie(20) = Qn_Out * (-Sum + .Vect_Entree(20) * Dn(1)) / Dn(.Nb_Mailles + 1)

            .Q_Total_t_plus = .Vect_Sortie(20) + .Vect_Sortie(21)

        End With

    End Sub
    ''' <summary>
    ''' Boundary flags recomputed at each iteration. Entry types with an imposed R inlet pressure
    ''' rebuild both inlet pressures from it. Outlet flags then depend on the outlet type and on
    ''' Breakthrough, which opens the second phase and sets CL_Sat to 1. Where no branch assigns it,
    ''' CL_Sat keeps its previous value.
    ''' </summary>
    Private Sub FullyImplicit_Compr_CL()
        With TPF_Simul
            Select Case .Entree_Type
                Case "E_Qn0Pr"
                    .Vect_Entree(12) = .Pexterne_In_Impose
                    .Vect_Entree(11) = .Vect_Entree(12) + .Vect_Entree(9)
                Case "E_QnPr"
                    .Vect_Entree(12) = .Pexterne_In_Impose
                    .Vect_Entree(11) = .Vect_Entree(12) + .Vect_Entree(9)
            End Select
            ' With Pc_Nul the step is marked as broken through and falls through to the
            ' outlet-type switch, where SL_n and SL_r then open both phases.
            If .Pc_Nul Then
                CL_Sat = 0
                .Breakthrough = True
            Else
                ' A centrifuge run fixes CL_Sat at 1 and its own outlet flags, then returns before
                ' the breakthrough logic below.
                If TPF_flow.ExperimentType = "centri" Then
                    CL_Sat = 1
                    Select Case .Sortie_Type
                        Case "SL_n-BFr0"
                            Qr_Out = 1
                            Qn_Out = 0
                        Case "SL_r-BFn0"
                            Qr_Out = 0
                            Qn_Out = 1
                            .Vect_Sortie(12) = .Pexterne_Out_Impose
                            .Vect_Sortie(11) = .Vect_Sortie(12) + .Vect_Sortie(9)
                    End Select
                    Exit Sub
                End If

            End If

            Select Case .Sortie_Type
                Case "SL_n", "SL_n-BFr0"
                    Qn_Out = 1
                    If Not .Breakthrough Then
                        Qr_Out = 0
                    Else
                        CL_Sat = 1
                        Qr_Out = 1
                    End If
                Case "SL_r", "SL_r-BFn0"
                    Qr_Out = 1
                    .Vect_Sortie(12) = .Pexterne_Out_Impose
                    .Vect_Sortie(11) = .Vect_Sortie(12) + .Vect_Sortie(9)
                    If Not .Breakthrough Then
                        Qn_Out = 0
                    Else
                        Qn_Out = 1
                        CL_Sat = 1
                    End If
                Case "Qn0Pr"
                    .Vect_Sortie(12) = .Pexterne_Out_Impose
                    .Vect_Sortie(11) = .Vect_Sortie(12) + .Vect_Sortie(9)
                    Qn_Out = 0
                    Qr_Out = 1
                Case "PnQr0"
                    Qn_Out = 1
                    Qr_Out = 0
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Sets the constant boundary flags once, on the first pass. Each entry type fixes which inlet
    ''' rates are imposed (Qn_IN, Qr_IN = 0), whether the primary inlet pressure is imposed (Pn_In),
    ''' and which pressure is primary (Kp). A positive resistance switches its face to a fixed
    ''' transmissibility. An unknown entry type shows a message and returns before any outlet flag
    ''' is set.
    ''' </summary>
    Public Sub FullyImplicit_Compr_Cste_CL()
        Rn_In = 0
        Rr_IN = 0
        Rn_Out = 0
        Rr_Out = 0
        With TPF_Simul

            Select Case .Entree_Type
                Case "E_PnQr"
                    Qn_IN = 1
                    Qr_IN = 0
                    Pn_In = 1
                    Kp = 1
                Case "E_QnPr"
                    Qn_IN = 0
                    Qr_IN = 1
                    Pn_In = 1
                    Kp = 0
                Case "E_PnQr0"
                    Qr_IN = 0
                    Qn_IN = 1
                    Pn_In = 1
                    Kp = 1
                    Rn_In = -(.Resistance_In > 0)

                Case "E_Qn0Pr"
                    Qr_IN = 1
                    Qn_IN = 0
                    Pn_In = 1
                    Kp = 0
                    Rr_IN = -(.Resistance_In > 0)
                Case "E_QnQr0"
                    Qn_IN = 0
                    Qr_IN = 0
                    Pn_In = 0
                    Kp = 0
                    Rn_In = -(.Resistance_In > 0)
                Case "E_Qn0Qr"
                    Qr_IN = 0
                    Qn_IN = 0
                    Pn_In = 0
                    Kp = 1
                    Rr_IN = -(.Resistance_In > 0)
                Case "E_QnQr"
                    Qr_IN = 0
                    Qn_IN = 0
                    Pn_In = 0
                    ' Both inlet rates imposed: the primary phase follows the mean saturation.
                    ' SatMin 0.2 and SatMax 0.8 give a threshold of 0.5, so Sat_Moy_SI = 0.6 gives
                    ' Kp = 0.
                    If .Sat_Moy_SI > ((TwoPhaseFlow.SatMax_SI + TwoPhaseFlow.SatMin_SI) * 0.5) Then
                        Kp = 0
                    Else
                        Kp = 1
                    End If

                Case "E_Qn0Qr0"
                    Qr_IN = 0
                    Qn_IN = 0
                    Pn_In = 0
                    Kp = 1
                Case Else
                    MsgBox("error in FullyImplicit_input_Temps,  inputType not defined")
                    Exit Sub
            End Select

            CL_Sat = 0
            If TPF_Simul.Pc_Nul Then
                TPF_Simul.Breakthrough = True
            End If
            ' Centrifuge runs give resistance flags to the SL_n-BFr0 and SL_r-BFn0 outlets; other
            ' runs give them only to the PnQr0 and Qn0Pr outlets.
            If TPF_flow.ExperimentType = "centri" Then
                CL_Sat = 1
                Select Case .Sortie_Type
                    Case "SL_n-BFr0"
                        Qr_Out = 1
                        Qn_Out = 0
                        Rr_Out = -(.Resistance_Out > 0)
                    Case "SL_r-BFn0"
                        Qr_Out = 0
                        Qn_Out = 1
                        Rn_Out = -(.Resistance_Out > 0)
                End Select
            Else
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
                        Rn_Out = -(.Resistance_Out > 0)
                    Case "Qn0Pr"
                        Qn_Out = 0
                        Qr_Out = 1
                        Rr_Out = -(.Resistance_Out > 0)
                End Select
            End If
        End With
    End Sub
    ''' <summary>
    ''' Refreshes the face rates in columns 20 and 21 as transmissibility times potential. The inlet
    ''' rate is recomputed only for a computed inlet phase; otherwise the imposed rate is copied to
    ''' cell 1. The outlet uses PotNe/PotRe at index Nb_Mailles. These rates feed the |rate| factor
    ''' in FullyImplicit_Compr_Transmissibilities.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Flow_Rate()

        With TPF_Simul
            Dim i As Integer
            i = 1
            If Qn_IN = 1 Then
                .Vect_Entree(20) = .Vect_Entree(22) * PotNo(i)
            End If
            If Qr_IN = 1 Then
                .Vect_Entree(21) = .Vect_Entree(23) * PotRo(i)
            End If
            .Tab_Profil(20, i) = .Vect_Entree(20)
            .Tab_Profil(21, i) = .Vect_Entree(21)

            For i = 2 To .Nb_Mailles
                .Tab_Profil(20, i) = .Tab_Profil(22, i) * PotNo(i)
                .Tab_Profil(21, i) = .Tab_Profil(23, i) * PotRo(i)

            Next i
            .Vect_Sortie(20) = .Vect_Sortie(22) * PotNe(.Nb_Mailles)
            .Vect_Sortie(21) = .Vect_Sortie(23) * PotRe(.Nb_Mailles)

        End With
    End Sub
    ''' <summary>
    ''' First-pass setup: initial pressures and densities, then the upwind, density and derivative
    ''' arrays. Upwind flags for faces 1..Nb_Mailles start at 1. dPdP holds the column 2 weights of
    ''' the face-pressure average in FullyImplicit_Compr_Rho_Compr: weights 1 and 3 for cells i - 1
    ''' and i give dPdP(1, i) = 0.25 and dPdP(2, i) = 0.75.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Init()
        FullyImplicit_Compr_Init_Pressions()
        FullyImplicit_Compr_Init_Rho()
        With TPF_Simul
            Dim i As Integer

            ReDim BackN(.Nb_Mailles + 1)
            ReDim BackR(.Nb_Mailles + 1)
            ReDim Dn(2 * .Nb_Mailles + 1)
            ReDim Cn(2 * .Nb_Mailles + 1)
            ReDim DR(2 * .Nb_Mailles + 1)
            ReDim Cr(2 * .Nb_Mailles + 1)
            ReDim dPdP(2, .Nb_Mailles + 1)
            i = 1
            BackN(i) = 1
            BackR(i) = 1
            dPdP(1, i) = 0
            dPdP(2, i) = 1

            For i = 2 To .Nb_Mailles
                BackN(i) = 1
                BackR(i) = 1
                dPdP(1, i) = .Tab_Profil(2, i - 1) / (.Tab_Profil(2, i - 1) + .Tab_Profil(2, i))
                dPdP(2, i) = .Tab_Profil(2, i) / (.Tab_Profil(2, i - 1) + .Tab_Profil(2, i))
            Next i
            i = .Nb_Mailles + 1
            dPdP(1, i) = 1
            dPdP(2, i) = 0

        End With
    End Sub
    ''' <summary>
    ''' Builds the starting pressure field. Column 19 starts from column 18. After
    ''' FullyImplicit_Calcul_Table on the inlet, the inlet column 9 value is copied to every cell
    ''' and to the outlet. A uniform primary pressure comes from the first outlet time-table
    ''' pressure, and the secondary pressure is then primary + (-1)^Kp * column 9.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Init_Pressions()
        With TPF_Simul
            Dim i As Integer
            .Vect_Entree(19) = .Vect_Entree(18)

            For i = 1 To .Nb_Mailles
                .Tab_Profil(19, i) = .Tab_Profil(18, i)
            Next i

            .Vect_Sortie(19) = .Vect_Sortie(18)
            FullyImplicit_Calcul_Table(.Vect_Entree(19), .Vect_Entree(9), .Vect_Entree(7), .Vect_Entree(8), .Vect_Entree(30), .Vect_Entree(13), .Vect_Entree(14))


            For i = 1 To .Nb_Mailles
                .Tab_Profil(9, i) = .Vect_Entree(9)
            Next i
            .Vect_Sortie(9) = .Vect_Entree(9)

            Select Case .Sortie_Type
                Case "SL_n", "PnQr0", "SL_n-BFr0"
                    ' The outlet's imposed phase decides the shift: with Kp = 0, an outlet
                    ' pressure of 100 and column 9 = 5, an N-pressure outlet gives a primary
                    ' column 12 pressure of 95; with Kp = 1 it stays 100.
                    .Vect_Sortie(31) = .Vect_Input_Time_Pext_Out(1) - (1 - Kp) * .Vect_Sortie(9)
                Case "SL_r", "Qn0Pr", "SL_r-BFn0"
                    .Vect_Sortie(31) = .Vect_Input_Time_Pext_Out(1) + Kp * .Vect_Sortie(9)
            End Select

            For i = 1 To .Nb_Mailles
                .Tab_Profil(31, i) = .Vect_Sortie(31)
            Next i
            .Vect_Entree(31) = .Vect_Sortie(31)

            .Vect_Entree(12 - Kp) = .Vect_Entree(31)
            For i = 1 To .Nb_Mailles
                .Tab_Profil(12 - Kp, i) = .Tab_Profil(31, i)
            Next i
            .Vect_Sortie(12 - Kp) = .Vect_Sortie(31)

            ' (-1)^Kp gives column 11 = column 12 + column 9 when Kp = 0, and column 12 = column
            ' 11 - column 9 when Kp = 1.
            .Vect_Entree(11 + Kp) = .Vect_Entree(12 - Kp) + (-1) ^ Kp * .Vect_Entree(9)
            For i = 1 To .Nb_Mailles
                .Tab_Profil(11 + Kp, i) = .Tab_Profil(12 - Kp, i) + (-1) ^ Kp * .Tab_Profil(9, i)
            Next i

            .Vect_Sortie(11 + Kp) = .Vect_Sortie(12 - Kp) + (-1) ^ Kp * .Vect_Sortie(9)

        End With
    End Sub
    ''' <summary>
    ''' Sets the previous-time densities in columns 32 and 33 from RhoNR and RhoR of the initial
    ''' phase pressures; the first step's accumulation terms are measured against them.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Init_Rho()
        With TPF_Simul
            Dim i As Integer
            .Vect_Entree(32) = RhoNR(.Vect_Entree(11))
            .Vect_Entree(33) = RhoR(.Vect_Entree(12))
            For i = 1 To .Nb_Mailles
                .Tab_Profil(32, i) = RhoNR(.Tab_Profil(11, i))
                .Tab_Profil(33, i) = RhoR(.Tab_Profil(12, i))
            Next i
            .Vect_Sortie(32) = RhoNR(.Vect_Sortie(11))
            .Vect_Sortie(33) = RhoR(.Vect_Sortie(12))

        End With
    End Sub
    ''' <summary>
    ''' Loads boundary data for the new time. The dimensionless time, capped at 1, goes through
    ''' Calcul_Analytical to a time-table index that selects imposed pressures, rates, the
    ''' body-force factor and, for EOR runs, inlet concentrations. Imposed values are blended with
    ''' current ones through the 0/1 flags, so a computed inlet rate or a free inlet pressure keeps
    ''' its current value.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Input_Temps()
        Dim t_s As Double
        Dim t_min As Double
        Dim Flag_Analytical As Boolean

        With TPF_Simul

            t_s = .Temps_Courant_Simul * TwoPhaseFlow.ReferenceTime / TPF_Simul.Duration_Cor_SI

            'plafonnement a sa valeur max
            If t_s > 1 Then
                t_s = 1
            End If

            Indice = 64
            Calcul_Analytical(t_s, t_min, Flag_Analytical)
            Dim i As Integer
            ' CInt rounds to the nearest integer, halves to even (2.5 gives 2, 3.5 gives 4); 0 is
            ' raised to 1, and values above BT_Courant * Vect_Input_Time_Nb_par_BT are lowered to
            ' it.
            i = CInt(t_min)
            If i = 0 Then
                i = 1
            ElseIf i > .BT_Courant * .Vect_Input_Time_Nb_par_BT Then
                i = .BT_Courant * .Vect_Input_Time_Nb_par_BT
            End If

            .Pexterne_Out_Impose = .Vect_Input_Time_Pext_Out(i)
            .Pexterne_In_Impose = .Vect_Input_Time_Pext_In(i)

            .Vect_Entree(20) = (1 - Qn_IN) * .Vect_Input_Time_QNonRef_In(i) + _
                Qn_IN * .Vect_Entree(20)
            .Vect_Entree(21) = (1 - Qr_IN) * .Vect_Input_Time_QRef_In(i) + _
               Qr_IN * .Vect_Entree(21)

            .Vect_Entree(12 - Kp) = Pn_In * .Pexterne_In_Impose + _
                                    (1 - Pn_In) * .Vect_Entree(12 - Kp)

            .Pexterne_Out_Calcule = .Pexterne_Out_Impose
            ' The imposed outlet pressure goes to the phase named by the outlet type, and the
            ' other phase follows through column 9: SL_n with 100 and column 9 = 5 gives column 12
            ' = 95.
            Select Case .Sortie_Type

                Case "SL_n", "SL_n-BFr0"
                    .Vect_Sortie(11) = .Pexterne_Out_Impose
                    .Vect_Sortie(12) = .Vect_Sortie(11) - .Vect_Sortie(9)
                Case "SL_r", "SL_r-BFn0"

                    .Vect_Sortie(12) = .Pexterne_Out_Impose
                    .Vect_Sortie(11) = .Vect_Sortie(12) + .Vect_Sortie(9)
                Case "Qn0Pr"
                    .Vect_Sortie(12) = .Pexterne_Out_Impose
                    .Vect_Sortie(11) = .Vect_Sortie(12) + .Vect_Sortie(9)
                Case "PnQr0"
                    .Vect_Sortie(11) = .Pexterne_Out_Impose
                    .Vect_Sortie(12) = .Vect_Sortie(11) - .Vect_Sortie(9)
            End Select

            Facteur_Potentiel = .Vect_Input_Time_Potential_Ref(i)
            ' Inside this nested With, .Vect_Entree is TPF_EOR's vector, not TPF_Simul's. The loop
            ' includes N_Species, so it writes N_Species + 1 entries starting at index 3.
            With TPF_EOR
                If .Simul_EOR Then
                    For j As Short = 0 To CShort(.N_Species)
                        .Vect_Entree(3 + j) = .Vect_Input_Time_C(j, i)
                    Next j
                End If
            End With
        End With
    End Sub
    ''' <summary>
    ''' Commits the accepted step as the new previous-time state. Column 19 goes to column 18 and
    ''' the primary pressure to column 31. Densities go to columns 32 and 33: cells take their
    ''' centre densities, inlet and outlet their face densities.
    ''' FullyImplicit_Compr_Retour_InputTemps_Vect restores from these same columns, so this may run
    ''' only after the step is accepted.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Mise_A_Jour_Vect()
        With TPF_Simul
            Dim i As Integer

            .Q_Total_t = .Q_Total_t_plus
            .Vect_Entree(18) = .Vect_Entree(19)
            For i = 1 To .Nb_Mailles
                .Tab_Profil(18, i) = .Tab_Profil(19, i)
            Next i
            .Vect_Sortie(18) = .Vect_Sortie(19)

            .Vect_Entree(31) = .Vect_Entree(12 - Kp)
            For i = 1 To .Nb_Mailles
                .Tab_Profil(31, i) = .Tab_Profil(12 - Kp, i)
            Next i
            .Vect_Sortie(31) = .Vect_Sortie(12 - Kp)

            .Vect_Entree(32) = Dn(1)
            For i = 1 To .Nb_Mailles
                .Tab_Profil(32, i) = Dn(i + .Nb_Mailles + 1)
            Next i
            .Vect_Sortie(32) = Dn(.Nb_Mailles + 1)

            .Vect_Entree(33) = DR(1)
            For i = 1 To .Nb_Mailles
                .Tab_Profil(33, i) = DR(i + .Nb_Mailles + 1)
            Next i
            .Vect_Sortie(33) = DR(.Nb_Mailles + 1)

        End With
    End Sub
    ''' <summary>
    ''' Refreshes the saturation-dependent parameters after each pressure and saturation update. It
    ''' covers column 9, the inlet and cell tables, per-entry-type inlet adjustments, the outlet
    ''' column 9, heterogeneity scaling, the column 10 gradients and the column 13/14 multipliers.
    ''' The EOR HS_LS model replaces the table calls with TPF_EOR_Kr_HS_LS.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Parametres_S()
        Dim i As Integer

        With TPF_Simul
            If TPF_EOR.Simul_EOR Then
                If TPF_EOR.EOR_Type = "HS_LS" Then
                    TPF_EOR_Kr_HS_LS()
                    GoTo end_paramSrne_Compr
                End If
            End If

            FullyImplicit_Table_Pc(.iDir(0), .Vect_Entree(19), .Vect_Entree(9), .Vect_Entree(30), .Vect_Entree(24), .Vect_Entree(25))
            FullyImplicit_Table_Kr(.Vect_Entree(19), .Vect_Entree(7), .Vect_Entree(8), .Vect_Entree(13), .Vect_Entree(14), .Vect_Entree(28), .Vect_Entree(29))

            For i = 1 To .Nb_Mailles
                FullyImplicit_Calcul_Table(.Tab_Profil(19, i), .Tab_Profil(9, i), .Tab_Profil(7, i), .Tab_Profil(8, i), .Tab_Profil(30, i), .Tab_Profil(13, i), .Tab_Profil(14, i))
            Next i
            FullyImplicit_Calcul_Table(.Vect_Sortie(19), .Vect_Sortie(9), .Vect_Sortie(7), .Vect_Sortie(8), .Vect_Sortie(30), .Vect_Sortie(13), .Vect_Sortie(14))

            If TPF_EOR.Simul_EOR Then
                TPF_EOR_Kr_Pc()
            End If
end_paramSrne_Compr:
            Select Case .Entree_Type
                Case "E_PnQr0"

                    ' For E_PnQr0, a zero or positive N inlet potential gives the N side the
                    ' summed column 7 + 8 and 13 + 14 values; right after a restart PotNo(1) is 0,
                    ' so this branch applies.
                    If PotNo(1) >= 0 Then
                        .Vect_Entree(7) = .Vect_Entree(7) + .Vect_Entree(8)
                        .Vect_Entree(13) = .Vect_Entree(13) + .Vect_Entree(14)
                    End If
                Case "E_PnQr", "E_QnQr0"

                    ' Keeps the inlet column 7 value at 0.001 or more while N flows inward, so the
                    ' inlet N transmissibility is not built from a smaller value.
                    If .Vect_Entree(7) < 0.001 Then
                        If PotNo(1) > 0 Then
                            .Vect_Entree(7) = 0.001
                        End If
                    End If
                Case "E_QnPr", "E_Qn0Qr"

                    If .Vect_Entree(8) < 0.001 Then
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

            ' After breakthrough, or with CL_Sat = 1, the outlet column 9 is zeroed, so
            ' FullyImplicit_Compr_Rho_Compr makes both outlet pressures equal.
            If .Breakthrough Or CL_Sat = 1 Then
                .Vect_Sortie(9) = 0
            End If

            Select Case .Heterogeneity
                Case "PorousPlate"
                    If Sample.Heterogeneity_Pc Then
                        .Vect_Entree(9) = .Vect_Entree(9) * (.Vect_Entree(39) / _
                            .Vect_Entree(38))
                        For i = 1 To .Nb_Mailles
                            .Tab_Profil(9, i) = .Tab_Profil(9, i) * ( _
                                .Tab_Profil(39, i) / .Tab_Profil(38, i))
                        Next i
                        .Vect_Sortie(9) = .Vect_Sortie(9) * (.Vect_Sortie(39) / .Vect_Sortie(38))
                    Else
                        ' Without Heterogeneity_Pc, column 9 is blended with column 39 by the
                        ' column 38 weight: column 38 = 0.25, column 9 = 4 and column 39 = 8 give
                        ' 0.25 * 4 + 0.75 * 8 = 7.
                        .Vect_Entree(9) = .Vect_Entree(38) * .Vect_Entree(9) + _
                            (1 - .Vect_Entree(38)) * .Vect_Entree(39)
                        For i = 1 To .Nb_Mailles
                            .Tab_Profil(9, i) = .Tab_Profil(38, i) * .Tab_Profil(9, i) + _
                                (1 - .Tab_Profil(38, i)) * .Tab_Profil(39, i)
                        Next i
                        .Vect_Sortie(9) = .Vect_Sortie(38) * .Vect_Sortie(9) + _
                            (1 - .Vect_Sortie(38)) * .Vect_Sortie(39)
                    End If

                    ' Column 10 is the per-face gradient of column 9: cell 1 against the inlet
                    ' over column 3, interior cells against the previous cell, and the outlet
                    ' against the last cell over column 4.
                    i = 1
                    .Tab_Profil(10, i) = (.Tab_Profil(9, i) - .Vect_Entree(9)) / .Tab_Profil(3, i)
                    .Vect_Entree(10) = .Tab_Profil(10, i)

                    For i = 2 To .Nb_Mailles
                        .Tab_Profil(10, i) = (.Tab_Profil(9, i) - .Tab_Profil(9, i - 1)) / .Tab_Profil(3, i)
                    Next i

                    i = .Nb_Mailles
                    .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, i)) / .Tab_Profil(4, i)

                    ' Inlet and outlet column 13/14 values are zeroed by a resistance flag, outlet
                    ' ones also by a closed outlet; interior cells only get the column 40/34
                    ' multipliers.
                    .Vect_Entree(13) = (1 - Rn_In) * .Vect_Entree(13) * .Vect_Entree(40)
                    .Vect_Entree(14) = (1 - Rr_IN) * .Vect_Entree(14) * .Vect_Entree(34)

                    For i = 1 To .Nb_Mailles
                        .Tab_Profil(13, i) = .Tab_Profil(13, i) * .Tab_Profil(40, i)
                        .Tab_Profil(14, i) = .Tab_Profil(14, i) * .Tab_Profil(34, i)
                    Next i

                    .Vect_Sortie(13) = Qn_Out * (1 - Rn_Out) * .Vect_Sortie(13) * .Vect_Sortie(40)
                    .Vect_Sortie(14) = Qr_Out * (1 - Rr_Out) * .Vect_Sortie(14) * .Vect_Sortie(34)
                Case "composite", "profiles"
                    .Vect_Entree(9) = .Vect_Entree(9) * (.Vect_Entree(39) / .Vect_Entree(38))
                    For i = 1 To .Nb_Mailles
                        .Tab_Profil(9, i) = .Tab_Profil(9, i) * (.Tab_Profil(39, i) / .Tab_Profil(38, i))
                    Next i
                    .Vect_Sortie(9) = .Vect_Sortie(9) * (.Vect_Sortie(39) / .Vect_Sortie(38))
                    ' With Pc_Nul, the column 10 gradients keep their previous values.
                    If Not .Pc_Nul Then
                        i = 1
                        .Tab_Profil(10, i) = (.Tab_Profil(9, i) - .Vect_Entree(9)) / .Tab_Profil(3, i)
                        .Vect_Entree(10) = .Tab_Profil(10, i)

                        For i = 2 To .Nb_Mailles
                            .Tab_Profil(10, i) = (.Tab_Profil(9, i) - .Tab_Profil(9, i - 1)) / .Tab_Profil(3, i)
                        Next i

                        i = .Nb_Mailles
                        .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, i)) / .Tab_Profil(4, i)
                    End If
                    .Vect_Entree(13) = (1 - Rn_In) * .Vect_Entree(13) * .Vect_Entree(40)
                    .Vect_Entree(14) = (1 - Rr_IN) * .Vect_Entree(14) * .Vect_Entree(34)

                    For i = 1 To .Nb_Mailles
                        .Tab_Profil(13, i) = .Tab_Profil(13, i) * .Tab_Profil(40, i)
                        .Tab_Profil(14, i) = .Tab_Profil(14, i) * .Tab_Profil(34, i)
                    Next i

                    .Vect_Sortie(13) = Qn_Out * (1 - Rn_Out) * .Vect_Sortie(13) * .Vect_Sortie(40)
                    .Vect_Sortie(14) = Qr_Out * (1 - Rr_Out) * .Vect_Sortie(14) * .Vect_Sortie(34)
                Case Else
                    .Vect_Entree(13) = (1 - Rn_In) * .Vect_Entree(13)
                    .Vect_Entree(14) = (1 - Rr_IN) * .Vect_Entree(14)
                    .Vect_Sortie(13) = Qn_Out * (1 - Rn_Out) * .Vect_Sortie(13)
                    .Vect_Sortie(14) = Qr_Out * (1 - Rr_Out) * .Vect_Sortie(14)
                    If Not .Pc_Nul Then
                        i = 1
                        .Tab_Profil(10, i) = (.Tab_Profil(9, i) - .Vect_Entree(9)) / .Tab_Profil(3, i)
                        .Vect_Entree(10) = .Tab_Profil(10, i)

                        For i = 2 To .Nb_Mailles
                            .Tab_Profil(10, i) = (.Tab_Profil(9, i) - .Tab_Profil(9, i - 1)) / .Tab_Profil(3, i)
                        Next i

                        i = .Nb_Mailles
                        .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, i)) / .Tab_Profil(4, i)
                    End If
            End Select

        End With
    End Sub
    ''' <summary>
    ''' Each face potential is body force minus primary-pressure gradient, with a column 10
    ''' correction for the non-primary phase: subtracted for N when Kp = 0, added for R when Kp = 1.
    ''' Inlet potentials are zeroed for imposed-rate phases and outlet ones for closed outlet
    ''' phases. The upwind flags then follow the signs, with zero counting as forward.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Potentiel()
        With TPF_Simul
            Dim i As Integer
            i = 1

            PotNo(i) = Qn_IN * (.Tab_Profil(5, i) - .Tab_Profil(I_Dp, i) - (1 - Kp) * .Tab_Profil(10, i))
            PotRo(i) = Qr_IN * (.Tab_Profil(6, i) - .Tab_Profil(I_Dp, i) + Kp * .Tab_Profil(10, i))

            For i = 2 To .Nb_Mailles
                PotNo(i) = .Tab_Profil(5, i) - .Tab_Profil(I_Dp, i) - (1 - Kp) * .Tab_Profil(10, i)
                PotRo(i) = .Tab_Profil(6, i) - .Tab_Profil(I_Dp, i) + Kp * .Tab_Profil(10, i)
            Next i

            i = .Nb_Mailles
            PotNe(i) = Qn_Out * (.Vect_Sortie(5) - .Vect_Sortie(I_Dp) - (1 - Kp) * .Vect_Sortie(10))
            PotRe(i) = Qr_Out * (.Vect_Sortie(6) - .Vect_Sortie(I_Dp) + Kp * .Vect_Sortie(10))

            For i = 1 To .Nb_Mailles
                If PotNo(i) < 0 Then
                    BackN(i) = 0
                Else
                    BackN(i) = 1
                End If
                If PotRo(i) < 0 Then
                    BackR(i) = 0
                Else
                    BackR(i) = 1
                End If
            Next i
            i = .Nb_Mailles
            If PotNe(i) < 0 Then
                BackN(i + 1) = 0
            Else
                BackN(i + 1) = 1
            End If
            If PotRe(i) < 0 Then
                BackR(i + 1) = 0
            Else
                BackR(i + 1) = 1
            End If

        End With
    End Sub
    ''' <summary>
    ''' Variant of FullyImplicit_Compr_Resolution that solves the EOR concentrations inside each
    ''' Newton iteration and counts their change, TPF_EOR.Sum_DeltaC, in the convergence test; it
    ''' also restores the EOR vectors before a restart. Otherwise it follows the same sequence and
    ''' restart rules.
    ''' </summary>
    Public Sub FullyImplicit_Compr_Resolution_BackUp_FB_19_10_18()
        Dim t_sim_old As Double
        Dim i As Integer
        Dim Local_Flag_Dt_Sat_Max, Flag_recommence As Boolean


        With TPF_Simul
            ReDim Jacob(2 * .Nb_Mailles, 7)
            ReDim Mat_LU(2 * .Nb_Mailles, 7)
            ReDim VectX(2 * .Nb_Mailles)
            ReDim VectF(2 * .Nb_Mailles)
            ReDim PotNe(.Nb_Mailles)
            ReDim PotNo(.Nb_Mailles)
            ReDim PotRe(.Nb_Mailles)
            ReDim PotRo(.Nb_Mailles)

            t_sim_old = .Temps_Courant_Simul

            Sat_Im_Adim = TPF_flow.SatImmobile_SI


            If .Premier_Passage Then
                If TPF_EOR.Simul_EOR Then
                    TPF_EOR_Initialise()
                End If

                FullyImplicit_Compr_Cste_CL()
                TPF_Numerical.Nb_Iterations = 1
                FullyImplicit_Compr_Init()

                .Premier_Passage = False
            End If

            NormP = 0
            NormS = 0
            For i = 1 To .Nb_Mailles
                NormP = NormP + Abs(.Tab_Profil(11 + (1 - Kp), i))
                NormS = NormS + Abs(.Tab_Profil(19, i))
            Next
Restart:
            ReDim PotNe(.Nb_Mailles)
            ReDim PotNo(.Nb_Mailles)
            ReDim PotRe(.Nb_Mailles)
            ReDim PotRo(.Nb_Mailles)

            Dim Norm_DS, Norm_DP As Double
            Norm_DP = 100
            NormVectF = 100

            inr = 1
            .Temps_Courant_Simul = t_sim_old + .Dt_Courant

            FullyImplicit_Compr_Input_Temps()
            I_Dp = 17 + (1 - Kp) * 10

            FullyImplicit_Compr_Rho_Compr()
            FullyImplicit_Compr_Calcul_Centri_Force()
            FullyImplicit_Compr_Parametres_S()
            FullyImplicit_Compr_CL()
            FullyImplicit_Compr_Transmissibilities()
            FullyImplicit_Compr_Calcul_Qin_dP()
            If GEN_Defaut.Navigation.Flag_Simul_Premier_Dt Then

                FullyImplicit_FirstGuess_Pressions(Kp, I_Dp)
            End If
            Do
                FullyImplicit_Compr_Potentiel()
                If .inertial Then
                    FullyImplicit_Compr_Flow_Rate()
                End If
                FullyImplicit_Compr_Sortie_NoBckFl()
                FullyImplicit_Compr_Calcul_DP_DS(Norm_DS, Local_Flag_Dt_Sat_Max)
                If TPF_EOR.Simul_EOR Then
                    FullyImplicit_Compr_Flow_Rate()
                    TPF_EOR_Rho_from_Compr(Dn, DR)
                    TPF_EOR_Resolution(BackN, BackR)
                    ' Here the test is absolute: Norm_DS + Sum_DeltaC against Delta_Sat_Maille,
                    ' replacing the scaled flag returned by FullyImplicit_Compr_Calcul_DP_DS.
                    Local_Flag_Dt_Sat_Max = Norm_DS + TPF_EOR.Sum_DeltaC >= .Delta_Sat_Maille
                End If
                If Local_Flag_Dt_Sat_Max Or inr = 1 Then

                    If inr > 4 Or (Norm_DS > 1.5 * Norm_DP And inr >= 3) _
                         Or (Norm_DS > 100 * Norm_DP) Then
                        If .Dt_Courant / 10 > .Dt_Min Then
                            Flag_recommence = Norm_DS > 100 * Norm_DP

                            .Dt_Courant = .Dt_Courant / 10

                            ' Unlike the main routine, the EOR vectors are also restored before
                            ' the retry.
                            FullyImplicit_Compr_Retour_InputTemps_Vect()
                            If TPF_EOR.Simul_EOR Then
                                TPF_EOR_Retour_InputTemps_Vect()
                            End If
                            GoTo Restart
                        End If
                    End If
                    FullyImplicit_Calcul_P_S(Kp, VectX)
                    If TPF_EOR.Simul_EOR Then
                        TPF_EOR_Calcul_C()
                    End If
                    FullyImplicit_Compr_Rho_Compr()
                    FullyImplicit_Compr_Calcul_Centri_Force()
                    FullyImplicit_Compr_Parametres_S()
                    FullyImplicit_Compr_CL()
                    FullyImplicit_Compr_Transmissibilities()

                    FullyImplicit_Compr_Calcul_Qin_dP()
                    inr = inr + 1
                    If inr > 10 Then
                        GoTo Fin_Cap
                    Else
                        Norm_DP = Norm_DS
                    End If

                Else
                    Exit Do
                End If
            Loop


Fin:        'Si convergence obtenue
            FullyImplicit_Calcul_P_S(Kp, VectX)
            If TPF_EOR.Simul_EOR Then
                TPF_EOR_Calcul_C()
            End If
Fin_Cap:
            FullyImplicit_Compr_Rho_Compr()
            FullyImplicit_Compr_Calcul_Centri_Force()
            FullyImplicit_Compr_Parametres_S()

            If .inertial Then
                If Qn_IN = 1 Then
                    .Vect_Entree(20) = .Vect_Entree(22) * (.Vect_Entree(5) - .Vect_Entree(I_Dp) - (1 - Kp) * .Vect_Entree(10))
                End If
                If Qr_IN = 1 Then
                    .Vect_Entree(21) = .Vect_Entree(23) * (.Vect_Entree(6) - .Vect_Entree(I_Dp) + Kp * .Vect_Entree(10))
                End If
            End If

            FullyImplicit_Compr_CL()
            FullyImplicit_Compr_Calcul_Qin_dP()

            .VarSat_Max = 0
            For i = 1 To .Nb_Mailles
                If Abs(.Tab_Profil(19, i) - .Tab_Profil(18, i)) > .VarSat_Max Then
                    .VarSat_Max = Abs(.Tab_Profil(19, i) - .Tab_Profil(18, i))
                End If
            Next i

            TPF_Numerical.Nb_Iterations = TPF_Numerical.Nb_Iterations + 1

            FullyImplicit_Gestion_Dt_DSMax(Flag_recommence)

            FullyImplicit_Compr_Calcul_P_calcule()
            FullyImplicit_Compr_Calcul_Qout()
            FullyImplicit_Compr_Mise_A_Jour_Vect()
            If TPF_EOR.Simul_EOR Then
                TPF_EOR_Update_Vect()
            End If

        End With
    End Sub
    ''' <summary>
    ''' Advances the simulation by one time step of Dt_Courant, possibly reduced. Each attempt
    ''' reloads boundary data and recomputes derived quantities in a fixed order: densities feed the
    ''' body-force terms, which with the tables and flags feed the transmissibilities and inlet
    ''' gradient. The Newton loop ends when the increment test passes or after 10 iterations, and
    ''' restarts with Dt / 10 on poor convergence. Post-processing runs EOR, records the largest
    ''' saturation change, adjusts Dt and commits the step.
    ''' </summary>
    Public Sub FullyImplicit_Compr_Resolution()
        Dim t_sim_old As Double
        Dim i As Integer
        Dim Local_Flag_Dt_Sat_Max, Flag_recommence, Flag_Dt_Sum_sat_max As Boolean


        With TPF_Simul
            ReDim Jacob(2 * .Nb_Mailles, 7)
            ReDim Mat_LU(2 * .Nb_Mailles, 7)
            ReDim VectX(2 * .Nb_Mailles)
            ReDim VectF(2 * .Nb_Mailles)
            ReDim PotNe(.Nb_Mailles)
            ReDim PotNo(.Nb_Mailles)
            ReDim PotRe(.Nb_Mailles)
            ReDim PotRo(.Nb_Mailles)

            ' Kept so that every restart re-advances from the same start time with the reduced Dt.
            t_sim_old = .Temps_Courant_Simul

            Sat_Im_Adim = TPF_flow.SatImmobile_SI


            If .Premier_Passage Then
                If TPF_EOR.Simul_EOR Then
                    TPF_EOR_Initialise()
                End If

                FullyImplicit_Compr_Cste_CL()
                TPF_Numerical.Nb_Iterations = 1
                FullyImplicit_Compr_Init()

                .Premier_Passage = False
            End If

            ' Scales for the tolerance in FullyImplicit_Compr_Calcul_DP_DS, taken from the
            ' start-of-step state and not recomputed on restart.
            NormP = 0
            NormS = 0
            For i = 1 To .Nb_Mailles
                NormP = NormP + Abs(.Tab_Profil(11 + (1 - Kp), i))
                NormS = NormS + Abs(.Tab_Profil(19, i))
            Next
' Potentials are reallocated to zero so a restart reuses no upwind information from the abandoned
' attempt; FullyImplicit_Compr_Parametres_S therefore sees PotNo(1) = 0.
Restart:
            ReDim PotNe(.Nb_Mailles)
            ReDim PotNo(.Nb_Mailles)
            ReDim PotRe(.Nb_Mailles)
            ReDim PotRo(.Nb_Mailles)

            Dim Norm_DS, Norm_DP As Double
            ' Norm_DP starts at 100, so on the first iteration only the 100 * Norm_DP test can
            ' fire, for an increment above 10000.
            Norm_DP = 100
            NormVectF = 100

            inr = 1
            .Temps_Courant_Simul = t_sim_old + .Dt_Courant

            FullyImplicit_Compr_Input_Temps()
            ' Needs Kp, which is fixed on the first pass, and must be set before
            ' FullyImplicit_Compr_Calcul_Qin_dP and FullyImplicit_Compr_Sortie_NoBckFl write
            ' through it.
            I_Dp = 17 + (1 - Kp) * 10

            FullyImplicit_Compr_Rho_Compr()
            FullyImplicit_Compr_Calcul_Centri_Force()
            FullyImplicit_Compr_Parametres_S()
            FullyImplicit_Compr_CL()
            FullyImplicit_Compr_Transmissibilities()
            FullyImplicit_Compr_Calcul_Qin_dP()
            If GEN_Defaut.Navigation.Flag_Simul_Premier_Dt Then

                FullyImplicit_FirstGuess_Pressions(Kp, I_Dp)
            End If
            Do
                FullyImplicit_Compr_Potentiel()
                If .inertial Then
                    FullyImplicit_Compr_Flow_Rate()
                End If
                FullyImplicit_Compr_Sortie_NoBckFl()
                FullyImplicit_Compr_Calcul_DP_DS(Norm_DS, Local_Flag_Dt_Sat_Max)

                ' A True flag means the increment is still too large; the first iteration always
                ' applies its update, so the loop cannot exit before one Newton update.
                If Local_Flag_Dt_Sat_Max Or inr = 1 Then
                    'sans eor
                    If inr > 4 Or (Norm_DS > 1.5 * Norm_DP And inr >= 3) _
                         Or (Norm_DS > 100 * Norm_DP) Then
                        ' Reached when inr > 4, when the increment grows past 1.5 times the
                        ' previous one from the third iteration on (0.9 after 0.5 qualifies, since
                        ' 0.9 > 0.75), or when it jumps past 100 times it. The step is retried
                        ' with Dt / 10 only while that stays above Dt_Min; otherwise the iterate
                        ' is applied and iteration goes on.
                        If .Dt_Courant / 10 > .Dt_Min Then
                            ' Records whether the cut came from the 100-fold jump; passed to
                            ' FullyImplicit_Gestion_Dt_DSMax after the step.
                            Flag_recommence = Norm_DS > 100 * Norm_DP

                            .Dt_Courant = .Dt_Courant / 10

                            ' Column 19 and the primary pressure return to the saved previous-time
                            ' values before the retry.
                            FullyImplicit_Compr_Retour_InputTemps_Vect()
                            GoTo Restart
                        End If
                    End If
                    ' Applies VectX, then recomputes every derived quantity in the same order as
                    ' at the start, so the next residual is evaluated at the new iterate.
                    FullyImplicit_Calcul_P_S(Kp, VectX)

                    FullyImplicit_Compr_Rho_Compr()
                    FullyImplicit_Compr_Calcul_Centri_Force()
                    FullyImplicit_Compr_Parametres_S()
                    FullyImplicit_Compr_CL()
                    FullyImplicit_Compr_Transmissibilities()

                    FullyImplicit_Compr_Calcul_Qin_dP()
                    inr = inr + 1
                    ' Iteration 11 is reached only once Dt can no longer be cut; the loop then
                    ' leaves through Fin_Cap without applying the last solved increment.
                    If inr > 10 Then
                        GoTo Fin_Cap
                    Else
                        Norm_DP = Norm_DS
                    End If

                Else
                    Exit Do
                End If
            Loop


' Converged exit: the increment from the last solve, which met the tolerance, is applied here
' before the final refresh.
Fin:        'Si convergence obtenue
            FullyImplicit_Calcul_P_S(Kp, VectX)
Fin_Cap:
            FullyImplicit_Compr_Rho_Compr()
            FullyImplicit_Compr_Calcul_Centri_Force()
            FullyImplicit_Compr_Parametres_S()

            ' For inertial runs, computed inlet rates are refreshed from the final potentials
            ' before the boundary flags and inlet gradient are recomputed.
            If .inertial Then
                If Qn_IN = 1 Then
                    .Vect_Entree(20) = .Vect_Entree(22) * (.Vect_Entree(5) - .Vect_Entree(I_Dp) - (1 - Kp) * .Vect_Entree(10))
                End If
                If Qr_IN = 1 Then
                    .Vect_Entree(21) = .Vect_Entree(23) * (.Vect_Entree(6) - .Vect_Entree(I_Dp) + Kp * .Vect_Entree(10))
                End If
            End If

            FullyImplicit_Compr_CL()
            FullyImplicit_Compr_Calcul_Qin_dP()

            If Not TPF_EOR.Simul_EOR Then
            Else

                ' EOR concentrations are iterated on the final flow field: TPF_EOR_Resolution runs
                ' at least twice and at most 10 times, stopping once Sum_DeltaC falls below
                ' Delta_Sat_Maille.
                inr = 1


                FullyImplicit_Compr_Transmissibilities()
                FullyImplicit_Compr_Sortie_NoBckFl()
                FullyImplicit_Compr_Potentiel()
                FullyImplicit_Compr_Flow_Rate()
                TPF_EOR_Rho_from_Compr(Dn, DR)
                Do


                    TPF_EOR_Resolution(BackN, BackR)
                    Flag_Dt_Sum_sat_max = TPF_EOR.Sum_DeltaC >= .Delta_Sat_Maille
                    If Flag_Dt_Sum_sat_max Or inr = 1 Then
                        inr = inr + 1
                        If inr > 10 Then

                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If

                Loop


            End If
            ' VarSat_Max is the largest |column 19 - column 18| over the cells, computed just
            ' before FullyImplicit_Gestion_Dt_DSMax is called.
            .VarSat_Max = 0
            For i = 1 To .Nb_Mailles
                If Abs(.Tab_Profil(19, i) - .Tab_Profil(18, i)) > .VarSat_Max Then
                    .VarSat_Max = Abs(.Tab_Profil(19, i) - .Tab_Profil(18, i))
                End If
            Next i

            TPF_Numerical.Nb_Iterations = TPF_Numerical.Nb_Iterations + 1

            FullyImplicit_Gestion_Dt_DSMax(Flag_recommence)

            ' Order matters: FullyImplicit_Compr_Calcul_Qout reads columns 18, 32 and 33 as
            ' previous-time values, so it must precede FullyImplicit_Compr_Mise_A_Jour_Vect, which
            ' overwrites them.
            FullyImplicit_Compr_Calcul_P_calcule()
            FullyImplicit_Compr_Calcul_Qout()
            FullyImplicit_Compr_Mise_A_Jour_Vect()
            If TPF_EOR.Simul_EOR Then
                TPF_EOR_Update_Vect()
            End If


        End With
    End Sub
    ''' <summary>
    ''' Undoes a rejected attempt: column 19 goes back to column 18, and the primary pressure back
    ''' to column 31, at inlet, cells and outlet. FullyImplicit_Compr_Rho_Compr rebuilds the
    ''' secondary pressure from these at the restart.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Retour_InputTemps_Vect()
        Dim i As Integer
        With TPF_Simul
            .Vect_Entree(19) = .Vect_Entree(18)
            For i = 1 To .Nb_Mailles
                .Tab_Profil(19, i) = .Tab_Profil(18, i)
            Next i
            .Vect_Sortie(19) = .Vect_Sortie(18)

            .Vect_Entree(12 - Kp) = .Vect_Entree(31)
            For i = 1 To .Nb_Mailles
                .Tab_Profil(12 - Kp, i) = .Tab_Profil(31, i)
            Next i
            .Vect_Sortie(12 - Kp) = .Vect_Sortie(31)
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the secondary pressure from the primary one and column 9, then evaluates densities
    ''' and compressibilities at the inlet, at every cell centre and at the outlet. Interior faces
    ''' use a column 2-weighted mean of the neighbour pressures: 100 and 200 with weights 1 and 3
    ''' give 175. Everything later in an iteration reads Dn, DR, Cn and Cr, so this runs first after
    ''' each pressure change.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Rho_Compr()
        Dim i As Integer
        Dim Pmoy As Double

        With TPF_Simul
            .Vect_Entree(11 + Kp) = .Vect_Entree(12 - Kp) + (-1) ^ Kp * .Vect_Entree(9)
            For i = 1 To .Nb_Mailles
                .Tab_Profil(11 + Kp, i) = .Tab_Profil(12 - Kp, i) + (-1) ^ Kp * .Tab_Profil(9, i)
            Next i

            .Vect_Sortie(11 + Kp) = .Vect_Sortie(12 - Kp) + (-1) ^ Kp * .Vect_Sortie(9)

            i = 1

            Dn(i) = RhoNR(.Vect_Entree(11))
            Cn(i) = ComprNR(.Vect_Entree(11))
            DR(i) = RhoR(.Vect_Entree(12))
            Cr(i) = ComprR(.Vect_Entree(12))
            Dn(i + .Nb_Mailles + 1) = RhoNR(.Tab_Profil(11, i))
            DR(i + .Nb_Mailles + 1) = RhoR(.Tab_Profil(12, i))
            Cn(i + .Nb_Mailles + 1) = ComprNR(.Tab_Profil(11, i))
            Cr(i + .Nb_Mailles + 1) = ComprR(.Tab_Profil(12, i))

            For i = 2 To .Nb_Mailles - 1

                Pmoy = (.Tab_Profil(11, i) * .Tab_Profil(2, i) + .Tab_Profil(11, i - 1) * _
                                .Tab_Profil(2, i - 1)) / (.Tab_Profil(2, i) + .Tab_Profil(2, i - 1))

                Dn(i) = RhoNR(Pmoy)
                Cn(i) = ComprNR(Pmoy)

                Pmoy = (.Tab_Profil(12, i) * .Tab_Profil(2, i) + .Tab_Profil(12, i - 1) * _
                                .Tab_Profil(2, i - 1)) / (.Tab_Profil(2, i) + .Tab_Profil(2, i - 1))

                DR(i) = RhoR(Pmoy)
                Cr(i) = ComprR(Pmoy)

                Dn(i + .Nb_Mailles + 1) = RhoNR(.Tab_Profil(11, i))
                DR(i + .Nb_Mailles + 1) = RhoR(.Tab_Profil(12, i))
                Cn(i + .Nb_Mailles + 1) = ComprNR(.Tab_Profil(11, i))
                Cr(i + .Nb_Mailles + 1) = ComprR(.Tab_Profil(12, i))
            Next i
            ' The last cell repeats the interior-face average for face Nb_Mailles, then sets the
            ' outlet face Nb_Mailles + 1 from the outlet pressures.
            i = .Nb_Mailles

            Pmoy = (.Tab_Profil(11, i) * .Tab_Profil(2, i) + .Tab_Profil(11, i - 1) * _
                            .Tab_Profil(2, i - 1)) / (.Tab_Profil(2, i) + .Tab_Profil(2, i - 1))

            Dn(i) = RhoNR(Pmoy)
            Cn(i) = ComprNR(Pmoy)

            Pmoy = (.Tab_Profil(12, i) * .Tab_Profil(2, i) + .Tab_Profil(12, i - 1) * _
                            .Tab_Profil(2, i - 1)) / (.Tab_Profil(2, i) + .Tab_Profil(2, i - 1))

            DR(i) = RhoR(Pmoy)
            Cr(i) = ComprR(Pmoy)


            Dn(i + 1) = RhoNR(.Vect_Sortie(11))
            Cn(i + 1) = ComprNR(.Vect_Sortie(11))
            DR(i + 1) = RhoR(.Vect_Sortie(12))
            Cr(i + 1) = ComprR(.Vect_Sortie(12))

            Dn(i + .Nb_Mailles + 1) = RhoNR(.Tab_Profil(11, i))
            DR(i + .Nb_Mailles + 1) = RhoR(.Tab_Profil(12, i))
            Cn(i + .Nb_Mailles + 1) = ComprNR(.Tab_Profil(11, i))
            Cr(i + .Nb_Mailles + 1) = ComprR(.Tab_Profil(12, i))

        End With

    End Sub
    ''' <summary>
    ''' For outlets that block one phase's backflow, a negative outlet potential of that phase is
    ''' clamped. The potential and outlet transmissibility are zeroed, and the outlet gradient is
    ''' set so the potential formula yields zero, e.g. column 6 + Kp * column 10 for R. Runs after
    ''' FullyImplicit_Compr_Potentiel and before the residual reads these values.
    ''' </summary>
    Private Sub FullyImplicit_Compr_Sortie_NoBckFl()
        With TPF_Simul
            Select Case .Sortie_Type

                Case "SL_n-BFr0"
                    'cas ou Qr est negative dPn/dp du cas BFn0 est modifie
                    If PotRe(.Nb_Mailles) < 0 Then
                        PotRe(.Nb_Mailles) = 0
                        .Vect_Sortie(23) = 0
                        .Vect_Sortie(I_Dp) = (.Vect_Sortie(6) + Kp * .Vect_Sortie(10))
                    End If
                Case "SL_r-BFn0"
                    If PotNe(.Nb_Mailles) < 0 Then
                        PotNe(.Nb_Mailles) = 0
                        .Vect_Sortie(22) = 0
                        .Vect_Sortie(I_Dp) = (.Vect_Sortie(5) - (1 - Kp) * .Vect_Sortie(10))

                    End If
            End Select
        End With

    End Sub
    ''' <summary>
    ''' Face transmissibilities in columns 22 (N) and 23 (R): the upstream column 7 or 8 value times
    ''' its column 40 or 34 multiplier, divided by 1 + beta * previous-time density * that value *
    ''' |face rate|, so faster flow lowers them when beta is non-zero. BackN/BackR choose the side
    ''' from the last potential pass. Flagged inlet and outlet faces take the fixed resistance;
    ''' outlet values are scaled by Qn_Out or Qr_Out.
    ''' </summary>
    Public Sub FullyImplicit_Compr_Transmissibilities()
        Dim i As Integer
        With TPF_Simul
            i = 1

            .Vect_Entree(22) = (1 - Rn_In) * (BackN(i) * .Vect_Entree(7) * .Vect_Entree(40) / (1 + .beta(0) * .Vect_Entree(32) * _
                                 .Vect_Entree(7) * Abs(.Vect_Entree(20))) _
                                  + (1 - BackN(i)) * .Tab_Profil(7, i) * .Tab_Profil(40, i) / _
                                   (1 + .beta(0) * .Tab_Profil(32, i) * .Tab_Profil(7, i) * _
                                    Abs(.Vect_Entree(20)))) + Rn_In * .Resistance_In

            .Vect_Entree(23) = (1 - Rr_IN) * (BackR(i) * .Vect_Entree(8) * .Vect_Entree(34) / (1 + .beta(1) * .Vect_Entree(33) * _
                                 .Vect_Entree(8) * Abs(.Vect_Entree(21))) _
                                  + (1 - BackR(i)) * .Tab_Profil(8, i) * .Tab_Profil(34, i) / _
                                   (1 + .beta(1) * .Tab_Profil(33, i) * .Tab_Profil(8, i) * _
                                    Abs(.Vect_Entree(21)))) + Rr_IN * .Resistance_In

            ' Face 1 is the inlet face, so the profile copies the inlet transmissibilities.
            .Tab_Profil(22, i) = .Vect_Entree(22)
            .Tab_Profil(23, i) = .Vect_Entree(23)


            ' Interior face i lies between cells i - 1 and i; its rates are columns 20 and 21 of
            ' cell i.
            For i = 2 To .Nb_Mailles
                .Tab_Profil(22, i) = (BackN(i) * .Tab_Profil(7, i - 1) * .Tab_Profil(40, i - 1) / (1 + .beta(0) * .Tab_Profil(32, i - 1) _
                                        * .Tab_Profil(7, i - 1) * Abs(.Tab_Profil(20, i)))) _
                                        + (1 - BackN(i)) * .Tab_Profil(7, i) * .Tab_Profil(40, i) / _
                                        (1 + .beta(0) * .Tab_Profil(32, i) * .Tab_Profil(7, i) * _
                                         Abs(.Tab_Profil(20, i)))
                .Tab_Profil(23, i) = (BackR(i) * .Tab_Profil(8, i - 1) * .Tab_Profil(34, i - 1) / (1 + .beta(1) * .Tab_Profil(33, i - 1) _
                                        * .Tab_Profil(8, i - 1) * Abs(.Tab_Profil(21, i)))) _
                                        + (1 - BackR(i)) * .Tab_Profil(8, i) * .Tab_Profil(34, i) / _
                                        (1 + .beta(1) * .Tab_Profil(33, i) * .Tab_Profil(8, i) * _
                                         Abs(.Tab_Profil(21, i)))
            Next i

            i = .Nb_Mailles

            ' The outlet face takes cell Nb_Mailles's values when the flag at Nb_Mailles + 1 is 1,
            ' and the outlet's own values otherwise.
            .Vect_Sortie(22) = Qn_Out * ((1 - Rn_Out) * (BackN(i + 1) * .Tab_Profil(7, i) * .Tab_Profil(40, i) / (1 + .beta(0) * .Tab_Profil(32, i) _
                                           * .Tab_Profil(7, i) * Abs(.Vect_Sortie(20))) _
                                           + (1 - BackN(i + 1)) * .Vect_Sortie(7) * .Vect_Sortie(40) / _
                                           (1 + .beta(0) * .Vect_Sortie(32) * .Vect_Sortie(7) * _
                                            Abs(.Vect_Sortie(20)))) + Rn_Out * .Resistance_Out)

            .Vect_Sortie(23) = Qr_Out * ((1 - Rr_Out) * (BackR(i + 1) * .Tab_Profil(8, i) * .Tab_Profil(34, i) / (1 + .beta(1) * .Tab_Profil(33, i) _
                                            * .Tab_Profil(8, i) * Abs(.Vect_Sortie(21))) _
                                             + (1 - BackR(i + 1)) * .Vect_Sortie(8) * .Vect_Sortie(34) / _
                                            (1 + .beta(1) * .Vect_Sortie(33) * .Vect_Sortie(8) * _
                                             Abs(.Vect_Sortie(21)))) + Rr_Out * .Resistance_Out)


            ' Outlet column 13/14 values are zeroed for a closed outlet phase, matching its zero
            ' outlet transmissibility.
            .Vect_Sortie(13) = Qn_Out * .Vect_Sortie(13)
            .Vect_Sortie(14) = Qr_Out * .Vect_Sortie(14)

        End With
    End Sub

End Module
