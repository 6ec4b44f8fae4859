' Fits the selected history-match parameters by driving native least-squares solvers in a loop:
' the solver returns new parameter values and a code, and the VB side then evaluates the model or
' its finite-difference derivatives and calls again. Boucle_Optimisation uses OPTIMDIALOG with a
' scalar error, its gradient and a constraint Jacobian. Boucle_Optimisation_BCNLS uses BCNLSDIALOG
' with a residual vector, its Jacobian and linear constraints. Each evaluation pushes values with
' Optim_To_Simul, reinterpolates the spline, Akima and Hermite properties, and runs
' Optim_Simul_Direct. Progress goes to GEN_Optim_Function.Ecart and the forms, the stop flag is
' polled through DoEvents, and a stop or failure restores memory slot 3. Option Compare Text makes
' the interpolation-name comparisons case-insensitive.
Option Compare Text

Partial Module TPF_Optimisation
    ''' <summary>
    ''' Drives OPTIMDIALOG by reverse communication: c is both an input and an output of the solver
    ''' and picks which evaluation block runs next. The parameters travel through the shared state
    ''' in TPF_Defaut and GEN_Defaut, not through arguments. succes becomes True only when the
    ''' solver returns with c other than 1 or 2.
    ''' </summary>
    Public Sub Boucle_Optimisation(ByRef succes As Boolean)
        On Error GoTo errHandler

        '' Initialisation
        GEN_Defaut.Navigation.Flag_OptimStop = False


        Dim CR As String = Chr(10)
        Dim erreur, Param_Value, erreur3, tolerance, dxmin As Double
        Dim succes_simul, flag_simul As Boolean
        Dim c, d, f, h, i, j, k, m, n, o, p, q, r, s, num_var, BadValue As Integer
        Dim dl, it, infdf, inform As Integer
        Dim B_exp(), fvec_dsnls(), gradient_fd(), WA1(), WA2(), BINF_LOC(), BSUP_LOC(), WA4(), resultats_simul(), forward(), forward_fd() As Double
        Dim fd_jac(,), WA3(,), DiffederiveeFitdn(,), derivees_partiellesFitdn(,) As Double
        Dim Ref_Contrainte(), iwa_dsnls() As Integer
        Dim Idf_Valeur As String = ""

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        GEN_Defaut.GEN_Optim_Function.NbSteps = 0
        succes = False

        With TPF_Defaut.TPF_Optim
            f = 0

            i = .Fit_Nb_HM

            n = 0
            o = 0

            ' A zero MaxIter or MaxFunction means "use the default", which is 100 iterations and
            ' 10 functions. Accuracy is floored at 1e-20, so a zero or negative setting still
            ' gives the solver a positive tolerance.
            If .MaxIter = 0 Then
                s = 100
            Else
                s = .MaxIter
            End If

            If .Accuracy < 1.0E-20 Then
                tolerance = 1.0E-20
            Else
                tolerance = .Accuracy
            End If

            dxmin = 1000
            BadValue = 2

            If .MaxFunction = 0 Then
                p = 10
            Else
                p = .MaxFunction
            End If

            '---------------------------------------------------------------------------
            'k spline
            For k = 1 To 3
                ' Index 1 sets Pc_Monotonous and indexes 2 and 3 set Kr_Monotonous, but only for
                ' interpolated properties that have optimisation points. The flags are only ever
                ' raised here, never cleared, so earlier settings remain.
                Select Case GEN_Defaut.VAR_InfoProperties(k).Analytical_Type
                    Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                        If GEN_Defaut.VAR_OptimPoints(k).NbPoints <> 0 Then
                            If k = 1 Then
                                .Pc_Monotonous = True
                            Else
                                .Kr_Monotonous = True
                            End If
                        End If
                End Select
            Next

            '----------------------------------------------------------------------------
            m = .CT_NbPoints
            ' CInt(True) is -1, so Abs of the sum counts the raised flags. For example, two flags
            ' and CT_NbPoints = 10 give d = 2*2*10 + 1 = 41: row 1 is the objective and rows 2 to
            ' 41 are the constraints.
            d = 2 * Math.Abs(CInt(.Kr_Monotonous) + CInt(.Kr_Positif) + CInt(.Pc_Monotonous)) * m + 1
            r = i + 1

            '---------------------------DSNLS----------------------------------------
            q = d

            ' All arrays are used from index 1, because each one is passed to the solver through
            ' its element 1. Index 0 stays unused.
            ReDim B_exp(i)
            ReDim fvec_dsnls(d)
            ReDim gradient_fd(i)
            ReDim fd_jac(d, i)
            ReDim WA1(d + i + i + 2)
            ReDim WA3(i + 1, i + 1)
            ReDim WA2(i + 1)
            ReDim BINF_LOC(i)
            ReDim BSUP_LOC(i)
            ReDim Ref_Contrainte(2 * d + 13)
            ' Workspace size grows with i and d. For example, i = 3 and d = 41 give 114 + 164 +
            ' 205 + 68 = 551 elements.
            ReDim WA4(2 * i * (i + 16) + 4 * d + 5 * d + 68)
            ReDim resultats_simul(d)
            ReDim iwa_dsnls(19 + d)
            ReDim forward(d)
            ReDim forward_fd(i)

            '-----------------------------

            Dim Facteur_Pc As Double = 100000
            If Facteur_Pc = 0 Then
                MsgBox("error: facteur_Pc = 0 ")
                Exit Sub
            End If

            'facteur rapide capillary pressure
            For j = 1 To i 'i HM

                ' The starting values come from Memory_Param slot 3, the same slot that the stop
                ' and error paths restore from. The listed indices are divided by Facteur_Pc
                ' before the solver sees them, so a stored 250000 becomes 2.5.
                num_var = .Ref_Table(j)
                B_exp(j) = .Memory_Param(num_var, 3)


                If num_var = 33 Then B_exp(j) = B_exp(j) / Facteur_Pc
                If num_var = 34 Then B_exp(j) = B_exp(j) / Facteur_Pc
                If (num_var > 36) And (num_var < 48) Then B_exp(j) = B_exp(j) / Facteur_Pc
                If num_var = 61 Then B_exp(j) = B_exp(j) / Facteur_Pc
                If num_var = 62 Then B_exp(j) = B_exp(j) / Facteur_Pc
                If num_var = 63 Then B_exp(j) = B_exp(j) / Facteur_Pc
            Next j

            For j = 1 To i 'i HM
                num_var = .Ref_Table(j)
                ' Bounds are computed from the already scaled starting value, so they are in the
                ' same units as B_exp.
                Calcul_Bornes(num_var, B_exp(j), BINF_LOC(j), BSUP_LOC(j))
            Next j

            ' Every constraint row starts at -1. The finite-difference loops below fill fd_jac
            ' only for rows whose entry is still -1.
            For j = 1 To d
                Ref_Contrainte(j) = -1
            Next j


            c = 0
            '---------------------------------------------------------------------------
            .PremierPassage = True

