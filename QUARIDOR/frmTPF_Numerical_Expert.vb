' Edits the two-phase-flow numerical settings kept in the shared TPF_Numerical object and keeps
' two snapshots, TPF_Numerical_Default and TPF_Numerical_Customized, in step with it. Load derives
' default time steps from the reference time. Actualise_Frames copies the active snapshot into the
' controls. Most control changes and box validations call Validate_Renamed, which parses the boxes
' back into TPF_Numerical, classifies the result as default or customized, and redraws.
' Navigation.Flag_ActualiseFrames is raised while controls are being filled, so their change and
' Validating handlers do not re-enter Validate_Renamed. Option Compare Text makes the
' "default"/"customized" and solver string tests case-insensitive.
Option Compare Text

Friend Class frmTPF_Numerical_Expert
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reference time used the last time references were computed, starting at 0. Actualise_Frames
    ''' reruns TPF_Calcul_References only when TwoPhaseFlow.ReferenceTime differs from it.
    ''' </summary>
    Private Time_Reference As Double
    ''' <summary>
    ''' Filled in Load from the array GEN_Fonctions.InitArray returns for the "_lblParameters_" name
    ''' pattern.
    ''' </summary>
    Public lblParameters() As System.Windows.Forms.Label
#Region "Keyboard"
    Private Sub frmTPF_Numerical_Expert_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 moves the modifier bits into the low bits, and And 7 keeps
        ' Shift=1, Control=2 and Alt=4. For example, Ctrl+S has KeyData &H20053, which gives 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Records the held key in the shared Navigation flags. KeyPreview is set in Load, so keys
        ' pressed in child controls reach this handler too.
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
    End Sub
    Private Sub frmTPF_Numerical_Expert_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Any key release clears both flags, whichever key it was.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
#End Region

#Region "Initialisation"
    Private Sub frmTPF_Numerical_Expert_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.KeyPreview = True
        Dim ctrlArray() As Object
        ' The untyped control array is copied into the Label-typed array, so every element
        ' returned must be a Label.
        ctrlArray = GEN_Fonctions.InitArray(Me, "_lblParameters_")
        ReDim lblParameters(ctrlArray.Length - 1)
        System.Array.Copy(ctrlArray, lblParameters, lblParameters.Length)

        ' Restores the last saved position from the application's settings, falling back to 140
        ' and 20 when nothing has been saved. The stored text is parsed through CSng, then CInt.
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_NumericalLeft", CStr(140.0))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_NumericalTop", CStr(20.0))))

        ' Pulls the form back on screen when the restored position plus a margin passes the main
        ' window. For example, with Main_Height 600 and Top 500, 500 + 166.7 > 600, so Top becomes
        ' 20.
        If Me.Top + 10000 / 60 > GEN_Info.Main_Height Then
            Me.Top = 20
        End If
        If Me.Left + 4000 / 60 > GEN_Info.Main_Width Then
            Me.Left = 67
        End If
        ' Marks this form open in Navigation; FormClosed clears the same entry.
        Navigation.Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) = True

        Me.Width = 214
        Me.Height = 520

        ' The default snapshot is rebuilt only when the current mode is default; customized
        ' settings are left untouched.
        If TPF_Simul.Numerical_Type = "default" Then
            'Si les param numériques standarts ne sont pas définis
            With TPF_Numerical_Default
                ' The product is zero if either the section or the average permeability is zero.
                ' References are therefore computed only when both are set and at least one time
                ' block exists.
                If Sample.Section_SI * Sample.Permeability_Average_SI <> 0 And TPF_flow.BlocTime_Nb > 0 Then
                    Call TPF_Calcul_References()
                    Time_Reference = TwoPhaseFlow.ReferenceTime
                End If
                With TPF_Numerical_Default

                    ' Dt_Max is a tenth of the corrected duration measured in reference times. For
                    ' example, 3600 s over a 36 s reference time gives 100, so Dt_Max is 10. The
                    ' product test needs both values nonzero and of the same sign.
                    If TPF_Simul.Duration_Cor_SI * TwoPhaseFlow.ReferenceTime > 0 Then
                        'sample flow rate is defined
                        .Dt_Max = TPF_Simul.Duration_Cor_SI / TwoPhaseFlow.ReferenceTime * 0.1
                    Else
                        'sample has not been defined yet
                        .Dt_Max = 1
                    End If
                    ' Format rounds Dt_Max to its display pattern, and the text converts back to a
                    ' Double, so the stored value matches what the box shows. Dt_Init and Dt_Min
                    ' come from the rounded value: Dt_Max 10 gives 0.01 and 0.00001.
                    .Dt_Max = Format(.Dt_Max, .Dt_Max_F)
                    .Dt_Init = 0.001 * .Dt_Max
                    .Dt_Min = 0.000001 * .Dt_Max
                End With
                ' The outer With still targets TPF_Numerical_Default, so only the three time steps
                ' are copied into the active set; its other fields keep their values.
                TPF_Numerical.Dt_Init = .Dt_Init
                TPF_Numerical.Dt_Min = .Dt_Min
                TPF_Numerical.Dt_Max = .Dt_Max
            End With
            'Save the default parameters as customized 
            TPF_Simul.Numerical_Type = TPF_Numerical_Type()
            If TPF_Simul.Numerical_Type = "customized" Then
                TPF_Numerical_Customized = TPF_Numerical.Clone
            End If
        End If

        ' The box only gets the read-only colour; its Validating handler still parses its text.
        Me.txtNb_iterations.BackColor = Color_Read_Only

        ' Item order is fixed: indexes 0 to 3 map to the solver strings in both Actualise_Frames
        ' and Validate_Renamed. Reordering the items requires changing both Select Case blocks.
        With Me.cboSolverType
            .Items.Clear()
            .Items.Add("IMPES")
            .Items.Add("Semi-implicit")
            .Items.Add("Fully implicit incompressible")
            .Items.Add("Fully implicit compressible")
        End With

    End Sub
    Private Sub frmTPF_Numerical_Expert_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Parses the boxes once more on close, so edits that were never validated are still kept.
        Call Validate_Renamed()

        ' Saving Left/Top only in the normal state stops the next Load from restoring a minimized
        ' or maximized placement.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_NumericalLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_NumericalTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) = False
    End Sub
