' Builds the finite-difference residual and banded Jacobian of a pressure problem on a
' three-dimensional Cartesian grid of cells with varying widths, either with one unknown per cell
' or with two interleaved unknowns per cell, and updates the scalar boundary pressure Pext.
' Calcul_Coeff_F_cartesien must run first: it fills coeff_f with per-cell difference weights,
' which J_F_simple_cartesien and J_F_dble_cartesien combine with Vec_p, Vec_pOld and the Vect_PDOS
' table to fill Vec_F and Jacob. PDOS_CondLim_Cartesien drives the three Calcul_Som_* routines,
' which accumulate face sums into som(1) to som(6), and then takes one Newton-type step on Pext.
' PDOS_Actual_Pext_Cartesien takes a similar step against a given total. All routines share the
' module-level PDOS_Numerical and PDOS state: grid counts and widths, PDOS_Dt, and Vect_PDOS,
' whose rows P_Nb+1 and P_Nb+2 supply the values used where Pext replaces a neighbour.
Option Compare Text

Module PDOS_Cartesien
    ''' <summary>
    ''' Fills coeff_f with 18 weights per cell, six per axis, so the residual routines can form
    ''' second and first differences on a grid whose cell widths vary. It must run before
    ''' J_F_simple_cartesien or J_F_dble_cartesien, which read these columns. The first dimension of
    ''' coeff_f must reach 18, and the second must reach NbMaille_i*NbMaille_j*NbMaille_k. Each axis
    ''' needs at least two cells, because the first-cell branch reads the next width and the
    ''' last-cell branch reads the previous one.
    ''' </summary>
    Public Sub Calcul_Coeff_F_cartesien(ByRef coeff_f(,) As Double)

        '-------------------------------------------------------
        'déclaration des variables
        '-------------------------------------------------------
        Dim NI, NJ, NK As Integer
        ' A is the single cell index; it is held in a Double but is always integral, and it is
        ' converted when it indexes coeff_f.
        Dim A As Double
        ' For each axis, the Moins and Plus values are the distances from the cell centre to the
        ' previous and next points on that axis; they are recomputed for every cell.
        Dim DrMoins, DrPlus, DzMoins, DzPlus, DyMoins, DyPlus As Double
        ' Only widths and counts are read from PDOS_Numerical here; the sole output is coeff_f.
        With PDOS_Numerical
            '-------------------------------------------------------
            'définitions des « pseudo matrices »
            'utilisées dans la routine de calcul du Jacobien et F
            '-------------------------------------------------------

            For NI = 1 To .NbMaille_i
                For NJ = 1 To .NbMaille_j
                    ' k varies fastest, then j, then i, which is the same order the single index
                    ' below assumes.
                    For NK = 1 To .NbMaille_k


                        ' Cells are numbered with k fastest, then j, then i. For NbMaille_j = 2
                        ' and NbMaille_k = 3, cell (NI,NJ,NK) = (2,1,3) gets A = 3 + 0 + 1·6 = 9.
                        ' J_F_simple_cartesien uses the same formula, and J_F_dble_cartesien
                        ' reaches this column through J \ 2.
                        A = NK + (NJ - 1) * .NbMaille_k _
                          + (NI - 1) * .NbMaille_j * .NbMaille_k

                        '1ière dimension dr------------------------------------------
                        If NI = 1 Then
                            ' On the first cell the backward distance is half the cell's own
                            ' width, the span from its centre to the lower face, where the
                            ' residual routines place Pext. With widths 0.1 and 0.1 this gives
                            ' DrMoins = 0.05 and DrPlus = 0.1.
                            DrMoins = 0.5 * .PDOS_Dr(NI)
                            DrPlus = 0.5 * (.PDOS_Dr(NI + 1) + .PDOS_Dr(NI))
                        ElseIf NI = .NbMaille_i Then
                            DrMoins = 0.5 * (.PDOS_Dr(NI - 1) + .PDOS_Dr(NI))
                            ' On the last cell the forward distance is the full own width. The
                            ' residual routines pass the cell's own pressure as the forward value
                            ' there, so the forward difference on this side is zero.
                            DrPlus = .PDOS_Dr(NI)
                        Else
                            ' Interior cells use centre-to-centre distances; neighbouring widths
                            ' 0.1 and 0.3 give (0.1 + 0.3)/2 = 0.2.
                            DrMoins = 0.5 * (.PDOS_Dr(NI - 1) + .PDOS_Dr(NI))
                            DrPlus = 0.5 * (.PDOS_Dr(NI + 1) + .PDOS_Dr(NI))
                        End If


                        ' Weights 1 to 3 form the three-point second difference on unequal
                        ' spacing, and they sum to zero, so a constant pressure gives zero. On the
                        ' first cell with h- = 0.05 and h+ = 0.1 they are 2/(0.1·0.15) = 133.33,
                        ' -2/(0.1·0.05) = -400 and 2/(0.05·0.15) = 266.67. With equal spacing 0.1
                        ' they are 100, -200 and 100.
                        coeff_f(1, A) = 2 / (DrPlus * (DrPlus + DrMoins))
                        coeff_f(2, A) = -2 / (DrPlus * DrMoins)
                        coeff_f(3, A) = 2 / (DrMoins * (DrPlus + DrMoins))
                        ' Weights 4 to 6 form a centred first difference over the span DrPlus +
                        ' DrMoins; a span of 0.15 gives +6.667 and -6.667. Weight 5 is zero, so
                        ' every product with coeff_f(5, …), (11, …) or (17, …) in the residual and
                        ' Jacobian routines adds nothing, while the six-slot layout is kept.
                        coeff_f(4, A) = 1 / (DrPlus + DrMoins)
                        coeff_f(5, A) = 0
                        coeff_f(6, A) = -1 / (DrPlus + DrMoins)


                        '2ième dimension dy------------------------------------------
                        If NJ = 1 Then
                            ' The y axis repeats the same three boundary cases with PDOS_Dy and
                            ' fills weights 7 to 12 in the same order as 1 to 6.
                            DyMoins = 0.5 * .PDOS_Dy(NJ)
                            DyPlus = 0.5 * (.PDOS_Dy(NJ + 1) + .PDOS_Dy(NJ))
                        ElseIf NJ = .NbMaille_j Then
                            DyMoins = 0.5 * (.PDOS_Dy(NJ - 1) + .PDOS_Dy(NJ))
                            DyPlus = .PDOS_Dy(NJ)
                        Else
                            DyMoins = 0.5 * (.PDOS_Dy(NJ - 1) + .PDOS_Dy(NJ))
                            DyPlus = 0.5 * (.PDOS_Dy(NJ + 1) + .PDOS_Dy(NJ))
                        End If

                        ' Weight 8 is again minus the sum of weights 7 and 9; the y first
                        ' difference (10, 11, 12) likewise has a zero centre weight.
                        coeff_f(7, A) = 2 / (DyPlus * (DyPlus + DyMoins))
                        coeff_f(8, A) = -2 / (DyPlus * DyMoins)
                        coeff_f(9, A) = 2 / (DyMoins * (DyPlus + DyMoins))
                        coeff_f(10, A) = 1 / (DyPlus + DyMoins)
                        coeff_f(11, A) = 0
                        coeff_f(12, A) = -1 / (DyPlus + DyMoins)

                        '3ième dimension dz------------------------------------------
                        If NK = 1 Then
                            ' The z axis repeats the pattern with PDOS_Dz and fills weights 13 to
                            ' 18.
                            DzMoins = 0.5 * .PDOS_Dz(NK)
                            DzPlus = 0.5 * (.PDOS_Dz(NK + 1) + .PDOS_Dz(NK))
                        ElseIf NK = .NbMaille_k Then
                            DzMoins = 0.5 * (.PDOS_Dz(NK - 1) + .PDOS_Dz(NK))
                            DzPlus = .PDOS_Dz(NK)
                        Else
                            DzMoins = 0.5 * (.PDOS_Dz(NK - 1) + .PDOS_Dz(NK))
                            DzPlus = 0.5 * (.PDOS_Dz(NK + 1) + .PDOS_Dz(NK))
                        End If

                        ' Weights 13 to 15 sum to zero, and 16 to 18 form the centred z
                        ' difference.
                        coeff_f(13, A) = 2 / (DzPlus * (DzPlus + DzMoins))
                        coeff_f(14, A) = -2 / (DzPlus * DzMoins)
                        coeff_f(15, A) = 2 / (DzMoins * (DzPlus + DzMoins))
                        coeff_f(16, A) = 1 / (DzPlus + DzMoins)
                        coeff_f(17, A) = 0
                        coeff_f(18, A) = -1 / (DzPlus + DzMoins)

                    Next NK
                Next NJ
            Next NI
        End With
    End Sub
    ''' <summary>
    ''' Adds the contribution of one first-i-face cell to som(1) and som(2). som(1) gathers the
    ''' column-7 value of the extra Vect_PDOS row or rows times the face area PDOS_Dy(J)·PDOS_Dz(K),
    ''' times PDOS_Dt, divided by half the first width PDOS_Dr(1). som(2) gathers the same product,
    ''' with each row weighted by P_Prof of the touching cell. PDOS_CondLim_Cartesien calls it once
    ''' for each (J,K), starting at J = 1, K = 1.
    ''' </summary>
    Public Sub Calcul_Som_x(ByRef som() As Double, ByRef Pext As Double,
                            ByRef J As Integer, ByRef K As Integer)
        '----------------------------------------------------------------------
        'déclaration des variables
        '----------------------------------------------------------------------
        Dim A, B As Integer

        ' The pair is cleared only on the call with J = 1 and K = 1, so a sweep must begin there;
        ' any call before that adds to the previous totals.
        If J = 1 And K = 1 Then
            som(1) = 0 : som(2) = 0
        End If

        ' Sizes, widths, PDOS_Dt, P_Prof and Vect_PDOS are only read here; som is the only thing
        ' written.
        With PDOS_Numerical
            '----------------------------------------------------------------------
            'calcul de la conservation de la masse en fonction de
            'la prise en compte ou non des deux phases.
            '----------------------------------------------------------------------
            If PDOS.Milieu_Model = "double_connecte" Then
                ' Under Option Compare Text, the model-name comparisons ignore case. In the
                ' two-phase layouts A is the odd, first-phase index of cell (1,J,K): for
                ' NbMaille_k = 3, J = 2 and K = 1 it is 1 + 6 = 7, and B = 8 is the matching
                ' second-phase entry.
                A = 2 * K - 1 + (J - 1) * 2 * .NbMaille_k
                B = A + 1

                ' Both extra rows, P_Nb+1 and P_Nb+2, contribute here, one per phase; the
                ' non-connected branch uses only row P_Nb+1.
                som(1) = som(1) + (.Vect_PDOS(.P_Nb + 1, 7) + .Vect_PDOS(.P_Nb + 2, 7)) *
                                                .PDOS_Dy(J) * .PDOS_Dz(K) * .PDOS_Dt / (.PDOS_Dr(1) / 2)
                ' Each row's column-7 value is paired with P_Prof of the matching entry, A for row
                ' P_Nb+1 and B for row P_Nb+2.
                som(2) = som(2) + (.P_Prof(A) * .Vect_PDOS(.P_Nb + 1, 7) + .P_Prof(B) * .Vect_PDOS(.P_Nb + 2, 7)) *
                                            .PDOS_Dy(J) * .PDOS_Dz(K) * .PDOS_Dt / (.PDOS_Dr(1) / 2)
            ElseIf PDOS.Milieu_Model = "double_non_connecte" Then
                ' Only the first-phase entry A is used, so B is not set in this branch.
                A = 2 * K - 1 + (J - 1) * 2 * .NbMaille_k

                som(1) = som(1) + (.Vect_PDOS(.P_Nb + 1, 7)) *
                                                .PDOS_Dy(J) * .PDOS_Dz(K) * .PDOS_Dt / (.PDOS_Dr(1) / 2)
                som(2) = som(2) + (.P_Prof(A) * .Vect_PDOS(.P_Nb + 1, 7)) *
                                            .PDOS_Dy(J) * .PDOS_Dz(K) * .PDOS_Dt / (.PDOS_Dr(1) / 2)
            Else
                ' In single numbering, cell (1,J,K) is K + (J-1)·NbMaille_k; for example, 3 + 3 =
                ' 6 for J = 2, K = 3 and NbMaille_k = 3.
                A = K + (J - 1) * .NbMaille_k

                som(1) = som(1) + (.Vect_PDOS(.P_Nb + 1, 7)) *
                                               .PDOS_Dy(J) * .PDOS_Dz(K) * .PDOS_Dt / (.PDOS_Dr(1) / 2)
                som(2) = som(2) + (.P_Prof(A) * .Vect_PDOS(.P_Nb + 1, 7)) *
                                            .PDOS_Dy(J) * .PDOS_Dz(K) * .PDOS_Dt / (.PDOS_Dr(1) / 2)
            End If

        End With
    End Sub

    ''' <summary>
    ''' Performs the same accumulation as Calcul_Som_x for the first-j face, into som(3) and som(4).
    ''' The face area is PDOS_Dr(I)·PDOS_Dz(K), and the divisor is half of PDOS_Dy(1). It is called
    ''' for every (I,K) of the NJ = 1 layer, starting at I = 1, K = 1, where the pair is cleared.
    ''' </summary>
    Public Sub Calcul_Som_y(ByRef som() As Double, ByRef Pext As Double,
                            ByRef I As Integer, ByRef K As Integer)
        '----------------------------------------------------------------------
        'déclaration des variables
        '----------------------------------------------------------------------
        Dim A, B As Integer


        ' The clearing depends on the caller reaching I = 1, K = 1 first.
        If I = 1 And K = 1 Then
            som(3) = 0 : som(4) = 0
        End If

        With PDOS_Numerical
            '----------------------------------------------------------------------
            'calcul de la conservation de la masse en fonction de
            'la prise en compte ou non des deux phases.
            '----------------------------------------------------------------------
            If PDOS.Milieu_Model = "double_connecte" Then
                ' For cell (I,1,K) in two-phase numbering the j term vanishes, leaving the i
                ' stride 2·NbMaille_j·NbMaille_k. With NbMaille_j = 2, NbMaille_k = 3, I = 2 and K
                ' = 3, A = 5 + 12 = 17 and B = 18.
                A = 2 * K - 1 + (I - 1) * 2 * .NbMaille_j * .NbMaille_k
                B = A + 1

                ' The face area uses the cell's r and z widths, while the distance in the divisor
                ' is always taken from the first y width.
                som(3) = som(3) + (.Vect_PDOS(.P_Nb + 1, 7) + .Vect_PDOS(.P_Nb + 2, 7)) *
                                                .PDOS_Dr(I) * .PDOS_Dz(K) * .PDOS_Dt / (.PDOS_Dy(1) / 2)
                som(4) = som(4) + (.P_Prof(A) * .Vect_PDOS(.P_Nb + 1, 7) + .P_Prof(B) * .Vect_PDOS(.P_Nb + 2, 7)) *
                                            .PDOS_Dr(I) * .PDOS_Dz(K) * .PDOS_Dt / (.PDOS_Dy(1) / 2)
            ElseIf PDOS.Milieu_Model = "double_non_connecte" Then
                A = 2 * K - 1 + (I - 1) * 2 * .NbMaille_j * .NbMaille_k

                som(3) = som(3) + (.Vect_PDOS(.P_Nb + 1, 7)) *
                                                .PDOS_Dr(I) * .PDOS_Dz(K) * .PDOS_Dt / (.PDOS_Dy(1) / 2)
                som(4) = som(4) + (.P_Prof(A) * .Vect_PDOS(.P_Nb + 1, 7)) *
                                            .PDOS_Dr(I) * .PDOS_Dz(K) * .PDOS_Dt / (.PDOS_Dy(1) / 2)
            Else
                ' In single numbering, the same sizes with I = 2 and K = 3 give A = 3 + 6 = 9.
                A = K + (I - 1) * .NbMaille_j * .NbMaille_k

                som(3) = som(3) + (.Vect_PDOS(.P_Nb + 1, 7)) *
                                               .PDOS_Dr(I) * .PDOS_Dz(K) * .PDOS_Dt / (.PDOS_Dy(1) / 2)
                som(4) = som(4) + (.P_Prof(A) * .Vect_PDOS(.P_Nb + 1, 7)) *
                                            .PDOS_Dr(I) * .PDOS_Dz(K) * .PDOS_Dt / (.PDOS_Dy(1) / 2)
            End If

        End With
    End Sub
    ''' <summary>
    ''' Performs the same accumulation for the first-k face, into som(5) and som(6), with area
    ''' PDOS_Dr(I)·PDOS_Dy(J) divided by half of PDOS_Dz(1). It is called once for each (I,J) and
    ''' clears the pair at I = 1, J = 1.
    ''' </summary>
    Public Sub Calcul_Som_z(ByRef som() As Double, ByRef Pext As Double,
                            ByRef I As Integer, ByRef J As Integer)
        '----------------------------------------------------------------------
        'déclaration des variables
        '----------------------------------------------------------------------
        Dim A, B As Integer

        ' The clearing depends on the first call having I = 1 and J = 1, which the loop order in
        ' PDOS_CondLim_Cartesien gives.
        If I = 1 And J = 1 Then
            som(5) = 0 : som(6) = 0
        End If

        With PDOS_Numerical
            '----------------------------------------------------------------------
            'calcul de la conservation de la masse en fonction de
            'la prise en compte ou non des deux phases.
            '----------------------------------------------------------------------
            If PDOS.Milieu_Model = "double_connecte" Then
                ' For cell (I,J,1) the k term reduces to 1. With NbMaille_j = 2, NbMaille_k = 3, I
                ' = 2 and J = 2, A = 1 + 6 + 12 = 19 and B = 20.
                A = 1 + (J - 1) * 2 * .NbMaille_k _
                    + (I - 1) * 2 * .NbMaille_j * .NbMaille_k
                B = A + 1

                som(5) = som(5) + (.Vect_PDOS(.P_Nb + 1, 7) + .Vect_PDOS(.P_Nb + 2, 7)) *
                                                .PDOS_Dr(I) * .PDOS_Dy(J) * .PDOS_Dt / (.PDOS_Dz(1) / 2)
                som(6) = som(6) + (.P_Prof(A) * .Vect_PDOS(.P_Nb + 1, 7) + .P_Prof(B) * .Vect_PDOS(.P_Nb + 2, 7)) *
                                            .PDOS_Dr(I) * .PDOS_Dy(J) * .PDOS_Dt / (.PDOS_Dz(1) / 2)
            ElseIf PDOS.Milieu_Model = "double_non_connecte" Then
                A = 1 + (J - 1) * 2 * .NbMaille_k _
                    + (I - 1) * 2 * .NbMaille_j * .NbMaille_k

                som(5) = som(5) + (.Vect_PDOS(.P_Nb + 1, 7)) *
                                                .PDOS_Dr(I) * .PDOS_Dy(J) * .PDOS_Dt / (.PDOS_Dz(1) / 2)
                som(6) = som(6) + (.P_Prof(A) * .Vect_PDOS(.P_Nb + 1, 7)) *
                                            .PDOS_Dr(I) * .PDOS_Dy(J) * .PDOS_Dt / (.PDOS_Dz(1) / 2)
            Else
                ' In single numbering, the same cell gives A = 1 + 3 + 6 = 10.
                A = 1 + (J - 1) * .NbMaille_k _
                    + (I - 1) * .NbMaille_j * .NbMaille_k

                som(5) = som(5) + (.Vect_PDOS(.P_Nb + 1, 7)) *
                                                .PDOS_Dr(I) * .PDOS_Dy(J) * .PDOS_Dt / (.PDOS_Dz(1) / 2)
                som(6) = som(6) + (.P_Prof(A) * .Vect_PDOS(.P_Nb + 1, 7)) *
                                            .PDOS_Dr(I) * .PDOS_Dy(J) * .PDOS_Dt / (.PDOS_Dz(1) / 2)
            End If

        End With
    End Sub

    ''' <summary>
    ''' Builds the two-phase residual Vec_F for every cell and, when inr = 1, the banded Jacobian.
    ''' Each cell owns two unknowns: I (odd) for the first phase and J = I + 1 for the second, and
    ''' both read their weights from coeff_f column J \ 2, which equals the single index. Vec_F(I)
    ''' holds the negation of the sum of four parts: the exchange term -Tx_Echange·RhoL·(PH-PL),
    ''' RhoH times the second-difference sum, the three products of pressure and column-7 first
    ''' differences, and minus Phi_H times column 3 less Fct_Rho(PHOld), over PDOS_Dt.
    ''' </summary>
    Public Sub J_F_dble_cartesien(ByRef inr As Integer, ByRef Vec_F() As Double,
         ByRef Vec_p() As Double, ByRef Vec_pOld() As Double, ByRef Jacob(,) As Double,
         ByRef som() As Double, ByRef Tx_Echange As Double, ByRef Pext As Double,
         ByRef Phi_H As Double, ByRef Phi_L As Double, ByRef Milieu_Model As String,
         ByRef coeff_f(,) As Double)
        '-------------------------------------------------------
        'déclaration des variables
        '-------------------------------------------------------
        Dim NI, NJ, NK As Integer
        Dim I, J As Integer

        Dim PHCentral As Double
        Dim PLCentral As Double
        Dim PHOld As Double
        Dim PLOld As Double
        ' RhoH and RhoL are column 7 of Vect_PDOS for each phase. RhoL also weights the exchange
        ' term in both rows.
        Dim RhoH As Double
        Dim RhoL As Double

        ' For each axis, Moins and Plus hold the neighbour pressure and column-7 value on either
        ' side of the cell: r here, y on the next line and z on the one after.
        Dim PrMoins, PrPlus, RhoRMoins, RhoRPlus As Double
        Dim PyMoins, PyPlus, RhoYMoins, RhoYPlus As Double
        Dim PzMoins, PzPlus, RhoZMoins, RhoZPlus As Double

        With PDOS_Numerical
            '-------------------------------------------------------
            'Comme la perturbation est imposée sur la phase haute,
            'il est nécessaire d'effectuer le calcul de F et de la
            'jacobienne de la phase haute avant de passer au calcul
            'de la phase basse. Vu que le paramètre inr passe de 0
            'à 1 après le calcul de la phase haute, comme F_dble
            'commence par calculer les indices de la phase haute,
            'il faut avant indiquer l'indice dans inr de la perturbation.
            '-------------------------------------------------------

            For NI = 1 To .NbMaille_i
                For NJ = 1 To .NbMaille_j
                    For NK = 1 To .NbMaille_k


                        ' Interleaving the phases doubles every stride: z neighbours are ±2, y
                        ' neighbours ±2·NbMaille_k and r neighbours ±2·NbMaille_j·NbMaille_k, so
                        ' each neighbour stays in the same phase. For NbMaille_j = 2, NbMaille_k =
                        ' 3 and cell (2,1,3), I = 5 + 0 + 12 = 17, J = 18, and J \ 2 = 9 matches
                        ' the single index used by Calcul_Coeff_F_cartesien.
                        I = 2 * NK - 1 + (NJ - 1) * 2 * .NbMaille_k _
                          + (NI - 1) * 2 * .NbMaille_j * .NbMaille_k
                        J = I + 1

                        PHCentral = Vec_p(I)
                        PLCentral = Vec_p(J)
                        ' The current iterate Vec_p drives the spatial and exchange terms, while
                        ' the old pressures enter only through Fct_Rho in the accumulation term.
                        PHOld = Vec_pOld(I)
                        PLOld = Vec_pOld(J)
                        RhoH = .Vect_PDOS(I, 7)
                        RhoL = .Vect_PDOS(J, 7)


                        ' At the first r cell the lower neighbour is the scalar Pext, paired with
                        ' the column-7 value of row P_Nb+1, rather than a grid unknown; no
                        ' Jacobian fold follows for this side.
                        If NI = 1 Then
                            PrMoins = Pext
                            PrPlus = Vec_p(I + 2 * .NbMaille_k * .NbMaille_j)
                            RhoRMoins = .Vect_PDOS(.P_Nb + 1, 7)
                            RhoRPlus = .Vect_PDOS(I + 2 * .NbMaille_k * .NbMaille_j, 7)
                        ElseIf NI = .NbMaille_i Then
                            ' At the last r cell the upper neighbour is the cell itself, so the
                            ' upper first difference uses the cell's own values. The Jacobian
                            ' later folds that side into the diagonal.
                            PrMoins = Vec_p(I - 2 * .NbMaille_k * .NbMaille_j)
                            PrPlus = Vec_p(I)
                            RhoRMoins = .Vect_PDOS(I - 2 * .NbMaille_k * .NbMaille_j, 7)
                            RhoRPlus = .Vect_PDOS(I, 7)
                        Else
                            PrMoins = Vec_p(I - 2 * .NbMaille_k * .NbMaille_j)
                            PrPlus = Vec_p(I + 2 * .NbMaille_k * .NbMaille_j)
                            RhoRMoins = .Vect_PDOS(I - 2 * .NbMaille_k * .NbMaille_j, 7)
                            RhoRPlus = .Vect_PDOS(I + 2 * .NbMaille_k * .NbMaille_j, 7)
                        End If

                        ' The y and z cases follow the same three-way pattern with their own
                        ' strides; Pext again replaces the lower neighbour in the first layer.
                        If NJ = 1 Then
                            PyMoins = Pext
                            PyPlus = Vec_p(I + 2 * .NbMaille_k)
                            RhoYMoins = .Vect_PDOS(.P_Nb + 1, 7)
                            RhoYPlus = .Vect_PDOS(I + 2 * .NbMaille_k, 7)
                        ElseIf NJ = .NbMaille_j Then
                            PyMoins = Vec_p(I - 2 * .NbMaille_k)
                            PyPlus = Vec_p(I)
                            RhoYMoins = .Vect_PDOS(I - 2 * .NbMaille_k, 7)
                            RhoYPlus = .Vect_PDOS(I, 7)
                        Else
                            PyMoins = Vec_p(I - 2 * .NbMaille_k)
                            PyPlus = Vec_p(I + 2 * .NbMaille_k)
                            RhoYMoins = .Vect_PDOS(I - 2 * .NbMaille_k, 7)
                            RhoYPlus = .Vect_PDOS(I + 2 * .NbMaille_k, 7)
                        End If

                        If NK = 1 Then
                            PzMoins = Pext
                            PzPlus = Vec_p(I + 2)
                            RhoZMoins = .Vect_PDOS(.P_Nb + 1, 7)
                            RhoZPlus = .Vect_PDOS(I + 2, 7)
                        ElseIf NK = .NbMaille_k Then
                            PzMoins = Vec_p(I - 2)
                            PzPlus = Vec_p(I)
                            RhoZMoins = .Vect_PDOS(I - 2, 7)
                            RhoZPlus = .Vect_PDOS(I, 7)
                        Else
                            PzMoins = Vec_p(I - 2)
                            PzPlus = Vec_p(I + 2)
                            RhoZMoins = .Vect_PDOS(I - 2, 7)
                            RhoZPlus = .Vect_PDOS(I + 2, 7)
                        End If

                        '-------------------------------------------------------
                        '               VECTEUR F
                        '-------------------------------------------------------

                        Vec_F(I) = -(-Tx_Echange * RhoL * (PHCentral - PLCentral) +
                                     RhoH * (coeff_f(1, J \ 2) * PrPlus +
                                      coeff_f(2, J \ 2) * PHCentral +
                                      coeff_f(3, J \ 2) * PrMoins +
                                      coeff_f(7, J \ 2) * PyPlus +
                                      coeff_f(8, J \ 2) * PHCentral +
                                      coeff_f(9, J \ 2) * PyMoins +
                                      coeff_f(13, J \ 2) * PzPlus +
                                      coeff_f(14, J \ 2) * PHCentral +
                                      coeff_f(15, J \ 2) * PzMoins) +
                                      (coeff_f(4, J \ 2) * PrPlus +
                                      coeff_f(5, J \ 2) * PHCentral +
                                      coeff_f(6, J \ 2) * PrMoins) *
                                      (coeff_f(4, J \ 2) * RhoRPlus +
                                      coeff_f(5, J \ 2) * RhoH +
                                      coeff_f(6, J \ 2) * RhoRMoins) +
                                      (coeff_f(10, J \ 2) * PyPlus +
                                      coeff_f(11, J \ 2) * PHCentral +
                                      coeff_f(12, J \ 2) * PyMoins) *
                                      (coeff_f(10, J \ 2) * RhoYPlus +
                                      coeff_f(11, J \ 2) * RhoH +
                                      coeff_f(12, J \ 2) * RhoYMoins) +
                                      (coeff_f(16, J \ 2) * PzPlus +
                                      coeff_f(17, J \ 2) * PHCentral +
                                      coeff_f(18, J \ 2) * PzMoins) *
                                      (coeff_f(16, J \ 2) * RhoZPlus +
                                      coeff_f(17, J \ 2) * RhoH +
                                      coeff_f(18, J \ 2) * RhoZMoins) -
                                      Phi_H * (.Vect_PDOS(I, 3) - Fct_Rho(PHOld)) / .PDOS_Dt)


                        '-------------------------------------------------------
                        '               JACOBIENNE
                        '-------------------------------------------------------

                        If inr = 1 Then
                            ' Jacobian entries are derivatives of the expression inside Vec_F(I)
                            ' before its negation, so any sign change must be made in both places.
                            ' The band is stored with column = (neighbour − row) +
                            ' 2·NbMaille_j·NbMaille_k + 1, so column 1 is the r-lower neighbour.
                            ' Each neighbour entry follows the product rule: the second-difference
                            ' weight times RhoH, plus the first-difference weight times the
                            ' column-7 difference, plus the pressure difference times Fct_dAdP at
                            ' that neighbour's pressure, with the first-phase parameters.
                            Jacob(I, 1) = RhoH * coeff_f(3, J \ 2) +
                                           coeff_f(6, J \ 2) * (coeff_f(4, J \ 2) * RhoRPlus +
                                            coeff_f(5, J \ 2) * RhoH +
                                            coeff_f(6, J \ 2) * RhoRMoins) +
                                            coeff_f(6, J \ 2) * (coeff_f(4, J \ 2) * PrPlus +
                                            coeff_f(5, J \ 2) * PHCentral +
                                            coeff_f(6, J \ 2) * PrMoins) *
                                            Fct_dAdP(PrMoins, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)

                            ' The y-lower neighbour, I − 2·NbMaille_k, lands at column
                            ' 2·NbMaille_j·NbMaille_k − 2·NbMaille_k + 1. With NbMaille_j = 2 and
                            ' NbMaille_k = 3 that is 12 − 6 + 1 = 7, in a 25-column band whose
                            ' diagonal is column 13.
                            Jacob(I, 2 * .NbMaille_j * .NbMaille_k - 2 * .NbMaille_k + 1) = RhoH * coeff_f(9, J \ 2) +
                                           coeff_f(12, J \ 2) * (coeff_f(10, J \ 2) * RhoYPlus +
                                            coeff_f(11, J \ 2) * RhoH +
                                            coeff_f(12, J \ 2) * RhoYMoins) +
                                            coeff_f(12, J \ 2) * (coeff_f(10, J \ 2) * PyPlus +
                                            coeff_f(11, J \ 2) * PHCentral +
                                            coeff_f(12, J \ 2) * PyMoins) *
                                            Fct_dAdP(PyMoins, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                            ' The z-lower neighbour, I − 2, maps to column 2·NbMaille_j·NbMaille_k
                            ' − 1, which is 11 in the same example.
                            Jacob(I, 2 * .NbMaille_j * .NbMaille_k - 1) = RhoH * coeff_f(15, J \ 2) +
                                           coeff_f(18, J \ 2) * (coeff_f(16, J \ 2) * RhoZPlus +
                                            coeff_f(17, J \ 2) * RhoH +
                                            coeff_f(18, J \ 2) * RhoZMoins) +
                                            coeff_f(18, J \ 2) * (coeff_f(16, J \ 2) * PzPlus +
                                            coeff_f(17, J \ 2) * PHCentral +
                                            coeff_f(18, J \ 2) * PzMoins) *
                                            Fct_dAdP(PzMoins, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)

                            ' The z-upper neighbour, I + 2, maps to column 2·NbMaille_j·NbMaille_k
                            ' + 3, which is 15 in the example.
                            Jacob(I, 2 * .NbMaille_j * .NbMaille_k + 3) = RhoH * coeff_f(13, J \ 2) +
                                           coeff_f(16, J \ 2) * (coeff_f(16, J \ 2) * RhoZPlus +
                                            coeff_f(17, J \ 2) * RhoH +
                                            coeff_f(18, J \ 2) * RhoZMoins) +
                                            coeff_f(16, J \ 2) * (coeff_f(16, J \ 2) * PzPlus +
                                            coeff_f(17, J \ 2) * PHCentral +
                                            coeff_f(18, J \ 2) * PzMoins) *
                                            Fct_dAdP(PzPlus, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)

                            ' The y-upper neighbour, I + 2·NbMaille_k, maps to column 13 + 6 = 19
                            ' in the example.
                            Jacob(I, 2 * .NbMaille_j * .NbMaille_k + 2 * .NbMaille_k + 1) =
                                            RhoH * coeff_f(7, J \ 2) +
                                           coeff_f(10, J \ 2) * (coeff_f(10, J \ 2) * RhoYPlus +
                                            coeff_f(11, J \ 2) * RhoH +
                                            coeff_f(12, J \ 2) * RhoYMoins) +
                                            coeff_f(10, J \ 2) * (coeff_f(10, J \ 2) * PyPlus +
                                            coeff_f(11, J \ 2) * PHCentral +
                                            coeff_f(12, J \ 2) * PyMoins) *
                                            Fct_dAdP(PyPlus, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)


                            ' The r-upper neighbour, I + 2·NbMaille_j·NbMaille_k, maps to the last
                            ' band column, 4·NbMaille_j·NbMaille_k + 1 = 25.
                            Jacob(I, 4 * .NbMaille_j * .NbMaille_k + 1) = RhoH * coeff_f(1, J \ 2) +
                                                   coeff_f(4, J \ 2) * (coeff_f(4, J \ 2) * RhoRPlus +
                                                    coeff_f(5, J \ 2) * RhoH +
                                                    coeff_f(6, J \ 2) * RhoRMoins) +
                                                    coeff_f(4, J \ 2) * (coeff_f(4, J \ 2) * PrPlus +
                                                    coeff_f(5, J \ 2) * PHCentral +
                                                    coeff_f(6, J \ 2) * PrMoins) *
                                                    Fct_dAdP(PrPlus, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)

                            Jacob(I, 2 * .NbMaille_j * .NbMaille_k + 1) =
                              RhoH * (coeff_f(2, J \ 2) +
                               coeff_f(8, J \ 2) +
                               coeff_f(14, J \ 2)) +
                               coeff_f(5, J \ 2) * (coeff_f(4, J \ 2) * RhoRPlus +
                                      coeff_f(5, J \ 2) * RhoH +
                                      coeff_f(6, J \ 2) * RhoRMoins) +
                               coeff_f(11, J \ 2) * (coeff_f(10, J \ 2) * RhoYPlus +
                                      coeff_f(11, J \ 2) * RhoH +
                                      coeff_f(12, J \ 2) * RhoYMoins) +
                               coeff_f(17, J \ 2) * (coeff_f(16, J \ 2) * RhoZPlus +
                                      coeff_f(17, J \ 2) * RhoH +
                                      coeff_f(18, J \ 2) * RhoZMoins) -
                               Phi_H * .Vect_PDOS(I, 4) / .PDOS_Dt +
                               .Vect_PDOS(I, 8) * (coeff_f(1, J \ 2) * PrPlus +
                                      coeff_f(2, J \ 2) * PHCentral +
                                      coeff_f(3, J \ 2) * PrMoins +
                                      coeff_f(7, J \ 2) * PyPlus +
                                      coeff_f(8, J \ 2) * PHCentral +
                                      coeff_f(9, J \ 2) * PyMoins +
                                      coeff_f(13, J \ 2) * PzPlus +
                                      coeff_f(14, J \ 2) * PHCentral +
                                      coeff_f(15, J \ 2) * PzMoins +
                                      (coeff_f(4, J \ 2) * PrPlus +
                                      coeff_f(5, J \ 2) * PHCentral +
                                      coeff_f(6, J \ 2) * PrMoins) *
                                      coeff_f(5, J \ 2) +
                                      (coeff_f(10, J \ 2) * PyPlus +
                                      coeff_f(11, J \ 2) * PHCentral +
                                      coeff_f(12, J \ 2) * PyMoins) *
                                      coeff_f(11, J \ 2) +
                                      (coeff_f(16, J \ 2) * PzPlus +
                                      coeff_f(17, J \ 2) * PHCentral +
                                      coeff_f(18, J \ 2) * PzMoins) *
                                      coeff_f(17, J \ 2)) -
                                      Tx_Echange * RhoL

                            ' si nj=1,nk=1,ni=ni=nbmaille,il faut la somme de Drol et Dhol
                            If NI = .NbMaille_i Then
                                ' On the last r cell PrPlus was the cell's own pressure, so the
                                ' derivative computed for the r-upper slot belongs to the diagonal
                                ' and is added to it.
                                Jacob(I, 2 * .NbMaille_j * .NbMaille_k + 1) = Jacob(I, 2 * .NbMaille_j * .NbMaille_k + 1) +
                                                                              Jacob(I, 4 * .NbMaille_j * .NbMaille_k + 1)
                            End If

                            ' si nj = 1,nk=1,ni <> 1 ,ni<>nbmaille,il faut la somme de Drol,Dml,Dhol
                            If NJ = .NbMaille_j Then
                                ' The same fold applies to the last y cell, whose upper y value
                                ' was the cell itself.
                                Jacob(I, 2 * .NbMaille_j * .NbMaille_k + 1) = Jacob(I, 2 * .NbMaille_j * .NbMaille_k + 1) +
                                                                              Jacob(I, 2 * .NbMaille_j * .NbMaille_k + 2 * .NbMaille_k + 1)
                            End If

                            'si nj=1, nk=nbmaille,ni =ni <> 1, il faut la somme de Drol,Dmol,Ddol
                            If NK = .NbMaille_k Then
                                ' The same fold applies to the last z cell; a corner cell whose
                                ' three indices are all at their maximum receives all three folds.
                                Jacob(I, 2 * .NbMaille_j * .NbMaille_k + 1) = Jacob(I, 2 * .NbMaille_j * .NbMaille_k + 1) +
                                                                              Jacob(I, 2 * .NbMaille_j * .NbMaille_k + 3)
                            End If
                            ' Coupling to the second-phase unknown J sits one column right of the
                            ' diagonal. Differentiating −Tx·RhoL·(PH−PL) in PL gives Tx·RhoL minus
                            ' Tx·(PH−PL) times column 8 of row J.
                            Jacob(I, 2 * .NbMaille_j * .NbMaille_k + 2) = Tx_Echange * RhoL -
                                         Tx_Echange * (PHCentral - PLCentral) * .Vect_PDOS(J, 8)

                        End If

                        ' This tests the Milieu_Model argument, whereas the Calcul_Som_* routines
                        ' test PDOS.Milieu_Model. Only the connected model gives the second phase
                        ' its own spatial terms, so the neighbours are recomputed around J with
                        ' the same strides.
                        If Milieu_Model = "double_connecte" Then
                            If NI = 1 Then
                                PrMoins = Pext
                                PrPlus = Vec_p(J + 2 * .NbMaille_k * .NbMaille_j)
                                ' For the connected second phase, the value that accompanies Pext
                                ' comes from row P_Nb+2 rather than P_Nb+1.
                                RhoRMoins = .Vect_PDOS(.P_Nb + 2, 7)
                                RhoRPlus = .Vect_PDOS(J + 2 * .NbMaille_k * .NbMaille_j, 7)
                            ElseIf NI = .NbMaille_i Then
                                PrMoins = Vec_p(J - 2 * .NbMaille_k * .NbMaille_j)
                                PrPlus = Vec_p(J)
                                RhoRMoins = .Vect_PDOS(J - 2 * .NbMaille_k * .NbMaille_j, 7)
                                RhoRPlus = .Vect_PDOS(J, 7)
                            Else
                                PrMoins = Vec_p(J - 2 * .NbMaille_k * .NbMaille_j)
                                PrPlus = Vec_p(J + 2 * .NbMaille_k * .NbMaille_j)
                                RhoRMoins = .Vect_PDOS(J - 2 * .NbMaille_k * .NbMaille_j, 7)
                                RhoRPlus = .Vect_PDOS(J + 2 * .NbMaille_k * .NbMaille_j, 7)
                            End If

                            If NJ = 1 Then
                                PyMoins = Pext
                                PyPlus = Vec_p(J + 2 * .NbMaille_k)
                                RhoYMoins = .Vect_PDOS(.P_Nb + 2, 7)
                                RhoYPlus = .Vect_PDOS(J + 2 * .NbMaille_k, 7)
                            ElseIf NJ = .NbMaille_j Then
                                PyMoins = Vec_p(J - 2 * .NbMaille_k)
                                PyPlus = Vec_p(J)
                                RhoYMoins = .Vect_PDOS(J - 2 * .NbMaille_k, 7)
                                RhoYPlus = .Vect_PDOS(J, 7)
                            Else
                                PyMoins = Vec_p(J - 2 * .NbMaille_k)
                                PyPlus = Vec_p(J + 2 * .NbMaille_k)
                                RhoYMoins = .Vect_PDOS(J - 2 * .NbMaille_k, 7)
                                RhoYPlus = .Vect_PDOS(J + 2 * .NbMaille_k, 7)
                            End If

                            If NK = 1 Then
                                PzMoins = Pext
                                PzPlus = Vec_p(J + 2)
                                RhoZMoins = .Vect_PDOS(.P_Nb + 2, 7)
                                RhoZPlus = .Vect_PDOS(J + 2, 7)
                            ElseIf NK = .NbMaille_k Then
                                PzMoins = Vec_p(J - 2)
                                PzPlus = Vec_p(J)
                                RhoZMoins = .Vect_PDOS(J - 2, 7)
                                RhoZPlus = .Vect_PDOS(J, 7)
                            Else
                                PzMoins = Vec_p(J - 2)
                                PzPlus = Vec_p(J + 2)
                                RhoZMoins = .Vect_PDOS(J - 2, 7)
                                RhoZPlus = .Vect_PDOS(J + 2, 7)
                            End If
                            ' In the second-phase residual, the exchange term has the opposite
                            ' sign from row I, so the two rows' exchange terms cancel when added.
                            ' The rest mirrors row I, using PLCentral, RhoL, Phi_L and
                            ' Fct_Rho(PLOld), with the same coeff_f column J \ 2.
                            Vec_F(J) = -(Tx_Echange * RhoL * (PHCentral - PLCentral) +
                                    RhoL * (coeff_f(1, J \ 2) * PrPlus +
                                               coeff_f(2, J \ 2) * PLCentral +
                                               coeff_f(3, J \ 2) * PrMoins +
                                               coeff_f(7, J \ 2) * PyPlus +
                                               coeff_f(8, J \ 2) * PLCentral +
                                               coeff_f(9, J \ 2) * PyMoins +
                                               coeff_f(13, J \ 2) * PzPlus +
                                               coeff_f(14, J \ 2) * PLCentral +
                                               coeff_f(15, J \ 2) * PzMoins) +
                                               (coeff_f(4, J \ 2) * PrPlus +
                                               coeff_f(5, J \ 2) * PLCentral +
                                               coeff_f(6, J \ 2) * PrMoins) *
                                               (coeff_f(4, J \ 2) * RhoRPlus +
                                               coeff_f(5, J \ 2) * RhoL +
                                               coeff_f(6, J \ 2) * RhoRMoins) +
                                               (coeff_f(10, J \ 2) * PyPlus +
                                               coeff_f(11, J \ 2) * PLCentral +
                                               coeff_f(12, J \ 2) * PyMoins) *
                                               (coeff_f(10, J \ 2) * RhoYPlus +
                                               coeff_f(11, J \ 2) * RhoL +
                                               coeff_f(12, J \ 2) * RhoYMoins) +
                                               (coeff_f(16, J \ 2) * PzPlus +
                                               coeff_f(17, J \ 2) * PLCentral +
                                               coeff_f(18, J \ 2) * PzMoins) *
                                               (coeff_f(16, J \ 2) * RhoZPlus +
                                               coeff_f(17, J \ 2) * RhoL +
                                               coeff_f(18, J \ 2) * RhoZMoins) -
                                          Phi_L * (.Vect_PDOS(J, 3) - Fct_Rho(PLOld)) / .PDOS_Dt)

                            ' As for row I, the Jacobian of row J is filled only when inr = 1;
                            ' otherwise only Vec_F changes.
                            If inr = 1 Then
                                Jacob(J, 1) = RhoL * coeff_f(3, J \ 2) +
                                               coeff_f(6, J \ 2) * (coeff_f(4, J \ 2) * RhoRPlus +
                                                coeff_f(5, J \ 2) * RhoL +
                                                coeff_f(6, J \ 2) * RhoRMoins) +
                                                coeff_f(6, J \ 2) * (coeff_f(4, J \ 2) * PrPlus +
                                                coeff_f(5, J \ 2) * PLCentral +
                                                coeff_f(6, J \ 2) * PrMoins) *
                                                Fct_dAdP(PrMoins, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)

                                Jacob(J, 2 * .NbMaille_j * .NbMaille_k - 2 * .NbMaille_k + 1) = RhoL * coeff_f(9, J \ 2) +
                                               coeff_f(12, J \ 2) * (coeff_f(10, J \ 2) * RhoYPlus +
                                                coeff_f(11, J \ 2) * RhoL +
                                                coeff_f(12, J \ 2) * RhoYMoins) +
                                                coeff_f(12, J \ 2) * (coeff_f(10, J \ 2) * PyPlus +
                                                coeff_f(11, J \ 2) * PLCentral +
                                                coeff_f(12, J \ 2) * PyMoins) *
                                                Fct_dAdP(PyMoins, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)

                                Jacob(J, 2 * .NbMaille_j * .NbMaille_k - 1) =
                                    RhoL * coeff_f(15, J \ 2) +
                                   coeff_f(18, J \ 2) * (coeff_f(16, J \ 2) * RhoZPlus +
                                    coeff_f(17, J \ 2) * RhoL +
                                    coeff_f(18, J \ 2) * RhoZMoins) +
                                    coeff_f(18, J \ 2) * (coeff_f(16, J \ 2) * PzPlus +
                                    coeff_f(17, J \ 2) * PLCentral +
                                    coeff_f(18, J \ 2) * PzMoins) *
                                    Fct_dAdP(PzMoins, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)

                                Jacob(J, 2 * .NbMaille_j * .NbMaille_k + 3) =
                                   RhoL * coeff_f(13, J \ 2) +
                                  coeff_f(16, J \ 2) * (coeff_f(16, J \ 2) * RhoZPlus +
                                   coeff_f(17, J \ 2) * RhoL +
                                   coeff_f(18, J \ 2) * RhoZMoins) +
                                   coeff_f(16, J \ 2) * (coeff_f(16, J \ 2) * PzPlus +
                                   coeff_f(17, J \ 2) * PLCentral +
                                   coeff_f(18, J \ 2) * PzMoins) *
                                   Fct_dAdP(PzPlus, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)

                                Jacob(J, 2 * .NbMaille_j * .NbMaille_k + 2 * .NbMaille_k + 1) =
                                  RhoL * coeff_f(7, J \ 2) +
                                 coeff_f(10, J \ 2) * (coeff_f(10, J \ 2) * RhoYPlus +
                                  coeff_f(11, J \ 2) * RhoL +
                                  coeff_f(12, J \ 2) * RhoYMoins) +
                                  coeff_f(10, J \ 2) * (coeff_f(10, J \ 2) * PyPlus +
                                  coeff_f(11, J \ 2) * PLCentral +
                                  coeff_f(12, J \ 2) * PyMoins) *
                                  Fct_dAdP(PyPlus, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)


                                Jacob(J, 4 * .NbMaille_j * .NbMaille_k + 1) = RhoL * coeff_f(1, J \ 2) +
                                               coeff_f(4, J \ 2) * (coeff_f(4, J \ 2) * RhoRPlus +
                                                coeff_f(5, J \ 2) * RhoL +
                                                coeff_f(6, J \ 2) * RhoRMoins) +
                                                coeff_f(4, J \ 2) * (coeff_f(4, J \ 2) * PrPlus +
                                                coeff_f(5, J \ 2) * PLCentral +
                                                coeff_f(6, J \ 2) * PrMoins) *
                                                Fct_dAdP(PrPlus, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)

                                Jacob(J, 2 * .NbMaille_j * .NbMaille_k) = Tx_Echange * RhoL
                                ' The diagonal mirrors row I. Its last two terms come from
                                ' differentiating the exchange term in PL, including the
                                ' dependence of RhoL through column 8 of row J.
                                Jacob(J, 2 * .NbMaille_j * .NbMaille_k + 1) =
                                    RhoL * (coeff_f(2, J \ 2) +
                                     coeff_f(8, J \ 2) +
                                     coeff_f(14, J \ 2)) +
                                     coeff_f(5, J \ 2) * (coeff_f(4, J \ 2) * RhoRPlus +
                                            coeff_f(5, J \ 2) * RhoL +
                                            coeff_f(6, J \ 2) * RhoRMoins) +
                                     coeff_f(11, J \ 2) * (coeff_f(10, J \ 2) * RhoYPlus +
                                            coeff_f(11, J \ 2) * RhoL +
                                            coeff_f(12, J \ 2) * RhoYMoins) +
                                     coeff_f(17, J \ 2) * (coeff_f(16, J \ 2) * RhoZPlus +
                                            coeff_f(17, J \ 2) * RhoL +
                                            coeff_f(18, J \ 2) * RhoZMoins) -
                                     Phi_L * .Vect_PDOS(J, 4) / .PDOS_Dt +
                                     .Vect_PDOS(J, 8) * (coeff_f(1, J \ 2) * PrPlus +
                                            coeff_f(2, J \ 2) * PLCentral +
                                            coeff_f(3, J \ 2) * PrMoins +
                                            coeff_f(7, J \ 2) * PyPlus +
                                            coeff_f(8, J \ 2) * PLCentral +
                                            coeff_f(9, J \ 2) * PyMoins +
                                            coeff_f(13, J \ 2) * PzPlus +
                                            coeff_f(14, J \ 2) * PLCentral +
                                            coeff_f(15, J \ 2) * PzMoins +
                                            (coeff_f(4, J \ 2) * PrPlus +
                                            coeff_f(5, J \ 2) * PLCentral +
                                            coeff_f(6, J \ 2) * PrMoins) *
                                            coeff_f(5, J \ 2) +
                                            (coeff_f(10, J \ 2) * PyPlus +
                                            coeff_f(11, J \ 2) * PLCentral +
                                            coeff_f(12, J \ 2) * PyMoins) *
                                            coeff_f(11, J \ 2) +
                                            (coeff_f(16, J \ 2) * PzPlus +
                                            coeff_f(17, J \ 2) * PLCentral +
                                            coeff_f(18, J \ 2) * PzMoins) *
                                            coeff_f(17, J \ 2)) -
                                     Tx_Echange * RhoL +
                                     Tx_Echange * (PHCentral - PLCentral) * .Vect_PDOS(J, 8)

                                ' si nj=1,nk=1,ni=ni=nbmaille,il faut la somme de Drol et Dhol
                                If NI = .NbMaille_i Then
                                    ' These edge folds match those of row I: each last-layer side
                                    ' whose upper value was the cell itself has its upper slot
                                    ' added to the diagonal.
                                    Jacob(J, 2 * .NbMaille_j * .NbMaille_k + 1) = Jacob(J, 2 * .NbMaille_j * .NbMaille_k + 1) + Jacob(J, 4 * .NbMaille_j * .NbMaille_k + 1)
                                End If

                                ' si nj = 1,nk=1,ni <> 1 ,ni<>nbmaille,il faut la somme de Drol,Dml,Dhol
                                If NJ = .NbMaille_j Then
                                    Jacob(J, 2 * .NbMaille_j * .NbMaille_k + 1) = Jacob(J, 2 * .NbMaille_j * .NbMaille_k + 1) + Jacob(J, 2 * .NbMaille_j * .NbMaille_k + 2 * .NbMaille_k + 1)
                                End If

                                'si nj=1, nk=nbmaille,ni =ni <> 1, il faut la somme de Drol,Dmol,Ddol
                                If NK = .NbMaille_k Then
                                    Jacob(J, 2 * .NbMaille_j * .NbMaille_k + 1) = Jacob(J, 2 * .NbMaille_j * .NbMaille_k + 1) + Jacob(J, 2 * .NbMaille_j * .NbMaille_k + 3)
                                End If
                            End If

                        ElseIf Milieu_Model = "double_non_connecte" Then
                            ' The non-connected second phase has no spatial terms, only exchange
                            ' and accumulation, so its row has just two Jacobian entries.
                            Vec_F(J) = -(Tx_Echange * RhoL * (PHCentral - PLCentral) -
                                     Phi_L * (.Vect_PDOS(J, 3) - Fct_Rho(PLOld)) /
                                     .PDOS_Dt)
                            If inr = 1 Then
                                Jacob(J, 2 * .NbMaille_k * .NbMaille_j) = Tx_Echange * RhoL
                                Jacob(J, 2 * .NbMaille_k * .NbMaille_j + 1) =
                                    -Phi_L * .Vect_PDOS(J, 4) / .PDOS_Dt -
                                     Tx_Echange * RhoL +
                                     Tx_Echange * (PHCentral - PLCentral) * .Vect_PDOS(J, 8)
                            End If
                        End If
                    Next NK
                Next NJ
            Next NI

        End With

    End Sub


    ''' <summary>
    ''' Single-phase version with one unknown per cell at the single index A. Neighbour strides are
    ''' 1, NbMaille_k and NbMaille_j·NbMaille_k, and the band has 2·NbMaille_j·NbMaille_k + 1
    ''' columns, with the diagonal at NbMaille_j·NbMaille_k + 1. The accumulation term compares
    ''' column 3 of Vect_PDOS with Fct_Rho of the old pressure from Vec_pOld. The first-phase
    ''' parameters Adim_BH, Adim_CH and Adim_KH feed Fct_dAdP, and the Jacobian is filled only when
    ''' inr = 1.
    ''' </summary>
    Public Sub J_F_simple_cartesien(ByRef inr As Integer, ByRef Vec_F() As Double,
         ByRef Vec_p() As Double, ByRef Vec_pOld() As Double, ByRef Jacob(,) As Double,
         ByRef som() As Double, ByRef Pext As Double, ByRef Phi_H As Double,
         ByRef Phi_L As Double, ByRef Milieu_Model As String, ByRef coeff_f(,) As Double)


        '----------------------------------------------------------------------
        'déclaration des variables
        '----------------------------------------------------------------------
        Dim NI, NJ, NK As Integer
        ' A is integral but stored as a Double, and it is converted each time it indexes an array.
        Dim A As Double

        Dim PCentral As Double
        Dim PPlus As Double
        Dim PMoins As Double
        Dim PyMoins As Double
        Dim PyPlus As Double
        Dim PzMoins As Double
        Dim PzPlus As Double
        ' PHCentral holds the cell's old pressure from Vec_pOld, which is used only inside
        ' Fct_Rho.
        Dim PHCentral As Double
        Dim rho As Double
        ' a1/a2, b1/b2 and c1/c2 hold the column-7 values of the lower and upper neighbours along
        ' r, y and z.
        Dim a1, a2 As Double
        Dim b1, b2 As Double
        Dim c1, c2 As Double

        ' The loop order matches the numbering, with k fastest, so A rises by one each inner step.
        With PDOS_Numerical
            '----------------------------------------------------------------------
            ' 3 boucles imbriquées en i, j, k pour l'étude 3D
            '----------------------------------------------------------------------
            For NI = 1 To .NbMaille_i
                For NJ = 1 To .NbMaille_j
                    For NK = 1 To .NbMaille_k

                        'renumérotation du maillage 3D pour
                        'n'avoir qu'un seul indice

                        A = NK + (NJ - 1) * .NbMaille_k + (NI - 1) * .NbMaille_j * .NbMaille_k
                        ' A single index, as in Calcul_Coeff_F_cartesien: with NbMaille_j = 2 and
                        ' NbMaille_k = 3, cell (2,2,1) gives A = 1 + 3 + 6 = 10.
                        PCentral = Vec_p(A)
                        PHCentral = Vec_pOld(A)

                        ' At the first r cell Pext replaces the lower neighbour, and row P_Nb+1 of
                        ' Vect_PDOS supplies its column-7 value.
                        If NI = 1 Then
                            PMoins = Pext
                            PPlus = Vec_p(A + .NbMaille_j * .NbMaille_k)
                            a1 = .Vect_PDOS(.P_Nb + 1, 7)
                            a2 = .Vect_PDOS(A + .NbMaille_j * .NbMaille_k, 7)
                        ElseIf NI = .NbMaille_i Then
                            ' At the last r cell the upper value is the cell's own, which zeroes
                            ' the upper first difference.
                            PMoins = Vec_p(A - .NbMaille_j * .NbMaille_k)
                            PPlus = Vec_p(A)
                            a1 = .Vect_PDOS(A - .NbMaille_j * .NbMaille_k, 7)
                            a2 = .Vect_PDOS(A, 7)
                        Else
                            PMoins = Vec_p(A - .NbMaille_j * .NbMaille_k)
                            PPlus = Vec_p(A + .NbMaille_j * .NbMaille_k)
                            a1 = .Vect_PDOS(A - .NbMaille_j * .NbMaille_k, 7)
                            a2 = .Vect_PDOS(A + .NbMaille_j * .NbMaille_k, 7)
                        End If


                        ' The y and z blocks repeat the same three cases with strides NbMaille_k
                        ' and 1.
                        If NJ = 1 Then
                            PyMoins = Pext
                            PyPlus = Vec_p(A + .NbMaille_k)
                            b1 = .Vect_PDOS(.P_Nb + 1, 7)
                            b2 = .Vect_PDOS(A + .NbMaille_k, 7)
                        ElseIf NJ = .NbMaille_j Then
                            PyMoins = Vec_p(A - .NbMaille_k)
                            PyPlus = Vec_p(A)
                            b1 = .Vect_PDOS(A - .NbMaille_k, 7)
                            b2 = .Vect_PDOS(A, 7)
                        Else
                            PyMoins = Vec_p(A - .NbMaille_k)
                            PyPlus = Vec_p(A + .NbMaille_k)
                            b1 = .Vect_PDOS(A - .NbMaille_k, 7)
                            b2 = .Vect_PDOS(A + .NbMaille_k, 7)
                        End If

                        If NK = 1 Then
                            PzMoins = Pext
                            PzPlus = Vec_p(A + 1)
                            c1 = .Vect_PDOS(.P_Nb + 1, 7)
                            c2 = .Vect_PDOS(A + 1, 7)
                        ElseIf NK = .NbMaille_k Then
                            PzMoins = Vec_p(A - 1)
                            PzPlus = Vec_p(A)
                            c1 = .Vect_PDOS(A - 1, 7)
                            c2 = .Vect_PDOS(A, 7)
                        Else
                            PzMoins = Vec_p(A - 1)
                            PzPlus = Vec_p(A + 1)
                            c1 = .Vect_PDOS(A - 1, 7)
                            c2 = .Vect_PDOS(A + 1, 7)
                        End If

                        ' rho is the cell's own column-7 value. Vec_F(A) is then the negated
                        ' residual: rho times the second-difference sum, plus, for each axis, the
                        ' pressure first difference times the column-7 first difference, minus
                        ' Phi_H times column 3 less Fct_Rho(old pressure), over PDOS_Dt.
                        rho = .Vect_PDOS(A, 7)
                        '-------------------------------------------------------
                        '               VECTEUR F
                        '-------------------------------------------------------


                        Vec_F(A) = -(rho * (coeff_f(1, A) * PPlus + coeff_f(2, A) * PCentral +
                                     coeff_f(3, A) * PMoins + coeff_f(7, A) * PyPlus +
                                     coeff_f(8, A) * PCentral + coeff_f(9, A) * PyMoins +
                                     coeff_f(13, A) * PzPlus +
                                     coeff_f(14, A) * PCentral + coeff_f(15, A) * PzMoins) +
                                     (coeff_f(4, A) * PPlus + coeff_f(5, A) * PCentral +
                                      coeff_f(6, A) * PMoins) * (coeff_f(4, A) * a2 +
                                       coeff_f(5, A) * rho + coeff_f(6, A) * a1) +
                                     (coeff_f(10, A) * PyPlus + coeff_f(11, A) * PCentral +
                                      coeff_f(12, A) * PyMoins) *
                                     (coeff_f(10, A) * b2 + coeff_f(11, A) * rho +
                                     coeff_f(12, A) * b1) +
                                     (coeff_f(16, A) * PzPlus + coeff_f(17, A) * PCentral +
                                      coeff_f(18, A) * PzMoins) *
                                    (coeff_f(16, A) * c2 + coeff_f(17, A) * rho +
                                     coeff_f(18, A) * c1) -
                                     Phi_H * (.Vect_PDOS(A, 3) - Fct_Rho(PHCentral)) /
                                     .PDOS_Dt)


                        ' Band columns are (neighbour − A) + NbMaille_j·NbMaille_k + 1. With
                        ' NbMaille_j = 2 and NbMaille_k = 3 these are: r-lower 1, y-lower 4,
                        ' z-lower 6, diagonal 7, z-upper 8, y-upper 10 and r-upper 13. Entries are
                        ' derivatives of the expression before the negation applied in Vec_F.
                        If inr = 1 Then
                            '-------------------------------------------------------
                            '               JACOBIENNE
                            '-------------------------------------------------------

                            Jacob(A, 1) = rho * coeff_f(3, A) +
                                coeff_f(6, A) * (coeff_f(4, A) * a2 +
                                coeff_f(5, A) * rho + coeff_f(6, A) * a1) +
                                coeff_f(6, A) * (coeff_f(4, A) * PPlus +
                                coeff_f(5, A) * PCentral + coeff_f(6, A) * PMoins) *
                                Fct_dAdP(PMoins, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)

                            ' The y-lower entry goes in column NbMaille_j·NbMaille_k − NbMaille_k
                            ' + 1, with Fct_dAdP evaluated at PyMoins.
                            Jacob(A, .NbMaille_j * .NbMaille_k - .NbMaille_k + 1) = rho * coeff_f(9, A) +
                                coeff_f(12, A) * (coeff_f(10, A) * b2 + coeff_f(11, A) * rho +
                                coeff_f(12, A) * b1) +
                                coeff_f(12, A) * (coeff_f(10, A) * PyPlus + coeff_f(11, A) * PCentral +
                                coeff_f(12, A) * PyMoins) *
                                Fct_dAdP(PyMoins, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)

                            ' The z-lower entry goes one left of the diagonal.
                            Jacob(A, .NbMaille_j * .NbMaille_k) = rho * coeff_f(15, A) +
                                 coeff_f(18, A) * (coeff_f(16, A) * c2 + coeff_f(17, A) * rho +
                                 coeff_f(18, A) * c1) +
                                 coeff_f(18, A) * (coeff_f(16, A) * PzPlus +
                                 coeff_f(17, A) * PCentral + coeff_f(18, A) * PzMoins) *
                                Fct_dAdP(PzMoins, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)

                            ' The z-upper entry goes one right of the diagonal.
                            Jacob(A, .NbMaille_j * .NbMaille_k + 2) =
                                 rho * coeff_f(13, A) +
                                 coeff_f(16, A) * (coeff_f(16, A) * c2 + coeff_f(17, A) * rho +
                                 coeff_f(18, A) * c1) +
                                 coeff_f(16, A) * (coeff_f(16, A) * PzPlus +
                                 coeff_f(17, A) * PCentral + coeff_f(18, A) * PzMoins) *
                                Fct_dAdP(PzPlus, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)

                            ' The y-upper entry goes NbMaille_k right of the diagonal.
                            Jacob(A, .NbMaille_j * .NbMaille_k + .NbMaille_k + 1) =
                                rho * coeff_f(7, A) +
                                coeff_f(10, A) * (coeff_f(10, A) * b2 + coeff_f(11, A) * rho +
                                coeff_f(12, A) * b1) +
                                coeff_f(10, A) * (coeff_f(10, A) * PyPlus + coeff_f(11, A) * PCentral +
                                coeff_f(12, A) * PyMoins) *
                                Fct_dAdP(PyPlus, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)

                            ' The r-upper entry goes in the last band column,
                            ' NbMaille_j·NbMaille_k right of the diagonal.
                            Jacob(A, 2 * .NbMaille_j * .NbMaille_k + 1) =
                                rho * coeff_f(1, A) + coeff_f(4, A) * (coeff_f(4, A) * a2 +
                                coeff_f(5, A) * rho + coeff_f(6, A) * a1) +
                                coeff_f(4, A) * (coeff_f(4, A) * PPlus +
                                coeff_f(5, A) * PCentral + coeff_f(6, A) * PMoins) *
                                Fct_dAdP(PPlus, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)

                            ' The diagonal holds the central second-difference weights times rho,
                            ' the zero-weight products with coeff 5, 11 and 17, and the
                            ' accumulation slope −Phi_H·Vect_PDOS(A,4)/PDOS_Dt. It also holds
                            ' column 8 of row A times the full spatial sum, which sits where the
                            ' product rule needs the derivative of rho.
                            Jacob(A, .NbMaille_j * .NbMaille_k + 1) =
                                 rho * (coeff_f(2, A) + coeff_f(8, A) + coeff_f(14, A)) +
                                 coeff_f(5, A) * (coeff_f(4, A) * a2 + coeff_f(5, A) * rho +
                                 coeff_f(6, A) * a1) +
                                 coeff_f(11, A) * (coeff_f(10, A) * b2 + coeff_f(11, A) * rho +
                                 coeff_f(12, A) * b1) +
                                 coeff_f(17, A) * (coeff_f(16, A) * c2 + coeff_f(17, A) * rho +
                                 coeff_f(18, A) * c1) -
                                 Phi_H * .Vect_PDOS(A, 4) / .PDOS_Dt +
                                 .Vect_PDOS(A, 8) * (coeff_f(1, A) * PPlus +
                                 coeff_f(2, A) * PCentral + coeff_f(3, A) * PMoins +
                                 coeff_f(7, A) * PyPlus + coeff_f(8, A) * PCentral +
                                 coeff_f(9, A) * PyMoins + coeff_f(13, A) * PzPlus +
                                 coeff_f(14, A) * PCentral + coeff_f(15, A) * PzMoins +
                                 (coeff_f(4, A) * PPlus + coeff_f(5, A) * PCentral +
                                 coeff_f(6, A) * PMoins) * coeff_f(5, A) +
                                 (coeff_f(10, A) * PyPlus + coeff_f(11, A) * PCentral +
                                 coeff_f(12, A) * PyMoins) * coeff_f(11, A) +
                                 (coeff_f(16, A) * PzPlus +
                                 coeff_f(17, A) * PCentral + coeff_f(18, A) * PzMoins) *
                               coeff_f(17, A))

                            'les deux lignes suivantes font intervenir une étape d'assemblage à cause des conditions limites de Neumann.
                            'le maillage est défini avec un point situé sur la frontière. De ce fait à l'étape d'assemblage du maillage,
                            'F(z)/dz(k) s'exprime :dq/dPz(k)*(P(k-1)- P(k))/dz +dq/dP(k) - dq/dP(k+1). Les termes diagonaux de F et du
                            'Jacobien sont donc modifiés. Etant donné le principe les conditions limites de Neumnann qui consite à imposer
                            'dp/dr= dp/dy = dp/dz = 0. Il n'est donc pas necessaire de rajputer les termes supplémentaire au terme diagonaux

                            ' si nj=1,nk=1,ni=ni=nbmaille,il faut la somme de Drol et Dhol
                            If NI = .NbMaille_i Then
                                ' Adding the r-upper slot to the diagonal follows from the
                                ' last-cell choice PPlus = PCentral. A cell at NI = 1 gets no
                                ' fold, because its lower value is Pext, not an unknown.
                                Jacob(A, .NbMaille_j * .NbMaille_k + 1) = Jacob(A, .NbMaille_j * .NbMaille_k + 1) +
                                                                          Jacob(A, 2 * .NbMaille_j * .NbMaille_k + 1)
                            End If

                            ' si nj = 1,nk=1,ni <> 1 ,ni<>nbmaille,il faut la somme de Drol,Dml,Dhol
                            If NJ = .NbMaille_j Then
                                ' The same fold applies for the last y cell, using the y-upper
                                ' slot.
                                Jacob(A, .NbMaille_j * .NbMaille_k + 1) = Jacob(A, .NbMaille_j * .NbMaille_k + 1) +
                                                                          Jacob(A, .NbMaille_j * .NbMaille_k + .NbMaille_k + 1)
                            End If

                            'si nj=1, nk=nbmaille,ni =ni <> 1, il faut la somme de Drol,Dmol,Ddol
                            If NK = .NbMaille_k Then
                                ' The same fold applies for the last z cell, using the z-upper
                                ' slot.
                                Jacob(A, .NbMaille_j * .NbMaille_k + 1) = Jacob(A, .NbMaille_j * .NbMaille_k + 1) +
                                                                          Jacob(A, .NbMaille_j * .NbMaille_k + 2)
                            End If

                        End If

                    Next NK
                Next NJ
            Next NI
        End With
    End Sub
    ''' <summary>
    ''' Updates Pext with one Newton-type step aimed at making the external term plus the cell term
    ''' equal masse_totale. The cell term is a volume-weighted sum of column 3 over all cells,
    ''' scaled by 8·PDOS.Phi_SI. That sum is held fixed during the step, so only the external term's
    ''' slope drives the update.
    ''' </summary>
    Public Sub PDOS_Actual_Pext_Cartesien(ByRef Pext As Double, ByRef masse_totale As Double)

        Dim NI, NJ, NK As Integer
        Dim A As Integer

        Dim Momentum_Equation As Double
        Dim Mass_Equation As Double
        Dim dMass_Equationover_dpre As Double

        With PDOS_Numerical

            ' The sum is reset on every call, so totals do not carry over between calls.
            dMass_Equationover_dpre = 0

            ' Select Case also compares without regard to case under Option Compare Text; any
            ' model name other than "simple" takes the two-phase layout.
            Select Case PDOS.Milieu_Model
                Case "simple"
                    For NI = 1 To .NbMaille_i
                        For NJ = 1 To .NbMaille_j
                            For NK = 1 To .NbMaille_k

                                'renumérotation du maillage 3D pour
                                'n'avoir qu'un seul indice

                                A = NK + (NJ - 1) * .NbMaille_k _
                                  + (NI - 1) * .NbMaille_j * .NbMaille_k

                                ' Each cell's volume PDOS_Dr·PDOS_Dy·PDOS_Dz multiplies column 3
                                ' of the cell's row.
                                dMass_Equationover_dpre = dMass_Equationover_dpre +
                                .Vect_PDOS(A, 3) * .PDOS_Dr(NI) *
                                .PDOS_Dy(NJ) * .PDOS_Dz(NK)
                            Next NK
                        Next NJ
                    Next NI
                Case Else
                    For NI = 1 To .NbMaille_i
                        For NJ = 1 To .NbMaille_j
                            For NK = 1 To .NbMaille_k

                                ' A is the odd first-phase row of the cell, and A + 1 is its
                                ' second-phase row.
                                A = 2 * NK - 1 + (NJ - 1) * 2 * .NbMaille_k _
                                  + (NI - 1) * 2 * .NbMaille_j * .NbMaille_k

                                ' PDOS.Fraction_SI blends the two phases: 0 takes only row A, 1
                                ' takes only row A + 1, and 0.25 gives 0.75·row A + 0.25·row A +
                                ' 1.
                                dMass_Equationover_dpre = dMass_Equationover_dpre +
                                .PDOS_Dr(NI) *
                                .PDOS_Dy(NJ) * .PDOS_Dz(NK) *
                                ((1 - PDOS.Fraction_SI) * .Vect_PDOS(A, 3) +
                                         PDOS.Fraction_SI * .Vect_PDOS(A + 1, 3))
                            Next NK
                        Next NJ
                    Next NI

            End Select

            ' The residual is the external column 3 times PDOS.Adim_Vol_Ext, plus 8·Phi_SI times
            ' the cell sum, minus masse_totale; zero means the target total is met.
            Mass_Equation = ((.Vect_PDOS(.P_Nb + 1, 3) *
                PDOS.Adim_Vol_Ext) _
                         + 8 * PDOS.Phi_SI * dMass_Equationover_dpre) - masse_totale

            ' The slope uses only column 4 of row P_Nb+1 times the same volume, since the cell sum
            ' is treated as independent of Pext.
            Momentum_Equation = .Vect_PDOS(.P_Nb + 1, 4) * PDOS.Adim_Vol_Ext

            ' If the slope is zero, floating-point division gives an infinite or NaN Pext rather
            ' than raising an exception.
            Pext = Pext - Mass_Equation / Momentum_Equation

        End With

    End Sub
    ''' <summary>
    ''' Refreshes all six face sums, then performs one Newton-type update of Pext from a balance
    ''' that compares the external term and the face sums against Fct_Rho(PextOld)·Adim_Vol_Ext. som
    ''' must have room for indices 1 to 6.
    ''' </summary>
    Public Sub PDOS_CondLim_Cartesien(ByRef som() As Double, ByRef Pext As Double, ByRef PextOld As Double)


        '--------------------------------------------------------------------------
        'déclaration des variables
        '--------------------------------------------------------------------------
        Dim NI, NJ, NK As Integer

        Dim Momentum_Equation As Double
        Dim Mass_Equation As Double

        ' The walk over all cells reaches each face routine for exactly the cells of its own face.
        With PDOS_Numerical


            '--------------------------------------------------------------------------
            'dans cette routine, il y a appel aux routines
            'de calcul des sommes à chaque paroi
            '--------------------------------------------------------------------------
            For NI = 1 To .NbMaille_i
                For NJ = 1 To .NbMaille_j
                    For NK = 1 To .NbMaille_k
                        ' Only NI = 1 cells feed the r-face sums, and only NJ = 1 cells feed the
                        ' y-face sums. The loop order makes the first call of each have J = 1, K =
                        ' 1 or I = 1, K = 1, which is where each routine clears its pair.
                        If NI = 1 Then Calcul_Som_x(som, Pext, NJ, NK)
                        If NJ = 1 Then Calcul_Som_y(som, Pext, NI, NK)
                    Next NK
                    ' Calcul_Som_z runs once for each (NI, NJ), outside the NK loop, which covers
                    ' the whole first-k face; its first call has I = 1 and J = 1.
                    Call Calcul_Som_z(som, Pext, NI, NJ)
                Next NJ
            Next NI


            '--------------------------------------------------------------------------
            'calcul de l'équation de conservation de la masse et de l'équation de
            'conservation de la quantité de mouvement.
            '--------------------------------------------------------------------------


            Mass_Equation = (.Vect_PDOS(.P_Nb + 1, 3) * PDOS.Adim_Vol_Ext) +
            (Pext * 8 * (som(1) + som(3) + som(5))) -
            (8 * (som(2) + som(4) + som(6))) -
            Fct_Rho(PextOld) * PDOS.Adim_Vol_Ext

            ' Mass_Equation above depends linearly on Pext through Pext·8·(som(1)+som(3)+som(5)).
            ' The slope is that factor plus column 4 of row P_Nb+1 times Adim_Vol_Ext, and Pext −
            ' Mass_Equation/Momentum_Equation is one Newton-type step. A zero slope gives an
            ' infinite or NaN Pext.
            Momentum_Equation = .Vect_PDOS(.P_Nb + 1, 4) * PDOS.Adim_Vol_Ext +
            8 * (som(1) + som(3) + som(5))


            '--------------------------------------------------------------------------
            'calcul de la nouvelle valeur de Pext
            '--------------------------------------------------------------------------
            Pext = Pext - Mass_Equation / Momentum_Equation
        End With
    End Sub

End Module
