' Splits a two-stream simulation's total flow between rows 16 and 27 of the shared
' TPF_Defaut.TPF_Simul cell profile, inlet vector and outlet vector. Commun_DebitTotal fixes
' Q_Total_t_plus, either carried over from Q_Total_t or solved from the imposed inlet and outlet
' conditions. Commun_Debits_SansCC then reads that total to set each split, so it expects
' Commun_DebitTotal to have run first. Option Compare Text makes the Select Case tests on the type
' strings case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports QUARIDOR.TPF_Definitions

Module TPF_Simul_Commun
    
    ''' <summary>
    ''' Solves one linear balance, D1 - A2 + B1 + C1 = Q·(A1 + D2 + D3), for the total Q, unless the
    ''' inlet type imposes both flows, in which case the previous total is kept.
    ''' </summary>
    Sub Commun_DebitTotal()
        
        'Calcul du débit total
        
        With TPF_Defaut.TPF_Simul
            .Nb_Mailles = .Nb_Mailles
            Dim i As Integer
            Dim x1 As Double
            Dim A1 As Double
            Dim B1 As Double
            Dim C1 As Double
            Dim x2 As Double
            Dim A2 As Double
            Dim B2 As Double
            Dim D1 As Double
            Dim D2 As Double
            Dim D3 As Double
            Dim x3 As Double
            Dim lambda As Double
            ' Viscosity ratio that scales the inlet resistance for E_PnQr and E_PnQr0 and the
            ' outlet resistance for PnQr0.
            lambda = GEN_Defaut.NonRefFluid.Viscosity_Average_SI / GEN_Defaut.RefFluid.Viscosity_Average_SI
            
            Select Case .Entree_Type
                Case "E_QnQr", "E_Qn0Qr", "E_QnQr0", "E_Qn0Qr0"
                    .Q_Total_t_plus = .Q_Total_t
                Case Else
                    ' calcul des constantes intermédiaires
                    ' E_QnPr0, E_QnPr, E_Qn0Pr, E_PnQr, E_PnQr0
                    For i = 1 To .Nb_Mailles
                        x1 = .Tab_Profil(3, i)
                        A1 += .Tab_Profil(24, i) * x1
                        B1 += .Tab_Profil(25, i) * x1
                        C1 += .Tab_Profil(26, i) * x1
                    Next i
                    
                    i = .Nb_Mailles
                    x2 = 1 - .Tab_Profil(1, i)
                    A1 += .Vect_Sortie(24) * x2
                    B1 += .Vect_Sortie(25) * x2
                    C1 += .Vect_Sortie(26) * x2
                    
                    
                    ' Other inlet types leave D1 and D2 at zero.
                    Select Case .Entree_Type
                        Case "E_PnQr0", "E_PnQr"
                            D1 = .Pexterne_In_Impose
                            D2 = lambda * .Resistance_In
                        Case "E_Qn0Pr", "E_QnPr"
                            D1 = .Pexterne_In_Impose + .Vect_Entree(9)
                            D2 = .Resistance_In
                    End Select
                    
                    Select Case .Sortie_Type
                        Case "hybrid"
                            A2 = .Pexterne_Out_hybrid_n_Impose
                            B2 = .Pexterne_Out_hybrid_r_Impose
                        Case "SL_n"
                            A2 = .Pexterne_Out_Impose
                        Case "SL_r"
                            A2 = .Pexterne_Out_Impose + .Vect_Sortie(9)
                        Case "Qn0Pr"
                            A2 = .Pexterne_Out_Impose + .Vect_Sortie(9)
                            D3 = .Resistance_Out
                        Case "PnQr0"
                            A2 = .Pexterne_Out_Impose
                            D3 = lambda * .Resistance_Out
                    End Select
                    
                    ' Example: D1 = 10, A2 = 2, B1 = 1, C1 = 0, A1 = 3, D2 = 1, D3 = 0 gives (10 -
                    ' 2 + 1)/4 = 2.25; a negative result is clamped to zero flow.
                    x3 = (D1 - A2 + B1 + C1) / (A1 + D2 + D3)
                    If x3 < 0.0# Then x3 = 0.0#
                    .Q_Total_t_plus = x3
                    
            End Select
            
        End With 'TPF_Simul
        
    End Sub
    
    Sub Commun_Debits_SansCC()
        
        With TPF_Defaut.TPF_Simul
            Dim i As Integer
            Dim A1 As Double
            Dim A2 As Double
            Dim x3 As Double
            Dim lambda As Double
            Dim A3 As Double
            Dim A4 As Double
            Dim B1 As Double
            Dim B2 As Double
            
            ' E_QnQr0 and E_PnQr0 put the whole total into row 16 and zero row 27; E_PnQr keeps
            ' row 27 and the other types keep row 16, with the other stream taking the difference.
            Select Case .Entree_Type
                Case "E_PnQr"
                    .Vect_Entree(16) = .Q_Total_t_plus - .Vect_Entree(27)
                Case "E_QnQr0"
                    .Vect_Entree(16) = .Q_Total_t_plus
                    .Vect_Entree(27) = .Q_Total_t_plus - .Vect_Entree(16)
                Case "E_PnQr0"
                    .Vect_Entree(16) = .Q_Total_t_plus
                    .Vect_Entree(27) = .Q_Total_t_plus - .Vect_Entree(16)
                Case Else
                    .Vect_Entree(27) = .Q_Total_t_plus - .Vect_Entree(16)
            End Select
            
            i = 1
            .Tab_Profil(16, i) = .Vect_Entree(16)
            .Tab_Profil(27, i) = .Vect_Entree(27)
            A1 = .Tab_Profil(22, i)
            A2 = .Tab_Profil(23, i)
            lambda = .Tab_Profil(5, i)
            x3 = .Tab_Profil(6, i)
            A3 = .Tab_Profil(16, i)
            A4 = .Tab_Profil(27, i)
            ' Anti-blocking forces the coefficient to 1, so the division below always runs.
            If .Flag_Antiblocage_n Then A1 = 1.0
            If .Flag_Antiblocage_r Then A2 = 1.0
            ' Rows 17 and 37 of the first cell come from row 5 or row 6, minus each stream's flow
            ' over its coefficient in row 22 or row 23. A coefficient of at most 1e-10 borrows the
            ' other stream's value, and both rows stay zero if both coefficients are that small.
            If A1 > 1.0E-10 Then
                B1 = lambda - A3 / A1
            Else
                If A2 > 1.0E-10 Then
                    B1 = x3 - A4 / A2
                End If
            End If
            If A2 > 1.0E-10 Then
                B2 = x3 - A4 / A2
            Else
                If A1 > 1.0E-10 Then
                    B2 = lambda - A3 / A1
                End If
            End If
            .Tab_Profil(17, i) = B1
            .Tab_Profil(37, i) = B2
            
            For i = 2 To .Nb_Mailles
                A1 = .Tab_Profil(22, i)
                lambda = .Tab_Profil(5, i)
                ' Row 17 is linear in the total, using the same row 24 to 26 coefficients summed
                ' in Commun_DebitTotal; row 16 takes row 22 times (row 5 minus row 17), and row 27
                ' takes the rest.
                B1 = -.Tab_Profil(24, i) * .Q_Total_t_plus + .Tab_Profil(25, i) + .Tab_Profil(26, i)
                A3 = A1 * (lambda - B1)
                A4 = .Q_Total_t_plus - A3
                ' Example: total 1, row 22 = 2, row 5 = 1 and B1 = 0.7 give 0.6 and 0.4; with B1 =
                ' 1.2, row 16 would be -0.4, so it becomes 0 and row 27 takes all 1.
                If A3 < TPF_Defaut.TPF_Numerical.Eps_Zero_Q Then
                    A3 = 0.0#
                    A4 = .Q_Total_t_plus
                End If
                If A4 < TPF_Defaut.TPF_Numerical.Eps_Zero_Q Then
                    A4 = 0.0#
                    A3 = .Q_Total_t_plus
                End If
                .Tab_Profil(17, i) = B1
                .Tab_Profil(16, i) = A3
                .Tab_Profil(27, i) = A4
            Next
            
            B1 = -.Vect_Sortie(24) * .Q_Total_t_plus + .Vect_Sortie(25) + .Vect_Sortie(26)
            A1 = .Vect_Sortie(22)
            A2 = .Vect_Sortie(23)
            lambda = .Vect_Sortie(5)
            x3 = .Vect_Sortie(6)
            ' A centri experiment leaves Breakthrough set in the shared state, so SL_n and SL_r
            ' outlets use the computed split.
            Select Case TPF_Defaut.TPF_flow.ExperimentType
                Case "centri"
                    .Breakthrough = True
            End Select
            ' Before breakthrough, SL_n sends the whole total to row 16 and SL_r sends none; Qn0Pr
            ' and PnQr0 fix row 16 at zero or at the total.
            Select Case .Sortie_Type
                Case "SL_n"
                    If .Breakthrough = False Then
                        A3 = .Q_Total_t_plus
                    Else
                        A3 = A1 * (lambda - B1)
                    End If
                Case "SL_r"
                    If .Breakthrough = False Then
                        A3 = 0.0#
                    Else
                        A3 = A1 * (lambda - B1)
                    End If
                Case "Qn0Pr"
                    A3 = 0.0#
                Case "PnQr0"
                    A3 = .Q_Total_t_plus
                Case "hybrid"
                    A3 = A1 * (lambda - B1)
            End Select
            ' Same clamping as in the cells, so the two outlet flows still sum to the total.
            A4 = .Q_Total_t_plus - A3
            If A3 < TPF_Defaut.TPF_Numerical.Eps_Zero_Q Then
                A3 = 0.0#
                A4 = .Q_Total_t_plus
            End If
            If A4 < TPF_Defaut.TPF_Numerical.Eps_Zero_Q Then
                A4 = 0.0#
                A3 = .Q_Total_t_plus
            End If
            .Vect_Sortie(16) = A3
            .Vect_Sortie(27) = A4
            .Vect_Sortie(17) = B1
        End With
    
    End Sub

End Module
