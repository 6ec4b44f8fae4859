' Derivatives, integrals and utility routines for the fitted property selected by the shared index
' Indice, which every fit-related routine here reads to choose its entry in the VAR_ arrays. The
' derivative routine works on a normalized abscissa in [0,1] and dispatches on the fit's
' Analytical_Type. Numerical integration applies the trapezoid rule to values from
' Calcul_Analytical. The remaining routines are Shell sorts and duplicate removal on 1-based
' arrays, number-format checking, tab/line splitting and a factorial. Option Compare Text makes
' every string comparison case-insensitive, so the Select Case labels match any capitalization.
Option Compare Text

Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.GEN_Definitions


Partial Public Module GEN_Fonctions


#Region "Calcul analytical derivatives"
'-----------------------------------------------------------------
'
'                   Calcul DERIVATIVES
'
'-----------------------------------------------------------------
    Public Sub Calcul_Analytical_Deriv(ByRef NDeriv As Integer, ByRef X As Double, _
        ByRef Y As Double, ByRef succes As Boolean)


        ' Any runtime error jumps to L1 and leaves succes False, so callers see a failure; Y may
        ' already hold a partial value.
        On Error GoTo L1

        Dim K As Integer
        Dim Z As Double

        Dim Lower As Double, Larger As Double

        ' Every early Exit Sub leaves succes False and normally leaves Y as passed in; succes
        ' becomes True only when a branch runs to the end of the Select.
        succes = False
        If NDeriv < 1 Then
            Exit Sub
        End If

        Z = X
        ' K picks the property whose fit coefficients are used below.
        K = Indice

        ' Z is the normalized abscissa, so values outside [0,1] are rejected before any fit is
        ' evaluated.
        Select Case Z
            Case Is > 1
                Exit Sub
            Case Is < 0
                Exit Sub
        End Select

        ' Real X bounds of the property; the multi-step branches use their span to rescale a
        ' per-step derivative.
        Lower = VAR_InfoProperties(K).LowerX_Values_SI
        Larger = VAR_InfoProperties(K).LargerX_Values_SI
        Select Case VAR_InfoProperties(K).Analytical_Type
            Case ""
                Exit Sub
            Case "linear"
                ' The spline evaluator needs at least two coefficients; NDeriv is passed through,
                ' so any derivative order is supported here.
                If VAR_SplinesFit_Linear(K).NbCoef < 2 Then Exit Sub
                Call GEN_Gestion_Fit.SplinesCalculDer_VB(NDeriv, Z, VAR_SplinesFit_Linear(K).Korder, VAR_SplinesFit_Linear(K).XNoeuds, VAR_SplinesFit_Linear(K).NbCoef, VAR_SplinesFit_Linear(K).Coef, Y, 0)
            Case "splines"
                If VAR_splinesfit(K).NbCoef < 2 Then Exit Sub
                Call GEN_Gestion_Fit.SplinesCalculDer_VB(NDeriv, Z, VAR_splinesfit(K).Korder, VAR_splinesfit(K).XNoeuds, VAR_splinesfit(K).NbCoef, VAR_splinesfit(K).Coef, Y, 0)
            Case "power"

                ' Only the first derivative is implemented for power fits; higher orders fail.
                If NDeriv <> 1 Then Exit Sub

                With VAR_PowerFit(K)
                    Dim Y2 As Double

                    Y2 = .Alpha_SI

                    If VAR_PowerFit(K).Complementary Then
                        ' Derivative of YMax·(1−Z)^Alpha, e.g. Alpha=2, YMax=1, Z=0.5 gives −1;
                        ' the non-complementary form below gives +1 for the same inputs.
                        Y = -1 * .YMax_SI * Y2 * (1 - Z) ^ (Y2 - 1)
                    Else
                        Y = .YMax_SI * Y2 * (Z ^ (Y2 - 1))
                    End If

                End With
            Case "modified Power"

                If NDeriv <> 1 Then Exit Sub

                With VAR_ModPowerFit(K)

                    Dim B As Double, A As Double


                    ' B and A are derived from Alpha, H and V; e.g. Alpha=1, H=0, V=1 gives B=1
                    ' and A=0.
                    B = 2 * .Alpha_SI * (1 - .H_SI) - .V_SI + .H_SI
                    A = .V_SI - .H_SI - B

                    If VAR_ModPowerFit(K).Complementary Then
                        Y = .YMax_SI * A * (-1 * (1 - Z) ^ (2 * .Alpha_SI - 1)) - B * (1 - Z) ^ (.Alpha_SI - 1) - .H_SI
                    Else
                        Y = .YMax_SI * A * Z ^ (2 * .Alpha_SI - 1) + B * Z ^ (.Alpha_SI - 1) + .H_SI
                    End If

                End With
            Case "LET", "Kr LET"

                If NDeriv <> 1 Then Exit Sub

                With VAR_LETFit(K)
                    If VAR_LETFit(K).Complementary Then
                        Y = .YMax_SI * (.E_SI * (1 - Z) ^ (.L_SI - 1) * Z ^ (.T_SI - 1) * (-.T_SI * (1 - Z) - .L_SI * Z)) / ((.E_SI * Z ^ .T_SI + (1 - Z) ^ .L_SI) ^ 2)
                    Else
                        ' Quotient-rule derivative of Z^L/(Z^L+E·(1−Z)^T), scaled by YMax; the
                        ' complementary form above is the same function with Z replaced by 1−Z.
                        Y = .YMax_SI * (.E_SI * (1 - Z) ^ (.T_SI - 1) * Z ^ (.L_SI - 1) * (.L_SI * (1 - Z) + .T_SI * Z)) / ((.E_SI * (1 - Z) ^ .T_SI + Z ^ .L_SI) ^ 2)
                    End If

                End With

            Case "Pc LET"

                If NDeriv <> 1 Then Exit Sub

                With VAR_Pc_LETFit(K)
                    ' Each curve type sums FuncPcLET_Deriv terms weighted by Pmax−Pt and/or
                    ' Pmin−Pt, using the "X" or "1-X" orientation.
                    Select Case .LET_Type
                        Case "primary_drainage"
                            Y = (.Pmax_SI - .Pt_SI) * FuncPcLET_Deriv(Z, "forced", "1-X")
                        Case "imbibition"
                            Y = (.Pmax_SI - .Pt_SI) * FuncPcLET_Deriv(Z, "spontaneous", "1-X") + (.Pmin_SI - .Pt_SI) * FuncPcLET_Deriv(Z, "forced", "X")
                        Case "secondary_drainage"
                            Y = (.Pmax_SI - .Pt_SI) * FuncPcLET_Deriv(Z, "forced", "1-X") + (.Pmin_SI - .Pt_SI) * FuncPcLET_Deriv(Z, "spontaneous", "X")
                    End Select
                End With

            ' The zero function has a zero derivative of every order.
            Case "Nul"
                Y = 0

            Case "log(1-X/X)"
                If NDeriv <> 1 Then Exit Sub

                With VAR_LogXFit(K)
                    Dim Eps As Double

                    Eps = .Eps_SI

                    ' Flooring Eps keeps both denominator factors nonzero at Z=0 and Z=1.
                    If Eps < 1.0E-30 Then Eps = 1.0E-30

                    ' Derivative of a·log((1−Z+Eps)/(Z+Eps)); e.g. a=1, Eps floored, Z=0.5 gives
                    ' about −4.
                    Y = -1 * .a_SI * (1 + 2 * Eps) / ((1 - Z + Eps) * (Z + Eps))
                End With

            Case "log(X^Beta)"
                If NDeriv <> 1 Then Exit Sub

                Dim beta As Double
                Dim B As Double
                Dim Xp As Double

                With VAR_LogBetaFit(K)
                    beta = .beta_SI
                    B = .So_Adim

                    If Z < 0 Then Exit Sub
                    Select Case .Threshold
                        Case "nothreshold"
                            ' Z and 1−Z below 1e-10, or a tiny beta, would make the denominator
                            ' vanish, so these cases fail instead.
                            If Z < 1.0E-10 Then Exit Sub
                            If 1 - Z < 1.0E-10 Then Exit Sub
                            If beta < 1.0E-10 Then Exit Sub
                            Y = 1 / (Z * (1 - Z ^ beta))
                            Xp = (1 - 0.5 ^ beta) / (2 * beta)
                            ' Example: beta=1, Po=1, Z=0.5 gives 1/(0.5·0.5)=4, times
                            ' Xp=(1−0.5)/2=0.25, so Y=−1.
                            Y = -1 * Y * .Po_SI * Xp
                        Case "threshold_Smax"
                            If Z < 1.0E-10 Then Exit Sub
                            Y = -1 * .PoSmax_SI / Z
                        Case "threshold_Smin"
                            If 1 - Z < 1.0E-10 Then Exit Sub
                            Y = -1 * .PoSmin_SI / (1 - Z)
                    End Select
                End With

            Case "bi-exponential"
                If NDeriv <> 1 Then Exit Sub
                With VAR_BiExpFit(K)
                    ' The tiny-tau clamp is written back into VAR_BiExpFit(K), so the stored fit
                    ' is changed, not just this evaluation.
                    If Math.Abs(.Tau1_SI) < 1.0E-30 Then .Tau1_SI = 1.0E-30
                    If Math.Abs(.Tau2_SI) < 1.0E-30 Then .Tau2_SI = 1.0E-30

                    Y = (.Alpha_SI * Math.Exp(-Z / .Tau1_SI) / .Tau1_SI + (1 - .Alpha_SI) * Math.Exp(-Z / .Tau2_SI) / .Tau2_SI)
                    ' Result is (Yinf−Yo) times α·e^(−Z/τ1)/τ1 + (1−α)·e^(−Z/τ2)/τ2; e.g. α=1,
                    ' τ1=1, Z=0, Yinf−Yo=2 gives 2.
                    Y = (.Yinf_SI - .Yo_SI) * Y
                End With

            Case "biExp multi-step"
                With VAR_BiExp_Multi(K)
                    If .Nb_Steps <= 0 Then Exit Sub

                    Dim Step_Number As Integer
                    Dim J As Integer

                    Step_Number = 0

                    ' X_Step must hold Nb_Steps+1 ascending bounds; the first step containing Z
                    ' wins and Z is rescaled to that step, e.g. bounds 0, 0.4, 1 and Z=0.7 select
                    ' step 2 with local Z=0.5.
                    For J = 1 To .Nb_Steps
                        If Z >= .X_Step(J) And Z <= .X_Step(J + 1) Then
                            Z = (Z - .X_Step(J)) / (.X_Step(J + 1) - .X_Step(J))
                            If Z > 1 Then Exit Sub
                            Step_Number = J
                            Exit For
                        End If
                    Next J

                    If Step_Number = 0 Then Exit Sub

                    If J <= .Nb_Steps Then
                        ' As in the single bi-exponential case, clamped taus are stored back into
                        ' the step arrays.
                        If Math.Abs(.Tau1_SI(Step_Number)) < 1.0E-30 Then .Tau1_SI(Step_Number) = 1.0E-30
                        If Math.Abs(.Tau2_SI(Step_Number)) < 1.0E-30 Then .Tau2_SI(Step_Number) = 1.0E-30

                        Y = (.Alpha_SI(Step_Number) * Math.Exp(-Z / .Tau1_SI(Step_Number)) / (.Tau1_SI(Step_Number) ^ NDeriv) + (1 - .Alpha_SI(Step_Number)) * Math.Exp(-Z / .Tau2_SI(Step_Number)) / (.Tau2_SI(Step_Number) ^ NDeriv))
                        ' Order-n derivative of the step's exponentials: each term gets 1/τ^n and
                        ' the sign alternates as (−1)^(n+1).
                        Y = ((-1) ^ (NDeriv + 1) * (.Yinf_SI(Step_Number) - .Yo_SI(Step_Number))) * Y
                        ' The local derivative is multiplied by |Larger−Lower| divided by the step
                        ' width; e.g. span 10 and width 0.6 give a factor of about 16.7.
                        Y = Y * Math.Abs(Larger - Lower) / Math.Abs(.X_Step(J + 1) - .X_Step(J))
                    End If
                End With

            Case "parabolic"

                With VAR_ParaboleFit(K)
                    ' Derivatives of a0 + a1·Z + a2·Z²; every order above 2 is zero.
                    Select Case NDeriv
                        Case 1
                            Y = .a1_SI + 2 * .a2_SI * Z
                        Case 2
                            Y = 2 * .a2_SI
                        Case Is > 2
                            Y = 0
                    End Select
                End With

            Case "modified hyperbolic"

                If NDeriv = 1 Then
                    Dim a As Double, X0 As Double, c As Double, DeltaX As Double

                    With VAR_HyperbolicFit(K)
                        DeltaX = VAR_InfoProperties(K).LargerX_Values_SI - VAR_InfoProperties(K).LowerX_Values_SI
                        If DeltaX < 1.0E-10 Then Exit Sub

                        a = .Alpha_SI
                        ' The pole position a_SI is converted to the normalized abscissa, and c is
                        ' rescaled by DeltaX^a so that both work in Z units.
                        X0 = GEN_Calcul_XAdim(.a_SI)
                        c = .c_SI / (DeltaX) ^ a
                        ' Z is nudged 1e-10 past the pole to avoid dividing by zero.
                        If Math.Abs(Z - X0) < 1.0E-10 Then Z = X0 + 1.0E-10
                        ' Derivative of c/|Z−X0|^a; e.g. a=1, c=1, X0=0, Z=0.5 gives
                        ' −1/0.5/0.5=−4.
                        Y = -1.0 * a * c / (Math.Abs(Z - X0)) ^ a / (Z - X0)
                    End With
                End If

            Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"

                Dim Splines As SplinesFit
                Splines = VAR_SplinesInterpol(K)

                If Splines.NbNoeuds < 2 Then Exit Sub
                ' NbPoints−1 is passed as the number of spline intervals between the nodes.
                Call GEN_CubicSplinesCalculDer(NDeriv, Z, Y, Splines.NbPoints - 1, Splines.XNoeuds, Splines.Coef_2D, 0)

            Case "Splines Multi-Step"
                Dim IndexSplines As Integer = 0
                ' Blocks are located in real X, so Z is converted back before searching.
                Dim XReal As Double = GEN_Calcul_XReal(Z)
                Dim Lo As Double, Hi As Double

                If GEN_Info.BlocTimes_Nb - 1 <= 0 Then Exit Sub

                ' The first block whose [FirstX, LastX] contains XReal is used; Lo and Hi keep
                ' that block's bounds after Exit For, and XReal becomes its local [0,1] position.
                For I As Integer = 1 To GEN_Info.BlocTimes_Nb - 1
                    Lo = VAR_splines_Multi(K, I).FirstX_Values_SI
                    Hi = VAR_splines_Multi(K, I).LastX_Values_SI
                    If XReal >= Lo And XReal <= Hi Then
                        XReal = (XReal - Lo) / (Hi - Lo)
                        If XReal > 1 Then Exit Sub
                        IndexSplines = I
                        Exit For
                    End If

                Next I

                If IndexSplines = 0 Then Exit Sub

                With VAR_splines_Multi(K, IndexSplines)
                    If .NbCoef < 2 Then Exit Sub
                    Call GEN_Gestion_Fit.SplinesCalculDer_VB(NDeriv, XReal, .Korder, .XNoeuds, .NbCoef, .Coef, Y, 0)
                    ' As in the bi-exponential multi-step case, the block derivative is rescaled
                    ' by the full X span divided by the block width.
                    Y = Y * Math.Abs(Larger - Lower) / Math.Abs(Hi - Lo)
                End With
            Case Else
                Exit Sub
        End Select

        Y = Y
        succes = True
        Exit Sub
