' Edits the settings of a two-phase flow simulation and starts, steps, pauses and stops its runs.
' Most control events, unless Navigation.Flag_Initialization or Navigation.Flag_ActualiseFrames is
' raised, call Validate_Renamed. It reads every control into the shared TPF_Simul, TPF_Numerical,
' TwoPhaseFlow and Simul_Output state, calls TPF_Moteur and then Actualise_Frames.
' Actualise_Frames writes that state back into the controls while Flag_ActualiseFrames is raised,
' so its own changes to the controls do not re-enter the handlers. The run buttons validate first,
' then initialise_simul builds the output times and graphs and sets TPF_Simul.Validated before the
' chosen solver routine is called. Pause, step and stop only change Navigation flags.
Option Compare Text
Option Explicit On
Friend Class frmTPF_Simulation
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Control arrays filled in the Load handler by InitArray, which is given this form and a name
	''' fragment.
	''' </summary>
	Public lblEndPoints() As Object
	Public lblParam() As Object
	Public lblSim() As Object

	''' <summary>
	''' The same check box carries two meanings. When EOR is enabled it drives TPF_EOR.Simul_EOR,
	''' otherwise TPF_Simul.BlocTime_EOR, which matches the "EOR" and "BT-EOR" captions set in
	''' Actualise_Frames. Setting Modif makes the next initialise_simul rebuild the Kr/Pc vectors.
	''' </summary>
	Private Sub check_EOR_BT_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_EOR_BT.CheckStateChanged
		'---------------------------------------------------------------------------------------
		'
		'			check box BT-EOR
		'
		'-----------------------------------------------------------------------------------------
		If Navigation.Flag_Initialization Then Exit Sub
        ' Both guards skip the handler while the form is being filled in code, so refreshing the
        ' display never writes back into the state it is reading.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
		If TPF_flow.EOR_enabled Then
			TPF_EOR.Simul_EOR = check_EOR_BT.CheckState
		Else
			TPF_Simul.BlocTime_EOR = check_EOR_BT.CheckState
		End If
		TPF_Simul.Modif = True
	End Sub

	''' <summary>
	''' Only stores the inertial flag: it neither sets TPF_Simul.Modif nor calls Validate_Renamed.
	''' </summary>
	Private Sub check_inertial_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_inertial.CheckStateChanged
		'---------------------------------------------------------------------------------------
		'
		'			Case a cocher simul inertial
		'
		'-----------------------------------------------------------------------------------------
        If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		TPF_Simul.inertial = check_inertial.CheckState
	End Sub

    ''' <summary>
    ''' KeyPreview is set in Load, so this handler sees keys before the focused control does. Escape
    ''' raises the same stop flag as the Stop button.
    ''' </summary>
    Private Sub frmTPF_Simulation_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The modifier bits of KeyData start at &H10000, so integer division moves Shift, Ctrl and
        ' Alt to 1, 2 and 4; for example Ctrl+Shift+A gives &H30041 \ &H10000 = 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Navigation.Flag_Simul_Stop = True
        End If
        ' Masking with 7 keeps only those three modifier bits.
        Navigation.Flag_KeyShift = Shift And &H7s
    End Sub

    ''' <summary>
    ''' Any key release clears both the key code and the modifiers, even while another key is still
    ''' held.
    ''' </summary>
    Private Sub frmTPF_Simulation_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

	Private Sub frmTPF_Simulation_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Dim ctrl As System.Windows.Forms.Control
		Dim c As Object
		' Lets the form-level KeyDown and KeyUp handlers see Escape and the modifiers whatever
		' control has focus.
		Me.KeyPreview = True

		lblEndPoints = InitArray(Me, "_lblEndPoints_")
		lblParam = InitArray(Me, "_lblParam_")
		lblSim = InitArray(Me, "_lblSim_")

        ' Restores the position saved by FormClosed, defaulting to 0 when no setting exists yet.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_SimulationLeft", CStr(0)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_SimulationTop", CStr(0)))

        Me.Width = 198
        Me.Height = 636
        ' Pulls the form back on screen when the saved position lies too far along the main
        ' window: 10000 / 60 is about 166.7 and 4000 / 60 about 66.7.
        If Me.Top + 10000 / 60 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 4000 / 60 > GEN_Info.Main_Width Then Me.Left = 67

		UpdateFrameFont(Me)
		BackColor = Color_Simul
		' Recolours check boxes and radio buttons at the top level and one level inside group
		' boxes; controls nested deeper keep their own colour.
		For Each ctrl In Controls
			If TypeOf ctrl Is System.Windows.Forms.CheckBox Or TypeOf ctrl Is System.Windows.Forms.RadioButton Then
				ctrl.BackColor = BackColor
			End If
			If TypeOf ctrl Is System.Windows.Forms.GroupBox Then
				ctrl.BackColor = BackColor
				For Each c In ctrl.Controls
					If TypeOf c Is System.Windows.Forms.CheckBox Or TypeOf c Is System.Windows.Forms.RadioButton Then
						c.BackColor = BackColor
					End If
				Next c
			End If
		Next ctrl
		cmdNum_Simul.BackColor = Color_Calculate
		cmdStop.BackColor = Color_Stop
		' Keeps the step button's original colour as an OLE value in Tag, so cmdStop_Click can
		' restore it after step mode has turned it lime.
		cmdStep.Tag = System.Drawing.ColorTranslator.ToOle(cmdStep.BackColor)
		cmdStep.Enabled = False
		lblBlocTime.BackColor = Color_Read_Only
		TxtSat_Moy.BackColor = Color_Read_Only
		txtSmallestDx.BackColor = Color_Read_Only
		GEN_Combo_Unit(cbo_SatInit_SatUnit, "saturation")
		GEN_Combo_Unit(cboDuration_unit, "time")

		'If Run Only Version then some data cannot be modified, combos are disabled
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) Then
			cbo_SatInit_SatUnit.Enabled = False
			cboEndPoints_Type.Enabled = False
			txtEndPoints_SatMax.Enabled = False
			txtEndPoints_SatMin.Enabled = False

		End If
		' Marks the form open; cmdNum_Simul_Click tests this flag before restoring its button
		' colour.
		Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) = True
	End Sub

	Private Sub frmTPF_Simulation_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Closing the form stops any running simulation, and DoEvents lets pending messages be
		' processed after the flag is raised.
		Navigation.Flag_Simul_Stop = True
		System.Windows.Forms.Application.DoEvents()
		' Only a normal window position is saved, so minimised or maximised coordinates are never
		' restored by the next Load.
		If Not (WindowState = FormWindowState.Minimized) And Not (WindowState = FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_SimulationLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_SimulationTop", CStr(Me.Top))
        End If
        ' Cleared here so code that tests this flag after the form closes sees it as gone.
        Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) = False
    End Sub

	Private Sub cbo_SatInit_SatUnit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbo_SatInit_SatUnit.SelectedIndexChanged
		'---------------------------------------------------------------------------------------
		'
		'			combo initial saturation
		'
		'-----------------------------------------------------------------------------------------
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
		TPF_flow.SatInit_Unit = cbo_SatInit_SatUnit.Text
		' In "value" mode the typed endpoint numbers are kept and Validate_Renamed reinterprets
		' them in the new unit, so their SI values change. In the other modes the SI endpoints
		' stay the same and Actualise_Frames converts them into the new unit for display.
		Select Case TwoPhaseFlow.SatMinMax_Type
			Case "value"
				Me.Validate_Renamed()
			Case Else
				Me.Actualise_Frames()
		End Select
		TPF_Simul.Modif = True
	End Sub


	Private Sub cboDuration_unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDuration_unit.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Me.Validate_Renamed()
	End Sub

	Private Sub cboEndPoints_Type_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEndPoints_Type.SelectedIndexChanged
		'---------------------------------------------------------------------------------------
		'
		'			cas extremites cycle hysteresis
		'
		'-----------------------------------------------------------------------------------------
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

		' Both endpoint boxes are disabled first and re-enabled only for "value", because the
		' other two modes compute the endpoints themselves.
		txtEndPoints_SatMin.Enabled = False
		txtEndPoints_SatMax.Enabled = False

		Select Case cboEndPoints_Type.Text
			Case "from Pc"
				TwoPhaseFlow.SatMinMax_Type = "from Pc"
			Case "from Kr"
				TwoPhaseFlow.SatMinMax_Type = "from Kr"
			Case "value"
				TwoPhaseFlow.SatMinMax_Type = "value"
				txtEndPoints_SatMin.Enabled = True
				txtEndPoints_SatMax.Enabled = True
			' An unknown text shows a message and returns without marking a change or validating.
			Case Else
				MsgBox("error: a case for endpoints must be selected")
				Exit Sub
		End Select

		TPF_Simul.Modif = True


		Me.Validate_Renamed()


	End Sub

	Private Sub cboResults_Data_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboResults_Data.SelectedIndexChanged
		'---------------------------------------------------------------------------------------
		'
		'			combo data result
		'
		'-----------------------------------------------------------------------------------------
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Me.Validate_Renamed()
	End Sub
	Private Sub cboSolverType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSolverType.SelectedIndexChanged
		'---------------------------------------------------------------------------------------
		'
		'			combo choix solveur
		'
		'-----------------------------------------------------------------------------------------
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
		Me.Validate_Renamed()
	End Sub

	Private Sub check_Pc_Nul_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles check_Pc_Nul.CheckStateChanged
		'---------------------------------------------------------------------------------------
		'
		'			case a cocher pc_nul
		'
		'-----------------------------------------------------------------------------------------
		If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
		Me.Validate_Renamed()
	End Sub


	Private Sub CheckDetectionOscillation_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckDetectionOscillation.CheckStateChanged
		'Hide this option: SIC106 - Remove "Speed up on Plateau"
		If Navigation.Flag_Initialization Then
		End If
	End Sub

	Private Sub checkDurationFromBlockTimes_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckDurationFromBlockTimes.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
		Me.Validate_Renamed()
	End Sub

	Private Sub checkHeterogen_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckHeterogen.CheckStateChanged
		'---------------------------------------------------------------------------------------
		'
		'			coche simu heterogene
		'
		'-----------------------------------------------------------------------------------------
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
		Me.Validate_Renamed()
	End Sub

	Private Sub checkHysteresis_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckHysteresis.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' The stored value may still be cleared by Actualise_Frames, which unchecks hysteresis
        ' whenever its box has to be disabled.
        TPF_Simul.Modif = True
        TPF_Simul.Hysteresis = CheckHysteresis.CheckState

    End Sub

	Private Sub checkLogScale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLogScale.CheckStateChanged
		'---------------------------------------------------------------------------------------
		'
		'			coche log scale
		'
		'-----------------------------------------------------------------------------------------
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
		' The base and reverse options only apply to a log scale; Actualise_Frames repeats this
		' rule at its end so a refresh leaves the same enabled state.
		If checkLogScale.Checked Then
			ChecklogScale_reverse.Enabled = True
			txtBase.Enabled = True
			lblBase.Enabled = True
		Else
			ChecklogScale_reverse.Enabled = False
			txtBase.Enabled = False
			lblBase.Enabled = False
		End If
		Me.Validate_Renamed()
	End Sub

	Private Sub checkLogScale_reverse_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChecklogScale_reverse.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
		Me.Validate_Renamed()
	End Sub
	Private Sub CheckNon_Uniform_Grid_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckNon_Uniform_Grid.CheckStateChanged
		'---------------------------------------------------------------------------------------
		'
		'			case a cocher grille non uniforme
		'
		'-----------------------------------------------------------------------------------------
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
		Me.Validate_Renamed()
	End Sub

	Private Sub cmdBackUpSim_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackUpSim.Click
        Dim ir As Short

        ' Every graph index from 1 to GEN_IndexMax except the listed ones is marked to show a
        ' backup curve captioned "saved simulation".
        For ir = 1 To GEN_IndexMax
            Select Case ir
                Case 5, 6, 29, 31 To 32, 38 To 50, 55 To 59, 61 To 64, 67 To 98, 102 To 103, 155 To 161
                Case Else
                    Navigation.Flag_BackUpCurve(ir) = True
                    VAR_DisplayGraph_XY(ir).FrameCurveBackUp_Visible = True
                    VAR_DisplayGraph_XY(ir).FrameCurveBackUp_Caption = "saved simulation"
            End Select
        Next ir

        ' The graph flags are set first, then the current simulation is copied to the backup, then
        ' the graphs are updated and TPF_Moteur runs.
        TPF_SimToBackUp()
        TPF_Gestion_Graphs.UpdateGraphsAfterSaveSimulation()
        TPF_Moteur()


    End Sub

	Private Sub cmdNum_Simul_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNum_Simul.Click
		'---------------------------------------------------------------------------------------
		'
		'			bouton simulation : lance une nouvelle simulation
		'
		'-----------------------------------------------------------------------------------------
        On Error GoTo cmdNum_Simul_Click_Error
        ' A wait cursor and a lime button show a run in progress; both are restored at the common
        ' exit label.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        cmdNum_Simul.BackColor = System.Drawing.Color.Lime

        ' Global validation runs first, then this form's controls are read into the shared state.
        TPF_Validate_Simulation_All()
        Me.Validate_Renamed()
        System.Windows.Forms.Application.DoEvents()

        ' Clearing the step-pause flag asks for a continuous run; cmdStartStep_Click raises it
        ' instead.
        Navigation.Flag_Simul_StepPause = False

        ' A True result means the endpoint warning dialog was shown, and the run is abandoned
        ' before anything is initialised.
        If CheckIfRescalingEndPoints() Then GoTo cmdNum_Simul_Click_Exit

        ' Forcing Modif makes initialise_simul rebuild the Kr/Pc vectors on every run started from
        ' this button.
        TPF_Simul.Modif = True
		Call initialise_simul()
        ' Validated is set only on initialise_simul's full success path. A solver string outside
        ' the listed cases starts nothing.
        If TPF_Simul.Validated Then
            Select Case TPF_Numerical.Solver
                Case "impes_incomp"
                    Call TPF_Simulation_Direct_IMPES()
                Case "semiimpl_incomp", "fully_implicit_incomp", "fully_implicit"
                    Call TPF_Simulation_Direct()
            End Select
        End If
