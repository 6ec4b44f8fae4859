' Form for choosing which data series and which reference and non-reference pressure and
' saturation profiles enter the optimization objective, with a weight, an error and a points-only
' option for each. Load gathers the numbered row controls into arrays, restores the saved
' position, colours the group boxes, and disables every row whose source series has no points.
' Each checkbox and text handler is skipped while Navigation.Flag_ActualiseFrames or
' Navigation.Flag_Initialization is raised. Otherwise it copies the control state into TPF_Optim,
' usually sets Navigation.Modif and then calls Validate_Renamed. The key handlers publish the
' pressed key and its modifiers through Navigation, and the Feuille_Visible flag for this form is
' raised in Load and lowered on close.
Partial Friend Class frmTPF_Optim_Objective
    Inherits System.Windows.Forms.Form
    '----------------------------------------------------
    '-- Ecran de paramètrage de l'optimisation des modeles
    '----------------------------------------------------

    Public WithEvents _txtWeight_Data_11 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Rows 11 and 12 are declared with the same name prefixes that Load passes to InitArray, so
    ''' they join rows 0 to 10 in the checkData, checkData_Points, txtError_Data and txtWeight_Data
    ''' arrays.
    ''' </summary>
    Public WithEvents _check_Data_11 As System.Windows.Forms.CheckBox
    Public WithEvents _txtError_Data_11 As System.Windows.Forms.TextBox
    Public WithEvents _checkData_Points_11 As System.Windows.Forms.CheckBox
    Public WithEvents _txtWeight_Data_12 As System.Windows.Forms.TextBox
    Public WithEvents _check_Data_12 As System.Windows.Forms.CheckBox
    Public WithEvents _txtError_Data_12 As System.Windows.Forms.TextBox
    Public WithEvents _checkData_Points_12 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' KeyPreview is set in Load, so this handler runs for key presses anywhere on the form and
    ''' stores the key for other code that reads Navigation.
    ''' </summary>
    Private Sub frmTPF_Optim_Objective_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing KeyData by &H10000 moves the Shift, Control and Alt bits down to 1, 2 and 4;
        ' for Ctrl+S, KeyData is &H20053, which gives 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = KeyCode
        ' Escape raises Flag_Simul_Stop, and nothing in this form lowers it again.
        If KeyCode = System.Windows.Forms.Keys.Escape Then Navigation.Flag_Simul_Stop = True
        ' The mask And 7 keeps only the Shift, Control and Alt bits.
        Navigation.Flag_KeyShift = Shift And 7
    End Sub

    ''' <summary>
    ''' Releasing any key clears both Navigation key fields, even while another key is still held
    ''' down.
    ''' </summary>
    Private Sub frmTPF_Optim_Objective_KeyUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmTPF_Optim_Objective_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Without KeyPreview, the form-level KeyDown and KeyUp handlers would not see keys typed
        ' into the child controls.
        Me.KeyPreview = True

        Dim ctrl As System.Windows.Forms.Control
        Dim i As Short
        Dim ctrls() As Object
        Dim objTxt As Object

        ' Each group of numbered controls comes from InitArray by prefix and is copied into a
        ' typed array. Array.Copy throws InvalidCastException if any element is not of the target
        ' control type, and an empty result gives a zero-length array.
        ctrls = InitArray(Me, "_CheckFitOnBT_", Nothing)
        ReDim CheckFitOnBT(ctrls.Length - 1)
        Array.Copy(ctrls, CheckFitOnBT, CheckFitOnBT.Length)

        ctrls = InitArray(Me, "_check_Data_", Nothing)
        ReDim checkData(ctrls.Length - 1)
        Array.Copy(ctrls, checkData, checkData.Length)

        ctrls = InitArray(Me, "_checkData_Points_", Nothing)
        ReDim checkData_Points(ctrls.Length - 1)
        Array.Copy(ctrls, checkData_Points, checkData_Points.Length)

        ctrls = InitArray(Me, "_txtError_Data_", Nothing)
        ReDim txtError_Data(ctrls.Length - 1)
        Array.Copy(ctrls, txtError_Data, txtError_Data.Length)

        ctrls = InitArray(Me, "_txtWeight_Data_", Nothing)
        ReDim txtWeight_Data(ctrls.Length - 1)
        Array.Copy(ctrls, txtWeight_Data, txtWeight_Data.Length)

        ' The position is read from the user settings under the application title and section
        ' Settings_v8, with defaults of 135 and 0. FormClosed writes back to the same two keys.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_ObjectiveLeft", CStr(135.0)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_ObjectiveTop", CStr(0)))

        Me.BackColor = Color_Optim
        ' Only top-level GroupBoxes are recoloured. Inside each one, TextBoxes are shown read-only
        ' only when the group's name contains Error in any letter case, and other TextBoxes keep
        ' their colour. The Else gives Color_Optim to every child that is not a TextBox.
        For Each ctrl In Controls
            If TypeOf ctrl Is GroupBox Then
                ctrl.BackColor = Color_Optim
                For Each objTxt In ctrl.Controls
                    If TypeOf objTxt Is TextBox Then
                        If InStr(ctrl.Name, "Error", CompareMethod.Text) > 0 Then objTxt.BackColor = Color_Read_Only ' pour les erreurs
                    Else
                        objTxt.BackColor = Color_Optim
                    End If
                Next
            End If
        Next ctrl

        ' FrameBlocTimeParam_Nb is reset to 0 each time the form loads.
        FrameBlocTimeParam_Nb = 0

        With TPF_Optim

            ' Rows 0 to 12 are the thirteen rows that the handlers below cover, so each of the
            ' four row arrays needs at least 13 entries or checkData(i) throws. Indice_Data maps a
            ' row to its slot in VAR_EditPoints. A slot with no points disables the row and clears
            ' its Fit_Data flag.
            For i = 0 To 12
                ' Indice is shared state, not a local variable, so it keeps the last index
                ' assigned here after Load ends.
                Indice = .Indice_Data(i)
                If VAR_EditPoints(Indice).NbPoints = 0 Then
                    checkData(i).Enabled = False
                    txtWeight_Data(i).Enabled = False
                    checkData_Points(i).Enabled = False
                    txtError_Data(i).Enabled = False
                    .Fit_Data(i) = False
                End If
            Next i

            ' Each profile group is checked twice, once in VAR_EditPoints and once in
            ' VAR_DataPoints. The index pairs are 32/36 for reference saturation, 38/37 for
            ' non-reference saturation, 49/33 for reference pressure and 50/34 for non-reference
            ' pressure. If either count is zero, the group is disabled and its Fit flag is
            ' cleared.
            Indice = 32 ' refSaturationProfils
            If VAR_EditPoints(Indice).NbPoints = 0 Then
                .Fit_RefSaturationProfils = False
                checkRefSaturationProfils.Enabled = False
                txtWeight_RefSaturationProfils.Enabled = False
                checkRefSaturationProfils_Points.Enabled = False
                txtError_RefSaturationProfils.Enabled = False
            End If

            Indice = 36
            ' A check that passes sets nothing back to Enabled, so the group keeps its designer
            ' state unless an empty series disables it.
            If VAR_DataPoints(Indice).NbPoints = 0 Then
                ' evolution 20100213
                .Fit_RefSaturationProfils = False
                checkRefSaturationProfils.Enabled = False
                txtWeight_RefSaturationProfils.Enabled = False
                checkRefSaturationProfils_Points.Enabled = False
                txtError_RefSaturationProfils.Enabled = False
            End If

            Indice = 38 ' nonrefSaturationProfils
            If VAR_EditPoints(Indice).NbPoints = 0 Then
                .Fit_NonRefSaturationProfils = False
                checkNonRefSaturationProfils.Enabled = False
                txtWeight_NonRefSaturationProfils.Enabled = False
                checkNonRefSaturationProfils_Points.Enabled = False
                txtError_NonRefSaturationProfils.Enabled = False
            End If

            Indice = 37
            If VAR_DataPoints(Indice).NbPoints = 0 Then
                ' evolution 20100213
                .Fit_NonRefSaturationProfils = False
                checkNonRefSaturationProfils.Enabled = False
                txtWeight_NonRefSaturationProfils.Enabled = False
                checkNonRefSaturationProfils_Points.Enabled = False
                txtError_NonRefSaturationProfils.Enabled = False
            End If

            Indice = 49 ' refPressureProfils
            If VAR_EditPoints(Indice).NbPoints = 0 Then
                .Fit_RefPressureProfils = False
                checkRefPressureProfils.Enabled = False
                txtWeight_RefPressureProfils.Enabled = False
                checkRefPressureProfils_Points.Enabled = False
                txtError_RefPressureProfils.Enabled = False
            End If

            Indice = 33
            If VAR_DataPoints(Indice).NbPoints = 0 Then
                ' evolution 20100213
                .Fit_RefPressureProfils = False
                checkRefPressureProfils.Enabled = False
                txtWeight_RefPressureProfils.Enabled = False
                checkRefPressureProfils_Points.Enabled = False
                txtError_RefPressureProfils.Enabled = False
            End If

            Indice = 50 ' nonrefPressureProfils
            If VAR_EditPoints(Indice).NbPoints = 0 Then
                .Fit_NonRefPressureProfils = False
                checkNonRefPressureProfils.Enabled = False
                txtWeight_NonRefPressureProfils.Enabled = False
                checkNonRefPressureProfils_Points.Enabled = False
                txtError_NonRefPressureProfils.Enabled = False
            End If

            Indice = 34
            If VAR_DataPoints(Indice).NbPoints = 0 Then
                ' evolution 20100213
                .Fit_NonRefPressureProfils = False
                checkNonRefPressureProfils.Enabled = False
                txtWeight_NonRefPressureProfils.Enabled = False
                checkNonRefPressureProfils_Points.Enabled = False
                txtError_NonRefPressureProfils.Enabled = False
            End If

        End With

        ' The size is fixed at 421 by 543 on every load, whatever size was on screen at the last
        ' close.
        Me.Width = 421
        Me.Height = 543
        ' For example, with Main_Height 600 and a restored Top of 450, 450 + 2500/15 (about 166.7)
        ' exceeds 600, so Top is reset to 20. Left is checked the same way with 1000/15 (about
        ' 66.7) and falls back to 67.
        If Me.Top + 2500 / 15 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 1000 / 15 > GEN_Info.Main_Width Then Me.Left = 67

        ' This is raised after all initialisation and is lowered in FormClosing and FormClosed.
        Navigation.Feuille_Visible(FORM_TPF_OPTIM_OBJECTIVE) = True
    End Sub

    Private Sub frmTPF_Optim_Objective_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so this handler never stops the form from
        ' closing.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' Validate_Renamed runs only when the user closes the window, and is skipped for closes
        ' with any other CloseReason.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Call Validate_Renamed()
            Navigation.Feuille_Visible(FORM_TPF_OPTIM_OBJECTIVE) = False
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub frmTPF_Optim_Objective_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The position is saved only in the Normal window state, so a minimized or maximized
        ' placement is not restored at the next Load.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_ObjectiveLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_ObjectiveTop", CStr(Me.Top))
        End If

        ' This is cleared for every close reason, including those that FormClosing ignores.
        Navigation.Feuille_Visible(FORM_TPF_OPTIM_OBJECTIVE) = False
    End Sub

    ''' <summary>
    ''' One handler serves all thirteen row checkboxes, 0 to 12, and getIndex gives the row number
    ''' used with checkData and the TPF_Optim arrays.
    ''' </summary>
    Private Sub checkData_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _check_Data_10.CheckStateChanged, _check_Data_9.CheckStateChanged, _check_Data_8.CheckStateChanged, _check_Data_7.CheckStateChanged, _check_Data_6.CheckStateChanged, _check_Data_4.CheckStateChanged, _check_Data_5.CheckStateChanged, _check_Data_3.CheckStateChanged, _check_Data_2.CheckStateChanged, _check_Data_1.CheckStateChanged, _check_Data_0.CheckStateChanged, _check_Data_11.CheckStateChanged, _check_Data_12.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim Index As Short = getIndex(eventSender)

        With TPF_Optim
            ' CheckState converts to Boolean, so Unchecked (0) gives False and both Checked (1)
            ' and Indeterminate (2) give True.
            .Fit_Data(Index) = checkData(Index).CheckState
            ' Only turning a row on is checked. With no points at the slot found through
            ' Indice_Data, the fit flag goes back to False after the message.
            If .Fit_Data(Index) Then
                Indice = TPF_Optim.Indice_Data(Index)
                If VAR_EditPoints(Indice).NbPoints = 0 Then
                    MsgBox("error: no experimental points")
                    .Fit_Data(Index) = False
                End If
            End If
            ' Modif is raised whether or not the fit flag was accepted.
            Navigation.Modif = True
            Call Validate_Renamed()
        End With
    End Sub

    Private Sub checkData_Points_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _checkData_Points_10.CheckStateChanged, _checkData_Points_9.CheckStateChanged, _checkData_Points_8.CheckStateChanged, _checkData_Points_7.CheckStateChanged, _checkData_Points_6.CheckStateChanged, _checkData_Points_5.CheckStateChanged, _checkData_Points_4.CheckStateChanged, _checkData_Points_3.CheckStateChanged, _checkData_Points_2.CheckStateChanged, _checkData_Points_1.CheckStateChanged, _checkData_Points_0.CheckStateChanged, _checkData_Points_11.CheckStateChanged, _checkData_Points_12.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim Index As Short = getIndex(eventSender)

        With TPF_Optim
            ' Unlike Fit_Data, the points flag is stored with no check for an empty series.
            .FitPts_Data(Index) = checkData_Points(Index).CheckState
            Navigation.Modif = True
            Call Validate_Renamed()
        End With
    End Sub

    Private Sub CheckFitOnAllBT_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CheckFitOnAllBT.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Call Validate_Renamed()

    End Sub
    ''' <summary>
    ''' Only _CheckFitOnBT_0 is wired to this handler. It reads its row index and then just calls
    ''' Validate_Renamed, as the CheckFitOnAllBT handler does.
    ''' </summary>
    Private Sub CheckFitOnBT_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _CheckFitOnBT_0.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        Dim Index As Short = getIndex(eventSender)

        Call Validate_Renamed()

    End Sub
    Private Sub CheckFittingTimes_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CheckFittingTimes.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

        ' The checkbox shows or hides graph 55. Indice is set to the same 55 just before
        ' TPF_Lance_Graph_XY is called, and Feuille_Focus is reset to 0. Validate_Renamed is not
        ' called here.
        VAR_DisplayGraph_XY(55).Visible = CheckFittingTimes.CheckState
        Indice = 55
        Navigation.Modif = True
        Navigation.Feuille_Focus = 0
        Call TPF_Lance_Graph_XY()
    End Sub

    ''' <summary>
    ''' The log-scale option and its reverse only call Validate_Renamed. Neither sets Modif.
    ''' </summary>
    Private Sub checkLogScale_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkLogScale.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkLogScale_reverse_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ChecklogScale_reverse.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Modif is raised before the checks, so even a refused selection counts as a change.
    ''' </summary>
    Private Sub checknonrefpressureProfils_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkNonRefPressureProfils.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub

        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Navigation.Modif = True
        TPF_Optim.Fit_NonRefPressureProfils = checkNonRefPressureProfils.CheckState

        ' Only turning the option on is checked, first against VAR_EditPoints(50) and then against
        ' VAR_DataPoints(34). The first empty source shows a message, clears the flag, calls
        ' Validate_Renamed and exits, so every path calls it exactly once.
        If TPF_Optim.Fit_NonRefPressureProfils Then
            Indice = 50
            If VAR_EditPoints(Indice).NbPoints = 0 Then
                MsgBox("error: no experimental points")
                TPF_Optim.Fit_NonRefPressureProfils = False
                Call Validate_Renamed()
                Exit Sub
            End If
            Indice = 34
            If VAR_DataPoints(Indice).NbPoints = 0 Then
                MsgBox("error: no experimental points")
                TPF_Optim.Fit_NonRefPressureProfils = False
                Call Validate_Renamed()
                Exit Sub
            End If
        End If

        Call Validate_Renamed()
    End Sub

    Private Sub checknonrefpressureProfils_Points_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkNonRefPressureProfils_Points.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' Unchecking is never kept. Setting Checked raises CheckStateChanged again, and that
        ' second pass finds the box checked, shows no message and makes no further change. The
        ' user therefore sees one message.
        If checkNonRefPressureProfils_Points.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            MsgBox("profiles can be fitted on data points only")
        End If
        checkNonRefPressureProfils_Points.CheckState = System.Windows.Forms.CheckState.Checked
        ' The points flag is forced to True without raising Modif or calling Validate_Renamed.
        TPF_Optim.FitPoints_NonRefPressureProfils = True
    End Sub

    ''' <summary>
    ''' Same pattern as the non-reference pressure handler, using VAR_EditPoints(38) and
    ''' VAR_DataPoints(37), the same pair that Load uses to disable this group.
    ''' </summary>
    Private Sub checknonrefSaturationProfils_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkNonRefSaturationProfils.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        If Navigation.Flag_Initialization Then Exit Sub

        Navigation.Modif = True
        TPF_Optim.Fit_NonRefSaturationProfils = checkNonRefSaturationProfils.CheckState

        If TPF_Optim.Fit_NonRefSaturationProfils Then
            Indice = 38
            If VAR_EditPoints(Indice).NbPoints = 0 Then
                MsgBox("error: no experimental points")
                TPF_Optim.Fit_NonRefSaturationProfils = False
                Call Validate_Renamed()
                Exit Sub
            End If
            Indice = 37
            If VAR_DataPoints(Indice).NbPoints = 0 Then
                MsgBox("error: no experimental points")
                TPF_Optim.Fit_NonRefSaturationProfils = False
                Call Validate_Renamed()
                Exit Sub
            End If
        End If

        Call Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Like the other points-only boxes, this one is re-checked at once, and the nested
    ''' CheckStateChanged it raises returns without a second message.
    ''' </summary>
    Private Sub checknonrefSaturationProfils_Points_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkNonRefSaturationProfils_Points.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If checkNonRefSaturationProfils_Points.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            MsgBox("profiles can be fitted on data points only")
        End If
        checkNonRefSaturationProfils_Points.CheckState = System.Windows.Forms.CheckState.Checked
        TPF_Optim.FitPoints_NonRefSaturationProfils = True
    End Sub

    ''' <summary>
    ''' Reference pressure uses VAR_EditPoints(49) first and then VAR_DataPoints(33). Turning it off
    ''' skips both checks and goes straight to Validate_Renamed.
    ''' </summary>
    Private Sub checkrefpressureProfils_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkRefPressureProfils.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        If Navigation.Flag_Initialization Then Exit Sub

        Navigation.Modif = True
        TPF_Optim.Fit_RefPressureProfils = checkRefPressureProfils.CheckState

        If TPF_Optim.Fit_RefPressureProfils Then
            Indice = 49
            If VAR_EditPoints(Indice).NbPoints = 0 Then
                MsgBox("error: no experimental points")
                TPF_Optim.Fit_RefPressureProfils = False
                Call Validate_Renamed()
                Exit Sub
            End If
            Indice = 33
            If VAR_DataPoints(Indice).NbPoints = 0 Then
                MsgBox("error: no experimental points")
                TPF_Optim.Fit_RefPressureProfils = False
                Call Validate_Renamed()
                Exit Sub
            End If
        End If

        Call Validate_Renamed()
    End Sub
    ''' <summary>
    ''' The reference pressure points option is always stored as True, whatever the user clicked.
    ''' </summary>
    Private Sub checkrefpressureProfils_Points_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkRefPressureProfils_Points.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If checkRefPressureProfils_Points.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            MsgBox("profiles can be fitted on data points only")
        End If
        checkRefPressureProfils_Points.CheckState = System.Windows.Forms.CheckState.Checked
        TPF_Optim.FitPoints_RefPressureProfils = True
    End Sub

    ''' <summary>
    ''' Reference saturation checks VAR_EditPoints(32) and then VAR_DataPoints(36). The first empty
    ''' series stops the handler after one message.
    ''' </summary>
    Private Sub checkrefSaturationProfils_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkRefSaturationProfils.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        If Navigation.Flag_Initialization Then Exit Sub

        Navigation.Modif = True
        TPF_Optim.Fit_RefSaturationProfils = checkRefSaturationProfils.CheckState

        If TPF_Optim.Fit_RefSaturationProfils Then
            Indice = 32
            If VAR_EditPoints(Indice).NbPoints = 0 Then
                MsgBox("error: no experimental points")
                TPF_Optim.Fit_RefSaturationProfils = False
                Call Validate_Renamed()
                Exit Sub
            End If
            Indice = 36
            If VAR_DataPoints(Indice).NbPoints = 0 Then
                MsgBox("error: no experimental points")
                TPF_Optim.Fit_RefSaturationProfils = False
                Call Validate_Renamed()
                Exit Sub
            End If
        End If

        Call Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Unchecking reference saturation points shows the message once, and the box ends up Checked
    ''' again through the re-entrant event.
    ''' </summary>
    Private Sub checkrefSaturationProfils_Points_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkRefSaturationProfils_Points.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If checkRefSaturationProfils_Points.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            MsgBox("profiles can be fitted on data points only")
        End If
        checkRefSaturationProfils_Points.CheckState = System.Windows.Forms.CheckState.Checked
        TPF_Optim.FitPoints_RefSaturationProfils = True
    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        ' stocke les donnees modifiées dans l'écran
        Call Validate_Renamed()

    End Sub

    ''' <summary>
    ''' SelectAllText is given ActiveControl, not eventSender, and every Enter handler in this form
    ''' follows the same pattern.
    ''' </summary>
    Private Sub txtBase_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtBase.Enter
        SelectAllText(ActiveControl)
    End Sub
    ''' <summary>
    ''' Only Flag_ActualiseFrames is tested here, so this runs even while Flag_Initialization is
    ''' raised. eventArgs.Cancel is never set, so focus always leaves the box.
    ''' </summary>
    Private Sub txtBase_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBase.Validating
        ' verrification  si l eeffectue avant chaque tt evenement fonction de l'ecran sauf Quit
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        ' remarque une des actions previalables ou alternative  est la lecture des valeurs de l'ecran oblogatoire si on veut faire de val. 
        ' la validation des valeurs en cours sur l ecran et avant la sortie 
        ' verification de coherence
        ' le flag_error permet de sortie sans aucune action possible
        ' seul le bouton quitter est accessible

        ' si ok on stocke toutes les valeurs de l'ecran dans le tableau des variables

        Call Validate_Renamed()
    End Sub

    Private Sub txtTemps_NbparBT_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtTemps_NbparBT.Enter
        SelectAllText(ActiveControl)
    End Sub

    ''' <summary>
    ''' Like txtBase, this box calls Validate_Renamed when it loses focus and never cancels the
    ''' move.
    ''' </summary>
    Private Sub txtTemps_NbparBT_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtTemps_NbparBT.Validating
        ' verrification  si l eeffectue avant chaque tt evenement fonction de l'ecran sauf Quit
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        ' remarque une des actions previalables ou alternative  est la lecture des valeurs de l'ecran oblogatoire si on veut faire de val. 
        ' la validation des valeurs en cours sur l ecran et avant la sortie 
        ' verification de coherence
        ' le flag_error permet de sortie sans aucune action possible
        ' seul le bouton quitter est accessible

        ' si ok on stocke toutes les valeurs de l'ecran dans le tableau des variables

        Call Validate_Renamed()
    End Sub

    ''' <summary>
    ''' All thirteen weight boxes, rows 0 to 12, share this Enter handler.
    ''' </summary>
    Private Sub txtWeight_Data_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _txtWeight_Data_7.Enter, _txtWeight_Data_10.Enter, _txtWeight_Data_9.Enter, _txtWeight_Data_8.Enter, _txtWeight_Data_6.Enter, _txtWeight_Data_5.Enter, _txtWeight_Data_4.Enter, _txtWeight_Data_3.Enter, _txtWeight_Data_2.Enter, _txtWeight_Data_1.Enter, _txtWeight_Data_0.Enter, _txtWeight_Data_11.Enter, _txtWeight_Data_12.Enter
        Dim Index As Short = getIndex(eventSender)

        SelectAllText(ActiveControl)
    End Sub

    ''' <summary>
    ''' One Validating handler serves every weight row. Each edited weight leads to a
    ''' Validate_Renamed call unless Flag_ActualiseFrames is raised.
    ''' </summary>
    Private Sub txtWeight_Data_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtWeight_Data_7.Validating, _txtWeight_Data_10.Validating, _txtWeight_Data_9.Validating, _txtWeight_Data_8.Validating, _txtWeight_Data_6.Validating, _txtWeight_Data_5.Validating, _txtWeight_Data_4.Validating, _txtWeight_Data_3.Validating, _txtWeight_Data_2.Validating, _txtWeight_Data_1.Validating, _txtWeight_Data_0.Validating, _txtWeight_Data_11.Validating, _txtWeight_Data_12.Validating
        Dim Index As Short = getIndex(eventSender)

        ' verrification  si l eeffectue avant chaque tt evenement fonction de l'ecran sauf Quit
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        ' remarque une des actions previalables ou alternative  est la lecture des valeurs de l'ecran oblogatoire si on veut faire de val. 
        ' la validation des valeurs en cours sur l ecran et avant la sortie 
        ' verification de coherence
        ' le flag_error permet de sortie sans aucune action possible
        ' seul le bouton quitter est accessible

        ' si ok on stocke toutes les valeurs de l'ecran dans le tableau des variables
        Call Validate_Renamed()
    End Sub

    ''' <summary>
    ''' The non-reference pressure weight box is wired separately from the numbered rows, and works
    ''' like the other text boxes on entry and validation.
    ''' </summary>
    Private Sub txtWeight_NonRefPressureProfils_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtWeight_NonRefPressureProfils.Enter
        SelectAllText(ActiveControl)
    End Sub

    ''' <summary>
    ''' Only the non-reference pressure weight box has a Validating handler among the profile
    ''' weights in this file. It calls Validate_Renamed unless Flag_ActualiseFrames is raised.
    ''' </summary>
    Private Sub txtWeight_nonrefpressureprofils_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtWeight_NonRefPressureProfils.Validating
        ' verrification  si l eeffectue avant chaque tt evenement fonction de l'ecran sauf Quit
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        ' remarque une des actions previalables ou alternative  est la lecture des valeurs de l'ecran oblogatoire si on veut faire de val. 
        ' la validation des valeurs en cours sur l ecran et avant la sortie 
        ' verification de coherence
        ' le flag_error permet de sortie sans aucune action possible
        ' seul le bouton quitter est accessible

        ' si ok on stocke toutes les valeurs de l'ecran dans le tableau des variables

        Call Validate_Renamed()
    End Sub

End Class
