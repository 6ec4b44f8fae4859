Option Compare Text
option strict off
option explicit on
imports System.Data.OleDb
imports vb = Microsoft.VisualBasic
imports System.IO
imports System.Runtime.InteropServices
imports System.Xml
imports Newtonsoft.Json
imports NLog
imports CalreVex

Friend Class frmGEN_Main
    Inherits System.Windows.Forms.Form

    ' Constant used for Windows API function call
    Private Const SRCCOPY As Integer = &HCC0020

    Public mnuEditUndo() As ToolStripMenuItem

    Private Delegate Sub InvokeActualise()

    ' Copy an image from a system buffer to the clipboard as bitmap.
    <DllImport("gdi32.dll", EntryPoint:="BitBlt", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function BitBlt( _
       ByVal pHdc As IntPtr, ByVal iX As Integer, _
       ByVal iY As Integer, ByVal iWidth As Integer, _
       ByVal iHeight As Integer, ByVal pHdcSource As IntPtr, _
       ByVal iXSource As Integer, ByVal iYSource As Integer, _
       ByVal dw As Integer) As Boolean

    End Function

    Private Sub frmGEN_Main_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        Dim HistFile As String, ctrl As Control
        Dim iCount As Integer
        Dim mnuEditUndoItems() As Object
        frmGEN_Login.Owner = Me

        GEN_Defaut.GEN_Info.Date_Today = "28-May-2025"


        'Configure Nlog
        ' assuming the log.config is added as an embedded resource
        Dim resourceName As String = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name
        Dim asm = System.Reflection.Assembly.Load(resourceName)
        Dim configStream = asm.GetManifestResourceStream($"{asm.GetName().Name}.NLog.config")

        ' The configuration comes from the NLog.config resource embedded under the assembly's
        ' name. Without it the stream is Nothing, this line fails and is skipped, and logging
        ' stays unconfigured.
        nlog.LogManager.Configuration = New nlog.Config.XmlLoggingConfiguration(System.Xml.XmlReader.Create(configStream))
        nlog.LogManager.ReconfigExistingLoggers()

        Dim logger As nlog.Logger = nlog.LogManager.GetCurrentClassLogger()
        logger.Info("starting point/MainLoad")

        Dim t As Integer
        Dim ScreenIndex As Integer, WA_MainLeft As Integer, WA_MainTop As Integer, WA_MainWidth As Integer, WA_MainHeight As Integer, WA_MainWindowState As Integer

        ' From here on, any failing statement in Load is skipped and Load goes on.
        On Error Resume Next

        ' t is vb.Timer rounded to a whole second. The busy wait below keeps the splash up until t
        ' + 3, about 2.5 to 3.5 seconds, with the UI thread blocked.
        t = vb.Timer

        frmGEN_Splash.Show()
        frmGEN_Splash.Update()

        mnuEditUndoItems = InitArray(Me, "_mnuEditUndo_", Nothing)
        mnuEditUndo = New ToolStripMenuItem(mnuEditUndoItems.Length - 1) {}
        System.Array.Copy(mnuEditUndoItems, mnuEditUndo, mnuEditUndo.Length)

        ReDim mnuHistFile(6)
        mnuHistFile(1) = _mnuHistFile_1
        mnuHistFile(2) = _mnuHistFile_2
        mnuHistFile(3) = _mnuHistFile_3
        mnuHistFile(4) = _mnuHistFile_4
        mnuHistFile(5) = _mnuHistFile_5
        mnuHistFile(6) = _mnuHistFile_6

        With Me
            ' Casting a control that is not the MdiClient fails and is skipped, so only the
            ' MdiClient gets the form's back colour.
            For Each ctrl In .Controls
                With CType(ctrl, MdiClient)
                    .BackColor = Me.BackColor
                End With
            Next ctrl
        End With

        ' Closes file numbers 1 and 2 in case they are still open.
        FileClose(1)
        FileClose(2)

        'Init tool box
        GEN_Defaut.GEN_Info.Type_Software = "Full"
        GEN_Defaut.GEN_Info.Version = My.Application.Info.Version.Major
        GEN_Defaut.GEN_Info.SousVersion = My.Application.Info.Version.Minor
        GEN_Defaut.GEN_Info.Build = My.Application.Info.Version.Build
        GEN_Defaut.GEN_Info.Revision = My.Application.Info.Version.Revision

        GEN_Defaut.GEN_Info.Dir_Cyd = GetSetting(My.Application.Info.Title, "Settings_v8", "Dir_Cyd", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        GEN_Defaut.GEN_Info.Dir_DAQ = GetSetting(My.Application.Info.Title, "Settings_v8", "Dir_DAQ", My.Computer.FileSystem.SpecialDirectories.MyDocuments)

        'Read options of last projects opened
        GEN_Defaut.GEN_Info.NHistory = 6
        ' History slots run from 1 to NHistory; index 0 is not used, and the same holds for
        ' mnuHistFile.
        ReDim GEN_Defaut.GEN_Info.HistoryFile(GEN_Defaut.GEN_Info.NHistory)
        For iCount = 1 To GEN_Defaut.GEN_Info.NHistory
            HistFile = "history" & iCount
            GEN_Defaut.GEN_Info.HistoryFile(iCount) = GetSetting(My.Application.Info.Title, "Settings_v8", HistFile, "")
            mnuHistFile(iCount).Text = GEN_Defaut.GEN_Info.HistoryFile(iCount)
        Next iCount

        'Get Multiscreen info
        Dim screenArray = System.Windows.Forms.Screen.AllScreens

        ScreenIndex = GetSetting(My.Application.Info.Title, "Settings_v8", "Multiscreen", 0)
        WA_MainLeft = GetSetting(My.Application.Info.Title, "Settings_v8", "MainLeft", 0)
        WA_MainTop = GetSetting(My.Application.Info.Title, "Settings_v8", "MainTop", 0)
        WA_MainWidth = GetSetting(My.Application.Info.Title, "Settings_v8", "MainWidth", 800)
        WA_MainHeight = GetSetting(My.Application.Info.Title, "Settings_v8", "MainHeight", 600)
        WA_MainWindowState = GetSetting(My.Application.Info.Title, "Settings_v8", "MainWindowState", 0)

        ' The window was last on a second screen that is no longer attached. It is moved to the
        ' origin and shrunk to fit the first screen, leaving a 60-pixel margin.
        If ScreenIndex > screenArray.Length - 1 And ScreenIndex = 1 Then
            WA_MainLeft = 0
            WA_MainTop = 0
            If WA_MainWidth > screenArray(0).Bounds.Width Then
                WA_MainWidth = screenArray(0).Bounds.Width - 60
            End If
            If WA_MainHeight > screenArray(0).Bounds.Height Then
                WA_MainHeight = screenArray(0).Bounds.Height - 60
            End If
        End If

        ' With several screens, only positions past the last screen's right or bottom edge are
        ' reset. With one screen, the position goes back to that screen's edge.
        If screenArray.Length >= 2 Then
            If WA_MainLeft > screenArray(screenArray.Length - 1).Bounds.Right Then
                WA_MainLeft = 10
            End If
            If WA_MainTop > screenArray(screenArray.Length - 1).Bounds.Bottom Then
                WA_MainTop = 10
            End If
        Else
            If WA_MainLeft > screenArray(0).Bounds.Right Then
                WA_MainLeft = screenArray(0).Bounds.Left
            End If
            If WA_MainTop > screenArray(0).Bounds.Bottom Then
                WA_MainTop = screenArray(0).Bounds.Top
            End If
        End If

        ' A negative Left is clamped to 0; a negative Top is kept.
        If WA_MainLeft < 0 Then
            WA_MainLeft = 0
        End If

        tbToolBar.Visible = GetSetting(My.Application.Info.Title, "Settings_v8", "ToolBarState", True)
        sbStatusBar.Visible = GetSetting(My.Application.Info.Title, "Settings_v8", "StatusBarState", True)

        'Make sure splash screen appears for at least three seconds
        Do While vb.Timer < t + 3

        Loop

        frmGEN_Splash.Close()

        'Check for new version
        If GetSetting(My.Application.Info.Title, "Settings_v8", "CheckDisable", True) = False Then
            If GetSetting(My.Application.Info.Title, "Settings_v8", "CheckNewVersion", True) = True Then
                Dim LastCheckDate As Date = GetSetting(My.Application.Info.Title, "Settings_v8", "CheckNewVersion_Date", "0")
                Dim DateDiff As TimeSpan = Date.Today.Subtract(LastCheckDate)
                ' The automatic check runs when more than 14 days have passed since the last
                ' stored check date.
                Dim DateTreshold As TimeSpan = New TimeSpan(14, 0, 0, 0)
                If DateDiff > DateTreshold Then
                    CheckForUpdates()
                End If
            End If
        End If

        'Read options in registry and declare variables
        Dim CreatePreferences As Boolean = False
        Dim filePath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
        filePath = System.IO.Path.Combine(filePath, "TALRIVIK", "QUARIDOR", "quaridor.conf")

        ' Preferences are written first only when the preferences file is missing. Indice is set
        ' to 1 during that write only if it was 0, and is then set back to 0.
        If System.IO.File.Exists(filePath) = False Then
            If GEN_Definitions.Indice = 0 Then
                GEN_Definitions.Indice = 1
                CreatePreferences = True
            End If
            GEN_OpenSave.GENSave_RestorePreferences()
            If CreatePreferences = True Then
                GEN_Definitions.Indice = 0
            End If
        End If
        GEN_OpenSave.GENOpen_GetSetting()

        'Check if the license as already been accepted

        Dim key_Company_License_Version As String = ""
        Dim key_value_Company_License_Version As String = ""

        ' The key contains all four version parts, so any new build or revision shows the
        ' disclaimer again once.
        key_Company_License_Version = "License " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        key_value_Company_License_Version = GetSetting(My.Application.Info.Title, "Settings_v8", "Company_License_Version", "")

        If key_value_Company_License_Version = key_Company_License_Version Then
            'do nothing
        Else
            frmGEN_Disclaimer.ShowDialog()
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Company_License_Version", key_Company_License_Version)
        End If

        logger.Info("activation of computer")

        'Loginrequest / Authentication / activation
        CydAuthFunctions.GetUserSavedInfo(CurrentUserDTO)

        If Not IsNothing(CurrentUserDTO.DtoUser) Then
        Else
            Dim zz As Integer = 0
            Dim fs_Login As frmLicMgmt_Login

            ' The login form is recreated after each failed attempt. Cancel ends the program, Yes
            ' accepts, and a third failure ends the program.
            While True

                fs_Login = New frmLicMgmt_Login
                CurrentUserDTO.AdditionalString = ""

                ' A module string of 3 characters or more also leaves the loop without Yes.
                Do While CurrentUserDTO.AdditionalString.Length < 3
                    Dim resp As DialogResult = fs_Login.ShowDialog()
                    If resp = Windows.Forms.DialogResult.Cancel Then
                        End
                    ElseIf resp = Windows.Forms.DialogResult.Yes Then
                        Exit While
                    Else
                        zz += 1
                        If zz > 2 Then
                            MessageBox.Show("Error validating user. Ending QUARIDOR.")
                            End
                        End If
                        Continue While
                    End If
                Loop
                Exit While
            End While
            fs_Login.Dispose()


            If IsNothing(CurrentUserDTO) Then
                End
            End If

            If IsNothing(CurrentUserDTO.DtoUser) Then
                End
            End If

            If IsNothing(CurrentUserDTO.DtoUser.Password) Then
                End
            End If

            If CurrentUserDTO.DtoUser.Password = "" Then
                End
            End If

            ' A module string under 4 characters is accepted only for a "free" licence.
            If CurrentUserDTO.AdditionalString.Length < 4 Then
                If CurrentUserDTO.DtoUser.LicenseType.LicenseName = "free" Then
                Else
                    MessageBox.Show("no modules activated" & vbCrLf & "Ending QUARIDOR")
                    End
                End If

            End If

            ' The user's details are stored only after a new login; a saved user skips the whole
            ' block above.
            CydAuthFunctions.SetUserSavedInfo(CurrentUserDTO)
        End If

        'Enable / Disable Modules
        With Company
            .Email = CurrentUserDTO.DtoUser.Email
            .Expiration = CurrentUserDTO.DtoUser.LicenseExpiration
            .Login = CurrentUserDTO.DtoUser.Email
            .LoginIsActive = True
            .Modules = CurrentUserDTO.AdditionalString
            .LicenseType = CurrentUserDTO.DtoUser.LicenseType.LicenseName.ToString()
            .ActivationType = "server"
        End With

        With GEN_Info
            .Control_version = CurrentUserDTO.DtoUser.QuaridorVersion
            .expiration_date = CurrentUserDTO.DtoUser.LicenseExpiration
        End With

        ' A free licence always gets this fixed module list, whatever the server returned.
        If Company.LicenseType = "free" Then
            Company.Modules = "core analysis - curve fitting"
        End If

        ' Read-only mode disables only the Save menu items here. Save itself also checks
        ' IsReadOnly for the toolbar and keyboard.
        ReadOnlyActivation(CurrentUserDTO.DtoUser.ReadOnlyOption)

        'load logo
        Call frmCLIENT_gestion.Load_Logo()

        GEN_Defaut.GEN_Info.VersionLight = False

        'disable if quaridor v1.9
        If IsNothing(GEN_Defaut.GEN_Info.Categorie) Then GEN_Defaut.GEN_Info.Categorie = ""
        ' Import stays visible in both cases; it is enabled only from control version 2018 on,
        ' with no project category.
        If GEN_Defaut.GEN_Info.Control_version >= 2018 And GEN_Defaut.GEN_Info.Categorie = "" Then
            mnuFileImport.Enabled = True
            mnuFileImport.Visible = True
        Else
            mnuFileImport.Enabled = False
            mnuFileImport.Visible = True
        End If

        ChangeBackColorMain()

        Me.Left = WA_MainLeft
        Me.Top = WA_MainTop
        Me.Width = WA_MainWidth
        Me.Height = WA_MainHeight

        ' The stored value is cast to FormWindowState: 0 Normal, 2 Maximized. Minimized is never
        ' stored when closing.
        Me.WindowState = WA_MainWindowState

        GEN_Defaut.GEN_Info.Main_Width = WA_MainWidth
        GEN_Defaut.GEN_Info.Main_Height = WA_MainHeight

        ' Overwrites the saved size with the size actually applied, after MinimumSize (496x488)
        ' and the window state. Example: a stored width of 300 is recorded as 496.
        GEN_Defaut.GEN_Info.Main_Width = Me.Width
        GEN_Defaut.GEN_Info.Main_Height = Me.Height

        Call GEN_lancement()

        If GEN_Defaut.GEN_Info.NomProjet = Nothing Then
            frmGEN_Home.Show()
        Else
        End If

    End Sub

    Public Sub UpdateMnuList()
        Dim HistFile As String
        Dim iCount As Integer
        ' Reads as (NomProjet = Nothing) = False, which means a project name is set; an empty
        ' string counts as Nothing here.
        If GEN_Defaut.GEN_Info.NomProjet = Nothing = False Then
            'sauvegarde le projet courant comme dernierité projet ouvert
            'Projet en cours
            Dim found As Boolean = False
            Dim ifind As Integer = 0
            Dim itemp As String
            ' Only slots 1 to 4 are searched for the current project.
            For i As Integer = 1 To 4
                ' Option Compare Text makes this comparison ignore case, so paths that differ only
                ' in letter case count as the same project.
                If GEN_Defaut.GEN_Info.NomProjet = GEN_Defaut.GEN_Info.HistoryFile(i) = True Then
                    found = True
                    ifind = i
                End If
            Next
            ' A match is swapped with slot 1, not moved to the front. Example: history A,B,C,D,E,F
            ' with current project C becomes C,B,A,D,E,F.
            If found = True = True And ifind <> 1 Then
                'projet trouvé
                itemp = GEN_Defaut.GEN_Info.HistoryFile(ifind)
                GEN_Defaut.GEN_Info.HistoryFile(ifind) = GEN_Defaut.GEN_Info.HistoryFile(1)
                GEN_Defaut.GEN_Info.HistoryFile(1) = itemp
            Else
                'projet non trouvé
            End If
            ' A project that is not found is pushed in at slot 1 and the slot-6 entry is dropped.
            ' Example: G with A..F gives G,A,B,C,D,E.
            If GEN_Defaut.GEN_Info.NomProjet = GEN_Defaut.GEN_Info.HistoryFile(1) = False Then
                'projet unknown
                For iCount = GEN_Defaut.GEN_Info.NHistory To 2 Step -1
                    GEN_Defaut.GEN_Info.HistoryFile(iCount) = GEN_Defaut.GEN_Info.HistoryFile(iCount - 1)
                Next iCount
                GEN_Defaut.GEN_Info.HistoryFile(1) = GEN_Defaut.GEN_Info.NomProjet
            End If

            For iCount = 1 To 6
                HistFile = "history" & iCount
                SaveSetting(My.Application.Info.Title, "Settings_v8", HistFile, GEN_Defaut.GEN_Info.HistoryFile(iCount))
            Next iCount
        End If

        'Update menu list
        _mnuHistFile_1.Text = GEN_Defaut.GEN_Info.HistoryFile(1)
        _mnuHistFile_2.Text = GEN_Defaut.GEN_Info.HistoryFile(2)
        _mnuHistFile_3.Text = GEN_Defaut.GEN_Info.HistoryFile(3)
        _mnuHistFile_4.Text = GEN_Defaut.GEN_Info.HistoryFile(4)
        _mnuHistFile_5.Text = GEN_Defaut.GEN_Info.HistoryFile(5)
        _mnuHistFile_6.Text = GEN_Defaut.GEN_Info.HistoryFile(6)
    End Sub

    Private Sub frmGEN_Main_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' An acquisition in progress blocks closing.
        If IsDAQRunning() Then eventArgs.Cancel = True : Exit Sub

        ' Sortie_Projet only ever sets Cancel to True, so the flag is reset before each close
        ' attempt.
        GEN_Defaut.Navigation.Cancel = False

        'Control to verify if project should be saved before closing
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Sortie_Projet()
            Cancel = GEN_Defaut.Navigation.Cancel
        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub frmGEN_Main_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim Multiscreen, MainWindowState As Integer, ScreenArray As System.Windows.Forms.Screen(), currentScreen As System.Windows.Forms.Screen, iScreen As Integer

        On Error Resume Next

        'Resaves default directories
        SaveSetting(My.Application.Info.Title, "Settings_v8", "Dir_Cyd", GEN_Defaut.GEN_Info.Dir_Cyd)
        SaveSetting(My.Application.Info.Title, "Settings_v8", "Dir_Ascii", GEN_Defaut.GEN_Info.Dir_Ascii)
        SaveSetting(My.Application.Info.Title, "Settings_v8", "Dir_Report", GEN_Defaut.GEN_Info.Dir_Report)
        SaveSetting(My.Application.Info.Title, "Settings_v8", "DirExport", GEN_Defaut.GEN_Info.DirExport)
        SaveSetting(My.Application.Info.Title, "Settings_v8", "DirExport_Graph", GEN_Defaut.GEN_Info.DirExport_Graph)


        'save history project list into registry
        UpdateMnuList()

        'Saves main window position in registry
        If Me.WindowState <> FormWindowState.Minimized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "MainLeft", Me.Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "MainTop", Me.Top)
        End If
        ' Size is stored only in the normal state, so a maximized or minimized size never replaces
        ' the restore size. Left and Top are stored in every state but minimized, where the window
        ' stands off screen.
        If Me.WindowState <> FormWindowState.Minimized And Me.WindowState <> FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "MainWidth", Me.Width)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "MainHeight", Me.Height)
        End If

        'Saves main window Multiscreen in registry
        ScreenArray = System.Windows.Forms.Screen.AllScreens
        ' The screen index is written only when several screens exist; with one screen the
        ' previous value is kept.
        If ScreenArray.Length > 1 Then
            currentScreen = System.Windows.Forms.Screen.FromControl(Me)
            For iScreen = 0 To ScreenArray.Length - 1
                If ScreenArray(iScreen).DeviceName = currentScreen.DeviceName Then
                    SaveSetting(My.Application.Info.Title, "Settings_v8", "Multiscreen", iScreen.ToString)
                End If
            Next iScreen
        End If

        'Saves main window state in registry
        If Me.WindowState <> FormWindowState.Minimized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "MainWindowState", Me.WindowState)
        End If

    End Sub

    Public Sub mnuDatabase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDatabase.Click
        Dim iCount As Short


        Select Case GEN_Defaut.GEN_Info.Categorie
            Case "DataBase"
                frmDTB_Home.Visible = True
                frmDTB_Home.Activate()
                frmDTB_Home.Actualise_Frames()
            Case Else
                frmDTB_Record.Visible = True
                frmDTB_Record.Activate()
                frmDTB_Record.Actualise_Frames()

        End Select

    End Sub

    Public Sub mnuDisplayGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDisplayGraph.Click
        GEN_Selection_FULL.Select_MnuDisplayGraph()
    End Sub

    Public Sub mnuEditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopy.Click

        EditCopy()
    End Sub

    Public Sub mnuEditCopyWindow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopyWindow.Click
        EditCopyWindow()
    End Sub

    Public Sub mnuEditCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCut.Click
        EditCut()
    End Sub

    Public Sub mnuEditDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditDelete.Click
        EditDelete()
    End Sub

    Public Sub MnuEditInserLigneafter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEditInserLigneafter.Click
        Dim BeforAfter As String

        BeforAfter = "after"
        EditAddLine(BeforAfter)

    End Sub

    Public Sub MnuEditInserLignebefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEditInserLignebefore.Click
        Dim BeforAfter As String

        BeforAfter = "before"
        EditAddLine(BeforAfter)

    End Sub

    Public Sub mnuEditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Click
        EditPaste()
    End Sub

    Public Sub mnuEditSettings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditSettings.Click
        ' The flag is set only while the form's first Load runs, and is cleared before
        ' Actualise_Frames.
        GEN_Defaut.Navigation.Flag_Initialization = True
        frmGEN_Preferences.Show()
        GEN_Defaut.Navigation.Flag_Initialization = False

        frmGEN_Preferences.Actualise_Frames()
    End Sub

    Public Sub mnuEditSupLigne_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditSupLigne.Click
        EditRemoveLine()
    End Sub

    Public Sub mnuEditUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _mnuEditUndo_1.Click, _mnuEditUndo_0.Click
        Dim Index As Short = GetIndex(eventSender)

        EditUndoRedo(Index)
    End Sub

    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Sortie_Projet()
    End Sub

    Public Sub mnuFileImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileImport.Click
        frmGEN_Import_Excel.ShowDialog()
    End Sub

    Public Sub mnuFileNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNew.Click
        FileNew()
    End Sub

    Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
        Open_Projet()
    End Sub

    Public Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click
        Save()
    End Sub

    Public Sub mnuFileSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveAs.Click
        save_As()
    End Sub

    Public Sub mnuFormat_Number_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFormat_Number.Click
        Dim lastFormat As String, sMsg As String, newFormat As String, OldSelection As String, sTitle As String
        Dim flagInvalid As Boolean
        Dim ctrl As DataGridViewTextBoxEditingControl

        sTitle = "format for numbers?"

        sMsg = " ex: 0.000 or 0.00E+00"

        If ActiveMdiChild Is Nothing Then Exit Sub

        ' A cell being edited hands focus back to its grid, so the grid branch below is used.
        If TypeOf ActiveMdiChild.ActiveControl Is DataGridViewTextBoxEditingControl Then
            ctrl = ActiveMdiChild.ActiveControl
            ActiveMdiChild.ActiveControl = ctrl.EditingControlDataGridView
        End If

        If TypeOf ActiveMdiChild.ActiveControl Is DataGridView Then
            Dim frmChild As Object = ActiveMdiChild
            ' Late-bound call; the child form must have Actualise_Format_Grid. Invoke on the UI
            ' thread runs it at once.
            frmChild.Invoke(New InvokeActualise(Sub() frmChild.Actualise_Format_Grid()))

        Else

            If TypeOf ActiveMdiChild.ActiveControl Is TextBox Then ActiveMdiChild.ActiveControl.TabStop = True

            Do

                ' The loop repeats only through Continue Do after an invalid number format. Every
                ' other path leaves through Exit Do.
                flagInvalid = False

                If (TypeOf ActiveMdiChild.ActiveControl Is TextBox Or TypeOf ActiveMdiChild.ActiveControl Is Label) Then
                    ' The format is kept in the control's AccessibleDescription.
                    lastFormat = ActiveMdiChild.ActiveControl.AccessibleDescription
                    OldSelection = ActiveMdiChild.ActiveControl.ToString
                    newFormat = InputBox(sMsg, sTitle, lastFormat)
                    ' Cancel also returns an empty string, so the old format is kept.
                    If newFormat = "" Then newFormat = lastFormat
                    Dim tempDate As String = ""
                    Try
                        tempDate = Format(Today, newFormat)
                    Catch ex As Exception
                        tempDate = "not a date"
                    End Try
                    ' A format that turns today's date into a valid date is accepted as a date
                    ' format. Any other format must pass the number format check.
                    If Not IsDate(tempDate) Then
                        QUARIDOR_Valid_Number_Format(newFormat, sMsg, flagInvalid)
                        If flagInvalid = True Then Continue Do

                    End If

                    ActiveMdiChild.ActiveControl.AccessibleDescription = newFormat
                    Dim frmChild As Object = ActiveMdiChild
                    frmChild.Invoke(New InvokeActualise(Sub() frmChild.Actualise_Format()))
                    frmChild.Invoke(New InvokeActualise(Sub() frmChild.Actualise_Frames()))

                ElseIf (TypeOf ActiveMdiChild.ActiveControl Is AxisProperties) Or (TypeOf ActiveMdiChild.ActiveControl Is ControlBiExpMulti) Then
                    Dim _AxisProperties As AxisProperties, _ControlBiExpMulti As ControlBiExpMulti
                    If (TypeOf ActiveMdiChild.ActiveControl Is AxisProperties) Then
                        _AxisProperties = CType(ActiveMdiChild.ActiveControl, AxisProperties)
                        lastFormat = _AxisProperties.ActiveTextBoxFormat
                    Else
                        _ControlBiExpMulti = CType(ActiveMdiChild.ActiveControl, ControlBiExpMulti)
                        lastFormat = _ControlBiExpMulti.ActiveTextBoxFormat
                    End If

                    ' Controls that report "NotNumber" are left unchanged, with no prompt.
                    If lastFormat = "NotNumber" Then Exit Sub

                    newFormat = InputBox(sMsg, sTitle, lastFormat)
                    If newFormat = "" Then newFormat = lastFormat
                    Dim tempDate As String = Format(Today, newFormat)
                    If Not IsDate(tempDate) Then
                        QUARIDOR_Valid_Number_Format(newFormat, sMsg, flagInvalid)
                        If flagInvalid = True Then Continue Do
                    End If

                    If (TypeOf ActiveMdiChild.ActiveControl Is AxisProperties) Then
                        _AxisProperties = CType(ActiveMdiChild.ActiveControl, AxisProperties)
                        _AxisProperties.ActiveTextBoxFormat = newFormat
                    Else
                        _ControlBiExpMulti = CType(ActiveMdiChild.ActiveControl, ControlBiExpMulti)
                        _ControlBiExpMulti.ActiveTextBoxFormat = newFormat
                    End If

                    Dim frmChild As Object = ActiveMdiChild
                    frmChild.Invoke(New InvokeActualise(Sub() frmChild.Actualise_Format()))
                    frmChild.Invoke(New InvokeActualise(Sub() frmChild.Actualise_Frames()))
                Else
                    MsgBox("You must select a value displayed in a textbox")

                End If

                Exit Do
            Loop While flagInvalid


        End If
    End Sub

    Private Sub mnuHelp_OpenUserManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenUserManualToolStripMenuItem.Click
        Dim sUrl As String

        On Error Resume Next

        sUrl = "http://www.vendor-site.example/?page_id=23"
        System.Diagnostics.Process.Start(sUrl)

    End Sub

    Private Sub mnuHelp_ReportABug_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportABugToolStripMenuItem.Click
        Dim sUrl As String

        On Error Resume Next

        sUrl = "http://www.vendor-site.example/?page_id=945"
        System.Diagnostics.Process.Start(sUrl)

    End Sub

    Private Sub mnuHelp_CheckForUpdates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHelp_CheckForUpdates.Click

        CheckForUpdates()

    End Sub

    Private Sub mnuHelp_AboutQuaridor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutQuaridorToolStripMenuItem.Click

        GEN_Defaut.Navigation.Flag_Initialization = True
        frmGEN_About.Show()
        GEN_Defaut.Navigation.Flag_Initialization = False


    End Sub

    Public Sub mnuHistFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _mnuHistFile_1.Click, _mnuHistFile_2.Click, _mnuHistFile_3.Click, _mnuHistFile_4.Click, _mnuHistFile_5.Click, _mnuHistFile_6.Click
        Dim Index As Short = GetIndex(eventSender)
        Dim Response As Object, ProjectOld As String
        Dim iForm As Form

        On Error GoTo ErrorHandler

        ' An empty history slot does nothing.
        If GEN_Defaut.GEN_Info.HistoryFile(Index) = Nothing Then Exit Sub

        ProjectOld = GEN_Defaut.GEN_Info.HistoryFile(Index)

        ' When the home form is open, there is no project to save, so Modif is cleared.
        For Each iForm In Application.OpenForms
            If iForm.Name = "frmGEN_Home" Then
                GEN_Defaut.Navigation.Modif = False
                Exit For
            End If
        Next iForm

        If GEN_Defaut.Navigation.Modif = True Then

            Dim Informations As Object
            Dim DefaultResponse As Object
            Dim Title As Object

            Informations = "Do you want to save the changes made to the project?"
            DefaultResponse = 35  'yes, no , cancel
            Title = "Save current project?" 'windows title
            Response = MsgBox(Informations, DefaultResponse, Title)

            Select Case Response
                Case MsgBoxResult.Yes
                    Save()
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
            GEN_Defaut.Navigation.Modif = False
        End If

        'Open project
        Dim Info_Old As GEN_Definitions.GEN_Info_Def = GEN_Defaut.GEN_Info
        GEN_Defaut.GEN_Info.NomProjet = ProjectOld
        GEN_Defaut.GEN_Info.NomProjetShort = IO.Path.GetFileName(ProjectOld)
        Ouverture()
        ' A refused file leaves the open project its own name and folder.
        If GEN_Defaut.Navigation.Flag_Stop Then GEN_Defaut.GEN_Info.NomProjet = Info_Old.NomProjet : GEN_Defaut.GEN_Info.NomProjetShort = Info_Old.NomProjetShort : GEN_Defaut.GEN_Info.Dir_Cyd = Info_Old.Dir_Cyd : Exit Sub

        'update Working Directory
        Dim di As New IO.DirectoryInfo(GEN_Defaut.GEN_Info.NomProjet)
        ' The working folder becomes the folder holding the project file. Example: C:\Data\p.cydx
        ' gives C:\Data.
        GEN_Defaut.GEN_Info.Dir_Cyd = di.Parent.FullName

        Exit Sub

