Option Compare Text

Module TPF_Simul_Impes

    ' *************************************************************
    ' * TWO_PHASE_FLOW                                            *
    ' *************************************************************

    '   Module:  TPF_Simul_Impes
    ' ------------------------------------------------------------------
    ' * Contexte de modification *
    ' Prise en charge de la chute de pression dans la FR
    ' ------------------------------------------------------------------


#Region " Locales ----------------------------------------------------------------------------------------"


    Private Sat_Moy_SI_Saved As Double

    Private Tps_Ecoule As Double

#End Region

#Region "Beta"

    ' ****************************************************************************
    ' * Procedure Name: Beta_AvecCC
    ' *   beta : permet de prendre en compte la présence ou non du traceur
    ' *   dans chacune des phases écoulantes avec CC
    ' *****************************************************************
    Private Sub Beta_AvecCC()

        ' Sets the 0/1 choice flags in row 28 (non-ref side) and row 29 (ref side) for faces 2..N
        ' and at the outlet. Transmissibilities_AvecCC uses them as weights: 1 takes cell M1-1's
        ' values, 0 takes cell M1's. The tests read row 17 as left by the latest
        ' Debits_Pressions_AvecCC, or by Initialisation on the first pass, so the flags follow the
        ' signs of the previous rates.
        Dim N, I As Integer
        Dim PC101, BT As Double

        With TPF_Defaut.TPF_Simul
            N = .Nb_Mailles

            ' The inlet face (cell 1) always gets both flags set to 1.
            I = 1
            .Tab_Profil(28, I) = 1
            .Tab_Profil(29, I) = 1

            For I = 2 To N

                ' For CCn and CCnr the non-ref flag is 1 only when row5 - row17 is strictly
                ' positive. CCr and CC0 force it to 1, and any other Maille_Type leaves the row
                ' unchanged.
                Select Case .Maille_Type
                    Case "CCn", "CCnr"
                        ' row5 - row17 equals Q_nr / row22 in Debits_Pressions_AvecCC, so with a
                        ' positive transmissibility the flag tracks the sign of the non-ref rate.
                        ' For example, row5 = 3 and row17 = 2 give 1, while a zero difference
                        ' gives 0.
                        PC101 = -.Tab_Profil(17, I) + .Tab_Profil(5, I)
                        Select Case PC101
                            Case Is > 0
                                .Tab_Profil(28, I) = 1
                            Case 0
                                .Tab_Profil(28, I) = 0
                            Case Is < 0
                                .Tab_Profil(28, I) = 0
                        End Select
                    Case "CCr", "CC0"
                        .Tab_Profil(28, I) = 1
                End Select

                Select Case .Maille_Type
                    Case "CCr", "CCnr"
                        ' row6 + row10 - row17 equals Q_r / row23 under the split made in
                        ' Debits_Pressions_AvecCC, so this flag follows the sign of the ref rate.
                        ' CCn and CC0 force it to 1 instead.
                        PC101 = -.Tab_Profil(17, I) + .Tab_Profil(6, I) + .Tab_Profil(10, I)
                        Select Case PC101
                            Case Is > 0
                                .Tab_Profil(29, I) = 1
                            Case 0
                                .Tab_Profil(29, I) = 0
                            Case Is < 0
                                .Tab_Profil(29, I) = 0
                        End Select
                    Case "CCn", "CC0"
                        .Tab_Profil(29, I) = 1
                End Select

            Next I

            I = N
            ' Spacing between node N and the outlet. It is the same 1 - row1(N) used for the
            ' outlet gradient in Impes_Parametres_fonction_de_Sat.
            BT = 1.0 - .Tab_Profil(1, I)

            ' SL_n and SL_r evaluate the same two sign tests, differing only in their order. Qn0Pr
            ' and PnQr0 set constant outlet flags.
            Select Case .Sortie_Type

                Case "SL_n"
                    ' Normal SL_n
                    ' calcul direct de Beta(0)
                    PC101 = -.Vect_Sortie(17) + .Vect_Sortie(5)
                    If PC101 > 0 Then
                        .Vect_Sortie(28) = 1
                    Else
                        .Vect_Sortie(28) = 0
                    End If
                    ' At the outlet, the ref-side term subtracts cell N's Pc divided by the outlet
                    ' spacing BT rather than adding a stored row-10 value.
                    PC101 = -.Vect_Sortie(17) + .Vect_Sortie(6) - .Tab_Profil(9, I) / BT
                    If PC101 > 0 Then
                        .Vect_Sortie(29) = 1
                    Else
                        .Vect_Sortie(29) = 0
                    End If

                Case "SL_r"
                    PC101 = -.Vect_Sortie(17) + .Vect_Sortie(6) - .Tab_Profil(9, I) / BT
                    If PC101 > 0 Then
                        .Vect_Sortie(29) = 1
                    Else
                        .Vect_Sortie(29) = 0
                    End If

                    PC101 = -.Vect_Sortie(17) + .Vect_Sortie(5)
                    If PC101 > 0 Then
                        .Vect_Sortie(28) = 1
                    Else
                        .Vect_Sortie(28) = 0
                    End If

                ' Qn0Pr closes the non-ref side (0) and keeps the ref side (1); PnQr0 does the
                ' reverse. Transmissibilities_AvecCC also zeroes the matching outlet term for
                ' these two types.
                Case "Qn0Pr"
                    .Vect_Sortie(28) = 0
                    .Vect_Sortie(29) = 1
                Case "PnQr0"
                    .Vect_Sortie(28) = 1
                    .Vect_Sortie(29) = 0
                ' Any other Sortie_Type raises an error, so the step stops before
                ' transmissibilities are built.
                Case Else
                    Err.Raise(-2147220988, "Impes", "sortie_type non défini")

            End Select

        End With

    End Sub

#End Region

#Region "Calcul_Table_DebitTotal"
    ' ***************************************************************************
    ' * Procedure Name: Calcul_Table_DebitTotal
    ' * Purpose:        Pc et mobilités en fonction de la saturation
    ' ***************************************************************************
    Private Sub Calcul_Table_DebitTotal(ByRef Sat As Double, ByRef Pc As Double, ByRef lambda_n As Double, ByRef lambda_r As Double)

        ' Linear lookup in the saturation tables, whose Q = DimVect_KrPc entries at indices 1..Q
        ' are spaced evenly over saturation 0..1. It returns Pc, lambda_n and lambda_r through the
        ' ByRef arguments. DebitTotal_Simpson uses it to get values at a midpoint saturation.
        Dim Q, I As Integer
        Dim qT As Double

        With TPF_Defaut.TPF_Simul

            Q = .DimVect_KrPc

            ' Bracket index example: Q = 11 and Sat = 0.37 give (Q-1)*Sat = 3.7, Int gives 3, so I
            ' = 4 and the value lies between entries 4 and 5.
            I = CInt(1.0 + Int((Q - 1) * Sat))
            If I < 1 Then I = 1
            If I > Q Then I = Q

            Select Case I

                Case Q

                    Pc = .Vect_Pc_S(0, I)
                    lambda_n = .Vect_Lambda_S_NonRef(I)
                    lambda_r = .Vect_Lambda_S_Ref(I)

                Case Else

                    ' Fraction within the bracket: with the numbers above, qT = 3.7 - 3 = 0.7, so
                    ' Pc = Pc(4) + 0.7*(Pc(5) - Pc(4)). The same weight is applied to both lambda
                    ' tables.
                    qT = (Q - 1) * Sat - (I - 1)
                    Pc = .Vect_Pc_S(0, I) + qT * (.Vect_Pc_S(0, I + 1) - .Vect_Pc_S(0, I))
                    lambda_n = .Vect_Lambda_S_NonRef(I) + qT * (.Vect_Lambda_S_NonRef(I + 1) - .Vect_Lambda_S_NonRef(I))
                    lambda_r = .Vect_Lambda_S_Ref(I) + qT * (.Vect_Lambda_S_Ref(I + 1) - .Vect_Lambda_S_Ref(I))

            End Select

        End With

    End Sub
#End Region

