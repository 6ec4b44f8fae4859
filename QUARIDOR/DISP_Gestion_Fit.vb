' Fits and simulates tracer breakthrough data for a dispersion experiment in two ways.
' DISP_CalculFit_ANALYTICALMODELS gathers the outlet series and measured profiles into
' dimensionless time, value and position arrays and hands them to DISPERSIONMODEL, which returns
' one fitted parameter: the dispersivity for "classic " or the Koval factor for "Koval ".
' DISP_Calcul_Analytical and DISP_Calcul_Analytical_Deriv_Time evaluate those closed forms and
' their time derivatives. DISP_Coast_and_Smith_Simulation solves a flowing/stagnant-zone transport
' model with an implicit scheme and stores its results in DISP. DISP_Optim_Loop_BCNLS fits that
' model through BCNLSDIALOG, running a simulation for each function value and each Jacobian
' column, with Optim_DISP_Init, Optim_DISP_Exchange and Optim_DISP_VectF handling the scaled
' variables and the residuals. All of them share the global DISP, Sample, VAR_ arrays, Indice and
' the navigation flags.
Option Compare Text

''' <summary>
''' Option Compare Text above makes string comparisons in this module case-insensitive, so labels
''' such as "classic Flux", the "Cancel" message and the window Tag "91" match whatever their letter
''' case.
''' </summary>
Module DISP_Gestion_Fit


#Region "Intialisation des tableaux de variables passees par dll"

    ''' <summary>
    ''' Holds the initial SI values of the fitted variables, indexed 1..N_X in the order
    ''' Optim_DISP_Init assigns them. The optimizer only sees each variable divided by its entry
    ''' here, so this array must be ReDimmed and filled before any Optim_DISP_Exchange call.
    ''' </summary>
    Private X_Init() As Double  'Vector containing initial values of the variables fitted

#End Region

#Region "Fonctions et sub externes"

    'Function used to fit experimental points with Dispersion model
    Public Declare Sub DISPERSIONMODEL Lib "dll\Dispersion.dll" ( _
                                  ByRef tPoints As Double, _
                                  ByRef YPoints As Double, _
                                  ByRef XPoints As Double, _
                                  ByRef Velocity As Double, _
                                  ByRef f_0 As Double, _
                                  ByRef mFlux As Integer, _
                                  ByRef M As Integer, _
                                  ByRef N As Integer, _
                                  ByRef XGUESS As Double, _
                                  ByRef IBTYPE As Integer, _
                                  ByRef XLB As Double, _
                                  ByRef XUB As Double, _
                                  ByRef XSCALE As Double, _
                                  ByRef FSCALE As Double, _
                                  ByRef IPARAM As Integer, _
                                  ByRef RPARAM As Double, _
                                  ByRef X As Double, _
                                  ByRef FVEC As Double, _
                                  ByRef FJAC As Double, _
                                  ByRef LDFJAC As Integer, _
                                  ByRef WK As Double, _
                                  ByRef IWK As Integer, _
                                  ByRef Isev As Integer, _
                                  ByRef iChoice As Integer)

    'Function used to calculate error function
    Public Declare Function DERFCIMSL Lib "dll\Dispersion.dll" (ByRef X As Double) As Double

#End Region

#Region "Analytical functions"

    'Function type "classic Concentration/classic Flux"
    Sub DISP_CalculFit_ANALYTICALMODELS(ByRef ModelType As String)

        ' Any runtime error jumps to ErrorHandler, which restores the default cursor and shows
        ' Err.Description.
        On Error GoTo ErrorHandler

        Dim t1() As Double 'abscissa of the points
        Dim t2() As Double 'values of the points
        Dim t3() As Double 'time of the points
        Dim Velocity As Double
        Dim r As Double

        Dim A_ivp As Integer
        Dim B_ivp As Integer
        Dim N_X As Integer
        Dim ntpsFlux As Integer ' Number of points in flux mode
        Dim i As Integer
        Dim j As Integer
        Dim IBTYPE As Integer
        Dim IPARAM() As Integer
        Dim RPARAM() As Double
        Dim XLB() As Double
        Dim XUB() As Double
        Dim XSCALE() As Double
        Dim FSCALE() As Double
        Dim X() As Double
        Dim XSIM() As Double
        Dim FSIM() As Double
        Dim FJAC(,) As Double
        Dim LDFJAC As Integer
        Dim WK() As Double
        Dim IWK() As Integer
        Dim Isev As Integer
        Dim iChoice As Integer
        Dim Type_Flux_Data As String
        Dim Type_Conc_Data As String


#Region "Initializations"

        Cursor.Current = Cursors.WaitCursor

        With DISP
            ' ModelType must keep its trailing space ("classic " or "Koval ") because it is joined
            ' with "Flux" or "Concentration" to build labels like "classic Flux". Any other value
            ' leaves iChoice at 0 and both data labels Nothing. Nothing compares as an empty
            ' string, so no points are gathered and the sub leaves at the B_ivp check.
            Select Case ModelType
                Case "classic "
                    iChoice = 0
                Case "Koval "
                    iChoice = 1
            End Select
        End With

        ' Entries 5/6 (classic) or 7/8 (Koval) of VAR_InfoProperties say whether the outlet series
        ' and the profile series are each to be treated as flux or as concentration data.
        Select Case ModelType
            Case "classic "
                Type_Flux_Data = VAR_InfoProperties(5).Analytical_Type
                Type_Conc_Data = VAR_InfoProperties(6).Analytical_Type
            Case "Koval "
                Type_Flux_Data = VAR_InfoProperties(7).Analytical_Type
                Type_Conc_Data = VAR_InfoProperties(8).Analytical_Type
        End Select

        ' One parameter is fitted (N_X = 1). B_ivp is the running point count and A_ivp the next
        ' index to write; both are 1-based, so slot 0 of each array stays unused.
        N_X = 1
        B_ivp = 0
        A_ivp = 1

        ' Start with a single slot so that the ReDim Preserve calls below work whichever blocks
        ' are skipped.
        ReDim t3(B_ivp)
        ReDim t2(B_ivp)
        ReDim t1(B_ivp)

        'Experimental data in flux mode
        If Type_Flux_Data = ModelType & "Flux" Then
            ' Plain assignment rather than addition works here because this is the first block
            ' that can add points, and B_ivp is still 0.
            B_ivp = VAR_EditPoints(5).NbPoints

            If B_ivp > 0 Then
                ReDim t3(B_ivp)
                ReDim t2(B_ivp)
                ReDim t1(B_ivp)

                For i = 1 To VAR_EditPoints(5).NbPoints
                    'Values_SI(1,x)=Time for Flux
                    t3(A_ivp) = VAR_EditPoints(5).Values_SI(1, i) / DISP.t_ref
                    'Values_SI(2,x)=Flux
                    t2(A_ivp) = DISP.Yo + DISP.Yfactor * (VAR_EditPoints(5).Values_SI(2, i))
                    ' Every outlet-series point sits at the sample end, so its dimensionless
                    ' position is Length_SI / L_ref. Its value goes through the same Yo +
                    ' Yfactor·v mapping that is applied to the model output.
                    t1(A_ivp) = Sample.Length_SI / DISP.L_ref
                    A_ivp = A_ivp + 1
                Next i
            End If

        End If

        If Type_Conc_Data = ModelType & "Flux" Then
            ' Get space of experimental data in concentration
            For i = 1 To VAR_DataPoints(3).NbPoints
                ' Only profile times whose third column is positive contribute. Each such time
                ' adds all VAR_DataPoints(6).NbPoints positions, and profile i is read from column
                ' i of Values_Profils_X and Values_Profils_Y.
                If VAR_DataPoints(3).Values_SI(3, i) > 0 Then
                    B_ivp = B_ivp + VAR_DataPoints(6).NbPoints
                    ReDim Preserve t3(B_ivp)
                    ReDim Preserve t2(B_ivp)
                    ReDim Preserve t1(B_ivp)

                    For j = 1 To VAR_DataPoints(6).NbPoints
                        t2(A_ivp) = DISP.Yo + DISP.Yfactor * (VAR_DataPoints(6).Values_Profils_Y(j, i))
                        t1(A_ivp) = VAR_DataPoints(6).Values_Profils_X(j, i) / DISP.L_ref
                        ' The profile time is delayed by A_tcor·x + B_tcor before division by
                        ' t_ref, so points further along the sample get later times. For example,
                        ' t = 100 s, A_tcor = 50 s/m, x = 0.2 m, B_tcor = 5 s and t_ref = 10 s
                        ' give 10 + 1 + 0.5 = 11.5.
                        t3(A_ivp) = VAR_DataPoints(3).Values_SI(2, i) / DISP.t_ref + DISP.A_tcor_SI * t1(A_ivp) * DISP.L_ref / DISP.t_ref + DISP.B_tcor_SI / DISP.t_ref
                        A_ivp = A_ivp + 1
                    Next j
                End If
            Next i
        End If

        ' Everything gathered so far is flux-type data. Its count goes to the dll as mFlux, and
        ' the concentration-type points appended next follow it in the same arrays, so the order
        ' of the four blocks matters.
        ntpsFlux = B_ivp

        'Experimental data in concentration mode
        If Type_Flux_Data = ModelType & "Concentration" Then
            ' B_ivp is added to here because flux-type points may already fill indices
            ' 1..ntpsFlux.
            B_ivp = B_ivp + VAR_EditPoints(5).NbPoints
            If B_ivp > 0 Then
                ReDim Preserve t3(B_ivp)
                ReDim Preserve t2(B_ivp)
                ReDim Preserve t1(B_ivp)

                For i = 1 To VAR_EditPoints(5).NbPoints
                    'Values_SI(1,x)=Time for Flux
                    t3(A_ivp) = VAR_EditPoints(5).Values_SI(1, i) / DISP.t_ref
                    'Values_SI(2,x)=Flux
                    t2(A_ivp) = DISP.Yo + DISP.Yfactor * (VAR_EditPoints(5).Values_SI(2, i))
                    t1(A_ivp) = Sample.Length_SI / DISP.L_ref
                    A_ivp = A_ivp + 1
                Next i
            End If
        End If

        If Type_Conc_Data = ModelType & "Concentration" Then
            ' Get space of experimental data in concentration
            For i = 1 To VAR_DataPoints(3).NbPoints
                If VAR_DataPoints(3).Values_SI(3, i) > 0 Then
                    B_ivp = B_ivp + VAR_DataPoints(6).NbPoints
                    ReDim Preserve t3(B_ivp)
                    ReDim Preserve t2(B_ivp)
                    ReDim Preserve t1(B_ivp)

                    For j = 1 To VAR_DataPoints(6).NbPoints
                        t2(A_ivp) = DISP.Yo + DISP.Yfactor * (VAR_DataPoints(6).Values_Profils_Y(j, i))
                        t1(A_ivp) = VAR_DataPoints(6).Values_Profils_X(j, i) / DISP.L_ref
                        t3(A_ivp) = VAR_DataPoints(3).Values_SI(2, i) / DISP.t_ref + DISP.A_tcor_SI * t1(A_ivp) * DISP.L_ref / DISP.t_ref + DISP.B_tcor_SI / DISP.t_ref
                        A_ivp = A_ivp + 1
                    Next j
                End If
            Next i
        End If

        ' With no points at all, nothing is fitted and DISP keeps its values.
        If B_ivp = 0 Then Exit Sub

        'Dimensionless velocity
        Velocity = DISP.Q_SI / (Sample.Section_SI * Sample.Porosity_SI) * DISP.t_ref / DISP.L_ref
        ' r is passed as f_0, and LDFJAC, the leading dimension of the Jacobian, equals the number
        ' of points.
        r = 1.0#
        LDFJAC = B_ivp

        ReDim X(N_X)
        ReDim XLB(N_X)
        ReDim XUB(N_X)
        ReDim XSCALE(N_X)
        ReDim FSCALE(B_ivp)
        ReDim IPARAM(7)
        ReDim RPARAM(7)
        ReDim XSIM(N_X)
        ReDim FSIM(B_ivp)
        ReDim FJAC(LDFJAC, N_X)
        ' Workspace sizes depend on N_X and the point count. For example, 20 points with N_X = 1
        ' give WK indices 0..70 and IWK indices 0..2.
        ReDim WK(11 * N_X + 3 * B_ivp - 1)
        ReDim IWK(2 * N_X)