L1:
    End Sub

    Public Sub Calcul_Analytical_Integration(ByRef Start As Double, ByRef X As Double, _
        ByRef Y As Double, ByRef Message As String)

        ' Only spline-based fits have an analytic integral from Start to X. Every other type sets
        ' Message and leaves Y untouched; Message is not cleared on success.
        Dim K As Integer
        Dim X2 As Double
        Dim Y2 As Double
        Dim Start2 As Double

        K = Indice
        ' Copies are passed so the callee cannot change the caller's ByRef arguments.
        X2 = X
        Start2 = Start

        Select Case VAR_InfoProperties(K).Analytical_Type
            Case "linear"
                Call GEN_Gestion_Fit.SplinesCalculInt_VB(Start2, X2, VAR_SplinesFit_Linear(K).Korder, VAR_SplinesFit_Linear(K).XNoeuds, VAR_SplinesFit_Linear(K).NbCoef, VAR_SplinesFit_Linear(K).Coef, Y2, 0)
            Case "splines"
                Call GEN_Gestion_Fit.SplinesCalculInt_VB(Start2, X2, VAR_splinesfit(K).Korder, VAR_splinesfit(K).XNoeuds, VAR_splinesfit(K).NbCoef, VAR_splinesfit(K).Coef, Y2, 0)
            Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"

                Dim Splines As SplinesFit
                Splines = VAR_SplinesInterpol(K)

                If Splines.NbNoeuds < 2 Then Exit Sub
                Call GEN_CubicSplinesCalculInt(Start2, X2, Y2, Splines.NbPoints - 1, Splines.XNoeuds, Splines.Coef_2D, 0)
            Case Else
                Message = "Analytic Integral not available for this fit"
                Exit Sub
        End Select

        Y = Y2
    End Sub

    Public Sub Calcul_Numerical_Integration(ByRef X0 As Double, ByRef X1 As Double, ByRef G As Double, ByRef success As Boolean)

        ' Trapezoid rule over N evenly spaced points from X0 to X1, with N taken from the display
        ' settings (99 when unset). E.g. X0=0, X1=1, N=3 and f(Z)=Z give 0.125+0.375=0.5.
        Dim J As Integer, N As Integer
        Dim Y(1) As Double
        Dim X(1) As Double
        Dim Seeded As Boolean = False

        success = False
        N = VAR_DisplayGraph_XY(Indice).Analytical_NbPoints
        If N = 0 Then N = 99

        G = 0
        For J = 1 To N
            X(0) = X0 + (X1 - X0) * (J - 1) / (N - 1)
            ' Points outside [0,1] or failed evaluations are skipped; the next valid point is
            ' joined to the last valid one, bridging the gap.
            If X(0) < 0 Or X(0) > 1 Then GoTo L1
            Call Calcul_Analytical(X(0), Y(0), success)
            If success = False Then GoTo L1

            ' The first valid point pairs with itself, so it adds zero and only seeds the previous
            ' point.
            If Not Seeded Then
                X(1) = X(0)
                Y(1) = Y(0)
                Seeded = True
            End If

            ' The width is signed, so X1<X0 yields a negative integral.
            G = G + 0.5 * (X(0) - X(1)) * (Y(0) + Y(1))

            X(1) = X(0)
            Y(1) = Y(0)