#End Region

#Region "Screen format"
    Private Sub cboSolverType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSolverType.SelectedIndexChanged

        ' Actualise_Frames sets SelectedIndex itself; the flag keeps that programmatic change from
        ' triggering a parse.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Call Validate_Renamed()

    End Sub
    ''' <summary>
    ''' Toggles the debug window directly without reparsing. Actualise_Frames sets this box from
    ''' TPF_Simul.Debug_Window, so the handler then writes back the same value.
    ''' </summary>
    Private Sub check_Debug_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_debug.CheckStateChanged

        If Navigation.Flag_Initialization = True Then Exit Sub
        If check_debug.CheckState = System.Windows.Forms.CheckState.Checked Then
            TPF_Simul.Debug_Window = True
            frmTPF_Debug.Visible = True
            frmTPF_Debug.Activate()
        Else
            TPF_Simul.Debug_Window = False
            frmTPF_Debug.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' The flag is stored straight into TPF_Simul, with no reparse or reclassification.
    ''' </summary>
    Private Sub check_StepDt_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_StepDt.CheckStateChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If check_StepDt.CheckState = System.Windows.Forms.CheckState.Checked Then
            TPF_Simul.StepDt = True
        Else
            TPF_Simul.StepDt = False
        End If
    End Sub

    Private Sub checkcutoff_Sat_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkcutoff_Sat.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub CheckNon_Uniform_Grid_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckNon_Uniform_Grid.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Call Validate_Renamed()
    End Sub
    ''' <summary>
    ''' CheckedChanged fires on both radio buttons during a switch, and the Checked test ignores the
    ''' one being cleared. Choosing customized reloads the active set from the customized snapshot.
    ''' </summary>
    Private Sub optioncustomized_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionCustomized.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then

            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If Me.optionCustomized.Checked = True Then
                TPF_Simul.Numerical_Type = "customized"
                TPF_Numerical = TPF_Numerical_Customized.Clone()
                Call Actualise_Frames()
                If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then Call frmTPF_Simulation.Actualise_Frames()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The default snapshot is not copied here; the "default" branch of Actualise_Frames recomputes
    ''' its time steps and clones it into TPF_Numerical.
    ''' </summary>
    Private Sub optiondefault_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionDefault.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then

            If Me.optionDefault.Checked = True Then
                TPF_Simul.Numerical_Type = "default"
                Call Actualise_Frames()
                If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then Call frmTPF_Simulation.Actualise_Frames()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Remembers the focused box, selects all its text, and makes it the active control again so
    ''' focus stays on it.
    ''' </summary>
    Private Sub txt_GridBase_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_GridBase.Enter
        Dim Ctrl_Actif As System.Windows.Forms.Control
        Ctrl_Actif = Me.ActiveControl
        Call SelectAllText(Ctrl_Actif)
        Me.ActiveControl = Ctrl_Actif
    End Sub

    ''' <summary>
    ''' eventArgs.Cancel is never set, so focus always leaves the box. Bad text is handled by
    ''' Validate_Renamed's error path, which refills the boxes.
    ''' </summary>
    Private Sub txt_GridBase_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_GridBase.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub


    Private Sub txtdelta_sat_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtdelta_sat.Enter
        Dim Ctrl_Actif As System.Windows.Forms.Control
        Ctrl_Actif = Me.ActiveControl
        Call SelectAllText(Ctrl_Actif)
        Me.ActiveControl = Ctrl_Actif
    End Sub

    Private Sub txtdelta_sat_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtdelta_sat.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub txtDt_Init_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDt_Init.Enter
        Dim Ctrl_Actif As System.Windows.Forms.Control
        Ctrl_Actif = Me.ActiveControl
        Call SelectAllText(Ctrl_Actif)
        Me.ActiveControl = Ctrl_Actif
    End Sub
    Private Sub txtdt_init_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDt_Init.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub txtDt_Max_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDt_Max.Enter
        Dim Ctrl_Actif As System.Windows.Forms.Control
        Ctrl_Actif = Me.ActiveControl
        Call SelectAllText(Ctrl_Actif)
        Me.ActiveControl = Ctrl_Actif
    End Sub
    Private Sub txtdt_max_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDt_Max.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub txtDt_Min_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDt_Min.Enter
        Dim Ctrl_Actif As System.Windows.Forms.Control
        Ctrl_Actif = Me.ActiveControl
        Call SelectAllText(Ctrl_Actif)
        Me.ActiveControl = Ctrl_Actif
    End Sub
    Private Sub txtdt_min_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDt_Min.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub txtEps_Zero_Q_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEps_Zero_Q.Enter
        Dim Ctrl_Actif As System.Windows.Forms.Control
        Ctrl_Actif = Me.ActiveControl
        Call SelectAllText(Ctrl_Actif)
        Me.ActiveControl = Ctrl_Actif
    End Sub
    Private Sub txtEps_Zero_Q_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEps_Zero_Q.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub txtNb_iterations_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNb_iterations.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub txtNb_maille_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNb_maille.Enter
        Dim Ctrl_Actif As System.Windows.Forms.Control
        Ctrl_Actif = Me.ActiveControl
        Call SelectAllText(Ctrl_Actif)
        Me.ActiveControl = Ctrl_Actif
    End Sub
    Private Sub txtNb_maille_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNb_maille.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Call Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Each box's AccessibleDescription holds its format pattern, set by Actualise_Frames, and the
    ''' patterns are read back into TPF_Numerical here. The active set is then cloned into the
    ''' snapshot for the current mode, so in default mode the default snapshot is overwritten.
    ''' </summary>
    Sub Actualise_Format()
        With TPF_Numerical
            .delta_Sat_F = txtdelta_sat.AccessibleDescription
            .Eps_Zero_Q_F = txtEps_Zero_Q.AccessibleDescription
            .Dt_Init_F = txtDt_Init.AccessibleDescription
            .Dt_Min_F = txtDt_Min.AccessibleDescription
            .Dt_Max_F = txtDt_Max.AccessibleDescription
            .Theta_F = txtTheta.AccessibleDescription
            .GridBase_F = txt_GridBase.AccessibleDescription
        End With
        Select Case TPF_Simul.Numerical_Type
            Case "default"
                TPF_Numerical_Default = TPF_Numerical.Clone
            Case "customized"
                TPF_Numerical_Customized = TPF_Numerical.Clone
        End Select

    End Sub
    Sub Actualise_Frames()

        ' Raised before any control is touched and lowered on both exits. If an exception escaped
        ' in between, the flag would stay set and the handlers would stay muted.
        Navigation.Flag_ActualiseFrames = True

        Dim Time_Cond As Double

        ' Recomputes the reference time only when it changed since the last computation, using the
        ' same guard as Load.
        If TwoPhaseFlow.ReferenceTime <> Time_Reference Then
            If Sample.Section_SI * Sample.Permeability_Average_SI <> 0 And TPF_flow.BlocTime_Nb > 0 Then
                Call TPF_Calcul_References()
                Time_Reference = TwoPhaseFlow.ReferenceTime
            End If
        End If

        Select Case TPF_Simul.Numerical_Type
            Case "default"
                ' Setting the radio button while the flag is raised keeps its CheckedChanged
                ' handler from acting.
                optionDefault.Checked = True
                With TPF_Numerical_Default
                    ' In default mode the time steps are recomputed on every refresh, and the
                    ' whole default snapshot then replaces the active set.
                    If TPF_Simul.Duration_Cor_SI * TwoPhaseFlow.ReferenceTime > 0 Then
                        'sample flow rate is defined
                        .Dt_Max = TPF_Simul.Duration_Cor_SI / TwoPhaseFlow.ReferenceTime * 0.1
                    Else
                        'sample has not been defined yet
                        .Dt_Max = 1
                    End If
                    .Dt_Max = Format(.Dt_Max, .Dt_Max_F)
                    .Dt_Init = 0.001 * .Dt_Max
                    .Dt_Min = 0.000001 * .Dt_Max
                    TPF_Numerical = TPF_Numerical_Default.Clone
                End With
            Case "customized"
                optionCustomized.Checked = True
                TPF_Numerical = TPF_Numerical_Customized.Clone
            Case Else
                ' Any other type leaves the controls as they are, after lowering the flag.
                MsgBox("error: numerical type not defined")
                Navigation.Flag_ActualiseFrames = False
                Exit Sub
        End Select

        ' Expresses the total duration in reference times; the 1e-30 floor avoids dividing by
        ' zero. For example, 7200 s over 36 s gives 200, shown as "2.00E+02".
        If TwoPhaseFlow.ReferenceTime > 1.0E-30 Then
            Time_Cond = TPF_flow.Duration_SI / TwoPhaseFlow.ReferenceTime
        Else
            Time_Cond = 0.0#
        End If

        lblDuration.Text = Format(Time_Cond, "0.00E+00")

        With TPF_Numerical
            txtDt_Init.Text = Format(.Dt_Init, .Dt_Init_F)
            txtDt_Init.AccessibleDescription = .Dt_Init_F
            txtDt_Min.Text = Format(.Dt_Min, .Dt_Min_F)
            txtDt_Min.AccessibleDescription = .Dt_Min_F
            ' A Dt_Max below Dt_Min is raised to ten times Dt_Min before display; for example, Min
            ' 0.01 with Max 0.005 becomes 0.1. Only the active set changes here.
            If .Dt_Max < .Dt_Min Then .Dt_Max = 10 * .Dt_Min
            txtDt_Max.Text = Format(.Dt_Max, .Dt_Max_F)
            txtDt_Max.AccessibleDescription = .Dt_Max_F
            txtdelta_sat.Text = Format(.delta_Sat, .delta_Sat_F)
            txtdelta_sat.AccessibleDescription = .delta_Sat_F
            txtTheta.Text = Format(.theta, .Theta_F)
            txtTheta.AccessibleDescription = .Theta_F
            ' Theta is editable only for the IMPES solver. Eps_Zero_Q is disabled for both fully
            ' implicit solvers.
            txtTheta.Enabled = (.Solver = "impes_incomp")

            txtEps_Zero_Q.Text = Format(.Eps_Zero_Q, .Eps_Zero_Q_F)
            txtEps_Zero_Q.AccessibleDescription = .Eps_Zero_Q_F
            txtEps_Zero_Q.Enabled = (.Solver <> "fully_implicit_incomp") And (.Solver <> "fully_implicit")

            ' In VB, CInt(True) is -1, so negating it gives 1 (Checked), and False gives 0
            ' (Unchecked).
            checkcutoff_Sat.CheckState = -CInt(.CutOff_sat)
            CheckNon_Uniform_Grid.CheckState = -CInt(.Non_Uniform_Grid)
        End With
        With TPF_Numerical
            ' An unrecognised solver string leaves the combo selection unchanged.
            Select Case .Solver
                Case "impes_incomp"
                    cboSolverType.SelectedIndex = 0
                Case "semiimpl_incomp"
                    cboSolverType.SelectedIndex = 1
                Case "fully_implicit_incomp"
                    cboSolverType.SelectedIndex = 2
                Case "fully_implicit"
                    cboSolverType.SelectedIndex = 3
            End Select
        End With
        With TPF_Numerical
            ' The grid base box is editable only when the non-uniform grid is on.
            txt_GridBase.Enabled = .Non_Uniform_Grid
            txt_GridBase.Text = Format(.GridBase, .GridBase_F)
            txtNb_maille.Text = Format(.Nb_Maille, "0")
            txtNb_iterations.Text = Format(.Nb_Iterations, "0")

        End With
        If TPF_Simul.Debug_Window Then
            check_debug.CheckState = System.Windows.Forms.CheckState.Checked
            frmTPF_Debug.Visible = True
            frmTPF_Debug.Activate()
        Else
            check_debug.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        If TPF_Simul.StepDt = True Then
            check_StepDt.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            check_StepDt.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Navigation.Flag_ActualiseFrames = False

    End Sub
    ''' <summary>
    ''' Solver, delta_Sat, Nb_Maille, grid flag, GridBase and cutoff must match exactly; the time
    ''' steps may differ by up to 1e-10. Theta, Eps_Zero_Q, Nb_Iterations and the formats are not
    ''' compared, so changing only those keeps the mode "default". For example, Dt_Max 10 against
    ''' 10.00000000005 still counts as default.
    ''' </summary>
    Private Function TPF_Numerical_Type() As String

        With TPF_Numerical_Default
            If .Solver = TPF_Numerical.Solver And .delta_Sat = TPF_Numerical.delta_Sat And .Nb_Maille = TPF_Numerical.Nb_Maille And .Non_Uniform_Grid = TPF_Numerical.Non_Uniform_Grid And .GridBase = TPF_Numerical.GridBase And .CutOff_sat = TPF_Numerical.CutOff_sat And _
            Math.Abs(.Dt_Init - TPF_Numerical.Dt_Init) < 0.0000000001 And Math.Abs(.Dt_Min - TPF_Numerical.Dt_Min) < 0.0000000001 And Math.Abs(.Dt_Max - TPF_Numerical.Dt_Max) < 0.0000000001 Then
                TPF_Numerical_Type = "default"
            Else
                TPF_Numerical_Type = "customized"
            End If
        End With

    End Function
    ''' <summary>
    ''' Any failed conversion, such as empty or non-numeric text, jumps to lb_Err, which shows a
    ''' message and refills the boxes from the active snapshot, so fields assigned before the
    ''' failing line are reverted. No reclassification happens.
    ''' </summary>
    Sub Validate_Renamed()
        Dim ret As Boolean = False

        On Error GoTo lb_Err

        ' The modified flags are set before parsing, so they stay set even when a conversion
        ' fails.
        Navigation.Modif = True
        Navigation.Moteur = False

        TPF_Simul.Modif = True

        With TPF_Numerical
            .Dt_Init = CDbl(txtDt_Init.Text)
            .Dt_Min = CDbl(txtDt_Min.Text)
            .Dt_Max = CDbl(txtDt_Max.Text)
            .theta = CDbl(txtTheta.Text)
            ' A checkbox state becomes the stored flag, with any nonzero state counting as on.
            .CutOff_sat = checkcutoff_Sat.CheckState
            .Non_Uniform_Grid = CheckNon_Uniform_Grid.CheckState
            .delta_Sat = CDbl(txtdelta_sat.Text)
            .Eps_Zero_Q = CDbl(txtEps_Zero_Q.Text)
            ' CInt rounds to the nearest even integer on a tie, so "12.5" gives 12.
            .Nb_Maille = CInt(txtNb_maille.Text)
            .Nb_Iterations = CInt(txtNb_iterations.Text)
            ' With nothing selected (index -1), the solver keeps its previous value.
            Select Case cboSolverType.SelectedIndex
                Case 0
                    .Solver = "impes_incomp"
                Case 1
                    .Solver = "semiimpl_incomp"
                Case 2
                    .Solver = "fully_implicit_incomp"
                Case 3
                    .Solver = "fully_implicit"
            End Select

            .GridBase = CDbl(txt_GridBase.Text)
            ' A negative grid base is reported, made positive (-1.2 becomes 1.2), and written back
            ' into the box.
            If .GridBase < 0 Then
                MsgBox("Non-uniform grid base cannot be < 0.")
                .GridBase = Math.Abs(.GridBase)
                txt_GridBase.Text = Format(.GridBase, .GridBase_F)
            End If

        End With
        ' The set is reclassified only after every field has parsed; the customized snapshot is
        ' refreshed only when the result is customized.
        TPF_Simul.Numerical_Type = TPF_Numerical_Type()
        If TPF_Simul.Numerical_Type = "customized" Then
            TPF_Numerical_Customized = TPF_Numerical.Clone()
        End If
        Call Actualise_Format()
        ' Redraws from the active set. In default mode this recomputes the time steps, which match
        ' the parsed ones because equal steps were needed for the default classification.
        Call Actualise_Frames()
        ' The simulation form is refreshed only when it is open, as recorded in Navigation.
        If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then Call frmTPF_Simulation.Actualise_Frames()
        Exit Sub
lb_Err:
        MsgBox("Invalid numerical value: " & Err.Description)
        Call Actualise_Frames()
    End Sub
#End Region

End Class
