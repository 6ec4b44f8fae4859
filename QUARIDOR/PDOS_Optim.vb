' Fits the selected PDOS model parameters by running PDOS_Simul repeatedly and scoring the gap
' between row 2 of Analytical_PDOS_Pext and Result_Pressure over the Borne_Cout_Indice range.
' There are two drivers. PDOS_Boucle_Optim loops around GEN_Gestion_FIT.OPTIMDIALOG, which answers
' with Ifevl to ask for a cost (PDOS_Optim_Fct_Cout) or a gradient (PDOS_Optim_Gradients).
' PDOS_Optim_Loop_BCNLS loops around BCNLSDIALOG, supplying a residual vector (PDOS_Optim_VectF)
' and a finite-difference Jacobian whenever ITER returns 6. Both share the global PDOS record:
' PDOS_Optim_Init must copy the current values into X_Init before PDOS_Optim_Exchange scales them,
' so the optimisers work on ratios that start at 1. Every helper walks the nine fit flags in the
' same fixed order, which keeps index i aligned between them.
Option Compare Text
Option Strict Off
Option Explicit On

Imports QUARIDOR.PDOS_Misc

Module PDOS_Optim

    ''' <summary>
    ''' Runs the OPTIMDIALOG fit as a request loop: the cost and gradient are evaluated as Ifevl
    ''' asks, the optimiser is called, and the Ifevl it returns decides whether to evaluate again or
    ''' finish. succes is set True only on the normal end.
    ''' </summary>
    Public Sub PDOS_Boucle_Optim(ByRef succes As Boolean)
        Dim ic, jc, nfev, Nb, kc, Job_opt, Max_iter, model, Algo, Ndigit, NbVar, Ibound, Liw As Integer
        Dim Error_Tot_Prec, Fct_Value As Double
        Dim X(), L_BOUND(), H_BOUND(), Hess(,), DIAG(), DF(), DX(), DELTA(), Grad(,), X_Prec(), X_Grad(), DinitGrad(), W() As Double
        Dim TOL_f2 As Double
        Dim NPARAM, PARAM(), Ifevl, Ising, Ioh() As Integer
        Dim TOL As Double
        Dim Flag_Error As Boolean
        Dim Messages, Messages_Error As String
        Dim Nb_Max As Integer
        Dim indice_save As Integer

        ' Errors raised from here on, including those from the simulation or the optimiser call,
        ' leave PDOS holding whatever trial values were last written to it.
        On Error GoTo Erreur_Stop

        Messages = ""
        Messages_Error = "" : Nb_Max = 0
        Navigation.Flag_OptimStop = False
        ' Messages_Error ends up as a single line feed; it is used twice in the bound message to
        ' insert a blank line.
        Messages_Error = vbLf
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        GEN_Optim_Function.NbSteps = 0
        succes = False
        With PDOS
            PDOS_Numerical.PremierSimPassage = True
            NbVar = 0
            ' NbVar counts the selected fit flags; the same nine flags, in this order, fix the
            ' position of each variable in X, X_Init, the bounds and the gradient.
            If .KH_Fit Then NbVar = NbVar + 1
            If .BH_Fit Then NbVar = NbVar + 1
            If .CH_Fit Then NbVar = NbVar + 1
            If .KL_Fit Then NbVar = NbVar + 1
            If .BL_Fit Then NbVar = NbVar + 1
            If .CL_Fit Then NbVar = NbVar + 1
            If .Echange_Fit Then NbVar = NbVar + 1
            If .Fraction_Fit Then NbVar = NbVar + 1
            If .Phi_Fit Then NbVar = NbVar + 1
            If NbVar = 0 Then MsgBox("Please choose at least one variable to optimize.") : Exit Sub
            ' general parameters
            NPARAM = 0
            ' A MaxIter of 0 means no user limit was given, so 100 iterations are used.
            If PDOS_Numerical.MaxIter = 0 Then Max_iter = 100 Else Max_iter = PDOS_Numerical.MaxIter
            TOL = 1.49011611938477E-08
            TOL_f2 = 1000
            Algo = 2
            Ndigit = 10
            model = 0
            ' first initialization 
            Nb = 1
            Job_opt = NbVar + 1
            kc = Nb
            ' Arrays are sized with upper bound NbVar and used from index 1, so index 0 stays
            ' unused; the optimiser call below passes element 1 of each.
            X = New Double(NbVar) {}
            .X_Init = New Double(NbVar) {}
            DX = New Double(Nb) {}
            X_Grad = New Double(NbVar) {}
            Hess = New Double(Nb, NbVar) {}
            DIAG = New Double(Nb + NbVar + NbVar + 2) {}
            Grad = New Double(NbVar + 1, NbVar + 1) {}
            W = New Double(NbVar + 1) {}
            L_BOUND = New Double(NbVar) {}
            H_BOUND = New Double(NbVar) {}
            PARAM = New Integer(2 * Nb + 13) {}
            ' DF's upper bound grows quadratically with NbVar; for two variables and Nb = 1 it is
            ' 2*2*18 + 4 + 5 + 68 = 149.
            DF = New Double(2 * NbVar * (NbVar + 16) + 4 * Nb + 5 * Nb + 68) {}
            DELTA = New Double(Nb) {} ' work
            If Nb > NbVar Then Nb_Max = Nb Else Nb_Max = NbVar
            ' IOH is sized from the larger of Nb and NbVar; with Nb = 1 and three variables its
            ' upper bound is 22.
            IOH = New Integer(19 + Nb_Max) {} ' work
            X_Prec = New Double(NbVar) {} ' for fitting
            DinitGrad = New Double(NbVar) {}
            .PremierPassage = True ' necessary for HE01A .PREMIER
            ' X_Init must be allocated (just above) and filled here before the exchange, since
            ' SimtoOpt divides by it.
            PDOS_Optim_Init() '.X_Init
            'Echange Variable & optimal entry
            PDOS_Optim_Exchange("SimtoOpt", X)
            If Navigation.Flag_OptimStop Then GoTo Erreur_Stop
            'For Optimisation Evaluation
            Ibound = 0
            For jc = 1 To NbVar
                ' Bounds form a multiplicative band around the scaled start of 1: with Param_Limit
                ' = 10 each variable may range from 0.1 to 10 times its initial value.
                L_BOUND(jc) = X(jc) / .Param_Limit
                H_BOUND(jc) = X(jc) * .Param_Limit
            Next jc
            'No evaluation of Jng and Jnd
            For jc = 1 To Nb
                PARAM(jc) = -1 : DX(jc) = 0
            Next jc
            ' Ifevl = 0 makes the first pass run both the function block at label 10 and the
            ' gradient block at label 20 before the optimiser is first called.
            Ifevl = 0
10:         If (Ifevl = 0) Or (Ifevl = 1) Then
                ' The simulation runs on whatever values PDOS holds: the initial ones on the first
                ' pass, or the point written by OpttoVar when OPTIMDIALOG asks again with Ifevl =
                ' 1.
                PDOS_Simul()
                Error_Tot_Prec = Fct_Value
                PDOS_Optim_Fct_Cout(Fct_Value)
                PDOS_Numerical.Error_Totale = Fct_Value
                ' PremierPassage is cleared before the first optimiser call, so this logging and
                ' redraw happens once, for the starting point; later points are logged after the
                ' call.
                If PDOS.PremierPassage Then
                    GEN_Optim_Function.NbSteps = GEN_Optim_Function.NbSteps + 1
                    ReDim Preserve GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps)
                    GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps) = Fct_Value
                    Call frmPDOS_Home.Actualise_Frames()
                    ' The shared Indice is saved, set to 1 and then 8 around the redraw calls, and
                    ' put back so callers see it unchanged.
                    indice_save = Indice
                    Indice = 1 : Call frmPDOS_Home.PDOS_Lance_Graph_XY()
                    Indice = 8 : If VAR_DisplayGraph_XY(Indice).Visible Then Call frmPDOS_Home.PDOS_Lance_Graph_XY()
                    Indice = indice_save
                End If
                ' DoEvents lets the form process pending input, which is how a stop request can
                ' set Flag_OptimStop between simulations.
                Call System.Windows.Forms.Application.DoEvents()
                If Navigation.Flag_OptimStop Then GoTo Erreur
            End If
20:         If (Ifevl = 0) Or (Ifevl = 2) Then
                ' Forward differences are taken around Fct_Value, so Fct_Value must be the cost at
                ' the current X. On the first pass it was just computed above; on an Ifevl = 2
                ' request it is the value OPTIMDIALOG returned.
                PDOS_Optim_Gradients(Fct_Value, X, X_Grad)
                ' PDOS_Optim_Gradients puts each stepped parameter back. Writing X back also leaves
                ' the unperturbed values in PDOS before the optimiser runs again.
                PDOS_Optim_Exchange("OpttoSim", X)
                Call System.Windows.Forms.Application.DoEvents()
                If Navigation.Flag_OptimStop Then GoTo Erreur
            End If
            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)
            .PremierPassage = False
            ' Grad_tmp and Hess_tmp are one row and one column smaller than Grad and Hess,
            ' matching the arrays without their unused index 0; they are converted back right
            ' after the call.
            Dim Grad_tmp(Grad.GetLength(0) - 2, Grad.GetLength(1) - 2) As Double
            Grad_tmp = TransposeReOrderMatrix_Inv(Grad)
            Dim Hess_tmp(Hess.GetLength(0) - 2, Hess.GetLength(1) - 2) As Double
            Hess_tmp = TransposeReOrderMatrix_Inv(Hess)
            ' Every array goes in as its element 1, or (0, 0) for the converted matrices. What
            ' happens next is read from Ifevl after the call: 1 sends control back to label 10 for
            ' a new cost, 2 to label 20 for a new gradient, and any other value ends the loop.
            Call GEN_Gestion_FIT.OPTIMDIALOG(Ifevl, Nb, model, NbVar, Ibound, L_BOUND(1), H_BOUND(1), NPARAM, Max_iter, X(1), Fct_Value, DX(1), X_Grad(1), Hess_tmp(0, 0), kc, DIAG(1), Grad_tmp(0, 0), Job_opt, W(1), TOL, TOL_f2, Ndigit, PARAM(1), Algo, DF(1), IOH(1), DELTA(1), ic, Liw, nfev, Ising)
            Grad = TransposeReOrderMatrix(Grad_tmp)
            Hess = TransposeReOrderMatrix(Hess_tmp)
            ' A positive nfev after the call triggers ErreurFit_IMSL.
            If (nfev > 0) Then Call GEN_Gestion_FIT.ErreurFit_IMSL()
            Flag_Error = False
            PDOS_Numerical.Error_Totale = Fct_Value
            ReDim X_Prec(0 To X.Length - 1)
            Array.Copy(X, X_Prec, X.Length)
            Call System.Windows.Forms.Application.DoEvents()
            If Navigation.Flag_OptimStop Then GoTo Erreur
            'Valeur retour Fit dans Var
            PDOS_Optim_Exchange("OpttoVar", X)
            ' An Ifevl = 1 request jumps back before the step is logged, so steps are recorded
            ' only on the other paths.
            If Ifevl = 1 Then GoTo 10
            GEN_Optim_Function.NbSteps = GEN_Optim_Function.NbSteps + 1
            ReDim Preserve GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps)
            GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps) = Fct_Value
            Call frmPDOS_Home.Actualise_Frames()
            indice_save = Indice
            Indice = 1 : If VAR_DisplayGraph_XY(Indice).Visible Then Call frmPDOS_Home.PDOS_Lance_Graph_XY()
            Indice = 8 : If VAR_DisplayGraph_XY(Indice).Visible Then Call frmPDOS_Home.PDOS_Lance_Graph_XY()
            Indice = indice_save
            ' An Ifevl = 2 request re-enters the gradient block after logging, reusing the
            ' Fct_Value just returned.
            If Ifevl = 2 Then GoTo 20
            Dim Bounds As Boolean = False
            For jc = 1 To NbVar
                ' A variable counts as on a bound when it lies within 1e-10 of it, except that
                ' Ibound = 1 skips the L_BOUND check and Ibound = 2 skips the H_BOUND check.
                If Math.Abs(X(jc) - L_BOUND(jc)) < 0.0000000001 And Ibound <> 1 Then Bounds = True
                If Math.Abs(X(jc) - H_BOUND(jc)) < 0.0000000001 And Ibound <> 2 Then Bounds = True
            Next
            Messages = "one of the fitted variable have reach a bound " & Messages_Error & Messages_Error & "continue the optimisation using this new value (accept)"
            ' The message only warns; succes is still set and the fitted values stay in PDOS.
            If Bounds Then MsgBox(Messages)
            succes = True
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Exit Sub
        End With
' Reached on a user stop. Writing X back keeps the displayed variables consistent with the last
' optimiser point.
Erreur:
        'remise en place variable graphe
        PDOS_Optim_Exchange("OpttoVar", X)
        succes = False
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        Exit Sub
' Any runtime error, or a zero initial value (X not yet filled), only restores the cursor. succes
' stays False if the error occurs after it was cleared.
Erreur_Stop:
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        Exit Sub
    End Sub

    ''' <summary>
    ''' Logs the square root of Error_Pext as the next Ecart entry, so Error_Pext = 0.04 stores 0.2,
    ''' then refreshes the frames and graphs as the step logging in PDOS_Boucle_Optim does. In
    ''' PDOS_Optim_Loop_BCNLS it runs after PDOS_Optim_VectF has stored the accepted point's error
    ''' in Error_Pext.
    ''' </summary>
    Private Sub PDOS_Optim_Affichage()
        Dim Indice_save As Double

        GEN_Optim_Function.NbSteps = GEN_Optim_Function.NbSteps + 1
        ReDim Preserve GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps)
        GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps) = Math.Sqrt(PDOS.Error_Pext)
        Call frmPDOS_Home.Actualise_Frames()
        Indice_save = Indice
        Indice_save = Indice
        Indice = 1
        Call frmPDOS_Home.PDOS_Lance_Graph_XY()
        Indice = 8
        If VAR_DisplayGraph_XY(Indice).Visible Then Call frmPDOS_Home.PDOS_Lance_Graph_XY()
        Indice = Indice_save
    End Sub

    ''' <summary>
    ''' Converts between PDOS and the optimiser's scaled vector in three modes. SimtoOpt divides
    ''' each selected value by X_Init. OpttoSim multiplies back into the Adim fields, Fraction_SI
    ''' and Phi_SI for a trial run. OpttoVar does the same and also fills the _SI and _Final_SI
    ''' fields. Under Option Compare Text the mode string is matched without regard to case, and an
    ''' unknown mode changes nothing. Var needs an upper bound at least equal to the number of
    ''' selected flags.
    ''' </summary>
    Private Sub PDOS_Optim_Exchange(ByRef EchangeTo As String, ByRef Var() As Double)
        Dim i As Integer

        With PDOS
            i = 0
            If EchangeTo = "SimtoOpt" Then 'don"t expect result !  
                If .KH_Fit Then
                    i = i + 1
                    ' A zero X_Init means the current value is zero and the scaling would divide
                    ' by zero. The user is told, Flag_OptimStop is set, and later Var entries keep
                    ' their previous values.
                    If .X_Init(i) = 0 Then
                        ' Manip_Type only changes the wording; with Option Compare Text, "Simple"
                        ' matches too.
                        If (.Manip_Type <> "simple") Then
                            MsgBox("Please give an initial value to the high permeability")
                        Else
                            MsgBox("Please give an initial value to the permeability")
                        End If
                        Navigation.Flag_OptimStop = True
                        Exit Sub
                    End If
                    ' Example: Adim_KH = 2.5e-3 with X_Init(1) = 2.5e-3 gives Var(1) = 1; the
                    ' value is read back later as Var(i) * X_Init(i).
                    Var(i) = .Adim_KH / .X_Init(i)
                End If
                If .BH_Fit Then
                    i = i + 1
                    If .X_Init(i) = 0 Then
                        If (.Manip_Type <> "simple") Then
                            MsgBox("Please give an initial value to b or uncheck Klinkenberg correction")
                        Else
                            MsgBox("Please give an initial value to bH or uncheck Klinkenberg correction")
                        End If
                        Navigation.Flag_OptimStop = True
                        Exit Sub
                    End If

                    'Adim computation is done thanks to a reference pressure Pref which can be in conflict to the fitting pressure range
                    '=>adimentional parameter may be > MAXREAL (very low value)
                    'In order to avoid this problem => using initial values in order to work on values between 1 and 10^-10

                    Var(i) = .Adim_BH / .X_Init(i)
                End If
                If .CH_Fit Then
                    i = i + 1
                    If .X_Init(i) = 0 Then
                        If (.Manip_Type <> "simple") Then
                            MsgBox("Please give an initial value to c or uncheck Klinkenberg correction")
                        Else
                            MsgBox("Please give an initial value to cH or uncheck Klinkenberg correction")
                        End If
                        Navigation.Flag_OptimStop = True
                        Exit Sub
                    End If
                    Var(i) = .Adim_CH / .X_Init(i)
                End If
                If .KL_Fit Then
                    i = i + 1
                    If .X_Init(i) = 0 Then
                        MsgBox("Please give an initial value to the low permeability")
                        Navigation.Flag_OptimStop = True
                        Exit Sub
                    End If
                    Var(i) = .Adim_KL / .X_Init(i)
                End If
                If .BL_Fit Then
                    i = i + 1
                    If .X_Init(i) = 0 Then
                        MsgBox("Please give an initial value to bL or uncheck Klinkenberg correction")
                        Navigation.Flag_OptimStop = True
                        Exit Sub
                    End If
                    Var(i) = .Adim_BL / .X_Init(i)
                End If
                If .CL_Fit Then
                    i = i + 1
                    If .X_Init(i) = 0 Then
                        MsgBox("Please give an initial value to cL or uncheck Klinkenberg correction")
                        Navigation.Flag_OptimStop = True
                        Exit Sub
                    End If
                    Var(i) = .Adim_CL / .X_Init(i)
                End If
                If .Echange_Fit Then
                    i = i + 1
                    If .X_Init(i) = 0 Then
                        MsgBox("Please give an initial value to the transfer coefficient")
                        Navigation.Flag_OptimStop = True
                        Exit Sub
                    End If
                    Var(i) = .Adim_Echange / .X_Init(i)
                End If
                If .Fraction_Fit Then
                    i = i + 1
                    If .X_Init(i) = 0 Then
                        MsgBox("Please give an initial value to the low region fraction")
                        Navigation.Flag_OptimStop = True
                        Exit Sub
                    End If
                    Var(i) = .Fraction_SI / .X_Init(i)
                End If
                If .Phi_Fit Then
                    i = i + 1
                    If .X_Init(i) = 0 Then
                        MsgBox("Please give an initial value to the total porosity")
                        Navigation.Flag_OptimStop = True
                        Exit Sub
                    End If
                    Var(i) = .Phi_SI / .X_Init(i)
                End If
            ElseIf EchangeTo = "OpttoSim" Then
                If .KH_Fit Then
                    i = i + 1
                    ' OpttoSim updates only the Adim fields, Fraction_SI and Phi_SI; the other SI
                    ' and Final fields are left to OpttoVar.
                    .Adim_KH = Var(i) * .X_Init(i)
                End If
                If .BH_Fit Then
                    i = i + 1
                    .Adim_BH = Var(i) * .X_Init(i)
                End If
                If .CH_Fit Then
                    i = i + 1
                    .Adim_CH = Var(i) * .X_Init(i)
                End If
                If .KL_Fit Then
                    i = i + 1
                    .Adim_KL = Var(i) * .X_Init(i)
                End If
                If .BL_Fit Then
                    i = i + 1
                    .Adim_BL = Var(i) * .X_Init(i)
                End If
                If .CL_Fit Then
                    i = i + 1
                    .Adim_CL = Var(i) * .X_Init(i)
                End If
                If .Echange_Fit Then
                    i = i + 1
                    .Adim_Echange = Var(i) * .X_Init(i)
                End If
                If .Fraction_Fit Then
                    i = i + 1
                    .Fraction_SI = Var(i) * .X_Init(i)
                End If
                If .Phi_Fit Then
                    i = i + 1
                    ' Grains: their mass fixes the solid volume, so their number, and with it the cell volume
                    ' each grain has (Adim_Vol_Ext plus the grain), follow 1 - phi as in frmPDOS_Home.Validate_Renamed.
                    If GEN_Defaut.Sample.Granular Then .Adim_Vol_Ext = ((.Adim_Vol_Ext * .Length_Ref ^ 3 + GEN_Defaut.Sample.Sample_Vol_SI) * (1 - Var(i) * .X_Init(i)) / (1 - .Phi_SI) - GEN_Defaut.Sample.Sample_Vol_SI) / .Length_Ref ^ 3
                    .Phi_SI = Var(i) * .X_Init(i)
                End If
            ElseIf EchangeTo = "OpttoVar" Then
                If .KH_Fit Then
                    i = i + 1
                    .Adim_KH = Var(i) * .X_Init(i)
                    ' KH and KL scale by Length_Ref squared, the b terms by P_ref, the c terms by
                    ' P_ref squared and Echange by 1 / Length_Ref squared; Fraction and Phi are
                    ' stored unscaled.
                    .KH_SI = .Adim_KH * (.Length_Ref) ^ 2
                    .KH_Final_SI = .Adim_KH * (.Length_Ref) ^ 2
                End If
                If .BH_Fit Then
                    i = i + 1
                    .Adim_BH = Var(i) * .X_Init(i)
                    .BH_SI = .Adim_BH * .P_ref
                    .BH_Final_SI = .Adim_BH * .P_ref
                End If
                If .CH_Fit Then
                    i = i + 1
                    .Adim_CH = Var(i) * .X_Init(i)
                    .CH_SI = .Adim_CH * (.P_ref) ^ 2
                    .CH_Final_SI = .Adim_CH * (.P_ref) ^ 2
                End If
                If .KL_Fit Then
                    i = i + 1
                    .Adim_KL = Var(i) * .X_Init(i)
                    .KL_SI = .Adim_KL * (.Length_Ref) ^ 2
                    .KL_Final_SI = .Adim_KL * (.Length_Ref) ^ 2
                End If
                If .BL_Fit Then
                    i = i + 1
                    .Adim_BL = Var(i) * .X_Init(i)
                    .BL_SI = .Adim_BL * .P_ref
                    .BL_Final_SI = .Adim_BL * .P_ref
                End If
                If .CL_Fit Then
                    i = i + 1
                    .Adim_CL = Var(i) * .X_Init(i)
                    .CL_SI = .Adim_CL * (.P_ref) ^ 2
                    .CL_Final_SI = .Adim_CL * (.P_ref) ^ 2
                End If
                If .Echange_Fit Then
                    i = i + 1
                    .Adim_Echange = Var(i) * .X_Init(i)
                    .Echange_SI = .Adim_Echange / (.Length_Ref) ^ 2
                    .Echange_Final_SI = .Adim_Echange / (.Length_Ref) ^ 2
                End If
                If .Fraction_Fit Then
                    i = i + 1
                    .Fraction_SI = Var(i) * .X_Init(i)
                    .Fraction_Final_SI = .Fraction_SI
                End If
                If .Phi_Fit Then
                    i = i + 1
                    .Phi_SI = Var(i) * .X_Init(i)
                    .Phi_Final_SI = .Phi_SI
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Sums into Error_Pext and Fct the squared differences between Analytical_PDOS_Pext row 2 and
    ''' Result_Pressure over the chosen index range, each divided by P_ref squared. Example:
    ''' differences of 0.1 and 0.2 times P_ref give 0.01 + 0.04 = 0.05. Ecart adds the signed
    ''' differences onto whatever the caller passed in and is not reset here.
    ''' </summary>
    Public Sub PDOS_Optim_Fct_Cout(ByRef Fct As Double, Optional ByRef Ecart As Double = 0)
        Dim i As Integer
        With PDOS
            .Error_Pext = 0
            ' Without an active range the whole data set is used, and Borne_Cout_Indice is
            ' overwritten to 1..Analytical_PDOS_Nb for later callers too.
            If Not .Borne_Cout_Active Then .Borne_Cout_Indice(1) = 1 : .Borne_Cout_Indice(2) = .Analytical_PDOS_Nb
            For i = .Borne_Cout_Indice(1) To .Borne_Cout_Indice(2)
                Ecart = Ecart + (.Analytical_PDOS_Pext(2, i) - .Result_Pressure(i))
                .Error_Pext = .Error_Pext + ((.Analytical_PDOS_Pext(2, i) - .Result_Pressure(i)) ^ 2) / (.P_ref ^ 2)
                ' Fct is written inside the loop, so it ends equal to Error_Pext; with an empty
                ' range Fct keeps its incoming value while Error_Pext is 0.
                Fct = .Error_Pext
            Next
        End With
    End Sub

    ''' <summary>
    ''' Computes a forward-difference gradient of the cost. Each selected variable, in the fixed
    ''' order, is stepped by 1% of its scaled value, the simulation is rerun, and the cost change is
    ''' divided by the step. FVALUE must be the cost at the unstepped X. Example: X(i) = 1, FVALUE =
    ''' 0.05 and a stepped cost of 0.052 give DF(i) = 0.002 / 0.01 = 0.2. Each field is restored
    ''' afterwards, but Result_Pressure and Error_Pext are left from the last stepped run.
    ''' </summary>
    Public Sub PDOS_Optim_Gradients(ByRef FVALUE As Double, ByRef X() As Double, ByRef DF() As Double)
        Dim i As Integer

        ' computing global gradient  
        Dim Error_Prec, X_Save, Ecart As Double
        With PDOS
            Dim Delta_X As Double
            ' Opt_Gradient is a shared PDOS field and is reset to 1% on every call.
            .Opt_Gradient = 0.01
            i = 0
            If .KH_Fit Then
                i = i + 1
                X_Save = X(i)
                Delta_X = X(i) * .Opt_Gradient
                ' The floor of 1e-10 keeps the step positive when X(i) is zero or negative.
                If Delta_X < (0.0000000001) Then Delta_X = 0.0000000001
                ' The stepped value is written straight into the PDOS field, not through
                ' PDOS_Optim_Exchange.
                .Adim_KH = (X(i) + Delta_X) * .X_Init(i)
                PDOS_Simul()
                PDOS_Optim_Fct_Cout(Error_Prec, Ecart)
                DF(i) = (Error_Prec - FVALUE) / Delta_X
                X(i) = X_Save
                .Adim_KH = X(i) * .X_Init(i)
            End If
            If .BH_Fit Then
                i = i + 1
                X_Save = X(i)
                Delta_X = X(i) * .Opt_Gradient
                If Delta_X < (0.0000000001) Then Delta_X = 0.0000000001
                .Adim_BH = (X(i) + Delta_X) * .X_Init(i)
                PDOS_Simul()
                PDOS_Optim_Fct_Cout(Error_Prec)
                DF(i) = (Error_Prec - FVALUE) / Delta_X
                X(i) = X_Save
                .Adim_BH = X(i) * .X_Init(i)
            End If
            If .CH_Fit Then
                i = i + 1
                X_Save = X(i)
                Delta_X = X(i) * .Opt_Gradient
                If Delta_X < (0.0000000001) Then Delta_X = 0.0000000001
                .Adim_CH = (X(i) + Delta_X) * .X_Init(i)
                PDOS_Simul()
                PDOS_Optim_Fct_Cout(Error_Prec)
                DF(i) = (Error_Prec - FVALUE) / Delta_X
                X(i) = X_Save
                .Adim_CH = X(i) * .X_Init(i)
            End If
            If .KL_Fit Then
                i = i + 1
                X_Save = X(i)
                Delta_X = X(i) * .Opt_Gradient
                If Delta_X < (0.0000000001) Then Delta_X = 0.0000000001
                .Adim_KL = (X(i) + Delta_X) * .X_Init(i)
                PDOS_Simul()
                PDOS_Optim_Fct_Cout(Error_Prec, Ecart)
                DF(i) = (Error_Prec - FVALUE) / Delta_X
                X(i) = X_Save
                .Adim_KL = X(i) * .X_Init(i)
            End If
            If .BL_Fit Then
                i = i + 1
                X_Save = X(i)
                Delta_X = X(i) * .Opt_Gradient
                If Delta_X < (0.0000000001) Then Delta_X = 0.0000000001
                .Adim_BL = (X(i) + Delta_X) * .X_Init(i)
                PDOS_Simul()
                PDOS_Optim_Fct_Cout(Error_Prec)
                DF(i) = (Error_Prec - FVALUE) / Delta_X
                X(i) = X_Save
                .Adim_BL = X(i) * .X_Init(i)
            End If
            If .CL_Fit Then
                i = i + 1
                X_Save = X(i)
                Delta_X = X(i) * .Opt_Gradient
                If Delta_X < (0.0000000001) Then Delta_X = 0.0000000001
                .Adim_CL = (X(i) + Delta_X) * .X_Init(i)
                PDOS_Simul()
                PDOS_Optim_Fct_Cout(Error_Prec)
                DF(i) = (Error_Prec - FVALUE) / Delta_X
                X(i) = X_Save
                .Adim_CL = X(i) * .X_Init(i)
            End If
            If .Echange_Fit Then
                i = i + 1
                X_Save = X(i)
                Delta_X = X(i) * .Opt_Gradient
                If Delta_X < (0.0000000001) Then Delta_X = 0.0000000001
                .Adim_Echange = (X(i) + Delta_X) * .X_Init(i)
                PDOS_Simul()
                PDOS_Optim_Fct_Cout(Error_Prec)
                DF(i) = (Error_Prec - FVALUE) / Delta_X
                X(i) = X_Save
                .Adim_Echange = X(i) * .X_Init(i)
            End If
            If .Fraction_Fit Then
                i = i + 1
                X_Save = X(i)
                Delta_X = X(i) * .Opt_Gradient
                If Delta_X < (0.0000000001) Then Delta_X = 0.0000000001
                .Fraction_SI = (X(i) + Delta_X) * .X_Init(i)
                PDOS_Simul()
                PDOS_Optim_Fct_Cout(Error_Prec)
                DF(i) = (Error_Prec - FVALUE) / Delta_X
                X(i) = X_Save
                .Fraction_SI = X(i) * .X_Init(i)
            End If
            If .Phi_Fit Then
                i = i + 1
                X_Save = X(i)
                Delta_X = X(i) * .Opt_Gradient
                If Delta_X < (0.0000000001) Then Delta_X = 0.0000000001
                .Phi_SI = (X(i) + Delta_X) * .X_Init(i)
                PDOS_Simul()
                PDOS_Optim_Fct_Cout(Error_Prec)
                DF(i) = (Error_Prec - FVALUE) / Delta_X
                X(i) = X_Save
                .Phi_SI = X(i) * .X_Init(i)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Copies the current value of each selected parameter into X_Init in the shared order, which
    ''' later makes every scaled start 1. X_Init must already have an upper bound of at least the
    ''' selected count.
    ''' </summary>
    Private Sub PDOS_Optim_Init()
        Dim i As Integer
        With PDOS
            i = 0
            If .KH_Fit Then
                i = i + 1
                .X_Init(i) = .Adim_KH
            End If
            If .BH_Fit Then
                i = i + 1
                .X_Init(i) = .Adim_BH
            End If
            If .CH_Fit Then
                i = i + 1
                .X_Init(i) = .Adim_CH
            End If
            If .KL_Fit Then
                i = i + 1
                .X_Init(i) = .Adim_KL
            End If
            If .BL_Fit Then
                i = i + 1
                .X_Init(i) = .Adim_BL
            End If
            If .CL_Fit Then
                i = i + 1
                .X_Init(i) = .Adim_CL
            End If
            If .Echange_Fit Then
                i = i + 1
                .X_Init(i) = .Adim_Echange
            End If
            If .Fraction_Fit Then
                i = i + 1
                .X_Init(i) = .Fraction_SI
            End If
            If .Phi_Fit Then
                i = i + 1
                .X_Init(i) = .Phi_SI
            End If
        End With
    End Sub

    '----------------------------------------------------------------------------------------------------------------------------
    ' BCNLS library from SLATEC
    '
    ' Generalized non linear least square fitting (replaces DBCLS)
    '   requires a slightly different subroutine interface
    '   supports constrains ax + b <= xnl <= cx + d 
    '   works on X axis (Pext)
    ' Sub IMSL_FCN(LMV, Xsolref(),Fct_value, IUSER, USER)   !FSMP
    ' FSMP - A user-supplied subroutine to calculate the
    '        smooth functions defining the least squares problem.
    '        The usage is
    '            CALL FSMP (M, N, X, F, IUSER, USER), where
    '        Input arguments:
    '        M     - Length of F.
    '        N     - Length of X.
    '        X     - Vector of length N at which point the smooth
    '              - functions are to be evaluated.
    '    '   F - Vector of length M containing the value of the
    '              - smooth functions.
    '        IUSER(*), USER(*) - Arrays for communication between
    '              the user and the subroutine IDLCLS.  The user may
    '              store information in these arrays to replace the
    '              use of global variables.
    ' Input arguments:
    '     Ndatap   - number of experimental data observations
    '     NBETA    - number of parameters in BETA
    '     MODEL    - Specifies the function which is to be fitted, set it
    '                to zero for pressure fitting
    ' Input/Output Arguments:
    '     XPREC    - relative precision
    '          XPREC IS NEGATIVE
    '             IN THIS CASE SUBROUTINE BCNLS USES AN APPROXIMATE
    '             MACHINE PRECISION
    '     X()     - vector of variables of length n
    '          ON ENTRY X MUST CONTAIN THE INITIAL VALUES FOR THE
    '             VARIABLES X(I), I = 1,2,..,N.
    '          ON RETURN X CONTAINS THE APPROXIMATE SOLUTION VECTOR.
    ' Output Arguments:
    '     IERR    - error flag
    '     F       - nonlinear functions at solution X
    '     FNORM   - root sumf squares of f(i)'s at solution X
    '     A       - the m by n full rank matrix JJTQ* (JJ transpose)
    '                 used to compute h1 and h2, which are the two
    '                 components of the true gauss-newton direction,

    '       here
    '          M = Ndatap + NBETA
    '          N = NBETA
    Public Sub PDOS_Optim_VectF(ByRef Fct() As Double, ByRef Flag_Error As Boolean)
        Dim i As Integer
        Dim Error_totale As Double
        ' Fills the scaled residual vector for BCNLSDIALOG: for each index in Borne_Cout_Indice,
        ' Analytical_PDOS_Pext row 2 minus Result_Pressure, divided by P_ref. Points whose row 1
        ' value lies beyond the last point of VAR_EditPoints(1) keep what Fct already held, which
        ' is zero after the callers' ReDim. Error_Pext is updated only when Flag_Error is True, so
        ' Jacobian probes leave the stored error alone. Example: residuals 0.1 and -0.2 give 0.05.
        With PDOS
            Error_totale = 0
            For i = .Borne_Cout_Indice(1) To .Borne_Cout_Indice(2)
                If .Analytical_PDOS_Pext(1, i) <= VAR_EditPoints(1).Values_SI(1, VAR_EditPoints(1).NbPoints) Then
                    Fct(i) = (.Analytical_PDOS_Pext(2, i) - .Result_Pressure(i)) / .P_ref
                End If
                Error_totale = Error_totale + (Fct(i) ^ 2)
            Next
            If Flag_Error Then .Error_Pext = Error_totale
        End With
    End Sub

    ''' <summary>
    ''' Drives the bounded nonlinear least-squares fit. BCNLSDIALOG returns ITER; 6 asks for the
    ''' residuals and Jacobian at X_BCNLS, which this routine computes and passes back through the
    ''' next call, and any other value ends the fit. The best point so far is kept in X_Rc and in a
    ''' clone of PDOS, and the accept, stall and nudge rules below decide what is restored at the
    ''' end.
    ''' </summary>
    Public Sub PDOS_Optim_Loop_BCNLS(ByRef succes As Boolean)
        Dim NPT, NOBSN, NBETAN, NREQN, MDW As Integer
        Dim X_Rc(), X_Rc_Grad() As Double
        Dim Ext_Ic, Ext_Jc As Integer

        Dim X_BCNLS(), XNLE(), XNU(), X_BCNLS_int(), BL_Obs(), BU_Obs() As Double
        Dim IOPT() As Integer
        Dim G(,), Grad(,), Grad_tmp(,), x_derivative(,) As Double
        Dim Flag_Error_Intern As Boolean
        Dim VECTF, Var_X_Fit, Delta_x As Double()
        Dim DELTA_RELATIF As Double
        Dim Flag_Bound As Boolean

        Dim i_counter As Integer

        ' Holds the PDOS state to restore; it is replaced by a fresh clone each time a point is
        ' accepted.
        Dim PDOS_Optim_Error_Save As PDOS_Def
        PDOS_Optim_Error_Save.Initialize()

        Dim Error_Tot_Prec_IMSL As Double
        Dim Number_Error_IMSL As Integer

        Dim ITER As Integer
        Dim N_Iter_Converge As Integer
        Dim XPREC As Double
        Dim INFOMNT() As Integer
        Dim RINFO() As Double
        Dim PREC_VAR, Delta_Grad As Double
        Dim LIWORK, LWORK As Integer
        Dim IWORK(), LFLAG, LPRG As Integer
        Dim RWORK() As Double
        Dim Count_Error_Etat_Finale As Integer
        Dim result_BCNLS_3 As String = ""

        On Error GoTo Erreur_Stop

        Navigation.Flag_OptimStop = False
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        GEN_Optim_Function.NbSteps = 0
        succes = False
        Flag_Bound = False

        ' Starts at 10000 so that any first error up to that value is accepted.
        Error_Tot_Prec_IMSL = 10000

        PDOS_Numerical.PremierSimPassage = True
        NBETAN = 0
        If PDOS.KH_Fit Then NBETAN = NBETAN + 1
        If PDOS.BH_Fit Then NBETAN = NBETAN + 1
        If PDOS.CH_Fit Then NBETAN = NBETAN + 1
        If PDOS.KL_Fit Then NBETAN = NBETAN + 1
        If PDOS.BL_Fit Then NBETAN = NBETAN + 1
        If PDOS.CL_Fit Then NBETAN = NBETAN + 1
        If PDOS.Echange_Fit Then NBETAN = NBETAN + 1
        If PDOS.Fraction_Fit Then NBETAN = NBETAN + 1
        If PDOS.Phi_Fit Then NBETAN = NBETAN + 1
        If NBETAN = 0 Then MsgBox("Please choose at least one variable to optimize.") : Exit Sub
        ' general parameters

        If Not PDOS.Borne_Cout_Active Then PDOS.Borne_Cout_Indice(1) = 1 : PDOS.Borne_Cout_Indice(2) = PDOS.Analytical_PDOS_Nb
        ' An end index of 0 falls back to the simulation's point count.
        If (PDOS.Borne_Cout_Indice(2) = 0) Then PDOS.Borne_Cout_Indice(2) = PDOS_Numerical.NbPoints_Sim
        ' NPT counts the points in the range: indices 1 to 50 give 50.
        NPT = PDOS.Borne_Cout_Indice(2) - PDOS.Borne_Cout_Indice(1) + 1

        NOBSN = 1
        NREQN = NPT
        ReDim INFOMNT(6), RINFO(7)
        ReDim XNLE(NBETAN), XNU(NBETAN), X_BCNLS_int(NBETAN), X_BCNLS(NBETAN), Delta_x(NBETAN)
        ReDim Var_X_Fit(NPT), VECTF(NPT), G(NPT, NBETAN)

        ' initialization

        ReDim PDOS.X_Init(NBETAN)
        ReDim X_Rc(NBETAN), X_Rc_Grad(NBETAN)

        Call PDOS_Optim_Init() ' .X_Init
        Call PDOS_Optim_Exchange("SimtoOpt", X_BCNLS_int)  '     Valeur initial devient 1
        ReDim X_BCNLS(X_BCNLS_int.Length - 1)
        Array.Copy(X_BCNLS_int, X_BCNLS, X_BCNLS_int.Length)
        ' X_Rc and the snapshot taken here serve as the fallback at label 80 and in Erreur until a
        ' point is accepted.
        Array.Copy(X_BCNLS_int, X_Rc, X_BCNLS_int.Length) : PDOS_Optim_Error_Save = PDOS.Clone
        ' A zero initial value stops here: NBETAN is zeroed and control jumps to label 80 with
        ' result_BCNLS_3 still empty, so no state is restored and succes is still set.
        If Navigation.Flag_OptimStop Then NBETAN = 0 : GoTo 80
        For Ext_Jc = 1 To NBETAN
            ' Bounds are 1/Param_Limit and Param_Limit times the scaled start of 1; Param_Limit =
            ' 100 gives 0.01 to 100.
            XNLE(Ext_Jc) = X_BCNLS(Ext_Jc) / PDOS.Param_Limit
            XNU(Ext_Jc) = X_BCNLS(Ext_Jc) * PDOS.Param_Limit
        Next
        For Ext_Jc = 1 To NBETAN
            ' X_Rc_Grad starts at 1 so the nudge step XPREC / X_Rc_Grad is defined even before a
            ' Jacobian has been computed.
            X_Rc_Grad(Ext_Jc) = 1
        Next
        ReDim Grad(NOBSN, NBETAN)
        ReDim IOPT(NOBSN), BL_Obs(NOBSN), BU_Obs(NOBSN)
        MDW = NOBSN
        ' Workspace sizes follow the counts: with NOBSN = 1, NBETAN = 2 and NPT = 50, LIWORK = 2 *
        ' (5 + 24 + 47 + 50) = 252 and LWORK = 2486.
        LIWORK = 2 * (5 * NOBSN + 12 * NBETAN + 47 + NPT)
        LWORK = 2 * (41 * NBETAN + 6 * NPT + 11 * NOBSN + (NPT + NOBSN) * (NBETAN + 1) + (NOBSN + 2 * NBETAN + 6) * (NOBSN + 2 * NBETAN + 6 + 7) + 8 * NPT + 99)
        ReDim IWORK(LIWORK), RWORK(LWORK)