#End Region

        'Initial guess
        Select Case iChoice
            Case 0
                ' The classic fit works on the dimensionless dispersion coefficient
                ' α·Velocity/L_ref rather than on α. For example, α = 0.01 m, L_ref = 0.1 m and
                ' Velocity = 2 give 0.2, and the conversion after the call turns 0.2 back into
                ' 0.2·0.1/2 = 0.01 m. The Koval fit uses H directly.
                X(1) = DISP.Dispersivity.Initial_SI / DISP.L_ref * Velocity
            Case 1
                X(1) = DISP.H_Koval.Initial_SI
        End Select

        IBTYPE = 0

        ' These bounds keep the parameter strictly positive while leaving it practically unlimited
        ' above.
        XLB(1) = 1.0E-30 '-- Lower bound
        XUB(1) = 1.0E+30 '-- Upper bound

        For j = 1 To N_X
            XSCALE(j) = 1
            FSCALE(j) = 1
        Next j

        IPARAM(1) = 0

        ' The Declare path dll\Dispersion.dll is relative, so the current drive and folder are set
        ' to the application folder before the call.
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)

        ' Sol_SI is declared with 0-based bounds LDFJAC−1 by N_X−1 and is then replaced by the
        ' array that TransposeReOrderMatrix_Inv builds from FJAC. It is handed to the dll from its
        ' (0,0) element, and after the call TransposeReOrderMatrix turns it back into FJAC.
        Dim Sol_SI(FJAC.GetLength(0) - 2, FJAC.GetLength(1) - 2) As Double

        Sol_SI = TransposeReOrderMatrix_Inv(FJAC)

        'Generate the best approximation of the solution
        Call DISPERSIONMODEL(t3(1), t2(1), t1(1), Velocity, r, ntpsFlux, B_ivp, N_X, X(1), IBTYPE, XLB(1), XUB(1), XSCALE(1), FSCALE(1), IPARAM(1), RPARAM(1), XSIM(1), FSIM(1), Sol_SI(0, 0), LDFJAC, WK(1), IWK(1), Isev, iChoice)

        FJAC = TransposeReOrderMatrix(Sol_SI)

        ' The fitted XSIM(1) becomes both the final and the current SI value. For the classic
        ' model it is converted back with the same Velocity and L_ref that built the guess.
        Select Case iChoice
            Case 0
                DISP.Dispersivity.Final_SI = XSIM(1) * DISP.L_ref / Velocity
                DISP.Dispersivity.SI = DISP.Dispersivity.Final_SI
            Case 1
                DISP.H_Koval.Final_SI = XSIM(1)
                DISP.H_Koval.SI = DISP.H_Koval.Final_SI
        End Select

        Cursor.Current = Cursors.Default
        Exit Sub

ErrorHandler:
        Cursor.Current = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.OkOnly)

    End Sub


    'Function to compute analytical value
    Public Function DISP_Calcul_Analytical(ByVal X_SI As Double, ByVal t_SI As Double, ByRef success As Boolean) As Double

        ' Errors set success to False and return 0. Every other path leaves success True,
        ' including the early exits below, which return 0 without adding Yo.
        On Error GoTo ErrorHandler

        Dim eta1 As Double
        Dim eta2 As Double
        Dim Velocity As Double

        With DISP

            success = True

            ' Before time zero nothing has arrived, so 0 is returned directly rather than Yo +
            ' Yfactor·0.
            If t_SI <= 0 Then
                DISP_Calcul_Analytical = 0.0#
                Exit Function
            End If

            ' Pore velocity in m/s is Q / (Section·Porosity). A zero or negative product leaves
            ' the function with its default value 0.
            If .Q_SI * Sample.Section_SI * Sample.Porosity_SI > 0 Then
                Velocity = .Q_SI / Sample.Section_SI / Sample.Porosity_SI
            Else
                Exit Function
            End If

            ' The closed form is chosen by the Analytical_Type of VAR_InfoProperties(Indice), so
            ' the caller must set the global Indice first.
            Select Case VAR_InfoProperties(Indice).Analytical_Type
                Case "classic Flux"

                    ' With zero dispersivity the front is a sharp step moving at Velocity: 1
                    ' behind x = v·t, and 0 at and beyond it.
                    If .Dispersivity.SI = 0 Then
                        If X_SI < Velocity * t_SI Then
                            DISP_Calcul_Analytical = 1.0#
                        Else
                            DISP_Calcul_Analytical = 0.0#
                        End If
                    Else
                        If Velocity * .Dispersivity.SI * t_SI <= 0 Then
                            Exit Function
                        End If

                        ' eta1 and eta2 are (x ∓ v·t) / (2·√(v·α·t)), where v·α acts as the
                        ' dispersion coefficient; eta1 is 0 exactly at the advective front x =
                        ' v·t.
                        eta1 = (X_SI - Velocity * t_SI) / (2 * Math.Sqrt(Velocity * .Dispersivity.SI * t_SI))
                        eta2 = (X_SI + Velocity * t_SI) / (2 * Math.Sqrt(Velocity * .Dispersivity.SI * t_SI))

                        ' Flux-type solution 0.5·(ERFC(eta1) + e^(x/α)·ERFC(eta2)). For example, x
                        ' = 1 m, v = 1 m/s, t = 1 s and α = 0.1 m give eta1 = 0, eta2 ≈ 3.16 and
                        ' e^10·ERFC(3.16) ≈ 0.17, so about 0.585 before scaling. For small α,
                        ' e^(x/α) can overflow and the product become NaN.
                        DISP_Calcul_Analytical = 0.5 * (ERFC(eta1) + Math.Exp(X_SI / .Dispersivity.SI) * ERFC(eta2))
                    End If

                    ' A NaN result leaves the function at once, so it is returned unscaled and
                    ' success stays True.
                    If Double.IsNaN(DISP_Calcul_Analytical) Then Exit Function

                Case "classic Concentration"

                    If .Dispersivity.SI = 0 Then
                        If X_SI < Velocity * t_SI Then
                            DISP_Calcul_Analytical = 1.0#
                        Else
                            DISP_Calcul_Analytical = 0.0#
                        End If
                    Else
                        If Velocity * .Dispersivity.SI * t_SI <= 0 Then
                            Exit Function
                        End If

                        eta1 = (X_SI - Velocity * t_SI) / (2 * Math.Sqrt(Velocity * .Dispersivity.SI * t_SI))
                        eta2 = (X_SI + Velocity * t_SI) / (2 * Math.Sqrt(Velocity * .Dispersivity.SI * t_SI))

                        ' Concentration-type solution 0.5·(ERFC(eta1) − (1 + (x +
                        ' v·t)/α)·e^(x/α)·ERFC(eta2) + 2·√(v·t/(π·α))·e^(−eta1²)). It shares eta1
                        ' and eta2 with the flux case.
                        DISP_Calcul_Analytical = 0.5 * (ERFC(eta1) - (1 + (X_SI + Velocity * t_SI) / .Dispersivity.SI) * Math.Exp(X_SI / .Dispersivity.SI) * ERFC(eta2) + 2 * Math.Sqrt(Velocity * t_SI / Math.PI / .Dispersivity.SI) * Math.Exp(-eta1 ^ 2))
                    End If

                    If Double.IsNaN(DISP_Calcul_Analytical) Then Exit Function

                Case "Koval Flux"

                    ' Koval flux is piecewise in time: 0 until t = x/(v·H), 1 from t = x·H/v, and
                    ' (H − √(H·x/(v·t)))/(H − 1) in between, which equals 0 and 1 at the two ends.
                    ' For H = 4, x = 1 m and v = 1 m/s, breakthrough spans 0.25 s to 4 s, and t =
                    ' 1 s gives (4 − 2)/3 = 2/3. With H = 1 the middle range is empty, so the
                    ' division by H − 1 is never reached.
                    If t_SI <= X_SI / Velocity / .H_Koval.SI Then
                        DISP_Calcul_Analytical = 0.0#
                    ElseIf t_SI < X_SI * .H_Koval.SI / Velocity Then
                        DISP_Calcul_Analytical = (.H_Koval.SI - Math.Sqrt(.H_Koval.SI * X_SI / Velocity / t_SI)) / (.H_Koval.SI - 1)
                    Else
                        DISP_Calcul_Analytical = 1.0#
                    End If

                Case "Koval Concentration"

                    ' Koval concentration is the same shape along x at fixed t: 1 up to x = v·t/H,
                    ' 0 from x = H·v·t, and (√(H·v·t/x) − 1)/(H − 1) in between. For H = 4 and v·t
                    ' = 1 m this gives 1 up to 0.25 m, (2 − 1)/3 = 1/3 at 1 m, and 0 from 4 m.
                    If X_SI <= Velocity * t_SI / .H_Koval.SI Then
                        DISP_Calcul_Analytical = 1.0#
                    ElseIf X_SI < t_SI * .H_Koval.SI * Velocity Then
                        DISP_Calcul_Analytical = (Math.Sqrt(.H_Koval.SI * Velocity * t_SI / X_SI) - 1) / (.H_Koval.SI - 1)
                    Else
                        DISP_Calcul_Analytical = 0.0#
                    End If

            End Select

        End With

        ' Maps the normalised 0..1 value onto the measured scale, using the same Yo + Yfactor·v
        ' mapping applied to the data in DISP_CalculFit_ANALYTICALMODELS.
        DISP_Calcul_Analytical = DISP.Yo + DISP.Yfactor * DISP_Calcul_Analytical

        Exit Function

