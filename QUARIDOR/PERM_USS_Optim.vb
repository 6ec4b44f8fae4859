' Fits unsteady-state permeability parameters (K, beta, b and, in the bounded loop, Phi) by
' minimising the squared gap between analytical pressures from USS_Anal_P and the stored
' Optimized_Pressure data. Boucle_Optim_USS builds a forward-difference gradient and makes one
' OPTIMDIALOG call. Optim_USS_Loop_BCNLS drives BCNLSDIALOG in a loop: each status-6 reply is
' answered by simulating, filling residuals with Optim_USS_VectF and building a finite-difference
' Jacobian. Optimiser variables are ratios to X_Init, which is captured by USS_Init or
' Optim_USS_Init before any exchange. The exchange routines map these ratios to the Adim fields,
' and "OpttoVar" also writes SI results into Permeability. Option Compare Text makes the string
' tests below case-insensitive, so "Beta" and "beta" match.
Option Compare Text

Module PERM_USS_Optim

    ''' <summary>
    ''' Counts the fit flags, sizes the workspace, captures X_Init and sets Var to the scaled
    ''' values. It then simulates once for the base cost and perturbs each fitted variable to get a
    ''' forward-difference gradient. After one OPTIMDIALOG call it writes Var back through
    ''' "OpttoVar", logs the RMS error and warns when a variable sits on a bound. succes turns True
    ''' only on the normal exit path.
    ''' </summary>
    Public Sub Boucle_Optim_USS(ByRef succes As Boolean)
        ' Any runtime error after this point only restores the cursor, so succes keeps the False
        ' set below.
        On Error GoTo Err_Trap_Success

        Dim stCR As String
        Dim Cout, ActualCout, Ecart As Double
        Dim NumVarFit, NumDataFct, NbVarFit As Integer
        Dim i, ii As Integer
        Dim OldIndice As Integer
        Dim Str_Warning As String = ""

        ' Clears any earlier stop request; the DoEvents calls further down let the UI set it again
        ' during the run.
        Navigation.Flag_OptimStop = False

        stCR = Chr(10)


        Cursor.Current = Cursors.WaitCursor

        GEN_Optim_Function.NbSteps = 0

        succes = False

        With Permeability_USS
            .PremierSimPassage = True

            ' Each set flag adds one slot, in the order K, beta, b. For example, K and b set gives
            ' NumVarFit 2, with Var(1) for K and Var(2) for b; Phi is not counted in this routine.
            NumVarFit = 0
            If Permeability.K_Fit Then
                NumVarFit = NumVarFit + 1
            End If
            If Permeability.beta_Fit Then
                NumVarFit = NumVarFit + 1
            End If
            If Permeability.b_Fit Then
                NumVarFit = NumVarFit + 1
            End If

            If NumVarFit = 0 Then
                MsgBox("Please choose at least one variable to optimize.")
                Cursor.Current = Cursors.Default
                Exit Sub
            End If

            Dim N_Reiter, MethodeValue, Norme, EssaiNb, Szx, Sznls As Integer
            Dim Level, SupInfo, Iout, DegreeMax As Integer
            Dim F_True_Func_InValue As Double
            Dim Var(), VarInit(), DeltaV(), Gradient() As Double
            Dim Lower(), Upper(), DeltaX(), SX(), Rwk(), F_Vect() As Double
            Dim A(,), At(,) As Double
            Dim B() As Double
            Dim iX(), Iwk() As Integer

            N_Reiter = 0

            Dim NbSimu_opt As Integer
            ' Comparing a numeric field with Nothing tests for zero, so a MaxIter of 0 gives 100
            ' simulations.
            If .MaxIter = Nothing Then NbSimu_opt = 100 Else NbSimu_opt = .MaxIter

            Dim Stop_Func_Tol As Double = 0.0000001
            Stop_Func_Tol = .Accuracy
            Dim Trust_Region_Max_Rayon As Double = 1000.0#
            Dim Maxitn_Simplex_Override As Integer = 2
            Dim Max_Nb_Hessian_Evaluation As Integer = 10

            Norme = 0
            NumDataFct = 1
            ' Arrays here are 1-based: ReDim x(n) gives n+1 slots and slot 0 is not used. Sznls
            ' and Szx are the leading sizes handed to the optimiser with these arrays.
            Sznls = NumVarFit + 1
            Szx = NumDataFct

            ReDim Var(NumVarFit)
            ReDim Permeability_USS.X_Init(NumVarFit)
            ReDim B(NumDataFct), Gradient(NumVarFit)
            ReDim A(NumDataFct, NumVarFit)
            ReDim DeltaX(NumDataFct + NumVarFit + NumVarFit + 2)
            ReDim At(NumVarFit + 1, NumVarFit + 1), SX(NumVarFit + 1)
            ReDim Lower(NumVarFit), Upper(NumVarFit)
            ReDim iX(2 * NumDataFct + 13)
            ' Workspace sized from both counts; with NumVarFit 2 and NumDataFct 1 the bound is
            ' 2*2*18 + 4 + 5 + 68 = 149.
            ReDim Rwk(2 * NumVarFit * (NumVarFit + 16) + 4 * NumDataFct + 5 * NumDataFct + 68)
            ReDim F_Vect(NumDataFct), Iwk(19 + NumDataFct)
            ReDim VarInit(NumVarFit), DeltaV(NumVarFit)

            .PremierPassage = True

            ' X_Init must be filled before "SimtoOpt", which divides by it; each Var(i) then
            ' starts at Adim/X_Init = 1.
            Call USS_Init()

            Call USS_Exchange("SimtoOpt", Var)

            ' "SimtoOpt" raises the stop flag when an initial value is zero; the F path then
            ' writes back and reports failure.
            If Navigation.Flag_OptimStop Then
                GoTo F
            End If

            EssaiNb = 0
            ' Var is 1 here, so a Param_Limit of 10 gives bounds 0.1 and 10. Without a limit,
            ' fixed bounds of 0.001 and 10 apply.
            For ii = 1 To NumVarFit
                If .Param_Limit > 0 Then
                    Lower(ii) = Var(ii) / .Param_Limit
                    Upper(ii) = Var(ii) * .Param_Limit
                Else
                    Lower(ii) = 0.001
                    Upper(ii) = 10
                End If
            Next
            For ii = 1 To NumDataFct
                iX(ii) = 1
            Next ii
            'Condition pour choix de méthode
            MethodeValue = 0
10:         If MethodeValue = 0 Or MethodeValue = 1 Then
                ' The constraint flag is on only for this base simulation; the gradient probes
                ' below run with it off.
                .Flag_USS_contraintes = True 'active le calcul des contraintes, pour le Traitement des valeurs psoitives, ou négatives
                PERM_USS.PERM_USS_Simul()
                .Flag_USS_contraintes = False

                ' Keeps the cost from before this recomputation; on the first pass Cout is still
                ' the Double default, 0.
                F_True_Func_InValue = Cout
                ' Cout becomes the sum of squared pressure differences divided by P_ref squared,
                ' for whichever end is fitted.
                Call Optim_USS_Fonction_Cout(Cout)

                ' The first pass logs an RMS error, Sqrt(Cout / NbPoints_Opt_Tot), so 0.04 over 4
                ' points gives 0.1. It then redraws the visible graphs 7 to 10. The loop borrows
                ' the module-level Indice, so its value is saved and put back.
                If .PremierPassage Then
                    GEN_Optim_Function.NbSteps = GEN_Optim_Function.NbSteps + 1
                    ReDim Preserve GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps)
                    GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps) = Math.Sqrt(Cout / .NbPoints_Opt_Tot)
                    frmPERM_Calcul_USS.Actualise_Frames()
                    OldIndice = Indice
                    For Indice = 7 To 9
                        If VAR_DisplayGraph_XY(Indice).Visible Then Call PERM_Lance_Graph_XY()
                    Next
                    Indice = 10
                    If VAR_DisplayGraph_XY(Indice).Visible Then Call PERM_Lance_Graph_XY()
                    Indice = OldIndice
                End If

                For i = 1 To NumDataFct
                    B(i) = 0.0#
                    For ii = 1 To NumVarFit
                        A(i, ii) = 0.0#
                    Next
                Next

                ' Lets pending UI events run so that a stop click is seen before the costly probes
                ' start.
                Application.DoEvents()
                If Navigation.Flag_OptimStop Then
                    GoTo F
                End If

            End If

20:         If MethodeValue = 0 Or MethodeValue = 2 Then 'Par gradient

                ' A fixed 1% relative step. Optim_USS_Loop_BCNLS later reads Opt_Gradient as its
                ' own step, so this value carries over.
                .Opt_Gradient = 0.01
                NbVarFit = 0
                If Permeability.K_Fit Then
                    NbVarFit = NbVarFit + 1

                    ' Forward difference for K. With Var 1 the step is 0.01, the probe sets
                    ' Adim_Perm to 1.01*X_Init, and the slope is (ActualCout - Cout) / 0.01. Ecart
                    ' collects the signed sum of analytical minus measured pressures at the probe.
                    VarInit(NbVarFit) = Var(NbVarFit)
                    DeltaV(NbVarFit) = Var(NbVarFit) * .Opt_Gradient
                    .Adim_Perm = (Var(NbVarFit) + DeltaV(NbVarFit)) * .X_Init(NbVarFit)

                    PERM_USS.PERM_USS_Simul()
                    Call Optim_USS_Fonction_Cout(ActualCout, Ecart)
                    Gradient(NbVarFit) = (ActualCout - Cout) / DeltaV(NbVarFit)

                    ' Only Var is restored here. Adim_Perm is restored after the retry below,
                    ' before the other probes run.
                    Var(NbVarFit) = VarInit(NbVarFit)

                    ' On the first pass only: when the cost rises with K but the model sits below
                    ' the data on balance (Ecart < 0), a second probe doubles K (DeltaV = Var, so
                    ' Var 1 is tried at 2). Its slope replaces the first one only if it is
                    ' negative.
                    If .PremierPassage = True And Gradient(NbVarFit) > 0 And Ecart < 0 Then
                        VarInit(NbVarFit) = Var(NbVarFit)
                        DeltaV(NbVarFit) = Var(NbVarFit)
                        .Adim_Perm = (Var(NbVarFit) + DeltaV(NbVarFit)) * .X_Init(NbVarFit)
                        PERM_USS.PERM_USS_Simul()
                        Call Optim_USS_Fonction_Cout(ActualCout)
                        If (ActualCout - Cout) / DeltaV(NbVarFit) < 0 Then
                            Gradient(NbVarFit) = (ActualCout - Cout) / DeltaV(NbVarFit)
                        End If
                        Var(NbVarFit) = VarInit(NbVarFit)
                    End If
                    ' Puts Adim_Perm back to the unperturbed value so the beta and b probes see
                    ' the base K.
                    .Adim_Perm = Var(NbVarFit) * .X_Init(NbVarFit)

                End If
                If Permeability.beta_Fit Then
                    NbVarFit = NbVarFit + 1
                    VarInit(NbVarFit) = Var(NbVarFit)
                    ' Any step below 1e-10, negative ones included, is raised to +1e-10 so the
                    ' later division never uses a zero step.
                    DeltaV(NbVarFit) = Var(NbVarFit) * .Opt_Gradient
                    If DeltaV(NbVarFit) < 1 * 10 ^ -10 Then DeltaV(NbVarFit) = 0.0000000001 ' taille maxi possible en VB real(4)
                    .Adim_Beta = (Var(NbVarFit) + DeltaV(NbVarFit)) * .X_Init(NbVarFit)

                    ' EssaiNb is still 0 here. When the forward probe passes Upper, the step is
                    ' negated, making a backward difference; the slope formula below divides by
                    ' the signed step, so its sign stays right.
                    If EssaiNb = 0 Then
                        If .Adim_Beta > Upper(NbVarFit) Then
                            DeltaV(NbVarFit) = -DeltaV(NbVarFit)
                        End If
                        .Adim_Beta = (Var(NbVarFit) + DeltaV(NbVarFit)) * .X_Init(NbVarFit)
                    End If
                    PERM_USS.PERM_USS_Simul()
                    Call Optim_USS_Fonction_Cout(ActualCout)
                    Gradient(NbVarFit) = (ActualCout - Cout) / DeltaV(NbVarFit)

                    Var(NbVarFit) = VarInit(NbVarFit)
                    .Adim_Beta = Var(NbVarFit) * .X_Init(NbVarFit)
                End If
                ' Same probe for b. Adim_b is not reset in this block; the "OpttoSim" exchange
                ' just after rewrites every Adim field from the restored Var, which also undoes
                ' this perturbation.
                If Permeability.b_Fit Then
                    NbVarFit = NbVarFit + 1
                    VarInit(NbVarFit) = Var(NbVarFit)
                    DeltaV(NbVarFit) = Var(NbVarFit) * .Opt_Gradient
                    If DeltaV(NbVarFit) < 1 * 10 ^ -10 Then DeltaV(NbVarFit) = 0.0000000001 ' taille maxi possible en VB real(4)
                    .Adim_b = (Var(NbVarFit) + DeltaV(NbVarFit)) * .X_Init(NbVarFit)

                    If EssaiNb = 0 Then
                        If .Adim_b > Upper(NbVarFit) Then
                            DeltaV(NbVarFit) = -DeltaV(NbVarFit)
                        End If
                        .Adim_b = (Var(NbVarFit) + DeltaV(NbVarFit)) * .X_Init(NbVarFit)
                    End If
                    PERM_USS.PERM_USS_Simul()
                    Call Optim_USS_Fonction_Cout(ActualCout)
                    Gradient(NbVarFit) = (ActualCout - Cout) / DeltaV(NbVarFit)

                    Var(NbVarFit) = VarInit(NbVarFit)
                End If

                Call USS_Exchange("OpttoSim", Var)
                System.Windows.Forms.Application.DoEvents()
                If Navigation.Flag_OptimStop Then
                    GoTo F
                End If
                ' The data and constraint arrays are handed to the optimiser zeroed.
                For i = 1 To NumDataFct
                    B(i) = 0.0#
                    For ii = 1 To NumVarFit
                        A(i, ii) = 0.0#
                    Next
                Next
            End If

            ' Makes the application folder the current drive and directory before the external
            ' optimiser is called.
            ChDrive((My.Application.Info.DirectoryPath))
            ChDir(My.Application.Info.DirectoryPath)

            ' Later passes that come back through label 10 skip the first-pass plot and the
            ' doubled-K retry.
            .PremierPassage = False

            Dim Gradient_InvTrans(,) As Double
            ' The ReDim gives a 0-based array one smaller in each dimension (A(1,2) becomes
            ' (0,1)). The assignment then replaces it with the reordered copy that is passed to
            ' OPTIMDIALOG.
            ReDim Gradient_InvTrans(A.GetLength(0) - 2, A.GetLength(1) - 2)
            Gradient_InvTrans = TransposeReOrderMatrix_Inv(A)

            Dim Hessien_Inv_Trans(,) As Double
            ReDim Hessien_Inv_Trans(At.GetLength(0) - 2, At.GetLength(1) - 2)
            Hessien_Inv_Trans = TransposeReOrderMatrix_Inv(At)


            ' Each array is passed by its element 1 (or (0,0) for the reordered matrices), so slot
            ' 0 of the 1-based arrays is skipped. After the call, Var and Cout are read as the
            ' optimiser's result.
            Call OPTIMDIALOG(MethodeValue, NumDataFct, Norme, NumVarFit, EssaiNb, Lower(1), Upper(1), N_Reiter, NbSimu_opt, Var(1), Cout, _
            B(1), Gradient(1), Gradient_InvTrans(0, 0), Szx, DeltaX(1), Hessien_Inv_Trans(0, 0), Sznls, SX(1), Stop_Func_Tol, Trust_Region_Max_Rayon, _
            Max_Nb_Hessian_Evaluation, iX(1), Maxitn_Simplex_Override, Rwk(1), Iwk(1), F_Vect(1), Level, SupInfo, Iout, DegreeMax)

            ' The returned matrices are converted back to the 1-based layout used in this module.
            A = TransposeReOrderMatrix(Gradient_InvTrans)
            At = TransposeReOrderMatrix(Hessien_Inv_Trans)

            ' A positive Iout is reported through ErreurFit_IMSL, but the routine carries on.
            If Iout > 0 Then
                ErreurFit_IMSL()
            End If

            ' On va étudier le gradient suivant, pour le prochain pas
            Dim gradiantBadOrientation As Boolean = False
            ' Error_Totale keeps the final cost so the RMS logged below matches it.
            .Error_Totale = Cout

            ReDim VarInit(Var.Length - 1)
            Array.Copy(Var, VarInit, Var.Length)

            System.Windows.Forms.Application.DoEvents()
            If Navigation.Flag_OptimStop Then
                GoTo F
            End If

            ' Writes the fitted values to the Adim fields and to the SI and Final_SI fields of
            ' Permeability.
            Call USS_Exchange("OpttoVar", Var)

            ' MethodeValue 1 goes back to the simulation at label 10; MethodeValue 2 (checked
            ' below) goes back to the gradient at label 20.
            If MethodeValue = 1 Then GoTo 10

            Dim lower_limits_reached As Boolean


            GEN_Optim_Function.NbSteps = GEN_Optim_Function.NbSteps + 1
            ReDim Preserve GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps)
            GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps) = Math.Sqrt(.Error_Totale / .NbPoints_Opt_Tot)
            frmPERM_Calcul_USS.Actualise_Frames()
            OldIndice = Indice
            For Indice = 7 To 9
                If VAR_DisplayGraph_XY(Indice).Visible Then Call PERM_Lance_Graph_XY()
            Next
            Indice = 10
            If VAR_DisplayGraph_XY(Indice).Visible Then Call PERM_Lance_Graph_XY()
            Indice = OldIndice

            If MethodeValue = 2 Then GoTo 20

            lower_limits_reached = False

            ' A variable within 1e-10 of a bound raises the warning. EssaiNb 1 exempts the lower
            ' test and EssaiNb 2 the upper test.
            For ii = 1 To NumVarFit
                If Math.Abs(Var(ii) - Lower(ii)) < 1 * 10 ^ -10 And Not EssaiNb = 1 Then
                    lower_limits_reached = True
                End If
                If Math.Abs(Var(ii) - Upper(ii)) < 1 * 10 ^ -10 And Not EssaiNb = 2 Then
                    lower_limits_reached = True
                End If
            Next ii
            Str_Warning = "one of the fitted variable have reach a bound " & stCR & stCR & "continue the optimisation using this new value (accept)"
            If lower_limits_reached = True Then
                MsgBox(Str_Warning)
            End If

            succes = True


            Cursor.Current = Cursors.Default

            Exit Sub

F:
            ' A stop still writes the current Var into the parameters before reporting failure.
            Call USS_Exchange("OpttoVar", Var)
            succes = False
            Cursor.Current = Cursors.Default
        End With

        Exit Sub

Err_Trap_Success:
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Appends Sqrt(Error_Totale / NbPoints_Opt_Tot) to the step history and redraws the visible
    ''' graphs 7 to 14. Indice is saved in a Double and restored with CInt.
    ''' </summary>
    Private Sub Optim_USS_Affichage()

        GEN_Optim_Function.NbSteps = GEN_Optim_Function.NbSteps + 1
        ReDim Preserve GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps)
        GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps) = Math.Sqrt(Permeability_USS.Error_Totale / Permeability_USS.NbPoints_Opt_Tot)
        frmPERM_Calcul_USS.Actualise_Frames()
        Dim OldIndice As Double : OldIndice = Indice
        For Indice = 7 To 14
            If VAR_DisplayGraph_XY(Indice).Visible Then Call PERM_Lance_Graph_XY()
        Next
        Indice = CInt(OldIndice)

    End Sub

    ''' <summary>
    ''' Turns the SI bounds of each fitted variable into the scaled units the optimiser uses. Each
    ''' scaled bound is bound_SI / DivisionVariable / X_Init(ii). For example, a K bound of 1e-14
    ''' with Length_Ref 0.1 gives Adim 1e-12, and with X_Init 1e-12 the scaled bound is 1.
    ''' </summary>
    Private Sub Optim_USS_Bornes(ByRef n As Integer, ByRef xLow() As Double, ByRef xUp() As Double, _
    ByRef Xtype() As String, ByRef Mesg As String)
        Dim ii, jj As Integer
        Dim DivisionVariable As Double
        Dim Bornes_Incorrectes(2, n) As String

        With Permeability_USS

            'si lower négative erreur
            Mesg = ""

            For ii = 1 To n

                'la variable jj correspond aux variables pour lescquelles des bornes ont déjà été définies
                jj = -(Xtype(ii) = "beta") - 2 * (Xtype(ii) = "b_Kliken") - 3 * (Xtype(ii) = "Phi")
                ' Only the term matching the type survives. The divisor is Length_Ref^2 for Perm,
                ' 1/Length_Ref for beta, P_ref for b and 1 for Phi, which turns an SI bound into
                ' the Adim scale.
                DivisionVariable = -(Xtype(ii) = "Perm") * .Length_Ref ^ 2 - (Xtype(ii) = "beta") / .Length_Ref - (Xtype(ii) = "b_Kliken") * .P_ref - (Xtype(ii) = "Phi") 'à faire avez D et Klinkenberg

                If .BoundsActivated(jj) = True Then

                    xLow(ii) = .LowerBounds_SI(jj) / DivisionVariable / .X_Init(ii)
                    xUp(ii) = .UpperBounds_SI(jj) / DivisionVariable / .X_Init(ii)

                    ' es ce bien nécesaire ?
                    If xLow(ii) > 1.0 Then Bornes_Incorrectes(0, ii) = Xtype(ii)
                    If xUp(ii) < 1.0 Then Bornes_Incorrectes(1, ii) = Xtype(ii)

                Else
                    ' Without active bounds, K keeps a tiny positive floor (1e-15), the other
                    ' types may go down to 0, and the upper side is effectively open (1e30).
                    If jj = 0 Then
                        xLow(ii) = 0.000000000000001
                    Else
                        xLow(ii) = 0#
                    End If
                    xUp(ii) = 1.0E+30

                End If
            Next

        End With
    End Sub


    ''' <summary>
    ''' Single-variable form of USS_Exchange, chosen by Xtype(I) rather than by the fit flags, so it
    ''' also handles Phi. The directions are: "SimtoOpt" sets Var(I) = field / X_Init(I); "OpttoSim"
    ''' sets the field to Var(I) * X_Init(I); "OpttoVar" does the same and also stores the SI
    ''' values.
    ''' </summary>
    Private Sub Optim_USS_Exchange(ByRef EchangeTo As String, ByRef Var() As Double, _
    ByRef Xtype() As String, ByRef I As Integer)

        With Permeability_USS

            Select Case EchangeTo

                Case "SimtoOpt"

                    Select Case Xtype(I)
                        Case "Perm"
                            ' A zero scale raises the stop flag and leaves Var(I) unchanged, and
                            ' the caller must check Flag_OptimStop.
                            If .X_Init(I) = 0 Then 'éviter la division par 0
                                MsgBox("Please give an initial value to K")
                                Navigation.Flag_OptimStop = True
                                Exit Sub
                            Else
                                Var(I) = .Adim_Perm / .X_Init(I)
                            End If

                        Case "Beta"
                            If .X_Init(I) = 0 Then 'éviter la division par 0
                                MsgBox("Please give an initial value to Beta or uncheck inertial correction")
                                Navigation.Flag_OptimStop = True
                                Exit Sub
                            Else
                                Var(I) = .Adim_Beta / .X_Init(I)
                            End If

                        Case "b_Kliken"
                            If .X_Init(I) = 0 Then 'éviter la division par 0
                                MsgBox("Please give an initial value to b or uncheck Klinkenberg correction")
                                Navigation.Flag_OptimStop = True
                                Exit Sub
                            Else
                                Var(I) = .Adim_b / .X_Init(I)
                            End If

                        Case "Phi"
                            If .X_Init(I) = 0 Then 'éviter la division par 0
                                MsgBox("Please give an initial value to the porosity")
                                Navigation.Flag_OptimStop = True
                                Exit Sub
                            Else
                                Var(I) = .Phi_SI / .X_Init(I)
                            End If
                    End Select


                Case "OpttoSim"
                    Select Case Xtype(I)
                        Case "Perm"
                            .Adim_Perm = Var(I) * .X_Init(I)
                        Case "Beta"
                            .Adim_Beta = Var(I) * .X_Init(I)
                        Case "b_Kliken"
                            .Adim_b = Var(I) * .X_Init(I)
                        Case "Phi"
                            .Phi_SI = Var(I) * .X_Init(I)
                    End Select

                ' SI conversion: K = Adim * Length_Ref^2, beta = Adim / Length_Ref, b = Adim *
                ' P_ref; Phi is stored as is.
                Case "OpttoVar"
                    Select Case Xtype(I)
                        Case "Perm"
                            .Adim_Perm = Var(I) * .X_Init(I)
                            Permeability.K_SI = .Adim_Perm * .Length_Ref ^ 2
                            Permeability.K_Final_SI = .Adim_Perm * .Length_Ref ^ 2

                        Case "Beta"
                            .Adim_Beta = Var(I) * .X_Init(I)
                            Permeability.beta_SI = .Adim_Beta / .Length_Ref
                            Permeability.beta_Final_SI = .Adim_Beta / .Length_Ref

                        Case "b_Kliken"
                            .Adim_b = Var(I) * .X_Init(I)
                            Permeability.b_SI = .Adim_b * .P_ref
                            Permeability.b_Final_SI = .Adim_b * .P_ref

                        Case "Phi"
                            .Phi_SI = Var(I) * .X_Init(I)
                            .Phi_Final_SI = .Phi_SI


                    End Select
            End Select


        End With

    End Sub

    ''' <summary>
    ''' Builds the analytical pressures on Optimized_NbPoints(1) data times and returns their
    ''' squared gap to the data, normalised by P_ref^2. Only the first set case among inlet, outlet
    ''' and both is used. With two points off by 0.1*P_ref and 0.2*P_ref, Fct is 0.01 + 0.04 = 0.05.
    ''' Ecart is increased, not reset, so the caller must start it at the right value.
    ''' </summary>
    Sub Optim_USS_Fonction_Cout(ByRef Fct As Double, Optional ByRef Ecart As Double = 0)

        Dim i, NbPoints As Integer

        With Permeability_USS

            .Error_Pin = 0
            .Error_Pout = 0
            .Error_Pin_Pout = 0

            Dim NbPts_Opt As Integer
            NbPts_Opt = .Optimized_NbPoints(1)
            NbPoints = NbPts_Opt ' Analytical_USS_Npts
            .Analytical_USS_Npts = NbPts_Opt
            ' With no points the routine returns early and Fct keeps whatever the caller passed
            ' in.
            If NbPts_Opt = 0 Then Exit Sub
            ' Preserve can change only the last dimension, so the array must already be (2,3,·) or
            ' not yet allocated; it holds the dimensionless time (row 1) and pressure (row 2) used
            ' for plotting.
            ReDim Preserve .Analytical_USS_P(2, 3, NbPoints)

            If .P_Fit(.K_In) Then
                For i = 1 To NbPoints
                    .Analytical_USS_P(.K_In, 1, i) = .Optimized_Time(.K_In, i) / .Tps_Ref
                    .Analytical_USS_P(.K_In, 2, i) = USS_Anal_P(.Optimized_Time(.K_In, i) / .Tps_Ref, "inlet") * .P_ref
                    Ecart = Ecart + (.Analytical_USS_P(.K_In, 2, i) - .Optimized_Pressure(.K_In, i))
                    .Error_Pin = .Error_Pin + ((.Analytical_USS_P(.K_In, 2, i) - .Optimized_Pressure(.K_In, i)) ^ 2) / .P_ref ^ 2
                    Fct = .Error_Pin
                Next
            ElseIf .P_Fit(.K_Out) Then
                For i = 1 To NbPoints
                    .Analytical_USS_P(.K_Out, 1, i) = .Optimized_Time(.K_Out, i) / .Tps_Ref
                    .Analytical_USS_P(.K_Out, 2, i) = USS_Anal_P(.Optimized_Time(.K_Out, i) / .Tps_Ref, "outlet") * .P_ref
                    ' Outlet differences are subtracted, so Ecart has the opposite sign from the
                    ' inlet case.
                    Ecart = Ecart - (.Analytical_USS_P(.K_Out, 2, i) - .Optimized_Pressure(.K_Out, i))
                    .Error_Pout = .Error_Pout + ((.Analytical_USS_P(.K_Out, 2, i) - .Optimized_Pressure(.K_Out, i)) ^ 2) / .P_ref ^ 2
                    Fct = .Error_Pout
                Next
            ElseIf .P_Fit(3) Then
                For i = 1 To NbPoints
                    .Analytical_USS_P(.K_In, 1, i) = .Optimized_Time(.K_In, i) / .Tps_Ref
                    .Analytical_USS_P(.K_In, 2, i) = USS_Anal_P(.Optimized_Time(.K_In, i) / .Tps_Ref, "inlet") * .P_ref
                    .Analytical_USS_P(.K_Out, 1, i) = .Optimized_Time(.K_Out, i) / .Tps_Ref
                    .Analytical_USS_P(.K_Out, 2, i) = USS_Anal_P(.Optimized_Time(.K_Out, i) / .Tps_Ref, "outlet") * .P_ref
                    ' Both ends are summed for each point, using the inlet point count for the
                    ' outlet as well.
                    .Error_Pin_Pout = .Error_Pin_Pout + ((.Analytical_USS_P(1, 2, i) - .Optimized_Pressure(1, i)) ^ 2) / .P_ref ^ 2 + ((.Analytical_USS_P(2, 2, i) - .Optimized_Pressure(2, i)) ^ 2) / .P_ref ^ 2
                    Ecart = Ecart + (.Analytical_USS_P(1, 2, i) - .Optimized_Pressure(1, i))
                Next
                Fct = .Error_Pin_Pout
            End If


        End With

    End Sub
    ''' <summary>
    ''' Fills X_Init and Xtype in the order K, beta, b, Phi and converts each to a scaled start
    ''' value. Zero start values are replaced by default scales: beta uses 1/sqrt(Adim_Perm)/Phi_SI,
    ''' while b and Phi use 1. The start value is then 0/X_Init = 0 rather than 1. The caller must
    ''' size X_Init to the number of fitted variables first.
    ''' </summary>
    Private Sub Optim_USS_Init(ByRef FirstX() As Double, ByRef Xtype() As String)

        Dim i As Integer
        'VarInit = Design variable at start of iteration.
        With Permeability_USS

            i = 0
            If Permeability.K_Fit Then
                i = i + 1
                .X_Init(i) = .Adim_Perm
                Xtype(i) = "Perm"
                Call Optim_USS_Exchange("SimtoOpt", FirstX, Xtype, i)
            End If
            If Permeability.beta_Fit Then
                i = i + 1
                .X_Init(i) = .Adim_Beta
                If .X_Init(i) = 0 Then .X_Init(i) = 1 / Math.Sqrt(.Adim_Perm) / Permeability_USS.Phi_SI
                Xtype(i) = "Beta"
                Call Optim_USS_Exchange("SimtoOpt", FirstX, Xtype, i)
            End If
            If Permeability.b_Fit Then
                i = i + 1
                .X_Init(i) = .Adim_b
                If .X_Init(i) = 0 Then .X_Init(i) = 1
                Xtype(i) = "b_Kliken"
                Call Optim_USS_Exchange("SimtoOpt", FirstX, Xtype, i)
            End If
            If .Phi_Fit Then
                i = i + 1
                .X_Init(i) = .Phi_SI
                If .X_Init(i) = 0 Then .X_Init(i) = 1
                Xtype(i) = "Phi"
                Call Optim_USS_Exchange("SimtoOpt", FirstX, Xtype, i)
            End If

        End With


    End Sub


    ''' <summary>
    ''' Bounded least-squares loop. BCNLSDIALOG returns status 6 to ask for values at X_. The code
    ''' answers by simulating, filling F_, keeping the best point and either building a Jacobian or
    ''' nudging the start, then calls again at label 1. On exit the best point is written back and a
    ''' status message is shown. The stop path restores the saved state instead.
    ''' </summary>
    Sub Optim_USS_Loop_BCNLS(ByRef succes As Boolean)

        On Error GoTo FinError

        Dim k, iflag As Integer
        Dim NumVarFit, NumDataFct As Integer
        Dim Istat_, Int_Param, Iout As Integer
        Dim i, ii As Integer
        Dim RELERR_ As Double

        Navigation.Flag_OptimStop = False

        Cursor.Current = Cursors.WaitCursor

        GEN_Optim_Function.NbSteps = 0

        succes = False

        Dim Staturant As Boolean

        Staturant = False

        Dim FuncMinValue_ As Double = 10000.0#

        Permeability_USS.PremierSimPassage = True

        ' Snapshot of the simulation state. Permeability_USS is set back to OldPK_Simul at F and
        ' at FinError_.
        Dim OldPK_Simul As Permeability_USS_def = CType(Permeability_USS.Clone, Permeability_USS_def)


        ' CShort(True) is -1, so the sum is minus the count; for example, K and Phi set gives -2,
        ' and Abs gives 2.
        NumVarFit = Math.Abs(CShort(Permeability.K_Fit) + CShort(Permeability.beta_Fit) + CShort(Permeability.b_Fit) + CShort(Permeability_USS.Phi_Fit))
        If NumVarFit = 0 Then
            MsgBox("Please choose at least one variable to optimize.")
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        Dim Grad_Mult_Step As Double
        Grad_Mult_Step = Permeability_USS.Opt_Gradient

        ' One residual for each stored point at each end, matching the j counter in
        ' Optim_USS_VectF.
        NumDataFct = Permeability_USS.Optimized_NbPoints(1) + Permeability_USS.Optimized_NbPoints(2)
        Dim j_dIm As Integer = 1
        Dim NLS_LDA_ As Integer = NumDataFct
        Dim IPARAM(6) As Integer
        Dim RPARAM(7) As Double
        Dim XLB_(NumVarFit) As Double
        Dim XUB_(NumVarFit) As Double
        Dim XGUESS_(NumVarFit) As Double
        Dim X_(NumVarFit) As Double
        Dim DELTA(NumVarFit) As Double
        Dim XF_(NumDataFct) As Double
        Dim F_(NumDataFct) As Double
        Dim At_(NumDataFct, NumVarFit) As Double
        ReDim Permeability_USS.X_Init(NumVarFit)
        Dim VarInit(NumVarFit) As Double
        Dim Variable_TypeName_(NumVarFit) As String
        Dim SX_(NumVarFit) As Double
        Dim Mesg_ As String = ""

        Call Optim_USS_Init(XGUESS_, Variable_TypeName_)
        ReDim X_(XGUESS_.Length - 1)
        Array.Copy(XGUESS_, X_, X_.Length)

        ' Setting NumVarFit to 0 makes the write-back loop on the stop path do nothing.
        If Navigation.Flag_OptimStop Then
            NumVarFit = 0
            GoTo FinError_
        End If

        Call Optim_USS_Bornes(NumVarFit, XLB_, XUB_, Variable_TypeName_, Mesg_)

        If Mesg_ <> "" Then
            MsgBox(Mesg_)
            Exit Sub
        End If

        ' Clamps the bounds: a negative lower bound becomes 0 and a non-positive upper bound
        ' becomes 1e30. SX_ starts at 1, the neutral scale.
        For ii = 1 To NumVarFit
            If XLB_(ii) < 0 Then XLB_(ii) = 0
            If XUB_(ii) <= 0 Then XUB_(ii) = 1.0E+30
            SX_(ii) = 1
        Next ii

        ' C A L L   B C N L S
        Dim A_(j_dIm, NumVarFit) As Double
        Dim iX_(j_dIm) As Integer
        Dim B_(j_dIm) As Double
        Dim BU_(j_dIm) As Double
        Dim LDA_ As Integer = j_dIm
        ' Integer and real workspace sized from the counts. With one constraint row, 2 variables
        ' and 10 residuals, LIW = 2*(5 + 24 + 47 + 10) = 172.
        Dim LIW As Integer = 2 * (5 * j_dIm + 12 * NumVarFit + 47 + NumDataFct)
        Dim LW As Integer = 2 * (41 * NumVarFit + 6 * NumDataFct + 11 * j_dIm + (NumDataFct + j_dIm) * (NumVarFit + 1) + (j_dIm + 2 * NumVarFit + 6) * (j_dIm + 2 * NumVarFit + 6 + 7) + 8 * NumDataFct + 99)
        Dim IWK_(LIW) As Integer
        Dim RWK_(LW) As Double

        While True
            ChDrive((My.Application.Info.DirectoryPath))
            ChDir(My.Application.Info.DirectoryPath)
            ' Each restart resets the parameter arrays to their defaults. IPARAM(2) then takes
            ' MaxIter, and the other set entries get fixed values.
            Call INIT_DB2NLS_PARAM(IPARAM(1), RPARAM(1))
            IPARAM(2) = Permeability_USS.MaxIter
            IPARAM(3) = 0
            IPARAM(5) = 1
            IPARAM(6) = 1
            Permeability_USS.PremierPassage = True

            Dim A_ReOrder(,), At_ReOrder(,) As Double

            ChDrive((My.Application.Info.DirectoryPath))
            ChDir(My.Application.Info.DirectoryPath)

            ReDim A_ReOrder(A_.GetLength(0) - 2, A_.GetLength(1) - 2)
            A_ReOrder = TransposeReOrderMatrix_Inv(A_)
            ReDim At_ReOrder(At_.GetLength(0) - 2, At_.GetLength(1) - 2)
            At_ReOrder = TransposeReOrderMatrix_Inv(At_)


            Call BCNLSDIALOG(NumDataFct, NumVarFit, j_dIm, A_ReOrder(0, 0), LDA_, B_(1), BU_(1), iX_(1), _
            XLB_(1), XUB_(1), XGUESS_(1), X_(1), RELERR_, Istat_, IPARAM(1), RPARAM(1), F_(1), At_ReOrder(0, 0), NLS_LDA_, IWK_(1), LIW, RWK_(1), LW, Int_Param, Iout)

            A_ = TransposeReOrderMatrix(A_ReOrder)
            At_ = TransposeReOrderMatrix(At_ReOrder)

            iflag = iflag + 1
            ' Status 6 is answered at label 10. Any other status falls through and, at label 10,
            ' leaves the While loop.
            If Istat_ = 6 Then GoTo 10