30:
        ' Label 30 is re-entered after a nudge, so the options are reinitialised and the solver
        ' starts again from X_BCNLS_int.
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)

        ' data initialization
        Call INIT_DB2NLS_PARAM(INFOMNT(1), RINFO(1))
        ' As in PDOS_Boucle_Optim, a MaxIter of 0 means 100 iterations.
        If (PDOS_Numerical.MaxIter = 0) Then
            INFOMNT(2) = 100  'Max iteration number algorithm in option
        Else
            'user specified
            INFOMNT(2) = PDOS_Numerical.MaxIter   'Max iteration number algorithm in option
        End If

        INFOMNT(3) = 0                           'Prints at each iteration; see IMSL
        INFOMNT(5) = 1                           'partial derivative Problem
        INFOMNT(6) = 1                           'message level

        PDOS_Numerical.PremierSimPassage = True
        DELTA_RELATIF = 0.01

        ' evaluation jacobian
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)
        ReDim Grad_tmp(Grad.GetLength(0) - 2, Grad.GetLength(1) - 2)
        Grad_tmp = TransposeReOrderMatrix_Inv(Grad)
        ReDim x_derivative(G.GetLength(0) - 2, G.GetLength(1) - 2)
        x_derivative = TransposeReOrderMatrix_Inv(G)
        ' First solver call for this start. ITER = 6 skips the second call and goes to compute
        ' residuals; any other value falls through into the call at label 20.
        Call GEN_Gestion_FIT.BCNLSDIALOG(NPT, NBETAN, NOBSN, Grad_tmp(0, 0), MDW, BL_Obs(1), BU_Obs(1), IOPT(1), XNLE(1), XNU(1), X_BCNLS_int(1), X_BCNLS(1), XPREC, ITER, INFOMNT(1), RINFO(1), VECTF(1), x_derivative(0, 0), NREQN, IWORK(1), LIWORK, RWORK(1), LWORK, LFLAG, LPRG)
        Grad = TransposeReOrderMatrix(Grad_tmp)
        G = TransposeReOrderMatrix(x_derivative)
        Number_Error_IMSL = Number_Error_IMSL + 1
        If ITER = 6 Then GoTo 10  ':for the moment relative change in X vector