ErrorHandler:

    End Sub

    Public Sub mnuNumerical_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNumerical.Click
        GEN_Selection_FULL.Select_MnuNumerical()
    End Sub

    Public Sub mnuOptimization_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOptimization.Click
        GEN_Selection_FULL.Select_MnuOptimization()
    End Sub

    Private Sub tbToolBar_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _tbToolBar_About.Click, _tbToolBar_Copy.Click, _tbToolBar_Cut.Click, _tbToolBar_New.Click, _tbToolBar_Open.Click, _tbToolBar_Print.Click, _tbToolBar_Save.Click, _tbToolBar_Button4.Click, _tbToolBar_Button6.Click, _tbToolBar_Button10.Click, _tbToolBar_Past.Click
        Dim eventSender1 As ToolStripItem = CType(eventSender, ToolStripItem)
        On Error Resume Next
        Select Case eventSender1.Name

            Case "_tbToolBar_New"
                FileNew()

            Case "_tbToolBar_Open"
                Open_Projet()

            Case "_tbToolBar_Save"
                Save()

            Case "_tbToolBar_Print"
                Exit Sub 'Printing disabled

            Case "_tbToolBar_Cut"
                EditCut()

            Case "_tbToolBar_Copy"
                EditCopy()

            Case "_tbToolBar_Paste", "_tbToolBar_Past"
                EditPaste()

            Case "_tbToolBar_About"
                GEN_Defaut.Navigation.Flag_Initialization = True
                frmGEN_About.Show()
                GEN_Defaut.Navigation.Flag_Initialization = False


        End Select


    End Sub

    Private Sub TimerMain_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerMain.Tick
        'Manages AutoSave of current project

        If GEN_Defaut.GEN_Info.Categorie = Nothing Then Exit Sub 'No INfo on project type

        Select Case GEN_Defaut.GEN_Info.SousCategorie
            Case "CentriVinci", "CentriDAQ"
                Exit Sub 'no autosave for those software
            Case Else
                With GEN_Defaut.GEN_Info
                    ' Elapsed time is vb.Timer minus the last save stamp. The stamp is shifted
                    ' below when needed so this difference stays positive across midnight.
                    If vb.Timer - .AutoSaveLastSave > .AutoSaveInterval_SI Then 'No save yet, launch AutoSave
                        Cursor.Current = Cursors.WaitCursor
                        sbStatusBar.Items(0).Text = "AutoSaving..."
                        System.Windows.Forms.Application.DoEvents()
                        GEN_OpenSave.GENSave_AutoSave()
                        .AutoSaveLastSave = vb.Timer
                        ' vb.Timer counts seconds since midnight and restarts at 0. When the next
                        ' due time would pass midnight, the stored time is shifted back by a day
                        ' so the subtraction above still gives the elapsed time. Example: a save
                        ' at Timer 86300 with an interval of 500 gives 86800, so 86300 is stored
                        ' as -100; at 00:05:00 (Timer 300) the elapsed time is still 400.
                        If .AutoSaveLastSave + .AutoSaveInterval_SI > 86399 Then .AutoSaveLastSave = .AutoSaveLastSave - 86400
                        Cursor.Current = Cursors.Default
                        sbStatusBar.Items(0).Text = vbNullString
                    End If
                End With

        End Select

    End Sub

    Private Sub CpyWindowToClpbrd(ByRef frm As Form)
        'General function used to copy a window
        Dim sx, sy As Integer
        Dim hDCSource As IntPtr
        Dim hDCDest As IntPtr
        Dim hMemoryBitmap As IntPtr
        Dim clientRect As Rectangle
        Dim bm As Bitmap
        Dim g As Graphics, g2 As Graphics
        Dim GraphXY As Graphics

        ' sx is half the width difference between the window and its client area, which is the
        ' side border. sy is the whole height difference minus one side border, which is the title
        ' bar plus the top border. Example: Width 816 with client width 800 gives sx = 8; Height
        ' 600 with client height 561 gives sy = 39 - 8 = 31.
        sx = Math.Abs(frm.Width - frm.ClientRectangle.Width) / 2
        sy = Math.Abs(frm.Height - frm.ClientRectangle.Height) - sx
        GraphXY = frm.CreateGraphics
        bm = New Bitmap(frm.Width, frm.Height, GraphXY)
        g2 = Graphics.FromImage(bm)
        hDCDest = g2.GetHdc
        hDCSource = GraphXY.GetHdc
        ' The negative source offsets move the origin from the client corner back to the window's
        ' outer corner, so a bitmap of frm.Width by frm.Height lines up with the whole window.
        ' SRCCOPY copies the pixels unchanged.
        BitBlt(hDCDest, 0, 0, CInt(frm.Width), CInt(frm.Height), hDCSource, -sx, -sy, SRCCOPY)
        ' Both device contexts are released before the bitmap is used, because a Graphics object
        ' cannot be drawn on while its HDC is held.
        GraphXY.ReleaseHdc(hDCSource)
        g2.ReleaseHdc(hDCDest)

        System.Windows.Forms.Clipboard.Clear()
        System.Windows.Forms.Clipboard.SetImage(bm)

    End Sub

    Public Sub EditAddLine(ByRef BeforAfter As String)

        Dim grid As System.Windows.Forms.DataGridView
        Dim iColCurrentCell As Integer, iRowCurrentCell As Integer, iRowLastCell As Integer, iRowInsert As Integer

        If ActiveMdiChild Is Nothing Then Exit Sub
        If TypeOf ActiveMdiChild.ActiveControl Is System.Windows.Forms.DataGridView Then
            grid = CType(ActiveMdiChild.ActiveControl, System.Windows.Forms.DataGridView)
            ' Rows can only be inserted next to whole selected rows. A column selection is
            ' cleared, and no row selection does nothing.
            If grid.SelectedColumns.Count > 0 Then
                grid.ClearSelection()
                MsgBox("Please select a row")
                Exit Sub
            ElseIf grid.SelectedRows.Count = 0 Then
                Exit Sub
            End If

            iColCurrentCell = grid.Rows.Count
            iRowCurrentCell = grid.SelectedRows.Cast(Of DataGridViewRow).Min(Function(r) r.Index)
            ' The selected rows are taken as a block that starts at the first selected row (the
            ' current cell may lie elsewhere, or be none). Example: row 3 with 2 rows selected
            ' inserts at 5 for "after" and at 3 for "before".
            iRowLastCell = (iRowCurrentCell + grid.SelectedRows.Count) - 1

            If (grid.AreAllCellsSelected(False)) Then
                grid.ClearSelection()
                Exit Sub
            End If

            'calculates the index of the inserted row
            If BeforAfter = "after" Then iRowInsert = iRowLastCell + 1
            If BeforAfter = "before" Then iRowInsert = iRowCurrentCell

            'inserts row
            If grid.DataSource Is Nothing Then
                grid.Rows.Insert(iRowInsert)
            Else
                ' For a bound grid, the new row goes into the DataTable at the same position
                ' instead of into the grid.
                Dim dt As DataTable = CType(grid.DataSource, DataTable)
                Dim row As DataRow = dt.NewRow()
                dt.Rows.InsertAt(row, iRowInsert)
            End If


            'renumber all rows
            grid.ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            ' Headers are auto-sized only for displayed rows while every header value changes, and
            ' full auto sizing is restored after the renumbering.
            grid.RowHeadersWidthSizeMode = Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
            grid.SelectionMode = Windows.Forms.DataGridViewSelectionMode.CellSelect

            'Renumber rows
            For iRowRenumber As Integer = 0 To grid.Rows.Count - 1
                grid.Rows(iRowRenumber).HeaderCell.Value = (iRowRenumber + 1).ToString
            Next iRowRenumber

            grid.ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            grid.RowHeadersWidthSizeMode = Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
            grid.SelectionMode = Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect

        End If

    End Sub

    Public Sub EditCopy()

        On Error Resume Next
        If TypeOf ActiveMdiChild.ActiveControl Is System.Windows.Forms.DataGridView Then
            Dim grid1 As System.Windows.Forms.DataGridView
            grid1 = CType(ActiveMdiChild.ActiveControl, System.Windows.Forms.DataGridView)
            ' With no selection, GetClipboardContent gives nothing, and the failing call is
            ' skipped.
            Clipboard.SetDataObject(grid1.GetClipboardContent)

        ElseIf TypeOf ActiveMdiChild.ActiveControl Is System.Windows.Forms.NumericUpDown Then
            Dim ctrl3 As System.Windows.Forms.NumericUpDown = CType(ActiveMdiChild.ActiveControl, System.Windows.Forms.NumericUpDown)
            Clipboard.SetText(ctrl3.Value.ToString)


        ElseIf TypeOf ActiveMdiChild.ActiveControl Is System.Windows.Forms.TextBox Then
            Dim ctrl2 As System.Windows.Forms.TextBox = CType(ActiveMdiChild.ActiveControl, System.Windows.Forms.TextBox)
            ' SetText rejects an empty string. With nothing selected the clipboard is left as it
            ' was.
            My.Computer.Clipboard.SetText(ctrl2.SelectedText)

        Else
            MsgBox("impossible to copy")
        End If

    End Sub

    Private Sub EditCopyWindow()

        Dim frmObj As Form

        On Error Resume Next

        frmObj = ActiveMdiChild
        CpyWindowToClpbrd(frmObj)

    End Sub

    Public Sub EditCut()
        On Error Resume Next
        If TypeOf ActiveMdiChild.ActiveControl Is System.Windows.Forms.DataGridView Then
            Dim grid1 As System.Windows.Forms.DataGridView
            grid1 = CType(ActiveMdiChild.ActiveControl, System.Windows.Forms.DataGridView)
            Clipboard.SetDataObject(grid1.GetClipboardContent)

            For Each Cell As DataGridViewCell In grid1.SelectedCells
                Cell.Value = Nothing
            Next Cell

        ElseIf TypeOf ActiveMdiChild.ActiveControl Is System.Windows.Forms.NumericUpDown Then
            Dim ctrl3 As System.Windows.Forms.NumericUpDown = CType(ActiveMdiChild.ActiveControl, System.Windows.Forms.NumericUpDown)
            Clipboard.SetText(ctrl3.Value.ToString)
            ' Nothing becomes 0 for Decimal. If 0 is outside Minimum..Maximum the assignment fails
            ' and is skipped.
            ctrl3.Value = Nothing

        ElseIf TypeOf ActiveMdiChild.ActiveControl Is System.Windows.Forms.TextBox Then
            Dim ctrl2 As System.Windows.Forms.TextBox = CType(ActiveMdiChild.ActiveControl, System.Windows.Forms.TextBox)
            My.Computer.Clipboard.SetText(ctrl2.SelectedText)
            ctrl2.SelectedText = Nothing
        Else
            MsgBox("impossible to cut")
        End If

    End Sub

    Public Sub EditPaste()
        Dim arrColsep() As String
        Dim iLine As Integer, iColCurrentCell As Integer, iRowCurrentCell As Integer, iLastCol As Integer, iLastRow As Integer, i As Integer, iCol As Integer
        Dim flagRenameColHeader As Boolean, flagRenameRowsHeader As Boolean, DifColNumber As Integer, DifRowNumber As Integer
        Dim strTemp As String, flagNotUndefValue As Boolean
        Dim strText As String
        Dim dbConnect As OleDbConnection
        Dim aGrid As System.Windows.Forms.DataGridView
        Dim ctrl2 As System.Windows.Forms.TextBox
        Dim ctrl3 As System.Windows.Forms.NumericUpDown

        If ActiveMdiChild Is Nothing Then Exit Sub
        On Error GoTo label_Exit




        ' DataGridViewTextBoxEditingControl derives from TextBox, so it must be excluded here.
        ' Without that, a paste into a cell being edited would only insert text into that cell and
        ' never reach the grid paste below.
        If TypeOf ActiveMdiChild.ActiveControl Is TextBox And Not TypeOf ActiveMdiChild.ActiveControl Is DataGridViewTextBoxEditingControl Then
            ctrl2 = CType(ActiveMdiChild.ActiveControl, TextBox)
            ctrl2.SelectedText = My.Computer.Clipboard.GetText
            Exit Sub


        ElseIf TypeOf ActiveMdiChild.ActiveControl Is NumericUpDown Then
            ctrl3 = CType(ActiveMdiChild.ActiveControl, NumericUpDown)
            If loIsNumeric(Clipboard.GetText) Then
                ctrl3.Value = CDbl(Clipboard.GetText)
            End If
            Exit Sub


        ElseIf TypeOf ActiveMdiChild.ActiveControl Is DataGridView Or TypeOf ActiveMdiChild.ActiveControl Is DataGridViewTextBoxEditingControl Then
            Dim bAlimLoad As DataTable
            ' The grid's data is first copied into a new table, and the grid is only rebound after
            ' the whole paste has succeeded. An error before the rebinding leaves the grid as it
            ' was.
            Dim bFlagNewTable As Boolean, str_BDDLoad As String

            bAlimLoad = New DataTable
            bFlagNewTable = True
            str_BDDLoad = "DataSource"
            iLastCol = 0
            iLastRow = 0

            ActiveMdiChild.ActiveControl.Cursor = Cursors.WaitCursor
            Cursor.Current = Cursors.WaitCursor

            If TypeOf ActiveMdiChild.ActiveControl Is DataGridView Then
                aGrid = CType(ActiveMdiChild.ActiveControl, DataGridView)
            Else
                Dim _DataGridViewTextBoxEditingControl As DataGridViewTextBoxEditingControl = CType(ActiveMdiChild.ActiveControl, DataGridViewTextBoxEditingControl)
                aGrid = _DataGridViewTextBoxEditingControl.EditingControlDataGridView
            End If

            iColCurrentCell = aGrid.CurrentCell.ColumnIndex
            iRowCurrentCell = aGrid.CurrentCell.RowIndex

            'Copy to table bAlimLoad
            bAlimLoad.BeginLoadData()

            'Copy column names table bAlimLoad
            For Each col As DataGridViewColumn In aGrid.Columns
                ' DataColumn(name) creates a String column, so after the paste the grid is bound
                ' to text columns. Two columns with the same header text raise an error here,
                ' which jumps to label_Exit before the grid is touched.
                Dim newColumnN As System.Data.DataColumn = New DataColumn(col.HeaderCell.Value)
                bAlimLoad.Columns.Add(newColumnN)
            Next

            'Copy rows of table bAlimLoad
            For i = 0 To aGrid.Rows.Count - 1
                Dim row As DataRow = bAlimLoad.Rows.Add()
                For Each col As DataGridViewColumn In aGrid.Columns
                    row(col.Index) = aGrid(col.Index, i).Value
                Next
            Next i

            'Insert data into gris (without creating a table)
            iLine = iRowCurrentCell

            ' Every line break splits a row, and empty entries are dropped. A CRLF therefore gives
            ' one row, and blank lines in the clipboard add no empty rows.
            Dim rows() As String = Clipboard.GetText().Split(New String() {vbLf, vbCr, vbCrLf}, StringSplitOptions.RemoveEmptyEntries)

            For Each rowStr As String In rows
                arrColsep = rowStr.Split(vbTab)
                'Add column
                If iColCurrentCell + arrColsep.Length > bAlimLoad.Columns.Count Then 'next Index Null
                    ' Missing columns are added and named by their new position. Example: a
                    ' 3-column grid, current column 1 and a 4-value line give 1 + 4 - 3 = 2 new
                    ' columns, named "4" and "5".
                    DifColNumber = iColCurrentCell + arrColsep.Length - bAlimLoad.Columns.Count
                    For i = 1 To DifColNumber
                        bAlimLoad.Columns.Add((bAlimLoad.Columns.Count + 1).ToString())
                    Next i
                End If
                'Add row
                If iLine > bAlimLoad.Rows.Count - 1 Then 'nextRow Null
                    ' One row is added per clipboard line, which is enough because iLine moves
                    ' down by exactly one row per line.
                    bAlimLoad.Rows.Add()
                End If

                iCol = iColCurrentCell
                For Each it As String In rowStr.Split(vbTab)
                    bAlimLoad.Rows(iLine)(iCol) = it
                    iCol += 1
                Next
                iLine += 1
            Next

            'update index of the last cell pasted and paste bAlimLoad in DataGrid
            iLastCol = iCol - 1
            iLastRow = iLine - 1

            bAlimLoad.EndLoadData()

            With aGrid
                .ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .RowHeadersWidthSizeMode = Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
                .SelectionMode = Windows.Forms.DataGridViewSelectionMode.CellSelect
                If str_BDDLoad = "DataSource" Then
                    ' An unbound grid has its own rows and columns cleared, and a bound grid is
                    ' unbound first. Either way the grid ends bound to bAlimLoad.
                    If .DataSource Is Nothing Then
                        .Rows.Clear()
                        .Columns.Clear()
                    Else
                        .DataSource = Nothing
                    End If
                    .DataSource = bAlimLoad
                Else
                    .Rows.Clear()
                    For Each row As DataRow In bAlimLoad.Rows
                        .Rows.Add(row.ItemArray)
                    Next
                End If

                'Add rows index into table
                For iLine = 0 To aGrid.Rows.Count - 1
                    .Rows(iLine).HeaderCell.Value = (iLine + 1).ToString
                Next iLine

                'Deactivate sorting function in tables
                For Each col As DataGridViewColumn In aGrid.Columns
                    ' ColumnHeaderSelect is refused while any column has Automatic sort mode, so
                    ' every column is made NotSortable before the selection mode is set back
                    ' below.
                    col.SortMode = DataGridViewColumnSortMode.NotSortable
                Next

                'Define the new current cell
                .CurrentCell = .Item(iColCurrentCell, iRowCurrentCell)

                'selection of pasted cells
                For iCol = iColCurrentCell To iLastCol
                    For iLine = iRowCurrentCell To iLastRow
                        .Item(iCol, iLine).Selected = True
                    Next iLine
                Next iCol

                .ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
                .RowHeadersWidthSizeMode = Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
                ' The grid is always left in ColumnHeaderSelect mode, whatever mode it had before
                ' the paste.
                .SelectionMode = Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect

                Select Case ActiveMdiChild.Name

                    Case "frmPERM_DataPoints_SS"
                        Call frmPERM_DataPoints_SS.Validate_Renamed()

                    Case "frmTPF_Exper_BlocTimes"
                        Call frmTPF_Exper_BlocTimes.Validate_Renamed()

                End Select
            End With

            ' Runs after the grid is rebound, with the first and last pasted rows and the first
            ' pasted column.
            GEN_Fonctions.UpdateAsciiLoad(aGrid, iRowCurrentCell, iLastRow, iColCurrentCell)

            ActiveMdiChild.ActiveControl.Cursor = Cursors.Default
            Cursor.Current = Cursors.Default

        End If


        Exit Sub

