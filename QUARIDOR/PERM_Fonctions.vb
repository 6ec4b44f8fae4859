' Computes the dimensionless quantities the USS permeability model uses: velocity from a quadratic
' balance of pressure gradient, its derivative with respect to either end pressure, density,
' compressibility, their pressure derivatives, and apparent permeability. All of them read shared
' settings from Permeability_USS and PermFluid. Option Compare Text makes the "gas" and "liquid"
' tests ignore case, and any other fluid type leaves the Select Case functions at their default 0.
' Klinkenberg_Correlation_Defaut fills the mean pressure, gas permeability, porosity and display
' settings of Klinken_Correl. Klinkenberg_correlation_calcul needs a positive Kg_SI and P_SI,
' which that routine provides, and solves each correlation for the intrinsic permeability and b.
Option Compare Text

Module PERM_Fonctions

    '=== Calcul du debit moyen instationnaire dans la methode USS
    Public Function USS_Vit(ByRef Pe As Double, ByRef Po As Double, ByRef dx As Double, ByRef Rho As Double, ByRef Perm As Double) As Double
        Dim A As Double
        Dim B As Double
        Dim C As Double
        Dim Delta As Double

        With Permeability_USS
            ' Velocity u is the root of C*u^2 + A*u + B = 0, with C built from Adim_Beta and
            ' density, A from Adim_Visco over permeability, and B the pressure gradient between
            ' the two ends.
            C = .Adim_Beta * Rho
            A = .Adim_Visco / Perm

            B = (Pe - Po) / dx
            ' Without a C term the equation is linear, so u = -B/A; for example A = 2 and B = -4
            ' give u = 2.
            If C = 0 Then
                Return (-B / A)
            End If
            ' The + root is taken: A = 1, C = 1, B = -2 give Delta = 9 and u = (-1 + 3) / 2 = 1.
            ' When A and C are positive, a positive B (Pe above Po) gives a negative root.
            Delta = A ^ 2 - 4 * C * B
            ' When there is no real root the velocity is reported as 0, and USS_dUdP likewise
            ' returns 0 for Delta <= 0.
            If Delta < 0 Then
                USS_Vit = 0
            ElseIf -A + Math.Sqrt(Delta) = 0 Then
                USS_Vit = (-B / A)
            Else
                USS_Vit = (-A + Math.Sqrt(Delta)) / (2 * C)
            End If
        End With
    End Function

    '=== Calcul de dU/dP
    Public Function USS_dUdP(ByRef Pe As Double, ByRef Po As Double, ByRef dx As Double, ByRef Sens As Integer, ByRef Rho As Double, ByRef Perm As Double) As Double
        Dim A As Double
        Dim B As Double
        Dim C As Double
        Dim Delta As Double

        With Permeability_USS
            C = .Adim_Beta * Rho
            A = .Adim_Visco / Perm
        End With

        B = (Pe - Po) / dx

        Delta = A ^ 2 - 4 * C * B

        ' Differentiating the root used in USS_Vit gives dU/dB = -1/sqrt(Delta), and B changes by
        ' +1/dx per unit of Pe and -1/dx per unit of Po. Only the parity of Sens matters: odd
        ' gives -1/(dx*sqrt(Delta)), the Pe derivative, and even gives the Po one. The formula
        ' also covers C = 0, where Delta = A^2 and U = -B/A.
        If Delta > 0 Then
            Return (-1) ^ Sens / dx / Math.Sqrt(Delta)
        Else
            Return (0)
        End If
    End Function

    '=== DK/DP
    Public Function USS_dKdP(ByRef P As Double, ByRef CsteB As Double, ByRef CsteC As Double, ByRef Kabs As Double) As Double

        ' Derivative of USS_K with respect to P. For example Kabs = 1, CsteB = 2, CsteC = 0, P = 2
        ' give -2/4 = -0.5. For a liquid the permeability does not vary with pressure, so the
        ' derivative is 0.
        Select Case PermFluid.Type_Fluid
            Case "gas"
                USS_dKdP = Kabs * (-CsteB / (P ^ 2) - 2 * CsteC / (P ^ 3))
            Case "liquid"
                USS_dKdP = 0
        End Select
    End Function

    '=== Calcul de dRho/dP
    Public Function USS_dRhodP(ByRef Press As Double) As Double
        With Permeability_USS
            ' Each branch equals USS_Compr(Press) times USS_Rho(Press). Gas density is linear in
            ' pressure, so its slope is Rho/P, and the liquid branch uses Compressibility_SI
            ' scaled by P_ref.
            Select Case PermFluid.Type_Fluid
                Case "gas"
                    USS_dRhodP = USS_Rho(Press) / Press

                Case "liquid"
                    USS_dRhodP = PermFluid.Compressibility_SI * .P_ref * USS_Rho(Press)

            End Select
        End With
    End Function

    '=== Calcul de Kapp
    Public Function USS_K(ByRef P As Double, ByRef CsteB As Double, ByRef CsteC As Double, ByRef Kabs As Double) As Double
        ' Any error raised in the formula is skipped, and the function then returns its default 0.
        On Error Resume Next

        ' Apparent permeability as a series in 1/P: Kabs = 2, CsteB = 1, CsteC = 0.5 at P = 2 give
        ' 2 * (1 + 0.5 + 0.125) = 3.25.
        USS_K = Kabs * (1 + CsteB / P + CsteC / (P * P))

    End Function

    '=== Calcul de Rho
    Public Function USS_Rho(ByRef Press As Double) As Double
        Dim Rho_SI As Double
        Dim Press_SI As Double

        With Permeability_USS
            ' The reference density and pressure are the SI fluid density and Pressure_SI(0), each
            ' divided by its reference scale. At Press = Press_SI, either branch returns Rho_SI.
            Rho_SI = PermFluid.Density_SI / .Density_Ref

            Press_SI = Permeability_USS.Pressure_SI(0) / .P_ref

            Select Case PermFluid.Type_Fluid
                Case "gas"
                    ' For a gas, density is proportional to pressure through the reference point,
                    ' so Rho_SI = 2, Press_SI = 1 and Press = 1.5 give 3.
                    USS_Rho = (Rho_SI / Press_SI) * Press

                Case "liquid"
                    ' For a liquid, density is exponential in the pressure difference, using the
                    ' dimensionless compressibility Adim_Compr(1).
                    USS_Rho = Rho_SI * Math.Exp(.Adim_Compr(1) * (Press - Press_SI))
            End Select
        End With

    End Function

    ''' <summary>
    ''' Same formula as the gas branch of USS_Rho, computed whatever PermFluid.Type_Fluid holds.
    ''' </summary>
    Public Function USS_RhoG(ByRef Press As Double) As Double
        Dim Rho_SI As Double
        Dim Press_SI As Double

        With Permeability_USS
            Rho_SI = PermFluid.Density_SI / .Density_Ref

            Press_SI = Permeability_USS.Pressure_SI(0) / .P_ref

            USS_RhoG = (Rho_SI / Press_SI) * Press

        End With

    End Function

    '=== Calcul de Rho pour le liquide

    Public Function USS_RhoL(ByRef Press As Double, ByRef Cpr As Double) As Double
        ' Same formula as the liquid branch of USS_Rho, but with the compressibility Cpr supplied
        ' by the caller instead of Adim_Compr(1).
        Dim Rho_SI As Double
        Dim Press_SI As Double

        With Permeability_USS
            Rho_SI = PermFluid.Density_SI / .Density_Ref

            Press_SI = Permeability_USS.Pressure_SI(0) / .P_ref

            USS_RhoL = Rho_SI * Math.Exp(Cpr * (Press - Press_SI))
        End With

    End Function

    '=== Calcul de Compr
    Public Function USS_Compr(ByRef Press As Double) As Double
        With Permeability_USS
            ' Returns the ratio USS_dRhodP / USS_Rho: 1/Press for a gas, and a
            ' pressure-independent constant for a liquid.
            Select Case PermFluid.Type_Fluid
                Case "gas"
                    USS_Compr = 1 / Press

                Case "liquid"
                    USS_Compr = PermFluid.Compressibility_SI * .P_ref
            End Select
        End With
    End Function

    '=== Calcul de la solution analytique de la pression dans une permeabilite USS
    Function USS_Anal_P(ByRef XOld As Double, ByRef Extremite As String) As Double
        Dim P As Double
        Dim X As Double

        Dim Ind As Integer
        ' The shared Indice is saved here and restored at the end, because each branch overwrites
        ' it to choose what Calcul_Analytical evaluates: 6 + K_Out, 6 + K_In, or 14 for "Dp".
        Ind = Indice

        With Permeability_USS
            Select Case Extremite

                Case "outlet"
                    Indice = 6 + .K_Out
                    ' XOld is scaled by Tps_Ref and passed through GEN_Calcul_XAdim before the
                    ' evaluation.
                    X = XOld * .Tps_Ref
                    Calcul_Analytical(GEN_Calcul_XAdim(X), P, False)

                Case "inlet"
                    Indice = 6 + .K_In
                    X = XOld * .Tps_Ref
                    Calcul_Analytical(GEN_Calcul_XAdim(X), P, False)

                Case "Dp"
                    Indice = 14
                    X = XOld * .Tps_Ref
                    Calcul_Analytical(GEN_Calcul_XAdim(X), P, False)

            End Select
            ' The value left in P is divided by P_ref. An Extremite other than the three cases
            ' leaves P at 0, so 0 is returned.
            USS_Anal_P = P / .P_ref
        End With

        Indice = Ind

    End Function

    ''' <summary>
    ''' Gas-only compressibility, the same as the gas branch of USS_Compr.
    ''' </summary>
    Public Function USS_ComprG(ByRef Press As Double) As Double
        USS_ComprG = 1 / Press
    End Function

    '************************************************************************************
    '*                         Calcul de la correlation de Klinkenberg                   *
    '************************************************************************************
    Public Sub Klinkenberg_correlation_calcul(Optional ByRef NoMesg As Boolean = False)

        ' b is the number of correlations solved: 2 when no positive porosity is given, and 3
        ' otherwise.
        Dim b As Integer

        Dim i As Integer
        Dim Erreur_Rel As Double
        Dim F As Double
        Dim FPrim As Double
        Dim Eps As Double
        Dim tt As Double
        Dim Delta_P As Double

        ' Coefficients of the power laws b = K_Correl(i) * KInf^b_Correl(i). Index 0 is unused and
        ' entry 4 is computed after the loop.
        Dim K_Correl(4) As Double
        Dim b_Correl(4) As Double

        With Klinken_Correl

            ' Convergence threshold on the size of the Newton step in F.
            Eps = 0.0000000001

            K_Correl(1) = 0.86
            b_Correl(1) = -0.33

            K_Correl(2) = 0.11
            b_Correl(2) = -0.39

            ' Kg_SI and P_SI must both be positive. Otherwise nothing is computed, and a message
            ' is shown unless NoMesg is set.
            If (.Kg_SI <= 0) Then
                If Not NoMesg Then MsgBox("Please give a gas permeability value.")
            ElseIf .P_SI <= 0 Then
                If Not NoMesg Then MsgBox("Please give a pressure value.")
            Else

                If .Phi_SI <= 0 Then
                    b = 2
                Else
                    b = 3
                    b_Correl(3) = -0.53
                    ' The factor of the third correlation depends on porosity, so that correlation
                    ' is only built when Phi_SI is positive.
                    K_Correl(3) = 0.00106 / (.Phi_SI) ^ b_Correl(3)
                End If

                For i = 1 To b

                    Erreur_Rel = 1

                    ' Let F = KInf/Kg and e = b_Correl(i). Then Kg = KInf*(1 + b/P) together with
                    ' b = K*KInf^e becomes 1 = F + FPrim*F^(e+1), where FPrim = K*Kg^e/P. F starts
                    ' at 1/(1 + b/P), with b evaluated at Kg.
                    .b_SI(i) = K_Correl(i) * .Kg_SI ^ b_Correl(i)
                    F = 1 / (1 + .b_SI(i) / .P_SI)
                    FPrim = (K_Correl(i) / .P_SI * .Kg_SI ^ b_Correl(i))
                    While Math.Abs(Erreur_Rel) > Eps

                        ' Newton step on tt(F) = FPrim*F^(e+1) + F - 1, whose derivative is
                        ' Delta_P. The loop ends once a step is no larger than Eps.
                        tt = FPrim * F ^ (b_Correl(i) + 1) + F - 1
                        Delta_P = FPrim * (b_Correl(i) + 1) * F ^ b_Correl(i) + 1
                        Erreur_Rel = tt / Delta_P

                        ' F must stay positive for the power F^e. A step that would make it zero
                        ' or negative halves F instead, while the stop test still uses the Newton
                        ' step.
                        If F - Erreur_Rel > 0 Then
                            F = F - Erreur_Rel
                        Else
                            F = F / 2
                        End If

                    End While

                    ' The converged ratio gives the intrinsic permeability, and b is recomputed
                    ' from it so the pair matches the correlation at KInf.
                    .KInf_SI(i) = F * .Kg_SI
                    .b_SI(i) = K_Correl(i) * .KInf_SI(i) ^ b_Correl(i)

                Next i

                ' Fourth estimate: KInf comes from a power law of Kg, and b is back-solved from Kg
                ' = KInf*(1 + b/P). The loop has ended with i = b + 1 = 4, so KInf_SI(i) is the
                ' value just set.
                If .Phi_SI > 0 Then
                    .KInf_SI(4) = 5.4057 * .Kg_SI ^ 1.06
                    .b_SI(4) = .P_SI * (.Kg_SI / .KInf_SI(i) - 1)
                End If

                Navigation.Modif = True
            End If
        End With
    End Sub

    '************************************************************************************
    '*                         Proposition de valeurs initiales pour Klinkenberg         *
    '************************************************************************************

    Public Sub Klinkenberg_Correlation_Defaut()

        Dim ii As Short                            'rang de boucle
        Dim j As Short
        Dim P_Min(1) As Double
        Dim P_Max(1) As Double
        Dim P_Moy(1) As Double
        Dim P_Unif As Double


        With GEN_Info
            ' Each case sets the two end means P_Moy(0) and P_Moy(1) and P_Unif. "SS_old" and any
            ' other subcategory set nothing, so the fallbacks below give P_SI = 100000.
            Select Case .SousCategorie
                Case "USS"
                    ' ** Moyennage des differentes pressions unifies amont et aval
                    P_Unif = Permeability_USS.Pressure_SI(0)
                    ' VAR_EditPoints 7 and 8 hold the two end series. The mean of column 2 of
                    ' Values_SI is shifted by Pressure_SI(0), and a series with no points gives
                    ' P_Moy = P_Unif.
                    For ii = 0 To 1
                        If VAR_EditPoints(ii + 7).NbPoints > 0 Then
                            P_Moy(ii) = 0
                            For j = 1 To VAR_EditPoints(ii + 7).NbPoints
                                P_Moy(ii) = P_Moy(ii) + VAR_EditPoints(ii + 7).Values_SI(2, j)
                            Next j
                            P_Moy(ii) = P_Moy(ii) / VAR_EditPoints(ii + 7).NbPoints
                        End If
                        P_Moy(ii) = P_Moy(ii) + P_Unif
                    Next ii

                Case "SS"
                    With Permeability

                        P_Unif = .Data_Patm_SI(1) - .Data_Patm_Offset_SI
                        ' ** Moyennage des differentes pressions unifies interpolees amont et aval
                        '    et calcul de la pression moyenne sur toute la permeabilite SS
                        ii = 1
                        ' A point's mean pressure is the Patm value plus the average of the Pin
                        ' and Pout values, each corrected by its offset. The lowest and highest
                        ' over all points are tracked, starting from point 1.
                        P_Min(0) = (.Data_Patm_SI(ii) - .Data_Patm_Offset_SI) _
                             + 0.5 * (.Data_Pin_SI(ii) + .Data_Pout_SI(ii) _
                                    - .Data_Pin_Offset_SI - .Data_Pout_Offset_SI)
                        P_Max(0) = P_Min(0)
                        For ii = 2 To .Number_Of_Points
                            Dim t As Double
                            t = (.Data_Patm_SI(ii) - .Data_Patm_Offset_SI) _
                             + 0.5 * (.Data_Pin_SI(ii) + .Data_Pout_SI(ii) _
                                    - .Data_Pin_Offset_SI - .Data_Pout_Offset_SI)
                            If t < P_Min(0) Then
                                P_Min(0) = (.Data_Patm_SI(ii) - .Data_Patm_Offset_SI) _
                             + 0.5 * (.Data_Pin_SI(ii) + .Data_Pout_SI(ii) _
                                    - .Data_Pin_Offset_SI - .Data_Pout_Offset_SI)
                            ElseIf t > P_Max(0) Then
                                P_Max(0) = (.Data_Patm_SI(ii) - .Data_Patm_Offset_SI) _
                             + 0.5 * (.Data_Pin_SI(ii) + .Data_Pout_SI(ii) _
                                    - .Data_Pin_Offset_SI - .Data_Pout_Offset_SI)
                            End If
                        Next ii

                        ' Midpoint of the range, shared by both ends; for example, extremes of
                        ' 1.0E5 and 2.0E5 give 1.5E5.
                        P_Moy(0) = 0.5 * (P_Min(0) + P_Max(0))
                        P_Moy(1) = P_Moy(0)
                    End With
                Case "SS_old"
            End Select


            ' When no reference pressure was found, 100000 is used instead.
            If P_Unif = 0 Then P_Unif = 100000

            '  ** Pression moyenne avec exclusion si les valeurs sont negatives
            '     sinon elle prend P_Unif
            If (P_Moy(0) + P_Moy(1)) > 0 Then
                ' A non-positive sum of the two means falls back to P_Unif.
                Klinken_Correl.P_SI = 0.5 * (P_Moy(0) + P_Moy(1))
            Else
                Klinken_Correl.P_SI = P_Unif
            End If

            ' ** Valeur de Kg corrige par b s'il y a lieu
            With Permeability
                ' When Klinkenberg is on, the stored K is converted to the gas value at P_SI: K =
                ' 1, b = 0.5 and P_SI = 1 give Kg = 1.5.
                If .Klinkenberg Then
                    Klinken_Correl.Kg_SI = .K_SI * (1 + .b_SI / Klinken_Correl.P_SI)
                Else
                    Klinken_Correl.Kg_SI = .K_SI
                End If
            End With

            Klinken_Correl.Phi_SI = Sample.Porosity_SI

            With Klinken_Correl
                .Kg_U = Permeability.K_U                       'Units : correcting parameters (b for serie ss, k and b for others)
                .P_U = Permeability.b_U                        'initial value We go back to default units for correction
                .Kg_F = Permeability.K_Initial_F               'to fix displayed values for correctin parameters
                .P_F = Permeability.b_Initial_F

                ' Each correlation slot from 0 to NbCorr gets the same display settings for KInf
                ' and b.
                For j = 0 To .NbCorr               'idem
                    .KInf_F(j) = .Kg_F
                    .b_F(j) = .P_F
                Next j
            End With

        End With
    End Sub

End Module