20:     'computation function achieved
        ' Label 20 is reached after a Jacobian has been filled into G, which is converted and
        ' handed to the solver together with VECTF.
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)
        ReDim Grad_tmp(Grad.GetLength(0) - 2, Grad.GetLength(1) - 2)
        Grad_tmp = TransposeReOrderMatrix_Inv(Grad)
        ReDim x_derivative(G.GetLength(0) - 2, G.GetLength(1) - 2)
        x_derivative = TransposeReOrderMatrix_Inv(G)
        Call GEN_Gestion_FIT.BCNLSDIALOG(NPT, NBETAN, NOBSN, Grad_tmp(0, 0), MDW, BL_Obs(1), BU_Obs(1), IOPT(1), XNLE(1), XNU(1), X_BCNLS_int(1), X_BCNLS(1), XPREC, ITER, INFOMNT(1), RINFO(1), VECTF(1), x_derivative(0, 0), NREQN, IWORK(1), LIWORK, RWORK(1), LWORK, LFLAG, LPRG)
        Grad = TransposeReOrderMatrix(Grad_tmp)
        G = TransposeReOrderMatrix(x_derivative)
        Number_Error_IMSL = Number_Error_IMSL + 1

10:     If ITER = 6 Then
            ' When ITER is not 6 the block is skipped and the bound check decides the closing
            ' message. Otherwise the proposed X_BCNLS is written into PDOS and simulated, its
            ' residuals are stored in VECTF, and Error_Pext is updated.
            Call PDOS_Optim_Exchange("OpttoSim", X_BCNLS)
            Call PDOS_Simul()
            Call System.Windows.Forms.Application.DoEvents()
            If Navigation.Flag_OptimStop Then GoTo Erreur
            'Compute New Sensibility Function

            ReDim VECTF(NPT)
            Flag_Error_Intern = True
            Call PDOS_Optim_VectF(VECTF, Flag_Error_Intern)
            ' A point no worse than the best is accepted: a strictly better one resets both stall
            ' counters, while an equal error counts as a stall. Accepting copies X_BCNLS into
            ' X_Rc, writes it to PDOS as final values, clones PDOS into the snapshot and logs the
            ' step.
            If PDOS.Error_Pext <= Error_Tot_Prec_IMSL Then
                N_Iter_Converge = 0
                If PDOS.Error_Pext = Error_Tot_Prec_IMSL Then
                    i_counter = i_counter + 1 ' increment error number in IMSL
                    Count_Error_Etat_Finale = Count_Error_Etat_Finale + 1
                Else
                    i_counter = 0
                    Count_Error_Etat_Finale = 0
                End If
                Error_Tot_Prec_IMSL = PDOS.Error_Pext
                ReDim X_Rc(X_BCNLS.Length - 1)
                Array.Copy(X_BCNLS, X_Rc, X_BCNLS.Length)
                Call PDOS_Optim_Exchange("OpttoVar", X_Rc)
                PDOS_Optim_Error_Save = PDOS.Clone
                Call PDOS_Optim_Affichage()
            Else
                ' A worse point is not accepted; it only raises the stall count.
                i_counter = i_counter + 1 ' increment error number in IMSL
                N_Iter_Converge = N_Iter_Converge + 1
                Count_Error_Etat_Finale = 0
            End If

            ' Ten worse or equal evaluations with no strict improvement between them end the fit
            ' with ITER 0 and skip the bound check; the message is non-empty, so label 80 restores
            ' the best state.
            If i_counter >= 10 Then
                result_BCNLS_3 = "fit cannot be improved."
                ITER = 0
                GoTo 80
            End If
            ' From the third stall on, each variable is moved by XPREC / X_Rc_Grad towards the
            ' best point X_Rc (downwards when they are equal) and clamped to its bound, then the
            ' solver is restarted at label 30. Example: XPREC = 1e-6 and a gradient sum of 50 move
            ' a variable by 2e-8.
            If i_counter >= 3 Then
                For Ext_Jc = 1 To NBETAN
                    Dim Error_relative As Double
                    Error_relative = X_Rc(Ext_Jc) - X_BCNLS(Ext_Jc)
                    If Error_relative > 0 Then
                        If X_Rc_Grad(1) <> 0 And (X_BCNLS(Ext_Jc) + XPREC / X_Rc_Grad(Ext_Jc)) < XNU(Ext_Jc) Then
                            X_BCNLS(Ext_Jc) = X_BCNLS(Ext_Jc) + (XPREC / X_Rc_Grad(Ext_Jc))
                        Else
                            X_BCNLS(Ext_Jc) = XNU(Ext_Jc)
                        End If
                    Else
                        If X_Rc_Grad(1) <> 0 And (X_BCNLS(Ext_Jc) - XPREC / X_Rc_Grad(Ext_Jc)) > XNLE(Ext_Jc) Then
                            X_BCNLS(Ext_Jc) = X_BCNLS(Ext_Jc) - (XPREC / X_Rc_Grad(Ext_Jc))
                        Else
                            X_BCNLS(Ext_Jc) = XNLE(Ext_Jc)
                        End If
                    End If
                Next
                ReDim X_BCNLS_int(X_BCNLS.Length - 1)
                Array.Copy(X_BCNLS, X_BCNLS_int, X_BCNLS.Length)
                GoTo 30
            Else
                ' Otherwise the Jacobian is rebuilt from scratch: G and X_Rc_Grad are reset to
                ' zero before the columns are filled.
                ReDim G(NPT, NBETAN)
                ReDim X_Rc_Grad(NBETAN)
                For Ext_Jc = 1 To NBETAN
                    ' The step is 1% of |x| with a floor of 1e-10; if it would pass the upper
                    ' bound it is taken backwards instead. Example: x = 1 gives a step of 0.01,
                    ' and a residual going from 0.10 to 0.098 gives G = -0.2.
                    Delta_Grad = Math.Abs(X_BCNLS(Ext_Jc)) * DELTA_RELATIF
                    If Delta_Grad < (0.0000000001) Then
                        Delta_Grad = 0.0000000001
                    End If
                    PREC_VAR = X_BCNLS(Ext_Jc)
                    X_BCNLS(Ext_Jc) = PREC_VAR + Delta_Grad
                    If X_BCNLS(Ext_Jc) > XNU(Ext_Jc) Then
                        Delta_Grad = -Delta_Grad
                        X_BCNLS(Ext_Jc) = PREC_VAR + Delta_Grad
                    End If
                    Call PDOS_Optim_Exchange("OpttoSim", X_BCNLS)
                    Call PDOS_Simul()
                    ReDim Var_X_Fit(NPT)
                    Flag_Error_Intern = False
                    Call PDOS_Optim_VectF(Var_X_Fit, Flag_Error_Intern)
                    For Ext_Ic = 1 To NPT
                        G(Ext_Ic, Ext_Jc) = (Var_X_Fit(Ext_Ic) - VECTF(Ext_Ic)) / Delta_Grad
                        If ((Var_X_Fit(Ext_Ic) * VECTF(Ext_Ic)) <> 0) Then
                            ' X_Rc_Grad sums |G| only over points where both residuals are
                            ' nonzero, so points outside the VAR_EditPoints range do not count; it
                            ' later sizes the nudge step.
                            X_Rc_Grad(Ext_Jc) = X_Rc_Grad(Ext_Jc) + Math.Abs(G(Ext_Ic, Ext_Jc))
                        End If
                    Next
                    ' The variable is put back and PDOS rewritten before the next column, so each
                    ' column differs from the base point in one variable only.
                    X_BCNLS(Ext_Jc) = PREC_VAR
                    Call PDOS_Optim_Exchange("OpttoSim", X_BCNLS)
                    Call System.Windows.Forms.Application.DoEvents()
                    If Navigation.Flag_OptimStop Then GoTo Erreur
                Next Ext_Jc
                PDOS.PremierPassage = False
                ' Returns to label 20 so the solver receives VECTF and the new G.
                GoTo 20
            End If
        End If
        Flag_Bound = False
        For Ext_Jc = 1 To NBETAN
            ' Lying within 1e-10 of either bound counts as reaching it.
            If Math.Abs(X_BCNLS(Ext_Jc) - XNLE(Ext_Jc)) < 0.0000000001 Then
                Flag_Bound = True
            End If
            If Math.Abs(X_BCNLS(Ext_Jc) - XNU(Ext_Jc)) < 0.0000000001 Then
                Flag_Bound = True
            End If
        Next
        result_BCNLS_3 = "one of the fitted variable have reach a bound " & vbNewLine & "continue the optimisation using this new value (accept)"
        ' The bound message takes precedence over the ITER reason. For ITER values other than 0, 3
        ' and 4, result_BCNLS_3 keeps the bound text, so it stays non-empty and label 80 still
        ' restores the best state.
        If Flag_Bound Then
            MsgBox(result_BCNLS_3)
        Else
            Select Case ITER
                Case 0
                    result_BCNLS_3 = "The function f (x) has reached a value that may be a local minimum."
                Case 3
                    ' The reported thresholds come from RINFO(3) and RINFO(2) as left by the
                    ' solver.
                    result_BCNLS_3 = "Absolute change of the vector of variables is less than " & Format(RINFO(3), "0.00e+0") & "."
                Case 4
                    result_BCNLS_3 = "Relative change of the vector of variables is less than " & Format(RINFO(2), "0.00e+0") & "."
            End Select
        End If