#Region "Debits_Pressions_Simpson_AvecCon"

    ' ***************************************************************************
    ' * Procédure : Debits_pressions_AvecCC
    ' ***************************************************************************
    Private Sub Debits_Pressions_AvecCC()

        ' Splits the total rate Q_Total_t_plus into non-ref (row 16) and ref (row 27) rates at
        ' every face and at the outlet, using the row 24-26 coefficients from Fonct_Integration.
        ' It then rebuilds pressures in rows 11 and 12 by marching from the outlet back to the
        ' inlet, and sets Pexterne_In_Impose from the inlet result.
        Dim N, I As Integer
        Dim MW17, MW18, MW19, TGB, BT, Q_nr, Q_r, Q_Total As Double

        With TPF_Defaut.TPF_Simul
            N = .Nb_Mailles

            Q_Total = .Q_Total_t_plus

            ' Sets the inlet non-ref rate for the types where it is determined here. E_PnQr,
            ' E_QnPr and E_QnQr keep the Vect_Entree(16) already present, which Input_Temps sets
            ' for E_QnPr and E_QnQr.
            Select Case .Entree_Type
                Case "E_PnQr", "E_QnPr"
                    ' DSS-Commun:Input_Entree_avecCC
                    '------------------------------------------

                Case "E_QnQr"
                    '------------------------------------------
                    ' Q_Total_t defined in Commun_DebitTotal
                    '------------------------------------------

                Case "E_QnQr0"
                    .Vect_Entree(16) = .Q_Total_t_plus
                Case "E_PnQr0"
                    .Vect_Entree(16) = .Q_Total_t_plus
                Case "E_Qn0Pr"
                    .Vect_Entree(16) = 0
                Case "E_Qn0Qr"
                    .Vect_Entree(16) = 0
                Case "E_Qn0Qr0"
                    .Vect_Entree(16) = 0
            End Select
            ' AVECCC en entree
            .Vect_Entree(27) = .Q_Total_t_plus - .Vect_Entree(16)

            For I = 1 To N Step 1

                MW18 = .Tab_Profil(22, I)
                MW19 = .Tab_Profil(5, I)

                ' row17 = (row22*row5 + row23*row6 + row23*row10 - Q) / (row22 + row23), written
                ' through the Fonct_Integration coefficients. Its product with the spacing row 3
                ' gives the pressure steps in the back-substitution below.
                MW17 = -.Tab_Profil(24, I) * Q_Total + .Tab_Profil(25, I) + .Tab_Profil(26, I)
                .Tab_Profil(17, I) = MW17

                ' debit total non ref / ref
                Q_nr = MW18 * (MW19 - MW17)
                ' Taking Q_r as the remainder gives exactly Q_r = row23*(row6 + row10 - row17).
                ' For example, row22 = row23 = 1, row5 = 4, row6 = 2, row10 = 0 and Q = 2 give
                ' row17 = 2, Q_nr = 2 and Q_r = 0.
                Q_r = Q_Total - Q_nr

                ' A non-ref rate below Eps_Zero_Q is treated as exactly zero and the whole total
                ' goes to ref, so later sign tests and Eps checks see an exact zero.
                If (Math.Abs(Q_nr) < TPF_Defaut.TPF_Numerical.Eps_Zero_Q) Then
                    Q_nr = 0
                    Q_r = Q_Total

                End If

                ' A tiny ref rate is zeroed independently of the test above. When this zeroes Q_r
                ' while Q_nr is kept, Q_nr + Q_r can differ from Q_Total by less than Eps_Zero_Q.
                If (Math.Abs(Q_r) < TPF_Defaut.TPF_Numerical.Eps_Zero_Q) Then
                    Q_r = 0
                End If

                .Tab_Profil(16, I) = Q_nr
                .Tab_Profil(27, I) = Q_r

            Next


            ' Same split at the outlet face, using the Vect_Sortie coefficients that
            ' Fonct_Integration computes for it.
            MW17 = -.Vect_Sortie(24) * Q_Total + .Vect_Sortie(25) + .Vect_Sortie(26)
            .Vect_Sortie(17) = MW17

            ' for end point (FR out)
            ' debit Total non ref / ref
            MW18 = .Vect_Sortie(22)
            MW19 = .Vect_Sortie(5)

            Q_nr = MW18 * (MW19 - MW17)
            Q_r = Q_Total - Q_nr

            If (Math.Abs(Q_nr) < TPF_Defaut.TPF_Numerical.Eps_Zero_Q) Then
                Q_nr = 0
                Q_r = Q_Total
            End If

            If (Math.Abs(Q_r) < TPF_Defaut.TPF_Numerical.Eps_Zero_Q) Then
                Q_r = 0
            End If

            .Vect_Sortie(16) = Q_nr
            .Vect_Sortie(27) = Q_r

            If (Q_r > 0) Then
                Q_r = Q_r
            End If

            ' Outlet pressure in row 11 comes from the imposed external pressure. SL_r and Qn0Pr
            ' add the outlet Pc, Vect_Sortie(9).
            Select Case .Sortie_Type
                Case "SL_n"
                    .Vect_Sortie(11) = .Pexterne_Out_Impose
                Case "SL_r"
                    .Vect_Sortie(11) = .Pexterne_Out_Impose + .Vect_Sortie(9)
                Case "Qn0Pr"
                    .Vect_Sortie(11) = .Pexterne_Out_Impose + .Vect_Sortie(9)
                Case "PnQr0"
                    .Vect_Sortie(11) = .Pexterne_Out_Impose
            End Select

            ' When no non-ref rate leaves, the Pc-shifted form is used whatever the Sortie_Type,
            ' overriding the SL_n and PnQr0 choice above.
            If (Math.Abs(Q_nr) < TPF_Defaut.TPF_Numerical.Eps_Zero_Q) Then
                .Vect_Sortie(11) = .Pexterne_Out_Impose + .Vect_Sortie(9)
            End If

            ' For end point (FR out)
            ' imposed by out flow type
            I = N
            ' Back-substitution start: node N sits BT before the outlet, so row11(N) =
            ' Vect_Sortie(11) - BT*Vect_Sortie(17). For example, 100 - 0.5*4 = 98.
            BT = 1.0 - .Tab_Profil(1, I)
            .Tab_Profil(11, I) = .Vect_Sortie(11) - BT * .Vect_Sortie(17)

            ' Each node steps back by spacing row3(I+1) times row17 of node I+1. With row3 = 1 and
            ' row17 = 2, the node before 98 gets 96. Marching downward guarantees every row11(I+1)
            ' is final before it is used.
            For I = N - 1 To 1 Step -1

                TGB = .Tab_Profil(3, I + 1)
                .Tab_Profil(11, I) = .Tab_Profil(11, I + 1) - TGB * .Tab_Profil(17, I + 1)

            Next I

            ' for middle point (FR int)
            I = 1
            ' The inlet point lies one spacing row3(1) before node 1.
            TGB = .Tab_Profil(3, I)
            .Vect_Entree(11) = .Tab_Profil(11, I) - TGB * .Tab_Profil(17, I)

            ' Row 12 is row 11 minus the Pc in row 9, computed at the inlet, at each node and at
            ' the outlet.
            .Vect_Entree(12) = .Vect_Entree(11) - .Vect_Entree(9)

            For I = 1 To N Step 1

                .Tab_Profil(12, I) = .Tab_Profil(11, I) - .Tab_Profil(9, I)

            Next I

            .Vect_Sortie(12) = .Vect_Sortie(11) - .Vect_Sortie(9)


            ' Overwrites Pexterne_In_Impose with the computed inlet pressure. It takes row 11 for
            ' E_PnQr0, E_PnQr and E_QnQr0, row 12 for E_Qn0Pr, E_QnPr and E_Qn0Qr, and the larger
            ' of the two for E_QnQr and any other type. Input_Temps reloads it next step for
            ' E_PnQr, E_QnPr, E_PnQr0 and E_Qn0Pr.
            Select Case .Entree_Type

                Case "E_PnQr0", "E_PnQr"
                    .Pexterne_In_Impose = .Vect_Entree(11)

                Case "E_Qn0Pr", "E_QnPr"
                    .Pexterne_In_Impose = .Vect_Entree(12)

                Case "E_QnQr0"
                    .Pexterne_In_Impose = .Vect_Entree(11)

                Case "E_Qn0Qr"
                    .Pexterne_In_Impose = .Vect_Entree(12)

                Case "E_QnQr"

                    .Pexterne_In_Impose = .Vect_Entree(12)
                    If (.Vect_Entree(11) > .Vect_Entree(12)) Then
                        .Pexterne_In_Impose = .Vect_Entree(11)
                    End If

                Case Else

                    .Pexterne_In_Impose = .Vect_Entree(12)
                    If (.Vect_Entree(11) > .Vect_Entree(12)) Then
                        .Pexterne_In_Impose = .Vect_Entree(11)
                    End If

            End Select


            .Pexterne_Out_Impose = .Pexterne_Out_Impose


        End With


    End Sub
#End Region

#Region "DebitTotal_Simpson"

    ' ***************************************************************************
    ' * Procédure : DebitTotal_Simpson
    ' ***************************************************************************
    Private Sub DebitTotal_Simpson()

        ' Computes Q_Total_t_plus for the SansCC path. Flow-imposed inlets (E_QnQr, E_Qn0Qr,
        ' E_QnQr0, E_Qn0Qr0) just copy the Q_Total_t set by Input_Temps. Otherwise it solves pe -
        ' PS + Pert1 + Q_nr_r = Q*(Alfa1 + UP + Uext1). Alfa1, Pert1 and Q_nr_r are Simpson
        ' integrals in which each cell contributes three points weighted 1, 4, 1 times row2(I)/6.
        Dim N, I, P As Integer
        Dim pe, PS, UP, Uext1, Pret, bbe As Double
        Dim Pert1, Alfa1, Q_nr_r, Test_Q1_Simpson, Visco_Rapport, Pret1, PC1 As Double
        Dim Tabl_M1(), Tabl_C1(), Tabl_P1(), Tabl_Pret(), Tabl_Q1() As Double

        With TPF_Defaut.TPF_Simul
            N = .Nb_Mailles

            ' Debit Total de resolution CC

            Visco_Rapport = GEN_Defaut.NonRefFluid.Viscosity_Average_SI / GEN_Defaut.RefFluid.Viscosity_Average_SI

            Select Case .Entree_Type
                Case "E_QnQr", "E_Qn0Qr", "E_QnQr0"
                    .Q_Total_t_plus = .Q_Total_t
                Case "E_Qn0Qr0"
                    .Q_Total_t_plus = .Q_Total_t

                Case Else
                    ' Each cell uses three points and neighbouring cells share one, so 2N+1 slots
                    ' (0..2N) are enough. P is 2 after cell 1, 2N-2 after the loop, and the last
                    ' cell writes slot 2N. The layout assumes at least two cells.
                    ReDim Tabl_M1(2 * N), Tabl_C1(2 * N), Tabl_P1(2 * N), Tabl_Pret(2 * N), Tabl_Q1(2 * N)

                    'Simpson , 1st processing for point 0
                    I = 1
                    P = 0
                    Tabl_M1(P) = .Tab_Profil(22, I)
                    Tabl_C1(P) = .Tab_Profil(23, I)
                    Tabl_P1(P) = .Vect_Entree(5)
                    Tabl_Pret(P) = .Vect_Entree(6)
                    Tabl_Q1(P) = .Tab_Profil(10, I)

                    Tabl_M1(P + 1) = .Tab_Profil(22, I + 1)
                    Tabl_C1(P + 1) = .Tab_Profil(23, I + 1)
                    ' Midpoint values in rows 5 and 6 are plain averages of the neighbouring end
                    ' values.
                    Tabl_P1(P + 1) = 0.5 * (.Tab_Profil(5, I + 1) + Tabl_P1(P))
                    Tabl_Pret(P + 1) = 0.5 * (.Tab_Profil(6, I + 1) + Tabl_Pret(P))
                    PC1 = 0.5 * (.Tab_Profil(19, I) + .Tab_Profil(19, I + 1))

                    ' The lookup writes the midpoint Pc into Pret and the two interpolated lambda
                    ' values straight into slot P+2 of Tabl_M1 and Tabl_C1. Those are the values
                    ' used at that end point.
                    Calcul_Table_DebitTotal(PC1, Pret, Tabl_M1(P + 2), Tabl_C1(P + 2))

                    ' Midpoint gradient is the change from the inlet Pc to the midpoint Pc,
                    ' divided by the cell length row2(I).
                    Tabl_Q1(P + 1) = (Pret - .Vect_Entree(9)) / .Tab_Profil(2, I)
                    Tabl_P1(P + 2) = .Tab_Profil(5, I + 1)
                    Tabl_Pret(P + 2) = .Tab_Profil(6, I + 1)
                    Tabl_Q1(P + 2) = .Tab_Profil(10, I + 1)

                    'intercal automatique
                    If Tabl_M1(P) + Tabl_C1(P) > 0.000000000000000000000000000001 And Tabl_M1(P + 1) + Tabl_C1(P + 1) > 0.000000000000000000000000000001 And Tabl_M1(P + 2) + Tabl_C1(P + 2) > 0.000000000000000000000000000001 Then

                        ' Simpson rule for the integral of 1/(M+C). With M+C = 2 at all three
                        ' points and row2 = 0.3, this adds (0.5 + 2 + 0.5)*0.3/6 = 0.15, which
                        ' equals length/(M+C).
                        Alfa1 = (1 / (Tabl_M1(P) + Tabl_C1(P)) + 4 / (Tabl_M1(P + 1) + Tabl_C1(P + 1)) + 1 / (Tabl_M1(P + 2) + Tabl_C1(P + 2))) * .Tab_Profil(2, I) / 6
                    Else

                        ' Fallback: a near-infinite Alfa1 with zeroed integrals drives the
                        ' computed rate to about 0, and the bbe floor after label 300 then decides
                        ' the result.
                        Alfa1 = 1.0E+100 ' on evite la division par 0
                        Pert1 = 0
                        Q_nr_r = 0

                        GoTo 300

                    End If
                    ' Integral of the weighted mean (M*P1 + C*Pret)/(M+C), using the same 1-4-1
                    ' weights.
                    Pert1 = ((Tabl_M1(P) * Tabl_P1(P) + Tabl_C1(P) * Tabl_Pret(P)) / (Tabl_M1(P) + Tabl_C1(P)) + 4 * (Tabl_M1(P + 1) * Tabl_P1(P + 1) + Tabl_C1(P + 1) * Tabl_Pret(P + 1)) / (Tabl_M1(P + 1) + Tabl_C1(P + 1)) + (Tabl_M1(P + 2) * Tabl_P1(P + 2) + Tabl_C1(P + 2) * Tabl_Pret(P + 2)) / (Tabl_M1(P + 2) + Tabl_C1(P + 2))) * .Tab_Profil(2, I) / 6
                    ' Integral of C*Q1/(M+C), using the same weights.
                    Q_nr_r = (Tabl_C1(P) * Tabl_Q1(P) / (Tabl_M1(P) + Tabl_C1(P)) + 4 * Tabl_C1(P + 1) * Tabl_Q1(P + 1) / (Tabl_M1(P + 1) + Tabl_C1(P + 1)) + Tabl_C1(P + 2) * Tabl_Q1(P + 2) / (Tabl_M1(P + 2) + Tabl_C1(P + 2))) * .Tab_Profil(2, I) / 6

                    'Next steps
                    P = P + 2
                    ' Pret1 keeps the previous midpoint Pc, so the next cell's midpoint gradient
                    ' is a difference between successive midpoints.
                    Pret1 = Pret

                    ' Interior cells reuse slot P, the previous cell's end point, as their start,
                    ' so only P+1 and P+2 are filled. The three sums accumulate onto the
                    ' first-cell values.
                    For I = 2 To N - 1 Step 1

                        Tabl_M1(P + 1) = .Tab_Profil(22, I + 1)
                        Tabl_C1(P + 1) = .Tab_Profil(23, I + 1)
                        Tabl_P1(P + 1) = 0.5 * (.Tab_Profil(5, I + 1) + Tabl_P1(P))
                        Tabl_Pret(P + 1) = 0.5 * (.Tab_Profil(6, I + 1) + Tabl_Pret(P))
                        PC1 = 0.5 * (.Tab_Profil(19, I) + .Tab_Profil(19, I + 1))

                        Calcul_Table_DebitTotal(PC1, Pret, Tabl_M1(P + 2), Tabl_C1(P + 2))

                        ' The gradient runs from the previous midpoint Pc to this one, over this
                        ' cell's length.
                        Tabl_Q1(P + 1) = (Pret - Pret1) / .Tab_Profil(2, I)
                        Tabl_P1(P + 2) = .Tab_Profil(5, I + 1)
                        Tabl_Pret(P + 2) = .Tab_Profil(6, I + 1)
                        Tabl_Q1(P + 2) = .Tab_Profil(10, I + 1)

                        If Tabl_M1(P) + Tabl_C1(P) > 0.000000000000000000000000000001 And Tabl_M1(P + 1) + Tabl_C1(P + 1) > 0.000000000000000000000000000001 And Tabl_M1(P + 2) + Tabl_C1(P + 2) > 0.000000000000000000000000000001 Then
                            Alfa1 = Alfa1 + (1 / (Tabl_M1(P) + Tabl_C1(P)) + 4 / (Tabl_M1(P + 1) + Tabl_C1(P + 1)) + 1 / (Tabl_M1(P + 2) + Tabl_C1(P + 2))) * .Tab_Profil(2, I) / 6

                        Else
                            Alfa1 = 1.0E+100 ' on evite la division par 0
                            Pert1 = 0
                            Q_nr_r = 0
                            GoTo 300
                        End If

                        Pert1 = Pert1 + ((Tabl_M1(P) * Tabl_P1(P) + Tabl_C1(P) * Tabl_Pret(P)) / (Tabl_M1(P) + Tabl_C1(P)) + 4 * (Tabl_M1(P + 1) * Tabl_P1(P + 1) + Tabl_C1(P + 1) * Tabl_Pret(P + 1)) / (Tabl_M1(P + 1) + Tabl_C1(P + 1)) + (Tabl_M1(P + 2) * Tabl_P1(P + 2) + Tabl_C1(P + 2) * Tabl_Pret(P + 2)) / (Tabl_M1(P + 2) + Tabl_C1(P + 2))) * .Tab_Profil(2, I) / 6
                        Q_nr_r = Q_nr_r + (Tabl_C1(P) * Tabl_Q1(P) / (Tabl_M1(P) + Tabl_C1(P)) + 4 * Tabl_C1(P + 1) * Tabl_Q1(P + 1) / (Tabl_M1(P + 1) + Tabl_C1(P + 1)) + Tabl_C1(P + 2) * Tabl_Q1(P + 2) / (Tabl_M1(P + 2) + Tabl_C1(P + 2))) * .Tab_Profil(2, I) / 6

                        P = P + 2
                        Pret1 = Pret

                    Next I

                    ' 2nd part for last process
                    I = N
                    ' Last cell: its end point is the outlet (Vect_Sortie), and its midpoint
                    ' gradient runs from the last midpoint Pc to the outlet Pc, Vect_Sortie(9).
                    Tabl_M1(P + 1) = .Tab_Profil(22, I)
                    Tabl_C1(P + 1) = .Tab_Profil(23, I)
                    Tabl_P1(P + 1) = 0.5 * (.Vect_Sortie(5) + Tabl_P1(P))
                    Tabl_Pret(P + 1) = 0.5 * (.Vect_Sortie(6) + Tabl_Pret(P))
                    Tabl_Q1(P + 1) = (.Vect_Sortie(9) - Pret1) / .Tab_Profil(2, I)
                    Tabl_M1(P + 2) = .Vect_Sortie(22)
                    Tabl_C1(P + 2) = .Vect_Sortie(23)
                    Tabl_P1(P + 2) = .Vect_Sortie(5)
                    Tabl_Pret(P + 2) = .Vect_Sortie(6)
                    Tabl_Q1(P + 2) = .Vect_Sortie(10)

                    'intercal automatique
                    If Tabl_M1(P) + Tabl_C1(P) > 0.000000000000000000000000000001 And Tabl_M1(P + 1) + Tabl_C1(P + 1) > 0.000000000000000000000000000001 And Tabl_M1(P + 2) + Tabl_C1(P + 2) > 0.000000000000000000000000000001 Then
                        Alfa1 = Alfa1 + (1 / (Tabl_M1(P) + Tabl_C1(P)) + 4 / (Tabl_M1(P + 1) + Tabl_C1(P + 1)) + 1 / (Tabl_M1(P + 2) + Tabl_C1(P + 2))) * .Tab_Profil(2, I) / 6
                    Else

                        Alfa1 = 1.0E+100 ' on evite la division par 0
                        Pert1 = 0
                        Q_nr_r = 0
                        GoTo 300
                    End If
                    Pert1 = Pert1 + ((Tabl_M1(P) * Tabl_P1(P) + Tabl_C1(P) * Tabl_Pret(P)) / (Tabl_M1(P) + Tabl_C1(P)) + 4 * (Tabl_M1(P + 1) * Tabl_P1(P + 1) + Tabl_C1(P + 1) * Tabl_Pret(P + 1)) / (Tabl_M1(P + 1) + Tabl_C1(P + 1)) + (Tabl_M1(P + 2) * Tabl_P1(P + 2) + Tabl_C1(P + 2) * Tabl_Pret(P + 2)) / (Tabl_M1(P + 2) + Tabl_C1(P + 2))) * .Tab_Profil(2, I) / 6
                    Q_nr_r = Q_nr_r + (Tabl_C1(P) * Tabl_Q1(P) / (Tabl_M1(P) + Tabl_C1(P)) + 4 * Tabl_C1(P + 1) * Tabl_Q1(P + 1) / (Tabl_M1(P + 1) + Tabl_C1(P + 1)) + Tabl_C1(P + 2) * Tabl_Q1(P + 2) / (Tabl_M1(P + 2) + Tabl_C1(P + 2))) * .Tab_Profil(2, I) / 6
