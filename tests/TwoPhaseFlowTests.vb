Imports System.IO
Imports System.Windows.Forms
Imports QUARIDOR

' Two Phase Flow as frmGEN_Home's button opens it: a 5 cm plug, a water flood of 2 min at 60 cm3/h, Corey Kr, no Pc.
Public Class TwoPhaseFlowTests
    Implements IDisposable

    ' Each test leaves no TPF window behind.
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub() CloseTPFForms())
    End Sub

    Private Shared Sub CloseTPFForms()
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name Like "frm[TC][PE]*" OrElse x.GetType().Name Like "frmRELPERM*" OrElse x.GetType().Name = "frmGEN_Graph_XY").Reverse().ToList()
            f.Close()
        Next
        Navigation.Flag_Initialization = False
    End Sub
    Private Shared Function OpenTPF(Optional eor As Boolean = False) As frmTPF_Home
        LogIn()
        Dim home As frmTPF_Home = Nothing
        Ui(Sub()
               CloseTPFForms()
               Forms.frmGEN_Main.Show()
               TPF_CleanUp() ' the last project's TPF settings cleared, as File > New does
               Forms.frmGEN_Home.Show()
               If eor Then Forms.frmGEN_Home.cmdTPF_EOR.PerformClick() Else Forms.frmGEN_Home.cmdTPF.PerformClick()
               home = Application.OpenForms.OfType(Of frmTPF_Home)().Last()
               home.cmdSampleFluids.PerformClick()
               With Forms.frmTPF_SampleFluids
                   .txtSampleLength.Text = "5" : .txtSampleDiameter.Text = "3.8" : ._txtSamplePorosity_0.Text = "0.2" : ._txtSamplePermeability_0.Text = "100"
                   .txtRefFluidViscosity.Text = "1" : .txtNonRefFluidViscosity.Text = "2" : .txtRefFluidDensity.Text = "1" : .txtNonRefFluidDensity.Text = "0.8"
                   .Validate_Renamed()
               End With
               home.cmdExper_BlocTimes.PerformClick()
               With Forms.frmTPF_Exper_BlocTimes
                   .flextable.Item(0, 0).Value = "20" : .flextable.Item(1, 0).Value = "60"
                   .Validate_Renamed()
               End With
               home.cmdKr.PerformClick()
               Forms.frmTPF_Kr_Home.cmdCorey.PerformClick()
               Forms.frmTPF_Kr_Home.Close()
               home.cmdPc.PerformClick()
               Forms.frmTPF_Pc_Home.cmdNul.PerformClick()
               Forms.frmTPF_Pc_Home.Close()
           End Sub)
        Return home
    End Function

    ' Runs the simulation with the solver at this place of the expert list, as Shift+Simulation offers it.
    Private Shared Sub Simulate(home As frmTPF_Home, solver As Integer, Optional eor As Boolean = False)
        Ui(Sub()
               Navigation.Flag_KeyShift = 1
               home.cmdSimul.PerformClick()
               Forms.frmTPF_Numerical_Expert.txtNb_maille.Text = "10"
               Forms.frmTPF_Numerical_Expert.cboSolverType.SelectedIndex = solver
               If eor Then Forms.frmTPF_Simulation.check_EOR_BT.CheckState = CheckState.Checked
               Forms.frmTPF_Simulation.cmdNum_Simul.PerformClick()
           End Sub)
    End Sub

    <Fact>
    Public Sub ExperimentSetUpAndSchematic()
        Dim home = OpenTPF()
        Ui(Sub()
               Assert.Equal("KrUSS", TPF_flow.ExperimentType, ignoreCase:=True)
               Assert.Equal(1200, TPF_flow.BlocTime_1_SI(1), 6)
               Assert.Equal(60 / 3600 * 0.000001, TPF_flow.BlocTime_2_SI(1), 12)
               Assert.Equal(Math.PI * 0.019 ^ 2 * 0.05 * 0.2, Sample.PoreVolume_SI, 9)
               home.cmdExper_type.PerformClick()
               Assert.Same(Forms.frmTPF_Exper_images_Kr.PictBoxKr.Image, Forms.frmTPF_Exper_Type.pictAffichage.Image)
               ' A porous plate length that is not a number is refused with the message.
               With Forms.frmTPF_Exper_Type
                   ._optionExperimentType_8.PerformClick()
                   Messages.Clear()
                   ._txtPorousPlate_L_0.Text = "x"
                   .cmdValidate.PerformClick()
                   Assert.Contains("error: non numeric data", Messages)
               End With
           End Sub)
    End Sub

    <Fact>
    Public Sub KrCoreyAndNoPc()
        Dim home = OpenTPF()
        Ui(Sub()
               Assert.Equal("power", RelPerm.Type)
               Assert.Equal("linear", VAR_InfoProperties(1).Analytical_Type) ' (Pc = 0 kept as its window closed)
               Dim kr As Double, ok As Boolean
               Indice = 2 : Calcul_Analytical(0.5, kr, ok)
               Assert.True(ok)
               Assert.InRange(kr, 0.0, 1.0)
               ' An emptied Sw min or exponent box is refused with a message; the stored values stay.
               Messages.Clear()
               Dim low = VAR_InfoProperties(2).LowerX_Values_SI, alpha = VAR_PowerFit(2).Alpha_SI
               home.cmdKr.PerformClick()
               With Forms.frmTPF_Kr_Home
                   Dim was = .txtEndPoints_SatMin.Text
                   Type(.txtEndPoints_SatMin, "")
                   Type(.txtEndPoints_SatMin, was) : Type(.txtCoreyRefFluid_Alpha, "")
               End With
               Assert.Equal({"error : nonnumeric or missing data", "error : nonnumeric or missing data"}, Messages)
               Assert.Equal(low, VAR_InfoProperties(2).LowerX_Values_SI)
               Assert.Equal(alpha, VAR_PowerFit(2).Alpha_SI)
           End Sub)
    End Sub

    ' A water flood of the homogeneous plug with each solver: production, pressure drop, and volume in = volume out.
    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    <InlineData(2)>
    <InlineData(3)>
    Public Sub DirectSimulationEachSolver(solver As Integer)
        Dim home = OpenTPF()
        Messages.Clear()
        Simulate(home, solver)
        Ui(Sub()
               Assert.Equal({"impes_incomp", "semiimpl_incomp", "fully_implicit_incomp", "fully_implicit"}(solver), TPF_Numerical.Solver)
               Assert.Empty(Messages)
               With TPF_Simul
                   Dim n = .Result_NbPoints_Acquis
                   Assert.True(n > 1)
                   Assert.True(.Result_vs_Time(9, n) > 0)
                   Assert.Equal(0.00002, .Result_vs_Time(15, n), 8)
                   Assert.Equal(.Result_vs_Time(15, n), .Result_vs_Time(12, n), 8)
                   Assert.True(.Result_vs_Time(11, n) > 0)
                   Assert.True(.Tab_Profil(TPF_Var.Sat, 1) > .Tab_Profil(TPF_Var.Sat, .Nb_Mailles))
               End With
               ' An emptied box is refused with a message and refilled from the stored set.
               Type(Forms.frmTPF_Numerical_Expert.txtNb_maille, "")
               Assert.Contains(Messages, Function(m) m.StartsWith("Invalid numerical value"))
               Assert.Equal(Format(TPF_Numerical.Nb_Maille, "0"), Forms.frmTPF_Numerical_Expert.txtNb_maille.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub SaveAndReopenProject()
        Dim home = OpenTPF()
        Dim file = Path.Combine(Path.GetTempPath(), "tpf_" & Guid.NewGuid().ToString("N") & ".cydx")
        Ui(Sub()
               GEN_Info.NomProjet = file
               Select_Save()
               Assert.True(IO.File.Exists(file))
               TPF_flow.BlocTime_2_SI(1) = 0 : TPF_flow.BlocTime_Nb = 0 : Sample.Length_SI = 0 : RelPerm.Type = ""
               GEN_Info.NomProjet = file
               Select_Open()
               Assert.Equal(1, TPF_flow.BlocTime_Nb)
               Assert.Equal(60 / 3600 * 0.000001, TPF_flow.BlocTime_2_SI(1), 12)
               Assert.Equal(0.05, Sample.Length_SI, 6)
               Assert.Equal("power", RelPerm.Type)
           End Sub)
        ' Eleven time blocks and multi-step splines on curves 5 and 15: step 11 of curve 5 and step 1 of curve 15
        ' each come back as saved (their coefficient 1 is 100 x curve + step).
        Ui(Sub()
               home.cmdExper_BlocTimes.PerformClick()
               With Forms.frmTPF_Exper_BlocTimes
                   .txtNbBlockTimes.Value = 11
                   For r = 0 To 10 : .flextable.Item(0, r).Value = "20" : .flextable.Item(1, r).Value = "60" : Next
                   .Validate_Renamed()
               End With
               ReDim VAR_splines_Multi(GEN_IndexMax, 11)
               For Each c In {5, 15}
                   VAR_InfoProperties(c).Analytical_Type = "Splines Multi-Step"
                   For s = 1 To 11
                       VAR_splines_Multi(c, s).NbNoeuds = 2 : VAR_splines_Multi(c, s).XNoeuds = {0.0, 0.0, 1.0}
                       VAR_splines_Multi(c, s).NbCoef = 2 : VAR_splines_Multi(c, s).Coef = {0.0, 100 * c + s, 1.0}
                   Next
               Next
               GEN_Info.NomProjet = file
               Select_Save()
               ReDim VAR_splines_Multi(GEN_IndexMax, 11)
               GEN_Info.NomProjet = file
               Select_Open()
               Assert.Equal(511, VAR_splines_Multi(5, 11).Coef(1))
               Assert.Equal(1501, VAR_splines_Multi(15, 1).Coef(1))
           End Sub)
        IO.File.Delete(file)
    End Sub

    ' History matching on data the program's own simulation made with Corey alpha 2: the Kr window moves the
    ' water alpha to 3, the optimisation window fits it back on the oil production points and Accept keeps it.
    Private Shared Sub PrepareHistoryMatch(home As frmTPF_Home, optimiser As Integer)
        Simulate(home, 2)
        Ui(Sub()
               With TPF_Simul
                   Dim n = .Result_NbPoints_Acquis
                   VAR_DataPoints(11).NbPoints = n
                   ReDim VAR_DataPoints(11).Values_SI(3, n)
                   For i = 1 To n
                       VAR_DataPoints(11).Values_SI(1, i) = .Result_Time(i) : VAR_DataPoints(11).Values_SI(2, i) = .Result_vs_Time(11, i) : VAR_DataPoints(11).Values_SI(3, i) = i
                   Next
                   Indice = 11 : GEN_DataPoints_to_EditPoints()
               End With
               Forms.frmTPF_Simulation.Close()
               Forms.frmTPF_Numerical_Expert.Close()
               home.cmdKr.PerformClick()
               Forms.frmTPF_Kr_Home.txtCoreyRefFluid_Alpha.Text = "3"
               Forms.frmTPF_Kr_Home.Validate_Renamed()
               Forms.frmTPF_Kr_Home.Close()
               Navigation.Flag_KeyShift = 1
               home.cmdOptim.PerformClick()
               Forms.frmTPF_Optim_Param.cboSolverType.SelectedIndex = optimiser
               Forms.frmTPF_Optim_Home.cmdKr.PerformClick()
               Forms.frmTPF_Optim_Kr.checkRef_Power_Alpha_Fit.CheckState = CheckState.Checked
               Forms.frmTPF_Optim_Home.cmdObjective.PerformClick()
               Forms.frmTPF_Optim_Objective.checkData(2).CheckState = CheckState.Checked
               Forms.frmTPF_Optim_Objective.checkData_Points(2).CheckState = CheckState.Checked
           End Sub)
    End Sub

    <Theory>
    <InlineData(0, "NCONF")>
    <InlineData(1, "BCNLS")>
    Public Sub HistoryMatchingFitsBackAndAccepts(optimiser As Integer, solver As String)
        PrepareHistoryMatch(OpenTPF(), optimiser)
        Ui(Sub()
               Assert.Equal(solver, TPF_Optim.Solver)
               Assert.Equal(3, TPF_Optim.Ref_Power_Alpha_Initial_SI)
               Forms.frmTPF_Optim_Home.cmdRunFit.PerformClick()
               Assert.Equal(2, TPF_Optim.Ref_Power_Alpha_Final_SI, 2)
               Assert.Equal(3, TPF_Optim.Ref_Power_Alpha_Initial_SI)
               Forms.frmTPF_Optim_Home.cmdAccept.PerformClick()
               Assert.Equal(TPF_Optim.Ref_Power_Alpha_Final_SI, TPF_Optim.Ref_Power_Alpha_Initial_SI)
               ' Leaving an unchanged box keeps the defaults ticked; a start that is no number is refused with a message.
               Forms.frmTPF_Optim_Param.checkDefault.CheckState = CheckState.Checked
               Type(Forms.frmTPF_Optim_Param.txtMaxIter, Forms.frmTPF_Optim_Param.txtMaxIter.Text)
               Assert.True(TPF_Optim.Parameters_default)
               Messages.Clear()
               With Forms.frmTPF_Optim_Kr
                   Dim was = .txtRef_Power_Alpha_Initial.Text
                   Type(.txtRef_Power_Alpha_Initial, "x")
                   .txtRef_Power_Alpha_Initial.Text = was
               End With
               Assert.Equal({"Please enter a numeric value in every field."}, Messages)
               Assert.Equal(TPF_Optim.Ref_Power_Alpha_Final_SI, TPF_Optim.Ref_Power_Alpha_Initial_SI)
           End Sub)
    End Sub

    ' NCONF on three parameters at once: the water and oil Corey exponents and the water Kr max, fitted on the oil
    ' production and the pressure drop of a flood (long narrow valleys), from starts on either side: from 1.6 / 2.8 /
    ' 0.6 on a flood made with 2.5 / 1.8 / 0.35; on a second flood made with 3.0 / 2.2 / 0.5, Sw 0.22-0.72 and kro max
    ' 0.8, taken every third point, whose objective has its minimum at 3.06-3.08 / 2.194-2.195 / 0.5045-0.506, where
    ' BCNLS ends from either side (8e-7 there against 4e-6 at the flood's values).
    <Theory>
    <InlineData("2.5 1.8 0.35", "", 1, "1.6 2.8 0.6", "2.5 1.8 0.35")>
    <InlineData("3.0 2.2 0.5", "0.22 0.72 0.8", 3, "1.8 3.4 0.8", "3.07 2.195 0.505")>
    <InlineData("3.0 2.2 0.5", "0.22 0.72 0.8", 3, "4.2 1.5 0.3", "3.07 2.195 0.505")>
    Public Sub HistoryMatchingThreeParametersNconf(flood As String, ends As String, every As Integer, start As String, minimum As String)
        Dim home = OpenTPF()
        Dim setKr = Sub(values As String)
                        Dim v = values.Split(" "c), e = ends.Split(" "c)
                        home.cmdKr.PerformClick()
                        With Forms.frmTPF_Kr_Home
                            .txtCoreyRefFluid_Alpha.Text = v(0) : .txtCoreyNonRefFluid_Alpha.Text = v(1) : .txtEndPoints_RefFluid_KrMax.Text = v(2)
                            If ends <> "" Then .txtEndPoints_SatMin.Text = e(0) : .txtEndPoints_SatMax.Text = e(1) : .txtEndPoints_NonRefFluid_KrMax.Text = e(2)
                            .Validate_Renamed() : .Close()
                        End With
                    End Sub
        Ui(Sub()
               setKr(flood)
               If ends <> "" Then ' (the flood starts at the Kr window's Sw min, and the simulation takes its Sw range)
                   home.cmdExper_type.PerformClick() : Forms.frmTPF_Exper_Type.txtSatInit.Text = ends.Split(" "c)(0) : Forms.frmTPF_Exper_Type.cmdValidate.PerformClick()
                   home.cmdSimul.PerformClick() : Forms.frmTPF_Simulation.cboEndPoints_Type.Text = "from Kr"
               End If
           End Sub)
        Simulate(home, 2)
        Ui(Sub()
               For Each t In {9, 11}
                   With VAR_DataPoints(t)
                       .NbPoints = (TPF_Simul.Result_NbPoints_Acquis + every - 1) \ every : ReDim .Values_SI(3, .NbPoints)
                       For i = 1 To .NbPoints
                           Dim k = 1 + (i - 1) * every
                           .Values_SI(1, i) = TPF_Simul.Result_Time(k) : .Values_SI(2, i) = TPF_Simul.Result_vs_Time(t, k) : .Values_SI(3, i) = 1
                       Next
                   End With
                   Indice = t : GEN_DataPoints_to_EditPoints()
               Next
               Forms.frmTPF_Simulation.Close() : Forms.frmTPF_Numerical_Expert.Close()
               setKr(start)
               Navigation.Flag_KeyShift = 1
               home.cmdOptim.PerformClick()
               Forms.frmTPF_Optim_Param.cboSolverType.SelectedIndex = 0
               Forms.frmTPF_Optim_Home.cmdKr.PerformClick()
               With Forms.frmTPF_Optim_Kr
                   .checkRef_Power_Alpha_Fit.CheckState = CheckState.Checked : .checkNonRef_Power_Alpha_Fit.CheckState = CheckState.Checked : .checkRef_KrMax_Fit.CheckState = CheckState.Checked
               End With
               Forms.frmTPF_Optim_Home.cmdObjective.PerformClick()
               For Each k In {0, 2} ' (tables 9 and 11)
                   Forms.frmTPF_Optim_Objective.checkData(k).CheckState = CheckState.Checked
                   Forms.frmTPF_Optim_Objective.checkData_Points(k).CheckState = CheckState.Checked
               Next
               Forms.frmTPF_Optim_Home.cmdRunFit.PerformClick()
               Assert.Equal("NCONF", TPF_Optim.Solver)
               Dim m = minimum.Split(" "c)
               Assert.Equal(CDbl(m(0)), TPF_Optim.Ref_Power_Alpha_Final_SI, 0.05)
               Assert.Equal(CDbl(m(1)), TPF_Optim.NonRef_Power_Alpha_Final_SI, 0.005)
               Assert.Equal(CDbl(m(2)), TPF_Optim.Ref_KrMax_Final_SI, 0.005)
           End Sub)
    End Sub

    ' A flood in three blocks (5, 1 and 14 min), fitted on the last block only, on a reference saturation profile
    ' measured at 10 min, one point 0.1 above and one 0.1 below the simulated profile: the residual vector carries
    ' the sum of the squared deviations (0.02), twice the cost.
    <Fact>
    Public Sub ProfileResidualSumsSquaredDeviations()
        Dim home = OpenTPF()
        Ui(Sub()
               With Forms.frmTPF_Exper_BlocTimes
                   .txtNbBlockTimes.Value = 3
                   For r = 0 To 2
                       .flextable.Item(0, r).Value = {"5", "1", "14"}(r) : .flextable.Item(1, r).Value = "60"
                   Next
                   .Validate_Renamed()
               End With
           End Sub)
        Simulate(home, 2)
        Ui(Sub()
               Assert.Equal(3, TPF_flow.BlocTime_Nb)
               TPF_Optim.Optim_On_All_BT = False : ReDim TPF_Optim.Optim_On_BT(3) : TPF_Optim.Optim_On_BT(3) = True
               With TPF_Simul
                   Dim t = .Result_Time(Enumerable.Range(1, .Result_NbPoints_Acquis).First(Function(i) .Result_Time(i) >= 600))
                   Dim w = Enumerable.Range(1, .Result_NbPoints_Acquis).First(Function(i) Math.Abs(.Result_Time(i) - t) < 1)
                   .Temps_Nb_Total = 1 : ReDim .Optim_Temps_SI(1) : .Optim_Temps_SI(1) = t
                   ReDim .Optim_RefSaturationProfils_SI(2, 1) : ReDim .Optim_RefSaturationProfils_Codes(2, 1)
                   VAR_DataPoints(36).NbPoints = 2 : ReDim VAR_DataPoints(36).Values_Profils_X(2, 1)
                   For y = 1 To 2 ' (on the positions of results 3 and 8)
                       VAR_DataPoints(36).Values_Profils_X(y, 1) = .Result_Space(5 * y - 2)
                       .Optim_RefSaturationProfils_SI(y, 1) = .Result_SatProfRef(5 * y - 2, w) + If(y = 1, 0.1, -0.1)
                       .Optim_RefSaturationProfils_Codes(y, 1) = True
                   Next
               End With
               For k = 0 To TPF_Simul.Optim_Data_Dim : TPF_Optim.Fit_Data(k) = False : Next
               TPF_Optim.Fit_RefSaturationProfils = True : TPF_Optim.Weight_RefSaturationProfils = 1
               Dim F(1) As Double, cost As Double
               Optim_Calcul_Vecteur_F(F, True)
               Dim total = TPF_Optim.Error_Total_SI
               Optim_Calcul_Fonction_Cout(cost)
               VAR_DataPoints(36).NbPoints = 0
               ' Pc profiles (graph 35) have no time list: on a pore-volume axis their curves get no time labels.
               With VAR_DataPoints(35)
                   .NbPoints = 2 : .NbProfils = 2 : ReDim .Values_Profils_X(2, 2) : ReDim .Values_Profils_Y(2, 2) : ReDim .Values_Profils_Code(2, 2)
               End With
               VAR_DataPoints(3).NbPoints = 2 : ReDim VAR_DataPoints(3).Values_SI(3, 2) : VAR_DataPoints(3).Values_SI(2, 1) = 0.5 ' (2 Kr points)
               VAR_InfoGraph_XY(35).UnitX = "adim (PoreVol)" : Indice = 35 : TPF_Calcul_GraphData_XY()
               VAR_DataPoints(35).NbPoints = 0 : VAR_DataPoints(3).NbPoints = 0
               Assert.Equal(0.0, GEN_GraphData_prov.EditPoints_Value(2, 1))
               Assert.Equal(0.02, F(1) ^ 2, 9)
               Assert.Equal(0.02, total, 9)
               Assert.Equal(2 * cost, total, 9)
           End Sub)
    End Sub

    ' Stop, pressed while the fit runs, ends it before it reaches the known alpha.
    <Fact>
    Public Sub HistoryMatchingStop()
        PrepareHistoryMatch(OpenTPF(), 0)
        Ui(Sub()
               Dim t As New Timer With {.Interval = 200}
               AddHandler t.Tick, Sub()
                                      t.Stop()
                                      Forms.frmTPF_Optim_Home.cmdStop.PerformClick()
                                  End Sub
               t.Start()
               Forms.frmTPF_Optim_Home.cmdRunFit.PerformClick()
               Assert.True(Navigation.Flag_OptimStop)
               Assert.True(TPF_Optim.Ref_Power_Alpha_Final_SI > 2.1)
           End Sub)
    End Sub
    ' Steady-state Kr from the KrSS table (pressure drop in bar): Darcy's law for each fluid.
    <Fact>
    Public Sub SteadyStateKrFromTable()
        Dim home = OpenTPF()
        Ui(Sub()
               home.cmdExper_type.PerformClick()
               Forms.frmTPF_Exper_Type._optionExperimentType_1.PerformClick()
               Assert.Equal("KrSS", TPF_flow.ExperimentType)
               home.cmdAnalytical_RelPerm.PerformClick()
               With Forms.frmRELPERM_KrSS_Analytical
                   .optionSat_Sat.Checked = True
                   For r = 0 To 2
                       .flextable.Item(0, r).Value = CStr(0.1 * (3 - r)) : .flextable.Item(1, r).Value = CStr(0.1 * (r + 1)) : .flextable.Item(2, r).Value = "1" : .flextable.Item(3, r).Value = CStr(0.3 + 0.2 * r)
                   Next
                   .cmdCalculate_Kr.PerformClick()
               End With
               Dim darcy = 0.05 / (Math.PI * 0.019 ^ 2 * 100 * 9.869233E-16 * 100000.0)
               Assert.Equal(3, VAR_DataPoints(2).NbPoints)
               For r = 1 To 3
                   Assert.Equal(0.1 + 0.2 * r, VAR_DataPoints(2).Values_SI(1, r), 9)
                   Assert.Equal(KrSS.Values_Rate_SI(1, r) * darcy * 0.001, VAR_DataPoints(2).Values_SI(2, r), 6)
                   Assert.Equal(KrSS.Values_Rate_SI(2, r) * darcy * 0.002, VAR_DataPoints(3).Values_SI(2, r), 6)
               Next
               ' Effluent volumes (cm3) give the saturation by material balance from the initial one (imbibition);
               ' a blank initial saturation is taken as 0.
               With Forms.frmRELPERM_KrSS_Analytical
                   .optionSat_Volume.Checked = True : .optionImbibition.Checked = True
                   .txtSatInit.Text = "0.2"
                   For r = 0 To 2
                       .flextable.Item(3, r).Value = CStr(r + 1)
                   Next
                   .cmdCalculate_Kr.PerformClick()
                   For r = 1 To 3
                       Assert.Equal(0.2 + r * 0.000001 / Sample.PoreVolume_SI, VAR_DataPoints(2).Values_SI(1, r), 9)
                   Next
                   .txtSatInit.Text = ""
                   .cmdValidate.PerformClick()
                   Assert.Equal(0, TPF_flow.SatInit_SI)
               End With
           End Sub)
    End Sub
    ' The Kr window's modified Corey, LET and points models and the Pc window's LogBeta (no threshold with the
    ' crossover from So or from the Amott index, threshold at Smax), each checked against its formula.
    <Fact>
    Public Sub KrAndPcModelsDrawnOnTheirGraphs()
        Dim home = OpenTPF()
        Messages.Clear()
        Ui(Sub() Forms.frmTPF_SampleFluids.Close()) ' (closed with the sample as it is, before the Pc changes)
        Ui(Sub()
               Dim curve = Function(i As Integer, x As Double) As Double
                               Dim y As Double, ok As Boolean
                               Indice = i : Calcul_Analytical(x, y, ok)
                               Assert.True(ok, "curve " & i & " at " & x)
                               Return y
                           End Function
               home.cmdKr.PerformClick()
               With Forms.frmTPF_Kr_Home
                   .cmdModCorey.PerformClick()
                   .txtEndPoints_RefFluid_KrMax.Text = "0.5" : .txtModCorey_RefFluid_Alpha.Text = "2" : .txtModCorey_RefFluid_H.Text = "0.2" : .txtModCorey_RefFluid_V.Text = "1.5"
                   .cmdCalculate.PerformClick()
                   Dim k2 = 2 * 2 * (1 - 0.2) - 1.5 + 0.2, k1 = 1.5 - 0.2 - k2
                   Assert.Equal(0.5 * (k1 / 4 * 0.3 ^ 4 + k2 / 2 * 0.3 ^ 2 + 0.2 * 0.3), curve(2, 0.3), 9)
                   Assert.Equal(0.5, curve(2, 1), 9)
                   ' The Kr graph's curve of the reference fluid ends at its Kr max.
                   With VAR_GraphData_Ref(4)
                       Assert.Equal(500, .Analytical_NbPoints)
                       Assert.Equal(0.5, .Analytical_Value(2, 500), 9)
                   End With
                   .cmdLET.PerformClick()
                   .txtEndPoints_RefFluid_KrMax.Text = "0.5" : .txtLET_RefFLuid_L.Text = "2" : .txtLET_RefFLuid_E.Text = "3" : .txtLET_RefFLuid_T.Text = "1.5"
                   .cmdCalculate.PerformClick()
                   Assert.Equal(0.5 * 0.3 ^ 2 / (0.3 ^ 2 + 3 * 0.7 ^ 1.5), curve(2, 0.3), 9)
                   ' The data-points frame shows once the preferences ask for all options.
                   Dim title = QUARIDOR.My.MyProject.Application.Info.Title
                   SaveSetting(title, "Settings_v8", "ShowingLessOption", "False")
                   .Actualise_Frames()
                   .cmdDatapoints.PerformClick()
                   SaveSetting(title, "Settings_v8", "ShowingLessOption", "True")
               End With
               Assert.Equal("points", RelPerm.Type)
               With VAR_DataPoints(2)
                   .NbPoints = 3 : ReDim .Values_SI(3, 3)
                   For i = 1 To 3
                       .Values_SI(1, i) = 0.2 + 0.3 * (i - 1) : .Values_SI(2, i) = 0.3 * (i - 1) : .Values_SI(3, i) = 1
                   Next
               End With
               Indice = 2 : GEN_DataPoints_to_EditPoints()
               Forms.frmTPF_DataPoints.cboFit_Type.Text = "linear"
               Forms.frmTPF_DataPoints.cmdFit.PerformClick()
               Assert.Equal(0.45, curve(2, 0.75), 6)
               Forms.frmTPF_Kr_Home.Close() ' (Mono validates its hidden end-point boxes: the points' range stays)
               Assert.Equal(0.2, VAR_InfoProperties(2).LowerX_Values_SI, 9)
               home.cmdPc.PerformClick()
               With Forms.frmTPF_Pc_Home
                   .cmdLogBeta.PerformClick()
                   .txtSatMin.Text = "0.2" : .txtSatMax.Text = "0.8" : .cboLogbeta_Pressure_U.Text = "bar"
                   .txtLogBeta_Po.Text = "0.1" : .txtLogBeta_beta.Text = "1" : .txtLogBeta_So.Text = "0.5"
                   .cmdValidate_LogBeta.PerformClick()
                   ' Po (1 - 0.5^b) / 2b (ln((1 - S^b) / S^b) - ln((1 - So^b) / So^b)) with S normalised on [0.2, 0.8].
                   Assert.Equal(10000 * 0.25 * Math.Log(3), curve(1, 0.25), 6)
                   Assert.Equal(0, curve(1, 0.5), 6)
                   ._optCrossOver_1.Checked = True
                   .txtLogBeta_Amott.Text = "0.25"
                   .cmdValidate_LogBeta.PerformClick()
                   Dim so = If(TPF_flow.DisplacementType = "imbibition", 0.35, 0.65)
                   Assert.Equal(so, CapPressure.LogBeta_So_SI, 9)
                   Assert.Equal(0, curve(1, (so - 0.2) / 0.6), 6)
                   .optionLogBeta_Threshold_SMax.Checked = True
                   .txtLogBeta_Po.Text = "0.1" : .txtLogBeta_Pt.Text = "0.05"
                   .cmdValidate_LogBeta.PerformClick()
                   Assert.Equal(5000 - 10000 * Math.Log(0.4), curve(1, 0.4), 6)
               End With
           End Sub)
        Assert.Empty(Messages)
    End Sub
    ' A Pc fitted on data points stays as the Pc window closes (Mono validates its hidden log(X^beta) boxes then);
    ' the sample window then closes with the edit-points graph open.
    <Fact>
    Public Sub PcFittedOnPointsKeptAsItsWindowCloses()
        Dim home = OpenTPF()
        Ui(Sub()
               Dim title = QUARIDOR.My.MyProject.Application.Info.Title
               SaveSetting(title, "Settings_v8", "ShowingLessOption", "False")
               home.cmdPc.PerformClick()
               Forms.frmTPF_Pc_Home.cmdDatapoints.PerformClick()
               SaveSetting(title, "Settings_v8", "ShowingLessOption", "True")
               With VAR_DataPoints(1)
                   .NbPoints = 3 : ReDim .Values_SI(3, 3)
                   For i = 1 To 3
                       .Values_SI(1, i) = 0.2 + 0.3 * (i - 1) : .Values_SI(2, i) = 2000 - 1000 * i : .Values_SI(3, i) = 1
                   Next
               End With
               Indice = 1 : GEN_DataPoints_to_EditPoints()
               Forms.frmTPF_DataPoints.cboFit_Type.Text = "linear"
               Forms.frmTPF_DataPoints.cmdFit.PerformClick()
               Forms.frmTPF_Pc_Home.Close()
               Dim y As Double, ok As Boolean
               Indice = 1 : Calcul_Analytical(0.5, y, ok)
               Assert.Equal("linear", VAR_InfoProperties(1).Analytical_Type)
               Assert.Equal(0, y, 6)
               Forms.frmTPF_SampleFluids.Close() ' (with the edit-points graph open)
               Assert.Equal(0.05, Sample.Length_SI, 9)
           End Sub)
    End Sub
    ' The ASCII report of a simulated flood through the report's save dialog (answered by a timer with the
    ' name it proposes in the project folder): sample, fluids, Kr model, block times and the simulated curves.
    <Fact>
    Public Sub AsciiReport()
        Dim home = OpenTPF()
        Simulate(home, 2)
        Dim dir = Path.Combine(Path.GetTempPath(), "tpf_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Ui(Sub()
               GEN_Info.Dir_Cyd = dir & Path.DirectorySeparatorChar : GEN_Info.FileReport = "report.txt"
               Dim t As New Timer With {.Interval = 300}
               AddHandler t.Tick, Sub()
                                      Dim dlg = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.AcceptButton IsNot Nothing AndAlso f.GetType().FullName.Contains("Dialog"))
                                      If dlg IsNot Nothing Then t.Stop() : CType(dlg.AcceptButton, Button).PerformClick()
                                  End Sub
               t.Start()
               DialogAscii("save")
           End Sub)
        Dim text = IO.File.ReadAllText(Path.Combine(dir, "report.txt"))
        IO.Directory.Delete(dir, True)
        For Each part In {"length:" & vbTab & "5.000" & vbTab & "cm", "porosity:" & vbTab & "0.200", "viscosity:" & vbTab & "2.000" & vbTab & "cP",
                          "Kr SIMULATION", "analytical type:" & vbTab & "Corey", "BT1" & vbTab & "20.000" & vbTab & "20.000" & vbTab & "60.000", "NONREF OUTLET VOLUME"}
            Assert.Contains(part, text)
        Next
    End Sub
    ' JBN on the program's own water flood (Corey alpha 2, no Pc): from its fitted production and pressure-drop
    ' tables and the breakthrough time, the JBN window gives Kr points near the Corey curves the flood was made with.
    <Fact>
    Public Sub JbnFromProductionAndPressure()
        Dim home = OpenTPF()
        Simulate(home, 2)
        Messages.Clear()
        Ui(Sub()
               With TPF_Simul
                   For Each i In {9, 11}
                       VAR_DataPoints(i).NbPoints = .Result_NbPoints_Acquis
                       ReDim VAR_DataPoints(i).Values_SI(3, .Result_NbPoints_Acquis)
                       For k = 1 To .Result_NbPoints_Acquis
                           VAR_DataPoints(i).Values_SI(1, k) = .Result_Time(k) : VAR_DataPoints(i).Values_SI(2, k) = .Result_vs_Time(i, k) : VAR_DataPoints(i).Values_SI(3, k) = 1
                       Next
                       Indice = i : GEN_DataPoints_to_EditPoints()
                       VAR_InfoProperties(i).Analytical_Type = "linear" : GEN_CalculFit_Linear()
                   Next
                   Dim bt = Enumerable.Range(1, .Result_NbPoints_Acquis).First(Function(k) .Result_vs_Time(10, k) > 0.0000000001) - 1
                   home.cmdAnalytical_RelPerm.PerformClick()
                   Forms.frmRELPERM_KrUSS_JBN.txtBT_Time.Text = CStr(.Result_Time(bt) / 60)
                   Forms.frmRELPERM_KrUSS_JBN.cmdValidate_Kr.PerformClick()
               End With
               Assert.DoesNotContain(Messages, Function(m) m.StartsWith("error"))
               Dim n = 0
               For k = 1 To VAR_DataPoints(2).NbPoints - 1 ' (the last point stands on the end of the fitted tables)
                   Dim sw = VAR_DataPoints(2).Values_SI(1, k)
                   If sw < 0.5 OrElse sw > 0.7 Then Continue For
                   n += 1
                   Assert.InRange(VAR_DataPoints(2).Values_SI(2, k) - sw ^ 2, -0.05, 0.05)
                   Assert.InRange(VAR_DataPoints(3).Values_SI(2, k) - (1 - sw) ^ 2, -0.05, 0.05)
               Next
               Assert.True(n > 8)
           End Sub)
    End Sub
    ' Closing the block-times and steady-state windows stores their tables as they stand (under Mono an MDI
    ' child is disposed, its grid emptied, before FormClosed).
    <Fact>
    Public Sub ClosingTableWindowsKeepsTheirTables()
        Dim home = OpenTPF()
        Messages.Clear()
        Ui(Sub()
               Forms.frmTPF_Exper_BlocTimes.Close()
               Assert.Equal(1, TPF_flow.BlocTime_Nb)
               Assert.Equal(60 / 3600 * 0.000001, TPF_flow.BlocTime_2_SI(1), 12)
               home.cmdExper_type.PerformClick()
               Forms.frmTPF_Exper_Type._optionExperimentType_1.PerformClick()
               home.cmdAnalytical_RelPerm.PerformClick()
               With Forms.frmRELPERM_KrSS_Analytical
                   .txtNbSteps.Value = 2
                   .flextable.Item(0, 1).Value = "0.5" : .flextable.Item(2, 1).Value = "2"
                   .Close()
               End With
               Assert.Equal(2, KrSS.NbPoints)
               Assert.Equal(0.5 / 1000 / 3600, KrSS.Values_Rate_SI(1, 2), 12)
               Assert.False(Navigation.Feuille_Visible(71))
           End Sub)
        Assert.Empty(Messages)
    End Sub
    ' EOR low/high salinity from the TPF EOR button: brine of 30 g/l at connate water 0.2, 5 g/l injected for 2 min;
    ' reference Kr S at low and S/2 at high salinity. The salinity falls from the inlet and the Kr blends by salinity.
    ' Then APS: polymer injected from the inlet reaches part of the plug only.
    <Fact>
    Public Sub EorSimulationHsLs()
        Dim home = OpenTPF(True)
        Messages.Clear()
        Ui(Sub()
               home.cmdExper_type.PerformClick()
               Forms.frmTPF_Exper_Type.txtSatInit.Text = "0.2"
               Forms.frmTPF_Exper_Type.CheckEOR_enabled.CheckState = CheckState.Checked ' (Mono raises CheckStateChanged only so)
               Forms.frmTPF_Exper_Type.cmdEOR_parameters.PerformClick()
               With Forms.frmTPF_Parameters_EOR
                   .cboEOR_Type.Text = "Low and high salinity"
                   .txtC_initial_Salinity.Text = "30" : .txtLS.Text = "5" : .txtHS.Text = "30"
                   .Validate_Renamed()
                   Type(.txtLS, "") ' (a box cleared keeps its value)
                   Assert.Equal(5, CDbl(.txtLS.Text))
                   Assert.Equal(RefFluid.Name & " Kr", .optionWeightKrRef.Text) : Assert.Equal(NonRefFluid.Name & " Kr", .optionWeightKrNonRef.Text)
               End With
               For Each i In {75, 76}
                   VAR_DataPoints(i).NbPoints = 2 : ReDim VAR_DataPoints(i).Values_SI(3, 2)
                   VAR_DataPoints(i).Values_SI(1, 2) = 1 : VAR_DataPoints(i).Values_SI(2, 2) = If(i = 75, 1, 0.5) : VAR_DataPoints(i).Values_SI(3, 1) = 1 : VAR_DataPoints(i).Values_SI(3, 2) = 1
                   Indice = i : GEN_DataPoints_to_EditPoints()
                   VAR_InfoProperties(i).Analytical_Type = "linear" : GEN_CalculFit_Linear()
               Next
               Forms.frmTPF_Exper_BlocTimes.Close()
               home.cmdExper_BlocTimes.PerformClick()
               With Forms.frmTPF_Exper_BlocTimes
                   Dim col = .flextable.Columns.Cast(Of DataGridViewColumn)().First(Function(c) CStr(c.HeaderCell.Value) = "Salinity 1").Index
                   .flextable.Item(0, 0).Value = "2" : .flextable.Item(col, 0).Value = "5"
                   .Validate_Renamed()
               End With
           End Sub)
        Simulate(home, 2, True)
        Ui(Sub()
               Assert.Empty(Messages)
               TPF_EOR_Kr_HS_LS()
               With TPF_EOR
                   Dim n = TPF_Simul.Nb_Mailles, k = .Vect_Entree(6) / 5 ' (g/l to the simulator's scale)
                   Assert.Equal(30, .Tab_Profil(6, n) / k, 6)
                   Assert.InRange(.Tab_Profil(6, 1) / k, 5, 6)
                   For i = 2 To n
                       Assert.True(.Tab_Profil(6, i) >= .Tab_Profil(6, i - 1) - 0.000001)
                       Dim hs = (.Tab_Profil(6, i) / k - 5) / 25
                       Assert.Equal(TPF_Simul.Tab_Profil(19, i) * (1 - hs / 2), TPF_Simul.Tab_Profil(8, i), 3)
                   Next
               End With
           End Sub)
        ' APS on the same path: 1 g/l of polymer injected into a plug without polymer, with a resistance factor
        ' Rk = 1 + Crp over Crp from 0 to 2 g/l.
        Ui(Sub()
               Forms.frmTPF_Simulation.Close() : Forms.frmTPF_Numerical_Expert.Close()
               Forms.frmTPF_Parameters_EOR.cboEOR_Type.Text = "Surfactant-Polymer"
               With VAR_DataPoints(74)
                   .NbPoints = 2 : ReDim .Values_SI(3, 2)
                   .Values_SI(1, 2) = 2 : .Values_SI(2, 1) = 1 : .Values_SI(2, 2) = 3 : .Values_SI(3, 1) = 1 : .Values_SI(3, 2) = 1
               End With
               Indice = 74 : GEN_DataPoints_to_EditPoints()
               VAR_InfoProperties(74).Analytical_Type = "linear" : GEN_CalculFit_Linear()
               Forms.frmTPF_Exper_BlocTimes.Close()
               home.cmdExper_BlocTimes.PerformClick()
               With Forms.frmTPF_Exper_BlocTimes
                   Dim col = .flextable.Columns.Cast(Of DataGridViewColumn)().First(Function(c) CStr(c.HeaderCell.Value) = "C polymer").Index
                   .flextable.Item(col, 0).Value = "1"
                   .Validate_Renamed()
               End With
           End Sub)
        Simulate(home, 2, True)
        Ui(Sub()
               Assert.Empty(Messages)
               With TPF_EOR
                   Dim n = TPF_Simul.Nb_Mailles
                   Assert.Equal("APS", .EOR_Type)
                   Assert.True(.C_Calcul(2) And Not .C_Calcul(3))
                   Assert.Equal(.Vect_Entree(5), .Tab_Profil(5, 1), 2)
                   For i = 2 To n
                       Assert.True(.Tab_Profil(5, i) <= .Tab_Profil(5, i - 1) + 0.000001)
                   Next
                   Assert.InRange(.Tab_Profil(5, n), -0.000001, 0.000001)
                   ' Rk divides the reference Kr: a stored Kr of 1 becomes 1 / (1 + Crp), Crp (row 11) in g/l.
                   For i = 1 To n : TPF_Simul.Tab_Profil(8, i) = 1 : Next
                   TPF_EOR_Kr_Pc()
                   For i = 1 To n
                       Assert.Equal(1 / (1 + .Tab_Profil(11, i) / .Vect_Entree(5)), TPF_Simul.Tab_Profil(8, i), 6)
                   Next
               End With
               ' The salinity units and a rock density in g/m3 are taken as chosen.
               With Forms.frmTPF_Parameters_EOR
                   .cboLS_U.Text = "mg/l" : .cboHS_U.Text = "mg/l"
                   Assert.Equal(0.005, TPF_EOR.LS_SI, 9) : Assert.Equal(0.03, TPF_EOR.HS_SI, 9)
                   .cboRock_Density_U.Text = "g/m3" : .txtRock_Density.Text = "2650000" : .Validate_Renamed()
                   Assert.Equal(2650, TPF_EOR.Rho_s_SI, 6) : Assert.Equal(2650000, CDbl(.txtRock_Density.Text), 3)
               End With
           End Sub)
    End Sub
End Class
