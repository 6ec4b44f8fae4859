' Event handlers of the experiment-type form that turn radio button, check box and text box edits
' into settings on TPF_Defaut.TPF_flow and TPF_Defaut.TPF_Simul, then call Validate_Renamed or
' Actualise_Frames. Each handler tests GEN_Defaut.Navigation.Flag_ActualiseFrames and
' Flag_Initialization and returns while either is set. This keeps events raised while the form is
' being filled or refreshed by code from writing back or revalidating. Radio handlers act only for
' the button becoming checked. Actualise_Format is separate: it copies the AccessibleDescription
' of each text box in a visible frame into the matching _F field of TPF_flow.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class frmTPF_Exper_Type
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Selecting this option writes no setting; it only triggers validation, after the same two
	''' guard flags as the other handlers.
	''' </summary>
	Private Sub optionInjection_ref_Q_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionInjection_Ref_Q.CheckedChanged
		' While Flag_ActualiseFrames or Flag_Initialization is set, checked states are being
		' changed by code, so the handler returns before touching TPF_flow. Without these tests
		' those programmatic changes would be fed back as user edits.
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		' THATS A DEFAULT CASE : THE TRANSFERT FUNCTION - EXPERIMENT TYPE == QtoR : ALWAYS THIS OPTION
		If eventSender.Checked Then
			Validate_Renamed()
		End If
	End Sub

	''' <summary>
	''' The four outlet handlers share one pattern: each stores its own fixed string (FreeSurface,
	''' PnQr, QnPr or hybrid) in ExperimentSousType_Out and then validates.
	''' </summary>
	Private Sub optionOutlet_Free_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionOutlet_Free.CheckedChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		' A radio button switch raises CheckedChanged both on the button being cleared and on the
		' one being set. Testing eventSender.Checked keeps only the second, so the value is
		' written and Validate_Renamed runs once per switch. Checked is read by late binding on an
		' Object, which Option Strict Off permits.
		If eventSender.Checked Then
			If optionOutlet_Free.Checked Then TPF_Defaut.TPF_flow.ExperimentSousType_Out = "FreeSurface"
			Validate_Renamed()
		End If
	End Sub
	Private Sub optionOutlet_PnQr_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionOutlet_PnQr.CheckedChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		If eventSender.Checked Then
			If optionOutlet_PnQr.Checked Then TPF_Defaut.TPF_flow.ExperimentSousType_Out = "PnQr"
            Validate_Renamed()
        End If
	End Sub
	Private Sub optionOutlet_QnPr_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionOutlet_QnPr.CheckedChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		If eventSender.Checked Then
			If optionOutlet_QnPr.Checked Then TPF_Defaut.TPF_flow.ExperimentSousType_Out = "QnPr"
			Validate_Renamed()
		End If
	End Sub

	Private Sub optionOutlet_hybrid_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionOutlet_Hybrid.CheckedChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		If eventSender.Checked Then
			If OptionOutlet_Hybrid.Checked Then TPF_Defaut.TPF_flow.ExperimentSousType_Out = "hybrid"
			Validate_Renamed()
		End If
	End Sub

	''' <summary>
	''' Maps the selected radius option to a Centri_InputRadius code and then calls Actualise_Frames
	''' rather than Validate_Renamed.
	''' </summary>
	Private Sub optionR_InputRadius_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optionR_InputRadius_2.CheckedChanged, _optionR_InputRadius_0.CheckedChanged, _optionR_InputRadius_1.CheckedChanged
		Dim Index As Short

		' Unlike the outlet handlers, only Flag_Initialization is tested up front. The index is
		' looked up before Flag_ActualiseFrames is checked, and a refresh still stops the handler
		' before any value is written.
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		If eventSender.Checked Then
			Index = GEN_Fonctions.getIndex(eventSender)

			If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub

			' Index 0 stores "Rmin", 1 stores "Rmax" and 2 stores "Ravg"; for example, an index of
			' 1 writes "Rmax". Any other index leaves Centri_InputRadius unchanged but still
			' refreshes the frames.
			Select Case Index
				Case 0
					TPF_Defaut.TPF_flow.Centri_InputRadius = "Rmin"
				Case 1
					TPF_Defaut.TPF_flow.Centri_InputRadius = "Rmax"
				Case 2
					TPF_Defaut.TPF_flow.Centri_InputRadius = "Ravg"
			End Select

			Me.Actualise_Frames()
		End If
	End Sub

	''' <summary>
	''' Chooses how the initial saturation is given. Choices other than uniform need points already
	''' loaded.
	''' </summary>
	Private Sub optionSatInit_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optionSatInit_0.CheckedChanged, _optionSatInit_2.CheckedChanged, _optionSatInit_1.CheckedChanged
		Dim Index As Short

		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		If eventSender.Checked Then
			Index = GEN_Fonctions.getIndex(eventSender)

			If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub

			' With NbPoints = 0 in VAR_EditPoints(39), any option whose Tag is not "uniform" is
			' refused: the user is told to load data, Actualise_Frames is called and Modif is left
			' as it was. Option Compare Text makes the Tag test case-insensitive, so "Uniform"
			' also passes. And evaluates both sides. Example: NbPoints 0 with Tag "uniform"
			' proceeds, while NbPoints 0 with any other Tag stops here.
			If (VAR_EditPoints(39).NbPoints = 0 And optionSatInit(Index).Tag <> "uniform") Then
				MsgBox("Load data first")
				Me.Actualise_Frames()
				Exit Sub
			End If

			' Modif is set only after the choice has passed the data check, just before
			' validation.
			TPF_Defaut.TPF_Simul.Modif = True
			Me.Validate_Renamed()
		End If
	End Sub
	Private Sub optionTop_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionTop.CheckedChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		If eventSender.Checked Then
			' Writes "top" to GravityType only when this button becomes checked, then validates.
			If optionTop.Checked Then TPF_Defaut.TPF_flow.GravityType = "top"
			Me.Validate_Renamed()
		End If
	End Sub

	''' <summary>
	''' The Validating handlers run when focus leaves a text box. None sets eventArgs.Cancel, so
	''' focus is never held on the field and each one only revalidates the form through
	''' Validate_Renamed.
	''' </summary>
	Private Sub txtAngle_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAngle.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		Me.Validate_Renamed()
	End Sub

	Private Sub txtCentri_DAQ_TubeDiameter_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCentri_DAQ_TubeDiameter.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		Me.Validate_Renamed()
	End Sub

	Private Sub txtCentri_FreeLevel_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCentri_FreeLevel.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		Me.Validate_Renamed()
	End Sub
	'DONNEES CENTRI
	Private Sub txtCentri_InputRadius_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtCentri_InputRadius_2.Validating, _txtCentri_InputRadius_1.Validating, _txtCentri_InputRadius_0.Validating
		Dim Index As Short

		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		Index = GEN_Fonctions.getIndex(eventSender)
        Me.Validate_Renamed()
	End Sub
	Private Sub txtCentri_Plaque_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCentri_Plaque.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		Me.Validate_Renamed()
	End Sub
	Private Sub txtCentriExternalPressure_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCentriExternalPressure.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		Me.Validate_Renamed()
    End Sub

    'DEAD VOLUME
    Private Sub txtOutlet_DeadVolume_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtOutlet_DeadVolume.Validating
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        Me.Validate_Renamed()
    End Sub
    Private Sub txtPatm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPatm.Validating
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        Me.Validate_Renamed()
    End Sub
	''' <summary>
	''' Both porous plate length boxes, indices 0 and 1, share this handler and the same validation
	''' call.
	''' </summary>
	Private Sub txtPorousPlate_L_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtPorousPlate_L_1.Validating, _txtPorousPlate_L_0.Validating
		Dim Index As Short

		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		Index = GEN_Fonctions.getIndex(eventSender)
		Me.Validate_Renamed()
	End Sub
	Private Sub txtPorousPlate_Perm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtPorousPlate_Perm_1.Validating, _txtPorousPlate_Perm_0.Validating
		Dim Index As Short

		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		Index = GEN_Fonctions.getIndex(eventSender)

		Me.Validate_Renamed()
	End Sub
	''' <summary>
	''' Bound to CheckStateChanged with no Checked test, so validation runs both when the box is
	''' checked and when it is cleared.
	''' </summary>
	Private Sub CheckBoxEnterPcCurvesForEachPorousPlates_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBoxEnterPcCurvesForEachPorousPlates.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		Me.Validate_Renamed()
	End Sub

    Private Sub txtR_In_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtR_in.Validating
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        Me.Validate_Renamed()
    End Sub

    Private Sub txtR_out_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtR_Out.Validating
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        Me.Validate_Renamed()
    End Sub

    Private Sub txtSatImmobile_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSatImmobile.Validating
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        Me.Validate_Renamed()
    End Sub
	Private Sub txtSatInit_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSatInit.Validating
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

		Me.Validate_Renamed()
	End Sub
	''' <summary>
	''' Copies each text box's AccessibleDescription into the matching _F field of TPF_flow. Only
	''' frames that are currently visible are copied, so the fields of hidden frames keep whatever
	''' they held before.
	''' </summary>
	Sub Actualise_Format()
        Dim i As Short

        With TPF_Defaut.TPF_flow
            If frameCentri.Visible = True Then
                ' Indices 0, 1 and 2 of txtCentri_InputRadius feed the min, max and single radius
                ' fields, in the same 0, 1, 2 order as the radius option buttons.
                .Centri_RadiusMin_F = txtCentri_InputRadius(0).AccessibleDescription
                .Centri_RadiusMax_F = txtCentri_InputRadius(1).AccessibleDescription
                .Centri_Radius_F = txtCentri_InputRadius(2).AccessibleDescription
                .Centri_FreeLevel_F = txtCentri_FreeLevel.AccessibleDescription
                .Centri_Plaque_F = txtCentri_Plaque.AccessibleDescription
                .Centri_ExternalPressure_F = txtCentriExternalPressure.AccessibleDescription
                .Centri_b_F = txtCentri_b.AccessibleDescription
                .Centri_TubeDiameter_F = txtCentri_DAQ_TubeDiameter.AccessibleDescription
            End If

            If frameDeadVolumeOutlet.Visible Then
                .Outlet_DeadVolume_F = txtOutlet_DeadVolume.AccessibleDescription
            End If

            ' The plain external pressure frame and the hybrid frame are tested separately. The
            ' hybrid frame fills two fields, r and n, from its own two boxes.
            If frameExternalPressure.Visible Then .ExternalPressure_F = txtExternalPressure.AccessibleDescription
            If FrameExternalPressure_Hybrid.Visible Then
                .ExternalPressure_hybrid_r_F = txtExternalPressure_hybrid_r.AccessibleDescription
                .ExternalPressure_hybrid_n_F = txtExternalPressure_hybrid_n.AccessibleDescription
            End If

            ' Saturation and immobile saturation sit in different frames, so either one can be
            ' copied without the other.
            If frameSaturation.Visible = True Then .SatInit_F = txtSatInit.AccessibleDescription
            If FrameSatImmobile.Visible = True Then .SatImmobile_F = txtSatImmobile.AccessibleDescription


            If frameGravity.Visible = True Then .Angle_F = txtAngle.AccessibleDescription
            If frameResistances.Visible = True Then
                .Resistance_In_F = txtR_in.AccessibleDescription
                .Resistance_out_F = txtR_Out.AccessibleDescription
            End If

            If FramePatm.Visible = True Then .Patm_F = txtPatm.AccessibleDescription
            If FramePorousPlate.Visible Then
                ' Loops over the two porous plates, index 0 and 1. PorousPlate_Length_F,
                ' PorousPlate_Perm_F and both text box arrays must accept those indices.
                For i = 0 To 1
                    .PorousPlate_Length_F(i) = txtPorousPlate_L(i).AccessibleDescription
                    .PorousPlate_Perm_F(i) = txtPorousPlate_Perm(i).AccessibleDescription
                Next
            End If
        End With
    End Sub
End Class
