' Imports an Excel workbook in which each sheet holds one centrifuge two-phase-flow test, and
' writes one QUARIDOR project per sheet. LoadCoreLabExcelFile drives the run: it derives the
' output names from the workbook path, reads all sheets into parallel name and DataTable lists,
' and for up to six sheets fills defaults, calls createQUARIDORFileJallaRel and saves.
' createQUARIDORFileJallaRel reads a key/unit/value parameter block into global sample, fluid and
' flow settings, then hands the rest of the sheet to ExtractDataRows for the measurement series.
' Every step reports through the shared ImportLog builder, which UpdateTextBoxProcessLog mirrors
' into the textbox. The template helpers and ValueBackToZero manage the form-level tables and
' sheet names used by other import paths.
Option Compare Text
Imports System.Text
Imports QUARIDOR.GEN_Constantes
Imports QUARIDOR.GEN_Declarations
Imports QUARIDOR.GEN_MathFunctions
Partial Public Class frmGEN_Import_Excel
    Inherits System.Windows.Forms.Form

    '---------------------------ImportJallaRelExcelFile------------------------------------------------------
    Private Function LoadCoreLabExcelFile(ByRef ErrMessageMain As String) As Boolean

        'Verify if excel file exist
        Dim ErMes As String = ""
        ' Cleared first so a successful run hands back an empty message; only the error handler at
        ' the end fills it.
        ErrMessageMain = ""

        ' Any runtime error from here on, including the Err.Raise after sheet reading, jumps to
        ' the handler, which logs, optionally saves the log and returns False.
        On Error GoTo ErrorImportJallaRelTrucFileNotFound
        'verifiy that excel file exists
        If Not IO.File.Exists(Path_ExcelFile) Then
            ' A missing file returns False without setting ErrMessageMain and without saving a log
            ' file.
            ImportLog.AppendLine("Excel file not found")
            Call UpdateTextBoxProcessLog()
            Return False
        End If

        'Set name of quaridor file to match the excel file name
        Dim dir As New System.IO.DirectoryInfo(Path_ExcelFile)
        ' DirectoryInfo is used on a file path only to get its full name, short name and parent
        ' folder.
        GEN_Defaut.GEN_Info.NomProjet = dir.FullName.ToString
        ' ".xlsx" must be replaced before ".xls": "run.xlsx" becomes "run.cydx", while the reverse
        ' order would give "run.cydxx".
        GEN_Defaut.GEN_Info.NomProjet = Replace(GEN_Defaut.GEN_Info.NomProjet, ".xlsx", ".cydx")
        GEN_Defaut.GEN_Info.NomProjet = Replace(GEN_Defaut.GEN_Info.NomProjet, ".xls", ".cydx")

        GEN_Defaut.GEN_Info.NomProjetShort = dir.Name.ToString
        GEN_Defaut.GEN_Info.NomProjetShort = Replace(GEN_Defaut.GEN_Info.NomProjetShort, ".xlsx", ".cydx")
        GEN_Defaut.GEN_Info.NomProjetShort = Replace(GEN_Defaut.GEN_Info.NomProjetShort, ".xls", ".cydx")

        ' The base names are kept because NomProjet is overwritten for each sheet; building every
        ' sheet name from these keeps suffixes from piling up, e.g. "run.cydx" with sheet "S1"
        ' gives "run-S1.cydx".
        Dim QuaridorNameFileRef As String = GEN_Defaut.GEN_Info.NomProjetShort
        Dim QuaridorNameFullRef As String = GEN_Defaut.GEN_Info.NomProjet

        'Log interesting file names
        GEN_Defaut.GEN_Info.Dir_Cyd = dir.Parent.FullName
        ImportLog.AppendLine("Name QUARIDOR file: " & GEN_Defaut.GEN_Info.NomProjetShort.ToString)
        Call UpdateTextBoxProcessLog()
        ImportLog.AppendLine("Full path QUARIDOR file: " & GEN_Defaut.GEN_Info.NomProjet.ToString)
        Call UpdateTextBoxProcessLog()
        ImportLog.AppendLine("Full path Excel file: " & Path_ExcelFile.ToString)
        Call UpdateTextBoxProcessLog()
        Call LogSystemInfo()

        'Read Excel data
        ImportLog.AppendLine("Reading Excel file...")
        Call UpdateTextBoxProcessLog()

        Dim SheetNames As New List(Of String)
        Dim SheetDataTables As New List(Of DataTable)

        'get datatables for sheets
        Call GetExcelSheetDataJallaRel(Path_ExcelFile, SheetNames, SheetDataTables, ErMes)
        ' The reader reports failure only through ErMes, so raising it here routes the failure
        ' into the error handler; SheetNames(i) is paired with SheetDataTables(i).
        If ErMes <> "" Then Err.Raise(vbObjectError, , ErMes)
        ' The sheet count is only logged; the import goes ahead whatever the count, including
        ' fewer than six sheets.
        If SheetNames.Count = 6 Then
            ImportLog.appendLine("6 sheets where found in Excel file")
            Call UpdateTextBoxProcessLog()
        End If

        If SheetNames.Count < 6 Then
            ImportLog.appendLine("less than 6 sheets where found in Excel file")
            Call UpdateTextBoxProcessLog()
        End If

        If SheetNames.Count > 6 Then
            ImportLog.appendLine("more than 6 sheets where found in Excel file" & vbNewLine &
                                  "only first 6 sheets will be analyzed")
            Call UpdateTextBoxProcessLog()
        End If
        ImportLog.appendLine("Starting Importing data")
        Call UpdateTextBoxProcessLog()

        'Uniform data from jallarel is fire test on test plug, two phase flow, centrifuge method
        For i = 0 To SheetNames.Count - 1
            ' Stops after index 5, so at most six sheets are imported, matching the log message
            ' above.
            If i > 5 Then Exit For

            GEN_Defaut.GEN_Info.NomProjet = Replace(QuaridorNameFullRef, ".cydx", "-" & SheetNames(i).ToString & ".cydx")
            GEN_Defaut.GEN_Info.NomProjetShort = Replace(QuaridorNameFileRef, ".cydx", "-" & SheetNames(i).ToString & ".cydx")
            GEN_Defaut.GEN_Info.Dir_Cyd = dir.Parent.FullName
            ImportLog.AppendLine("Name QUARIDOR file: " & GEN_Defaut.GEN_Info.NomProjetShort.ToString)
            Call UpdateTextBoxProcessLog()
            ImportLog.AppendLine("Full path QUARIDOR file: " & GEN_Defaut.GEN_Info.NomProjet.ToString)
            Call UpdateTextBoxProcessLog()

            'set up "what's being imported" info
            GEN_Defaut.GEN_Info.Categorie = "Two Phase Flow"
            ' SousCategorie is "TPF_Centri" while the defaults are selected and only afterwards
            ' set to "Two Phase Flow"; keep this order so the defaults are chosen under the
            ' centrifuge subcategory.
            GEN_Defaut.GEN_Info.SousCategorie = "TPF_Centri"
            ' Runs before the sheet is parsed, so any value the sheet supplies replaces what this
            ' call sets.
            Call GEN_Selection_FULL.Select_ValeursParDefault()
            GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"

            'Update Experiment type.
            TPF_Defaut.TPF_flow.ExperimentType = "centri"

            'call the primary import function for this format
            Call createQUARIDORFileJallaRel(SheetNames(i), SheetDataTables(i))

            'save quaridor file
            ImportLog.AppendLine("Saving QUARIDOR file")
            Call UpdateTextBoxProcessLog()
            ' Saves under the NomProjet set above for this sheet, even when the sheet's parameters
            ' or data failed to load.
            Call SaveQuaridorFile()

            'reset main data matrices
            ReDim VarData(3, 0), KrSS_Values(3, 0), BT_Values(3, 0), Profile_Values(3, 0), InitialProfile_Values(3, 0)
        Next

        ' The log file is written once, after all sheets are done.
        If chkSaveLogFile.Checked Then
            'save log file
            ImportLog.AppendLine("Saving log file")
            Call UpdateTextBoxProcessLog()
            Call SaveLogFile()
        End If

        Return True

