' Turns the experiment-type form's controls into settings on TPF_Defaut.TPF_flow.
' Validate_parameters reads each visible frame and multiplies the typed numbers by a Factor_Unit
' factor to store SI values. It hands porous-plate input to Validate_PorousPlate, whose errors end
' at the single non-numeric message. Validate_type then derives the injection and outlet
' sub-types, the exit fluid and per-block displacement codes from option buttons and from values
' already on TPF_flow, such as the hydraulic resistances. Option Compare Text makes string
' comparisons here case-insensitive, so Select Case on ExperimentType or DisplacementType ignores
' letter case.
Option Compare Text

Partial Friend Class frmTPF_Exper_Type
	Inherits System.Windows.Forms.Form

#Region "INIT_FORM"
#End Region

	''' <summary>
	''' Fields are written one by one as they parse. When a CDbl fails on non-numeric text, control
	''' jumps to Message_Error with every earlier field already updated and the later ones
	''' unchanged. Hidden frames are skipped and their fields keep their old values, except
	''' EOR_enabled.
	''' </summary>
	Private Sub Validate_parameters()
		Dim ii As Integer
		Dim cmdValidate_Click_NoError As Boolean
		Dim Unit_Fact As Double

		cmdValidate_Click_NoError = False
		On Error GoTo Message_Error

        With TPF_Defaut.TPF_flow

            'GRAVITY TYPE
            '------------
            If frameGravity.Visible Then
                If optionHorizontal.Checked Then .GravityType = "horizontal"
                If optionBottom.Checked Then .GravityType = "bottom"
                If optionTop.Checked Then .GravityType = "top"
                ' The angle has no unit selector, so its text is always converted from degrees.
                Unit_Fact = Factor_Unit("angle", "degree")
                .Angle_SI = CDbl(txtAngle.Text) * Unit_Fact
                txtAngle.Text = Format(Value, .Angle_F)
                .SinAngle_SI = Math.Sin(.Angle_SI)
            End If

            .Outlet_DeadVolume_U = cboOutlet_DeadVolume_Unit.Text
            .Outlet_DeadVolume_SI = CDbl(txtOutlet_DeadVolume.Text) * Factor_Unit("volume", .Outlet_DeadVolume_U)

            ' Any other index, such as -1 when nothing is selected, leaves Outlet_InitialFluid
            ' unchanged.
            Select Case cboInitialFluid_DeadVolumeOutlet.SelectedIndex
                Case 0 : TPF_flow.Outlet_InitialFluid = "ref fluid"
                Case 1 : TPF_flow.Outlet_InitialFluid = "nonref fluid"
            End Select

            Select Case .ExperimentType

                Case "centri"
                    .Centri_L_Unit = cboLength_Unit.Text
                    ' One length unit from cboLength_Unit scales the plaque, the free level and
                    ' whichever radius is entered.
                    Unit_Fact = Factor_Unit("length", .Centri_L_Unit)
                    .Centri_Plaque_SI = CDbl(txtCentri_Plaque.Text) * Unit_Fact
                    .Centri_FreeLevel_SI = CDbl(txtCentri_FreeLevel.Text) * Unit_Fact

                    'inputradius
                    Select Case .Centri_InputRadius
                        ' Only the radius named by Centri_InputRadius is read, from index 0, 1 or
                        ' 2 of txtCentri_InputRadius; the other two radius fields keep their
                        ' previous values.
                        Case "Rmin" : .Centri_RadiusMin_SI = CDbl(txtCentri_InputRadius(0).Text) * Unit_Fact
                        Case "Rmax" : .Centri_RadiusMax_SI = CDbl(txtCentri_InputRadius(1).Text) * Unit_Fact
                        Case "Ravg" : .Centri_Radius_SI = CDbl(txtCentri_InputRadius(2).Text) * Unit_Fact
                    End Select

                    .Centri_ExternalPressure_U = cbocentriExternalPressure_U.Text
                    .Centri_ExternalPressure_SI = CDbl(txtCentriExternalPressure.Text) * Factor_Unit("pressure", .Centri_ExternalPressure_U)

                    .Centri_TubeDiameter_U = cbocentri_DAQ_TubeDiameter_U.Text
                    .Centri_TubeDiameter_SI = CDbl(txtCentri_DAQ_TubeDiameter.Text) * Factor_Unit("length", .Centri_TubeDiameter_U)

                Case "PorousPlate"
                    ' Validate_PorousPlate has no handler of its own, so a bad entry there
                    ' reaches Message_Error. Fields already assigned there keep their new
                    ' values.
                    Validate_PorousPlate()

            End Select

            'PRESSION EXTERIEURE
            '-------------------

            If frameExternalPressure.Visible Then
                .ExternalPressure_Unit = cboExternalPressure_Unit.Text
                .ExternalPressure_SI = CDbl(txtExternalPressure.Text) * Factor_Unit("pressure", .ExternalPressure_Unit)
                ' CBool of CheckState gives True for Checked and also for Indeterminate, since any
                ' non-zero state converts to True.
                .ExternalPressure_Constant = CBool(checkExternalPressure_Constant.CheckState)
            End If

            'PRESSION EXTERIEURE CAS HYBRID

            If FrameExternalPressure_Hybrid.Visible Then

                ' This block runs after the plain external-pressure block, so when both frames are
                ' visible its ExternalPressure_SI and ExternalPressure_Constant are the ones kept.
                .ExternalPressure_hybrid_Unit = cboExternalPressure_Hybrid_Unit.Text
                .ExternalPressure_hybrid_r_SI = CDbl(txtExternalPressure_hybrid_r.Text) * Factor_Unit("pressure", .ExternalPressure_hybrid_Unit)
                .ExternalPressure_hybrid_n_SI = CDbl(txtExternalPressure_hybrid_n.Text) * Factor_Unit("pressure", .ExternalPressure_hybrid_Unit)

                .ExternalPressure_Constant = True

                ' The single external pressure is the mean of the two hybrid pressures; for
                ' example 100000 and 300000 give 200000.
                TPF_flow.ExternalPressure_SI = 0.5 * (TPF_flow.ExternalPressure_hybrid_r_SI + TPF_flow.ExternalPressure_hybrid_n_SI)

            End If

            'PRESSION ATMOSPHERIQUE
            '----------------------
            If FramePatm.Visible Then
                .Patm_Unit = cboPatm_U.Text
                .Patm_SI = CDbl(txtPatm.Text) * Factor_Unit("pressure", .Patm_Unit)
            End If

            'SATURATION INITIALE
            '-------------------
            If frameSaturation.Visible Then
                .SatInit_Unit = cbo_SatInit_U.Text
                Unit_Fact = Factor_Unit("saturation", .SatInit_Unit)
                .SatInit_SI = CDbl(txtSatInit.Text) * Unit_Fact
                ' The first checked option of the three supplies its Tag as the type; with none
                ' checked, SatInit_Type keeps its old value.
                For ii = 0 To 2
                    If optionSatInit(ii).Checked Then
                        .SatInit_Type = optionSatInit(ii).Tag
                        Exit For
                    End If
                Next ii
            End If

            'SATURATION IMMOBILE
            '-------------------
            If FrameSatImmobile.Visible Then
                .SatImmobile_U = cboSatImmobile_U.Text
                Unit_Fact = Factor_Unit("saturation", .SatImmobile_U)
                .SatImmobile_SI = CDbl(txtSatImmobile.Text) * Unit_Fact
            End If

            'EOR
            '---
            If frameEOR.Visible Then
                ' Unlike the other frames, a hidden EOR frame resets the flag to False instead of
                ' leaving it alone.
                .EOR_enabled = CBool(CheckEOR_enabled.CheckState)
            Else
                .EOR_enabled = False
            End If

            'RESISTANCES HYDRAULIQUES
            '------------------------
            If frameResistances.Visible Then
                ' Resistances have no unit selector and are stored exactly as typed.
                .Resistance_In_SI = CDbl(txtR_in.Text)
                .Resistance_out_SI = CDbl(txtR_Out.Text)
            End If


        End With

        ' Exit Sub keeps the successful path from falling into the error message.
        Exit Sub
