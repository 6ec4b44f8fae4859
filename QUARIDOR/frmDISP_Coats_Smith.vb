' Lets the user edit three parameters held in DISP (Disp_CS, K_CS and frac_CS), plus mesh count,
' time step, maximum time and point count, and then run a fit, run a single simulation or accept
' the fitted values. Validate_Renamed reads the controls into DISP, converting each typed value to
' SI with Factor_Unit. Actualise_Frames does the reverse: it writes DISP back to the controls and
' raises Navigation.Flag_ActualiseFrames meanwhile, so the change and validating handlers ignore
' those programmatic edits. The command handler first validates and derives the reference length
' and time, then dispatches on the button name and always finishes by resetting the shared stop
' flags, re-enabling the buttons and calling DISP_Moteur. The window position persists between
' sessions under the "Settings_v8" key.
Option Compare Text
Public Class frmDISP_Coats_Smith
    Inherits System.Windows.Forms.Form
#Region "VB6 Stuff"

    ''' <summary>
    ''' Publishes the pressed key and its modifier bits through Navigation so that other code can
    ''' read the current key state.
    ''' </summary>
    Private Sub frmDISP_Coats_Smith_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' Integer division by &H10000 moves the modifier bits (Shift &H10000, Control &H20000, Alt
        ' &H40000) down to 1, 2 and 4, and And 7 keeps those three; Ctrl+A gives KeyData &H20041,
        ' so 2.
        Dim Shift As Short = e.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = (Shift And 7)
    End Sub

    ''' <summary>
    ''' Any key release clears both flags, whichever key was pressed.
    ''' </summary>
    Private Sub frmDISP_Coats_Smith_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmDISP_Coats_Smith_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The saved position is stored as text and passes through CSng before CInt; defaults of
        ' 135 and 0 apply when no setting exists.
        Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_Coats_SmithLeft", CStr(135))))
        Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_Coats_SmithTop", CStr(0))))
        Me.Width = 345
        Me.Height = 471

        ' Pulls the form back when the saved position lies too far right or down; with Top 700 and
        ' Main_Height 800, 866 exceeds 800, so Top becomes 20.
        If Top + 166 > GEN_Info.Main_Height Then
            Top = 20
        End If
        If Left + 66 > GEN_Info.Main_Width Then
            Left = 66
        End If

        UpdateFrameFont(Me)

        txtParam_Final.BackColor = GEN_Definitions.Color_Read_Only
        txtParam_Final_1.BackColor = GEN_Definitions.Color_Read_Only
        txtParam_Final_2.BackColor = GEN_Definitions.Color_Read_Only
        txt_Error.BackColor = GEN_Definitions.Color_Read_Only
        cmdCalculate.BackColor = GEN_Definitions.Color_Calculate
        cmdAccept.BackColor = Color_Accept
        cmdStop.BackColor = Color_Stop
        ' Each unit list is filled from its parameter's U_Type; the maximum-time list uses the
        ' fixed "time_with_PoreVolume" type, which Validate_Renamed and Actualise_Frames also use.
        GEN_Combo_Unit(cboUnitParam, DISP.Disp_CS.U_Type)
        GEN_Combo_Unit(cboUnitParam_1, DISP.K_CS.U_Type)
        GEN_Combo_Unit(cboUnitParam_2, DISP.frac_CS.U_Type)
        GEN_Combo_Unit(cboUnittMax, "time_with_PoreVolume")

        ' Registers the form as open in Navigation; FormClosed clears the same entry.
        Navigation.Feuille_Visible(FORM_DISP_COATS_SMITH) = True
    End Sub

    Private Sub frmDISP_Coats_Smith_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The position is saved only in the normal state, so a minimized or maximized placement is
        ' not stored.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_Coats_SmithLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_Coats_SmithTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(FORM_DISP_COATS_SMITH) = False
    End Sub

    ''' <summary>
    ''' One handler serves four unit lists and routes by control name; Case Else receives only
    ''' cboUnitParam_2. Only the unit name is stored; the SI values stay as they are until
    ''' Validate_Renamed next reads the text using the new unit's factor.
    ''' </summary>
    Private Sub cboUnitParam_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitParam_2.SelectedIndexChanged, cboUnitParam_1.SelectedIndexChanged, cboUnitParam.SelectedIndexChanged, cboUnittMax.SelectedIndexChanged
        ' Skips programmatic changes so that a refresh does not write back into DISP.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Dim eventSenderTmp As System.Windows.Forms.ComboBox = eventSender
        Select Case eventSenderTmp.Name
            Case "cboUnitParam"
                DISP.Disp_CS.U = eventSenderTmp.Text
            Case "cboUnitParam_1"
                DISP.K_CS.U = eventSenderTmp.Text
            Case "cboUnittMax"
                DISP.tMax_U = eventSenderTmp.Text
            Case Else
                DISP.frac_CS.U = eventSenderTmp.Text
        End Select
    End Sub

    ''' <summary>
    ''' Each graph check box carries its index into VAR_DisplayGraph_XY in Tag, and boxes with a
    ''' non-numeric Tag are ignored. Toggling a box redraws the graphs and then re-activates this
    ''' form.
    ''' </summary>
    Private Sub check_graph_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_Graph_Models_Comparison.CheckedChanged, check_Graph_effluent.CheckedChanged, check_Graph__Profiles.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If TypeOf eventSender Is Windows.Forms.CheckBox Then
            With eventSender
                If loIsNumeric(.Tag) Then
                    Indice = eventSender.Tag
                    VAR_DisplayGraph_XY(Indice).Visible = eventSender.Checked
                    Navigation.Modif = True
                    DISP_Lance_Graph_XY()
                    Activate()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Sets which of the three parameters the optimisation may vary.
    ''' </summary>
    Private Sub check_Dispersivity_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_Sf.CheckedChanged, check_K.CheckedChanged, check_Dispersivity.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Dim eventSenderTmp As System.Windows.Forms.CheckBox = eventSender
        Select Case eventSenderTmp.Name
            Case "check_Dispersivity"
                DISP.Disp_CS.Fit = eventSenderTmp.Checked
            Case "check_K"
                DISP.K_CS.Fit = eventSenderTmp.Checked
            Case "check_Sf"
                DISP.frac_CS.Fit = eventSenderTmp.Checked
        End Select
    End Sub

    ''' <summary>
    ''' Shared by three buttons and dispatched on the sender's name. The local Err string hides the
    ''' Err function, which is why the error label calls Microsoft.VisualBasic.Information.Err()
    ''' fully qualified.
    ''' </summary>
    Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click, cmdRun.Click, cmdCalculate.Click
        Dim Flag_Optim As Boolean
        Dim Err As String = ""
        On Error GoTo Error_Renamed
        ' Validate_Renamed throws on unparsable text. The jump then reaches Error_Renamed with Err
        ' still empty, so the error description is shown instead.
        Validate_Renamed()
        With DISP
            ' The reference length must be positive; otherwise no model run starts.
            .L_ref = Sample.Length_SI

            If .L_ref <= 0 Then
                Err = "Please enter the sample length"
                GoTo Error_Renamed
            End If
            ' The reference time is pore volume divided by flow rate: L 0.1 m, section 0.001 m²,
            ' porosity 0.2 and Q 1e-6 m³/s give 2e-5/1e-6 = 20 s. When Q_SI is not positive, t_ref
            ' keeps its previous value.
            If .Q_SI > 0 Then .t_ref = Sample.Length_SI * Sample.Section_SI * Sample.Porosity_SI / .Q_SI
            If .t_ref <= 0 Then
                Err = "Please enter the sample section, the porosity and the flow rate"
                GoTo Error_Renamed
            End If

            Select Case eventSender.Name
                Case "cmdCalculate"
                    ' The buttons stay disabled while the loop runs, so a second click cannot
                    ' start another run.
                    cmdRun.Enabled = False
                    cmdCalculate.Enabled = False
                    cmdAccept.Enabled = False
                    ' The fit starts from the initial guesses, which are copied into the final
                    ' values it will refine.
                    .Disp_CS.Final_SI = .Disp_CS.Initial_SI
                    .K_CS.Final_SI = .K_CS.Initial_SI
                    .frac_CS.Final_SI = .frac_CS.Initial_SI
                    .Result_NbPoints = .nPoints_Asked
                    Actualise_Frames()
                    Navigation.Flag_Optim = True
                    Navigation.Flag_Simul_Stop = False
                    DISP_Optim_Loop_BCNLS(Flag_Optim)
                Case "cmdRun"
                    cmdRun.Enabled = False
                    cmdCalculate.Enabled = False
                    cmdAccept.Enabled = False
                    ' A single simulation uses the initial values directly as the current SI
                    ' values.
                    .Disp_CS.SI = .Disp_CS.Initial_SI
                    .K_CS.SI = .K_CS.Initial_SI
                    .frac_CS.SI = .frac_CS.Initial_SI
                    Navigation.Flag_Simul_Stop = False
                    DISP_Coast_and_Smith_Simulation()
                Case "cmdAccept"
                    ' Accepting makes the fitted results the next initial guesses and redisplays
                    ' them.
                    .Disp_CS.Initial_SI = .Disp_CS.Final_SI
                    .K_CS.Initial_SI = .K_CS.Final_SI
                    .frac_CS.Initial_SI = .frac_CS.Final_SI
                    Actualise_Frames()
            End Select
            ' Every branch ends here, clearing the optimisation stop request, marking the
            ' simulation as stopped and giving back the buttons.
            Navigation.Flag_OptimStop = False
            Navigation.Flag_Simul_Stop = True
            cmdRun.Enabled = True
            cmdCalculate.Enabled = True
            cmdAccept.Enabled = True
            DISP_Moteur()
        End With
        Exit Sub
' Validation messages set earlier take priority, and a runtime error's description is used only
' when none was set.
Error_Renamed:
        If Err = "" Then Err = Microsoft.VisualBasic.Information.Err().Description
        If Err <> "" Then MsgBox(Err)
        ' The buttons are re-enabled so the form is not left locked after a failure.
        cmdRun.Enabled = True
        cmdCalculate.Enabled = True
        cmdAccept.Enabled = True
    End Sub

    ''' <summary>
    ''' Raises both stop flags in Navigation, restores the buttons and calls DISP_Moteur.
    ''' </summary>
    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        Navigation.Flag_OptimStop = True
        Navigation.Flag_Simul_Stop = True
        cmdRun.Enabled = True
        cmdCalculate.Enabled = True
        cmdAccept.Enabled = True
        DISP_Moteur()
    End Sub

    ''' <summary>
    ''' Validating and then refreshing redisplays each value in its own number format and unit.
    ''' </summary>
    Private Sub cmdValidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Validate_Renamed()
        Actualise_Frames()
    End Sub

    ''' <summary>
    ''' Leaving any input box re-reads every input, not just that box. Parse errors only show a
    ''' message; Cancel is never set, so focus still moves on.
    ''' </summary>
    Private Sub txtParam_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_dt.Validating, txt_tmax.Validating, txt_nMesh.Validating, txt_nPoints.Validating, txtParam_Initial_2.Validating, txtParam_Initial_1.Validating, txtParam_Initial.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Try
            Validate_Renamed()
        Catch ex As FormatException
            MsgBox(ex.Message)
        Catch ex As OverflowException
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtParam_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_dt.Enter, txt_tmax.Enter, txt_nMesh.Enter, txt_nPoints.Enter, txtParam_Initial_2.Enter, txtParam_Initial_1.Enter, txtParam_Initial.Enter
        ' Selects the whole content on entry, so typing replaces the old value.
        SelectAllText(ActiveControl)
    End Sub
    ''' <summary>
    ''' Copies the format strings kept in each box's AccessibleDescription into DISP's format
    ''' fields; Actualise_Frames writes them back, so controls and DISP keep matching formats.
    ''' </summary>
    Public Sub Actualise_Format()
        With DISP.Disp_CS
            .Initial_F = txtParam_Initial.AccessibleDescription
            .Final_F = txtParam_Final.AccessibleDescription
        End With
        With DISP.K_CS
            .Initial_F = txtParam_Initial_1.AccessibleDescription
            .Final_F = txtParam_Final_1.AccessibleDescription
        End With
        With DISP.frac_CS
            .Initial_F = txtParam_Initial_2.AccessibleDescription
            .Final_F = txtParam_Final_2.AccessibleDescription
        End With
        With DISP
            .Error_F = txt_Error.AccessibleDescription
            .nMesh_F = txt_nMesh.AccessibleDescription
            .tMax_F = txt_tmax.AccessibleDescription
            .dt_F = txt_dt.AccessibleDescription
        End With
    End Sub
    Public Sub Actualise_Frames()
        Dim Calc_value As Double
        Dim Index As Integer
        ' A failing line, such as an unknown unit or index, is skipped and the refresh goes on, so
        ' the flag is still cleared at the end.
        On Error Resume Next
        Navigation.Flag_ActualiseFrames = True
        With DISP.Disp_CS
            check_Dispersivity.Checked = .Fit
            cboUnitParam.Text = .U
            ' Shown value is the SI value divided by the unit factor; with a factor of 0.01, an
            ' Initial_SI of 0.002 displays as 0.2.
            Calc_value = .Initial_SI / Factor_Unit(.U_Type, .U)
            txtParam_Initial.Text = Calc_value.ToString(.Initial_F)
            txtParam_Initial.AccessibleDescription = .Initial_F
            Calc_value = .Final_SI / Factor_Unit(.U_Type, .U)
            txtParam_Final.Text = Calc_value.ToString(.Final_F)
            txtParam_Final.AccessibleDescription = .Final_F
        End With
        With DISP.K_CS
            check_K.Checked = .Fit
            cboUnitParam_1.Text = .U
            Calc_value = .Initial_SI / Factor_Unit(.U_Type, .U)
            txtParam_Initial_1.Text = Calc_value.ToString(.Initial_F)
            txtParam_Initial_1.AccessibleDescription = .Initial_F
            Calc_value = .Final_SI / Factor_Unit(.U_Type, .U)
            txtParam_Final_1.Text = Calc_value.ToString(.Final_F)
            txtParam_Final_1.AccessibleDescription = .Final_F
        End With
        With DISP.frac_CS
            check_Sf.Checked = .Fit
            cboUnitParam_2.Text = .U
            Calc_value = .Initial_SI / Factor_Unit(.U_Type, .U)
            txtParam_Initial_2.Text = Calc_value.ToString(.Initial_F)
            txtParam_Initial_2.AccessibleDescription = .Initial_F
            Calc_value = .Final_SI / Factor_Unit(.U_Type, .U)
            txtParam_Final_2.Text = Calc_value.ToString(.Final_F)
            txtParam_Final_2.AccessibleDescription = .Final_F
        End With
        With DISP
            ' The error box shows the Ecart entry at index NbSteps, the last step recorded by the
            ' optimisation.
            Index = GEN_Optim_Function.NbSteps
            txt_Error.Text = GEN_Optim_Function.Ecart(Index).ToString(.Error_F)
            txt_Error.AccessibleDescription = .Error_F
            txt_nMesh.Text = .nMesh.ToString(.nMesh_F)
            txt_nMesh.AccessibleDescription = .nMesh_F
            txt_dt.Text = .dt.ToString(.dt_F)
            txt_dt.AccessibleDescription = .dt_F
            cboUnittMax.Text = .tMax_U
            ' A non-positive maximum time is replaced by the LargerX_Values_SI of
            ' VAR_EditPoints(15) before display.
            If .tMax_SI <= 0 Then
                .tMax_SI = VAR_EditPoints(15).LargerX_Values_SI
            End If
            Calc_value = .tMax_SI / Factor_Unit("time_with_PoreVolume", .tMax_U)
            txt_tmax.Text = Calc_value.ToString(.tMax_F)
            txt_tmax.AccessibleDescription = .tMax_F
            ' The point count is shown without a format string.
            txt_nPoints.Text = .nPoints_Asked.ToString()
        End With
        With frameViewGraphs
            ' Syncs each numbered graph check box with its curve's current visibility.
            For Each ctl As CheckBox In .Controls
                With ctl
                    If loIsNumeric(.Tag) Then
                        Index = ctl.Tag
                        ctl.Checked = VAR_DisplayGraph_XY(Index).Visible
                    End If
                End With
            Next
        End With
        Navigation.Flag_ActualiseFrames = False

    End Sub
    ''' <summary>
    ''' Reads the controls in order into DISP. Double.Parse throws FormatException or
    ''' OverflowException on bad text, and groups read before the failure are already stored, so
    ''' DISP can be left partly updated.
    ''' </summary>
    Public Sub Validate_Renamed()
        With DISP.Disp_CS
            .U = cboUnitParam.Text
            ' SI value equals the unit factor times the typed number, the inverse of the division
            ' in Actualise_Frames.
            .Initial_SI = Factor_Unit(.U_Type, .U) * Double.Parse(txtParam_Initial.Text)
            .Final_SI = Factor_Unit(.U_Type, .U) * Double.Parse(txtParam_Final.Text)
        End With
        With DISP.K_CS
            .U = cboUnitParam_1.Text
            .Initial_SI = Factor_Unit(.U_Type, .U) * Double.Parse(txtParam_Initial_1.Text)
            .Final_SI = Factor_Unit(.U_Type, .U) * Double.Parse(txtParam_Final_1.Text)
        End With
        With DISP.frac_CS
            .U = cboUnitParam_2.Text
            .Initial_SI = Factor_Unit(.U_Type, .U) * Double.Parse(txtParam_Initial_2.Text)
            .Final_SI = Factor_Unit(.U_Type, .U) * Double.Parse(txtParam_Final_2.Text)
        End With
        With DISP
            ' Counts are parsed as Double and then rounded by CInt to the nearest even number on a
            ' tie: "50.5" gives 50 and "51.5" gives 52.
            .nMesh = CInt(Double.Parse(txt_nMesh.Text))
            .dt = Double.Parse(txt_dt.Text)
            .tMax_U = cboUnittMax.Text
            ' Maximum time uses the "time_with_PoreVolume" factors, matching the list filled in
            ' Load.
            .tMax_SI = Factor_Unit("time_with_PoreVolume", .tMax_U) * Double.Parse(txt_tmax.Text)
            .nPoints_Asked = CInt(Double.Parse(txt_nPoints.Text))
        End With
    End Sub
#End Region

End Class