ErrorImportJallaRelTrucFileNotFound:
        ' Err.Description holds either the runtime error text or the ErMes raised after sheet
        ' reading.
        ErrMessageMain = "Error importing Excel File: " & Path_ExcelFile & vbNewLine & Err.Description.ToString
        ImportLog.AppendLine(ErrMessageMain)
        Call UpdateTextBoxProcessLog()

        If chkSaveLogFile.Checked Then
            'save log file
            ImportLog.AppendLine("Saving log file")
            Call UpdateTextBoxProcessLog()
            Call SaveLogFile()
        End If

        Return False
    End Function

    ''' <summary>
    ''' Finds the first row whose first cell contains "DATA LOG" (a case-sensitive match); the
    ''' parameter rows start on the row after it.
    ''' </summary>
    Private Sub createQUARIDORFileJallaRel(ByVal sheetName As String, ByVal dt As DataTable)
        Dim headerRowIndex As Integer = -1

        For i As Integer = 0 To dt.Rows.Count - 1
            Dim firstCell As String = dt.Rows(i)(0).ToString().Trim()

            If firstCell.Contains("DATA LOG") Then
                headerRowIndex = i + 1
                Exit For

            End If

        Next

        ' Without the marker nothing is set for this sheet, yet the caller still saves a project
        ' for it.
        If headerRowIndex = -1 Then
            ImportLog.AppendLine("DATA LOG header not found in DataTable.")
            Call UpdateTextBoxProcessLog()
            Exit Sub
        End If

        ' Initialisation du dictionnaire
        Dim dataDictionary As New Dictionary(Of String, DataEntry)(StringComparer.OrdinalIgnoreCase)

        ' get the parameters and quaridor import info
        For i As Integer = headerRowIndex To dt.Rows.Count - 1

            ' Each parameter row holds the key in column 0, the unit in column 1 and the value in
            ' column 2; a row starting with "***" ends the block, and headerRowIndex is reused to
            ' point just past it. With no "***" row, headerRowIndex keeps pointing at the first
            ' parameter row.
            Dim firstcell As String = dt.Rows(i)(0).ToString().Trim()

            ' Détection de la section "Measurements"
            If firstcell.StartsWith("***") Then
                headerRowIndex = i + 1
                Exit For
            End If

            ' Saute les ligne sans Paramètres,

            If firstcell <> "" Then
                Dim unit As String = dt.Rows(i)(1).ToString().Trim()
                ' Tables with only two columns give an empty value instead of an index error.
                Dim Str_value As String = If(dt.Columns.Count > 2, dt.Rows(i)(2).ToString().Trim(), "")

                ' Keys are case-insensitive, so the lookup "cup #" matches a "Cup #" row; a
                ' repeated key keeps the later row's value.
                dataDictionary(firstcell) = New DataEntry(Str_value, unit)

            End If

        Next

            'Load parameters
            Try
                'sample and general info
                GEN_Defaut.GEN_Info.SampleName = sheetName
                ' A missing key or an unparsable value throws, and because one Try covers the
                ' whole block, the first failure skips every later assignment while earlier ones
                ' stay set. The time of day is added onto the parsed date.
                GEN_Defaut.GEN_Info.Date_Experiment = DateTime.Parse(dataDictionary("Start Date").Value)
                GEN_Defaut.GEN_Info.Date_Experiment = GEN_Defaut.GEN_Info.Date_Experiment.Add(TimeSpan.Parse(dataDictionary("Start Time").Value))

            ' Units are appended directly after their values, with no space between them.
            GEN_Defaut.GEN_Info.comments = "Rotor Model: " + dataDictionary("Rotor Model").Value + vbNewLine +
                                           "Rotor S/N: " + dataDictionary("Rotor S/N").Value + vbNewLine +
                                           "Radius of Rotation:" + dataDictionary("Radius of Rotation").Value + dataDictionary("Radius of Rotation").Unit + vbNewLine +
                                           "Calibration Factor: " + dataDictionary("Calibration Factor").Value + dataDictionary("Calibration Factor").Unit + vbNewLine +
                                           "Sample Material:" + dataDictionary("Sample Material").Value + vbNewLine +
                                           "Cup #: " + dataDictionary("cup #").Value + vbNewLine +
                                           "Heavy Reference: " + dataDictionary("Heavy Reference").Value + dataDictionary("Heavy Reference").Unit + vbNewLine +
                                           "R-Tube Name: " + dataDictionary("R-Tube Name").Value + vbNewLine +
                                           "R-Tube ID: " + dataDictionary("R-Tube ID").Value + dataDictionary("R-Tube ID").Unit + vbNewLine +
                                           "Dry weight: " + dataDictionary("Dry Weight").Value + dataDictionary("Dry Weight").Unit + vbNewLine

                    GEN_Defaut.GEN_Info.SampleNb = dataDictionary("Sample ID").Value
                    GEN_Defaut.GEN_Info.RockType = dataDictionary("Sample Material").Value

                'experiment
                If dataDictionary("Drainage/Imbib").Value.ToLower.Contains("drai") Then
                    ' Any value containing "drai" in any case gives drainage; everything else,
                    ' including an empty value, gives imbibition.
                    TPF_Defaut.TPF_flow.DisplacementType = "drainage"
                Else
                    TPF_Defaut.TPF_flow.DisplacementType = "imbibition"
                End If

                TPF_Defaut.TPF_flow.Centri_L_Unit = dataDictionary("Radius of Rotation").Unit
                VerifyUnit(TPF_Defaut.TPF_flow.Centri_L_Unit)
                ' The unit is stored and passed through VerifyUnit before Factor_Unit uses it, so
                ' the SI factor comes from the checked unit.
                TPF_Defaut.TPF_flow.Centri_RadiusMin_SI = Double.Parse(dataDictionary("Radius of Rotation").Value) * _
                                                          Factor_Unit("length", TPF_Defaut.TPF_flow.Centri_L_Unit)


                TPF_Defaut.TPF_flow.Centri_TubeDiameter_U = dataDictionary("R-Tube ID").Unit
                VerifyUnit(TPF_Defaut.TPF_flow.Centri_TubeDiameter_U)
                TPF_Defaut.TPF_flow.Centri_TubeDiameter_SI = Double.Parse(dataDictionary("R-Tube ID").Value) * _
                                                          Factor_Unit("length", TPF_Defaut.TPF_flow.Centri_TubeDiameter_U)

                'sample dimensions
                GEN_Defaut.Sample.UnitDiameter = dataDictionary("Sample Diameter").Unit
                VerifyUnit(GEN_Defaut.Sample.UnitDiameter)
                GEN_Defaut.Sample.Diameter_SI = Double.Parse(dataDictionary("Sample Diameter").Value) * _
                Factor_Unit("length", GEN_Defaut.Sample.UnitDiameter)

                GEN_Defaut.Sample.UnitLength = dataDictionary("Sample Length").Unit
                VerifyUnit(GEN_Defaut.Sample.UnitLength)
                GEN_Defaut.Sample.Length_SI = Double.Parse(dataDictionary("Sample Length").Value) * _
                Factor_Unit("length", GEN_Defaut.Sample.UnitLength)


                GEN_Defaut.Sample.UnitPoreVolume = dataDictionary("Pore Volume").Unit
                VerifyUnit(GEN_Defaut.Sample.UnitPoreVolume)
                ' Porosity below is pore volume over the cylinder's bulk volume L·π·(D/2)²; e.g. L
                ' = 0.05 m and D = 0.038 m give 5.67e-5 m³, so a pore volume of 1.134e-5 m³ gives
                ' 0.2.
                GEN_Defaut.Sample.PoreVolume_SI = Double.Parse(dataDictionary("Pore Volume").Value) *
                Factor_Unit("volume", GEN_Defaut.Sample.UnitPoreVolume)

                'fluids
                GEN_Defaut.Sample.Porosity_SI = GEN_Defaut.Sample.PoreVolume_SI /
                                                (GEN_Defaut.Sample.Length_SI * 3.14159265358979 * ((GEN_Defaut.Sample.Diameter_SI / 2) ^ 2))

                ' VerifyFluidName maps the name onto a fixed list, or onto "ref" or "nonref".
                GEN_Defaut.RefFluid.Name = dataDictionary("Heavy Fluid").Value
                VerifyFluidName(GEN_Defaut.RefFluid.Name, "ref")
                GEN_Defaut.RefFluid.Density_U = dataDictionary("Heavy Fluid Density").Unit
                VerifyUnit(GEN_Defaut.RefFluid.Density_U)
                GEN_Defaut.RefFluid.Density_SI = Double.Parse(dataDictionary("Heavy Fluid Density").Value) * _
                Factor_Unit("density", GEN_Defaut.RefFluid.Density_U)

                GEN_Defaut.NonRefFluid.Name = dataDictionary("Light Fluid").Value
                VerifyFluidName(GEN_Defaut.NonRefFluid.Name, "nonref")
                GEN_Defaut.NonRefFluid.Density_U = dataDictionary("Light Fluid Density").Unit
                VerifyUnit(GEN_Defaut.NonRefFluid.Density_U)
                GEN_Defaut.NonRefFluid.Density_SI = Double.Parse(dataDictionary("Light Fluid Density").Value) * _
                Factor_Unit("density", GEN_Defaut.NonRefFluid.Density_U)

            Catch ex As Exception
                ' The failure is only logged; the caller is not told, and measurement extraction
                ' below still runs.
                ImportLog.AppendLine("Error extracting parameter data")
                Call UpdateTextBoxProcessLog()
            End Try

            'now read the measurement rows
            Try
                ' headerRowIndex now points just past the "***" row, or at the first parameter row
                ' if there was none.
                ExtractDataRows(dt, headerRowIndex)
            Catch ex As Exception
                ImportLog.AppendLine("Error extracting measurement data")
                Call UpdateTextBoxProcessLog()
            End Try
    End Sub

        ''' <summary>
        ''' The name is trimmed and lowercased; on the reference side any name containing "h2o"
        ''' becomes "water". Names outside each side's list become "ref" or "nonref", e.g. " H2O
        ''' brine " gives "water" and a light fluid "nitrogen" gives "nonref".
        ''' </summary>
        Private Sub VerifyFluidName(ByRef fluidName As String, refnonref As String)

            fluidName = fluidName.Trim.ToLower()
            If refnonref = "ref" Then
                If fluidName.Contains("h2o") Then
                    fluidName = "water"
                End If

                Select Case fluidName
                    Case "water", "brine", "co2", "oil"

                    Case Else
                        fluidName = "ref"
                End Select

            Else
                Select Case fluidName
                    Case "co2", "oil", "gas", "air"

                    Case Else
                        fluidName = "nonref"
                End Select
            End If
            ' Applies to both sides, so " co2 " ends as "CO2".
            If fluidName = "co2" Then
                fluidName = "CO2"
            End If
        End Sub

    ''' <summary>
    ''' Finds the row whose first cell is exactly "date" after trim and lowercasing; the row after
    ''' it is skipped, the next holds the units and data starts three rows below the header.
    ''' </summary>
    Private Sub ExtractDataRows(dt As DataTable, startRow As Integer)
        Dim headerRowIndex As Integer = -1
        Dim firstColName As String = ""

        ' Recherche de la ligne d’en-tête "Date"
        For i As Integer = startRow To dt.Rows.Count - 1
            firstColName = dt.Rows(i)(0).ToString().Trim().ToLower()
            If firstColName = "date" Then
                headerRowIndex = i
                Exit For
            End If
        Next

        If headerRowIndex = -1 Then

            ImportLog.AppendLine("Measurement table header not found. No data imported")
            Call UpdateTextBoxProcessLog()

            Exit Sub
        End If

        ' E.g. a 20-row table with its header at index 10 gives 20 − 10 − 3 = 7 data rows, indices
        ' 13 to 19.
        Dim nbPointsTotal As Integer = dt.Rows.Count - headerRowIndex - 3

        If nbPointsTotal = 0 Then
            ImportLog.AppendLine("No data present in Excel sheet")
            Call UpdateTextBoxProcessLog()
            Exit Sub
        End If


        ' On the units row, column 2 gives the X unit of both series and column 7 the Y unit of
        ' the entry at index 10.
        Dim dataLine As Object = dt.Rows(headerRowIndex + 2)

        ' Values_SI is sized 0..3 by 0..NbPoints and filled from column index 1, so NbPoints rows
        ' fit exactly.
        With GEN_Defaut.VAR_DataPoints(67)
            .UnitX = dataLine(2).ToString()
            VerifyUnit(.UnitX)

            .UnitY = "rpm" ' Since cannot find the row in the file different from RPM.
            VerifyUnit(.UnitY)

            .NbPoints = nbPointsTotal
            .UnitX_type = Get_UnitType(.UnitX, 0)
            .UnitY_type = Get_UnitType(.UnitY, 0)
            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitXshift = Shift_Unit(.UnitX_type, .UnitX)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
            .UnitYshift = Shift_Unit(.UnitY_type, .UnitY)
            ReDim .Values_SI(3, .NbPoints)
        End With

        '--Saturation
        With GEN_Defaut.VAR_DataPoints(10)
            .UnitX = dataLine(2).ToString()
            VerifyUnit(.UnitX)
            .UnitY = dataLine(7).ToString()
            VerifyUnit(.UnitY)
            .NbPoints = nbPointsTotal
            .UnitX_type = Get_UnitType(.UnitX, 0)
            .UnitY_type = Get_UnitType(.UnitY, 0)
            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitXshift = Shift_Unit(.UnitX_type, .UnitX)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
            .UnitYshift = Shift_Unit(.UnitY_type, .UnitY)
            ReDim .Values_SI(3, .NbPoints)
        End With

        Dim indexOfRow As Integer = 1

        ' Catches the case where no row exists below the units row.
        If headerRowIndex + 3 >= dt.Rows.Count Then
            ImportLog.AppendLine("No data present in Excel sheet")
            Call UpdateTextBoxProcessLog()

            Exit Sub
        End If

        ' Column 2 feeds X of both series, column 3 Y of entry 67 and column 7 Y of entry 10; slot
        ' 3 is set to 1 for each point written.
        For irow As Integer = headerRowIndex + 3 To dt.Rows.Count - 1
            dataLine = dt.Rows(irow)
            ' The first row with a blank first cell ends the import; unused preallocated slots
            ' keep their default zeros.
            If String.IsNullOrWhiteSpace(dataLine(0).ToString()) Then Exit Sub
            Try

                '--Q_oil
                With GEN_Defaut.VAR_DataPoints(67)
                    ' With late binding the shift is added to the cell value before scaling, so
                    ' the SI value is factor × (value + shift).
                    .Values_SI(1, indexOfRow) = .UnitXFactor * Double.Parse(dataLine(2) + .UnitXshift)
                    .Values_SI(2, indexOfRow) = .UnitYFactor * Double.Parse(dataLine(3) + .UnitYshift)
                    .Values_SI(3, indexOfRow) = 1

                End With

                '--Saturation
                With GEN_Defaut.VAR_DataPoints(10)
                    .Values_SI(1, indexOfRow) = .UnitXFactor * Double.Parse(dataLine(2) + .UnitXshift)
                    .Values_SI(2, indexOfRow) = .UnitYFactor * Double.Parse(dataLine(7) + .UnitYshift)
                    .Values_SI(3, indexOfRow) = 1

                End With

                ' Reached only when both series parsed; a row that throws is skipped without
                ' advancing the index, so later rows move up and trailing slots stay zero.
                indexOfRow += 1


            Catch
            End Try
        Next irow

    End Sub


    '---------------------------------GENERAL FUNCTIONS--------------------------------------------------
    Private Sub ValueBackToZero()
        ' Resets the form state before a new import: category defaults, sheet names, the four
        ' DataTables, the log and the arrays at size (3, 0).
        GEN_Defaut.GEN_Info.Categorie = "Two Phase Flow"
        Call GEN_Selection_FULL.Select_ValeursParDefault()

        SheetNameData = ""
        SheetNameComments = ""
        SheetNameProfile = ""
        dtExcelFileData = New DataTable
        dtExcelFileComments = New DataTable
        dtExcelFileProfile = New DataTable
        dtTemplateFile = New DataTable

        ' A new builder discards the previous run's log text.
        ImportLog = New StringBuilder

        ReDim VarData(3, 0), KrSS_Values(3, 0), BT_Values(3, 0), Profile_Values(3, 0), InitialProfile_Values(3, 0)
        ListIndice.Clear()
    End Sub

    Private Sub UpdateTextBoxProcessLog()
        ' The whole log is copied each time; the caret is then moved to the end and scrolled into
        ' view so the newest line shows.
        TextBoxProcessLog.Text = ImportLog.ToString()
        TextBoxProcessLog.SelectionStart = TextBoxProcessLog.Text.Length
        TextBoxProcessLog.ScrollToCaret()
        TextBoxProcessLog.Focus()
    End Sub

    Public Sub SaveQuaridorFile()
        ' Saves using the global project name and folder that the caller set beforehand.
        frmGEN_Main.Save()
    End Sub

    Public Sub OpenQuaridorFile()
        ' The import form is closed before the open dialog runs.
        Me.Close()
        GEN_OpenSave.Ouverture()
    End Sub

    Public Sub SaveLogFile()

        ' The content is captured before the "saved as" line is appended, so that line shows only
        ' in the textbox, not in the file.
        Dim LogFileContent As String = ImportLog.ToString()
        Dim LogFilePath As String = Replace(Path_ExcelFile, ".xlsx", ".log")
        LogFilePath = Replace(LogFilePath, ".xls", ".log")
        ' Checks the checkbox again, so a call with it unchecked writes nothing.
        If chkSaveLogFile.Checked = True Then
            Try
                ImportLog.AppendLine("Log file saved as " & LogFilePath & vbNewLine & "end")
                Call UpdateTextBoxProcessLog()
                IO.File.WriteAllText(LogFilePath, LogFileContent)
            Catch ex As Exception
                ImportLog.AppendLine("error saving log file - " & ex.Message.ToString)
                Call UpdateTextBoxProcessLog()
            End Try
        End If
    End Sub

    Public Sub GetSheetNames()

        ' Errors on any statement are ignored and execution continues with the next one, so an
        ' unreadable row or column is passed over silently.
        On Error Resume Next
        Dim dataOK As Boolean = False
        Dim commentsOK As Boolean = False
        Dim profileOK As Boolean = False

        ' Column 3 holds the marker text (a case-sensitive Contains) and column 2 the sheet name;
        ' a later match overwrites an earlier one until all three are found.
        For Each r As DataRow In dtTemplateFile.Rows
            If r(3).ToString.Contains("sheet_data") Then
                SheetNameData = r(2)
                dataOK = True
            End If
            If r(3).ToString.Contains("sheet_comments") Then
                SheetNameComments = r(2)
                commentsOK = True
            End If
            If r(3).ToString.Contains("sheet_profiles") Then
                SheetNameProfile = r(2)
                profileOK = True
            End If
            If dataOK = True And commentsOK = True And profileOK = True Then
                Exit For
            End If
        Next

        ' Leaves empty strings rather than Nothing for callers that compare the names as strings.
        If IsNothing(SheetNameData) Then SheetNameData = ""
        If IsNothing(SheetNameComments) Then SheetNameComments = ""
        If IsNothing(SheetNameProfile) Then SheetNameProfile = ""
    End Sub

    ''' <summary>
    ''' ErMes is only set on failure, so a caller must pass it in empty to tell success from
    ''' failure.
    ''' </summary>
    Public Sub LoadTemplateFile(Optional ByRef ErMes As String = "")

        On Error GoTo ErrorImportTemplateFile

        Path_TemplateFile = txtTemplateFilePath.Text.ToString
        ImportLog.AppendLine("Full path Template file: " & Path_TemplateFile.ToString)
        Call UpdateTextBoxProcessLog()
        If Not IO.File.Exists(Path_TemplateFile) Then
            ErMes = "Template file was not found"
            Exit Sub
        End If

        Dim dir As New System.IO.DirectoryInfo(Path_TemplateFile)

        ' Fills dtTemplateFile using the file's extension, which includes its leading dot, such as
        ' ".xlsx".
        Call Import_To_DataTable_new(Path_TemplateFile, dir.Extension, "No", dtTemplateFile, "template", "")

        Exit Sub

ErrorImportTemplateFile:
        ' Any runtime error from the path read or the import lands here with its description.
        ErMes = "Error reading Excel File: " & Path_TemplateFile & vbNewLine & Err.Description.ToString
    End Sub
End Class
