' A settings form for database recording: the user turns recording on or off, chooses which of
' three stored file slots (local, network, customized) is current, and picks or creates a file for
' that slot. The option handlers write choices into the shared GEN_Info settings.
' ValidateRecord_Files copies the chosen slot into the current slot. Actualise_Frames does the
' reverse, pushing GEN_Info back into the controls while Flag_ActualiseFrames is raised, so the
' handlers ignore the events it triggers. The handlers also ignore events while
' Flag_Initialization is set.
Option Compare Text
Option Explicit On
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.GEN_Aff
Imports QUARIDOR.DTB_Misc
Imports QUARIDOR.GEN_Power

Friend Class frmDTB_Record
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the held key and its modifiers in shared navigation flags for other code to read.
    ''' Dividing KeyData by &amp;H10000 shifts the Shift, Control and Alt bits down to 1, 2 and 4,
    ''' and And 7 keeps only those. Example: Ctrl+A gives KeyData &amp;H20041, which divides to 2,
    ''' so Flag_KeyShift becomes 2.
    ''' </summary>
    Private Sub frmDTB_Record_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        GEN_Defaut.Navigation.Flag_KeyShift = CShort(Shift And 7)
    End Sub

    ''' <summary>
    ''' Any key release clears both flags, so they describe a key only while it is held down; the
    ''' two locals computed here are not used.
    ''' </summary>
    Private Sub frmDTB_Record_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmDTB_Record_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Lets the form see key events before its controls do, so the flags are set even when a
        ' control has focus.
        Me.KeyPreview = True
        ' Restores the last saved position, defaulting to 0 when nothing has been saved. The size
        ' below is fixed at 527 by 262 whatever was saved on close.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_recordLeft", CStr(0)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DTB_recordTop", CStr(0)))
        Me.Width = 527
        Me.Height = 262
        ' Pulls the form back on screen. Example: with Main_Height 800 and a saved Top of 700, 700
        ' + 166.7 exceeds 800, so Top becomes 20. The Left test works the same way against
        ' Main_Width with a margin of about 66.7 and resets Left to 67.
        If Me.Top + 250 / 1.5 > GEN_Defaut.GEN_Info.Main_Height Then
            Me.Top = 20
        End If
        If Me.Left + 100 / 1.5 > GEN_Defaut.GEN_Info.Main_Width Then
            Me.Left = 67
        End If
        GEN_Defaut.Navigation.Feuille_Visible(FORM_DTB_RECORD) = True
    End Sub

    Private Sub frmDTB_Record_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Geometry is saved only in the normal window state, because minimized or maximized bounds
        ' are not the position to restore. Select_Moteur runs on every close whatever the state.
        If Not Me.WindowState = FormWindowState.Minimized And Not Me.WindowState = FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_recordLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_recordTop", CStr(Me.Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_recordWidth", CStr(Me.Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_recordHeight", CStr(Me.Height))
        End If
        GEN_Selection_FULL.Select_Moteur()
    End Sub

    Private Sub optionFileRecord_yes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionFileRecord_yes.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        If GEN_Defaut.Navigation.Flag_Initialization Then
            Exit Sub
        End If
        ' Radio buttons raise CheckedChanged both for the one being cleared and the one being set;
        ' this test keeps only the newly checked one, so the setting is written once per change.
        If eventSender.Checked Then
            ' Both handlers read the yes button, so checking no stores False.
            GEN_Defaut.GEN_Info.DTB_Activated = optionFileRecord_yes.Checked
        End If
    End Sub

    Private Sub optionFileRecord_no_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionFileRecord_No.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        If GEN_Defaut.Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If eventSender.Checked Then
            GEN_Defaut.GEN_Info.DTB_Activated = optionFileRecord_yes.Checked
        End If
    End Sub

    Private Sub optionFiles_Local_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionFiles_Local.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        If GEN_Defaut.Navigation.Flag_Initialization Then
            Exit Sub
        End If
        ' After recording the new file type, ValidateRecord_Files loads that slot's directory and
        ' names into the current slot and shows the file.
        If eventSender.Checked Then
            If optionFiles_Local.Checked Then
                GEN_Defaut.GEN_Info.DTB_FileType = "local"
            End If
            ValidateRecord_Files()
        End If
    End Sub

    Private Sub optionFiles_network_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionFiles_network.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        If GEN_Defaut.Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If eventSender.Checked Then
            If optionFiles_network.Checked Then
                GEN_Defaut.GEN_Info.DTB_FileType = "network"
            End If
            ValidateRecord_Files()
        End If
    End Sub

    Private Sub optionFiles_customized_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionFiles_Customized.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        If GEN_Defaut.Navigation.Flag_Initialization Then
            Exit Sub
        End If
        If eventSender.Checked Then
            If optionFiles_Customized.Checked Then
                GEN_Defaut.GEN_Info.DTB_FileType = "customized"
            End If
            ValidateRecord_Files()
        End If
    End Sub

    Private Sub cmdChangeRecord_File_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChangeRecord_File.Click
        ' Errors do not stop execution here, so each step checks Err.Number itself.
        On Error Resume Next
        Dim A As Integer
        With GEN_Defaut.GEN_Info
            ' Directory fallback chain: the current directory, or the local directory if it is
            ' empty or fails, or the application directory if that fails as well.
            If .DTB_current_Dir = "" Then
                .DTB_current_Dir = .DTB_local_Dir
            End If
            ChDrive(.DTB_current_Dir)
            ChDir(.DTB_current_Dir)
            A = Err.Number
            If Err.Number Then
                Err.Clear()
                ChDrive(.DTB_local_Dir)
                ChDir(.DTB_local_Dir)
            End If
            A = Err.Number
            If Err.Number Then
                ChDrive(My.Application.Info.DirectoryPath)
                ChDir(My.Application.Info.DirectoryPath)
                Err.Clear()
            End If
        End With

        ' A save dialog is used so the user can name a file that does not exist yet; FilterIndex 2
        ' preselects the cydx filter. Cancelling or an empty name leaves every setting unchanged.
        With frmGEN_Main.dlgCommonDialogSave
            .InitialDirectory = GEN_Defaut.GEN_Info.DTB_current_Dir
            .FileName = ""
            .Title = "dataBase File"
            .Filter = "all the files (*.*)|*.*|QUARIDOR files (*.cydx)|*.cydx"
            .FilterIndex = 2
            If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            If Len(.FileName) = 0 Then
                Exit Sub
            End If
            GEN_Defaut.GEN_Info.DTB_current_Name = .FileName
            ' DirectoryInfo.Name yields the last path component. Example: C:\data\games.cydx gives
            ' NameShort games.cydx and Dir C:\data\ with its trailing separator.
            GEN_Defaut.GEN_Info.DTB_current_NameShort = New System.IO.DirectoryInfo(.FileName).Name
            GEN_Defaut.GEN_Info.DTB_current_Dir = (System.IO.Directory.GetParent(GEN_Defaut.GEN_Info.DTB_current_Name).ToString & System.IO.Path.DirectorySeparatorChar)
        End With

        Application.DoEvents()

        ' Channel 1 is closed first in case it is still open, then opened for Input only to test
        ' whether the file exists.
        FileClose(1)
        A = Err.Number
        FileOpen(1, GEN_Defaut.GEN_Info.DTB_current_Name, OpenMode.Input)
        A = Err.Number
        Select Case Err.Number
            Case 0

            ' Error 53 is file not found, so the file is created empty by opening it for Output
            ' and closing it; any other error aborts.
            Case 53
                MsgBox("the file does not exist and is created")
                FileClose(1)
                ' le fichier n'a pas ete trouve donc il est cree
                Err.Clear()
                FileOpen(1, GEN_Defaut.GEN_Info.DTB_current_Name, OpenMode.Output)
                FileClose(1)
            Case Else
                GoTo Exit_On_Error
        End Select
        FileClose(1)

        ' Catches a failure while creating the file.
        If Err.Number Then GoTo Exit_On_Error

        ' The chosen file is persisted as current and also copied into the slot for the active
        ' file type, so switching back to that type later restores it.
        With GEN_Defaut.GEN_Info
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_current_Dir", .DTB_current_Dir)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_current_Name", .DTB_current_Name)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_current_NameShort", .DTB_current_NameShort)

            Select Case GEN_Defaut.GEN_Info.DTB_FileType
                Case "network"
                    .DTB_network_Dir = .DTB_current_Dir
                    .DTB_network_Name = .DTB_current_Name
                    .DTB_network_NameShort = .DTB_current_NameShort
                    SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_network_Dir", .DTB_network_Dir)
                    SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_network_Name", .DTB_network_Name)
                    SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_network_NameShort", .DTB_network_NameShort)
                Case "customized"
                    .DTB_customized_Dir = .DTB_current_Dir
                    .DTB_customized_Name = .DTB_current_Name
                    .DTB_customized_NameShort = .DTB_current_NameShort
                    SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_customized_Dir", .DTB_customized_Dir)
                    SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_customized_Name", .DTB_customized_Name)
                    SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_customized_NameShort", .DTB_customized_NameShort)
                Case "local"
                    .DTB_local_Dir = .DTB_current_Dir
                    .DTB_local_Name = .DTB_current_Name
                    .DTB_local_NameShort = .DTB_current_NameShort
                    SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_local_Dir", .DTB_local_Dir)
                    SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_local_Name", .DTB_local_Name)
                    SaveSetting(My.Application.Info.Title, "Settings_v8", "DTB_local_NameShort", .DTB_local_NameShort)
                Case Else
                    MsgBox("error in select case file_type")

            End Select
        End With

        ' Refreshes the controls to show the new file.
        Actualise_Frames()
        Exit Sub