10:
            ' With c = 0 (the first pass), both this block and the gradient block run before the
            ' first solver call. A later c = 1 runs only this block.
            If (c = 0) Or (c = 1) Then

                'evaluation fcout -> init pour DSNLS (fvec)... vecteur contraintes
                'généralement cci appel au vecteur de contraintes au premier passage permet de créer ts
                'les plots/ vars pour l'optimisation sur les points plutot que sur pente de tjs(pas d'inter au premier passage)

                For k = 1 To 3

                    If GEN_Defaut.VAR_InfoProperties(k).Analytical_Type = "Splines Interpolation" Or GEN_Defaut.VAR_InfoProperties(k).Analytical_Type = "Akima Interpolation" _
                        Or GEN_Defaut.VAR_InfoProperties(k).Analytical_Type = "Hermite Interpolation" Then
                        If GEN_Defaut.VAR_OptimPoints(k).NbPoints <> 0 Then 'si pas de plot alors rien
                            GEN_CalculInterpol_Optim(k)
                        End If
                    End If
                Next k

                '-------------------------------------------------------------------------------------------------
                '  appel simulation directe avec les opt variables actuelles
                Optim_Simul_Direct(succes_simul)
                ' A failed direct simulation shows a message and takes the restore path at label
                ' 30, so succes stays False.
                If succes_simul = False Then MsgBox("error: direct simulation optimization loop fonction evaluation") : GoTo 30

                '-------------------------------------------------------------------------------------------------
                'calcul erreur totale
                Optim_Calcul_Fonction_Cout(erreur)
                ' Error_Total_SI keeps the error at the base point. The gradient block divides the
                ' change from this value, so a function evaluation must happen before any gradient
                ' evaluation.
                .Error_Total_SI = erreur
                erreur3 = .Error_Total_SI


                If (.PremierPassage = True) Then

                    GEN_Defaut.GEN_Optim_Function.NbSteps += 1

                    ReDim Preserve GEN_Defaut.GEN_Optim_Function.Ecart(GEN_Defaut.GEN_Optim_Function.NbSteps)
                    GEN_Defaut.GEN_Optim_Function.Ecart(GEN_Defaut.GEN_Optim_Function.NbSteps) = erreur3

                    frmTPF_Optim_Home.Actualise_All_Forms()
                    frmTPF_Optim_Home.Actualise_Graphs()

                    .PremierPassage = False
                End If

                '-------------------------------------------------------------------------------------------------
                ' calcul Pc et Kr
                Optim_Calcul_Contraintes_PcKr(fvec_dsnls)


                '-------------------------------------------------------------------------------------------------
                System.Windows.Forms.Application.DoEvents()
                If GEN_Defaut.Navigation.Flag_OptimStop = True Then GoTo 30
            End If

20:
            If (c = 0) Or (c = 2) Then

                ' Forward-difference step, relative to the value and at least 1e-10. It flips sign
                ' when a forward step would cross the upper bound. Example: B = 2 and Gradient =
                ' 0.01 give a step of 0.02, but with BSUP = 2.01 the model is evaluated at 1.98
                ' instead.
                For j = 1 To i
                    forward_fd(j) = System.Math.Abs(B_exp(j)) * .Gradient
                    If (forward_fd(j) < 0.0000000001) Then forward_fd(j) = 0.0000000001
                    Param_Value = B_exp(j) + forward_fd(j)
                    If (Param_Value > BSUP_LOC(j)) Then forward_fd(j) = -forward_fd(j)
                    Param_Value = B_exp(j) + forward_fd(j)

                    num_var = .Ref_Table(j)

                    Optim_To_Simul(num_var, Param_Value)

                    '  ReInterpolation
                    For k = 1 To 3

                        If GEN_Defaut.VAR_InfoProperties(k).Analytical_Type = "Splines Interpolation" Or GEN_Defaut.VAR_InfoProperties(k).Analytical_Type = "Akima Interpolation" _
                            Or GEN_Defaut.VAR_InfoProperties(k).Analytical_Type = "Hermite Interpolation" Then
                            If GEN_Defaut.VAR_OptimPoints(k).NbPoints <> 0 Then 'si pas de plot alors rien
                                GEN_CalculInterpol_Optim(k)
                            End If
                        End If
                    Next k


                    '-------------------------------------------------------------------------------------------------
                    '  appel simulation directe avec les opt variables actuelles
                    Optim_Simul_Direct(succes_simul)
                    If succes_simul = False Then MsgBox("error: direct simulation optimization loop gradient evaluation") : GoTo 30

                    Optim_Calcul_Fonction_Cout(erreur)
                    ' Dividing by the signed step keeps the slope correct when the step was
                    ' flipped backward.
                    gradient_fd(j) = (erreur - .Error_Total_SI) / forward_fd(j)

                    ' The parameter is put back before the next one is perturbed, so each partial
                    ' derivative moves only one variable.
                    Param_Value = B_exp(j)
                    Optim_To_Simul(num_var, Param_Value)


                    '-------------------------------------------------------------------------------------------------
                    System.Windows.Forms.Application.DoEvents()
                    If GEN_Defaut.Navigation.Flag_OptimStop = True Then GoTo 30
                Next j

                ' Row 1 is the objective; its derivatives go in gradient_fd, so its fd_jac entries
                ' are zeroed while the row is still marked -1.
                If (Ref_Contrainte(1) = -1) Then
                    For k = 1 To i
                        fd_jac(1, k) = 0
                    Next k
                End If


                ' calcul derivees partielles contraintes  / écart
                If (d > 1) Then

                    For j = 1 To i
                        ' Each constraint column is built by perturbing one parameter,
                        ' re-evaluating the constraints into forward, and restoring the value.
                        ' Only rows 2 to d are filled, so nothing happens when d is 1.
                        Param_Value = B_exp(j) * (1 + forward_fd(j))
                        num_var = .Ref_Table(j)
                        Optim_To_Simul(num_var, Param_Value)
                        Optim_Calcul_Contraintes_PcKr(forward)
                        Param_Value = B_exp(j)
                        Optim_To_Simul(num_var, Param_Value)

                        '---------------------------------DSNLS----------------------------------------------------------------
                        For h = 2 To d
                            If (Ref_Contrainte(h) = -1) Then
                                fd_jac(h, j) = forward(h) - fvec_dsnls(h)
                            End If
                        Next h
                        '-------------------------------------------------------------------------------------------------
                        System.Windows.Forms.Application.DoEvents()
                        If GEN_Defaut.Navigation.Flag_OptimStop = True Then GoTo 30
                    Next j
                End If
            End If


            ' TransposeReOrderMatrix_Inv turns the 1-based VB matrices into 0-based blocks one
            ' element smaller in each dimension. Passing element (0, 0) by reference then hands
            ' the Fortran routine the whole contiguous block.
            ReDim DiffederiveeFitdn(WA3.GetLength(0) - 2, WA3.GetLength(1) - 2)
            DiffederiveeFitdn = TransposeReOrderMatrix_Inv(WA3)

            ReDim derivees_partiellesFitdn(fd_jac.GetLength(0) - 2, fd_jac.GetLength(1) - 2)
            derivees_partiellesFitdn = TransposeReOrderMatrix_Inv(fd_jac)

            'Call du sous programme fortran DSNLS (valeurs et derivees parietlles de B calculees par sous prog + contraintes optims sous forme de vecteur
            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)

            ' B_exp, c, erreur3 and the work arrays are updated in place. c comes back as 1
            ' (evaluate the function), 2 (evaluate the gradient) or another value meaning the
            ' solver has finished.
            OPTIMDIALOG(c, d, f, i, n, BINF_LOC(1), BSUP_LOC(1), o, s, B_exp(1), erreur3, fvec_dsnls(1), gradient_fd(1), derivees_partiellesFitdn(0, 0), q, WA1(1), DiffederiveeFitdn(0, 0), r, WA2(1), tolerance, dxmin, p, Ref_Contrainte(1), BadValue, WA4(1), iwa_dsnls(1), resultats_simul(1), dl, it, infdf, inform)

            ' The matrices are converted back so the next evaluation writes into the usual 1-based
            ' layout.
            WA3 = TransposeReOrderMatrix(DiffederiveeFitdn)

            fd_jac = TransposeReOrderMatrix(derivees_partiellesFitdn)

            ' A positive infdf from the solver is reported through ErreurFit_IMSL, and the loop
            ' carries on.
            If infdf > 0 Then
                ErreurFit_IMSL()
            End If

            System.Windows.Forms.Application.DoEvents()
            If GEN_Defaut.Navigation.Flag_OptimStop = True Then
                GoTo 30
            End If

            ' After every solver return, the current B_exp are written into the simulation and
            ' saved through Simul_to_Memory and Memory_to_Final with Memory_Index set to 3.
            For j = 1 To i
                num_var = .Ref_Table(j)
                Param_Value = B_exp(j)
                Optim_To_Simul(num_var, Param_Value)
                .Memory_Index = 3
                Simul_to_Memory()
                Memory_to_Final()
            Next j


            ' A function request jumps back before the Ecart history is extended. Only returns
            ' with any other c add a step to the history and refresh the graphs.
            If c = 1 Then GoTo 10

            GEN_Defaut.GEN_Optim_Function.NbSteps += 1

            ReDim Preserve GEN_Defaut.GEN_Optim_Function.Ecart(GEN_Defaut.GEN_Optim_Function.NbSteps)
            GEN_Defaut.GEN_Optim_Function.Ecart(GEN_Defaut.GEN_Optim_Function.NbSteps) = erreur3

            frmTPF_Optim_Home.Actualise_All_Forms()
            frmTPF_Optim_Home.Actualise_Graphs()

            ' A gradient request skips the function block, so it reuses the Error_Total_SI and
            ' fvec_dsnls of the last function evaluation.
            If c = 2 Then GoTo 20

            ' This is reached only when c is neither 1 nor 2, meaning the solver has finished. A
            ' bound counts as reached within an absolute 1e-10.
            Dim flag_bounds_atteinte As Boolean = False
            For k = 1 To i
                If (System.Math.Abs(B_exp(k) - BINF_LOC(k)) < 0.0000000001) Then flag_bounds_atteinte = True
                If (System.Math.Abs(B_exp(k) - BSUP_LOC(k)) < 0.0000000001) Then flag_bounds_atteinte = True
            Next

            ' The message is always built but shown only when some variable is within 1e-10 of
            ' either bound. succes is still True in that case.
            Idf_Valeur = "one of the fitted variable have reach a bound " + CR + CR + "continue the optimisation using this new value (accept)"
            If flag_bounds_atteinte = True Then
                MsgBox(Idf_Valeur)
            End If

            succes = True
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Exit Sub