L1:
        Next J
    End Sub

    Public Sub QUARIDOR_Valid_Number_Format(ByRef chaine As String, ByRef Message As String, ByRef Flag As Boolean)
        ' Errors are not raised, so the formatting test below is detected only through Err.Number.
        On Error Resume Next

        Dim J As Short, Lenchaine As Short
        Dim TheChar As String
        Dim TheChar2 As String
        Dim ChaineDummy As Double
        Message = ""

        ' Formatting 1.23456 and assigning the text to a Double; a format whose output is not
        ' numeric gives a type-mismatch error (13), and the check below flags it.
        ChaineDummy = Format(1.23456, chaine)

        Flag = False

        If Err.Number = 13 Then
            Flag = True
            Message = chaine & " is not a valid format, ex: 0.000 or 0.00E+00"
            Err.Clear()
            Exit Sub
        End If
        Lenchaine = Len(chaine)
        ' Normalizes the format: digits 1–9 become 0, an exponent gets an explicit "+", and a "-"
        ' is dropped. Any other character flags the format without stopping the scan.
        For J = 1 To Lenchaine
            TheChar = Mid(chaine, J, 1)
            Select Case TheChar
                Case ".", "0", "#", "+"
                Case "e"
                    TheChar2 = Mid(chaine, J + 1, 1)
                    Select Case TheChar2
                        Case "-"
                            chaine = Left(chaine, J) + "+" + Right(chaine, Lenchaine - J - 1)
                        Case "0", "#"
                            chaine = Left(chaine, J) + "+" + Right(chaine, Lenchaine - J)
                    End Select
                Case "-"
                    chaine = Left(chaine, J - 1) + Right(chaine, Lenchaine - J)
                Case "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    chaine = Left(chaine, J - 1) + "0" + Right(chaine, Lenchaine - J)
                Case Else
                    Flag = True
                    Message = chaine & " is not a valid format, ex: 0.000 or 0.00E+00"
            End Select
        Next J

        '**** on teste si l'utilisateur n'a pas confondu "," et "."
        J = InStr(chaine, ".")

        ' A point beyond position 2 collapses the integer part to "0."; e.g. "12.5" becomes
        ' "00.0", then "0.0".
        If J > 2 Then
            chaine = "0." & Right(chaine, Len(chaine) - J)
        End If

    End Sub

    Public Sub DataPoints_MinMax()

        '********  Aucune mesure  ****************
        If Indice = 0 Then Exit Sub
        ' The X range comes from row 1 of Values_SI; the ±1e200 sentinels are replaced by the
        ' first point.
        If VAR_DataPoints(Indice).NbPoints = 0 Then Exit Sub
        '******************************************

        With VAR_DataPoints(Indice)
            .Xmin = 1.0E+200
            .Xmax = -1.0E+200

            For J As Integer = 1 To VAR_DataPoints(Indice).NbPoints
                If .Values_SI(1, J) < .Xmin Then .Xmin = .Values_SI(1, J)
                If .Values_SI(1, J) > .Xmax Then .Xmax = .Values_SI(1, J)
            Next J
        End With

    End Sub


    Public Sub Div_Efface()

        ' Clears the project names and data-file reference before the rest of the project state is
        ' cleaned up.
        GEN_Info.NomProjet = Nothing
        GEN_Info.NomProjetShort = Nothing
        GEN_Info.FileGetData = Nothing
        GEN_CleanUp_Project()

    End Sub


    Public Sub Div_Reclass_OneDim(ByRef x() As Double, ByRef M As Integer, ByRef n As Integer)

    ' This program sorts an array x(nbpoints of x) by increasing order:
    ' extremely fast method: SHELL.

        Dim J As Integer, I As Integer, L As Integer
        ' Only row 1 of X2 is used, as the holding slot for the element being inserted; x is
        ' 1-based and x(0) is ignored.
        Dim X2(,) As Double

        ReDim X2(M, n)

    ' The program starts here

        J = 1