80:
        ' result_BCNLS_3 is empty only on the zero-initial-value path. Every other path restores
        ' the best accepted state, or the start state when none was accepted.
        If result_BCNLS_3 <> "" Then
            ' PDOS is then replaced by a clone of the snapshot, which was taken right after the
            ' same OpttoVar when X_Rc was last accepted, so the snapshot's values are what remain.
            Call PDOS_Optim_Exchange("OpttoVar", X_Rc)
            PDOS.Error_Pext = Error_Tot_Prec_IMSL
            PDOS = PDOS_Optim_Error_Save.Clone
        End If

        succes = True
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        Exit Sub

' Reached on a stop request during a run: the snapshot is put back, X_Rc is written as final
' values, Error_Pext is set to the best error, and succes is False.
Erreur:
        'remise en place variable graphe
        PDOS.Error_Pext = Error_Tot_Prec_IMSL
        PDOS = PDOS_Optim_Error_Save
        Call PDOS_Optim_Exchange("OpttoVar", X_Rc)
        PDOS.Error_Pext = Error_Tot_Prec_IMSL
        succes = False
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        Exit Sub
' Runtime errors land here and only restore the cursor; PDOS keeps the last trial values written
' to it, and succes keeps its earlier value.
Erreur_Stop:
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        Exit Sub
    End Sub

End Module