label_Exit:

        ' Restores the cursors on any error after the wait cursor was set.
        ActiveMdiChild.ActiveControl.Cursor = Cursors.Default
        Cursor.Current = Cursors.Default

    End Sub

    Public Sub EditDelete()

        Dim grid As DataGridView

        If ActiveMdiChild Is Nothing Then Exit Sub
        If typeof ActiveMdiChild.ActiveControl is DataGridView then
            grid = CType(ActiveMdiChild.ActiveControl, DataGridView)
            For Each Cell As DataGridViewCell In grid.SelectedCells
                Cell.Value = Nothing
            Next Cell
        End If


    End Sub

    Public Sub EditRemoveLine()

        Dim grid As DataGridView, responseMessage As String
        Dim FlagRenumberRows As Boolean, FlagRenumberColumns As Boolean

        If ActiveMdiChild Is Nothing Then Exit Sub
        If typeof ActiveMdiChild.ActiveControl Is DataGridView Then
            grid = CType(ActiveMdiChild.ActiveControl, DataGridView)
            FlagRenumberRows = False
            FlagRenumberColumns = False

            ' When every cell is selected, the selection is cleared and nothing is removed.
            If (grid.AreAllCellsSelected(False)) Then
                grid.ClearSelection()
                Exit Sub
            End If


            'Delete Selected Rows
            For Each Row As DataGridViewRow In grid.SelectedRows
                ' SelectedRows builds its own collection, so removing rows inside the loop does
                ' not upset the iteration.
                If grid.DataSource Is Nothing Then
                    grid.Rows.Remove(Row)
                Else
                    ' A grid bound after a paste loses the line from its DataTable, as EditAddLine
                    ' inserts there (Mono's Rows.Remove misses the table).
                    CType(grid.DataSource, DataTable).Rows.RemoveAt(Row.Index)
                End If
                FlagRenumberRows = True
            Next Row


            ' Any selected column clears the selection and ends the method before renumbering.
            For Each Column As DataGridViewColumn In grid.SelectedColumns
                grid.ClearSelection()
                Exit Sub
            Next Column

            grid.ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            grid.RowHeadersWidthSizeMode = Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
            grid.SelectionMode = Windows.Forms.DataGridViewSelectionMode.CellSelect

            If FlagRenumberRows = True Then
                For iRow As Integer = 0 To grid.Rows.Count - 1
                    grid.Rows(iRow).HeaderCell.Value = (iRow + 1).ToString
                Next iRow
            End If

            If FlagRenumberColumns = True Then
                For iCol As Integer = 0 To grid.Columns.Count - 1
                    grid.Columns(iCol).HeaderCell.Value = (iCol + 1).ToString
                Next iCol
            End If

            grid.ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            grid.RowHeadersWidthSizeMode = Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
            grid.SelectionMode = Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect

        End If

    End Sub

    Private Sub EditUndoRedo(ByRef Index As Short)
        'Index=0 Redo
        'Index=1 Undo

        On Error GoTo ErrorHandler

        ' Gives 25 for redo and 26 for undo, the same values as the Ctrl+Y and Ctrl+Z codes in
        ' KeyPress_Hack.
        Dim Nummodule As Short = 25 + Index

        Select Case ActiveMdiChild.Name

            Case "frmGEN_EditPoints", "frmGEN_Interpol_Table", "frmGEN_Graph_EditPoints"

                If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then frmGEN_EditPoints.Stack_ReadWrite("Read", Nummodule)

            Case "frmTPF_Interpol_Optim", "frmGEN_Graph_XY"

                'Edit graph first
                If ActiveMdiChild.Name = "frmTPF_Interpol_Optim" Then
                    Dim _frmTPF_Interpol_Optim As frmTPF_Interpol_Optim
                    _frmTPF_Interpol_Optim = CType(ActiveMdiChild, frmTPF_Interpol_Optim)
                    _frmTPF_Interpol_Optim.Stack_ReadWrite("Read", Nummodule)

                ElseIf GEN_Defaut.Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) Then
                    Dim _frmGEN_Graph_XY As frmGEN_Graph_XY

                    _frmGEN_Graph_XY = CType(ActiveMdiChild, frmGEN_Graph_XY)
                    If GEN_Defaut.Navigation.Flag_Move_Pts_Graph_XY(_frmGEN_Graph_XY.frmIndex) = "active" Then

                        ' Graph indexes 1 and 51 use the first optimisation form; 4 and 54 use the
                        ' second. Any other index does nothing.
                        Select Case _frmGEN_Graph_XY.frmIndex
                            Case 1, 51
                                TPF_Defaut.frmVAR_Interpol_Optim(1).Stack_ReadWrite("Read", Nummodule)
                            Case 4, 54
                                TPF_Defaut.frmVAR_Interpol_Optim(2).Stack_ReadWrite("Read", Nummodule)
                        End Select

                    End If

                End If

        End Select

        Exit Sub