1:          ChDrive((My.Application.Info.DirectoryPath))
            ChDir(My.Application.Info.DirectoryPath)


            ReDim A_ReOrder(A_.GetLength(0) - 2, A_.GetLength(1) - 2)
            A_ReOrder = TransposeReOrderMatrix_Inv(A_)
            ReDim At_ReOrder(At_.GetLength(0) - 2, At_.GetLength(1) - 2)
            At_ReOrder = TransposeReOrderMatrix_Inv(At_)

            ' Resumes the optimiser with the F_ and At_ just computed. A_ and At_ go through the
            ' same 0-based reordering as the first call.
            Call BCNLSDIALOG(NumDataFct, NumVarFit, j_dIm, A_ReOrder(0, 0), LDA_, B_(1), BU_(1), iX_(1), _
            XLB_(1), XUB_(1), XGUESS_(1), X_(1), RELERR_, Istat_, IPARAM(1), RPARAM(1), F_(1), At_ReOrder(0, 0), NLS_LDA_, IWK_(1), LIW, RWK_(1), LW, Int_Param, Iout)

            A_ = TransposeReOrderMatrix(A_ReOrder)
            At_ = TransposeReOrderMatrix(At_ReOrder)

            iflag = iflag + 1

10:         If Istat_ = 6 Then

                ' Pushes every variable to the Adim fields and simulates at the point the
                ' optimiser asked for.
                For ii = 1 To NumVarFit
                    Call Optim_USS_Exchange("OpttoSim", X_, Variable_TypeName_, ii)
                Next
                PERM_USS.PERM_USS_Simul()

                System.Windows.Forms.Application.DoEvents()
                If Navigation.Flag_OptimStop Then
                    GoTo FinError_
                End If

                ReDim F_(NumDataFct) ' au lieu d'un given à faire

                ' True makes Optim_USS_VectF also store the total squared error in Error_Totale,
                ' which is used as the cost here.
                Call Optim_USS_VectF(F_, True)

                ' k counts evaluations since the last strict improvement; an equal cost also
                ' counts. k starts at the Integer default, 0. A new best saves X_ in VarInit,
                ' writes it to the SI fields and logs it.
                If Permeability_USS.Error_Totale <= FuncMinValue_ Then
                    If Permeability_USS.Error_Totale = FuncMinValue_ Then
                        k = k + 1
                    Else
                        k = 0
                    End If
                    FuncMinValue_ = Permeability_USS.Error_Totale
                    ReDim VarInit(X_.Length - 1)
                    Array.Copy(X_, VarInit, VarInit.Length)
                    For ii = 1 To NumVarFit
                        Call Optim_USS_Exchange("OpttoVar", VarInit, Variable_TypeName_, ii) ' à l'essai mais semble pas compliqué
                    Next

                    OldPK_Simul = Permeability_USS
                    Call Optim_USS_Affichage()
                Else
                    k = k + 1
                End If
                ' Ten evaluations without improvement end the fit, with Istat_ forced to 0.
                If k >= 10 Then
                    Mesg_ = "fit cannot be improved."

                    Istat_ = 0
                    GoTo F
                End If
                ' From three evaluations without improvement, each variable moves RELERR_/SX_(ii)
                ' toward the side where the best point lies, clamped to its bound. For example,
                ' RELERR_ 0.001 with SX_ 2 gives a step of 0.0005. The optimiser then restarts
                ' from this point as a new guess.
                If k >= 3 Then
                    'on garde les meilleurs paramètres
                    For ii = 1 To NumVarFit
                        Dim Delta_VarMin_ As Double
                        Delta_VarMin_ = VarInit(ii) - X_(ii)
                        If Delta_VarMin_ > 0 Then
                            If SX_(1) <> 0 And X_(ii) + RELERR_ / SX_(ii) < XUB_(ii) Then ' XUB_(ii) = variable Upper
                                X_(ii) = X_(ii) + RELERR_ / SX_(ii)
                            Else
                                X_(ii) = XUB_(ii)
                            End If
                        Else
                            If SX_(1) <> 0 And X_(ii) - RELERR_ / SX_(ii) > XLB_(ii) Then
                                X_(ii) = X_(ii) - RELERR_ / SX_(ii)
                            Else
                                X_(ii) = XLB_(ii)
                            End If
                        End If
                    Next

                    ReDim XGUESS_(X_.Length - 1)
                    Array.Copy(X_, XGUESS_, XGUESS_.Length)
                    Continue While
                Else
                    ReDim At_(NumDataFct, NumVarFit)
                    ReDim SX_(NumVarFit)
                    ' Forward-difference Jacobian: the step is |X|*Grad_Mult_Step, with a floor of
                    ' 1e-10, and is reversed past XUB. For example, X 1 with step 0.01 and a
                    ' residual moving from 0.20 to 0.25 gives 5. SX_ sums the absolute slopes over
                    ' the residuals where both values are non-zero.
                    For ii = 1 To NumVarFit
                        DELTA(ii) = Math.Abs(X_(ii)) * Grad_Mult_Step
                        If DELTA(ii) < 1 * 10 ^ -10 Then DELTA(ii) = 0.0000000001 ' taille maxi possible en VB real(4)
                        Dim X__Prev As Double = X_(ii)
                        X_(ii) = (X_(ii) + DELTA(ii))
                        If X_(ii) > XUB_(ii) Then
                            DELTA(ii) = -DELTA(ii)
                            X_(ii) = (X__Prev + DELTA(ii))
                        End If
                        Call Optim_USS_Exchange("OpttoSim", X_, Variable_TypeName_, ii)
                        PERM_USS.PERM_USS_Simul()
                        ReDim XF_(NumDataFct)

                        ' False keeps Error_Totale at the base point's cost while the probe is
                        ' measured.
                        Call Optim_USS_VectF(XF_, False)
                        For i = 1 To NumDataFct
                            At_(i, ii) = (XF_(i) - F_(i)) / DELTA(ii)
                            If XF_(i) * F_(i) <> 0 Then SX_(ii) = SX_(ii) + Math.Abs(At_(i, ii))
                        Next

                        ' Restores the variable and its Adim field before the next one is probed.
                        X_(ii) = X__Prev
                        Call Optim_USS_Exchange("OpttoSim", X_, Variable_TypeName_, ii)

                        System.Windows.Forms.Application.DoEvents()
                        If Navigation.Flag_OptimStop Then
                            GoTo FinError_
                        End If
                    Next
                    Permeability_USS.PremierPassage = False
                End If
                GoTo 1
            Else
                Exit While
            End If
        End While
        Dim Lower_limits_reached As Boolean = False
        Dim jj As Integer

        jj = 0

        ' Counts the variables with active bounds that lie within 1e-10 of either bound; the
        ' message changes only when all of them do.
        For ii = 1 To NumVarFit
            Dim Int_Param_ As Integer = -(Variable_TypeName_(ii) = "beta") - 2 * (Variable_TypeName_(ii) = "b_Kliken") - 3 * (Variable_TypeName_(ii) = "Phi")
            If Permeability_USS.BoundsActivated(Int_Param_) = True Then
                If Math.Abs(X_(ii) - XLB_(ii)) < 1 * 10 ^ -10 Or Math.Abs(X_(ii) - XUB_(ii)) < 1 * 10 ^ -10 Then
                    jj = jj + 1
                End If
            End If
        Next

        If jj = NumVarFit Then
            Lower_limits_reached = True
            Mesg_ = "Fitted variables have reached bounds."
        Else

            ' Only statuses 0, 3 and 4 give a message. Any other status leaves Mesg_ empty, and
            ' the best point is then not written back.
            Select Case Istat_
                Case 0
                    Mesg_ = "The function f (x) has reached a value that may be a local minimum."

                Case 3
                    Mesg_ = "Absolute change of the vector of variables is less than " & Format(RPARAM(3), "0.00e+0") & "."

                Case 4
                    Mesg_ = "Relative change of the vector of variables is less than " & Format(RPARAM(2), "0.00e+0") & "."
            End Select
        End If

