Option Compare Text

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Forms

Partial Public Class frmGEN_Import_Excel
    Inherits System.Windows.Forms.Form

    Private WithEvents btnBrowseTemplate As Button
    Private WithEvents lblSelectTemplateFile As Windows.Forms.Label
    Private WithEvents chkShowExcelSheetComments As Windows.Forms.CheckBox
    Private WithEvents chkShowExcelSheetProfiles As Windows.Forms.CheckBox
    Private WithEvents chkOpenQUARIDORFile As Windows.Forms.CheckBox

    'information related to CoreLab Centrifuge file format
    Private WithEvents ComboBoxRefFluidType As ComboBox
    Private WithEvents ComboBoxNonRefFluidType As ComboBox
    Private WithEvents lblFluidNames As Windows.Forms.Label
    Private WithEvents CheckBoxCoreLabCentri As Windows.Forms.CheckBox

    Private Sub frmGEN_Excel_Import_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        'sauvegarde la position de la frame
        If Not Me.WindowState = System.Windows.Forms.FormWindowState.Minimized And Not Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "frmGEN_ImportExcel_Left", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "frmGEN_ImportExcel_Top", CStr(Me.Top))
        End If
        SaveSettingsRegistry()
    End Sub

    Private Sub frmGEN_Excel_Import_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown


        ' Récupère la valeur de la touche.
        Dim iKeyCode As Short = CShort(e.KeyCode)
        ' Modifier bits sit above bit 16 of KeyData, so dividing by &H10000 turns Shift, Ctrl and
        ' Alt into 1, 2 and 4, and the mask below keeps only those. Ctrl+Shift+A gives &H30041 \
        ' &H10000 = 3.
        Dim iShiftState As Short = CShort(e.KeyData \ &H10000)

        ' Insert code Here to handle the KeyDown event.
        ' iKeyCode contains the key code.
        Navigation.Flag_KeyCode = iKeyCode
        Navigation.Flag_KeyShift = iShiftState And 7

    End Sub

    Private Sub frmGEN_Excel_Import_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

        ' Récupère la valeur de la touche.
        Dim iKeyCode As Short = CShort(e.KeyCode)
        Dim iShiftState As Short = CShort(e.KeyData \ &H10000)

        ' Insert code Here to handle the KeyUp event.
        ' iKeyCode contains the key code.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0

    End Sub

    Private Sub frmGEN_Excel_Import_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'position de la frame
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "frmGEN_ImportExcel_Left", "135"))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "frmGEN_ImportExcel_Top", "135"))

        ' Keep the form inside the main area. With Main_Height 800 and a stored Top of 700, 700 +
        ' 166 = 866 > 800, so Top is reset to 20.
        If Me.Top + 166 > GEN_Info.Main_Height Then
            Me.Top = 20
        End If
        If Me.Left + 66 > GEN_Info.Main_Width Then
            Me.Left = 66
        End If

        'lists to choose the experiment type
        cboSelectModule.Items.Clear()
        cboSelectModule.Items.Insert(0, "Two-Phase Flow")

        cboSelectExpType.Items.Clear()
        ' The index of each item is what is stored under ImportExcel_SelectExpType. Reordering
        ' items changes the meaning of saved values.
        cboSelectExpType.Items.Insert(0, "UnSteady-State (1 fluid)")      'For CO2_Diffusion
        cboSelectExpType.Items.Insert(1, "Steady-State (2 fluids)")       'For SS_RelativePermeability, SS_Capillarity, SS_Hysteresis, Type_P, Type_N, Kt & Swirr
        cboSelectExpType.Items.Insert(2, "Centrifugation")                'For Centri_Capillarity
        cboSelectExpType.Items.Insert(3, "Porous Plate")                  'For PorouPlate_Capillarity

        cboSelectFlowType.Items.Clear()
        cboSelectFlowType.Items.Insert(0, "Imbibition")
        cboSelectFlowType.Items.Insert(1, "Drainage")
        cboSelectFlowType.Items.Insert(2, "")  'Used for KTG

        'combo for the SS experiments
        combo_TPF_RefFluid(ComboBoxRefFluidType)
        combo_TPF_nonrefFluid(ComboBoxNonRefFluidType)

        ' The workbook path is cleared on every load. An import before browsing therefore stops
        ' with "Excel file not found".
        txtExcelFilePath.Text = "No Excel file selected..."
        Path_ExcelFile = ""

        'by default, show the template folder path
        TemplateName = GetSetting(My.Application.Info.Title, "Settings_v8", "ImportTemplate_LastTemplate", "")
        If TemplateName <> "" Then
            txtTemplateFilePath.Text = TemplateName
        End If

        ValueBackToZero()

        ' These three indices are read without a fallback. A stored value beyond the list size
        ' throws here.
        cboSelectModule.SelectedIndex = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SelectModule", 0))
        cboSelectExpType.SelectedIndex = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SelectExpType", 0))
        cboSelectFlowType.SelectedIndex = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SelectFlowType", 0))
        Try
            ' The fluid lists are filled by combo_TPF_*, so a stored index may not fit them; fall
            ' back to the first entry.
            ComboBoxRefFluidType.SelectedIndex = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SelectRefFluid", 0))
        Catch ex As Exception
            ComboBoxRefFluidType.SelectedIndex = 0
        End Try
        Try
            ComboBoxNonRefFluidType.SelectedIndex = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SelectNonRefFluid", 0))
        Catch ex As Exception
            ComboBoxNonRefFluidType.SelectedIndex = 0
        End Try
        chkSaveQUARIDORFile.Checked = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SaveQuaridorFile", True))
        chkSaveLogFile.Checked = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SaveLogFile", True))
        chkOpenQUARIDORFile.Checked = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_OpenQuaridorFile", True))
        chkSelectExperimentTypeManually.Checked = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_SelectManually", True))
        CheckBoxCoreLabCentri.Checked = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "CheckBoxCoreLabCentri", False))

        ' Below 2024 the centrifuge option is forced off and the stored setting is overwritten.
        ' Flag_ActualiseFrames is True only while that change is made.
        If GEN_Info.Control_version >= 2024 Then
        Else
            Navigation.Flag_ActualiseFrames = True
            CheckBoxCoreLabCentri.Checked = False
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CheckBoxCoreLabCentri", CStr(False))
            Navigation.Flag_ActualiseFrames = False
        End If
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowseExcel.Click

        Err.Clear()
        On Error GoTo ErrLabel

        succes = False

        With frmGEN_Main.dlgCommonDialogOpen

            'set the directory to last loaded file
            'read from registry last file/folder
            .InitialDirectory() = GetSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_DirFolder", My.Computer.FileSystem.SpecialDirectories.MyDocuments)

            .FileName = ""
            .Filter = "Excel files (*.xls, *.xlsx)|*.xls;*.xlsx"
            .FilterIndex = 1
            .Title = "Open Excel file"

            .CheckFileExists = True    'check if selected file exist
            .CheckPathExists = True    'check if selected directory exist

            ' Cancel keeps the previous path and writes nothing to the registry or the log.
            If .ShowDialog = DialogResult.Cancel Then
                Exit Sub
            End If

            Path_ExcelFile = .FileName

            'write in registry
            SaveSetting(My.Application.Info.Title, "Settings_v8", "ImportExcel_DirFolder", Directory.GetParent(.FileName).ToString)

            txtExcelFilePath.Text = Path_ExcelFile
            ImportLog.AppendLine("Excel file: " & Path_ExcelFile)

            UpdateTextBoxProcessLog()
        End With

        Exit Sub