ErrorHandler:

    End Sub

    Public Sub EnableTimerMain()

        ' The timer is switched off first, so every early exit below leaves autosave off.
        TimerMain.Enabled = False

        If GEN_Defaut.GEN_Info.Categorie = Nothing Then Exit Sub 'No info on project type
        If Not GEN_Defaut.GEN_Info.AutoSaveFlag Then Exit Sub 'no activated

        Select Case GEN_Defaut.GEN_Info.SousCategorie
            Case "CentriVinci", "CentriDAQ"
                'no autosave for those software
            Case Else
                'AutoSave Activated
                With GEN_Defaut.GEN_Info
                    If .AutoSaveInterval_SI >= 0.01 Then
                        With TimerMain
                            .Enabled = True
                            ' Overrides the 1000 ms designer interval, so the check runs once a
                            ' minute.
                            .Interval = 60000 '60000 => verification every minute
                        End With
                    End If
                End With

        End Select
    End Sub

    Private Function IsDAQRunning() As Boolean
        On Error GoTo ErrorHandler

        Dim Response As Object
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_DAQ_HOME) Or GEN_Defaut.Navigation.Feuille_Visible(102) Or GEN_Defaut.Navigation.Feuille_Visible(107) Then
            If DAQ_Misc.DAQ.Record_Record Then
                MsgBox("Please, end data acquisition first", 0)
                Return True
            End If
        Else
            Return False
        End If

        ' Returns True only when one of those forms is visible and recording is on. Every other
        ' path, including errors, returns False.
        Exit Function

