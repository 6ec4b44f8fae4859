' Shows and stores the application's preferences: the autosave settings, the toolbar and status
' bar visibility, the update checks, the light or dark appearance and a few display options. Load
' disables the main window's tagged controls, its tool strips and the other open forms, and
' FormClosed restores them. Actualise_Frames fills the controls from the saved settings and from
' GEN_Info. It sets Navigation.Flag_ActualiseFrames while it does so, so the change handlers do
' not write back. Validate_Renamed reads the autosave controls into GEN_Info, saves them with
' SaveSetting, then calls Actualise_Frames so the controls show what was stored.
Option Compare Text
Option Strict Off
Option Explicit On

Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.Travail

Imports System.IO

Friend Class frmGEN_Preferences
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enabled state of each main-window control tagged "Main", saved in enumeration order when
    ''' this form disables them, so they can be restored by the same index when it closes.
    ''' </summary>
    Dim Flag_Mnu_Enabled() As Boolean
    ''' <summary>
    ''' Last accepted autosave interval in base units. Validate_Renamed only warns about the
    ''' interval when the new value differs from this one.
    ''' </summary>
    Dim Interval_SI As Double
    ''' <summary>
    ''' Set to True on Load and cleared after the first interval check, so the small-interval
    ''' warning can appear at most once per opening of the form.
    ''' </summary>
    Dim Flag_Mesg As Boolean

	Private Sub frmGEN_Preferences_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' The modifier keys sit above the low 16 bits of KeyData. Dividing by &H10000 shifts them
		' down, and the And 7 on the next line keeps only the Shift, Control and Alt bits.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	Private Sub frmGEN_Preferences_KeyUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Releasing any key clears the shared key state, so other code never sees a key or
        ' modifier as still held down.
        Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	
	Private Sub frmGEN_Preferences_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.KeyPreview = True ' So we can know which key is pressed for disabling/enabling menus
		
        ' For this subcategory the autosave frame is hidden and the form is cut off just below the
        ' frame's top. Otherwise the form grows to show the whole frame plus a 40-pixel margin.
        If GEN_Info.SousCategorie = "CentriVinci" Then
            Frame_AutoSave.Visible = False
            Me.Width = 362
            Me.Height = Frame_AutoSave.Top + 40

        Else
            Frame_AutoSave.Visible = True
            Me.Width = 469
            Me.Height = Frame_AutoSave.Top + Frame_AutoSave.Height + 40

        End If

        ' Moves the form back into view when its position would put it too far past the main
        ' window's height or width.
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66
		
		BackColor = GEN_Definitions.Color_Data

		Frame_AutoSave.BackColor = GEN_Definitions.Color_Data

		Check_AutoSave.BackColor = GEN_Definitions.Color_Data
		Check_AutoSaveKeepFile.BackColor = GEN_Definitions.Color_Data
		Text_AutoSaveDir.BackColor = GEN_Definitions.Color_Read_Only
		
		With Me
            UpdateFrameFont(Me)
		End With

        GEN_Combo_Unit(cboUnit_AutoSave, "time_autosave")


        ' Makes the preferences form modal in practice by disabling the rest of the application
        ' until FormClosed re-enables it.
        Activ_Desactiv_Project(False)

        ' The light and dark appearance boxes can only be used when Control_version is 2018 or
        ' later.
        If GEN_Info.Control_version >= 2018 Then
            CheckBoxLight.Enabled = True
            CheckBoxDark.Enabled = True
        Else
            CheckBoxLight.Enabled = False
            CheckBoxDark.Enabled = False
        End If

        ' Starts the comparison value at the current interval, so merely reopening the form with
        ' an unchanged interval does not trigger a warning.
        Interval_SI = GEN_Info.AutoSaveInterval_SI
        Flag_Mesg = True

    End Sub

    Private Sub frmGEN_Preferences_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The pending autosave values are committed on close only when the window is in its normal
        ' state. Re-enabling the rest of the application happens in every case.
        If WindowState <> System.Windows.Forms.FormWindowState.Minimized And WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            Validate_Renamed()
        End If

        Activ_Desactiv_Project(True)

    End Sub

	Private Sub cboUnit_AutoSave_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_AutoSave.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		Validate_Renamed()
	End Sub

    Private Sub Check_AutoSave_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_AutoSave.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub Check_AutoSaveKeepFile_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_AutoSaveKeepFile.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click

        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub cmdOpenFolder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpenFolder.Click
        ' Failures while launching Explorer are ignored. The folder opened is the system temporary
        ' path.
        On Error Resume Next

        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Dim cdg_path As String
        cdg_path = Path.GetTempPath

        Process.Start("explorer.exe", (cdg_path))

    End Sub

	Private Sub text_AutoSave_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Selects all the text on entry, so typing replaces the whole interval.
		SelectAllText(Me.ActiveControl)
	End Sub

    Private Sub text_AutoSave_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' With False it saves and disables the enabled state of every "Main" tagged control on
    ''' frmGEN_Main, and disables its tool strips. With True it restores those states by the same
    ''' index order and re-enables the tool strips. Restoring therefore depends on a prior False
    ''' call having filled Flag_Mnu_Enabled with the same set of controls.
    ''' </summary>
    Private Sub Activ_Desactiv_Project(ByRef loFlag As Boolean)

        Dim index As Short
        Dim objcontrol As Control
        index = 0

        For Each objcontrol In frmGEN_Main.Controls
            Dim Categorie As Boolean = True
            If objcontrol.Tag = "Main" Then
                If loFlag = False Then
                    ReDim Preserve Flag_Mnu_Enabled(index)
                    Flag_Mnu_Enabled(index) = objcontrol.Enabled
                    objcontrol.Enabled = loFlag
                Else
                    objcontrol.Enabled = Flag_Mnu_Enabled(index)
                End If
                index = index + 1
            End If

            If TypeOf objcontrol Is System.Windows.Forms.ToolStrip Then
                objcontrol.Enabled = loFlag
            End If

        Next objcontrol

        ' Walks the open forms from the last down to index 1, so the form at index 0 is never
        ' changed. This form is skipped by name so it stays usable.
        For index = Application.OpenForms.Count - 1 To 1 Step -1
            If Application.OpenForms(index).Name <> "frmGEN_Preferences" Then
                Application.OpenForms(index).Enabled = loFlag
            End If
        Next index

    End Sub

    Public Sub Actualise_Format()

    End Sub


    Public Sub Actualise_Frames()
        On Error Resume Next

        ' Every assignment below raises a change event. The flag makes those handlers return at
        ' once instead of saving the values they are being loaded with.
        Navigation.Flag_ActualiseFrames = True
        chkShowToolBar.Checked = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "ToolBarState", True))
        chkShowStatusBar.Checked = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "StatusBarState", True))
        chkCheckForNewVersion.Checked = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "CheckNewVersion", True))
        chkDisableCheckUpdates.Checked = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "CheckDisable", True))
        chkSaveOpenedProjectWhileSaveAs.Checked = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "SaveAs_SaveOldProject", True))
        ' The stored setting means "show less", so the box that shows frames is its negation. A
        ' missing key reads as "True", which leaves the box unchecked.
        chkShowRedundantFrames.Checked = Not CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "ShowingLessOption", "True"))

        ' Once update checks are disabled, the new-version box is forced off and locked, whatever
        ' is stored for it.
        If chkDisableCheckUpdates.Checked Then
            chkCheckForNewVersion.Checked = False
            chkCheckForNewVersion.Enabled = False
        End If

        CheckBoxLight.Checked = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "AppearanceMode", "True"))

        ' The two appearance boxes are kept mutually exclusive. A missing AppearanceMode key
        ' defaults to light.
        If CheckBoxLight.Checked Then
            CheckBoxDark.Checked = False
        Else
            CheckBoxDark.Checked = True
        End If


        With GEN_Info


            Text_AutoSaveDir.Text = GetTemporyFolderPath()


            ' A True Boolean converts to -1, so negating it gives 1 (Checked), and False gives 0
            ' (Unchecked).
            Check_AutoSave.CheckState = -CInt(.AutoSaveFlag)
            Check_AutoSaveKeepFile.Enabled = .AutoSaveFlag
            text_AutoSave.Enabled = .AutoSaveFlag
            cboUnit_AutoSave.Enabled = .AutoSaveFlag
            Check_AutoSaveKeepFile.CheckState = -CInt(.AutosaveKeepFile)
            ' An empty unit is replaced by "min" in GEN_Info itself before it is shown, so the
            ' division below always has a unit.
            If GEN_Info.AutoSaveInterval_U = "" Then GEN_Info.AutoSaveInterval_U = "min"
            cboUnit_AutoSave.Text = .AutoSaveInterval_U

            ' The interval is kept in base units and shown in the chosen unit. The stored value is
            ' divided by that unit's factor, so 120 with a factor of 60 shows as 2.
            Dim loDouble As Double = .AutoSaveInterval_SI / Factor_Unit("time", .AutoSaveInterval_U)
            text_AutoSave.Text = CStr(loDouble)


        End With

        Navigation.Flag_ActualiseFrames = False

    End Sub


    Public Sub Validate_Renamed()
        On Error GoTo Error_handler

        Dim resp, message As String
        Dim lnFactor As Double

        With GEN_Info

            ' Converts the check state to a Boolean: Unchecked (0) gives False and any other state
            ' gives True. When autosave is off, the interval is neither read nor changed, but the
            ' flags are still saved.
            .AutoSaveFlag = Check_AutoSave.CheckState
            If .AutoSaveFlag = False Then GoTo Pas_lautosave

            .AutosaveKeepFile = Check_AutoSaveKeepFile.CheckState
            ' A non-numeric entry only raises a message. The flags are still saved, and the later
            ' Actualise_Frames puts the stored interval back into the text box.
            If Not IsNumeric(text_AutoSave.Text) Then
                MsgBox("The autosave interval must be a number.", MsgBoxStyle.Exclamation)
                GoTo Pas_lautosave
            End If
            ' The entered value is converted to base units by multiplying by the unit's factor,
            ' the inverse of the division in Actualise_Frames.
            lnFactor = CDbl(text_AutoSave.Text) * Factor_Unit("time", (cboUnit_AutoSave.Text))


            If Interval_SI <> lnFactor And Flag_Mesg Then
                ' Below 0.01 and below 60 base units get different warnings. For example, 30 falls
                ' in the second case, and 100 gives no message.
                Select Case lnFactor

                    Case Is < 0.01
                        message = "The autosave interval is below 1 ms!" & vbCrLf & "This will desable autosave. Do you want to keep it?"

                    Case Is < 60
                        message = "The autosave interval is below 1 min!" & vbCrLf & "This is small and won't be accurate. Do you want to keep it?"

                    Case Else
                        message = ""
                End Select
                Flag_Mesg = False
            End If

            If message <> "" Then
                ' The numeric style passed to MsgBox produces a dialog whose answer is matched
                ' against Yes and No. Answering No leaves the stored interval unchanged.
                resp = CStr(292)
                Dim response = MsgBox(message, CDbl(resp))
                Select Case response
                    Case MsgBoxResult.Yes

                    Case MsgBoxResult.No
                        GoTo Pas_lautosave
                End Select
            End If

            .AutoSaveInterval_U = cboUnit_AutoSave.Text
            .AutoSaveInterval_SI = (CDbl(text_AutoSave.Text) * (Factor_Unit("time", .AutoSaveInterval_U)))
            ' Any interval under 0.001 base units is stored as exactly 0.
            If GEN_Info.AutoSaveInterval_SI < 0.001 Then .AutoSaveInterval_SI = 0
            Interval_SI = .AutoSaveInterval_SI

        End With