300:
                    ' Pressure-imposed inlets supply pe, a resistance UP and the floor bbe taken
                    ' from Vect_Entree(27) or Vect_Entree(16). UP is scaled by the viscosity ratio
                    ' for E_PnQr0 and E_PnQr. Any other type leaves all three at 0.
                    Select Case .Entree_Type
                        Case "E_PnQr0", "E_PnQr"
                            pe = .Pexterne_In_Impose
                            UP = Visco_Rapport * .Resistance_In
                            bbe = .Vect_Entree(27)
                        Case "E_Qn0Pr", "E_QnPr"
                            pe = .Pexterne_In_Impose + .Vect_Entree(9)
                            UP = .Resistance_In
                            bbe = .Vect_Entree(16)
                    End Select

                    ' SL_r and Qn0Pr add the outlet Pc to PS. Only Qn0Pr and PnQr0 add an outlet
                    ' resistance Uext1, which otherwise stays 0.
                    Select Case .Sortie_Type
                        Case "SL_n"
                            PS = .Pexterne_Out_Impose
                        Case "SL_r"
                            PS = .Pexterne_Out_Impose + .Vect_Sortie(9)
                        Case "Qn0Pr"
                            PS = .Pexterne_Out_Impose + .Vect_Sortie(9)
                            Uext1 = .Resistance_Out
                        Case "PnQr0"
                            PS = .Pexterne_Out_Impose
                            Uext1 = Visco_Rapport * .Resistance_Out
                    End Select


                    ' Total rate is the driving difference divided by the summed resistances. For
                    ' example, pe - PS = 10, Pert1 + Q_nr_r = 2 and Alfa1 + UP + Uext1 = 4 give 3.
                    Test_Q1_Simpson = (pe - PS + Pert1 + Q_nr_r) / (Alfa1 + UP + Uext1)

                    'Pour lever blocage en entree
                    If Test_Q1_Simpson < bbe Then
                        ' The result is never below bbe: 0.8 with bbe = 1 becomes 1, so the total
                        ' is at least the imposed inlet rate.
                        Test_Q1_Simpson = bbe
                    End If

                    .Q_Total_t_plus = Test_Q1_Simpson

            End Select
        End With

    End Sub
#End Region

#Region "Fonct_Integration"
    ' ***************************************************************************
    ' * Fonct_Integration
    ' ***************************************************************************
    Private Sub Fonct_Integration()

        ' Builds, for every face and for the outlet, the coefficients that Debits_Pressions_AvecCC
        ' combines with the total rate. They are row24 = 1/(row22 + row23), row25 =
        ' row24*(row22*row5 + row23*row6) and row26 = row24*row23*row10.
        Dim I, N As Integer
        Dim FRNR, FRR, VPNR, VPR, Qm As Double
        Dim C1 As Double


        With TPF_Defaut.TPF_Simul

            N = .Nb_Mailles

            ' For middle points (FR int)
            For I = 1 To N

                FRR = .Tab_Profil(22, I)
                FRNR = .Tab_Profil(23, I)
                VPR = .Tab_Profil(5, I)
                VPNR = .Tab_Profil(6, I)
                Qm = .Tab_Profil(10, I)

                ' A summed transmissibility below 1e-30 gets C1 = 1e100 instead of causing a
                ' division by zero. Row 24 then dominates the row 17 value built from these
                ' coefficients.
                If FRR + FRNR < 0.000000000000000000000000000001 Then
                    C1 = 1.0E+100
                Else

                    C1 = 1 / (FRR + FRNR)

                End If


                .Tab_Profil(24, I) = C1
                .Tab_Profil(25, I) = C1 * (FRR * VPR + FRNR * VPNR)
                .Tab_Profil(26, I) = C1 * FRNR * Qm

            Next I


            ' For end point (FR out)
            I = N
            ' Outlet coefficients come from the outlet transmissibilities and values, and are
            ' stored in Vect_Sortie at the same rows.
            FRR = .Vect_Sortie(22)
            FRNR = .Vect_Sortie(23)
            VPR = .Vect_Sortie(5)
            VPNR = .Vect_Sortie(6)
            Qm = .Vect_Sortie(10)

            If FRR + FRNR < 0.000000000000000000000000000001 Then
                C1 = 1.0E+100
            Else

                C1 = 1 / (FRR + FRNR)

            End If

            .Vect_Sortie(24) = C1
            .Vect_Sortie(25) = C1 * (FRR * VPR + FRNR * VPNR)
            .Vect_Sortie(26) = C1 * FRNR * Qm


        End With

    End Sub

#End Region