L1:
        If J > n Then GoTo L2
        ' Builds the gap sequence 1, 4, 13, 40… until it exceeds n; e.g. n=10 stops at 13, and the
        ' passes then use gaps 4 and 1.
        J = 3 * J + 1
        GoTo L1

L2:
        J = CInt(J / 3)
        For I = J + 1 To n

            X2(1, I) = x(I)
            L = I
L3:
            ' Gapped insertion: elements larger than the held value shift right by J until a
            ' smaller one is found.
            If x(L - J) <= X2(1, I) Then GoTo L4
            x(L) = x(L - J)
            L = L - J
            ' Stops when L−J would fall below index 1.
            If L <= J Then GoTo L4
            GoTo L3

L4:
            x(L) = X2(1, I)
        Next I
        If J > 1 Then GoTo L2

    End Sub


    Public Sub Div_Reclass_TwoDim(ByRef x(,) As Double, ByRef M As Integer, ByRef n As Integer)

        ' This program sorts a matrix x(M,n) by increasing order
        ' of x(1,):
        ' extremely fast methodv: SHELL.

        Dim J As Integer, I As Integer, L As Integer, K As Integer
        Dim X2(,) As Double

        ReDim X2(M, n)

        ' The program starts here

        J = 1

L1:
        If J > n Then GoTo L2
        J = 3 * J + 1
        GoTo L1
