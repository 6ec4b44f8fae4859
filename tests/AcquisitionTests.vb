Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports QUARIDOR

' The acquisition jobs (PMD, multi-board, rig panels, centrifuge, DarcyCap, Excel import), run on the stand-ins:
' the board reads the file named by QUARIDOR_DAQ_FILE, the centrifuge QUARIDOR_CENTRI_FILE.
Public Class AcquisitionTests
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "quaridor_daq_" & Process.GetCurrentProcess().Id)

    Shared Sub New()
        Directory.CreateDirectory(Dir)
        Environment.SetEnvironmentVariable("QUARIDOR_DAQ_FILE", Path.Combine(Dir, "board.txt"))
        Environment.SetEnvironmentVariable("QUARIDOR_CENTRI_FILE", Path.Combine(Dir, "centri.txt"))
        Environment.SetEnvironmentVariable("QUARIDOR_CENTRI_STAB_FILE", Path.Combine(Dir, "stab.txt"))
    End Sub

    Private Shared Sub Board(ParamArray lines As String())
        File.WriteAllLines(Path.Combine(Dir, "board.txt"), lines)
    End Sub

    ' Opens the home screen and clicks one of its buttons (the ATAP and CentriDAQ buttons are hidden by its designer:
    ' their click handler is run as a click would).
    Private Shared Sub Home(button As String)
        Ui(Sub()
               Forms.frmGEN_Main.Show()
               Forms.frmGEN_Home.Show()
               Dim b = CType(Forms.frmGEN_Home.Controls.Find(button, True)(0), Button)
               GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
           End Sub)
        Pump(300)
    End Sub

    ' PMD: channel 1 (board input 1, calibration 2·V + 1) is recorded to a file with an annotation, and shown in an LED window.
    <Fact>
    Public Sub PmdRecordsBoardVoltagesThroughCalibration()
        LogIn()
        Board("AI 0 0 2.5", "AI 0 1 -1.25")
        Home("cmdPMD")
        Dim rec = Path.Combine(Dir, "pmd.xls")
        Ui(Sub()
               Dim f = Forms.frmDAQ_home
               f.txtPeriod_asked.Text = "0.3" : f.txtPeriod_Record.Text = "0.3" : f.txtDAQAverage.Text = "1"
               f.cboUnit_Period.Text = "s" : f.cboUnit_Period_Record.Text = "s"
               f.CheckPeriod_Average.Checked = False : f.CheckSave_Ascii.Checked = True
               Channel(1).Cal_a_SI = 2 : Channel(1).Cal_b_SI = 1 : Channel(1).Record = True
               DAQ.Filename = rec
               f.cmdRecord_Record.PerformClick()
               Indice = 1 : VAR_DisplayLED(1).Visible = True : DAQ_Lance_LED()
           End Sub)
        Pump(1000)
        Ui(Sub()
               Forms.frmDAQ_home.txtAnot.Text = "valve opened"
               Forms.frmDAQ_home.cmdAnot.PerformClick()
           End Sub)
        Pump(1000)
        Ui(Sub()
               Assert.Equal(-1.5, Channel(1).Value_SI, 3)
               Assert.Equal(-1.5, VAR_DisplayLED(1).Value_SI, 3)
               Assert.True(frmVAR_LED(1).Visible)
               Dim pts = VAR_DataPoints(Channel(1).I_Data_Record)
               Assert.True(pts.NbPoints >= 3)
               Assert.Equal(-1.5, pts.Values_SI(2, pts.NbPoints), 3)
               Assert.Equal(1, Anot.Nb)
               Forms.frmDAQ_home.cmdRecord_End.PerformClick()
               Forms.frmDAQ_home.cmdStop.PerformClick()
           End Sub)
        Dim lines = File.ReadAllLines(rec)
        Assert.Contains(lines, Function(l) l.Contains("valve opened"))
        Assert.True(lines.Count(Function(l) l.Split(ControlChars.Tab).Any(Function(c) c.Trim() = "-1.5")) >= 3)
    End Sub

    ' PMD_Multi: the boards the board file names (0 and 3) are found, and each one's channels (input 1 by default) are recorded.
    <Fact>
    Public Sub MultiBoardFindsBoardsAndRecordsEachChannels()
        LogIn()
        Board("AI 0 1 2.5", "AI 3 1 -1.25")
        Home("cmdPMD_Multi")
        Dim rec = Path.Combine(Dir, "multi.xls")
        Ui(Sub()
               Dim f = Forms.frmDAQ_home_multi
               Assert.Equal(2, DAQ.NumberBoards)
               Assert.Equal({"0", "3"}, f.ComboBoxDAQBoard.Items.Cast(Of String)().ToArray())
               f.txtPeriod_asked.Text = "0.3" : f.txtPeriod_Record.Text = "0.3" : f.txtDAQAverage.Text = "1"
               f.cboUnit_Period.Text = "s" : f.cboUnit_Period_Record.Text = "s" : f.CheckSave_Ascii.Checked = True
               f.CheckPeriod_Average.Checked = False : f.cmdValidate.PerformClick()
               For Each i In {1, 10} : Channel(i).Actif = True : Channel(i).Record = True : Next
               DAQ.Filename = rec
               f.cmdRecord_Record.PerformClick()
           End Sub)
        Pump(1500)
        Ui(Sub()
               Assert.Equal(3, Channel(10).BoardNb)
               Assert.Equal(-1.25, Channel(10).Value_SI, 3)
               Dim pts = VAR_DataPoints(Channel(10).I_Data_Record)
               Assert.True(pts.NbPoints >= 3)
               Assert.Equal(-1.25, pts.Values_SI(2, pts.NbPoints), 3)
               Assert.Equal(2.5, VAR_DataPoints(Channel(1).I_Data_Record).Values_SI(2, 1), 3)
               Forms.frmDAQ_home_multi.cmdRecord_End.PerformClick()
               Forms.frmDAQ_home_multi.cmdStop.PerformClick()
           End Sub)
        Assert.True(File.ReadAllLines(rec).Count(Function(l) l.Contains("-1.25")) >= 3)
    End Sub

    ' The next file dialog the program opens is answered with this path (Mono's dialog, closed from a timer).
    Private Shared Sub AnswerFileDialog(file As String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Const bf = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                               For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "DialogForm").ToList()
                                   Dim dlg = TryCast(d.GetType().GetField("owner", bf).GetValue(d), FileDialog)
                                   If dlg Is Nothing Then Continue For
                                   t.Stop()
                                   CType(GetType(FileDialog).GetField("fileNameComboBox", bf).GetValue(dlg), ComboBox).Text = file
                                   GetType(FileDialog).GetMethod("OnClickOpenSaveButton", bf).Invoke(dlg, {Nothing, EventArgs.Empty})
                               Next
                           End Sub
        t.Start()
    End Sub

    ' CentriDAQ: cups' volumes (board inputs 0-5, cm3 per volt) and speed (input 6, 1200 rpm per volt) give each cup's
    ' volume, saturation, Pc = Coeff·ω² and stability; the tab-text export writes one file per active cup.
    <Fact>
    Public Sub CentriDaqComputesCupsAndExports()
        LogIn()
        Board("AI 0 0 2.5", "AI 0 1 0", "AI 0 6 2.5")
        Home("_cmdDAQ_Centri_1")
        Dim rpt = Path.Combine(Dir, "centri.xls")
        Ui(Sub()
               Dim f = Forms.frmCentri_DAQ_Home
               f.txtPeriod_asked.Text = "0.3" : f.txtStab_Duree.Text = "0.01" : f.TxtStabilization.Text = "0.01"
               Navigation.Flag_Initialization = True
               For c As Integer = 0 To 5
                   f.CheckSample_Active(c).Checked = c < 2 : f.CheckDAQ_xInit_auto(c).Checked = False : f.txtDAQ_xInit(c).Text = "0"
                   RefFluid_CentriDAQ(c).Density_SI = 1000 : NonRefFluid_CentriDAQ(c).Density_SI = 800
                   Sample_CentriDAQ(c).Length_SI = 0.05 : Sample_CentriDAQ(c).PoreVolume_SI = 0.00001
                   TPF_Flow_CentriDAQ(c).ExperimentType = "centri" : TPF_Flow_CentriDAQ(c).DisplacementType = "drainage"
                   TPF_Flow_CentriDAQ(c).SatInit_SI = 1 : TPF_Flow_CentriDAQ(c).Centri_Plaque_SI = 0
                   TPF_Flow_CentriDAQ(c).CentriType = "top" : TPF_Flow_CentriDAQ(c).Centri_InputRadius = "Rmin" : TPF_Flow_CentriDAQ(c).Centri_RadiusMin_SI = 0.1
               Next
               Navigation.Flag_Initialization = False
               Channel(7).Cal_a_SI = 1200 * Math.PI / 30
               f.cmdValidate.PerformClick()
               f.cmdDisplay_Run.PerformClick()
           End Sub)
        Pump(2500)
        Ui(Sub()
               Dim w = 3000 * Math.PI / 30
               With CentriDAQ_Data
                   Assert.Equal(w, .Speed_SI, 4)
                   Assert.Equal(0.0000025, .Vol_SI(0), 9)
                   Assert.Equal(0.75, .Sat_SI(0), 4)
                   Assert.Equal(1.0, .Sat_SI(1), 4)
                   Assert.Equal(0.5 * 200 * (0.15 ^ 2 - 0.1 ^ 2) * w ^ 2, .Pc_SI(0), 0)
                   Assert.Equal(Color.LightGreen, .Stab_Color(0))
               End With
               Forms.frmCentri_DAQ_Home.cmdDisplay_Pause.PerformClick()
               AnswerFileDialog(rpt)
               Forms.frmCentri_DAQ_Home.cmdExcel.PerformClick()
           End Sub)
        Assert.Contains("reports saved", Messages)
        Assert.EndsWith(" 3", File.ReadAllLines(Path.Combine(Dir, "stab.txt"))(0))
        Dim rows = File.ReadAllLines(Path.Combine(Dir, "centri_Sample_1.xls")).Where(Function(l) l.Split(ControlChars.Tab).Length = 9 AndAlso IsNumeric(l.Split(ControlChars.Tab)(0))).ToList()
        Assert.True(rows.Count >= 3)
        Assert.Equal(0.75, CDbl(rows.Last().Split(ControlChars.Tab)(7)), 3)
        Assert.False(File.Exists(Path.Combine(Dir, "centri_Sample_3.xls")))
    End Sub

    ' DarcyCap: sample, fluids and plates typed on its home form are validated; its acquisition records the board's
    ' channels (input 1 by default); the serial balance is not opened here.
    <Fact>
    Public Sub DarcyCapTakesSamplePlatesAndRecordsBoard()
        LogIn()
        Board("AI 0 1 1.25")
        Home("cmdDarcyCap")
        Ui(Sub()
               Dim h = Forms.frmDarcyCap_Home
               h.txtSample_Name.Text = "plug 7" : h.cboUnitLength.Text = "cm" : h.txtSampleLength.Text = "4"
               h.cboDisplacedFluid.Text = "brine" : h.cboUnitRefFluidDensity.Text = "g/cm3" : h.txtRefFluidDensity.Text = "1.05"
               h.cboPorousPlate_Length.Text = "cm" : h.txtPorousPlate_L(0).Text = "0.5"
               h.cboFluidHeight_Length.Text = "cm" : h.TextBoxInletFluidHeight.Text = "12"
               ClickValve(h.ButtonValidateForm) ' hidden by its designer: its click is run as a click would
               Assert.Equal("plug 7", Sample.Name)
               Assert.Equal(0.04, Sample.Length_SI, 9)
               Assert.Equal(1050, RefFluid.Density_SI, 6)
               Assert.Equal(0.005, TPF_flow.PorousPlate_Length_SI(0), 9)
               Assert.Equal(0.12, DarcyCap.FluidHeight_Inlet_SI, 9)
               h.cmdData_Acquisition.PerformClick()
               Dim f = Forms.frmDarcyCap_DAQhome
               f.txtPeriod_asked.Text = "0.3" : f.txtPeriod_Record.Text = "0.3" : f.txtDAQAverage.Text = "1"
               f.cboUnit_Period.Text = "s" : f.cboUnit_Period_Record.Text = "s" : f.CheckPeriod_Average.Checked = False
               f.cmdValidate.PerformClick()
               Channel(1).Actif = True : Channel(1).Record = True
               f.cmdRecord_Record.PerformClick()
           End Sub)
        Pump(1500)
        Ui(Sub()
               Assert.Equal(1.25, Channel(1).Value_SI, 3)
               Dim pts = VAR_DataPoints(Channel(1).I_Data_Record)
               Assert.True(pts.NbPoints >= 3)
               Assert.Equal(1.25, pts.Values_SI(2, pts.NbPoints), 3)
               Assert.False(RS232_Balance.PortOpen)
               Forms.frmDarcyCap_DAQhome.cmdRecord_End.PerformClick()
               Forms.frmDarcyCap_DAQhome.cmdStop.PerformClick()
           End Sub)
    End Sub

    Private Shared Sub ClickValve(v As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(v, {EventArgs.Empty})
    End Sub

    Private Shared Function Fluids(f As Form) As String
        Return String.Join(",", f.Controls.OfType(Of Tubing)().OrderBy(Function(t) t.Name).Select(Function(t) CStr(t.FluidsNb)))
    End Function

    ' ATAP panel: the valves follow the board's digital port; by hand, a valve click toggles it and the tubing follows.
    <Fact>
    Public Sub AtapPanelValvesFollowPortAndClicks()
        LogIn()
        Board("DI 0 1 0")
        Home("cmdATAP")
        Pump(300)
        Board("DI 0 1 38")
        Pump(1500)
        Ui(Sub()
               Dim p = Forms.frmATAP_Panel
               Assert.True(p.Visible)
               Assert.True(p._Vanne_In_A_0.Closed And p._Vanne_Out_B_0.Closed And p._Vanne_Out_B_1.Closed)
               Assert.False(p._Vanne_In_B_0.Closed Or p._Vanne_In_A_1.Closed)
               Assert.NotEmpty(p.Controls.OfType(Of Arrow)())
               p._OptionPanelType_0.Checked = True
               Dim before = Fluids(p)
               ClickValve(p._Vanne_In_A_0)
               Assert.False(p._Vanne_In_A_0.Closed)
               Assert.NotEqual(before, Fluids(p))
           End Sub)
    End Sub

    ' LabCon panel: the same rig rules on its own form.
    <Fact>
    Public Sub LabConPanelValvesFollowPortAndClicks()
        LogIn()
        Board("DI 0 1 0")
        Home("cmdLabCon")
        Pump(300)
        Board("DI 0 1 10")
        Pump(1500)
        Ui(Sub()
               Dim p = Forms.frmLabCon_Panel
               Assert.True(p.Visible)
               Assert.True(p._Vanne_Out_B_0.Closed And p._Vanne_Out_A_0.Closed)
               Assert.False(p._Vanne_In_B_0.Closed)
               Dim before = Fluids(p)
               ClickValve(p._Vanne_Out_A_0)
               Assert.False(p._Vanne_Out_A_0.Closed)
               Assert.NotEqual(before, Fluids(p))
           End Sub)
    End Sub

    ' Help > About shows the About form with its version.
    <Fact>
    Public Sub AboutShows()
        LogIn()
        Ui(Sub()
               Forms.frmGEN_Main.Show()
               Forms.frmGEN_Main.AboutQuaridorToolStripMenuItem.PerformClick()
               Assert.True(Forms.frmGEN_About.Visible)
               Assert.StartsWith("Built version", Forms.frmGEN_About.lblVersion.Text)
               Forms.frmGEN_About.Close()
           End Sub)
    End Sub

    ' CentriVinci: cups' altitude and speed come from the centrifuge software's memory; stability is written back.
    <Fact>
    Public Sub CentriVinciFollowsCupsAndWritesStability()
        LogIn()
        File.WriteAllLines(Path.Combine(Dir, "centri.txt"), {"1 10 3000 12.5", "2 10 3000 20", "3 10 3000 0", "4 10 3000 0", "5 10 3000 0", "6 10 3000 0"})
        Home("_cmdDAQ_Centri_0")
        Ui(Sub()
               Dim f = Forms.frmCentri_DAQ_Home
               f.txtPeriod_asked.Text = "0.3"
               For c As Integer = 0 To 5
                   CentriDAQ_Data.Godet_Active(c) = c < 2
                   RefFluid_CentriDAQ(c).Density_SI = 1000 : NonRefFluid_CentriDAQ(c).Density_SI = 800
                   Sample_CentriDAQ(c).Length_SI = 0.05 : Sample_CentriDAQ(c).PoreVolume_SI = 0.000002
                   TPF_Flow_CentriDAQ(c).ExperimentType = "centri" : TPF_Flow_CentriDAQ(c).DisplacementType = "drainage"
                   TPF_Flow_CentriDAQ(c).SatInit_SI = 1 : TPF_Flow_CentriDAQ(c).Centri_TubeDiameter_SI = 0.01
                   TPF_Flow_CentriDAQ(c).CentriType = "top" : TPF_Flow_CentriDAQ(c).Centri_InputRadius = "Rmin" : TPF_Flow_CentriDAQ(c).Centri_RadiusMin_SI = 0.1
               Next
               f.cmdValidate.PerformClick()
               f.cmdDisplay_Run.PerformClick()
           End Sub)
        Pump(700)
        File.WriteAllLines(Path.Combine(Dir, "centri.txt"), {"1 20 2000 13.5", "2 20 2000 20", "3 20 2000 0", "4 20 2000 0", "5 20 2000 0", "6 20 2000 0"})
        Pump(1200)
        Ui(Sub()
               With CentriDAQ_Data
                   Assert.Equal(2000 * Math.PI / 30, Channel(7).Value_SI, 6)
                   Assert.Equal(0.0135, .X_SI(0), 9)
                   Assert.Equal(1 - 0.001 * Math.PI * 0.01 ^ 2 / 4 / 0.000002, .Sat_SI(0), 6)
                   Assert.Equal(1.0, .Sat_SI(1), 9)
               End With
               Forms.frmCentri_DAQ_Home.cmdDisplay_Pause.PerformClick()
           End Sub)
        Dim stab = File.ReadAllLines(Path.Combine(Dir, "stab.txt"))
        Assert.StartsWith("1 20 ", stab(0))
    End Sub
End Class
