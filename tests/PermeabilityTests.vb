Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports QUARIDOR

Public Class PermeabilityTests
    ' A user's click: the program's buttons answer Click or MouseClick.
    Private Shared Sub Press(c As Control)
        Dim t = GetType(Control)
        If TypeOf c Is RadioButton Then CType(c, RadioButton).Checked = True
        t.GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        t.GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
    End Sub

    ' Sample 5 cm long, 4 cm across, porosity 0.2; a gas of 0.018 cP (the home's sample frame and the fluid form).
    Private Shared Sub SampleAndGas()
        Dim h = Forms.frmPERM_Home
        Press(h.optionGas)
        Press(h.cmdSample)
        Dim s = Forms.frmPERM_Sample
        Type(s.txtSampleLength, "5")
        Type(s.txtSamplePorosity, "0.2")
        Press(s.OptionSampleGeometry(0))
        Type(s.txtSampleGeometry(0), "4")
        s.Close()
        Press(h.cmdFluid)
        Dim f = Forms.frmGEN_Fluid_Properties
        Press(f.OptionGas)
        Type(f.txtGas_Viscosity, "0.018") : Type(f.txtGas_Density, "1.2")
        Press(f.cmdValidate)
        f.Close()
    End Sub

    ' Reopening the sample window and typing a new length keeps the diameter as typed (section from it).
    <Fact>
    Public Sub PermSampleReopened()
        OpenHome("cmdPERM")
        Ui(Sub()
               SampleAndGas()
               Press(Forms.frmPERM_Home.cmdSample)
               Type(Forms.frmPERM_Sample.txtSampleLength, "7")
               Assert.Equal({0.07, 0.04}, {Sample.Length_SI, Math.Round(Sample.Diameter_SI, 10)})
               ' Closing the home (its hidden DarcyPress panel validated under Mono) keeps the sample.
               Forms.frmPERM_Home.Close()
               Assert.Equal({0.07, 0.04}, {Sample.Length_SI, Math.Round(Sample.Diameter_SI, 10)})
           End Sub)
    End Sub

    Private Shared Sub OpenHome(button As String)
        LogIn()
        Ui(Sub()
               Forms.frmGEN_Main.Show()
               Forms.frmGEN_Home.Show()
               Press(CType(Forms.frmGEN_Home.GetType().GetField("_" & button, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Forms.frmGEN_Home), Control))
           End Sub)
    End Sub

    ' Darcy gas flow through the sample: the flow at the outlet (Pq = Patm) for a drop dp (Pa, outlet at 0 gauge)
    ' and the apparent permeability K(1 + b/Pm), in cm3/s.
    Private Shared Function GasFlow(k As Double, b As Double, dp As Double) As Double
        Const patm = 100000.0, mu = 0.000018, l = 0.05
        Dim a = Math.PI * 0.04 * 0.04 / 4, p1 = dp + patm
        Return k * (1 + b / ((p1 + patm) / 2)) * a * (p1 * p1 - patm * patm) / (2 * patm) / (mu * l) * 1000000.0
    End Function

    ' The pressure drop (bar) that drives q (cm3/s) through the sample of permeability k and a tubing of
    ' Poiseuille resistance r (Pa.s/m3) upstream, for a gas of 0.018 cP.
    Private Shared Function GasDrop(k As Double, q As Double, r As Double) As Double
        Const patm = 100000.0, mu = 0.000018, l = 0.05
        Dim a = Math.PI * 0.04 * 0.04 / 4, y = mu * l * q * 0.000001 / (k * a) + r * q * 0.000001 / 2
        Return (Math.Sqrt(2 * patm * y + patm * patm) - patm) / 100000.0
    End Function

    ' Steady state: a table of dP and Q gives K (Darcy); with Klinkenberg on, the fit gives K∞ and b;
    ' the tubing correction lowers the pressure drop; the K vs 1/P graph is drawn.
    <Fact>
    Public Sub SteadyStatePermeability()
        OpenHome("cmdPERM")
        Ui(Sub()
               Dim h = Forms.frmPERM_Home
               SampleAndGas()
               Press(h.cmdDataPoints)
               Dim d = Forms.frmPERM_DataPoints_SS
               Assert.Equal("bar", d.cboUnit_DP.Text)
               Assert.Equal("cm3/s", d.cboUnit_Qvol.Text)
               For i = 0 To 4
                   d.flextable.Item(2, i).Value = CStr(0.5 + 0.5 * i)
                   d.flextable.Item(3, i).Value = GasFlow(0.0000000000001, 0, 50000.0 * (1 + i)).ToString("R")
               Next
               Press(d.cmdValidate)
               d.Close()
               Assert.Equal(5, Permeability.Number_Of_Points)
               Press(h.cmdDataPoints) : d = Forms.frmPERM_DataPoints_SS
               Press(h.cmdCalcul)
               Dim c = Forms.frmPERM_Calcul_SS
               Assert.True(c.checkK_Fit.Checked)
               Assert.False(c.checkoffset_Fit.Checked)
               Press(c.cmdrun)
               Assert.Equal(1.0, Permeability.K_SI / 0.0000000000001, 4)
               ' A 1 mm x 1 m tubing takes its Poiseuille share of the drop.
               For i = 0 To 4
                   d.flextable.Item(3, i).Value = CStr(2 + 2 * i)
                   d.flextable.Item(2, i).Value = GasDrop(0.0000000000001, 2 + 2 * i, 128 * 0.000018 * 1 / (Math.PI * 0.001 ^ 4)).ToString("R")
               Next
               Press(d.cmdValidate)
               Press(c.checkTubing)
               Assert.Equal("mm", c.cboUnit_Tubing_Diameter.Text)
               Assert.Equal("cm", c.cboUnit_Tubing_Length.Text)
               Type(c.txtTubing_Diameter(1), "1") : Type(c.txtTubing_Length(1), "100")
               Press(c.cmdrun)
               Assert.InRange(Permeability.K_SI, 0.998E-13, 1.002E-13)
               Press(c.checkTubing)
               Press(c.cmdrun)
               Assert.InRange(Permeability.K_SI, 0.9E-13, 0.96E-13)
               ' Klinkenberg data (K∞ 1e-13 m², b 0.3 bar) fitted from K 0.5e-13 and b 0.1 bar.
               For i = 0 To 4
                   d.flextable.Item(2, i).Value = CStr(0.5 + 0.5 * i)
                   d.flextable.Item(3, i).Value = GasFlow(0.0000000000001, 30000.0, 50000.0 * (1 + i)).ToString("R")
               Next
               Press(d.cmdValidate)
               Press(c.checkKlinkenberg)
               Type(c.txtK_Initial, "50") : Type(c.txtb_Initial, "0.1") : Press(c.Checkb_fit)
               Press(c.cmdrun)
               Assert.Equal(1.0, Permeability.K_SI / 0.0000000000001, 3)
               Assert.Equal(1.0, Permeability.b_SI / 30000.0, 3)
               ' K vs 1/P (graph 6), opened from the display menu's graph table: one point a line, K rising with 1/P.
               Forms.frmGEN_Main.mnuDisplayGraph.PerformClick()
               Press(Forms.frmPERM_GraphTable_Selection.Check_Graph(6))
               Assert.Single(Application.OpenForms.OfType(Of frmGEN_Graph_XY)(), Function(f) f.frmIndex = 6)
               With VAR_GraphData(6)
                   Assert.Equal(5, .EditPoints_NbPoints)
                   Assert.True(.EditPoints_Value(1, 1) > .EditPoints_Value(1, 5) AndAlso .EditPoints_Value(2, 1) > .EditPoints_Value(2, 5))
               End With
           End Sub)
    End Sub
    ' Liquid steady state with graph 3 the last one opened: a point added is drawn on graph 1 (dP vs Q) too.
    <Fact>
    Public Sub LiquidGraphRedrawnWhenAnotherGraphIsCurrent()
        OpenHome("cmdPERM")
        Ui(Sub()
               Press(Forms.frmPERM_Home.optionLiquid)
               Press(Forms.frmPERM_Home.cmdDataPoints)
               Dim d = Forms.frmPERM_DataPoints_SS
               For i = 0 To 3 : d.flextable.Item(2, i).Value = CStr(0.5 + 0.5 * i) : d.flextable.Item(3, i).Value = CStr(1 + i) : Next
               Press(d.cmdValidate)
               Forms.frmGEN_Main.mnuDisplayGraph.PerformClick()
               Press(Forms.frmPERM_GraphTable_Selection.Check_Graph(1))
               Press(Forms.frmPERM_GraphTable_Selection.Check_Graph(3))
               Assert.Equal(4, VAR_GraphData(1).EditPoints_NbPoints)
               d.flextable.Item(2, 4).Value = "2.5" : d.flextable.Item(3, 4).Value = "5"
               Press(d.cmdValidate)
               Assert.Equal(5, Permeability.Number_Of_Points)
               Assert.Equal(5, VAR_GraphData(1).EditPoints_NbPoints)
               ' P out made non-constant: no curve can be drawn, and graph 3 stays the current one.
               Press(d.checkPout_Constant)
               Assert.Equal(3, Indice)
           End Sub)
    End Sub
    ' In the table bound by a paste, a line inserted (Edit > Insert line after) and left blank is no
    ' point, as in an unbound table; a line typed into it is taken.
    <Fact>
    Public Sub BlankLineInsertedAfterAPasteIsNoPoint()
        OpenHome("cmdPERM")
        Ui(Sub()
               SampleAndGas()
               Press(Forms.frmPERM_Home.cmdDataPoints)
               Dim d = Forms.frmPERM_DataPoints_SS, main = Forms.frmGEN_Main
               For i = 0 To 3 : d.flextable.Item(2, i).Value = CStr(0.5 + 0.5 * i) : d.flextable.Item(3, i).Value = CStr(1 + i) : Next
               Press(d.cmdValidate)
               d.Activate() : d.ActiveControl = d.flextable : d.flextable.CurrentCell = d.flextable(2, 4)
               Clipboard.SetText("2.5" & vbTab & "5" & vbCrLf & "3" & vbTab & "6")
               main.mnuEditPaste_Click(Nothing, EventArgs.Empty)
               ClickRowHeader(d.flextable, 0)
               main.MnuEditInserLigneafter_Click(Nothing, EventArgs.Empty)
               Press(d.cmdValidate)
               Assert.Equal({1.0E+100, 1.0E+100, 100000.0}, {Permeability.Data_DP_SI(2), Permeability.Data_Qvol_SI(2), Permeability.Data_DP_SI(3)})
               Press(d.cmdValidate)      ' the table shown again from the stored points still has the line blank
               Assert.Equal({1.0E+100, 1.0E+100, 100000.0}, {Permeability.Data_DP_SI(2), Permeability.Data_Qvol_SI(2), Permeability.Data_DP_SI(3)})
               d.flextable(2, 1).Value = "0.7" : d.flextable(3, 1).Value = "1.5"
               Press(d.cmdValidate)
               Assert.Equal(70000.0, Permeability.Data_DP_SI(2), 6) : Assert.Equal(1.5, Permeability.Data_Qvol_SI(2) * 1000000.0, 9)
           End Sub)
    End Sub

    ' Klinkenberg correlation (home's button): from Kg, P and φ, each correlation gives K∞ and b with
    ' Kg = K∞ (1 + b/P), K∞ below Kg.
    <Fact>
    Public Sub KlinkenbergCorrelation()
        OpenHome("cmdPERM")
        Ui(Sub()
               Press(Forms.frmPERM_Home.cmdKlinkenCorr)
               Dim k = Forms.frmPERM_Klinkenberg_correlation
               If k.check_KgP_auto.Checked Then Press(k.check_KgP_auto)
               k.cboPermGas.Text = "mdarcy" : k.txtPermGas.Text = "10"
               k.cboPorosity.Text = "frac." : k.txtPorosity.Text = "0.2"
               k.cboPressure.Text = "bar" : k.txtPressure.Text = "5"
               Press(k.cmdCalculate)
               With Klinken_Correl
                   Assert.Equal(4, .NbCorr)
                   For i = 1 To 4
                       Assert.Equal(1.0, .KInf_SI(i) * (1 + .b_SI(i) / 500000.0) / (10 * 9.869233E-16), 6)
                       Assert.InRange(.KInf_SI(i), 0, 10 * 9.869233E-16)
                       Assert.Equal(.KInf_SI(i) / 9.869233E-16, CDbl(k.txtKInf(i).Text), 2)
                   Next
               End With
           End Sub)
    End Sub
    ' PDOS set-up (home's button): fluid, granular sample (10 g of 1 mm grains), cell volume, K and φ.
    Private Shared Sub PdosSetUp()
        Dim h = Forms.frmPDOS_Home
        Assert.True(h.Visible)
        Press(h.cmdPDOS_Fluid)
        Dim f = Forms.frmGEN_Fluid_Properties
        Press(f.OptionGas)
        Type(f.txtGas_Viscosity, "0.018") : Type(f.txtGas_Density, "1.2")
        Press(f.cmdValidate)
        f.Close()
        Type(h.txtGranular_GrainDensity, "2.65") : Type(h.txtGranular_Mass, "10") : Type(h.txtGranular_MeanDiameter, "1")
        If Not h.CheckGranular.Checked Then Press(h.CheckGranular)
        Type(h.txtVolumeExt, "10") : h.cboUnitKH.Text = "microdarcy" : Type(h.txtKH_Initial, "0.1") : Type(h.txtPhi_Initial, "0.1") : Type(h.txtPressureSat, "5")
    End Sub

    ' PDOS: the Numerical window opens on the stored values; Sim runs the pressure decay model.
    <Fact>
    Public Sub PdosSimulation()
        OpenHome("cmdPDOS")
        Ui(Sub()
               PdosSetUp()
               Dim p0 = PDOS.Pressure_Init_SI
               Forms.frmGEN_Main.mnuNumerical.PerformClick()
               Assert.Equal(1.0, PDOS.Pressure_Init_SI / p0, 9)
               Press(Forms.frmPDOS_Home.cmdsim)
               ' Gas flows from the grains into the cell: the cell pressure rises and levels off at equilibrium.
               With PDOS
                   Assert.Equal(100, .Result_Nb)
                   For i = 4 To .Result_Nb
                       Assert.True(.Result_Pressure(i) >= .Result_Pressure(i - 1))
                   Next
                   Assert.InRange(.Result_Pressure(.Result_Nb) - .Result_Pressure(.Result_Nb - 1), 0, 0.001 * .Result_Pressure(.Result_Nb))
                   Assert.True(.Result_Pressure(10) < 0.99 * .Result_Pressure(.Result_Nb))
                   ' Graph 1 (automatic X range) shows every simulated point.
                   Assert.Equal(.Result_Nb, VAR_GraphData(1).Simulation_NbPoints)
                   ' Calibration with no filling material (no mass, no density): the step curve has real pressures.
                   Type(Forms.frmPDOS_Parameters.txtFillling_density, "0") : Press(Forms.frmPDOS_Home.CheckCalibration)
                   Press(Forms.frmPDOS_Home.cmdsim)
                   Assert.Equal(21, .Result_Nb) : Assert.False(Double.IsNaN(.Result_Pressure(21)))
               End With
           End Sub)
    End Sub

    ' PDOS fit: the decay simulated with K 0.1 µD and φ 0.1 goes in as the measured series 1 (as the raw data
    ' window's finish puts it, linear fit, starting at 0 s); from K 0.05 µD, Run finds K back, and from
    ' K 0.05 µD and φ 0.15 it finds both (the grains' number follows φ), which accepted and run give the data.
    <Fact>
    Public Sub PdosFit()
        OpenHome("cmdPDOS")
        Ui(Sub()
               PdosSetUp()
               Dim h = Forms.frmPDOS_Home
               Press(h.cmdsim)
               Dim pEnd = PDOS.Result_Pressure(PDOS.Result_Nb)
               With PDOS
                   Dim n = .Result_Nb, v(3, n) As Double
                   For i = 1 To n
                       v(1, i) = .Result_Time(i) - .Result_Time(1) : v(2, i) = .Result_Pressure(i) : v(3, i) = 1
                   Next
                   Indice = 1
                   VAR_DataPoints(1).NbPoints = n : VAR_DataPoints(1).Values_SI = v
                   DataPoints_MinMax()
                   GEN_DataPoints_to_EditPoints()
                   Actualisation_EditPoints()
                   VAR_InfoProperties(1).Analytical_Type = "linear"
                   GEN_CalculFit_Fit()
               End With
               If Not h.checkKH_Fit.Checked Then Press(h.checkKH_Fit)
               If h.checkPhi_Fit.Checked Then Press(h.checkPhi_Fit)
               Type(h.txtKH_Initial, "0.05")
               Press(h.cmdRun)
               Assert.Equal(1.0, PDOS.KH_SI / (0.1 * 9.869233E-19), 3)
               Press(h.checkPhi_Fit) : Type(h.txtPhi_Initial, "0.15")
               Press(h.cmdRun)
               Assert.Equal(1.0, PDOS.KH_SI / (0.1 * 9.869233E-19), 3)
               Assert.Equal(0.1, PDOS.Phi_SI, 4)
               Press(h.cmdAccept) : Press(h.cmdsim)
               Assert.Equal(1.0, PDOS.Result_Pressure(PDOS.Result_Nb) / pEnd, 6)
               Assert.Equal(VAR_EditPoints(1).NbPoints, VAR_GraphData(1).EditPoints_NbPoints)
               ' Stop pressed during the fit's first simulation: the PDOS settings stay as they were.
               Dim t As New Timer With {.Interval = 1}, vCell = PDOS.cell_vol_SI
               AddHandler t.Tick, Sub() Press(h.cmdStop)
               t.Start() : Press(h.cmdRun) : t.Stop()
               Assert.Equal(vCell, PDOS.cell_vol_SI) : Assert.Equal(0.1, PDOS.Phi_SI, 4)
               ' The other fit loop stops on a zero initial K (K and φ fitted) and leaves φ as it is.
               PDOS.Adim_KH = 0 : PDOS_Boucle_Optim(False)
               Assert.Equal(0.1, PDOS.Phi_SI, 4)
           End Sub)
    End Sub

    ' PDOS slopes for a fit of K and φ from K 0.05 µD (data simulated at 0.1 µD): the slope in φ is the one
    ' taken when φ alone is fitted, i.e. K is back at its value when φ is stepped.
    <Fact>
    Public Sub PdosGradientSlopes()
        OpenHome("cmdPDOS")
        Ui(Sub()
               PdosSetUp()
               Dim h = Forms.frmPDOS_Home
               Press(h.cmdsim)
               With PDOS
                   Dim n = .Result_Nb, v(3, n) As Double
                   For i = 1 To n
                       v(1, i) = .Result_Time(i) - .Result_Time(1) : v(2, i) = .Result_Pressure(i) : v(3, i) = 1
                   Next
                   Indice = 1
                   VAR_DataPoints(1).NbPoints = n : VAR_DataPoints(1).Values_SI = v
                   DataPoints_MinMax()
                   GEN_DataPoints_to_EditPoints()
                   Actualisation_EditPoints()
                   VAR_InfoProperties(1).Analytical_Type = "linear"
                   GEN_CalculFit_Fit()
                   Type(h.txtKH_Initial, "0.05")
                   Press(h.cmdsim)
                   Dim f As Double, x = {0, 1.0, 1.0}, df(2), dPhi(1) As Double
                   PDOS_Optim_Fct_Cout(f)
                   .KH_Fit = True : .Phi_Fit = True : .X_Init = {0, .Adim_KH, .Phi_SI}
                   PDOS_Optim_Gradients(f, x, df)
                   .KH_Fit = False : .X_Init = {0, .Phi_SI}
                   PDOS_Optim_Gradients(f, {0, 1.0}, dPhi)
                   Assert.Equal(1.0, df(2) / dPhi(1), 6)
               End With
           End Sub)
    End Sub
    ' PDOS grid of a cylinder meshed with as many radial as axial cells (10 and 10): the two rim cells take
    ' 1/40 and 1/20 of the length and every cell width is positive.
    <Fact>
    Public Sub PdosCylinderGrid()
        OpenHome("cmdPDOS")
        Ui(Sub()
               Sample.Geometrie = "cylindrical" : Sample.Length_SI = 0.05 : PDOS.Length_Ref = 0.05 : PDOS.Adim_Rayon = 0.4
               PDOS_Numerical.NbMaille_r = 10 : PDOS_Numerical.NbMaille_z = 10 : PDOS_Numerical.NbMaille_y = 1
               PDOS_Gestion_DrDyDz()
               With PDOS_Numerical
                   Assert.Equal({0.025, 0.05}, {.PDOS_Dz(1), .PDOS_Dz(2)})
                   Assert.True(.PDOS_Dz.Skip(1).Concat(.PDOS_Dr.Skip(1)).All(Function(d) d > 0))
               End With
               ' A one-dimensional sample asked with 4 axial cells: the halved mesh still spans half the length.
               Sample.Geometrie = "OneDimentional" : PDOS_Numerical.NbMaille_z = 4
               PDOS_NbMailles_Proportion() : PDOS_Gestion_DrDyDz()
               Assert.Equal(0.5, PDOS_Numerical.PDOS_Dz.Skip(1).Sum(), 9)
           End Sub)
    End Sub
    ' PDOS cube of 2 cm (rectangular, not granular, 3 cells a half side): its three faces at index 1 are alike,
    ' so the flow sums over them that the cell pressure's Newton step uses are equal.
    <Fact>
    Public Sub PdosCubeFaces()
        OpenHome("cmdPDOS")
        Ui(Sub()
               PdosSetUp()
               Dim h = Forms.frmPDOS_Home
               Press(h.CheckGranular)
               h.cboPDOS_Geometry.Text = h.cboPDOS_Geometry.Items(3).ToString()
               Type(h.txtSampleLength_x, "2") : Type(h.txtSampleLength_y, "2") : Type(h.txtSampleLength_z, "2")
               PDOS_Numerical.NbMaille_r = 6 : PDOS_Numerical.NbMaille_y = 6 : PDOS_Numerical.NbMaille_z = 6
               Press(h.cmdsim)
               Assert.Equal("rectangular", Sample.Geometrie)
               Dim som(6) As Double, pext = 1.0, pOld = 1.0
               PDOS_CondLim_Cartesien(som, pext, pOld)
               Assert.True(som(1) > 0)
               ' The x face sums every cell (1, J, K): the exterior density times the face area over Dr(1)/2.
               With PDOS_Numerical
                   Dim area = 0.0
                   For j = 1 To .NbMaille_j : For k = 1 To .NbMaille_k : area += .PDOS_Dy(j) * .PDOS_Dz(k) : Next : Next
                   Assert.Equal(1.0, som(1) * .PDOS_Dr(1) / 2 / (.Vect_PDOS(.P_Nb + 1, 7) * .PDOS_Dt * area), 6)
               End With
               Assert.Equal(1.0, som(3) / som(1), 6)
               Assert.Equal(1.0, som(5) / som(1), 6)
               ' Both phases connected, uniform pressure: the Jacobian's low-phase row of cell (1, 1, 2) holds its exchange
               ' with the cell's high phase one column left of the diagonal, and its z-plus neighbour two columns right.
               ' This run has 4 cells in j and 3 in k.
               h.cboMilieu_Model.Text = h.cboMilieu_Model.Items(1).ToString()
               Type(h.txtKL_Initial, "0.01") : Type(h.txtEchange_Initial, "10000") : Type(h.txtFraction_Initial, "0.5")
               PDOS_Numerical.NbMaille_y = 8
               Press(h.cmdsim)
               With PDOS_Numerical
                   Dim m = .Ndiag, jac(.P_Nb, 2 * m + 1), f(.P_Nb), c(18, .P_Nb \ 2) As Double, p = .P_Prof(1)
                   For j = 1 To .P_Nb : .P_Prof(j) = p : PDOS_Vect_Trav(j, p) : Next
                   Calcul_Coeff_F_cartesien(c)
                   J_F_dble_cartesien(1, f, .P_Prof, .P_Prof, jac, som, PDOS.Adim_Echange, p, 0.05, 0.05, PDOS.Milieu_Model, c)
                   Assert.Equal(1.0, jac(4, m + 3) / (.Vect_PDOS(4, 7) * c(13, 2)), 9)
                   Assert.Equal(1.0, jac(4, m) / (.Vect_PDOS(4, 7) * PDOS.Adim_Echange), 9)
                   ' Cell (2, 2, 2): its y-minus and y-plus neighbours sit 2·NbMaille_k columns either side of the diagonal, and
                   ' NbMaille_k columns in the single-porosity Jacobian.
                   Dim r = 3 + 2 * .NbMaille_k + 2 * .NbMaille_j * .NbMaille_k, e = (r + 1) \ 2, js(.P_Nb \ 2, m + 1), fs(.P_Nb \ 2) As Double
                   Assert.Equal(1.0, jac(r, m + 1 - 2 * .NbMaille_k) / (.Vect_PDOS(r, 7) * c(9, e)), 9)
                   Assert.Equal(1.0, jac(r, m + 1 + 2 * .NbMaille_k) / (.Vect_PDOS(r, 7) * c(7, e)), 9)
                   J_F_simple_cartesien(1, fs, .P_Prof, .P_Prof, js, som, p, 0.05, 0.05, "simple", c)
                   Assert.Equal(1.0, js(e, m \ 2 + 1 - .NbMaille_k) / (.Vect_PDOS(e, 7) * c(9, e)), 9)
                   Assert.Equal(1.0, js(e, m \ 2 + 1 + .NbMaille_k) / (.Vect_PDOS(e, 7) * c(7, e)), 9)
               End With
           End Sub)
    End Sub
    ' Save and reopen a PDOS project: K, cell volume, grains and saturation pressure come back as saved.
    <Fact>
    Public Sub SaveAndReopenPdosProject()
        OpenHome("cmdPDOS")
        Ui(Sub()
               PdosSetUp()
               Forms.frmPDOS_Home.Validate_Renamed()
               Dim k = PDOS.KH_Initial_SI, p = PDOS.Pressure_Sat_SI
               Assert.Equal(1.0, k / (0.1 * 9.869233E-19), 6)
               GEN_Info.NomProjet = Path.Combine(TempDir(), "pdos.cydx")
               Forms.frmGEN_Main.Save()
               PDOS.KH_Initial_SI = 0 : PDOS.Pressure_Sat_SI = 0
               Select_Open()
               Assert.Equal("PDOS", GEN_Info.Categorie)
               Assert.Equal(1.0, PDOS.KH_Initial_SI / k, 10)
               Assert.Equal(p, PDOS.Pressure_Sat_SI, 6)
           End Sub)
    End Sub

    ' With the database option on, saving a PERM project records it and its K in the database file.
    <Fact>
    Public Sub PermDatabaseRecord()
        OpenHome("cmdPERM")
        Ui(Sub()
               Dim h = Forms.frmPERM_Home
               SampleAndGas()
               Press(h.cmdDataPoints)
               Dim d = Forms.frmPERM_DataPoints_SS
               For i = 0 To 4
                   d.flextable.Item(2, i).Value = CStr(0.5 + 0.5 * i)
                   d.flextable.Item(3, i).Value = GasFlow(0.0000000000001, 0, 50000.0 * (1 + i)).ToString("R")
               Next
               Press(d.cmdValidate)
               Press(h.cmdCalcul)
               Press(Forms.frmPERM_Calcul_SS.cmdrun)
               Dim dir = TempDir()
               GEN_Info.DTB_Activated = True : GEN_Info.DTB_current_Dir = dir : GEN_Info.DTB_current_Name = Path.Combine(dir, "db.cyd")
               GEN_Info.NomProjet = Path.Combine(dir, "perm7.cydx") : GEN_Info.NomProjetShort = "perm7.cydx"
               Try
                   Forms.frmGEN_Main.Save()
               Finally
                   GEN_Info.DTB_Activated = False
               End Try
               Dim db = File.ReadAllText(GEN_Info.DTB_current_Name)
               Assert.Contains("perm7.cydx", db)
               Assert.Contains("""Permeability_perm7"",""Permeability_SI"",""" & Permeability.K_SI.ToString(Globalization.CultureInfo.InvariantCulture) & """", db)
           End Sub)
    End Sub

    Private Shared Function TempDir() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "permtest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ' Transient (USS) set-up: experiment type, sample and gas, K, pressures and volumes (data points window),
    ' duration (Numerical menu).
    Private Shared Sub UssSetUp()
        Dim h = Forms.frmPERM_Home
        Press(h.optionExperiment(0))
        SampleAndGas()
        Press(h.cmdCalcul)
        Type(Forms.frmPERM_Calcul_USS.txtK_Initial, "0.1")
        Press(h.cmdDataPoints)
        Dim d = Forms.frmPERM_DataPoints_USS
        d.txt_Pressure(0).Text = "1" : d.txt_Pressure(1).Text = "5" : d.txt_Pressure(2).Text = "0" : d.txt_Pressure(3).Text = "0"
        d.txtVol_USS(1).Text = "10" : d.txtVol_USS(2).Text = "10"
        Press(d.cmdValidate)
        Assert.Equal(500000.0, Permeability_USS.Pressure_SI(1))
        Forms.frmGEN_Main.mnuNumerical.PerformClick()
        If Forms.frmPERM_Parameters_USS.Checkduration_from_Files.Checked Then Press(Forms.frmPERM_Parameters_USS.Checkduration_from_Files)
        Type(Forms.frmPERM_Parameters_USS.txtDuration, "100")
    End Sub

    ' Transient (USS): the direct simulation gives the two pressure histories.
    <Fact>
    Public Sub TransientPermeability()
        OpenHome("cmdPERM")
        Ui(Sub()
               UssSetUp()
               ' Closed and reopened, the data points window keeps the pressures.
               Forms.frmPERM_DataPoints_USS.Close() : Press(Forms.frmPERM_Home.cmdDataPoints)
               Assert.Equal({100000.0, 500000.0}, {Permeability_USS.Pressure_SI(0), Permeability_USS.Pressure_SI(1)})
               Press(Forms.frmPERM_Calcul_USS.cmdSimDirect)
               ' Gas crosses the sample: downstream pressure rises towards the upstream one, always below it.
               With Permeability_USS
                   Assert.Equal(101, .Result_Time.Length)
                   For i = 2 To 100
                       Assert.True(.Result_Pressure(2, i) > .Result_Pressure(2, i - 1) AndAlso .Result_Pressure(2, i) < .Result_Pressure(1, i))
                   Next
               End With
           End Sub)
    End Sub

    ' USS fit: the two pressure histories simulated with K 0.1 mD, b 0.5 bar and φ 0.2 go in as measured
    ' series 7 and 8 (as a load puts them); from K 0.07 mD, b 0.8 bar and φ 0.15, the fit on both pressures
    ' (on the data points, fine time steps, 10 cells) finds K, b and φ back.
    <Fact>
    Public Sub TransientFit()
        OpenHome("cmdPERM")
        Ui(Sub()
               UssSetUp()
               Type(Forms.frmPERM_Parameters_USS.txtUSS_precision, "0.0001") : Type(Forms.frmPERM_Parameters_USS.txtUSS_Nb_mailles, "10")
               Dim c = Forms.frmPERM_Calcul_USS
               If Not c.Check_Klinken_USS_corr.Checked Then Press(c.Check_Klinken_USS_corr)
               Type(c.txtb_Initial, "0.5")
               Press(c.cmdSimDirect)
               With Permeability_USS
                   For side = 1 To 2
                       Dim n = 20, v(3, n) As Double
                       For i = 1 To n
                           v(1, i) = .Result_Time(5 * i) : v(2, i) = .Result_Pressure(side, 5 * i) : v(3, i) = 1
                       Next
                       Indice = 6 + side
                       VAR_DataPoints(Indice).NbPoints = n : VAR_DataPoints(Indice).Values_SI = v
                       DataPoints_MinMax()
                       GEN_DataPoints_to_EditPoints()
                   Next
               End With
               Dim p = Forms.frmPERM_Parameters_USS
               If Not p.CheckFitOnData.Checked Then Press(p.CheckFitOnData)
               Press(c.checkP_Fit(3))
               If Not c.checkK_Fit.Checked Then Press(c.checkK_Fit)
               If Not c.Checkb_fit.Checked Then Press(c.Checkb_fit)
               If Not c.CheckPhi_Fit.Checked Then Press(c.CheckPhi_Fit)
               Type(c.txtK_Initial, "0.07") : Type(c.txtb_Initial, "0.8") : Type(c.txtPhi_Initial, "0.15")
               Press(c.cmdrun)
               Assert.Equal(1.0, Permeability.K_SI / (0.1 * 9.869233E-16), 2)
               Assert.InRange(Permeability.b_SI, 49000.0, 51000.0)
               Assert.Equal(0.2, Permeability_USS.Phi_SI, 3)
           End Sub)
    End Sub

    ' Transient (USS): compressibilities of 0.0025 1/bar typed for reservoir 1 and the cell in the data points
    ' window, then another box left (the window re-reads every box), are kept, shown so and written in the report.
    <Fact>
    Public Sub TransientCompressibilitiesTypedAreKeptAndReported()
        OpenHome("cmdPERM")
        Dim file = Path.Combine(TempDir(), "report.txt")
        Ui(Sub()
               UssSetUp()
               Dim d = Forms.frmPERM_DataPoints_USS
               Type(d.txtComprV(1), "0.0025") : Type(d.txtComprCell, "0.0025") : Type(d.txtVol_USS(1), "10")
               Assert.Equal(0.000000025, Permeability_USS.ComprV_SI(1), 15) : Assert.Equal(0.000000025, Permeability_USS.ComprCell_SI, 15)
               Assert.Equal({0.0025, 0.0025}, {CDbl(d.txtComprV(1).Text), CDbl(d.txtComprCell.Text)})
               ' Output times on a log scale (base 2) are written in the simulation block.
               If Not Forms.frmPERM_Parameters_USS.checkLogScale.Checked Then Press(Forms.frmPERM_Parameters_USS.checkLogScale)
               Type(Forms.frmPERM_Parameters_USS.txtBase, "2")
               Assert.True(Simul_Output.LogScale)
               Type(Forms.frmPERM_Parameters_USS.txtAccuracy, "1.0E-06") : Type(Forms.frmPERM_Parameters_USS.txtOptimParamBorne, "20")
               Assert.Equal({0.000001, 20.0}, {Permeability_USS.Accuracy, Permeability_USS.Param_Limit})
               GEN_Info.FileReport = ""
               AnswerFileDialog(file)
               Press(Forms.frmPERM_Home.cmdReport)
           End Sub)
        Dim text = IO.File.ReadAllText(file)
        Assert.Contains(vbTab & "C V1" & vbTab & "2.50E-03" & vbTab & "1/bar", text)
        Assert.Contains(vbTab & "C cell" & vbTab & "2.50E-03" & vbTab & "1/bar", text)
        Assert.Contains("log scale base" & vbTab & "2", text)
    End Sub
    ' Save and reopen a PERM project: sample, gas, data points, Klinkenberg correlation and the USS set-up
    ' come back as they were saved.
    <Fact>
    Public Sub SaveAndReopenPermProject()
        OpenHome("cmdPERM")
        Ui(Sub()
               Dim h = Forms.frmPERM_Home
               SampleAndGas()
               Press(h.cmdDataPoints)
               Dim d = Forms.frmPERM_DataPoints_SS
               d.flextable.Item(2, 0).Value = "0.5" : d.flextable.Item(3, 0).Value = "2"
               d.flextable.Item(2, 1).Value = "1" : d.flextable.Item(3, 1).Value = "4.5"
               Press(d.cmdValidate)
               Permeability_USS.Pressure_SI(1) = 420000.0
               Klinken_Correl.Kg_SI = 1.0E-14
               Dim dir = Path.Combine(Path.GetTempPath(), "permtest_" & Guid.NewGuid().ToString("N"))
               Directory.CreateDirectory(dir)
               GEN_Info.NomProjet = Path.Combine(dir, "perm.cydx")
               Forms.frmGEN_Main.Save()
               Assert.True(File.Exists(GEN_Info.NomProjet))
               Sample.Length_SI = 0 : PermFluid.Viscosity_SI = 0 : Permeability.Number_Of_Points = 0
               Permeability_USS.Pressure_SI(1) = 0 : Klinken_Correl.Kg_SI = 0
               Select_Open()
               Assert.Equal(0.05, Sample.Length_SI, 10)
               Assert.Equal(0.000018, PermFluid.Viscosity_SI, 10)
               Assert.Equal(2, Permeability.Number_Of_Points)
               Assert.Equal(100000.0, Permeability.Data_DP_SI(2), 6)
               Assert.Equal(420000.0, Permeability_USS.Pressure_SI(1), 6)
               Assert.Equal(1.0, Klinken_Correl.Kg_SI / 1.0E-14, 10)
           End Sub)
    End Sub
    ' DarcyPress: the experiment window, the pressure edit window, and Load model, which takes another
    ' project's set-up (volumes, pressures) without its data points.
    <Fact>
    Public Sub DarcyPressLoadModel()
        OpenHome("cmdDarcyPress")
        Ui(Sub()
               Dim h = Forms.frmPERM_Home
               Assert.Equal("darcypress", GEN_Info.Categorie)
               Press(h.cmdExperiment)
               Assert.True(Forms.frmPERM_DarcyPress_Experiment.Visible)
               Press(h.cmdPressure_Offset)
               Assert.True(Forms.frmPERM_Pressure_Edit.Visible)
               Permeability_USS.Vol_USS_SI(1) = 0.00002 : Permeability_USS.Pressure_SI(1) = 300000.0
               Dim dir = Path.Combine(Path.GetTempPath(), "permtest_" & Guid.NewGuid().ToString("N"))
               Directory.CreateDirectory(dir)
               GEN_Info.NomProjet = Path.Combine(dir, "model.cydx")
               Forms.frmGEN_Main.Save()
               Permeability_USS.Vol_USS_SI(1) = 0 : Permeability_USS.Pressure_SI(1) = 0
               GEN_Info.File_Model = GEN_Info.NomProjet
               Press(h.cmdLoadModel)
               Assert.Equal(0.00002, Permeability_USS.Vol_USS_SI(1), 12)
               Assert.Equal(300000.0, Permeability_USS.Pressure_SI(1), 6)
               Assert.DoesNotContain(Messages, Function(m) m.StartsWith("error when loading"))
           End Sub)
    End Sub
    ' DarcyPress: the volumes and compressibility window (from the experiment window) stores what is typed
    ' and shows what is stored; the sintered-disk window takes the tubings' Poiseuille share off the measured
    ' disk permeability; a recorded pressure channel chosen in the data points window fills series 17.
    <Fact>
    Public Sub DarcyPressVolumesDisksChannels()
        OpenHome("cmdDarcyPress")
        Ui(Sub()
               Dim h = Forms.frmPERM_Home
               Press(h.cmdExperiment)
               Dim e = Forms.frmPERM_DarcyPress_Experiment
               Press(e.cmdDead_Saved_Vol_Compr)
               Dim v = Forms.frmPERM_DarcyPress_Volume_Compr
               Assert.True(v.Visible)
               If v.check_Dead_Volume_Auto(1).Checked Then Press(v.check_Dead_Volume_Auto(1))
               Type(v.txtVol(1), "12")
               Type(v.txtVol(4), "7") : Type(v.txtComprCell, "0.0025") : Type(v.txtDead_Volume(1), "1.5")
               With Permeability_USS
                   Assert.Equal(0.000012, .Vol_Saved_SI(2, 1), 12)
                   Assert.Equal(0.000007, .Vol_Saved_SI(1, 1), 12)
                   Assert.Equal(0.000000025, .ComprCell_SI, 15)
                   Assert.Equal(0.0000015, .Dead_Volume_SI(1), 12)
                   .Vol_Saved_SI(2, 4) = 0.00003
               End With
               v.Actualise_Frames()
               Assert.Equal(30.0, CDbl(v.txtVol(5).Text), 6)
               ' Closed and reopened, the window keeps what it shows.
               v.Close() : Press(e.cmdDead_Saved_Vol_Compr) : v = Forms.frmPERM_DarcyPress_Volume_Compr
               Assert.Equal(50.0, Permeability_USS.Vol_Saved_SI(2, 2) * 1000000.0, 9)
               ' Disk 2 cm across, 0.5 cm thick, 100 mD measured; tubings 1 mm x 10 cm and 2 mm x 20 cm.
               Press(e.cmdCorrFritte)
               Dim t = Forms.frmPERM_Tubing_Correction_USS
               Type(t.txtTubing_Diameter(1), "1") : Type(t.txtTubing_Length(1), "10")
               Type(t.txtTubing_Diameter(2), "2") : Type(t.txtTubing_Length(2), "20")
               Type(t.txtFrittes(0), "2") : Type(t.txtFrittes(1), "0.5") : Type(t.txtFrittes(2), "100")
               Press(t.cmdCalculate)
               Dim a = Math.PI * 0.02 ^ 2 / 4, km = 100 * 9.869233E-16
               Dim rt = 128 * 0.1 / (Math.PI * 0.001 ^ 4) + 128 * 0.2 / (Math.PI * 0.002 ^ 4)
               Assert.Equal(1.0, Permeability_USS.Fritte_Perm_Corr_SI / (0.005 / a / (0.005 / (a * km) - rt)), 6)
               ' A recorded channel (channel A's record) linked to series 17 as the user picks it.
               Dim rec = Channel(1).I_Data_Record, pts(3, 3) As Double
               For i = 1 To 3
                   pts(1, i) = 10 * i : pts(2, i) = 100000.0 + i
               Next
               VAR_DataPoints(rec).NbPoints = 3 : VAR_DataPoints(rec).Values_SI = pts
               Press(h.cmdDataPoints)
               Dim d = Forms.frmPERM_DarcyPress_DataPoints
               Assert.Equal("channel A", d.cboRawData_Channel(1).Items(0))
               d.ActiveControl = d.cboRawData_Channel(1)
               d.cboRawData_Channel(1).SelectedIndex = -1 : d.cboRawData_Channel(1).SelectedIndex = 0
               With VAR_DataPoints(17)
                   Assert.Equal(3, .NbPoints)
                   Assert.Equal(100002.0, .Values_SI(2, 2))
                   Assert.Equal(rec, CInt(.Values_SI(3, 1)))
               End With
               Assert.Equal(17, CInt(VAR_DataPoints(rec).Values_SI(3, 1)))
               ' The window shows the current series (P up, 8) checked among its options.
               Indice = 8 : d.Actualise_Frames()
               Assert.True(d.optionPressures(2).Checked)
               ' A window layout saved with no LED open holds no LED (a single 0), not the previous list.
               DAQ_Misc.DAQ.INT_indice_LED = {7}
               Select_MnuDisplayGraph_PERM()
               Press(Forms.frmPERM_GraphTable_Selection._cmdAffichage_Save_1)
               Assert.Equal({0}, DAQ_Misc.DAQ.INT_indice_LED)
               Forms.frmPERM_GraphTable_Selection.Close()
           End Sub)
        Pump(500) ' the windows' pending paints, before the runner unloads the test domain
    End Sub

    ' PDOS raw data: a logger file (ms, mbar) with 5 bar before the pulse at 10 s, then 1 bar rising to 2 bar,
    ' loaded from the raw data window; the pressure edit (its defaults: pulse found by a drop over 100 mbar,
    ' the point after it dropped, points averaged by time window) gives the decay as series 1, time from 0,
    ' and the saturation pressure (absolute) from the points before the pulse.
    <Fact>
    Public Sub PdosRawDataLoad()
        OpenHome("cmdPDOS")
        Dim file = Path.Combine(TempDir(), "pdos.csv")
        Dim mbar = Function(t As Integer) If(t < 10, 5000, 2000 - 1000 * Math.Exp(-(t - 10) / 20))
        IO.File.WriteAllLines(file, Enumerable.Range(0, 101).Select(Function(t) (1000 * t) & "," & mbar(t).ToString("R", Globalization.CultureInfo.InvariantCulture)))
        Ui(Sub()
               Dim h = Forms.frmPDOS_Home
               Press(h.cmdExperiment_Data)
               Dim r = Forms.frmPDOS_RawData
               Navigation.Modif = False
               AnswerFileDialog(file)
               Press(r.cmdLoad_RawFile)
               Assert.Equal(101, VAR_DataPoints(2).NbPoints)
               Assert.Equal({100.0, 500000.0}, {VAR_DataPoints(2).Values_SI(1, 101), VAR_DataPoints(2).Values_SI(2, 10)})
               Press(r.cmdfinish)
               Press(h.cmdpressure_Edit)
               Press(Forms.frmPDOS_Pressure_Edit.cmdPressure)
               Assert.Equal("10.000", Forms.frmPDOS_Pressure_Edit.txtInitialT.Text)
               ' Windows: 1 point below 0.1 s and below 1 s, 4 below 10 s, 10 below 100 s (an unfinished group is dropped).
               With VAR_DataPoints(1)
                   Dim times = Enumerable.Range(1, .NbPoints).Select(Function(i) .Values_SI(1, i)).ToArray()
                   Assert.Equal({0.0, 1, 2, 4.5, 10, 15.5, 25.5, 35.5, 45.5, 55.5, 65.5, 75.5}, times)
                   Assert.Equal(100 * mbar(11), .Values_SI(2, 1), 6)
                   Assert.Equal(100 * Enumerable.Range(14, 4).Average(Function(t) mbar(t)), .Values_SI(2, 4), 6)
               End With
               Assert.Equal(500000.0 + PDOS.Manip_P_Atm_SI, PDOS.Pressure_Sat_SI, 6)
               ' The averaging windows keep their number format through the validation.
               Assert.DoesNotContain(PDOS.Manip_Average_F.Take(5), Function(f) String.IsNullOrEmpty(f))
               ' A removal pass over an even count (first 100 points, no pair merged) keeps the last one.
               VAR_DataPoints(2).NbPoints = 100
               r.txtRemove_Interval.Text = "0" : r.TxtRemove_NbLoops.Value = 1
               Press(r.cmdRemove)
               Assert.Equal(100, VAR_DataPoints(2).NbPoints) : Assert.Equal(99.0, VAR_DataPoints(2).Values_SI(1, 100))
           End Sub)
    End Sub

    ' The ASCII report (home's Report button, a file picked in its save dialog) holds the experiment,
    ' the calculated K in its unit and the data table.
    <Fact>
    Public Sub PermAsciiReport()
        OpenHome("cmdPERM")
        Dim file = Path.Combine(TempDir(), "report.txt")
        Ui(Sub()
               Dim h = Forms.frmPERM_Home
               SampleAndGas()
               Press(h.cmdDataPoints)
               Dim d = Forms.frmPERM_DataPoints_SS
               For i = 0 To 4
                   d.flextable.Item(2, i).Value = CStr(0.5 + 0.5 * i)
                   d.flextable.Item(3, i).Value = GasFlow(0.0000000000001, 0, 50000.0 * (1 + i)).ToString("R")
               Next
               Press(d.cmdValidate)
               Press(h.cmdCalcul)
               Press(Forms.frmPERM_Calcul_SS.cmdrun)
               GEN_Info.FileReport = ""
               AnswerFileDialog(file)
               Press(h.cmdReport)
           End Sub)
        Dim text = IO.File.ReadAllText(file)
        Assert.Contains("length:" & vbTab & "5.000" & vbTab & "cm", text)
        Assert.Contains("type:" & vbTab & "Steady-State", text)
        Assert.Contains("permeability:" & vbTab & "101.325" & vbTab & "mdarcy", text)
        ' Gas table: the first point's (Pin² - Pout²)/2Pout is 0.625 bar for 0.5 bar over 1 bar.
        Assert.Matches("\t0\.625\t[0-9.]+\t0\.625\t", text)
        ' The gas experiment's graphs, gas permeability to K vs 1/P, not the liquid one.
        Assert.Contains("KLINKENBERG CORRECTION", text) : Assert.DoesNotContain("LIQUID PERMEABILITY", text)
    End Sub

    ' DarcyPress pressure edit: the raw P down and P up (series 17 and 18, 0 to 60 s) cut to the window
    ' 10 s to 50 s, less their offsets (100 mbar and 0.5 bar), go to P down and P up (series 7 and 8) from
    ' time 0, and DP (series 14) is the difference.
    <Fact>
    Public Sub DarcyPressPressureEdit()
        OpenHome("cmdDarcyPress")
        Ui(Sub()
               For k = 0 To 1
                   Dim v(3, 61) As Double
                   For i = 1 To 61
                       v(1, i) = i - 1 : v(2, i) = If(k = 0, 100000.0 + 500 * (i - 1), 600000.0 - 1000 * (i - 1)) : v(3, i) = 1
                   Next
                   VAR_DataPoints(17 + k).NbPoints = 61 : VAR_DataPoints(17 + k).Values_SI = v
               Next
               Press(Forms.frmPERM_Home.cmdPressure_Offset)
               Dim p = Forms.frmPERM_Pressure_Edit
               Assert.Equal("60.00", p.txtFinalT.Text)
               Type(p.txtInitialT, "10") : Type(p.txtFinalT, "50")
               Assert.Equal({"mbar", "bar"}, {p.cboUnit_P_OffSet(0).Text, p.cboUnit_P_OffSet(1).Text})
               Type(p.txtP_OffSet(0), "100") : Type(p.txtP_OffSet(1), "0.5")
               p.Check_Calcul_DP.CheckState = CheckState.Checked
               Press(p.cmdPressure)
               For Each n In {7, 8, 14}
                   Assert.Equal(41, VAR_DataPoints(n).NbPoints)
                   Assert.Equal({0.0, 40.0}, {VAR_DataPoints(n).Values_SI(1, 1), VAR_DataPoints(n).Values_SI(1, 41)})
               Next
               Assert.Equal({95000.0, 115000.0}, {VAR_DataPoints(7).Values_SI(2, 1), VAR_DataPoints(7).Values_SI(2, 41)})
               Assert.Equal({540000.0, 500000.0}, {VAR_DataPoints(8).Values_SI(2, 1), VAR_DataPoints(8).Values_SI(2, 41)})
               Assert.Equal({-445000.0, -385000.0}, {VAR_DataPoints(14).Values_SI(2, 1), VAR_DataPoints(14).Values_SI(2, 41)})
               ' P up recorded 10 s longer (to 70 s): with no final time set, it becomes the later end.
               Dim w(3, 71) As Double
               For i = 1 To 71
                   w(1, i) = i - 1 : w(2, i) = 600000.0 : w(3, i) = 1
               Next
               VAR_DataPoints(18).NbPoints = 71 : VAR_DataPoints(18).Values_SI = w
               Permeability_USS.Manip_Temps_Final_SI = 0 : p.Actualise_Frames()
               Assert.Equal("70.00", p.txtFinalT.Text)
               ' P down recorded to 80 s, 10 s longer than P up: DP ends with P up's last sample (70 s).
               Dim d(3, 81) As Double
               For i = 1 To 81
                   d(1, i) = i - 1 : d(2, i) = 100000.0 : d(3, i) = 1
               Next
               VAR_DataPoints(17).NbPoints = 81 : VAR_DataPoints(17).Values_SI = d
               Type(p.txtFinalT, "80")
               Press(p.cmdPressure)
               Assert.Equal({71, 61, 61}, {VAR_DataPoints(7).NbPoints, VAR_DataPoints(8).NbPoints, VAR_DataPoints(14).NbPoints})
               Assert.Equal(-460000.0, VAR_DataPoints(14).Values_SI(2, 61))
           End Sub)
        Pump(500)
    End Sub

    ' Pressure edit, automatic branches: the window starts at the sample before the first jump of P down over
    ' the threshold (100 mbar, at 10 s), and the automatic P down offset is the mean of the 5 samples
    ' before that start.
    <Fact>
    Public Sub DarcyPressPressureEditAutomatic()
        OpenHome("cmdDarcyPress")
        Ui(Sub()
               Dim v(3, 31) As Double
               For i = 1 To 31
                   v(1, i) = i - 1 : v(2, i) = If(i <= 10, 100000.0 + 100 * (i - 1), 300000.0) : v(3, i) = 1
               Next
               VAR_DataPoints(17).NbPoints = 31 : VAR_DataPoints(17).Values_SI = v
               Press(Forms.frmPERM_Home.cmdPressure_Offset)
               Dim p = Forms.frmPERM_Pressure_Edit
               Type(p.txtAuto_DP, "100")
               p.checkAuto_Interval.CheckState = CheckState.Checked
               Assert.Equal(9.0, Permeability_USS.Manip_Temps_Init_SI)
               p.txt_NbPtsMoy.Text = "5"
               p.checkP_OffSet(0).CheckState = CheckState.Checked
               Assert.Equal(100600.0, Permeability_USS.Manip_P_OffSet_SI(0), 6)
               Press(p.cmdPressure)
               With VAR_DataPoints(7)
                   Assert.Equal(22, .NbPoints)
                   Assert.Equal({0.0, 300.0, 1.0, 199400.0}, {.Values_SI(1, 1), .Values_SI(2, 1), .Values_SI(1, 2), .Values_SI(2, 2)})
               End With
           End Sub)
        Pump(500)
    End Sub
End Class
