' Event handlers for the JBN relative-permeability page, plus a routine that stores the page's
' display formats. Text boxes select all their text on entry and call Validate_Renamed when they
' are validated. Option buttons store the displacement type or the graph mode. The validate button
' empties several point vectors, then runs the Kr engine and the two-phase-flow engine. Most
' handlers first check the shared flags Navigation.Flag_Initialization and
' Navigation.Flag_ActualiseFrames, so they do nothing while the form is filling its own controls.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmRELPERM_KrUSS_JBN
    Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
#End Region

	''' <summary>
	''' Marks the navigation and simulation data as modified, empties the point counts of slots 2,
	''' 3, 42, 43 and 44, then validates the page. It then runs KrJBN_Moteur, resets the Kr flags,
	''' runs TPF_Moteur and brings the chosen graph window forward.
	''' </summary>
	Private Sub cmdValidate_Kr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate_Kr.Click
		Navigation.Modif = True
		TPF_Simul.Modif = True
		' Indice is shared and is used as the slot pointer below, so the page's own value is kept
		' here and put back at the end.
		Dim SaveIndice As Integer ' Var. temporaire pour mémoriser l'indice actif de la page
		SaveIndice = Indice
		Indice = 2 ' Init. du pointeur des vecteurs à la phase huile
		' Only the counts are zeroed, in both the data and the edit vectors, so each of the five
		' series reads as having no points.
		VAR_DataPoints(Indice).NbPoints = 0
		VAR_EditPoints(Indice).NbPoints = 0
		Indice = 3 ' Init. du pointeur des vecteurs à la phase gaz
		VAR_DataPoints(Indice).NbPoints = 0
		VAR_EditPoints(Indice).NbPoints = 0
		Indice = 42 ' Init. du pointeur des vecteurs à la fonction f1(Sw)
		VAR_DataPoints(Indice).NbPoints = 0
		VAR_EditPoints(Indice).NbPoints = 0
		Indice = 43 ' Init. du pointeur des vecteurs à la fonction f2(Sw)
		VAR_DataPoints(Indice).NbPoints = 0
		VAR_EditPoints(Indice).NbPoints = 0
		Indice = 44 ' Init. du pointeur des vecteurs à la fonction f3(Sw)
		VAR_DataPoints(Indice).NbPoints = 0
		VAR_EditPoints(Indice).NbPoints = 0
		Validate_Renamed()
        ' Graph 54 takes precedence; graph 4 is made visible only when graph 54 is hidden.
        If Not VAR_DisplayGraph_XY(54).Visible Then VAR_DisplayGraph_XY(4).Visible = True
		Navigation.Feuille_Focus = 3
		' AskedCalculation is True only for the duration of the KrJBN_Moteur call and is cleared
		' right after it.
		JBN_CalculKr.AskedCalculation = True
		KrJBN_Moteur()
		JBN_CalculKr.AskedCalculation = False
		' The first-pass and breakthrough-warning flags are cleared, so the next calculation
		' starts with both unset.
		JBN_CalculKr.Flag_Premier_Passage = False
		JBN_CalculKr.Warning_Breakthrough_Fait = False
		' An existing SatMinMax_Type is kept; "from Kr" is only filled in when the value is empty.
		If TwoPhaseFlow.SatMinMax_Type = "" Then TwoPhaseFlow.SatMinMax_Type = "from Kr"
        ' Uses the same rule as the visibility test above: Indice becomes 54 when graph 54 is
        ' visible, otherwise 4. That window is activated after TPF_Moteur has run.
        If Not VAR_DisplayGraph_XY(54).Visible Then Indice = 4 Else Indice = 54
		TPF_Moteur()
		frmVAR_Graph_XY(Indice).Activate()
		Indice = SaveIndice
	End Sub

	''' <summary>
	''' Both display options share this handler. CheckedChanged fires for the button being unchecked
	''' and for the one being checked, so the Checked test limits the work to one pass per switch.
	''' getIndex gives 0 or 1, which becomes Affich_graph.
	''' </summary>
	Private Sub Option_Affichage_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Option_Affichage_0.CheckedChanged, _Option_Affichage_1.CheckedChanged
		If Navigation.Flag_Initialization Then Exit Sub
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If eventSender.Checked Then
			Dim Index As Short = getIndex(eventSender)
			TPF_Defaut.JBN_CalculKr.Affich_graph = Index
			' Frames are refreshed for the new graph mode before the page is validated.
			Actualise_Frames()
			Validate_Renamed()
		End If
	End Sub

	''' <summary>
	''' Only the button that has just been checked writes DisplacementType. Unchecking drainage
	''' leaves the string as it was until the imbibition handler replaces it.
	''' </summary>
	Private Sub optiondrainage_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionDrainage.CheckedChanged
		If Navigation.Flag_Initialization Then Exit Sub
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If eventSender.Checked Then
			If optionDrainage.Checked Then TPF_Defaut.TPF_flow.DisplacementType = "drainage"
			Validate_Renamed()
		End If
	End Sub

	Private Sub optionimbibition_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionImbibition.CheckedChanged
		If Navigation.Flag_Initialization Then Exit Sub
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If eventSender.Checked Then
			If optionImbibition.Checked Then TPF_Defaut.TPF_flow.DisplacementType = "imbibition"
			Validate_Renamed()
		End If
	End Sub

	''' <summary>
	''' Selecting all the text on entry lets a typed value replace the old one in a single step.
	''' </summary>
	Private Sub txtBT_Time_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBT_Time.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	''' <summary>
	''' Cancel is never set, so focus always leaves the box. The only effect is a page validation,
	''' which is skipped while frames are being refreshed.
	''' </summary>
	Private Sub txtBT_Time_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBT_Time.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub

	Private Sub txtBT_Vol_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBT_Vol.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtBT_Vol_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBT_Vol.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub

	Private Sub txtInjection_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInjection.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtInjection_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtInjection.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub

	Private Sub txtKrInit_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKrInit.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtKrInit_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtKrInit.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub

	''' <summary>
	''' The Lower/Larger X and Y boxes are control arrays with indices 0 and 1, one per graph mode,
	''' and they follow the same select-on-entry and validate-on-exit pattern.
	''' </summary>
	Private Sub txtLargerX_Value_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtLargerX_Value_0.Enter, _txtLargerX_Value_1.Enter
		If Navigation.Flag_Initialization Then Exit Sub
		Dim Index As Short = getIndex(eventSender)
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtLargerX_Value_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtLargerX_Value_0.Validating, _txtLargerX_Value_1.Validating
		If Navigation.Flag_Initialization Then Exit Sub
		Dim Index As Short = getIndex(eventSender)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub

	Private Sub txtLargerY_Value_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtLargerY_Value_0.Enter, _txtLargerY_Value_1.Enter
		If Navigation.Flag_Initialization Then Exit Sub
		Dim Index As Short = getIndex(eventSender)
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtLargerY_Value_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtLargerY_Value_0.Validating, _txtLargerY_Value_1.Validating
		If Navigation.Flag_Initialization Then Exit Sub
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Dim Index As Short = getIndex(eventSender)
		Validate_Renamed()
	End Sub

	Private Sub txtLowerX_Value_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtLowerX_Value_0.Enter, _txtLowerX_Value_1.Enter
		If Navigation.Flag_Initialization Then Exit Sub
		Dim Index As Short = getIndex(eventSender)
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtLowerX_Value_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtLowerX_Value_0.Validating, _txtLowerX_Value_1.Validating
		If Navigation.Flag_Initialization Then Exit Sub
		Dim Index As Short = getIndex(eventSender)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub

	Private Sub txtLowerY_Value_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtLowerY_Value_0.Enter, _txtLowerY_Value_1.Enter
		If Navigation.Flag_Initialization Then Exit Sub
		Dim Index As Short = getIndex(eventSender)
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtLowerY_Value_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtLowerY_Value_0.Validating, _txtLowerY_Value_1.Validating
		If Navigation.Flag_Initialization Then Exit Sub
		Dim Index As Short = getIndex(eventSender)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub

	Private Sub txtNbPoints_Kr_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNbPoints_Kr.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	''' <summary>
	''' Unlike the breakthrough, injection and KrInit boxes, the point-count and initial-saturation
	''' boxes also skip validation during initialization.
	''' </summary>
	Private Sub txtNbPoints_Kr_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbPoints_Kr.Validating
		If Navigation.Flag_Initialization Then Exit Sub
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub

	Private Sub txtSatInit_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSatInit.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtSatInit_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSatInit.Validating
		If Navigation.Flag_Initialization Then Exit Sub
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub

    ''' <summary>
    ''' Copies the format strings held in each text box's AccessibleDescription into the flow and
    ''' JBN settings.
    ''' </summary>
    Public Sub Actualise_Format()
        With TPF_Defaut.TPF_flow
            .BT_Time_F = txtBT_Time.AccessibleDescription
            .BT_Vol_F = txtBT_Vol.AccessibleDescription
            .SatInit_F = txtSatInit.AccessibleDescription
            .KrInit_F = txtKrInit.AccessibleDescription
        End With
        With TPF_Defaut.JBN_CalculKr
            ' The injection box's format goes to the pressure field or to the rate field,
            ' depending on the experiment type. Any other experiment type leaves both fields
            ' unchanged.
            Select Case .ExperimentType
                Case "constant pressure"
                    .CstPressure_F = txtInjection.AccessibleDescription
                Case "constant rate"
                    .CstRate_F = txtInjection.AccessibleDescription
            End Select
            ' In mode 0 each Lower/Larger field is read from the box of the same name. In mode 1
            ' the pairs are crossed: LowerSat_Sat_F is read from txtLargerX_Value(1), and
            ' LargerSat_Kr_F from txtLowerY_Value(1). Any Affich_graph value other than 0 or 1
            ' updates none of the four fields.
            Select Case .Affich_graph
                Case 0
                    .LowerSat_Sat_F = txtLowerX_Value(.Affich_graph).AccessibleDescription
                    .LargerSat_Sat_F = txtLargerX_Value(.Affich_graph).AccessibleDescription
                    .LowerSat_Kr_F = txtLowerY_Value(.Affich_graph).AccessibleDescription
                    .LargerSat_Kr_F = txtLargerY_Value(.Affich_graph).AccessibleDescription
                Case 1
                    .LowerSat_Sat_F = txtLargerX_Value(.Affich_graph).AccessibleDescription
                    .LargerSat_Sat_F = txtLowerX_Value(.Affich_graph).AccessibleDescription
                    .LowerSat_Kr_F = txtLargerY_Value(.Affich_graph).AccessibleDescription
                    .LargerSat_Kr_F = txtLowerY_Value(.Affich_graph).AccessibleDescription
            End Select
        End With
    End Sub

End Class