#Region "Impes_Calcul_Table_Entree"
    ' ***************************************************************************
    ' * Procedure Name: Impes_Calcul_Table_Entree
    ' * 
    ' * Purpose:        Dans l'entrée
    ' *                 Pc Klnr Klr
    ' ***************************************************************************

    Public Sub Impes_Calcul_Table_Entree(ByRef Sat As Double)

        ' Fills the inlet Pc and lambda values (Vect_Entree 9, 7 and 8) using the same table
        ' interpolation as Calcul_Table_DebitTotal. It then applies a 0.001 floor to one or both
        ' lambda values depending on Entree_Type and records this in Flag_Antiblocage_n and
        ' Flag_Antiblocage_r.
        Dim Q, I As Integer
        Dim qT As Double

        With TPF_Defaut.TPF_Simul

            Q = .DimVect_KrPc

            ' No clamping happens here, so Sat must already be in 0..1.
            ' Impes_Parametres_fonction_de_Sat ensures this before calling.
            I = CInt(1.0 + Int((Q - 1) * Sat))

            Select Case I

                Case Q

                    .Vect_Entree(9) = .Vect_Pc_S(0, I)
                    .Vect_Entree(7) = .Vect_Lambda_S_NonRef(I)
                    .Vect_Entree(8) = .Vect_Lambda_S_Ref(I)

                Case Else

                    qT = (Q - 1) * Sat - (I - 1)
                    .Vect_Entree(9) = .Vect_Pc_S(0, I) + qT * (.Vect_Pc_S(0, I + 1) - .Vect_Pc_S(0, I))
                    .Vect_Entree(7) = .Vect_Lambda_S_NonRef(I) + qT * (.Vect_Lambda_S_NonRef(I + 1) - .Vect_Lambda_S_NonRef(I))
                    .Vect_Entree(8) = .Vect_Lambda_S_Ref(I) + qT * (.Vect_Lambda_S_Ref(I + 1) - .Vect_Lambda_S_Ref(I))

            End Select

            ' note mise à 0 initialement
            .Flag_Antiblocage_n = False
            ' Both flags are cleared before the checks, so they report only floors applied in this
            ' call.
            .Flag_Antiblocage_r = False

            ' Each case raises a lambda value below 0.001 to exactly 0.001 (0.0002 becomes 0.001),
            ' so the inlet face keeps a nonzero value for that side.
            Select Case .Entree_Type

                ' The non-ref value is floored with no rate check for these types.
                Case "E_PnQr0", "E_QnQr0"
                    If .Vect_Entree(7) < 0.001 Then
                        .Vect_Entree(7) = 0.001
                        .Flag_Antiblocage_n = True
                    End If

                ' The ref value is floored with no rate check for these types.
                Case "E_Qn0Pr", "E_Qn0Qr"
                    If .Vect_Entree(8) < 0.001 Then
                        .Vect_Entree(8) = 0.001
                        .Flag_Antiblocage_r = True
                    End If

                ' Nothing is floored, and the flags stay cleared.
                Case "E_Qn0Qr0"
                    Exit Sub

                ' Floors only a side whose inlet rate exceeds Eps_Zero_Q. The non-ref side is
                ' judged on Vect_Entree(16) and the ref side on the remainder of Q_Total_t_plus.
                Case "E_QnQr"
                    If .Vect_Entree(16) > TPF_Defaut.TPF_Numerical.Eps_Zero_Q Then
                        If .Vect_Entree(7) < 0.001 Then
                            .Vect_Entree(7) = 0.001
                            .Flag_Antiblocage_n = True
                        End If
                    End If
                    If .Q_Total_t_plus - .Vect_Entree(16) > TPF_Defaut.TPF_Numerical.Eps_Zero_Q Then
                        If .Vect_Entree(8) < 0.001 Then
                            .Vect_Entree(8) = 0.001
                            .Flag_Antiblocage_r = True
                        End If
                    End If

                ' Floors the ref value only when the ref inlet rate Vect_Entree(27) exceeds
                ' Eps_Zero_Q.
                Case "E_PnQr"
                    If .Vect_Entree(27) > TPF_Defaut.TPF_Numerical.Eps_Zero_Q Then
                        If .Vect_Entree(8) < 0.001 Then
                            .Vect_Entree(8) = 0.001
                            .Flag_Antiblocage_r = True
                        End If
                    End If

                ' Floors the non-ref value only when the non-ref inlet rate exceeds Eps_Zero_Q.
                Case "E_QnPr"
                    If .Vect_Entree(16) > TPF_Defaut.TPF_Numerical.Eps_Zero_Q Then
                        If .Vect_Entree(7) < 0.001 Then
                            .Vect_Entree(7) = 0.001
                            .Flag_Antiblocage_n = True
                        End If
                    End If

            End Select



        End With

    End Sub


#End Region

#Region "Impes_Calcul_Table5"
    ' ***************************************************************************
    ' * Procedure Name: Impes_Calcul_Table_Maille
    ' * 
    ' * Purpose:        Dans la maille 
    ' ***************************************************************************

    Public Sub Impes_Calcul_Table_Maille(ByRef Sat As Double, ByRef I As Integer)

        Dim Q, J As Integer
        Dim qT As Double

        With TPF_Defaut.TPF_Simul

            Q = .DimVect_KrPc

            J = CInt(1.0 + Int((Q - 1) * Sat))

            Select Case J

                Case Q

                    .Tab_Profil(9, I) = .Vect_Pc_S(0, J)
                    .Tab_Profil(7, I) = .Vect_Lambda_S_NonRef(J)
                    .Tab_Profil(8, I) = .Vect_Lambda_S_Ref(J)

                Case Else

                    ' Valeur de la Saturation qT appartient à l'intervalle [SlCol(J), SlCol(J+1)]
                    qT = (Q - 1) * Sat - (J - 1)
                    .Tab_Profil(9, I) = .Vect_Pc_S(0, J) + qT * (.Vect_Pc_S(0, J + 1) - .Vect_Pc_S(0, J))
                    .Tab_Profil(7, I) = .Vect_Lambda_S_NonRef(J) + qT * (.Vect_Lambda_S_NonRef(J + 1) - .Vect_Lambda_S_NonRef(J))
                    .Tab_Profil(8, I) = .Vect_Lambda_S_Ref(J) + qT * (.Vect_Lambda_S_Ref(J + 1) - .Vect_Lambda_S_Ref(J))

            End Select

        End With

    End Sub

#End Region

#Region "Impes_Calcul_Table_Sortie"
    ' ***************************************************************************
    ' * Procedure Name: Impes_Calcul_Table_Sortie
    ' * Purpose:        Dans la Sortie
    ' ***************************************************************************

    Public Sub Impes_Calcul_Table_Sortie(ByRef Sat As Double)

        ' Same interpolation for the outlet, written into Vect_Sortie 9, 7 and 8. Sat must already
        ' be in 0..1.
        Dim Q, I As Integer
        Dim qT As Double

        With TPF_Defaut.TPF_Simul

            Q = .DimVect_KrPc

            I = CInt(1.0 + Int((Q - 1) * Sat))

            Select Case I

                Case Q

                    .Vect_Sortie(9) = .Vect_Pc_S(0, I)
                    .Vect_Sortie(7) = .Vect_Lambda_S_NonRef(I)
                    .Vect_Sortie(8) = .Vect_Lambda_S_Ref(I)

                Case Else

                    ' Valeur de la Saturation qT appartient à l'intervalle [SlCol(I), SlCol(I+1)]
                    qT = (Q - 1) * Sat - (I - 1)
                    .Vect_Sortie(9) = .Vect_Pc_S(0, I) + qT * (.Vect_Pc_S(0, I + 1) - .Vect_Pc_S(0, I))
                    .Vect_Sortie(7) = .Vect_Lambda_S_NonRef(I) + qT * (.Vect_Lambda_S_NonRef(I + 1) - .Vect_Lambda_S_NonRef(I))
                    .Vect_Sortie(8) = .Vect_Lambda_S_Ref(I) + qT * (.Vect_Lambda_S_Ref(I + 1) - .Vect_Lambda_S_Ref(I))

            End Select

            ' Breakthrough flag
            If .Breakthrough Then
                ' Once Breakthrough is set, every later call forces the outlet Pc to 0 after the
                ' lookup.
                .Vect_Sortie(9) = 0.0
            End If

        End With

    End Sub


#End Region

#Region "Impes_Parametres_fonction_de_Sat"
    ' ***************************************************************************
    ' * Procedure Name: Impes_Parametres_fonction_de_Sat
    ' * Purpose:        appelé par les procédures Impes_Resolution
    ' ***************************************************************************
    Public Sub Impes_Parametres_fonction_de_Sat()

        ' Refreshes everything that depends on the time-t saturation in row 18: Pc and lambda
        ' values at the inlet, at each cell and at the outlet, optional heterogeneity corrections
        ' to Pc, then the gradient in row 10. It must run before the transmissibility, integration
        ' and pressure routines, which read rows 7 to 10.
        Dim N, Q, I As Integer
        Dim TH, TGB, BT As Double

        With TPF_Defaut.TPF_Simul
            N = .Nb_Mailles
            Q = .DimVect_KrPc

            I = 1

            ' Calcul sur la table entrée => vect_entree 

            TH = .Tab_Profil(18, I)
            ' The table routines do not clamp, so each saturation is limited to 0..1 first.
            If TH < 0 Then TH = 0
            If TH > 1 Then TH = 1

            ' Inlet values come from cell 1's saturation, not from Vect_Entree(18).
            Impes_Calcul_Table_Entree(TH)

            ' Calcul sur les mailles
            For I = 1 To N

                TH = .Tab_Profil(18, I)
                If TH < 0 Then TH = 0
                If TH > 1 Then TH = 1

                Impes_Calcul_Table_Maille(TH, I)

            Next I

            ' The outlet lookup does use Vect_Sortie(18).
            TH = .Vect_Sortie(18)
            If TH < 0 Then TH = 0
            If TH > 1 Then TH = 1

            ' Calcul sur la table sortie => vect_sortie
            Impes_Calcul_Table_Sortie(TH)


            ' With Pc_Nul, the cell gradients in row 10 are zeroed and the heterogeneity and
            ' gradient steps are skipped. Vect_Sortie(10) keeps its previous value.
            If (.Pc_Nul = True) Then
                For I = 1 To N
                    .Tab_Profil(10, I) = 0
                Next I
            Else

                ' internal heterogeneity (porous plate)

                Select Case .Heterogeneity
                    ' Blends the computed Pc with row 39 using row 38 as the weight. For example,
                    ' row38 = 0.25, Pc = 4 and row39 = 8 give 0.25*4 + 0.75*8 = 7.
                    Case "PorousPlate"

                        'Entree 
                        .Vect_Entree(9) = .Vect_Entree(38) * .Vect_Entree(9) + (1 - .Vect_Entree(38)) * .Vect_Entree(39)

                        'intérieur
                        For I = 1 To .Nb_Mailles
                            .Tab_Profil(9, I) = (.Tab_Profil(38, I)) * .Tab_Profil(9, I) + (1 - .Tab_Profil(38, I)) * .Tab_Profil(39, I)
                        Next I

                        'Sortie
                        .Vect_Sortie(9) = (.Vect_Sortie(38)) * .Vect_Sortie(9) + (1 - .Vect_Sortie(38)) * .Vect_Sortie(39)

                    ' Scales Pc by row39/row38, so row38 = 2 and row39 = 1 halve it. Other
                    ' Heterogeneity values leave Pc unchanged.
                    Case "composite", "profiles"

                        'Entree
                        .Vect_Entree(9) = .Vect_Entree(9) * (.Vect_Entree(39) / .Vect_Entree(38))

                        'intérieur
                        For I = 1 To .Nb_Mailles
                            .Tab_Profil(9, I) = .Tab_Profil(9, I) * (.Tab_Profil(39, I) / .Tab_Profil(38, I))
                        Next I

                        'Sortie
                        .Vect_Sortie(9) = .Vect_Sortie(9) * (.Vect_Sortie(39) / .Vect_Sortie(38))

                End Select

                ' Initialisation Pressions  avec prise en compte chute de pression dans FR
                '_________________________________________________________________________

                ' For point 1 (FR int)
                I = 1
                ' The gradient uses the corrected Pc, so it must follow the heterogeneity block.
                ' Cell 1 takes its difference against the inlet Pc over row3(1).
                TGB = .Tab_Profil(3, I)
                .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Vect_Entree(9)) / TGB

                For I = 2 To N
                    TGB = .Tab_Profil(3, I)
                    .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Tab_Profil(9, I - 1)) / TGB
                Next I

                ' For end point (FR out)
                I = N
                ' Outlet gradient uses the spacing 1 - row1(N) between node N and the outlet.
                BT = 1.0 - .Tab_Profil(1, I)
                .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, I)) / BT

            End If

        End With

    End Sub

#End Region


#Region " DEBUT GROS SOUCIS *******************************************************"

