' Advances a one-dimensional two-phase column model by one semi-implicit time step.
' SemiImplicit_Resolution refreshes saturation-dependent parameters and face transmissibilities,
' reads the time-dependent inputs and applies boundary conditions. It then solves one banded
' linear system for a pressure increment and a saturation increment in each cell. All routines
' share the TPF_Simul state (Tab_Profil for cells, Vect_Entree and Vect_Sortie for the inlet and
' outlet faces, rows 18 and 31 holding the step's starting saturation and pressure, rows 19 and 11
' the new ones) plus the module fields below. If the largest saturation increment is too large,
' the step is shortened and solved once more from the same starting state; face saturations, flows
' and the inlet pressure are then derived, and the new values are copied over the old ones.
Option Compare Text
Module TPF_Simul_SemiImplicit
    ''' <summary>
    ''' Outlet saturation switch set by SemiImplicit_CL: 1 holds the outlet-face saturation constant
    ''' during the solve (its known change goes to the right-hand side), 0 lets it follow the last
    ''' cell by extrapolation; SemiImplicit_Parametres_S reads it before SemiImplicit_CL runs, so
    ''' there it still holds the previous step's value.
    ''' </summary>
    Dim CL_Sat As Double
    ''' <summary>
    ''' 0/1 inlet weights set by SemiImplicit_CL: Qn_IN and Qr_IN keep the first cell's inlet-face
    ''' flux terms of each phase, Pn_In adds an imposed inlet-pressure change to the right-hand
    ''' side, Qtot_IN adds an imposed inlet flow; Rn_In and Rr_IN, when 1, replace that phase's
    ''' inlet transmissibility by Resistance_In.
    ''' </summary>
    Dim Qr_IN, Qn_IN, Qtot_IN, Pn_In, Pr_IN, Rn_In, Rr_IN As Double
    ''' <summary>
    ''' Outlet counterparts of Rn_In and Rr_IN; SemiImplicit_Transmissibilities reads all four flags
    ''' before SemiImplicit_CL resets them, so each step uses the flags left by the previous step,
    ''' and zero on the very first one.
    ''' </summary>
    Dim Rn_Out, Rr_Out As Double
    ''' <summary>
    ''' Banded Jacobian with 2*Nb_Mailles rows (odd row 2i-1 for the pressure equation of cell i,
    ''' even row 2i for its saturation equation) and seven band columns; column 4 is the diagonal,
    ''' so column c of row r multiplies unknown r+c-4.
    ''' </summary>
    Dim Jacob(,) As Double
    ''' <summary>
    ''' Band LU factors of Jacob, resized together with it in SemiImplicit_Resolution.
    ''' </summary>
    Dim Mat_LU(,) As Double
    Dim VectX() As Double ' vecteur solution
    Dim VectF() As Double 'vecteur second membre resultante
    ''' <summary>
    ''' Sets the boundary flags and face values for the coming solve. Flags use -CInt(condition),
    ''' which is 1 when the condition holds because CInt(True) is -1 in Visual Basic, else 0. For
    ''' SL_r, Qn0Pr, E_Qn0Pr and E_QnPr the imposed pressure is stored in row 11 plus the face's row
    ''' 9, so SemiImplicit_Pr_PINcalcule, which takes row 12 = row 11 - row 9, gets back the imposed
    ''' external pressure.
    ''' </summary>
    Private Sub SemiImplicit_CL()

        ' The four resistance flags start at 0 on every call; only the matching case below may
        ' raise one of them to 1.
        Rn_In = 0
        Rr_IN = 0
        Rn_Out = 0
        Rr_Out = 0

        With TPF_Simul
            ' With Pc_Nul the outlet saturation is held constant and Breakthrough is latched; the
            ' outlet-type cases below may still set CL_Sat again.
            If .Pc_Nul Then
                CL_Sat = 0
                .Breakthrough = True
            End If

            ' In the centri experiment the outlet saturation is always held constant, and the
            ' resistance flag of the outlet's pressure-imposed phase is raised when Resistance_Out
            ' is positive.
            If TPF_flow.ExperimentType = "centri" Then
                CL_Sat = 1
                Select Case .Sortie_Type
                    Case "SL_n"
                        .Vect_Sortie(22) = 0
                        .Vect_Sortie(11) = .Pexterne_Out_Impose
                        Rn_Out = -CInt(.Resistance_Out > 0)
                    Case "SL_r"
                        .Vect_Sortie(23) = 0
                        .Vect_Sortie(11) = .Pexterne_Out_Impose + .Vect_Sortie(9)
                        Rr_Out = -CInt(.Resistance_Out > 0)
                End Select
            Else
                ' Outside centri, before Breakthrough the SL cases cut the other phase's outlet
                ' transmissibility and its row 13 or 14 entry; after it they hold the outlet
                ' saturation constant instead.
                .Pexterne_Out_Calcule = .Pexterne_Out_Impose
                Select Case .Sortie_Type
                    Case "SL_n"
                        .Vect_Sortie(11) = .Pexterne_Out_Impose
                        If .Breakthrough = False Then
                            .Vect_Sortie(23) = 0
                            .Vect_Sortie(14) = 0
                        Else
                            CL_Sat = 1
                        End If
                    Case "SL_r"
                        .Vect_Sortie(11) = .Pexterne_Out_Impose + .Vect_Sortie(9)
                        If .Breakthrough = False Then
                            .Vect_Sortie(22) = 0
                            .Vect_Sortie(13) = 0
                        Else
                            CL_Sat = 1
                        End If
                    ' Qn0Pr and PnQr0 cut one phase at the outlet regardless of Breakthrough and
                    ' let the outlet saturation follow the last cell (CL_Sat = 0).
                    Case "Qn0Pr"   'on impose Qnum=0
                        .Vect_Sortie(11) = .Pexterne_Out_Impose + .Vect_Sortie(9)
                        .Vect_Sortie(22) = 0
                        .Vect_Sortie(13) = 0
                        CL_Sat = 0
                        Rr_Out = -CInt(.Resistance_Out > 0)
                    Case "PnQr0"   'on impose Pr=f(PIN,Prolonger) et Prnum=0
                        .Vect_Sortie(11) = .Pexterne_Out_Impose
                        .Vect_Sortie(23) = 0
                        .Vect_Sortie(14) = 0
                        CL_Sat = 0
                        Rn_Out = -CInt(.Resistance_Out > 0)
                End Select
            End If

            ' An imposed inlet pressure sets Pn_In = 1, an imposed flow sets Qtot_IN = 1, and a
            ' phase whose inlet transmissibility is zeroed here gets Qn_IN or Qr_IN = 0. Copying
            ' the zeroed inlet values into column 1 of Tab_Profil makes the first cell's left face
            ' see them too.
            Select Case .Entree_Type
                Case "E_PnQr0" 'on impose Pext et Qref=0
                    .Vect_Entree(11) = .Pexterne_In_Impose
                    .Vect_Entree(23) = 0
                    .Vect_Entree(14) = 0
                    .Tab_Profil(23, 1) = .Vect_Entree(23)
                    .Tab_Profil(14, 1) = .Vect_Entree(14)
                    .Pexterne_In_Calcule = .Pexterne_In_Impose
                    Qr_IN = 0
                    Qn_IN = 1
                    Pn_In = 1
                    Qtot_IN = 0
                    Rn_In = -CInt(.Resistance_In > 0)
                Case "E_Qn0Pr"  ' on impose Pext et Qnum=0
                    .Vect_Entree(11) = .Pexterne_In_Impose + .Vect_Entree(9)
                    .Vect_Entree(22) = 0
                    .Vect_Entree(13) = 0
                    .Tab_Profil(22, 1) = .Vect_Entree(22)
                    .Tab_Profil(13, 1) = .Vect_Entree(13)
                    .Pexterne_In_Calcule = .Pexterne_In_Impose
                    Qr_IN = 1
                    Qn_IN = 0
                    Pn_In = 1
                    Qtot_IN = 0
                    Rr_IN = -CInt(.Resistance_In > 0)
                ' E_QnQr0 and E_Qn0Qr assign only three of the four flags; the unassigned one
                ' (Qn_IN or Qr_IN respectively) keeps its value from the previous call.
                Case "E_QnQr0" 'on impose Qtot = Qtot(t) et Qref=0
                    Qr_IN = 0
                    Pn_In = 0
                    Qtot_IN = 1
                    .Vect_Entree(23) = 0
                    .Vect_Entree(14) = 0
                    .Tab_Profil(23, 1) = .Vect_Entree(23)
                    .Tab_Profil(14, 1) = .Vect_Entree(14)
                    Rn_In = -CInt(.Resistance_In > 0)
                Case "E_Qn0Qr" 'on impose Qtot = Qtot(t) et Qnum=0
                    Qn_IN = 0
                    Pn_In = 0
                    Qtot_IN = 1
                    .Vect_Entree(22) = 0
                    .Vect_Entree(13) = 0
                    .Tab_Profil(22, 1) = .Vect_Entree(22)
                    .Tab_Profil(13, 1) = .Vect_Entree(13)
                    Rr_IN = -CInt(.Resistance_In > 0)
                Case "E_QnQr"  'on impose Qtot = Qtot(t)
                    Qr_IN = 0
                    Qn_IN = 0
                    Pn_In = 0
                    Qtot_IN = 1
                ' E_Qn0Qr0 zeroes both inlet transmissibilities and all inlet flags, so in this
                ' step's solve the first cell receives nothing through its inlet face.
                Case "E_Qn0Qr0"
                    Qr_IN = 0
                    Qn_IN = 0
                    Pn_In = 0
                    Qtot_IN = 0
                    .Vect_Entree(23) = 0
                    .Vect_Entree(14) = 0
                    .Tab_Profil(23, 1) = .Vect_Entree(23)
                    .Tab_Profil(14, 1) = .Vect_Entree(14)
                    .Vect_Entree(22) = 0
                    .Vect_Entree(13) = 0
                    .Tab_Profil(22, 1) = .Vect_Entree(22)
                    .Tab_Profil(13, 1) = .Vect_Entree(13)
                ' E_PnQr and E_QnPr combine an imposed pressure for one phase with an imposed
                ' flow: Pn_In and Qtot_IN are both 1, and the (1 - Qn_IN) and (1 - Qr_IN) factors
                ' in SemiImplicit_Pression_Sat pick the flow of the phase whose flag is 0.
                Case "E_PnQr" 'on impose pext et l'entrée de debit total
                    Qn_IN = 1
                    Qr_IN = 0
                    Pn_In = 1
                    Qtot_IN = 1
                    .Vect_Entree(11) = .Pexterne_In_Impose
                Case "E_QnPr" 'on impose pext et l'entrée de debit total
                    Qn_IN = 0
                    Qr_IN = 1
                    Pn_In = 1
                    Qtot_IN = 1
                    .Vect_Entree(11) = .Pexterne_In_Impose + .Vect_Entree(9)
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Compares VarSat_Max, the largest saturation increment of the last solve, with
    ''' Delta_Sat_Maille. Ratios above 1.5 shorten Dt_Courant by the ratio and request a restart
    ''' through Flag_Restart; ratios below 1/1.5 only propose a larger next step in Dt_Ajuste;
    ''' ratios in between keep the step. Flag_Restart is only ever set to True here, never cleared.
    ''' </summary>
    Private Sub SemiImplicit_Gestion_Dt_DSMax(ByRef Flag_Restart As Boolean)

        'verification du pas d'espace
        Const FacteurMaxForSemi = 1.5
        Const FacteurMinForSemi = 1 / 1.5
        Dim FacteurChangementDt As Double

        With TPF_Simul
            ' Example: VarSat_Max = 0.03 and Delta_Sat_Maille = 0.01 give a factor of 3, so a step
            ' of 0.9 becomes 0.3; a factor of 0.5 instead proposes twice the current step.
            ' Delta_Sat_Maille must be non-zero.
            FacteurChangementDt = .VarSat_Max / .Delta_Sat_Maille
            '2 : diminution du pas
            If FacteurChangementDt > FacteurMaxForSemi Then
                .Code_Debug = 1
                .Dt_Ajuste = .Dt_Courant / FacteurChangementDt
                .Dt_Courant = .Dt_Ajuste
                ' The shortened step is capped at Dt_Target, and Navigation.Flag_Simul_Adjust
                ' records whether it reached that target.
                If .Dt_Courant >= .Dt_Target Then
                    .Dt_Courant = .Dt_Target
                    Navigation.Flag_Simul_Adjust = True
                ElseIf .Dt_Courant < .Dt_Target Then
                    Navigation.Flag_Simul_Adjust = False
                End If
                If .Dt_Ajuste > .Dt_Target Then .Dt_Ajuste = .Dt_Target
                Flag_Restart = True
                '3: augmentation du pas
            ElseIf FacteurChangementDt < FacteurMinForSemi Then
                ' A zero VarSat_Max would make the factor zero; the floor keeps the division
                ' finite, and the Dt_Max and Dt_Target caps then bound the proposed step.
                If FacteurChangementDt < 0.0000000001 Then FacteurChangementDt = 0.0000000001
                .Dt_Ajuste = .Dt_Courant / FacteurChangementDt
                .Code_Debug = 2
                If .Dt_Ajuste > .Dt_Max Then .Dt_Ajuste = .Dt_Max
                If .Dt_Ajuste > .Dt_Target Then
                    .Dt_Ajuste = .Dt_Target
                End If
            Else
                ' Inside the band the proposal is the current step, still capped at Dt_Target.
                .Dt_Ajuste = .Dt_Courant
                If .Dt_Ajuste > .Dt_Target Then
                    .Dt_Ajuste = .Dt_Target
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Loads the boundary inputs for Temps_Courant_Simul, which the caller has already advanced to
    ''' t+dt, from the Vect_Input_Time_* tables. The time is scaled by ReferenceTime /
    ''' Duration_Cor_SI and capped at 1 before being passed to Calcul_Analytical; TimeCell as it
    ''' stands after the call, rounded by CInt (halves go to the even integer), selects table entry
    ''' ib.
    ''' </summary>
    Private Sub SemiImplicit_Input_Temps()

        Dim ib As Integer
        Dim Num_RUN As Double
        Dim Temps As Double, TimeCell As Double
        Dim Debit As Double
        Dim Pref, PnRef As Double
        Dim i As Integer

        With TPF_Simul
            Temps = .Temps_Courant_Simul * TwoPhaseFlow.ReferenceTime / TPF_Defaut.TPF_Simul.Duration_Cor_SI
            If Temps > 1 Then Temps = 1


            Indice = 64
            Call Calcul_Analytical(Temps, TimeCell, Num_RUN)
            ib = CInt(TimeCell)

            ' A rounded index of 0 becomes 1, and any index beyond BT_Courant *
            ' Vect_Input_Time_Nb_par_BT is cut to that product, e.g. 2 * 50 = 100.
            If ib = 0 Then
                ib = 1
            ElseIf ib > .BT_Courant * .Vect_Input_Time_Nb_par_BT Then
                ib = .BT_Courant * .Vect_Input_Time_Nb_par_BT
            End If

            '***Entree
            'affectation de PIN et Qtot_IN
            '*********************************************valeurs correspondante du tableau des valeurs a lire   

            .Pexterne_Out_Impose = .Vect_Input_Time_Pext_Out(ib)

            ' Each inlet type reads only what it imposes: the external inlet pressure, the inlet
            ' face flows (Vect_Entree rows 20 and 21), and Q_Total_t as the sum of the imposed
            ' flows. An unknown type shows a message and returns early, so the centri update below
            ' is skipped.
            Select Case .Entree_Type
                Case "E_PnQr"
                    .Vect_Entree(21) = .Vect_Input_Time_QRef_In(ib)
                    .Pexterne_In_Impose = .Vect_Input_Time_Pext_In(ib)
                Case "E_QnPr"
                    .Vect_Entree(20) = .Vect_Input_Time_QNonRef_In(ib)
                    .Pexterne_In_Impose = .Vect_Input_Time_Pext_In(ib)
                Case "E_PnQr0"
                    .Pexterne_In_Impose = .Vect_Input_Time_Pext_In(ib)
                Case "E_Qn0Pr"
                    .Pexterne_In_Impose = .Vect_Input_Time_Pext_In(ib)
                    .Vect_Entree(20) = 0
                Case "E_QnQr0"
                    .Vect_Entree(20) = .Vect_Input_Time_QNonRef_In(ib)
                    .Vect_Entree(21) = 0
                    .Q_Total_t = .Vect_Input_Time_QNonRef_In(ib)
                Case "E_Qn0Qr"
                    .Vect_Entree(20) = 0
                    .Vect_Entree(21) = .Vect_Input_Time_QRef_In(ib)
                    .Q_Total_t = .Vect_Input_Time_QRef_In(ib)
                Case "E_QnQr"
                    .Vect_Entree(20) = .Vect_Input_Time_QNonRef_In(ib)
                    .Vect_Entree(21) = .Vect_Input_Time_QRef_In(ib)
                    .Q_Total_t = .Vect_Input_Time_QNonRef_In(ib) + .Vect_Input_Time_QRef_In(ib)
                Case "E_Qn0Qr0"
                    .Vect_Entree(20) = 0
                    .Q_Total_t = 0
                Case Else
                    MsgBox("error in Commun_input_Temps,  inputType not defined")
                    Exit Sub
            End Select

            ' For centri, rows 5 and 6 of every cell and of both faces are rebuilt as row 36
            ' scaled by the NonRef and Ref potentials of entry ib; SemiImplicit_Pression_Sat reads
            ' rows 5 and 6 in its face driving terms.
            If TPF_flow.ExperimentType = "centri" Then

                Pref = .Vect_Input_Time_Potential_Ref(ib)
                PnRef = .Vect_Input_Time_Potential_NonRef(ib)

                For i = 1 To .Nb_Mailles
                    Debit = .Tab_Profil(36, i)
                    .Tab_Profil(5, i) = PnRef * Debit
                    .Tab_Profil(6, i) = Pref * Debit
                Next

                .Vect_Entree(5) = PnRef * .Vect_Entree(36) 'normal vcefCoef
                .Vect_Entree(6) = Pref * .Vect_Entree(36) 'coefref

                .Vect_Sortie(5) = PnRef * .Vect_Sortie(36)
                .Vect_Sortie(6) = Pref * .Vect_Sortie(36)
            End If

        End With
    End Sub
    ''' <summary>
    ''' Turns the new state into the starting state of the next step: Q_Total_t_plus into Q_Total_t,
    ''' saturation row 19 into row 18 and pressure row 11 into row 31, on the inlet face, every cell
    ''' and the outlet face. It must run after SemiImplicit_Qin_Qout_dP, which needs the difference
    ''' between rows 19 and 18.
    ''' </summary>
    Private Sub SemiImplicit_Mise_A_Jour_Vect() 'simple affectation as soon as Newton converge

        With TPF_Simul
            Dim i As Integer
            .Q_Total_t = .Q_Total_t_plus

            .Vect_Entree(18) = .Vect_Entree(19)
            For i = 1 To .Nb_Mailles
                .Tab_Profil(18, i) = .Tab_Profil(19, i)
            Next
            .Vect_Sortie(18) = .Vect_Sortie(19)

            .Vect_Entree(31) = .Vect_Entree(11)
            For i = 1 To .Nb_Mailles
                .Tab_Profil(31, i) = .Tab_Profil(11, i)
            Next
            .Vect_Sortie(31) = .Vect_Sortie(11)
        End With
    End Sub
    ''' <summary>
    ''' Refreshes the saturation-dependent rows used by the solve by calling
    ''' FullyImplicit_Calcul_Table, with rows 9, 7, 8, 30, 13 and 14 in that order, for the inlet
    ''' face (with its starting saturation, row 18), each cell and the outlet face (with row 19). It
    ''' then turns row 9 into the gradient row 10.
    ''' </summary>
    Private Sub SemiImplicit_Parametres_S()
        'calcul des parametres pour differents Saturation !
        Dim j As Integer

        With TPF_Simul

            FullyImplicit_Calcul_Table(.Vect_Entree(18), .Vect_Entree(9), .Vect_Entree(7), .Vect_Entree(8), .Vect_Entree(30), .Vect_Entree(13), .Vect_Entree(14))
            ' The inlet row 7 or row 8 of the phase that the inlet type feeds is kept at least
            ' 0.001, so the inlet transmissibility that SemiImplicit_Transmissibilities builds
            ' from it does not vanish for that phase.
            Select Case .Entree_Type
                Case "E_PnQr0", "E_QnQr0", "E_PnQr" 'Ln cst
                    If .Vect_Entree(7) < 0.001 Then .Vect_Entree(7) = 0.001
                Case "E_PrQn0", "E_QrQn0", "E_Qn0Pr", "E_Qn0Qr", "E_QnPr"
                    If .Vect_Entree(8) < 0.001 Then .Vect_Entree(8) = 0.001
                Case "E_QnQr", "E_Qn0Qr0"
                    'calcul impose
            End Select

            'calcul des parametres sur toutes les mailles !
            For j = 1 To .Nb_Mailles
                FullyImplicit_Calcul_Table(.Tab_Profil(19, j), .Tab_Profil(9, j), .Tab_Profil(7, j), .Tab_Profil(8, j), .Tab_Profil(30, j), .Tab_Profil(13, j), .Tab_Profil(14, j))
            Next

            'Make sure that Sw>0 with l >0 (in case we use a hysteresis cycle)
            FullyImplicit_Calcul_Table(.Vect_Sortie(19), .Vect_Sortie(9), .Vect_Sortie(7), .Vect_Sortie(8), .Vect_Sortie(30), .Vect_Sortie(13), .Vect_Sortie(14))

            ' With Breakthrough or a constant outlet saturation the outlet row 9 is zeroed, which
            ' also sets its term in the outlet gradient below to zero.
            If .Breakthrough Or CL_Sat = 1 Then .Vect_Sortie(9) = 0

            'Debut : difference entre la viscosite de l'eau et de l'air  id=normal; ir=reference --> Courant normal
            '              - pour le cas flowGeometry='cylindrical'

            If .Pc_Nul Then
                ' With Pc_Nul only the cells' row 10 is cleared; Vect_Entree(10) and
                ' Vect_Sortie(10) keep their earlier values.
                For j = 1 To .Nb_Mailles
                    .Tab_Profil(10, j) = 0
                Next

            Else

                ' The Heterogeneity cases rescale row 9 before the gradient is taken. PorousPlate
                ' blends it with row 39 using row 38 as weight: row 38 = 0.25, row 9 = 2 and row
                ' 39 = 6 give 0.25*2 + 0.75*6 = 5. composite and profiles scale it by row 39 / row
                ' 38, which needs a non-zero row 38; other values leave row 9 unchanged.
                Select Case .Heterogeneity
                    'cas particulier (plaque poreuse): 
                    ' remplacer  Lnn (lengthPath type) par N la perméabilité de la plaque 
                    ' en prenant en compte sur cette longueur, 
                    ' pour une maille donnée sur cette plaque :
                    '           Lnn = épaisseur de la plaque
                    '           LnCenter = Lnn '/ 2
                    ' cette simplification permet d’avoir :
                    ' DP = VitCap. ( mu_r / N + mu_n / N' + 1/2 (mu_r/N - mu_n/N') Epaisseur_Plaque )
                    ' On en déduit la vitesse capillaire via une extrapolation linéaire 
                    ' pour en déduire la vitesse capillaire sur la face de la maille "tunnel" (qui n’est pas la plaque elle-même)

                    Case "PorousPlate"
                        .Vect_Entree(9) = .Vect_Entree(38) * .Vect_Entree(9) + (1 - .Vect_Entree(38)) * .Vect_Entree(39)
                        For j = 1 To .Nb_Mailles
                            .Tab_Profil(9, j) = .Tab_Profil(38, j) * .Tab_Profil(9, j) + (1 - .Tab_Profil(38, j)) * .Tab_Profil(39, j)
                        Next
                        .Vect_Sortie(9) = .Vect_Sortie(38) * .Vect_Sortie(9) + (1 - .Vect_Sortie(38)) * .Vect_Sortie(39)

                    Case "composite", "profiles"
                        .Vect_Entree(9) = (.Vect_Entree(9) * (.Vect_Entree(39) / .Vect_Entree(38)))
                        For j = 1 To .Nb_Mailles
                            .Tab_Profil(9, j) = (.Tab_Profil(9, j) * (.Tab_Profil(39, j) / .Tab_Profil(38, j)))
                        Next
                        .Vect_Sortie(9) = .Vect_Sortie(9) * (.Vect_Sortie(39) / .Vect_Sortie(38))
                End Select
                ' Row 10 is a one-sided difference: cell 1 against the inlet face over row 3, cell
                ' j against cell j-1 over row 3 of cell j, and the outlet against the last cell
                ' over row 4; the inlet copies cell 1's value. Row 9 = 1.0 at the inlet and 1.4 in
                ' cell 1 with row 3 = 0.2 give (1.4 - 1.0) / 0.2 = 2.
                .Tab_Profil(10, 1) = (.Tab_Profil(9, 1) - .Vect_Entree(9)) / .Tab_Profil(3, 1)
                .Vect_Entree(10) = .Tab_Profil(10, 1)
                For j = 2 To .Nb_Mailles
                    .Tab_Profil(10, j) = (.Tab_Profil(9, j) - .Tab_Profil(9, j - 1)) / .Tab_Profil(3, j)
                Next
                j = .Nb_Mailles
                .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, j)) / .Tab_Profil(4, j)
                'Fin : difference entre la viscosite de l'eau et de l'air  id=normal; ir=reference --> Courant normal
            End If
        End With
    End Sub
    ''' <summary>
    ''' Derives face pressures and the external pressures reported for the step. For inlet types
    ''' without an imposed pressure, the inlet row 11 is extrapolated from cell 1 using the inlet
    ''' gradient row 17 that SemiImplicit_Qin_Qout_dP has just set; row 12 is row 11 minus row 9 on
    ''' every face and cell.
    ''' </summary>
    Private Sub SemiImplicit_Pr_PINcalcule()

        'Debut appel des valeurs soit a l'entree soit imposees par dichotomie; PIN calcul
        Dim i As Integer

        'debut calcul de Pext sortie
        'calcul de Pext si ecoulement sortie impose
        '*************************************************************************************
        With TPF_Simul
            .Pexterne_Out_Calcule = .Pexterne_Out_Impose
            'fin calcul de Pext sortie

            'calcul de Pext si ecoulement entree impose
            '****************************************************************************************
            Select Case .Entree_Type
                Case "E_PnQr0", "E_Qn0Pr", "E_PnQr0", "E_Qn0Pr", "E_PnQr", "E_QnPr"
                Case Else
                    ' Example: cell 1 row 11 = 10, row 3 = 0.5 and inlet row 17 = 2 give an inlet
                    ' row 11 of 10 - 0.5*2 = 9.
                    .Vect_Entree(11) = .Tab_Profil(11, 1) - .Tab_Profil(3, 1) * .Vect_Entree(17)
            End Select

            .Vect_Entree(12) = .Vect_Entree(11) - .Vect_Entree(9)
            For i = 1 To .Nb_Mailles
                .Tab_Profil(12, i) = .Tab_Profil(11, i) - .Tab_Profil(9, i)
            Next i
            .Vect_Sortie(12) = .Vect_Sortie(11) - .Vect_Sortie(9)

            ' The reported inlet pressure is the imposed one for pressure-imposed types, row 11
            ' for E_QnQr0, row 12 for E_Qn0Qr, and otherwise the larger of rows 11 and 12.
            Select Case .Entree_Type
                Case "E_PnQr0", "E_Qn0Pr", "E_PnQr0", "E_Qn0Pr", "E_PnQr", "E_QnPr"
                    .Pexterne_In_Calcule = .Pexterne_In_Impose
                Case "E_QnQr0"
                    .Pexterne_In_Calcule = .Vect_Entree(11)
                Case "E_Qn0Qr"
                    .Pexterne_In_Calcule = .Vect_Entree(12)
                Case Else
                    .Pexterne_In_Calcule = .Vect_Entree(12)
                    If .Vect_Entree(11) > .Vect_Entree(12) Then
                        .Pexterne_In_Calcule = .Vect_Entree(11)
                    End If
            End Select
        End With
        'fin calcul de Pext 

    End Sub
    ''' <summary>
    ''' Builds and solves the linearised system: unknown 2i-1 is the pressure increment of cell i
    ''' over row 31, unknown 2i its saturation increment over row 18. The saturation equation
    ''' carries the accumulation term row 2 * row 35 / Dt_Courant on its diagonal, so Dt_Courant
    ''' must be non-zero. Left (A) and right (B) face driving terms combine rows 5 and 17 with row
    ''' 22, or rows 6, 17 and 10 with row 23. The first-cell block reads cell 2 and the last-cell
    ''' block cell Nb_Mailles - 1, so both rely on at least two cells.
    ''' </summary>
    Private Sub SemiImplicit_Pression_Sat(Optional ByRef error_Renamed As Double = 0)
        Dim i As Integer
        Dim AcapillTITI(), ApressTITI(), BcapillTITI(), BpressTITI() As Double
        With TPF_Simul
            ReDim AcapillTITI(.Nb_Mailles)
            ReDim BcapillTITI(.Nb_Mailles)
            ReDim ApressTITI(.Nb_Mailles)
            ReDim BpressTITI(.Nb_Mailles)


            'calcul du systeme de Jacobien tridiagoinal


            i = 1
            ' At the first cell the left-face driving terms are weighted by Qn_IN and Qr_IN, so a
            ' phase not admitted at the inlet contributes no inlet flux.
            AcapillTITI(i) = Qn_IN * (.Tab_Profil(5, i) - .Tab_Profil(17, i))
            BcapillTITI(i) = (.Tab_Profil(5, i + 1) - .Tab_Profil(17, i + 1))

            ApressTITI(i) = Qr_IN * (.Tab_Profil(6, i) - .Tab_Profil(17, i) + .Tab_Profil(10, i))
            BpressTITI(i) = (.Tab_Profil(6, i + 1) - .Tab_Profil(17, i + 1) + .Tab_Profil(10, i + 1))

            ' A face term is dropped when its flux, driving term times transmissibility, is below
            ' Eps_Zero_Q; with a non-negative Eps_Zero_Q, fluxes of negative sign are dropped as
            ' well.
            If AcapillTITI(i) * .Tab_Profil(22, i) < TPF_Numerical.Eps_Zero_Q Then AcapillTITI(i) = 0
            If BcapillTITI(i) * .Tab_Profil(22, i + 1) < TPF_Numerical.Eps_Zero_Q Then BcapillTITI(i) = 0
            If ApressTITI(i) * .Tab_Profil(23, i) < TPF_Numerical.Eps_Zero_Q Then ApressTITI(i) = 0
            If BpressTITI(i) * .Tab_Profil(23, i + 1) < TPF_Numerical.Eps_Zero_Q Then BpressTITI(i) = 0

            'The derivative of Capillary velocity is introduced in the matrix inversion verified by cas1 and cas2 with respect to cells dry side (surface or Porous plate) and wet side
            Jacob(2 * i - 1, 2) = -(Qn_IN * .Tab_Profil(22, i) + Qr_IN * .Tab_Profil(23, i)) / .Tab_Profil(3, i) 'N
            Jacob(2 * i - 1, 3) = -(.Tab_Profil(13, i) * AcapillTITI(i) + .Tab_Profil(14, i) * ApressTITI(i) - .Vect_Entree(30) * Qr_IN * .Tab_Profil(23, i) / .Tab_Profil(3, i)) 'sn
            Jacob(2 * i - 1, 4) = ((.Tab_Profil(22, i + 1) + .Tab_Profil(23, i + 1)) / .Tab_Profil(4, i) + (Qn_IN * .Tab_Profil(22, i) + Qr_IN * .Tab_Profil(23, i)) / .Tab_Profil(3, i)) 'N+1
            ' For cell 1, column 3 has no cell unknown to its left and stands for the inlet-face
            ' saturation, which SemiImplicit_Sat_Faces extrapolates as S1 - (S2 - S1) * row3 /
            ' row4. Its coefficient is therefore folded into cell 1's saturation here with factor
            ' (row3 + row4) / row4, and into cell 2's in column 7 with factor -row3 / row4; with
            ' row3 = row4 = 1 the face value is 2*S1 - S2, giving factors 2 and -1.
            Jacob(2 * i - 1, 5) = (.Tab_Profil(13, i + 1) * BcapillTITI(i) + .Tab_Profil(14, i + 1) * BpressTITI(i) - .Tab_Profil(30, i) * (.Tab_Profil(23, i + 1) / .Tab_Profil(4, i) + Qr_IN * .Tab_Profil(23, i) / .Tab_Profil(3, i)) + (.Tab_Profil(3, 1) + .Tab_Profil(4, 1)) / .Tab_Profil(4, 1) * Jacob(2 * i - 1, 3)) 'snn
            Jacob(2 * i - 1, 6) = -(.Tab_Profil(22, i + 1) + .Tab_Profil(23, i + 1)) / .Tab_Profil(4, i) 'n_1
            Jacob(2 * i - 1, 7) = .Tab_Profil(30, i + 1) * .Tab_Profil(23, i + 1) / .Tab_Profil(4, i) - .Tab_Profil(3, i) / .Tab_Profil(4, i) * Jacob(2 * i - 1, 3)

            ' The right-hand side is minus the current flux balance of cell 1. An imposed inlet
            ' pressure moves its known change (row 11 minus row 31) times the column-2 coupling to
            ' this side, and an imposed inlet flow adds the flow of the phase whose Q flag is 0.
            VectF(2 * i - 1) = -(.Tab_Profil(22, i + 1) * BcapillTITI(i) - .Tab_Profil(22, i) * AcapillTITI(i) + .Tab_Profil(23, i + 1) * BpressTITI(i) - .Tab_Profil(23, i) * ApressTITI(i)) - Pn_In * (.Vect_Entree(11) - .Vect_Entree(31)) * Jacob(2 * i - 1, 2) + Qtot_IN * ((1 - Qn_IN) * .Vect_Entree(20) + (1 - Qr_IN) * .Vect_Entree(21))

            Jacob(2 * i, 1) = -Qr_IN * .Tab_Profil(23, i) / .Tab_Profil(3, i)
            Jacob(2 * i, 2) = -(.Tab_Profil(14, i) * ApressTITI(i) - .Vect_Entree(30) * Qr_IN * .Tab_Profil(23, i) / .Tab_Profil(3, i))
            Jacob(2 * i, 3) = .Tab_Profil(23, i + 1) / .Tab_Profil(4, i) + Qr_IN * .Tab_Profil(23, i) / .Tab_Profil(3, i)
            ' The last term folds the inlet-face saturation into cell 1's saturation, as in the
            ' pressure equation.
            Jacob(2 * i, 4) = (.Tab_Profil(2, i) * .Tab_Profil(35, i)) / .Dt_Courant - .Tab_Profil(30, i) * (.Tab_Profil(23, i + 1) / .Tab_Profil(4, i) + Qr_IN * .Tab_Profil(23, i) / .Tab_Profil(3, i)) + .Tab_Profil(14, i + 1) * BpressTITI(i) + (.Tab_Profil(3, 1) + .Tab_Profil(4, 1)) / .Tab_Profil(4, 1) * Jacob(2 * i, 2)
            Jacob(2 * i, 5) = -.Tab_Profil(23, i + 1) / .Tab_Profil(4, i)
            Jacob(2 * i, 6) = .Tab_Profil(30, i + 1) * .Tab_Profil(23, i + 1) / .Tab_Profil(4, i) - .Tab_Profil(3, i) / .Tab_Profil(4, i) * Jacob(2 * i, 2)

            VectF(2 * i) = -(.Tab_Profil(23, i + 1) * BpressTITI(i) - .Tab_Profil(23, i) * ApressTITI(i)) - Pn_In * Jacob(2 * i, 1) * (.Vect_Entree(11) - .Vect_Entree(31)) + Qtot_IN * (1 - Qr_IN) * .Vect_Entree(21)

            ' Interior cells use the same structure without inlet flags or extrapolation terms,
            ' coupling only to the neighbouring cells' pressures and saturations.
            For i = 2 To .Nb_Mailles - 1
                AcapillTITI(i) = (.Tab_Profil(5, i) - .Tab_Profil(17, i))
                BcapillTITI(i) = (.Tab_Profil(5, i + 1) - .Tab_Profil(17, i + 1))

                ApressTITI(i) = (.Tab_Profil(6, i) - .Tab_Profil(17, i) + .Tab_Profil(10, i))
                BpressTITI(i) = (.Tab_Profil(6, i + 1) - .Tab_Profil(17, i + 1) + .Tab_Profil(10, i + 1))

                If AcapillTITI(i) * .Tab_Profil(22, i) < TPF_Numerical.Eps_Zero_Q Then AcapillTITI(i) = 0
                If BcapillTITI(i) * .Tab_Profil(22, i + 1) < TPF_Numerical.Eps_Zero_Q Then BcapillTITI(i) = 0
                If ApressTITI(i) * .Tab_Profil(23, i) < TPF_Numerical.Eps_Zero_Q Then ApressTITI(i) = 0
                If BpressTITI(i) * .Tab_Profil(23, i + 1) < TPF_Numerical.Eps_Zero_Q Then BpressTITI(i) = 0

                Jacob(2 * i - 1, 2) = -(.Tab_Profil(22, i) + .Tab_Profil(23, i)) / .Tab_Profil(3, i) 'N
                Jacob(2 * i - 1, 3) = -(.Tab_Profil(13, i) * AcapillTITI(i) + .Tab_Profil(14, i) * ApressTITI(i) - .Tab_Profil(30, i - 1) * .Tab_Profil(23, i) / .Tab_Profil(3, i)) 'sn
                Jacob(2 * i - 1, 4) = ((.Tab_Profil(22, i + 1) + .Tab_Profil(23, i + 1)) / .Tab_Profil(4, i) + (.Tab_Profil(22, i) + .Tab_Profil(23, i)) / .Tab_Profil(3, i)) 'N+1
                Jacob(2 * i - 1, 5) = (.Tab_Profil(13, i + 1) * BcapillTITI(i) + .Tab_Profil(14, i + 1) * BpressTITI(i) - .Tab_Profil(30, i) * (.Tab_Profil(23, i + 1) / .Tab_Profil(4, i) + .Tab_Profil(23, i) / .Tab_Profil(3, i))) 'sn +1 
                Jacob(2 * i - 1, 6) = -(.Tab_Profil(22, i + 1) + .Tab_Profil(23, i + 1)) / .Tab_Profil(4, i) 'N-1 
                Jacob(2 * i - 1, 7) = (.Tab_Profil(30, i + 1) * .Tab_Profil(23, i + 1) / .Tab_Profil(4, i)) 'sr-1
                VectF(2 * i - 1) = -((.Tab_Profil(22, i + 1) * BcapillTITI(i) - .Tab_Profil(22, i) * AcapillTITI(i)) + (.Tab_Profil(23, i + 1) * BpressTITI(i) - .Tab_Profil(23, i) * ApressTITI(i)))

                Jacob(2 * i, 1) = -.Tab_Profil(23, i) / .Tab_Profil(3, i) 'N-1
                Jacob(2 * i, 2) = -(.Tab_Profil(14, i) * ApressTITI(i) - .Tab_Profil(30, i - 1) * .Tab_Profil(23, i) / .Tab_Profil(3, i)) 'sn-1
                Jacob(2 * i, 3) = .Tab_Profil(23, i + 1) / .Tab_Profil(4, i) + .Tab_Profil(23, i) / .Tab_Profil(3, i)
                Jacob(2 * i, 4) = (.Tab_Profil(2, i) * .Tab_Profil(35, i)) / .Dt_Courant - .Tab_Profil(30, i) * (.Tab_Profil(23, i + 1) / .Tab_Profil(4, i) + .Tab_Profil(23, i) / .Tab_Profil(3, i)) + .Tab_Profil(14, i + 1) * BpressTITI(i)
                Jacob(2 * i, 5) = -.Tab_Profil(23, i + 1) / .Tab_Profil(4, i) 'Nn+1
                Jacob(2 * i, 6) = .Tab_Profil(30, i + 1) * .Tab_Profil(23, i + 1) / .Tab_Profil(4, i) 'sn+1
                VectF(2 * i) = -(.Tab_Profil(23, i + 1) * BpressTITI(i) - .Tab_Profil(23, i) * ApressTITI(i))
            Next i

            'i = Nb_Mailles
            i = .Nb_Mailles

            ' The last cell's right face is the outlet face, so its B terms use Vect_Sortie
            ' values.
            AcapillTITI(i) = .Tab_Profil(5, i) - .Tab_Profil(17, i)
            BcapillTITI(i) = .Vect_Sortie(5) - .Vect_Sortie(17)

            ApressTITI(i) = .Tab_Profil(6, i) - .Tab_Profil(17, i) + .Tab_Profil(10, i)
            BpressTITI(i) = .Vect_Sortie(6) - .Vect_Sortie(17) + .Vect_Sortie(10)

            If AcapillTITI(i) * .Tab_Profil(22, i) < TPF_Numerical.Eps_Zero_Q Then AcapillTITI(i) = 0
            If BcapillTITI(i) * .Vect_Sortie(22) < TPF_Numerical.Eps_Zero_Q Then BcapillTITI(i) = 0
            If ApressTITI(i) * .Tab_Profil(23, i) < TPF_Numerical.Eps_Zero_Q Then ApressTITI(i) = 0
            If BpressTITI(i) * .Vect_Sortie(23) < TPF_Numerical.Eps_Zero_Q Then BpressTITI(i) = 0

            ' Column 7 of the last pressure row and column 6 of the last saturation row have no
            ' cell unknown to the right and stand for the outlet-face saturation. With CL_Sat = 0
            ' that saturation is folded into the last two cells using the extrapolation S_out =
            ' S_n + (S_n - S_n-1) * row4 / row3 of SemiImplicit_Sat_Faces, with factors (row3 +
            ' row4) / row3 and -row4 / row3. With CL_Sat = 1 its known change (outlet row 19 minus
            ' row 18) goes to the right-hand side.
            Jacob(2 * i - 1, 7) = .Vect_Sortie(30) * .Vect_Sortie(23) / .Tab_Profil(4, i) 'sn-1
            Jacob(2 * i - 1, 2) = -(.Tab_Profil(22, i) + .Tab_Profil(23, i)) / .Tab_Profil(3, i) 'Nn-1
            Jacob(2 * i - 1, 3) = -((.Tab_Profil(13, i) * AcapillTITI(i) + .Tab_Profil(14, i) * ApressTITI(i) - .Tab_Profil(30, i - 1) * .Tab_Profil(23, i) / .Tab_Profil(3, i)) + (1 - CL_Sat) * (.Tab_Profil(4, i) / .Tab_Profil(3, i)) * Jacob(2 * i - 1, 7)) 'sn
            Jacob(2 * i - 1, 4) = (.Vect_Sortie(22) + .Vect_Sortie(23)) / .Tab_Profil(4, i) + (.Tab_Profil(22, i) + .Tab_Profil(23, i)) / .Tab_Profil(3, i) 'Nn
            Jacob(2 * i - 1, 5) = (.Vect_Sortie(13) * BcapillTITI(i) + .Vect_Sortie(14) * BpressTITI(i) - .Tab_Profil(30, i) * (.Vect_Sortie(23) / .Tab_Profil(4, i) + .Tab_Profil(23, i) / .Tab_Profil(3, i)) + (1 - CL_Sat) * (.Tab_Profil(3, .Nb_Mailles) + .Tab_Profil(4, .Nb_Mailles)) / .Tab_Profil(3, .Nb_Mailles) * Jacob(2 * i - 1, 7)) 'sn
            Jacob(2 * i - 1, 6) = -(.Vect_Sortie(22) + .Vect_Sortie(23)) / .Tab_Profil(4, i) 'Nn-1
            ' The imposed outlet-pressure change (outlet row 11 minus row 31) times its column
            ' coupling is likewise moved to the right-hand side.
            VectF(2 * i - 1) = -(.Vect_Sortie(22) * BcapillTITI(i) - .Tab_Profil(22, i) * AcapillTITI(i) + .Vect_Sortie(23) * BpressTITI(i) - .Tab_Profil(23, i) * ApressTITI(i)) - (.Vect_Sortie(11) - .Vect_Sortie(31)) * Jacob(2 * i - 1, 6) - CL_Sat * Jacob(2 * i - 1, 7) * (.Vect_Sortie(19) - .Vect_Sortie(18))


            Jacob(2 * i, 6) = .Vect_Sortie(30) * .Vect_Sortie(23) / .Tab_Profil(4, i)
            Jacob(2 * i, 1) = -.Tab_Profil(23, i) / .Tab_Profil(3, i)
            Jacob(2 * i, 2) = -(.Tab_Profil(14, i) * ApressTITI(i) - .Tab_Profil(30, i - 1) * .Tab_Profil(23, i) / .Tab_Profil(3, i)) - (1 - CL_Sat) * (.Tab_Profil(4, i) / .Tab_Profil(3, i)) * Jacob(2 * i, 6)
            Jacob(2 * i, 3) = .Vect_Sortie(23) / .Tab_Profil(4, i) + .Tab_Profil(23, i) / .Tab_Profil(3, i)
            Jacob(2 * i, 4) = (.Tab_Profil(2, i) * .Tab_Profil(35, i)) / .Dt_Courant - .Tab_Profil(30, i) * (.Vect_Sortie(23) / .Tab_Profil(4, i) + .Tab_Profil(23, i) / .Tab_Profil(3, i)) + .Vect_Sortie(14) * BpressTITI(i) + (1 - CL_Sat) * (.Tab_Profil(3, .Nb_Mailles) + .Tab_Profil(4, .Nb_Mailles)) / .Tab_Profil(3, .Nb_Mailles) * Jacob(2 * i, 6)
            Jacob(2 * i, 5) = -.Vect_Sortie(23) / .Tab_Profil(4, i)
            VectF(2 * i) = -(.Vect_Sortie(23) * BpressTITI(i) - .Tab_Profil(23, i) * ApressTITI(i)) - Jacob(2 * i, 5) * (.Vect_Sortie(11) - .Vect_Sortie(31)) - CL_Sat * Jacob(2 * i, 6) * (.Vect_Sortie(19) - .Vect_Sortie(18))


            'resolution du systeme tridiagonal
            LU_Band_Decomp(Jacob, Mat_LU, 2 * .Nb_Mailles, 3)
            LU_Ly_eq_b(Mat_LU, VectF, 2 * .Nb_Mailles, 3) ' VectF=b-->y
            LU_Ux_Eq_y(Mat_LU, VectX, VectF, error_Renamed, 2 * .Nb_Mailles, 3)
            ' The three LU calls share Mat_LU and pass 2*Nb_Mailles unknowns with band argument 3,
            ' matching seven columns with three on each side of the diagonal; the error value
            ' filled by the back substitution is averaged over those unknowns here.
            error_Renamed = error_Renamed / (2 * .Nb_Mailles)

            ' New pressures and saturations are always rebuilt from the stored starting rows 31
            ' and 18, so a repeated solve after a restart replaces the increments rather than
            ' adding to them. VarSat_Max, the largest absolute saturation increment, drives
            ' SemiImplicit_Gestion_Dt_DSMax.
            .VarSat_Max = 0
            For i = 1 To .Nb_Mailles
                .Tab_Profil(11, i) = .Tab_Profil(31, i) + VectX(2 * i - 1) 'Pn
                .Tab_Profil(19, i) = .Tab_Profil(18, i) + VectX(2 * i) 'Sn
                If Math.Abs(VectX(2 * i)) > .VarSat_Max Then .VarSat_Max = Math.Abs(VectX(2 * i))

            Next i

        End With
    End Sub
    ''' <summary>
    ''' Derives the face gradients (row 17) and the inlet and outlet flows from the solved state.
    ''' DSi sums each cell's saturation change weighted by row 2 * row 35, the same weight as the
    ''' accumulation term, so DSi / Dt_Courant is the storage rate used in the balances below.
    ''' </summary>
    Private Sub SemiImplicit_Qin_Qout_dP()

        'debut calcul Qin et Qout et dP
        '**********************************************************************************************************************************
        Dim i As Integer
        Dim DSi As Double
        With TPF_Simul
            DSi = 0
            For i = 1 To .Nb_Mailles
                DSi = DSi + (.Tab_Profil(19, i) - .Tab_Profil(18, i)) * .Tab_Profil(2, i) * .Tab_Profil(35, i)
            Next i
            'calcul des debits d'entree sortie si entree est impose
            '************************************************************
            i = 1

            ' Pressure-imposed types compute the inlet gradient from cell 1 and the inlet
            ' pressure, and the admitted inlet flow as transmissibility times driving term;
            ' flow-imposed types keep Q_Total_t. Outlet flows follow from a balance: outlet row 21
            ' = inlet row 21 - DSi / Dt_Courant and outlet row 20 = inlet row 20 + DSi /
            ' Dt_Courant. For example DSi = 0.02, Dt_Courant = 0.1 and inlet row 21 = 1 give 0.8.
            ' Flows below Eps_Zero_Q become 0.
            Select Case .Entree_Type
                Case "E_PnQr0" 'Qn_entre=1ut_Voc_Pn=1; Qr_entre=0 ; Pr=0  Pn=1
                    .Vect_Entree(17) = (.Tab_Profil(11, 1) - .Vect_Entree(11)) / .Tab_Profil(3, 1)
                    .Vect_Entree(20) = .Vect_Entree(22) * (.Vect_Entree(5) - .Vect_Entree(17))
                    If .Vect_Entree(20) < TPF_Numerical.Eps_Zero_Q Then .Vect_Entree(20) = 0
                    .Q_Total_t_plus = .Vect_Entree(20)

                    .Vect_Sortie(21) = -DSi / .Dt_Courant + .Vect_Entree(21)
                    If .Vect_Sortie(21) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(21) = 0
                    .Vect_Sortie(20) = .Q_Total_t_plus - .Vect_Sortie(21)
                Case "E_Qn0Pr" '  'Qn=0; Qr_entre=1 ;Pn=0
                    .Vect_Entree(17) = (.Tab_Profil(11, 1) - .Vect_Entree(11)) / .Tab_Profil(3, 1)
                    .Vect_Entree(21) = .Vect_Entree(23) * (.Vect_Entree(6) - .Vect_Entree(17) + .Vect_Entree(10))
                    If .Vect_Entree(21) < TPF_Numerical.Eps_Zero_Q Then .Vect_Entree(21) = 0
                    .Q_Total_t_plus = .Vect_Entree(21)
                    .Vect_Sortie(20) = DSi / .Dt_Courant + .Vect_Entree(20)
                    If .Vect_Sortie(20) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(20) = 0
                    .Vect_Sortie(21) = .Q_Total_t_plus - .Vect_Sortie(20)
                Case "E_QnQr0" 'Qtot_IN  (dP1=0)
                    .Vect_Entree(17) = .Tab_Profil(6, 1) + .Vect_Entree(10)
                    .Q_Total_t_plus = .Q_Total_t
                    .Vect_Sortie(21) = -DSi / .Dt_Courant + .Vect_Entree(21)
                    If .Vect_Sortie(21) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(21) = 0
                    .Vect_Sortie(20) = .Q_Total_t_plus - .Vect_Sortie(21)
                Case "E_Qn0Qr" 'Qtot_IN  (dP1=0)  'Qn_ref=0 et Qn_entre=.Q_Total_t_plus
                    .Vect_Entree(17) = .Tab_Profil(5, 1)
                    .Q_Total_t_plus = .Q_Total_t
                    .Vect_Sortie(20) = DSi / .Dt_Courant + .Vect_Entree(20)
                    If .Vect_Sortie(20) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(20) = 0
                    .Vect_Sortie(21) = .Q_Total_t_plus - .Vect_Sortie(20)
                Case "E_QnQr" 'Qtot_IN
                    ' With a zero inlet transmissibility the division would fail, so the
                    ' imposed-flow correction is then left out.
                    If .Vect_Entree(22) <> 0 Then
                        .Vect_Entree(17) = .Tab_Profil(5, 1) - .Vect_Entree(20) / .Vect_Entree(22)
                    Else
                        .Vect_Entree(17) = .Tab_Profil(5, 1)
                    End If
                    .Q_Total_t_plus = .Q_Total_t
                    .Vect_Sortie(21) = -DSi / .Dt_Courant + .Vect_Entree(21)
                    If .Vect_Sortie(21) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(21) = 0
                    .Vect_Sortie(20) = DSi / .Dt_Courant + .Vect_Entree(20)
                    If .Vect_Sortie(20) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(20) = 0

                Case "E_Qn0Qr0" 'Qtot_IN=0
                    .Vect_Entree(17) = .Tab_Profil(5, 1)
                    .Q_Total_t_plus = .Q_Total_t
                    .Vect_Sortie(21) = -DSi / .Dt_Courant + .Vect_Entree(21)
                    If .Vect_Sortie(21) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(21) = 0
                    .Vect_Sortie(20) = DSi / .Dt_Courant + .Vect_Entree(20)
                    If .Vect_Sortie(20) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(20) = 0

                Case "E_PnQr" 'Qn_entre=1ut_Voc_Pn_ref=.Vect_Input_Time_Potential ; Qr_entre=Qtot_IN
                    .Vect_Entree(17) = (.Tab_Profil(11, 1) - .Vect_Entree(11)) / .Tab_Profil(3, 1)
                    .Vect_Entree(20) = .Vect_Entree(22) * (.Vect_Entree(5) - .Vect_Entree(17))
                    If .Vect_Entree(20) < TPF_Numerical.Eps_Zero_Q Then .Vect_Entree(20) = 0
                    .Q_Total_t_plus = .Vect_Entree(20) + .Vect_Entree(21)

                    .Vect_Sortie(21) = -DSi / .Dt_Courant + .Vect_Entree(21)
                    If .Vect_Sortie(21) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(21) = 0
                    .Vect_Sortie(20) = DSi / .Dt_Courant + .Vect_Entree(20)
                    If .Vect_Sortie(20) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(20) = 0

                Case "E_QnPr"  'Qr_entre=1ut_Voc_Pn_ref=.Vect_Input_Time_Potential ; Qn_entre=Qtot_IN
                    .Vect_Entree(17) = (.Tab_Profil(11, 1) - .Vect_Entree(11)) / .Tab_Profil(3, 1)
                    .Vect_Entree(21) = .Vect_Entree(23) * (.Vect_Entree(6) - .Vect_Entree(17) + .Vect_Entree(10))
                    If .Vect_Entree(21) < TPF_Numerical.Eps_Zero_Q Then .Vect_Entree(21) = 0
                    .Q_Total_t_plus = .Vect_Entree(20) + .Vect_Entree(21)

                    .Vect_Sortie(21) = -DSi / .Dt_Courant + .Vect_Entree(21)
                    If .Vect_Sortie(21) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(21) = 0
                    .Vect_Sortie(20) = DSi / .Dt_Courant + .Vect_Entree(20)
                    If .Vect_Sortie(20) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(20) = 0

                ' Any other inlet type takes the total as the sum of the two outlet flows.
                Case Else 'on a simplement calcule DP et sauvegarde la vitesse capillaire
                    .Vect_Entree(17) = (.Tab_Profil(11, 1) - .Vect_Entree(11)) / .Tab_Profil(3, 1)
                    .Vect_Sortie(21) = -DSi / .Dt_Courant + .Vect_Entree(21)
                    If .Vect_Sortie(21) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(21) = 0
                    .Vect_Sortie(20) = DSi / .Dt_Courant + .Vect_Entree(20)
                    If .Vect_Sortie(20) < TPF_Numerical.Eps_Zero_Q Then .Vect_Sortie(20) = 0
                    .Q_Total_t_plus = .Vect_Sortie(20) + .Vect_Sortie(21)
            End Select

            ' Inside the column row 17 is the pressure difference to the previous cell over row 3,
            ' the same stencil as the row 10 gradient.
            .Tab_Profil(17, 1) = .Vect_Entree(17)
            For i = 2 To .Nb_Mailles
                .Tab_Profil(17, i) = (.Tab_Profil(11, i) - .Tab_Profil(11, i - 1)) / .Tab_Profil(3, i)
            Next i

            ' With inertial flow the face flows in rows 20 and 21 are refreshed from the new
            ' state; SemiImplicit_Transmissibilities uses their absolute values in the next step's
            ' denominators.
            If .inertial Then
                .Tab_Profil(20, 1) = .Vect_Entree(20)
                .Tab_Profil(21, 1) = .Vect_Entree(21)
                For i = 2 To .Nb_Mailles
                    .Tab_Profil(20, i) = .Tab_Profil(22, i) * (.Tab_Profil(5, i) - .Tab_Profil(17, i))
                    .Tab_Profil(21, i) = .Tab_Profil(23, i) * (.Tab_Profil(6, i) - .Tab_Profil(17, i) + .Tab_Profil(10, i))
                Next i
            End If
            'calcul de Pn et Pr a la sortie d'un pur drainage 
            i = .Nb_Mailles
            ' The outlet gradient divides by 1 minus row 1 of the last cell, so that value must
            ' differ from 1.
            .Vect_Sortie(17) = (.Vect_Sortie(11) - .Tab_Profil(11, i)) / (1 - .Tab_Profil(1, i))

            ' The outlet type then overrides the balance: SL types zero the flow of a phase whose
            ' outlet transmissibility is 0, while Qn0Pr and PnQr0 send all of Q_Total_t_plus out
            ' through one phase.
            Select Case .Sortie_Type
                Case "SL_n", "SL_r"
                    If .Vect_Sortie(22) = 0 Then .Vect_Sortie(20) = 0
                    If .Vect_Sortie(23) = 0 Then .Vect_Sortie(21) = 0
                Case "Qn0Pr"
                    .Vect_Sortie(20) = 0
                    .Vect_Sortie(21) = .Q_Total_t_plus
                Case "PnQr0"
                    .Vect_Sortie(21) = 0
                    .Vect_Sortie(20) = .Q_Total_t_plus
            End Select
        End With
        'fin calcul de Qin et Qout et dP
        '****************************************************************************************************************
    End Sub
    ''' <summary>
    ''' Advances the simulation by one step of Dt_Courant, shortened at most once. Parameters and
    ''' transmissibilities are computed once, from the state before the step, and are not recomputed
    ''' on a restart. On the first call the new saturation rows 19 start as copies of rows 18.
    ''' </summary>
    Public Sub SemiImplicit_Resolution()
        Dim i As Integer
        Dim Temps As Double
        Dim no_convergence, Flag_Restart As Boolean

        With TPF_Simul
            ' The arrays are resized on every call to match Nb_Mailles; ReDim without Preserve
            ' also resets them to zero.
            ReDim Jacob(2 * .Nb_Mailles, 7)
            ReDim Mat_LU(2 * .Nb_Mailles, 7)
            ReDim VectX(2 * .Nb_Mailles) ' vecteur solution
            ReDim VectF(2 * .Nb_Mailles) 'vecteur second membre resultante

            'lecture du temps courant avant derniere mise a jour car semiimplicite
            If .Premier_Passage Then
                .Vect_Entree(19) = .Vect_Entree(18)
                For i = 1 To .Nb_Mailles
                    .Tab_Profil(19, i) = .Tab_Profil(18, i)
                Next
                .Vect_Sortie(19) = .Vect_Sortie(18)
            End If
            ' Temps is the time at the start of the step, so each pass through nouveau_pas sets
            ' the current time to Temps plus the possibly reduced Dt_Courant.
            Temps = .Temps_Courant_Simul
            '************************************************************************

            'IMPORTANT : calcul CL avec t+dt !!
            SemiImplicit_Parametres_S() 'calcul des parametres pour tous sn_plus
            SemiImplicit_Transmissibilities() 'ok calcul de la transmissibilité pour la maille d'entrée
nouveau_pas:
            .Temps_Courant_Simul = Temps + .Dt_Courant
            SemiImplicit_Input_Temps() 'alimentation en t+dt des entrees

            ' Premier_Passage is cleared only after SemiImplicit_Transmissibilities has already
            ' run, so its first-pass outlet branch applies to this step alone.
            If .Premier_Passage Then .Premier_Passage = False
            SemiImplicit_CL()
            Call SemiImplicit_Pression_Sat() 'pression saturation avec les équations de pression (expression de Jacob)
            ' After a restart no_convergence is True, so the second solve skips step control and
            ' is accepted as it is.
            If no_convergence Then GoTo increase_time_step
            Call SemiImplicit_Gestion_Dt_DSMax(Flag_Restart)
            '***************************************************************************************************************
            'test de non convergence
            '*********************************************
            If .Dt_Courant < .Dt_Min Then
                ' A step reduced below Dt_Min raises an error instead of triggering another
                ' restart.
                Err.Raise(vbObjectError + 513, "Semi-implicit", "no convergence")
                Exit Sub
            End If
            ' A restart repeats the inputs, boundary conditions and solve with the shorter step,
            ' again starting from rows 18 and 31.
            If Flag_Restart Then
                no_convergence = True
                GoTo nouveau_pas
            End If
increase_time_step:
            'calcule les saturations aux faces
            FullyImplicit_Sat_CutOff()
            ' SemiImplicit_Pr_PINcalcule needs the inlet row 17 set by SemiImplicit_Qin_Qout_dP,
            ' and SemiImplicit_Mise_A_Jour_Vect must come last because it overwrites rows 18 and
            ' 31, which the earlier calls read.
            SemiImplicit_Sat_Faces()

            'calcul Qin et Qout ct(normal) sur toutes les cells et sur les entree sortie et PIN
            SemiImplicit_Qin_Qout_dP()
            'calcul des pressions aux interface, à l'entrée et à la sortie de la colonne
            SemiImplicit_Pr_PINcalcule()

            SemiImplicit_Mise_A_Jour_Vect()
        End With
    End Sub
    ''' <summary>
    ''' Sets the inlet and outlet face saturations (row 19) from the cell values and detects
    ''' breakthrough at the outlet. The inlet face is the linear extrapolation of cells 1 and 2 with
    ''' the ratio row 3 / row 4; with CutOff_sat both faces are clamped between rows 28 and 29.
    ''' </summary>
    Private Sub SemiImplicit_Sat_Faces()
        Dim i As Integer
        Dim bsat As Double
        With TPF_Simul
            i = 1
            ' Example: cells at 0.4 and 0.5 with equal rows 3 and 4 give 0.4 - 0.1 = 0.3 at the
            ' inlet.
            .Vect_Entree(19) = .Tab_Profil(19, 1) - (.Tab_Profil(19, 1 + 1) - .Tab_Profil(19, 1)) * .Tab_Profil(3, i) / .Tab_Profil(4, i)
            If TPF_Numerical.CutOff_sat = True Then
                If .Vect_Entree(19) < .Vect_Entree(28) Then
                    .Vect_Entree(19) = .Vect_Entree(28)
                ElseIf .Vect_Entree(19) > .Vect_Entree(29) Then
                    .Vect_Entree(19) = .Vect_Entree(29)
                End If
            End If

            i = .Nb_Mailles
            'extrapolation pour les saturations Breakthrough Etc...
            '*******************************************************

            ' cas colonne humidification en cours
            If .Pc_Nul Then
                ' With Pc_Nul the outlet value is the extrapolation from the last two cells, e.g.
                ' 0.5 and 0.6 with equal rows 3 and 4 give 0.7.
                bsat = .Tab_Profil(19, i) + (.Tab_Profil(19, i) - .Tab_Profil(19, i - 1)) * .Tab_Profil(4, i) / .Tab_Profil(3, i)
            Else
                ' Once Breakthrough is set, the SL types pin the outlet to SPc0 and jump straight
                ' to the assignment.
                Select Case .Sortie_Type
                    Case "SL_n", "SL_r" 'Sn
                        If .Breakthrough Then
                            bsat = .SPc0 'May be = .31
                            GoTo Step_2
                        End If
                End Select

                ' cas colonne de drainage hors centrifuge (dont cas BRG) ou on cherche le nw breakthrough
                'cas Breakthrough pas encore atteint
                If TPF_flow.ExperimentType = "centri" Then
                    bsat = .SPc0 'from calculate_Saturation subroutine cas BRG :  Qn_IN=1 et donc Pn et Pnc sont cst sur toute la longueur et Qout_T=Qn_out

                Else  'SI ExperimentType<>"centri" then
                    ' Before breakthrough SL_n latches Breakthrough when the extrapolated value
                    ' reaches SPc0 from below (within 1e-10), and SL_r when it reaches it from
                    ' above; the outlet is then pinned to SPc0. With SPc0 = 0.65 and an
                    ' extrapolated 0.7, SL_n latches. SemiImplicit_CL reads the flag on the next
                    ' step.
                    bsat = .Tab_Profil(19, i) + (.Tab_Profil(19, i) - .Tab_Profil(19, i - 1)) * .Tab_Profil(4, i) / .Tab_Profil(3, i)
                    Select Case .Sortie_Type
                        Case "SL_n"
                            If bsat > .SPc0 - 1E-10 Then
                                bsat = .SPc0
                                .Breakthrough = True
                            End If
                        Case "SL_r"
                            If bsat < .SPc0 + 1E-10 Then
                                bsat = .SPc0
                                .Breakthrough = True
                            End If
                    End Select
                End If
            End If