' Restores the saved state, then writes the best point VarInit into the SI fields.
F:      Permeability_USS = OldPK_Simul

        If Mesg_ <> "" Then


            For i = 1 To NumVarFit
                Call Optim_USS_Exchange("OpttoVar", VarInit, Variable_TypeName_, i)

            Next

            ' When the fit did not stop on bounds, a note is added if the best point itself lies
            ' on an active bound.
            If Not Lower_limits_reached And Not Istat_ = 6 Then
                jj = 0
                For ii = 1 To NumVarFit
                    Dim Int_Param_ As Integer = -(Variable_TypeName_(ii) = "beta") - 2 * (Variable_TypeName_(ii) = "b_Kliken") - 3 * (Variable_TypeName_(ii) = "Phi")
                    If Permeability_USS.BoundsActivated(Int_Param_) = True Then
                        If Math.Abs(VarInit(ii) - XLB_(ii)) < 1 * 10 ^ -10 Or Math.Abs(VarInit(ii) - XUB_(ii)) < 1 * 10 ^ -10 Then
                            jj = jj + 1
                        End If
                    End If
                Next
                If jj > 0 Then
                    Mesg_ &= "" + Chr(13) + Chr(10) + "One of the variables has reached its bounds."
                End If
            End If

            MsgBox(Mesg_)
        End If
        succes = True

        Cursor.Current = Cursors.Default

        Exit Sub

