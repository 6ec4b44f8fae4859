' Handles the buttons, option buttons and text boxes of the permeability home form, and all of it
' works on shared state: GEN_Info, Navigation, Permeability, Permeability_USS, PermFluid, Sample
' and Klinken_Correl. Most buttons open a child form in the same order: raise
' Navigation.Flag_Initialization, Show, lower the flag, call Actualise_Frames, then Activate.
' Option buttons write the chosen experiment or fluid type into the shared objects, then clear or
' refresh the open forms and call Validate_Renamed. Text boxes select their content on entry and,
' on Validating, send their values through Validate_DarcyPressPanel or Validate_Renamed. Option
' Compare Text makes every string test here ignore case, including the Select Case tests.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports Microsoft.VisualBasic.FileIO

Partial Friend Class frmPERM_Home
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops with a message unless the fluid type is "liquid" or "gas". It then opens the
    ''' steady-state calculation form for "steadystate"; any other experiment type, an empty one
    ''' included, opens the unsteady form. PERM_Moteur runs last in both cases, so the chosen form
    ''' is already shown and refreshed when it runs.
    ''' </summary>
    Private Sub cmdCalcul_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalcul.MouseClick

        Select Case PermFluid.Type_Fluid
            Case "liquid", "gas"
            Case Else
                MsgBox("error, the type of fluid, gas or liquid is not defined")
                Exit Sub
        End Select

        Select Case Permeability.Type_Experiment
            Case "steadystate"
                ' The flag is held True only while Show runs, so handlers that test it, like the
                ' option handlers below, return early during loading. It is cleared before
                ' Actualise_Frames, so later user clicks are handled normally.
                Navigation.Flag_Initialization = True
                frmPERM_Calcul_SS.Show()
                Navigation.Flag_Initialization = False

                frmPERM_Calcul_SS.Actualise_Frames()
                frmPERM_Calcul_SS.Activate()

            Case Else
                Navigation.Flag_Initialization = True
                frmPERM_Calcul_USS.Show()
                Navigation.Flag_Initialization = False

                frmPERM_Calcul_USS.Actualise_Frames()
                frmPERM_Calcul_USS.Activate()
        End Select

        PERM_Moteur()

    End Sub

    ''' <summary>
    ''' Opens the data-acquisition home form once. If Navigation.Feuille_Visible reports it as
    ''' already visible, the handler returns so its position is not reset.
    ''' </summary>
    Private Sub cmdData_Acquisition_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdData_Acquisition.MouseClick
        Dim saveAnswer As Integer

        If Navigation.Feuille_Visible(FORM_DAQ_HOME) Then
            Exit Sub
        End If

        ' The form is hidden before Show so its width and position can be set from saved settings
        ' before it appears. Settings are stored under the application title in section
        ' "Settings_v8"; with nothing saved, the "0" defaults put it at the top-left.
        ' Convert.ToInt32 throws if a stored value is not an integer.
        frmDAQ_home.Visible = False

        Navigation.Flag_Initialization = True
        frmDAQ_home.Show()
        Navigation.Flag_Initialization = False

        frmDAQ_home.Width = 264
        frmDAQ_home.Left = Convert.ToInt32(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_DAQ_HomeLeft", "0"))
        frmDAQ_home.Top = Convert.ToInt32(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_DAQ_HomeTop", "0"))

        frmDAQ_home.Activate()

        frmDAQ_home.Visible = True

        frmDAQ_home.DAQ_Init_Feuille()

        frmDAQ_home.Actualise_Frames()

        ' The save prompt comes after the form is already open and initialised, so answering No,
        ' or saving without getting a name, still leaves it open.
        If GEN_Info.NomProjet = "" Then
            saveAnswer = MsgBox("you should save the project before data acquisition." & vbCrLf & "Do you wan't to save the project?", vbYesNo + vbQuestion, "Data acquisition : project name")

            Select Case saveAnswer
                Case vbYes
                    frmGEN_Main.Save()
                    ' If NomProjet is still empty after Save, the handler returns without touching
                    ' Navigation.Modif. Modif is cleared only once a project name exists.
                    If GEN_Info.NomProjet = "" Then
                        Exit Sub
                    Else
                        Navigation.Modif = False
                    End If

                Case vbNo
                    'ok, no problem, let's go on

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Uses the same fluid-type check as cmdCalcul_Click. The darcypress category always gets its
    ''' own data-points form whatever the experiment type. Other categories pick the steady-state
    ''' form for "steadystate" and the unsteady form for anything else.
    ''' </summary>
    Private Sub cmdDatapoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDataPoints.MouseClick

        Select Case PermFluid.Type_Fluid
            Case "liquid", "gas"
            Case Else
                MsgBox("error, the type of fluid, gas or liquid is not defined")
                Exit Sub
        End Select

        If GEN_Info.Categorie = "darcypress" Then

            Navigation.Flag_Initialization = True
            frmPERM_DarcyPress_DataPoints.Show()
            Navigation.Flag_Initialization = False

            frmPERM_DarcyPress_DataPoints.Actualise_Frames()
            frmPERM_DarcyPress_DataPoints.Activate()

        Else
            Select Case Permeability.Type_Experiment
                Case "steadystate"

                    Navigation.Flag_Initialization = True
                    frmPERM_DataPoints_SS.Show()
                    Navigation.Flag_Initialization = False

                    frmPERM_DataPoints_SS.Actualise_Frames()
                    frmPERM_DataPoints_SS.Activate()


                Case Else

                    Navigation.Flag_Initialization = True
                    frmPERM_DataPoints_USS.Show()
                    Navigation.Flag_Initialization = False

                    frmPERM_DataPoints_USS.Actualise_Frames()
                    frmPERM_DataPoints_USS.Activate()

            End Select

        End If

    End Sub

    Private Sub cmdExperiment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExperiment.MouseClick

        ' Only the darcypress category has an experiment form here. For any other category the
        ' click does nothing.
        If GEN_Info.Categorie = "darcypress" Then
            Navigation.Flag_Initialization = True
            frmPERM_DarcyPress_Experiment.Show()
            Navigation.Flag_Initialization = False

            frmPERM_DarcyPress_Experiment.Actualise_Frames()
            frmPERM_DarcyPress_Experiment.Activate()
        End If

    End Sub

    Private Sub cmdFluid_MouseClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFluid.MouseClick

        ' Fluid_Gen is set from PermFluid.Clone() before Show and Actualise_Frames, so the
        ' fluid-properties form has the permeability fluid in place when it first refreshes.
        Fluid_Gen = PermFluid.Clone()
        Navigation.Flag_Initialization = True
        frmGEN_Fluid_Properties.Show()
        Navigation.Flag_Initialization = False

        frmGEN_Fluid_Properties.Actualise_Frames()
        frmGEN_Fluid_Properties.Activate()

    End Sub

    Private Sub cmdInfos_MouseClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInfos.MouseClick

        Navigation.Flag_Initialization = True
        frmGEN_Infos.Show()
        Navigation.Flag_Initialization = False

        frmGEN_Infos.Actualise_Frames()
        frmGEN_Infos.Activate()

    End Sub

    Private Sub cmdKlinkenCorr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKlinkenCorr.MouseClick

        Navigation.Flag_Initialization = True
        frmPERM_Klinkenberg_correlation.Show()
        Navigation.Flag_Initialization = False

        frmPERM_Klinkenberg_correlation.Actualise_Frames()

        ' The form has already been refreshed once, so it still shows its current values if the
        ' correlation throws. Any exception is swallowed and the second refresh is skipped. The
        ' calculation is called with NoMesg set to False.
        Try
            Dim NoMesg As Boolean = False
            Klinkenberg_correlation_calcul(NoMesg)
            frmPERM_Klinkenberg_correlation.Actualise_Frames()
        Catch eg As Exception
        End Try

        frmPERM_Klinkenberg_correlation.Activate()

    End Sub

    Private Sub cmdLoadModel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadModel.MouseClick

        ' With no model file set, the click is ignored silently.
        If GEN_Info.File_Model = "" Then
            Exit Sub
        End If

        ' SuccesGetData is set to True before loading, so any False value read afterwards comes
        ' from the loader. The file path is handed over through GEN_Info.FileGetData.
        GEN_Info.FileGetData = GEN_Info.File_Model
        Navigation.SuccesGetData = True
        PERMOpen_Load_DarcyPress_Model()

        If Not Navigation.SuccesGetData Then
            MsgBox("error when loading the file" & vbCrLf & "check the file existance, the path, the format.")
            Exit Sub
        End If

        ' The permeability forms are refreshed only after a load that succeeded.
        PERM_Actualisation_Feuilles()

    End Sub
    Private Sub cmdModelFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModelFile.MouseClick

        PERM_Model_File()

    End Sub

    Private Sub cmdPressure_Offset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPressure_Offset.MouseClick

        Navigation.Flag_Initialization = True
        frmPERM_Pressure_Edit.Show()
        Navigation.Flag_Initialization = False

        ' Refreshed before it is activated (Mono validates the activated child's first box).
        frmPERM_Pressure_Edit.Actualise_Frames()
        frmPERM_Pressure_Edit.Activate()

    End Sub

    Private Sub cmdReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReport.MouseClick

        ' Validation runs first, so the values currently in the fields are processed before the
        ' save dialog for the report opens.
        Validate_Renamed()
        DialogAscii("Save")

    End Sub

    Private Sub cmdSample_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSample.MouseClick

        Navigation.Flag_Initialization = True
        frmPERM_Sample.Show()
        Navigation.Flag_Initialization = False

        frmPERM_Sample.Actualise_Frames()
        frmPERM_Sample.Activate()

    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click

        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' Handles all five experiment option buttons. It returns while forms are loading or while
    ''' Actualise_Frames is filling controls, so checks set by code do not trigger a mode change.
    ''' Only the button that became checked is processed.
    ''' </summary>
    Private Sub optionExperiment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optionExperiment_4.MouseClick, _optionExperiment_3.MouseClick, _optionExperiment_2.MouseClick, _optionExperiment_1.MouseClick, _optionExperiment_0.MouseClick
        Dim Index As Short
        If Navigation.Flag_Initialization = True Then
            Exit Sub
        End If

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        If eventSender.Checked Then
            Index = 0
            ' And does not short-circuit, so the loop test would index past the end once Index
            ' equals the array length. The inner Exit Sub stops that first: with five buttons,
            ' Index runs from 0 to 4, and on reaching 5 the handler returns, which also covers a
            ' sender not found in the array.
            Do While Index < optionExperiment.Length And optionExperiment(Index).Equals(eventSender) = False

                Index = Index + 1
                If Index > optionExperiment.Length - 1 Then Exit Sub
            Loop

            ' For darcypress the experiment type is the option's caption text. The Select Case
            ' then adjusts Permeability_USS to fit it: "Pup-Vdown" and "deflating" start from
            ' "P1P2" with pressure imposed only on side 2. Both Vup types turn "P1P2" into "P1".
            ' "Vup-Vdown" clears both imposed flags and P_input. "Vup-Pdown" makes sure at least
            ' one side is imposed, defaulting to side 2. Any other caption leaves Permeability_USS
            ' as it is. SousCategorie is always "USS" in this branch.
            If GEN_Info.Categorie = "darcypress" Then
                Permeability.Type_Experiment = optionExperiment(Index).Text

                Dim i As Integer

                With Permeability_USS

                    Select Case Permeability.Type_Experiment
                        Case "Pup-Vdown", "deflating"
                            .P_Init_Sample = "P1P2"
                            .P_Impose(1) = False
                            .P_Impose(2) = True
                            .P_input = True

                        Case "Vup-Pdown", "Vup-Vdown"
                            If .P_Init_Sample = "P1P2" Then
                                .P_Init_Sample = "P1"
                            End If

                            If Permeability.Type_Experiment = "Vup-Vdown" Then
                                For i = 1 To 2
                                    .P_Impose(i) = False
                                Next
                                .P_input = False
                            Else
                                If .P_Impose(1) = False And .P_Impose(2) = False Then
                                    .P_Impose(2) = True
                                End If
                                .P_input = True
                            End If
                    End Select
                End With

                GEN_Info.SousCategorie = "USS"

            Else
                ' Other categories only know index 0 (transient) and index 1 (steadystate). Any
                ' other index returns before the forms are cleared. Flag_Resize is True only when
                ' the mode actually changes: with "steadystate" set, clicking index 0 gives True;
                ' clicking index 1 again gives False. The darcypress branch does not set
                ' Flag_Resize, so there it keeps its last value.
                Select Case Index
                    Case 0
                        Flag_Resize = Permeability.Type_Experiment = "steadystate"
                        Permeability.Type_Experiment = "transient"
                        GEN_Info.SousCategorie = "USS"
                    Case 1
                        Flag_Resize = Permeability.Type_Experiment = "transient"
                        Permeability.Type_Experiment = "steadystate"
                        GEN_Info.SousCategorie = "SS"
                    Case Else
                        Exit Sub
                End Select

            End If

            ' The general forms are always cleared. The permeability forms are cleared when the
            ' mode changed and only refreshed when it did not. Validate_Renamed then runs against
            ' the new state.
            GEN_Efface_Feuilles()

            If Flag_Resize Then
                PERM_Efface_Feuilles()
            Else
                PERM_Actualisation_Feuilles()
            End If
            Validate_Renamed()

        End If

    End Sub

    ''' <summary>
    ''' The handler is bound only to optionGas, so eventSender is optionGas and both Checked tests
    ''' agree. Navigation.FlagCallMoteur is raised before Validate_Renamed is called.
    ''' </summary>
    Private Sub optiongas_MouseClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionGas.MouseClick

        If Navigation.Flag_Initialization = True Then
            Exit Sub
        End If

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        If eventSender.Checked Then
            If optionGas.Checked = True Then
                PermFluid.Type_Fluid = "gas"
            End If
            Navigation.FlagCallMoteur = True
            Validate_Renamed()
        End If

    End Sub

    ''' <summary>
    ''' Works like optiongas_MouseClick, but sets the fluid type to "liquid".
    ''' </summary>
    Private Sub optionLiquid_MouseClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLiquid.MouseClick

        If Navigation.Flag_Initialization = True Then
            Exit Sub
        End If

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        If eventSender.Checked Then
            If optionLiquid.Checked = True Then
                PermFluid.Type_Fluid = "liquid"
            End If
            Navigation.FlagCallMoteur = True
            Validate_Renamed()
        End If

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button being cleared and for the one being set; the
    ''' Checked test keeps only the one being set. Each of the three geometry text boxes is enabled
    ''' only when its paired option is checked, and the box for the chosen option gets focus.
    ''' </summary>
    Private Sub OptionSampleGeometry_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionSampleGeometry_2.CheckedChanged, _OptionSampleGeometry_1.CheckedChanged, _OptionSampleGeometry_0.CheckedChanged
        Dim Index As Short

        If Navigation.Flag_Initialization = True Then
            Exit Sub
        End If

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        If eventSender.Checked Then
            Index = getIndex(eventSender)
            Dim X As Short

            For X = 0 To 2
                txtSampleGeometry(X).Enabled = OptionSampleGeometry(X).Checked
            Next

            txtSampleGeometry(Index).Focus()
        End If
    End Sub

    ''' <summary>
    ''' Me.ActiveControl is used rather than eventSender; on Enter it is the box that is receiving
    ''' focus.
    ''' </summary>
    Private Sub txtb_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtb.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Skipped while Actualise_Frames is filling the controls, so values written by code are not
    ''' validated again. Cancel is never set, so focus always leaves the box.
    ''' </summary>
    Private Sub txtb_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtb.Validating
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Validate_DarcyPressPanel()
    End Sub

    Private Sub txtDead_Volume_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtDead_Volume_2.Enter, _txtDead_Volume_1.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtDead_Volume_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtDead_Volume_2.Validating, _txtDead_Volume_1.Validating
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Validate_DarcyPressPanel()
    End Sub

    ''' <summary>
    ''' The display temperature goes through Validate_Renamed, not the DarcyPress panel validation.
    ''' </summary>
    Private Sub txtDisplayTemperature_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDisplayTemperature.Validating
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Validate_Renamed()
    End Sub

    Private Sub txtKg_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKg.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtKg_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtKg.Validating
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Validate_DarcyPressPanel()
    End Sub

    Private Sub txtKInf_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKInf.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtKInf_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtKInf.Validating
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Validate_DarcyPressPanel()
    End Sub

    Private Sub txtPabs_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPabs.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtPabs_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPabs.Validating
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Validate_DarcyPressPanel()
    End Sub

    Private Sub txtPressure_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtPressure_2.Enter, _txtPressure_1.Enter, _txtPressure_4.Enter, _txtPressure_3.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtPressure_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtPressure_2.Validating, _txtPressure_1.Validating, _txtPressure_4.Validating, _txtPressure_3.Validating
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Validate_DarcyPressPanel()
    End Sub

    Private Sub txtSample_Name_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSample_Name.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' The sample name is stored as typed, without validation, and every permeability form is
    ''' refreshed to show it.
    ''' </summary>
    Private Sub txtSample_Name_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSample_Name.Validating
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        GEN_Info.SampleName = txtSample_Name.Text
        PERM_Actualisation_Feuilles()
    End Sub

    Private Sub txtSampleGeometry_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSampleGeometry_2.Enter, _txtSampleGeometry_1.Enter, _txtSampleGeometry_0.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtSampleGeometry_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtSampleGeometry_2.Validating, _txtSampleGeometry_1.Validating, _txtSampleGeometry_0.Validating
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Validate_DarcyPressPanel()
    End Sub

    Private Sub txtSampleLength_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSampleLength.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtSampleLength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSampleLength.Validating
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Validate_DarcyPressPanel()
    End Sub

    Private Sub txtSamplePorosity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSamplePorosity.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtSampleporosity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSamplePorosity.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Validate_DarcyPressPanel()
    End Sub

    Private Sub txtVol_USS_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtVol_USS_2.Enter, _txtVol_USS_1.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' The two unsteady-state volume boxes are validated through Validate_Renamed, like the
    ''' temperature box.
    ''' </summary>
    Private Sub txtVol_USS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtVol_USS_2.Validating, _txtVol_USS_1.Validating
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If

        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Each text box keeps its format string in AccessibleDescription, and this copies those
    ''' strings into the matching *_F fields of the shared data. The temperature format is always
    ''' copied; the others only when the DarcyPress panel is visible. Geometry boxes 0, 1 and 2 map
    ''' to diameter, section and pore volume.
    ''' </summary>
    Public Sub Actualise_Format()
        Dim X As Short

        Permeability.Calcul_DisplayTemp_F = txtDisplayTemperature.AccessibleDescription

        If FrameDarcyPressPanel.Visible Then
            With Sample
                .Length_F = txtSampleLength.AccessibleDescription
                .Porosity_F = txtSamplePorosity.AccessibleDescription

                .Diameter_F = txtSampleGeometry(0).AccessibleDescription
                .Section_F = txtSampleGeometry(1).AccessibleDescription
                .PoreVolume_F = txtSampleGeometry(2).AccessibleDescription
            End With

            With Permeability_USS

                ' Volume and dead-volume arrays use indices 1 to 2 and pressures 1 to 4, matching
                ' the _1 to _4 control names. Only element 0 of the Klinkenberg b_F and KInf_F
                ' arrays is written.
                For X = 1 To 2
                    .Vol_USS_F(X) = txtVol_USS(X).AccessibleDescription
                    .Dead_Volume_F(X) = txtDead_Volume(X).AccessibleDescription
                Next

                For X = 1 To 4
                    .Pressure_F(X) = txtPressure(X).AccessibleDescription
                Next

            End With

            With Klinken_Correl
                .Kg_F = txtKg.AccessibleDescription
                .P_F = txtPabs.AccessibleDescription
                .b_F(0) = txtb.AccessibleDescription
                .KInf_F(0) = txtKInf.AccessibleDescription

            End With

        End If

    End Sub

 
End Class
