Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports QUARIDOR

' Purcell, Dispersion, Cuttings, Database and the curve-fitting tool, each opened from its home
' button and driven through its own forms; files go to a temp folder.
Public Class ModulesTests
    Implements IDisposable
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "quaridor_modules_" & Process.GetCurrentProcess().Id)
    Private Shared ReadOnly Answers As New Queue(Of String)
    Private Shared answerer As Timer

    Public Sub New()
        Directory.CreateDirectory(Dir)
        LogIn()
        SyncLock TestSupport.Messages
            TestSupport.Messages.Clear()
        End SyncLock
    End Sub

    ' Each test leaves the main window alone on screen.
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub()
               For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot Forms.frmGEN_Main).ToList()
                   f.Dispose()
               Next
           End Sub)
        Pump(200)
        Directory.Delete(Dir, True)
    End Sub

    ' The next file dialog the program opens is answered with this path (call on the UI thread).
    Private Shared Sub AnswerFileDialog(file As String)
        Answers.Enqueue(file)
        If answerer IsNot Nothing Then Return
        answerer = New Timer With {.Interval = 100}
        AddHandler answerer.Tick, Sub()
                                      Const bf = BindingFlags.NonPublic Or BindingFlags.Instance
                                      For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "DialogForm").ToList()
                                          Dim dlg = TryCast(f.GetType().GetField("owner", bf).GetValue(f), FileDialog)
                                          If dlg Is Nothing OrElse Answers.Count = 0 Then Continue For
                                          CType(GetType(FileDialog).GetField("fileNameComboBox", bf).GetValue(dlg), ComboBox).Text = Answers.Dequeue()
                                          GetType(FileDialog).GetMethod("OnClickOpenSaveButton", bf).Invoke(dlg, {Nothing, EventArgs.Empty})
                                      Next
                                  End Sub
        answerer.Start()
    End Sub

    ' Opens a module as its home button does.
    Private Shared Sub Home(button As String)
        Forms.frmGEN_Main.Show()
        Navigation.Modif = False
        Forms.frmGEN_Main.mnuFileNew.PerformClick()
        Forms.frmGEN_Home.Show()
        CType(Forms.frmGEN_Home.Controls.Find(button, True)(0), Button).PerformClick()
    End Sub

    ' Pastes (x, y) rows into the ASCII loading window and loads them.
    Private Shared Sub LoadAscii(x As Double(), y As Double(), unitX As String, unitY As String)
        With Forms.frmGEN_Ascii
            .cboUnitX.SelectedItem = unitX : .cboUnitY.SelectedItem = unitY
            .flextable.Rows.Clear()
            If .flextable.ColumnCount < 2 Then .flextable.ColumnCount = 2
            For i = 0 To x.Length - 1
                .flextable.Rows.Add(x(i).ToString("R"), y(i).ToString("R"))
            Next
            .txtPoints_Col_X.Value = 1 : .txtPoints_Col_Y.Value = 2
            .txtPoints_FirstRow.Value = 1 : .txtPoints_LastRow.Value = x.Length
            .cmdLoadData.PerformClick()
        End With
    End Sub

    ' Saves the project, then reopens it as the program opens a file.
    Private Shared Sub SaveAndReopen(file As String)
        GEN_Info.NomProjet = file
        Select_Save()
        Assert.True(IO.File.Exists(file), Said())
        Dim found As Boolean
        FindCategorie(found)
        Assert.True(found, Said())
        GEN_CleanUp_Project()
        Select_ValeursParDefault()
        Select_Open()
        Select_Initialisation()
    End Sub

    Private Shared Function Click(f As Form, name As String) As Control
        Dim c = f.Controls.Find(name, True)(0)
        CType(c, Button).PerformClick()
        Return c
    End Function

    ' Purcell: mercury intrusion/extrusion pasted, segments, porosity and radius, reservoir Pc,
    ' permeability laws; saved, reopened, reported; then an AutoPore .rpt file.
    <Fact>
    Public Sub Purcell()
        Const n = 25
        Dim p(2 * n - 1) As Double, v(2 * n - 1) As Double
        For i = 0 To n - 1
            p(i) = 2 * 10 ^ (i * 4.0 / (n - 1))                 ' 2 to 20000 psi
            v(i) = 0.5 / (1 + (300 / p(i)) ^ 2)                  ' cumulative volume, cm3
            p(2 * n - 1 - i) = p(i) : v(2 * n - 1 - i) = v(i) * 0.6 + 0.2 * v(n - 1)
        Next
        Ui(Sub()
               Home("cmdPUR")
               Assert.Equal("Purcell", GEN_Info.Categorie)
               Assert.True(Forms.frmPUR_Home.Visible, Said())
               Forms.frmPUR_Home.cboType_RawData.Text = "cumulative volume"
               Click(Forms.frmPUR_Home, "cmdLoadData")
               LoadAscii(p, v, "psi", "cm3")
               Assert.Equal(2 * n, VAR_DataPoints(2).NbPoints)
               Forms.frmPUR_Home.txttotalVolume.Text = "2"
               Click(Forms.frmPUR_Home, "cmdValidate")
               Click(Forms.frmPUR_Home, "cmdCurve_Type")
               Click(Forms.frmPUR_Type_Of_Curve, "cmdLance_Calcul")
               Assert.True(VAR_EditPoints(14).NbPoints > 0, Said())
               Click(Forms.frmPUR_Home, "cmdPc")
               ' Leverett scaling: a reservoir 4 times as permeable (same porosity) halves the reservoir Pc
               Dim pcRes = Function(kRes As String) As Double
                               SetText(Forms.frmPUR_Pc, "txtleverett_Perm_Pc_Hg", "100", "txtLeverett_Perm_Pc_res", kRes, "txtLeverett_Porosity_Pc_Hg", "0.2", "txtLeverett_Porosity_Pc_res", "0.2")
                               Click(Forms.frmPUR_Pc, "cmdvalidate")
                               Indice = 17
                               Forms.frmPUR_Home.PUR_Calcul_GraphData_XY_Pc_h()
                               Assert.True(VAR_GraphData(17).Analytical_NbPoints > 10, Said())
                               Return VAR_GraphData(17).Analytical_Value(2, 10)
                           End Function
               Dim pc1 = pcRes("100")
               Assert.True(pc1 > 0) : Assert.Equal(pc1 / 2, pcRes("400"), 6)
               ' the same fluid on both sides is refused: a warning, and both names back to the placeholders
               Forms.frmPUR_Pc.cboRefFluid.Text = "oil" : Forms.frmPUR_Pc.cboNonRefFluid.Text = "oil"
               Assert.True(Said().Contains("the two fluids are identical") AndAlso NonRefFluid.Name = "nonref", Said())
               Click(Forms.frmPUR_Home, "cmdPerm")
               Assert.DoesNotContain("error: missing or non numeric data", Said())
               ' a porosity with more digits than the window shows is kept as the window stays open
               Forms.frmPUR_Home.txttotalVolume.Text = "2.1" : Click(Forms.frmPUR_Home, "cmdValidate")
               Assert.Equal(Purcell_Porosity(), PUR_Misc.Purcell.PUR_Perm_Porosity_SI)
               Forms.frmPUR_Home.txttotalVolume.Text = "2" : Click(Forms.frmPUR_Home, "cmdValidate")
               For Each b In {"cmdFit", "cmdCalculateSwanson", "cmdcalculate_Thomeer", "cmdFit_Fractal"}
                   Click(Forms.frmPUR_Permeability, b)
               Next
               GEN_Defaut.GEN_Info.Client = "Stored Co" : Click(Forms.frmPUR_Home, "cmdInfos")     ' the information window opens on it, with no message
               Assert.True("Stored Co" = GEN_Defaut.GEN_Info.Client AndAlso Not Said().Contains("reference number"), GEN_Defaut.GEN_Info.Client & ": " & Said())
           End Sub)
        Assert.True(Purcell_Porosity() > 0, String.Join("|", TestSupport.Messages))
        Ui(Sub()
               SaveAndReopen(Path.Combine(Dir, "pur.cydx"))
               Assert.Equal(2 * n, VAR_DataPoints(2).NbPoints)
               AnswerFileDialog(Path.Combine(Dir, "pur.txt"))
               DialogAscii("save")
           End Sub)
        Assert.Contains("porosity:" & vbTab & "0.250", File.ReadAllText(Path.Combine(Dir, "pur.txt")))
        ' AutoPore report: header fields (sample, mass, angle, IFT, Hg density), then psi/cm3 pairs.
        Dim rpt = Path.Combine(Dir, "s1.rpt")
        File.WriteAllText(rpt, "AutoPore,S1,1.5,x,x,130,480,13.53,x" & vbCrLf & String.Join(vbCrLf, Enumerable.Range(0, n).Select(Function(i) p(i).ToString("R") & "," & v(i).ToString("R"))) & vbCrLf)
        Ui(Sub()
               Home("cmdPUR")
               Forms.frmPUR_Home.cboType_RawData.SelectedItem = "Autopore .rpt"
               AnswerFileDialog(rpt)
               Click(Forms.frmPUR_Home, "cmdLoadData")
           End Sub)
        Assert.True(n = VAR_DataPoints(2).NbPoints, Said())
        Assert.Equal("S1", GEN_Info.SampleName)
        Assert.Equal(p(n - 1) * 6894.757, VAR_DataPoints(2).Values_SI(1, n), 1)
    End Sub

    ' A Purcell project whose fractal fit holds D2 2.5, a2 0.4, D3 2.8, a3 0.6: reopened, the permeability window shows each in its box.
    <Fact>
    Public Sub PurcellFractalPrefactorsShown()
        Ui(Sub()
               Home("cmdPUR")
               With PUR_Misc.Purcell
                   .PUR_Fractal_D2 = 2.5 : .PUR_Fractal_a2 = 0.4 : .PUR_Fractal_D3 = 2.8 : .PUR_Fractal_a3 = 0.6
               End With
               SaveAndReopen(Path.Combine(Dir, "fractal.cydx"))
               Click(Forms.frmPUR_Home, "cmdPerm")
               With Forms.frmPUR_Permeability
                   Assert.Equal({"2.500", "0.400", "2.800", "0.600"}, {.TxtFractal_D2.Text, .TxtFractal_a2.Text, .TxtFractal_D3.Text, .TxtFractal_a3.Text})
               End With
           End Sub)
    End Sub

    Private Shared Function OpenForm(name As String, Optional text As String = Nothing) As Form
        Return Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Name = name AndAlso (text Is Nothing OrElse f.Text = text))
    End Function

    Private Shared Sub SetText(f As Form, ParamArray pairs As String())
        For i = 0 To pairs.Length - 1 Step 2
            f.Controls.Find(pairs(i), True)(0).Text = pairs(i + 1)
        Next
    End Sub

    ' Dispersion: a 10 cm core at 1 cm3/min; a Coats-Smith run without stagnant fraction makes
    ' the effluent of a known dispersivity, which is loaded as data and fitted back by the classic
    ' model, then by the Koval and Coats-Smith fits; saved and reopened.
    <Fact>
    Public Sub Dispersion()
        Dim t(), y() As Double
        Ui(Sub()
               Home("cmdDISP")
               Assert.Equal("Dispersion", GEN_Info.Categorie)
               Click(Forms.frmDISP_Home, "cmdSample")
               Dim sampleForm = OpenForm("frmDISP_Sample")
               SetText(sampleForm, "txtSampleLength", "10", "txtSamplePorosity", "0.2", "txtSampleGeometry_0", "4", "txtPerm", "100")
               sampleForm.ActiveControl = sampleForm.Controls.Find("txtFlowRate", True)(0)        ' the flow rate typed last
               SetText(sampleForm, "txtFlowRate", "60")
               Click(sampleForm, "cmdValidate")
               Assert.True(DISP.Q_SI > 0 AndAlso GEN_Defaut.Sample.PoreVolume_SI > 0, Said())
               Assert.Equal(GEN_Defaut.Sample.PoreVolume_SI / DISP.Q_SI, DISP.t_ref, 6)      ' the reference time of the flow rate just typed
               Click(Forms.frmDISP_Home, "cmdCoatsSmith")
               Dim cs = OpenForm("frmDISP_Coats_Smith")
               SetText(cs, "txtParam_Initial", "0.5", "txtParam_Initial_1", "0", "txtParam_Initial_2", "1", "txt_tmax", "60", "txt_nPoints", "40")
               Click(cs, "cmdRun")
               Assert.True(DISP.Result_NbPoints > 10, Said())
               t = Enumerable.Range(1, DISP.Result_NbPoints).Select(Function(i) DISP.Result_Time(i) / 60).ToArray()
               y = Enumerable.Range(1, DISP.Result_NbPoints).Select(Function(i) DISP.Result_vs_Time(1, i)).ToArray()
               Click(Forms.frmDISP_Home, "cmdDataPoints")
               Click(OpenForm("frmDISP_DataPoints"), "cmdLoadData")
               LoadAscii(t, y, "min", "none")
               Assert.True(VAR_DataPoints(1).NbPoints = t.Length, Said())
               Click(Forms.frmDISP_Home, "cmdCorrection")
               Dim corr = OpenForm("frmDISP_Correction_Normalization")
               CType(corr.Controls.Find("check_Normalization", True)(0), CheckBox).Checked = True
               Click(corr, "cmdCalculation")
               Assert.Equal(t.Length, VAR_EditPoints(5).NbPoints)
               For Each model In {"cmdModelClassic", "cmdKoval"}
                   Click(Forms.frmDISP_Home, model)
                   Dim m = OpenForm("frmDISP_Models", If(model = "cmdKoval", "Koval' s model", "Hydrodynamic dispersion"))
                   SetText(m, "txtParam_Initial", "0.2")
                   CType(m.Controls.Find("check_Fit_effluent", True)(0), CheckBox).Checked = True
                   Click(m, "cmdCalculate")
                   Click(m, "cmdAccept")
               Next
               Assert.InRange(DISP.Dispersivity.Final_SI, 0.0045, 0.0056)
               Assert.True(DISP.H_Koval.Final_SI > 1, Said())
               SetText(cs, "txtParam_Initial", "0.3")
               For Each c In {"check_Dispersivity", "check_K", "check_Sf"}
                   CType(cs.Controls.Find(c, True)(0), CheckBox).Checked = (c = "check_Dispersivity")
               Next
               Click(cs, "cmdCalculate")
               Assert.InRange(DISP.Disp_CS.Final_SI, 0.0049, 0.0051)
               Click(Forms.frmDISP_Home, "cmdStratified")
               Dim strat = OpenForm("frmDISP_Stratified")
               Click(strat, "cmdCalculationEffluent")
               Assert.Equal(t.Length, VAR_DataPoints(12).NbPoints)
               ' temperature correction: 21 C against T0 = 20 C with b = 0.01 lowers each point by 0.01
               Dim before = VAR_DataPoints(15).Values_SI(2, 10)
               Dim data = OpenForm("frmDISP_DataPoints")
               Dim option4 = CType(data.Controls.Find("optionTemperature", True)(0), RadioButton)
               data.ActiveControl = option4                ' as the click that checks it
               option4.Checked = True
               Click(data, "cmdLoadData")
               LoadAscii(t, t.Select(Function(x) 21.0).ToArray(), "min", "Celsius")
               CType(corr.Controls.Find("check_T_correction", True)(0), CheckBox).Checked = True
               SetText(corr, "txt_To", "20", "txt_a", "0", "txt_b", "0.01")
               Click(corr, "cmdCalculation")
               Assert.Equal(before - 0.01 / (DISP.Norm_Ymax_SI - DISP.Norm_Ymin_SI), VAR_DataPoints(15).Values_SI(2, 10), 9)
               SetText(corr, "cboUnitTemperature", "Kelvin", "txt_To", "293.15")      ' the same T0 in Kelvin
               Click(corr, "cmdCalculation")
               Assert.Equal(before - 0.01 / (DISP.Norm_Ymax_SI - DISP.Norm_Ymin_SI), VAR_DataPoints(15).Values_SI(2, 10), 9)
               SaveAndReopen(Path.Combine(Dir, "disp.cydx"))
               Assert.Equal(t.Length, VAR_DataPoints(1).NbPoints)
               Click(Forms.frmDISP_Home, "cmdCorrection")
               Click(OpenForm("frmDISP_Correction_Normalization"), "cmdCalculation")      ' the reopened project corrects with its temperatures
               Assert.Equal(before - 0.01 / (DISP.Norm_Ymax_SI - DISP.Norm_Ymin_SI), VAR_DataPoints(15).Values_SI(2, 10), 9)
               Assert.InRange(DISP.Dispersivity.Initial_SI, 0.0045, 0.0056)
               ' a new project: the Coats-Smith fit straight after the initial values are typed, with no Run first
               Home("cmdDISP")
               Click(Forms.frmDISP_Home, "cmdSample")
               SetText(OpenForm("frmDISP_Sample"), "txtSampleLength", "10", "txtSamplePorosity", "0.2", "txtSampleGeometry_0", "4", "txtFlowRate", "60")
               Click(OpenForm("frmDISP_Sample"), "cmdValidate")
               Click(Forms.frmDISP_Home, "cmdDataPoints")
               Click(OpenForm("frmDISP_DataPoints"), "cmdLoadData")
               LoadAscii(t, y, "min", "none")
               Click(Forms.frmDISP_Home, "cmdCoatsSmith")
               cs = OpenForm("frmDISP_Coats_Smith")
               SetText(cs, "txtParam_Initial", "0.3", "txtParam_Initial_2", "1")
               CType(cs.Controls.Find("check_Dispersivity", True)(0), CheckBox).Checked = True
               Click(cs, "cmdCalculate")
               Assert.InRange(DISP.Disp_CS.Final_SI, 0.0049, 0.0051)
           End Sub)
    End Sub

    ' Cuttings: a pressure decay read from LabJack and Campbell logger files; saved and reopened with the spring
    ' calibration reference.
    <Fact>
    Public Sub Cuttings()
        Dim rows = Enumerable.Range(0, 200).Select(Function(i) New With {.t = i * 3.0, .p = 1 + 4 * Math.Exp(-i * 3.0 / 150)}).ToList()
        Dim campbell = Path.Combine(Dir, "c.dat"), labjack = Path.Combine(Dir, "l.dat")
        File.WriteAllLines(campbell, rows.Select(Function(r, i) String.Join(",", i, Math.Floor(r.t / 60), r.t Mod 60, r.p)))
        File.WriteAllLines(labjack, {"time v1 v2 p"}.Concat(rows.Select(Function(r) String.Join(vbTab, r.t, 0, 0, r.p))))
        Ui(Sub()
               Home("cmdCuttings")
               Assert.Equal("Cuttings", GEN_Info.Categorie)
               GEN_Defaut.GEN_Info.Client = "Stored Co" : Click(Forms.frmDarcyLog_Home, "cmdInfos")
               Assert.True("Stored Co" = GEN_Defaut.GEN_Info.Client AndAlso Not Said().Contains("reference number"), GEN_Defaut.GEN_Info.Client & ": " & Said())
               Click(Forms.frmDarcyLog_Home, "cmdExperiment_Data")
               For Each source In {"optionLabjack", "optionCampbell"}
                   Navigation.Modif = False
                   CType(Forms.frmDarcyLog_RawData.Controls.Find(source, True)(0), RadioButton).Checked = True
                   AnswerFileDialog(If(source = "optionCampbell", campbell, labjack))
                   Click(Forms.frmDarcyLog_RawData, "cmdLoad_RawFile")
                   Assert.True(rows.Count = VAR_DataPoints(2).NbPoints, source & ": " & Said())
                   Assert.Equal(rows(199).t, VAR_DataPoints(2).Values_SI(1, 200), 6)
                   Assert.Equal(rows(199).p * 100000.0, VAR_DataPoints(2).Values_SI(2, 200), 3)
               Next
               ' A load whose overwrite prompt is not answered Yes keeps the data, slot 1's points included.
               VAR_DataPoints(1) = VAR_DataPoints(2).Clone : Navigation.Modif = True
               Click(Forms.frmDarcyLog_RawData, "cmdLoad_RawFile")
               Assert.True(rows.Count = VAR_DataPoints(1).NbPoints AndAlso rows.Count = VAR_DataPoints(2).NbPoints, Said())
               CUT_Misc.Cuttings.Ressort_Ref_Data = "spring 12"
               SaveAndReopen(Path.Combine(Dir, "cut.cydx"))
               Assert.Equal(rows.Count, VAR_DataPoints(2).NbPoints)
               Assert.Equal("spring 12", CUT_Misc.Cuttings.Ressort_Ref_Data)
           End Sub)
    End Sub

    ' Cuttings: the closed-cell simulation (CUTNOP) of known K = 0.005 mD, Sg0 = 0.5, VG = 1000 mm3
    ' gives a pressure decay, written as a Pc_1 logger file, imported and turned into volumes through
    ' the spring; the measured-pressure simulation (CUTRESOLUTION) runs on it and the fits of K with
    ' Sg0, then K with VG, give them back; the report is written.
    <Fact>
    Public Sub CuttingsFit()
        Dim pc1 = Path.Combine(Dir, "p.txt"), report = Path.Combine(Dir, "cut.txt")
        Dim writePc1 = Sub(p As IEnumerable(Of Double)) File.WriteAllLines(pc1, {"//V1 V2 V3"}.Concat(Enumerable.Repeat(5.0, 5).Concat(p).Select(Function(v, i) i & vbTab & "0" & vbTab & v.ToString("R"))))
        Dim h As frmDarcyLog_Home = Nothing
        Dim load = Sub()
                       Navigation.Modif = False
                       AnswerFileDialog(pc1)
                       Click(Forms.frmDarcyLog_RawData, "cmdLoad_RawFile")
                       Click(h, "cmdCalculate_Volume")
                       SetText(Forms.frmDarcyLog_Calculate_Volume, "txtAuto_DP", "0.01")
                       For Each b In {"cmdValidate", "cmdPressure", "cmdVolume"}
                           Click(Forms.frmDarcyLog_Calculate_Volume, b)
                       Next
                       Assert.True(VAR_DataPoints(1).NbPoints = 51, Said())
                   End Sub
        Dim numerical = Sub(measured As Boolean, nbFit As String)
                            Forms.frmGEN_Main.mnuNumerical.PerformClick()
                            If measured Then Forms.frmDarcyLog_Parameters.OptionPressure_Exp.Checked = True Else Forms.frmDarcyLog_Parameters.OptionPressure_Calculated.Checked = True
                            SetText(Forms.frmDarcyLog_Parameters, "txt_a1", "0.2", "txtNbFit", nbFit)     ' spring 0.2 cm3/bar
                            Click(Forms.frmDarcyLog_Parameters, "cmdvalidate")
                        End Sub
        writePc1(Enumerable.Range(1, 50).Select(Function(j) 5 - j / 50.0))
        Ui(Sub()
               Home("cmdCuttings")
               h = Forms.frmDarcyLog_Home
               numerical(False, "50")
               SetText(h, "txtSample_Name", "C1", "txtPyc_GrainDensity", "2.65", "txtPyc_Porosity", "0.1", "txtViscosity", "1.0", "txtDuration", "50",
                       "txtNbCuttings", "1000", "txtK_Initial", "0.02", "txtSg0_Initial", "0.5", "txtVG_HorsCuttings_Initial", "1000")
               h.optionNbCuttings_Count.Checked = True
               Click(h, "cmdExperiment_Data")
               Forms.frmDarcyLog_RawData.optionPc_1.Checked = True
               SetText(Forms.frmDarcyLog_RawData, "txtPc_1_Frequency", "1")
               Click(Forms.frmDarcyLog_RawData, "cmdValidate")
               load()
               Click(h, "cmdSimDirect")
               Assert.True(CUT_Misc.Cuttings.Result_Nb = 50, Said())
           End Sub)
        Dim made = CUT_Misc.Cuttings.Result_Volume.Skip(1).ToArray()
        writePc1(made.Select(Function(v) 5 - v / 0.0000002))
        Ui(Sub()
               load()
               numerical(True, "50")
               Click(h, "cmdSimDirect")
               For j = 1 To 50
                   Assert.InRange(CUT_Misc.Cuttings.Result_Volume(j) / made(j - 1), 0.98, 1.04)
               Next
               ' the fits stop one point inside the data (49 s at 1 s steps); from 0.01 mD they end within
               ' a few percent of the known values (the 1 % forward differences of the fit move its end along
               ' the K-Sg0 and K-VG valleys)
               numerical(False, "49")
               For Each fit In {"checkSg0_Fit", "checkVG_HorsCuttings_Fit"}
                   SetText(h, "txtK_Initial", "0.01", "txtSg0_Initial", If(fit = "checkSg0_Fit", "0.6", "0.5"), "txtDuration", "49",
                           "txtVG_HorsCuttings_Initial", If(fit = "checkSg0_Fit", "1000", "1200"))
                   For Each c In {"checkK_Fit", "checkSg0_Fit", "checkVG_HorsCuttings_Fit"}
                       CType(h.Controls.Find(c, True)(0), CheckBox).Checked = (c = "checkK_Fit" OrElse c = fit)
                   Next
                   Click(h, "cmdrun")
                   With CUT_Misc.Cuttings
                       Assert.InRange(.K_Final_SI / 0.000000000000000019739208, 0.95, 1.05)
                       Assert.InRange(If(fit = "checkSg0_Fit", .Sg0_Final_SI / 0.5, .VG_HorsCuttings_Final_SI / 0.000001), 0.98, 1.02)
                   End With
               Next
               Click(h, "cmdAccept")
               AnswerFileDialog(report)
               Click(h, "cmdReport_Ascii")
           End Sub)
        Assert.Contains("initial gas saturation:" & vbTab & "0.500", File.ReadAllText(report))
    End Sub

    ' Cuttings: a box of the volume calculation or dissolution window left empty is refused with a message.
    <Fact>
    Public Sub CuttingsVolumeWindowsRefuseAnEmptyBox()
        Ui(Sub()
               Home("cmdCuttings")
               Click(Forms.frmDarcyLog_Home, "cmdCalculate_Volume")
               Type(Forms.frmDarcyLog_Calculate_Volume.txtAuto_DP, "")
               Click(Forms.frmDarcyLog_Calculate_Volume, "cmdDissCorrection")
               Forms.frmDarcyLog_Dissolution.optionCorDiss_Value.Checked = True
               SetText(Forms.frmDarcyLog_Dissolution, "txtCorDiss_C", "")
               Click(Forms.frmDarcyLog_Dissolution, "cmd_validate")
               Assert.EndsWith("error: missing or non numeric data | error: missing or non numeric data", Said())
           End Sub)
    End Sub

    ' Cuttings: a Pc_1 logger's fractional frequency is kept through a second validation.
    <Fact>
    Public Sub CuttingsKeepsAFractionalPc1Frequency()
        Ui(Sub()
               Home("cmdCuttings")
               Click(Forms.frmDarcyLog_Home, "cmdExperiment_Data")
               Forms.frmDarcyLog_RawData.optionPc_1.Checked = True
               SetText(Forms.frmDarcyLog_RawData, "txtPc_1_Frequency", "0.4")
               Click(Forms.frmDarcyLog_RawData, "cmdValidate")
               Click(Forms.frmDarcyLog_RawData, "cmdValidate")
               Assert.Equal(0.4, CUT_Misc.Cuttings.Manip_Pc_1_Frequency)
           End Sub)
    End Sub

    ' Database: two cuttings projects recorded into a new index file chosen in the record window; the
    ' index opened in the database window, filtered by experimentator, one record removed (the index
    ' is saved), then the other experiment opened from the reopened index; last the index and a copy
    ' of it opened together.
    <Fact>
    Public Sub DataBase()
        Dim index = Path.Combine(Dir, "index.cydx")
        Ui(Sub()
               Home("cmdCuttings")
               Forms.frmGEN_Main.mnuDatabase_Click(Nothing, EventArgs.Empty)
               GEN_Info.DTB_customized_Dir = Dir : GEN_Info.DTB_current_Dir = Dir    ' not a folder of an earlier run
               Forms.frmDTB_Record.optionFiles_Customized.Checked = True
               AnswerFileDialog(index)
               Click(Forms.frmDTB_Record, "cmdChangeRecord_File")
               Forms.frmDTB_Record.optionFileRecord_yes.Checked = True
               For Each who In {"Ann", "Bob"}
                   GEN_Info.Experimentator = who : GEN_Info.SampleName = "S_" & who
                   GEN_Info.NomProjet = Path.Combine(Dir, who & ".cydx") : GEN_Info.NomProjetShort = who & ".cydx"
                   Select_Save()
               Next
               Home("cmdDTB")
               AnswerFileDialog(index)
               Click(Forms.frmDTB_Home, "cmdDTB_Open")
               Assert.True(2 = DTB_Misc.DataBase.Records_Nb, Said())
               Forms.frmDTB_Home.cboExperimentator.SelectedItem = "Bob"
               Click(Forms.frmDTB_Home, "cmdFind")
               Assert.StartsWith("Cuttings_Bob", Assert.Single(Forms.frmDTB_Home.listSearch_Result.Items.Cast(Of String)()))
               Click(Forms.frmDTB_Home, "cmdDeleteRecord")
           End Sub)
        Dim text = File.ReadAllText(index)
        Assert.True(text.Contains("Cuttings_Ann") AndAlso Not text.Contains("Cuttings_Bob"), text)
        Ui(Sub()
               Home("cmdDTB")
               AnswerFileDialog(index)
               Click(Forms.frmDTB_Home, "cmdDTB_Open")
               Click(Forms.frmDTB_Home, "cmdFind")
               Assert.StartsWith("Cuttings_Ann", Assert.Single(Forms.frmDTB_Home.listSearch_Result.Items.Cast(Of String)()))
               Click(Forms.frmDTB_Home, "cmdOpen_Manip")
               Assert.Equal("Cuttings", GEN_Info.Categorie)
               Assert.Equal("S_Ann", GEN_Info.SampleName)
           End Sub)
        ' two index files open at once (a copy of the first): the records of both are read
        Dim index2 = Path.Combine(Dir, "index2.cydx")
        File.Copy(index, index2)
        Ui(Sub()
               Home("cmdDTB")
               For Each f In {index, index2}
                   AnswerFileDialog(f)
                   Click(Forms.frmDTB_Home, "cmdDTB_Open")
               Next
               Assert.True(2 = DTB_Misc.DataBase.Records_Nb, Said())
               Assert.Equal({1, 2}, {DTB_Misc.Records(1).Database_index, DTB_Misc.Records(2).Database_index})
               Click(Forms.frmDTB_Home, "cmdFind")
               Assert.Equal(2, Forms.frmDTB_Home.listSearch_Result.Items.Count)
           End Sub)
    End Sub

    ' A bi-exponential fit's display formats, final alpha included, come back from the saved file.
    <Fact>
    Public Sub BiExpFitFormatsAreSavedAndReopened()
        Ui(Sub()
               Home("cmdDISP")
               VAR_InfoProperties(1).Analytical_Type = "bi-exponential"
               VAR_InfoProperties(1).LowerX_Values_SI = 0 : VAR_InfoProperties(1).LargerX_Values_SI = 10
               With VAR_BiExpFit(1)
                   .Yo_SI = 1 : .Yinf_SI = 2 : .Alpha_Initial_F = "0.0" : .Alpha_Final_F = "0.0000"
               End With
               GEN_Info.NomProjet = Path.Combine(Dir, "biexp.cydx")
               Select_Save()
               VAR_BiExpFit(1).Alpha_Initial_F = "" : VAR_BiExpFit(1).Alpha_Final_F = ""
               Select_Open()
               Assert.Equal({"0.0", "0.0000"}, {VAR_BiExpFit(1).Alpha_Initial_F, VAR_BiExpFit(1).Alpha_Final_F})
           End Sub)
    End Sub

    ' Cuttings runs refuse an initial Sg0 above 0.99, a fit with nothing to fit, and a run before
    ' the volumes are calculated; each refusal ends the run.
    <Fact>
    Public Sub CuttingsRefusals()
        Dim seen As String = Nothing
        Ui(Sub()
               Home("cmdCuttings")
               Dim h = Forms.frmDarcyLog_Home
               SetText(h, "txtPyc_Porosity", "0.1", "txtViscosity", "1.0", "txtNbCuttings", "10", "txtK_Initial", "0.02", "txtVG_HorsCuttings_Initial", "1000", "txtSg0_Initial", "0.995")
               h.optionNbCuttings_Count.Checked = True
               CUT_Misc.Cuttings.Result_Nb = 0 ' no results left by an earlier test's run
               SyncLock Messages
                   Messages.Clear()
               End SyncLock
               Click(h, "cmdSimDirect")
               SetText(h, "txtSg0_Initial", "0.5")
               For Each c In {"checkK_Fit", "checkSg0_Fit", "checkVG_HorsCuttings_Fit"}
                   CType(h.Controls.Find(c, True)(0), CheckBox).Checked = False
               Next
               Click(h, "cmdrun")
               Click(h, "cmdSimDirect")
               seen = Said()
           End Sub)
        Assert.Equal("error: initial gas saturation cannot be >0.99 | error during simulation | Please choose at least one variable to optimize. | error during simulation |  error: volumes have not been calculated | error during simulation", seen)
        Assert.Equal(0, CUT_Misc.Cuttings.Result_Nb)
    End Sub

    Private Shared Function Said() As String
        SyncLock TestSupport.Messages
            Return String.Join(" | ", TestSupport.Messages)
        End SyncLock
    End Function

    Private Shared Function Purcell_Porosity() As Double
        Return PUR_Misc.Purcell.Porosity_SI
    End Function
End Class