cmdNum_Simul_Click_Exit:

        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' The form may have been closed during the run, so the button colour is restored only
        ' while the form is still marked open.
        If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then
            cmdNum_Simul.BackColor = Color_Calculate
        End If

        Exit Sub
cmdNum_Simul_Click_Error:
        ' Any error is reported and then routed through the common exit, so the cursor is reset
        ' either way.
        MsgBox(Err.Description, , My.Application.Info.Title) : GoTo cmdNum_Simul_Click_Exit
    End Sub

	Private Sub cmdpauseContinue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPauseContinue.Click
		Call pauseContinue()
	End Sub

	Private Sub cmdStartStep_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStartStep.Click
		'---------------------------------------------------------------------------------------
		'
		'			bouton simulation commande pas a pas : lance une nouvelle simulation
		'-----------------------------------------------------------------------------------------


		TPF_Validate_Simulation_All()
		' Same start-up sequence as cmdNum_Simul_Click, but in step mode: the step button is
		' enabled and turned lime, and StepContinue starts False. The endpoint check and the error
		' handler are not part of this path.
		Me.Validate_Renamed()

		Navigation.Flag_Simul_StepPause = True


		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

		cmdStep.Enabled = True
		TPF_Simul.Modif = True
		Call initialise_simul()
		Navigation.Flag_Simul_StepContinue = False
		cmdStep.BackColor = System.Drawing.Color.Lime
		If TPF_Simul.Validated Then
			Select Case TPF_Numerical.Solver
				Case "impes_incomp"
					Call TPF_Simulation_Direct_IMPES()
				Case "semiimpl_incomp", "fully_implicit_incomp", "fully_implicit"
					Call TPF_Simulation_Direct()
			End Select
		End If

		System.Windows.Forms.Cursor.Current = Cursors.Default

	End Sub
	Private Sub cmdStep_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStep.Click
		'---------------------------------------------------------------------------------------
		'
		'			bouton simulation commande pas a pas : lance un nouveau pas de calcul
		'-----------------------------------------------------------------------------------------
		Navigation.Flag_Simul_StepPause = True
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		Navigation.Flag_Simul_Continue = True
		Navigation.Flag_Simul_StepContinue = True
		System.Windows.Forms.Cursor.Current = Cursors.Default
	End Sub
	Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
		'---------------------------------------------------------------------------------------
		'
		'			bouton stop
		'
		'-----------------------------------------------------------------------------------------
		System.Windows.Forms.Cursor.Current = Cursors.Default
		' Raises the same flag as Escape and FormClosed, leaves step mode and restores the step
		' colour saved in Tag by Load.
		Navigation.Flag_Simul_Stop = True
		cmdStep.Enabled = False
		cmdStep.BackColor = System.Drawing.ColorTranslator.FromOle(CInt(cmdStep.Tag))
	End Sub
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		Me.Validate_Renamed()
	End Sub

	Private Sub optionResults_BlocTimes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionResults_BlocTimes.CheckedChanged
		'--------------------------------------------------------------------------------------
		'
		'                   option temps
		'
		'-----------------------------------------------------------------------------------------
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
		' CheckedChanged fires for both radio buttons when the choice moves, and only the newly
		' checked one acts.
		If eventSender.Checked Then
			If optionResults_BlocTimes.Checked Then
				' Option Compare Text makes string tests case-insensitive, so "BlocTimes" matches
				' the "bloctimes" cases in initialise_simul and Validate_Renamed.
				TPF_Simul.Temps_Result_Type = "BlocTimes"
			Else
				TPF_Simul.Temps_Result_Type = "data"
			End If
			Me.Actualise_Frames()
		End If

	End Sub

	Private Sub optionResults_Data_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionResults_Data.CheckedChanged
		'--------------------------------------------------------------------------------------
		'
		'                   option donnees
		'
		'-----------------------------------------------------------------------------------------
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub

		If eventSender.Checked Then
			If optionResults_Data.Checked Then
				TPF_Simul.Temps_Result_Type = "data"
			Else
				TPF_Simul.Temps_Result_Type = "BlocTimes"
			End If
			Me.Actualise_Frames()
		End If

	End Sub
	Private Sub txt_GridBase_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txt_GridBase.Enter
		Call SelectAllText(Me.ActiveControl)
	End Sub
    Private Sub txt_GridBase_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_GridBase.Validating
        ' Unlike the combo and check box handlers, the text box Validating handlers test only
        ' Flag_ActualiseFrames and not Flag_Initialization.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Me.Validate_Renamed()
    End Sub

    Private Sub txtBase_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBase.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Me.Validate_Renamed()
    End Sub

	Private Sub txtdelta_sat_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtdelta_sat.Enter
		Call SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtdelta_sat_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtdelta_sat.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Me.Validate_Renamed()
	End Sub

    Private Sub txtDuration_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDuration.Enter
        Call SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtDuration_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDuration.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Me.Validate_Renamed()
    End Sub

    Private Sub txtEndPoints_SatMax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndPoints_SatMax.Enter
        Call SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtEndPoints_Satmax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEndPoints_SatMax.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Me.Validate_Renamed()
    End Sub
    Private Sub txtEndPoints_SatMin_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndPoints_SatMin.Enter
        Call SelectAllText(Me.ActiveControl)
    End Sub
    Private Sub txtEndPoints_SatMin_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEndPoints_SatMin.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Me.Validate_Renamed()
    End Sub
	Private Sub txtNb_maille_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNb_maille.Enter
		Call SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtNb_maille_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNb_maille.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Me.Validate_Renamed()
	End Sub

    Private Sub txtSimul_NbPoints_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSimul_NbPoints.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Me.Validate_Renamed()
    End Sub

	''' <summary>
	''' Each text box keeps its display format string in AccessibleDescription. This copies those
	''' strings back into the format fields, so a format changed in Validate_Renamed (delta_Sat
	''' switched to scientific, for example) is kept.
	''' </summary>
	Public Sub Actualise_Format()
		'--------------------------------------------------------------------------------------
		'
		'           mise a jour des formats d'affichage
		'
		'-----------------------------------------------------------------------------------------
		With TPF_flow
			TwoPhaseFlow.SatMin_F = txtEndPoints_SatMin.AccessibleDescription
			TwoPhaseFlow.SatMax_F = txtEndPoints_SatMax.AccessibleDescription
		End With
		With TPF_Numerical
			.delta_Sat_F = txtdelta_sat.AccessibleDescription
		End With
		With TPF_Simul
			.Duration_Cor_F = txtDuration.AccessibleDescription
		End With
		TPF_Numerical.Sat_Moy_F = TxtSat_Moy.AccessibleDescription
		TPF_Numerical.GridBase_F = txt_GridBase.AccessibleDescription
	End Sub 'Actualise_Format

	Public Sub Actualise_Frames()
		' Any failing step is skipped and the refresh goes on, so one bad value cannot leave the
		' rest of the form stale.
		On Error Resume Next
		Dim indice_save As Integer
		Dim val As Double
		Dim valSI As Double
		Dim flag_exp As Boolean

		Dim Grid_Base As Double
		Dim Half1_Nb_Maille As Double

		' Raised for the whole refresh. Setting Text, CheckState or SelectedIndex below raises
		' change events, and their handlers exit on this flag.
		Navigation.Flag_ActualiseFrames = True

		lblSimulation_EndPoints.Text = RefFluid.Name & " saturation"

        With TPF_Defaut.TwoPhaseFlow
            ' An empty endpoint type defaults to "from Kr" before the endpoints are recomputed for
            ' display.
            If .SatMinMax_Type = "" Then .SatMinMax_Type = "from Kr"
            cboEndPoints_Type.Text = .SatMinMax_Type
            TPF_Calcul_EndPoints()
            If .SatMin_F = ("0") Then
                .SatMin_F = ("0.000")
            End If

            ' An empty unit or the text "0.00" is replaced by "frac.".
            If TPF_Defaut.TPF_flow.SatInit_Unit = ("0.00") Then TPF_Defaut.TPF_flow.SatInit_Unit = "frac."
            If TPF_Defaut.TPF_flow.SatInit_Unit = "" Then TPF_Defaut.TPF_flow.SatInit_Unit = "frac."

            cbo_SatInit_SatUnit.Text = TPF_Defaut.TPF_flow.SatInit_Unit

            'unit conversion applied to end point
            val = .SatMin_SI / Factor_Unit("saturation", TPF_Defaut.TPF_flow.SatInit_Unit)
            txtEndPoints_SatMin.Text = Format(val, .SatMin_F)
            txtEndPoints_SatMin.AccessibleDescription = .SatMin_F


            'unit conversion applied to end point
            val = .SatMax_SI / Factor_Unit("saturation", TPF_Defaut.TPF_flow.SatInit_Unit)
            txtEndPoints_SatMax.Text = Format(val, .SatMax_F)
            txtEndPoints_SatMax.AccessibleDescription = .SatMax_F

            If Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) Then
                txtEndPoints_SatMin.Enabled = False
                txtEndPoints_SatMax.Enabled = False
            Else
                ' The endpoint boxes are editable only for "value", unless the optimisation lock
                ' above applies.
                txtEndPoints_SatMin.Enabled = (cboEndPoints_Type.Text = "value")
                txtEndPoints_SatMax.Enabled = (cboEndPoints_Type.Text = "value")
            End If
        End With

		With TPF_Simul
			If .Duration_Cor_U = ("") Then .Duration_Cor_U = ("min")
			cboDuration_unit.Text = .Duration_Cor_U

			' CInt(True) is -1, so negating gives 1, which is CheckState.Checked; False gives 0,
			' which is Unchecked.
			CheckDurationFromBlockTimes.CheckState = -CInt(.Duration_Cor_From_BT)
			txtDuration.Enabled = Not .Duration_Cor_From_BT
            ' When the duration comes from block times, Duration_Cor_SI replaces the simulated
            ' duration before display, and the box is read-only.
            If .Duration_Cor_From_BT Then .Duration_Sim_SI = .Duration_Cor_SI
			val = .Duration_Sim_SI / Factor_Unit("time", .Duration_Cor_U)

			txtDuration.Text = Format(val, .Duration_Cor_F)
			txtDuration.AccessibleDescription = .Duration_Cor_F
		End With
		' A zero capillary pressure forces Pc_Nul on. Validate_Renamed clears CapPressure.Nul when
		' the user unchecks the box and edited Pc points are nonzero, which stops this from
		' turning it back on.
		If TPF_Defaut.CapPressure.Nul Then TPF_Simul.Pc_Nul = True
		check_Pc_Nul.CheckState = -CInt(TPF_Defaut.TPF_Simul.Pc_Nul)
		CheckHeterogen.Enabled = False
		CheckHeterogen.CheckState = 0
		Select Case Sample.Heterogeneity
			Case "composite", "profiles"
				' The heterogeneous option is offered only for composite or profile samples whose
				' data sets 96 and 97 both have points, since the product is nonzero only then.
				If VAR_DataPoints(96).NbPoints * VAR_DataPoints(97).NbPoints Then
					CheckHeterogen.Enabled = True
					CheckHeterogen.CheckState = -CInt(Not (TPF_Defaut.TPF_Simul.Heterogeneity = ("homogeneous")))
				End If
			Case "PorousPlate"
		End Select

		' The global Indice is used as the loop variable here, so it is saved and restored
		' afterwards.
		indice_save = Indice
		With CheckHysteresis
			For Indice = 92 To 93
				Call Calcul_Analytical(0.5, valSI, flag_exp)
			Next 
			' flag_exp holds the result of the last Calcul_Analytical call, for index 93.
			' Hysteresis is offered only with that result and the incompressible fully implicit
			' solver; otherwise it is also cleared in the state.
			.Enabled = flag_exp And TPF_Defaut.TPF_Numerical.Solver = "fully_implicit_incomp"
			If .Enabled Then
				.CheckState = -CInt(TPF_Defaut.TPF_Simul.Hysteresis)
			Else
				.CheckState = System.Windows.Forms.CheckState.Unchecked
				TPF_Defaut.TPF_Simul.Hysteresis = False
			End If
		End With
		Indice = indice_save

		With TPF_Defaut.TPF_Simul

			' Inertial simulation is disabled when both fluids have a zero beta times density
			' product.
			If TPF_Defaut.TPF_flow.beta_NonRef_SI * NonRefFluid.Density_SI = 0 And TPF_Defaut.TPF_flow.beta_Ref_SI * RefFluid.Density_SI = 0 Then
				check_inertial.CheckState = System.Windows.Forms.CheckState.Unchecked
				check_inertial.Enabled = False
			Else
				check_inertial.CheckState = -CInt(.inertial)
				check_inertial.Enabled = True
			End If

		End With

		With TPF_Defaut.TPF_Simul
			' The box has three states: "BT-EOR" when the block-time EOR columns are shown, "EOR"
			' when EOR is enabled, and otherwise unchecked and disabled.
			If TPF_flow.BlocTime_EOR_Show_Cols Then
				check_EOR_BT.Enabled = True
				check_EOR_BT.Text = ("BT-EOR")
				check_EOR_BT.CheckState = -CInt(.BlocTime_EOR)
			Else
				If TPF_flow.EOR_enabled Then
					check_EOR_BT.Enabled = True
					check_EOR_BT.CheckState = -CInt(TPF_EOR.Simul_EOR)
					check_EOR_BT.Text = ("EOR")
				Else
					check_EOR_BT.CheckState = System.Windows.Forms.CheckState.Unchecked
					check_EOR_BT.Enabled = False
				End If
			End If

		End With


		' The seven items are added in a fixed order, because Validate_Renamed reads SelectedIndex
		' + 1 as Temps_Result_DataNb and maps 1 to 7 onto data set indices.
		With cboResults_Data
			.Items.Clear()
			.Items.Add(NonRefFluid.Name & " vol.")
			.Items.Add(RefFluid.Name & " vol.")
			.Items.Add("delta pressure")
			.Items.Add(RefFluid.Name & " sat profiles")
			.Items.Add(NonRefFluid.Name & " sat profiles")
			.Items.Add(RefFluid.Name & " press profiles")
			.Items.Add(NonRefFluid.Name & " press profiles")
			' When no data choice is stored, the fourth item is selected, which Validate_Renamed
			' would read back as choice 4.
			If TPF_Defaut.TPF_Simul.Temps_Result_DataNb = 0 Then
				.SelectedIndex = 3
			Else
				.SelectedIndex = TPF_Defaut.TPF_Simul.Temps_Result_DataNb - 1
			End If
		End With

		With TPF_Defaut.TPF_Simul
			' An unset number of points per block time defaults to 30, the same default
			' initialise_simul and Validate_Renamed use.
			If .Temps_NbparBT = 0 Then .Temps_NbparBT = 30
			txtSimul_NbPoints.Text = Format(.Temps_NbparBT, "0")
            optionResults_Data.Checked = (.Temps_Result_Type = "data")
            ' Any result type other than "data" is shown as block times.
            optionResults_BlocTimes.Checked = (.Temps_Result_Type <> "data")
            cboResults_Data.Enabled = optionResults_Data.Checked
            txtSimul_NbPoints.Enabled = optionResults_BlocTimes.Checked
            lblSimul_NbPoints.Enabled = optionResults_BlocTimes.Checked
        End With

		With Simul_Output
			checkLogScale.CheckState = -CInt(.LogScale)
			' The log base must exceed 1.0001, the same limit Validate_Renamed checks; anything
			' lower is reset to 2.
			If .Base < 1.0001 Then .Base = 2
			txtBase.Text = Format(.Base, "0.00##############")
			ChecklogScale_reverse.CheckState = -CInt(.Logscale_Reverse)
		End With

		' The two fully implicit solvers are always listed; semi-implicit and IMPES appear only
		' while the expert numerical form is open.
		With cboSolverType
			.Items.Clear()
			.Items.Add("Fully implicit incompressible")
			.Items.Add("Fully implicit compressible")
			If Navigation.Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then .Items.Add("Semi-implicit")
			If Navigation.Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then .Items.Add("IMPES")
		End With
		With TPF_Defaut.TPF_Numerical
			Select Case .Solver
				Case "fully_implicit_incomp"
					cboSolverType.SelectedIndex = 0
				Case "fully_implicit"
					cboSolverType.SelectedIndex = 1
				Case "semiimpl_incomp"
					If Navigation.Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then
						cboSolverType.SelectedIndex = 2
					Else
						cboSolverType.SelectedIndex = 0
						.Solver = "fully_implicit_incomp"
					End If
				' This branch covers "impes_incomp" and any other value. Without the expert form,
				' semi-implicit and IMPES are switched to "fully_implicit_incomp" in the state as
				' well, keeping the combo and the solver in step.
				Case Else
					If Navigation.Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then
						cboSolverType.SelectedIndex = 3
					Else
						cboSolverType.SelectedIndex = 0
						.Solver = "fully_implicit_incomp"
					End If
			End Select
			val = .delta_Sat
			txtdelta_sat.Text = Format(val, .delta_Sat_F)
			txtdelta_sat.AccessibleDescription = .delta_Sat_F
			val = TPF_Defaut.TPF_flow.SatInit_SI
			TxtSat_Moy.Text = Format(val, .Sat_Moy_F)
			TxtSat_Moy.AccessibleDescription = .Sat_Moy_F
            CheckNon_Uniform_Grid.CheckState = -CInt(.Non_Uniform_Grid)
			txtNb_maille.Text = Format(.Nb_Maille, "0")
			txt_GridBase.Enabled = .Non_Uniform_Grid
			txt_GridBase.Text = Format(.GridBase, .GridBase_F)
			txtSmallestDx.Text = ""
			val = 0
			' Smallest cell size as a fraction of the length. For an even count, half the cells
			' grow geometrically by GridBase: with 10 cells and base 2, h = 5 and 0.5 * (1 - 2) /
			' (1 - 32) = 0.5 / 31, about 0.0161.
			If .Non_Uniform_Grid Then
				Grid_Base = .GridBase
				If Int(.Nb_Maille / 2) = .Nb_Maille / 2 Then
					Half1_Nb_Maille = .Nb_Maille / 2
					' A base of 1 makes the denominator zero and a non-positive base is excluded,
					' so the box stays blank in those cases.
					If (1 - Grid_Base ^ Half1_Nb_Maille = 0) = False And (Grid_Base > 0) Then
						val = 0.5 * (1 - Grid_Base) / (1 - Grid_Base ^ Half1_Nb_Maille)
					End If
				Else
					' Odd count traced: with 5 cells and base 2, h = 2, then 2 * (1 - 4) / (1 - 2)
					' + 2^3 = 14, giving 1 / 14, about 0.0714.
					Half1_Nb_Maille = (.Nb_Maille - 1) / 2
					If 2 * (1 - Grid_Base ^ Half1_Nb_Maille) / (1 - Grid_Base) + Grid_Base ^ (Half1_Nb_Maille + 1) > 0 Then
						val = 1 / (2 * (1 - Grid_Base ^ Half1_Nb_Maille) / (1 - Grid_Base) + Grid_Base ^ (Half1_Nb_Maille + 1))
					End If
				End If
			Else
				' A uniform grid gives 1 / Nb_Maille; a zero count leaves val at 0, and the box
				' blank.
				If .Nb_Maille Then val = 1 / .Nb_Maille
			End If
			If val > 0 Then txtSmallestDx.Text = Format(val, "0.00e+0")
		End With
		If checkLogScale.Checked Then
			ChecklogScale_reverse.Enabled = True
			txtBase.Enabled = True
			lblBase.Enabled = True
		Else
			ChecklogScale_reverse.Enabled = False
			txtBase.Enabled = False
			lblBase.Enabled = False
		End If
		Navigation.Flag_ActualiseFrames = False
	End Sub
	''' <summary>
	''' Launches every graph already visible among a fixed list of indices and refreshes the unit
	''' factors of every listed graph. If none is visible, one default graph is opened as the
	''' simulation reference.
	''' </summary>
	Private Sub initialise_graph()
		'--------------------------------------------------------------------------------------
		'
		'           initialise les graphes a la valeur defaut si pas actifs
		'
		'-----------------------------------------------------------------------------------------
		Dim i As Integer
		Dim graph_existe As Boolean
		' The list starts with one slot and grows by one after each append, so a spare slot always
		' trails. The final ReDim drops it, leaving 31 + 1 + 2 + 3 + 51 + 16 + 18 = 122 entries.
		Dim lst(0) As Integer

		graph_existe = False
		TPF_Optim.Enabled = False

		' Lance traces par defaut si pas de graphe actif

		'traces des courbes de vitesse d imbibition on imposeSw

		For i = 7 To 37 'vsteadystateKro : 7 To 19', endpoint: 20 To 27', VAR_PermEtSatVsTimePoints:  28 to 37 
			lst(UBound(lst)) = i
			ReDim Preserve lst(UBound(lst) + 1)
		Next i

		'synthesis endpoint, krvsSw curve and window

		i = 60
		lst(UBound(lst)) = i
		ReDim Preserve lst(UBound(lst) + 1)

		For i = 65 To 66
			lst(UBound(lst)) = i
			ReDim Preserve lst(UBound(lst) + 1)
		Next i

		' inversion Parker 
		For i = 99 To 101
			lst(UBound(lst)) = i
			ReDim Preserve lst(UBound(lst) + 1)
		Next i

		'relaxation experience fuite pression
		For i = 104 To 154
			lst(UBound(lst)) = i
			ReDim Preserve lst(UBound(lst) + 1)
		Next i

		For i = 162 To 177
			lst(UBound(lst)) = i
			ReDim Preserve lst(UBound(lst) + 1)
		Next i
		For i = 184 To 201
			lst(UBound(lst)) = i
			ReDim Preserve lst(UBound(lst) + 1)
		Next i

		ReDim Preserve lst(UBound(lst) - 1)


		' Each launch works through the global Indice, so it is set before TPF_Lance_Graph_XY is
		' called.
		For Each i In lst
			If i = 0 Then Continue For

			Indice = i

			If VAR_DisplayGraph_XY(Indice).Visible Then

				Call TPF_Lance_Graph_XY()
				graph_existe = True
			End If
			' Unit factors are recomputed for hidden graphs too, so they are current when a graph
			' is shown later.
			With VAR_InfoGraph_XY(Indice)
				.UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
				.UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
			End With
		Next i

		' With no graph open, graph 36 is shown with its simulation reference flags set, so a run
		' always has somewhere to display.
		If Not graph_existe Then
			Indice = 36
			VAR_DisplayGraph_XY(Indice).Visible = True
			VAR_DisplayGraph_XY(Indice).Simulation_Ref = True
			VAR_DisplayGraph_XY(Indice).Simulation_CodeLP = 2
            Call TPF_Lance_Graph_XY()
        End If

	End Sub

	''' <summary>
	''' Validates the run and prepares it: Kr/Pc vectors, state vectors, input times, graphs, and
	''' the list of output times in Optim_Temps_SI. TPF_Simul.Validated becomes True only if every
	''' step succeeds; each early exit leaves it False, and the run buttons then start nothing.
	''' </summary>
	Private Sub initialise_simul()
		'--------------------------------------------------------------------------------------
		'
		'           initialisation calculs
		'
		'-----------------------------------------------------------------------------------------
		Dim new_simul As Boolean
		Dim i, j, nb, Nb_point, k As Integer
		Dim pas, abscisse1, abscisse2, dp As Double
		Dim valsi As Double
		Dim msgwarning As String
		Dim msgend As String

		msgwarning = ""
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

		Navigation.Flag_Optim = False
		TPF_Simul.Validated = False
		TPF_Simul.Result_NbPoints_Acquis = 0
		With TPF_Simul
			' The text is parsed as Double and then rounded to an integer, so "30.6" gives 31.
			.Temps_NbparBT = CInt(CDbl(txtSimul_NbPoints.Text))
			Call Verif_Simul(new_simul)
			' Verif_Simul reports through new_simul whether a simulation can be started.
			If Not new_simul Then GoTo fin_initialise

			'if eor activation or deactivation then a new profile is requested to the solver
			If .BlocTime_EOR Then .Modif = True

			' The Kr/Pc vectors are rebuilt only after a change or a new fit, and both flags are
			' cleared so the next run skips the rebuild unless something changes again.
			If .Modif Or Navigation.TPF_Change_Fit Then
				.Modif = False
				Navigation.TPF_Change_Fit = False
				Select Case TPF_Numerical.Solver
					Case "impes_incomp"
						Call Initialise_Vecteurs_KrPc_Impes()
					Case "semiimpl_incomp", "fully_implicit_incomp", "fully_implicit"
						Call Initialise_Vecteurs_KrPc()
				End Select
			End If
			' Initialise_Vecteurs can clear new_simul, which ends the initialisation here.
			Call Initialise_Vecteurs(new_simul)
            If Not new_simul Then GoTo fin_initialise

			Call Initialise_Vect_Input_temps()


			'warn if spontaneous imbibition or drainage may occur at exit
			'depends on the type of displacement
			'5.7.1 rappel controle val init conforme eq capillaire
			msgend = ("error: this type of displacement cannot handle spontaneous drainage or imbibition at exit. Please, check that initial saturation corresponds to " & " capillary equilibrium (Pc=0)")

			Select Case TPF_Numerical.Solver
				Case "impes_incomp"
					valsi = TPF_Simul.SatInit_Adim
				Case Else
					valsi = TPF_flow.SatInit_SI
			End Select


			If TPF_Simul.Pc_Nul Then GoTo suite_initialise

			Select Case TPF_flow.ExperimentType
				Case "centri"
					GoTo suite_initialise
				Case "KrSS", "KrUSS"
					GoTo suite_initialise
			End Select

			'si kr negatif ou profil kr en pc vide alors pas de drainage
suite_initialise:
			' Each Kr warning is shown once and its flag is then cleared, so the same condition is
			' not reported again on the next run.
			If TwoPhaseFlow.Kr_FlagNeg Then
				msgwarning = (" warning: negative Kr have been replaced by O")
				MsgBox(msgwarning)
				TwoPhaseFlow.Kr_FlagNeg = False
			Else
				msgwarning = ("")
			End If

			If TwoPhaseFlow.Kr_NonNul Then
				msgwarning = (" warning: end points Kr are >10-10, replaced by 0")
				MsgBox(msgwarning)
				TwoPhaseFlow.Kr_NonNul = False
			Else
				msgwarning = ("")
			End If

			Call initialise_graph()

			' Flag_Optim was cleared at the start, so this branch runs only if a call made since
			' then raised it. With no optimisation times, the method returns with Validated still
			' False.
			If Navigation.Flag_Optim Then
				'cas optimisation seuls les temps des experiences sont retenus
				If .Temps_Nb_Total = 0 Then
					MsgBox(("error: optim function is activated and no times are selected for optimization "))
					Exit Sub
				End If
			Else
				'cas simulation
				Select Case .Temps_Result_Type
					' Output times per block: dp = block length / points, and the times run from
					' the block start + dp / 100 to the block end. For blocks of 100 s and 200 s
					' with 30 points, block 1 spans 0.0333 to 100 and block 2 spans 100.0667 to
					' 300, giving 60 times.
					Case "bloctimes"
						'simulation vs bloctimes
						.Temps_Nb_BT = TPF_flow.BlocTime_Nb
						nb = .Temps_Nb_BT
						' A count of zero only shows the message; the loop then adds no times and
						' Temps_Nb_Total becomes 0.
						If nb = 0 Then MsgBox(("error: no block time defined"))
						If .Temps_NbparBT = 0 Then .Temps_NbparBT = 30
						Nb_point = .Temps_NbparBT

						ReDim .Optim_Temps_SI(1)

						pas = 0
						j = 0
						' Temps runs from 0 to Nb_point, and only elements 1 to Nb_point are
						' copied. Optim_Temps_SI is 1-based and its element 0 is unused.
						Dim Temps(Nb_point) As Double

						For i = 1 To nb 'boucle sur les blocs times
							dp = TPF_flow.BlocTime_1_Cor_SI(i) / Nb_point
							' pas is the sum of all earlier block lengths, so each block's times
							' follow on from the end of the previous block.
							If i > 1 Then pas = pas + TPF_flow.BlocTime_1_Cor_SI(i - 1) 'somme des pas
							abscisse1 = pas + dp / 100
							abscisse2 = pas + TPF_flow.BlocTime_1_Cor_SI(i)

							Call GEN_Calcul_Abscisse(Nb_point, abscisse1, abscisse2, Temps, Simul_Output.Base, Simul_Output.LogScale, Simul_Output.Logscale_Reverse)

							For k = 1 To Nb_point
								j = j + 1
								ReDim Preserve .Optim_Temps_SI(j)
								.Optim_Temps_SI(j) = Temps(k)
							Next k
						Next i
						.Temps_Nb_Total = j

					Case "data"
						'cas data
						Select Case .Temps_Result_DataNb
							Case 0 ' no data
								MsgBox(("error: experimental data is selectionned to display simulation results, but no valid data is selectionned"))
								' With no data choice, the result type is switched back to block
								' times, so the next run uses that mode, and this run is
								' abandoned.
								.Temps_Result_Type = "bloctimes"
								GoTo fin_initialise
							' This mapping of choices 1 to 7 onto data set indices must match the
							' one in Validate_Renamed.
							Case 1 ' Qnw
								Indice = 11
							Case 2 ' Qw
								Indice = 10
							Case 3 ' Sw
								Indice = 9
							Case 4 ' dP
								Indice = 32
							Case 5
								Indice = 38
							Case 6
								Indice = 49
							Case 7
								Indice = 50
							Case Else
								GoTo fin_initialise
						End Select

						' An empty data set reports the error and then falls into fin_initialise,
						' which resets the cursor.
						If VAR_DataPoints(Indice).NbPoints = 0 Then GoTo erreur
						.Temps_Nb_Total = VAR_DataPoints(Indice).NbPoints
						ReDim Preserve .Optim_Temps_SI(.Temps_Nb_Total)
						For i = 1 To .Temps_Nb_Total
							' The output times are the SI values of the first column of the
							' selected data set.
							.Optim_Temps_SI(i) = VAR_DataPoints(Indice).Values_SI(1, i)
						Next i
				End Select
			End If
		End With

		' Only this path sets Validated; Actualise_Frames then shows any defaults filled in above.
		TPF_Simul.Validated = True
		Actualise_Frames()
		Exit Sub

erreur:
		System.Windows.Forms.Cursor.Current = Cursors.Default
		MsgBox(("no experimental data to display the numerical results"))

fin_initialise:
		System.Windows.Forms.Cursor.Current = Cursors.Default
	End Sub

	Public Sub pauseContinue()
		' The button caption holds the state: "pause" pauses the run and relabels the button
		' "cont.", and "cont." resumes it. Any other caption does nothing.
		Select Case cmdPauseContinue.Text
			Case "pause"
				Navigation.Flag_Simul_Pause = True
				cmdPauseContinue.Text = "cont."
				Navigation.Flag_Simul_Continue = False
				System.Windows.Forms.Cursor.Current = Cursors.Default
			Case "cont."
				Navigation.Flag_Simul_Continue = True
				cmdPauseContinue.Text = "pause"
				System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		End Select
	End Sub
	''' <summary>
	''' Reads every control into the shared state. Because of Resume Next, a field whose text fails
	''' to convert keeps its previous value, and the closing Actualise_Frames rewrites the boxes
	''' from the state, so invalid input is reverted on screen. Changes that affect the grid or
	''' heterogeneity rebuild the vectors at once.
	''' </summary>
	Public Sub Validate_Renamed()
		'--------------------------------------------------------------------------------------
		'
		'           Lit les parametres de simulation
		'
		'-----------------------------------------------------------------------------------------
		Dim i As Integer
		Dim val As Double
		Dim succes As Boolean
		Dim flag_changed As Boolean
		Dim Ancien_Solver As String

		Dim Ancien_Pc_Nul As Boolean
		Dim factor As Double


		flag_changed = False
		On Error Resume Next

		Navigation.Modif = True


		'-------------------------------Read SIMULATION PARAMETERS-------------------
		With TPF_Simul

			Ancien_Pc_Nul = .Pc_Nul
			.Pc_Nul = check_Pc_Nul.CheckState
			' Toggling Pc_Nul marks the Kr/Pc vectors stale.
			If Not (Ancien_Pc_Nul = .Pc_Nul) Then
				.Modif = True
				' When Pc_Nul is unchecked while the capillary pressure is flagged zero, the
				' edited Pc points are scanned and the flag is cleared at the first nonzero value.
				' Without this, Actualise_Frames would force Pc_Nul back on.
				If TPF_Defaut.CapPressure.Nul And Not .Pc_Nul Then 'experimental Pc curve
					If VAR_DataPoints(1).NbPoints * VAR_EditPoints(1).NbPoints Then
						For i = 1 To VAR_EditPoints(1).NbPoints
							If Not (VAR_EditPoints(1).Values_SI(2, i) = 0) Then
								TPF_Defaut.CapPressure.Nul = False
							Exit For

							End If
						Next i

					End If
				End If

			End If

			factor = Factor_Unit(("saturation"), TPF_Defaut.TPF_flow.SatInit_Unit)

			' Only "value" mode takes its endpoints from the boxes: typed value * unit factor
			' gives SI, the inverse of the display in Actualise_Frames.
			If TPF_Defaut.TwoPhaseFlow.SatMinMax_Type = ("value") Then


				TPF_Defaut.TwoPhaseFlow.SatMin_SI = CDbl(txtEndPoints_SatMin.Text) * factor
				TPF_Defaut.TwoPhaseFlow.SatMax_SI = CDbl(txtEndPoints_SatMax.Text) * factor
			End If

			Call TPF_Calcul_EndPoints()

			Select Case .Temps_Result_Type
				Case "data" ' donnees experimentales
					' Combo position 0 becomes choice 1. An empty edited data set resets the
					' choice to 0, which initialise_simul treats as no data.
					.Temps_Result_DataNb = cboResults_Data.SelectedIndex + 1
					Select Case .Temps_Result_DataNb
						Case 1
							i = 11
						Case 2
							i = 10
						Case 3
							i = 9
						Case 4
							i = 32
						Case 5
							i = 38
						Case 6
							i = 49
						Case 7
							i = 50
						Case Else
							i = 0
					End Select

					If Not (i = 0) Then
						If VAR_EditPoints(i).NbPoints = 0 Then
							MsgBox(("no experimental points"))
							.Temps_Result_DataNb = 0 'this point corresponds to the first one correctly filled in
						End If
					End If
				Case "bloctimes"
					'simulation vs blocktimes
					If TPF_flow.BlocTime_Nb = 0 Then MsgBox(("error: no block time defined"))
					' Non-numeric point counts fall back to 30.
					If Not loIsNumeric(txtSimul_NbPoints.Text) Then
						.Temps_NbparBT = 30
					Else
						.Temps_NbparBT = CInt(CDbl(txtSimul_NbPoints.Text))
					End If
			End Select


			.Duration_Cor_U = cboDuration_unit.Text

			.Duration_Cor_From_BT = CheckDurationFromBlockTimes.CheckState

			val = 0
			' The total block-time length, in SI; for example blocks of 600 s and 1200 s give
			' 1800.
			For i = 1 To TPF_flow.BlocTime_Nb
				val = val + TPF_flow.BlocTime_1_Cor_SI(i)
			Next

			' A total below 1e-10 cannot serve as the duration, so the from-block-times option is
			' turned off and the typed duration is used instead.
			If val < 0.0000000001 And .Duration_Cor_From_BT Then
				MsgBox("Total time from block times is zero or very small. Please check block times.")
				.Duration_Cor_From_BT = 0
			End If

			If Not .Duration_Cor_From_BT Then
				factor = Factor_Unit(("time"), .Duration_Cor_U)
				.Duration_Sim_SI = CDbl(txtDuration.Text) * factor
			Else
				.Duration_Sim_SI = val
			End If

		End With


		' A porous-plate sample with plates always counts as changed and copies the sample's
		' heterogeneity. Otherwise the check box chooses between the sample's heterogeneity and
		' "homogeneous", and a change is flagged only when the stored value differs.
		If Sample.Heterogeneity = "PorousPlate" And TPF_flow.PorousPlate_Type <> "no plates" Then
			flag_changed = True
			TPF_Defaut.TPF_Simul.Heterogeneity = (Sample.Heterogeneity)

			If Sample.Heterogeneity_Pc Then
				'porous plate
			End If

		Else
			If CheckHeterogen.CheckState = 1 Then
				flag_changed = (Not (TPF_Defaut.TPF_Simul.Heterogeneity = Sample.Heterogeneity))
				TPF_Defaut.TPF_Simul.Heterogeneity = (Sample.Heterogeneity)
			Else
				flag_changed = (Not (TPF_Defaut.TPF_Simul.Heterogeneity = ("homogeneous")))
				TPF_Defaut.TPF_Simul.Heterogeneity = ("homogeneous")
			End If
		End If

		With Simul_Output
			.LogScale = checkLogScale.CheckState
			' The base must be above 1.0001; otherwise a message is shown and 2 is used.
			If CDbl(txtBase.Text) > 1.0001 Then
				.Base = CDbl(txtBase.Text)
			Else
				MsgBox(("error: the base for log scale must be >1, (default 2)"))
				.Base = 2
			End If
			.Logscale_Reverse = ChecklogScale_reverse.CheckState
		End With

		'-------------------------------read numerical parameters-----------
		With TPF_Defaut.TPF_Numerical
			' After reformatting, the text is parsed again. If the format has lost the value, for
			' example 0.0005 shown as "0.00" reads back as 0, the format switches to "0.0E+00"
			' (5.0E-04) and is stored with the box for Actualise_Format.
			.delta_Sat = CDbl(txtdelta_sat.Text)
			val = .delta_Sat
			txtdelta_sat.Text = Format(val, .delta_Sat_F)
			txtdelta_sat.AccessibleDescription = .delta_Sat_F

			val = CDbl(txtdelta_sat.Text)
			If Not (val = .delta_Sat) Then
				.delta_Sat_F = "0.0E+00"
				val = .delta_Sat
				txtdelta_sat.Text = Format(val, .delta_Sat_F)
				txtdelta_sat.AccessibleDescription = .delta_Sat_F
			End If

			Ancien_Solver = .Solver

			' Reverse of the mapping in Actualise_Frames. Positions 2 and 3 fall back to
			' "fully_implicit_incomp" when the expert form is closed, and any solver change marks
			' the Kr/Pc vectors stale.
			Select Case cboSolverType.SelectedIndex
				Case 0
					.Solver = "fully_implicit_incomp"
				Case 1
					.Solver = "fully_implicit"
				Case 2
					If Navigation.Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then
						.Solver = "semiimpl_incomp"
					Else
						.Solver = "fully_implicit_incomp"
					End If
				Case Else
					If Navigation.Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then
						.Solver = "impes_incomp"
					Else
						.Solver = "fully_implicit_incomp"
					End If
			End Select

			If Not (Ancien_Solver = .Solver) Then TPF_Simul.Modif = True

			' The cell count, the grid type and the base are each compared before they are
			' overwritten, so flag_changed records any grid change.
			flag_changed = flag_changed Or (.Nb_Maille <> CInt(txtNb_maille.Text))
			.Nb_Maille = txtNb_maille.Text
			flag_changed = flag_changed Or (.Non_Uniform_Grid <> CBool(CheckNon_Uniform_Grid.CheckState))

			.Non_Uniform_Grid = CheckNon_Uniform_Grid.CheckState
			flag_changed = flag_changed Or (.GridBase <> CDbl(txt_GridBase.Text))
			.GridBase = CDbl(txt_GridBase.Text)
			' A negative base is replaced by its absolute value, so -1.2 becomes 1.2, and the box
			' is reformatted.
			If .GridBase < 0.0 Then
				MsgBox("Non-uniform grid base cannot be < 0.")
				.GridBase = System.Math.Abs(.GridBase)
				txt_GridBase.Text = Format(.GridBase, .GridBase_F)
			End If
		End With
		' The box's state goes to whichever EOR flag is active, and the other flag is cleared so
		' both are never on together.
		If TPF_flow.EOR_enabled Then
			TPF_EOR.Simul_EOR = check_EOR_BT.CheckState
			TPF_Simul.BlocTime_EOR = False
		Else
			TPF_Simul.BlocTime_EOR = check_EOR_BT.CheckState
			TPF_EOR.Simul_EOR = False
		End If


		' Grid or heterogeneity changes rebuild the vectors at once instead of waiting for the
		' next run.
		If flag_changed Then
			Call Initialise_Vecteurs(succes)
		End If


		' Formats are saved before the refresh so that Actualise_Frames reuses any format changed
		' above.
		Call Actualise_Format()
		Navigation.Feuille_Focus = FORM_TPF_SIMULATIONS
		Call TPF_Moteur()
		Actualise_Frames()
	End Sub

	''' <summary>
	''' Returns True to cancel a run when the saturation endpoints differ from the endpoints of the
	''' fitted or measured curves. The test runs only when the "Warning_RescaleEndPoints" setting is
	''' true (default "True") and for one specific Company.Login value. Otherwise it returns False.
	''' </summary>
	Private Function CheckIfRescalingEndPoints() As Boolean
		'This sub copied from Verif_KrPc_Modif.
		Dim ReScaleWarning As Boolean
		Dim MinimumSatExp, MaximumSatExp As Double
		Dim MinimumSatFit, MaximumSatFit As Double
		Dim msgwarning As String
		msgwarning = ""
		ReScaleWarning = GetSetting(My.Application.Info.Title, "Settings_v8", "Warning_RescaleEndPoints", "True")

		' Renames "LET" to "Kr LET" before the endpoint cases below are matched.
		If VAR_InfoProperties(2).Analytical_Type = "LET" Then VAR_InfoProperties(2).Analytical_Type = "Kr LET"

		If Company.Login = "ZENNOZA" Then
			If ReScaleWarning Then
				With TwoPhaseFlow
					Select Case .SatMinMax_Type
						Case "from Pc"
							' For "from Pc", the limits come from the Kr fit's endpoints, or else
							' from the widest x range of properties 2 and 3.
							Select Case VAR_InfoProperties(2).Analytical_Type
								Case "power"
									MinimumSatExp = VAR_PowerFit(2).SatMin_SI
									MaximumSatExp = VAR_PowerFit(2).SatMax_SI
								Case "modified Power"
									MinimumSatExp = VAR_ModPowerFit(2).SatMin_SI
									MaximumSatExp = VAR_ModPowerFit(2).SatMax_SI
								Case ("LET"), ("Kr LET")
									MinimumSatExp = VAR_LETFit(2).SatMin_SI
									MaximumSatExp = VAR_LETFit(2).SatMax_SI
								Case Else
									MinimumSatExp = VAR_InfoProperties(2).LowerX_Values_SI
									If VAR_InfoProperties(3).LowerX_Values_SI < MinimumSatExp Then MinimumSatExp = VAR_InfoProperties(3).LowerX_Values_SI
									MaximumSatExp = VAR_InfoProperties(2).LargerX_Values_SI
									If VAR_InfoProperties(3).LargerX_Values_SI > MaximumSatExp Then MaximumSatExp = VAR_InfoProperties(3).LargerX_Values_SI
							End Select

							' A tolerance of 1e-30 amounts to an exact comparison of the SI
							' values.
							If Math.Abs(.SatMin_SI - MinimumSatExp) > (10 ^ -30) Or Math.Abs(.SatMax_SI - MaximumSatExp) > (10 ^ -30) Then
								msgwarning = "Kr curve endpoints do not Pc saturation endpoints."
							End If

						Case "from Kr"
							' For "from Kr", the check runs only when Pc is not zero, against the
							' x range of property 1.
							If Not TPF_Simul.Pc_Nul Then
								MinimumSatExp = VAR_InfoProperties(1).LowerX_Values_SI
								MaximumSatExp = VAR_InfoProperties(1).LargerX_Values_SI

								If Math.Abs(.SatMin_SI - MinimumSatExp) > (10 ^ -30) Or Math.Abs(.SatMax_SI - MaximumSatExp) > (10 ^ -30) Then
									msgwarning = "Pc curve endpoints do not match Kr saturation endpoints."
								End If
							End If

						Case "value"
							' For "value", the selected endpoints are compared with both the Pc
							' range (or themselves when Pc is zero) and the Kr limits, and both
							' messages can be joined.
							If Not (TPF_Simul.Pc_Nul) Then
								MinimumSatExp = VAR_InfoProperties(1).LowerX_Values_SI
								MaximumSatExp = VAR_InfoProperties(1).LargerX_Values_SI
							Else
								MinimumSatExp = TwoPhaseFlow.SatMin_SI
								MaximumSatExp = TwoPhaseFlow.SatMax_SI
							End If
							Select Case VAR_InfoProperties(2).Analytical_Type
								Case "power"
									MinimumSatFit = VAR_PowerFit(2).SatMin_SI
									MaximumSatFit = VAR_PowerFit(2).SatMax_SI
								Case "modified Power"
									MinimumSatFit = VAR_ModPowerFit(2).SatMin_SI
									MaximumSatFit = VAR_ModPowerFit(2).SatMax_SI
								Case ("LET"), ("Kr LET")
									MinimumSatFit = VAR_LETFit(2).SatMin_SI
									MaximumSatFit = VAR_LETFit(2).SatMax_SI
								Case Else
									MinimumSatFit = VAR_InfoProperties(2).LowerX_Values_SI
									If VAR_InfoProperties(3).LowerX_Values_SI < MinimumSatFit Then MinimumSatFit = VAR_InfoProperties(3).LowerX_Values_SI
									MaximumSatFit = VAR_InfoProperties(2).LargerX_Values_SI
									If VAR_InfoProperties(3).LargerX_Values_SI > MaximumSatFit Then MaximumSatFit = VAR_InfoProperties(3).LargerX_Values_SI
							End Select

							If Math.Abs(.SatMin_SI - MinimumSatExp) > (10 ^ -30) Or Math.Abs(.SatMax_SI - MaximumSatExp) > (10 ^ -30) Then
								msgwarning = "Pc curve endpoints do not match selected saturation endpoints." & vbCrLf
							End If
							If Math.Abs(.SatMin_SI - MinimumSatFit) > (10 ^ -30) Or Math.Abs(.SatMax_SI - MaximumSatFit) > (10 ^ -30) Then
								msgwarning = msgwarning & "Kr curve endpoints do not match selected saturation endpoints."
							End If

						Case Else
							' An unknown endpoint type returns the Boolean default, False, so the
							' run goes on.
							Exit Function
					End Select

					' Whichever way the dialog is closed, a mismatch returns True and the run is
					' cancelled.
					If (msgwarning <> "") Then
                        frmGEN_Warnings.Text = "EndPoints Warning"
                        frmGEN_Warnings.lblText.Text = msgwarning & vbCrLf & "Simulation will be ended."
                        frmGEN_Warnings.btnOKorCancel.Text = "Cancel Simulation"
                        frmGEN_Warnings.btnOKorCancel.AutoSize = True
                        frmGEN_Warnings.chkDoNotShow.Visible = False
                        frmGEN_Warnings.ShowDialog()
                        'cancel command
                        CheckIfRescalingEndPoints = True
                        Exit Function
                    End If
				End With
			End If
		End If
		CheckIfRescalingEndPoints = False
	End Function

End Class