' The CutOff_sat clamp also applies to a pinned SPc0 value.
Step_2:     .Vect_Sortie(19) = bsat

            '******************************************************
            If TPF_Numerical.CutOff_sat = True Then
                If .Vect_Sortie(19) < .Vect_Sortie(28) Then
                    .Vect_Sortie(19) = .Vect_Sortie(28)
                ElseIf .Vect_Sortie(19) > .Vect_Sortie(29) Then
                    .Vect_Sortie(19) = .Vect_Sortie(29)
                End If
            End If

        End With
    End Sub
    ''' <summary>
    ''' Builds both phases' face transmissibilities: row 22 from rows 7, 40 and 32 with beta(0), row
    ''' 23 from rows 8, 34 and 33 with beta(1). Each has the form row7*row40 / (1 +
    ''' beta(0)*row32*row7*|flow|), so it falls as the face flow grows: a product of 2, a flow
    ''' coefficient of 0.5 and a flow of 2 give 2 / 2 = 1.
    ''' </summary>
    Private Sub SemiImplicit_Transmissibilities()

        Dim i As Integer
        Dim Ar, An As Double
        With TPF_Simul

            'Limitation of transmissibility with a valve Keeping Old relation with b_in defined by Rn_In and Rr_IN (Not =1, Normal case)
            .Vect_Entree(22) = (1 - Rn_In) * .Vect_Entree(7) * .Vect_Entree(40) / (1 + .beta(0) * .Vect_Entree(32) * .Vect_Entree(7) * Math.Abs(.Vect_Entree(20))) + Rn_In * .Resistance_In
            .Vect_Entree(23) = (1 - Rr_IN) * .Vect_Entree(8) * .Vect_Entree(34) / (1 + .beta(1) * .Vect_Entree(33) * .Vect_Entree(8) * Math.Abs(.Vect_Entree(21))) + Rr_IN * .Resistance_In
            ' A zero transmissibility also zeroes the matching row 13 or 14 entry, so that term
            ' drops out of the Jacobian.
            If .Vect_Entree(22) = 0 Then  'for Qn=0 in drainage
                .Vect_Entree(13) = 0
            End If
            If .Vect_Entree(23) = 0 Then  'for Qr=0 in imbibition 
                .Vect_Entree(14) = 0
            End If

            i = 1

            .Tab_Profil(22, i) = .Vect_Entree(22)
            .Tab_Profil(23, i) = .Vect_Entree(23)
            ' Face i of the column takes the properties of cell i - 1 and the flow stored at face
            ' i in rows 20 and 21.
            For i = 2 To .Nb_Mailles
                'limitation de la transmissibilité à l'entrée ( Keeping Old relation =1, Problems when Resistance_In <> 0 and 1)
                .Tab_Profil(22, i) = .Tab_Profil(7, i - 1) * .Tab_Profil(40, i - 1) / (1 + .beta(0) * .Tab_Profil(32, i - 1) * .Tab_Profil(7, i - 1) * Math.Abs(.Tab_Profil(20, i)))
                .Tab_Profil(23, i) = .Tab_Profil(8, i - 1) * .Tab_Profil(34, i - 1) / (1 + .beta(1) * .Tab_Profil(33, i - 1) * .Tab_Profil(8, i - 1) * Math.Abs(.Tab_Profil(21, i)))
                If .Tab_Profil(22, i) = 0 Then  'for Qn=0 in drainage
                    .Tab_Profil(13, i) = 0
                End If
                If .Tab_Profil(23, i) = 0 Then  'for Qr=0 in imbibition 
                    .Tab_Profil(14, i) = 0
                End If

            Next i
            i = .Nb_Mailles
            ' On the first pass the outlet uses the plain products without the flow term, and the
            ' outlet type blocks a phase: before breakthrough SL_n blocks the row 23 phase and
            ' SL_r the row 22 phase, while Qn0Pr and PnQr0 always block one phase. Later passes
            ' use the flow-dependent form with the outlet flows and no blocking.
            If .Premier_Passage Then
                An = .Tab_Profil(7, i) * .Tab_Profil(40, i)
                Ar = .Tab_Profil(8, i) * .Tab_Profil(34, i)
                Select Case .Sortie_Type
                    Case "SL_n"
                        If .Breakthrough = False Then Ar = 0
                    Case "SL_r"
                        If .Breakthrough = False Then An = 0
                    Case "Qn0Pr"  'on impose Qnum=0
                        An = 0
                    Case "PnQr0"   'on impose Pr=f(PIN,Prolonger) et Prnum=0
                        Ar = 0
                End Select
                .Vect_Sortie(22) = (1 - Rn_Out) * An + Rn_Out * .Resistance_Out
                .Vect_Sortie(23) = (1 - Rr_Out) * Ar + Rr_Out * .Resistance_Out

                If .Vect_Sortie(22) = 0 Then  'for Qn=0 in drainage
                    .Vect_Sortie(13) = 0
                End If
                If .Vect_Sortie(23) = 0 Then  'for Qr=0 in imbibition 
                    .Vect_Sortie(14) = 0
                End If

            Else
                .Vect_Sortie(22) = (1 - Rn_Out) * .Tab_Profil(7, i) * .Tab_Profil(40, i) / (1 + .beta(0) * .Tab_Profil(32, i) * .Tab_Profil(7, i) * Math.Abs(.Vect_Sortie(20))) + Rn_Out * .Resistance_Out
                .Vect_Sortie(23) = (1 - Rr_Out) * .Tab_Profil(8, i) * .Tab_Profil(34, i) / (1 + .beta(1) * .Tab_Profil(33, i) * .Tab_Profil(8, i) * Math.Abs(.Vect_Sortie(21))) + Rr_Out * .Resistance_Out
                'transmissibilité imposant un autre exposant beta(1 ou 2) c'est OK si vitesse capilaire nulle mais c'est faux si Pc=f(x,t)<>0
            End If
            'Transmissibility at the outlet.

        End With
    End Sub
End Module