L2:
        ' The integer assignment rounds J/3, which always lands on the previous gap because each
        ' gap is 3×previous+1.
        J = J / 3
        For I = J + 1 To n
            ' Whole columns move together, sorted by the key in row 1.
            For K = 1 To M
                X2(K, I) = x(K, I)
            Next K
            L = I
L3:
            If x(1, L - J) <= X2(1, I) Then GoTo L4
            For K = 1 To M
                x(K, L) = x(K, L - J)
            Next K
            L = L - J
            If L <= J Then GoTo L4
            GoTo L3

L4:
            For K = 1 To M
                x(K, L) = X2(K, I)
            Next K
        Next I
        If J > 1 Then GoTo L2


    End Sub


    Public Sub Div_Remove_Doubles_OneDim(ByRef X() As Double, ByRef M As Integer, ByRef n_in As Integer, ByRef n_out As Integer)

    ' this subroutine put values of X in increasing order then
    ' removes doubles and generates new values in array X

        If M * n_in = 0 Then Exit Sub

        ' Sorting first puts equal values next to each other, so one linear pass can drop them.
        Div_Reclass_OneDim(X, M, n_in)

        Dim J As Integer
        Dim X2() As Double

        ' Array assignment shares the same array instead of copying it. This still works because
        ' the write index n_out never exceeds the read index J.
        X2 = X
        n_out = 1
        X(1) = X2(1)

        For J = 2 To n_in
            ' The 1e-16 absolute tolerance in practice removes only exactly equal values. n_out
            ' counts the kept values, and entries beyond it keep their old contents.
            If Math.Abs(X2(J) - X(n_out)) <= 0.0000000000000001 Then GoTo L1
            n_out = n_out + 1
            X(n_out) = X2(J)
