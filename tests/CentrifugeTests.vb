Imports System.Windows.Forms
Imports QUARIDOR

' The centrifuge as frmGEN_Home's Centri button opens it: a 5 cm plug (k 100 mD, porosity 0.2) spun at a 10 cm
' inner radius, water (1 g/cm3, 1 cP) drained by oil (0.8 g/cm3). The known local Pc: threshold 5 kPa, then
' S = 0.2 + 0.8 (5000/Pc)^2 up to 20 kPa.
Public Class CentrifugeTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub() CloseForms())
    End Sub
    Private Shared Sub CloseForms()
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name Like "frmTPF*" OrElse x.GetType().Name Like "frmCentri*" OrElse x.GetType().Name Like "frmGEN_[AFG]*").Reverse().ToList()
            f.Close()
        Next
        Navigation.Flag_Initialization = False
    End Sub

    Private Shared Function SatOfPc(p As Double) As Double
        If p < 0 Then Return If(p >= -5000, 0.3, 0.8 - 0.5 * (5000 / p) ^ 2)
        Return If(p <= 5000, 1, 0.2 + 0.8 * (5000 / p) ^ 2)
    End Function

    Private Shared Function OpenCentri() As frmTPF_Home
        LogIn()
        Dim home As frmTPF_Home = Nothing
        Ui(Sub()
               CloseForms()
               Forms.frmGEN_Main.Show()
               Forms.frmGEN_Home.Show()
               Forms.frmGEN_Home.cmdCentri.PerformClick()
               home = Application.OpenForms.OfType(Of frmTPF_Home)().Last()
               home.cmdSampleFluids.PerformClick()
               With Forms.frmTPF_SampleFluids
                   .txtSampleLength.Text = "5" : .txtSampleDiameter.Text = "3.8" : ._txtSamplePorosity_0.Text = "0.2" : ._txtSamplePermeability_0.Text = "100"
                   .txtRefFluidViscosity.Text = "1" : .txtRefFluidDensity.Text = "1" : .txtNonRefFluidDensity.Text = "0.8"
                   .Validate_Renamed()
               End With
               home.cmdExper_type.PerformClick()
               With Forms.frmTPF_Exper_Type
                   ._optionExperimentType_7.PerformClick()
                   .optionDrainage.PerformClick()
                   .txtCentri_InputRadius(0).Text = "10" : .txtSatInit.Text = "1"
                   .cmdValidate.PerformClick()
               End With
           End Sub)
        Return home
    End Function

    ' The production a spin at each speed gives: the program's own "Pc(<S>) from Pc(S)" turns the known local
    ' curve (table 1) into average saturations, which are loaded as speed data (table 30) through the data
    ' window and the ASCII loader, then fitted.
    Private Shared Sub LoadProduction(home As frmTPF_Home, Optional check As Action = Nothing, Optional imbibition As Boolean = False)
        Ui(Sub()
               Dim n = 41
               With VAR_DataPoints(1)
                   .NbPoints = n : ReDim .Values_SI(3, n)
                   For i = 1 To n
                       Dim x = (i - 1) / (n - 1)
                       If imbibition Then
                           .Values_SI(1, i) = 0.3 + 0.46875 * x : .Values_SI(2, i) = -5000 * Math.Sqrt(0.5 / (0.8 - .Values_SI(1, i)))
                       Else
                           .Values_SI(1, i) = 0.25 + 0.75 * x : .Values_SI(2, i) = If(i = n, 5000, 5000 * Math.Sqrt(0.8 / (.Values_SI(1, i) - 0.2)))
                       End If
                       .Values_SI(3, i) = 1
                   Next
               End With
               VAR_InfoProperties(1).Analytical_Type = "linear"
               Indice = 1 : GEN_DataPoints_to_EditPoints() : Actualisation_EditPoints() : GEN_CalculFit_Fit()
               home.cmd_PcCentri.PerformClick()
               Dim f = Forms.frmCentri_Pc_Home
               f.optionCalcul(0).PerformClick()
               f.cmdCalculPc_Sat.PerformClick()
               If check IsNot Nothing Then check()
               LoadSpeeds("rd/s", Enumerable.Range(0, (PcCentri.HB_Average_Nb + 36) \ 37).Select(Function(k) {Math.Sqrt(PcCentri.HB_Average_Value(2, 37 * k + 1) / PcCentri.Coeff), PcCentri.HB_Average_Value(1, 37 * k + 1)}))
           End Sub)
    End Sub

    ' Speeds (in the unit given) and average saturations loaded as speed data (table 30) through the data window
    ' and the ASCII loader, then fitted.
    Private Shared Sub LoadSpeeds(unit As String, rows As IEnumerable(Of Double()))
        Forms.frmCentri_Pc_Home.cmdLoad_SatSpeed.PerformClick()
        Forms.frmTPF_DataPoints.cmdModifyPoints.PerformClick()
        With Forms.frmGEN_Ascii
            .cboUnitX.SelectedItem = unit : .cboUnitY.SelectedItem = "frac."
            .flextable.Rows.Clear()
            If .flextable.ColumnCount < 2 Then .flextable.ColumnCount = 2
            For Each r In rows
                .flextable.Rows.Add(r(0).ToString("R"), r(1).ToString("R"))
            Next
            .txtPoints_Col_X.Value = 1 : .txtPoints_Col_Y.Value = 2
            .txtPoints_FirstRow.Value = 1 : .txtPoints_LastRow.Value = .flextable.Rows.Count
            .cmdLoadData.PerformClick()
            .Close()
        End With
        Forms.frmTPF_DataPoints.Close()
        Forms.frmCentri_Pc_Home.cboFit_sat_Pc.Text = "Akima Interpolation"
        Forms.frmCentri_Pc_Home.cmdFit_Sat_Pc.PerformClick()
    End Sub

    ' The largest gap between the local curve accepted into table 1 and the known one.
    Private Shared Function AcceptedError() As Double
        Forms.frmCentri_Pc_Home.cmdAccept.PerformClick()
        Dim e = 0.0
        With VAR_DataPoints(1)
            Assert.True(.NbPoints > 100)
            For i = 1 To .NbPoints
                e = Math.Max(e, Math.Abs(.Values_SI(1, i) - SatOfPc(.Values_SI(2, i))))
            Next
        End With
        Return e
    End Function

    ' Job 1: Pc(<S>) from Pc(S) gives the average saturation the known curve implies (E/P times the integral of
    ' S/sqrt(1 - b p/P) from 0 to P); from the speeds and those saturations, Forbes and splines give back the
    ' local curve, and HB (which leaves out the radial term b) comes near it.
    <Fact>
    Public Sub PcFromProductionByEachMethod()
        Dim home = OpenCentri()
        LoadProduction(home, Sub()
                                 With PcCentri
                                     Assert.Equal(5 / 9, .b, 9) : Assert.Equal(5 / 6, .E, 9)
                                     Dim p = .HB_Average_Value(2, 500), m = 20000, sum = 0.0
                                     For k = 0 To m - 1
                                         sum += SatOfPc((k + 0.5) * p / m) / Math.Sqrt(1 - .b * (k + 0.5) / m)
                                     Next
                                     Assert.Equal(sum * .E / m, .HB_Average_Value(1, 500), 3)
                                 End With
                             End Sub)
        Ui(Sub()
               Assert.Equal(20000, VAR_DataPoints(28).Values_SI(1, VAR_DataPoints(28).NbPoints), 3)
               Dim f = Forms.frmCentri_Pc_Home
               Dim tolerance = {0.07, 0.015, 0.015}
               For m = 1 To 3
                   Messages.Clear()
                   f.optionCalcul(m).PerformClick()
                   f.cmdCalculPc_Sat.PerformClick()
                   Dim e = AcceptedError()
                   Assert.True(e < tolerance(m - 1), PcCentri.Calcul_Type & ": " & e)
                   Assert.Empty(Messages)
               Next
               ' Forbes' average curve, made again from its local curve, runs back through the data.
               With VAR_DataPoints(28)
                   Assert.InRange(PcCentri.Forbes_Average_Value(1, PcCentri.Forbes_Average_Nb) - .Values_SI(2, .NbPoints), -0.002, 0.002)
               End With
           End Sub)
    End Sub

    ' Job 2: one hour at 1000 rpm; the water produced is the gravity drainage (no Pc) of Corey Kr = S^2: with
    ' G = k drho w^2 R / (mu phi L), the outlet keeps S = 1 until t0 = 1/(2G), then S = t0/t and the production
    ' is 1 - S + G t S^2 pore volumes. Hagoort gives back Kr(S) = S^2.
    <Fact>
    Public Sub KrHagoortFromProduction()
        Dim home = OpenCentri()
        Ui(Sub()
               Dim t0 = Produce(home, 10, 0.001)
               Messages.Clear()
               home.cmd_KrCentri.PerformClick()
               With Forms.frmCentri_Kr_Home
                   .cboFirstPoint.Text = "none" : .txtNbPoints_Kr.Text = "100"
                   .cmdAnalytical_Kr.PerformClick()
                   .cmdAccept.PerformClick()
               End With
               Assert.Empty(Messages)
               With VAR_DataPoints(2)
                   Assert.True(.NbPoints > 20)
                   Assert.InRange(.Values_SI(1, 1), 0.0, t0 / 3000)
                   For i = 1 To .NbPoints
                       Assert.InRange(.Values_SI(2, i) - .Values_SI(1, i) ^ 2, -0.01, 0.01)
                   Next
               End With
               ' The Corey coefficients the user reads off (n = 2, Kr0 = 1) become the water Kr model.
               With Forms.frmCentri_Kr_Home
                   .txtHagoortN.Text = "2" : .txtHagoortKro.Text = "1"
                   .cmdAcceptCoeff.PerformClick()
               End With
               Assert.Equal("power", VAR_InfoProperties(2).Analytical_Type)
               Indice = 2
               Dim kr As Double, ok As Boolean
               Calcul_Analytical(0.5, kr, ok)
               Assert.True(ok)
               Assert.Equal(0.25, kr, 9)
               ' A point count cleared and left keeps the count it had.
               Type(Forms.frmCentri_Kr_Home.txtNbPoints_Kr, "")
               Assert.Equal(100, KrCentri.Calcul_NbPoints)
           End Sub)
    End Sub

    ' One block of an hour at 1000 rpm, and the volume of the displaced fluid (table 10 water, 11 oil; viscosity
    ' mu in Pa.s) that comes out of the plug; returns t0.
    Private Shared Function Produce(home As frmTPF_Home, table As Integer, mu As Double) As Double
        home.cmdExper_BlocTimes.PerformClick()
        With Forms.frmTPF_Exper_BlocTimes
            .flextable.Item(0, 0).Value = "60" : .flextable.Item(1, 0).Value = "1000"
            .Validate_Renamed()
        End With
        Dim g = 100 * 9.869233E-16 * 200 * (1000 * Math.PI / 30) ^ 2 * 0.125 / (mu * 0.2 * 0.05), t0 = 1 / (2 * g), n = 41
        With VAR_DataPoints(table)
            .NbPoints = n : ReDim .Values_SI(3, n)
            For i = 1 To n
                Dim t = 3600 * ((i - 1) / (n - 1)) ^ 2, sat = Math.Min(1, t0 / t)
                .Values_SI(1, i) = t : .Values_SI(2, i) = (1 - sat + g * t * sat * sat) * Sample.PoreVolume_SI : .Values_SI(3, i) = 1
            Next
        End With
        VAR_InfoProperties(table).Analytical_Type = "Akima Interpolation"
        Indice = table : GEN_DataPoints_to_EditPoints() : Actualisation_EditPoints() : GEN_CalculFit_Fit()
        Return t0
    End Function

    ' Hagoort's branches: in imbibition the oil produced (2 cP) gives the oil Kr against the water saturation,
    ' (1 - Sw)^2; a user-defined first point sets Kr at the start; a production that falls, or no mobile
    ' saturation, is refused with the user's message.
    <Fact>
    Public Sub KrHagoortBranches()
        Dim home = OpenCentri()
        Ui(Sub()
               home.cmdSampleFluids.PerformClick()
               Forms.frmTPF_SampleFluids.txtNonRefFluidViscosity.Text = "2"
               Forms.frmTPF_SampleFluids.Validate_Renamed()
               home.cmdExper_type.PerformClick()
               Forms.frmTPF_Exper_Type.optionImbibition.PerformClick()
               Forms.frmTPF_Exper_Type.txtSatInit.Text = "0"
               Forms.frmTPF_Exper_Type.cmdValidate.PerformClick()
               Produce(home, 11, 0.002)
               Messages.Clear()
               home.cmd_KrCentri.PerformClick()
               With Forms.frmCentri_Kr_Home
                   .cboFirstPoint.Text = "user defined" : .txtFirstPoint.Text = "0.9"
                   .cmdAnalytical_Kr.PerformClick()
                   .cmdAccept.PerformClick()
               End With
               Assert.Empty(Messages)
               With VAR_DataPoints(3)
                   Assert.True(.NbPoints > 20)
                   Assert.Equal(0, .Values_SI(1, 1), 9)
                   Assert.Equal(0.9, .Values_SI(2, 1), 9)
                   For i = 2 To .NbPoints
                       Assert.InRange(.Values_SI(2, i) - (1 - .Values_SI(1, i)) ^ 2, -0.01, 0.01)
                   Next
               End With
               With VAR_DataPoints(11)
                   For i = 1 To .NbPoints : .Values_SI(2, i) = -.Values_SI(2, i) : Next
               End With
               Indice = 11 : GEN_DataPoints_to_EditPoints() : Actualisation_EditPoints() : GEN_CalculFit_Fit()
               Indice = 1 ' the curve last worked on is another one
               Forms.frmCentri_Kr_Home.cmdAnalytical_Kr.PerformClick()
               Assert.Equal({"The fit of the production curve is non monotonic and not increasing. Nothing to be done"}, Messages)
               Assert.Equal(1, Indice) ' and that curve stays the current one
               Messages.Clear()
               Forms.frmTPF_Exper_Type.txtSatInit.Text = "1"
               Forms.frmTPF_Exper_Type.cmdValidate.PerformClick()
               Forms.frmCentri_Kr_Home.cmdAnalytical_Kr.PerformClick()
               Assert.Equal({"check initiale saturation and/or immobile saturation."}, Messages)
           End Sub)
    End Sub

    ' Job 3: the splines method's fit through the native optimiser (Parameters window: fit on the data points, power
    ' correction) of the last local saturation and the shape exponent H: on the production of the known curve it
    ' gives back its end point (0.25 at 20 kPa) with no shape correction (H = 1), and the average curve of the
    ' fitted spline runs through the production data.
    <Fact>
    Public Sub PcParameterFitGivesBackTheKnownCurve()
        Dim home = OpenCentri()
        LoadProduction(home)
        Ui(Sub()
               Dim f = Forms.frmCentri_Pc_Home
               f.cmdParameters.PerformClick()
               With Forms.frmCentri_Pc_Advanced
                   Assert.True(PcCentri.LastPoint_Sat_Auto)
                   Assert.Equal("10", .txtNb_Knots.Text)
                   .OptionSplines_DataPoints.Checked = True
                   .cmdvalidate.PerformClick()
               End With
               Messages.Clear()
               f.optionCalcul(3).PerformClick()
               f.cmdCalculPc_Sat.PerformClick()
               Assert.Empty(Messages)
               With PcCentri
                   Assert.True(.Fit_sur_DataPoints)
                   Assert.True(GEN_Optim_Function.NbSteps > 0)
                   Assert.InRange(.SatFinal_Cor, 0.25, 0.265)
                   Assert.InRange(.H, 0.99, 1.01)
               End With
               With VAR_DataPoints(28)
                   For i = 1 To .NbPoints
                       Dim average As Double
                       PcCentri_Splines_Courbe_Moyenne_Point(.Values_SI(1, i), average)
                       Assert.InRange(average - .Values_SI(2, i), -0.003, 0.003)
                   Next
               End With
               ' The parabolic correction, once chosen, stays as the window opens again.
               f.cmdParameters.PerformClick()
               Forms.frmCentri_Pc_Advanced.Optionparabola.Checked = True
               Forms.frmCentri_Pc_Advanced.Close()
               f.cmdParameters.PerformClick()
               Assert.Equal("parabolic", PcCentri.Splines_Correction_method)
           End Sub)
    End Sub

    ' Rules of the speed data: Pc = Coeff w^2 with Coeff = drho (Rplate^2 - Rmin^2)/2 (top); a new radius rescales
    ' the Pc of the loaded speeds; an Accept needs a calculation of the chosen method; a footbath stops it; an
    ' average radius puts Rmin and Rmax half the plug and plate (5.5 cm) on either side, as Rmin or Rmax input does.
    <Fact>
    Public Sub PcRulesOfSpeedDataAndRefusals()
        Dim home = OpenCentri()
        LoadProduction(home)
        Ui(Sub()
               Dim f = Forms.frmCentri_Pc_Home
               home.cmdExper_type.PerformClick()
               Forms.frmTPF_Exper_Type.txtCentri_InputRadius(0).Text = "20"
               Forms.frmTPF_Exper_Type.cmdValidate.PerformClick()
               Assert.Equal(0.5 * 200 * (0.25 ^ 2 - 0.2 ^ 2), PcCentri.Coeff, 9)
               For i = 1 To VAR_DataPoints(30).NbPoints
                   Assert.Equal(PcCentri.Coeff * VAR_DataPoints(30).Values_SI(1, i) ^ 2, VAR_DataPoints(28).Values_SI(1, i), 6)
               Next
               Messages.Clear()
               f.optionCalcul(1).PerformClick()
               f.cmdAccept.PerformClick()
               Assert.Equal({"you must calculate the curves Pc (local sat)"}, Messages)
               Forms.frmTPF_Exper_Type.txtCentri_Plaque.Text = "0.5"
               Forms.frmTPF_Exper_Type.cmdValidate.PerformClick()
               Messages.Clear()
               f.cmdCalculPc_Sat.PerformClick()
               Assert.Equal(1, Messages.Count)
               Assert.StartsWith("Sorry: Pc calculation is not working with a footbath", Messages(0))
               Forms.frmTPF_Exper_Type._optionR_InputRadius_2.Checked = True
               Forms.frmTPF_Exper_Type.txtCentri_InputRadius(2).Text = "15"
               Forms.frmTPF_Exper_Type.cmdValidate.PerformClick()
               Assert.Equal(0.1225, TPF_flow.Centri_RadiusMin_SI, 9)
               Assert.Equal(0.1775, TPF_flow.Centri_RadiusMax_SI, 9)
           End Sub)
    End Sub

    ' The imbibition branches (bottom, Pc < 0): known curve Sw = 0.3 down to -5 kPa, then 0.8 - 0.5 (5000/Pc)^2.
    ' From Pc(S) gives the implied average; Forbes gives back the local curve, HB comes near it, and splines
    ' warn until the reversed log scale is chosen, then give it back as well. A new radius rescales the Pc of the
    ' loaded speeds here too, where Coeff < 0.
    <Fact>
    Public Sub PcImbibitionByEachMethod()
        Dim home = OpenCentri()
        Ui(Sub()
               home.cmdExper_type.PerformClick()
               Forms.frmTPF_Exper_Type.optionImbibition.PerformClick()
               Forms.frmTPF_Exper_Type.cmdValidate.PerformClick()
               Assert.Equal("bottom", TPF_flow.CentriType)
           End Sub)
        LoadProduction(home, Sub()
                                 With PcCentri
                                     Assert.Equal(-1.25, .Coeff, 9)
                                     Dim p = .HB_Average_Value(2, 800), m = 20000, sum = 0.0
                                     For k = 0 To m - 1
                                         sum += SatOfPc((k + 0.5) * p / m) / Math.Sqrt(1 - .b * (k + 0.5) / m)
                                     Next
                                     Assert.Equal(sum * .E / m, .HB_Average_Value(1, 800), 3)
                                 End With
                             End Sub, True)
        Ui(Sub()
               Dim f = Forms.frmCentri_Pc_Home
               Messages.Clear()
               f.optionCalcul(1).PerformClick()
               f.cmdCalculPc_Sat.PerformClick()
               Assert.InRange(AcceptedError(), 0, 0.05)
               f.optionCalcul(2).PerformClick()
               f.cmdCalculPc_Sat.PerformClick()
               Assert.InRange(AcceptedError(), 0, 0.01)
               f.optionCalcul(3).PerformClick()
               f.cmdCalculPc_Sat.PerformClick()
               Assert.Equal("Reverse log scale in parameters should be checked for an imbibition", f.txtWarningCenter.Text)
               f.cmdParameters.PerformClick()
               Forms.frmCentri_Pc_Advanced.CheckLogscale_reverse.CheckState = CheckState.Checked
               f.cmdCalculPc_Sat.PerformClick()
               Assert.Equal("", f.txtWarningCenter.Text)
               Assert.InRange(AcceptedError(), 0, 0.01)
               Assert.Empty(Messages)
               home.cmdExper_type.PerformClick()
               Forms.frmTPF_Exper_Type.txtCentri_InputRadius(0).Text = "20"
               Forms.frmTPF_Exper_Type.cmdValidate.PerformClick()
               Assert.Equal(-0.5 * 200 * (0.25 ^ 2 - 0.2 ^ 2), PcCentri.Coeff, 9)
               For i = 1 To VAR_DataPoints(30).NbPoints
                   Assert.Equal(PcCentri.Coeff * VAR_DataPoints(30).Values_SI(1, i) ^ 2, VAR_DataPoints(28).Values_SI(1, i), 6)
               Next
           End Sub)
    End Sub

    ' The Kr speed correction (one block time per speed step): it needs the splines of the Pc window first; on
    ' production that follows the model, the speeds it puts in the block times stay within 0.5 % of the measured
    ' ones at the same saturations, and unticking it gives the measured speeds back, also after a second run (the number
    ' of Kr points typed while it is ticked).
    <Fact>
    Public Sub KrSpeedCorrection()
        Dim home = OpenCentri()
        LoadProduction(home)
        Ui(Sub()
               Dim f = Forms.frmCentri_Pc_Home, n = VAR_EditPoints(30).NbPoints
               Dim w = Enumerable.Range(1, n).Select(Function(i) VAR_EditPoints(30).Values_SI(1, i)).ToArray()
               Dim sat = Enumerable.Range(1, n).Select(Function(i) VAR_EditPoints(30).Values_SI(2, i)).ToArray()
               home.cmdExper_BlocTimes.PerformClick()
               With Forms.frmTPF_Exper_BlocTimes
                   .flextable.RowCount = n
                   For i = 0 To n - 1
                       .flextable.Item(0, i).Value = "60" : .flextable.Item(1, i).Value = (w(i) * 30 / Math.PI).ToString("R")
                   Next
                   .Validate_Renamed()
               End With
               f.optionCalcul(2).PerformClick()
               f.cmdCalculPc_Sat.PerformClick()
               Messages.Clear()
               home.cmd_KrCentri.PerformClick()
               Forms.frmCentri_Kr_Home.check_Speed_Cor.CheckState = CheckState.Checked
               Assert.StartsWith("Missing information for calculation.", Messages.Single())
               Assert.False(KrCentri.Speed_Correction)
               f.optionCalcul(3).PerformClick()
               f.cmdCalculPc_Sat.PerformClick()
               Messages.Clear()
               With Forms.frmCentri_Kr_Home
                   .cboSpeed_Cor_Type.Text = "Forbes"
                   .check_Speed_Cor.CheckState = CheckState.Checked
               End With
               Assert.Empty(Messages)
               Assert.True(KrCentri.Speed_Correction)
               Assert.Equal(n, TPF_flow.BlocTime_Nb)
               For i = 1 To n
                   Assert.InRange(TPF_flow.BlocTime_6_SI(i) / w(i - 1), 0.995, 1.005)
                   Assert.Equal(sat(i - 1), VAR_EditPoints(30).Values_SI(2, i), 9)
               Next
               Type(Forms.frmCentri_Kr_Home.txtNbPoints_Kr, "50")
               Forms.frmCentri_Kr_Home.check_Speed_Cor.CheckState = CheckState.Unchecked
               Assert.False(KrCentri.Speed_Correction)
               For i = 1 To n
                   Assert.Equal(w(i - 1), TPF_flow.BlocTime_6_SI(i), 9)
               Next
               ' A 90 degree contact angle gives no Bond numbers, only the message; block times from speed data
               ' (table 67: 1000 rpm, one sample at 1950, then 2000) count the sample that opens a step once.
               home.cmdSampleFluids.PerformClick()
               Forms.frmTPF_SampleFluids._txtSamplePermeability_2.Text = "100" : Forms.frmTPF_SampleFluids.Validate_Renamed()
               Messages.Clear()
               home.cmdExper_BlocTimes.PerformClick()
               With Forms.frmTPF_Exper_BlocTimes
                   .CheckBondNumber.CheckState = CheckState.Checked
                   .txtIFT.Text = "30" : .txtTheta.Text = "90"
                   .Validate_Renamed()
                   Assert.Contains(Messages, Function(m) m.Contains("contact angle cannot be 90 degree"))
                   Assert.Equal(0, TPF_flow.BondNumber_SI(1))
                   With VAR_DataPoints(67)
                       .NbPoints = 20 : ReDim .Values_SI(3, 20)
                       For i = 0 To 20
                           .Values_SI(1, i) = 60 * i : .Values_SI(2, i) = If(i < 10, 1000, If(i = 10, 1950, 2000)) * Math.PI / 30
                       Next
                   End With
                   .BtnGetBTFromSpeed.PerformClick()
                   VAR_DataPoints(67).NbPoints = 0
                   Assert.Equal(2, .flextable.RowCount)
                   Assert.Equal("2000.0", .flextable.Item(1, 1).Value)
               End With
           End Sub)
    End Sub

    ' A cup at a 28 cm radius spun at 10 speeds from 600 to 4000 rpm (average S = 0.2 + 0.8 (600/rpm)^2): the
    ' sampling of the fitted curve ends on its last Pc (not a rounding past it), and each method gives its curve.
    <Fact>
    Public Sub PcFromSpeedsUpTo4000Rpm()
        Dim home = OpenCentri()
        Ui(Sub()
               home.cmdExper_type.PerformClick()
               Forms.frmTPF_Exper_Type.txtCentri_InputRadius(0).Text = "28"
               Forms.frmTPF_Exper_Type.cmdValidate.PerformClick()
               home.cmd_PcCentri.PerformClick()
               LoadSpeeds("rpm", {600.0, 800, 1000, 1250, 1500, 2000, 2500, 3000, 3500, 4000}.Select(Function(rpm) {rpm, 0.2 + 0.8 * (600 / rpm) ^ 2}))
               Dim f = Forms.frmCentri_Pc_Home
               Messages.Clear()
               For m = 1 To 3
                   f.optionCalcul(m).PerformClick()
                   f.cmdCalculPc_Sat.PerformClick()
                   f.cmdAccept.PerformClick()
                   Assert.True(VAR_DataPoints(1).NbPoints > 10, PcCentri.Calcul_Type)
               Next
               Assert.Empty(Messages)
           End Sub)
    End Sub

    ' The integrals of the Pc window: of the local curve (table 1) over S, 10000 (0.8 - 0.2) = 6000 J/m3 for the
    ' known curve, and of Pc over the average saturation (table 29), as its points give it (trapezoids).
    <Fact>
    Public Sub PcIntegrals()
        Dim home = OpenCentri()
        LoadProduction(home)
        Ui(Sub()
               Dim f = Forms.frmCentri_Pc_Home
               f.cmdIntCalcul_S_local.PerformClick()
               Assert.InRange(CapPressure.Int_SI, 5970, 6030)
               f.cmdIntCalcul_S_average.PerformClick()
               Dim sum = 0.0
               With VAR_EditPoints(29)
                   For i = 2 To .NbPoints
                       sum += 0.5 * (.Values_SI(2, i) + .Values_SI(2, i - 1)) * (.Values_SI(1, i) - .Values_SI(1, i - 1))
                   Next
               End With
               Assert.Equal(Math.Abs(sum), f.Pc_Integral_S_Average, 0)
               Assert.Empty(Messages.Where(Function(m) m.Contains("Pc")))
           End Sub)
    End Sub
End Class
