' Builds the finite-difference equations of a radial pressure problem on an infinite cylinder,
' plus the updates of the outer pressure Pext that closes it. Calcul_Coeff_F_Cylindre_Infini fills
' coeff_f from the cell widths. The two J_F routines then read coeff_f, the pressures and the
' per-unknown table .Vect_PDOS to build the negated residual Vec_F and a banded Jacobian for one
' Newton step. One of them handles a single medium, the other two interleaved media coupled by
' Tx_Echange. The Pext routines each apply one Newton correction to Pext from a reservoir balance.
' Option Compare Text makes every Milieu_Model string test here case-insensitive.
Option Compare Text

Module PDOS_Cylindre_Infini

    ''' <summary>
    ''' Fills six rows per cell of coeff_f from the spacings between cell centres on a non-uniform
    ''' grid. Rows 1 to 3 weight the next, own and previous pressure for a second derivative. Rows 4
    ''' to 6 do the same for a central first derivative whose own weight is zero. Example for an
    ''' interior cell with both spacings 0.1: rows 1 to 6 give 100, -200, 100, 5, 0, -5. The first
    ''' cell reads PDOS_Dr(2), so at least two cells are expected.
    ''' </summary>
    Public Sub Calcul_Coeff_F_Cylindre_Infini(ByRef coeff_f As Double(,))

        Dim ir As Integer
        Dim Delta_rj, Delta_rjp1 As Double

        With PDOS_Numerical
            For ir = 1 To .NbMaille_i
                If ir = 1 Then
                    ' At the axis the lower spacing is a full cell width, matching the mirrored
                    ' neighbour that the residual routines use there.
                    Delta_rj = .PDOS_Dr(ir)
                    Delta_rjp1 = 0.5 * (.PDOS_Dr(ir + 1) + .PDOS_Dr(ir))

                ElseIf ir = .NbMaille_i Then
                    Delta_rj = 0.5 * (.PDOS_Dr(ir - 1) + .PDOS_Dr(ir))
                    ' At the outer cell the upper spacing reaches only the face where Pext
                    ' applies. With a width of 0.1 this gives spacings 0.1 and 0.05, and rows 1 to
                    ' 3 of about 266.7, -400 and 133.3.
                    Delta_rjp1 = 0.5 * .PDOS_Dr(ir)

                Else
                    Delta_rj = 0.5 * (.PDOS_Dr(ir - 1) + .PDOS_Dr(ir))
                    Delta_rjp1 = 0.5 * (.PDOS_Dr(ir + 1) + .PDOS_Dr(ir))
                End If

                coeff_f(0 + 1, ir) = 2.0 / (Delta_rjp1 * (Delta_rjp1 + Delta_rj))
                coeff_f(1 + 1, ir) = -2.0 / (Delta_rjp1 * Delta_rj)
                coeff_f(2 + 1, ir) = 2.0 / (Delta_rj * (Delta_rjp1 + Delta_rj))
                coeff_f(3 + 1, ir) = 1.0 / (Delta_rjp1 + Delta_rj)
                coeff_f(4 + 1, ir) = 0.0
                coeff_f(5 + 1, ir) = -1.0 / (Delta_rjp1 + Delta_rj)
            Next ir

        End With

    End Sub

    ''' <summary>
    ''' Unknowns are interleaved per cell: index 2*ir-1 holds the H medium and 2*ir the L medium.
    ''' Each H row gets flux, exchange and storage terms. The L row gets the same in
    ''' "double_connecte" but only exchange and storage in "double_non_connecte". Jacobian rows use
    ''' a five-wide band centred on column 3, where column c refers to unknown row+c-3. inr is not
    ''' read here.
    ''' </summary>
    Public Sub J_F_dble_cylindric_infini(ByRef inr As Integer, ByRef Vec_F As Double(), ByRef Vec_p As Double(), ByRef Vec_pOld As Double(), ByRef Jacob As Double(,),
                                         ByRef Tx_Echange As Double, ByRef Pext As Double, ByRef Phi_H As Double, ByRef Phi_L As Double, ByRef Milieu_Model As String, ByRef coeff_f As Double(,))

        Dim ii, iip2, ir As Integer
        Dim PH, Pp1, PL, Pm1, PH_old, PL_old, ZH, Zp1, ZL, Zm1 As Double

        With PDOS_Numerical
            For ir = 1 To .NbMaille_i

                ii = (2 * ir - 1)
                iip2 = (2 * ir)

                'Assign actual values
                PH = Vec_p(ii)
                ' Old pressures feed the storage term through Fct_Rho, so the accumulation is the
                ' change from Fct_Rho(P_old) to column 3 of .Vect_PDOS over .PDOS_Dt.
                PL = Vec_p(iip2)
                PH_old = Vec_pOld(ii)
                PL_old = Vec_pOld(iip2)

                ZH = .Vect_PDOS(ii, 3 + 4)
                ZL = .Vect_PDOS(iip2, 3 + 4)

                ' At the axis the lower neighbour is the cell itself, so the gradient mirrors the
                ' centre value. At the outer cell the upper neighbour is Pext, with its factor
                ' read from row P_Nb+1 of .Vect_PDOS.
                If ir = 1 Then
                    Pm1 = Vec_p(ii)
                    Pp1 = Vec_p(ii + 2)
                    Zm1 = .Vect_PDOS(ii, 3 + 4)
                    Zp1 = .Vect_PDOS(ii + 2, 3 + 4)
                ElseIf ir = .NbMaille_i Then
                    Pm1 = Vec_p(ii - 2)
                    Pp1 = Pext
                    Zm1 = .Vect_PDOS(ii - 2, 3 + 4)
                    Zp1 = .Vect_PDOS(.P_Nb + 1, 3 + 4)
                Else
                    Pm1 = Vec_p(ii - 2)
                    Pp1 = Vec_p(ii + 2)
                    Zm1 = .Vect_PDOS(ii - 2, 3 + 4)
                    Zp1 = .Vect_PDOS(ii + 2, 3 + 4)
                End If

                ' The bracket is the radial operator Z*(P'' + P'/r) + P'*Z' plus the exchange and
                ' storage terms. It is negated, so Vec_F is minus the bracket whose derivatives
                ' Jacob holds, the usual right-hand side of a Newton step.
                Vec_F(ii) = -(
                             -Tx_Echange * ZL * (PH - PL) + ZH * (coeff_f(0 + 1, iip2 \ 2) * Pp1 + coeff_f(1 + 1, iip2 \ 2) * PH + coeff_f(2 + 1, iip2 \ 2) * Pm1 + 1 / .PDOS_R(ir) * (
                             coeff_f(3 + 1, iip2 \ 2) * Pp1 + coeff_f(4 + 1, iip2 \ 2) * PH + coeff_f(5 + 1, iip2 \ 2) * Pm1)) + (coeff_f(3 + 1, iip2 \ 2) * Pp1 + coeff_f(4 + 1, iip2 \ 2) * PH + coeff_f(5 + 1, iip2 \ 2) * Pm1) * (
                             coeff_f(3 + 1, iip2 \ 2) * Zp1 + coeff_f(4 + 1, iip2 \ 2) * ZH + coeff_f(5 + 1, iip2 \ 2) * Zm1) - Phi_H * (.Vect_PDOS(ii, 3) - Fct_Rho(PH_old)) / .PDOS_Dt
                             )

                'Compute jacobian
                Jacob(ii, 1) = ZH * (coeff_f(2 + 1, iip2 \ 2) + coeff_f(5 + 1, iip2 \ 2) / .PDOS_R(ir)) + coeff_f(5 + 1, iip2 \ 2) * (coeff_f(3 + 1, iip2 \ 2) * Zp1 + coeff_f(4 + 1, iip2 \ 2) * ZH + coeff_f(5 + 1, iip2 \ 2) * Zm1) + coeff_f(5 + 1, iip2 \ 2) * (coeff_f(3 + 1, iip2 \ 2) * Pp1 + coeff_f(4 + 1, iip2 \ 2) * PH + coeff_f(5 + 1, iip2 \ 2) * Pm1) * Fct_dAdP(Pm1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                ' Column 1 is the derivative with respect to the inner neighbour, column 5 the
                ' outer one, column 3 the diagonal and column 4 the L unknown of the same cell.
                ' The Fct_dAdP term uses the H coefficients Adim_BH, Adim_CH, Adim_KH evaluated at
                ' that neighbour's pressure.
                Jacob(ii, 5) = ZH * (coeff_f(0 + 1, iip2 \ 2) + coeff_f(3 + 1, iip2 \ 2) / .PDOS_R(ir)) + coeff_f(3 + 1, iip2 \ 2) * (coeff_f(3 + 1, iip2 \ 2) * Zp1 + coeff_f(4 + 1, iip2 \ 2) * ZH + coeff_f(5 + 1, iip2 \ 2) * Zm1) + coeff_f(3 + 1, iip2 \ 2) * (coeff_f(3 + 1, iip2 \ 2) * Pp1 + coeff_f(4 + 1, iip2 \ 2) * PH + coeff_f(5 + 1, iip2 \ 2) * Pm1) * Fct_dAdP(Pp1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                ' Column 8 of .Vect_PDOS enters where the pressure derivative of the column-7
                ' factor belongs. Column 4 stands where the connected L row uses Fct_dRhodP for
                ' the storage derivative.
                Jacob(ii, 3) = ZH * (coeff_f(1 + 1, iip2 \ 2) + coeff_f(4 + 1, iip2 \ 2) / .PDOS_R(ir)) + .Vect_PDOS(ii, 7 + 1) * (coeff_f(0 + 1, iip2 \ 2) * Pp1 + coeff_f(1 + 1, iip2 \ 2) * PH + coeff_f(2 + 1, iip2 \ 2) * Pm1 + 1 / .PDOS_R(ir) * (coeff_f(3 + 1, iip2 \ 2) * Pp1 + coeff_f(4 + 1, iip2 \ 2) * PH + coeff_f(5 + 1, iip2 \ 2) * Pm1)) + coeff_f(4 + 1, iip2 \ 2) * (coeff_f(3 + 1, iip2 \ 2) * Pp1 + coeff_f(4 + 1, iip2 \ 2) * PH + coeff_f(5 + 1, iip2 \ 2) * Pm1 + (coeff_f(3 + 1, iip2 \ 2) * Zp1 + coeff_f(4 + 1, iip2 \ 2) * ZH + coeff_f(5 + 1, iip2 \ 2) * Zm1)) - Phi_H * .Vect_PDOS(ii, 4) / .PDOS_Dt - Tx_Echange * ZL
                ' At the axis the inner neighbour is PH itself, so its derivative is folded into
                ' the diagonal.
                If ir = 1 Then
                    Jacob(ii, 3) += Jacob(ii, 1)
                End If
                ' Derivative of the exchange term -Tx_Echange*ZL*(PH-PL) with respect to PL,
                ' including the change of ZL through column 8.
                Jacob(ii, 4) = Tx_Echange * ZL - Tx_Echange * (PH - PL) * .Vect_PDOS(iip2, 7 + 1)

                ' The H row is already stored, so the neighbour variables can now be overwritten
                ' with those of the L medium for the L row.
                If Milieu_Model = "double_connecte" Then
                    If ir = 1 Then
                        Pm1 = Vec_p(iip2)
                        Pp1 = Vec_p(iip2 + 2)
                        Zm1 = .Vect_PDOS(iip2, 3 + 4)
                        Zp1 = .Vect_PDOS(iip2 + 2, 3 + 4)
                    ElseIf ir = .NbMaille_i Then
                        Pm1 = Vec_p(iip2 - 2)
                        Pp1 = Pext
                        Zm1 = .Vect_PDOS(iip2 - 2, 3 + 4)
                        ' The L medium's boundary factor sits in row P_Nb+2, one past the H
                        ' medium's.
                        Zp1 = .Vect_PDOS(.P_Nb + 2, 3 + 4)
                    Else
                        Pm1 = Vec_p(iip2 - 2)
                        Pp1 = Vec_p(iip2 + 2)
                        Zm1 = .Vect_PDOS(iip2 - 2, 3 + 4)
                        Zp1 = .Vect_PDOS(iip2 + 2, 3 + 4)
                    End If

                    Vec_F(iip2) = -(Tx_Echange * ZL * (PH - PL) + ZL * (coeff_f(0 + 1, iip2 \ 2) * Pp1 + coeff_f(1 + 1, iip2 \ 2) * PL + coeff_f(2 + 1, iip2 \ 2) * Pm1 + 1 / .PDOS_R(ir) * (coeff_f(3 + 1, iip2 \ 2) * Pp1 + coeff_f(4 + 1, iip2 \ 2) * PL + coeff_f(5 + 1, iip2 \ 2) * Pm1)) + (coeff_f(3 + 1, iip2 \ 2) * Pp1 + coeff_f(4 + 1, iip2 \ 2) * PL + coeff_f(5 + 1, iip2 \ 2) * Pm1) * (coeff_f(3 + 1, iip2 \ 2) * Zp1 + coeff_f(4 + 1, iip2 \ 2) * ZL + coeff_f(5 + 1, iip2 \ 2) * Zm1) - Phi_L * (.Vect_PDOS(iip2, 3) - Fct_Rho(PL_old)) / .PDOS_Dt)
                    Jacob(iip2, 1) = ZL * (coeff_f(2 + 1, iip2 \ 2) + coeff_f(5 + 1, iip2 \ 2) / .PDOS_R(ir)) + coeff_f(5 + 1, iip2 \ 2) * (coeff_f(3 + 1, iip2 \ 2) * Zp1 + coeff_f(4 + 1, iip2 \ 2) * ZL + coeff_f(5 + 1, iip2 \ 2) * Zm1) + coeff_f(5 + 1, iip2 \ 2) * (coeff_f(3 + 1, iip2 \ 2) * Pp1 + coeff_f(4 + 1, iip2 \ 2) * PL + coeff_f(5 + 1, iip2 \ 2) * Pm1) * Fct_dAdP(Pm1, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)
                    Jacob(iip2, 5) = ZL * (coeff_f(0 + 1, iip2 \ 2) + coeff_f(3 + 1, iip2 \ 2) / .PDOS_R(ir)) + coeff_f(3 + 1, iip2 \ 2) * (coeff_f(3 + 1, iip2 \ 2) * Zp1 + coeff_f(4 + 1, iip2 \ 2) * ZL + coeff_f(5 + 1, iip2 \ 2) * Zm1) + coeff_f(3 + 1, iip2 \ 2) * (coeff_f(3 + 1, iip2 \ 2) * Pp1 + coeff_f(4 + 1, iip2 \ 2) * PL + coeff_f(5 + 1, iip2 \ 2) * Pm1) * Fct_dAdP(Pp1, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)
                    ' Column 2 of an L row refers to the H unknown of the same cell, one index
                    ' lower.
                    Jacob(iip2, 2) = Tx_Echange * ZL
                    Jacob(iip2, 3) = ZL * (coeff_f(1 + 1, iip2 \ 2) + coeff_f(4 + 1, iip2 \ 2) / .PDOS_R(ir)) + .Vect_PDOS(iip2, 7 + 1) * (coeff_f(0 + 1, iip2 \ 2) * Pp1 + coeff_f(1 + 1, iip2 \ 2) * PL + coeff_f(2 + 1, iip2 \ 2) * Pm1 + 1 / .PDOS_R(ir) * (coeff_f(3 + 1, iip2 \ 2) * Pp1 + coeff_f(4 + 1, iip2 \ 2) * PL + coeff_f(5 + 1, iip2 \ 2) * Pm1)) + coeff_f(4 + 1, iip2 \ 2) * (coeff_f(3 + 1, iip2 \ 2) * Pp1 + coeff_f(4 + 1, iip2 \ 2) * PL + coeff_f(5 + 1, iip2 \ 2) * Pm1 + (coeff_f(3 + 1, iip2 \ 2) * Zp1 + coeff_f(4 + 1, iip2 \ 2) * ZL + coeff_f(5 + 1, iip2 \ 2) * Zm1)) - Phi_L * Fct_dRhodP(PL) / .PDOS_Dt - Tx_Echange * ZL + Tx_Echange * (PH - PL) * .Vect_PDOS(iip2, 7 + 1)
                    ' Same axis folding as for the H row.
                    If ir = 1 Then Jacob(iip2, 3) = Jacob(iip2, 3) + Jacob(iip2, 1)

                ElseIf Milieu_Model = "double_non_connecte" Then
                    ' Without connection between L cells the row has no flux term, so only the
                    ' diagonal and the coupling to H are set. Columns 1 and 5 of this row are not
                    ' written.
                    Vec_F(iip2) = -(Tx_Echange * ZL * (PH - PL) - Phi_L * (.Vect_PDOS(iip2, 3) - Fct_Rho(PL_old)) / .PDOS_Dt)
                    Jacob(iip2, 2) = Tx_Echange * ZL
                    Jacob(iip2, 3) = -Phi_L * .Vect_PDOS(iip2, 4) / .PDOS_Dt - Tx_Echange * ZL + Tx_Echange * (PH - PL) * .Vect_PDOS(iip2, 7 + 1)
                End If
            Next ir

        End With

    End Sub


    ''' <summary>
    ''' Single-medium version with one unknown per cell and a three-wide band: column 1 is the inner
    ''' neighbour, 2 the diagonal, 3 the outer neighbour. The residual is rebuilt on every call, but
    ''' Jacobian entries are written only when inr is 1, so other calls leave Jacob as it was. The
    ''' optional flags request an L1 norm of Vec_F and, when the Jacobian is built, sums of absolute
    ''' diagonals and of the estimate Jdd.
    ''' </summary>
    Public Sub J_F_simple_cylindric_infini(ByRef inr As Integer, ByRef Vec_F As Double(), ByRef Vec_p As Double(), ByRef Vec_pOld As Double(), ByRef Jacob As Double(,),
                                    ByRef Pext As Double, ByRef Phi_H As Double, ByRef Phi_L As Double, ByRef Milieu_Model As String, ByRef coeff_f As Double(,),
                                    Optional ByRef Flag_Norme_F As Boolean = False, Optional ByRef Flag_Norme_J As Boolean = False, Optional ByRef Norme_F As Double = 0, Optional ByRef Norme_J As Double = 0, Optional ByRef Norme_J_sd As Double = 0)


        Dim ir As Integer
        Dim PH, PHp1, PHm1, ZH, ZHp1, ZHm1, Pold As Double
        Dim Jdd, Ar, Dr, Drp, Drm As Double
        With PDOS_Numerical

            If Flag_Norme_F Then Norme_F = 0.0
            ' In a single-line If every statement after Then, including the one after the colon,
            ' is conditional, so both Jacobian sums are reset together.
            If Flag_Norme_J Then Norme_J = 0.0 : Norme_J_sd = 0.0

            For ir = 1 To .NbMaille_i

                'Assign actual values
                PH = Vec_p(ir)
                Pold = Vec_pOld(ir)

                If ir = 1 Then
                    PHm1 = Vec_p(ir)
                    PHp1 = Vec_p(ir + 1)
                    ZHm1 = .Vect_PDOS(ir, 7)
                    ZHp1 = .Vect_PDOS(ir + 1, 7)

                ElseIf ir = .NbMaille_i Then
                    PHm1 = Vec_p(ir - 1)
                    PHp1 = Pext
                    ZHm1 = .Vect_PDOS(ir - 1, 7)
                    ' Unlike the two-medium routine, the outer cell reuses its own column-7 factor
                    ' rather than a boundary row.
                    ZHp1 = .Vect_PDOS(ir, 7)

                Else
                    PHm1 = Vec_p(ir - 1)
                    PHp1 = Vec_p(ir + 1)
                    ZHm1 = .Vect_PDOS(ir - 1, 7)
                    ZHp1 = .Vect_PDOS(ir + 1, 7)
                End If

                ZH = .Vect_PDOS(ir, 7)

                'F
                Vec_F(ir) = -(
                            ZH * (coeff_f(0 + 1, ir) * PHp1 + coeff_f(1 + 1, ir) * PH + coeff_f(2 + 1, ir) * PHm1 + 1 / .PDOS_R(ir) * (
                            coeff_f(3 + 1, ir) * PHp1 + coeff_f(4 + 1, ir) * PH + coeff_f(5 + 1, ir) * PHm1)) + (coeff_f(3 + 1, ir) * PHp1 + coeff_f(4 + 1, ir) * PH + coeff_f(5 + 1, ir) * PHm1) * (
                            coeff_f(3 + 1, ir) * ZHp1 + coeff_f(4 + 1, ir) * ZH + coeff_f(5 + 1, ir) * ZHm1) - Phi_H * (.Vect_PDOS(ir, 3) - Fct_Rho(Pold)) / .PDOS_Dt
                            )

                ' Norme_F is the sum of absolute residuals; residuals 0.1 and -0.3 give 0.4.
                If Flag_Norme_F Then Norme_F = Norme_F + Math.Abs(Vec_F(ir))


                If inr = 1 Then
                    'Compute jacobian
                    'Partial derivatives
                    Jacob(ir, 1) = ZH * (coeff_f(2 + 1, ir) + coeff_f(5 + 1, ir) / .PDOS_R(ir)) + coeff_f(5 + 1, ir) * (coeff_f(3 + 1, ir) * ZHp1 + coeff_f(4 + 1, ir) * ZH + coeff_f(5 + 1, ir) * ZHm1) + coeff_f(5 + 1, ir) * (coeff_f(3 + 1, ir) * PHp1 + coeff_f(4 + 1, ir) * PH + coeff_f(5 + 1, ir) * PHm1) * Fct_dAdP(PHm1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                    Jacob(ir, 3) = ZH * (coeff_f(0 + 1, ir) + coeff_f(3 + 1, ir) / .PDOS_R(ir)) + coeff_f(3 + 1, ir) * (coeff_f(3 + 1, ir) * ZHp1 + coeff_f(4 + 1, ir) * ZH + coeff_f(5 + 1, ir) * ZHm1) + coeff_f(3 + 1, ir) * (coeff_f(3 + 1, ir) * PHp1 + coeff_f(4 + 1, ir) * PH + coeff_f(5 + 1, ir) * PHm1) * Fct_dAdP(PHp1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                    Jacob(ir, 2) = ZH * (coeff_f(1 + 1, ir) + coeff_f(4 + 1, ir) / .PDOS_R(ir)) + .Vect_PDOS(ir, 7 + 1) * (coeff_f(0 + 1, ir) * PHp1 + coeff_f(1 + 1, ir) * PH + coeff_f(2 + 1, ir) * PHm1 + 1 / .PDOS_R(ir) * (coeff_f(3 + 1, ir) * PHp1 + coeff_f(4 + 1, ir) * PH + coeff_f(5 + 1, ir) * PHm1)) + coeff_f(4 + 1, ir) * (coeff_f(3 + 1, ir) * PHp1 + coeff_f(4 + 1, ir) * PH + coeff_f(5 + 1, ir) * PHm1 + (coeff_f(3 + 1, ir) * ZHp1 + coeff_f(4 + 1, ir) * ZH + coeff_f(5 + 1, ir) * ZHm1)) - Phi_H * .Vect_PDOS(ir, 4) / .PDOS_Dt

                    ' Dr recovers the full central-difference width from row 4, since that row is
                    ' 1/(Delta_rj+Delta_rjp1). Jdd perturbs PH by h = sqrt(.Precision) in Fct_dAdP
                    ' and Fct_dRhodP and divides the differences by h squared, that is by
                    ' .Precision.
                    If Flag_Norme_J Then
                        Drp = coeff_f(0 + 1, ir)
                        Ar = coeff_f(1 + 1, ir)
                        Drm = coeff_f(2 + 1, ir)
                        Dr = 1 / coeff_f(3 + 1, ir)
                        Jdd = 2 * Ar * .Vect_PDOS(ir, 7 + 1) + (Drp * PHp1 + Ar * PH + Drm * PHm1 + 1 / .PDOS_R(ir) * (PHp1 - PHm1) / Dr) * (.Vect_PDOS(ir, 7 + 1) - Fct_dAdP(PH + Math.Sqrt(.Precision), PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH) - Phi_H / .PDOS_Dt * (Fct_dRhodP(PH) - Fct_dRhodP(PH + Math.Sqrt(.Precision)))) / Math.Sqrt(.Precision) ^ 2
                    End If

                    'Pc*
                    If ir = 1 Then
                        ' The mirrored inner neighbour at the axis makes column 1 part of the
                        ' diagonal, and Jdd gets matching extra terms.
                        Jacob(ir, 2) = Jacob(ir, 2) + Jacob(ir, 1)
                        If Flag_Norme_J Then
                            Jdd = Jdd + .Vect_PDOS(ir, 7 + 1) * (Drm - 1 / .PDOS_R(ir) / Dr) + 2 * .Vect_PDOS(ir, 7 + 1) / Dr ^ 2 - (PHp1 - PHm1) / Dr ^ 2 * (.Vect_PDOS(ir, 7 + 1) - Fct_dAdP(PH + Math.Sqrt(.Precision), PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)) / Math.Sqrt(.Precision) ^ 2
                        End If
                    End If

                    ' Norme_J sums absolute diagonals after the axis folding, so cell 1 counts its
                    ' combined value; both sums grow only when inr is 1.
                    If Flag_Norme_J Then
                        Norme_J = Norme_J + Math.Abs(Jacob(ir, 2))
                        Norme_J_sd = Norme_J_sd + Math.Abs(Jdd)
                    End If
                End If

            Next ir
        End With

    End Sub

    ''' <summary>
    ''' Integrates column 3 over the radius as the sum of R*Dr*value and returns it in masse. In
    ''' two-medium models the H and L values are weighted by 1-Fraction_SI and Fraction_SI. It then
    ''' applies one Newton step to Pext so that reservoir content plus sample content equals
    ''' masse_totale.
    ''' </summary>
    Public Sub PDOS_Actual_Pext_Cylindric_infini(ByRef Pext As Double, ByRef masse_totale As Double, ByRef masse As Double)

        Dim ir As Integer
        Dim Null_Volume, dPext As Double

        With PDOS_Numerical

            masse = 0.0
            Select Case PDOS.Milieu_Model

                Case "simple"

                    For ir = 1 To .P_Nb
                        masse += .PDOS_R(ir) * .PDOS_Dr(ir) * .Vect_PDOS(ir, 3)
                    Next

                Case Else

                    For ir = 1 To .NbMaille_r
                        masse += .PDOS_R(ir) * .PDOS_Dr(ir) * ((1 - PDOS.Fraction_SI) * .Vect_PDOS(2 * ir - 1, 3) + PDOS.Fraction_SI * .Vect_PDOS(2 * ir, 3))
                    Next

            End Select

            ' The sample content uses the factor 2*pi*(length ratio)*Phi_SI. The derivative dPext
            ' holds only the reservoir term, so the sample mass stays fixed during the update.
            ' Example: Null_Volume 0.02 and dPext 0.5 lower Pext by 0.04.
            Null_Volume = .Vect_PDOS(.P_Nb + 1, 3) * PDOS.Adim_Vol_Ext + 2 * Math.PI * (Sample.Length_SI / PDOS.Length_Ref) * PDOS.Phi_SI * masse - masse_totale
            dPext = .Vect_PDOS(.P_Nb + 1, 4) * PDOS.Adim_Vol_Ext
            Pext -= Null_Volume / dPext

        End With


    End Sub

    ''' <summary>
    ''' One Newton step on Pext for the outer reservoir. The balance is the reservoir's content
    ''' change from Fct_Rho(PextOld) to column 3 of row P_Nb+1, times Adim_Vol_Ext, plus the flow
    ''' through the outer face from the last cell's pressure in .P_Prof.
    ''' </summary>
    Public Sub PDOS_CondLim_Cylindric_infini(ByRef Pext As Double, ByRef PextOld As Double)

        Dim Null_Pext As Double
        Dim ndl, ndlp1 As Integer
        Dim dPext, RNp1Demi As Double
        With PDOS_Numerical
            ' Transmissibility of the outer half cell. It is the lateral factor 2*pi*Adim_Rayon
            ' times the length ratio, times the time step, over the distance .PDOS_Dr(N)/2 from
            ' the last centre to the face.
            RNp1Demi = 2 * Math.PI * PDOS.Adim_Rayon * Sample.Length_SI / PDOS.Length_Ref * .PDOS_Dt / (.PDOS_Dr(.NbMaille_i) / 2)

            'Selon que le modele est simple ou double
            If PDOS.Milieu_Model = "double_connecte" Then

                ' In the connected model both media of the last cell exchange with the reservoir:
                ' H at index 2N-1 with the factor in row P_Nb+1, and L at 2N with row P_Nb+2.
                ndl = 2 * .NbMaille_i - 1
                ndlp1 = 2 * .NbMaille_i
                'Pext
                Null_Pext = .Vect_PDOS(.P_Nb + 1, 3) * PDOS.Adim_Vol_Ext - Fct_Rho(PextOld) * PDOS.Adim_Vol_Ext + RNp1Demi * ((Pext - .P_Prof(ndl)) * .Vect_PDOS(.P_Nb + 1, 7) + (Pext - .P_Prof(ndlp1)) * .Vect_PDOS(.P_Nb + 2, 7))
                dPext = .Vect_PDOS(.P_Nb + 1, 4) * PDOS.Adim_Vol_Ext + RNp1Demi * (.Vect_PDOS(.P_Nb + 1, 7) + .Vect_PDOS(.P_Nb + 2, 7))

            ElseIf PDOS.Milieu_Model = "double_non_connecte" Then
                ' Only the H medium of the last cell reaches the reservoir when L cells are not
                ' connected.
                ndl = 2 * .NbMaille_i - 1
                'Pext
                Null_Pext = .Vect_PDOS(.P_Nb + 1, 3) * PDOS.Adim_Vol_Ext - Fct_Rho(PextOld) * PDOS.Adim_Vol_Ext + RNp1Demi * (Pext - .P_Prof(ndl)) * .Vect_PDOS(.P_Nb + 1, 7)
                dPext = .Vect_PDOS(.P_Nb + 1, 4) * PDOS.Adim_Vol_Ext + RNp1Demi * .Vect_PDOS(.P_Nb + 1, 7)

            Else
                ndl = .NbMaille_i
                'Pext
                Null_Pext = .Vect_PDOS(.P_Nb + 1, 3) * PDOS.Adim_Vol_Ext - Fct_Rho(PextOld) * PDOS.Adim_Vol_Ext + RNp1Demi * (Pext - .P_Prof(ndl)) * .Vect_PDOS(.P_Nb + 1, 7)
                dPext = .Vect_PDOS(.P_Nb + 1, 4) * PDOS.Adim_Vol_Ext + RNp1Demi * .Vect_PDOS(.P_Nb + 1, 7)

            End If
            ' The derivative treats the column-7 factors as fixed, and each call makes a single
            ' correction rather than a full solve.
            Pext -= Null_Pext / dPext

        End With

    End Sub

End Module