30:
        End With
        'restauration dans la simulation initiale des parametres avant optimisation en cas de stop ou d'erreur dans l'optimisation
        TPF_Defaut.TPF_Optim.Memory_Index = 3
        ' Reached by GoTo 30 on a stop request or a failed simulation. It reloads slot 3 into the
        ' final and simulation values and leaves succes False.
        Memory_to_Final()
        Memory_to_Simul(flag_simul)
        succes = False

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        Exit Sub
' The handler reports the error, restores the parameters saved in memory slot 3 and resets the
' cursor. succes stays False as set at the start.
errHandler:
        ' Any run-time error in either the solver loop or the evaluations ends up here, including
        ' errors raised inside the native calls that surface as exceptions.
        MsgBox("error: optimization loop " + Err.Description)
        TPF_Defaut.TPF_Optim.Memory_Index = 3
        Memory_to_Final()
        Memory_to_Simul(flag_simul)


        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Same overall pattern as Boucle_Optimisation, but it uses BCNLSDIALOG with a residual vector
    ''' vint_F of length c and its Jacobian DFX_BCNLS. The call is repeated while iterfin comes back
    ''' as 6. It also tracks the best error itself and stops early when MaxFunction evaluations in a
    ''' row fail to improve it.
    ''' </summary>
    Public Sub Boucle_Optimisation_BCNLS(ByRef succes As Boolean)
        On Error GoTo errHandler

        '' Initialisation
        GEN_Defaut.Navigation.Flag_OptimStop = False


        Dim CR As String = Chr(10)
        Dim c, d, f, i, j, k, num_var As Integer
        Dim Idf_Valeur As String = ""
        Dim nsub, iterfin, info, lenw, lenwa, lenpvt, ierr, nb_occurences As Integer
        Dim Param_Value, fx_norme, erreur_funct_co As Double
        Dim p, bmax, succes_simul, flag_simul As Boolean
        ' pas_relatif starts at 0 from Nothing, is set to Gradient right after, and is reset to
        ' Gradient on each strict improvement.
        Dim pas_relatif As Double = Nothing
        Dim iprmt_BCNLS(), IA_BCNLS(), WA2_BCNLS() As Integer
        Dim rprmt_BCNLS(), Xinf_BCNLS(), Xsup_BCNLS(), B_exp(), Bref_loc(), vint_F(), vint_FDF(), forward_fd(), BINF_BCNLS(), BSUP_BCNLS(), WA1_BCNLS() As Double
        Dim A_BCNLS(,), DFX_BCNLS(,), A_BCNLStODFX(,), DfxtODFX(,) As Double

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        GEN_Defaut.GEN_Optim_Function.NbSteps = 0
        succes = False

        pas_relatif = TPF_Defaut.TPF_Optim.Gradient

        With TPF_Defaut.TPF_Optim

            i = .Fit_Nb_HM

            '--------------------------------------------------------------

            c = 0

            ' Each selected data series and each selected profile flag adds 1, because CInt(True)
            ' is -1. The count is then multiplied by the number of time steps. Example: three
            ' selected items and 50 time steps give c = 150 residuals.
            For j = 0 To TPF_Defaut.TPF_Simul.Optim_Data_Dim
                c -= CInt((.Fit_Data(j)))
            Next j

            c -= CInt((.Fit_RefSaturationProfils))
            c -= CInt((.Fit_NonRefSaturationProfils))
            c -= CInt((.Fit_RefPressureProfils))
            c -= CInt((.Fit_NonRefPressureProfils))

            c = TPF_Defaut.TPF_Simul.Temps_Nb_Total * c
        End With

        'toutes les contraintes en funct_scd (sauf monotone)
        ReDim vint_F(c)
        p = True

        ' The baseline uses the current simulation results, since no direct simulation runs first.
        ' p is True on the evaluations whose Error_Total_SI is read afterwards, and False on
        ' perturbed ones.
        Optim_Calcul_Vecteur_F(vint_F, p)

        ' erreur_funct_co holds the best error so far. Later evaluations are compared against it.
        erreur_funct_co = TPF_Defaut.TPF_Optim.Error_Total_SI

        GEN_Defaut.GEN_Optim_Function.NbSteps += 1
        ReDim Preserve GEN_Defaut.GEN_Optim_Function.Ecart(GEN_Defaut.GEN_Optim_Function.NbSteps)
        GEN_Defaut.GEN_Optim_Function.Ecart(GEN_Defaut.GEN_Optim_Function.NbSteps) = erreur_funct_co

        frmTPF_Optim_Home.Actualise_All_Forms()
        frmTPF_Optim_Home.Actualise_Graphs()
        '--------------------------------------------------------------

        d = 1
        ' f is handed to BCNLSDIALOG alongside DfxtODFX and equals its row count c.
        f = c

        ReDim iprmt_BCNLS(6)
        ReDim rprmt_BCNLS(7)

        ReDim Xinf_BCNLS(i)
        ReDim Xsup_BCNLS(i)
        ReDim Bref_loc(i)
        ReDim B_exp(i)
        ' vint_F is reallocated to zeros here, so the first solver call receives an all-zero
        ' residual vector. The baseline survives only through erreur_funct_co.
        ReDim vint_F(c)
        ReDim DFX_BCNLS(c, i)
        ReDim vint_FDF(c)
        ReDim forward_fd(i)
        '------------------------------------------------------------------------------------------

        'toujours la solution exprimee en bars et millidarcy comme avec de prolem
        Dim Facteur_Pc As Double = 100000
        For j = 1 To i
            num_var = TPF_Defaut.TPF_Optim.Ref_Table(j)
            ' Same slot 3 load and Facteur_Pc scaling as in Boucle_Optimisation. Bref_loc keeps a
            ' copy of the scaled start point for the solver.
            B_exp(j) = TPF_Defaut.TPF_Optim.Memory_Param(num_var, 3)

            If num_var = 33 Then B_exp(j) = B_exp(j) / Facteur_Pc
            If num_var = 34 Then B_exp(j) = B_exp(j) / Facteur_Pc
            If (num_var > 36) And (num_var < 48) Then B_exp(j) = B_exp(j) / Facteur_Pc
            If num_var = 61 Then B_exp(j) = B_exp(j) / Facteur_Pc
            If num_var = 62 Then B_exp(j) = B_exp(j) / Facteur_Pc
            If num_var = 63 Then B_exp(j) = B_exp(j) / Facteur_Pc

            ' ReOptimisation en solution de prolem.ref2=0 et apres x_prolem.ref2(ref_table) = 1 pour eviter pb min max tjs ok
            Bref_loc(j) = B_exp(j)
        Next j
        Calcul_Bornes_BCNLS(i, B_exp, Xinf_BCNLS, Xsup_BCNLS)
        ' d starts at 1 and is passed to Optim_Nb_Contraintes_BCNLS before it sizes A_BCNLS and
        ' the constraint bounds. The constraint rows are then filled from the variable bounds.
        Optim_Nb_Contraintes_BCNLS(i, d)

        'nb occurence par ligne 2*nb_h+1
        'defini egalement dans simul nlambda
        ReDim A_BCNLS(d, i)
        ReDim IA_BCNLS(d)
        ReDim BINF_BCNLS(d)
        ReDim BSUP_BCNLS(d)
        Optim_Calcul_Contraintes_BCNLS(i, d, A_BCNLS, BINF_BCNLS, BSUP_BCNLS, Xinf_BCNLS, Xsup_BCNLS, IA_BCNLS)

        lenpvt = d
        ' Workspace sizes grow with i, c and d. For example, i = 3, c = 150 and d = 1 give lenw =
        ' 2*238 = 476 and lenwa = 2*3197 = 6394.
        lenw = 2 * (5 * d + 12 * i + 47 + c)
        lenwa = 2 * (41 * i + 6 * c + 11 * d + (c + d) * (i + 1) + (d + 2 * i + 6) * (d + 2 * i + 6 + 7) + 8 * c + 99)

        ReDim WA2_BCNLS(lenw)
        ReDim WA1_BCNLS(lenwa)
        '----------------------------------------------------------------------------------------------------

        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)
        ' INIT_DB2NLS_PARAM fills the defaults first. The selected entries are then overwritten,
        ' and rprmt entries 1 to 6 all take Accuracy, so both tolerances quoted in the final
        ' messages equal Accuracy.
        INIT_DB2NLS_PARAM(iprmt_BCNLS(1), rprmt_BCNLS(1))
        iprmt_BCNLS(2) = TPF_Defaut.TPF_Optim.MaxIter
        iprmt_BCNLS(3) = 0
        iprmt_BCNLS(5) = 1
        iprmt_BCNLS(6) = 1

        For j = 1 To 6
            rprmt_BCNLS(j) = TPF_Defaut.TPF_Optim.Accuracy
        Next


        ReDim A_BCNLStODFX(A_BCNLS.GetLength(0) - 2, A_BCNLS.GetLength(1) - 2)
        A_BCNLStODFX = TransposeReOrderMatrix_Inv(A_BCNLS)
        '----------------------------------------------------------
        ReDim DfxtODFX(DFX_BCNLS.GetLength(0) - 2, DFX_BCNLS.GetLength(1) - 2)
        DfxtODFX = TransposeReOrderMatrix_Inv(DFX_BCNLS)
        '-------------------------------------------------------------------------------------------------------------------

        'premiere initialisation des variables a la suite d'une adaptation aux spear pour la creation des reflines
        TPF_Defaut.TPF_Optim.PremierPassage = True
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)
        ' The first call only initialises the solver. It returns iterfin, which the code below
        ' tests against 6.
        BCNLSDIALOG(c, i, d, A_BCNLStODFX(0, 0), lenpvt, BINF_BCNLS(1), BSUP_BCNLS(1), IA_BCNLS(1), Xinf_BCNLS(1), Xsup_BCNLS(1), Bref_loc(1), B_exp(1), fx_norme, iterfin, iprmt_BCNLS(1), rprmt_BCNLS(1), vint_F(1), DfxtODFX(0, 0), f, WA2_BCNLS(1), lenw, WA1_BCNLS(1), lenwa, nsub, ierr)

        A_BCNLS = TransposeReOrderMatrix(A_BCNLStODFX)
        DFX_BCNLS = TransposeReOrderMatrix(DfxtODFX)
        '------------------------------------------------------------------------------------------------

        'appel la premiere fois pour initialiser dans bcnls
        If iterfin = 6 Then GoTo 10