ErrLabel:
        ' Flag_ErrMessageDone limits the user to one message box. Once it is set, later errors
        ' only reach the log.
        If Err.Number <> 32755 And Navigation.Flag_ErrMessageDone = False Then
            'Selon les erreurs
            Select Case Err.Number
                Case 53
                    MsgBox("Impossible to open file: " & frmGEN_Main.dlgCommonDialogOpen.FileName)
                Case 13
                    MsgBox("non compatible file format")
                Case Else
                    MsgBox("problem to open file:  " & frmGEN_Main.dlgCommonDialogOpen.FileName)
            End Select
            Navigation.Flag_ErrMessageDone = True
        End If
        ImportLog.AppendLine("Error loading Excel file")
        UpdateTextBoxProcessLog()

    End Sub

    Private Sub btnBrowseTemplate_Click(sender As Object, e As EventArgs) Handles btnBrowseTemplate.Click

        Dim TemplateFolder As String = GetSetting(My.Application.Info.Title, "Settings_v8", "ImportTemplate_DirFolder", "")
        ' With no stored folder, start in TemplateExcel under the application folder.
        If TemplateFolder = "" Then
            'add the default template folder
            TemplateFolder = IO.Path.Combine(Application.StartupPath, "TemplateExcel")
        End If

        Err.Clear()
        On Error GoTo ErrLabel

        succes = False

        With frmGEN_Main.dlgCommonDialogOpen

            'set the directory to last loaded file
            'read from registry last file/folder
            .InitialDirectory() = TemplateFolder

            .FileName = ""
            .Filter = "Excel files (*.xls, *.xlsx)|*.xls;*.xlsx"
            .FilterIndex = 1
            .Title = "Open Template file"

            .CheckFileExists = True    'check if selected file exist
            .CheckPathExists = True    'check if selected directory exist

            If .ShowDialog = DialogResult.Cancel Then
                Exit Sub
            End If

            Path_TemplateFile = .FileName

            'write in registry
            SaveSetting(My.Application.Info.Title, "Settings_v8", "ImportTemplate_LastTemplate", Path_TemplateFile)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "ImportTemplate_DirFolder", Directory.GetParent(.FileName).ToString)

            txtTemplateFilePath.Text = Path_TemplateFile
            ImportLog.AppendLine("Template file: " & Path_TemplateFile)

            UpdateTextBoxProcessLog()
        End With

        Exit Sub