ErrorHandler:
        success = False
        DISP_Calcul_Analytical = 0.0#

    End Function


    'Function to compute analytical deriv/t value
    Public Function DISP_Calcul_Analytical_Deriv_Time(ByRef X_SI As Double, ByRef t_SI As Double, ByRef success As Boolean) As Double

        ' Mirrors DISP_Calcul_Analytical case by case but returns the derivative with respect to
        ' t. Errors set success to False and return 0; the early exits return 0 with success True.
        On Error GoTo ErrorHandler


        Dim Velocity As Double

        Dim eta1(1) As Double
        Dim etaprime1(1) As Double
        Dim F1(1) As Double

        success = True

        With DISP

            If t_SI <= 0 Then
                DISP_Calcul_Analytical_Deriv_Time = 0.0#
                Exit Function
            End If

            If .Q_SI * Sample.Section_SI * Sample.Porosity_SI > 0 Then
                Velocity = .Q_SI / Sample.Section_SI / Sample.Porosity_SI
            Else
                Exit Function
            End If

            Select Case VAR_InfoProperties(Indice).Analytical_Type
                Case "classic Flux"

                    ' The step front of the zero-dispersivity case is given a derivative of 0 on
                    ' both sides.
                    If .Dispersivity.SI = 0 Then
                        If X_SI < Velocity * t_SI Then
                            DISP_Calcul_Analytical_Deriv_Time = 0.0#
                        Else
                            DISP_Calcul_Analytical_Deriv_Time = 0.0#
                        End If
                    Else
                        If Velocity * .Dispersivity.SI * t_SI <= 0 Then
                            Exit Function
                        End If

                        ' Index 0 holds the (x − v·t) argument and index 1 the (x + v·t) argument.
                        eta1(0) = (X_SI - Velocity * t_SI) / (2 * Math.Sqrt(Velocity * .Dispersivity.SI * t_SI))
                        eta1(1) = (X_SI + Velocity * t_SI) / (2 * Math.Sqrt(Velocity * .Dispersivity.SI * t_SI))
                        ' Writing each argument as a·t^(−1/2) ∓ b·t^(1/2) shows that its time
                        ' derivative is −(the other argument)/(2t), which is why the indices are
                        ' crossed.
                        etaprime1(0) = -eta1(1) / (2 * t_SI)
                        etaprime1(1) = -eta1(0) / (2 * t_SI)
                        ' F1 is −2·e^(−η²)/√π, the derivative of ERFC with respect to its
                        ' argument, so each term below is a chain rule dη/dt · F1.
                        F1(0) = -2 * Math.Exp(-eta1(0) ^ 2) / Math.Sqrt(Math.PI)
                        F1(1) = -2 * Math.Exp(-eta1(1) ^ 2) / Math.Sqrt(Math.PI)

                        ' Time derivative of the flux solution; the factor e^(x/α) does not depend
                        ' on t, so it stays outside.
                        DISP_Calcul_Analytical_Deriv_Time = 0.5 * (etaprime1(0) * F1(0) + Math.Exp(X_SI / .Dispersivity.SI) * etaprime1(1) * F1(1))

                    End If

                    If Double.IsNaN(DISP_Calcul_Analytical_Deriv_Time) Then Exit Function

                Case "classic Concentration"

                    If .Dispersivity.SI = 0 Then
                        If X_SI < Velocity * t_SI Then
                            DISP_Calcul_Analytical_Deriv_Time = 0.0#
                        Else
                            DISP_Calcul_Analytical_Deriv_Time = 0.0#
                        End If
                    Else
                        If Velocity * .Dispersivity.SI * t_SI <= 0 Then
                            Exit Function
                        End If

                        eta1(0) = (X_SI - Velocity * t_SI) / (2 * Math.Sqrt(Velocity * .Dispersivity.SI * t_SI))
                        eta1(1) = (X_SI + Velocity * t_SI) / (2 * Math.Sqrt(Velocity * .Dispersivity.SI * t_SI))
                        etaprime1(0) = -eta1(1) / (2 * t_SI)
                        etaprime1(1) = -eta1(0) / (2 * t_SI)
                        F1(0) = -2 * Math.Exp(-eta1(0) ^ 2) / Math.Sqrt(Math.PI)
                        F1(1) = -2 * Math.Exp(-eta1(1) ^ 2) / Math.Sqrt(Math.PI)

                        ' Product rule on the concentration solution. The (1 + (x + v·t)/α)·ERFC
                        ' term yields both a chain-rule part and v/α·ERFC. The √t·e^(−eta1(0)²)
                        ' term yields 0.5/√t − 2·√t·eta1(0)·dη/dt.
                        DISP_Calcul_Analytical_Deriv_Time = 0.5 * etaprime1(0) * F1(0) - 0.5 * Math.Exp(X_SI / .Dispersivity.SI) * (etaprime1(1) * F1(1) * (1 + (X_SI + Velocity * t_SI) / .Dispersivity.SI) + Velocity / .Dispersivity.SI * ERFC(eta1(1))) + Math.Sqrt(Velocity / Math.PI / .Dispersivity.SI) * Math.Exp(-eta1(0) ^ 2) * (0.5 / Math.Sqrt(t_SI) - 2 * Math.Sqrt(t_SI) * eta1(0) * etaprime1(0))

                    End If

                    If Double.IsNaN(DISP_Calcul_Analytical_Deriv_Time) Then Exit Function

                Case "Koval Flux"

                    If t_SI <= X_SI / Velocity / .H_Koval.SI Then
                        DISP_Calcul_Analytical_Deriv_Time = 0.0#

                    ElseIf t_SI < X_SI * .H_Koval.SI / Velocity Then
                        ' The derivative of (H − √(H·x/(v·t)))/(H − 1) is √(H·x/(v·t))/(2t·(H −
                        ' 1)). For H = 4, x = 1, v = 1 and t = 1 it is 2/(2·3) = 1/3 per second.
                        DISP_Calcul_Analytical_Deriv_Time = (1 / (2 * t_SI)) * (Math.Sqrt(.H_Koval.SI * X_SI / Velocity / t_SI)) / (.H_Koval.SI - 1)
                    Else
                        DISP_Calcul_Analytical_Deriv_Time = 0.0#
                    End If

                Case "Koval Concentration"

                    If X_SI <= Velocity * t_SI / .H_Koval.SI Then

                        DISP_Calcul_Analytical_Deriv_Time = 0.0#

                    ElseIf X_SI < t_SI * .H_Koval.SI * Velocity Then

                        ' The derivative of (√(H·v·t/x) − 1)/(H − 1) is √(H·v·t/x)/(2t·(H − 1));
                        ' the flat parts on either side have derivative 0.
                        DISP_Calcul_Analytical_Deriv_Time = (1 / (2 * t_SI)) * (Math.Sqrt(.H_Koval.SI * Velocity * t_SI / X_SI)) / (.H_Koval.SI - 1)

                    Else

                        DISP_Calcul_Analytical_Deriv_Time = 0.0#
                    End If

            End Select

        End With

        ' Only Yfactor scales a derivative, because the constant offset Yo drops out.
        DISP_Calcul_Analytical_Deriv_Time = DISP.Yfactor * DISP_Calcul_Analytical_Deriv_Time

        Exit Function

