' Builds the finite-difference residuals and banded Jacobians for one-dimensional pressure
' diffusion along z, in a single medium or in two coupled media, and the Newton updates of the
' external boundary pressure Pext. Calcul_Coeff_F_1D must run first: it fills coeff_f, and the J_F
' routines apply those second-derivative and centred first-derivative weights to the pressures and
' to column 7 of PDOS_Numerical.Vect_PDOS. All routines read the shared PDOS and PDOS_Numerical
' state, where rows past P_Nb hold the external state that the first cell reaches through Pext.
' Each Pext routine takes a single Newton step and leaves iterating to the caller. Option Compare
' Text makes the Milieu_Model string tests case-insensitive.
Option Compare Text

Module PDOS_1D

#Region "1D model functions"

    ''' <summary>
    ''' For each cell kk, rows 1-3 of coeff_f are the uneven-grid weights of the second derivative
    ''' on (p+1, p, p-1), and rows 4-6 are the centred first derivative, whose centre weight 5 is
    ''' always zero. Example with every PDOS_Dz = 1: an interior cell gets 1, -2, 1 and 0.5, 0,
    ''' -0.5. The first cell, whose backward distance is half a cell, gets 4/3, -4, 8/3, which still
    ''' sum to zero.
    ''' </summary>
    Public Sub Calcul_Coeff_F_1D(ByRef coeff_f(,) As Double)
        Dim Dz_m1, Dz_cm1, Dz_p1, Dz_cp1 As Double
        With PDOS_Numerical
            For kk As Integer = 1 To .NbMaille_k
                If kk = 1 Then
                    ' The first cell's upstream neighbour is the inlet face, half a cell away.
                    ' This branch also reads PDOS_Dz(2), so PDOS_Dz must hold a second entry even
                    ' for one cell.
                    Dz_cm1 = 0.5 * .PDOS_Dz(kk)
                    Dz_cp1 = 0.5 * (.PDOS_Dz(kk + 1) + .PDOS_Dz(kk))
                ElseIf kk = .NbMaille_k Then
                    ' The last cell's forward spacing is a full cell width. The J_F routines use
                    ' the cell's own pressure as its p+1 neighbour, so its first-derivative term
                    ' depends only on p and p-1.
                    Dz_cp1 = .PDOS_Dz(kk)
                    Dz_cm1 = 0.5 * (.PDOS_Dz(kk - 1) + .PDOS_Dz(kk))
                Else
                    Dz_cp1 = 0.5 * (.PDOS_Dz(kk + 1) + .PDOS_Dz(kk))
                    Dz_cm1 = 0.5 * (.PDOS_Dz(kk - 1) + .PDOS_Dz(kk))
                End If
                coeff_f(1, kk) = 2 / (Dz_cp1 * (Dz_cp1 + Dz_cm1))
                coeff_f(2, kk) = -2 / (Dz_cp1 * Dz_cm1)
                coeff_f(3, kk) = 2 / (Dz_cm1 * (Dz_cp1 + Dz_cm1))
                ' The slope spans both spacings, so coeff_f(4) + coeff_f(6) is zero for every
                ' cell.
                coeff_f(4, kk) = 1 / (Dz_cp1 + Dz_cm1)
                coeff_f(5, kk) = 0
                coeff_f(6, kk) = -1 / (Dz_cp1 + Dz_cm1)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Unknowns are interleaved: cell kk owns index 2kk-1 for the first medium (H parameters,
    ''' Phi_H) and 2kk for the second (L parameters, Phi_L). Each residual is the negated sum of the
    ''' exchange term, A times the second derivative of p, and the product of the first derivatives
    ''' of p and A, with A read from Vect_PDOS column 7. From that sum it subtracts Phi times the
    ''' change of column 3 from Fct_Rho of the old pressure, divided by PDOS_Dt.
    ''' </summary>
    Public Sub J_F_dble_1D(ByRef inr As Integer, ByRef Vec_F() As Double, ByRef Vec_p() As Double, ByRef Vec_pOld() As Double, ByRef Jacob(,) As Double, ByRef Tx_Echange As Double, ByRef Pext As Double, ByRef Phi_H As Double, ByRef Phi_L As Double, ByRef Milieu_Model As String, ByRef coeff_f(,) As Double)
        Dim ir1, ir2, ir As Integer
        Dim P_mil_mm1, P_mil_mp1, P_mil, P_mil_1, U_m1, U_p1, U As Double
        Dim Pold_mil, Pold_mil_1 As Double
        Dim VSommeHL_mm1, VSommeHL_mp1, VSommeHL, VSommeHL_mil As Double

        With PDOS_Numerical
            For kk As Integer = 1 To .NbMaille_k
                ir1 = 2 * kk - 1
                ir2 = 2 * kk
                P_mil = Vec_p(ir1)
                P_mil_1 = Vec_p(ir2)
                Pold_mil = Vec_pOld(ir1)
                Pold_mil_1 = Vec_pOld(ir2)
                VSommeHL = .Vect_PDOS(ir1, 7)
                VSommeHL_mil = .Vect_PDOS(ir2, 7)
                If kk = 1 Then
                    ' At the inlet, the upstream pressure is Pext and the upstream coefficient
                    ' comes from row P_Nb+1, the first medium's external row.
                    P_mil_mm1 = Pext
                    P_mil_mp1 = Vec_p(ir1 + 2)

                    VSommeHL_mm1 = .Vect_PDOS(.P_Nb + 1, 7)
                    VSommeHL_mp1 = .Vect_PDOS(ir1 + 2, 7)
                Else
                    If kk = .NbMaille_k Then
                        ' At the outlet, the cell is its own downstream neighbour, which gives a
                        ' zero-gradient closure.
                        P_mil_mp1 = Vec_p(ir1)
                        P_mil_mm1 = Vec_p(ir1 - 2)

                        VSommeHL_mp1 = .Vect_PDOS(ir1, 7)
                        VSommeHL_mm1 = .Vect_PDOS(ir1 - 2, 7)
                    Else
                        P_mil_mm1 = Vec_p(ir1 - 2)
                        P_mil_mp1 = Vec_p(ir1 + 2)

                        VSommeHL_mm1 = .Vect_PDOS(ir1 - 2, 7)
                        VSommeHL_mp1 = .Vect_PDOS(ir1 + 2, 7)
                    End If
                End If
                ' Exchange enters with a minus sign here and a plus sign in the second-medium
                ' residual, so what leaves one medium enters the other. Both residuals use the
                ' coefficient from row ir2.
                Vec_F(ir1) = -(-Tx_Echange * VSommeHL_mil * (P_mil - P_mil_1) + VSommeHL * (coeff_f(1, kk) * P_mil_mp1 + coeff_f(2, kk) * P_mil + coeff_f(3, kk) * P_mil_mm1) + (coeff_f(4, kk) * P_mil_mp1 + coeff_f(5, kk) * P_mil + coeff_f(6, kk) * P_mil_mm1) * (coeff_f(4, kk) * VSommeHL_mp1 + coeff_f(5, kk) * VSommeHL + coeff_f(6, kk) * VSommeHL_mm1) - Phi_H * (.Vect_PDOS(ir1, 3) - Fct_Rho(Pold_mil)) / .PDOS_Dt)

                'matrice jacobienne dF/dp
                If inr = 1 Then
                    'dF(ir1)/dp(mm1)
                    Jacob(ir1, 1) = VSommeHL * coeff_f(3, kk) + coeff_f(6, kk) * (Fct_dAdP(P_mil_mm1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH) * (coeff_f(4, kk) * P_mil_mp1 + coeff_f(5, kk) * P_mil + coeff_f(6, kk) * P_mil_mm1) + (coeff_f(4, kk) * VSommeHL_mp1 + coeff_f(5, kk) * VSommeHL + coeff_f(6, kk) * VSommeHL_mm1))
                    'dF(ir1)/dp(mip1)
                    Jacob(ir1, 5) = VSommeHL * coeff_f(1, kk) + coeff_f(4, kk) * (Fct_dAdP(P_mil_mp1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH) * (coeff_f(4, kk) * P_mil_mp1 + coeff_f(5, kk) * P_mil + coeff_f(6, kk) * P_mil_mm1) + (coeff_f(4, kk) * VSommeHL_mp1 + coeff_f(5, kk) * VSommeHL + coeff_f(6, kk) * VSommeHL_mm1))
                    'dF(ir1)/dp(mi)
                    Jacob(ir1, 3) = VSommeHL * coeff_f(2, kk) + .Vect_PDOS(ir1, 8) * (coeff_f(1, kk) * P_mil_mp1 + coeff_f(2, kk) * P_mil + coeff_f(3, kk) * P_mil_mm1) + coeff_f(5, kk) * (.Vect_PDOS(ir1, 8) * (coeff_f(4, kk) * P_mil_mp1 + coeff_f(5, kk) * P_mil + coeff_f(6, kk) * P_mil_mm1) + (coeff_f(4, kk) * VSommeHL_mp1 + coeff_f(5, kk) * VSommeHL + coeff_f(6, kk) * VSommeHL_mm1)) - Phi_H * .Vect_PDOS(ir1, 4) / .PDOS_Dt - Tx_Echange * VSommeHL_mil
                    ' Band columns are offsets in the interleaved vector: 1 is -2 (same medium,
                    ' previous cell), 2 is -1, 3 is the diagonal, 4 is +1 and 5 is +2. Entries are
                    ' written only when inr is 1; otherwise Jacob keeps what earlier calls stored.
                    ' At the last cell the p+1 neighbour is the cell itself, so column 5 is added
                    ' into the diagonal.
                    If kk = .NbMaille_k Then
                        Jacob(ir1, 3) = Jacob(ir1, 3) + Jacob(ir1, 5)
                    End If
                    'dF(ir1)/dp(mip1/2)
                    Jacob(ir1, 4) = Tx_Echange * VSommeHL_mil - Tx_Echange * (P_mil - P_mil_1) * .Vect_PDOS(ir2, 8)
                End If

                'cas double connecte
                If Milieu_Model = "double_connecte" Then
                    ' In the connected model the second medium gets its own diffusion along z,
                    ' with neighbours at ir2±2 and its inlet coefficient from row P_Nb+2.
                    If kk = 1 Then
                        P_mil_mm1 = Pext
                        P_mil_mp1 = Vec_p(ir2 + 2)

                        VSommeHL_mm1 = .Vect_PDOS(.P_Nb + 2, 7)
                        VSommeHL_mp1 = .Vect_PDOS(ir2 + 2, 7)
                    Else
                        If kk = .NbMaille_k Then
                            P_mil_mp1 = Vec_p(ir2)
                            P_mil_mm1 = Vec_p(ir2 - 2)

                            VSommeHL_mp1 = .Vect_PDOS(ir2, 7)
                            VSommeHL_mm1 = .Vect_PDOS(ir2 - 2, 7)
                        Else
                            P_mil_mm1 = Vec_p(ir2 - 2)
                            P_mil_mp1 = Vec_p(ir2 + 2)

                            VSommeHL_mm1 = .Vect_PDOS(ir2 - 2, 7)
                            VSommeHL_mp1 = .Vect_PDOS(ir2 + 2, 7)
                        End If
                    End If
                    ' This has the same form as the first-medium residual, with the exchange sign
                    ' reversed, the L-parameter coefficients and Phi_L.
                    Vec_F(ir2) = -(Tx_Echange * VSommeHL_mil * (P_mil - P_mil_1) + VSommeHL_mil * (coeff_f(1, kk) * P_mil_mp1 + coeff_f(2, kk) * P_mil_1 + coeff_f(3, kk) * P_mil_mm1) + (coeff_f(4, kk) * P_mil_mp1 + coeff_f(5, kk) * P_mil_1 + coeff_f(6, kk) * P_mil_mm1) * (coeff_f(4, kk) * VSommeHL_mp1 + coeff_f(5, kk) * VSommeHL_mil + coeff_f(6, kk) * VSommeHL_mm1) - Phi_L * (.Vect_PDOS(ir2, 3) - Fct_Rho(Pold_mil_1)) / .PDOS_Dt)

                    'matrice jacobienne dF/dp
                    If inr = 1 Then
                        'dF(ir2)/dp(mm1)
                        Jacob(ir2, 1) = VSommeHL_mil * coeff_f(3, kk) + coeff_f(6, kk) * (Fct_dAdP(P_mil_mm1, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL) * (coeff_f(4, kk) * P_mil_mp1 + coeff_f(5, kk) * P_mil_1 + coeff_f(6, kk) * P_mil_mm1) + (coeff_f(4, kk) * VSommeHL_mp1 + coeff_f(5, kk) * VSommeHL_mil + coeff_f(6, kk) * VSommeHL_mm1))
                        'dF(ir2)/dp(mip1)
                        Jacob(ir2, 5) = VSommeHL_mil * coeff_f(1, kk) + coeff_f(4, kk) * (Fct_dAdP(P_mil_mp1, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL) * (coeff_f(4, kk) * P_mil_mp1 + coeff_f(5, kk) * P_mil_1 + coeff_f(6, kk) * P_mil_mm1) + (coeff_f(4, kk) * VSommeHL_mp1 + coeff_f(5, kk) * VSommeHL_mil + coeff_f(6, kk) * VSommeHL_mm1))
                        'dF(ir2)/dp(mi1/2)
                        Jacob(ir2, 2) = Tx_Echange * VSommeHL_mil
                        'dF(ir2)/dp(mi)
                        Jacob(ir2, 3) = VSommeHL_mil * coeff_f(2, kk) + .Vect_PDOS(ir2, 8) * (coeff_f(1, kk) * P_mil_mp1 + coeff_f(2, kk) * P_mil_1 + coeff_f(3, kk) * P_mil_mm1) + coeff_f(5, kk) * (.Vect_PDOS(ir2, 8) * (coeff_f(4, kk) * P_mil_mp1 + coeff_f(5, kk) * P_mil_1 + coeff_f(6, kk) * P_mil_mm1) + (coeff_f(4, kk) * VSommeHL_mp1 + coeff_f(5, kk) * VSommeHL_mil + coeff_f(6, kk) * VSommeHL_mm1)) - Phi_L * .Vect_PDOS(ir2, 4) / .PDOS_Dt - Tx_Echange * VSommeHL_mil + Tx_Echange * (P_mil - P_mil_1) * .Vect_PDOS(ir2, 8)

                        ' This diagonal also carries the derivative of the exchange coefficient
                        ' through column 8 of row ir2. Column 5 is folded in at the outlet as for
                        ' the first medium.
                        If kk = .NbMaille_k Then
                            Jacob(ir2, 3) = Jacob(ir2, 3) + Jacob(ir2, 5)
                        End If
                    End If
                ElseIf Milieu_Model = "double_non_connecte" Then
                    ' The unconnected second medium has no flux along z: it only exchanges with
                    ' the first medium of the same cell and stores mass. A Milieu_Model matching
                    ' neither string leaves Vec_F(ir2) and its Jacobian row unwritten.
                    Vec_F(ir2) = -(Tx_Echange * VSommeHL_mil * (P_mil - P_mil_1) - Phi_L * (.Vect_PDOS(ir2, 3) - Fct_Rho(Pold_mil_1)) / .PDOS_Dt)

                    'matrice jacobienne dF/dp
                    If inr = 1 Then
                        'dF(ir2)/dp(mi1/2)
                        Jacob(ir2, 2) = Tx_Echange * VSommeHL_mil
                        'dF(ir2)/dp(mi)
                        Jacob(ir2, 3) = -Phi_L * .Vect_PDOS(ir2, 4) / .PDOS_Dt - Tx_Echange * (VSommeHL_mil - (P_mil - P_mil_1) * .Vect_PDOS(ir2, 8))
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Single-medium version: unknown kk is cell kk, and the residual has the first-medium
    ''' diffusion-plus-storage form of J_F_dble_1D without exchange. The Jacobian is tridiagonal,
    ''' with columns 1, 2 and 3 for cells kk-1, kk and kk+1, and is written only when inr is 1.
    ''' </summary>
    Public Sub J_F_simple_1D(ByRef inr As Integer _
                             , ByRef Vec_F() As Double _
                             , ByRef Vec_p() As Double _
                             , ByRef Vec_pOld() As Double _
                             , ByRef Jacob(,) As Double _
                             , ByRef Pext As Double _
                             , ByRef Phi_H As Double _
                             , ByRef Phi_L As Double _
                             , ByRef Milieu_Model As String _
                             , ByRef coeff_f(,) As Double _
                             , Optional ByRef Flag_Norme_F As Boolean = False _
                             , Optional ByRef Flag_Norme_J As Boolean = False _
                             , Optional ByRef Norme_F As Double = 0 _
                             , Optional ByRef Norme_J As Double = 0 _
                             , Optional ByRef Norme_J_sd As Double = 0)
        Dim kk As Double
        Dim P_mm1, P_mp1, P_mi, U_mm1, U_mi, U_mp1 As Double
        Dim VSommeHL_mm1, VSommeHL_mp1, VSommeHL_mi As Double
        With PDOS_Numerical
            If Flag_Norme_F = True Then
                Norme_F = 0
            End If
            If Flag_Norme_J = True Then
                Norme_J = 0
                Norme_J_sd = 0
            End If
            For kk = 1 To .NbMaille_k
                P_mi = Vec_p(kk)
                ' This is the previous-time-step pressure, used only to give the old density in
                ' the storage term.
                U_mi = Vec_pOld(kk)

                VSommeHL_mi = .Vect_PDOS(kk, 7)
                '1er cas particulier période n°1 condition aux limites hamont
                If kk = 1 Then
                    ' At the inlet, Pext is the upstream pressure and row P_Nb+1 supplies its
                    ' coefficient.
                    P_mm1 = Pext
                    P_mp1 = Vec_p(kk + 1)

                    VSommeHL_mm1 = .Vect_PDOS(.P_Nb + 1, 7)
                    VSommeHL_mp1 = .Vect_PDOS(kk + 1, 7)
                Else
                    '2Eme cas particulier période n°nb_maille condition aux limites aval
                    If kk = .NbMaille_k Then
                        P_mm1 = Vec_p(kk - 1)
                        ' Outlet mirror: p+1 equals the cell's own pressure, which is why column 3
                        ' is folded into the diagonal below.
                        P_mp1 = Vec_p(kk)

                        VSommeHL_mm1 = .Vect_PDOS(kk - 1, 7)
                        VSommeHL_mp1 = .Vect_PDOS(kk, 7)
                    Else
                        'Cas générique
                        P_mm1 = Vec_p(kk - 1)
                        P_mp1 = Vec_p(kk + 1)

                        VSommeHL_mm1 = .Vect_PDOS(kk - 1, 7)
                        VSommeHL_mp1 = .Vect_PDOS(kk + 1, 7)
                    End If
                End If

                'Calcul du résidu F(i)
                Vec_F(kk) = -(VSommeHL_mi * (coeff_f(1, kk) * P_mp1 + coeff_f(2, kk) * P_mi + coeff_f(3, kk) * P_mm1) + (coeff_f(4, kk) * P_mp1 + coeff_f(5, kk) * P_mi + coeff_f(6, kk) * P_mm1) * (coeff_f(4, kk) * VSommeHL_mp1 + coeff_f(5, kk) * VSommeHL_mi + coeff_f(6, kk) * VSommeHL_mm1) - Phi_H * (.Vect_PDOS(kk, 3) - Fct_Rho(U_mi)) / .PDOS_Dt)

                'matrice jacobienne dF/dp
                If inr = 1 Then
                    'dF(kk)/dp(mm1)
                    Jacob(kk, 1) = VSommeHL_mi * coeff_f(3, kk) + coeff_f(6, kk) * (Fct_dAdP(P_mm1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH) * (coeff_f(4, kk) * P_mp1 + coeff_f(5, kk) * P_mi + coeff_f(6, kk) * P_mm1) + (coeff_f(4, kk) * VSommeHL_mp1 + coeff_f(5, kk) * VSommeHL_mi + coeff_f(6, kk) * VSommeHL_mm1))
                    'dF(kk)/dP(mip1)
                    Jacob(kk, 3) = VSommeHL_mi * coeff_f(1, kk) + coeff_f(4, kk) * (Fct_dAdP(P_mp1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH) * (coeff_f(4, kk) * P_mp1 + coeff_f(5, kk) * P_mi + coeff_f(6, kk) * P_mm1) + (coeff_f(4, kk) * VSommeHL_mp1 + coeff_f(5, kk) * VSommeHL_mi + coeff_f(6, kk) * VSommeHL_mm1))
                    'dF(kk)/dP(mi)
                    Jacob(kk, 2) = VSommeHL_mi * coeff_f(2, kk) + .Vect_PDOS(kk, 8) * (coeff_f(1, kk) * P_mp1 + coeff_f(2, kk) * P_mi + coeff_f(3, kk) * P_mm1) + coeff_f(5, kk) * (.Vect_PDOS(kk, 8) * (coeff_f(4, kk) * P_mp1 + coeff_f(5, kk) * P_mi + coeff_f(6, kk) * P_mm1) + (coeff_f(4, kk) * VSommeHL_mp1 + coeff_f(5, kk) * VSommeHL_mi + coeff_f(6, kk) * VSommeHL_mm1)) - Phi_H * Fct_dRhodP(P_mi) / .PDOS_Dt
                    ' The diagonal storage derivative here is Fct_dRhodP(P_mi), while the
                    ' two-medium version reads Vect_PDOS column 4 instead.
                    If kk = .NbMaille_k Then
                        Jacob(kk, 2) = Jacob(kk, 2) + Jacob(kk, 3)
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Takes one Newton step on Pext so that the reservoir mass (row P_Nb+1 column 3 times
    ''' Adim_Vol_Ext) plus 2π·Adim_Rayon²·Phi_SI times the domain mass equals masse_totale. The
    ''' derivative counts only the reservoir term, so the domain mass is held fixed during the step.
    ''' Example: a mass excess of 0.2 with a derivative of 4 lowers Pext by 0.05.
    ''' </summary>
    Public Sub PDOS_Actual_Pext_1D(ByRef Pext As Double _
                                   , ByRef masse_totale As Double _
                                   , ByRef masse As Double)
        Dim Diff_masse As Double
        Dim Dfdp_Pext As Double
        ' masse is an accumulator passed by reference, so it is reset here, and the caller
        ' receives the summed domain mass.
        masse = 0
        With PDOS_Numerical
            'Calcul de la masse dans le microsystème
            Select Case PDOS.Milieu_Model
                Case "simple"
                    ' The simple model sums column 3 over rows 1 to P_Nb, each weighted by its
                    ' cell width.
                    For i As Integer = 1 To .P_Nb
                        masse = masse + .PDOS_Dz(i) * .Vect_PDOS(i, 3)
                    Next
                Case Else
                    For i As Integer = 1 To .NbMaille_k
                        ' Two-medium cells weight the second medium (even row) by Fraction_SI and
                        ' the first medium (odd row) by 1 - Fraction_SI.
                        masse = masse + .PDOS_Dz(i) * ((1 - PDOS.Fraction_SI) * .Vect_PDOS(2 * i - 1, 3) + PDOS.Fraction_SI * .Vect_PDOS(2 * i, 3))
                    Next
            End Select

            Diff_masse = .Vect_PDOS(.P_Nb + 1, 3) * PDOS.Adim_Vol_Ext + 2 * Math.PI * PDOS.Adim_Rayon ^ 2 * PDOS.Phi_SI * masse - masse_totale
            Dfdp_Pext = .Vect_PDOS(.P_Nb + 1, 4) * PDOS.Adim_Vol_Ext

            'Solution de N-R
            Pext = Pext - Diff_masse / Dfdp_Pext
        End With
    End Sub

    ''' <summary>
    ''' Takes one Newton step on Pext, balancing the change in reservoir mass since PextOld against
    ''' the flux into the first cell. That flux is Term_Pext_Pext times the pressure drop to the
    ''' first cell times the column-7 coefficient of the external row. The derivative keeps the
    ''' column-4 storage term and the linear flux term but treats the column-7 coefficients as
    ''' constants.
    ''' </summary>
    Public Sub PDOS_CondLim_1D(ByRef Pext As Double _
                               , ByRef PextOld As Double)
        Dim NH As Integer
        Dim Diff_masse As Double
        Dim Dfdp_Pext As Double
        Dim Term_Pext_Pext As Double

        With PDOS_Numerical
            ' The flux factor is 2π·Adim_Rayon² times the time step, divided by the half-cell
            ' distance from the inlet face to the first node, the same distance Calcul_Coeff_F_1D
            ' uses. Example: radius 1, dt 0.01 and a first cell of 0.1 give 2π·0.01/0.05 ≈ 1.257.
            Term_Pext_Pext = 2 * Math.PI * PDOS.Adim_Rayon ^ 2 * .PDOS_Dt / (.PDOS_Dz(1) / 2)

            If PDOS.Milieu_Model = "double_connecte" Then
                ' P_Prof indices follow the interleaved layout, so 1 and 2 are the first cell's
                ' first- and second-medium pressures. Each links to Pext through its own external
                ' row, P_Nb+1 or P_Nb+2.
                NH = 1
                Dim NB As Integer = 2
                Diff_masse = .Vect_PDOS(.P_Nb + 1, 3) * PDOS.Adim_Vol_Ext - Fct_Rho(PextOld) * PDOS.Adim_Vol_Ext _
                         + Term_Pext_Pext * ((Pext - .P_Prof(NH)) * .Vect_PDOS(.P_Nb + 1, 7) + (Pext - .P_Prof(NB)) * .Vect_PDOS(.P_Nb + 2, 7))
                Dfdp_Pext = .Vect_PDOS(.P_Nb + 1, 4) * PDOS.Adim_Vol_Ext _
                        + Term_Pext_Pext * (.Vect_PDOS(.P_Nb + 1, 7) + .Vect_PDOS(.P_Nb + 2, 7))

            ElseIf PDOS.Milieu_Model = "double_non_connecte" Then
                ' When the media are not connected, only the first medium exchanges with the
                ' reservoir.
                NH = 1
                Diff_masse = .Vect_PDOS(.P_Nb + 1, 3) * PDOS.Adim_Vol_Ext - Fct_Rho(PextOld) * PDOS.Adim_Vol_Ext _
                         + Term_Pext_Pext * (Pext - .P_Prof(NH)) * .Vect_PDOS(.P_Nb + 1, 7)
                Dfdp_Pext = .Vect_PDOS(.P_Nb + 1, 4) * PDOS.Adim_Vol_Ext _
                        + Term_Pext_Pext * .Vect_PDOS(.P_Nb + 1, 7)
            Else
                ' Any other model, including simple, uses the same single-link balance as the
                ' unconnected case.
                NH = 1
                Diff_masse = .Vect_PDOS(.P_Nb + 1, 3) * PDOS.Adim_Vol_Ext - Fct_Rho(PextOld) * PDOS.Adim_Vol_Ext _
                         + Term_Pext_Pext * (Pext - .P_Prof(NH)) * .Vect_PDOS(.P_Nb + 1, 7)
                Dfdp_Pext = .Vect_PDOS(.P_Nb + 1, 4) * PDOS.Adim_Vol_Ext _
                        + Term_Pext_Pext * .Vect_PDOS(.P_Nb + 1, 7)
            End If

            'Solution de N-R
            Pext = Pext - Diff_masse / Dfdp_Pext
        End With
    End Sub

#End Region

End Module