ErrLabel:
        If Err.Number <> 32755 And Navigation.Flag_ErrMessageDone = False Then
            'Selon les erreurs
            Select Case Err.Number
                Case 53
                    MsgBox("Impossible to open file: " & frmGEN_Main.dlgCommonDialogOpen.FileName)
                Case 13
                    MsgBox("non compatible file format")
                Case Else
                    MsgBox("problem to open file:  " & frmGEN_Main.dlgCommonDialogOpen.FileName)
            End Select
            Navigation.Flag_ErrMessageDone = True
        End If
        ImportLog.AppendLine("Error loading Template file")
        UpdateTextBoxProcessLog()

    End Sub

    Public Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click

        Dim ErrMessageMain As String = ""
        Dim ErrMessageClose As String = ""
        Dim orig_back_color As Color = btnImport.BackColor

        ' Both an unexpected error and the Excel-not-installed case arrive at CloseImportLabel.
        ' There the log is saved and any message is shown.
        On Error GoTo CloseImportLabel

        'change cursor
        Cursor.Current = Cursors.WaitCursor
        ' Settings are written before the import so the user's choices survive a failed import.
        SaveSettingsRegistry()

        ValueBackToZero()

        If IsExcelInstalled() = False Then
            ErrMessageMain = "Microsoft Excel doesn't seem to be installed." & vbNewLine &
                "Import Function will now Exit."
            GoTo CloseImportLabel
        End If

        btnImport.Text = "Importing..."
        btnImport.BackColor = Color.CadetBlue

        If CheckBoxCoreLabCentri.Checked Then
            If LoadCoreLabExcelFile(ErrMessageMain) = False Then
                MsgBox(ErrMessageMain & vbNewLine & "see log file To identify Error")
            End If
        Else
            ' On failure the button still falls through to be restored below. The log is saved
            ' only inside the load routine when chkSaveLogFile is checked.
            If LoadExcelFromTemplate(ErrMessageMain) = False Then
                MsgBox(ErrMessageMain & vbNewLine & "see log file To identify Error")
            End If
        End If

        'change button colours
        btnImport.Text = "Import And Save"
        btnImport.BackColor = orig_back_color

        Cursor.Current = Cursors.Default

        Exit Sub
