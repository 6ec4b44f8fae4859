Imports QUARIDOR
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.GEN_Definitions

' Curve fits of the "Curve Fitting" module: the points of graph 1 are made from the fit's own
' model (Calcul_Analytical with known parameters), then GEN_CalculFit_Fit fits them from other
' starting values and GEN_Calcul_GraphData_EditPoints draws the fitted curve.
Public Class FitTests
    Private Const N As Integer = 21

    ' Parameters of each kind, as the record holds them (SI), in a fixed order.
    Private Shared Function Params(kind As String) As Double()
        Select Case kind
            Case "power" : With VAR_PowerFit(1) : Return {.Alpha_SI, .YMax_SI} : End With
            Case "modified Power" : With VAR_ModPowerFit(1) : Return {.Alpha_SI, .YMax_SI, .H_SI, .V_SI} : End With
            Case "LET" : With VAR_LETFit(1) : Return {.E_SI, .YMax_SI, .L_SI, .T_SI} : End With
            Case "log(1-X/X)" : With VAR_LogXFit(1) : Return {.Eps_SI, .a_SI, .b_SI} : End With
            Case "bi-exponential" : With VAR_BiExpFit(1) : Return {.Yo_SI, .Yinf_SI, .Alpha_SI, .Tau1_SI, .Tau2_SI} : End With
            Case "parabolic" : With VAR_ParaboleFit(1) : Return {.a0_SI, .a1_SI, .a2_SI} : End With
            Case "modified hyperbolic" : With VAR_HyperbolicFit(1) : Return {.a_SI, .b_SI, .c_SI, .Alpha_SI} : End With
            Case "log(X^Beta)" : With VAR_LogBetaFit(1) : Return {.Smin_SI, .Smax_SI, .Po_SI, .beta_SI, .So_SI} : End With
            Case "Pc LET" : With VAR_Pc_LETFit(1) : Return {.Forced_L_SI, .Forced_E_SI, .Forced_T_SI, .Pmax_SI, .Pt_SI, .Spontaneous_L_SI, .Spontaneous_E_SI, .Spontaneous_T_SI, .Pmin_SI} : End With
        End Select
        Return Nothing
    End Function

    ' Sets the parameters (SI) and, when guess is set, the same values as starting values with every parameter free.
    Private Shared Sub SetParams(kind As String, p As Double(), guess As Boolean)
        Select Case kind
            Case "power"
                With VAR_PowerFit(1)
                    .Alpha_SI = p(0) : .YMax_SI = p(1)
                    .Alpha_Initial_SI = p(0) : .YMax_Initial_SI = p(1) : .Alpha_Fit = guess : .YMax_Fit = guess
                End With
            Case "modified Power"
                With VAR_ModPowerFit(1)
                    .Alpha_SI = p(0) : .YMax_SI = p(1) : .H_SI = p(2) : .V_SI = p(3)
                    .Alpha_Initial_SI = p(0) : .YMax_Initial_SI = p(1) : .H_Initial_SI = p(2) : .V_Initial_SI = p(3)
                    .Alpha_Fit = guess : .YMax_Fit = guess : .H_Fit = guess : .V_Fit = guess
                End With
            Case "LET"
                With VAR_LETFit(1)
                    .E_SI = p(0) : .YMax_SI = p(1) : .L_SI = p(2) : .T_SI = p(3)
                    .E_Initial_SI = p(0) : .YMax_Initial_SI = p(1) : .L_Initial_SI = p(2) : .T_Initial_SI = p(3)
                    .E_Fit = guess : .YMax_Fit = guess : .L_Fit = guess : .T_Fit = guess
                End With
            Case "log(1-X/X)"
                With VAR_LogXFit(1)
                    .Eps_SI = p(0) : .a_SI = p(1) : .b_SI = p(2)
                    .Eps_Initial_SI = p(0) : .a_Initial_SI = p(1) : .b_Initial_SI = p(2)
                    .Eps_Fit = guess : .a_Fit = guess : .b_Fit = guess
                End With
            Case "bi-exponential"
                With VAR_BiExpFit(1)
                    .Yo_SI = p(0) : .Yinf_SI = p(1) : .Alpha_SI = p(2) : .Tau1_SI = p(3) : .Tau2_SI = p(4)
                    .Yo_Initial_SI = p(0) : .Yinf_Initial_SI = p(1) : .Alpha_Initial_SI = p(2) : .Tau1_Initial_SI = p(3) : .Tau2_Initial_SI = p(4)
                    .Yo_Fit = guess : .Yinf_Fit = guess : .Alpha_Fit = guess : .Tau1_Fit = guess : .Tau2_Fit = guess
                End With
            Case "parabolic"
                With VAR_ParaboleFit(1)
                    .a0_SI = p(0) : .a1_SI = p(1) : .a2_SI = p(2)
                    .a0_Initial_SI = p(0) : .a1_Initial_SI = p(1) : .a2_Initial_SI = p(2)
                    .a0_Fit = guess : .a1_Fit = guess : .a2_Fit = guess
                End With
            Case "modified hyperbolic"
                With VAR_HyperbolicFit(1)
                    .a_SI = p(0) : .b_SI = p(1) : .c_SI = p(2) : .Alpha_SI = p(3)
                    .a_Fit = guess : .b_Fit = guess : .c_Fit = guess : .Alpha_Fit = guess
                End With
            Case "log(X^Beta)"
                ' Without threshold; the saturation ends Smin and Smax stay held.
                With VAR_LogBetaFit(1)
                    .Threshold = "nothreshold" : .Weight = 0
                    .Smin_SI = p(0) : .Smax_SI = p(1) : .Po_SI = p(2) : .beta_SI = p(3) : .So_SI = p(4) : .So_Adim = GEN_Calcul_XAdim(p(4))
                    .Smin_Fit = False : .Smax_Fit = False : .Po_Fit = guess : .beta_Fit = guess : .So_Fit = guess
                End With
            Case "Pc LET"
                With VAR_Pc_LETFit(1)
                    .Forced_L_SI = p(0) : .Forced_E_SI = p(1) : .Forced_T_SI = p(2) : .Pmax_SI = p(3) : .Pt_SI = p(4)
                    .Forced_L_Initial_SI = p(0) : .Forced_E_Initial_SI = p(1) : .Forced_T_Initial_SI = p(2) : .Pmax_Initial_SI = p(3) : .Pt_Initial_SI = p(4)
                    .Forced_L_Fit = guess : .Forced_E_Fit = guess : .Forced_T_Fit = guess : .Pmax_Fit = guess : .Pt_Fit = guess
                    If p.Length > 5 Then
                        .Spontaneous_L_SI = p(5) : .Spontaneous_E_SI = p(6) : .Spontaneous_T_SI = p(7) : .Pmin_SI = p(8)
                        .Spontaneous_L_Initial_SI = p(5) : .Spontaneous_E_Initial_SI = p(6) : .Spontaneous_T_Initial_SI = p(7) : .Pmin_Initial_SI = p(8)
                        .Spontaneous_L_Fit = guess : .Spontaneous_E_Fit = guess : .Spontaneous_T_Fit = guess : .Pmin_Fit = guess
                    End If
                End With
        End Select
    End Sub

    ' A fresh Curve Fitting project whose graph 1 holds N points on X in [0, 2] made by the model of kind with p.
    Friend Shared Sub MakeData(kind As String, p As Double(), Optional setParamsOf As Action = Nothing, Optional lo As Double = 0, Optional hi As Double = 2)
        LogIn()
        Forms.frmGEN_Main.Show()
        Select_ValeursParDefault_LISS()
        GEN_Info.Categorie = "Curve Fitting"
        Indice = 1
        VAR_InfoProperties(1).Analytical_Type = kind
        VAR_InfoProperties(1).LowerX_Values_SI = lo : VAR_InfoProperties(1).LargerX_Values_SI = hi
        If setParamsOf Is Nothing Then SetParams(kind, p, False) Else setParamsOf()
        Dim v(3, N) As Double, y As Double, ok As Boolean
        For k = 1 To N
            v(1, k) = lo + (hi - lo) * (k - 1) / (N - 1.0)
            Dim xa = GEN_Calcul_XAdim(v(1, k))
            Calcul_Analytical(xa, y, ok)
            Assert.True(ok, kind & " model at " & xa)
            v(2, k) = y : v(3, k) = 1
        Next
        VAR_DataPoints(1).NbPoints = N : VAR_DataPoints(1).Values_SI = v
        DataPoints_MinMax()
        GEN_DataPoints_to_EditPoints()
    End Sub

    ' The fitted curve drawn for graph 1 runs through the points of the model.
    Friend Shared Sub AssertCurveFits(tolerance As Double, Optional firstPoint As Integer = 1)
        GEN_Calcul_GraphData_EditPoints()
        With VAR_GraphData(1)
            Assert.True(.Analytical_NbPoints >= 40, "points of the fitted curve: " & .Analytical_NbPoints)
            Dim pts = VAR_EditPoints(1).Values_SI
            For k = firstPoint To N
                Dim j = Enumerable.Range(1, .Analytical_NbPoints).OrderBy(Function(i) Math.Abs(.Analytical_Value(1, i) - pts(1, k))).First()
                If Math.Abs(.Analytical_Value(1, j) - pts(1, k)) < 0.000001 Then
                    Assert.True(Math.Abs(.Analytical_Value(2, j) - pts(2, k)) <= tolerance * (1 + Math.Abs(pts(2, k))), "curve at X=" & pts(1, k) & ": " & .Analytical_Value(2, j) & " vs " & pts(2, k))
                End If
            Next
        End With
    End Sub

    <Theory>
    <InlineData("power", New Double() {1.5, 2}, New Double() {1, 1})>
    <InlineData("modified Power", New Double() {1.5, 2, 0.3, 1.2}, New Double() {1.2, 1.5, 0.2, 1})>
    <InlineData("LET", New Double() {2, 0.8, 2.5, 1.5}, New Double() {1, 1, 2, 2})>
    <InlineData("log(1-X/X)", New Double() {0.2, 2, 5}, New Double() {0.5, 1, 1})>
    <InlineData("bi-exponential", New Double() {1, 10, 0.3, 0.05, 0.5}, New Double() {2, 8, 0.5, 0.1, 0.3})>
    <InlineData("parabolic", New Double() {1, -2, 3}, New Double() {0, 0, 1})>
    <InlineData("modified hyperbolic", New Double() {-0.2, 1, 0.5, 1.5}, New Double() {-0.5, 0, 1, 1})>
    <InlineData("log(X^Beta)", New Double() {0.1, 0.9, 5, 1.5, 0.5}, New Double() {0.1, 0.9, 3, 1, 0.4})>
    <InlineData("modified Power CT", New Double() {1.5, 2, 0.3, 1.2}, New Double() {1.2, 1.5, 0.2, 1})>
    <InlineData("LET CT", New Double() {2, 0.8, 2.5, 1.5}, New Double() {1, 1, 2, 2})>
    <InlineData("Pc LET primary_drainage", New Double() {2, 1.5, 1.2, 100, 5}, New Double() {1.5, 1, 1, 80, 3})>
    <InlineData("Pc LET imbibition", New Double() {2, 1.5, 1.2, 100, -2, 1.5, 2, 1, -50}, New Double() {1.5, 1, 1, 80, -1, 1, 1, 1.5, -40}, False)>
    <InlineData("Pc LET secondary_drainage", New Double() {2, 1.5, 1.2, 100, 5, 1.5, 2, 1, -50}, New Double() {1.5, 1, 1, 80, 3, 1, 1, 1.5, -40}, False)>
    Public Sub FitRecoversItsModel(fit As String, truth As Double(), guess As Double(), Optional compareParams As Boolean = True)
        ' "X CT" is kind X fitted under the increasing and positive constraints; "Pc LET type" is Pc LET of that type.
        Dim kind = If(fit.EndsWith(" CT"), fit.Substring(0, fit.Length - 3), If(fit.StartsWith("Pc LET"), "Pc LET", fit))
        Ui(Sub()
               MakeData(kind, truth, Sub()
                                         VAR_Pc_LETFit(1).LET_Type = fit.Substring(fit.LastIndexOf(" ") + 1)
                                         VAR_ModPowerFit(1).CT_Constraints = fit.EndsWith(" CT") : VAR_ModPowerFit(1).CT_Increasing = True : VAR_ModPowerFit(1).CT_Positif = True
                                         VAR_LETFit(1).CT_Constraints = fit.EndsWith(" CT") : VAR_LETFit(1).CT_Increasing = True : VAR_LETFit(1).CT_Positif = True
                                         If kind = "log(X^Beta)" Then VAR_InfoProperties(1).LowerX_Values_SI = truth(0) : VAR_InfoProperties(1).LargerX_Values_SI = truth(1)
                                         SetParams(kind, truth, False)
                                     End Sub, If(kind = "log(X^Beta)", 0.15, 0), If(kind = "log(X^Beta)", 0.85, 2))
               SetParams(kind, guess, True)
               GEN_CalculFit_Fit()
               Dim got = Params(kind)
               For i = 0 To If(compareParams, truth.Length - 1, -1)
                   Assert.True(Math.Abs(got(i) - truth(i)) <= 0.001 * (1 + Math.Abs(truth(i))), fit & " parameter " & (i + 1) & ": " & got(i) & " vs " & truth(i))
               Next
               ' Pc LET fits only the points past X = 0.
               AssertCurveFits(0.001, If(kind = "Pc LET", 2, 1))
           End Sub)
    End Sub

    ' A first point typed in X and Y (Edit points, lower bound "value-value") is the first edit
    ' point; the data points before it are left out.
    <Fact>
    Public Sub TypedFirstPointIsTheFirstEditPoint()
        Ui(Sub()
               MakeData("parabolic", {3, -1, -0.5})
               With VAR_EditPoints(1)
                   .LowerX_Type = "value" : .LowerY_Type = "value"
                   .LowerX_Values_SI = 0.05 : .LowerY_Values_SI = 4
               End With
               Actualisation_EditPoints()
               With VAR_EditPoints(1)
                   Assert.Equal(N, .NbPoints)
                   Assert.Equal({0.05, 4.0}, {.Values_SI(1, 1), .Values_SI(2, 1)})
                   Assert.Equal(0.1, .Values_SI(1, 2), 9)
               End With
           End Sub)
    End Sub

    ' A held parameter keeps its value (even a wrong one) while the free ones fit the rest; a free
    ' parameter whose best value lies outside its bounds stops at the bound.
    <Fact>
    Public Sub HeldParametersStayAndBoundsHold()
        Ui(Sub()
               MakeData("power", {1.5, 2})
               SetParams("power", {1, 3}, True)
               VAR_PowerFit(1).YMax_Fit = False
               GEN_CalculFit_Fit()
               Assert.Equal(3.0, VAR_PowerFit(1).YMax_SI)
               Assert.NotEqual(1.0, VAR_PowerFit(1).Alpha_SI)

               MakeData("log(1-X/X)", {0.02, 2, 5})
               SetParams("log(1-X/X)", {0.5, 1, 1}, True)
               GEN_CalculFit_Fit()
               With VAR_LogXFit(1)
                   Assert.InRange(.Eps_SI, .Eps_Low, .Eps_Up)
                   Assert.InRange(.a_SI, 1 * .A_Low, 1 * .A_Up)
                   Assert.Equal(.Eps_Low, .Eps_SI, 6)
               End With
           End Sub)
    End Sub

    ' The power fit from its window: the typed starting values and the Calculate button fit graph 1
    ' and show the edit-points graph with the fitted curve. A negative a is kept as typed.
    <Fact>
    Public Sub PowerWindowCalculates()
        Ui(Sub()
               MakeData("power", {1.5, 2})
               Messages.Clear()
               Select_Initialisation_LISS()
               Dim home = Forms.frmTOOLS_LISS_Home
               home.cboFit_Type.SelectedIndex = home.cboFit_Type.Items.IndexOf("power")
               home.cmdFit.PerformClick()
               Dim f = Forms.frmGEN_Fit_Power
               Assert.True(f.Visible)
               f.txtAlpha_Initial.Text = "1.2" : f.txtYMax_Initial.Text = "1.5"
               f.checkAlpha_Fit.Checked = True : f.checkYMax_Fit.Checked = True
               f.cmdCalculate.PerformClick()
               Assert.Equal(1.5, VAR_PowerFit(1).Alpha_SI, 3)
               Assert.Equal(2.0, VAR_PowerFit(1).YMax_SI, 3)
               Assert.Equal("1.500", f.txtAlpha_Final.Text)
               Assert.True(frmVAR_Graph_EditPoints(1) IsNot Nothing AndAlso frmVAR_Graph_EditPoints(1).Visible)
               AssertCurveFits(0.001)
               Assert.Empty(Messages)
               f.txtYMax_Initial.Text = "-2" : f.checkYMax_Fit.Checked = False : f.cmdValidate.PerformClick()
               Assert.Equal(-2.0, VAR_PowerFit(1).YMax_Initial_SI)
               Assert.Equal("-2.000", f.txtYMax_Initial.Text)
               f.Close() : home.Close()
           End Sub)
    End Sub

    ' A fit window keeps the unit rule of the graphs, SI = factor * (value + shift): with Y factor
    ' 2 and shift 1, an Ymax of 3 typed in the modified power window is stored as 8 and shown again
    ' as 3. A fit window's refresh while no graph or another graph is current leaves the refresh flag down.
    <Fact>
    Public Sub FitWindowsKeepUnitsAndTheRefreshFlag()
        Ui(Sub()
               MakeData("modified Power", {1.5, 2, 0.3, 1.2})
               Select_Initialisation_LISS()
               Dim home = Forms.frmTOOLS_LISS_Home
               home.cboFit_Type.SelectedIndex = home.cboFit_Type.Items.IndexOf("modified Power")
               home.cmdFit.PerformClick()
               Dim f = Forms.frmGEN_Fit_ModPower
               VAR_InfoGraph_EditPoints(1).UnitYFactor = 2 : VAR_InfoGraph_EditPoints(1).UnitYshift = 1
               f.txtYMax_Initial.Text = "3"
               Indice = 1 : f.Validate_Renamed()
               Assert.Equal(8.0, VAR_ModPowerFit(1).YMax_Initial_SI, 9)
               Assert.Equal(3.0, Val(f.txtYMax_Initial.Text), 9)
               f.Close() : home.Close()
               For Each refresh As Action In {Sub() Forms.frmGEN_Fit_Splines.Actualise_Frames(), Sub() Forms.frmGEN_Fit_LogBeta.Actualise_Frames(), Sub() Forms.frmGEN_Fit_PcLET.Actualise_Frames()}
                   Indice = 0 : Navigation.Flag_ActualiseFrames = False
                   refresh()
                   Assert.False(Navigation.Flag_ActualiseFrames)
               Next
               Indice = 1
           End Sub)
    End Sub

    ' The parabolic window fits its own graph 1, even after another graph (dY/dLnX) was ticked:
    ' 3 - t - t^2 / 2 with t = X / 2 is 3 - X / 2 - X^2 / 8. Its Accept and Validate too act on
    ' graph 1 while dY/dLnX is current: with b2 held, the point at X = 1 dragged up by 1 in the
    ' point editor refits graph 1 as 3.048 - X / 2 - X^2 / 8, which the window shows.
    <Fact>
    Public Sub ParabolicWindowFitsItsOwnGraph()
        Ui(Sub()
               MakeData("parabolic", {3, -1, -0.5})
               Select_Initialisation_LISS()
               Dim home = Forms.frmTOOLS_LISS_Home
               home.cboFit_Type.SelectedIndex = home.cboFit_Type.Items.IndexOf("parabolic")
               home.cmdFit.PerformClick()
               Dim f = Forms.frmGEN_Fit_Parabole
               f.txtb0_Initial.Text = "1" : f.txtb1_Initial.Text = "0" : f.txtb2_Initial.Text = "0"
               f.checkb0_Fit.Checked = True : f.checkb1_Fit.Checked = True : f.checkb2_Fit.Checked = True
               Forms.frmGEN_Main.mnuDisplayGraph.PerformClick()
               Dim check_4 = Forms.frmTOOLS_LISS_GraphTable_Selection.check_4
               check_4.CheckState = Windows.Forms.CheckState.Checked
               f.cmdCalculate.PerformClick()
               Assert.Equal({"3.000", "-5.00E-01", "-1.25E-01"}, {f.txtb0_Final.Text, f.txtb1_Final.Text, f.txtb2_Final.Text})
               check_4.CheckState = Windows.Forms.CheckState.Unchecked
               f.cmdAccept.PerformClick()
               Assert.Equal({"3.000", "-5.00E-01", "-1.25E-01"}, {f.txtb0_Initial.Text, f.txtb1_Initial.Text, f.txtb2_Initial.Text})
               check_4.CheckState = Windows.Forms.CheckState.Checked
               f.checkb2_Fit.Checked = False : f.cmdValidate.PerformClick()
               home.cmdEditPoints.PerformClick() : Forms.frmGEN_EditPoints.cmdMove.PerformClick()
               Dim chart = frmVAR_Graph_EditPoints(1).TChart, x = chart.Axes.Bottom.CalcXPosValue(1)
               ChartTests.Mouse(chart, "Down", x, chart.Axes.Left.CalcYPosValue(2.375))
               ChartTests.Mouse(chart, "Move", x, chart.Axes.Left.CalcYPosValue(3.375))
               ChartTests.Mouse(chart, "Up", x, chart.Axes.Left.CalcYPosValue(3.375))
               Assert.Equal(3.048, Val(f.txtb0_Final.Text), 2)
               Assert.Equal({"-5.00E-01", "-1.25E-01"}, {f.txtb1_Final.Text, f.txtb2_Final.Text})
               Forms.frmGEN_EditPoints.Close() : f.Close() : home.Close()
           End Sub)
    End Sub

    ' A cubic B-spline reproduces a smooth decreasing curve under its default monotony constraint,
    ' and a given first value binds the curve there. A minimum away from the middle (at X = 0.5 of
    ' [0, 2]) keeps its slope signs on each side of it: the parabola 1 + (t - 0.25)^2 is reproduced.
    <Fact>
    Public Sub SplinesFitUnderConstraints()
        Ui(Sub()
               MakeData("parabolic", {3, -1, -0.5})
               VAR_InfoProperties(1).Analytical_Type = "splines"
               GEN_CalculFit_Fit()
               Assert.True(Navigation.Succes_SplinesFit)
               AssertCurveFits(0.001)
               With VAR_splinesfit(1)
                   .Check_FirstPoint_Value = True : .TypeFirstPoint = "value" : .FirstPoint_Value_Given = 3.2
               End With
               GEN_CalculFit_Fit()
               GEN_Calcul_GraphData_EditPoints()
               Assert.Equal(3.2, VAR_GraphData(1).Analytical_Value(2, 1), 4)
               For i = 2 To VAR_GraphData(1).Analytical_NbPoints
                   Assert.True(VAR_GraphData(1).Analytical_Value(2, i) <= VAR_GraphData(1).Analytical_Value(2, i - 1) + 0.000001, "decreasing at " & i)
               Next
               MakeData("parabolic", {1.0625, -0.5, 1})
               VAR_InfoProperties(1).Analytical_Type = "splines"
               GEN_CalculFit_Fit()
               With VAR_splinesfit(1)
                   .TypeContrainte = "minimum" : .MinMax_X_Given = 0.5 : .MinMax_Y_Given = 1
               End With
               GEN_CalculFit_Fit()
               AssertCurveFits(0.001)
           End Sub)
    End Sub

    ' Each interpolation runs through every point and follows the smooth curve between them.
    <Theory>
    <InlineData("Splines Interpolation")>
    <InlineData("Akima Interpolation")>
    <InlineData("Hermite Interpolation")>
    Public Sub InterpolationPassesThroughThePoints(kind As String)
        Ui(Sub()
               MakeData("parabolic", {3, -1, -0.5})
               VAR_InfoProperties(1).Analytical_Type = kind
               GEN_CalculFit_Fit()
               AssertCurveFits(0.000001)
               Dim y As Double, ok As Boolean
               Calcul_Analytical(0.525, y, ok)
               Assert.True(ok)
               Assert.Equal(3 - 0.525 - 0.5 * 0.525 * 0.525, y, 2)
           End Sub)
    End Sub

    ' The Klinkenberg fit of steady-state gas permeability: Y = MuQ / K * Pm / (Pm + b) in the
    ' adimensional variables gives back K infinite and b; the held offset and beta stay at 0.
    <Fact>
    Public Sub KlinkenbergGivesKAndB()
        Ui(Sub()
               LogIn()
               Sample.Porosity_SI = 0.2
               With PERM_Misc.Permeability
                   .Number_Of_Points = 8
                   .Calcul_P_Ref = 100000.0 : .Calcul_K_Ref = 1.0E-13
                   ReDim .Calcul_Y_Adim(8), .Calcul_MuQ_Adim(8), .Calcul_Pm_Adim(8), .Calcul_Patm_Adim(8), .Calcul_Reynolds(8)
                   For i = 1 To 8
                       .Calcul_MuQ_Adim(i) = i / 8.0
                       .Calcul_Pm_Adim(i) = 0.25 * i : .Calcul_Patm_Adim(i) = 1
                       Dim pm = .Calcul_Pm_Adim(i) + .Calcul_Patm_Adim(i)
                       .Calcul_Y_Adim(i) = .Calcul_MuQ_Adim(i) / 0.5 * pm / (pm + 0.3)
                   Next
                   .K_Initial_SI = 1.0E-13 : .b_Initial_SI = 10000.0 : .Offset_Initial_SI = 0 : .beta_Initial_SI = 0
                   .K_Fit = True : .b_Fit = True : .Offset_Fit = False : .beta_Fit = False
               End With
               PERM_Gestion_Fit.GEN_CalculFit_Permeability()
               With PERM_Misc.Permeability
                   Assert.InRange(.K_SI, 4.99E-14, 5.01E-14)
                   Assert.InRange(.b_SI, 29900.0, 30100.0)
                   Assert.Equal(0.0, .Offset_SI)
                   Assert.Equal(0.0, .beta_SI)
               End With
           End Sub)
    End Sub
End Class
