' Evaluates the fitted analytical curve of the property selected by Indice at a dimensionless
' abscissa X in [0,1], and returns the value in Y. A Select Case on the property's Analytical_Type
' string picks the formula or spline routine and its parameter record. Option Compare Text makes
' those string matches case-insensitive. succes becomes True only when the result is finite.
' Out-of-range X, missing coefficients, an unknown type, a runtime error or a NaN or infinite
' result all leave succes False, and Y keeps its incoming value.
Option Compare Text
Imports System.Drawing
Imports System.Math
Imports System.Windows.Forms

Imports Newtonsoft.Json
Imports System.Environment

Imports Steema.TeeChart
Imports Steema.TeeChart.Functions


Partial Public Module GEN_Fonctions

    '******************************************************
    ' Cette procedure retourne la valeur de l'analytique pr le point X specifie
    ' Si la grandeur est combinee, la procedure retourne la grandeur non combinee
    ' X_Value : valeur de X
    '   SI       : Signification physique
    '   Adim     : Valeur adimentionnee
    '   Reelle   : Valeur reelle (avec unite)
    ' Y_Value : valeur de l'analytique calculee au point X
    '   SI       : Signification physique
    '   Adim     : Valeur adimentionnee
    '   Reelle   : Valeur reelle (avec unite)
    '
    Public Sub Calcul_Analytical(ByRef X As Double, ByRef Y As Double, ByRef succes As Boolean)

        ' Any runtime error jumps to L1. Y is assigned only after all checks pass, so a caller
        ' never receives a partial result.
        On Error GoTo L1
        ' k1, k2, Delta and valin are scratch values that each case reuses with its own meaning.
        Dim k1, k2, Delta As Double
        Dim kd As Integer
        Dim k As Short
        Dim j As Short
        Dim valin As Double

        Dim i As Integer

        ' Cleared first so that every early Exit Sub reports failure.
        succes = False

        ' An index of zero is rejected before any fit array is read.
        If Indice = 0 Then Exit Sub

        ' Calcul de la valeur adimentionnee
        Dim XAdi As Double, YAdi As Double

        ' YAdi starts from the incoming Y. A branch that does not assign YAdi passes that value
        ' through.
        XAdi = X
        YAdi = Y
        ' Only abscissas in the closed range [0,1] are evaluated.
        If XAdi > 1 Then Exit Sub
        If XAdi < 0 Then Exit Sub

        ' An empty type string is handled like "linear".
        Select Case VAR_InfoProperties(Indice).Analytical_Type

            Case "linear", ""

                ' A linear spline needs at least one coefficient; the cubic "splines" case below
                ' needs two. The spline routine writes its value into YAdi by reference. i
                ' receives an extra output that is not read afterwards.
                If VAR_SplinesFit_Linear(Indice).NbCoef < 1 Then Exit Sub
                kd = 0
                SplinesCalculDer_VB(kd, XAdi, VAR_SplinesFit_Linear(Indice).Korder, VAR_SplinesFit_Linear(Indice).XNoeuds, VAR_SplinesFit_Linear(Indice).NbCoef, VAR_SplinesFit_Linear(Indice).Coef, YAdi, i)

            Case "splines"

                If VAR_splinesfit(Indice).NbCoef < 2 Then Exit Sub
                kd = 0
                SplinesCalculDer_VB(kd, XAdi, VAR_splinesfit(Indice).Korder, VAR_splinesfit(Indice).XNoeuds, VAR_splinesfit(Indice).NbCoef, VAR_splinesfit(Indice).Coef, YAdi, i)

            Case "power"

                ' Complementary mirrors the curve by evaluating at 1-X. Example: YMax=2,
                ' Alpha=0.5, X=0.75 gives 2*sqrt(0.75)=1.732 normally and 2*sqrt(0.25)=1 when
                ' complementary.
                If VAR_PowerFit(Indice).Complementary Then
                    ' le fit est en (1-XAdi)
                    YAdi = VAR_PowerFit(Indice).YMax_SI * ((1 - XAdi) ^ VAR_PowerFit(Indice).Alpha_SI)
                Else
                    ' le fit est en XAdi
                    YAdi = VAR_PowerFit(Indice).YMax_SI * (XAdi ^ VAR_PowerFit(Indice).Alpha_SI)
                End If

            Case "modified Power"

                With VAR_ModPowerFit(Indice)
                    ' Alpha is a divisor below, so a value near zero is rejected.
                    If .Alpha_SI < 1.0E-100 Then Exit Sub
                    ' k1 and k2 make the bracket equal 1 with slope V at X=1 (at X=0 when
                    ' complementary), before scaling by YMax. Example: Alpha=1, H=0.5, V=2 gives
                    ' k2=-0.5 and k1=2. Then 2/2 - 0.5 + 0.5 = 1.
                    k2 = 2 * .Alpha_SI * (1 - .H_SI) - .V_SI + .H_SI     ' Attention au signe de k2
                    k1 = .V_SI - .H_SI - k2
                    If VAR_ModPowerFit(Indice).Complementary Then
                        ' le fit est en (1-XAdi)
                        YAdi = k1 / (2 * .Alpha_SI) * ((1 - XAdi) ^ (2 * .Alpha_SI)) + k2 / .Alpha_SI * ((1 - XAdi) ^ .Alpha_SI) + (1 - XAdi) * .H_SI
                        YAdi = YAdi * .YMax_SI
                    Else
                        ' le fit est en XAdi
                        YAdi = k1 / (2 * .Alpha_SI) * (XAdi ^ (2 * .Alpha_SI)) + k2 / .Alpha_SI * (XAdi ^ .Alpha_SI) + XAdi * .H_SI
                        YAdi = YAdi * .YMax_SI
                    End If
                End With

            Case "LET", "Kr LET"

                With VAR_LETFit(Indice)

                    ' The curve runs from 0 to YMax between the end points of X when L is
                    ' positive. E weights the opposite-end term and T shapes it.
                    If VAR_LETFit(Indice).Complementary Then

                        ' On calcule le fit en (1-XAdi)
                        YAdi = .YMax_SI * ((1 - XAdi) ^ .L_SI) / ((1 - XAdi) ^ .L_SI + .E_SI * XAdi ^ .T_SI)

                    Else

                        ' On calcule le fit en XAdi
                        YAdi = .YMax_SI * (XAdi ^ .L_SI) / (XAdi ^ .L_SI + .E_SI * (1 - XAdi) ^ .T_SI)

                    End If
                End With

            Case "Pc LET"

                With VAR_Pc_LETFit(Indice)

                    Dim temp As Double
                    ' Each branch offsets by Pt. Primary drainage uses only the "forced" term on
                    ' 1-X, scaled by Pmax-Pt. Imbibition adds a "spontaneous" term on 1-X and a
                    ' "forced" term on X, scaled by Pmin-Pt. Secondary drainage swaps those two
                    ' labels. Any other LET_Type assigns no value.
                    Select Case .LET_Type

                        Case "primary_drainage"

                            k1 = .Pmax_SI - .Pt_SI
                            temp = 1 - XAdi
                            YAdi = k1 * FuncPcLET(temp, "forced") + .Pt_SI

                        Case "imbibition"

                            k1 = .Pmax_SI - .Pt_SI
                            temp = 1 - XAdi
                            YAdi = k1 * FuncPcLET(temp, "spontaneous") + (.Pmin_SI - .Pt_SI) * _
                            FuncPcLET(XAdi, "forced") + .Pt_SI

                        Case "secondary_drainage"

                            k1 = .Pmax_SI - .Pt_SI
                            temp = 1 - XAdi
                            YAdi = k1 * FuncPcLET(temp, "forced") + (.Pmin_SI - .Pt_SI) * _
                            FuncPcLET(XAdi, "spontaneous") + .Pt_SI

                    End Select
                End With

            Case "Nul"

                YAdi = 0

            Case "log(1-X/X)"

                With VAR_LogXFit(Indice)

                    ' The floor on Delta keeps the ratio finite at X=0 and its log defined at X=1.
                    ' Example: Eps=0.01 gives a ratio of 101 at X=0 and 1 at X=0.5, so Y=b there.
                    Delta = .Eps_SI
                    If Delta < 1.0E-30 Then Delta = 1.0E-30
                    YAdi = (1 - XAdi + Delta) / (XAdi + Delta)
                    YAdi = .b_SI + .a_SI * Log(YAdi)
                End With

            Case "log(X^Beta)"

                With VAR_LogBetaFit(Indice)

                    k1 = .beta_SI
                    k2 = .So_Adim
                    If XAdi < 0 Then Exit Sub

                    Select Case .Threshold

                        Case "nothreshold"

                            ' X and So are pushed 1e-10 inside (0,1) so both logs stay finite. A
                            ' Beta below the floor is clamped and also written back into the
                            ' shared fit record.
                            If XAdi < 0.0000000001 Then XAdi = 0.0000000001
                            If 1 - XAdi < 0.0000000001 Then XAdi = 1 - 0.0000000001
                            If k2 < 0 Then Exit Sub
                            If k2 > 1 Then Exit Sub
                            If k2 < 0.0000000001 Then k2 = 0.0000000001
                            If 1 - k2 < 0.0000000001 Then k2 = 1 - 0.0000000001
                            If k1 < 0.0000000001 Then
                                k1 = 0.0000000001
                                .beta_SI = k1
                            End If
                            If XAdi ^ k1 <= 0 Then Exit Sub
                            ' Y equals Po*Delta times the difference of the logits of X^Beta and
                            ' So^Beta, so Y is zero at X=So. Example: Beta=1 gives
                            ' Delta=(1-0.5)/2=0.25.
                            YAdi = Log(1 - XAdi ^ k1) - Log(XAdi ^ k1)
                            valin = Log(1 - k2 ^ k1) - Log(k2 ^ k1)
                            Delta = (1 - 0.5 ^ k1) / (2 * k1)
                            YAdi = .Po_SI * Delta * (YAdi - valin)

                        Case "threshold_Smax"

                            valin = .Pt_SI
                            If XAdi < 0.0000000001 Then XAdi = 0.0000000001
                            ' Y equals Pt at X=1 and changes logarithmically as X nears 0. The
                            ' clamp keeps Log finite.
                            YAdi = valin - .PoSmax_SI * Log(XAdi)

                        Case "threshold_Smin"

                            valin = .Pt_SI
                            If 1 - XAdi < 0.0000000001 Then XAdi = 1 - 0.0000000001
                            ' Y equals Pt at X=0. The clamp keeps Log(1-X) finite at X=1.
                            YAdi = valin + .PoSmin_SI * Log(1 - XAdi)
                    End Select
                End With

            Case "bi-exponential"

                With VAR_BiExpFit(Indice)

                    ' The time constants are floored in magnitude to avoid division by zero, and
                    ' the floored values persist in the fit record.
                    If Abs(.Tau1_SI) < 1.0E-30 Then .Tau1_SI = 1.0E-30
                    If Abs(.Tau2_SI) < 1.0E-30 Then .Tau2_SI = 1.0E-30

                    YAdi = .Alpha_SI * Exp(-XAdi / .Tau1_SI) + (1 - .Alpha_SI) * Exp(-XAdi / .Tau2_SI)
                    ' At X=0 the weighted sum is 1, so Y=Yo. As X grows, Y moves toward Yinf.
                    YAdi = .Yinf_SI - (.Yinf_SI - .Yo_SI) * YAdi

                End With

            Case "biExp multi-step"

                With VAR_BiExp_Multi(Indice)

                    ' X_Step holds the step boundaries from index 1 to Nb_Steps+1. The first step
                    ' whose closed interval holds X is used, so a shared boundary belongs to the
                    ' lower step. X is then rescaled into [0,1] within that step. Example:
                    ' boundaries 0, 0.4, 1 and X=0.7 give step 2 with local X=0.5.
                    If .Nb_Steps <= 0 Then Exit Sub

                    k = 0
                    Dim ii As Integer

                    For ii = 1 To .Nb_Steps

                        ' A zero-width step met before the matching one aborts the whole
                        ' evaluation.
                        If .X_Step(ii + 1) - .X_Step(ii) = 0 Then Exit Sub

                        If XAdi >= .X_Step(ii) And XAdi <= .X_Step(ii + 1) Then

                            XAdi = (XAdi - .X_Step(ii)) / (.X_Step(ii + 1) - .X_Step(ii))

                            If XAdi > 1 Then Exit Sub

                            k = CShort(ii)
                            Exit For

                        End If
                    Next

                    If k = 0 Then Exit Sub

                    ' As in the single bi-exponential case, floored time constants are stored back
                    ' per step.
                    If Abs(.Tau1_SI(k)) < 1.0E-30 Then .Tau1_SI(k) = 1.0E-30
                    If Abs(.Tau2_SI(k)) < 1.0E-30 Then .Tau2_SI(k) = 1.0E-30

                    If XAdi < 1 Then
                        YAdi = .Alpha_SI(k) * Exp(-XAdi / .Tau1_SI(k)) + (1 - .Alpha_SI(k)) * Exp(-XAdi / .Tau2_SI(k))
                        YAdi = .Yinf_SI(k) - (.Yinf_SI(k) - .Yo_SI(k)) * YAdi
                    ElseIf XAdi = 1 Then
                        YAdi = .Alpha_SI(k) * Exp(-XAdi / .Tau1_SI(k)) + (1 - .Alpha_SI(k)) * Exp(-XAdi / .Tau2_SI(k))
                        YAdi = .Yinf_SI(k) - (.Yinf_SI(k) - .Yo_SI(k)) * YAdi
                    End If
                End With

            Case "parabolic"

                With VAR_ParaboleFit(Indice)

                    ' A plain quadratic in the dimensionless X.
                    YAdi = .a0_SI + .a1_SI * XAdi + .a2_SI * XAdi * XAdi   ' c'est du brut

                End With

            Case "modified hyperbolic"

                With VAR_InfoProperties(Indice)

                    ' k1 is the real X range and must be positive. The pole a is converted to the
                    ' dimensionless scale, and c is divided by range^Alpha.
                    k1 = .LargerX_Values_SI - .LowerX_Values_SI

                    If k1 < 0.0000000001 Then Exit Sub

                    With VAR_HyperbolicFit(Indice)
                        valin = GEN_Calcul_XAdim(.a_SI)
                        k2 = .c_SI / k1 ^ .Alpha_SI

                        ' An X that lands on the pole is nudged by 1e-10 so the power stays
                        ' nonzero.
                        If Abs(XAdi - valin) < 0.0000000001 Then XAdi = valin + 0.0000000001
                        YAdi = k2 / Abs(XAdi - valin) ^ .Alpha_SI + .b_SI


                    End With  'hyper

                End With  'info prop

            Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"

                With VAR_SplinesInterpol(Indice)

                    ' At least two nodes are required. NbPoints-1, not NbNoeuds, is what gets
                    ' passed to the cubic routine.
                    If .NbNoeuds < 2 Then Exit Sub

                    kd = 0
                    GEN_CubicSplinesCalculDer(kd, XAdi, YAdi, .NbPoints - 1, .XNoeuds, .Coef_2D, i)

                End With

            Case "Splines Multi-Step"

                Dim x1 As Double, x2 As Double, X_Real As Double
                Dim ii As Integer

                ' Blocs are matched in real X. Each bloc 1..BlocTimes_Nb-1 has its own spline over
                ' [FirstX,LastX], and the first bloc that holds X is used. Example: a bloc
                ' spanning 10 to 20 with X_Real=15 gives a local abscissa of 0.5.
                X_Real = GEN_Calcul_XReal(XAdi)

                If GEN_Info.BlocTimes_Nb - 1 <= 0 Then Exit Sub

                j = 0
                For ii = 1 To GEN_Info.BlocTimes_Nb - 1

                    x1 = VAR_splines_Multi(Indice, ii).FirstX_Values_SI
                    x2 = VAR_splines_Multi(Indice, ii).LastX_Values_SI
                    If X_Real >= x1 And X_Real <= x2 Then

                        X_Real = (X_Real - x1) / (x2 - x1)

                        If X_Real > 1 Then Exit Sub

                        j = CShort(ii)

                        Exit For

                    End If
                Next

                If j = 0 Then Exit Sub

                With VAR_splines_Multi(Indice, j)

                    ' The chosen bloc must have at least two coefficients.
                    If .NbCoef < 2 Then Exit Sub

                    kd = 0
                    SplinesCalculDer_VB(kd, X_Real, .Korder, .XNoeuds, .NbCoef, .Coef, YAdi, i)


                End With


            Case Else

                ' An unrecognised type string reports failure.
                Exit Sub

        End Select

        ' Le résultat est normalement bon ?

        If (Double.IsNaN(YAdi) Or Double.IsInfinity(YAdi)) Then

            ' Rien ne marche

            GoTo L1

        End If

        ' Le résultat est normalement bon

        Y = YAdi

        ' Reached only when YAdi is finite. NaN or infinite values jump to L1 instead.
        succes = True

        Exit Sub

' Exit point for errors and non-finite results, with succes still False and Y unchanged.
L1:


    End Sub


End Module
