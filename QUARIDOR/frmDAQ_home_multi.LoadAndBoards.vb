' Sets up the multi-board data-acquisition home window and the channel, graph and control-panel
' slot layout it depends on. On load, the form restores its saved position and applies
' category-specific colours and buttons. It then loads the acquisition DLL on a BackgroundWorker
' and waits for it before DAQ_CheckBoards scans for boards. DAQ_CheckBoards either keeps the
' layout of an opened file or rebuilds default slots: for each board, 9 channels with 18
' display/record slots, plus a display/record control-panel pair after all boards. Key events
' mirror the held key into shared navigation flags, and FormClosing hides the window instead of
' closing it while a display is running.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Friend Class frmDAQ_home_multi
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region
	
	''' <summary>
	''' Stores the pressed key and its modifiers in the shared navigation flags so other code can
	''' poll which key is currently held.
	''' </summary>
	Private Sub frmDAQ_home_multi_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' The modifier bits of KeyData start at &H10000 (Shift), &H20000 (Control) and &H40000
		' (Alt), so integer division by &H10000 turns them into 1, 2 and 4; Ctrl+S gives &H20053 \
		' &H10000 = 2.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
		' Masking with 7 keeps only the Shift, Control and Alt bits.
		GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7
		
	End Sub
	
	''' <summary>
	''' Releasing any key clears both flags, so they hold a value only while a key is down.
	''' </summary>
	Private Sub frmDAQ_home_multi_KeyUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		GEN_Defaut.Navigation.Flag_KeyCode = 0
		GEN_Defaut.Navigation.Flag_KeyShift = 0
		
	End Sub

    ''' <summary>
    ''' Builds the control arrays, styles the form for the current category, loads the DLL and
    ''' blocks until DAQ_CheckBoards has set up the boards, and only then marks the window as
    ''' visible.
    ''' </summary>
    Private Sub frmDAQ_home_multi_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The form sees key events before its child controls do, so the KeyDown/KeyUp handlers
        ' above run whichever control has focus.
        Me.KeyPreview = True

        ' Each group of designer controls found by name is copied into its typed array; the array
        ' length follows the number of controls returned, and an empty result gives an empty
        ' array.
        Dim foundControls As Object() = GEN_Fonctions.InitArray(Me, "_CheckChannel_", Nothing)
        ReDim CheckChannel(foundControls.Length - 1)
        Array.Copy(foundControls, CheckChannel, CheckChannel.Length)

        foundControls = GEN_Fonctions.InitArray(Me, "_lblAverage_", Nothing)
        ReDim lblAverage(foundControls.Length - 1)
        Array.Copy(foundControls, lblAverage, lblAverage.Length)

        foundControls = GEN_Fonctions.InitArray(Me, "_lblDataDisplay_", Nothing)
        ReDim lblDataDisplay(foundControls.Length - 1)
        Array.Copy(foundControls, lblDataDisplay, lblDataDisplay.Length)

        foundControls = GEN_Fonctions.InitArray(Me, "_lblDataRecord_", Nothing)
        ReDim lblDataRecord(foundControls.Length - 1)
        Array.Copy(foundControls, lblDataRecord, lblDataRecord.Length)

        Dim _ColorText As Color
        Dim _ColorBack As Color
        Dim _Appname As String

        ' The category picks the colours, the visible buttons and the registry prefix for the
        ' saved position; FormClosing uses the same category-to-prefix mapping, so both must
        ' change together.
        Select Case GEN_Defaut.GEN_Info.Categorie
            Case "darcypress"

                _ColorBack = Color_Data
                _ColorText = Color.Black

                ' - affichage du bouton "commentaires"
                cmdAnot.Visible = True
                txtAnot.Visible = True

                _Appname = "PERM_"

            Case "cuttings"
                _ColorBack = Color_Data
                _ColorText = Color.Black
                _Appname = "CUT_"

            Case "PDOS"
                _ColorBack = Color_Data
                _ColorText = Color.Black

                ' - affichage du bouton "commentaires"
                cmdAnot.Visible = True
                txtAnot.Visible = True

                _Appname = "PDOS_"

            Case Else 'autres
                _ColorBack = Color_Home
                _ColorText = Color.White

                ' - affichage du bouton "infos"
                cmdInfos.Visible = True

                ' - affichage du bouton "commentaires"
                cmdAnot.Visible = True
                txtAnot.Visible = True
                _Appname = ""

                With CheckShowSetUpPanel
                    Select Case GEN_Defaut.GEN_Info.SousCategorie 'Affectation du nom
                        Case "LabCon"
                            .Text = "Show LabCon panel"
                            .Visible = True
                        Case "ATAP"
                            .Text = "Show ATAP panel"
                            .Visible = True
                        Case Else
                            .Visible = False
                    End Select
                End With

                ' These panel sub-categories hide the window's close box, so the user cannot close
                ' the form from its title bar.
                Select Case GEN_Defaut.GEN_Info.SousCategorie
                    Case ("LabCon"), ("PMD"), ("ATAP")
                        ControlBox = False
                    Case ("PMD_Multi")
                        ControlBox = False
                    Case Else
                        ControlBox = True
                End Select


        End Select

        ' The position is read from keys prefixed by category, defaulting to 0, and is then pulled
        ' back on screen: with Main_Height 800 and a saved Top of 700, 700 + 160 > 800, so Top
        ' becomes 20.
        Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", _Appname & "DAQ_HomeLeft", CStr(0)))
        Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", _Appname & "DAQ_HomeTop", CStr(0)))

        Width = 530
        Height = 420

        'check si fenetre affichage dépasse bas d'ecran
        If Top + 160 > GEN_Info.Main_Height Then Top = 20

        'check si fenetre affichage dépasse droite d'ecran
        If Left + 60 > GEN_Info.Main_Width Then Left = 60


        ' The channel count is reset before Load_Controls, and DAQ_CheckBoards later rebuilds the
        ' channel layout.
        NbChannel = 0
        Load_Controls()

        'Assign window background to form

        BackColor = _ColorBack
        ' Colours go only to controls of the listed types; labels get the text colour in a
        ' separate pass, and the fixed-role controls below are coloured after these passes so
        ' their colours are not overwritten.
        modifyFieldForAllControls(Me, "BackColor", _ColorBack, {"GroupBox", "CheckBox", "Panel"})

        modifyFieldForAllControls(Me, "ForeColor", _ColorText, {"GroupBox", "CheckBox"})
        modifyFieldForAllControls(Me, "ForeColor", _ColorText, {"Label"})

        cmdConfig.BackColor = Color_Parameter

        'Read only textboxes
        txtPeriod_actual.BackColor = Color_Read_Only
        txtRecordTime.BackColor = Color_Read_Only
        txtRecordNb.BackColor = Color_Read_Only

        'valeurs par defaut - autres
        GEN_Combo_Unit(cboUnit_Period, "time")
        GEN_Combo_Unit(cboUnit_Period_Record, "time")
        GEN_Combo_Unit(cboUnit_Period_Average, "time")


        ' The handlers are attached here instead of in the designer, and must be in place before
        ' RunWorkerAsync.
        dllLoader.WorkerSupportsCancellation = True
        AddHandler dllLoader.DoWork, AddressOf dllLoader_DoWork
        AddHandler dllLoader.RunWorkerCompleted, AddressOf dllLoader_RunWorkerCompleted

        'start searching boards
        frmGEN_Main.sbStatusBar.Items(0).Text = "Loading Acquisition DLLs..."
        Application.DoEvents()
        ' If the worker is already busy, the revision and error-handling calls are also made
        ' directly on the UI thread.
        If Not dllLoader.IsBusy Then
            dllLoader.RunWorkerAsync()
        Else
            Dim rev As Single = 5.55
            Dim ULStat As Integer
            ULStat = cbDeclareRevision(rev)
            ULStat = cbErrHandling(0, 0)
        End If

        ' Pumps messages until the worker finishes, which also lets RunWorkerCompleted update the
        ' status bar, so the board scan below never starts before the DLL calls are done.
        Do While dllLoader.IsBusy
            Application.DoEvents()
        Loop

        'Look for DAQ boards, activate channels, understand if multiple, check demo/live
        DAQ_CheckBoards()


        'remettre à vrai si erreur pendant chargement
        GEN_Defaut.Navigation.Flag_exit = False

        'affichage de la feuille
        GEN_Defaut.Navigation.Feuille_Visible(102) = True

    End Sub

    ''' <summary>
    ''' Scans MccDaq board numbers for supported boards. It then either keeps the loaded layout or
    ''' rebuilds the default channel, graph-slot and control-panel layout for the boards found.
    ''' Finally it selects the first board's control panels and fills the board combo box.
    ''' </summary>
    Sub DAQ_CheckBoards()

        Dim int_Devicearray() As Integer
        Dim int_NbDevices As Integer = 0
        ' The loop runs to int_MaxDevNb - 1, so board numbers 0 through 98 are checked.
        Dim int_MaxDevNb As Integer = 99 'routine scans from board 0 to board 99

        Dim boardIndex As Integer
        Dim intFirstBoardAddress As Integer = 0
        Dim intLastBoardAddress As Integer = 0
        Dim Counter As Integer = 0
        Dim foundBoard1608FS As Boolean = False
        Dim layoutKept As Boolean = False
        Dim stFooter As String


        Text = "Looking for DAQ boards..."
        ' The form stays disabled during the scan and is re-enabled on both the demo and found
        ' paths.
        Me.Enabled = False
        'Counting total number of boards. While counting, putting their address in an array
        For boardIndex = 0 To int_MaxDevNb - 1
            ' Daqboard is reassigned on every pass, so after the loop it refers to the last number
            ' scanned, not to a found board.
            Daqboard = New MccDaq.MccBoard(boardIndex)

            ' A match is counted when the board name contains either text; every other board, and
            ' every unused number, is skipped.
            If Daqboard.BoardName.Contains("USB-1608FS") Or Daqboard.BoardName.Contains("DEMO-BOARD") Then
                foundBoard1608FS = True
                int_NbDevices += 1
                ' The device array is 1-based: slot 0 stays unused, and slot n holds the board
                ' number of the n-th match, so two boards at numbers 0 and 3 give (unused, 0, 3).
                ReDim Preserve int_Devicearray(int_NbDevices)
                int_Devicearray(int_NbDevices) = boardIndex
            End If

        Next


        ' With no match, the form runs in demo mode, int_NbDevices stays 0, and the combo box
        ' below shows only the "demo" entry at index 0.
        If foundBoard1608FS = False Then  'if no 1608 board and no dmo board has been found
            Me.Enabled = True
            DAQ.Demo = 1
            ' A first start with no board has no control panels yet: they are the defaults' single pair.
            If DAQ.iDisplay_CPArray Is Nothing Then DAQ.iDisplay_CPArray = {DAQ.iDisplay_CP} : DAQ.iRecord_CPArray = {DAQ.iRecord_CP}
            ComboBoxDAQBoard.Items.Insert(0, "demo")
            MsgBox("No USB-1608FS found in system.  Please run InstaCal.", MsgBoxStyle.Critical, "No Board detected")

        Else
            If int_NbDevices = 0 Then int_NbDevices = 1

            ' Only a loaded layout with more than one board can be kept; with one board or none,
            ' layoutKept stays False and the defaults are always rebuilt.
            If DAQ.NumberBoards > 1 Then 'files from dos and previous releases
                ' If the counts match, the loaded channel names are kept and only the board
                ' numbers, slot indices and control-panel slots are redone for the boards found
                ' now.
                If DAQ.NumberBoards = int_NbDevices Then  'dll nb - actual nb

                    DAQ.iDisplay_CP = 0
                    DAQ.iRecord_CP = 0


                    'pre-dimensioning channels and boards attributions
                    For boardIndex = 0 To int_NbDevices - 1
                        ' Board b (0-based) owns channels 9b+1 to 9b+9, display slots 18b+1 to
                        ' 18b+9 and record slots 18b+10 to 18b+18; for b = 1 and i = 3 that gives
                        ' Channel(12), display slot 21 and record slot 30.
                        For i = 1 To 9
                            Channel(i + boardIndex * 9).BoardNb = int_Devicearray(boardIndex + 1)
                            Channel(i + boardIndex * 9).I_Data_Display = i + boardIndex * 18
                            Channel(i + boardIndex * 9).I_Data_Record = i + boardIndex * 18 + 9
                            DAQ.Fonction_Name(i + boardIndex * 18) = Channel(i + boardIndex * 9).Name & " - Display"
                            DAQ.Fonction_Name(i + boardIndex * 18 + 9) = Channel(i + boardIndex * 9).Name & " - Record"
                        Next

                    Next

                    '-----------------------------------

                    'dimension the graphname array (length is function of boardNumber)
                    intFirstBoardAddress = 2 * DAQ.Total_NumberChannels + 1
                    'there is 9 channels plus apncontrol & display (also control-1-2-3 + disp-1-2-3 for darcy press!!!
                    ' therefore a constant defined later in "valeurs par defaut" sub is used
                    intLastBoardAddress = 2 * DAQ.Total_NumberChannels + 2 * DAQ.NumberBoards

                    'Counter of CP channels
                    Counter = 0

                    ' There is one control-panel display/record pair per board, indexed from 0 in
                    ' board order.
                    ReDim DAQ.iDisplay_CPArray(0 To DAQ.NumberBoards - 1)
                    ReDim DAQ.iRecord_CPArray(0 To DAQ.NumberBoards - 1)

                    ' Control-panel slots follow all channel slots in alternating pairs: with 18
                    ' channels on 2 boards, 37/38 are board 0's display and record slots and 39/40
                    ' are board 1's, and Counter moves to the next board after each even (record)
                    ' slot.
                    For i = intFirstBoardAddress To intLastBoardAddress  'for every board

                        With DAQ
                            If i Mod 2 <> 0 Then ' if number is odd
                                .Fonction_Name(i) = "Board " & int_Devicearray(Counter + 1).ToString & " - control display"
                                .iDisplay_CPArray(Counter) = i
                            Else 'if number is even
                                .Fonction_Name(i) = "Board " & int_Devicearray(Counter + 1).ToString & " - control record"
                                .iRecord_CPArray(Counter) = i
                                Counter += 1
                            End If


                        End With

                        'definition des unites par default
                        With VAR_InfoGraph_XY(i)
                            ' Record graphs are drawn with a gradient and display graphs without
                            ' one, for control panels and for channels alike.
                            If i Mod 2 = 0 Then
                                .Title = "control panel - record"
                                'rendre le graphique gradient
                                VAR_DisplayGraph_XY(i).Gradient = True
                            Else
                                .Title = "control panel - display"
                                VAR_DisplayGraph_XY(i).Gradient = False

                            End If

                            ' - ligne horizontale blocs
                            VAR_DisplayGraph_XY(i).CheckBlocTimes_Visible = False
                            .CaptionX = "time "
                            .CaptionY = "Pressure "
                            .UnitX_type = "time"
                            .UnitY_type = "pressure"
                            .UnitX = "s"
                            .UnitY = "bar"
                            .UnitX_Save = "s"
                            .UnitY_Save = "bar"
                            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                            .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)
                            .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
                        End With


                    Next


                    ' Graph titles and property names are copied from the function names over
                    ' every slot up to GEN_IndexMax, so each name set above becomes the visible
                    ' title.
                    For i = 1 To GEN_IndexMax
                        VAR_InfoGraph_XY(i).Title = DAQ.Fonction_Name(i)
                        VAR_InfoProperties(i).Name = DAQ.Fonction_Name(i)
                    Next
                    layoutKept = True

                Else
                    Dim stTitle As String
                    Dim stContent As String

                    'Warning note
                    '------------
                    stTitle = "Opening files with different number of DAQ board(s)"
                    ' Answering Yes leaves layoutKept False, so the default rebuild below replaces
                    ' the loaded layout with one sized for the boards found.
                    stContent = "The file you are opening is for " & DAQ.NumberBoards.ToString _
                     & " DAQ bard(s)." & vbCrLf & int_NbDevices.ToString & " DAQ board(s) found." & " If you continue, file data will be lost." & vbCrLf & vbCrLf & "Click Yes to erase, No to open current file"

                    Dim style = MessageBoxButtons.YesNo

                    Dim response = MessageBox.Show(stContent, stTitle, style)

                    ' Answering No leaves the current file's layout untouched and skips the
                    ' default setup below; the boards found are still listed.
                    If response = DialogResult.No Then layoutKept = True
                End If
            End If

            ' Rebuilds the whole layout from the count of found boards; for 2 boards that gives 18
            ' channels and GEN_IndexMax 40.
            If Not layoutKept Then
            ' implementing multi-channel configuration valeur par défaut 

            GEN_IndexMax = 20 * int_NbDevices
            'misc   first board DAQ no by sofware == 1
            DAQ.Total_NumberChannels = 9 * int_NbDevices
            DAQ.NumberBoards = int_NbDevices
            DAQ.Fonction_Nb = DAQ.Total_NumberChannels 'number of channels displayed
            ' The names array is sized up to GEN_IndexMax = 20 per board, which is exactly the
            ' last control-panel slot (18n + 2n), and it must exist before the default routines
            ' below read it.
            ReDim DAQ.Fonction_Name(0 To GEN_IndexMax) 'channel names, positions (the defaults below read them)
            DAQ.iDisplay_CP = 0
            DAQ.iRecord_CP = 0

            'Look for other environmental and moments values
            GEN_ValeursParDefault()

            'appeler la ligne de code qui ajuste les impacts
            ValeursParDefault_DAQ_Multi()


            With DAQ
                ' Preserve keeps the existing channel entries while the array grows or shrinks to
                ' the new channel count.
                ReDim Preserve Channel(0 To .Total_NumberChannels)

                For i = 0 To int_NbDevices - 1
                    For j = 1 To 9
                        Channel(j + i * 9).BoardNb = int_Devicearray(i + 1)
                        Channel(j + i * 9).I_Data_Display = j + i * 18
                        Channel(j + i * 9).I_Data_Record = j + i * 18 + 9
                        ' Channels are lettered from Chr(65): j = 1 gives "A" and j = 9 gives "I".
                        Channel(j + i * 9).Name = "Board " & int_Devicearray(i + 1).ToString & " - channel " & Chr(64 + j)
                        .Fonction_Name(j + i * 18) = "Board " & int_Devicearray(i + 1).ToString & " - channel " & Chr(64 + j) & " - display"
                        .Fonction_Name(j + i * 18 + 9) = "Board " & int_Devicearray(i + 1).ToString & " - channel " & Chr(64 + j) & " - record"
                    Next
                Next

                '-----------------------------------

                'dimension the graphname array (length is function of boardNumber)
                Select Case DAQ.NumberBoards
                    ' The fixed cases for 1 and 2 boards give the same bounds as the general
                    ' formula, (19, 20) and (37, 40).
                    Case 1
                        intFirstBoardAddress = 19
                        intLastBoardAddress = 20

                    Case 2
                        intFirstBoardAddress = 37
                        intLastBoardAddress = 40

                    Case Else ' after the 18 slots of each board, as above
                        intFirstBoardAddress = 2 * DAQ.Total_NumberChannels + 1
                        intLastBoardAddress = 2 * DAQ.Total_NumberChannels + 2 * DAQ.NumberBoards
                End Select

                'Counter of CP channels
                Counter = 0

                ReDim DAQ.iDisplay_CPArray(0 To DAQ.NumberBoards - 1)
                ReDim DAQ.iRecord_CPArray(0 To DAQ.NumberBoards - 1)

                For i = intFirstBoardAddress To intLastBoardAddress  'for every board

                    With DAQ
                        If i Mod 2 <> 0 Then ' if number is odd
                            .Fonction_Name(i) = "Board " & int_Devicearray(Counter + 1).ToString & " - control display"
                            .iDisplay_CPArray(Counter) = i
                        Else 'if number is even
                            .Fonction_Name(i) = "Board " & int_Devicearray(Counter + 1).ToString & " - control record"
                            .iRecord_CPArray(Counter) = i
                            Counter += 1
                        End If


                    End With

                    'definition des unites par default
                    With VAR_InfoGraph_XY(i)
                        If i Mod 2 = 0 Then
                            .Title = "control panel - record"
                            'rendre le graphique gradient
                            VAR_DisplayGraph_XY(i).Gradient = True
                        Else
                            .Title = "control panel - display"
                            VAR_DisplayGraph_XY(i).Gradient = False

                        End If

                        ' - ligne horizontale blocs
                        VAR_DisplayGraph_XY(i).CheckBlocTimes_Visible = False
                        .CaptionX = "time "
                        .CaptionY = "Pressure "
                        .UnitX_type = "time"
                        .UnitY_type = "pressure"
                        .UnitX = "s"
                        .UnitY = "bar"
                        .UnitX_Save = "s"
                        .UnitY_Save = "bar"
                        .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                        .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                        .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)
                        .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
                    End With


                Next

                'gestion des propriétés des graphiques acquisitions définies ailleurs que setup
                Default_InfoProperties()

            End With
            End If
        End If
        '-------

        ' SET GRAPH SETTINGS FOR EACH DAQ BOARD DEPENDING ON MODALITY CONFIG. FONCTIONS SHOULD NOT BE UPDATED WHILE RECORDING!!!

        DAQ.iDisplay_CP = DAQ.iDisplay_CPArray(0) 'selected board
        ' Selects the first board's control panels; this needs at least one entry, which the demo
        ' path guarantees by creating a single pair when none exists.
        DAQ.iRecord_CP = DAQ.iRecord_CPArray(0)

        ' Gradient settings are reapplied to every channel's own display and record slots, so kept
        ' layouts get the same graph styling as rebuilt ones.
        For i = 1 To DAQ.Total_NumberChannels
            'graph plotting properties
            VAR_DisplayGraph_XY(Channel(i).I_Data_Display).Gradient = False
            VAR_DisplayGraph_XY(Channel(i).I_Data_Record).Gradient = True

            VAR_DisplayGraph_XY(i).CheckBlocTimes_Visible = False

        Next

        'initialize loggraphments data collection arrays
        ReDim Preserve DisplayGraph_MultiAxes(DAQ.NumberBoards * 2)

        ' Combo entries come in device-array order, so combo index k shows the board number stored
        ' at device slot k + 1.
        For i = 0 To int_NbDevices - 1
            ComboBoxDAQBoard.Items.Insert(i, int_Devicearray(i + 1).ToString)
        Next
        ' In demo mode index 0 is the "demo" entry; otherwise it is the first found board.
        ComboBoxDAQBoard.SelectedIndex = 0

        stFooter = "Found " & int_NbDevices.ToString & " DAQ board(s)."

        'status bar of main window
        frmGEN_Main.sbStatusBar.Items(0).Text = stFooter
        Application.DoEvents()
        ' The form becomes usable again only after the status bar has been updated.
        Me.Enabled = True
        Text = "Data Acquisition. " & int_NbDevices.ToString & " DAQ board(s)."

    End Sub
    ''' <summary>
    ''' Runs on the worker thread and makes the two library setup calls that Load waits for before
    ''' scanning boards.
    ''' </summary>
    Private Sub dllLoader_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Errors from these calls are skipped rather than thrown, so they do not reach
        ' RunWorkerCompleted through e.Error.
        On Error Resume Next
        Dim ULStat As Long
        Dim Rev As Single = 5.55

        ULStat = cbDeclareRevision(Rev)
        '   Initiate error handling
        '   Parameters:
        '       PRINTHALT   :stop program but print error message if error occurs
        '       DONTPRINT   :don't print any error messages
        '       DONTSTOP    :let error go by, continue program execution
        ULStat = cbErrHandling(0, 0)

    End Sub
    ''' <summary>
    ''' Raised once the worker ends and processed through the DoEvents loop in Load; the message
    ''' shown depends on whether the work was cancelled, raised an error or succeeded.
    ''' </summary>
    Private Sub dllLoader_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If e.Cancelled Then
            frmGEN_Main.sbStatusBar.Items(0).Text = "DLLs loading canceld."
        ElseIf e.Error IsNot Nothing Then
            frmGEN_Main.sbStatusBar.Items(0).Text = "DLLs loading error: " & e.Error.Message
        Else
            ' On success, the "Loading..." text set in Load is cleared.
            frmGEN_Main.sbStatusBar.Items(0).Text = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Records a focus code in the shared navigation state when this window loses focus.
    ''' </summary>
    Private Sub frmDAQ_home_multi_LostFocus(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus
        'update user on what going on
        GEN_Defaut.Navigation.Feuille_Focus = 60
    End Sub

    ''' <summary>
    ''' Changes only user-initiated closes: it refuses while recording, and while a display is
    ''' running it saves the position and hides the window instead of closing it. Any other close
    ''' reason keeps the incoming Cancel value.
    ''' </summary>
    Private Sub frmDAQ_home_multi_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason


        Select Case UnloadMode
            Case System.Windows.Forms.CloseReason.UserClosing

                'If screen is recording
                If DAQ.Record_Record = True Then
                    ' A close during recording is cancelled before any position is saved.
                    MsgBox("error: you cannot close this window while recording data")
                    Cancel = True
                    eventArgs.Cancel = Cancel
                    Exit Sub
                End If

                'If screen is displaying
                If DAQ.Display_Run = True Then

                    ' The position is saved only in the normal window state, because the Left and
                    ' Top of a minimized or maximized form are not where Load should restore it.
                    If (Me.WindowState <> FormWindowState.Minimized) And (Me.WindowState <> FormWindowState.Maximized) Then

                        Dim _Appname As String

                        ' Must produce the same prefix that Load uses, or the saved position will
                        ' not be read back.
                        Select Case GEN_Defaut.GEN_Info.Categorie
                            Case "PDOS"
                                _Appname = "PDOS_"
                            Case "darcypress"
                                _Appname = "PERM_"
                            Case "cuttings"
                                _Appname = "CUT_"
                            Case Else
                                _Appname = ""
                        End Select

                        SaveSetting(My.Application.Info.Title, "Settings_v8", _Appname & "DAQ_HomeLeft", CStr(Left))
                        SaveSetting(My.Application.Info.Title, "Settings_v8", _Appname & "DAQ_HomeTop", CStr(Top))

                    End If
                    ' Hiding keeps the form and its acquisition running; clearing the visible flag
                    ' undoes what Load set.
                    Hide()
                    GEN_Defaut.Navigation.Feuille_Visible(102) = False
                    Cancel = True
                    eventArgs.Cancel = Cancel
                    Exit Sub
                End If
        End Select
        ' Reached when the close is not blocked, passing the original Cancel value back unchanged.
        eventArgs.Cancel = Cancel
    End Sub


End Class
