' Event handlers of the data-points form that load, edit, remove or derive a measured data series,
' each series picked by the numeric selection held in Indice. Every handler first returns when
' Navigation.Flag_ActualiseFrames or Navigation.Flag_Initialization is set, so changes made while
' frames are refreshed or the form is initialised trigger no action. The option buttons copy the
' focused control's numeric Tag into Indice and call Validate_DataType. The modify and remove
' buttons call Recherche_Indice and then treat an Indice of 0 as no selection. Otherwise they act
' on the arrays indexed by Indice, and removal ends by running TPF_Moteur.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTPF_DataPoints
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Sets the modification flags, then opens a loader chosen by the selected series and refreshes
	''' the matching ASCII grid over all of its rows.
	''' </summary>
	Private Sub cmdModifyPoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModifyPoints.Click
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		
		If Navigation.Flag_Initialization Then Exit Sub
		
		' Puts the default cursor back before any message box or loader window appears.
		Cursor.Current = System.Windows.Forms.Cursors.Default
		
		Recherche_Indice()
		If Indice = 0 Then
			MsgBox("error: please select a type of data")
		Else
			Select Case Indice
                ' Series 96 and 97 are refused in a porous plate experiment, and the handler exits
                ' before either modification flag is set.
                Case 96, 97
                    ' With Option Compare Text, this comparison ignores case.
                    If TPF_Defaut.TPF_flow.ExperimentType = "PorousPlate" Then
                        Message = "Cannot be loaded/viewed/removed in Porous Plate experiment."
                        System.Windows.Forms.MessageBox.Show(Message)
                        Exit Sub
                    End If
			End Select
		
			' Both flags are already true while the loader launched below runs.
			TPF_Defaut.TPF_Simul.Modif = True
			GEN_Defaut.Navigation.Flag_ModifyData = True
			' This Select reads the qualified GEN_Definitions.Indice. Series 33 to 37 and 161 go
			' to the profile loader and its frmGEN_Ascii_Profils grid, and every other series goes
			' to the general loader and frmGEN_Ascii.
			Select Case GEN_Definitions.Indice
	            Case 33 To 37, 161
	                GEN_Gestion_Graphs.GEN_Lance_LoadData_Profils()
	                ' Any exception from the grid update is discarded, so the loader already
	                ' launched stands and the handler returns normally.
	                Try
	                    With frmGEN_Ascii_Profils
	                        ' The row range runs from 0 to RowCount - 1. For example, a 10-row
	                        ' grid passes 0 and 9, and an empty grid passes 0 and -1.
	                        GEN_Fonctions.UpdateAsciiLoad(.flextable, 0, QUARIDOR.frmGEN_Ascii_Profils.flextable.RowCount - 1, 0)
	                    End With
	                Catch ex As Exception
	                End Try
	            Case Else
	                GEN_Gestion_Graphs.GEN_Lance_LoadData()
	                Try
	                    With frmGEN_Ascii
	                        GEN_Fonctions.UpdateAsciiLoad(.flextable, 0, QUARIDOR.frmGEN_Ascii.flextable.RowCount - 1, 0)
	                    End With
	                Catch ex As Exception
	                End Try
			End Select
		End If
	End Sub
	
	''' <summary>
	''' Asks for confirmation, then empties the selected series (or its linked pair) in every
	''' per-series array and runs TPF_Moteur so the rest of the program sees the change.
	''' </summary>
	Private Sub cmdremove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdremove.Click
		Dim temp_EditPoints As GEN_Definitions.EditPoints
        Dim jjj, Indice_local As Integer
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		
		If Navigation.Flag_Initialization Then
			Exit Sub
		End If
		
		' Any runtime error jumps to Erreur, which shows Message only when it is non-empty.
		' Clearing Message first means an unexpected error shows no leftover text.
		On Error GoTo Erreur
		Message = ""
		Recherche_Indice()
		If Indice = 0 Then
			MsgBox("error: please select a data type")
			Exit Sub
		End If
		
		' A series with zero points has nothing to remove, so the user is told and nothing is
		' reset.
		If VAR_DataPoints(Indice).NbPoints = 0 Then
			MsgBox("Already no data available for this variable")
			Exit Sub
		End If
		
		Select Case Indice
            Case 96, 97
                If TPF_Defaut.TPF_flow.ExperimentType = "PorousPlate" Then
                    Message = "Cannot be loaded/viewed/removed in Porous Plate experiment."
                    ' The error label doubles as the exit that shows this refusal message.
                    GoTo Erreur
                End If
        End Select
		
		' DefaultButton2 makes No the default answer. Both No and Cancel leave everything
		' untouched, so only Yes goes on to erase.
		Select Case MsgBox("This action will erease the existing points. Continue ?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton2, "remove data points ")
			Case MsgBoxResult.No
				
				Exit Sub
				
			Case MsgBoxResult.Cancel
				
				Exit Sub
		End Select
		
		' One zeroed template is built. Each edit-point array slot below is assigned from its own
		' Clone() call on that template.
		temp_EditPoints.Initialize2Zero()
		' Series 39 and 40 are always cleared together, so selecting 40 empties both 39 and 40.
		If Indice = 39 Or Indice = 40 Then
			' Indice is saved before the loop and restored after it, so it still holds the user's
			' selection when TPF_Moteur runs.
			Indice_local = Indice
			
			For jjj = 39 To 40
				VAR_DataPoints_Added(jjj).NbPoints = 0
				VAR_DataPoints(jjj).NbPoints = 0
				
				VAR_EditPoints(jjj) = temp_EditPoints.Clone()
				VAR_EditPoints_Cor(jjj) = temp_EditPoints.Clone()
				VAR_EditPoints_NoCor(jjj) = temp_EditPoints.Clone()
				VAR_InfoProperties(jjj).Analytical_Type = ""
				VAR_InfoProperties(jjj).LargerX_Values_SI = 0
				VAR_InfoProperties(jjj).LowerX_Values_SI = 0
			Next jjj
			Indice = Indice_local
			
		ElseIf Indice = 36 Or Indice = 37 Then 
			Indice_local = Indice
			
			For jjj = 36 To 37
				VAR_DataPoints_Added(jjj).NbPoints = 0
				VAR_DataPoints(jjj).NbPoints = 0
				
				VAR_EditPoints(jjj) = temp_EditPoints.Clone()
				VAR_EditPoints_Cor(jjj) = temp_EditPoints.Clone()
				VAR_EditPoints_NoCor(jjj) = temp_EditPoints.Clone()
				VAR_InfoProperties(jjj).Analytical_Type = ""
				VAR_InfoProperties(jjj).LargerX_Values_SI = 0
				VAR_InfoProperties(jjj).LowerX_Values_SI = 0
			Next jjj
			Indice = Indice_local
		Else
			' Any other series is cleared alone. Resetting both the base and the added point
			' counts to zero leaves no points from either source.
			VAR_DataPoints_Added(Indice).NbPoints = 0
			VAR_DataPoints(Indice).NbPoints = 0
			
			VAR_EditPoints(Indice) = temp_EditPoints.Clone()
			VAR_EditPoints_Cor(Indice) = temp_EditPoints.Clone()
			VAR_EditPoints_NoCor(Indice) = temp_EditPoints.Clone()
			' The analytical type and the stored X bounds are cleared along with the points, so no
			' leftover fit settings remain for the emptied series.
			VAR_InfoProperties(Indice).Analytical_Type = ""
			VAR_InfoProperties(Indice).LargerX_Values_SI = 0
			VAR_InfoProperties(Indice).LowerX_Values_SI = 0
		End If
		
		' These flags are set before TPF_Moteur so that the recomputation runs with the data
		' marked as changed.
		Navigation.Retour_DataPoints = True
		Navigation.Modif = True
		
		Call TPF_Moteur()
		' This exit keeps the success path from falling into the Erreur block.
		Exit Sub
Erreur: 
		If Not Message = "" Then System.Windows.Forms.MessageBox.Show(Message)
		
	End Sub
	
	''' <summary>
	''' While TPF_Sw_From_Vol and Actualise_Frames run, the button reads "processing" on a lime
	''' background. Its caption and colour, saved beforehand, are put back afterwards.
	''' </summary>
	Private Sub cmdSwFromVol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSwFromVol.Click
		
		Dim caption As String
		Dim bkcolor As System.Drawing.Color
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		caption = cmdSwFromVol.Text
		bkcolor = cmdSwFromVol.BackColor
		
		cmdSwFromVol.Text = "processing"
		cmdSwFromVol.BackColor = System.Drawing.Color.Lime
		
		Call TPF_Sw_From_Vol()
		Call Actualise_Frames()
		
		cmdSwFromVol.Text = caption
		cmdSwFromVol.BackColor = bkcolor
		
	End Sub
	
	''' <summary>
	''' CheckedChanged fires both for the button being checked and for the one being unchecked, and
	''' only the checked one acts. Indice comes from the focused control's Tag rather than from
	''' eventSender. If that Tag is not numeric, Indice keeps its previous value and
	''' Validate_DataType still runs.
	''' </summary>
	Private Sub optionCapPressure_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionCapPressure.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			' The Tag is converted to Indice implicitly, which the relaxed strict setting allows.
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	Private Sub optionIn_Face_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionIn_Face.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	Private Sub optionDPressure_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionDPressure.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	''' <summary>
	''' One handler serves all six electrical option buttons. As in the other handlers, Indice is
	''' taken from the focused control's Tag.
	''' </summary>
	Private Sub OptionElectrical_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionElectrical_2.CheckedChanged, _OptionElectrical_1.CheckedChanged, _OptionElectrical_0.CheckedChanged, _OptionElectrical_3.CheckedChanged, _OptionElectrical_4.CheckedChanged, _OptionElectrical_5.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			Dim Index As Short = GetIndex(eventSender)
			If Navigation.Flag_ActualiseFrames Then Exit Sub
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	''' <summary>
	''' Same checked-only pattern. The porous-plate series selected here is still subject to the
	''' 96/97 refusal in the modify and remove buttons.
	''' </summary>
	Private Sub optionIntermediatePcPorousPlate_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionIntermediatePcPorousPlate.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	Private Sub optionK_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionK.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	Private Sub optionKrNonRef_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionKrNonRef.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	Private Sub optionKrRef_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionKrRef.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	''' <summary>
	''' Same checked-only pattern for the outlet flow-rate series: the focused control's numeric Tag
	''' becomes Indice before validation.
	''' </summary>
	Private Sub optionOutlet_flowrate_NonRef_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionOutlet_flowrate_NonRef.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	Private Sub optionOutlet_flowrate_Ref_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionoutlet_flowrate_Ref.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	Private Sub optionOutlet_GasRate_Pmoy_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionOutlet_GasRate_Pmoy.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	''' <summary>
	''' Same pattern for the outlet volume buttons. The plain and tubing variants each have their
	''' own handler, each setting Indice from the focused control's Tag.
	''' </summary>
	Private Sub optionOutlet_Vol_NonRef_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionOutlet_Vol_NonRef.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	Private Sub optionOutlet_Vol_NonRef_tubing_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionOutlet_Vol_NonRef_tubing.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	Private Sub optionOutlet_Vol_Ref_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionOutlet_Vol_Ref.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	Private Sub optionOutlet_Vol_Ref_tubing_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionOutlet_Vol_Ref_tubing.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	''' <summary>
	''' Same checked-only pattern for the centrifuge saturation and speed series.
	''' </summary>
	Private Sub optionPcCentri_Sat_Pc_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionPcCentri_Sat_Pc.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	Private Sub optionPcCentri_Sat_Speed_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionPcCentri_Sat_Speed.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	Private Sub optionPcCentri_Speed_t_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionPcCentri_Speed_t.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
	
	''' <summary>
	''' One handler serves both hysteresis option buttons, so whichever one becomes checked sets
	''' Indice from the focused control's Tag.
	''' </summary>
	Private Sub optionPcHysteresis_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionPcHysteresis_1.CheckedChanged, _OptionPcHysteresis_0.CheckedChanged
		Dim ac As System.Windows.Forms.Control
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		If eventSender.Checked Then
			ac = Me.ActiveControl
			If loIsNumeric(ac.Tag) Then Indice = Me.ActiveControl.Tag
			Call Validate_DataType()
		End If
	End Sub
End Class