1:
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)
        ' Before every call, the matrices are converted to the 0-based native layout. Afterwards
        ' they are converted back so the evaluation block can fill DFX_BCNLS with 1-based indices.
        ReDim DfxtODFX(DFX_BCNLS.GetLength(0) - 2, DFX_BCNLS.GetLength(1) - 2)
        DfxtODFX = TransposeReOrderMatrix_Inv(DFX_BCNLS)
        ReDim A_BCNLStODFX(A_BCNLS.GetLength(0) - 2, A_BCNLS.GetLength(1) - 2)
        A_BCNLStODFX = TransposeReOrderMatrix_Inv(A_BCNLS)
        BCNLSDIALOG(c, i, d, A_BCNLStODFX(0, 0), lenpvt, BINF_BCNLS(1), BSUP_BCNLS(1), IA_BCNLS(1), Xinf_BCNLS(1), Xsup_BCNLS(1), Bref_loc(1), B_exp(1), fx_norme, iterfin, iprmt_BCNLS(1), rprmt_BCNLS(1), vint_F(1), DfxtODFX(0, 0), f, WA2_BCNLS(1), lenw, WA1_BCNLS(1), lenwa, nsub, ierr)
        A_BCNLS = TransposeReOrderMatrix(A_BCNLStODFX)
        DFX_BCNLS = TransposeReOrderMatrix(DfxtODFX)

