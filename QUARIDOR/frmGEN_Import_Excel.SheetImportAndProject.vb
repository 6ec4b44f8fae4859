' Loads Excel worksheets into DataTables and sets the project type and fluids for an import.
' GetExcelSheetDataJallaRel and Import_To_DataTable_new drive Excel through COM, while
' Import_To_DataTable reads one sheet through OLE DB. ProjectTypeManually takes its choices from
' the form's combo boxes, and ProjectTypeTemplate takes them from the rows of dtTemplateFile; both
' write into GEN_Defaut and TPF_Defaut. LoadProjectFromExcelUsingTemplate then runs the data
' loaders in a fixed order, and one of them depends on the ExperimentType those functions set.
' Option Compare Text makes the "=" and Select Case string tests in this file case-insensitive,
' but not String.Contains or String.Equals.
Option Compare Text

Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.Office.Interop
Imports System.Data.OleDb


Partial Public Class frmGEN_Import_Excel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the workbook read-only, because the third Workbooks.Open argument is ReadOnly. Each
    ''' sheet becomes a String-typed DataTable: the first used-range row gives the headers and later
    ''' rows give the data. Names and tables are appended at matching positions. Reading stops once
    ''' sheetNames.Count reaches 6, and that count includes names the caller passed in: a list
    ''' holding 2 names stops after 4 sheets.
    ''' </summary>
    Public Sub GetExcelSheetDataJallaRel(ByVal filePath As String, sheetNames As List(Of String), dataExcel As List(Of DataTable), Optional ByRef ErrMessage As String = "")

        ' A new Excel instance is started on every call, and the Finally block below quits it.
        Dim excelApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application()
        Dim excelWorkbook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim excelWorksheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim usedRange As Microsoft.Office.Interop.Excel.Range = Nothing
        Dim valueResult = ""

        excelApp.Visible = False

        ' Assure que l'application Excel ne soit pas visible pendant l'exécution du code
        excelApp.DisplayAlerts = False

        Try

            ' Ouvre le fichier Excel
            excelWorkbook = excelApp.Workbooks.Open(filePath, , True)

            ' The outer excelWorksheet variable is the loop variable, so each sheet can be
            ' released at the end of its own pass.
            For Each excelWorksheet In excelWorkbook.Sheets

                sheetNames.Add(excelWorksheet.Name)

                ImportLog.AppendLine("Uploading Data sheet from Excel. Sheet name: " & excelWorksheet.Name.ToString)
                UpdateTextBoxProcessLog()

                Dim dataTable As New DataTable(excelWorksheet.Name)

                ' Cells(row, col) on UsedRange is relative to the range's top-left cell. For a
                ' used range B3:D10, nRows=8 and nCols=3, the headers come from B3:D3, and 7 data
                ' rows follow.
                Dim usedRangeWorkSheet = excelWorksheet.UsedRange
                Dim nRows As Integer = usedRangeWorkSheet.Rows.Count
                Dim nCols As Integer = usedRangeWorkSheet.Columns.Count

                For col As Integer = 1 To nCols
                    Dim columnName As String = CStr(usedRangeWorkSheet.Cells(1, col).Value)
                    ' A blank header cell gets a positional name: an empty third header becomes
                    ' "Column3". Two equal header texts make Columns.Add throw, and the Catch
                    ' below reports it.
                    If columnName Is Nothing Then
                        columnName = "Column" & col
                    End If
                    dataTable.Columns.Add(columnName, GetType(String))
                Next

                For row As Integer = 2 To nRows
                    Dim dataRow As DataRow = dataTable.NewRow()
                    For col As Integer = 1 To nCols
                        ' Each cell is read with its own COM call, and an empty cell is stored as
                        ' DBNull.
                        dataRow(col - 1) = If(usedRangeWorkSheet.Cells(row, col).Value, DBNull.Value) ' Use 0-based index for dataRow
                    Next
                    dataTable.Rows.Add(dataRow)
                Next

                ' The table's index in dataExcel equals its sheet's index in sheetNames, as long
                ' as both lists started with the same length.
                dataExcel.Add(dataTable)

                ReleaseObject(usedRangeWorkSheet)
                ReleaseObject(excelWorksheet)

                ImportLog.AppendLine("Done")
                UpdateTextBoxProcessLog()

                ' Exits after the sixth name, so any later sheets in the workbook are never read.
                If sheetNames.Count = 6 Then
                    Exit For
                End If

            Next


        Catch ex As Exception
            ' The caller gets the error in ErrMessage; the lists keep whatever sheets were read so far.
            Console.WriteLine("Error: " & ex.Message)
            ErrMessage = "Error: " & ex.Message

        Finally
            ' Libère les ressources utilisées par Excel
            If excelWorkbook IsNot Nothing Then
                ' Close(False) discards changes; with DisplayAlerts off, no save prompt can block
                ' the hidden instance.
                excelWorkbook.Close(False)
            End If
            If excelApp IsNot Nothing Then
                excelApp.Quit()
            End If

            ' Libère les objets COM
            ReleaseObject(excelWorkbook)
            ' The application is released only after Quit, once the workbook it owns has been
            ' closed and released.
            ReleaseObject(excelApp)

        End Try

    End Sub

    ' Fonction pour libérer les objets COM
    Private Sub ReleaseObject(ByVal obj As Object)
        ' Marshal.ReleaseComObject lowers the runtime wrapper's reference count. Setting obj to
        ' Nothing clears only this ByVal parameter, so callers must not use their own variable
        ' after passing it here. GC.Collect runs on every call, even for Nothing.
        Try
            If obj IsNot Nothing Then
                Marshal.ReleaseComObject(obj)
                obj = Nothing
            End If
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Finds one sheet by name, with case ignored, and reads its whole UsedRange in a single COM
    ''' call. Every row is appended to dt1, the first row included. Rows are added to the caller's
    ''' existing table, and columns are written by position. If the sheet has more columns than dt1,
    ''' the row assignment throws and the outer Catch reports it.
    ''' </summary>
    Sub Import_To_DataTable_new(ByVal FilePath As String, ByVal Extension As String, ByVal isHDR As String, ByRef dt1 As DataTable, SheetName As String, Optional ByRef ErrMessage As String = "")

        Dim excelApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application()
        Dim excelWorkbook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim excelWorksheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim usedRange As Microsoft.Office.Interop.Excel.Range = Nothing
        Dim valueResult = ""

        excelApp.Visible = False

        ' Assure que l'application Excel ne soit pas visible pendant l'exécution du code
        excelApp.DisplayAlerts = False
        ' Range.Value fills this array 1-based in both dimensions, so the loops below run from 1
        ' and shift to 0-based DataRow indexes.
        Dim excelData(,) As Object

        Try

            ' Ouvre le fichier Excel
            excelWorkbook = excelApp.Workbooks.Open(FilePath)


            Dim sheet As Microsoft.Office.Interop.Excel.Worksheet
            ' A missing sheet sets ErrMessage and exits here; both Finally blocks still run, so
            ' Excel is quit and released.
            Try
                Dim sheetFound As Boolean = False
                For Each sheet In excelWorkbook.Sheets
                    ' Option Compare Text makes this "=" case-insensitive, so "data" matches a
                    ' sheet named "Data".
                    If sheet.Name = SheetName Then
                        excelWorksheet = sheet
                        sheetFound = True
                        Exit For
                    End If
                Next

                If Not sheetFound Then
                    Throw New Exception("Sheet with name '" & SheetName & "' not found.")
                End If

                excelWorksheet.Activate()

            Catch t As Exception
                valueResult = "Error: " & t.Message
                ErrMessage = valueResult
                Exit Sub
            Finally

            End Try

            usedRange = excelWorksheet.UsedRange

            ' Charge les données dans un tableau
            excelData = usedRange.Value(Microsoft.Office.Interop.Excel.XlRangeValueDataType.xlRangeValueDefault)

            ' Columns are created only when the caller passes an empty table: 4 array columns give
            ' Column1 to Column4.
            If dt1.Columns.Count = 0 Then
                Dim nSColumn As Integer = excelData.GetLength(1)
                For colInd As Integer = 1 To nSColumn
                    dt1.Columns.Add("Column" & colInd)
                Next
            End If
            Dim nRows As Integer = excelData.GetLength(0)
            For rowInd As Integer = 1 To nRows
                Dim dr As DataRow = dt1.NewRow()
                Dim nColumns As Integer = excelData.GetLength(1)
                For colInd As Integer = 1 To nColumns
                    ' Empty cells become "", and other values are stored through ToString, so
                    ' numbers and dates are kept as text.
                    dr(colInd - 1) = If(excelData(rowInd, colInd) IsNot Nothing, excelData(rowInd, colInd).ToString(), "")
                Next

                dt1.Rows.Add(dr)

            Next

        Catch ex As Exception
            ' Within a Catch, VB's Err object reflects the caught exception, so Err.Description
            ' carries its message.
            valueResult = "Error reading Excel File: " & FilePath & vbCrLf & "Excel sheet not found or empty" & vbCrLf & Err.Description.ToString
            ErrMessage = valueResult
        Finally
            ' Quit runs before the releases; the workbook and worksheet references are still live
            ' here and are released afterward.
            excelApp.Quit()
            ReleaseObject(excelWorkbook)
            ReleaseObject(excelWorksheet)
            ReleaseObject(usedRange)
            ReleaseObject(excelApp)
        End Try


    End Sub

    ''' <summary>
    ''' Reads one sheet through OLE DB instead of Excel automation. It uses Jet for ".xls" and ACE
    ''' for ".xlsx", and isHDR is placed into HDR. IMEX=1 makes the provider return mixed-type
    ''' columns as text. Unlike Import_To_DataTable_new, it replaces dt1 with a new table, and any
    ''' runtime error jumps to ErrHandl.
    ''' </summary>
    Sub Import_To_DataTable(ByVal FilePath As String, ByVal Extension As String, ByVal isHDR As String, ByRef dt1 As DataTable, SheetName As String, Optional ByRef ErrMessage As String = "")
        On Error GoTo ErrHandl
        Dim SheetNameRef = ""
        Dim valueResult = ""

        Dim strConnection As String
        ' Select Case follows Option Compare Text, so ".XLSX" also matches. Any other extension
        ' leaves strConnection as Nothing, String.Format then throws, and control goes to
        ' ErrHandl.
        Select Case Extension
            Case ".xls"
                strConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Extended Properties='Excel 8.0;HDR={1};IMEX=1'"

            Case ".xlsx"
                strConnection = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0;HDR={1};IMEX=1'"
        End Select

        strConnection = String.Format(strConnection, FilePath, isHDR)

        Dim myConnection As OleDbConnection
        myConnection = New OleDbConnection(strConnection)


        Dim myCommand As OleDbCommand
        myCommand = New OleDbCommand()

        Dim myDataAdapter As OleDbDataAdapter
        myDataAdapter = New OleDbDataAdapter()

        Dim myDataSet As DataTable
        myDataSet = New DataTable()

        myCommand.Connection = myConnection

        myConnection.Open()
        ' The Tables schema lists each sheet as a TABLE_NAME ending in "$", wrapped in single
        ' quotes when the name has spaces, for example "'My Data$'".
        Dim myExcelSchema = myConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing)
        Dim SheetNameTemp = ""

        ' With no sheet name given, the first schema row is used. A workbook with no rows in the
        ' schema raises an error that lands in ErrHandl.
        If SheetName = "" Then
            SheetName = myExcelSchema.Rows(0)!TABLE_NAME.ToString()
        Else
            For Each row As DataRow In myExcelSchema.Rows
                SheetNameTemp = row!TABLE_NAME.ToString()
                SheetNameTemp = Replace(SheetNameTemp, "'", "")
                ' Quotes are stripped only for this test. The sheet name must match exactly, with
                ' or without its trailing "$". The raw TABLE_NAME, quotes included, goes into the
                ' query; with no match, the name is queried as passed.
                If SheetNameTemp.EndsWith("$") And (SheetNameTemp = SheetName & "$" Or SheetNameTemp = SheetName) Then
                    ' For SheetName "My Data", the stripped "My Data$" matches, and the query
                    ' below uses "'My Data$'" as the provider listed it.
                    SheetName = row!TABLE_NAME.ToString()
                    Exit For
                End If

            Next
        End If
        ' The name goes inside brackets, so a "$" or quotes inside it are part of the table name.
        myCommand.CommandText = "SELECT * From [" & SheetName & "]"
        myDataAdapter.SelectCommand = myCommand
        myDataAdapter.Fill(myDataSet)
        myConnection.Close()
        ' dt1 is replaced by the filled table only on success; on error it keeps the caller's
        ' reference.
        dt1 = myDataSet

        Exit Sub
ErrHandl:
        valueResult = "Error reading Excel File: " & FilePath & vbCrLf & "Excel sheet not found" & vbCrLf & Err.Description.ToString
        ErrMessage = valueResult
        ' myConnection is still Nothing when the error happens before it is created, which is why
        ' the check comes first.
        If myConnection IsNot Nothing Then myConnection.Dispose()

        Exit Sub
    End Sub


    ''' <summary>
    ''' Maps three combo-box choices onto the project settings and returns False at the first
    ''' unmatched choice. Settings already written by earlier Select blocks stay in place when it
    ''' fails. Select Case compares text case-insensitively here.
    ''' </summary>
    Private Function ProjectTypeManually() As Boolean

        Dim modul = cboSelectModule.SelectedItem
        Select Case modul
            Case "Two-Phase Flow"
                GEN_Defaut.GEN_Info.Categorie = "Two Phase Flow"
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
            Case Else
                Return False
        End Select

        Dim ExpType = cboSelectExpType.SelectedItem
        ' SousCategorie holds the experiment-specific key only while
        ' GEN_Selection_FULL.Select_ValeursParDefault runs, then goes back to "Two Phase Flow".
        ' Keep the three steps in this order.
        Select Case ExpType
            Case "UnSteady-State (1 fluid)"
                GEN_Defaut.GEN_Info.SousCategorie = "RelPerm_USS"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "KrUSS"
            Case "Steady-State (2 fluids)"
                GEN_Defaut.GEN_Info.SousCategorie = "RelPerm_SS"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "KrSS"
            Case "Centrifugation"
                GEN_Defaut.GEN_Info.SousCategorie = "TPF_Centri"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "centri"
            Case "Porous Plate"
                GEN_Defaut.GEN_Info.SousCategorie = "PorousPlate"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "PorousPlate"
            Case Else
                Return False
        End Select

        Dim FlowType = cboSelectFlowType.SelectedItem
        Select Case FlowType
            Case "Imbibition"
                TPF_Defaut.TPF_flow.DisplacementType = "imbibition"
            Case "Drainage"
                TPF_Defaut.TPF_flow.DisplacementType = "drainage"
            Case Else
                Return False
        End Select

        ' The fluid names are stored exactly as typed, unlike the template path, which lowercases
        ' them and removes spaces.
        GEN_Defaut.RefFluid.Name = Me.ComboBoxRefFluidType.Text
        GEN_Defaut.NonRefFluid.Name = Me.ComboBoxNonRefFluidType.Text

        Return True
    End Function

    ''' <summary>
    ''' Scans dtTemplateFile, where column 3 holds the setting key and column 2 its value. Each
    ''' value is normalized by removing spaces and lowercasing, so "Two-Phase Flow" becomes
    ''' "two-phaseflow". The result is then mapped just like ProjectTypeManually. On Error Resume
    ''' Next means a failing statement is skipped and execution goes on.
    ''' </summary>
    Public Function ProjectTypeTemplate() As Boolean
        'Category / Sub-Category / Experimental Variable
        On Error Resume Next

        Dim prjCategory = ""
        Dim prjSubCategory = ""
        Dim prjExperimentalVariable = ""

        Dim prjReferenceFluid = ""
        Dim prjNonReferenceFluid = ""

        Dim prjCategorySelected = False
        Dim prjSubCategorySelected = False
        Dim prjExperimentalSelected = False
        Dim prjReferenceFluidSelected = False
        Dim prjNonReferenceFluidSelected = False

        ' Until all five flags are set, a later row with the same key overwrites an earlier one.
        ' After that, the loop exits and further rows are ignored.
        For Each DataRow As DataRow In dtTemplateFile.Rows

            ' String.Contains and String.Equals are ordinal and ignore Option Compare Text, so the
            ' keys in column 3 must match case exactly.
            If DataRow(3).ToString.Contains("GEN_Info.Categorie") Then
                prjCategory = DataRow(2).ToString
                prjCategory = prjCategory.Replace(" ", "")
                prjCategory = prjCategory.ToLower
                prjCategorySelected = True
            End If

            If DataRow(3).ToString.Contains("GEN_Info.SousCategorie") Then
                prjSubCategory = DataRow(2).ToString
                prjSubCategory = prjSubCategory.Replace(" ", "")
                prjSubCategory = prjSubCategory.ToLower
                prjSubCategorySelected = True
            End If

            If DataRow(3).ToString.Contains("TPF_Flow.DisplacementType") Then
                prjExperimentalVariable = DataRow(2).ToString
                prjExperimentalVariable = prjExperimentalVariable.Replace(" ", "")
                prjExperimentalVariable = prjExperimentalVariable.ToLower
                prjExperimentalSelected = True
            End If

            ' Equals is used here, not Contains, because a "NonRefFluid.Name" key contains
            ' "RefFluid.Name" and would otherwise overwrite the reference fluid.
            If DataRow(3).ToString.Equals("RefFluid.Name") Then
                prjReferenceFluid = DataRow(2).ToString
                prjReferenceFluid = prjReferenceFluid.Replace(" ", "")
                prjReferenceFluid = prjReferenceFluid.ToLower
                prjReferenceFluidSelected = True
            End If
            If DataRow(3).ToString.Contains("NonRefFluid.Name") Then
                prjNonReferenceFluid = DataRow(2).ToString
                prjNonReferenceFluid = prjNonReferenceFluid.Replace(" ", "")
                prjNonReferenceFluid = prjNonReferenceFluid.ToLower
                prjNonReferenceFluidSelected = True
            End If

            If prjCategorySelected And prjSubCategorySelected And prjExperimentalSelected And prjReferenceFluidSelected And prjNonReferenceFluidSelected Then
                Exit For
            End If
        Next

        ' Both spellings of the category are accepted after normalization: "Two Phase Flow"
        ' becomes "twophaseflow".
        Select Case prjCategory
            Case "two-phaseflow"
                GEN_Defaut.GEN_Info.Categorie = "Two Phase Flow"
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
            Case "twophaseflow"
                GEN_Defaut.GEN_Info.Categorie = "Two Phase Flow"
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
            Case Else
                Return False
        End Select

        ' Each experiment type has several accepted spellings. For example, "Unsteady-State (1
        ' fluid)" normalizes to "unsteady-state(1fluid)" and selects KrUSS. The same temporary
        ' SousCategorie swap around Select_ValeursParDefault applies.
        Select Case prjSubCategory
            Case "unsteady-state(1fluid)"
                GEN_Defaut.GEN_Info.SousCategorie = "RelPerm_USS"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "KrUSS"
            Case "unsteady-state"
                GEN_Defaut.GEN_Info.SousCategorie = "RelPerm_USS"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "KrUSS"
            Case "unsteadystate"
                GEN_Defaut.GEN_Info.SousCategorie = "RelPerm_USS"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "KrUSS"
            Case "steady-state(2fluids)"
                GEN_Defaut.GEN_Info.SousCategorie = "RelPerm_SS"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "KrSS"
            Case "steady-state"
                GEN_Defaut.GEN_Info.SousCategorie = "RelPerm_SS"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "KrSS"
            Case "steadystate"
                GEN_Defaut.GEN_Info.SousCategorie = "RelPerm_SS"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "KrSS"
            Case "centrifugation"
                GEN_Defaut.GEN_Info.SousCategorie = "TPF_Centri"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "centri"
            Case "centri"
                GEN_Defaut.GEN_Info.SousCategorie = "TPF_Centri"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "centri"
            Case "centrifuge"
                GEN_Defaut.GEN_Info.SousCategorie = "TPF_Centri"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "centri"
            Case "porousplate"
                GEN_Defaut.GEN_Info.SousCategorie = "PorousPlate"
                GEN_Selection_FULL.Select_ValeursParDefault()
                GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
                TPF_Defaut.TPF_flow.ExperimentType = "PorousPlate"
            Case Else
                Return False
        End Select

        Select Case prjExperimentalVariable
            Case "imbibition"
                TPF_Defaut.TPF_flow.DisplacementType = "imbibition"
            Case "drainage"
                TPF_Defaut.TPF_flow.DisplacementType = "drainage"
            Case Else
                Return False
        End Select

        ' The names are stored normalized, so "Brine A" is saved as "brinea".
        GEN_Defaut.RefFluid.Name = prjReferenceFluid
        GEN_Defaut.NonRefFluid.Name = prjNonReferenceFluid

        Return True

    End Function

    ''' <summary>
    ''' Runs the loaders in a fixed order. LoadUnitandValueSI runs twice, first with True and then
    ''' with False. LoadKrSS runs only when ExperimentType is "KrSS", so ExperimentType must already
    ''' be set. Any error jumps to generr, skips every remaining loader, and logs only a generic
    ''' message.
    ''' </summary>
    Public Sub LoadProjectFromExcelUsingTemplate()
        'This subfunction only
        'Categorie 
        'SousCategorie 
        'TPF_Flow.ExperimentType
        'Temperature In °C 
        'Pump Rate
        'Flow Rate SI
        'Flow Rate CP
        'Injection / Production

        On Error GoTo generr

        Dim unitPass As Boolean = True
        LoadUnitandValueSI(unitPass)

        unitPass = False
        LoadUnitandValueSI(unitPass)

        LoadDataPoints()

        LoadBlockTimes()

        If TPF_Defaut.TPF_flow.ExperimentType = "KrSS" Then LoadKrSS()

        ' In VB, a Nothing string equals "", so a sheet name that is Nothing also counts as
        ' absent, and LoadComments is skipped.
        If IsNothing(dtExcelFileComments) = True Or SheetNameComments = "" Then
            ImportLog.AppendLine("No comments for Excel sheet loaded")
            UpdateTextBoxProcessLog()
        Else
            LoadComments()
        End If

        ' Profiles are loaded only when both the table and its sheet name are present.
        If IsNothing(dtExcelFileProfile) = True Or SheetNameProfile = "" Then
            ImportLog.AppendLine("No comments for Excel sheet loaded")
            UpdateTextBoxProcessLog()
        Else
            LoadProfiles()
        End If

        Exit Sub
generr:
        ImportLog.AppendLine("error loading data")
        UpdateTextBoxProcessLog()
    End Sub

End Class