Message_Error:
        MsgBox("error: non numeric data")

	End Sub

	''' <summary>
	''' Heterogeneity_Pc and PorousPlate_Type are set before any number is parsed, so they persist
	''' even when a later value is rejected.
	''' </summary>
	Private Sub Validate_PorousPlate()

		Dim jj As Short

		On Error GoTo 0

        GEN_Defaut.Sample.Heterogeneity_Pc = CheckBoxEnterPcCurvesForEachPorousPlates.Checked

        With TPF_Defaut.TPF_flow

            .PorousPlate_Type = cboPorousPlate_Type.Text

            'PorousPlate_Unit(2)
            .PorousPlate_Length_U = cboPorousPlate_Unit(0).Text
            ' Both plates, indices 0 and 1, share the unit from cboPorousPlate_Unit(0);
            ' permeabilities use cboPorousPlate_Unit(1).
            For jj = 0 To 1
                .PorousPlate_Length_SI(jj) = CDbl(txtPorousPlate_L(jj).Text) * Factor_Unit("length", .PorousPlate_Length_U)
            Next jj
            .PorousPlate_Perm_U = cboPorousPlate_Unit(1).Text

            'PorousPlates_Perm(2)
            For jj = 0 To 1
                .PorousPlate_Perm_SI(jj) = CDbl(txtPorousPlate_Perm(jj).Text) * Factor_Unit("permeability", .PorousPlate_Perm_U)
            Next jj

        End With


	End Sub

	''' <summary>
	''' On Error Resume Next skips any failing statement and carries on, so one bad value never
	''' aborts the routine. The Modif flags are raised first, so they stay set even when the
	''' injection check exits early.
	''' </summary>
	Private Sub Validate_type()

		Dim ii As Integer
		Dim BooTemp As Boolean
		Dim Valid_Message As String

		BooTemp = False
		Valid_Message = ""
		On Error Resume Next

		'MODIF
		'-----
        GEN_Defaut.Navigation.Modif = True
		TPF_Defaut.TPF_Simul.Modif = True

		'INJECTION CONDITION
		'-------------------
        If optionInjection_Ref_Q.Checked = True Or frameInjection_Ref.Visible = False Then
            If optionInjection_NonRef_Q.Checked = True Then
                TPF_Defaut.TPF_flow.ExperimentSousType_In = "QnQr"
            Else
                TPF_Defaut.TPF_flow.ExperimentSousType_In = "PnQr"
            End If
        Else
            ' If the non-reference frame is visible and neither of its options is checked,
            ' ExperimentSousType_In keeps its old value.
            If optionInjection_NonRef_Q.Checked = True Or frameInjection_NonRef.Visible = False Then
                TPF_Defaut.TPF_flow.ExperimentSousType_In = "QnPr"
            ElseIf optionInjection_NonRef_P.Checked = True Then
                ' Both fluids at imposed pressure is rejected; leaving here skips every later
                ' derivation.
                MsgBox("error: impossible to inject the two fluids at constant pressures")
                Exit Sub
            End If
        End If

        'INITIAL STATE
        '- Exit Fluid -
        '-------------------
        Select Case TPF_Defaut.TPF_flow.DisplacementType
            ' This generic exit fluid is written first so that the experiment cases below can
            ' override it: centri and PorousPlate reverse it, and the SDM cases force their own.
            Case "drainage" : TPF_Defaut.TPF_flow.ExitFluid = GEN_Defaut.NonRefFluid.Name
            Case "imbibition" : TPF_Defaut.TPF_flow.ExitFluid = GEN_Defaut.RefFluid.Name
        End Select

		'SOUS-CATEGORIE
		'--------------
        If GEN_Defaut.GEN_Info.SousCategorie = Nothing Then GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow"
        ' The sub-category test above also catches an empty string, since VB string equality
        ' treats Nothing as empty.
        With TPF_Defaut.TPF_flow
            Select Case TPF_Defaut.TPF_flow.ExperimentType

                Case "customized"
                    If optionOutlet_Free.Checked = True Then .ExperimentSousType_Out = "FreeSurface"
                    If optionOutlet_QnPr.Checked = True Then .ExperimentSousType_Out = "QnPr"
                    If optionOutlet_PnQr.Checked = True Then .ExperimentSousType_Out = "PnQr"
                    If OptionOutlet_Hybrid.Checked = True Then .ExperimentSousType_Out = "hybrid"
                    If optionExit_RefFluid.Checked = True Then .ExitFluid = GEN_Defaut.RefFluid.Name
                    If optionExit_NonRefFluid.Checked = True Then .ExitFluid = GEN_Defaut.NonRefFluid.Name

                Case "KrSS"
                    ' Resistances are read as last stored on TPF_flow, for example by
                    ' Validate_parameters, and anything above 1e-10 counts as non-zero. The
                    ' warnings only inform and do not stop validation; KrSS checks both ends,
                    ' while the other flowing cases check only the outlet.
                    If .Resistance_In_SI > 0.0000000001 Then
                        Valid_Message = "warning: inlet hydraulic resistance is not calculated when two fluids are flowing "
                        MsgBox(Valid_Message)
                    End If
                    If .Resistance_out_SI > 0.0000000001 Then
                        Valid_Message = "warning: outlet hydraulic resistance is not calculated when two fluids are flowing "
                        MsgBox(Valid_Message)
                    End If

                Case "KrUSS"
                    If .Resistance_out_SI > 0.0000000001 Then
                        Valid_Message = "warning: outlet hydraulic resistance is not calculated when two fluids are flowing "
                        MsgBox(Valid_Message)
                    End If

                Case "SDM_Pos"
                    ' SDM_Pos fixes drainage, the reference exit fluid and QnQr injection,
                    ' overriding the option buttons; SDM_Neg mirrors it with imbibition and the
                    ' non-reference fluid.
                    .DisplacementType = "drainage"
                    .ExitFluid = GEN_Defaut.RefFluid.Name
                    .ExperimentSousType_In = "QnQr"
                    If .Resistance_out_SI > 0.0000000001 Then
                        Valid_Message = "warning: outlet hydraulic resistance is not calculated when two fluids are flowing "
                        MsgBox(Valid_Message)
                    End If

                Case "SDM_Neg"
                    .DisplacementType = "imbibition"
                    .ExitFluid = GEN_Defaut.NonRefFluid.Name
                    .ExperimentSousType_In = "QnQr"
                    If .Resistance_out_SI > 0.0000000001 Then
                        Valid_Message = "warning: outlet hydraulic resistance is not calculated when two fluids are flowing "
                        MsgBox(Valid_Message)
                    End If

                Case "spontaneous"
                    ' flux_nul replaces the injection sub-type chosen from the option buttons.
                    .ExperimentSousType_In = "flux_nul"
                    If .Resistance_out_SI > 0.0000000001 Then
                        Valid_Message = "warning: outlet hydraulic resistance is not calculated when two fluids are flowing "
                        MsgBox(Valid_Message)
                    End If

                Case "gravity"
                    TPF_Calcul_TopBottom()

                Case "centri"
                    TPF_Calcul_TopBottom()
                    ' GravityType is forced to horizontal after TPF_Calcul_TopBottom has run.
                    .GravityType = "horizontal"

                    'initial state
                    Select Case .DisplacementType
                        ' For centri the exit fluid is the opposite of the generic rule above:
                        ' drainage exits the reference fluid.
                        Case "drainage" : TPF_Defaut.TPF_flow.ExitFluid = GEN_Defaut.RefFluid.Name
                        Case "imbibition" : TPF_Defaut.TPF_flow.ExitFluid = GEN_Defaut.NonRefFluid.Name
                    End Select

                Case "PorousPlate"
                    Select Case .DisplacementType
                        Case "drainage"
                            .ExitFluid = GEN_Defaut.RefFluid.Name
                            .ExperimentSousType_In = "PnQr"
                        Case "imbibition"
                            .ExitFluid = GEN_Defaut.NonRefFluid.Name
                            .ExperimentSousType_In = "QnPr"
                    End Select
                    ' This overrides the ExternalPressure_Constant value set from the checkbox or
                    ' the hybrid block.
                    .ExternalPressure_Constant = False

            End Select
        End With


		' Every time block from 1 to BlocTime_Nb gets the displacement code: 1 for drainage, 2 for
		' imbibition and 0 otherwise, while element 0 is left alone. For example, BlocTime_Nb = 3
		' under imbibition sets entries 1 to 3 to 2.
		If TPF_Defaut.TPF_flow.BlocTime_Nb > 0 Then
			For ii = 1 To TPF_Defaut.TPF_flow.BlocTime_Nb
				Select Case TPF_Defaut.TPF_flow.DisplacementType
					Case "drainage" : TPF_Defaut.TPF_flow.BlocTime_7(ii) = 1
					Case "imbibition" : TPF_Defaut.TPF_flow.BlocTime_7(ii) = 2
					Case Else : TPF_Defaut.TPF_flow.BlocTime_7(ii) = 0
				End Select
			Next 
		End If

	End Sub

	Private Sub txtToolTip_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtToolTip.TextChanged

        ' Nothing happens while frames are being refreshed or the form is initializing.
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub

		Dim i_Comment As Integer
		Dim ist, NbLine As Integer
		Dim v_Comment() As String
		Dim temp As String
		temp = txtToolTip.Text
		v_Comment = Split(temp, vbCrLf, , CompareMethod.Text)

		NbLine = UBound(v_Comment) + 1
		i_Comment = 0
		For ist = 0 To UBound(v_Comment)
			If i_Comment < Len(v_Comment(ist)) Then i_Comment = ist
		Next 

	End Sub

    Private Sub frmTPF_Exper_Type_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub

        ' Leaving the form runs Validate_Renamed, except during frame refresh or initialization.
        Validate_Renamed()

    End Sub


    Private Sub cmdCentri_DAQ_ClearDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCentri_DAQ_ClearDirectory.Click

        Dim message, caption As String
        Dim buttons As MessageBoxButtons
        Dim result As DialogResult
        Dim ii As Integer
        message = "Are you sure you want to reset the list of correction files?"
        caption = "Erasing list of correction files"
        buttons = MessageBoxButtons.YesNo
        result = MessageBox.Show(message, caption, buttons)
        ' Answering No leaves all correction data untouched.
        If result = DialogResult.No Then Exit Sub

        ' Only the slot for the current Godet_Nb is cleared: its short file name, its correction
        ' flag and every speed and displacement entry along the second array dimension. Other
        ' slots keep their data.
        With CentriDAQ_Data

            cboCentri_DAQ_Cor_Files.SelectedIndex = 0
            .Dir_Cor = ""
            .File_CorShort(.Godet_Nb) = ""

            .Flag_Cor(.Godet_Nb) = False
            For ii = 0 To UBound(.Speed_Cor_SI, 2)
                .Speed_Cor_SI(.Godet_Nb, ii) = 0
                .dX_Cor_SI(.Godet_Nb, ii) = 0
            Next

            ' The emptied directory is saved under the application title in section Settings_v8,
            ' so the cleared state survives a restart. The combo is then rebuilt from that
            ' directory with the *.dat filter.
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Centri_DAQ_Cor_Directory", .Dir_Cor.ToString)
            GEN_Combo_File_List(cboCentri_DAQ_Cor_Files, .Dir_Cor, "*.dat")

        End With

    End Sub

End Class