10:
        ' iterfin = 6 means the solver wants the residuals and Jacobian at the new B_exp. Any
        ' other value leaves the loop and goes to the final reporting.
        If iterfin = 6 Then

            For j = 1 To i
                num_var = TPF_Defaut.TPF_Optim.Ref_Table(j)
                Param_Value = B_exp(j)
                Optim_To_Simul(num_var, Param_Value)
            Next

            'valeur initiale de fvecF pour une norme de tous les ecarts -
            For k = 1 To 3
                If GEN_Defaut.VAR_InfoProperties(k).Analytical_Type = "Splines Interpolation" Or GEN_Defaut.VAR_InfoProperties(k).Analytical_Type = "Akima Interpolation" _
                Or GEN_Defaut.VAR_InfoProperties(k).Analytical_Type = "Hermite Interpolation" Then
                    If GEN_Defaut.VAR_OptimPoints(k).NbPoints <> 0 Then 'si pas de plot alors rien
                        GEN_CalculInterpol_Optim(k)
                    End If
                End If
            Next k

            '  appel simulation directe avec les opt variables actuelles
            Optim_Simul_Direct(succes_simul)
            If succes_simul = False Then MsgBox("error: direct simulation optimization loop fonction evaluation") : GoTo 30

            System.Windows.Forms.Application.DoEvents()
            If GEN_Defaut.Navigation.Flag_OptimStop = True Then GoTo 30

            '------------------------------------------------------------------------------------
            'contraintes sauf monotone
            ReDim vint_F(c)
            p = True
            Optim_Calcul_Vecteur_F(vint_F, p)
            ' A tie counts as a stall, a strict improvement resets the counter, and a worse error
            ' also counts. Example: with MaxFunction = 3, three evaluations in a row without a
            ' strict drop end the fit with "fit cannot be improved". With MaxFunction = 0 this
            ' check never stops the loop.
            If TPF_Defaut.TPF_Optim.Error_Total_SI <= erreur_funct_co Then
                If TPF_Defaut.TPF_Optim.Error_Total_SI = erreur_funct_co Then
                    nb_occurences += 1
                Else
                    nb_occurences = 0
                    pas_relatif = TPF_Defaut.TPF_Optim.Gradient
                    bmax = False
                End If
                erreur_funct_co = TPF_Defaut.TPF_Optim.Error_Total_SI

                'on actualise a chaque iteration car bcnls supposer ecrit avec oper sur global (dont optim/simul sur globaux)
                'donc doit etre actualise avant accept
                TPF_Defaut.TPF_Optim.Memory_Index = 3
                Simul_to_Memory()
                Memory_to_Final()

                ' Skipped on the first evaluation, because the starting error was already added to
                ' the history before the first solver call.
                If TPF_Defaut.TPF_Optim.PremierPassage = False Then

                    GEN_Defaut.GEN_Optim_Function.NbSteps += 1
                    ReDim Preserve GEN_Defaut.GEN_Optim_Function.Ecart(GEN_Defaut.GEN_Optim_Function.NbSteps)
                    GEN_Defaut.GEN_Optim_Function.Ecart(GEN_Defaut.GEN_Optim_Function.NbSteps) = erreur_funct_co

                    frmTPF_Optim_Home.Actualise_All_Forms()
                    frmTPF_Optim_Home.Actualise_Graphs()
                End If

                If nb_occurences > 0 And nb_occurences = TPF_Defaut.TPF_Optim.MaxFunction Then Idf_Valeur = "fit cannot be improved" : GoTo 20
            Else
                nb_occurences += 1
                If nb_occurences = TPF_Defaut.TPF_Optim.MaxFunction Then Idf_Valeur = "fit cannot be improved" : GoTo 20
            End If
            '--------------------------------------------------------------------------------


            '---------------------------------------
            'on remet la fctn en memoire pour la suite, ok to improve
            For j = 1 To i
                ' Same signed, floored relative step as in Boucle_Optimisation, checked against
                ' Xsup_BCNLS. For each parameter, a full direct simulation is run at the perturbed
                ' value.
                forward_fd(j) = System.Math.Abs(B_exp(j)) * pas_relatif
                If (forward_fd(j) < 0.0000000001) Then forward_fd(j) = 0.0000000001
                Param_Value = B_exp(j) + forward_fd(j)
                If (Param_Value > Xsup_BCNLS(j)) Then forward_fd(j) = -forward_fd(j)
                Param_Value = B_exp(j) + forward_fd(j)

                num_var = TPF_Defaut.TPF_Optim.Ref_Table(j)

                Optim_To_Simul(num_var, Param_Value)

                '  ReInterpolation
                For k = 1 To 3

                    If GEN_Defaut.VAR_InfoProperties(k).Analytical_Type = "Splines Interpolation" Or GEN_Defaut.VAR_InfoProperties(k).Analytical_Type = "Akima Interpolation" _
                        Or GEN_Defaut.VAR_InfoProperties(k).Analytical_Type = "Hermite Interpolation" Then
                        If GEN_Defaut.VAR_OptimPoints(k).NbPoints <> 0 Then 'si pas de plot alors rien
                            GEN_CalculInterpol_Optim(k)
                        End If
                    End If
                Next k

                '  appel simulation directe avec les opt variables actuelles
                Optim_Simul_Direct(succes_simul)
                If succes_simul = False Then MsgBox("error: direct simulation optimization loop gradient evaluation") : GoTo 30

                ReDim vint_FDF(c)
                p = False
                Optim_Calcul_Vecteur_F(vint_FDF, p)
                For info = 1 To c
                    'writing the jacob vers l : number of colums= nombre var, ligne= nb de lignes= nb contrainte
                    DFX_BCNLS(info, j) = (vint_FDF(info) - vint_F(info)) / forward_fd(j)
                Next
                ' The parameter is restored before the next column, so vint_F stays the base
                ' residual for every column.
                Param_Value = B_exp(j)
                Optim_To_Simul(num_var, Param_Value)

                System.Windows.Forms.Application.DoEvents()
                If GEN_Defaut.Navigation.Flag_OptimStop = True Then GoTo 30

            Next j

            TPF_Defaut.TPF_Optim.PremierPassage = False


            ' Returns to the solver call with the new residuals and Jacobian; the loop runs until
            ' iterfin differs from 6.
            GoTo 1
        End If
        'info=3 rela ms absolue ou g<crit


        p = False
        '-----------------------------------------------------------------
        'bien vérifier info sortie car le fit a des possibilités qui n'existent pas dans la version d'origine
        nb_occurences = 0
        ' The bounds message is set only when every fitted variable lies within 1e-10 of one of
        ' its bounds. With i = 0 the count trivially matches and the message is set.
        For k = 1 To i
            If (System.Math.Abs(B_exp(k) - Xinf_BCNLS(k)) < 0.0000000001) Or (System.Math.Abs(B_exp(k) - Xsup_BCNLS(k)) < 0.0000000001) Then
                nb_occurences += 1
            End If
        Next
        If nb_occurences = i Then
            p = True
            Idf_Valeur = "Fitted variables have reach bounds."
        End If
        '-------------------------------------------------------------------


        Select Case iterfin

            Case 3
                Idf_Valeur = "Absolute change of the vector of variables is less than " + Format(rprmt_BCNLS(3), "0.00e+0") + "."

            Case 4
                Idf_Valeur = "Relative change of the vector of variables is less than " + Format(rprmt_BCNLS(2), "0.00e+0") + "."


        End Select

20:
        'MsgBox aussi si pbs numerique
        If Idf_Valeur <> "" Then
            ' The stall exit also lands here, so "fit cannot be improved" still ends with succes =
            ' True.
            MsgBox(Idf_Valeur)
        End If

        succes = True
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        Exit Sub


        'restauration dans la simulation initiale des parametres avant optimisation en cas de stop ou d'erreur dans l'optimisation
30:
        ' Stop requests and failed simulations reload slot 3, which at this point holds the best
        ' accepted point, and return with succes False.
        TPF_Defaut.TPF_Optim.Memory_Index = 3
        Memory_to_Final()
        Memory_to_Simul(flag_simul)
        succes = False

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        Exit Sub

' The handler reports the error, restores the parameters saved in memory slot 3 and resets the
' cursor. succes stays False as set at the start.
errHandler:
        ' Same error path as in Boucle_Optimisation: report, restore slot 3, and reset the cursor.
        MsgBox("error: optimization loop " + Err.Description)
        TPF_Defaut.TPF_Optim.Memory_Index = 3
        Memory_to_Final()
        Memory_to_Simul(flag_simul)
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        Exit Sub
    End Sub

End Module