L1:
        Next J
    End Sub

    Public Sub Div_Remove_Doubles_TwoDim(ByRef X(,) As Double, ByRef M As Integer, ByRef n_in As Integer, ByRef n_out As Integer)

        ' this subroutine put values of X in increasing order then
        ' removes doubles and generates new values in array X

        If M * n_in = 0 Then Exit Sub

        Div_Reclass_TwoDim(X, M, n_in)

        Dim J As Integer, I As Integer
        Dim X2(,) As Double

        X2 = X
        n_out = 1

        For I = 1 To M
            X(I, 1) = X2(I, 1)
        Next I

        For J = 2 To n_in
            ' Duplicates are judged on row 1 only; the first column with each key is kept.
            If Math.Abs(X2(1, J) - X(1, n_out)) <= 0.0000000000000001 Then GoTo L1
            n_out = n_out + 1
            For I = 1 To M
                X(I, n_out) = X2(I, J)
            Next I
L1:
        Next J
    End Sub

    Public Sub Extract_Mots(ByRef b As String, ByRef n_mot As Integer, ByRef mot() As String)

        Dim t As String
        Dim K As Integer, c As Integer
        Dim a As String

        n_mot = 0
        ' Splits on tab, CR and LF into mot(1..n_mot); mot(0) is unused and an empty input gives
        ' n_mot=0.
        ReDim mot(1)

        Dim L As Integer
        L = Len(b)
        t = ""

        For c = 1 To L
            a = Mid(b, c, 1)
            K = Asc(a)
            ' Each line break ends a word, so a CR+LF pair also produces an empty word between
            ' them.
            If K = 10 Or K = 13 Then
                n_mot = n_mot + 1
                ReDim Preserve mot(n_mot)
                mot(n_mot) = t
                t = ""
                a = ""
            End If
            ' The last character ends the final word; e.g. "a<tab>b" gives "a" and "b". A trailing
            ' line break adds an extra empty word.
            If c = L Then
                If K = 9 Then a = ""
                t = t & a
                n_mot = n_mot + 1
                ReDim Preserve mot(n_mot)
                mot(n_mot) = t
            Else
                If K = 9 Then
                    n_mot = n_mot + 1
                    ReDim Preserve mot(n_mot)
                    mot(n_mot) = t
                    t = ""
                    a = ""
                End If
            End If
            t = t & a
        Next c

    End Sub

    Public Function Fact(ByRef n As Integer) As Integer

    ' This function calculates the factorial of a number n
    ' It will return:
    ' - 1 if n is negative
    ' - 1 for n=0
    ' n! otherwise

        Dim J As Integer

        ' n must be at most 12, since 13! exceeds the Integer range.
        Fact = 1

        If (n < 0) Then
            ' Nothing
        ElseIf (n = 0) Then
            Fact = 1
        Else
            Fact = 1
            For J = 1 To n
                Fact = Fact * J
            Next J
        End If
    End Function
#End Region

End Module