ErrorHandler:
        success = False
        DISP_Calcul_Analytical_Deriv_Time = 0.0#

    End Function

    ''' <summary>
    ''' Runs the transport simulation for the current DISP parameters on nMesh cells with half cells
    ''' at both ends, advancing an implicit scheme in time. At each save time it stores outlet
    ''' concentration, outlet flux, their rates of change and full profiles. The optimizer calls it
    ''' for every function and Jacobian evaluation; outside optimization it ends by storing the RMS
    ''' deviation from the analytical curve.
    ''' </summary>
    Sub DISP_Coast_and_Smith_Simulation()

        Dim ConvError As Decimal
        Dim j As Integer
        Dim n As Integer
        Dim nt As Integer
        Dim m As Integer
        Dim k As Integer

        Dim dC() As Double        'correction of the concentration (right hand side then solution)
        Dim Low() As Double       'lower diagonal
        Dim Diag() As Double      'main diagonal
        Dim Up() As Double        'upper diagonal
        Dim DeltaXs() As Double
        Dim Position() As Double
        Dim Flux() As Double
        Dim Flux_before() As Double
        Dim C_after() As Double
        Dim C_before() As Double
        Dim C_CS() As Double
        Dim C_CS_before() As Double
        Dim DeltaT As Double
        Dim dOmega As Double
        Dim ro As Double
        Dim BIC As Double
        Dim Bet As Double
        Dim BP As Double
        Dim Omega As Double
        Dim FluxOut_before As Double
        Dim BW As Double
        Dim TimeTot As Double
        Dim Val_Timt() As Double
        Dim velocity As Double
        Dim DeltaTsave As Double
        Dim TimeCorr As Double
        Dim tb As Double
        Dim LeftBound As Double
        Dim OriginalTimer As Double
        Dim tpsca As Double
        Dim FormCoasts_and_Smith As frmDISP_Coats_Smith
        Dim HvalTime1() As Double

        OriginalTimer = Microsoft.VisualBasic.DateAndTime.Timer

        'Find the simulation window
        For Each Win As Form In Application.OpenForms
            ' The window tagged 91 is looked up among the open forms so that progress can be
            ' written to its label outside optimization.
            If loIsNumeric(Win.Tag) Then
                If Win.Tag = "91" Then
                    FormCoasts_and_Smith = CType(Win, frmDISP_Coats_Smith)
                    Exit For
                End If
            End If
        Next

        With DISP

            'Calcul des parametres dimensionnes
            LeftBound = VAR_InfoProperties(16).LowerX_Values_SI
            ' When profile time correction is on, TimeCorr is the dimensionless delay per unit
            ' dimensionless length, A_tcor·L_ref/t_ref. tb is the part of that delay subtracted
            ' from measured profile times: taken at the left bound of the profile window
            ' ("first"), at mid-sample ("half") or at the sample end ("last").
            If .Corr_Time_Prof_Enabled Then 'Time-dispersion Profile correction enabled
                TimeCorr = .A_tcor_SI * .L_ref / .t_ref
                Select Case .tExp_is
                    Case "first"
                        tb = TimeCorr * LeftBound / .L_ref
                    Case "half"
                        tb = 0.5 * TimeCorr
                    Case "last"
                        tb = TimeCorr
                End Select
            Else
                TimeCorr = 0
                tb = 0
            End If

            ' Dimensionless inputs are set here. ro is the injected level Yo + Yfactor and BIC the
            ' initial level Yo. BW is the end time and velocity the pore velocity times
            ' t_ref/L_ref. BP is the dispersion term Disp_CS/L_ref·velocity, Bet the flowing
            ' fraction, and Omega the transfer rate K_CS·t_ref.
            n = .nMesh
            nt = .nPoints_Asked
            ro = .Yo + .Yfactor
            BIC = .Yo
            DeltaT = .dt
            DeltaTsave = DeltaT
            BW = .tMax_SI / .t_ref
            velocity = .Q_SI / (Sample.Section_SI * Sample.Porosity_SI) * .t_ref / .L_ref
            BP = .Disp_CS.SI / .L_ref * velocity
            Bet = .frac_CS.SI
            Omega = .K_CS.SI * .t_ref
            dOmega = 1
        End With

        ' Node arrays run 0..n+1: node 0 is the inlet, 1..n the cell centres and n+1 the outlet.
        ' The matrix arrays only need rows 1..n.
        ReDim Low(n)
        ReDim Diag(n)
        ReDim Up(n)
        ReDim dC(n)
        ReDim DeltaXs(n + 1)
        ReDim Position(n + 1)
        ReDim Flux(n + 1)
        ReDim Flux_before(n + 1)
        ReDim C_after(n + 1)
        ReDim C_before(n + 1)
        ReDim C_CS(n + 1)
        ReDim C_CS_before(n + 1)

        ' Save times start as nt equal steps; for example, BW = 10 and nt = 5 give 0, 2, 4, 6, 8,
        ' 10.
        ReDim Val_Timt(nt)
        Val_Timt(0) = 0#
        For j = 1 To nt
            Val_Timt(j) = Val_Timt(j - 1) + BW / nt
        Next j

        ' A copy of the uniform times is kept as the source, because Val_Timt is rewritten and
        ' lengthened while the profile times are merged in.
        HvalTime1 = CType(Val_Timt.Clone, Double())

        If VAR_DataPoints(3).NbPoints > 0 Then

            ' Each measured profile time, shifted by −tb, is merged into the save times, and
            ' Result_Time_Index_for_Prof(d−1) records the save index holding profile d. For
            ' example, with uniform times 0, 2, 4, 6 and one profile at 3, j = 1 copies 2. Then j
            ' = 2 finds 4 > 3, inserts 3 at index 2 and moves 4 to index 3. The result is 0, 2, 3,
            ' 4, 6 with index 2 recorded.
            ReDim DISP.Result_Time_Index_for_Prof(0)
            Dim d As Integer
            Dim e As Integer
            d = 1
            e = 1
            For j = 1 To HvalTime1.Length - 1

                Val_Timt(e) = HvalTime1(j)
                If d <= VAR_DataPoints(3).NbPoints Then

                    Dim tcorrect As Double

                    tcorrect = VAR_DataPoints(3).Values_SI(2, d) / DISP.t_ref - tb
                    ' An exact match needs no insertion, because the uniform time is itself the
                    ' profile time.
                    If HvalTime1(j) = tcorrect Then
                        ReDim Preserve DISP.Result_Time_Index_for_Prof(d - 1)
                        DISP.Result_Time_Index_for_Prof(d - 1) = e
                        d = d + 1
                    ElseIf HvalTime1(j) > tcorrect Then
                        ' Several profile times can fall before the same uniform time, so each is
                        ' inserted in turn. A profile time at or below 0 after the shift is passed
                        ' over without inserting a time.
                        Do While HvalTime1(j) > VAR_DataPoints(3).Values_SI(2, d) / DISP.t_ref - tb
                            If VAR_DataPoints(3).Values_SI(2, d) / DISP.t_ref - tb > 0 Then
                                ' nt grows by one per insertion, so Result_NbPoints below counts
                                ' the merged times.
                                nt = nt + 1
                                ReDim Preserve Val_Timt(nt + 1)
                                e = e + 1
                                Val_Timt(e) = HvalTime1(j)
                                Val_Timt(e - 1) = VAR_DataPoints(3).Values_SI(2, d) / DISP.t_ref - tb
                                ReDim Preserve DISP.Result_Time_Index_for_Prof(d - 1)
                                DISP.Result_Time_Index_for_Prof(d - 1) = e - 1
                            End If
                            d = d + 1
                            If d > VAR_DataPoints(3).NbPoints Then
                                Exit Do
                            End If
                        Loop
                    End If
                End If
                e = e + 1
            Next j
        Else
            ' Without profile data, save index j maps to itself.
            ReDim DISP.Result_Time_Index_for_Prof(nt)
            For j = 1 To nt
                DISP.Result_Time_Index_for_Prof(j) = j
            Next j

        End If
        HvalTime1 = Nothing

        'Initialisation des tableaux de resultats
        With DISP
            ' Result arrays are sized for the merged count, with one profile column per save time
            ' for every node 0..nMesh+1.
            .Result_NbPoints = nt
            ReDim .Result_Time(.Result_NbPoints)
            ReDim .Result_vs_Time(3, .Result_NbPoints)
            ReDim .Result_Space(.nMesh + 1)
            ReDim .Result_C_Prof(.nMesh + 1, .Result_NbPoints)
            ReDim .Result_F_Prof(.nMesh + 1, .Result_NbPoints)
        End With

        'Setting of the initial values
        For j = 1 To n
            ' Cells 1..n start at the initial level; nodes 0 and n+1 receive values from the
            ' boundary conditions.
            C_after(j) = BIC
            C_before(j) = BIC
            C_CS(j) = BIC
            C_CS_before(j) = BIC
            Flux(j) = 0
        Next j

        FluxOut_before = Flux(n + 1)

        'Definition of the uniform mesh
        DeltaXs(1) = 1 / n / 2.0#
        ' Node j sits at (j − ½)/n, with half steps at both ends, and DeltaXs(j) is the distance
        ' from node j−1 to node j. For n = 4 the positions are 0, 0.125, 0.375, 0.625, 0.875, 1
        ' and the steps are 0.125, 0.25, 0.25, 0.25, 0.125.
        Position(1) = DeltaXs(1)
        For j = 2 To n
            DeltaXs(j) = 1 / n
            Position(j) = Position(j - 1) + DeltaXs(j)
        Next j
        DeltaXs(n + 1) = DeltaXs(1)
        Position(n + 1) = 1

        For j = 0 To n + 1
            DISP.Result_Space(j) = Position(j) * DISP.L_ref
        Next j

        'Inlet boundary condition
        j = 0
        ' The inlet node solves ro = C0 − BP·(C1 − C0)/Δx1 for C0, so the injected total flux, not
        ' the concentration, equals ro.
        Flux(j) = ro
        C_after(j) = (ro + BP * C_after(j + 1) / DeltaXs(j + 1)) / (1 + BP / DeltaXs(j + 1))

        Try

            For j = 1 To n
                ' Central differences on the non-uniform mesh. Low and Up weight the neighbours
                ' through dispersion BP and advection velocity. Diag gathers −Bet/Δt for storage
                ' in the flowing part, −Omega for exchange, and the dispersion terms. Low and Up
                ' do not depend on Δt, so they are built once.
                Low(j) = (2 * BP / DeltaXs(j) + velocity) / (DeltaXs(j) + DeltaXs(j + 1))
                Diag(j) = -Bet / DeltaT - Omega - 2 * BP / (DeltaXs(j) + DeltaXs(j + 1)) * (1 / DeltaXs(j + 1) + 1 / DeltaXs(j))
                Up(j) = (2 * BP / DeltaXs(j + 1) - velocity) / (DeltaXs(j) + DeltaXs(j + 1))
            Next j

            TimeTot = 0.0#

            '-- on avance dans le temps
            m = 1
            ' Advance until the dimensionless end time BW, or until the last save time has been
            ' stored.
            While TimeTot < BW
                ConvError = 1
                ' The step is shortened so that it lands exactly on the next save time; for
                ' example, TimeTot = 1.9, dt = 0.25 and Val_Timt(m) = 2 give a step of 0.1.
                ' Because Diag holds 1/Δt, it is rebuilt for every step.
                If TimeTot + DeltaT > Val_Timt(m) Then
                    DeltaT = Val_Timt(m) - TimeTot
                End If

                For j = 1 To n
                    Diag(j) = -Bet / DeltaT - Omega - 2 * BP / (DeltaXs(j) + DeltaXs(j + 1)) * (1 / DeltaXs(j + 1) + 1 / DeltaXs(j))
                Next j

                ' dOmega is the denominator (1 − Bet)/Δt + Omega of the stagnant-zone update. When
                ' that value is not positive the previous one is kept (initially 1), which avoids
                ' a division by zero.
                If (1 - Bet) / DeltaT + Omega > 0 Then dOmega = (1 - Bet) / DeltaT + Omega

                k = 1
                ' Each pass solves for a correction of the flowing concentration, holding the
                ' stagnant and boundary values from the previous pass, and then updates them.
                ' Passes repeat until the sum of squared corrections is at most 1e-7 or ten passes
                ' are done. ConvError starts at 1 to force the first pass.
                Do While ConvError > 0.0000001
                    'Right hand side of the system
                    For j = 1 To n
                        ' dC is first the negative residual of Bet·(C − C_before)/Δt = dispersion
                        ' − advection − Omega·(C − C_CS) in each cell. Solving with the same
                        ' tridiagonal matrix then gives the correction that zeroes this residual
                        ' for the current boundary and stagnant values.
                        dC(j) = -(C_after(j - 1) * Low(j) + C_after(j) * Diag(j) + C_after(j + 1) * Up(j) + Bet * C_before(j) / DeltaT + Omega * C_CS(j))
                    Next j

                    Solve_TriDiag_Syst(n, Low, Diag, Up, dC)

                    ConvError = 0

                    For j = 1 To n
                        C_after(j) = C_after(j) + dC(j)
                        ConvError = CDec(ConvError + dC(j) ^ 2)
                    Next j

                    'Concentration in the stagnant zone
                    For j = 0 To n
                        ' The implicit stagnant-zone balance (1 − Bet)·(C_CS − C_CS_before)/Δt =
                        ' Omega·(C − C_CS) is solved for C_CS at nodes 0..n.
                        C_CS(j) = (C_after(j) * Omega + (1 - Bet) / DeltaT * C_CS_before(j)) / dOmega
                    Next j

                    'Inlet boundary condition
                    C_after(0) = (ro + BP * C_after(1) / DeltaXs(1)) / (1 + BP / DeltaXs(1))

                    'Outlet boundary condition
                    j = n
                    ' The outlet value is extrapolated linearly from the last two cells, scaled by
                    ' the ratio of the half step to the full step.
                    C_after(j + 1) = C_after(j) + DeltaXs(j + 1) / DeltaXs(j) * (C_after(j) - C_after(j - 1))

                    k = k + 1

                    ' Because of the ten-pass cap, a step can be accepted without reaching the
                    ' 1e-7 tolerance.
                    If k > 10 Then
                        Exit Do
                    End If
                Loop

                TimeTot += DeltaT

                '-- On sauvegarde les concentrations aux temps demandes
                If m <= nt Then
                    ' Results are stored only when the step has reached save time m.
                    If TimeTot >= Val_Timt(m) Then
                        For j = 1 To n + 1
                            ' Fluxes at nodes 1..n+1 are C − BP·ΔC/Δx for both time levels.
                            ' FluxOut_before ends up holding the previous outlet flux, which the
                            ' outlet flux rate below needs.
                            FluxOut_before = C_before(j) - BP * (C_before(j) - C_before(j - 1)) / DeltaXs(j)
                            Flux_before(j) = FluxOut_before
                            Flux(j) = C_after(j) - BP * (C_after(j) - C_after(j - 1)) / DeltaXs(j)
                        Next j

                        With DISP
                            For j = 0 To n + 1
                                ' With profile correction on, each node's value is pushed forward
                                ' in time by TimeCorr·x using the step's rate of change. With it
                                ' off, TimeCorr is 0 and the raw values are stored.
                                .Result_C_Prof(j, m) = C_after(j) + (C_after(j) - C_before(j)) / DeltaT * TimeCorr * Position(j)
                                .Result_F_Prof(j, m) = Flux(j) + (Flux(j) - Flux_before(j)) / DeltaT * TimeCorr * Position(j)
                            Next j

                            ' Result_Time is converted back to seconds. Rows 0 and 1 of
                            ' Result_vs_Time hold outlet concentration and flux, and rows 2 and 3
                            ' their rates of change per second over the last step.
                            .Result_Time(m) = TimeTot * .t_ref

                            .Result_vs_Time(0, m) = C_after(n + 1)
                            .Result_vs_Time(1, m) = Flux(n + 1)
                            .Result_vs_Time(2, m) = (C_after(n + 1) - C_before(n + 1)) / DeltaT / .t_ref
                            .Result_vs_Time(3, m) = (Flux(n + 1) - FluxOut_before) / DeltaT / .t_ref
                        End With

                        ' DoEvents lets the interface process a stop request. A stop throws an
                        ' exception with the message "Cancel", so the Catch block truncates the
                        ' results without showing an error.
                        System.Windows.Forms.Application.DoEvents()
                        If GEN_Defaut.Navigation.Flag_Optim = False Then
                            FormCoasts_and_Smith.lbl_Progress.Text = CStr(CInt(TimeTot / BW * 100)) & " %"
                        End If

                        If GEN_Defaut.Navigation.Flag_Simul_Stop Then Throw New Exception("Cancel")

                        m = m + 1
                        If m > nt Then Exit While
                    End If
                End If

                ' The shortened step is undone so that the next step uses the configured dt again.
                DeltaT = DeltaTsave

                'Copie of concentrations
                C_before = CType(C_after.Clone, Double())
                ' Both arrays are copied with Clone so that the previous time level is a separate
                ' array from the one the next step overwrites.
                C_CS_before = CType(C_CS.Clone, Double())
            End While

        Catch ex As Exception
            ' Any failure other than a stop shows a generic message. In both cases the results are
            ' cut down to the m − 1 save times already stored, so callers only see completed
            ' columns.
            If ex.Message <> "Cancel" Then
                MsgBox("non-numeric number")
            End If

            With DISP
                If m <= .Result_NbPoints Then
                    .Result_NbPoints = m - 1
                    ReDim Preserve .Result_Time(.Result_NbPoints)
                    ReDim Preserve .Result_vs_Time(3, .Result_NbPoints)

                    ReDim Preserve .Result_C_Prof(.nMesh + 1, .Result_NbPoints)
                    ReDim Preserve .Result_F_Prof(.nMesh + 1, .Result_NbPoints)

                End If
            End With

        Finally
            ' The Finally block runs after completion, a stop or a failure alike.
            FormCoasts_and_Smith = Nothing

            tpsca = Microsoft.VisualBasic.DateAndTime.Timer

            If GEN_Defaut.Navigation.Flag_Optim = False Then

                ' Outside optimization, the stored results are compared with the analytical curve.
                ' Flux and ConvError are reused as the residual vector and the sum of squares.
                Flux = New Double(DISP.Result_NbPoints) {}
                Call Optim_DISP_VectF(Flux, ConvError)

                GEN_Optim_Function.NbSteps = 0
                ReDim GEN_Optim_Function.Ecart(0)
                ' Ecart(0) is the RMS deviation √(sum/Result_NbPoints); for example, a sum of 0.04
                ' over 100 points gives 0.02.
                GEN_Optim_Function.Ecart(0) = Math.Sqrt(CDbl(ConvError) / DISP.Result_NbPoints)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Fits the selected parameters among Disp_CS, K_CS and frac_CS by reverse communication with
    ''' GEN_Gestion_Fit.BCNLSDIALOG. Whenever the dll returns ITRMCD = 6, the loop simulates at the
    ''' requested point, returns residuals and a finite-difference Jacobian, and calls again. The
    ''' best point found is written to DISP. Success is True when the dll ends with another code or
    ''' the fit stalls, and False on error, stop or a shortened simulation.
    ''' </summary>
    Public Sub DISP_Optim_Loop_BCNLS(ByRef Success As Boolean)

        'Variables used to call BCNLS dll
        Dim NbF As Integer          'Number of functions (points)
        Dim N_X As Integer          'Number of variables to be fitted
        Dim NCON As Integer         'Number of linear constraints
        Dim C_Con(,) As Double      'Constraint matrix
        Dim LDC As Integer
        Dim BL() As Double
        Dim BU() As Double
        Dim IRTYPE() As Integer
        Dim XLB() As Double
        Dim XUB() As Double
        Dim XGUESS() As Double
        Dim XSim() As Double
        Dim RNORM As Double
        Dim ITRMCD As Integer  'Termination status parameter
        Dim IPARAM() As Integer
        Dim RPARAM() As Double
        Dim FVEC() As Double
        Dim FJAC(,), FJAC_T(,) As Double
        Dim LDFJAC As Integer
        Dim IWK() As Integer
        Dim LIWK As Integer    'Length of IWK
        Dim WK() As Double     'Work array
        Dim LWK As Integer     'Length of WK
        Dim IDO As Integer
        Dim IERR As Integer
        Dim ISco As Integer

        'Variable locales diverses
        Dim Retour As String = ""
        Dim NumFois As Integer
        Dim ErrX As Double
        Dim ErrStep As Double
        Dim BestErr As Double
        Dim BestX() As Double
        Dim FSim() As Double
        Dim ltamp() As Double
        Dim XSim_Saved As Double
        Dim FactCalc() As Double
        Dim PasAjustement As Double
        Dim DER As Double
        Dim IndiceVariable() As String
        Dim PasOptim As String
        Dim tBoxMessage As String
        Dim IndiceGraphs() As Integer
        Dim FormCoasts_and_Smith As frmDISP_Coats_Smith
        Dim i As Integer
        Dim m As Integer

        Dim Indice_Bak As Integer

        ' Any runtime error jumps to Fin, which keeps the best point found and reports Success =
        ' False.
        On Error GoTo Fin

        GEN_Defaut.Navigation.Flag_OptimStop = False
        ' Flag_Optim stops the simulation from updating the progress label and from computing its
        ' RMS step while fitting.
        GEN_Defaut.Navigation.Flag_Optim = True

        Indice_Bak = Indice

        GEN_Optim_Function.NbSteps = 0
        Success = False

        Dim FlagImproveFit As Boolean = False
        ' BestErr starts at 10000, so a first sum of squares at or above that value is not counted
        ' as an improvement.
        BestErr = 10000
        ' CShort(True) is −1, so the absolute values count the fitted flags; for example, fitting
        ' Disp_CS and frac_CS gives N_X = 2.
        N_X = Math.Abs(CShort(DISP.Disp_CS.Fit)) + Math.Abs(CShort(DISP.K_CS.Fit)) + Math.Abs(CShort(DISP.frac_CS.Fit))

        ' With nothing to fit, only the message is set and control falls through to Fin, which
        ' shows it.
        If N_X = 0 Then
            '-- On sort s'il n'y a rien a ajuster
            Retour = "Please choose at least one variable to optimize."
        Else
            PasAjustement = 0.1
            ' NbF comes from the Result_NbPoints of the previous simulation, so a simulation must
            ' have been run first.
            NbF = DISP.Result_NbPoints
            ' One linear constraint row is declared, and C_Con, BL, BU and IRTYPE stay at zero.
            NCON = 1
            LDFJAC = NbF
            ReDim IPARAM(6)
            ReDim RPARAM(7)
            ReDim XLB(N_X)
            ReDim XUB(N_X)
            ReDim XGUESS(N_X)
            ReDim XSim(N_X)
            ReDim ltamp(N_X)
            ReDim FSim(NbF)
            ReDim FVEC(NbF)
            ReDim FJAC(NbF, N_X)                      'jacobian matrix
            ReDim BestX(N_X)
            ReDim IndiceVariable(N_X)
            ReDim X_Init(N_X)
            ReDim FactCalc(N_X)

            '-- Initialisation of the variables
            Call Optim_DISP_Init(XGUESS, XLB, XUB, IndiceVariable)

            XSim = CType(XGUESS.Clone, Double())

            If GEN_Defaut.Navigation.Flag_OptimStop Then
                N_X = 0
            Else

                For i = 1 To N_X
                    FactCalc(i) = 1
                Next i

                ReDim C_Con(NCON, N_X)
                ReDim IRTYPE(NCON)
                ReDim BL(NCON)
                ReDim BU(NCON)
                LDC = NCON
                ' Workspace lengths grow with N_X, NbF and NCON; for example, N_X = 2, NbF = 50
                ' and NCON = 1 give LIWK = 2·(5 + 24 + 47 + 50) = 252.
                LIWK = 2 * (5 * NCON + 12 * N_X + 47 + NbF)
                LWK = 2 * (41 * N_X + 6 * NbF + 11 * NCON + (NbF + NCON) * (N_X + 1) + (NCON + 2 * N_X + 6) * (NCON + 2 * N_X + 6 + 7) + 8 * NbF + 99)
                ReDim IWK(LIWK)
                ReDim WK(LWK)