FinError:
        Cursor.Current = Cursors.Default

        Exit Sub

FinError_:
        ' Stop path: restores the saved state and the best point, and keeps the best cost as
        ' Error_Totale.
        Permeability_USS.Error_Totale = FuncMinValue_

        Permeability_USS = OldPK_Simul

        For i = 1 To NumVarFit
            Call Optim_USS_Exchange("OpttoVar", VarInit, Variable_TypeName_, i)

        Next

        ' revient en arrière en cas d'arrêt anormal
        Permeability_USS.Error_Totale = FuncMinValue_

        succes = False

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills Fct with residuals (model - data) / P_ref. Borne selects the end range: inlet only,
    ''' outlet only, or both (1 to 2). P_Fit(0) instead fits the pressure difference at Fit_Dp, and
    ''' when no end is selected the routine returns. The model is USS_Anal_P when FitOnData is off.
    ''' When it is on, the model is the edit points whose time lies within Borne_Cout_SI, matched in
    ''' order to Optimized_Pressure.
    ''' </summary>
    Public Sub Optim_USS_VectF(ByRef Fct() As Double, ByRef Flag_Error As Boolean)

        Dim i, ii, j, k As Integer
        Dim Borne(1) As Integer
        Dim Erreur_f As Double = 0
        Dim Pa As Double
        Dim Extremite(2) As String
        With Permeability_USS

            Extremite(.K_In) = "inlet"
            Extremite(.K_Out) = "outlet"
            If .P_Fit(.K_In) Then
                Borne(0) = .K_In
                Borne(1) = .K_In
            ElseIf .P_Fit(.K_Out) Then
                Borne(0) = .K_Out
                Borne(1) = .K_Out
            ElseIf .P_Fit(3) Then
                Borne(0) = 1
                Borne(1) = 2
            ElseIf .P_Fit(0) Then
                GoTo Fit_Dp
            Else
                Exit Sub
            End If

            If Not .FitOnData Then
                j = 1
                ' j runs on across both ends, so 5 inlet and 4 outlet points fill Fct(1..5) and
                ' then Fct(6..9).
                For i = Borne(0) To Borne(1)
                    ii = .Optimized_NbPoints(i)
                    ' An end with no stored points adds no residuals.
                    If ii = 0 Then Continue For

                    For k = 1 To ii
                        Pa = USS_Anal_P(.Optimized_Time(i, k) / .Tps_Ref, Extremite(i)) * .P_ref
                        Fct(j) = (Pa - .Optimized_Pressure(i, k)) / .P_ref
                        Erreur_f = Erreur_f + Fct(j) ^ 2
                        j = j + 1
                    Next
                Next
            Else
                j = 1
                For i = Borne(0) To Borne(1) 'aux bornes de i IN et OUT ou DELTA
                    k = 1
                    If .Optimized_NbPoints(i) = 0 Then Continue For
                    For ii = 1 To VAR_EditPoints(6 + i).NbPoints
                        ' Only edit points whose time lies inside the Borne_Cout_SI window count;
                        ' k advances only on those points, keeping the pairing with the stored
                        ' pressures.
                        If ((VAR_EditPoints(6 + i).Values_SI(1, ii) >= .Borne_Cout_SI(1)) And (VAR_EditPoints(6 + i).Values_SI(1, ii) <= .Borne_Cout_SI(2))) Then
                            Pa = VAR_EditPoints(6 + i).Values_SI(2, ii)
                            Fct(j) = (Pa - .Optimized_Pressure(i, k)) / .P_ref
                            Erreur_f = Erreur_f + Fct(j) ^ 2
                            j = j + 1
                            k = k + 1
                        End If
                    Next
                Next
            End If
            GoTo 4
Fit_Dp:
            If Not .FitOnData Then
                k = .Optimized_NbPoints(.K_In)
                For i = 1 To k
                    Pa = USS_Anal_P(.Optimized_Time(.K_In, i) / .Tps_Ref, "Dp") * .P_ref
                    ' The data difference is inlet minus outlet pressure at the same index,
                    ' compared with the analytical "Dp" value.
                    Fct(i) = (Pa - (.Optimized_Pressure(1, i) - .Optimized_Pressure(2, i))) / .P_ref
                    Erreur_f = Erreur_f + Fct(i) ^ 2
                Next

            Else
                k = 1
                For ii = 1 To VAR_EditPoints(14).NbPoints
                    If ((VAR_EditPoints(14).Values_SI(1, ii) >= .Borne_Cout_SI(1)) And (VAR_EditPoints(14).Values_SI(1, ii) <= .Borne_Cout_SI(2))) Then
                        Pa = VAR_EditPoints(14).Values_SI(2, ii)
                        ' Here both Fct and the stored pressures are indexed by the edit-point
                        ' position, so points outside the window leave their slots unchanged.
                        Fct(ii) = (Pa - (.Optimized_Pressure(1, ii) - .Optimized_Pressure(2, ii))) / .P_ref
                        Erreur_f = Erreur_f + Fct(ii) ^ 2
                    End If
                Next
            End If
4:
            ' Error_Totale is updated only on request, so Jacobian probes do not overwrite the
            ' base cost.
            If Flag_Error Then .Error_Totale = Erreur_f ' en attendant de tout voir d'une autre oeil
        End With

    End Sub

    ''' <summary>
    ''' Bulk exchange over K, beta and b in that order, with the slot index set by the fit flags.
    ''' "SimtoOpt" stops at the first zero scale, raising the stop flag and leaving the later Var
    ''' entries untouched.
    ''' </summary>
    Private Sub USS_Exchange(ByRef EchangeTo As String, ByRef Var() As Double)
        Dim i As Integer
        With Permeability_USS
            i = 0
            Select Case EchangeTo

                Case "SimtoOpt"
                    If Permeability.K_Fit Then
                        i = i + 1
                        If .X_Init(i) = 0 Then 'éviter la division par 0
                            MsgBox("Please give an initial value to K")
                            Navigation.Flag_OptimStop = True
                            Exit Sub
                        Else
                            Var(i) = .Adim_Perm / .X_Init(i)
                        End If
                    End If

                    If Permeability.beta_Fit Then
                        i = i + 1
                        If .X_Init(i) = 0 Then 'éviter la division par 0
                            MsgBox("Please give an initial value to Beta or uncheck inertial correction")
                            Navigation.Flag_OptimStop = True
                            Exit Sub
                        Else
                            Var(i) = .Adim_Beta / .X_Init(i)
                        End If
                    End If

                    If Permeability.b_Fit Then
                        i = i + 1
                        If .X_Init(i) = 0 Then 'éviter la division par 0
                            MsgBox("Please give an initial value to b or uncheck Klinkenberg correction")
                            Navigation.Flag_OptimStop = True
                            Exit Sub
                        Else
                            Var(i) = .Adim_b / .X_Init(i)
                        End If
                    End If

                Case "OpttoSim"
                    If Permeability.K_Fit Then
                        i = i + 1
                        .Adim_Perm = Var(i) * .X_Init(i)
                    End If

                    If Permeability.beta_Fit Then
                        i = i + 1
                        .Adim_Beta = Var(i) * .X_Init(i)
                    End If

                    If Permeability.b_Fit Then
                        i = i + 1
                        .Adim_b = Var(i) * .X_Init(i)
                    End If

                Case "OpttoVar"
                    If Permeability.K_Fit Then
                        i = i + 1
                        .Adim_Perm = Var(i) * .X_Init(i)
                        Permeability.K_SI = .Adim_Perm * .Length_Ref ^ 2
                        Permeability.K_Final_SI = .Adim_Perm * .Length_Ref ^ 2
                    End If

                    If Permeability.beta_Fit Then
                        i = i + 1
                        .Adim_Beta = Var(i) * .X_Init(i)
                        Permeability.beta_SI = .Adim_Beta / .Length_Ref
                        Permeability.beta_Final_SI = .Adim_Beta / .Length_Ref
                    End If

                    If Permeability.b_Fit Then
                        i = i + 1
                        .Adim_b = Var(i) * .X_Init(i)
                        Permeability.b_SI = .Adim_b * .P_ref
                        Permeability.b_Final_SI = .Adim_b * .P_ref
                    End If

            End Select
        End With
    End Sub

    ''' <summary>
    ''' Sets each fitted X_Init to the current Adim value without replacing zeros, so a zero start
    ''' value makes the next "SimtoOpt" stop the run.
    ''' </summary>
    Private Sub USS_Init()

        Dim i As Integer

        With Permeability_USS
            i = 0
            If Permeability.K_Fit Then
                i = i + 1
                .X_Init(i) = .Adim_Perm
            End If

            If Permeability.beta_Fit Then
                i = i + 1
                .X_Init(i) = .Adim_Beta
            End If

            If Permeability.b_Fit Then
                i = i + 1
                .X_Init(i) = .Adim_b
            End If

        End With

    End Sub

End Module