#Region "Impes_Resolution_avecCC"
    ' ***************************************************************************
    ' * Procedure Name: Impes_Resolution_avecCC
    ' * Purpose:        
    ' *    1R  Calcul de Q_Total_t
    ' *    2R  Calcul de Q_Total_t_plus
    ' *    7R  Saturation_Faces_AvecCC
    ' *    8R  limite variation Saturation 
    ' *    9R  Avancement dans le temps  Q_Total_t = Q_Total_t_plus
    ' ***************************************************************************
    Public Sub Impes_Resolution_avecCC()

        ' Advances one step of the CC model: boundary inputs, saturation-dependent values,
        ' first-pass initialisation, choice flags, then transmissibilities, integration
        ' coefficients, Commun_DebitTotal and the rate and pressure split. The outlet flags are
        ' re-tested against the new pressures and the chain is re-run when needed. The step ends
        ' with the explicit saturation update, step-length control, face saturations and the time
        ' advance.
        Dim N, I As Integer
        Dim Theta, BT, DS_Maille_Bornee_par_1, DH, Dt_Courant As Double
        Dim Dif, DQ As Double
        Dim Flag_Brk As Boolean

        With TPF_Defaut.TPF_Simul
            N = .Nb_Mailles
            Theta = TPF_Defaut.TPF_Numerical.theta

            ' Input Temps
            Input_Temps()

            ' Parametres fonction de Sat
            Impes_Parametres_fonction_de_Sat()

            ' Initialisation 
            If .Premier_Passage Then
                ' Runs only on the first pass, giving the outlet row 17 read by Beta_AvecCC a
                ' starting value.
                Initialisation()
            End If

            ' Beta à initialiser
            Beta_AvecCC()

            ' Model AvecCC
            ' #1 Transmissibilites
            ' #2 Integration
            ' #3 Debit total
            ' #4 Pression

            Transmissibilities_AvecCC()
            ' Fonct_Integration needs rows 22 and 23 from Transmissibilities_AvecCC, and
            ' Debits_Pressions_AvecCC needs both its coefficients and the total rate, so this
            ' order is required.
            Fonct_Integration()
            Commun_DebitTotal()
            Debits_Pressions_AvecCC()

            ' Test de breakthrough au dernier noeud 
            I = N
            BT = 1.0 - .Tab_Profil(1, I)
            ' Flag_Brk ends True only when the re-test confirms the stored outlet flag. A changed
            ' flag, or an outlet type not tested here, leads to a re-run.
            Flag_Brk = False


            ' Re-tests the outlet non-ref flag against the freshly computed row 17, applying the
            ' same test as Beta_AvecCC for SL_n and SL_r.
            Select Case .Sortie_Type

                Case "SL_n"

                    DH = -.Vect_Sortie(17) + .Vect_Sortie(5)

                    If DH > 0 Then
                        ' If the flag already had the new value, Flag_Brk is set. Otherwise the
                        ' flag is updated and Flag_Brk stays False.
                        If (.Vect_Sortie(28) = 1) Then
                            Flag_Brk = True
                        End If
                        .Vect_Sortie(28) = 1
                    Else
                        If (.Vect_Sortie(28) = 0) Then
                            Flag_Brk = True
                        End If

                        .Vect_Sortie(28) = 0
                    End If

                Case "SL_r"

                    DH = -.Vect_Sortie(17) + .Vect_Sortie(5)

                    If DH > 0 Then
                        If (.Vect_Sortie(28) = 1) Then
                            Flag_Brk = True
                        End If
                        .Vect_Sortie(28) = 1
                    Else
                        If (.Vect_Sortie(28) = 0) Then
                            Flag_Brk = True
                        End If
                        .Vect_Sortie(28) = 0
                    End If

            End Select

            ' Nothing is redone when the flag was confirmed. Otherwise the full chain re-runs so
            ' the outlet transmissibility matches the updated flag; for Qn0Pr and PnQr0 the re-run
            ' always happens.
            If Flag_Brk Then

            Else

                Transmissibilities_AvecCC()
                Fonct_Integration()
                Commun_DebitTotal()
                Debits_Pressions_AvecCC()

            End If

            Flag_Brk = False

            ' Second re-test, for the outlet ref flag, done only for SL_n. For every other
            ' Sortie_Type, Flag_Brk stays False and the chain below runs again.
            Select Case .Sortie_Type
                Case "SL_n"

                    DH = -.Vect_Sortie(17) + .Vect_Sortie(6) - .Tab_Profil(9, I) / BT
                    If DH > 0 Then
                        If (.Vect_Sortie(29) = 1) Then
                            Flag_Brk = True
                        End If
                        .Vect_Sortie(29) = 1
                    Else
                        If (.Vect_Sortie(29) = 0) Then
                            Flag_Brk = True
                        End If
                        .Vect_Sortie(29) = 0
                    End If

                Case "SL_r"

            End Select

            If Flag_Brk Then

            Else

                ' This re-run omits Commun_DebitTotal, so the total rate from the previous solve
                ' is kept and only the split and pressures change.
                Transmissibilities_AvecCC()
                Fonct_Integration()
                Debits_Pressions_AvecCC()

            End If

            ' Saturations_Mailles

            Impes_Saturations_Mailles()

            ' Largest saturation change over all cells between row 18 (time t) and the new row 19.
            .VarSat_Max = 0
            For I = 1 To N
                Dif = Math.Abs(.Tab_Profil(19, I) - .Tab_Profil(18, I))
                If (Dif > .VarSat_Max) Then .VarSat_Max = Dif
            Next I

            ' Ratio of that change to the allowed change per step, Delta_Sat_Maille. A value above
            ' 1 means the step was too long.
            DS_Maille_Bornee_par_1 = .VarSat_Max / .Delta_Sat_Maille

            ' The explicit update is linear in the step, so dividing both Dt and each saturation
            ' change by the ratio matches a shorter step with the same rates. For example,
            ' Delta_Sat_Maille = 0.05 and VarSat_Max = 0.2 give ratio 4: Dt is quartered and the
            ' largest change becomes 0.05.
            If DS_Maille_Bornee_par_1 > 1 Then

                ' Cut the time step and change sat at the next time step
                Dt_Courant = .Dt_Courant / DS_Maille_Bornee_par_1

                .Code_Debug = 1
                ' The error is raised when the step already in use is below Dt_Min, before that
                ' step is reduced.
                If .Dt_Courant < .Dt_Min Then

                    Err.Raise(-2147220991, "Impes", "no convergence")

                Else
                    .Dt_Courant = Dt_Courant

                    For I = 1 To N
                        .Tab_Profil(19, I) = .Tab_Profil(18, I) + (.Tab_Profil(19, I) - .Tab_Profil(18, I)) / DS_Maille_Bornee_par_1
                    Next
                End If

            Else

                ' This floor keeps the division finite when no saturation changed.
                If DS_Maille_Bornee_par_1 < 0.0000000001 Then
                    DS_Maille_Bornee_par_1 = 0.0000000001
                End If

                ' Stretches the step so the largest change would reach Delta_Sat_Maille: ratio 0.2
                ' turns Dt = 1 into 5.
                Dt_Courant = .Dt_Courant / DS_Maille_Bornee_par_1


                .Code_Debug = 2
                ' Caps the step at Dt_Max and recomputes the ratio so the saturation scaling below
                ' matches the capped step (Dt = 1 and Dt_Max = 3 give ratio 1/3).
                If Dt_Courant > .Dt_Max Then
                    DS_Maille_Bornee_par_1 = .Dt_Courant / .Dt_Max
                    Dt_Courant = .Dt_Max
                End If

                ' The step never goes past Dt_Target. Exceeding it sets Flag_Simul_Adjust and
                ' rescales the ratio to the target step.
                If Dt_Courant > .Dt_Target Then
                    GEN_Defaut.Navigation.Flag_Simul_Adjust = True
                    DS_Maille_Bornee_par_1 = .Dt_Courant / .Dt_Target
                    .Dt_Courant = .Dt_Target
                Else
                    .Dt_Courant = Dt_Courant
                End If

                ' Saturation changes are scaled by 1/ratio, which enlarges them when ratio < 1, so
                ' row 19 matches the Dt_Courant now stored.
                For I = 1 To N
                    .Tab_Profil(19, I) = .Tab_Profil(18, I) + (.Tab_Profil(19, I) - .Tab_Profil(18, I)) / DS_Maille_Bornee_par_1
                Next
            End If


            ' -------------------------------------------------------------
            Saturation_Faces_AvecCC()


            ' Theta-weighted total rate, using the same weighting that Impes_Saturations_Mailles
            ' applied to the non-ref rates stored in row 20.
            DQ = (1.0 - Theta) * .Q_Total_t + Theta * .Q_Total_t_plus

            For I = 1 To N
                ' Row 21 is the complementary ref rate at each face. The transmissibility
                ' denominators use it with row 20 on the next step.
                .Tab_Profil(21, I) = DQ - .Tab_Profil(20, I)
            Next I

            .Vect_Entree(21) = DQ - .Vect_Entree(20)
            .Vect_Sortie(21) = DQ - .Vect_Sortie(20)

            ' Avancement en temps
            .Vect_Entree(15) = .Vect_Entree(16)
            ' Time advance: the rates in row 16 become the old rates in row 15, and Q_Total_t
            ' takes Q_Total_t_plus. This must follow the saturation update, which reads both rows.
            For I = 1 To N
                .Tab_Profil(15, I) = .Tab_Profil(16, I)
            Next I

            .Vect_Sortie(15) = .Vect_Sortie(16)
            .Q_Total_t = .Q_Total_t_plus

            ' New saturations become the time-t saturations that the next call's lookups read.
            .Vect_Entree(18) = .Vect_Entree(19)
            For I = 1 To N
                .Tab_Profil(18, I) = .Tab_Profil(19, I)
            Next I
            .Vect_Sortie(18) = .Vect_Sortie(19)


        End With

    End Sub

#End Region