' Debut starts the dll afresh from XGUESS, both at the beginning and after a stalled run has moved
' the starting point.
Debut:
                ChDrive(My.Application.Info.DirectoryPath)
                ChDir(My.Application.Info.DirectoryPath)
                ' INIT_DB2NLS_PARAM fills IPARAM and RPARAM, and three IPARAM entries are then
                ' overridden.
                Call INIT_DB2NLS_PARAM(IPARAM(1), RPARAM(1))
                IPARAM(3) = 0
                IPARAM(5) = 1
                IPARAM(6) = 1

                ChDrive(My.Application.Info.DirectoryPath)
                ChDir(My.Application.Info.DirectoryPath)
                Call GEN_Gestion_Fit.BCNLSDIALOG(NbF, N_X, NCON, C_Con(1, 1), LDC, BL(1), BU(1), IRTYPE(1), XLB(1), XUB(1), XGUESS(1), XSim(1), RNORM, ITRMCD, IPARAM(1), RPARAM(1), FVEC(1), FJAC(1, 1), LDFJAC, IWK(1), LIWK, WK(1), LWK, IDO, IERR)
                ISco = ISco + 1
                ' ITRMCD = 6 is the dll asking for the function value at XSim, which is handled at
                ' label 10.
                If ITRMCD = 6 Then GoTo 10