Pas_lautosave:
        Dim LBAutoSaveFlag As String = "False"
        If GEN_Info.AutoSaveFlag Then LBAutoSaveFlag = "True"

        Dim LBAutosaveKeepFile As String = "False"
        If GEN_Info.AutosaveKeepFile Then LBAutosaveKeepFile = "True"

        ' The flags are written as the strings "True" or "False". The interval is written in base
        ' units together with its unit name.
        SaveSetting(My.Application.Info.Title, "Autosave", "AutoSaveFlag_string", LBAutoSaveFlag)
        SaveSetting(My.Application.Info.Title, "Autosave", "AutosaveKeepFile_string", LBAutosaveKeepFile)
        SaveSetting(My.Application.Info.Title, "Autosave", "AutoSaveInterval_SI", CStr(GEN_Info.AutoSaveInterval_SI))
        SaveSetting(My.Application.Info.Title, "Autosave", "AutoSaveInterval_U", GEN_Info.AutoSaveInterval_U)

        Actualise_Frames()

' Any runtime error jumps here, which skips the save and the refresh entirely.
Error_handler:

    End Sub



    Private Sub chkCheckForNewVersion_CheckedChanged(sender As Object, e As EventArgs) Handles chkCheckForNewVersion.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If chkCheckForNewVersion.Checked Then
            ' Stores -1 or 0, which CBool in Actualise_Frames reads back as True or False.
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CheckNewVersion", CStr(-1))
        Else
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CheckNewVersion", CStr(0))
        End If
        Actualise_Frames()
    End Sub

    Private Sub chkDisableCheckUpdates_CheckedChanged(sender As Object, e As EventArgs) Handles chkDisableCheckUpdates.CheckedChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If chkDisableCheckUpdates.Checked Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CheckDisable", CStr(-1))
            ' Disabling update checks also stores the new-version check as off. The
            ' Actualise_Frames call below then unchecks and locks that box.
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CheckNewVersion", CStr(0))
            chkCheckForNewVersion.Enabled = False
        Else
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CheckDisable", CStr(0))
            chkCheckForNewVersion.Enabled = True

        End If
        Actualise_Frames()
    End Sub

    Private Sub chkShowToolBar_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowToolBar.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If chkShowToolBar.Checked Then
            ' The main window's toolbar is shown or hidden at once, and the choice is also saved
            ' for later sessions. The status bar handler below works the same way.
            frmGEN_Main.tbToolBar.Visible = True
            SaveSetting(My.Application.Info.Title, "Settings_v8", "ToolBarState", CStr(-1))
        Else
            frmGEN_Main.tbToolBar.Visible = False
            SaveSetting(My.Application.Info.Title, "Settings_v8", "ToolBarState", CStr(0))
        End If
    End Sub

    Private Sub chkShowStatusBar_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowStatusBar.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If chkShowStatusBar.Checked Then
            frmGEN_Main.sbStatusBar.Visible = True
            SaveSetting(My.Application.Info.Title, "Settings_v8", "StatusBarState", CStr(-1))
        Else
            frmGEN_Main.sbStatusBar.Visible = False
            SaveSetting(My.Application.Info.Title, "Settings_v8", "StatusBarState", CStr(0))
        End If
    End Sub

    Private Sub chkSaveOpenedProjectWhileSaveAs_CheckedChanged(sender As Object, e As EventArgs) Handles chkSaveOpenedProjectWhileSaveAs.CheckedChanged


        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If chkSaveOpenedProjectWhileSaveAs.Checked Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "SaveAs_SaveOldProject", CStr(-1))
        Else
            SaveSetting(My.Application.Info.Title, "Settings_v8", "SaveAs_SaveOldProject", CStr(0))
        End If

    End Sub

    Private Sub btnRestoreWarnings_Click(sender As Object, e As EventArgs) Handles btnRestoreWarnings.Click
        ' Setting Checked raises that box's CheckedChanged handler, which saves
        ' SaveAs_SaveOldProject as -1. Then the rescale warning flag is set back to "True".
        chkSaveOpenedProjectWhileSaveAs.Checked = True
        SaveSetting(My.Application.Info.Title, "Settings_v8", "Warning_RescaleEndPoints", "True")

    End Sub


    ''' <summary>
    ''' The handler runs after the click has toggled the box. A box that was just unchecked is set
    ''' back to checked, so one of the pair always stays selected. A newly checked box clears the
    ''' other one, saves the mode and recolours the main window.
    ''' </summary>
    Private Sub CheckBox_Click(sender As Object, e As EventArgs) Handles CheckBoxLight.Click, CheckBoxDark.Click

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        If sender.checked = False Then
            sender.checked = True
        Else
            If sender.name = "CheckBoxLight" Then
                CheckBoxDark.CheckState = CheckState.Unchecked
                SaveSetting(My.Application.Info.Title, "Settings_v8", "AppearanceMode", "True")
            Else
                CheckBoxLight.CheckState = CheckState.Unchecked
                SaveSetting(My.Application.Info.Title, "Settings_v8", "AppearanceMode", "False")
            End If

            frmGEN_Main.ChangeBackColorMain()
        End If

    End Sub

    Private Sub chkShowRedundantFrames_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowRedundantFrames.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        ' The stored key means "show less", so it is saved as the opposite of this box.
        If chkShowRedundantFrames.Checked Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "ShowingLessOption", "False")
        Else
            SaveSetting(My.Application.Info.Title, "Settings_v8", "ShowingLessOption", "True")
        End If
    End Sub
End Class
