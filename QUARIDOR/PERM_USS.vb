Option Compare Text

''' <summary>
''' Option Compare Text makes every = and &lt;&gt; between strings in this module case-insensitive,
''' so "From_File" matches "from_file" and "direct_lu" matches "direct_LU". Keep it as long as these
''' literals stay mixed-case.
''' </summary>
Module PERM_USS
    ' Module for USS permeability measurement
    '----------------------------------------------------------------------------------------------------------------
    Private DimVect_P_T As Integer ' Vector dimension

    ' Internal variables
    '---------------------
    Private dPdP(,) As Double 'Derivee des pressions adimensionnelles interface en fonction de celle des mailles amont et aval
    Private Dxest() As Double
    Private Dxouest() As Double
    Private Jacob(,) As Double
    Private VecF() As Double
    Private DensityOld() As Double 'Masse volumique dans la maille i a l'instant
    Private Masse_tot() As Double ' Masse totale dans les reservoirs et l'echantillon a l'instant n
    Private USS_Adim_Patm As Double
    Private USS_Adim_Section As Double ' Section d'echantillon adimensionnalisee par Lref^2
    Private RhoExt(,) As Double 'Masse volumiques a l'entree et a la sortie du reservoir  amont ou aval
    Private Pext(,) As Double ' abscisses temporelles du vecteur pression dans les reservoirs amont et aval
    Private dPextdP() As Double 'derivee des pressions externes
    Private Uext(,) As Double 'vitesse aux interfaces sur el echantillon
    Private Vext() As Double 'Volume de gaz dans les reservoirs amont et aval
    Private PhiOld As Double ' porosity at old time
    Private Pr() As Double
    Private Perm() As Double
    Private u() As Double
    Private Rho() As Double 'Masse volumique
    Private Cpr() As Double
    Private Vect_P_t() As Double
    Private Keq As Double

    Private PermAbs() As Double 'Permeabilite renormalisee par volume et section

    Public Sub PERM_USS_Preprocess(ByRef Mesg As String)
        'Preprocess of permeability USS experiment

        Mesg = ""
        ' Initialisation du calcul et verification de la validite des donnees
        USS_Verif_et_Adim(Mesg)
        ' Later steps need Duration_SI, P_ref and the flow direction set by this check.
        If Mesg <> "" Then Exit Sub

        ' Creation des vecteurs de pression amont et aval (tableaux) 
        USS_Vecteurs_Pinput()

        ' Gestion du maillage
        USS_Gestion_Dx()

        'calculate abscissa on which output will be performed
        USS_Output_Abscisse()

        ' Calcule des dx et des erreurs  (utilises pour le calcul des Jacobiens)
        USS_Calcul_dx_cste_dPdP()

        ' Gestion du maillage
        With Permeability_USS
            ' The profile arrays are indexed from 1 to Nb_Maille.
            ReDim .P_Prof(.Nb_Maille)
            ReDim .P_ProfOld(.Nb_Maille)
            ReDim .Adim_Density(.Nb_Maille)
            ReDim .Adim_Perm_Sim(.Nb_Maille)
            ReDim .Adim_Compr(.Nb_Maille)
            ReDim .Phi(.Nb_Maille)
        End With

    End Sub
    Public Sub PERM_USS_Reynolds()
        'Reynolds number (transient regime)
        'L = Reynolds = (u.K/Pclose).(g.Volume/Section)/Phi/nu

        Dim Reynolds, dx_SI, VT_SI As Double

        ' Any error is skipped. Estimated_Reynolds keeps the largest value found so far.
        On Error Resume Next

        If PermFluid.Viscosity_SI = 0 Then Exit Sub
        If Sample.Section_SI = 0 Then Exit Sub
        If Permeability_USS.Phi_SI = 0 Then Exit Sub

        ' Indice is switched to read the fitted curves and restored at the end.
        Dim SaveIndice As Integer = Indice

        With Permeability_USS
            .Estimated_Reynolds = 0

            'Flow direction and boundary conditions
            Dim Error_Message As String = ""
            USS_Flow_Direction_et_BC_Adim(Error_Message)
            If Error_Message <> "" Then Exit Sub

            Dim i As Integer
            Dim ii As Integer
            Dim Rho_Fluid, Compr_Fluid As Double

            For i = 1 To 2  '(down,up)
                VT_SI = .Dead_Volume_SI(i) + .Vol_USS_SI(i)
                If VT_SI = 0 Then GoTo NextIteration1

                'nb of output points as for output profile on data file
                Dim nb As Int32
                Dim available_data(,) As Double
                ' Simulated results take priority. Otherwise the fitted curves of the data are
                ' used, and reservoirs with no data are skipped.
                If .Result_NbPoints <> 0 Then
                    nb = .Result_NbPoints
                    ReDim available_data(3, nb)
                    For ii = 1 To nb
                        available_data(1, ii) = .Result_Time(ii)
                        available_data(2, ii) = .Result_Pressure(i, ii)
                        available_data(3, ii) = .Result_Pressure(.K_Out, ii)
                    Next
                ElseIf VAR_EditPoints(6 + i).NbPoints <> 0 Then
                    Indice = 6 + i
                    nb = VAR_EditPoints(6 + i).NbPoints
                    ReDim available_data(3, nb)
                    Dim Xadim As Double
                    For ii = 1 To nb
                        available_data(1, ii) = VAR_EditPoints(6 + i).Values_SI(1, ii)
                        Xadim = GEN_Calcul_XAdim(available_data(1, ii))
                        Calcul_Analytical(Xadim, available_data(2, ii), TPF_OpenSave.succes)
                    Next
                    If (.Type_Pressure(.K_Out) = "from_file") And VAR_EditPoints(6 + .K_Out).NbPoints Then
                        Indice = 6 + .K_Out
                        For ii = 1 To nb
                            Xadim = GEN_Calcul_XAdim(available_data(1, ii))
                            Calcul_Analytical(Xadim, available_data(3, ii), TPF_OpenSave.succes)
                        Next
                    Else
                        For ii = 1 To nb
                            available_data(3, ii) = .Pressure_SI(.K_Out)
                        Next
                    End If
                Else
                    GoTo NextIteration1
                End If

                Dim dy As Double
                For ii = 2 To nb
                    dx_SI = (available_data(1, ii) - available_data(1, ii - 1))
                    dy = (available_data(2, ii) - available_data(2, ii - 1))
                    Select Case PermFluid.Type_Fluid
                        Case "liquid"
                            Compr_Fluid = PermFluid.Compressibility_SI
                            Rho_Fluid = PermFluid.Density_SI
                        Case "gas"
                            ' calcul de la compressibilite (a la maille i  a t) et de la vitese (interface i-1/2 a t)
                            Compr_Fluid = 1 / (available_data(3, ii) + .Pressure_SI(0))
                            Rho_Fluid = PermFluid.Density_SI * ((available_data(3, ii) + .Pressure_SI(0)) / .Pressure_SI(0))
                    End Select
                    If dx_SI <> 0 Then
                        ' Velocity is VT * compressibility * |dP/dt| / (Section * Phi). The
                        ' Reynolds number uses sqrt(K) as its length.
                        Reynolds = (Compr_Fluid * (Math.Abs(dy / dx_SI) * VT_SI * Rho_Fluid * Math.Sqrt(Permeability.K_Initial_SI)) / (Sample.Section_SI * .Phi_SI * PermFluid.Viscosity_SI))
                        If Reynolds > .Estimated_Reynolds Then .Estimated_Reynolds = Reynolds
                    End If
                Next ' ii
NextIteration1:
            Next ' i
        End With

        Indice = SaveIndice
    End Sub
    Public Sub PERM_USS_Simul()
        'simulation of permeability USS experiment (solved at each time step after a Newton-Raphson method)

        Const F_Diff_Max As Double = 10000

        On Error GoTo L99

        Dim StartTime As Double = DateAndTime.Timer 'temps de départ
        Dim pente As Double
        Dim Error_Message As String

        Dim Nt(2) As Integer
        Const IterMax As Integer = 1000
        Dim Compteur As Integer
        Dim Jacob_Update As Integer
        Dim i As Integer
        Dim Delta_SOR As Double
        Dim Diff_Max As Double
        Dim dp() As Double
        Dim Temps_Old As Double
        Dim ShowSimul As Boolean
        Dim Dt_Min As Double
        Dim Flag_DtReduced As Boolean

        Navigation.Flag_OptimStop = False

        ' The animation runs only outside optimisation.
        ShowSimul = (Navigation.Flag_Optim = False) And _
                    (frmPERM_Calcul_USS.CheckShowSim.CheckState = CheckState.Checked)

        Flag_DtReduced = False
        Dim Result_Solveur As String = "direct_lu"
        If Navigation.Flag_Optim = True Then
            'Error during optimisation (optimisation stopped)
            USS_Flow_Direction_et_BC_Adim(Error_Message)
            If Error_Message <> "" Then Exit Sub
        End If

        With Permeability_USS
            ' Precision is both the Newton tolerance and the target change of the profile per
            ' step.
            Dim Output_Interval As Double = .Precision
            .Itime = 1
            .NbPoints_Sim = 0
            .Result_NbPoints = 0
            ReDim .Result_vs_Time(4, 1)
            ReDim .Result_PressProf(.P_Prof_NbPts, 1)

            'premier passage de donnees non traitees pour affichage point de depart des simulations
            If ShowSimul = True Then PERM_USS_Pre_Graph()  ' si l option Montrer les simulations est activee (appel au module PERM_Gestion_Graph)

            ' initialisation pression au sein de l'echantillon
            Dt_Min = 0.0000000001
            ' The first step is 1 % of the duration.
            .USS_Dt = 0.01

            'dimension arrays
            ReDim Jacob(.Nb_Maille, 3)
            ' LU survives across iterations and steps. It is always refactored on the first
            ' iteration, because Jacob_Update starts at 1.
            Dim LU(.Nb_Maille, 3) As Double
            ReDim VecF(.Nb_Maille)
            ReDim dp(.Nb_Maille)
            ReDim DensityOld(.Nb_Maille)

            ' These are indexed by face, from 1 (the K_In side) to Nb_Maille + 1 (the K_Out side).
            ReDim Pr(.Nb_Maille + 1)
            ReDim Rho(.Nb_Maille + 1)
            ReDim Perm(.Nb_Maille + 1)
            ReDim Cpr(.Nb_Maille + 1)
            ReDim u(.Nb_Maille + 1)
            ' Row i is reservoir i, and each column is one time step.
            ReDim Pext(2, .Itime)
            ReDim dPextdP(2)
            ReDim Uext(2, 2)
            ' Indices 1 to Nb_Maille hold cell permeabilities, and Nb_Maille + 1 to 2*Nb_Maille +
            ' 1 hold face permeabilities.
            ReDim PermAbs(2 * .Nb_Maille + 1)
            ReDim Masse_tot(1)
            ReDim RhoExt(2, 2)


            'Hole correction
            USS_Tubing_Correction()

            'Initialisation des informations donnees dans les modules GEN
            USS_Init_Sample(Error_Message)
            If Error_Message <> "" Then GoTo L99
            .Temps_Courant_Simul = 0

            'simulation output
            USS_Output_Simulation(.NbPoints_Sim)
            USS_Output_Optimized(Nt)

            'File output on points defined by user and in temporary folder
            If .Result_NbPoints < .NbPoints_Sim Then
                .Result_NbPoints = .NbPoints_Sim
                USS_Result_PressProf(Pext)

                If ShowSimul Then 'animation simulation and fit display
                    PERM_USS_Result_vs_Time(Pext(.K_In, .Itime), Pext(.K_Out, .Itime)) 'add new calculated values to the array
                    PERM_USS_Graph_AddSimul()    ' Redraw the graph 
                End If
            End If

            ' Une autre option (plus rapide) eb Premier passage
            If .PremierSimPassage = False Then
                If .P_Init_Sample <> "P1P2" Then
                    ' Later runs start from the profile saved after the first step of the first
                    ' run, while P_ProfOld keeps the initial profile.
                    .P_Prof = .P_Prem_Passage_Prof.Clone
                End If
            End If

            'previous time step value resetting
            .Temps_Courant_Simul = .USS_Dt ' Initialisation pour tester la condition While.. dans le debut de la boucle .  

            ' La Simulation .......................... 
            Temps_Old = 0
            While .Temps_Courant_Simul <= 1 ' le temps adimensionnel varie entre 0 et 1
                'ajout point dans vecteur pressions
                ReDim Preserve Pext(2, .Itime)
                ' The new column starts from the previous pressures, which USS_CL reads as the
                ' current guess before updating them.
                Pext(.K_In, .Itime) = Pext(.K_In, .Itime - 1)
                Pext(.K_Out, .Itime) = Pext(.K_Out, .Itime - 1)
                Temps_Old = .Temps_Courant_Simul - .USS_Dt

                Flag_DtReduced = False

                ' Boucle Newton-Raphson :
                '-------------------------
                pente = 100
                Do
                    Compteur = 1
                    Diff_Max = 100
                    Jacob_Update = 1
                    ' Setting Diff_Max to 100 forces at least one Newton iteration.
                    While (Diff_Max > Output_Interval)
                        USS_CL() ' variables frontiere
                        USS_Var_Frontiere()
                        USS_J_F_Amont(Jacob_Update)

                        If Result_Solveur = "direct_LU" Then
                            'Resolution of the linear system
                            If Jacob_Update = 1 Then LU_Band_Decomp(Jacob, LU, .Nb_Maille, 1)
                            ' This is a tridiagonal system (bandwidth 1). Diff_Max is handed to
                            ' the back substitution and read by the step-size tests below.
                            LU_Ly_eq_b(LU, VecF, .Nb_Maille, 1)
                            LU_Ux_Eq_y(LU, dp, VecF, Diff_Max, .Nb_Maille, 1)
                        ElseIf Result_Solveur = "Gauss_Seidel" Then
                            'gauss-Seidel method
                            i = 0
                            Delta_SOR = 1
                            ReDim dp(.Nb_Maille)
                            While (Delta_SOR > Output_Interval)
                                i = i + 1
                                Diff_Max = 0
                                Call GEN_SOR_Band_Matrix(dp, VecF, Jacob, Delta_SOR, Diff_Max, 1.0#, .Nb_Maille, 1, 0.0#)
                                If i > IterMax Then
                                    'Pas de convergence de Gauss-Seidel sur le systeme Jac*dp=F
                                    Error_Message = "Gauss Seidel: iteration > 1000, No convergence"
                                    GoTo L99
                                End If
                            End While
                        End If

                        'Increasing  or decreasing dt
                        If Compteur > 4 Or (Diff_Max > pente And Compteur >= 3) Or (Diff_Max > F_Diff_Max * pente) Then
                            ' The step is rejected after 4 iterations, when the correction grows
                            ' from the third iteration on, or when it jumps F_Diff_Max times the
                            ' last one. dt is then cut tenfold and the end state of the last
                            ' accepted step restored. Once dt/10 would reach Dt_Min the step is
                            ' kept.
                            If .USS_Dt / 10 > Dt_Min Then
                                Flag_DtReduced = True : .USS_Dt = .USS_Dt / 10
                                Pext(.K_In, .Itime) = Pext(.K_In, .Itime - 1) : Pext(.K_Out, .Itime) = Pext(.K_Out, .Itime - 1)
                                .P_Prof = .P_ProfOld.Clone
                                .Adim_Density = DensityOld.Clone
                                Uext(.K_In, 2) = Uext(.K_In, 1) : Uext(.K_Out, 2) = Uext(.K_Out, 1)
                                .Temps_Courant_Simul = Temps_Old + .USS_Dt
                                ' This restarts Newton with Compteur, Diff_Max and Jacob_Update
                                ' reset, so the Jacobian is refactored for the new dt.
                                Continue Do
                            End If
                        End If
                        ' This is 1 when the correction grew since the last iteration, which
                        ' forces a new LU factorisation. Otherwise it is 0 and the previous
                        ' factors in LU are reused.
                        Jacob_Update = Math.Abs(CType((Diff_Max > pente), Integer))

                        For i = 1 To .Nb_Maille
                             .P_Prof(i) = .P_Prof(i) + dp(i)
                        Next i
                        USS_Perm_Rho_Compr(.P_Prof)

                        Compteur = Compteur + 1
                        ' After 100 iterations the current profile is accepted.
                        If Compteur > 100 Then Exit While
                        ' pente keeps the last correction for the growth test and the Jacobian
                        ' refresh.
                        pente = Diff_Max
                    End While
                    Exit Do
                Loop
                ' fin de la boucle Newton-Raphson !
                '-----------------------------------

                'simulation output
                USS_Output_Simulation(.NbPoints_Sim)
                USS_Output_Optimized(Nt)

                'File output on points defined by user and in temporary folder
                If .Result_NbPoints < .NbPoints_Sim Then
                    .Result_NbPoints = .NbPoints_Sim
                    USS_Result_PressProf(Pext)

                    If ShowSimul = True Then 'animation simulation and fit display
                        PERM_USS_Result_vs_Time(Pext(.K_In, .Itime), Pext(.K_Out, .Itime)) 'add new calculated values to the array
                        PERM_USS_Graph_AddSimul()    ' Redraw the graph 
                    End If
                End If

                ' Diff_Max now holds the largest pressure change over the whole step.
                Diff_Max = 0
                For i = 1 To .Nb_Maille
                    dp(i) = Math.Abs(.P_Prof(i) - .P_ProfOld(i))
                    If dp(i) > Diff_Max Then Diff_Max = dp(i)
                Next i


                ' mise a jour des valeurs avant nouveau pas de temps 
                .P_ProfOld = .P_Prof.Clone
                DensityOld = .Adim_Density.Clone
                Uext(.K_In, 1) = Uext(.K_In, 2) : Uext(.K_Out, 1) = Uext(.K_Out, 2)

                If .PremierSimPassage = True Then
                    ' This stores the profile after the first completed step for later runs.
                    .P_Prem_Passage_Prof = .P_Prof.Clone : .PremierSimPassage = False
                End If

                'Increasing  or decreasing dt               
                If (Diff_Max < .Precision) And (Flag_DtReduced = False) Then
                    If Diff_Max <> 0 Then
                        ' cas modifie pour ajustement de la condition sur dt a la perturbation du temps 
                        'find the closest time corresponding to one output to not go lower in time
                        Dim Tps_modif_dt As Double
                        Tps_modif_dt = 1
                        If .NbPoints_Sim < .NbPoints_Sim_Tot Then Tps_modif_dt = .Result_Time(.NbPoints_Sim + 1) / .Tps_Ref

                        Dim ii As Integer
                        For ii = 1 To 2 ' i & ii loops don't share the same amplitude
                            If Nt(ii) < .Optimized_NbPoints(ii) Then
                                If Tps_modif_dt > .Optimized_Time(ii, Nt(ii) + 1) / .Tps_Ref Then Tps_modif_dt = .Optimized_Time(ii, Nt(ii) + 1) / .Tps_Ref
                            End If
                        Next

                        If Tps_modif_dt = 0 Then Tps_modif_dt = .USS_Dt

                        If (.Temps_Courant_Simul + Permeability_USS.Precision * .USS_Dt / Diff_Max <= Tps_modif_dt) Then
                            ' The step is scaled so that the next change is about Precision.
                            ' Example: Precision 0.01, dt 0.02 and change 0.005 give dt = 0.04.
                            ' The step is never allowed to pass the next output time.
                            .USS_Dt = Permeability_USS.Precision * .USS_Dt / Diff_Max
                            If (.USS_Dt = 0) Then MsgBox(".USS_Dt = 0")
                        Else
                            .USS_Dt = Tps_modif_dt - .Temps_Courant_Simul
                        End If
                    Else
                        ' When nothing changed, dt becomes the width of the first cell.
                        .USS_Dt = .USS_Dx(1)
                        If (.USS_Dt = 0) Then MsgBox(".USS_Dt = 0")
                    End If
                Else
                    'La difference est trop grande, on ne modifie  pas dt , il reste inferieure a la valeur theorique pour le schema en temps explicite
                End If

                ' The last step is clipped so that it ends exactly at 1. The pass that solves t =
                ' 1 then leaves through the ElseIf.
                If (.Temps_Courant_Simul + .USS_Dt) > 1 And .Temps_Courant_Simul <> 1 Then
                    .USS_Dt = 1 - .Temps_Courant_Simul ' reglage du .USS_Dt pour arriver juste sur la graduation adimensionnelle ' 1
                    .Temps_Courant_Simul = 1
                ElseIf .Temps_Courant_Simul = 1 Then
                    Exit While
                Else
                    ' Il s'agit du remplacement ou affectation du temps simule
                    '------------------------------------------------------------
                    .Temps_Courant_Simul = .Temps_Courant_Simul + .USS_Dt
                End If

                If Navigation.Flag_OptimStop Then GoTo ExitSimul

                ' Entree l avancement de la simulation dans une etiquette .
                frmPERM_Calcul_USS.TimeLbl.Text = Format(.Temps_Courant_Simul * 100, "0")

                ' Verification si l'utilsiateur a lance un nouveau calcul (dans ce cas le calcul precedent s'interrompt)
                System.Windows.Forms.Application.DoEvents()

                .Itime = .Itime + 1

            End While  ' Fin de Boucle Touts les Pas de temps  .

            Dim EndTime As Double = DateAndTime.Timer 'temps d'arrivé

            GoTo ExitSimul
        End With
L99:
        ' Any runtime error jumps here. Setting Flag_OptimStop skips the final graph update.
        If Error_Message = "" Then Error_Message = "No convergence"
        MsgBox(Error_Message) : Navigation.Flag_OptimStop = True : GoTo ExitSimul
ExitSimul:

        With Permeability_USS
            If (.Result_NbPoints <> .NbPoints_Sim) Then .Result_NbPoints = .NbPoints_Sim

            If ShowSimul And (Not Navigation.Flag_OptimStop) Then
                .Result_vs_Time = New Double(4, 1) {}
                PERM_USS_Result_vs_Time(Pext(.K_In, .Itime), Pext(.K_Out, .Itime)) 'add new calculated values to the array
                PERM_USS_Graph_AddSimul()
            End If

            For i = 1 To 2
                ' The counts written are what the arrays really hold.
                If (.Optimized_NbPoints(i) <> Nt(i)) Then .Optimized_NbPoints(i) = Nt(i)
            Next
        End With
    End Sub
    Private Sub USS_Calcul_dx_cste_dPdP()
        'Derivee des pressions de maille au niveau de l interface en fonction de la pression de maille amont et aval 

        Dim i As Integer

        With Permeability_USS
            ReDim Dxouest(.Nb_Maille)
            ReDim Dxest(.Nb_Maille)
            ReDim dPdP(3, .Nb_Maille)

            i = 1
            ' Dxest and Dxouest are the distances from a cell centre to the neighbouring centre.
            ' At the two ends they are the half cell up to the reservoir face.
            Dxest(i) = 0.5 * (.USS_Dx(i + 1) + .USS_Dx(i))
            Dxouest(i) = 0.5 * .USS_Dx(i)

            ' The interface pressure is the mean of the two neighbouring cell pressures, each
            ' weighted by its own cell width. dPdP(0..1, i) are its derivatives for the west face
            ' and dPdP(2..3, i) for the east face. This routine needs at least 2 cells, because it
            ' reads USS_Dx(i + 1) for i = 1.
            dPdP(2, i) = .USS_Dx(i) / (.USS_Dx(i + 1) + .USS_Dx(i))
            dPdP(3, i) = .USS_Dx(i + 1) / (.USS_Dx(i + 1) + .USS_Dx(i))

            For i = 2 To .Nb_Maille - 1
                Dxest(i) = 0.5 * (.USS_Dx(i + 1) + .USS_Dx(i))
                Dxouest(i) = 0.5 * (.USS_Dx(i - 1) + .USS_Dx(i))

                dPdP(0, i) = .USS_Dx(i - 1) / (.USS_Dx(i - 1) + .USS_Dx(i))
                dPdP(1, i) = .USS_Dx(i) / (.USS_Dx(i - 1) + .USS_Dx(i))
                dPdP(2, i) = .USS_Dx(i) / (.USS_Dx(i + 1) + .USS_Dx(i))
                dPdP(3, i) = .USS_Dx(i + 1) / (.USS_Dx(i + 1) + .USS_Dx(i))
            Next i

            i = .Nb_Maille
            Dxest(i) = 0.5 * (.USS_Dx(i))
            Dxouest(i) = 0.5 * (.USS_Dx(i - 1) + .USS_Dx(i))

            dPdP(0, i) = .USS_Dx(i - 1) / (.USS_Dx(i - 1) + .USS_Dx(i))
            dPdP(1, i) = .USS_Dx(i) / (.USS_Dx(i - 1) + .USS_Dx(i))
        End With
    End Sub
    Private Sub USS_Calcul_Table(ByRef tps As Double, ByRef P As Double)
        ' Sert e  calculer les valeurs de Pxip1 et Pyjp1 au temps ou le calcul Newton-rahapson est entrain de se produire 
        Dim VectorIndex As Integer
        Dim RemPart As Double


        With TPF_Simul ' Index du tableau n'est  pas forcement integer , soit I la partie integer de Indice_du_tableau , 
            ' Indice_du_tableau=I+ R  , R est  la partie decimale
            VectorIndex = CInt(Int((DimVect_P_T - 1) * tps))
            RemPart = (DimVect_P_T - 1) * tps - VectorIndex

            P = Vect_P_t(VectorIndex) + RemPart * (Vect_P_t(VectorIndex + 1) - Vect_P_t(VectorIndex))
        End With

    End Sub
    Private Sub USS_CL()

        Dim i, j As Integer
        Dim Pin_Adim() As Double
        Dim Coeff_A, Coeff_B, Coeff_C As Double

        ReDim Pin_Adim(2)
        With Permeability_USS
            ' calcul de la pression amont (cas ou P amont est imposee)  ou aval (cas ou P aval est imposee) 
            For i = 1 To 2
                'compressibilite pour le reservoir
                If PermFluid.Type_Fluid = "liquid" Then
                    ' A liquid reservoir uses the compressibility of cell 1.
                    Pin_Adim(i) = .Adim_Compr(1)
                Else
                    Pin_Adim(i) = 1 / Pext(i, .Itime)
                End If

                'augmentation du volume de gaz
                Vext(i) = .Adim_Vol(i) * (.Adim_ComprV(i) * (Pext(i, .Itime) - USS_Adim_Patm) + 1)

                ' A True comparison is -1 in VB, so j is 1 for the K_In reservoir and Nb_Maille
                ' for the K_Out reservoir. It is always the cell next to that reservoir, because
                ' cell 1 always borders K_In.
                j = -(i = .K_In) - (i = .K_Out) * .Nb_Maille
                ' Imposed pressures bypass the reservoir balance, so dPextdP(i) keeps its last
                ' value for that side.
                If .P_Impose(i) = True And .P_input = True Then
                    If (.Type_Pressure(i) = "From_File") Then
                        'from file
                        USS_Calcul_Table(.Temps_Courant_Simul, Coeff_A)
                        ' Table values are gauge pressures. Adding Pressure_SI(0) makes them
                        ' absolute before scaling by P_ref.
                        Coeff_A = Coeff_A / .P_ref + .Pressure_SI(0) / .P_ref
                    Else
                        'classical number or from editpoints
                        Coeff_A = (.Pressure_SI(i) + .Pressure_SI(0)) / .P_ref
                    End If
                    Pext(i, .Itime) = Coeff_A
                Else
                    ' Coeff_A uses the half-cell distance from the reservoir face to the centre of
                    ' cell j.
                    Coeff_A = .USS_Dx(j) / 2 / (USS_Adim_Section * .USS_Dt)
                    ' Coeff_B is the reservoir storage (fluid compressibility times volume, plus
                    ' vessel expansion) times the Darcy resistance plus the inertial (Beta) term.
                    Coeff_B = (Pin_Adim(i) * Vext(i) + .Adim_Vol(i) * .Adim_ComprV(i)) * Coeff_A * (.Adim_Visco / .Adim_Perm_Sim(j) + Uext(i, 2) * .Adim_Beta * .Adim_Density(j))
                    ' This is an implicit reservoir update: the new pressure is a weighted mean of
                    ' the adjacent cell pressure and the pressure at the previous step. Example:
                    ' Coeff_B = 9, P_Prof(j) = 1 and the old Pext = 2 give 1.9. A large reservoir
                    ' or a low permeability keeps Pext near its old value.
                    Pext(i, .Itime) = (.P_Prof(j) + Coeff_B * Pext(i, .Itime - 1)) / (Coeff_B + 1)
                    Coeff_C = Uext(i, 2) * .Adim_Beta * .Adim_Density(j) / .P_Prof(j) * Vext(i) * Coeff_A
                    ' dPextdP is d(Pext)/d(P_Prof(j)), including the density dependence through
                    ' Coeff_C. The Jacobian rows 1 and Nb_Maille use it for the boundary flux.
                    dPextdP(i) = (1 + Coeff_C) / (Coeff_B + 1) - Coeff_C * (.P_Prof(j) + Coeff_B * Pext(i, .Itime - 1)) / (Coeff_B + 1) ^ 2
                End If
            Next i
        End With

    End Sub
    Private Sub USS_Flow_Direction_et_BC_Adim(ByRef Message As String)
        'Check data consistency for boundary conditions, define flow direction and the pressure difference to adimensionalize
        'pressure (Pref) = Max (striclty >0)

        Dim i As Integer
        Dim Pin_SI() As Double
        Dim BCName() As String

        ReDim BCName(2)
        If GEN_Info.Categorie = "darcypress" Then
            BCName(1) = "Pdown"
            BCName(2) = "Pup"
        Else
            For i = 1 To 2
                BCName(i) = "P" & CStr(i)
            Next
        End If

        ' Calcul des valeurs de pression experimentale en entree => et en sortie => 
        ReDim Pin_SI(2)
        With Permeability_USS
            For i = 1 To 2
                Pin_SI(i) = 0
                Select Case .Type_Pressure(i)
                    Case "from_file"
                        'pression from file
                        If VAR_EditPoints(6 + i).NbPoints > 0 Then
                            Pin_SI(i) = VAR_EditPoints(6 + i).LowerY_Values_SI
                            ' A pressure file must start at t = 0, because its first value is
                            ' taken as the initial pressure.
                            If VAR_EditPoints(6 + i).LowerX_Values_SI > 0 Then
                                'note that if lowerx is less than zero, it was changed back to zero when last saved
                                Message = "Please enter " & BCName(i) & " at t=0." & vbNewLine & BCName(i) & " is set 'from data file'."
                                Exit Sub
                            End If
                        Else
                            Message = "error: pressure " & BCName(i) & " is not defined in the Pressure data file"
                            Exit Sub
                        End If
                    Case Else
                        Pin_SI(i) = .Pressure_SI(i)
                End Select

                ' This checks absolute pressure, because the gas compressibility 1/P divides by
                ' it.
                If Pin_SI(i) + .Pressure_SI(0) < 1.0E-10 Then
                    Message = "error: initial pressure " & BCName(i) & " + Patm is zero."
                    Exit Sub
                End If
            Next i
            ' calcul du K-DELTA P-MAX :.P_Ref
            ' Determiner le sens de l ecoulement

            'calcul K_In et K_Out
            If .P_Init_Sample <> "P1P2" Then
                ' The side with the higher initial pressure becomes K_In. Equal pressures give
                ' K_In = 2.
                If Pin_SI(1) - Pin_SI(2) > 0 Then
                    .K_In = 1 : .K_Out = 2
                Else
                    .K_In = 2 : .K_Out = 1
                End If
                'calcul P_ref
                .P_ref = Math.Abs(Pin_SI(1) - Pin_SI(2))
            Else
                If (.Pressure_SI(3) - .Pressure_SI(4)) > 0 Then
                    .K_In = 1 : .K_Out = 2
                Else
                    .K_In = 2 : .K_Out = 1
                End If

                ' calcul du P_ref  : .P_Ref est imperativement non nul
                If (Math.Abs(Pin_SI(1) - Pin_SI(2)) > Math.Abs(.Pressure_SI(3) - .Pressure_SI(4))) Then
                    .P_ref = Math.Abs(Pin_SI(1) - Pin_SI(2))
                Else
                    .P_ref = Math.Abs(.Pressure_SI(3) - .Pressure_SI(4))
                End If
                'premier assouplissement si P_ref est egal a zero 
                If .P_ref = 0 Then
                    .P_ref = Math.Abs(.Pressure_SI(3) - .Pressure_SI(4))
                    If .P_ref = 0 Then
                        .P_ref = Math.Abs(Pin_SI(1) - .Pressure_SI(4))
                    End If
                End If
            End If

            'deuxieme assouplissement  .P_ref=0 
            If .P_ref = 0 Then
                .P_ref = 0.5 * (Pin_SI(1) + Pin_SI(2))
                If .P_ref = 0 Then
                    .P_ref = .Pressure_SI(0)
                End If
            End If

            ' renormalisation de la pression et de la compressibilite
            If .P_ref > 0 Then
                .Pinit_In_Adim = (Pin_SI(.K_In) + .Pressure_SI(0)) / .P_ref
                .Pinit_Out_Adim = (Pin_SI(.K_Out) + .Pressure_SI(0)) / .P_ref
                USS_Adim_Patm = .Pressure_SI(0) / .P_ref
                ' Compressibilities given in 1/Pa become dimensionless when multiplied by P_ref.
                .Adim_ComprCell = .ComprCell_SI * .P_ref
                .Adim_ComprV(.K_In) = .ComprV_SI(.K_In) * .P_ref
                .Adim_ComprV(.K_Out) = .ComprV_SI(.K_Out) * .P_ref
            End If

            If .Length_Ref > 0 Then
                .Adim_Vol(.K_In) = (.Dead_Volume_SI(.K_In) + .Vol_USS_SI(.K_In)) / (.Length_Ref) ^ 3
                .Adim_Vol(.K_Out) = (.Dead_Volume_SI(.K_Out) + .Vol_USS_SI(.K_Out)) / (.Length_Ref) ^ 3
            End If

            'on ajoute le volume du reservoir au volume mort
            ReDim Vext(2)
            ' The reservoir volume grows with vessel compressibility. With ComprV = 0 it is just
            ' Adim_Vol.
            Vext(.K_In) = .Adim_Vol(.K_In) * (.Adim_ComprV(.K_In) * (.Pinit_In_Adim - USS_Adim_Patm) + 1)
            Vext(.K_Out) = .Adim_Vol(.K_Out) * (.Adim_ComprV(.K_Out) * (.Pinit_Out_Adim - USS_Adim_Patm) + 1)
        End With

    End Sub
    Private Sub USS_Gestion_Dx()
        Dim i As Integer
        Dim x0 As Double
        Dim Ltot As Double

        With Permeability_USS
            ReDim .USS_Dx(.Nb_Maille)
            x0 = (1 / (.Nb_Maille))

            If .UniformGrid Or (.GridBase = 1) Then 'gestion du maillage
                For i = 1 To .Nb_Maille
                    .USS_Dx(i) = x0
                Next i
            Else
                If (Int(.Nb_Maille / 2) = .Nb_Maille / 2) Then
                    ' Even cell count: each half is a geometric series that sums to 0.5. Example:
                    ' Nb_Maille = 4 and GridBase = 2 give dx = 1/6, 1/3, 1/3, 1/6. GridBase = 1
                    ' would divide by zero, which is why it takes the uniform branch above.
                    .USS_Dx(1) = 0.5 * (1 - .GridBase) / (1 - .GridBase ^ (.Nb_Maille / 2))
                    .USS_Dx(.Nb_Maille) = .USS_Dx(1)
                    For i = 2 To (.Nb_Maille / 2)
                        .USS_Dx(i) = .USS_Dx(i - 1) * .GridBase
                        .USS_Dx(.Nb_Maille + 1 - i) = .USS_Dx(i)
                    Next i
                Else
                    ' Odd cell count: the two mirrored series plus the middle cell sum to 1.
                    ' Example: Nb_Maille = 5 and GridBase = 2 give dx(1) = 1/8 and the cells 1/8,
                    ' 1/4, 1/4, 1/4, 1/8.
                    .USS_Dx(1) = 1 / (2 * (1 - .GridBase ^ ((.Nb_Maille - 1) / 2)) / (1 - .GridBase) + .GridBase ^ ((.Nb_Maille - 1) / 2 - 1))
                    .USS_Dx(.Nb_Maille) = .USS_Dx(1)
                    Ltot = .USS_Dx(1) + .USS_Dx(.Nb_Maille)
                    For i = 2 To (.Nb_Maille - 1) / 2
                        .USS_Dx(i) = .USS_Dx(i - 1) * .GridBase
                        .USS_Dx(.Nb_Maille + 1 - i) = .USS_Dx(i)
                        Ltot = Ltot + .USS_Dx(i) + .USS_Dx(.Nb_Maille + 1 - i)
                    Next i
                    ' The middle cell takes whatever length is left, so the cells always add up to
                    ' exactly 1 despite rounding.
                    .USS_Dx((.Nb_Maille - 1) / 2 + 1) = 1 - Ltot
                End If
            End If

        End With
    End Sub
    Private Sub USS_Init_Sample(ByRef Error_Message As String)

        Dim i As Integer
        Dim Pin, pOut, pInterOld As Double
        Dim DP As Double = 0.0
        Dim Pgauche, B As Double

        Error_Message = ""
        With Permeability_USS
            Select Case .P_Init_Sample

                Case "P1P2"
                    If Permeability_USS.Type_Pressure(3) = "From_File" Then .Pressure_SI(3) = VAR_EditPoints(7).LowerY_Values_SI
                    If Permeability_USS.Type_Pressure(4) = "From_File" Then .Pressure_SI(4) = VAR_EditPoints(8).LowerY_Values_SI
                    If .Pressure_SI(3) > .Pressure_SI(4) Then
                        pOut = (.Pressure_SI(3) + .Pressure_SI(0)) / .P_ref
                        Pin = (.Pressure_SI(4) + .Pressure_SI(0)) / .P_ref
                    Else
                        pOut = (.Pressure_SI(4) + .Pressure_SI(0)) / .P_ref
                        Pin = (.Pressure_SI(3) + .Pressure_SI(0)) / .P_ref
                    End If
                    DP = (Pin ^ 2 - pOut ^ 2) / 2 + .Adim_b * (Pin - pOut)
                    Pgauche = 0
                    i = 1
                    ' Pgauche is the dimensionless position of the centre of cell i.
                    Pgauche = Pgauche + 0.5 * .USS_Dx(i)
                    If PermFluid.Type_Fluid = "gas" Then
                        ' Klinkenberg steady state: P^2/2 + b*P is linear in x, so P is the
                        ' positive root of a quadratic. It equals pOut at x = 0 and Pin at x = 1.
                        ' Example with b = 0, pOut = 3 and Pin = 1: at x = 0.5 it gives sqrt(5) =
                        ' 2.236, while the liquid profile gives 2.
                        B = .Adim_b ^ 2 + 2 * (pOut ^ 2 / 2 + .Adim_b * pOut + Pgauche * DP)
                        .P_ProfOld(i) = -.Adim_b + Math.Sqrt(B)
                    Else
                        .P_ProfOld(i) = pOut - Pgauche * (pOut - Pin)
                    End If
                    .P_Prof(i) = .P_ProfOld(i)

                    For i = 2 To .Nb_Maille
                        Pgauche = Pgauche + 0.5 * (.USS_Dx(i - 1) + .USS_Dx(i))
                        If PermFluid.Type_Fluid = "gas" Then
                            B = .Adim_b ^ 2 + 2 * (pOut ^ 2 / 2 + .Adim_b * pOut + Pgauche * DP)
                            .P_ProfOld(i) = -.Adim_b + Math.Sqrt(B)
                        Else
                            .P_ProfOld(i) = pOut - Pgauche * (pOut - Pin)
                        End If
                        .P_Prof(i) = .P_ProfOld(i)
                    Next i

                Case Else
                    If (.K_In = 1 And .P_Init_Sample = "P1") Or (.K_In = 2 And .P_Init_Sample = "P2") Then
                        For i = 1 To .Nb_Maille ' Maille numero 0 et i Correspondent aux mailles respectivement  amont et aval , la pression en ces nodes .P_Prof et la pression .P_Prof(.Nb_Maille + 1 ) est la pression en temps ?= 0
                            .P_ProfOld(i) = .Pinit_In_Adim
                        Next i
                    Else
                        For i = 1 To .Nb_Maille
                            .P_ProfOld(i) = .Pinit_Out_Adim
                        Next i
                    End If

            End Select

            Select Case .P_Init_Sample
                Case "P2"
                    If .P_Impose(1) = False Then
                        If .K_In = 1 Then
                            ' The reservoir's initial pressure is mixed with its dead volume,
                            ' which starts at the sample pressure. Example: Vol_USS 10, dead
                            ' volume 2, reservoir pressure 2 and sample pressure 1 give 22/12 =
                            ' 1.833.
                            .Pinit_In_Adim = (.Pinit_In_Adim * .Vol_USS_SI(.K_In) + .P_ProfOld(1) * .Dead_Volume_SI(.K_In)) / (.Vol_USS_SI(.K_In) + .Dead_Volume_SI(.K_In))
                        Else
                            .Pinit_Out_Adim = (.Pinit_Out_Adim * .Vol_USS_SI(.K_Out) + .P_ProfOld(.Nb_Maille) * .Dead_Volume_SI(.K_Out)) / (.Vol_USS_SI(.K_Out) + .Dead_Volume_SI(.K_Out))
                        End If
                    End If

                Case "P1"
                    If .P_Impose(2) = False Then
                        If .K_In = 2 Then
                            .Pinit_In_Adim = (.Pinit_In_Adim * .Vol_USS_SI(.K_In) + .P_ProfOld(1) * .Dead_Volume_SI(.K_In)) / (.Vol_USS_SI(.K_In) + .Dead_Volume_SI(.K_In))
                        Else
                            .Pinit_Out_Adim = (.Pinit_Out_Adim * .Vol_USS_SI(.K_Out) + .P_ProfOld(.Nb_Maille) * .Dead_Volume_SI(.K_Out)) / (.Vol_USS_SI(.K_Out) + .Dead_Volume_SI(.K_Out))
                        End If
                    End If
            End Select

            .P_Prof = .P_ProfOld.Clone
            pInterOld = PermFluid.Pressure_SI
            If pInterOld = 0 Then pInterOld = 100000

            If Permeability.Inertia = True And PermFluid.Density_SI = 0 Then
                Error_Message = "Fluid density is necessary"
                Exit Sub
            End If

            For i = 1 To .Nb_Maille
                'cas ou le modele d'Hole est utilise
                If Permeability.Tubing_Renamed = True And Keq > 0 Then
                    PermAbs(i) = Keq
                Else
                    PermAbs(i) = .Adim_Perm
                End If
                DensityOld(i) = USS_Rho(.P_ProfOld(i))
                .Adim_Compr(i) = USS_Compr(.P_Prof(i))
                .Adim_Density(i) = USS_Rho(.P_Prof(i))
                .Adim_Perm_Sim(i) = USS_K(.P_Prof(i), .Adim_b, 0.0R, PermAbs(i))
                .Phi(i) = PERM_Misc.Permeability_USS.Phi_SI * (.Adim_ComprCell * (.P_Prof(i) - USS_Adim_Patm) + 1)
            Next i

            i = 1
            ' The first face copies cell 1 and the last face copies cell Nb_Maille.
            PermAbs(.Nb_Maille + i) = PermAbs(i)
            For i = 2 To .Nb_Maille
                ' Interface permeability is the distance-weighted harmonic mean of the two cells,
                ' as for resistances in series. Example: equal widths 0.5 with K = 1 and 3 give
                ' 1.5.
                PermAbs(.Nb_Maille + i) = (.USS_Dx(i - 1) + .USS_Dx(i)) / (.USS_Dx(i - 1) / PermAbs(i - 1) + .USS_Dx(i) / PermAbs(i))
            Next i
            i = .Nb_Maille
            PermAbs(2 * .Nb_Maille + 1) = PermAbs(i)

            'Densite a l'interface
            Pext(.K_In, 0) = .Pinit_In_Adim : Pext(.K_Out, 0) = .Pinit_Out_Adim : Pext(.K_In, 1) = .Pinit_In_Adim : Pext(.K_Out, 1) = .Pinit_Out_Adim

            ' calcul des masses volumiques a l'entree et a la sortie des reservoirs amont et aval
            Uext(.K_In, 2) = 0 : Uext(.K_Out, 2) = 0 : Uext(.K_In, 1) = Uext(.K_In, 2) : Uext(.K_Out, 1) = Uext(.K_Out, 2)

            Select Case PermFluid.Type_Fluid
                Case "liquid"
                    For i = 1 To .Nb_Maille
                        Perm(i) = PermAbs(i + .Nb_Maille)
                        Cpr(i) = .Adim_Compr(1)
                    Next i
                    i = .Nb_Maille + 1
                    Perm(i) = PermAbs(i + .Nb_Maille)
                    Cpr(i) = .Adim_Compr(1)
            End Select

        End With

    End Sub
    Private Sub USS_J_F_Amont(ByRef inr As Integer)

        ' Calcul des dPdT dPdP1 et dPdP2 termes pour le calcul de la jacobianne
        ' Caculs avec les vitesses et les densites aux interfaces et les dp/dt . 
        Dim i As Integer

        With Permeability_USS
            For i = 1 To .Nb_Maille

                ' PhiOld uses the same pore-compressibility formula as .Phi, but with the profile
                ' at the start of the step.
                PhiOld = PERM_Misc.Permeability_USS.Phi_SI * (.Adim_ComprCell * (.P_ProfOld(i) - USS_Adim_Patm) + 1)
                'Vecteur F  
                VecF(i) = -((.Phi(i) * .Adim_Density(i) - PhiOld * DensityOld(i)) * .USS_Dx(i) / .USS_Dt + _
                          Rho(i + 1) * u(i + 1) - Rho(i) * u(i))

            Next i

            ' When inr is 0 only VecF is refreshed, and the LU factors of the previous Jacobian
            ' are reused.
            If inr = 1 Then 'calcul du Jacobien

                ' Termes de la Jacobianne
                '.P_Prof(i - 1)  item11
                '.P_Prof(i)      item12
                '.P_Prof(i + 1)  item13
                i = 1
                ' Column 1 holds the derivative with respect to P_Prof(i-1), column 2 with respect
                ' to P_Prof(i) and column 3 with respect to P_Prof(i+1). The storage term is
                ' d(Phi*Rho)/dP, using dRho/dP = Rho*Compr and dPhi/dP = Phi_SI*ComprCell.
                Jacob(i, 2) = (.Phi(i) * .Adim_Compr(i) + PERM_Misc.Permeability_USS.Phi_SI * .Adim_ComprCell) * .Adim_Density(i) * .USS_Dx(i) / .USS_Dt + _
                Rho(i + 1) * (Cpr(i + 1) * u(i + 1) * dPdP(2, i) + USS_dUdP(.P_Prof(i + 1), .P_Prof(i), Dxest(i), 0, Rho(i + 1), Perm(i))) - _
                      Rho(i) * (Cpr(i) * u(i) * dPextdP(.K_In) + USS_dUdP(.P_Prof(i), Pr(i), Dxouest(i), 1, Rho(i), Perm(i)))
                Jacob(i, 3) = (Rho(i + 1) * (Cpr(i + 1) * u(i + 1) * dPdP(3, i) + USS_dUdP(.P_Prof(i + 1), .P_Prof(i), Dxest(i), 1, Rho(i + 1), Perm(i))))

                For i = 2 To .Nb_Maille - 1
                    Jacob(i, 1) = -Rho(i) * (Cpr(i) * u(i) * dPdP(0, i) + USS_dUdP(.P_Prof(i), .P_Prof(i - 1), Dxouest(i), 0, Rho(i), Perm(i)))
                    Jacob(i, 2) = (.Phi(i) * .Adim_Compr(i) + PERM_Misc.Permeability_USS.Phi_SI * .Adim_ComprCell) * .Adim_Density(i) * .USS_Dx(i) / .USS_Dt + _
                        Rho(i + 1) * (Cpr(i + 1) * u(i + 1) * dPdP(2, i) + USS_dUdP(.P_Prof(i + 1), .P_Prof(i), Dxest(i), 0, Rho(i + 1), Perm(i))) - _
                        Rho(i) * (Cpr(i) * u(i) * dPdP(1, i) + USS_dUdP(.P_Prof(i), .P_Prof(i - 1), Dxouest(i), 1, Rho(i), Perm(i)))
                    Jacob(i, 3) = Rho(i + 1) * (Cpr(i + 1) * u(i + 1) * dPdP(3, i) + USS_dUdP(.P_Prof(i + 1), .P_Prof(i), Dxest(i), 1, Rho(i + 1), Perm(i)))
                Next i

                i = .Nb_Maille
                Jacob(i, 1) = -Rho(i) * (Cpr(i) * u(i) * dPdP(0, i) + USS_dUdP(.P_Prof(i), .P_Prof(i - 1), Dxouest(i), 0, Rho(i), Perm(i)))
                Jacob(i, 2) = (.Phi(i) * .Adim_Compr(i) + PERM_Misc.Permeability_USS.Phi_SI * .Adim_ComprCell) * .Adim_Density(i) * .USS_Dx(i) / .USS_Dt + _
                Rho(i + 1) * (Cpr(i + 1) * u(i + 1) * dPextdP(.K_Out) + USS_dUdP(Pr(i + 1), .P_Prof(i), Dxest(i), 0, Rho(i + 1), Perm(i))) - _
                Rho(i) * (Cpr(i) * u(i) * dPdP(1, i) + USS_dUdP(.P_Prof(i), .P_Prof(i - 1), Dxouest(i), 1, Rho(i), Perm(i)))

            End If
        End With
    End Sub
    Private Sub USS_Mass_Sample(ByRef masse As Double, ByRef n As Integer)
        ' Calcul de la masse de gaz dans la matrice poreuse Masse_Gaz_Matrice...        
        Dim i As Integer
        Dim Masse_Gaz_Matrice_Old As Double

        With Permeability_USS
            masse = 0.0#
            Masse_Gaz_Matrice_Old = 0.0#
            For i = 1 To .Nb_Maille
                Masse_Gaz_Matrice_Old = Masse_Gaz_Matrice_Old + DensityOld(i) * .USS_Dx(i) * USS_Adim_Section * _
                            (PERM_Misc.Permeability_USS.Phi_SI * (.Adim_ComprCell * (.P_ProfOld(i) - USS_Adim_Patm) + 1))
                masse = masse + .Adim_Density(i) * .USS_Dx(i) * USS_Adim_Section * _
                            (PERM_Misc.Permeability_USS.Phi_SI * (.Adim_ComprCell * (.P_Prof(i) - USS_Adim_Patm) + 1))
            Next i
            ' The mass at the output time is interpolated linearly between the start and end of
            ' the step, then made dimensional with Density_Ref*Length_Ref^3. Example:
            ' Temps_Courant_Simul = 0.5, output at 0.48 and dt = 0.04 give the midpoint.
            masse = (masse - (.Temps_Courant_Simul - .Result_Time(n) / .Tps_Ref) * (masse - Masse_Gaz_Matrice_Old) / .USS_Dt) * _
                            .Density_Ref * (.Length_Ref ^ 3)

        End With
    End Sub
    Private Sub USS_MassBal()
        'bilan de masse
        Dim i, j As Integer
        Dim Compress As Double

        With Permeability_USS
            If .Itime = 1 Then
                j = 1
            ElseIf .Itime > 2 Then
                j = .Itime - 1
            Else
                Exit Sub
            End If

            ReDim Preserve Masse_tot(j)

            Select Case PermFluid.Type_Fluid
                Case "liquid"
                    'compressibilite dimensionnement
                    Compress = PermFluid.Compressibility_SI * .P_ref
                    RhoExt(.K_In, 2) = RhoExt(.K_In, 1) * Math.Exp(Compress * (Pext(.K_In, j) - Pext(.K_In, j - 1)))
                    RhoExt(.K_Out, 2) = RhoExt(.K_Out, 1) * Math.Exp(Compress * (Pext(.K_Out, j) - Pext(.K_Out, j - 1)))
                Case "gas"
                    RhoExt(.K_In, 2) = RhoExt(.K_In, 1) / Pext(.K_In, j - 1) * Pext(.K_In, j)
                    RhoExt(.K_Out, 2) = RhoExt(.K_Out, 1) / Pext(.K_Out, j - 1) * Pext(.K_Out, j)
            End Select
            'bilan de masse sur les reservoir amont/aval
            RhoExt(.K_In, 1) = RhoExt(.K_In, 2)
            RhoExt(.K_Out, 1) = RhoExt(.K_Out, 2)

            Vext(.K_In) = .Adim_Vol(.K_In) * (.Adim_ComprV(.K_In) * (Pext(.K_In, j) - USS_Adim_Patm) + 1)
            Vext(.K_Out) = .Adim_Vol(.K_Out) * (.Adim_ComprV(.K_Out) * (Pext(.K_Out, j) - USS_Adim_Patm) + 1)
            Masse_tot(j) = Vext(.K_In) * RhoExt(.K_In, 2) + Vext(.K_Out) * RhoExt(.K_Out, 2)

            For i = 1 To .Nb_Maille
                Masse_tot(j) = Masse_tot(j) + .Adim_Density(i) * .USS_Dx(i) * Sample.Section_SI * _
                              (PERM_Misc.Permeability_USS.Phi_SI * (.Adim_ComprCell * (.P_Prof(i) - USS_Adim_Patm) + 1)) / (.Length_Ref ^ 2)

            Next i
        End With

    End Sub
    Private Sub USS_Output_Abscisse()
        'Sub output   : calculate time abscissa for simulation output and optimization output

        Dim i, j, c As Integer
        Dim Uout() As Double

        Dim Min, Max As Double
        Dim Borne_Min(2), Borne_Max(2) As Double

        With Permeability_USS
            If .Borne_Cout_Active = False Then
                .Borne_Cout_SI(1) = 0
                .Borne_Cout_SI(2) = .Duration_SI
            End If

            ' The fit window defaults to the whole duration and is then narrowed to the time range
            ' of the loaded data.
            Min = .Borne_Cout_SI(1) / .Tps_Ref
            Max = .Borne_Cout_SI(2) / .Tps_Ref

            For i = 0 To 2
                ' A True comparison converts to -1 and Math.Abs turns it into 1, so j is 14 for i
                ' = 0 (dp data) and 7 or 8 for i = 1 or 2 (pressure data).
                j = Math.Abs(CType((i = 0), Integer)) * 14 + Math.Abs(CType((i > 0), Integer)) * (i + 6)
                Borne_Min(i) = VAR_EditPoints(j).LowerX_Values_SI / .Tps_Ref
                Borne_Max(i) = VAR_EditPoints(j).LargerX_Values_SI / .Tps_Ref
            Next

            If .FitOnData = False Then
                'the output is done on the domain (t1,t2) where:
                'if :ModelShowSimul is on, t1 is the current time and t2 = Theoritical duration
                'if :ModelShowSimul is off, t1 is fitting start (on pressure or dp) and t2 is the fitting end
                If .P_Fit(.K_In) Then
                    c = .K_In
                    If Min < Borne_Min(.K_In) Then Min = Borne_Min(.K_In)
                    If Max > Borne_Max(.K_In) Then Max = Borne_Max(.K_In)
                ElseIf .P_Fit(.K_Out) Then
                    c = .K_Out
                    If Min < Borne_Min(.K_Out) Then Min = Borne_Min(.K_Out)
                    If Max > Borne_Max(.K_Out) Then Max = Borne_Max(.K_Out)
                ElseIf .P_Fit(3) Then
                    'both pressures are fitted
                    c = .K_In
                    ' A start before both data starts is raised to the smaller of Borne_Min(1) and
                    ' Borne_Min(2), for example 0.1 and 0.2 give 0.1. A start after either is kept.
                    If Min < Borne_Min(1) And Min < Borne_Min(2) Then Min = -(Borne_Min(1) < Borne_Min(2)) * Borne_Min(1) - (Borne_Min(1) >= Borne_Min(2)) * Borne_Min(2)
                    ' CType(True, Integer) is -1, so the larger bound gets a factor of 0 and Max
                    ' becomes the smaller of Borne_Max(1) and Borne_Max(2). For example 0.9 and
                    ' 0.8 give 0.8.
                    If Max > Borne_Max(1) Or Max > Borne_Max(2) Then Max = (1 + CType((Borne_Max(1) > Borne_Max(2)), Integer)) * Borne_Max(1) + (1 + CType((Borne_Max(1) <= Borne_Max(2)), Integer)) * Borne_Max(2)
                ElseIf .P_Fit(0) Then
                    'dp
                    If Min < Borne_Min(0) Then Min = Borne_Min(0)
                    If Max > Borne_Max(0) Then Max = Borne_Max(0)
                    c = 0
                End If

                ReDim Uout(.NbPoints_Opt_Tot)
                'output time is calculated here
                GEN_Calcul_Abscisse(.NbPoints_Opt_Tot, Min, Max, Uout, Simul_Output.Base, Simul_Output.LogScale, Simul_Output.Logscale_Reverse)

                'Optimization output: these lists are used for optimized pressure ouput and core holder simulation
                ReDim .Optimized_Time(2, .NbPoints_Opt_Tot) : ReDim .Optimized_Pressure(2, .NbPoints_Opt_Tot)
                For j = 1 To 2
                    .Optimized_NbPoints(j) = 0
                    If c = 0 Then
                        Min = Borne_Min(0)
                        Max = Borne_Max(0)
                    Else
                        Min = Borne_Min(j)
                        Max = Borne_Max(j)
                    End If

                    For i = 1 To .NbPoints_Opt_Tot
                        ' Each side keeps only the output times inside its own data range, so the
                        ' two sides can have different counts.
                        If Uout(i) >= Min And Uout(i) <= Max Then
                            .Optimized_NbPoints(j) = .Optimized_NbPoints(j) + 1
                            .Optimized_Time(j, .Optimized_NbPoints(j)) = Uout(i) * .Tps_Ref
                        End If
                    Next
                Next
            Else
                'points optimises = points experimentaux
                USS_X_From_Data(Min, Max)

            End If
            'Simulation output
            ' tableaux a remplir a la nouvelle dimension "NbPoints_Sim_Tot
            ReDim .Result_Time(.NbPoints_Sim_Tot) : ReDim .Result_Pressure(2, .NbPoints_Sim_Tot) : ReDim .Result_Masse_Sample(.NbPoints_Sim_Tot)
            For i = 2 To .NbPoints_Sim_Tot
                ' Result_Time(1) stays 0, so the first output is the initial state.
                ' NbPoints_Sim_Tot must be at least 2. Example: 11 points give steps of
                ' Tps_Ref/10.
                .Result_Time(i) = ((i - 1) / (.NbPoints_Sim_Tot - 1)) * .Tps_Ref
            Next

            'Permeability Profile
            .P_Prof_NbPts = .Nb_Maille + 2
            ReDim .Result_Length(.P_Prof_NbPts)

            j = 1
            .Result_Length(j) = 0
            For i = 1 To 1
                j = j + 1
                .Result_Length(j) = .Result_Length(j - 1) + (0.5 * .USS_Dx(i) * .Length_Ref)
            Next
            For i = 2 To .Nb_Maille
                j = j + 1
                .Result_Length(j) = .Result_Length(j - 1) + (0.5 * (.USS_Dx(i - 1) + .USS_Dx(i)) * .Length_Ref)
            Next
            j = j + 1
            i = .Nb_Maille
            .Result_Length(j) = .Result_Length(j - 1) + (0.5 * .USS_Dx(i) * .Length_Ref)
        End With
    End Sub
    Private Sub USS_Output_Optimized(ByRef Nt() As Integer)
        'optimized pressure output used for optimization or inlet pressure boundary condition
        'must be zero if no value are required (P_input=false)

        Dim i As Integer
        Dim temp As Double

        With Permeability_USS
            For i = 1 To 2
                ' Nt(i) counts the outputs already written for side i and carries over between
                ' calls.
                If (Nt(i) + 1 > .Optimized_NbPoints(i)) Then
                    Continue For
                End If

                If (.Temps_Courant_Simul >= (.Optimized_Time(i, Nt(i) + 1) / .Tps_Ref)) Then
                    ' One step can cross several output times. Each one is written before leaving.
                    Do
                        Nt(i) = Nt(i) + 1
                        ' Interpolation lineaire (pression en fin de pas de temps) - temp (temps en % du pas de temps) * variation en temps
                        temp = Pext(i, .Itime) - _
                            (.Temps_Courant_Simul - (.Optimized_Time(i, Nt(i)) / .Tps_Ref)) * (Pext(i, .Itime) - Pext(i, .Itime - 1)) / .USS_Dt
                        ' The result is converted back to gauge pressure in SI.
                        .Optimized_Pressure(i, Nt(i)) = temp * .P_ref - .Pressure_SI(0)

                        If ((Nt(i) < .Optimized_NbPoints(i))) Then
                            If (.Temps_Courant_Simul >= (.Optimized_Time(i, Nt(i) + 1) / .Tps_Ref)) Then
                                Continue Do
                            End If
                        End If
                        Exit Do
                    Loop
                End If
            Next
        End With

    End Sub
    Private Sub USS_Output_Simulation(ByRef Nt As Integer)
        Dim i As Integer
        Dim temp As Double

        With Permeability_USS
            ' Once all NbPoints_Sim_Tot outputs are written, later calls do nothing.
            If (Nt + 1 > .NbPoints_Sim_Tot) Then
                Exit Sub
            End If

            If (.Temps_Courant_Simul >= .Result_Time(Nt + 1) / .Tps_Ref) Then
                Do
                    Nt = Nt + 1
                    For i = 1 To 2
                        'temp est une pression adimensionnelle; interpolation lineaire               
                        temp = Pext(i, .Itime) - _
                            (.Temps_Courant_Simul - (.Result_Time(Nt) / .Tps_Ref)) * (Pext(i, .Itime) - Pext(i, .Itime - 1)) / .USS_Dt

                        .Result_Pressure(i, Nt) = temp * .P_ref - .Pressure_SI(0)
                    Next

                    USS_Mass_Sample(.Result_Masse_Sample(Nt), Nt)

                    If Nt < .NbPoints_Sim_Tot Then
                        If (.Temps_Courant_Simul >= .Result_Time(Nt + 1) / .Tps_Ref) Then
                            Continue Do
                        End If
                    End If
                    Exit Do
                Loop
            End If
        End With
    End Sub
    Private Sub USS_Perm_Rho_Compr(ByRef P() As Double)
        Dim i As Integer

        With Permeability_USS
            Select Case PermFluid.Type_Fluid
                Case "liquid"
                    'LIQUIDE : integration de rho et compressibilities aux milieu et a l interface 
                    For i = 1 To .Nb_Maille
                        ' For liquid only the density follows pressure, through Rho = RhoOld *
                        ' exp(c * dP). Adim_Compr and Adim_Perm_Sim keep their initial values
                        ' here.
                        .Adim_Density(i) = DensityOld(i) * Math.Exp(.Adim_Compr(i) * (P(i) - .P_ProfOld(i)))
                    Next i
                Case "gas"
                    'GAS  : integration de rho et compressibilites aux milieu et a l interface				
                    For i = 1 To .Nb_Maille
                        .Adim_Compr(i) = 1 / P(i)
                        ' Gas density is proportional to pressure, so P going from 2 to 2.2
                        ' multiplies the density by 1.1. The compressibility is 1/P, and the
                        ' Klinkenberg permeability is K(1 + b/P).
                        .Adim_Density(i) = DensityOld(i) / .P_ProfOld(i) * P(i)
                        .Adim_Perm_Sim(i) = PermAbs(i) * (1 + .Adim_b / P(i))
                    Next i
            End Select
        End With

    End Sub
    Private Sub USS_Result_PressProf(ByRef Pext(,) As Double)
        'output of pressure profile
        Dim i As Short
        Dim Idx_Prof() As Short
        Dim P_Interp() As Double

        ReDim Idx_Prof(2)
        ReDim P_Interp(2)

        With Permeability_USS
            ' calcul de la pression aux interfaces (l'input est la pression a t sans prendre en compte les effets d'inertie
            ' conductibilite des reservoirs et de l'echantillon
            ReDim Preserve .Result_PressProf(.P_Prof_NbPts, .Result_NbPoints)
            P_Interp(.K_In) = Pext(.K_In, .Itime) - _
                (.Temps_Courant_Simul - (.Result_Time(.Result_NbPoints) / .Tps_Ref)) * (Pext(.K_In, .Itime) - Pext(.K_In, .Itime - 1)) / .USS_Dt
            P_Interp(.K_Out) = Pext(.K_Out, .Itime) - _
                (.Temps_Courant_Simul - (.Result_Time(.Result_NbPoints) / .Tps_Ref)) * (Pext(.K_Out, .Itime) - Pext(.K_Out, .Itime - 1)) / .USS_Dt

            'conversion vers le systeme d'unites international
            Idx_Prof(1) = 1
            Idx_Prof(2) = .P_Prof_NbPts
            ' Position 1 of the profile always holds reservoir 2 and the last position always
            ' holds reservoir 1, whatever the flow direction.
            .Result_PressProf(Idx_Prof(.K_Out), .Result_NbPoints) = P_Interp(.K_In) * .P_ref - .Pressure_SI(0)
            .Result_PressProf(Idx_Prof(.K_In), .Result_NbPoints) = P_Interp(.K_Out) * .P_ref - .Pressure_SI(0)

            Idx_Prof(1) = 1
            Idx_Prof(2) = .Nb_Maille
            ' Cell 1 always sits on the K_In side, so the cells are listed backwards when K_In = 1
            ' (ListOrder = -1) and forwards when K_In = 2.
            Dim ListOrder As Short = -(.K_Out - .K_In)
            For i = Idx_Prof(.K_Out) To Idx_Prof(.K_In) Step ListOrder
                Idx_Prof(1) = Idx_Prof(1) + 1
                ' This moves the cell pressure back from the end of the step to the output time by
                ' linear interpolation.
                P_Interp(1) = .P_Prof(i) - _
                    (.Temps_Courant_Simul - (.Result_Time(.Result_NbPoints) / .Tps_Ref)) * (.P_Prof(i) - .P_ProfOld(i)) / .USS_Dt
                .Result_PressProf(Idx_Prof(1), .Result_NbPoints) = P_Interp(1) * .P_ref - .Pressure_SI(0)
            Next

        End With
    End Sub
    Private Sub USS_Tubing_Correction()

        'reference equation : "Steady-State Single-Phase Hydraulics" Paper SPE 16322 by R.E. Hole 1988 (SI Units)
        'equation applied here : 'dP/dx' = 'Q' * 'eta' / ('Omega'*'Rayon hydraulique'^2)
        'the Reynolds number is omitted most of the time

        On Error GoTo ErrMsg

        If Permeability.Tubing_Renamed = False Then Exit Sub
        Keq = 0

        Dim i As Short
        Dim term0, term1, term2, term4 As Double

        term4 = 0.0#

        With Permeability
            For i = 1 To 2
                ' D^2/32 is the Poiseuille permeability of a tube (r^2/8). Each element adds a
                ' resistance of Length / (Area * Permeability).
                term2 = ((.Tubing_Diameter_SI(i)) ^ 2) / (32) '(['diametre'/2]^2/4)
                term1 = ((Math.PI * (.Tubing_Diameter_SI(i)) ^ 2) / 4)
                If (term2 * term1 * .Tubing_Length_SI(i)) > 0 Then term4 = term4 + .Tubing_Length_SI(i) / (term1 * term2)
            Next
        End With

        With Permeability_USS
            term0 = (Math.PI * (.Fritte_Diameter_SI) ^ 2) / (4)
            'hole paper doesn't take into account this term but sample holder is a porous media
            If .Fritte_Perm_SI > 0 And .Fritte_Perm_Corr_SI <= 0 Then .Fritte_Perm_Corr_SI = .Fritte_Perm_SI
            If .Fritte_Length_SI * term0 * .Fritte_Perm_Corr_SI > 0 Then term4 = term4 + .Fritte_Length_SI / (term0 * .Fritte_Perm_Corr_SI)

            If Sample.Length_SI * .Adim_Perm * Sample.Section_SI > 0 Then term4 = term4 + Sample.Length_SI / (.Adim_Perm * (.Length_Ref) ^ 2 * Sample.Section_SI)

            'hole correction if total flow is not zero
            If term4 > 0 Then
                ' This is the equivalent permeability of tubing, frit and sample in series,
                ' referred to the sample length and section and then made dimensionless. With only
                ' the sample present it returns Adim_Perm.
                Keq = ((Sample.Length_SI / Sample.Section_SI) / term4) / (.Length_Ref ^ 2)
            Else
                Exit Sub
            End If

        End With

        Exit Sub

' An error jumps here and exits quietly. Keq then keeps its last value, and USS_Init_Sample uses
' Keq only when it is positive.
ErrMsg:

    End Sub
    Private Sub USS_Var_Frontiere()

        Dim i As Integer

        With Permeability_USS
            Select Case PermFluid.Type_Fluid
                ' For liquid, Perm and Cpr at the faces are those set once in USS_Init_Sample.
                ' Only the gas branch recomputes them at each iteration.
                Case "liquid"
                    i = 1
                    .Phi(i) = PERM_Misc.Permeability_USS.Phi_SI * (.Adim_ComprCell * (.P_Prof(i) - USS_Adim_Patm) + 1) ' La formule mathematique utilisee : dh / ht + d(rho u)/dx = 0 ,  h = Porosite x Rho
                    ' Face 1 takes the K_In reservoir pressure, and face Nb_Maille + 1 takes the
                    ' K_Out one.
                    Pr(i) = Pext(.K_In, .Itime)
                    Rho(i) = USS_RhoL(Pr(i), Cpr(i))
                    ' Every face passes the higher-index pressure first and the lower-index one
                    ' second, so all u values share one sign convention.
                    Uext(.K_In, 2) = USS_Vit(.P_Prof(1), Pext(.K_In, .Itime), Dxouest(i), Rho(i), Perm(i))
                    u(i) = Uext(.K_In, 2)
                    For i = 2 To .Nb_Maille
                        .Phi(i) = PERM_Misc.Permeability_USS.Phi_SI * (.Adim_ComprCell * (.P_Prof(i) - USS_Adim_Patm) + 1)

                        ' The interface pressure uses the same cell-width weighting that dPdP
                        ' differentiates. Example: dx(i-1) = 0.1 and dx(i) = 0.3 give (0.1*P(i-1)
                        ' + 0.3*P(i)) / 0.4.
                        Pr(i) = (.P_Prof(i - 1) * .USS_Dx(i - 1) + .P_Prof(i) * .USS_Dx(i)) / (.USS_Dx(i - 1) + .USS_Dx(i))
                        Rho(i) = USS_RhoL(Pr(i), Cpr(i))
                        u(i) = USS_Vit(.P_Prof(i), .P_Prof(i - 1), Dxouest(i), Rho(i), Perm(i))
                    Next
                    i = .Nb_Maille + 1
                    Pr(i) = Pext(.K_Out, .Itime)
                    Rho(i) = USS_RhoL(Pr(i), Cpr(i))
                    Uext(.K_Out, 2) = USS_Vit(Pext(.K_Out, .Itime), .P_Prof(i - 1), Dxest(i - 1), Rho(i), Perm(i))
                    u(i) = Uext(.K_Out, 2)
                Case "gas"
                    i = 1
                    .Phi(i) = PERM_Misc.Permeability_USS.Phi_SI * (.Adim_ComprCell * (.P_Prof(i) - USS_Adim_Patm) + 1)
                    Pr(i) = Pext(.K_In, .Itime)
                    Rho(i) = USS_RhoG(Pr(i))
                    ' Face permeabilities are stored in PermAbs after the Nb_Maille cell values,
                    ' hence the offset.
                    Perm(i) = USS_K(Pr(i), .Adim_b, 0, PermAbs(i + .Nb_Maille))
                    Cpr(i) = USS_ComprG(Pr(i))
                    Uext(.K_In, 2) = USS_Vit(.P_Prof(1), Pext(.K_In, .Itime), Dxouest(i), Rho(i), Perm(i))
                    u(i) = Uext(.K_In, 2)
                    For i = 2 To .Nb_Maille
                        .Phi(i) = PERM_Misc.Permeability_USS.Phi_SI * (.Adim_ComprCell * (.P_Prof(i) - USS_Adim_Patm) + 1)
                        Pr(i) = (.P_Prof(i - 1) * .USS_Dx(i - 1) + .P_Prof(i) * .USS_Dx(i)) / (.USS_Dx(i - 1) + .USS_Dx(i))
                        Rho(i) = USS_RhoG(Pr(i))
                        Perm(i) = USS_K(Pr(i), .Adim_b, 0, PermAbs(i + .Nb_Maille))
                        Cpr(i) = USS_ComprG(Pr(i))
                        u(i) = USS_Vit(.P_Prof(i), .P_Prof(i - 1), Dxouest(i), Rho(i), Perm(i))
                    Next
                    i = .Nb_Maille + 1
                    Pr(i) = Pext(.K_Out, .Itime)
                    Rho(i) = USS_RhoG(Pr(i))
                    Perm(i) = USS_K(Pr(i), .Adim_b, 0, PermAbs(i + .Nb_Maille))
                    Cpr(i) = USS_ComprG(Pr(i))
                    Uext(.K_Out, 2) = USS_Vit(Pext(.K_Out, .Itime), .P_Prof(i - 1), Dxest(i - 1), Rho(i), Perm(i))
                    u(i) = Uext(.K_Out, 2)
            End Select
        End With
    End Sub
    Private Sub USS_Vecteurs_Pinput()
        Dim i, j As Integer
        Dim dt As Double
        Dim TimeinSI As Double
        Dim P As Double
        Dim succes As Boolean

        ' Calcul des pression amont et avale en chaque point de temps note Tim  (les tableaux clairent n'on pas de fin )

        With Permeability_USS
            DimVect_P_T = 9000
            ' The extra 1000 slots are filled with the last value, so the interpolation's
            ' VectorIndex + 1 stays in range when time slightly exceeds 1.
            ReDim Vect_P_t(DimVect_P_T + 1000)
            ' The 9001 samples are dt apart, so the last one, Vect_P_t(9000), lies one dt past
            ' Duration_SI.
            dt = .Duration_SI / (DimVect_P_T - 1) ' .Duration_SI c'est en fait Tmax et pas temps adimensionnel
            ' When P_input is False the table stays at zero, and USS_CL only reads it when P_input
            ' is True.
            If Not .P_input Then Exit Sub

            'recherche de la premiere pression "from file"
            For j = 1 To 2
                If .P_Impose(j) And (.Type_Pressure(j) = "From_File") Then
                    'calcul de la pression avec les valeurs definies dans les editpoints
                    Indice = 6 + j
                    TimeinSI = 0
                    Dim Tadim As Double = GEN_Calcul_XAdim(TimeinSI)
                    Call Calcul_Analytical(Tadim, P, succes)
                    Vect_P_t(0) = P
                    For i = 1 To DimVect_P_T ' Results completed for Vectors
                        TimeinSI = TimeinSI + dt
                        Tadim = GEN_Calcul_XAdim(TimeinSI)
                        Call Calcul_Analytical(Tadim, P, succes)
                        Vect_P_t(i) = P
                    Next
                    For i = DimVect_P_T + 1 To UBound(Vect_P_t) ' recopie
                        Vect_P_t(i) = Vect_P_t(DimVect_P_T)
                    Next
                    ' Only the first imposed "From_File" side is tabulated. A second one would
                    ' read the same table.
                    Exit For
                End If
            Next
        End With
    End Sub
    Private Sub USS_Verif_et_Adim(ByRef Message As String)
        'check data consistency and find parameters needed for the calculation

        Dim i As Integer
        Dim Dp As Double

        Dim txt() As String
        Dim Param_Names() As String
        Dim Param_Fitted() As Boolean

        With Permeability
            '1: valeurs positives de la permeabilite renseignees
            If .K_SI = 0 Then
                Message = "error: Please enter a permeability value"
                Exit Sub
            End If
        End With

        With Permeability_USS
            '2: Valeurs positives de la port et de la section renseignees
            If Permeability_USS.Phi_SI = 0 Or Sample.Length_SI = 0 Or Sample.Section_SI = 0 Then
                Message = "Error: check porosity, length and section values."
                Exit Sub
            End If

            '3: porous volume is not null
            If Sample.PoreVolume_SI < 1E-30 Then
                Message = "error: pore volume cannot be equal to zero, check the geometrical properties"
                Exit Sub
            End If


            'TEST 4-volume of each reservoir is not null
            ReDim txt(3)
            ReDim Param_Names(2)
            ReDim Param_Fitted(2)
            With Permeability_USS
                Select Case Permeability.Type_Experiment
                    Case "Vup-Vdown"
                        i = 1
                        If (.Vol_USS_SI(i) + .Dead_Volume_SI(i)) < 1.0E-30 Then
                            Message = "error: the total volume  down  (reservoir + dead volume) cannot be zero"
                            Exit Sub
                        End If
                        i = 2
                        If (.Vol_USS_SI(i) + .Dead_Volume_SI(i)) < 1.0E-30 Then
                            Message = "error: the total volume  up  (reservoir + dead volume) cannot be zero"
                            Exit Sub
                        End If

                    Case "Pup-Vdown"
                        i = 1
                        If (.Vol_USS_SI(i) + .Dead_Volume_SI(i)) < 1.0E-30 Then
                            Message = "error: the total volume  down  (reservoir + dead volume) cannot be zero"
                            Exit Sub
                        End If

                    Case "Vup-Pdown"
                        i = 2
                        If (.Vol_USS_SI(i) + .Dead_Volume_SI(i)) < 1.0E-30 Then
                            Message = "error: the total volume  up  (reservoir + dead volume) cannot be zero"
                            Exit Sub
                        End If

                End Select

                ' Length_Ref must be set before USS_Flow_Direction_et_BC_Adim, which divides the
                ' volumes by it. P_ref is set there and must exist before Density_Ref, Adim_Visco
                ' and Adim_b are computed below.
                .Length_Ref = Sample.Length_SI
                'flow direction determination and boundary condition adimensionnalization
                USS_Flow_Direction_et_BC_Adim(Message)
                If Message <> "" Then Exit Sub

                'TEST : Duration of the experiment in SI
                If .Duration_From_Files Then
                    .Duration_SI = 0
                    ' The duration is the latest time found in the P1, P2 and dp data.
                    If VAR_DataPoints(7).NbPoints > 0 Then .Duration_SI = VAR_InfoProperties(7).LargerX_Values_SI
                    If VAR_DataPoints(8).NbPoints > 0 Then
                        If VAR_InfoProperties(8).LargerX_Values_SI > .Duration_SI Then .Duration_SI = VAR_InfoProperties(8).LargerX_Values_SI
                    End If
                    If VAR_DataPoints(14).NbPoints > 0 Then
                        If VAR_InfoProperties(14).LargerX_Values_SI > .Duration_SI Then .Duration_SI = VAR_InfoProperties(14).LargerX_Values_SI
                    End If
                    If .Duration_SI < 1.0E-10 Then
                        Message = "error: duration of the experiment is not defined" & vbNewLine & _
                        ", check the experimental data files or enter a duration in parameters."
                        Exit Sub
                    End If

                Else
                    If .Duration_SI < 1.0E-10 Then
                        Message = "error: duration of the experiment is not defined"
                        Exit Sub
                    End If
                End If
                ' All time is made dimensionless by the duration, so the simulated time runs from
                ' 0 to 1.
                .Tps_Ref = .Duration_SI

                'if 'Show Simulation' and 'Show Fit' are both checked...
                'we have to test if a specific file was loaded against fimary test
                If .FitOnData = True Then
                    If .P_Fit(0) Then 'dp
                        ' Fitting on data is dropped when the matching data set is empty.
                        If VAR_EditPoints(14).NbPoints = 0 Then .FitOnData = False
                    Else
                        'pressure
                        If (VAR_EditPoints(7).NbPoints + VAR_EditPoints(8).NbPoints) = 0 Then .FitOnData = False
                    End If
                End If

                '5-Fluide_Visco_SI non nulle
                If PermFluid.Viscosity_SI < 1.0E-30 Then
                    Message = "error: fluid viscosity cannot be zero"
                    Exit Sub
                End If

                '6-Fluide_SI().Masse_volumique non nulle
                If PermFluid.Density_SI < 1.0E-30 Then
                    Message = "error: fluid density cannot be zero"
                    Exit Sub
                End If

                ' Test sur la section convertie de lechantillon
                USS_Adim_Section = Sample.Section_SI / ((.Length_Ref) ^ 2)

                ' Calcul du facteur de normalisation
                .Density_Ref = (.Tps_Ref ^ 2) * .P_ref / (.Length_Ref ^ 2) : .Adim_Visco = PermFluid.Viscosity_SI / .P_ref / .Tps_Ref
                .Adim_Perm = Permeability.K_Initial_SI / (.Length_Ref ^ 2)

                If Permeability.Inertia Then
                    .Adim_Beta = Permeability.beta_Initial_SI * .Length_Ref
                Else
                    .Adim_Beta = 0
                End If

                If Permeability.Klinkenberg = True Then
                    .Adim_b = Permeability.b_Initial_SI / .P_ref
                Else
                    .Adim_b = 0
                End If

                'Valeur positive de la permeabilite
                'TEST 7: perm cannot be null in SI units
                If .Adim_Perm <= 0 Then
                    Message = "Permeability must be strictly positive."
                    Exit Sub
                End If

                'TEST 8: Data points verification
                If Navigation.Flag_Optim Then
                    If .P_Fit(.K_In) Then
                        If VAR_DataPoints(6 + .K_In).NbPoints = 0 Then Message = "P" & CStr(.K_In)
                    ElseIf .P_Fit(.K_Out) Then
                        If VAR_DataPoints(6 + .K_Out).NbPoints = 0 Then Message = "P" & CStr(.K_Out)
                    ElseIf .P_Fit(3) Then
                        If VAR_DataPoints(6 + .K_In).NbPoints = 0 Then Message = "P" & CStr(.K_In)
                        If VAR_DataPoints(6 + .K_Out).NbPoints = 0 Then
                            If Message <> "" Then Message = Message & " and "
                            Message = Message & "P" & CStr(.K_Out)
                        End If
                    ElseIf .P_Fit(0) Then
                        If VAR_DataPoints(14).NbPoints = 0 Then Message = "DP"
                    End If
                    If Message <> "" Then Message = "No data to fit. Load " & Message & " first."

                    'TEST 9: initial_guess vs bounds
                    Param_Names(0) = "K" : Param_Names(1) = "Beta" : Param_Names(2) = "b"
                    Param_Fitted(0) = Permeability.K_Fit : Param_Fitted(1) = Permeability.beta_Fit : Param_Fitted(2) = Permeability.b_Fit
                    Dim init_value As Double

                    For i = 0 To 2
                        If .BoundsActivated(i) And Param_Fitted(i) Then
                            ' A True comparison is -1, so this picks K_Initial_SI for i = 0,
                            ' beta_Initial_SI for i = 1 and b_Initial_SI for i = 2.
                            init_value = -(i = 0) * Permeability.K_Initial_SI - (i = 1) * Permeability.beta_Initial_SI - (i = 2) * Permeability.b_Initial_SI
                            'TEST 9.1 lower bounds greater than initial guess
                            'TEST 9.2 lower bounds negative
                            'TEST 9.3 upper bounds smaller than initial guess
                            'TEST 9.4 upper and lower bounds equal
                            If .LowerBounds_SI(i) > init_value Then
                                Txt(0) = Txt(0) & " " & Param_Names(i)
                            ElseIf .LowerBounds_SI(i) < 0 Then
                                Txt(3) = Txt(3) & " " & Param_Names(i)
                            End If
                            If .UpperBounds_SI(i) < init_value Then Txt(1) = Txt(1) & " " & Param_Names(i)
                            If .LowerBounds_SI(i) = .UpperBounds_SI(i) Then Txt(2) = Txt(2) & " " & Param_Names(i)
                        End If
                    Next

                    If .LowerBounds_SI(0) = 0 And Param_Fitted(0) = True And .BoundsActivated(0) Then Message = "K lower bound is zero."
                    If Txt(0) <> "" Then
                        If Message = "" Then
                            Message = "Lower bound greater than initial guess, check: " & Txt(0)
                        Else
                            Message = Message & vbNewLine & "Lower bound greater than initial guess, check: " & Txt(0)
                        End If
                    End If
                    If Txt(3) <> "" Then
                        If Message = "" Then
                            Message = "Negative lower bound, check: " & Txt(3)
                        Else
                            Message = Message & vbNewLine & "Negative lower bound, check: " & Txt(3)
                        End If
                    End If
                    If Txt(1) <> "" Then
                        If Message = "" Then
                            Message = "Upper bound smaller than initial guess, check: " & Txt(1)
                        Else
                            Message = Message & vbNewLine & "Upper bound smaller than initial guess, check: " & Txt(1)
                        End If
                    End If
                    If Txt(2) <> "" Then
                        If Message = "" Then
                            Message = "Upper and lower bounds equal, check: " & Txt(2)
                        Else
                            Message = Message & vbNewLine & "Upper and lower bounds equal, check: " & Txt(2)
                        End If
                    End If
                    If Message <> "" Then Exit Sub
                End If


                If Permeability.Inertia Then
                    Dp = Math.Abs(.Pinit_In_Adim - .Pinit_Out_Adim) / .P_ref * .Adim_Perm / .Adim_Visco
                End If

            End With
        End With
    End Sub
    Private Sub USS_X_From_Data(ByRef X1 As Double, ByRef X2 As Double)

        'used when simulated time is the same as experimental data time

        Dim i, k, Nb, index As Integer
        Dim K_Fit(1) As Integer
        Dim max_point, EdIndex As Integer
        Dim X As Double

        With Permeability_USS
            'fit on pressure?
            If .P_Fit(.K_In) Then
                K_Fit(0) = .K_In : K_Fit(1) = .K_In
            ElseIf .P_Fit(.K_Out) Then
                K_Fit(0) = .K_Out : K_Fit(1) = .K_Out
            ElseIf .P_Fit(3) Or .P_Fit(0) Then 'or fit on both coordinates or on dp?
                K_Fit(0) = 1 : K_Fit(1) = 2
            End If

            max_point = 0
            ' When no fit flag is set, K_Fit stays at 0 and no abscissa is built.
            If K_Fit(0) * K_Fit(1) = 0 Then Exit Sub
            'compute abscissa
            For k = K_Fit(0) To K_Fit(1) 'works for one or two
                .Optimized_NbPoints(k) = 0
                ' EdIndex is 6 + k when pressures are fitted and 14 when dp is fitted.
                EdIndex = Math.Abs(CType((.P_Fit(0) = False), Integer)) * (6 + k) + Math.Abs(CType((.P_Fit(0) = True), Integer)) * 14
                Nb = VAR_EditPoints(EdIndex).NbPoints
                For i = 1 To Nb
                    X = VAR_EditPoints(EdIndex).Values_SI(1, i) / .Tps_Ref
                    If X >= X1 And X <= X2 Then
                        .Optimized_NbPoints(k) = .Optimized_NbPoints(k) + 1
                        If max_point < .Optimized_NbPoints(k) Then max_point = .Optimized_NbPoints(k)
                        ' ReDim Preserve can only resize the last dimension, which is why time is
                        ' the second index of these arrays, as it is for Pext and
                        ' Result_PressProf.
                        ReDim Preserve .Optimized_Time(2, max_point)
                        .Optimized_Time(k, .Optimized_NbPoints(k)) = X * .Tps_Ref
                    End If
                Next
            Next
            If max_point = 0 Then Exit Sub

            ReDim Preserve .Optimized_Time(2, max_point)
            ReDim Preserve .Optimized_Pressure(2, max_point)

            ' The side that is not fitted gets the same times as the fitted side, so both
            ' pressures are output together.
            If .P_Fit(.K_In) Then
                .Optimized_NbPoints(.K_Out) = .Optimized_NbPoints(.K_In)
                For index = 1 To .Optimized_NbPoints(.K_Out) : .Optimized_Time(.K_Out, index) = .Optimized_Time(.K_In, index) : Next
            ElseIf .P_Fit(.K_Out) Then
                .Optimized_NbPoints(.K_In) = .Optimized_NbPoints(.K_Out)
                For index = 1 To .Optimized_NbPoints(.K_In) : .Optimized_Time(.K_In, index) = .Optimized_Time(.K_Out, index) : Next
            End If

        End With
    End Sub
    Public Sub PERM_USS_DeadVolume(ByRef Index As Short)
        'reservoir steady-state pressure decrease effect (dead volume)

        Dim j, k As Short
        Dim Pint_1() As Double

        ReDim Pint_1(2)

        On Error Resume Next

        ' Pint_1(0) is read from the opposite side. Any Index other than 1 or 2 leaves j at 0.
        If Index = 1 Then j = 2
        If Index = 2 Then j = 1

        If Permeability_USS.Type_Pressure(j) = "from_file" Then
            Pint_1(0) = VAR_EditPoints(6 + j).LowerY_Values_SI
        Else
            Pint_1(0) = Permeability_USS.Pressure_SI(j)
        End If

        With VAR_EditPoints(Index + 6)
            'searching for inflection point (max dp)
            k = 1
            Dim dp As Double = 0
            ' The largest jump between consecutive points is taken as the moment the valve opens.
            ' With fewer than two points, or with no change at all, k stays 1 and the dead volume
            ' comes out as zero.
            For j = 2 To .NbPoints
                If dp < Math.Abs(.Values_SI(2, j) - .Values_SI(2, j - 1)) Then
                    dp = Math.Abs(.Values_SI(2, j) - .Values_SI(2, j - 1))
                    k = j
                End If
            Next

            If k > 1 Then
                Pint_1(1) = .Values_SI(2, k - 1)
            Else
                Pint_1(1) = .Values_SI(2, k)
            End If
            Pint_1(2) = .Values_SI(2, k)
        End With
        With Permeability_USS
            ' Gas balance when the valve opens: Vol_USS*P1 + Vd*P0 = (Vol_USS + Vd)*P2, so Vd =
            ' Vol_USS*(P2 - P1)/(P0 - P2). Example: 10 cm3, P1 = 1, P2 = 1.5 and P0 = 5 give 1.43
            ' cm3. P0 must differ from P2.
            .Dead_Volume_SI(Index) = .Vol_USS_SI(Index) * (Pint_1(2) - Pint_1(1)) / (Pint_1(0) - Pint_1(2))
        End With
    End Sub
    Public Sub PERM_USS_DeadVolume_Verif(ByRef Index As Short, ByRef Mesg As String)
        'check dead volume initial guess
        On Error Resume Next
        Mesg = ""
        If (Index < 1) Or (Index > 2) Then
            Mesg = "Error wrong index sub PERM_USS_DeadVolume."
            Exit Sub
        End If

        If Permeability_USS.P_Init_Sample = "P1P2" Then
            Mesg = "Steady-state experiment: no dead volume effect."
            Exit Sub
        ElseIf Permeability_USS.P_Init_Sample = "P" & Index Then
            Select Case GEN_Info.Categorie
                Case "darcypress"
                    If Index = 1 Then
                        Mesg = "Pdown"
                    Else
                        Mesg = "Pup"
                    End If
                Case Else
                    Mesg = "P" & Index
            End Select
            ' The first "P" becomes "V", so "Pdown" reads "Vdown".
            Mesg = "Sample at " & Mesg & ": no " & Replace(Mesg, "P", "V", 1, 1) & " effect."
            Exit Sub

        End If

        If Permeability_USS.Dead_Volume_Auto(Index) Then
            If VAR_EditPoints(Index + 6).NbPoints < 1 Then
                Select Case GEN_Info.Categorie
                    Case "darcypress"
                        If Index = 1 Then
                            Mesg = "Pdown"
                        Else
                            Mesg = "Pup"
                        End If
                    Case Else
                        Mesg = "P" & Index
                End Select
                Mesg = "No " & Mesg & " data: edit pressure first."
            End If
        End If
    End Sub
End Module
