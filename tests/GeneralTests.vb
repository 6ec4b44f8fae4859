Imports System.IO
Imports System.Windows.Forms
Imports QUARIDOR

Public Class GeneralTests
    Implements IDisposable

    ' The module's windows are closed after each test, so none is left painting when the runner unloads.
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub()
               GEN_Defaut.GEN_Info.AutoSaveFlag = False
               Forms.frmGEN_Main.EnableTimerMain()
               For Each f In Forms.frmGEN_Main.MdiChildren : f.Close() : Next
           End Sub)
        Pump(200)
    End Sub
    ' A permeability project, as frmGEN_Home's button starts it.
    Private Shared Sub NewPermProject()
        LogIn()
        Forms.frmGEN_Main.Show()
        GEN_Defaut.Navigation.Modif = False
        GEN_Defaut.GEN_Info.IsReadOnly = False
        GEN_Defaut.GEN_Info.NomProjet = ""
        Forms.frmGEN_Main.mnuFileNew_Click(Nothing, EventArgs.Empty)
        Forms.frmGEN_Home.cmdPERM.PerformClick()
    End Sub

    Private Shared Function TempFile(name As String) As String
        Dim d = Path.Combine(Path.GetTempPath(), "quaridor-gen-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return Path.Combine(d, name)
    End Function

    ' Job 1: New, Save, Open (through the recent-file list) give back the sample, fluid and data points.
    <Fact>
    Public Sub ProjectSavedAndOpenedAgainHoldsTheSameData()
        Dim prj = TempFile("core1.cydx")
        Ui(Sub()
               NewPermProject()
               Assert.Equal("Permeability", GEN_Defaut.GEN_Info.Categorie)
               GEN_Defaut.Sample.Name = "Core A-12"
               GEN_Defaut.Sample.Length_SI = 0.0512
               PERM_Misc.PermFluid.Type_Fluid = "liquid"
               PERM_Misc.PermFluid.Viscosity_SI = 0.00105
               With GEN_Defaut.VAR_DataPoints(1)
                   .NbPoints = 3
                   ReDim .Values_SI(3, 3)
                   For i = 1 To 3 : .Values_SI(1, i) = i * 10 : .Values_SI(2, i) = i * 0.5 : Next
               End With
               ' A splines fit of the points: knots and coefficients come back with the project.
               GEN_Defaut.VAR_InfoProperties(1).Analytical_Type = "splines"
               With GEN_Defaut.VAR_splinesfit(1) : .NbNoeuds = 2 : .XNoeuds = {0.0, 10, 30} : .NbCoef = 3 : .Coef = {0.0, 0.4843, -1.25, 7.5} : End With
               GEN_Defaut.GEN_Info.NomProjet = prj
               Forms.frmGEN_Main.Save()
           End Sub)
        Assert.True(File.Exists(prj))
        Ui(Sub()
               GEN_Defaut.Sample.Name = "other"
               PERM_Misc.PermFluid.Type_Fluid = "gas" : PERM_Misc.PermFluid.Viscosity_SI = 0.00002
               GEN_Defaut.VAR_DataPoints(1).NbPoints = 0 : GEN_Defaut.VAR_splinesfit(1).Coef = Nothing
               Forms.frmGEN_Main.mnuHistFile_Click(Forms.frmGEN_Main._mnuHistFile_1, EventArgs.Empty)
               Assert.Equal(prj, GEN_Defaut.GEN_Info.NomProjet)
               Assert.Equal("Core A-12", GEN_Defaut.Sample.Name)
               Assert.Equal(0.0512, GEN_Defaut.Sample.Length_SI, 6)
               Assert.Equal("liquid", PERM_Misc.PermFluid.Type_Fluid)
               Assert.Equal(0.00105, PERM_Misc.PermFluid.Viscosity_SI, 8)
               Assert.Equal(3, GEN_Defaut.VAR_DataPoints(1).NbPoints)
               Assert.Equal(30.0, GEN_Defaut.VAR_DataPoints(1).Values_SI(1, 3), 6)
               Assert.Equal(1.5, GEN_Defaut.VAR_DataPoints(1).Values_SI(2, 3), 6)
               Assert.Equal({0.0, 10, 30}, GEN_Defaut.VAR_splinesfit(1).XNoeuds)
               Assert.Equal({0.0, 0.4843, -1.25, 7.5}, GEN_Defaut.VAR_splinesfit(1).Coef)
           End Sub)
    End Sub

    ' Answers the next file dialog of the program (Mono draws it as a form) with a file name, as a user types it and clicks Save/Open.
    Private Shared Sub AnswerFileDialog(dlg As FileDialog, fileName As String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim f = GetType(CommonDialog).GetField("form", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                               Dim frm = TryCast(f?.GetValue(dlg), Form)
                               If frm Is Nothing OrElse Not frm.Visible Then Exit Sub
                               t.Stop()
                               Dim field = Function(n As String) GetType(FileDialog).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dlg)
                               CType(field("fileNameComboBox"), Control).Text = fileName
                               CType(field("openSaveButton"), Button).PerformClick()
                           End Sub
        t.Start()
    End Sub

    ' Answers the next input box (a form with a text box and an OK button) with a text, as a user types it.
    Private Shared Sub AnswerInputBox(answer As String)
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.AcceptButton IsNot Nothing AndAlso f.Controls.OfType(Of TextBox)().Any())
                               If box Is Nothing Then Exit Sub
                               t.Stop()
                               box.Controls.OfType(Of TextBox)().First().Text = answer
                               box.AcceptButton.PerformClick()
                           End Sub
        t.Start()
    End Sub

    ' Job 1: File > Save As writes the project under the name typed in its dialog (".cydx" added) and keeps it as the project's name;
    ' then the rules for old ".cyd" names (typed, or of a project saved again).
    <Fact>
    Public Sub SaveAsWritesTheProjectUnderTheNewName()
        Dim prj = TempFile("copy")
        Ui(Sub()
               NewPermProject()
               GEN_Defaut.Sample.Name = "Core B-3"
               AnswerFileDialog(Forms.frmGEN_Main.dlgCommonDialogSave, prj)
               Forms.frmGEN_Main.mnuFileSaveAs_Click(Nothing, EventArgs.Empty)
               Assert.Equal(prj & ".cydx", GEN_Defaut.GEN_Info.NomProjet)
               Assert.Equal("copy.cydx", GEN_Defaut.GEN_Info.NomProjetShort)
               Assert.False(GEN_Defaut.Navigation.Modif)
               ' An old-style ".cyd" name typed in the dialog is saved as ".cydx", under that name.
               AnswerFileDialog(Forms.frmGEN_Main.dlgCommonDialogSave, prj & "2.cyd")
               Forms.frmGEN_Main.mnuFileSaveAs_Click(Nothing, EventArgs.Empty)
               Assert.Equal(prj & "2.cydx", GEN_Defaut.GEN_Info.NomProjet)
               Assert.Equal("copy2.cydx", GEN_Defaut.GEN_Info.NomProjetShort)
               ' An old ".cyd" project saved again becomes ".cydx" beside it, whatever its folder is called.
               Dim old = Path.Combine(Path.GetDirectoryName(prj), "runs.cyd", "core.cyd")
               Directory.CreateDirectory(Path.GetDirectoryName(old))
               GEN_Defaut.GEN_Info.NomProjet = old
               Forms.frmGEN_Main.Save()
               Assert.Equal(old & "x", GEN_Defaut.GEN_Info.NomProjet)
           End Sub)
        Assert.Contains("Core B-3", File.ReadAllText(prj & ".cydx"))
        Assert.True(File.Exists(prj & "2.cydx"))
        Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(prj), "runs.cyd", "core.cydx")))
    End Sub

    ' File > Open of a text file that is not a project is refused, and the open project keeps its name (Save writes its own file).
    <Fact>
    Public Sub RefusedOpenKeepsTheProjectName()
        Dim prj = TempFile("own.cydx")
        Dim txt = Path.Combine(Path.GetDirectoryName(prj), "notes.txt")
        File.WriteAllText(txt, "not a project" & vbCrLf)
        Ui(Sub()
               NewPermProject()
               GEN_Defaut.GEN_Info.NomProjet = prj
               Forms.frmGEN_Main.Save()
               SyncLock Messages : Messages.Clear() : End SyncLock
               AnswerFileDialog(Forms.frmGEN_Main.dlgCommonDialogOpen, txt)
               Forms.frmGEN_Main.mnuFileOpen_Click(Nothing, EventArgs.Empty)
               Assert.Contains("notes.txt has moved or is not a valid Quaridor file", Messages)
               Assert.Equal(prj, GEN_Defaut.GEN_Info.NomProjet)
               Assert.False(GEN_Defaut.Navigation.Flag_OpeningProject)  ' else slots 1-3 no longer take their data's X range
               GEN_Defaut.GEN_Info.HistoryFile(1) = txt                 ' the same file from the recent-files list, named
               SyncLock Messages : Messages.Clear() : End SyncLock
               Forms.frmGEN_Main.mnuHistFile_Click(Forms.frmGEN_Main._mnuHistFile_1, EventArgs.Empty)
               Assert.Contains("notes.txt has moved or is not a valid Quaridor file", Messages)
               Assert.Equal(prj, GEN_Defaut.GEN_Info.NomProjet)
               Forms.frmGEN_Main.Save()
           End Sub)
        Assert.False(File.Exists(txt & ".cydx"))
    End Sub

    ' Fills the import table as a paste would and sets the form's rows, columns and units.
    Private Shared Sub FillAscii(frm As frmGEN_Ascii, rows As String()(), first As Integer, last As Integer, colX As Integer, colY As Integer, unitX As String, unitY As String)
        With frm.flextable
            .Rows.Clear()
            .ColumnCount = rows(0).Length
            For Each r In rows : .Rows.Add(r) : Next
        End With
        frm.txtPoints_FirstRow.Text = CStr(first)
        frm.txtPoints_LastRow.Text = CStr(last)
        frm.txtPoints_Col_X.Text = CStr(colX)
        frm.txtPoints_Col_Y.Text = CStr(colY)
        frm.cboUnitX.Text = unitX
        frm.cboUnitY.Text = unitY
    End Sub

    ' Job 2: ASCII import of data points: the chosen rows and columns, in the chosen units, become the series (SI).
    <Fact>
    Public Sub AsciiImportReadsChosenRowsColumnsAndUnits()
        Ui(Sub()
               NewPermProject()
               GEN_Definitions.Indice = 1
               GEN_Open_Feuilles(FORM_GEN_ASCII)
               Dim frm = Forms.frmGEN_Ascii
               FillAscii(frm, {New String() {"time", "Q", "P"}, New String() {"1", "60", "2"}, New String() {"2", "120", "3.5"}, New String() {"3", "180", "5"}}, 2, 4, 2, 3, "cm3/min", "mbar")
               frm.cmdLoadData.PerformClick()
               With GEN_Defaut.VAR_DataPoints(1)
                   Assert.Equal(3, .NbPoints)
                   Assert.Equal(120 * Factor_Unit("flowrate", "cm3/min"), .Values_SI(1, 2), 12)
                   Assert.Equal(3.5 * 100, .Values_SI(2, 2), 6)
               End With
               frm.Close()
               ' Filtering starts from the loaded values with their shift: 212 Farenheit stays 100 °C.
               GEN_Definitions.Indice = 16
               GEN_Open_Feuilles(FORM_GEN_ASCII)
               frm = Forms.frmGEN_Ascii
               FillAscii(frm, {New String() {"0", "32"}, New String() {"60", "212"}}, 1, 2, 1, 2, "s", "Farenheit")
               frm.cmdLoadData.PerformClick()
               frm.chkShowFilters.CheckState = CheckState.Checked
               frm.cmdfilter.PerformClick()
               Assert.Equal(100.0, GEN_Defaut.VAR_DataPoints(16).Values_SI(2, 2), 6)
               frm.Close()
           End Sub)
    End Sub

    ' Fills the top left cells of an import grid as a paste would.
    Private Shared Sub Paste(grid As DataGridView, ParamArray rows As String())
        For r = 0 To rows.Length - 1
            Dim cells = rows(r).Split(" "c)
            For k = 0 To cells.Length - 1 : grid(k, r).Value = cells(k) : Next
        Next
    End Sub

    ' Job 2: profiles (Dispersion, profile data): X in column 1, one profile per column, the times on the top row.
    <Fact>
    Public Sub AsciiImportOfProfilesAndTheirTimes()
        Ui(Sub()
               LogIn()
               Forms.frmGEN_Main.Show()
               GEN_Defaut.Navigation.Modif = False
               Forms.frmGEN_Main.mnuFileNew_Click(Nothing, EventArgs.Empty)
               Forms.frmGEN_Home.Show()
               Forms.frmGEN_Home.cmdDISP.PerformClick()
               Assert.Equal("Dispersion", GEN_Defaut.GEN_Info.Categorie)
               Forms.frmDISP_Home.cmdDataPoints.PerformClick()
               With Application.OpenForms.OfType(Of frmDISP_DataPoints)().Last()
                   Dim profiles = .Controls.Find("frameRawData", True)(0).Controls.OfType(Of RadioButton)().First(Function(r) CStr(r.Tag) = "2")
                   .ActiveControl = profiles : profiles.PerformClick()
                   .cmdLoadData.PerformClick()
               End With
               Dim frm = Forms.frmGEN_Ascii_Profils
               Assert.True(frm.Visible)
               Paste(frm.flextable, "x 1 2 4", "0 10 20 40", "5 11 21 41", "10 12 22 42")
               frm.txtProfils_FirstRow.Text = "2" : frm.txtprofils_LastRow.Text = "4"
               frm.txtProfils_Col_X.Text = "1" : frm.txtProfils_FirstCol_Y.Text = "2" : frm.txtProfils_LastCol_Y.Text = "4"
               frm.cboUnitX.Text = "cm"
               frm.cmdLoadProfils.PerformClick()
               With GEN_Defaut.VAR_DataPoints(2)
                   Assert.Equal(3, .NbPoints)
                   Assert.Equal(3, .NbProfils)
                   Assert.Equal(0.1, .Values_Profils_X(3, 2), 9)
                   Assert.Equal(21.0 * .UnitYFactor, .Values_Profils_Y(2, 2), 9)
               End With
               ' A cell the load cannot read (a negative in brackets, as a spreadsheet shows it) leaves the profiles and selection loaded before.
               frm.flextable(2, 2).Value = "(21)"
               frm.cmdLoadProfils.PerformClick()
               frm.flextable(2, 2).Value = "21"
               Assert.Equal(4, GEN_Defaut.VAR_DataPoints(2).LastRow)
               Assert.Equal(21.0 * GEN_Defaut.VAR_DataPoints(2).UnitYFactor, GEN_Defaut.VAR_DataPoints(2).Values_Profils_Y(2, 2), 9)
               frm.OptionTimes_Top.Checked = True
               frm.txtTimesTop_Row.Text = "1"
               frm.cboUnitTime.Text = "min"
               frm.cmdloadTimes.PerformClick()
               With GEN_Defaut.VAR_DataPoints(3)
                   Assert.Equal(3, .NbPoints)
                   Assert.Equal(240.0, .Values_SI(2, 3), 9)
               End With
               ' So does a time cell that is not a number, for the times.
               frm.flextable(3, 0).Value = "x"
               frm.cmdloadTimes.PerformClick()
               frm.flextable(3, 0).Value = "4"
               Assert.Equal(240.0, GEN_Defaut.VAR_DataPoints(3).Values_SI(2, 3), 9)
               ' Times given as dates, in the format typed: seconds from the first one.
               frm.cboUnitTime.Text = "date"
               frm.txtDateFormat.Text = "yyyy-MM-dd HH:mm"
               For k As Integer = 1 To 3 : frm.flextable(k, 0).Value = "2024-03-0" & k & " 10:00" : Next
               frm.cmdloadTimes.PerformClick()
               Assert.Equal(2 * 86400.0, GEN_Defaut.VAR_DataPoints(3).Values_SI(2, 3), 3)
               Assert.Equal("yyyy-MM-dd HH:mm", frm.txtDateFormat.Text)
               GEN_Defaut.VAR_DataPoints(3).NbPoints = 0
               frm.cmdloadTimes.PerformClick()
               Assert.Equal(3, GEN_Defaut.VAR_DataPoints(3).NbPoints)
               ' Format > Number on a cell of the X column (column 1) edits the X format.
               frm.Activate() : frm.ActiveControl = frm.flextable
               frm.flextable.CurrentCell = frm.flextable(0, 2)
               AnswerInputBox("0.00")
               Forms.frmGEN_Main.mnuFormat_Number_Click(Nothing, EventArgs.Empty)
               Assert.Equal("0.00", GEN_Defaut.VAR_DataPoints(2).Format_X)
               ' On a cell of the times row (row 1) it edits the times' format, kept with the times (3), and leaves Indice on the profiles.
               frm.flextable.CurrentCell = frm.flextable(1, 0)
               AnswerInputBox("yyyy-MM-dd")
               Forms.frmGEN_Main.mnuFormat_Number_Click(Nothing, EventArgs.Empty)
               Assert.Equal("yyyy-MM-dd", GEN_Defaut.VAR_DataPoints(3).Format_Y)
               Assert.Equal(2, GEN_Definitions.Indice)
               ' The grid, now showing the data through its bound table, is reset to the import size.
               frm.Efface()
               Assert.Equal(GEN_Ascii_Param.AsciiNbCols, frm.flextable.ColumnCount)
               ' A click on a column header of the reset grid selects that column.
               Dim hdr = frm.flextable.GetCellDisplayRectangle(1, -1, False)
               ClickGrid(frm.flextable, hdr.Left + 5, hdr.Top + 5)
               Assert.True(frm.flextable.Columns(1).Selected)
               frm.Close()
           End Sub)
    End Sub

    ' Job 2: the acquisition module's ASCII import: X column, the Y columns chosen as "2-3", names and units read from their rows.
    <Fact>
    Public Sub AsciiImportOfAcquisitionChannels()
        Ui(Sub()
               LogIn()
               Forms.frmGEN_Main.Show()
               GEN_Defaut.Navigation.Modif = False
               Forms.frmGEN_Main.mnuFileNew_Click(Nothing, EventArgs.Empty)
               Forms.frmGEN_Home.Show()
               Forms.frmGEN_Home.cmdPMD.PerformClick()
               Assert.Equal("DAQ", GEN_Defaut.GEN_Info.Categorie)
               GEN_Open_Feuilles(FORM_GEN_ASCII_IMPORT)
               Dim frm = Forms.frmGEN_Ascii_import
               Paste(frm.flextable, "t Pin Pout", "s bar mbar", "0 1.5 20", "60 2.5 30", "120 3.5 40")
               frm.txtPoints_FirstRow.Text = "3" : frm.txtPoints_LastRow.Text = "5" : frm.txtPoints_Col_X.Text = "1"
               frm.txtYColSelNb.Text = "2-3" : frm.txtRowName.Text = "1" : frm.txtRowUnit.Text = "2"
               frm.cboUnitX.Text = "min"
               frm._cmdLoadData_1.PerformClick()
               Dim n = DAQ_Misc.DAQ.Total_NumberChannels
               Assert.Equal(2, DAQ_Misc.DAQ.NumberChannels)
               Assert.Equal("Pout", Channel(2).Name)
               With GEN_Defaut.VAR_DataPoints(n + 2)
                   Assert.Equal(3, .NbPoints)
                   Assert.Equal(7200.0, .Values_SI(1, 3), 6)
                   Assert.Equal(4000.0, .Values_SI(2, 3), 6)
               End With
               ' A blank cell ends only its own column's curve, and a curve's Y range is its smallest to largest value.
               Paste(frm.flextable, "t Pin Pout", "s bar mbar", "0 1.5 20", "60  30", "120 3.5 10")
               frm._cmdLoadData_1.PerformClick()
               Assert.Equal(1, GEN_Defaut.VAR_DataPoints(n + 1).NbPoints)
               Assert.Equal(3, GEN_Defaut.VAR_DataPoints(n + 2).NbPoints)
               Assert.Equal(3000.0, GEN_Defaut.VAR_DisplayGraph_XY(n + 2).MaxY_SI, 6)
               Assert.Equal(1000.0, GEN_Defaut.VAR_DisplayGraph_XY(n + 2).MinY_SI, 6)
               ' The same table opened from a tab-separated file: its fields fill the grid.
               Dim txt = TempFile("daq.txt")
               File.WriteAllText(txt, String.Join(vbCrLf, {"t" & vbTab & "Pin" & vbTab & "Pout", "s" & vbTab & "bar" & vbTab & "mbar", "0" & vbTab & "1.5" & vbTab & "20", "60" & vbTab & "2.5" & vbTab & "30", "120" & vbTab & "3.5" & vbTab & "50"}))
               AnswerFileDialog(Forms.frmGEN_Main.dlgCommonDialogOpen, txt)
               frm.Load_Preview()
               Assert.Equal(6, frm.flextable.Rows.Count)      ' its five lines and a blank row, in place of the pasted ones
               frm.txtPoints_LastRow.Text = "5"
               frm._cmdLoadData_1.PerformClick()
               Assert.Equal(5000.0, GEN_Defaut.VAR_DataPoints(n + 2).Values_SI(2, 3), 6)
               ' A range whose two ends are equal, "3-3", selects that one column.
               frm.txtYColSelNb.Text = "3-3"
               frm._cmdLoadData_1.PerformClick()
               Assert.Equal(1, DAQ_Misc.DAQ.NumberChannels)
               Assert.Equal("Pout", Channel(1).Name)
               ' A file of one line: its fields all get a column.
               File.WriteAllText(txt, "0" & vbTab & "1.5" & vbTab & "20" & vbCrLf)
               AnswerFileDialog(Forms.frmGEN_Main.dlgCommonDialogOpen, txt)
               frm.Load_Preview()
               Assert.Equal("20", frm.flextable(frm.flextable.Columns("3").Index, 0).Value)
               ' Dates in X with no date format stored: the window stores a date pattern, a date written in it reads back, and validating accepts it.
               With GEN_Defaut.Import_Ascii.Datapoints_Renamed : .Format_X = "" : .UnitX = "date" : End With
               frm.Actualise_Frames()
               Dim fmt = GEN_Defaut.Import_Ascii.Datapoints_Renamed.Format_X, t0 = New Date(2024, 3, 10, 14, 5, 0)
               Assert.Equal(t0, Date.ParseExact(Format(t0, fmt), fmt, Globalization.CultureInfo.InvariantCulture))
               SyncLock Messages : Messages.Clear() : End SyncLock
               frm.Validate_Renamed()
               Assert.Empty(Messages)
               frm.Close()
               ' Picking dates for X in a window opened on minutes keeps that pattern, not the date box's designer text "d/m/yyyy hh:nn".
               With GEN_Defaut.Import_Ascii.Datapoints_Renamed : .Format_X = "" : .UnitX = "min" : End With
               GEN_Open_Feuilles(FORM_GEN_ASCII_IMPORT)
               Forms.frmGEN_Ascii_import.cboUnitX.Text = "date"
               Assert.Empty(Messages)
               Assert.Equal(fmt, GEN_Defaut.Import_Ascii.Datapoints_Renamed.Format_X)
               Forms.frmGEN_Ascii_import.Close()
           End Sub)
    End Sub

    ' Job 3: sample information and the water and gas formulas of the fluid properties.
    <Fact>
    Public Sub SampleInfoAndFluidFormulas()
        Ui(Sub()
               NewPermProject()
               GEN_Defaut.GEN_Info.Client = "Stored Co"
               ' A depth just under 11 ft, in feet and inches: 10 ft and 11.6 in, not 11 ft and a negative inch count.
               With GEN_Defaut.GEN_Info
                   .Depth_U = "foot-inch" : .Depth_from_F = "0.0" : .Depth_from_SI = 10.97 * 0.3048
               End With
               SyncLock Messages : Messages.Clear() : End SyncLock
               GEN_Open_Feuilles(FORM_GEN_EDITINFO)
               Application.DoEvents()
               ' The window opens on the stored client, without validating its designer text.
               Assert.Equal("Stored Co", GEN_Defaut.GEN_Info.Client)
               Assert.Equal("Stored Co", Forms.frmGEN_Infos.txtClient.Text)
               Assert.Empty(Messages)
               Assert.Equal({10, 11.6}, {CDbl(Forms.frmGEN_Infos.txtDepth_from(0).Text), CDbl(Forms.frmGEN_Infos.txtDepth_from(1).Text)})
               With Forms.frmGEN_Infos
                   .txtClient.Text = "North Field Oil"
                   .txtWell.Text = "W-7"
                   .txtSampleName.Text = "plug 12"
                   .txtSeries_Reference.Text = "42"
                   .cmdValidate.PerformClick()
               End With
               Assert.Equal("North Field Oil", GEN_Defaut.GEN_Info.Client)
               Assert.Equal("W-7", GEN_Defaut.GEN_Info.Well)
               Assert.Equal(42, GEN_Defaut.GEN_Info.Series_Reference)
               Assert.Equal("plug 12", GEN_Defaut.Sample.Name)
               Forms.frmGEN_Infos.Close()

               ' Pure water at 20 °C, as the module's fluid button opens the form.
               With PERM_Misc.PermFluid
                   .Type_Fluid = "liquid" : .Type_Liquid = "pure water" : .Temperature_SI = 20
               End With
               GEN_Defaut.Fluid_Gen = PERM_Misc.PermFluid.Clone()
               GEN_Open_Feuilles(FORM_GEN_FLUID_PROPERTIES)
               With Forms.frmGEN_Fluid_Properties
                   .CheckLiquid_CalcViscosity.Checked = True
                   .CheckLiquid_Calcdensity.Checked = True
                   .cmdliquid_Calculate.PerformClick()
               End With
               Assert.Equal(0.0010243, PERM_Misc.PermFluid.Viscosity_SI, 7)
               Assert.Equal(997.744, PERM_Misc.PermFluid.Density_SI, 3)

               ' Air at 20 °C: Sutherland viscosity.
               Forms.frmGEN_Fluid_Properties.Close()
               With PERM_Misc.PermFluid
                   .Type_Fluid = "gas" : .Type_Gas = "air" : .Gas_PVT = "ideal gas" : .Temperature_SI = 20 : .Pressure_SI = 100000
               End With
               GEN_Defaut.Fluid_Gen = PERM_Misc.PermFluid.Clone()
               GEN_Open_Feuilles(FORM_GEN_FLUID_PROPERTIES)
               With Forms.frmGEN_Fluid_Properties
                   .CheckGas_CalcViscosity.Checked = True
                   .Checkgas_Calcdensity.Checked = False
                   .cmdGas_Calculate.PerformClick()
               End With
               Dim mu = 0.00001827 * (293.15 / 291.15) ^ 1.5 * (291.15 + 120) / (293.15 + 120)
               Assert.Equal(mu, PERM_Misc.PermFluid.Viscosity_SI, 9)
               Forms.frmGEN_Fluid_Properties.Close()
           End Sub)
    End Sub

    ' Job 3: data offset (pressure vs time of a permeability test): Y offsets typed at Xmin and Xmax (display units) are taken off the points along X.
    <Fact>
    Public Sub DataOffsetShiftsThePointsAlongXAndTakesANumberFormat()
        Ui(Sub()
               NewPermProject()
               With GEN_Defaut.VAR_DataPoints(14)
                   .NbPoints = 3
                   ReDim .Values_SI(3, 3)
                   For i = 1 To 3 : .Values_SI(1, i) = (i - 1) * 10 : .Values_SI(2, i) = i * 100000.0 : .Values_SI(3, i) = 1 : Next
               End With
               GEN_Definitions.Indice = 14
               GEN_DataPoints_to_EditPoints()
               GEN_Open_Feuilles(FORM_GEN_DATAOFFSET)
               Dim frm = Forms.frmGEN_DataOffset
               Dim f = GEN_Defaut.VAR_InfoGraph_EditPoints(14).UnitYFactor
               Assert.Equal(100000.0, f)
               ' An offset typed in a box and left is taken.
               frm.ActiveControl = frm.txt_Offset(1) : frm.txt_Offset(1).Text = "0.5" : frm.ActiveControl = frm.txt_Offset(2)
               Assert.Equal(0.5 * f, GEN_Defaut.VAR_DataPoints(14).Offset_SI(1), 6)
               frm.CheckNegVal(1).CheckState = CheckState.Checked                ' so is a ticked "delete negative Y"
               Assert.True(GEN_Defaut.VAR_DataPoints(14).NegVal(1))
               frm.txt_Offset(0).Text = "0" : frm.txt_Offset(2).Text = "1.5"
               frm.cmdCalculate.PerformClick()
               With GEN_Defaut.VAR_EditPoints(14)
                   Assert.Equal(3, .NbPoints)
                   Assert.Equal(100000.0 - 0.5 * f, .Values_SI(2, 1), 6)
                   Assert.Equal(200000.0 - 1.0 * f, .Values_SI(2, 2), 6)
                   Assert.Equal(300000.0 - 1.5 * f, .Values_SI(2, 3), 6)
               End With
               ' Job 4: Format > Number on the offset box, the format answered in its input box.
               frm.Activate()
               frm.ActiveControl = frm.txt_Offset(1)
               AnswerInputBox("0.000")
               Forms.frmGEN_Main.mnuFormat_Number_Click(Nothing, EventArgs.Empty)
               Assert.Equal("0.000", GEN_Defaut.VAR_DataPoints(14).Offset_F(1))
               Assert.Equal(0.5.ToString("0.000"), frm.txt_Offset(1).Text)
               ' A word typed in the box and left gives the program's message and keeps the stored offset.
               SyncLock Messages : Messages.Clear() : End SyncLock
               frm.ActiveControl = frm.txt_Offset(1) : frm.txt_Offset(1).Text = "abc" : frm.ActiveControl = frm.txt_Offset(2)
               Assert.Contains("error: missing or non numeric data", Messages)
               Assert.Equal(0.5 * f, GEN_Defaut.VAR_DataPoints(14).Offset_SI(1), 6)
               ' A long record, more than 32767 points, takes the offsets as well (negative Y still deleted).
               With GEN_Defaut.VAR_DataPoints(14)
                   .NbPoints = 40000
                   ReDim .Values_SI(3, 40000)
                   For i = 1 To 40000 : .Values_SI(1, i) = i : .Values_SI(2, i) = If(i > 39990, 1000000.0, -1000000.0) : .Values_SI(3, i) = 1 : Next
                   .Xmin = 1 : .Xmax = 40000
               End With
               GEN_Data_Offsets_Calculation(14)
               With GEN_Defaut.VAR_EditPoints_Cor(14)
                   Assert.Equal(10, .NbPoints)
                   Assert.Equal(1000000.0 - 1.5 * f, .Values_SI(2, 10), 6)
               End With
               ' The raw data's start date, typed as a day-first user writes it, day and month in their place.
               Dim culture = Threading.Thread.CurrentThread.CurrentCulture
               Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
               Try
                   frm.Txt_Raw_data_Date_Start.Text = "05/03/2024 10:30:00" : frm.cmd_rawdata_starting_date.PerformClick()
                   Assert.Equal(New Date(2024, 3, 5, 10, 30, 0), GEN_Defaut.GEN_Info.Date_Temps_Zero)
                   frm.Txt_Raw_data_Date_Start.Text = "25/12/2024 10:30:00" : frm.cmd_rawdata_starting_date.PerformClick()
                   Assert.Equal(New Date(2024, 12, 25, 10, 30, 0), GEN_Defaut.GEN_Info.Date_Temps_Zero)
               Finally
                   Threading.Thread.CurrentThread.CurrentCulture = culture
               End Try
               ' On a time graph an X shift back by less than a day moves time zero back from the raw data start.
               GEN_Defaut.VAR_InfoGraph_EditPoints(14).UnitX_type = "time"
               GEN_Defaut.GEN_Info.Date_Zero_Raw_Data = New Date(2024, 3, 5, 10, 30, 0)
               frm.txt_Offset(0).Text = "-0.5" : frm.cmdCalculate.PerformClick()
               Dim shift = GEN_Defaut.VAR_DataPoints(14).Offset_SI(0)
               Assert.InRange(shift, -86399.0, -0.1)
               Assert.Equal(New Date(2024, 3, 5, 10, 30, 0).AddSeconds(shift), GEN_Defaut.GEN_Info.Date_Temps_Zero, TimeSpan.FromSeconds(1))
               frm.Close()
           End Sub)
    End Sub

    ' Jobs 3 and 4: a point typed in the interpolation table (Edit points > Move) moves the edit point; Edit > Undo puts it back, Redo again;
    ' then a number format for the Y column.
    <Fact>
    Public Sub InterpolationTableEditThenUndoAndRedo()
        Ui(Sub()
               NewPermProject()
               With GEN_Defaut.VAR_DataPoints(14)
                   .NbPoints = 3
                   ReDim .Values_SI(3, 3)
                   For i = 1 To 3 : .Values_SI(1, i) = (i - 1) * 60 : .Values_SI(2, i) = i * 100000.0 : .Values_SI(3, i) = 1 : Next
               End With
               GEN_Definitions.Indice = 14
               GEN_Open_Feuilles(FORM_GEN_EDITPOINTS)
               ' As the modules' edit buttons do: the edit points window and its graph.
               GEN_Defaut.VAR_DisplayGraph_EditPoints(14).Visible = True
               GEN_Lance_Graph_EditPoints()
               ' The Move frame lies inside the window.
               Assert.InRange(Forms.frmGEN_EditPoints.frameMovePoint.Bottom, 0, Forms.frmGEN_EditPoints.ClientSize.Height)
               Forms.frmGEN_EditPoints.cmdMove.PerformClick()
               Dim table = Forms.frmGEN_Interpol_Table
               Assert.Equal("2", CStr(table.flextable(1, 1).Value).Substring(0, 1))
               Assert.Equal({"1", "2", "3"}, Column(table.flextable, 1).Select(Function(v) v.Substring(0, 1)))
               table.flextable(1, 1).Value = "2.5"
               Dim y = Function() GEN_Defaut.VAR_EditPoints(14).Values_SI(2, 2)
               Assert.Equal(250000.0, y(), 3)
               table.Activate()
               Forms.frmGEN_Main.mnuEditUndo_Click(Forms.frmGEN_Main._mnuEditUndo_1, EventArgs.Empty)
               Assert.Equal(200000.0, y(), 3)
               Forms.frmGEN_Main.mnuEditUndo_Click(Forms.frmGEN_Main._mnuEditUndo_0, EventArgs.Empty)
               Assert.Equal(250000.0, y(), 3)
               ' Format > Number on the Y column (picked by its header) formats the Y values.
               With table.flextable
                   .SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
                   .ClearSelection()
                   .Columns(1).Selected = True
               End With
               table.Activate() : table.ActiveControl = table.flextable
               AnswerInputBox("0.000")
               Forms.frmGEN_Main.mnuFormat_Number_Click(Nothing, EventArgs.Empty)
               Assert.Equal("0.000", GEN_Defaut.VAR_DataPoints(14).Format_Y)
               Assert.Equal(1.0.ToString("0.000"), CStr(table.flextable(1, 0).Value))
               ' A Y cell typed as text is refused: its point keeps its X (not the X shown as 0.56 min) and its Y.
               GEN_Defaut.VAR_DataPoints(14).Format_X = "0.00"
               GEN_Defaut.VAR_EditPoints(14).Values_SI(1, 2) = 100.0 / 3
               table.Actualise_Frames()
               table.flextable(1, 1).Value = "abc"
               Assert.Equal(100.0 / 3, GEN_Defaut.VAR_EditPoints(14).Values_SI(1, 2), 9)
               Assert.Equal(250000.0, y(), 3)
               table.Close()
               Forms.frmGEN_EditPoints.Close()
           End Sub)
    End Sub

    ' A temperature typed in the interpolation table in Farenheit (factor 5/9, shift -32) is stored as its Celsius value: 95 F is 35 °C.
    <Fact>
    Public Sub InterpolationTableKeepsAShiftedUnit()
        Ui(Sub()
               NewPermProject()
               With GEN_Defaut.VAR_DataPoints(16)
                   .NbPoints = 3
                   ReDim .Values_SI(3, 3)
                   For i = 1 To 3 : .Values_SI(1, i) = (i - 1) * 60 : .Values_SI(2, i) = 10 + i * 10 : .Values_SI(3, i) = 1 : Next
               End With
               GEN_Definitions.Indice = 16
               GEN_Open_Feuilles(FORM_GEN_EDITPOINTS)
               ' As the edit graph's axis dialog sets a new Y unit.
               With GEN_Defaut.VAR_InfoGraph_EditPoints(16)
                   .UnitY = "Farenheit" : .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY) : .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 16)
               End With
               GEN_Defaut.VAR_DisplayGraph_EditPoints(16).Visible = True
               GEN_Lance_Graph_EditPoints()
               Forms.frmGEN_EditPoints.cmdMove.PerformClick()
               Dim table = Forms.frmGEN_Interpol_Table
               Assert.Equal(86.0, CDbl(table.flextable(1, 1).Value), 3)
               table.flextable(1, 1).Value = "95"
               Assert.Equal(35.0, GEN_Defaut.VAR_EditPoints(16).Values_SI(2, 2), 6)
               table.Close()
               Forms.frmGEN_EditPoints.Close()
           End Sub)
    End Sub

    ' A time axis of a two-phase-flow graph offers pore volumes once the injected volume vs time (graph 15) has points.
    <Fact>
    Public Sub TimeAxisOffersPoreVolumesOnceTheInjectedVolumeIsKnown()
        Ui(Sub()
               LogIn()
               Forms.frmGEN_Main.Show()
               GEN_Defaut.Navigation.Modif = False
               Forms.frmGEN_Main.mnuFileNew_Click(Nothing, EventArgs.Empty)
               Forms.frmGEN_Home.Show()
               Forms.frmGEN_Home.cmdTPF.PerformClick()
               GEN_Defaut.Sample.PoreVolume_SI = 0.00001
               GEN_Definitions.Indice = 9
               Assert.Equal("time", GEN_Combo_TimeUnit_Select("time"))
               With GEN_Defaut.VAR_DataPoints(15)
                   .NbPoints = 2
                   ReDim .Values_SI(3, 2)
                   .Values_SI(1, 2) = 60 : .Values_SI(2, 2) = 0.000001 : .Values_SI(3, 1) = 1 : .Values_SI(3, 2) = 1
               End With
               GEN_Definitions.Indice = 15
               GEN_DataPoints_to_EditPoints()
               GEN_Definitions.Indice = 9
               Assert.Equal("time_with_PoreVolume", GEN_Combo_TimeUnit_Select("time"))
           End Sub)
    End Sub

    ' Job 5: Edit > Settings writes the autosave preferences, which are read back at the next start; Help > About opens.
    <Fact>
    Public Sub SettingsWrittenAndReadBackAndAbout()
        Ui(Sub()
               NewPermProject()
               Forms.frmGEN_Main.mnuEditSettings_Click(Nothing, EventArgs.Empty)
               With Forms.frmGEN_Preferences
                   .Check_AutoSave.Checked = True
                   .Check_AutoSaveKeepFile.Checked = False
                   .cboUnit_AutoSave.Text = "min"
                   .text_AutoSave.Text = "1.5"
                   .cmdValidate.PerformClick()
                   .cmdValidate.PerformClick()
                   ' A fractional interval shown and validated again stays as typed: 1.5 min is 90 s.
                   Assert.Equal(90.0, GEN_Defaut.GEN_Info.AutoSaveInterval_SI, 6)
                   .text_AutoSave.Text = "15"
                   .cmdValidate.PerformClick()
                   .Close()
               End With
               GEN_Defaut.GEN_Info.AutoSaveInterval_SI = 1 : GEN_Defaut.GEN_Info.AutoSaveFlag = False : GEN_Defaut.GEN_Info.AutosaveKeepFile = True
               GEN_OpenSave.GENOpen_GetSetting()
               Assert.Equal(900.0, GEN_Defaut.GEN_Info.AutoSaveInterval_SI, 6)
               Assert.Equal("min", GEN_Defaut.GEN_Info.AutoSaveInterval_U)
               Assert.True(GEN_Defaut.GEN_Info.AutoSaveFlag)
               Assert.False(GEN_Defaut.GEN_Info.AutosaveKeepFile)

               Forms.frmGEN_Main.AboutQuaridorToolStripMenuItem.PerformClick()
               Assert.True(Forms.frmGEN_About.Visible)
               Assert.StartsWith("Built version", Forms.frmGEN_About.lblVersion.Text)
               Forms.frmGEN_About.Close()
           End Sub)
    End Sub

    ' Job 4: the Edit menu on a table: delete a line, copy and paste cells, insert a line after a row.
    <Fact>
    Public Sub EditMenuCopyPasteInsertAndDeleteLines()
        Ui(Sub()
               NewPermProject()
               GEN_Definitions.Indice = 1
               GEN_Open_Feuilles(FORM_GEN_ASCII)
               Dim frm = Forms.frmGEN_Ascii
               FillAscii(frm, {New String() {"1", "60"}, New String() {"2", "120"}, New String() {"3", "180"}}, 1, 3, 1, 2, "cm3/min", "bar")
               Dim grid = frm.flextable
               Dim main = Forms.frmGEN_Main
               frm.Activate()
               frm.ActiveControl = grid
               Assert.Same(frm, main.ActiveMdiChild)
               ' Rows are picked by a left click on their headers.
               ClickRowHeader(grid, 0)
               main.mnuEditSupLigne_Click(Nothing, EventArgs.Empty)
               Assert.Equal({"2", "3"}, Column(grid, 0))

               grid.SelectionMode = DataGridViewSelectionMode.CellSelect
               grid.ClearSelection()
               grid(0, 0).Selected = True : grid(1, 0).Selected = True
               main.mnuEditCopy_Click(Nothing, EventArgs.Empty)
               grid.CurrentCell = grid(0, 1)
               main.mnuEditPaste_Click(Nothing, EventArgs.Empty)
               Assert.Equal({"2", "2"}, Column(grid, 0))
               Assert.Equal({"120", "120"}, Column(grid, 1))

               ' On the grid the paste bound to a table: a line inserted after the one picked, then the picked one removed;
               ' the loaded points follow.
               ClickRowHeader(grid, 0)
               main.MnuEditInserLigneafter_Click(Nothing, EventArgs.Empty)
               Assert.Equal({"2", "", "2"}, Column(grid, 0))
               grid(0, 1).Value = "5" : grid(1, 1).Value = "300"
               ClickRowHeader(grid, 0)
               main.mnuEditSupLigne_Click(Nothing, EventArgs.Empty)
               Assert.Equal({"5", "2"}, Column(grid, 0))
               frm.txtPoints_LastRow.Text = "2"
               frm.cmdLoadData.PerformClick()
               Assert.Equal(2, GEN_Defaut.VAR_DataPoints(1).NbPoints)
               Assert.Equal(5.0 * Factor_Unit("flowrate", "cm3/min"), GEN_Defaut.VAR_DataPoints(1).Values_SI(1, 1), 12)
               frm.Close()
               ' With no window open, Delete (the Delete key), Format > Number, Paste, Insert a line and Remove lines do nothing.
               For Each f In main.MdiChildren : f.Close() : Next
               Assert.Null(main.ActiveMdiChild)
               main.mnuEditDelete.PerformClick()
               Assert.True(main.mnuFormat.Enabled)
               main.mnuFormat_Number.PerformClick()
               main.mnuEditPaste.PerformClick()
               main.MnuEditInserLignebefore.PerformClick() : main.MnuEditInserLigneafter.PerformClick()
               main.mnuEditSupLigne.PerformClick()
           End Sub)
    End Sub

    Private Shared Function Column(grid As DataGridView, c As Integer) As String()
        Return Enumerable.Range(0, grid.Rows.Count).Where(Function(r) Not grid.Rows(r).IsNewRow).Select(Function(r) Convert.ToString(grid(c, r).Value)).ToArray()
    End Function

    ' A malformed line stops the import with its row number and keeps the previous points.
    <Fact>
    Public Sub AsciiImportMalformedLineKeepsPreviousPoints()
        Ui(Sub()
               NewPermProject()
               GEN_Definitions.Indice = 1
               GEN_Open_Feuilles(FORM_GEN_ASCII)
               Dim frm = Forms.frmGEN_Ascii
               FillAscii(frm, {New String() {"1", "60"}, New String() {"2", "120"}, New String() {"3", "180"}}, 1, 3, 1, 2, "cm3/min", "bar")
               frm.cmdLoadData.PerformClick()
               Assert.Equal(3, GEN_Defaut.VAR_DataPoints(1).NbPoints)
               SyncLock Messages : Messages.Clear() : End SyncLock
               FillAscii(frm, {New String() {"5", "60"}, New String() {"6", "1,2.x"}}, 1, 2, 1, 2, "cm3/min", "bar")
               frm.cmdLoadData.PerformClick()
           End Sub)
        Pump(400)
        SyncLock Messages
            Assert.Contains(Messages, Function(m) m.StartsWith("error: nonnumeric or missing data: row"))
            Assert.Contains("error: nonnumeric or missing data: row 2.", Messages)      ' the row of "1,2.x"
        End SyncLock
        Ui(Sub()
               Assert.Equal(3, GEN_Defaut.VAR_DataPoints(1).NbPoints)
               Assert.Equal(3.0 * Factor_Unit("flowrate", "cm3/min"), GEN_Defaut.VAR_DataPoints(1).Values_SI(1, 3), 12)
           End Sub)
    End Sub

    ' Autosave: the main timer writes the autosave file only once the chosen interval has passed since the last save.
    <Fact>
    Public Sub AutosaveWaitsForTheInterval()
        Ui(Sub()
               NewPermProject()
               Dim tick = GetType(frmGEN_Main).GetMethod("TimerMain_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
               With GEN_Defaut.GEN_Info
                   .NomProjetShort = "auto" & Guid.NewGuid().ToString("N") & ".cydx"
                   .AutoSaveInterval_SI = 600
                   .AutoSaveLastSave = Microsoft.VisualBasic.DateAndTime.Timer
                   .FileAutoSave(1) = "" : .FileAutoSave(2) = ""
               End With
               Dim expected = Path.Combine(GetTemporyFolderPath(), "AutoSave_" & GEN_Defaut.GEN_Info.NomProjetShort.Replace(".cydx", "") & "_1.cydx")
               tick.Invoke(Forms.frmGEN_Main, {Nothing, EventArgs.Empty})
               Assert.False(File.Exists(expected))
               GEN_Defaut.GEN_Info.AutoSaveLastSave -= 700
               tick.Invoke(Forms.frmGEN_Main, {Nothing, EventArgs.Empty})
               Assert.True(File.Exists(expected))
               File.Delete(expected)
               GEN_Defaut.GEN_Info.NomProjetShort = ""
           End Sub)
    End Sub
End Class