CloseImportLabel:
        'save log file
        SaveLogFile()

        If ErrMessageMain <> "" Then
            ErrMessageMain &= vbNewLine & "See log file To identify Error"
            MsgBox(ErrMessageMain)
        End If

        btnImport.Text = "Import And Save"
        btnImport.BackColor = orig_back_color
        Cursor.Current = Cursors.Default

    End Sub

    Private Function IsExcelInstalled() As Boolean

        Dim ExcelApp As Microsoft.Office.Interop.Excel.Application = Nothing

        'on clean system, the excel assembly is not registered because not installed
        'in this case, we should not try to open template that can contain macro

        'declare a new Excel application
        'the creation will raise exception if com object not registered
        Try
            ' CreateObject makes the class whose ProgId is "Excel.Application" and throws when there
            ' is none.
            ExcelApp = CType(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
        Catch ex As Exception
            ImportLog.AppendLine("New Excel Application could Not be created.  Excel Is probably Not installed.")
            UpdateTextBoxProcessLog()
            Return False
        End Try


        If ExcelApp IsNot Nothing Then
            ExcelApp.Quit()
            ReleaseObject(ExcelApp)
            ExcelApp = Nothing
        End If
        ' The instance was only created as a probe. Quit, release and force finalizers so the
        ' Excel process does not stay running after the check.
        GC.Collect()
        GC.WaitForPendingFinalizers()

        ImportLog.AppendLine("New Excel Application created.  Excel Is installed.")
        UpdateTextBoxProcessLog()

        Return True

    End Function

    Private Sub LogSystemInfo()

        ' A failure on one line skips only that line, so logging system info never aborts the
        ' import.
        On Error Resume Next
        ImportLog.AppendLine("System info: " & Application.ExecutablePath.ToString)
        ImportLog.AppendLine("System info: " & Application.LocalUserAppDataPath.ToString)
        ImportLog.AppendLine("System info: " & Application.ProductVersion.ToString)

        UpdateTextBoxProcessLog()

    End Sub

    Private Function LoadExcelFromTemplate(ByRef ErrMessageMain As String) As Boolean

        Dim ErrMessage As String = ""

        ErrMessageMain = ""

        ' Any runtime error jumps to l1, which logs the error, puts it in ErrMessageMain and
        ' returns False. It does not save the log file.
        On Error GoTo l1
        'pas de sauvegarde auto à cette étape

        '0/ define the working directory
        '    - must be the same than the project being created
        '    - define at first project creation - if a project is loaded, then the folder is not changing

        If Not File.Exists(Path_ExcelFile) Then
            ImportLog.AppendLine("Excel file not found")
            UpdateTextBoxProcessLog()
            Return False
        End If

        ImportLog.AppendLine("Starting Importing data")
        UpdateTextBoxProcessLog()

        'define project name 
        Dim ImportFile As New System.IO.DirectoryInfo(Path_ExcelFile)

        'define project name 
        GEN_Info.NomProjet = ImportFile.FullName.ToString
        GEN_Info.NomProjet = Replace(GEN_Info.NomProjet, ".xlsx", ".cydx", 1, , vbTextCompare)
        ' Replace ".xlsx" before ".xls"; in the other order ".xls" would match inside ".xlsx" and
        ' leave "run.cydxx". With the first order, "C:\Lab\run.xlsx" becomes "C:\Lab\run.cydx". No
        ' count is passed, so every match anywhere in the string is replaced, ignoring case.
        GEN_Info.NomProjet = Replace(GEN_Info.NomProjet, ".xls", ".cydx", 1, , vbTextCompare)

        GEN_Info.NomProjetShort = ImportFile.Name.ToString
        ' Same order rule as the full path: ".xlsx" must be replaced before ".xls".
        GEN_Info.NomProjetShort = Replace(GEN_Info.NomProjetShort, ".xlsx", ".cydx", 1, , vbTextCompare)
        GEN_Info.NomProjetShort = Replace(GEN_Info.NomProjetShort, ".xls", ".cydx", 1, , vbTextCompare)

        ' The project is saved in the folder of the workbook, under the workbook's name with the
        ' new extension.
        GEN_Info.Dir_Cyd = ImportFile.Parent.FullName

        ImportLog.AppendLine("Name QUARIDOR file: " & GEN_Info.NomProjetShort.ToString)
        UpdateTextBoxProcessLog()

        ImportLog.AppendLine("Full path QUARIDOR file: " & GEN_Info.NomProjet.ToString)
        UpdateTextBoxProcessLog()

        ImportLog.AppendLine("Full path Excel file: " & Path_ExcelFile.ToString)
        UpdateTextBoxProcessLog()

        LogSystemInfo()

        '1/ load template file - contains the mapping between variables and Excel cells/sheets
        '   load with quaridor data file - see below
        '   template file loading raw results because it can be quite quick
        ImportLog.AppendLine("loading Template file")
        UpdateTextBoxProcessLog()

        ' Template read errors do not stop the import. They are added to ErrMessageMain, but the
        ' caller only shows that text when this function returns False. On a successful import
        ' they reach only the log.
        LoadTemplateFile(ErrMessage)

        If ErrMessage = "" Then
            ImportLog.AppendLine("Template file read")
            UpdateTextBoxProcessLog()
        Else
            ImportLog.AppendLine("Template file read with errors: " & ErrMessage)
            UpdateTextBoxProcessLog()
            ErrMessageMain &= ErrMessage
            ErrMessage = ""
        End If


        '1/ get the name of the Excel sheet
        ImportLog.AppendLine("Getting Excel file's sheets name")
        UpdateTextBoxProcessLog()

        GetSheetNames()

        ' GetSheetNames must fill SheetNameData. Without a Data sheet nothing can be mapped, so
        ' the import stops here.
        If SheetNameData = "" Then
            ImportLog.AppendLine("Could not load data sheet name. End")
            UpdateTextBoxProcessLog()
            Return False
        End If

        '2/ look for the design experiment
        If chkSelectExperimentTypeManually.Checked Then
            'try to define the experiment type based on the name in the combos
            'will raise an error if not able to recognize the experiment type
            'combo box in the QUARIDOR file main tab is notupdate
            If ProjectTypeManually() = True Then
                ImportLog.AppendLine("Project type read manually")
                UpdateTextBoxProcessLog()
            Else
                ImportLog.AppendLine("Error defining the project type - ending")
                UpdateTextBoxProcessLog()
                ErrMessageMain &= "Error defining the project type"
                Return False
            End If
        Else
            'try to define the experiment type based on the text at a position given by the template
            'combo in the main tab is not updated
            If ProjectTypeTemplate() = True Then
                ImportLog.AppendLine("Project type read from template")
                UpdateTextBoxProcessLog()
            Else
                ImportLog.AppendLine("Error defining the project type - ending")
                UpdateTextBoxProcessLog()
                ErrMessageMain &= "Error defining the project type"
                Return False
            End If

        End If

        '3/ import Excel file
        ImportLog.AppendLine("Loading Data sheet from Excel. Sheet name: " & SheetNameData)
        UpdateTextBoxProcessLog()

        Import_To_DataTable_new(Path_ExcelFile, ImportFile.Extension, "NO", dtExcelFileData, SheetNameData, ErrMessage)

        If ErrMessage = "" Then
            ImportLog.AppendLine("Data sheet " & SheetNameData & " loaded")
            UpdateTextBoxProcessLog()
        Else
            ImportLog.AppendLine("Error loading Data sheet " & SheetNameData & vbNewLine & ErrMessage)
            UpdateTextBoxProcessLog()

            ' Only the Data sheet is required. If it fails to load, the import stops before
            ' anything is saved.
            ErrMessageMain &= ErrMessage
            ErrMessage = ""
            Return False
        End If

        'get comments and profiles
        If SheetNameComments <> "" Then
            ImportLog.AppendLine("Loading Comment sheet " & SheetNameComments)
            UpdateTextBoxProcessLog()

            'comment tab
            Import_To_DataTable_new(Path_ExcelFile, ImportFile.Extension, "NO", dtExcelFileComments, SheetNameComments, ErrMessage)

            If ErrMessage = "" Then
                ImportLog.AppendLine("Comment sheet " & SheetNameComments & " loaded")
                UpdateTextBoxProcessLog()
            Else
                ImportLog.AppendLine("Error loading Comment sheet " & SheetNameComments & vbNewLine & ErrMessage)
                UpdateTextBoxProcessLog()

                ErrMessageMain &= ErrMessage
                ErrMessage = ""
                ' A failed Comment sheet is not fatal. Clearing the name makes it look the same as
                ' a template that names no Comment sheet.
                SheetNameComments = ""
            End If
        Else
            ImportLog.AppendLine("No Comment sheet loaded")
            UpdateTextBoxProcessLog()
        End If

        'profile tab
        If SheetNameProfile <> "" Then
            ImportLog.AppendLine("Loading Profile sheet " & SheetNameProfile)
            UpdateTextBoxProcessLog()

            Import_To_DataTable_new(Path_ExcelFile, ImportFile.Extension, "NO", dtExcelFileProfile, SheetNameProfile, ErrMessage)

            If ErrMessage = "" Then
                ImportLog.AppendLine("Profile sheet " & SheetNameProfile & " loaded")
                UpdateTextBoxProcessLog()
            Else
                ImportLog.AppendLine("Error loading Profile sheet " & SheetNameProfile & vbNewLine & ErrMessage)
                UpdateTextBoxProcessLog()

                ErrMessageMain &= ErrMessage
                ErrMessage = ""
                ' Same rule as for the Comment sheet: a failed Profile sheet is dropped and the
                ' import goes on.
                SheetNameProfile = ""
            End If
        Else
            ImportLog.AppendLine("No Profile sheet loaded")
            UpdateTextBoxProcessLog()
        End If

        '5/ load the project using the template - try to use the cell location to load the data instead of the template file
        LoadProjectFromExcelUsingTemplate()

        Dim ProjectCreated As Boolean = True
        ImportLog.AppendLine("Saving QUARIDOR file")
        UpdateTextBoxProcessLog()
        SaveQuaridorFile()
        ' The file is opened after it is saved, so the project opened is the one just written.
        If chkOpenQUARIDORFile.Checked Then
            ImportLog.AppendLine("Opening QUARIDOR file")
            UpdateTextBoxProcessLog()
            OpenQuaridorFile()
        End If

        If chkSaveLogFile.Checked Then
            ImportLog.AppendLine("Saving log file. End")
            UpdateTextBoxProcessLog()
            ' Saved last so the file holds every line appended above.
            SaveLogFile()
        End If

        Return True


' Error exit. The log file is not written on this path.
l1:
        ErrMessageMain = "Error importing Excel File: " & Path_ExcelFile & vbNewLine & Err.Description.ToString
        ImportLog.AppendLine(ErrMessageMain)
        UpdateTextBoxProcessLog()

        'erreur loading project
        Return False

    End Function


End Class