Exit_On_Error:
        ' Error 32755 is not reported; any other error number is shown.
        If Err.Number <> 32755 Then
            MsgBox("error in the file, error nb " & CStr(Err.Number))
        End If

    End Sub

    ''' <summary>
    ''' Writes GEN_Info into the controls. The flag stops the CheckedChanged handlers from writing
    ''' back into GEN_Info or calling ValidateRecord_Files while Checked is set here.
    ''' </summary>
    Public Sub Actualise_Frames()
        On Error Resume Next
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True
        With DataBase
            optionFileRecord_yes.Checked = GEN_Defaut.GEN_Info.DTB_Activated
            optionFileRecord_No.Checked = Not GEN_Defaut.GEN_Info.DTB_Activated
            Select Case GEN_Defaut.GEN_Info.DTB_FileType
                Case "network"
                    optionFiles_network.Checked = True
                Case "customized"
                    optionFiles_Customized.Checked = True
                ' Any unknown file type shows as local.
                Case Else
                    optionFiles_Local.Checked = True
            End Select
            rtfRecord_File.Text = ""
            rtfRecord_File.Text = GEN_Defaut.GEN_Info.DTB_current_Name
            ' Lets the controls repaint before the method returns.
            Application.DoEvents()
        End With
        ' Because errors are resumed above, execution always reaches this reset, so the handlers
        ' respond again.
        GEN_Defaut.Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' Copies the slot for the active file type into the current slot and displays it; nothing is
    ''' saved to settings here. An unknown type shows a message and leaves the current slot as it
    ''' was.
    ''' </summary>
    Public Sub ValidateRecord_Files()
        Dim not_found As Boolean = False
        With GEN_Defaut.GEN_Info
            Select Case GEN_Defaut.GEN_Info.DTB_FileType
                Case "network"
                    .DTB_current_Dir = .DTB_network_Dir
                    .DTB_current_Name = .DTB_network_Name
                    .DTB_current_NameShort = .DTB_network_NameShort
                Case "customized"
                    .DTB_current_Dir = .DTB_customized_Dir
                    .DTB_current_Name = .DTB_customized_Name
                    .DTB_current_NameShort = .DTB_customized_NameShort
                Case "local"
                    .DTB_current_Dir = .DTB_local_Dir
                    .DTB_current_Name = .DTB_local_Name
                    .DTB_current_NameShort = .DTB_local_NameShort
                Case Else
                    MsgBox("error in select case file_type")

            End Select
        End With
        Me.rtfRecord_File.Text = ""
        Me.rtfRecord_File.Text = GEN_Defaut.GEN_Info.DTB_current_Name
        Application.DoEvents()
    End Sub
End Class
