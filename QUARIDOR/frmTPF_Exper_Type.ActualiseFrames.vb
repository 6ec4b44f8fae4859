' Refreshes every frame of the experiment-type form from the shared flow settings in
' TPF_Defaut.TPF_flow, the general settings in GEN_Defaut and a saved "show more options"
' preference. The flow and general settings decide what is visible, enabled and checked. Some
' defaults are written back into TPF_flow, such as unset units and formats, the displacement type,
' the dead-volume switch and the hybrid outlet type. Sub-refreshes for the customized, centri and
' porous-plate types run partway through; layout and images are refreshed last. Option Compare
' Text makes every = and Select Case string test here case-insensitive, so "Centri" and "centri"
' match the same values.
Option Compare Text
Imports System.Math
Imports QUARIDOR.TPF_Calculs


Partial Friend Class frmTPF_Exper_Type
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' The work runs in one fixed order: visibility from subcategory and licensed modules, then the
	''' saved preference, then per-experiment-type frames, then sensor texts, layout and focus. A
	''' later section can override an earlier one, so the order of sections matters.
	''' </summary>
	Public Sub Actualise_Frames()

		' Marks a refresh in progress; the last line clears it, so an exception anywhere in
		' between leaves the flag set.
		GEN_Defaut.Navigation.Flag_ActualiseFrames = True

		' The preference is read as a string with default "False" and converted by CBool; a stored
		' value that is not a Boolean string makes CBool throw.
		Dim show_more_options As Boolean = CBool(GetSetting(My.Application.Info.Title, "Settings_v8", "ExperimentTypeShowMore", "False"))      'MANDATORY

		' The per-plate Pc checkbox is offered only from control version 2020. The porous-plate
		' section further down can still disable it.
		If GEN_Defaut.GEN_Info.Control_version >= 2020 Then
			CheckBoxEnterPcCurvesForEachPorousPlates.Enabled = True
		Else
			CheckBoxEnterPcCurvesForEachPorousPlates.Enabled = False
			CheckBoxEnterPcCurvesForEachPorousPlates.Checked = False
		End If

		If show_more_options = True Then
			CheckBoxShowMoreLess.Text = "show less options"
		Else
			CheckBoxShowMoreLess.Text = "show more options"

		End If

		' Win32 LockWindowUpdate stops drawing in this window while the frames below are shown,
		' hidden and moved.
		LockWindowUpdate(Me.Handle.ToInt32)


		'-------------------------------- SelectionSousCategorie -----------------------------------
		Select Case GEN_Defaut.GEN_Info.SousCategorie
			' For centri subcategories the type frame is hidden and only option 7 of options 0 to
			' 8 stays enabled.
			Case "KrPcCentri", "TPF_Centri", "CentriDAQ", "CentriVinci"
				Me.frameExperimentType.Visible = False

				For i As Integer = 0 To 8
					Me.optionExperimentType(i).Enabled = False
				Next i

				Me.optionExperimentType(7).Enabled = True

		End Select

		' When the licensed modules contain "Core Analysis", nothing here changes. Otherwise, a
		' TPF_Centri or KrPcCentri licence makes the type frame visible again, overriding the
		' hiding above, with only option 7 enabled.
		If (InStr(QUARIDOR.GEN_Definitions.Company.Modules, "Core Analysis", CompareMethod.Text) > 0) Then
		ElseIf ((InStr(QUARIDOR.GEN_Definitions.Company.Modules, "TPF_Centri", CompareMethod.Text) > 0) Or (InStr(QUARIDOR.GEN_Definitions.Company.Modules, "KrPcCentri", CompareMethod.Text) > 0)) Then
			Me.frameExperimentType.Visible = True

			For i As Integer = 0 To 8
				Me.optionExperimentType(i).Enabled = False
			Next i

			Me.optionExperimentType(7).Enabled = True
		End If


		'-------------------------- Select the good optionExperimentType -----------------

		Dim ctl As Control
		Dim opt As RadioButton

		' Checks each experiment-type radio button whose Tag equals the stored ExperimentType and
		' unchecks the rest. Only controls whose name contains "_optionExperimentType_" are cast,
		' so other controls in the frame are skipped.
		For Each ctl In frameExperimentType.Controls
			If ctl.Name.Contains("_optionExperimentType_") Then
				opt = DirectCast(ctl, System.Windows.Forms.RadioButton)
				opt.Checked = (opt.Tag = TPF_Defaut.TPF_flow.ExperimentType)
			End If
		Next

		'-------------------------------- Pressure_sensor -----------------------------------

		FramePressureSensor.Visible = show_more_options

		' Pressure-sensor controls are usable only above control version 2013; their visibility
		' still follows the preference set just above.
		If GEN_Defaut.GEN_Info.Control_version > 2013 Then
			Me.FramePressureSensor.Enabled = True
			Me.cmdPsensors(0).Enabled = True
			Me.cmdPsensors(1).Enabled = True
			Me.lblPsensors(0).Enabled = True
			Me.lblPsensors(1).Enabled = True
		Else
			Me.FramePressureSensor.Enabled = False
			Me.cmdPsensors(0).Enabled = False
			Me.cmdPsensors(1).Enabled = False
			Me.lblPsensors(0).Enabled = False
			Me.lblPsensors(1).Enabled = False
		End If

		'-------------------------------- Electrical Resistivity -----------------------------------
		FrameElectrical.Visible = show_more_options
		' Electrical resistivity needs control version 2016 or later.
		If GEN_Defaut.GEN_Info.Control_version >= 2016 Then
			FrameElectrical.Enabled = True
		Else
			FrameElectrical.Enabled = False
		End If

		'-------------------------------- SelectionSousCategorie -----------------------------------

		Select Case GEN_Defaut.GEN_Info.SousCategorie
			' A second subcategory and module pass, needed because the preference above has just
			' made the sensor and electrical frames visible again. Centri subcategories hide them
			' whatever the preference says.
			Case "KrPcCentri", "TPF_Centri", "CentriDAQ", "CentriVinci"
				Me.frameExperimentType.Visible = False
				Me.FramePressureSensor.Visible = False
				Me.cmdPsensors(0).Visible = False
				Me.cmdPsensors(1).Visible = False
				Me.lblPsensors(0).Visible = False
				Me.lblPsensors(1).Visible = False
				Me.FrameElectrical.Visible = False
		End Select

		' Same module test as earlier. With a centri licence and no "Core Analysis", the type
		' frame returns but the sensor and electrical frames stay hidden.
		If (InStr(QUARIDOR.GEN_Definitions.Company.Modules, "Core Analysis", CompareMethod.Text) > 0) Then
		ElseIf ((InStr(QUARIDOR.GEN_Definitions.Company.Modules, "TPF_Centri", CompareMethod.Text) > 0) Or (InStr(QUARIDOR.GEN_Definitions.Company.Modules, "KrPcCentri", CompareMethod.Text) > 0)) Then
			Me.frameExperimentType.Visible = True
			Me.FramePressureSensor.Visible = False
			Me.cmdPsensors(0).Visible = False
			Me.cmdPsensors(1).Visible = False
			Me.lblPsensors(0).Visible = False
			Me.lblPsensors(1).Visible = False
			Me.FrameElectrical.Visible = False
		End If

		'-------------------------------- Gravity Type -----------------------------------

		With TPF_Defaut.TPF_flow
			' The gravity frame is hidden for centri experiments, whatever their case.
			frameGravity.Visible = (.ExperimentType <> "Centri")
			If frameGravity.Visible Then
				Me.optionHorizontal.Checked = (.GravityType = "horizontal")
				Me.optionTop.Checked = (.GravityType = "top")
				Me.optionBottom.Checked = (.GravityType = "bottom")
				' The angle box only matters for a tilted core, so it is hidden when horizontal is
				' checked.
				Me.FrameAngle.Visible = Not (Me.optionHorizontal.Checked)

				' In a gravity experiment the orientation shown is fixed and cannot be changed
				' here.
				optionHorizontal.Enabled = (.ExperimentType <> "gravity")
				optionTop.Enabled = (.ExperimentType <> "gravity")
				optionBottom.Enabled = (.ExperimentType <> "gravity")

				' Values are stored in SI and divided by the display unit's factor. If the degree
				' factor were 0.5, an SI angle of 15 would show as 30. The format string is kept
				' in AccessibleDescription alongside the text.
				Value = .Angle_SI / Factor_Unit("angle", "degree")
				Me.txtAngle.Text = Format(Value, .Angle_F)
				Me.txtAngle.AccessibleDescription = .Angle_F

			End If
			' A free licence forces horizontal and locks top and bottom even when the gravity
			' frame is hidden. Only the radio buttons change; GravityType is not rewritten.
			If Company.LicenseType = "free" Then
				optionHorizontal.Checked = True
				optionTop.Enabled = False
				optionBottom.Enabled = False
			End If

			'------------------------------------- Flow Composition -------------------------------------

			Me.frameInjection_Ref.Text = GEN_Defaut.RefFluid.Name + " injection"
			Me.frameInjection_NonRef.Text = GEN_Defaut.NonRefFluid.Name + " injection"

			' Steady-state and customized experiments inject both fluids. Unsteady-state injects
			' only the ref fluid for imbibition and only the nonref fluid for drainage.
			Select Case .ExperimentType
				Case "customized", "KrSS"
					Me.frameInjection_Ref.Visible = True
					Me.frameInjection_NonRef.Visible = True
				Case "KrUSS"
					Me.frameInjection_Ref.Visible = (.DisplacementType = "imbibition")
					Me.frameInjection_NonRef.Visible = (.DisplacementType = "drainage")
				Case Else
					Me.frameInjection_Ref.Visible = False
					Me.frameInjection_NonRef.Visible = False
			End Select
			' Each radio reflects a code inside ExperimentSousType_In, matched case-insensitively.
			' For example, "QrPn" checks ref by rate and nonref by pressure.
			Me.optionInjection_Ref_Q.Checked = (InStr(.ExperimentSousType_In, "Qr", CompareMethod.Text) <> 0)
			Me.optionInjection_Ref_P.Checked = (InStr(.ExperimentSousType_In, "Pr", CompareMethod.Text) <> 0)
			Me.optionInjection_NonRef_Q.Checked = (InStr(.ExperimentSousType_In, "Qn", CompareMethod.Text) <> 0)
			Me.optionInjection_NonRef_P.Checked = (InStr(.ExperimentSousType_In, "Pn", CompareMethod.Text) <> 0)

			'------------------------------------- Displacement Type --------------------------------------------

			Select Case .ExperimentType
				Case "KrUSS", "KrSS", "spontaneous", "gravity", "centri", "PorousPlate"
					Me.frameDisplacementType.Visible = True

					' An unset or empty displacement type is written back as "drainage" before the
					' radios are set.
					If .DisplacementType = Nothing Then .DisplacementType = "drainage"
					Me.optionDrainage.Checked = (.DisplacementType = "drainage")
					Me.optionImbibition.Checked = (.DisplacementType = "imbibition")
				Case Else
					Me.frameDisplacementType.Visible = False

			End Select

			'------------------------------------------ Outlet Dead Volume --------------------------------------------


			Select Case .ExperimentType
				' These types have no outlet dead volume, so it is switched off in the model. For
				' the other types the model switch follows the saved preference, so hiding the
				' frame also deactivates the dead volume.
				Case "spontaneous", "gravity", "centri", "PorousPlate"
					Me.frameDeadVolumeOutlet.Visible = False
					TPF_Defaut.TPF_flow.Outlet_DeadVolume_Active = False
				Case Else
					Me.frameDeadVolumeOutlet.Visible = show_more_options
					TPF_Defaut.TPF_flow.Outlet_DeadVolume_Active = show_more_options
			End Select

			' The unit combo is filled before its text is set. An unset unit or format is stored
			' back as "cm3" and "0.000".
			GEN_Combo_Unit(Me.cboOutlet_DeadVolume_Unit, "volume_sans_VP")
			If .Outlet_DeadVolume_U = Nothing Then .Outlet_DeadVolume_U = "cm3"
			Me.cboOutlet_DeadVolume_Unit.Text = .Outlet_DeadVolume_U

			If .Outlet_DeadVolume_F = Nothing Then .Outlet_DeadVolume_F = "0.000"

			Value = .Outlet_DeadVolume_SI / Factor_Unit("volume", .Outlet_DeadVolume_U)
			Me.txtOutlet_DeadVolume.Text = Format(Value, .Outlet_DeadVolume_F)
			Me.txtOutlet_DeadVolume.AccessibleDescription = .Outlet_DeadVolume_F

			' Index 0 is always the ref fluid and index 1 the nonref fluid. The combo must already
			' hold two items, and an unknown initial fluid falls back to index 0.
			Me.cboInitialFluid_DeadVolumeOutlet.Items(0) = GEN_Defaut.RefFluid.Name
			Me.cboInitialFluid_DeadVolumeOutlet.Items(1) = GEN_Defaut.NonRefFluid.Name

			Select Case .Outlet_InitialFluid
				Case "ref fluid"
					Me.cboInitialFluid_DeadVolumeOutlet.SelectedIndex = 0
				Case "nonref fluid"
					Me.cboInitialFluid_DeadVolumeOutlet.SelectedIndex = 1
				Case Else
					Me.cboInitialFluid_DeadVolumeOutlet.SelectedIndex = 0
			End Select


			'------------------------------------------ Frame Custom Out --------------------------------------------

			Me.frameCustom_Out.Visible = (.ExperimentType = "customized")

			'------------------------------------------ Frame Centri --------------------------------------------

			Me.frameCentri.Visible = (.ExperimentType = "Centri")

			'------------------------------------------ Frame PorousPlate --------------------------------------------

			Me.FramePorousPlate.Visible = (.ExperimentType = "PorousPlate")

			'------------------------------------------ Frame Centri_DAQ --------------------------------------------

			Select Case GEN_Defaut.GEN_Info.SousCategorie
				Case "CentriVinci", "CentriDAQ"
					Me.FrameCentri_DAQ.Visible = True
				Case Else
					Me.FrameCentri_DAQ.Visible = False
			End Select

			'------------------------------------------ Frame Centri Type --------------------------------------------

			Select Case .ExperimentType
				' Type-specific sub-refreshes. "centri" here also matches "Centri" because of
				' Option Compare Text.
				Case "customized"
					Call Actualise_Frames_Custom_Out()
				Case "centri"
					Call Actualise_Frames_Centri()

				Case "PorousPlate" '---------------		Porous Plate

					Call Actualise_Frames_PorousPlate()
			End Select

			'------------------------------------------ Porous Plate --------------------------------------------
			Dim PorousPlateType As String
			If .ExperimentType = "PorousPlate" Then
				' The plate count is read back from the combo after Actualise_Frames_PorousPlate
				' has run. "one plate" enables only the second length and permeability but both
				' units. A text matching none of the three cases leaves the enable states
				' unchanged.
				PorousPlateType = Me.cboPorousPlate_Type.Text
				If PorousPlateType = "no plates" Then
					Me.txtPorousPlate_L(0).Enabled = False
					Me.txtPorousPlate_L(1).Enabled = False
					Me.txtPorousPlate_Perm(0).Enabled = False
					Me.txtPorousPlate_Perm(1).Enabled = False
					Me.cboPorousPlate_Unit(0).Enabled = False
					Me.cboPorousPlate_Unit(1).Enabled = False
					Me.CheckBoxEnterPcCurvesForEachPorousPlates.Enabled = False
				ElseIf PorousPlateType = "one plate" Then
					Me.txtPorousPlate_L(0).Enabled = False
					Me.txtPorousPlate_L(1).Enabled = True
					Me.txtPorousPlate_Perm(0).Enabled = False
					Me.txtPorousPlate_Perm(1).Enabled = True
					Me.cboPorousPlate_Unit(0).Enabled = True
					Me.cboPorousPlate_Unit(1).Enabled = True
					' Only one specific customer value re-enables the per-plate Pc checkbox,
					' overriding the version check at the top.
					If GEN_Defaut.GEN_Info.Customer = "talrivik" Then
						Me.CheckBoxEnterPcCurvesForEachPorousPlates.Enabled = True
					Else
						Me.CheckBoxEnterPcCurvesForEachPorousPlates.Enabled = False
					End If
				ElseIf PorousPlateType = "two plates" Then
					Me.txtPorousPlate_L(0).Enabled = True
					Me.txtPorousPlate_L(1).Enabled = True
					Me.txtPorousPlate_Perm(0).Enabled = True
					Me.txtPorousPlate_Perm(1).Enabled = True
					Me.cboPorousPlate_Unit(0).Enabled = True
					Me.cboPorousPlate_Unit(1).Enabled = True
					If GEN_Defaut.GEN_Info.Customer = "talrivik" Then
						Me.CheckBoxEnterPcCurvesForEachPorousPlates.Enabled = True
					Else
						Me.CheckBoxEnterPcCurvesForEachPorousPlates.Enabled = False
					End If
				Else 'error
				End If
			End If
			'------------------------------------------ Hybrid --------------------------------------------

			Select Case .ExperimentType
				Case "centri", "PorousPlate"
					Me.frameExternalPressure.Visible = False
					Me.FrameExternalPressure_Hybrid.Visible = False
				Case "customized"
					' For every login except one, a stored "hybrid" outlet type is rewritten to
					' "FreeSurface" in the model, so the hybrid branch below is reached only for
					' that login.
					Select Case QUARIDOR.GEN_Definitions.Company.Login
						Case "TALRIVIK"
							'Nothing
						Case Else
							If .ExperimentSousType_Out = "hybrid" Then .ExperimentSousType_Out = "FreeSurface"
					End Select

					Select Case .ExperimentSousType_Out
						Case "hybrid"

							' The hybrid outlet forces a constant external pressure in the model
							' and shows the two-fluid pressure frame instead of the single one.
							.ExternalPressure_Constant = True

							frameExternalPressure.Visible = False

							Me.FrameExternalPressure_Hybrid.Visible = True

							If .ExternalPressure_hybrid_Unit = Nothing Then .ExternalPressure_hybrid_Unit = "bar"
							Me.cboExternalPressure_Hybrid_Unit.Text = .ExternalPressure_hybrid_Unit

							Me.Label_Hybrid_r.Text = GEN_Defaut.RefFluid.Name
							Me.Label_Hybrid_n.Text = GEN_Defaut.NonRefFluid.Name

							' Both hybrid pressures share one unit. For example, if the bar factor
							' is 100000, 250000 Pa shows as 2.5.
							Value = .ExternalPressure_hybrid_r_SI / GEN_Units.Factor_Unit("pressure", .ExternalPressure_hybrid_Unit)
							Me.txtExternalPressure_hybrid_r.Text = Format(Value, .ExternalPressure_hybrid_r_F)
							Me.txtExternalPressure_hybrid_r.AccessibleDescription = .ExternalPressure_hybrid_r_F

							Value = .ExternalPressure_hybrid_n_SI / GEN_Units.Factor_Unit("pressure", .ExternalPressure_hybrid_Unit)
							Me.txtExternalPressure_hybrid_n.Text = Format(Value, .ExternalPressure_hybrid_n_F)
							Me.txtExternalPressure_hybrid_n.AccessibleDescription = .ExternalPressure_hybrid_n_F

						Case Else 'Not hybrid
							frameExternalPressure.Visible = True
							FrameExternalPressure_Hybrid.Visible = False

							' With a non-constant external pressure, only the message label shows
							' and the value and unit are hidden.
							lblExternalPressure_Message.Visible = Not .ExternalPressure_Constant
							Me.cboExternalPressure_Unit.Visible = .ExternalPressure_Constant
							txtExternalPressure.Visible = .ExternalPressure_Constant

							If .ExternalPressure_Constant Then
								Me.checkExternalPressure_Constant.CheckState = CheckState.Checked

								If (.ExternalPressure_Unit = Nothing) Then .ExternalPressure_Unit = "bar"
								Me.cboExternalPressure_Unit.Text = .ExternalPressure_Unit

								Value = .ExternalPressure_SI / Factor_Unit("pressure", .ExternalPressure_Unit)
								Me.txtExternalPressure.Text = Format(Value, .ExternalPressure_F)
								Me.txtExternalPressure.AccessibleDescription = .ExternalPressure_F
							Else
								Me.checkExternalPressure_Constant.CheckState = CheckState.Unchecked
							End If
					End Select

				' Every other type, including gravity and spontaneous, shows the single
				' external-pressure frame with the same constant/non-constant rules as the
				' customized non-hybrid case.
				Case Else
					frameExternalPressure.Visible = True
					Me.FrameExternalPressure_Hybrid.Visible = False

					lblExternalPressure_Message.Visible = Not .ExternalPressure_Constant
					cboExternalPressure_Unit.Visible = .ExternalPressure_Constant
					Me.txtExternalPressure.Visible = .ExternalPressure_Constant

					If (.ExternalPressure_Constant = True) Then
						Me.checkExternalPressure_Constant.CheckState = CheckState.Checked

						If (.ExternalPressure_Unit = Nothing) Then .ExternalPressure_Unit = "bar"
						Me.cboExternalPressure_Unit.Text = .ExternalPressure_Unit

						Value = .ExternalPressure_SI / Factor_Unit("pressure", .ExternalPressure_Unit)
						Me.txtExternalPressure.Text = Format(Value, .ExternalPressure_F)
						Me.txtExternalPressure.AccessibleDescription = .ExternalPressure_F

					Else
						Me.checkExternalPressure_Constant.CheckState = CheckState.Unchecked
					End If

			End Select


			'---------- Patm for Ex type 15 ----------------
			If Me.FramePatm.Visible Then

				' Runs only if FramePatm is already visible, since this method never changes that
				' frame's visibility. An unset unit is stored back as "bar".
				If .Patm_Unit = Nothing Then .Patm_Unit = "bar"
				Me.cboPatm_U.Text = .Patm_Unit

				Value = .Patm_SI / Factor_Unit("pressure", .Patm_Unit)
				Me.txtPatm.Text = Format(Value, .Patm_F)
				Me.txtPatm.AccessibleDescription = .Patm_F

			End If

			'---------------------------------------------- Saturations ---------------------------------------------
			If frameSaturation.Visible Then

				Me.lblSatInit_Fluid(0).Text = GEN_Defaut.RefFluid.Name + " saturation"

				' A unit holding "0.00", or unset, is reset to "frac." in the model before
				' conversion.
				If (.SatInit_Unit = "0.00") Then .SatInit_Unit = "frac."
				If (.SatInit_Unit = Nothing) Then .SatInit_Unit = "frac."
				Me.cbo_SatInit_U.Text = .SatInit_Unit

				Value = (.SatInit_SI) / Factor_Unit("saturation", .SatInit_Unit)
				Me.txtSatInit.Text = Format(Value, .SatInit_F)
				Me.txtSatInit.AccessibleDescription = .SatInit_F

				' Checks the first saturation option whose Tag matches SatInit_Type. If none
				' matches, this loop checks nothing.
				For i As Integer = 0 To 2
					If optionSatInit(i).Tag = .SatInit_Type Then
						optionSatInit(i).Checked = True
						Exit For
					End If
				Next

				' The value and its unit can be edited only for a uniform initial saturation.
				Me.txtSatInit.Enabled = (.SatInit_Type = "uniform")
				Me.cbo_SatInit_U.Enabled = (.SatInit_Type = "uniform")

			End If

			'---------------------------------------------- Immobile fluid Saturations ---------------------------------------------
			Me.FrameSatImmobile.Visible = show_more_options

			If FrameSatImmobile.Visible Then

				If (.SatImmobile_U = "0.00") Then .SatImmobile_U = "frac."
				If (.SatImmobile_U = Nothing) Then .SatImmobile_U = "frac."
				Me.cboSatImmobile_U.Text = .SatImmobile_U

				Value = (.SatImmobile_SI) / Factor_Unit("saturation", .SatImmobile_U)
				Me.txtSatImmobile.Text = Format(Value, .SatImmobile_F)
				Me.txtSatImmobile.AccessibleDescription = .SatImmobile_F

			End If
			'------------------------------------- EOR --------------------------------------------


			If GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow EOR" Then


				' Within the EOR subcategory, EOR is offered for every type except porous plate,
				' gravity and spontaneous.
				Select Case TPF_Defaut.TPF_flow.ExperimentType
					Case "PorousPlate", "gravity", "spontaneous"
						Me.frameEOR.Visible = False
						Me.frameEOR.Enabled = False
					Case Else
						Me.frameEOR.Visible = True
						Me.frameEOR.Enabled = True
				End Select

			Else
				Me.frameEOR.Visible = False
			End If

			If frameEOR.Visible Then

				' CInt(True) is -1, so Abs gives 1 (Checked) and False gives 0 (Unchecked).
				CheckEOR_enabled.CheckState = Abs(CInt(.EOR_enabled))

				' Any non-zero state counts as on. When EOR is off, the parameters button is
				' disabled and the EOR parameters form is closed if its visibility flag at index
				' 63 is set.
				If CheckEOR_enabled.CheckState Then
					cmdEOR_parameters.Enabled = True
				Else
					cmdEOR_parameters.Enabled = False
					If GEN_Defaut.Navigation.Feuille_Visible(63) Then frmTPF_Parameters_EOR.Close()
				End If

			End If

			'------------------------------------------- Resistances --------------------------------------------

			frameResistances.Visible = (TPF_Defaut.TPF_flow.ExperimentType <> "PorousPlate") And (FrameCentri_DAQ.Visible = False)
			frameResistances.Visible = False
			If frameResistances.Visible Then

				' Resistances are formatted straight from their SI values, with no unit
				' conversion.
				txtR_in.Text = Format(.Resistance_In_SI, .Resistance_In_F)
				txtR_in.AccessibleDescription = .Resistance_In_F

				txtR_Out.Text = Format(.Resistance_out_SI, .Resistance_out_F)
				txtR_Out.AccessibleDescription = .Resistance_out_F

			End If  '-> frameResistances


		End With  '-> TPF_Defaut.TPF_flow

		'------------------------------------ Display electrodes and sensors ---------------------------------

		Dim NbPointsPsensors As Integer = VAR_EditPoints(numDatapoints.PressSensors).NbPoints
		' The label shows the raw point count. With no points the first button offers loading and
		' the second is disabled; otherwise the second button is enabled and its tooltip cleared.
		lblPsensors(0).Text = "nb of sensors (2-20): " & NbPointsPsensors
		If NbPointsPsensors > 0 Then
			cmdPsensors(0).Text = "view/modify"
			cmdPsensors(1).Enabled = True
			ToolTip1.SetToolTip(cmdPsensors(1), Nothing)
		Else
			cmdPsensors(0).Text = "load"
			cmdPsensors(1).Enabled = False

		End If

		'---------------------------------------------------------------------------

		lblPsensors(1).Visible = False
		Dim ErrorText As String = Nothing
		' A Psensor_x value of 2 marks a fluid whose sensor abscissas differ from the profile
		' abscissas. With both flagged, the text becomes "for the ref fluid and the nonref fluid
		' ". With only the nonref fluid flagged, it becomes "for the nonref fluid ".
		If TPF_flow.Psensor_x(0) = 2 Then
			lblPsensors(1).Visible = True
			ErrorText += "for the ref fluid "
		End If

		If TPF_flow.Psensor_x(1) = 2 Then
			If lblPsensors(1).Visible Then ErrorText += "and " Else ErrorText += "for "
			lblPsensors(1).Visible = True
			ErrorText += "the nonref fluid "

		End If

		' The warning is built only when at least one fluid was flagged. Otherwise the Tag
		' receives Nothing.
		If Len(ErrorText) > 0 Then ErrorText = "Sensor abscissas are different than profils abscissas" + vbNewLine + ErrorText + vbNewLine +
			 "then no data points will be displayed on the P sensor graphs."
		lblPsensors(1).Tag = ErrorText

		lblElectrodes.Text = "nb of electrodes: " & VAR_DataPoints(155).NbPoints

		' Placement and images run after all visibility changes so they see the final state.
		Actualise_Placement_Control()

		Call Affichage_Images()

		' If focus was inside the type frame, it is moved to the checked radio button. Every
		' control in the frame is cast to RadioButton here.
		If frameExperimentType.ContainsFocus Then
			For Each ctrl In Me.frameExperimentType.Controls
				Dim rb As RadioButton = CType(ctrl, RadioButton)
				If rb.Checked Then
					rb.Focus()
					Exit For
				End If
			Next
		End If
		GEN_Defaut.Navigation.Flag_ActualiseFrames = False

	End Sub


End Class