' Later calls hand back the residuals and the Jacobian just computed for XSim.
Appel:
                ChDrive(My.Application.Info.DirectoryPath)
                ChDir(My.Application.Info.DirectoryPath)
                ' The dll reads the Jacobian column by column, as the other callers hand it over.
                FJAC_T = TransposeReOrderMatrix_Inv(FJAC)
                Call GEN_Gestion_Fit.BCNLSDIALOG(NbF, N_X, NCON, C_Con(1, 1), LDC, BL(1), BU(1), IRTYPE(1), XLB(1), XUB(1), XGUESS(1), XSim(1), RNORM, ITRMCD, IPARAM(1), RPARAM(1), FVEC(1), FJAC_T(0, 0), LDFJAC, IWK(1), LIWK, WK(1), LWK, IDO, IERR)
                ISco = ISco + 1

10:
                ' Each request costs N_X + 1 simulations: one at XSim and one per variable for the
                ' Jacobian.
                If ITRMCD = 6 Then

                    '-- The optimizer asks for the value of the function
                    For i = 1 To N_X
                        PasOptim = "OpttoSim"
                        Call Optim_DISP_Exchange(PasOptim, XSim, IndiceVariable, i, Retour)
                    Next i

                    '-- Compute the simulation
                    DISP_Coast_and_Smith_Simulation()
                    ' A failed or cancelled simulation truncates Result_NbPoints. The dll keeps
                    ' the point count it started with, so the fit then ends. Profile times
                    ' merged into the save times make the count larger, and NbF follows it.
                    If DISP.Result_NbPoints < NbF Then GoTo Fin
                    NbF = DISP.Result_NbPoints
                    System.Windows.Forms.Application.DoEvents()
                    If GEN_Defaut.Navigation.Flag_OptimStop Then GoTo Fin

                    'Calculation of the error between simulation and experiment
                    ReDim FVEC(NbF)
                    ' FVEC receives simulated minus analytical values for each save time, and ErrX
                    ' their sum of squares.
                    Call Optim_DISP_VectF(FVEC, ErrX)

                    ' On improvement, the point is stored in BestX and written to the final values
                    ' at once. The RMS √(ErrX/NbF) is appended to Ecart, and the graphs and
                    ' simulation window are refreshed. NumFois is reset only in this branch.
                    If ErrX < BestErr Then
                        '-- Si cette nouvelle erreur est meilleure que la precedente alors
                        NumFois = 0

                        '-- on memorise la meilleure erreur
                        BestErr = ErrX
                        BestX = CType(XSim.Clone, Double())
                        FlagImproveFit = True

                        For i = 1 To N_X
                            PasOptim = "OpttoVar"
                            Call Optim_DISP_Exchange(PasOptim, BestX, IndiceVariable, i, Retour)
                        Next i

                        GEN_Optim_Function.NbSteps = GEN_Optim_Function.NbSteps + 1
                        ReDim Preserve GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps)
                        GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps) = Math.Sqrt(ErrX / NbF)

                        'actualize the graphs
                        IndiceGraphs = New Integer() {9, 10, 15}
                        ' Each graph is drawn by setting the global Indice before calling
                        ' DISP_Lance_Graph_XY.
                        For Each IndiceGraph As Integer In IndiceGraphs
                            Indice = IndiceGraph
                            DISP_Lance_Graph_XY()
                        Next

                        'updates the frames of the simulation window
                        For Each Win As Form In Application.OpenForms
                            If loIsNumeric(Win.Tag) Then
                                If Win.Tag = "91" Then
                                    FormCoasts_and_Smith = CType(Win, frmDISP_Coats_Smith)
                                    FormCoasts_and_Smith.Actualise_Frames()
                                    FormCoasts_and_Smith = Nothing
                                End If
                            End If
                        Next

                    Else
                        '-- Si cette nouvelle erreur est moins bonne que la precedente alors
                        NumFois = NumFois + 1
                    End If

                    '-- on sort si l'on a au moins 10 erreurs consecutives
                    If NumFois >= 10 Then
                        ' Ten evaluations in a row without improvement end the fit as a success,
                        ' and BestX is written back at sortie.
                        Retour = "fit cannot be improved."
                        ITRMCD = 0
                        GoTo sortie
                    End If

                    ' From the third miss on, each variable moves by RNORM/FactCalc(i), upward
                    ' when BestX is above it and downward otherwise, clamped to its bounds, and
                    ' the dll restarts from there. NumFois is not reset, so each further miss
                    ' restarts again until an improvement or the tenth miss. For example, RNORM =
                    ' 0.5, FactCalc = 2.5, XSim = 1 and BestX = 1.3 move XSim to 1.2.
                    If NumFois >= 3 Then

                        '-- Plusieurs points n'ameliorent pas l'erreur
                        '-- => on modifie le point de depart et on relance l'optimisation
                        For i = 1 To N_X

                            DER = BestX(i) - XSim(i)

                            If DER > 0 Then
                                ' FactCalc(i) is 1 until the first Jacobian, then the sum of
                                ' |column i| over points where both residuals are nonzero. A zero
                                ' value sends the variable straight to its bound.
                                If FactCalc(i) <> 0 And XSim(i) + RNORM / FactCalc(i) < XUB(i) Then
                                    XSim(i) = XSim(i) + RNORM / FactCalc(i)
                                Else
                                    XSim(i) = XUB(i)
                                End If
                            Else
                                If FactCalc(i) <> 0 And XSim(i) - RNORM / FactCalc(i) > XLB(i) Then
                                    XSim(i) = XSim(i) - RNORM / FactCalc(i)
                                Else
                                    XSim(i) = XLB(i)
                                End If
                            End If

                        Next i

                        XGUESS = CType(XSim.Clone, Double())
                        GoTo Debut

                    End If

                    '-- Computation of the jacobian matrix by finite differences
                    ReDim FJAC(NbF, N_X)
                    ' ReDim zeroes FactCalc, so it is rebuilt from this Jacobian alone.
                    ReDim FactCalc(N_X)
                    For i = 1 To N_X
                        ' The forward-difference step is 10 % of |X|, at least 1e-10, and is cut
                        ' back so that X + step stays within XUB. For example, X = 0.8 with XUB =
                        ' 0.85 gives a step of 0.05 instead of 0.08.
                        ltamp(i) = Math.Abs(XSim(i)) * PasAjustement
                        If ltamp(i) < 0.0000000001 Then
                            ltamp(i) = 0.0000000001
                        End If
                        XSim_Saved = XSim(i)
                        XSim(i) = XSim(i) + ltamp(i)

                        If XSim(i) > XUB(i) Then
                            XSim(i) = XUB(i)
                            ltamp(i) = XUB(i) - XSim_Saved
                        End If

                        PasOptim = "OpttoSim"
                        Call Optim_DISP_Exchange(PasOptim, XSim, IndiceVariable, i, Retour)

                        '-- We calculate the simulation with (XSim + step)
                        DISP_Coast_and_Smith_Simulation()
                        System.Windows.Forms.Application.DoEvents()
                        If GEN_Defaut.Navigation.Flag_OptimStop Then GoTo Fin

                        ReDim FSim(NbF)
                        ErrStep = 0
                        Call Optim_DISP_VectF(FSim, ErrStep)

                        ' Column i is (F(X + step·e_i) − F(X))/step for every save time.
                        For m = 1 To NbF
                            FJAC(m, i) = (FSim(m) - FVEC(m)) / ltamp(i)

                            If FSim(m) * FVEC(m) <> 0 Then FactCalc(i) = FactCalc(i) + Math.Abs(FJAC(m, i))

                        Next m

                        'return to the current value of the variable
                        XSim(i) = XSim_Saved
                        ' The variable is restored in DISP before the next column, so each column
                        ' perturbs one variable only.
                        PasOptim = "OpttoSim"
                        Call Optim_DISP_Exchange(PasOptim, XSim, IndiceVariable, i, Retour)
                        System.Windows.Forms.Application.DoEvents()
                        If GEN_Defaut.Navigation.Flag_OptimStop Then GoTo Fin
                    Next i

                    ' The new residuals and Jacobian are returned to the dll.
                    GoTo Appel

                End If

                ' Any code other than 6 ends the loop; codes 2, 3 and 4 get an explanatory message
                ' built with the tolerances in RPARAM.
                Select Case ITRMCD
                    Case 2
                        Retour = "The function f (x) has reached a value that may be a local minimum."
                    Case 3
                        Retour = "Absolute change of the vector of variables is less than " & Format(RPARAM(3), "0.00e+0") & "."
                    Case 4
                        Retour = "Relative change of the vector of variables is less than " & Format(RPARAM(2), "0.00e+0") & "."
                End Select