#Region "Impes_Resolution_Simpson_Sans_avecCC"
    ' ***************************************************************************
    ' * Procedure Name: Impes_Resolution_SansCC
    ' * 1R  Calcul de Q_Total_t
    ' * 2R  Calcul de Q_Total_t_plus
    ' * 7R  Saturation_Faces_SansCC
    ' * 8R  limite variation Saturation 
    ' * 9R  Avancement dans le temps  Q_Total_t = Q_Total_t_plus
    ' ***************************************************************************
    Public Sub Impes_Resolution_SansCC()

        ' Same step for the model without CC: there are no choice flags and no re-runs. The total
        ' rate comes from DebitTotal_Simpson and pressures from Pressions_SansCC. Step control
        ' differs from the CC driver in never enlarging the step on the first pass and in clearing
        ' Flag_Simul_Adjust.
        Dim N, I As Integer
        Dim Theta, DS_Maille_Bornee_par_1, Dt_Courant, Dif, GDQ As Double

        With TPF_Defaut.TPF_Simul

            N = .Nb_Mailles
            Theta = TPF_Defaut.TPF_Numerical.theta

            ' Input Temps
            Input_Temps()

            ' Parametres fonction de Sat
            Impes_Parametres_fonction_de_Sat()

            'Model SansCC
            '========================================================
            Transmissibilities_SansCC()
            ' Transmissibilities feed DebitTotal_Simpson, whose Q_Total_t_plus Pressions_SansCC
            ' uses for the boundary resistance terms, so the order matters.
            Fonct_Integration()
            DebitTotal_Simpson()
            Commun_Debits_SansCC()
            Pressions_SansCC()

            Impes_Saturations_Mailles()

            .VarSat_Max = 0
            For I = 1 To N
                Dif = Math.Abs(.Tab_Profil(19, I) - .Tab_Profil(18, I))
                If Dif > .VarSat_Max Then .VarSat_Max = Dif
            Next I

            ' Same ratio of the largest saturation change to Delta_Sat_Maille as in the CC driver.
            DS_Maille_Bornee_par_1 = (.VarSat_Max) / .Delta_Sat_Maille

            ' Step cut as in Impes_Resolution_avecCC: the ratio divides both Dt_Courant and each
            ' cell's saturation change.
            If DS_Maille_Bornee_par_1 > 1 Then

                Dt_Courant = .Dt_Courant / DS_Maille_Bornee_par_1

                .Code_Debug = 1
                If .Dt_Courant < .Dt_Min Then

                    Err.Raise(-2147220991, "Impes", "no convergence")

                Else
                    .Dt_Courant = Dt_Courant

                    For I = 1 To N
                        .Tab_Profil(19, I) = .Tab_Profil(18, I) + (.Tab_Profil(19, I) - .Tab_Profil(18, I)) / DS_Maille_Bornee_par_1
                    Next
                End If
                ' After the first pass, a cut step clears any Flag_Simul_Adjust set earlier.
                If GEN_Defaut.Navigation.Flag_Simul_Adjust And (Not .Premier_Passage) Then
                    GEN_Defaut.Navigation.Flag_Simul_Adjust = False
                End If
            ElseIf (Not .Premier_Passage) And (DS_Maille_Bornee_par_1 < 1) Then

                ' Growth happens only after the first pass and only when the ratio is strictly
                ' below 1; at exactly 1 the step and saturations are kept. The floor avoids a
                ' division by zero.
                If DS_Maille_Bornee_par_1 < 0.0000000001 Then
                    DS_Maille_Bornee_par_1 = 0.0000000001
                End If

                Dt_Courant = .Dt_Courant / DS_Maille_Bornee_par_1

                .Code_Debug = 2

                If Dt_Courant > .Dt_Max Then
                    DS_Maille_Bornee_par_1 = .Dt_Courant / .Dt_Max
                    Dt_Courant = .Dt_Max
                End If

                ' Unlike the CC driver, reaching Dt_Target exactly also counts, and a step below
                ' the target clears Flag_Simul_Adjust.
                If Dt_Courant >= .Dt_Target Then
                    GEN_Defaut.Navigation.Flag_Simul_Adjust = True
                    DS_Maille_Bornee_par_1 = .Dt_Courant / .Dt_Target
                    .Dt_Courant = .Dt_Target
                Else
                    .Dt_Courant = Dt_Courant
                    GEN_Defaut.Navigation.Flag_Simul_Adjust = False
                End If

                For I = 1 To N
                    .Tab_Profil(19, I) = .Tab_Profil(18, I) + (.Tab_Profil(19, I) - .Tab_Profil(18, I)) / DS_Maille_Bornee_par_1
                Next
            End If

            ' Face saturations read the final row 19, so they must come after the rescaling.
            Saturation_Faces_SansCC()


            ' Theta-weighted total and the complementary ref rate in row 21, as in the CC driver.
            GDQ = (1.0 - Theta) * .Q_Total_t + Theta * .Q_Total_t_plus
            For I = 1 To N
                .Tab_Profil(21, I) = GDQ - .Tab_Profil(20, I)
            Next I

            .Vect_Entree(21) = GDQ - .Vect_Entree(20)
            .Vect_Sortie(21) = GDQ - .Vect_Sortie(20)

            ' Avancement en temps
            .Vect_Entree(15) = .Vect_Entree(16)
            ' Time advance of rates and total rate; it must follow the saturation update, which
            ' reads row 15 and row 16.
            For I = 1 To N
                .Tab_Profil(15, I) = .Tab_Profil(16, I)
            Next I

            .Vect_Sortie(15) = .Vect_Sortie(16)
            .Q_Total_t = .Q_Total_t_plus

            '______________ Derniere etape de t a t+Dt _______________________________________


            .Vect_Entree(18) = .Vect_Entree(19)
            ' New saturations become the time-t values for the next call.
            For I = 1 To N
                .Tab_Profil(18, I) = .Tab_Profil(19, I)
            Next I
            .Vect_Sortie(18) = .Vect_Sortie(19)

        End With

    End Sub

#End Region