ErrorHandler:

        Return False

    End Function

    Private Sub FileNew()

        Dim Response As Object
        Dim Informations As Object
        Dim DefaultResponse As Object
        Dim Title As Object
        Dim Flag_Closed As Boolean

        On Error Resume Next

        If GEN_Defaut.Navigation.Modif = False Then
            'En-tete bloc bouton sauvegarde
            Div_Efface()
            GEN_Defaut.Navigation.Flag_Initialization = True
            frmGEN_Home.Show()
            frmGEN_Home.Visible = True
            GEN_Defaut.Navigation.Flag_Initialization = False
        Else
            ' The acquisition check runs only when there are unsaved changes.
            If IsDAQRunning() Then Exit Sub
            Informations = "Do you want to save changes to the current project?"
            DefaultResponse = 35
            Title = "Open a new project?"
            Response = MsgBox(Informations, DefaultResponse, Title)

            Select Case Response
                Case MsgBoxResult.Yes
                    Call Save()
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
            GEN_Defaut.Navigation.Modif = False
            Div_Efface()
            GEN_Defaut.Navigation.Flag_Initialization = True
            frmGEN_Home.Show()
            frmGEN_Home.Visible = True
            GEN_Defaut.Navigation.Flag_Initialization = False
        End If
        ' Every new project starts with autosave off.
        TimerMain.Enabled = False
    End Sub

    Private Sub FilePrint()
        On Error Resume Next

        GEN_Defaut.GEN_Info.Graph_PrintPreview = True
        ' Tag "G3" exports graph 3; a Tag containing "E" opens the point editor.
        If InStr(mnuFilePrint.Tag, "G", vbTextCompare) > 0 Then GEN_Defaut.frmVAR_Graph_XY(CInt(Mid(mnuFilePrint.Tag, 2))).Graph_Export()
        If InStr(mnuFilePrint.Tag, "E", vbTextCompare) > 0 Then GEN_Gestion_Graphs.GEN_Lance_Graph_EditPoints()
        GEN_Defaut.GEN_Info.Graph_PrintPreview = False
        GEN_Defaut.Navigation.Flag_KeyShift = 0
    End Sub

    ''' <summary>
    ''' The codes are Ctrl+letter control characters that match the menu shortcuts: 14 Ctrl+N, 15
    ''' Ctrl+O, 17 Ctrl+Q, 19 Ctrl+S, 23 Ctrl+W, 25 Ctrl+Y, 26 Ctrl+Z, 9 Ctrl+I. Code 9 is also the
    ''' Tab key.
    ''' </summary>
    Public Sub KeyPress_Hack(ByRef KeyAscii As Short)
        Select Case KeyAscii
            Case 14
                FileNew()
            Case 15
                Open_Projet()
            Case 16 'print ctrl-p
            Case 17
                Sortie_Projet()
            Case 19
                If Not GEN_Defaut.GEN_Info.IsReadOnly Then Save()
            Case 23
                EditCopyWindow()
            Case 25
                EditUndoRedo(0)
            Case 26
                EditUndoRedo(1)
            Case 9
                If mnuFileImport.Enabled Then frmGEN_Import_Excel.Show()
            Case 10 ' "ctrl-J"
            Case 11 ' "ctrl-K"
            Case 12 ' "ctrl-L"
            Case 13 ' "ctrl-M"
            Case 18 ' "ctrl-R"
            Case 24 ' "ctrl-X"
        End Select

    End Sub

    Public Sub Open_Projet()
        Dim bTrouve As Boolean, Response As Object
        Dim Informations As Object
        Dim DefaultResponse As Object
        Dim Title As Object
        Dim iForm As Form

        On Error GoTo ErrorHandler
        GEN_Defaut.Navigation.Flag_ErrMessageDone = False
        bTrouve = False

        For Each iForm In Application.OpenForms
            If iForm.Name = "frmGEN_Home" Then
                GEN_Defaut.Navigation.Modif = False
                Exit For
            End If
        Next iForm

        If GEN_Defaut.Navigation.Modif = True Then
            If IsDAQRunning() Then Exit Sub
            Informations = "Do you want to save the changes you made to the project?"
            DefaultResponse = 35
            Title = "Open a new project?"
            Response = MsgBox(Informations, DefaultResponse, Title)

            Select Case Response
                Case MsgBoxResult.Yes
                    Save()
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
            GEN_Defaut.Navigation.Modif = False
        End If

        Dim Info_Old As GEN_Definitions.GEN_Info_Def = GEN_Defaut.GEN_Info
        DialogOpenSave(bTrouve, "open_quaridor")
        If bTrouve = True Then
            Ouverture()
            ' A refused file leaves the open project its own name and folder.
            If GEN_Defaut.Navigation.Flag_Stop Then GEN_Defaut.GEN_Info.NomProjet = Info_Old.NomProjet : GEN_Defaut.GEN_Info.NomProjetShort = Info_Old.NomProjetShort : GEN_Defaut.GEN_Info.Dir_Cyd = Info_Old.Dir_Cyd
        End If
        GEN_Defaut.Navigation.Flag_ErrMessageDone = False
        Exit Sub

ErrorHandler:

        GEN_Defaut.Navigation.Flag_ErrMessageDone = False

    End Sub

    Public Sub Save()
        If GEN_Defaut.GEN_Info.IsReadOnly Then Exit Sub

        GEN_Defaut.Navigation.Flag_ErrMessageDone = False

        ' Comparing with Nothing also matches an empty string.
        If GEN_Defaut.GEN_Info.Categorie = Nothing Then MsgBox(" you must select a module before saving the project", 0) : Exit Sub

        sbStatusBar.Items(0).Text = "Saving file..."

        Application.DoEvents()

        ' A project with no file name goes through Save As.
        If GEN_Defaut.GEN_Info.NomProjet = Nothing Or GEN_Defaut.GEN_Info.NomProjet = "" Then
            save_As()
        Else
            Select_Save()
        End If

        sbStatusBar.Items(0).Text = ""
        Application.DoEvents()

        GEN_Defaut.Navigation.Flag_ErrMessageDone = False
    End Sub

    Public Sub save_As()
        Dim bTrouve As Boolean, Response As Object
        Dim Informations As Object, DefaultResponse As Object, Title As Object
        Dim saveoldproject As Boolean

        If GEN_Defaut.GEN_Info.IsReadOnly Then Exit Sub

        On Error GoTo ErrorHandler

        GEN_Defaut.Navigation.Flag_ErrMessageDone = False

        If GEN_Defaut.GEN_Info.Categorie = Nothing Then Exit Sub

        ' DataBase projects are saved in place, with no file dialog.
        If GEN_Defaut.GEN_Info.Categorie = "DataBase" Then
            Select_Save()
            Exit Sub
        End If

        If GEN_Defaut.GEN_Info.NomProjet = Nothing Then

        Else
            ' SaveAs_SaveOldProject defaults to True, so modified projects are offered a save
            ' under their old name first.
            saveoldproject = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "SaveAs_SaveOldProject", True))
            If GEN_Defaut.Navigation.Modif = True And saveoldproject = True Then

                Informations = "The existing project " & GEN_Defaut.GEN_Info.NomProjetShort & " has been modified, do you want to save changes?"
                Informations = Informations + vbCrLf
                Informations = Informations + "(this warining can be disabled in Preferences)"
                DefaultResponse = 35
                Title = "Exit "
                Response = MsgBox(Informations, DefaultResponse, Title)

                Select Case Response
                    Case MsgBoxResult.Yes
                        Save()
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select
                GEN_Defaut.Navigation.Modif = False
            End If
        End If

        DialogOpenSave(bTrouve, "save_quaridor")

        If Not bTrouve Then
            Exit Sub
        End If

        ' Flag_SaveAs is True only while Select_Save runs.
        GEN_Defaut.Navigation.Flag_SaveAs = True
        Select_Save()
        GEN_Defaut.Navigation.Flag_SaveAs = False

        GEN_Defaut.Navigation.Flag_ErrMessageDone = False

        Exit Sub

ErrorHandler:
        If Err.Number <> 32755 Then
            Select Case Err.Number
                Case 53
                    MsgBox("Impossible to open the file: " & dlgCommonDialogOpen.FileName)
                Case 13
                    MsgBox("file format not compatible ")
                Case Else
                    MsgBox("problem for opening the file " & dlgCommonDialogOpen.FileName)
            End Select
        End If
        GEN_Defaut.Navigation.Flag_ErrMessageDone = False

    End Sub

    Public Sub Sortie_Projet()
        Dim Response As Object
        Dim Informations As Object
        Dim DefaultResponse As Object
        Dim Title As Object

        On Error GoTo ErrorHandler

        GEN_Defaut.Navigation.Flag_exit = True

        'Disable for this project, since graph is saved inproject
        If GEN_Defaut.GEN_Info.Categorie = "Two Phase Flow" Then
            If GEN_Defaut.Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) Then
                ' Calls the optimisation form's closing handler directly, so that form sets
                ' ExitType.
                frmTPF_Optim_Home.frmTPF_Optim_Home_FormClosing(Nothing, New FormClosingEventArgs(Windows.Forms.CloseReason.UserClosing, False))
                If TPF_Defaut.TPF_Optim.ExitType = "Cancel" Then
                    ' FormClosing reads Navigation.Cancel to cancel the close.
                    GEN_Defaut.Navigation.Cancel = True
                    TPF_Defaut.TPF_Optim.ExitType = ""
                    Exit Sub
                ElseIf TPF_Defaut.TPF_Optim.ExitType = "NoSave" Then
                    'do nothing
                Else
                    Save()
                    GEN_Defaut.Navigation.Modif = False
                    GEN_CleanUp_Project()   'need to open end test to close project
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If


        If GEN_Defaut.Navigation.Modif = True Then
            Informations = "do you want to save the changes you made to the project?"
            DefaultResponse = 35
            Title = "Exit "
            Response = MsgBox(Informations, DefaultResponse, Title)

            Select Case Response
                Case MsgBoxResult.Yes
                    Save()
                Case MsgBoxResult.Cancel
                    GEN_Defaut.Navigation.Cancel = True
                    Exit Sub
            End Select

            GEN_Defaut.Navigation.Modif = False
        End If

        GEN_CleanUp_Project()

        Application.Exit()


        Exit Sub

ErrorHandler:

        If Err.Number <> 32755 Then

            GEN_Defaut.Navigation.Cancel = True

        End If

    End Sub

    Public Sub holdMenuClicked(ByVal sender As Object)

        Dim mnu As System.Windows.Forms.ToolStripMenuItem

        On Error Resume Next

        mnu = CType(sender, ToolStripMenuItem)

        ' The text must match the menu text exactly, including the "&" marker; case is ignored
        ' under Option Compare Text.
        Select Case mnu.Text

            Case "&Cut"
                EditCut()

            Case "&Copy"
                EditCopy()

            Case "&Paste"
                EditPaste()

            Case "&Del"
                EditDelete()

            Case "&Insert a line before"
                EditAddLine("before")

            Case "&Insert a line after"
                EditAddLine("after")

            Case "&Remove line(s)"
                EditRemoveLine()

            Case "&Undo all moves"
                MovePoints_Save_To_Edit()

            Case "&Undo red moves"
                Select Case GEN_Definitions.Indice
                    Case 4
                        GEN_Definitions.Indice = 3
                End Select
                MovePoints_Save_To_Edit()


            Case "&Undo blue moves"
                Select Case GEN_Definitions.Indice
                    Case 4
                        GEN_Definitions.Indice = 2
                End Select
                MovePoints_Save_To_Edit()

            Case "&Simulation to data points"

            Case "&Tables"
                GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).Table_Visible = True
                GEN_Efface_Table()
                GEN_Selection_FULL.Select_Lance_Graph_XY()
                GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).Table_Visible = False

            Case "&Full window"

            Case "&Auto scale"

        End Select

    End Sub

    Private Sub frmGEN_Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Repaints the whole form on each resize so the centred background image is redrawn.
        Me.Refresh()

    End Sub

    Public Sub CheckForUpdates()
        'See https://msdn.microsoft.com/en-us/library/system.net.webrequest(v=vs.110).aspx

        On Error GoTo ErrorHandler

        sbStatusBar.Items(0).Text = "Cheking for updates..."
        Application.DoEvents()

        Dim clsRequest As System.Net.HttpWebRequest = System.Net.WebRequest.Create("http://www.vendor-site.example/clients/quaridor_userserver1/QUARIDORLatestVersion.txt")
        ' DownloadUrl is assigned after the request is created. An error in Create reaches the
        ' handler with DownloadUrl still empty.
        Dim DownloadUrl As String = "http://www.vendor-site.example/clients/quaridor_userserver1/index.html"

        Dim clsResponse As System.Net.HttpWebResponse = clsRequest.GetResponse
        'a stream reader is used to get the text from the system.io.stream

        Dim vsStreamRead As New System.IO.StreamReader(clsResponse.GetResponseStream)

        Dim remoteVersion As string = vsStreamRead.ReadToEnd()

        Dim localversion As string = Application.ProductVersion
        Dim vlocalversion as Object = New Version(localversion)
        Dim vremoteversion as Object = New Version(remoteVersion)

        ' Version compares each part as a number, so a minor part of 10 ranks above 9. Equal or
        ' newer local versions count as up to date.
        If vlocalversion.CompareTo(vremoteversion) >= 0 Then
            MsgBox("You are running the latest version of QUARIDOR")
            ' The check date is stored only after a successful check, so a failed check is tried
            ' again at the next start.
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CheckNewVersion_Date", Date.Today)
        Else
            DialogResult = MsgBox("A new version of QUARIDOR is available." & vbCrLf _
            & "QUARIDOR version " & remoteVersion.ToString() & vbCrLf _
            & "You are running version " & localversion.ToString() & vbCrLf _
            & "Do you want to download it (default browser will open)?", MsgBoxStyle.YesNo)
            If DialogResult = Windows.Forms.DialogResult.Yes Then
                System.Diagnostics.Process.Start(DownloadUrl)
            End If
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CheckNewVersion_Date", Date.Today)
        End If

        sbStatusBar.Items(0).Text = vbNullString

        Exit Sub

ErrorHandler:
        sbStatusBar.Items(0).Text = vbNullString
        ' The help path overload adds a Help button that opens DownloadUrl.
        MessageBox.Show("Could not check for latest version." & vbCrLf & "Click on Help to go to website.", "Error checking for updates...", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, 0, DownloadUrl)

    End Sub

    Private Sub mbMainMenuBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mbMainMenuBar.Click

        On Error Resume Next

        Dim currDatagrid As DataGridView
        Dim ctrl As Control

        ' Line items are disabled first, so they stay off unless a grid is found.
        MnuEditInserLigneafter.Enabled = False
        MnuEditInserLignebefore.Enabled = False
        mnuEditSupLigne.Enabled = False

        If ActiveMdiChild.Name = "frmGEN_Interpol_Table" Then Exit Sub
        ' Only grids placed directly on the child form count; grids inside containers are not
        ' seen.
        For Each ctrl In ActiveMdiChild.Controls
            If TypeOf ctrl Is DataGridView Then
                MnuEditInserLigneafter.Enabled = True
                MnuEditInserLignebefore.Enabled = True
                mnuEditSupLigne.Enabled = True
                Exit Sub
            End If
        Next

    End Sub

    Public Sub ChangeBackColorMain()
        Dim ctrl As Control
        Dim ctrl_MDIClient As MdiClient
        Dim colorDark1 As New Color, colorDark2 As New Color
        Dim bAppearanceMode As Boolean

        bAppearanceMode = GetSetting(My.Application.Info.Title, "Settings_v8", "AppearanceMode", "False")

        colorDark1 = Color.FromArgb(51, 49, 50)
        colorDark2 = Color.FromArgb(62, 59, 59)

        ' Before control version 2018, light mode is forced and saved.
        If GEN_Defaut.GEN_Info.Control_version >= 2018 Then
        Else
            bAppearanceMode = True
            SaveSetting(My.Application.Info.Title, "Settings_v8", "AppearanceMode", "True")
        End If


        For Each ctrl In Me.Controls
            Try
                ' Each control that is not the MdiClient throws InvalidCastException and is
                ' skipped. The theme is applied once, to the first MdiClient, and then the loop
                ' ends.
                ctrl_MDIClient = ctrl

                ' True means light mode.
                If bAppearanceMode Then
                    'light mode
                    ctrl_MDIClient.BackColor = Color.White

                    ' A new, unshown instance runs only InitializeComponent. Its designer
                    ' background image puts back the one removed in dark mode.
                    Dim frm_GEN_Main As New frmGEN_Main
                    Me.BackgroundImage = frm_GEN_Main.BackgroundImage
                    frm_GEN_Main = Nothing

                    Dim frm_GEN_Logo_Talrivik As New frmGEN_Logo_Talrivik
                    frm_GEN_Logo_Talrivik.Show()
                    frm_GEN_Logo_Talrivik.SendToBack()
                    frm_GEN_Logo_Talrivik = Nothing

                    tbToolBar.BackColor = Color.White
                    tbToolBar.ForeColor = Color.Black
                    sbStatusBar.BackColor = Color.White
                    sbStatusBar.ForeColor = Color.Black

                    _sbStatusBar_Panel1.BackColor = Color.White
                    _sbStatusBar_Panel2.BackColor = Color.White
                    _sbStatusBar_Panel3.BackColor = Color.White

                    _sbStatusBar_Panel1.ForeColor = Color.Black
                    _sbStatusBar_Panel2.ForeColor = Color.Black
                    _sbStatusBar_Panel3.ForeColor = Color.Black
                    mbMainMenuBar.BackColor = Color.White
                    mbMainMenuBar.ForeColor = Color.Black
                    GEN_Definitions.Color_Home = Color.FromArgb(101, 147, 157)


                    GEN_Definitions.Color_Data = Color.FromArgb(244, 236, 255)
                    GEN_Definitions.Color_Graph_XY = Color.FromArgb(214, 254, 253)

                    GEN_Definitions.Color_EditFit = Color.FromArgb(254, 253, 194)

                    GEN_Definitions.Color_Graph_XY = Color.FromArgb(214, 254, 253)
                Else
                    'dark mode
                    ctrl_MDIClient.BackColor = colorDark1


                    Me.BackgroundImage = Nothing
                    frmGEN_Logo_Talrivik = Nothing

                    tbToolBar.BackColor = colorDark2
                    tbToolBar.ForeColor = Color.White
                    sbStatusBar.BackColor = colorDark2
                    sbStatusBar.ForeColor = Color.White

                    _sbStatusBar_Panel1.BackColor = colorDark2
                    _sbStatusBar_Panel2.BackColor = colorDark2
                    _sbStatusBar_Panel3.BackColor = colorDark2

                    _sbStatusBar_Panel1.ForeColor = Color.White
                    _sbStatusBar_Panel2.ForeColor = Color.White
                    _sbStatusBar_Panel3.ForeColor = Color.White

                    mbMainMenuBar.BackColor = colorDark2
                    mbMainMenuBar.ForeColor = Color.White

                    ' Dark mode leaves Color_EditFit unchanged.
                    GEN_Definitions.Color_Home = Color.FromArgb(101, 102, 104)

                    GEN_Definitions.Color_Data = Color.DarkGray
                    GEN_Definitions.Color_Graph_XY = Color.DarkGray

                End If

                Exit For
            Catch e As InvalidCastException
            End Try
        Next ctrl


        SaveSetting(My.Application.Info.Title, "Settings_v8", "AppearanceMode", bAppearanceMode.ToString)

    End Sub

    Public Sub ReadOnlyActivation(ByVal IsReadOnly As Boolean)
        Dim item As System.Windows.Forms.ToolStripMenuItem

        ' Every top-level menu item must be a ToolStripMenuItem, or this loop throws
        ' InvalidCastException.
        For Each item In mbMainMenuBar.Items
            If item.Name = "mnuFile" Then

                ' Drop-down items are read as Object because the File menu also holds separators.
                For Each i As Object In item.DropDownItems
                    If i.Name = "mnuFileSave" Or i.Name = "mnuFileSaveAs" Then
                        i.enabled = Not IsReadOnly
                    End If
                Next i

            End If
        Next item

    End Sub

End Class