sortie:
                ' When there is a message to show, BestX is written to the final values first.
                If Retour <> "" Then
                    For i = 1 To N_X
                        PasOptim = "OpttoVar"
                        tBoxMessage = ""
                        Call Optim_DISP_Exchange(PasOptim, BestX, IndiceVariable, i, tBoxMessage)
                    Next i

                    MsgBox(Retour, MsgBoxStyle.OkOnly)
                End If

                ' Flag_Optim is cleared so that simulations update the progress label again.
                Success = True
                GEN_Defaut.Navigation.Flag_Optim = False
                Exit Sub
            End If
        End If

' Fin handles errors, stops, a shortened simulation and the nothing-to-fit case. An improved BestX
' is still written back, any message is shown, and Success is False.
Fin:
        If BestX IsNot Nothing AndAlso FlagImproveFit Then
            For i = 1 To N_X
                PasOptim = "OpttoVar"
                Call Optim_DISP_Exchange(PasOptim, BestX, IndiceVariable, i, Retour)
            Next i
        End If

        If Retour <> "" Then
            MsgBox(Retour, MsgBoxStyle.OkOnly)
        End If

        Success = False
        GEN_Defaut.Navigation.Flag_Optim = False
    End Sub

    'Init of the variables to fit
    Private Sub Optim_DISP_Init(ByRef FirstX() As Double, ByRef lowBound() As Double, ByRef upBound() As Double, ByRef Xtype() As String)

        'The fit is done regarding the variables which were selected by user 

        Dim Mes As String = ""
        Dim i As Integer
        Dim PasOptim As String

        With DISP

            ' i numbers the fitted variables in the fixed order Disp_CS, K_CS, frac_CS, and
            ' Xtype(i) records which one each index holds for Optim_DISP_Exchange.
            i = 0

            ' Every SI is reset to its initial value, as a Run does: the variables not fitted are
            ' simulated at the values typed, and SimtoOpt yields exactly 1 for the fitted ones.
            .Disp_CS.SI = .Disp_CS.Initial_SI
            .K_CS.SI = .K_CS.Initial_SI
            .frac_CS.SI = .frac_CS.Initial_SI

            If .Disp_CS.Fit Then
                i += 1

                'Initial value and bounds of the variable
                X_Init(i) = .Disp_CS.Initial_SI
                ' Bounds apply to the scaled variable SI/X_Init, so Disp_CS and K_CS may range
                ' from 0 to ten times their initial values.
                lowBound(i) = 0.0#
                upBound(i) = 10.0#

                'Define the type of the variable
                Xtype(i) = "Disp_CS"
                PasOptim = "SimtoOpt"
                Optim_DISP_Exchange(PasOptim, FirstX, Xtype, i, Mes)
            End If

            If .K_CS.Fit Then
                i += 1

                'Initial value and bounds of the variable
                X_Init(i) = .K_CS.Initial_SI
                lowBound(i) = 0.0#
                upBound(i) = 10.0#

                'Define the type of the variable
                Xtype(i) = "K_CS"
                PasOptim = "SimtoOpt"
                Optim_DISP_Exchange(PasOptim, FirstX, Xtype, i, Mes)
            End If

            If .frac_CS.Fit Then
                i += 1

                'Initial value and bounds of the variable
                X_Init(i) = .frac_CS.Initial_SI
                lowBound(i) = 0.0#
                ' The upper bound keeps frac_CS = X·X_Init at or below 1; for example, an initial
                ' 0.4 gives 2.5. With an initial value of 0 the division yields infinity, and
                ' Optim_DISP_Exchange then sets the stop flag.
                upBound(i) = 1.0# / X_Init(i)

                'Define the type of the variable
                Xtype(i) = "frac_CS"
                PasOptim = "SimtoOpt"
                Optim_DISP_Exchange(PasOptim, FirstX, Xtype, i, Mes)
            End If

            ' Messages about missing initial values are collected through Mes and shown together.
            If Mes <> "" Then
                MsgBox(Mes, MsgBoxStyle.OkOnly)
            End If
        End With

    End Sub

    'Exchange between the optimiser and the simulation

    Private Sub Optim_DISP_Exchange(ByRef EchangeTo As String, ByRef Var() As Double, ByRef Xtype() As String, ByRef I As Integer, Optional ByRef Message As String = "")

        Dim LMes As String = ""

        With DISP

            ' The optimizer works on SI/X_Init, so each variable reads as a ratio to its initial
            ' value; for example, X_Init = 0.002 and Var = 1.5 set SI to 0.003.
            Select Case EchangeTo

                Case "SimtoOpt"
                    'from the simulation to the optimizer
                    Select Case Xtype(I)
                        Case "Disp_CS"
                            ' A zero initial value cannot be scaled, so the message is queued and
                            ' Flag_OptimStop makes the caller abandon the fit.
                            If X_Init(I) = 0 Then
                                LMes = "Please give an initial value to the Dispersivity"
                                GEN_Defaut.Navigation.Flag_OptimStop = True
                                GoTo Mesg
                            End If
                            Var(I) = .Disp_CS.SI / X_Init(I)

                        Case "K_CS"
                            If X_Init(I) = 0 Then
                                LMes = "Please give an initial value to the transfert rate"
                                GEN_Defaut.Navigation.Flag_OptimStop = True
                                GoTo Mesg
                            End If
                            Var(I) = .K_CS.SI / X_Init(I)

                        Case "frac_CS"
                            If X_Init(I) = 0 Then
                                LMes = "Please give an initial value to the flowing fraction"
                                GEN_Defaut.Navigation.Flag_OptimStop = True
                                GoTo Mesg
                            End If
                            Var(I) = .frac_CS.SI / X_Init(I)

                    End Select

                Case "OpttoSim"
                    'from the optimizer to the simulation
                    Select Case Xtype(I)
                        Case "Disp_CS"
                            .Disp_CS.SI = Var(I) * X_Init(I)

                        Case "K_CS"
                            .K_CS.SI = Var(I) * X_Init(I)

                        Case "frac_CS"
                            .frac_CS.SI = Var(I) * X_Init(I)

                    End Select

                ' OpttoVar also commits the value as Final_SI, whereas OpttoSim only changes the
                ' SI used by the next simulation.
                Case "OpttoVar"
                    'from the optimizer to the final values
                    Select Case Xtype(I)
                        Case "Disp_CS"
                            .Disp_CS.SI = Var(I) * X_Init(I)
                            .Disp_CS.Final_SI = .Disp_CS.SI
                        Case "K_CS"
                            .K_CS.SI = Var(I) * X_Init(I)
                            .K_CS.Final_SI = .K_CS.SI
                        Case "frac_CS"
                            .frac_CS.SI = Var(I) * X_Init(I)
                            .frac_CS.Final_SI = .frac_CS.SI

                    End Select

            End Select
        End With
        ' Mesg is reached only from the zero checks.
        Exit Sub

