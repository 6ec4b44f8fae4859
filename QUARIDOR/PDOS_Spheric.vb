' Builds the residual and Jacobian pieces of a radial pressure solve on spherical cells.
' Calcul_Coeff_F_Spheric fills a six-row stencil table for each cell. J_F_dble_spheric (two
' interleaved continua) or J_F_simple_spheric (one continuum) then reads that table to write the
' negated residual Vec_F and a banded Jacobian for a Newton step. The outer cell links to an
' external pressure Pext through Vect_PDOS row P_Nb+1, and PDOS_Actual_Pext_Spheric corrects Pext
' from a total-mass balance. Vect_PDOS columns 3, 4, 7 and 8 are only read here, so they must be
' filled beforehand; Option Compare Text makes the model-name tests case-insensitive.
Option Compare Text

Module PDOS_Spheric
    ''' <summary>
    ''' Fills coeff_f(1..6, iuL) for every cell, and both residual routines index it by cell, so it
    ''' must run before them. dr_r is the spacing to the previous node and dr_l the spacing to the
    ''' next one, each taken as the mean of the two cell widths.
    ''' </summary>
    Public Sub Calcul_Coeff_F_Spheric(ByRef coeff_f(,) As Double)
        Dim iuL As Integer
        Dim dr_r As Double, dr_l As Double

        For iuL = 1 To PDOS_Numerical.NbMaille_i

            ' The first cell uses its full width toward the centre, and the iuL+1 read means Dr(2)
            ' is accessed even when there is a single cell.
            If iuL = 1 Then
                dr_r = PDOS_Numerical.PDOS_Dr(iuL)
                dr_l = 0.5 * (PDOS_Numerical.PDOS_Dr(iuL + 1) + PDOS_Numerical.PDOS_Dr(iuL))
            ElseIf iuL = PDOS_Numerical.NbMaille_i Then
                dr_r = 0.5 * (PDOS_Numerical.PDOS_Dr(iuL - 1) + PDOS_Numerical.PDOS_Dr(iuL))
                dr_l = 0.5 * PDOS_Numerical.PDOS_Dr(iuL)
            Else
                dr_r = 0.5 * (PDOS_Numerical.PDOS_Dr(iuL - 1) + PDOS_Numerical.PDOS_Dr(iuL))
                dr_l = 0.5 * (PDOS_Numerical.PDOS_Dr(iuL + 1) + PDOS_Numerical.PDOS_Dr(iuL))
            End If

            ' Rows 1-3 are the non-uniform three-point second-derivative weights. With uniform
            ' Dr=1 an interior cell gets 1, -2, 1. The last cell (dr_l=0.5, dr_r=1) gets 2.667,
            ' -4, 1.333, which still sum to zero.
            coeff_f(1, iuL) = 2 / (dr_l * (dr_l + dr_r))       'coeff en iuL+1
            coeff_f(2, iuL) = -2 / (dr_l * dr_r)               'coeff en iuL (et en iuR)
            coeff_f(3, iuL) = 2 / (dr_r * (dr_l + dr_r))       'coeff en iuL-1
            ' Rows 4-6 are the central first-derivative weights with a zero centre weight. Uniform
            ' Dr=1 gives 0.5, 0, -0.5, and the last cell gives 0.667, 0, -0.667.
            coeff_f(4, iuL) = 1 / (dr_l + dr_r)              'coeff en iuL+1
            coeff_f(5, iuL) = 0                       'coeff en iuL ET iuR
            coeff_f(6, iuL) = -1 / (dr_l + dr_r)             'coeff en iuL-1
        Next

    End Sub

    ''' <summary>
    ''' Unknowns are interleaved as 2*iuL-1 for the first continuum and 2*iuL for the second. Vec_F
    ''' receives minus the residual and Jacob its derivatives, with column c holding the derivative
    ''' with respect to unknown row+c-3, so the columns span offsets -2 to +2. inr is not read here.
    ''' </summary>
    Public Sub J_F_dble_spheric(ByRef inr As Integer,
                                ByRef Vec_F() As Double,
                                ByRef Vec_p() As Double,
                                ByRef Vec_pOld() As Double,
                                ByRef Jacob(,) As Double,
                                ByRef Tx_Echange As Double,
                                ByRef Pext As Double,
                                ByRef Phi_H As Double,
                                ByRef Phi_L As Double,
                                ByRef Milieu_Model As String,
                                ByRef coeff_f(,) As Double)

        Dim iuL As Integer, iuR As Integer, iu As Integer
        Dim P_iuLp1 As Double, P_iuLm1 As Double, P_iuR As Double, P_iuL As Double
        Dim P_iuR_Old As Double, P_iuL_Old As Double
        Dim Yc_iuLp1 As Double, Yc_iuLm1 As Double, Yc_iuR As Double, Yc_iuL As Double

        For iuL = 1 To PDOS_Numerical.NbMaille_i
            ' Because iu is always 2*iuL, CInt(iu / 2) below is exact and equals iuL, the cell
            ' whose coeff_f column is used.
            iuR = 2 * iuL - 1
            iu = 2 * iuL
            P_iuR = Vec_p(iuR) : P_iuL = Vec_p(iu)
            P_iuR_Old = Vec_pOld(iuR) : P_iuL_Old = Vec_pOld(iu)
            Yc_iuR = PDOS_Numerical.Vect_PDOS(iuR, 7) : Yc_iuL = PDOS_Numerical.Vect_PDOS(iu, 7)

            ' At the centre cell the left neighbour is the cell itself, which gives a zero
            ' gradient there; the diagonal later absorbs the left-neighbour derivative for this
            ' reason.
            If iuL = 1 Then
                P_iuLm1 = Vec_p(iuR)
                P_iuLp1 = Vec_p(iuR + 2)
                Yc_iuLm1 = PDOS_Numerical.Vect_PDOS(iuR, 7)
                Yc_iuLp1 = PDOS_Numerical.Vect_PDOS(iuR + 2, 7)
            ElseIf iuL = PDOS_Numerical.NbMaille_i Then
                P_iuLm1 = Vec_p(iuR - 2)
                P_iuLp1 = Pext
                Yc_iuLm1 = PDOS_Numerical.Vect_PDOS(iuR - 2, 7)
                Yc_iuLp1 = PDOS_Numerical.Vect_PDOS(PDOS_Numerical.P_Nb + 1, 7)          'Attention ici
            Else
                P_iuLm1 = Vec_p(iuR - 2)
                P_iuLp1 = Vec_p(iuR + 2)
                Yc_iuLm1 = PDOS_Numerical.Vect_PDOS(iuR - 2, 7)
                Yc_iuLp1 = PDOS_Numerical.Vect_PDOS(iuR + 2, 7)
            End If

            'Filtration haute
            Vec_F(iuR) = -(-Tx_Echange * Yc_iuL * (P_iuR - P_iuL) +
                        (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuR + coeff_f(6, CInt(iu / 2)) * P_iuLm1) * (coeff_f(4, CInt(iu / 2)) * Yc_iuLp1 + coeff_f(5, CInt(iu / 2)) * Yc_iuR + coeff_f(6, CInt(iu / 2)) * Yc_iuLm1) +
                         Yc_iuR * (coeff_f(1, CInt(iu / 2)) * P_iuLp1 + coeff_f(2, CInt(iu / 2)) * P_iuR + coeff_f(3, CInt(iu / 2)) * P_iuLm1 + (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuR + coeff_f(6, CInt(iu / 2)) * P_iuLm1) * 2 / PDOS_Numerical.PDOS_R(iuL)) -
                             Phi_H * (PDOS_Numerical.Vect_PDOS(iuR, 3) - Fct_Rho(P_iuR_Old)) / PDOS_Numerical.PDOS_Dt)

            'Jacobienne Filtration Haute
            Jacob(iuR, 1) = coeff_f(6, CInt(iu / 2)) * (coeff_f(4, CInt(iu / 2)) * Yc_iuLp1 + coeff_f(5, CInt(iu / 2)) * Yc_iuR + coeff_f(6, CInt(iu / 2)) * Yc_iuLm1) +
                (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuR + coeff_f(6, CInt(iu / 2)) * P_iuLm1) * coeff_f(6, CInt(iu / 2)) * Fct_dAdP(P_iuLm1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH) + Yc_iuR * (coeff_f(3, CInt(iu / 2)) + coeff_f(6, CInt(iu / 2)) * 2 / PDOS_Numerical.PDOS_R(iuL))
            ' The residual above is the spherical flux Yc*P'' + Yc*(2/r)*P' + P'*Yc', minus the
            ' exchange and the accumulation Phi_H*(rho - rho(P_old))/Dt. Column 1 and column 5
            ' differentiate it with respect to the same-continuum neighbours, using Fct_dAdP with
            ' the H parameters for the neighbour's factor.
            Jacob(iuR, 5) = coeff_f(4, CInt(iu / 2)) * (coeff_f(4, CInt(iu / 2)) * Yc_iuLp1 + coeff_f(5, CInt(iu / 2)) * Yc_iuR + coeff_f(6, CInt(iu / 2)) * Yc_iuLm1) +
                (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuR + coeff_f(6, CInt(iu / 2)) * P_iuLm1) * coeff_f(4, CInt(iu / 2)) * Fct_dAdP(P_iuLp1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH) + Yc_iuR * (coeff_f(1, CInt(iu / 2)) + coeff_f(4, CInt(iu / 2)) * 2 / PDOS_Numerical.PDOS_R(iuL))

            ' At the first cell the left neighbour is the unknown itself, so its column-1
            ' derivative is added into the diagonal.
            If iuL = 1 Then   'filtration haute premiere maille
                Jacob(iuR, 3) = Jacob(iuR, 1) + coeff_f(5, CInt(iu / 2)) * (coeff_f(4, CInt(iu / 2)) * Yc_iuLp1 + coeff_f(5, CInt(iu / 2)) * Yc_iuR + coeff_f(6, CInt(iu / 2)) * Yc_iuLm1) +
                    PDOS_Numerical.Vect_PDOS(iuR, 8) * coeff_f(5, CInt(iu / 2)) * (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuR + coeff_f(6, CInt(iu / 2)) * P_iuLm1) +
                    PDOS_Numerical.Vect_PDOS(iuR, 8) * (coeff_f(1, CInt(iu / 2)) * P_iuLp1 + coeff_f(2, CInt(iu / 2)) * P_iuR + coeff_f(3, CInt(iu / 2)) * P_iuLm1 + (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuR + coeff_f(6, CInt(iu / 2)) * P_iuLm1) * 2 / PDOS_Numerical.PDOS_R(iuL)) +
                    Yc_iuR * (coeff_f(2, CInt(iu / 2)) + coeff_f(5, CInt(iu / 2)) * 2 / PDOS_Numerical.PDOS_R(iuL)) -
                    Phi_H * Fct_dRhodP(P_iuR) / PDOS_Numerical.PDOS_Dt - Tx_Echange * Yc_iuL
            Else
                ' The diagonal pairs Vect_PDOS column 8 with the derivative of this cell's
                ' column-7 factor, and pairs Fct_dRhodP with the accumulation term. It also
                ' removes Tx_Echange*Yc_iuL for the exchange.
                Jacob(iuR, 3) = coeff_f(5, CInt(iu / 2)) * (coeff_f(4, CInt(iu / 2)) * Yc_iuLp1 + coeff_f(5, CInt(iu / 2)) * Yc_iuR + coeff_f(6, CInt(iu / 2)) * Yc_iuLm1) +
                    PDOS_Numerical.Vect_PDOS(iuR, 8) * coeff_f(5, CInt(iu / 2)) * (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuR + coeff_f(6, CInt(iu / 2)) * P_iuLm1) +
                    PDOS_Numerical.Vect_PDOS(iuR, 8) * (coeff_f(1, CInt(iu / 2)) * P_iuLp1 + coeff_f(2, CInt(iu / 2)) * P_iuR + coeff_f(3, CInt(iu / 2)) * P_iuLm1 + (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuR + coeff_f(6, CInt(iu / 2)) * P_iuLm1) * 2 / PDOS_Numerical.PDOS_R(iuL)) +
                    Yc_iuR * (coeff_f(2, CInt(iu / 2)) + coeff_f(5, CInt(iu / 2)) * 2 / PDOS_Numerical.PDOS_R(iuL)) -
                    Phi_H * Fct_dRhodP(P_iuR) / PDOS_Numerical.PDOS_Dt - Tx_Echange * Yc_iuL
            End If

            ' Derivative of the exchange term -Tx*Yc_iuL*(P_iuR-P_iuL) with respect to P_iuL, the
            ' unknown one place to the right. Yc_iuL depends on P_iuL, which adds the column-8
            ' product.
            Jacob(iuR, 4) = Tx_Echange * Yc_iuL - Tx_Echange * (P_iuR - P_iuL) * PDOS_Numerical.Vect_PDOS(iu, 8)

            '#####################################################Niveaux deux################################################
            If Milieu_Model = "double_connecte" Then

                ' For the second continuum the neighbours are reloaded at steps of 2 starting from
                ' iu. The outer factor comes from row P_Nb+2, and the L parameters replace the H
                ' ones in Fct_dAdP.
                If iuL = 1 Then
                    P_iuLm1 = Vec_p(iu)
                    P_iuLp1 = Vec_p(iu + 2)
                    Yc_iuLm1 = PDOS_Numerical.Vect_PDOS(iu, 7)
                    Yc_iuLp1 = PDOS_Numerical.Vect_PDOS(iu + 2, 7)
                ElseIf iuL = PDOS_Numerical.NbMaille_i Then
                    P_iuLm1 = Vec_p(iu - 2)
                    P_iuLp1 = Pext
                    Yc_iuLm1 = PDOS_Numerical.Vect_PDOS(iu - 2, 7)
                    Yc_iuLp1 = PDOS_Numerical.Vect_PDOS(PDOS_Numerical.P_Nb + 2, 7)          'Attention ici
                Else
                    P_iuLm1 = Vec_p(iu - 2)
                    P_iuLp1 = Vec_p(iu + 2)
                    Yc_iuLm1 = PDOS_Numerical.Vect_PDOS(iu - 2, 7)
                    Yc_iuLp1 = PDOS_Numerical.Vect_PDOS(iu + 2, 7)
                End If

                ' The exchange enters with the opposite sign to the first-continuum row, so the
                ' amount lost by one continuum is gained by the other. Both rows use Yc of the
                ' second continuum.
                Vec_F(iu) = -(Tx_Echange * Yc_iuL * (P_iuR - P_iuL) +
                      (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuL + coeff_f(6, CInt(iu / 2)) * P_iuLm1) * (coeff_f(4, CInt(iu / 2)) * Yc_iuLp1 + coeff_f(5, CInt(iu / 2)) * Yc_iuL + coeff_f(6, CInt(iu / 2)) * Yc_iuLm1) +
                       Yc_iuL * (coeff_f(1, CInt(iu / 2)) * P_iuLp1 + coeff_f(2, CInt(iu / 2)) * P_iuL + coeff_f(3, CInt(iu / 2)) * P_iuLm1 + (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuL + coeff_f(6, CInt(iu / 2)) * P_iuLm1) * 2 / PDOS_Numerical.PDOS_R(iuL)) -
                           Phi_L * (PDOS_Numerical.Vect_PDOS(iu, 3) - Fct_Rho(P_iuL_Old)) / PDOS_Numerical.PDOS_Dt)

                Jacob(iu, 1) = coeff_f(6, CInt(iu / 2)) * (coeff_f(4, CInt(iu / 2)) * Yc_iuLp1 + coeff_f(5, CInt(iu / 2)) * Yc_iuL + coeff_f(6, CInt(iu / 2)) * Yc_iuLm1) +
                    (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuL + coeff_f(6, CInt(iu / 2)) * P_iuLm1) * coeff_f(6, CInt(iu / 2)) * Fct_dAdP(P_iuLm1, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL) + Yc_iuL * (coeff_f(3, CInt(iu / 2)) + coeff_f(6, CInt(iu / 2)) * 2 / PDOS_Numerical.PDOS_R(iuL))
                Jacob(iu, 5) = coeff_f(4, CInt(iu / 2)) * (coeff_f(4, CInt(iu / 2)) * Yc_iuLp1 + coeff_f(5, CInt(iu / 2)) * Yc_iuL + coeff_f(6, CInt(iu / 2)) * Yc_iuLm1) +
                    (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuL + coeff_f(6, CInt(iu / 2)) * P_iuLm1) * coeff_f(4, CInt(iu / 2)) * Fct_dAdP(P_iuLp1, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL) + Yc_iuL * (coeff_f(1, CInt(iu / 2)) + coeff_f(4, CInt(iu / 2)) * 2 / PDOS_Numerical.PDOS_R(iuL))
                ' Derivative with respect to P_iuR, which sits one place to the left of this row.
                Jacob(iu, 2) = Tx_Echange * Yc_iuL

                ' The same centre-cell fold as for the first continuum: the self-referencing left
                ' neighbour moves column 1 into the diagonal.
                If iuL = 1 Then   'filtration haute premiere maille
                    Jacob(iu, 3) = Jacob(iu, 1) + coeff_f(5, CInt(iu / 2)) * (coeff_f(4, CInt(iu / 2)) * Yc_iuLp1 + coeff_f(5, CInt(iu / 2)) * Yc_iuL + coeff_f(6, CInt(iu / 2)) * Yc_iuLm1) +
                           PDOS_Numerical.Vect_PDOS(iu, 8) * coeff_f(5, CInt(iu / 2)) * (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuL + coeff_f(6, CInt(iu / 2)) * P_iuLm1) +
                           PDOS_Numerical.Vect_PDOS(iu, 8) * (coeff_f(1, CInt(iu / 2)) * P_iuLp1 + coeff_f(2, CInt(iu / 2)) * P_iuL + coeff_f(3, CInt(iu / 2)) * P_iuLm1 + (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuL + coeff_f(6, CInt(iu / 2)) * P_iuLm1) * 2 / PDOS_Numerical.PDOS_R(iuL)) +
                           Yc_iuL * (coeff_f(2, CInt(iu / 2)) + coeff_f(5, CInt(iu / 2)) * 2 / PDOS_Numerical.PDOS_R(iuL)) -
                           Phi_L * Fct_dRhodP(P_iuL) / PDOS_Numerical.PDOS_Dt - Tx_Echange * Yc_iuL + Tx_Echange * (P_iuR - P_iuL) * PDOS_Numerical.Vect_PDOS(iu, 8)
                Else
                    Jacob(iu, 3) = coeff_f(5, CInt(iu / 2)) * (coeff_f(4, CInt(iu / 2)) * Yc_iuLp1 + coeff_f(5, CInt(iu / 2)) * Yc_iuL + coeff_f(6, CInt(iu / 2)) * Yc_iuLm1) +
                           PDOS_Numerical.Vect_PDOS(iu, 8) * coeff_f(5, CInt(iu / 2)) * (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuL + coeff_f(6, CInt(iu / 2)) * P_iuLm1) +
                           PDOS_Numerical.Vect_PDOS(iu, 8) * (coeff_f(1, CInt(iu / 2)) * P_iuLp1 + coeff_f(2, CInt(iu / 2)) * P_iuL + coeff_f(3, CInt(iu / 2)) * P_iuLm1 + (coeff_f(4, CInt(iu / 2)) * P_iuLp1 + coeff_f(5, CInt(iu / 2)) * P_iuL + coeff_f(6, CInt(iu / 2)) * P_iuLm1) * 2 / PDOS_Numerical.PDOS_R(iuL)) +
                           Yc_iuL * (coeff_f(2, CInt(iu / 2)) + coeff_f(5, CInt(iu / 2)) * 2 / PDOS_Numerical.PDOS_R(iuL)) -
                           Phi_L * Fct_dRhodP(P_iuL) / PDOS_Numerical.PDOS_Dt - Tx_Echange * Yc_iuL + Tx_Echange * (P_iuR - P_iuL) * PDOS_Numerical.Vect_PDOS(iu, 8)
                End If


            ElseIf Milieu_Model = "double_non_connecte" Then


                ' In the non-connected model the second continuum has no radial flux, only
                ' exchange and accumulation. Columns 1 and 5 of its row are therefore not written
                ' here, and neither model name leaves row iu untouched.
                Vec_F(iu) = -(Tx_Echange * Yc_iuL * (P_iuR - P_iuL) -
                             Phi_L * (PDOS_Numerical.Vect_PDOS(iu, 3) - Fct_Rho(P_iuL_Old)) / PDOS_Numerical.PDOS_Dt)

                Jacob(iu, 2) = Tx_Echange * Yc_iuL
                ' The accumulation derivative here reads Vect_PDOS column 4 instead of calling
                ' Fct_dRhodP.
                Jacob(iu, 3) = -Phi_L * PDOS_Numerical.Vect_PDOS(iu, 4) / PDOS_Numerical.PDOS_Dt - Tx_Echange * Yc_iuL + Tx_Echange * (P_iuR - P_iuL) * PDOS_Numerical.Vect_PDOS(iu, 8)

            End If

        Next iuL

    End Sub

    ''' <summary>
    ''' Single-continuum version with one unknown per cell. The Jacobian is tridiagonal: column 1 is
    ''' the cell before, column 2 the diagonal and column 3 the cell after. The residual has the
    ''' same spherical form as in the dual routine, without exchange.
    ''' </summary>
    Public Sub J_F_simple_spheric(ByRef inr As Integer, ByRef Vec_F() As Double, ByRef Vec_p() As Double, ByRef Vec_pOld() As Double, ByRef Jacob(,) As Double, ByRef Pext As Double, ByRef Phi_H As Double, ByRef coeff_f(,) As Double)

        Dim iu As Integer
        Dim P_iuM1 As Double, P_iuP1 As Double, P_iu As Double, P_iu_Old As Double
        Dim Yc_iuM1 As Double, Yc_iuP1 As Double, Yc_iu As Double

        For iu = 1 To (PDOS_Numerical.NbMaille_i)
            P_iu = Vec_p(iu)
            P_iu_Old = Vec_pOld(iu)

            ' The centre cell mirrors itself on the left for a zero gradient, and the outer cell
            ' uses Pext with the factor from row P_Nb+1.
            If iu = 1 Then
                P_iuM1 = Vec_p(iu)
                P_iuP1 = Vec_p(iu + 1)
                Yc_iuM1 = PDOS_Numerical.Vect_PDOS(iu, 7)
                Yc_iuP1 = PDOS_Numerical.Vect_PDOS(iu + 1, 7)

            ElseIf iu = PDOS_Numerical.NbMaille_i Then
                P_iuM1 = Vec_p(iu - 1)
                P_iuP1 = Pext
                Yc_iuM1 = PDOS_Numerical.Vect_PDOS(iu - 1, 7)
                Yc_iuP1 = PDOS_Numerical.Vect_PDOS(PDOS_Numerical.P_Nb + 1, 7)

            Else
                P_iuM1 = Vec_p(iu - 1)
                P_iuP1 = Vec_p(iu + 1)
                Yc_iuM1 = PDOS_Numerical.Vect_PDOS(iu - 1, 7)
                Yc_iuP1 = PDOS_Numerical.Vect_PDOS(iu + 1, 7)
            End If

            Yc_iu = PDOS_Numerical.Vect_PDOS(iu, 7)

            ' Vec_F is the negated residual, so a Newton solve with Jacob gives the pressure
            ' increment directly.
            Vec_F(iu) = -((coeff_f(4, iu) * P_iuP1 + coeff_f(5, iu) * P_iu + coeff_f(6, iu) * P_iuM1) * (coeff_f(4, iu) * Yc_iuP1 + coeff_f(5, iu) * Yc_iu + coeff_f(6, iu) * Yc_iuM1) +
                      Yc_iu * (coeff_f(1, iu) * P_iuP1 + coeff_f(2, iu) * P_iu + coeff_f(3, iu) * P_iuM1 + (coeff_f(4, iu) * P_iuP1 + coeff_f(5, iu) * P_iu + coeff_f(6, iu) * P_iuM1) * 2 / PDOS_Numerical.PDOS_R(iu)) -
                          Phi_H * (PDOS_Numerical.Vect_PDOS(iu, 3) - Fct_Rho(P_iu_Old)) / PDOS_Numerical.PDOS_Dt)

            ' The Jacobian is only rebuilt when inr is 1. Otherwise Jacob keeps whatever the
            ' caller's array already holds, while Vec_F is still refreshed on every call.
            If inr = 1 Then
                Jacob(iu, 1) = coeff_f(6, iu) * (coeff_f(4, iu) * Yc_iuP1 + coeff_f(5, iu) * Yc_iu + coeff_f(6, iu) * Yc_iuM1) +
                    (coeff_f(4, iu) * P_iuP1 + coeff_f(5, iu) * P_iu + coeff_f(6, iu) * P_iuM1) * coeff_f(6, iu) * Fct_dAdP(P_iuM1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH) + Yc_iu * (coeff_f(3, iu) + coeff_f(6, iu) * 2 / PDOS_Numerical.PDOS_R(iu))

                ' Column 3 uses coeff rows 4 and 1, the weights on the next node, and
                ' differentiates its factor through Fct_dAdP with the H parameters.
                Jacob(iu, 3) = coeff_f(4, iu) * (coeff_f(4, iu) * Yc_iuP1 + coeff_f(5, iu) * Yc_iu + coeff_f(6, iu) * Yc_iuM1) +
                     (coeff_f(4, iu) * P_iuP1 + coeff_f(5, iu) * P_iu + coeff_f(6, iu) * P_iuM1) * coeff_f(4, iu) * Fct_dAdP(P_iuP1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH) + Yc_iu * (coeff_f(1, iu) + coeff_f(4, iu) * (2 / PDOS_Numerical.PDOS_R(iu)))

                ' At the centre cell the left neighbour is P_iu itself, so Jacob(iu,1) is added
                ' into the diagonal.
                If iu = 1 Then
                    Jacob(iu, 2) = Jacob(iu, 1) + coeff_f(5, iu) * (coeff_f(4, iu) * Yc_iuP1 + coeff_f(5, iu) * Yc_iu + coeff_f(6, iu) * Yc_iuM1) +
                           PDOS_Numerical.Vect_PDOS(iu, 8) * coeff_f(5, iu) * (coeff_f(4, iu) * P_iuP1 + coeff_f(5, iu) * P_iu + coeff_f(6, iu) * P_iuM1) +
                           PDOS_Numerical.Vect_PDOS(iu, 8) * (coeff_f(1, iu) * P_iuP1 + coeff_f(2, iu) * P_iu + coeff_f(3, iu) * P_iuM1 + (coeff_f(4, iu) * P_iuP1 + coeff_f(5, iu) * P_iu + coeff_f(6, iu) * P_iuM1) * 2 / PDOS_Numerical.PDOS_R(iu)) +
                           Yc_iu * (coeff_f(2, iu) + coeff_f(5, iu) * 2 / PDOS_Numerical.PDOS_R(iu)) -
                           Phi_H * Fct_dRhodP(P_iu) / PDOS_Numerical.PDOS_Dt
                Else
                    Jacob(iu, 2) = coeff_f(5, iu) * (coeff_f(4, iu) * Yc_iuP1 + coeff_f(5, iu) * Yc_iu + coeff_f(6, iu) * Yc_iuM1) +
                           PDOS_Numerical.Vect_PDOS(iu, 8) * coeff_f(5, iu) * (coeff_f(4, iu) * P_iuP1 + coeff_f(5, iu) * P_iu + coeff_f(6, iu) * P_iuM1) +
                           PDOS_Numerical.Vect_PDOS(iu, 8) * (coeff_f(1, iu) * P_iuP1 + coeff_f(2, iu) * P_iu + coeff_f(3, iu) * P_iuM1 + (coeff_f(4, iu) * P_iuP1 + coeff_f(5, iu) * P_iu + coeff_f(6, iu) * P_iuM1) * 2 / PDOS_Numerical.PDOS_R(iu)) +
                           Yc_iu * (coeff_f(2, iu) + coeff_f(5, iu) * 2 / PDOS_Numerical.PDOS_R(iu)) -
                           Phi_H * Fct_dRhodP(P_iu) / PDOS_Numerical.PDOS_Dt
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Sums r^2*dr*rho over the cells into masse, then takes one Newton step on Pext. Only the
    ''' external reservoir's term is differentiated, so the in-domain mass is held fixed for this
    ''' step.
    ''' </summary>
    Public Sub PDOS_Actual_Pext_Spheric(ByRef Pext As Double, ByRef masse_totale As Double, ByRef masse As Double)

        Dim iu As Double
        Dim eps_dPext As Double, eps_Pext As Double
        masse = 0

        ' Case-insensitive match on the global model name, unlike the dual routine, which receives
        ' its model as a parameter. With R = 1, 2, Dr = 1, 1 and rho = 1, 1 the sum is 1 + 4 = 5.
        If PDOS.Milieu_Model = "simple" Then
            For iu = 1 To PDOS_Numerical.NbMaille_i
                masse = masse + PDOS_Numerical.PDOS_R(iu) ^ 2 * PDOS_Numerical.PDOS_Dr(iu) * PDOS_Numerical.Vect_PDOS(iu, 3)
            Next
        Else
            For iu = 1 To PDOS_Numerical.NbMaille_i
                ' Dual media weight the two interleaved continua by 1-Fraction_SI and Fraction_SI.
                masse = masse + PDOS_Numerical.PDOS_R(iu) ^ 2 * PDOS_Numerical.PDOS_Dr(iu) * ((1 - PDOS.Fraction_SI) * PDOS_Numerical.Vect_PDOS(2 * iu - 1, 3) + PDOS.Fraction_SI * PDOS_Numerical.Vect_PDOS(2 * iu, 3))
            Next
        End If

        ' Mass-balance mismatch: reservoir mass plus 4*pi*Phi_SI times the shell sum, minus
        ' masse_totale. The 4*pi turns r^2*dr into shell volumes.
        eps_dPext = PDOS_Numerical.Vect_PDOS(PDOS_Numerical.P_Nb + 1, 3) * PDOS.Adim_Vol_Ext + 4 * Math.PI * PDOS.Phi_SI * masse - masse_totale
        ' Derivative of the reservoir mass with respect to Pext, using column 4 of the external
        ' row. If it is zero, the division below fails to give a finite step.
        eps_Pext = PDOS_Numerical.Vect_PDOS(PDOS_Numerical.P_Nb + 1, 4) * PDOS.Adim_Vol_Ext

        ' Newton update: a mismatch of 0.2 with a derivative of 4 lowers Pext by 0.05.
        Pext = Pext - eps_dPext / eps_Pext
    End Sub


End Module
