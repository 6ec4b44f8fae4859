Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports QUARIDOR

' The acquisition jobs (PMD, multi-board, rig panels, centrifuge, DarcyCap, Excel import), run on the stand-ins:
' the board reads the file named by QUARIDOR_DAQ_FILE, the centrifuge QUARIDOR_CENTRI_FILE.
Public Class AcquisitionTests
    Implements IDisposable
    Private Shared ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "quaridor_daq_" & Process.GetCurrentProcess().Id)

    Shared Sub New()
        Directory.CreateDirectory(Dir)
        Environment.SetEnvironmentVariable("QUARIDOR_DAQ_FILE", Path.Combine(Dir, "board.txt"))
        Environment.SetEnvironmentVariable("QUARIDOR_CENTRI_FILE", Path.Combine(Dir, "centri.txt"))
        Environment.SetEnvironmentVariable("QUARIDOR_CENTRI_STAB_FILE", Path.Combine(Dir, "stab.txt"))
    End Sub

    ' The centrifuge acquisition window is closed after each test: its scan timer would go on copying a cup's
    ' settings into whatever project the next tests open.
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub()
               For Each f In Application.OpenForms.OfType(Of frmCentri_DAQ_Home)().ToList() : f.Close() : Next
           End Sub)
    End Sub

    Private Shared Sub Board(ParamArray lines As String())
        File.WriteAllLines(Path.Combine(Dir, "board.txt"), lines)
    End Sub
    ' A DAQ home's (frmDAQ_home or frmDAQ_home_multi) periods set to 1 s, with no averaging and no ASCII file.
    Private Shared Sub OneSecondPeriods(f As Object)
        f.txtPeriod_asked.Text = "1" : f.txtPeriod_Record.Text = "1" : f.txtDAQAverage.Text = "1"
        f.cboUnit_Period.Text = "s" : f.cboUnit_Period_Record.Text = "s" : f.CheckPeriod_Average.Checked = False : f.CheckSave_Ascii.Checked = False
    End Sub
    ' For 3.5 s counter 1 of board 0 climbs rate0 counts/s and, when rate3 is given, counter 1 of board 3 rate3.
    Private Shared Sub ClimbCounters(rate0 As Integer, Optional rate3 As Integer = 0)
        Dim t0 = Date.Now
        Do While (Date.Now - t0).TotalSeconds < 3.5
            Dim n = (Date.Now - t0).TotalSeconds
            If rate3 > 0 Then Board("CTR 0 1 " & CInt(n * rate0), "CTR 3 1 " & CInt(n * rate3)) Else Board("CTR 0 1 " & CInt(n * rate0))
            Pump(50)
        Loop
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
        ' Read back as an ASCII backup in a session started days earlier, the file gives the recording's start.
        Ui(Sub()
               GEN_Info.Date_Temps_Zero = Date.Today.AddDays(-3) : GEN_Info.FileGetData = rec
               DAQopen_ASCII_BackUp()
               Assert.InRange(DAQ.Record_Temps_Zero / 86400, Date.Now.AddMinutes(-1).ToOADate, Date.Now.ToOADate)
           End Sub)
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
        ' Opened again on the same two boards, the window keeps the channels' layout.
        Ui(Sub()
               Channel(1).Name = "Pin"
               Forms.frmDAQ_home_multi.Close()
               Forms.frmDAQ_home_multi.Show()
               Assert.Equal("Pin", Channel(1).Name)
               Assert.Equal({"0", "3"}, Forms.frmDAQ_home_multi.ComboBoxDAQBoard.Items.Cast(Of String)().ToArray())
               Forms.frmDAQ_home_multi.Close()
           End Sub)
    End Sub

    ' PMD_Multi's layout for other board counts, one new project after the other: three boards get their control panels
    ' within the graphs there are, one board keeps its channels' record graphs (the panels come after them); each records.
    <Fact>
    Public Sub MultiBoardLayoutFollowsBoardCount()
        For Each boards In {New Integer() {0, 1, 5}, New Integer() {2}}
            LogIn()
            Board(boards.Select(Function(b) "AI " & b & " 1 " & (b + 1) * 0.625).ToArray())
            Home("cmdPMD_Multi")
            Ui(Sub()
                   Dim f = Forms.frmDAQ_home_multi
                   Assert.Equal(boards.Length, DAQ.NumberBoards)
                   Assert.Equal(boards.Select(Function(b) CStr(b)).ToArray(), f.ComboBoxDAQBoard.Items.Cast(Of String)().ToArray())
                   Assert.Equal("volt", VAR_InfoGraph_XY(Channel(1).I_Data_Record).UnitY)
                   Assert.All(DAQ.iRecord_CPArray, Sub(i) Assert.InRange(i, 2 * DAQ.Total_NumberChannels + 1, GEN_IndexMax))
                   f.txtPeriod_asked.Text = "0.3" : f.txtPeriod_Record.Text = "0.3" : f.txtDAQAverage.Text = "1" : f.CheckPeriod_Average.Checked = False
                   f.cmdValidate.PerformClick()
                   Channel(9 * (boards.Length - 1) + 1).Record = True : Channel(9 * (boards.Length - 1) + 1).Actif = True
                   f.cmdRecord_Record.PerformClick()
               End Sub)
            Pump(1000)
            Ui(Sub()
                   Dim last = Channel(9 * (boards.Length - 1) + 1)
                   Assert.Equal((boards.Last() + 1) * 0.625, last.Value_SI, 3)
                   Assert.True(VAR_DataPoints(last.I_Data_Record).NbPoints >= 2)
                   Forms.frmDAQ_home_multi.cmdRecord_End.PerformClick()
                   Forms.frmDAQ_home_multi.cmdStop.PerformClick()
                   Forms.frmDAQ_home_multi.Close()
               End Sub)
        Next
    End Sub

    ' DarcyCap's balance settings: "other" keeps the line settings typed (wrong bytes are refused), the balance takes
    ' them back, and a port that can't be opened is reported with the balance left closed.
    <Fact>
    Public Sub DarcyCapBalanceSettingsAndUnreachablePort()
        LogIn()
        Board("AI 0 1 0")
        Home("cmdDarcyCap")
        Ui(Sub()
               For Each w In Application.OpenForms.OfType(Of frmDarcyCap_DAQhome)().ToList() : w.Close() : Next ' an earlier test's window
               Forms.frmDarcyCap_Home.cmdData_Acquisition.PerformClick()
               Forms.frmDarcyCap_DAQhome.cmdBalanceConfig.PerformClick()
               Dim b = Application.OpenForms.OfType(Of frmDarcyCap_BalanceAcquisition)().Last()
               b.cboBalanceType.Text = "other" : b.cboPortName.Text = "/dev/quaridor-no-balance" : b.cboBaud.Text = "9600"
               b.cboDataBits.Text = "7" : b.cboParity.Text = "even" : b.cboStopBits.Text = "2" : b.cboRts.Text = "true" : b.cboDtr.Text = "false"
               b.txtBytesToRead.Text = "12" : b.txtSendingInstruction.Text = "" : b.txtBytesToSend.Text = "79 56"
               Messages.Clear()
               b.cmdOK.PerformClick()
               Assert.Contains(Messages, Function(m) m.StartsWith("wrong balance settings"))
               b.txtBytesToSend.Text = "80 73 13 10"
               b.cmdOK.PerformClick()
               With RS232_Balance
                   Assert.Equal("other", .BalanceName)
                   Assert.Equal(9600, .Baud) : Assert.Equal(7, .DataBits) : Assert.Equal("even", .Parity) : Assert.Equal(2, .StopBits)
                   Assert.Equal(New Byte() {80, 73, 13, 10}, .BytesToSend)
                   Assert.False(.PortOpen)
               End With
               Assert.Contains(Messages, Function(m) m.Contains("/dev/quaridor-no-balance could not be opened"))
               SaveSetting(QUARIDOR.My.MyProject.Application.Info.Title, "Settings_v8", "DarcyCap_BalanceName", "Metler")
           End Sub)
    End Sub

    ' The board's serial number is checked against the customer's: another board (the stand-in's own) refuses to record.
    <Fact>
    Public Sub PmdRefusesABoardOfAnotherCustomer()
        LogIn()
        Board("AI 0 1 1")
        Home("cmdPMD")
        Dim saved = Company.Login
        Ui(Sub()
               Company.Login = "Dalrato"
               Messages.Clear()
               Forms.frmDAQ_home.cmdRecord_Record.PerformClick()
               Company.Login = saved
               Assert.Contains("Card Number does not match records", Messages)
               Assert.False(DAQ.Record_Record)
           End Sub)
    End Sub

    ' End of a record in Cuttings (DarcyLog's acquisition): the pressure channel's record becomes the pressure series (2)
    ' and the temperature channel's the temperature series (5), in SI through the channels' calibration.
    <Fact>
    Public Sub CuttingsTakesTheRecordedChannelsAtRecordEnd()
        LogIn()
        Board("AI 0 0 1.25", "AI 0 1 0.3125")
        Home("cmdCuttings")
        Ui(Sub()
               GEN_Info.NomProjet = Path.Combine(Dir, "cut.cydx")
               Forms.frmDarcyLog_Home.cmdData_Acquisition.PerformClick()
               Dim f = Forms.frmDAQ_home
               f.txtPeriod_asked.Text = "0.3" : f.txtPeriod_Record.Text = "0.3" : f.txtDAQAverage.Text = "1"
               f.cboUnit_Period.Text = "s" : f.cboUnit_Period_Record.Text = "s"
               f.CheckPeriod_Average.Checked = False : f.CheckSave_Ascii.Checked = False
               f.cmdRecord_Record.PerformClick()
           End Sub)
        Pump(1200)
        Ui(Sub()
               Forms.frmDAQ_home.cmdRecord_End.PerformClick()
               ' pressure 2.5 bar/V - 1.25 bar, temperature 100 °C/V (the Cuttings channels' defaults)
               For Each k As Tuple(Of Integer, Integer, Double) In {Tuple.Create(1, 2, 187500.0), Tuple.Create(2, 5, 31.25)}
                   Dim rec = VAR_DataPoints(Channel(k.Item1).I_Data_Record), cut = VAR_DataPoints(k.Item2)
                   Assert.True(rec.NbPoints >= 3)
                   Assert.Equal(rec.NbPoints, cut.NbPoints)
                   Assert.Equal(k.Item3, cut.Values_SI(2, cut.NbPoints), 6)
               Next
               Forms.frmDAQ_home.cmdStop.PerformClick()
           End Sub)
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
        PumpUntil(Function() CentriDAQ_Data.Stab_Color(0) = Color.LightGreen)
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
           End Sub)
        Board("AI 0 0 3.25", "AI 0 1 0", "AI 0 6 2.5") ' cup 1 jumps 0.075 PV (threshold 0.01): not stable, then steady again
        PumpUntil(Function() CentriDAQ_Data.Stab_Color(0) = Color.Red)
        Ui(Sub()
               Assert.Equal(Color.Red, CentriDAQ_Data.Stab_Color(0))
               Assert.EndsWith(" 1", File.ReadAllLines(Path.Combine(Dir, "stab.txt"))(0))
           End Sub)
        Board("AI 0 0 2.5", "AI 0 1 0", "AI 0 6 2.5")
        PumpUntil(Function() CentriDAQ_Data.Stab_Color(0) = Color.LightGreen)
        Ui(Sub()
               Forms.frmCentri_DAQ_Home.cmdDisplay_Pause.PerformClick()
               AnswerFileDialog(rpt)
               Forms.frmCentri_DAQ_Home.cmdExcel.PerformClick()
           End Sub)
        Assert.Contains("reports saved", Messages)
        Assert.EndsWith(" 3", File.ReadAllLines(Path.Combine(Dir, "stab.txt"))(0))
        Dim rows = File.ReadAllLines(Path.Combine(Dir, "centri_Sample_1.xls")).Where(Function(l) l.Split(ControlChars.Tab).Length = 9 AndAlso IsNumeric(l.Split(ControlChars.Tab)(0))).ToList()
        Assert.True(rows.Count >= 3)
        Assert.Equal(0.75, CDbl(rows.Last().Split(ControlChars.Tab)(7)), 3)
        Assert.Contains(vbTab & " max radius:  " & vbTab & "15.00" & vbTab & "cm", File.ReadAllLines(Path.Combine(Dir, "centri_Sample_1.xls")))
        Assert.False(File.Exists(Path.Combine(Dir, "centri_Sample_3.xls")))
        Assert.Equal(0.15, TPF_Flow_CentriDAQ(0).Centri_RadiusMax_SI, 9) ' cup 1 keeps the max radius its Pc uses (its experiment window showed 0.00)
        ' A report name typed without an extension (one that the dialog keeps as typed) names the cups' files after it.
        Ui(Sub()
               Forms.frmGEN_Main.dlgCommonDialogSave.AddExtension = False
               AnswerFileDialog(Path.Combine(Dir, "centri_run"), 0)
               Forms.frmCentri_DAQ_Home.cmdExcel.PerformClick()
               Forms.frmGEN_Main.dlgCommonDialogSave.AddExtension = True
           End Sub)
        Assert.True(File.Exists(Path.Combine(Dir, "centri_run_Sample_1.xls")))
    End Sub

    ' CentriDAQ: a cup's information window opens (Mono validates its boxes as it is activated) and keeps what is typed for that cup.
    <Fact>
    Public Sub CentriDaqCupInformationKeepsTypedClient()
        LogIn()
        Home("_cmdDAQ_Centri_1")
        Ui(Sub()
               CentriDAQ_Data.Godet_Active(1) = True : Forms.frmCentri_DAQ_Home.txtDAQ_SampleNb.Value = 2
               Forms.frmCentri_DAQ_Home.cmdDaq_Infos.PerformClick()
           End Sub)
        Pump(300)
        Ui(Sub()
               Forms.frmGEN_Infos.txtClient.Text = "North Field Oil" : Forms.frmGEN_Infos.cmdValidate.PerformClick()
               Forms.frmGEN_Infos.Close()
               Assert.Equal("North Field Oil", GEN_Info_CentriDAQ(1).Client)
           End Sub)
    End Sub

    ' CentriDAQ: a cup's points loaded through its load button and the ASCII window drop those below -0.99 in SI (here
    ' -1 m3), as on a CentriVinci.
    <Fact>
    Public Sub CentriDaqLoadedCupPointsDropNegativeOnes()
        LogIn()
        Home("_cmdDAQ_Centri_1")
        Ui(Sub()
               CentriDAQ_Data.Godet_Active(0) = True : Forms.frmCentri_DAQ_Home.txtDAQ_SampleNb.Value = 1
               Forms.frmCentri_DAQ_Home.cmdLoad_x.PerformClick()
               With Forms.frmGEN_Ascii
                   .cboUnitX.SelectedItem = "s" : .cboUnitY.SelectedItem = "m3"
                   .flextable.Rows.Clear()
                   If .flextable.ColumnCount < 2 Then .flextable.ColumnCount = 2
                   .flextable.Rows.Add("0", "0.000001") : .flextable.Rows.Add("60", "-1") : .flextable.Rows.Add("120", "0.000002")
                   .txtPoints_Col_X.Value = 1 : .txtPoints_Col_Y.Value = 2
                   .txtPoints_FirstRow.Value = 1 : .txtPoints_LastRow.Value = 3
                   .cmdLoadData.PerformClick()
                   .Close()
               End With
               Assert.Equal(2, VAR_DataPoints(68).NbPoints)
           End Sub)
    End Sub

    ' CentriDAQ: the step times of a run come back when its project is saved and opened again.
    <Fact>
    Public Sub CentriDaqStepTimesComeBackWithTheProject()
        LogIn()
        Home("_cmdDAQ_Centri_1")
        Dim file = Path.Combine(Dir, "steps.cydx")
        Ui(Sub()
               CentriDAQ_Data.New_Step_Nb = 2 : CentriDAQ_Data.New_Step_Time = {0.0, 0.0, 300.0}
               GEN_Info.NomProjet = file
               Select_Save()
               CentriDAQ_Data.New_Step_Time = {0.0, 0.0, 0.0}
               GEN_Info.NomProjet = file
               Select_Open()
               Assert.Equal(2, CentriDAQ_Data.New_Step_Nb)
               Assert.Equal(300.0, CentriDAQ_Data.New_Step_Time(2))
           End Sub)
    End Sub

    ' CentriDAQ with the speed typed rather than acquired: a speed typed and left is taken (3000 rpm).
    <Fact>
    Public Sub CentriDaqTypedSpeedIsTakenOnLeavingTheBox()
        LogIn()
        Home("_cmdDAQ_Centri_1")
        Ui(Sub()
               Dim f = Forms.frmCentri_DAQ_Home
               f._OptionSpeed_0.Checked = True
               Type(f.txtspeed, "3000")
               Assert.Equal(3000 * Factor_Unit("speed", CentriDAQ_Data.Speed_U), CentriDAQ_Data.Speed_SI, 6)
           End Sub)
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
               h.cmdInfos.PerformClick() : Application.DoEvents() ' the information window (Mono validates it as it opens) keeps the sample's name
               Assert.Equal("plug 7", Sample.Name) : Forms.frmGEN_Infos.Close()
               h.cmdData_Acquisition.PerformClick()
               Dim f = Forms.frmDarcyCap_DAQhome
               f.txtPeriod_asked.Text = "0.3" : f.txtPeriod_Record.Text = "0.3" : f.txtDAQAverage.Text = "1"
               f.cboUnit_Period.Text = "s" : f.cboUnit_Period_Record.Text = "s" : f.CheckPeriod_Average.Checked = False
               f.ActiveControl = f.cmdValidate : f.cmdValidate.PerformClick() ' a user's click gives the button the focus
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

    ' Writes an .xlsx (plain XML parts, inline strings, numbers as numbers) with one sheet per (name, rows).
    Private Shared Sub Xlsx(file As String, ParamArray sheets As Tuple(Of String, String()())())
        Dim x = Function(v As String) Security.SecurityElement.Escape(v)
        Using z = IO.Compression.ZipFile.Open(file, IO.Compression.ZipArchiveMode.Create)
            Dim put = Sub(n As String, c As String)
                          Using w As New StreamWriter(z.CreateEntry(n).Open()) : w.Write("<?xml version=""1.0"" encoding=""UTF-8""?>" & c) : End Using
                      End Sub
            Const ns = "http://schemas.openxmlformats.org/"
            put("[Content_Types].xml", "<Types xmlns=""" & ns & "package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/>" &
                String.Concat(sheets.Select(Function(sh, i) "<Override PartName=""/xl/worksheets/sheet" & (i + 1) & ".xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/>")) & "</Types>")
            put("_rels/.rels", "<Relationships xmlns=""" & ns & "package/2006/relationships""><Relationship Id=""r1"" Type=""" & ns & "officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>")
            put("xl/workbook.xml", "<workbook xmlns=""" & ns & "spreadsheetml/2006/main"" xmlns:r=""" & ns & "officeDocument/2006/relationships""><sheets>" &
                String.Concat(sheets.Select(Function(sh, i) "<sheet name=""" & x(sh.Item1) & """ sheetId=""" & (i + 1) & """ r:id=""r" & (i + 1) & """/>")) & "</sheets></workbook>")
            put("xl/_rels/workbook.xml.rels", "<Relationships xmlns=""" & ns & "package/2006/relationships"">" &
                String.Concat(sheets.Select(Function(sh, i) "<Relationship Id=""r" & (i + 1) & """ Type=""" & ns & "officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet" & (i + 1) & ".xml""/>")) & "</Relationships>")
            For i = 0 To sheets.Length - 1
                put("xl/worksheets/sheet" & (i + 1) & ".xml", "<worksheet xmlns=""" & ns & "spreadsheetml/2006/main""><sheetData>" &
                    String.Concat(sheets(i).Item2.Select(Function(r, j) "<row r=""" & (j + 1) & """>" & String.Concat(r.Select(Function(c, k) If(c = "", "",
                        "<c r=""" & ChrW(65 + k) & (j + 1) & """" & If(IsNumeric(c), "><v>" & c & "</v></c>", " t=""inlineStr""><is><t>" & x(c) & "</t></is></c>")))) & "</row>")) & "</sheetData></worksheet>")
            Next
        End Using
    End Sub

    Private Shared Function Sheet(name As String, ParamArray rows As String()()) As Tuple(Of String, String()())
        Return Tuple.Create(name, rows)
    End Function

    ' Opens the import form, from the main window as File > Import does, with its options set as a user sets them.
    Private Shared Function ImportForm(file As String, coreLab As Boolean) As frmGEN_Import_Excel
        Forms.frmGEN_Main.Show()
        Dim f = Forms.frmGEN_Import_Excel
        f.Show()
        Ctl(Of CheckBox)(f, "chkOpenQUARIDORFile").Checked = False : Ctl(Of CheckBox)(f, "chkSaveLogFile").Checked = True
        Ctl(Of CheckBox)(f, "CheckBoxCoreLabCentri").Checked = coreLab
        f.Path_ExcelFile = file
        Return f
    End Function

    ' A control of a form whose designer keeps it private, found by name.
    Private Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ' Excel import, template format: the template maps the Data sheet's cells to the sample, fluids, the data points
    ' (series 10, volume out against time) and the centrifuge's steps (block times); the project is saved beside the workbook with its log.
    <Fact>
    Public Sub ExcelImportsTemplateWorkbook()
        LogIn()
        Dim tpl = Path.Combine(Dir, "tpl.xlsx"), book = Path.Combine(Dir, "run1.xlsx")
        Dim m = Function(cell As String, param As String) New String() {"x", "x", cell, param}
        Xlsx(tpl, Sheet("template", m("Data", "sheet_data"), m("B:1", "GEN_Info.SampleName"), m("C:1", "GEN_Info.Series_Reference"), m("B:2", "sample.Length_SI"), m("C:2", "sample.UnitLength"),
                        m("B:3", "RefFluid.Density_SI"), m("C:3", "RefFluid.Density_U"), m("B:4", "NonRefFluid.Density_SI"), m("C:4", "NonRefFluid.Density_U"),
                        m("A:6", "VAR_DataPoints(10).UnitX"), m("B:6", "VAR_DataPoints(10).UnitY"), m("A:7", "VAR_DataPoints(10).X"), m("B:7", "VAR_DataPoints(10).Y"),
                        m("D:6", "TPF_flow.BlocTime_UnitTime"), m("E:6", "TPF_flow.BlocTime_UnitSpeed"), m("D:7", "TPF_flow.BlocTime_1_NoCor_SI"), m("E:7", "TPF_flow.BlocTime_6_SI")))
        Xlsx(book, Sheet("Data", {"sample", "plug A", "7"}, {"length", "5", "cm"}, {"ref density", "1.1", "g/cm3"}, {"nonref density", "0.8", "g/cm3"},
                         {"time", "vol out", "", "step end", "speed"}, {"s", "cm3", "", "s", "rpm"}, {"0", "0"}, {"100", "0.5"}, {"300", "0.7", "", "100", "1000"}, {"", "", "", "300", "2000"}))
        Ui(Sub()
               Dim f = ImportForm(book, False)
               Ctl(Of TextBox)(f, "txtTemplateFilePath").Text = tpl
               Ctl(Of CheckBox)(f, "chkSelectExperimentTypeManually").Checked = True
               Ctl(Of ComboBox)(f, "cboSelectExpType").SelectedIndex = 2 : Ctl(Of ComboBox)(f, "cboSelectFlowType").SelectedIndex = 1
               f.btnImport_Click(Nothing, EventArgs.Empty)
               f.Close()
           End Sub)
        Assert.Equal("plug A", GEN_Info.SampleName)
        Assert.Equal(7, GEN_Info.Series_Reference)
        Assert.Equal(0.05, Sample.Length_SI, 9)
        Assert.Equal(1100, RefFluid.Density_SI, 6)
        Assert.Equal(800, NonRefFluid.Density_SI, 6)
        Assert.Equal("drainage", TPF_flow.DisplacementType)
        With VAR_DataPoints(10)
            Assert.Equal(3, .NbPoints)
            Assert.Equal(300, .Values_SI(1, 3), 9)
            Assert.Equal(0.0000007, .Values_SI(2, 3), 12)
        End With
        Assert.Equal(2, TPF_flow.BlocTime_Nb)
        Assert.Equal(100, TPF_flow.BlocTime_1_SI(1), 9)
        Assert.Equal(200, TPF_flow.BlocTime_1_NoCor_SI(2), 9)
        Assert.Equal(2000 * Math.PI / 30, TPF_flow.BlocTime_6_SI(2), 6)
        Assert.True(File.Exists(Path.Combine(Dir, "run1.cydx")))
        Assert.Contains("Loaded 3 points for VAR_DataPoints(10).", File.ReadAllText(Path.Combine(Dir, "run1.log")))

        ' Steady state, named by the template as the form's list names it: each rate column goes to its own step array,
        ' and step 1 has all its times.
        tpl = Path.Combine(Dir, "tpl2.xlsx")
        Xlsx(tpl, Sheet("template", m("Data", "sheet_data"), m("Two-Phase Flow", "GEN_Info.Categorie"), m("Steady-State (2 fluids)", "GEN_Info.SousCategorie"),
                        m("Drainage", "TPF_Flow.DisplacementType"), m("Prof", "sheet_profiles"), m("A:10", "Profile.UnitX"), m("B:10", "Profile.UnitTime"),
                        m("C:10", "Profile.UnitSaturation"), m("B:11", "Profile.Time"), m("A:12", "Profile.X"), m("B:12", "Profile.ProfileSaturation"), m("A:6", "VAR_DataPoints(10).UnitX"), m("B:6", "VAR_DataPoints(10).UnitY"), m("A:7", "VAR_DataPoints(10).X"),
                        m("B:7", "VAR_DataPoints(10).Y"), m("D:6", "TPF_flow.BlocTime_UnitTime"), m("E:6", "TPF_flow.BlocTime_UnitRate"),
                        m("D:7", "TPF_flow.BlocTime_1_NoCor_SI"), m("E:7", "TPF_flow.BlocTime_2_SI"), m("F:7", "TPF_flow.BlocTime_3_SI"),
                        m("E:7", "KrSS.Values_Rate_SI(Qref)"), m("F:7", "KrSS.Values_Rate_SI(Qnonref)"), m("G:7", "KrSS.Values_DPV_SI(DP)"), m("H:7", "KrSS.Values_DPV_SI(Sat)")))
        Xlsx(Path.Combine(Dir, "run2.xlsx"), Sheet("Data", {"sample", "plug B"}, {"x"}, {"x"}, {"x"}, {"time", "vol out", "", "step end", "rate 1", "rate 2", "dp", "sat"},
                                                   {"s", "cm3", "", "min", "cm3/s", "cm3/s", "bar", "frac."}, {"60", "0.5", "", "1", "2", "3", "0.4", "0.8"}, {"180", "0.7", "", "3", "4", "5", "0.5", "0.6"}),
             Sheet("Prof", {"x"}, {"x"}, {"x"}, {"x"}, {"x"}, {"x"}, {"x"}, {"x"}, {"x"}, {"cm", "min", "%"}, {"", "1", "2"}, {"1", "50", "40"}, {"2", "60", "30"}))
        Ui(Sub()
               Dim f = ImportForm(Path.Combine(Dir, "run2.xlsx"), False)
               Ctl(Of TextBox)(f, "txtTemplateFilePath").Text = tpl
               Ctl(Of CheckBox)(f, "chkSelectExperimentTypeManually").Checked = False
               f.btnImport_Click(Nothing, EventArgs.Empty)
               f.Close()
           End Sub)
        Assert.Equal("KrSS", TPF_flow.ExperimentType)
        Assert.Equal(2, TPF_flow.BlocTime_Nb)
        Assert.Equal(60, TPF_flow.BlocTime_1_SI(1), 9)
        Assert.Equal(0.000002, TPF_flow.BlocTime_2_SI(1), 12)
        Assert.Equal(0.000003, TPF_flow.BlocTime_3_SI(1), 12)
        Assert.Equal(120, TPF_flow.BlocTime_1_SI(2), 9)
        ' Its KrSS table: the fourth column is a saturation, and no effluent volume is made of it.
        Assert.Equal({0, 0.6}, {KrSS.Values_DPV_SI(2, 2), KrSS.Values_DPV_SI(3, 2)})
        Assert.Equal("sat", KrSS.CalculSat)
        ' Its saturation profiles, placed below the Data sheet's last row, in %.
        Assert.Equal({0.5, 0.3}, {VAR_DataPoints(36).Values_Profils_Y(1, 1), VAR_DataPoints(36).Values_Profils_Y(2, 2)})
    End Sub

    ' Excel import, CoreLab format: each sheet (one per sample) holds its parameters under "DATA LOG" and its
    ' measurements under "Date" (its first row titles the columns); each becomes a project file beside the workbook, with the import's log.
    <Fact>
    Public Sub ExcelImportsCoreLabWorkbook()
        LogIn()
        GEN_Info.Control_version = 2024 ' as the login of a 2024 licence sets it (frmGEN_Main); the option needs it
        Dim book = Path.Combine(Dir, "corelab.xlsx")
        Dim p = Function(label As String, unit As String, value As String) New String() {label, unit, value}
        Xlsx(book, Sheet("S1", {"Centrifuge report"}, {"DATA LOG"}, p("Start Date", "", "2024-03-01"), p("Start Time", "", "10:30:00"), p("Rotor Model", "", "R1"), p("Rotor S/N", "", "7"),
                         p("Radius of Rotation", "cm", "8"), p("Calibration Factor", "", "1"), p("Sample Material", "", "sandstone"), p("cup #", "", "2"),
                         p("Heavy Reference", "", "0"), p("R-Tube Name", "", "T"), p("R-Tube ID", "mm", "4"), p("Dry Weight", "g", "50"), p("Sample ID", "", "S-12"),
                         p("Drainage/Imbib", "", "Drainage"), p("Sample Diameter", "cm", "3.8"), p("Sample Length", "cm", "5"), p("Pore Volume", "cm3", "10"),
                         p("Heavy Fluid", "", "brine"), p("Heavy Fluid Density", "g/cm3", "1.05"), p("Light Fluid", "", "oil"), p("Light Fluid Density", "g/cm3", "0.85"),
                         {"***"}, {"Date", "", "Time", "Speed", "", "", "", "Sat"}, {}, {"", "", "s", "rpm", "", "", "", "frac."},
                         {"d1", "", "60", "1000", "", "", "", "0.9"}, {"d2", "", "120", "2000", "", "", "", "0.75"}))
        Ui(Sub()
               Dim f = ImportForm(book, True)
               f.btnImport_Click(Nothing, EventArgs.Empty)
               f.Close()
           End Sub)
        Assert.Equal("S1", GEN_Info.SampleName)
        Assert.Equal("S-12", GEN_Info.SampleNb)
        Assert.Equal("drainage", TPF_flow.DisplacementType)
        Assert.Equal(0.05, Sample.Length_SI, 9)
        Assert.Equal(0.00001 / (0.05 * Math.PI * 0.019 ^ 2), Sample.Porosity_SI, 6)
        Assert.Equal(1050, RefFluid.Density_SI, 6)
        Assert.Equal("oil", NonRefFluid.Name)
        Assert.Equal(2, VAR_DataPoints(10).NbPoints)
        Assert.Equal(0.75, VAR_DataPoints(10).Values_SI(2, 2), 9)
        Assert.Equal(2000 * Math.PI / 30, VAR_DataPoints(67).Values_SI(2, 2), 6)
        Assert.True(File.Exists(Path.Combine(Dir, "corelab-S1.cydx")))
        Assert.Contains("Saving QUARIDOR file", File.ReadAllText(Path.Combine(Dir, "corelab.log")))
        ' A workbook that cannot be read is reported as a failed import.
        File.WriteAllText(Path.Combine(Dir, "broken.xlsx"), "not a workbook")
        Messages.Clear()
        Ui(Sub()
               Dim f = ImportForm(Path.Combine(Dir, "broken.xlsx"), True)
               f.btnImport_Click(Nothing, EventArgs.Empty)
               f.Close()
           End Sub)
        Assert.Contains(Messages, Function(m) m.StartsWith("Error importing Excel File"))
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

    ' ATAP panel: the gas meter (channel 9, counter 1 of the board, 1 cm3/h per count/s) shows the counter's rate.
    <Fact>
    Public Sub AtapGasMeterShowsCounterRate()
        LogIn()
        Board("CTR 0 1 0")
        Home("cmdATAP")
        Ui(Sub()
               Dim f = Forms.frmDAQ_home
               OneSecondPeriods(f)
               f.cmdRecord_Record.PerformClick()
           End Sub)
        ClimbCounters(400)
        Ui(Sub()
               Assert.InRange(CDbl(Ctl(Of TextBox)(Forms.frmATAP_Panel, "txtGasometr").Text), 360, 440)
               Forms.frmDAQ_home.cmdRecord_End.PerformClick()
               Forms.frmDAQ_home.cmdStop.PerformClick()
           End Sub)
    End Sub

    ' PMD with two channels set to "counter" in the config window: each gets the rate of its counter (400 counts/s).
    <Fact>
    Public Sub PmdTwoCounterChannelsEachGetARate()
        LogIn()
        Board("CTR 0 1 0")
        Home("cmdPMD")
        Ui(Sub()
               Dim f = Forms.frmDAQ_home
               f.cmdConfig.PerformClick()
               For Each i In {1, 2} : Forms.frmDAQ_Config_8.check_Channel(i).CheckState = CheckState.Checked : Forms.frmDAQ_Config_8.cbo_Channel(i).SelectedIndex = 8 : Next
               Forms.frmDAQ_Config_8.cmdValidate.PerformClick()
               For Each i In {1, 2} : Channel(i).Cal_a_SI = 1 : Channel(i).Cal_b_SI = 0 : Next
               OneSecondPeriods(f)
               f.cmdRecord_Record.PerformClick()
           End Sub)
        ClimbCounters(400)
        Ui(Sub()
               Assert.InRange(Channel(1).Value_SI, 360, 440)
               Assert.InRange(Channel(2).Value_SI, 360, 440)
               Forms.frmDAQ_home.cmdRecord_End.PerformClick()
               Forms.frmDAQ_home.cmdStop.PerformClick()
           End Sub)
    End Sub

    ' PMD's config window: a calibration offset typed for channel 1 or 2 and left is taken (0.5 V → 0.5 in SI for volts).
    <Fact>
    Public Sub PmdConfigTakesATypedOffsetOnLeavingTheBox()
        LogIn()
        Home("cmdPMD")
        Ui(Sub()
               Forms.frmDAQ_home.cmdConfig.PerformClick()
               For Each i In {1, 2}
                   Type(Forms.frmDAQ_Config_8.txt_Cal_b(i), "0.5")
                   Assert.Equal(0.5, Channel(i).Cal_b_SI, 9)
               Next
               Forms.frmDAQ_Config_8.Close()
           End Sub)
    End Sub

    ' PMD's config window: an offset typed in channel 1's calibration box and left by a click into its slope box (Focus
    ' moves the focus as the click does, and Mono validates the box left) is taken once, and the clicked box has the focus.
    <Fact>
    Public Sub PmdConfigTakesAnOffsetLeftByAClick()
        LogIn()
        Home("cmdPMD")
        Ui(Sub()
               Forms.frmDAQ_home.cmdConfig.PerformClick()
               Dim c = Forms.frmDAQ_Config_8
               c.txt_Cal_b(1).Focus() : c.txt_Cal_b(1).Text = "0.7"
               c.txt_Cal_a(1).Focus()
               Assert.Equal(0.7, Channel(1).Cal_b_SI, 9)
               Assert.Same(c.txt_Cal_a(1), c.ActiveControl)
               c.Close()
           End Sub)
    End Sub

    ' PMD's config window: channel 1 as a length is calibrated from a run at 1 V for 0 and one at 3 V for 100 (a = 50,
    ' b = -50), Y max typed again between the runs; a calculation asked before any run does nothing.
    <Fact>
    Public Sub PmdConfigCalibratesAChannel()
        LogIn()
        Board("AI 0 1 1")
        Home("cmdPMD")
        Dim c As frmDAQ_Config_8 = Nothing
        Ui(Sub()
               Forms.frmDAQ_home.cmdConfig.PerformClick()
               c = Forms.frmDAQ_Config_8
               c.cboType_Channel(1).SelectedItem = "length"
               c.Check_Cal_Calculation(1).CheckState = CheckState.Checked
               Type(c.txtCalc_a_b(0), "0") : Type(c.txtCalc_a_b(1), "100")
               c.cmdCalc(2).PerformClick()
               c.cmdCalc(0).PerformClick()
           End Sub)
        Pump(300)
        Ui(Sub()
               c.cmdCalc(0).PerformClick() : Type(c.txtCalc_a_b(1), "100")
           End Sub)
        Board("AI 0 1 3")
        Ui(Sub() c.cmdCalc(1).PerformClick())
        Pump(300)
        Ui(Sub()
               c.cmdCalc(1).PerformClick() : c.cmdCalc(2).PerformClick()
               Assert.Equal(50.0, Channel(1).Cal_a, 1)
               Assert.Equal(-50.0, Channel(1).Cal_b, 1)
               c.Check_Cal_Calculation(1).CheckState = CheckState.Unchecked
               c.Close()
           End Sub)
    End Sub

    ' PMD_Multi, two boards: on board 3's config window, its channel 1 as a length is calibrated from a run at 1 V for 0
    ' and one at 3 V for 100 (a = 50, b = -50) while board 0 is held at 9 V, Y max typed again between the runs;
    ' unticking the box closes the calculation frame.
    <Fact>
    Public Sub MultiBoardConfigCalibratesAChannel()
        LogIn()
        Board("AI 0 1 9", "AI 3 1 1")
        Home("cmdPMD_Multi")
        Dim c As frmDAQ_Config_Multi = Nothing
        Ui(Sub()
               For Each x In Application.OpenForms.OfType(Of frmDAQ_Config_Multi)().ToList() : x.Close() : Next
               Forms.frmDAQ_home_multi.ComboBoxDAQBoard.SelectedIndex = 1 : Forms.frmDAQ_home_multi.cmdConfig.PerformClick()
               c = Application.OpenForms.OfType(Of frmDAQ_Config_Multi)().Last()
               c.cboType_Channel(1).SelectedItem = "length"
               c.Check_Cal_Calculation(1).CheckState = CheckState.Checked
               Type(c.txtCalc_a_b(0), "0") : Type(c.txtCalc_a_b(1), "100")
               c.cmdCalc(2).PerformClick()
               c.cmdCalc(0).PerformClick()
           End Sub)
        Pump(300)
        Ui(Sub()
               c.cmdCalc(0).PerformClick() : Type(c.txtCalc_a_b(1), "100")
           End Sub)
        Board("AI 0 1 9", "AI 3 1 3")
        Ui(Sub() c.cmdCalc(1).PerformClick())
        Pump(300)
        Ui(Sub()
               c.cmdCalc(1).PerformClick() : c.cmdCalc(2).PerformClick()
               Assert.Equal(50.0, Channel(10).Cal_a, 1)
               Assert.Equal(-50.0, Channel(10).Cal_b, 1)
               c.Check_Cal_Calculation(1).CheckState = CheckState.Unchecked
               Assert.False(c.FrameCalc_a_b.Visible)
               c.Close()
               Forms.frmDAQ_home_multi.Close()
           End Sub)
        ' With no board (demo), first thing in a session (no control panels yet), the window opens on "demo" and its
        ' config window edits the first nine channels: row 2 ticked and named is channel 2.
        Board()
        DAQ.iDisplay_CPArray = Nothing : DAQ.iRecord_CPArray = Nothing
        Home("cmdPMD_Multi")
        Ui(Sub()
               Assert.Equal("demo", Forms.frmDAQ_home_multi.ComboBoxDAQBoard.Text)
               Forms.frmDAQ_home_multi.cmdConfig.PerformClick()
               c = Application.OpenForms.OfType(Of frmDAQ_Config_Multi)().Last()
               c.check_Channel(2).Checked = True : c.txtName_Channel(2).Text = "P2" : c.cmdValidate.PerformClick()
               Assert.True(Channel(2).Actif)
               Assert.Equal("P2", Channel(2).Name)
               c.Close()
               Forms.frmDAQ_home_multi.Close()
           End Sub)
    End Sub

    ' PMD_Multi: board 0's and board 3's channel 9 set to "counter", one board's config window after the other: each
    ' channel gets the rate of its own board's counter (400 and 200 counts/s).
    <Fact>
    Public Sub MultiBoardCountersOfTwoBoardsEachGetARate()
        LogIn()
        Board("CTR 0 1 0", "CTR 3 1 0")
        Home("cmdPMD_Multi")
        Ui(Sub()
               Dim f = Forms.frmDAQ_home_multi
               OneSecondPeriods(f)
               f.cmdValidate.PerformClick()
               For Each b In {0, 1}
                   f.ComboBoxDAQBoard.SelectedIndex = b : f.cmdConfig.PerformClick()
                   Dim c = Application.OpenForms.OfType(Of frmDAQ_Config_Multi)().Last()
                   c.check_Channel(9).CheckState = CheckState.Checked : c.cbo_Channel(9).SelectedIndex = 8 : c.cmdValidate.PerformClick()
               Next
               For Each i In {9, 18} : Channel(i).Cal_a_SI = 1 : Channel(i).Cal_b_SI = 0 : Next
               f.cmdRecord_Record.PerformClick()
           End Sub)
        ClimbCounters(400, 200)
        Ui(Sub()
               Assert.InRange(Channel(9).Value_SI, 360, 440)
               Assert.InRange(Channel(18).Value_SI, 180, 220)
               Forms.frmDAQ_home_multi.cmdRecord_End.PerformClick()
               Forms.frmDAQ_home_multi.cmdStop.PerformClick()
               Forms.frmDAQ_home_multi.Close()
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
               ' B inlet to A outlet: up through the core to tubes 5 and 6, not into the closed A inlet's tube 4.
               ClickValve(p._Vanne_In_A_0)
               If Not p._Vanne_Out_B_1.Closed Then ClickValve(p._Vanne_Out_B_1)
               Assert.Equal({0.0F, 1.0F, 1.0F}, {p._Tubing_4.FluidsNb, p._Tubing_5.FluidsNb, p._Tubing_6.FluidsNb})
               ' Format menu on the second pump's box: the format goes to that pump's channel.
               p.ActiveControl = p._txtPompe_1 : p._txtPompe_1.AccessibleDescription = "0.00000"
               p.Actualise_Format()
               Assert.Equal("0.00000", DAQ_Misc.Channel(2).Value_F)
           End Sub)
    End Sub

    ' CentriVinci: cups' altitude and speed come from the centrifuge software's memory; stability is written back.
    ' The start altitudes are typed: the automatic one is lost when a timer tick runs inside a slow first scan.
    <Fact>
    Public Sub CentriVinciFollowsCupsAndWritesStability()
        LogIn()
        File.WriteAllLines(Path.Combine(Dir, "centri.txt"), {"1 10 3000 12.5", "2 10 3000 20", "3 10 3000 0", "4 10 3000 0", "5 10 3000 0", "6 10 3000 0"})
        Home("_cmdDAQ_Centri_0")
        Ui(Sub()
               Dim f = Forms.frmCentri_DAQ_Home
               f.txtPeriod_asked.Text = "0.3"
               Navigation.Flag_Initialization = True
               For c As Integer = 0 To 5
                   CentriDAQ_Data.Godet_Active(c) = c < 2
                   f.CheckDAQ_xInit_auto(c).Checked = False : f.txtDAQ_xInit(c).Text = {"1.25", "2", "0", "0", "0", "0"}(c)
                   RefFluid_CentriDAQ(c).Density_SI = 1000 : NonRefFluid_CentriDAQ(c).Density_SI = 800
                   Sample_CentriDAQ(c).Length_SI = 0.05 : Sample_CentriDAQ(c).PoreVolume_SI = 0.000002
                   TPF_Flow_CentriDAQ(c).ExperimentType = "centri" : TPF_Flow_CentriDAQ(c).DisplacementType = "drainage"
                   TPF_Flow_CentriDAQ(c).SatInit_SI = 1 : TPF_Flow_CentriDAQ(c).Centri_TubeDiameter_SI = 0.01
                   TPF_Flow_CentriDAQ(c).CentriType = "top" : TPF_Flow_CentriDAQ(c).Centri_InputRadius = "Rmin" : TPF_Flow_CentriDAQ(c).Centri_RadiusMin_SI = 0.1
               Next
               Navigation.Flag_Initialization = False
               f.cmdValidate.PerformClick()
               f.cmdDisplay_Run.PerformClick()
           End Sub)
        Pump(700)
        File.WriteAllLines(Path.Combine(Dir, "centri.txt"), {"1 20 2000 13.5", "2 20 2000 20", "3 20 2000 0", "4 20 2000 0", "5 20 2000 0", "6 20 2000 0"})
        PumpUntil(Function() CentriDAQ_Data.X_SI(0) = 0.0135 AndAlso File.ReadAllLines(Path.Combine(Dir, "stab.txt"))(0).StartsWith("1 20 "))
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