Mesg:
        ' Messages build up one per line across calls that share the same Message variable.
        If Message <> "" Then
            Message &= vbCrLf & LMes
        Else
            Message = LMes
        End If


    End Sub

    'Sub used to compute the vector of the function to fit
    Private Sub Optim_DISP_VectF(ByRef F() As Double, Optional ByRef loError As Double = 0)

        Dim i As Integer
        Dim ind_Type_Data As Integer           'indice which give the type of data to collect in the array "Result_vs_Time"
        Dim Time As Double                    'time used to compute the analytical result
        Dim analyticalResult As Double        'Analytical result
        Dim success As Boolean                'Boolean flag to check if the computing of analytical value was possible
        Dim Indice_Bak As Integer

        'Store the previous indice value in a temp variable
        Indice_Bak = Indice
        ' The global Indice is set to 9 while the analytical values are computed and restored
        ' afterwards.
        Indice = 9

        'Initialisation d'error
        loError = 0

        With DISP

            'Find out the good index to get the right values in the array "Result_vs_Time"
            If .Effluent_Type = "Flux" Then
                ' The comparison uses outlet flux (row 1) or outlet concentration (row 0) of
                ' Result_vs_Time, according to Effluent_Type.
                ind_Type_Data = 1
            Else
                ind_Type_Data = 0
            End If

            ' F must have at least Result_NbPoints + 1 slots, and each entry is the simulated
            ' minus the analytical value.
            For i = 1 To .Result_NbPoints

                Time = GEN_Calcul_XAdim(.Result_Time(i))

                'Compute analytical result 
                Calcul_Analytical(Time, analyticalResult, success)

                'Error = difference between simulated and analytical result
                F(i) = .Result_vs_Time(ind_Type_Data, i) - analyticalResult

                'Sum of squares of the errors
                loError = loError + (F(i) ^ 2)
            Next
        End With

        'reinitialise the indice
        Indice = Indice_Bak

    End Sub


    ''' <summary>
    ''' Thomas algorithm for rows 1..N of L(j)·X(j−1) + D(j)·X(j) + U(j)·X(j+1) = X(j), overwriting
    ''' the right-hand side with the solution. There is no pivoting, so a zero pivot produces
    ''' infinite or NaN values rather than an error.
    ''' </summary>
    Private Sub Solve_TriDiag_Syst(ByRef N As Integer, ByRef L() As Double, ByRef D() As Double, ByRef U() As Double, ByRef X() As Double)

        '==========================================================
        '-- Argument      Type     Description
        '-- N             Int      Ordre de la matrice
        '-- L             Dble     Diagonale inferieure
        '-- D             Dble     Diagonale principale
        '-- U             Dble     Diagonale superieure
        '-- X             Dble     2nd membre en entree, solution en sortie
        '==========================================================

        Dim aa() As Double
        Dim bbb() As Double

        Dim I As Integer
        Dim j As Integer

        ' aa(0) and bbb(0) are zero after ReDim, so the first row uses D(1) alone and L(1) has no
        ' effect.
        ReDim aa(N)
        ReDim bbb(N)

        For j = 1 To N

            '-- Factorization:
            aa(j) = U(j) / (D(j) - L(j) * aa(j - 1))
            ' bbb(j) is the forward-eliminated right-hand side divided by the same pivot D(j) −
            ' L(j)·aa(j−1) used for aa(j).
            bbb(j) = (X(j) - L(j) * bbb(j - 1)) / (D(j) - L(j) _
            * aa(j - 1))
        Next

        '-- Solving:
        X(N) = bbb(N)
        ' Back substitution runs from row N upward, each unknown using the one just solved below
        ' it.
        For I = N - 1 To 1 Step -1
            X(I) = bbb(I) - aa(I) * X(I + 1)
        Next
    End Sub

#End Region


End Module