#Region "Impes_Saturations_Mailles"
    ' ***************************************************************************
    ' * Procedure Name: Impes_Saturations_Mailles
    ' * 
    ' * Purpose:        saturation de chaque maille à partir du bilan des flux
    ' ***************************************************************************
    Public Sub Impes_Saturations_Mailles()

        ' Explicit saturation update: each cell's new saturation is the old row 18 plus (rate out
        ' - rate in) * Dt_Courant / (row2 * row35). Each face rate is the theta blend of the old
        ' rate in row 15 and the new rate in row 16. Inlet and outlet faces use Vect_Entree and
        ' Vect_Sortie, and each blended face rate is also stored for the transmissibilities.
        Dim I, N As Integer
        Dim Theta As Double
        Dim VQ_i, VQ_ip1, VQ_r_i, VQ_r_ip1, VC_i, VC_ip1 As Double
        Dim Vstot, SatInt As Double
        Dim Deltat, x_i, sat2avt As Double

        With TPF_Defaut.TPF_Simul

            N = .Nb_Mailles
            Deltat = .Dt_Courant
            Theta = TPF_Defaut.TPF_Numerical.theta

            I = 1
            ' Cell length of cell 1.
            x_i = .Tab_Profil(2, I)

            ' Amont
            VQ_i = .Vect_Entree(15)
            ' Face 1 is the inlet, so its old and new non-ref rates come from Vect_Entree(15) and
            ' Vect_Entree(16).
            VQ_r_i = .Vect_Entree(16)

            ' Aval
            VQ_ip1 = .Tab_Profil(15, I + 1)
            VQ_r_ip1 = .Tab_Profil(16, I + 1)

            'Calcul du Delta_total flux
            VC_i = (1 - Theta) * VQ_i + Theta * VQ_r_i
            VC_ip1 = (1 - Theta) * VQ_ip1 + Theta * VQ_r_ip1

            ' Vstot is positive when more leaves through face I+1 than enters through face I,
            ' which raises the saturation.
            Vstot = VC_ip1 - VC_i

            sat2avt = .Tab_Profil(18, I)
            ' Example: old 0.3, Vstot = 1, Dt = 0.01, row2 = 0.5 and row35 = 0.2 give 0.3 +
            ' 1*0.01/0.5/0.2 = 0.4.
            SatInt = sat2avt + Vstot * Deltat / x_i / .Tab_Profil(35, I)

            ' The inlet face's blended rate goes to Vect_Entree(20), not to row 20 of cell 1.
            .Vect_Entree(20) = VC_i
            ' Clamping to 0..1 happens only when CutOff_sat is on. Otherwise out-of-range values
            ' are stored and are clamped only at the next table lookups.
            If TPF_Defaut.TPF_Numerical.CutOff_sat Then
                If SatInt > 1 Then
                    SatInt = 1
                End If
                If SatInt < 0 Then
                    SatInt = 0
                End If
            End If

            .Tab_Profil(19, I) = SatInt


            ' for the middle points (FR int)
            For I = 2 To N - 1

                x_i = .Tab_Profil(2, I)

                ' Amont
                VQ_i = .Tab_Profil(15, I)
                VQ_r_i = .Tab_Profil(16, I)

                ' Aval
                VQ_ip1 = .Tab_Profil(15, I + 1)
                VQ_r_ip1 = .Tab_Profil(16, I + 1)

                ' Calcul du Delta_total flux
                VC_i = (1 - Theta) * VQ_i + Theta * VQ_r_i
                VC_ip1 = (1 - Theta) * VQ_ip1 + Theta * VQ_r_ip1

                Vstot = VC_ip1 - VC_i

                sat2avt = .Tab_Profil(18, I)
                SatInt = sat2avt + Vstot * Deltat / x_i / .Tab_Profil(35, I)

                .Tab_Profil(20, I) = VC_i


                If TPF_Defaut.TPF_Numerical.CutOff_sat Then
                    If SatInt > 1 Then
                        SatInt = 1
                    End If
                    If SatInt < 0 Then
                        SatInt = 0
                    End If
                End If

                .Tab_Profil(19, I) = SatInt
            Next I

            ' pour le dernier point
            I = N
            ' For the last cell, the downstream face is the outlet.
            x_i = .Tab_Profil(2, I)

            ' Amont
            VQ_i = .Tab_Profil(15, I)
            VQ_r_i = .Tab_Profil(16, I)

            ' Aval
            VQ_ip1 = .Vect_Sortie(15)
            VQ_r_ip1 = .Vect_Sortie(16)

            ' Calcul du Delta_total flux
            VC_i = (1 - Theta) * VQ_i + Theta * VQ_r_i
            VC_ip1 = (1 - Theta) * VQ_ip1 + Theta * VQ_r_ip1

            Vstot = VC_ip1 - VC_i

            sat2avt = .Tab_Profil(18, I)
            SatInt = sat2avt + Vstot * Deltat / x_i / .Tab_Profil(35, I)

            ' The outlet face rate is stored in Vect_Sortie(20) for the outlet transmissibility.
            .Vect_Sortie(20) = VC_ip1
            .Tab_Profil(20, I) = VC_i

            If TPF_Defaut.TPF_Numerical.CutOff_sat Then
                If SatInt > 1 Then
                    SatInt = 1
                End If
                If SatInt < 0 Then
                    SatInt = 0
                End If
            End If

            .Tab_Profil(19, I) = SatInt

        End With

    End Sub


#End Region

#Region "Initialisation"
    ' ***************************************************************************
    ' * Procédure Initialisation 
    ' ***************************************************************************
    Private Sub Initialisation()

        ' Only the spontaneous experiment type changes state here. The outlet row 17 ends at -1, a
        ' starting value that Beta_AvecCC reads on the first pass; other types leave it untouched.
        Dim PC302, PC301, PC303, PQ302, PQ303, BT As Double
        Dim N As Integer

        With TPF_Defaut.TPF_Simul

            N = .Nb_Mailles

            BT = 1.0 - .Tab_Profil(1, N)
            PC301 = .Tab_Profil(9, N)
            PQ302 = .Vect_Sortie(5)
            PQ303 = .Vect_Sortie(6)
            PC303 = -PC301 / BT
            Select Case TPF_Defaut.TPF_flow.ExperimentType
                Case "spontaneous"

                    PC302 = 0.5 * (PC303 + PQ302 - PQ303)
                    .Vect_Sortie(17) = PC302
                    .Vect_Sortie(17) = -1

            End Select
        End With

    End Sub
#End Region


#Region "Input_Temps"
    ' ***************************************************************************
    ' * Dans Input Temps : calcul de Q_tot_t  
    ' ***************************************************************************
    Private Sub Input_Temps()

        ' Loads the boundary conditions for the current time. The simulation time is scaled and
        ' passed to Calcul_Analytical, and the FB it returns is rounded into an index BI for the
        ' Vect_Input_Time tables. It sets the outlet pressure, the inlet pressure or rates for the
        ' Entree_Type, Q_Total_t for flow-imposed inlets, and, for ExperimentType centri, the
        ' values in rows 5 and 6.
        Dim BI, I As Integer
        Dim FB, FBV, FBINT As Double
        Dim TRAC, Vpr1, Vpn1 As Double

        With TPF_Defaut.TPF_Simul
            FBV = .Temps_Courant_Simul
            FBV = FBV * TPF_Defaut.TwoPhaseFlow.ReferenceTime
            ' FBV = Temps_Courant_Simul * ReferenceTime / Duration_Cor_SI; for example, 2 * 10 /
            ' 40 = 0.5.
            FBV = FBV / TPF_Defaut.TPF_Simul.Duration_Cor_SI

            GEN_Definitions.Indice = 64

            GEN_Fonctions.Calcul_Analytical(FBV, FB, FBINT)

            ' Init on first step of current bloc!!!
            BI = CInt(FB)

            ' CInt rounds to the nearest integer, with ties going to even. BI = 0 is raised to 1,
            ' and anything beyond BT_Courant * Vect_Input_Time_Nb_par_BT is capped there (3 * 4 =
            ' 12).
            If BI = 0 Then
                BI = 1

            ElseIf BI > (.BT_Courant * .Vect_Input_Time_Nb_par_BT) Then
                BI = .BT_Courant * .Vect_Input_Time_Nb_par_BT
            End If

            ' The outlet pressure is set for every Entree_Type, including the unrecognised one
            ' below.
            .Pexterne_Out_Impose = .Vect_Input_Time_Pext_Out(BI)

            Select Case .Entree_Type

                Case "E_PnQr"
                    .Pexterne_In_Impose = .Vect_Input_Time_Pext_In(BI)
                    .Vect_Entree(27) = .Vect_Input_Time_QRef_In(BI)

                Case "E_QnPr"
                    ' Rows 15 and 16 both get the imposed rate, so the old and new inlet rates
                    ' agree at the start of the step.
                    .Vect_Entree(16) = .Vect_Input_Time_QNonRef_In(BI)
                    .Vect_Entree(15) = .Vect_Input_Time_QNonRef_In(BI)
                    .Pexterne_In_Impose = .Vect_Input_Time_Pext_In(BI)

                Case "E_PnQr0"
                    .Pexterne_In_Impose = .Vect_Input_Time_Pext_In(BI)

                Case "E_Qn0Pr"
                    ' The non-ref inlet rate is zero for this type, at both times.
                    .Pexterne_In_Impose = .Vect_Input_Time_Pext_In(BI)
                    .Vect_Entree(15) = 0
                    .Vect_Entree(16) = 0

                Case "E_QnQr0"
                    .Vect_Entree(16) = .Vect_Input_Time_QNonRef_In(BI)
                    .Vect_Entree(15) = .Vect_Input_Time_QNonRef_In(BI)
                    ' Flow-imposed inlets define Q_Total_t here, and DebitTotal_Simpson copies it
                    ' to Q_Total_t_plus.
                    .Q_Total_t = .Vect_Input_Time_QNonRef_In(BI)

                Case "E_Qn0Qr"
                    .Vect_Entree(16) = 0
                    .Vect_Entree(15) = 0
                    .Q_Total_t = .Vect_Input_Time_QRef_In(BI)

                Case "E_QnQr"
                    .Vect_Entree(16) = .Vect_Input_Time_QNonRef_In(BI)
                    .Vect_Entree(15) = .Vect_Input_Time_QNonRef_In(BI)
                    ' The total rate is the sum of both imposed rates; for example, 1.5 + 0.5 = 2.
                    .Q_Total_t = .Vect_Input_Time_QNonRef_In(BI) + .Vect_Input_Time_QRef_In(BI)

                Case "E_Qn0Qr0"
                    .Vect_Entree(16) = 0
                    .Vect_Entree(15) = 0
                    .Q_Total_t = 0

                ' Unknown types show a message and return, which also skips the centri values
                ' below.
                Case Else
                    MsgBox("error in Commun_input_Temps,  inputType not defined")
                    Exit Sub

            End Select

            ' For centri runs, each node's row 5 and row 6 values are the table values for BI
            ' times that node's row 36. For example, Vpn1 = 2 and row36 = 0.25 give 0.5.
            If TPF_Defaut.TPF_flow.ExperimentType = "centri" Then
                'centri
                Vpr1 = .Vect_Input_Time_Potential_Ref(BI)
                Vpn1 = .Vect_Input_Time_Potential_NonRef(BI)

                For I = 1 To .Nb_Mailles

                    TRAC = .Tab_Profil(36, I)
                    .Tab_Profil(5, I) = Vpn1 * TRAC
                    .Tab_Profil(6, I) = Vpr1 * TRAC

                Next I

                .Vect_Entree(5) = Vpn1 * .Vect_Entree(36)
                .Vect_Entree(6) = Vpr1 * .Vect_Entree(36)
                .Vect_Sortie(5) = Vpn1 * .Vect_Sortie(36)
                .Vect_Sortie(6) = Vpr1 * .Vect_Sortie(36)

            End If

        End With

    End Sub

#End Region

#Region "Pressions_SansCC"
    ' ***************************************************************************
    ' * Procedure Name: Pressions 
    ' ***************************************************************************
    Private Sub Pressions_SansCC()

        ' Pressure back-substitution for the model without CC, following Debits_Pressions_AvecCC.
        ' Outlet resistances times Q enter the outlet pressure directly, and the inlet uses row 37
        ' for its second pressure. Results go to Pexterne_In_Calcule, not Pexterne_In_Impose. Row
        ' 17 must already be current, which the driver ensures by calling DebitTotal_Simpson and
        ' Commun_Debits_SansCC first.
        Dim TGB, BT, Q_Total As Double
        Dim I, N As Integer
        Dim Viscotauxrela As Double

        ' correction rapport viscosité
        Viscotauxrela = GEN_Defaut.NonRefFluid.Viscosity_Average_SI / GEN_Defaut.RefFluid.Viscosity_Average_SI


        With TPF_Defaut.TPF_Simul

            N = .Nb_Mailles
            Q_Total = .Q_Total_t_plus
            ' The computed outlet external pressure is simply the imposed one.
            .Pexterne_Out_Calcule = .Pexterne_Out_Impose

            ' Qn0Pr adds the outlet Pc and Resistance_Out*Q. PnQr0 adds the resistance scaled by
            ' the viscosity ratio, so ratio 2, resistance 0.5 and Q = 3 add 3.
            Select Case .Sortie_Type
                Case "SL_n"
                    'Normal
                    .Vect_Sortie(11) = .Pexterne_Out_Impose
                Case "SL_r"
                    .Vect_Sortie(11) = .Pexterne_Out_Impose + .Vect_Sortie(9)
                Case "Qn0Pr"
                    .Vect_Sortie(11) = .Pexterne_Out_Impose + .Vect_Sortie(9) + .Resistance_Out * Q_Total
                Case "PnQr0"
                    .Vect_Sortie(11) = .Pexterne_Out_Impose + Viscotauxrela * .Resistance_Out * Q_Total

            End Select

            I = N
            BT = 1.0 - .Tab_Profil(1, I)
            ' Same march from the outlet as in the CC model: node N sits BT before the outlet.
            .Tab_Profil(11, I) = .Vect_Sortie(11) - BT * .Vect_Sortie(17)

            ' Each node steps back by row3(I+1) times row17 of node I+1.
            For I = N - 1 To 1 Step -1

                TGB = .Tab_Profil(3, I + 1)
                .Tab_Profil(11, I) = .Tab_Profil(11, I + 1) - TGB * .Tab_Profil(17, I + 1)

            Next I


            I = 1
            TGB = .Tab_Profil(3, I)
            ' The inlet point lies row3(1) before node 1.
            .Vect_Entree(11) = .Tab_Profil(11, I) - TGB * .Tab_Profil(17, I)

            For I = 1 To N Step 1
                .Tab_Profil(12, I) = .Tab_Profil(11, I) - .Tab_Profil(9, I)
            Next I

            .Vect_Sortie(12) = .Vect_Sortie(11) - .Vect_Sortie(9)

            I = 1
            ' The inlet second pressure steps back from node 1 using row 37 of cell 1 over the
            ' spacing TGB = row3(1) set above. The next line then redefines the inlet Pc in
            ' Vect_Entree(9) as the difference of the two inlet pressures, overwriting the table
            ' value.
            .Vect_Entree(12) = .Tab_Profil(12, I) - TGB * .Tab_Profil(37, I)
            .Vect_Entree(9) = .Vect_Entree(11) - .Vect_Entree(12)

            ' The computed inlet external pressure adds the inlet resistance times Q, scaled by
            ' the viscosity ratio for the row-11 types. E_QnQr and any other type take the larger
            ' inlet pressure with no resistance term.
            Select Case .Entree_Type

                Case "E_PnQr0", "E_PnQr"

                    .Pexterne_In_Calcule = .Vect_Entree(11) + Viscotauxrela * .Resistance_In * Q_Total

                Case "E_Qn0Pr", "E_QnPr"
                    .Pexterne_In_Calcule = .Vect_Entree(12) + .Resistance_In * Q_Total

                Case "E_QnQr0"
                    .Pexterne_In_Calcule = .Vect_Entree(11) + Viscotauxrela * .Resistance_In * Q_Total

                Case "E_Qn0Qr"
                    .Pexterne_In_Calcule = .Vect_Entree(12) + .Resistance_In * Q_Total

                Case Else
                    .Pexterne_In_Calcule = .Vect_Entree(12)
                    If (.Vect_Entree(11) > .Vect_Entree(12)) Then
                        .Pexterne_In_Calcule = .Vect_Entree(11)
                    End If

            End Select

        End With


    End Sub
#End Region

#Region "Saturation_Faces_AvecCC"
    ' ***************************************************************************
    ' * Procedure Name:           
    ' * SATURATION_FACES_avecCC
    ' ***************************************************************************
    Private Sub Saturation_Faces_AvecCC()

        ' Sets the inlet and outlet face saturations, Vect_Entree(19) and Vect_Sortie(19), by
        ' linear extrapolation from the neighbouring cells. The inlet value is overridden when
        ' Pc_Nul and horizontal flow leave one rate near zero. The outlet value is overridden by
        ' SPc0, or by a constant 0 or 1, depending on Pc_Nul and Sortie_Type, and both results are
        ' clamped to 0..1.
        Dim DT1, N As Integer
        Dim DT2, DT3, Sat, Minr As Double
        Dim VQ_nr, VQ_r As Double

        With TPF_Defaut.TPF_Simul
            Minr = TPF_Defaut.TPF_Numerical.Eps_Zero_Q

            N = .Nb_Mailles
            '--- Entrée
            DT1 = 1
            DT2 = .Tab_Profil(3, DT1)
            DT3 = .Tab_Profil(3, DT1 + 1)
            ' Backward extrapolation uses the spacing ratio row3(1)/row3(2). For example, cells at
            ' 0.4 and 0.5 with spacings 0.5 and 1 give 0.4 - 0.1*0.5 = 0.35.
            Sat = .Tab_Profil(19, 1) - (.Tab_Profil(19, 2) - .Tab_Profil(19, 1)) * DT2 / DT3

            ' With Pc_Nul and horizontal gravity, no non-ref inflow gives saturation 1 and no ref
            ' inflow gives 0. If both rates are tiny, the second test wins and the result is 0.
            If (.Pc_Nul = True) Then
                If TPF_Defaut.TPF_flow.GravityType = "horizontal" Then
                    VQ_nr = .Vect_Entree(16)
                    If VQ_nr < Minr Then
                        Sat = 1
                    End If
                    VQ_r = .Q_Total_t_plus - VQ_nr
                    If VQ_r < Minr Then
                        Sat = 0
                    End If
                End If
            End If

            If Sat > 1 Then Sat = 1
            If Sat < 0 Then Sat = 0

            .Vect_Entree(19) = Sat

            '--- Sortie
            .Sortie_Pc0 = False

            ' Sortie_Pc0 is cleared on each call and set again only when the outlet is pinned to
            ' SPc0 below.
            VQ_nr = .Vect_Sortie(16)
            VQ_r = .Q_Total_t_plus - VQ_nr

            DT1 = N
            DT2 = .Tab_Profil(3, DT1)
            DT3 = 1.0 - .Tab_Profil(1, DT1)

            ' Forward extrapolation uses the outlet spacing 1 - row1(N) relative to row3(N).
            Sat = .Tab_Profil(19, DT1) + (.Tab_Profil(19, DT1) - .Tab_Profil(19, DT1 - 1)) * DT3 / DT2

            If Sat > 0.5 Then Sat = Sat

            ' With Pc present, SL_n pins the outlet to SPc0 and sets Breakthrough as soon as a ref
            ' rate above Minr leaves; SL_r does the same for the non-ref rate. Breakthrough is not
            ' cleared in this routine.
            Select Case .Pc_Nul
                Case False
                    Select Case .Sortie_Type
                        Case "SL_n" 'Normal
                            If VQ_r > Minr Then
                                Sat = .SPc0
                                .Sortie_Pc0 = True
                                .Breakthrough = True
                            End If
                        Case "SL_r"
                            If VQ_nr > Minr Then
                                Sat = .SPc0
                                .Sortie_Pc0 = True
                                .Breakthrough = True
                            End If
                    End Select
            End Select

            ' Without Pc, PnQr0 sets the outlet saturation to 1 and Qn0Pr sets it to 0.
            Select Case .Pc_Nul
                Case True
                    Select Case .Sortie_Type
                        Case "PnQr0"
                            Sat = 1
                        Case "Qn0Pr" 'Normal
                            Sat = 0
                    End Select
            End Select

            If Sat > 1 Then Sat = 1
            If Sat < 0 Then Sat = 0
            .Vect_Sortie(19) = Sat

        End With

    End Sub


#End Region

#Region "Saturation_Faces_SansCC"
    ' ***************************************************************************
    ' * Procedure Name: Saturation_Faces_SansCC
    ' ***************************************************************************
    Private Sub Saturation_Faces_SansCC()

        ' Face saturations for the model without CC. The inlet uses the same backward
        ' extrapolation with no overrides. The outlet is extrapolated when Pc_Nul is set (which
        ' also sets Breakthrough); otherwise it is pinned to SPc0 once breakthrough is reached,
        ' and always for centri runs. Every path ends at Fin, which clamps to 0..1.
        Dim DT1, N As Integer
        Dim DT2, DT3, SatInt, Minr As Double

        With TPF_Defaut.TPF_Simul

            Minr = TPF_Defaut.TPF_Numerical.Eps_Zero_Q
            N = .Nb_Mailles
            '--- Entrée
            DT1 = 1
            DT2 = .Tab_Profil(3, DT1)
            DT3 = .Tab_Profil(3, DT1 + 1)
            ' Backward extrapolation over the spacing ratio row3(1)/row3(2), as in
            ' Saturation_Faces_AvecCC.
            SatInt = .Tab_Profil(19, 1) - (.Tab_Profil(19, 2) - .Tab_Profil(19, 1)) * DT2 / DT3

            If SatInt > 1 Then SatInt = 1
            If SatInt < 0 Then SatInt = 0

            .Vect_Entree(19) = SatInt


            '--- Sortie
            If .Pc_Nul Then

                ' With Pc_Nul, Breakthrough is set on every call.
                .Breakthrough = True

                DT1 = N
                DT2 = .Tab_Profil(3, DT1)
                DT3 = 1.0 - .Tab_Profil(1, DT1)

                SatInt = .Tab_Profil(19, DT1) + (.Tab_Profil(19, DT1) - .Tab_Profil(19, DT1 - 1)) * DT3 / DT2

                If SatInt < 0 Then SatInt = 0
                If SatInt > 1 Then SatInt = 1
                .Vect_Sortie(19) = SatInt
            Else
                'Test de Breakthrough 
                Select Case .Sortie_Type
                    ' After breakthrough, SL_n and SL_r keep the outlet at SPc0 and bypass the
                    ' extrapolation.
                    Case "SL_n", "SL_r"
                        If .Breakthrough Then
                            SatInt = .SPc0
                            GoTo Fin
                        End If
                End Select

                ' Centri runs always use SPc0 at the outlet, without setting Breakthrough.
                If TPF_Defaut.TPF_flow.ExperimentType = "centri" Then
                    SatInt = .SPc0

                Else

                    DT1 = N
                    DT2 = .Tab_Profil(3, DT1)
                    DT3 = 1.0 - .Tab_Profil(1, DT1)

                    SatInt = .Tab_Profil(19, DT1) + (.Tab_Profil(19, DT1) - .Tab_Profil(19, DT1 - 1)) * DT3 / DT2

                    Select Case .Sortie_Type
                        ' SL_n reaches breakthrough when the extrapolated saturation rises to SPc0
                        ' within 1e-10; SPc0 = 0.6 with 0.62 gives 0.6 and Breakthrough = True.
                        ' SL_r mirrors this from above, and other outlet types keep the
                        ' extrapolated value.
                        Case "SL_n"
                            If SatInt > (.SPc0 - 0.0000000001) Then
                                SatInt = .SPc0
                                .Breakthrough = True
                            End If

                        Case "SL_r"
                            If SatInt < (.SPc0 + 0.0000000001) Then
                                SatInt = .SPc0
                                .Breakthrough = True
                            End If
                    End Select
                End If
            End If

Fin:
            If SatInt < 0 Then SatInt = 0
            If SatInt > 1 Then SatInt = 1

            .Vect_Sortie(19) = SatInt


        End With


    End Sub


#End Region

#Region "Transmissibility_AvecCC"
    ' ***************************************************************************
    ' * Procedure Name: Transmissibilities_AvecCC
    ' * Purpose: Calcul des transmissibilites avec CC
    ' ***************************************************************************
    Private Sub Transmissibilities_AvecCC()

        ' Face transmissibilities for the CC model. Each one is lambda * row 40 (non-ref, row 22)
        ' or lambda * row 34 (ref, row 23), divided by 1 + beta * row 32 or 33 * lambda * |face
        ' rate|, so larger rates in rows 20 and 21 lower them. Interior faces blend the two
        ' neighbouring cells using the Beta_AvecCC flags, and the outlet applies type-specific
        ' floors or zeros.
        Dim N, M1 As Integer
        Dim V2, V1, R_Rm1, R_Rp1 As Double

        With TPF_Defaut.TPF_Simul

            N = .Nb_Mailles

            M1 = 1
            ' The inlet face uses inlet values and the inlet rates Vect_Entree(20) and (21). For
            ' example, lambda 0.5 and row 40 = 2 give 1, halved to 0.5 when the beta term equals
            ' 1. Only Tab_Profil(22,1) and (23,1) are written here, not Vect_Entree(22) and (23).
            .Tab_Profil(22, M1) = .Vect_Entree(7) * .Vect_Entree(40) / (1.0 + .beta(0) * .Vect_Entree(32) * .Vect_Entree(7) * Math.Abs(.Vect_Entree(20)))
            .Tab_Profil(23, M1) = .Vect_Entree(8) * .Vect_Entree(34) / (1.0 + .beta(1) * .Vect_Entree(33) * .Vect_Entree(8) * Math.Abs(.Vect_Entree(21)))

            ' Boucle sur toutes les mailles
            For M1 = 2 To N Step 1

                ' The flags are 0 or 1, so each face takes either cell M1-1's term (flag 1) or
                ' cell M1's term (flag 0), both using the rate stored for face M1.
                R_Rp1 = .Tab_Profil(28, M1)
                R_Rm1 = .Tab_Profil(29, M1)

                .Tab_Profil(22, M1) = R_Rp1 * .Tab_Profil(7, M1 - 1) * .Tab_Profil(40, M1 - 1) / (1.0 + .beta(0) * .Tab_Profil(32, M1 - 1) * .Tab_Profil(7, M1 - 1) * (Math.Abs(.Tab_Profil(20, M1)))) + (1.0 - R_Rp1) * .Tab_Profil(7, M1) * .Tab_Profil(40, M1) / (1.0 + .beta(0) * .Tab_Profil(32, M1) * .Tab_Profil(7, M1) * Math.Abs(.Tab_Profil(20, M1)))

                .Tab_Profil(23, M1) = R_Rm1 * .Tab_Profil(8, M1 - 1) * .Tab_Profil(34, M1 - 1) / (1.0 + .beta(1) * .Tab_Profil(33, M1 - 1) * .Tab_Profil(8, M1 - 1) * (Math.Abs(.Tab_Profil(21, M1)))) + (1.0 - R_Rm1) * .Tab_Profil(8, M1) * .Tab_Profil(34, M1) / (1.0 + .beta(1) * .Tab_Profil(33, M1) * .Tab_Profil(8, M1) * (Math.Abs(.Tab_Profil(21, M1))))
            Next M1

            M1 = N

            R_Rp1 = .Vect_Sortie(28)
            R_Rm1 = .Vect_Sortie(29)

            ' The outlet uses cell N's values weighted by the outlet flags.
            V1 = R_Rp1 * .Tab_Profil(7, M1) * .Tab_Profil(40, M1)
            V2 = R_Rm1 * .Tab_Profil(8, M1) * .Tab_Profil(34, M1)

            Select Case .Sortie_Type
                Case "SL_n"
                    ' V1 already includes the factor R_Rp1, so under SL_n a zero flag makes V1
                    ' zero and the floor raises it to 0.01; SL_r does the same for V2.
                    If R_Rp1 < 0.5 AndAlso V1 < 0.01 Then
                        V1 = 0.01
                    End If

                Case "SL_r"
                    If R_Rm1 < 0.5 AndAlso V2 < 0.01 Then
                        V2 = 0.01
                    End If

                ' Qn0Pr closes the non-ref outlet term and PnQr0 the ref one, whatever the flags.
                Case "Qn0Pr"
                    V1 = 0.0
                Case "PnQr0"
                    V2 = 0.0

            End Select

            ' The outlet denominators use cell N's beta terms and the outlet rates in
            ' Vect_Sortie(20) and (21).
            .Vect_Sortie(22) = V1 / (1.0 + .beta(0) * .Tab_Profil(32, M1) * .Tab_Profil(7, M1) * Math.Abs(.Vect_Sortie(20)))
            .Vect_Sortie(23) = V2 / (1.0 + .beta(1) * .Tab_Profil(33, M1) * .Tab_Profil(8, M1) * Math.Abs(.Vect_Sortie(21)))

        End With

    End Sub
#End Region

#Region "Transmissibilities_SansCC"
    ' ***************************************************************************
    ' * Procedure Name: Transmissibilities
    ' ***************************************************************************
    Private Sub Transmissibilities_SansCC()

        ' Same transmissibility formula, without flags. The inlet value is written to both
        ' Vect_Entree and cell 1, each interior face M1 always takes cell M1-1's lambda, and the
        ' outlet terms are zeroed according to Sortie_Type and Breakthrough.
        Dim N, M1 As Integer
        Dim V2, V1 As Double

        '==================================================
        '  Tableau Transmissibilites sans cont. concentration
        '==================================================
        With TPF_Defaut.TPF_Simul

            N = .Nb_Mailles

            'phase 1
            .Vect_Entree(22) = .Vect_Entree(7) * .Vect_Entree(40) / (1.0 + .beta(0) * .Vect_Entree(32) * .Vect_Entree(7) * (Math.Abs(.Vect_Entree(20))))
            'phase 2
            .Vect_Entree(23) = .Vect_Entree(8) * .Vect_Entree(34) / (1.0 + .beta(1) * .Vect_Entree(33) * .Vect_Entree(8) * (Math.Abs(.Vect_Entree(21))))

            M1 = 1
            ' Cell 1's face is the inlet face, so it takes the inlet values just computed.
            .Tab_Profil(22, M1) = .Vect_Entree(22)
            .Tab_Profil(23, M1) = .Vect_Entree(23)

            For M1 = 2 To N

                ' Face M1 uses cell M1-1's lambda and coefficients with the rate stored for face
                ' M1.
                .Tab_Profil(22, M1) = .Tab_Profil(7, M1 - 1) * .Tab_Profil(40, M1 - 1) / (1.0 + .beta(0) * .Tab_Profil(32, M1 - 1) * .Tab_Profil(7, M1 - 1) * (Math.Abs(.Tab_Profil(20, M1))))

                .Tab_Profil(23, M1) = .Tab_Profil(8, M1 - 1) * .Tab_Profil(34, M1 - 1) / (1.0 + .beta(1) * .Tab_Profil(33, M1 - 1) * .Tab_Profil(8, M1 - 1) * (Math.Abs(.Tab_Profil(21, M1))))

            Next M1

            M1 = N

            ' Outlet terms before any zeroing use cell N's values.
            V1 = .Tab_Profil(7, M1) * .Tab_Profil(40, M1)
            V2 = .Tab_Profil(8, M1) * .Tab_Profil(34, M1)

            Select Case .Sortie_Type
                Case "SL_n"

                    ' Before breakthrough, SL_n keeps the ref outlet term at 0 and SL_r keeps the
                    ' non-ref term at 0; after breakthrough both terms remain.
                    If (.Breakthrough = False) Then V2 = 0.0

                Case "SL_r"

                    If (.Breakthrough = False) Then V1 = 0.0

                ' Qn0Pr and PnQr0 always close one side, as in the CC model.
                Case "Qn0Pr"

                    V1 = 0.0

                Case "PnQr0"

                    V2 = 0.0

            End Select

            ' The outlet denominators use cell N's beta terms and the outlet rates in
            ' Vect_Sortie(20) and (21).
            .Vect_Sortie(22) = V1 / (1.0 + .beta(0) * .Tab_Profil(32, M1) * .Tab_Profil(7, M1) * (Math.Abs(.Vect_Sortie(20))))
            .Vect_Sortie(23) = V2 / (1.0 + .beta(1) * .Tab_Profil(33, M1) * .Tab_Profil(8, M1) * (Math.Abs(.Vect_Sortie(21))))

        End With

    End Sub

#End Region


#End Region

#Region "FIN GROS SOUCIS ************************************************************"


#End Region



End Module
