' Runs the graph-settings tool window that belongs to the edit-points graph in slot frmIndex, and
' routes each control event to a validation or redraw routine. Load builds the label arrays and
' replaces the designer's curve and axis panels with runtime instances. It restores the saved
' position, binds the curve list to that graph's chart and copies the edit-points defaults into
' the cancel snapshot. Almost every check-box and axis handler returns early while
' Flag_ActualiseFrames or Flag_Initialization is set. Color, font and margin buttons write
' straight into VAR_DisplayGraph_EditPoints(frmIndex) and then call Lance_Actualisation. KeyDown
' and KeyUp keep the modifier state in GEN_Defaut.Navigation, and FormClosing reads it.
Option Compare Text
Partial Friend Class frmGEN_DisplayGraph_EditPoints
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Bound to the chart of frmVAR_Graph_EditPoints(frmIndex) in Load so it lists that graph's
	''' series.
	''' </summary>
	Private WithEvents tChartCurveList As Steema.TeeChart.ChartListBox ' liste des courbes
	''' <summary>
	''' Placed by the designer but disposed in Load; the runtime instance in CurveProperties(0)
	''' takes its place.
	''' </summary>
	Private WithEvents CurveProperties0 As CurveProperties
	''' <summary>
	''' Like AxisProperties0, disposed in Load and replaced by a runtime element of the
	''' AxisProperties array.
	''' </summary>
	Private WithEvents AxisProperties1 As AxisProperties
	Private WithEvents AxisProperties0 As AxisProperties
	''' <summary>
	''' Read by CommandCopy_Click to choose the JPEG clipboard format.
	''' </summary>
	Public WithEvents OptionJPEG As RadioButton
	
	'## Ajouter le 09/10/09
	'Gestion de la touche ShIFT pour l'affichage des courbes
	Private Sub frmGEN_DisplayGraph_EditPoints_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' The modifier bits of Keys sit above the key code (Shift &H10000, Control &H20000, Alt
		' &H40000), so integer division leaves 1, 2 or 4 combined; Ctrl+A gives &H20041 \ &H10000
		' = 2.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
		' Masking with 7 keeps only the three modifier bits; FormClosing tests this value to
		' decide whether to clean the screen.
		GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	'## Ajouter le 09/10/09
	'Gestion de la touche ShIFT pour l'affichage des courbes
	Private Sub frmGEN_DisplayGraph_EditPoints_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Both flags are cleared on any key release, not only when a modifier is released, so the
		' modifier state counts only while a key is held.
		GEN_Defaut.Navigation.Flag_KeyCode = 0
		GEN_Defaut.Navigation.Flag_KeyShift = 0
	End Sub
	
	Private Sub frmGEN_DisplayGraph_EditPoints_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' KeyPreview lets the form receive key events before the focused child control, so the
		' modifier flags are set whichever control has focus.
		Me.KeyPreview = True
		' The global Indice selects the graph slot; every VAR_ and frmVAR_ array in this form is
		' then indexed by frmIndex.
		frmIndex = Indice
		Dim ctrlArray() As Object
		' InitArray gathers the controls whose names carry the given prefix; ReDim to Length - 1
		' followed by Array.Copy turns the Object array into the typed label array, and an empty
		' result gives a zero-length array.
		ctrlArray = InitArray(Me, "_LabelDistanceAxe_", Nothing)
		ReDim LabelDistanceAxe(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, LabelDistanceAxe, LabelDistanceAxe.Length)
		ctrlArray = InitArray(Me, "_LabelTitreAxes_", Nothing)
		ReDim LabelTitreAxes(ctrlArray.Length - 1)
		Array.Copy(ctrlArray, LabelTitreAxes, LabelTitreAxes.Length)
		
		'# ajoute
		ReDim CurveProperties(0)
		' Two axis panels, indexes 0 and 1, which the AxisProperties_* handlers tell apart with
		' findIndexInArray.
		ReDim AxisProperties(1)
		'######
		
		CurveProperties0.Dispose()
		' The new panel is placed 5 pixels right of the curve list's left edge and 2 pixels below
		' its bottom.
		CurveProperties(0) = New CurveProperties
		CurveProperties(0).Left = Me.tChartCurveList.Left + 5
		CurveProperties(0).Top = Me.tChartCurveList.Top + Me.tChartCurveList.Height + 2
		' Frame9 is stretched to end 2 pixels below the panel; with a list at Top 10 and Height
		' 100, the panel's Top is 112, and a panel 200 high makes Frame9 314 high.
		Frame9.Height = CurveProperties(0).Top + CurveProperties(0).Height + 2
		Frame9.Controls.Add(CurveProperties(0))
		
		' The designer instances are disposed before the runtime ones are created and added to the
		' first tab page.
		AxisProperties0.Dispose()
		AxisProperties1.Dispose()
		AxisProperties(0) = New AxisProperties
		AxisProperties(1) = New AxisProperties
		_SSTab1_TabPage1.Controls.Add(AxisProperties(0))
		_SSTab1_TabPage1.Controls.Add(AxisProperties(1))
		AxisProperties(0).Left = 2
		AxisProperties(1).Left = 2
		AxisProperties(0).Top = 2
		' Controls are stacked from the top, each 2 pixels below the one before it; changing a
		' panel's height moves everything placed after it.
		AxisProperties(1).Top = AxisProperties(0).Top + AxisProperties(0).Height + 2
		Frame3.Top = AxisProperties(1).Top + AxisProperties(1).Height + 2
		CheckEchangeAxe.Top = Frame3.Top + Frame3.Height + 2
		lblAxesFormatNb.Top = CheckEchangeAxe.Top + CheckEchangeAxe.Height + 2
		'######
		
		Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "Var_displaygraph_editpoints(frmIndex)_EPLeft", CStr(461))))
		Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "Var_displaygraph_editpoints(frmIndex)_EPTop", CStr(0))))
		' Size is fixed here rather than restored from settings.
		Me.Width = 288
		Me.Height = 632
		
		' Pulls the window back on screen: with Main_Height 800 and a stored Top of 700, 700 + 166
		' > 800 moves Top to 20; Left falls back to 66 in the same way.
		If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
		If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66
		
		'Change  Colors of toolbox !!
		BackColor = Color_EditFit
		
		With tChartCurveList
			' Removes the chart's first series group, if it has any, before the list is bound to
			' the chart.
			If frmVAR_Graph_EditPoints(frmIndex).TChart.Series.Groups.Count <> 0 Then frmVAR_Graph_EditPoints(frmIndex).TChart.Series.Groups.RemoveAt(0)
			.Chart = frmVAR_Graph_EditPoints(frmIndex).TChart
			.ShowActiveCheck = False
			.ShowSeriesIcon = False
			' The list only shows series; checkboxes, icons and the list's own editor are turned
			' off.
			.HideEditor()
		End With
		
		'affect sauvegarde by default
		GEN_DisplayGraph_Sauvegarde = CType(GEN_DisplayGraph_Sauvegarde_EditPoints.Clone, displaygraph)
		'# Ajoute le 07/04/2008
		'Affect the form title
		Me.Text = VAR_InfoProperties(frmIndex).Name
		' KeyPreview is set a second time at the end of Load.
		Me.KeyPreview = True
		
		'##ajouté le 04/08/11
		'-> on active pas l'onglet Carte/logo pour Free
		If Company.LicenseType = "free" Then
			' Option Compare Text makes this comparison ignore case, so "Free" or "FREE" also
			' disables the tab.
			_SSTab1_TabPage4.Enabled = False
		End If
		'######
		
		GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) = True
	End Sub
	
	Private Sub frmGEN_DisplayGraph_EditPoints_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Cancel is read and written back unchanged, so this handler never stops the close.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		' The block runs only when the user closes the window; a close for any other reason leaves
		' the navigation flags as they are.
		Select Case UnloadMode
			Case System.Windows.Forms.CloseReason.UserClosing
				Select Case GEN_Defaut.Navigation.Flag_KeyShift
					' With the KeyDown mapping, 2 means Control alone was held (Ctrl+Shift gives
					' 3), which triggers the permanent screen clean-up.
					Case 2 '## LE 03/05/09 Reinit Screening
						GEN_Fonctions.GEN_Nettoyage_Ecran_Perm()
					Case Else
				End Select
				GEN_Defaut.Navigation.Flag_KeyShift = 0
				GEN_Defaut.Navigation.Flag_DisplayGraph = False
				GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) = False
				' The selected tab is remembered in SStab.
				GEN_Defaut.Navigation.SStab = Me.SSTab1.SelectedIndex
		End Select
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub frmGEN_DisplayGraph_EditPoints_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Position is saved only in the normal window state, so minimized or maximized coordinates
		' never become the restore position.
		If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
			SaveSetting(My.Application.Info.Title, "Settings_v8", "Var_displaygraph_editpoints(frmIndex)_EPLeft", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "Var_displaygraph_editpoints(frmIndex)_EPTop", CStr(Me.Top))
		End If
		' Clears the table-visible flag for this slot along with the form's visible flag.
		VAR_DisplayGraph_EditPoints(frmIndex).Table_Visible = False
		GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) = False
	End Sub

	''' <summary>
	''' The sender is looked up in the AxisProperties array to get 0 or 1. AxisIndice is the only
	''' input these handlers pass to Validate_axes; the shared routine reads it to know which axis
	''' changed.
	''' </summary>
	Public Sub AxisProperties_AutoScaleClick(ByVal Sender As Object, ByVal e As EventArgs)
		' The index is found before the refresh guard, so it is computed even when the event is
		' then ignored.
		Dim Index As Short = Me.findIndexInArray(Sender, Me.AxisProperties)
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		AxisIndice = Index
		Validate_axes()
	End Sub

	Public Sub AxisProperties_AxisFontClick(ByVal Sender As Object, ByVal e As EventArgs)
		Dim Index As Short = Me.findIndexInArray(Sender, Me.AxisProperties)
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		AxisIndice = Index
		Validate_axes()
	End Sub

	Public Sub AxisProperties_GridMajorClick(ByVal Sender As Object, ByVal e As EventArgs)
		Dim Index As Short = Me.findIndexInArray(Sender, Me.AxisProperties)
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		AxisIndice = Index
		Validate_axes()
	End Sub

	Public Sub AxisProperties_GridMinorClick(ByVal Sender As Object, ByVal e As EventArgs)
		Dim Index As Short = Me.findIndexInArray(Sender, Me.AxisProperties)
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		AxisIndice = Index
		Validate_axes()
	End Sub

	''' <summary>
	''' Same pattern as the other axis events: ignored during a control refresh, otherwise
	''' AxisIndice is set and Validate_axes runs.
	''' </summary>
	Public Sub AxisProperties_HScrollSeparationChange(ByVal Sender As Object, ByVal e As EventArgs)
		Dim Index As Short = Me.findIndexInArray(Sender, Me.AxisProperties)
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		AxisIndice = Index
		Validate_axes()
	End Sub

	Public Sub AxisProperties_LogScaleClick(ByVal Sender As Object, ByVal e As EventArgs)
		Dim Index As Short = Me.findIndexInArray(Sender, Me.AxisProperties)
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		AxisIndice = Index
		Validate_axes()
	End Sub

	Public Sub AxisProperties_tickMinorClick(ByVal Sender As Object, ByVal e As EventArgs)
		Dim Index As Short = Me.findIndexInArray(Sender, Me.AxisProperties)
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		AxisIndice = Index
		Validate_axes()
	End Sub

	Public Sub AxisProperties_txtFormatValidate(ByVal Sender As Object, ByVal e As EventArgs)
		Dim Index As Short = Me.findIndexInArray(Sender, Me.AxisProperties)
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		AxisIndice = Index
		Validate_axes()
	End Sub

	Public Sub AxisProperties_TxtIncrementValidate(ByVal Sender As Object, ByVal e As EventArgs)
		Dim Index As Short = Me.findIndexInArray(Sender, Me.AxisProperties)
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		AxisIndice = Index
		Validate_axes()
	End Sub

	Public Sub AxisProperties_txtMaxValidate(ByVal Sender As Object, ByVal e As EventArgs)
		Dim Index As Short = Me.findIndexInArray(Sender, Me.AxisProperties)
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		AxisIndice = Index
		Validate_axes()
	End Sub

	Public Sub AxisProperties_txtMinValidate(ByVal Sender As Object, ByVal e As EventArgs)
		Dim Index As Short = Me.findIndexInArray(Sender, Me.AxisProperties)
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		AxisIndice = Index
		Validate_axes()
	End Sub

	Public Sub AxisProperties_UnitClick(ByVal Sender As Object, ByVal e As EventArgs)
		Dim Index As Short = Me.findIndexInArray(Sender, Me.AxisProperties)
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		AxisIndice = Index
		Validate_axes()
	End Sub

	''' <summary>
	''' Curve check boxes share one pattern: ignore changes made while controls are refreshed or
	''' initialized, otherwise rebuild curve settings through Validate_curves.
	''' </summary>
	Private Sub checkAddedPoints_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkAddedPoints.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	Private Sub checkanalytical_L_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkAnalytical_L.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	Private Sub checkanalytical_P_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkAnalytical_P.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	Private Sub CheckBlocTimes_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBlocTimes.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	Private Sub checkDataPoints_L_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkDataPoints_L.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	Private Sub checkDataPoints_P_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkDataPoints_P.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	''' <summary>
	''' Routed to Validate_axes without setting AxisIndice, so the axis index last set by an
	''' AxisProperties handler is still in place.
	''' </summary>
	Private Sub CheckEchangeAxe_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckEchangeAxe.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_axes()
	End Sub
	
	Private Sub checkeditPoints_Cor_L_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkeditPoints_Cor_L.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	Private Sub checkeditPoints_Cor_P_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkeditPoints_Cor_P.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	Private Sub checkeditPoints_L_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkeditPoints_L.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	Private Sub checkeditPoints_P_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkeditPoints_P.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	Private Sub checkEndPoints_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkEndPoints.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	''' <summary>
	''' Here the two guards are tested in the opposite order from the other handlers; the result is
	''' the same.
	''' </summary>
	Private Sub checkGradient_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkGradient.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		With VAR_DisplayGraph_EditPoints(frmIndex)
			' CheckState becomes 0 or 1 (2 if indeterminate); any nonzero value enables the four
			' direction options.
			.Gradient = Me.checkGradient.CheckState
			Option1.Enabled = .Gradient
			Option2.Enabled = .Gradient
			Option3.Enabled = .Gradient
			Option4.Enabled = .Gradient
			' Option3 becomes checked whenever the gradient is turned on, so a direction is always
			' selected; turning the gradient off unchecks it.
			Option3.Checked = .Gradient
			Lance_Actualisation()
		End With
	End Sub
	
	Private Sub checkKnots_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkKnots.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	Private Sub checkMinMax_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkMinMax.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	Private Sub CheckNoBackColor_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckNoBackColor.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		' Only Checked gives transparency; Indeterminate is treated like Unchecked.
		If Me.CheckNoBackColor.CheckState = System.Windows.Forms.CheckState.Checked Then
			VAR_DisplayGraph_EditPoints(frmIndex).Back_Transparent = True
		Else
			VAR_DisplayGraph_EditPoints(frmIndex).Back_Transparent = False
		End If
		Lance_Actualisation()
	End Sub
	
	Private Sub checkorigine_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkOrigine.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	Private Sub checkPanelBorder_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkPanelBorder.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		' Same two-state mapping as the transparency box, stored in PanelBorder before the redraw.
		If Me.checkPanelBorder.CheckState = System.Windows.Forms.CheckState.Checked Then
			VAR_DisplayGraph_EditPoints(frmIndex).PanelBorder = True
		Else
			VAR_DisplayGraph_EditPoints(frmIndex).PanelBorder = False
		End If
		Lance_Actualisation()
	End Sub
	
	Private Sub checkReticule_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkReticule.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_curves()
	End Sub
	
	''' <summary>
	''' The table box goes to Validate_Table, not Validate_curves.
	''' </summary>
	Private Sub checkTable_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkTable.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_Table()
	End Sub
	
	''' <summary>
	''' Unit-in-caption boxes change axis captions, so they go to Validate_General.
	''' </summary>
	Private Sub checkXunitInCaption_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkXunitInCaption.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_General()
	End Sub
	
	Private Sub checkYunitInCaption_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkYunitInCaption.CheckStateChanged
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		Validate_General()
	End Sub
	
	Private Sub cmdBackColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackColor.Click
		' Errors from the dialog are skipped; unlike the other color buttons this one has no
		' Flag_ActualiseFrames guard.
		On Error Resume Next
		' Presets two custom colors in the dialog's palette.
		Me.CommonDialog_Color.CustomColors = New Integer(){16645846, 12779006}
		' The dialog opens on the swatch's current color; cancelling leaves both the swatch and
		' the stored color unchanged.
		Me.CommonDialog_Color.Color = Me.Text4.BackColor
		If Me.CommonDialog_Color.ShowDialog() = DialogResult.Cancel Then Exit Sub
		
		Me.Text4.BackColor = Me.CommonDialog_Color.Color
		
		VAR_DisplayGraph_EditPoints(frmIndex).BackColor = CommonDialog_Color.Color
		
		Lance_Actualisation()
	End Sub
	
	Private Sub cmdDefault_Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefault_Cancel.Click
		' Restores the snapshot taken in Load or by cmdLoadDefault into the current graph; the
		' first argument receives and the second supplies, as in the other Copy_Graph_Properties
		' calls.
		Copy_Graph_Properties(VAR_DisplayGraph_EditPoints(frmIndex), GEN_DisplayGraph_Sauvegarde)
		' Controls are refreshed from the restored values, then the graph is redrawn and its
		' series properties reapplied.
		Actualise_Frames()
		Lance_Actualisation()
		frmVAR_Graph_EditPoints(frmIndex).Actualise_Series_Properties()
	End Sub
	
	Private Sub cmdDefault_Caption_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefault_Caption.Click
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		With VAR_InfoGraph_EditPoints(frmIndex)
			' Clearing the three modification flags lets the redraw go back to the default title
			' and axis captions; the controls are refreshed after the redraw so they show the new
			' captions.
			.Title_Modif_EditPoints = False
			.CaptionX_Modif_EditPoints = False
			.CaptionY_Modif_EditPoints = False
		End With
		Lance_Actualisation()
		Actualise_Frames()
	End Sub
	
	Private Sub cmdEndColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEndColor.Click
		On Error Resume Next
		' Guarded like the other gradient and panel color buttons; the stored color is written
		' before the swatch.
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		Me.CommonDialog_Color.CustomColors = New Integer(){16645846, 12779006}
		Me.CommonDialog_Color.Color = Me.txtEndColor.BackColor
		If Me.CommonDialog_Color.ShowDialog() = DialogResult.Cancel Then Exit Sub
		VAR_DisplayGraph_EditPoints(frmIndex).Gradient_EndColor = Me.CommonDialog_Color.Color
		Me.txtEndColor.BackColor = CommonDialog_Color.Color
		Lance_Actualisation()
	End Sub
	
	Private Sub cmdExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExport.Click
		' GraphExport_File is True only while Graph_Export_EditPoints runs, which marks the export
		' as going to a file.
		GEN_Defaut.GEN_Info.GraphExport_File = True
		frmVAR_Graph_EditPoints(frmIndex).Graph_Export_EditPoints()
		GEN_Defaut.GEN_Info.GraphExport_File = False
	End Sub
	
	Private Sub cmdFontsTitle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFontsTitle.Click
		With Me.CommonDialog_Font
			.ShowEffects = True
			' The dialog opens on the stored font name, size, style and color; cancelling returns
			' before anything is stored.
			.Font = New System.Drawing.Font(VAR_DisplayGraph_EditPoints(frmIndex).FontName, VAR_DisplayGraph_EditPoints(frmIndex).FontSize, VAR_DisplayGraph_EditPoints(frmIndex).FontStyle)
			.Color = VAR_DisplayGraph_EditPoints(frmIndex).ForeColor
			If .ShowDialog() = DialogResult.Cancel Then Exit Sub
			VAR_DisplayGraph_EditPoints(frmIndex).FontName = .Font.Name
			VAR_DisplayGraph_EditPoints(frmIndex).FontSize = .Font.Size
			VAR_DisplayGraph_EditPoints(frmIndex).FontStyle = .Font.Style
			VAR_DisplayGraph_EditPoints(frmIndex).ForeColor = .Color
		End With
		Lance_Actualisation()
		' Only the general frame is refreshed, because only the general font changed.
		Actualise_Frames_General()
	End Sub
	
	Private Sub cmdLoadDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadDefault.Click
		Validate_General()
		' Older setting versions are raised to 8 while the preferences load, then restored;
		' version 6 reads as 8 during GENOpen_Preferences and as 6 afterwards.
		If GEN_Defaut.GEN_Info.Version < 7 Then
			Dim Version As Integer = GEN_Defaut.GEN_Info.Version
			GEN_Defaut.GEN_Info.Version = 8
			GENOpen_Preferences()
			GEN_Defaut.GEN_Info.Version = Version
		Else
			GENOpen_Preferences()
		End If

		' The current properties are kept in the cancel snapshot first, then the loaded
		' edit-points defaults replace them.
		Copy_Graph_Properties(GEN_DisplayGraph_Sauvegarde, VAR_DisplayGraph_EditPoints(frmIndex))
		Copy_Graph_Properties(VAR_DisplayGraph_EditPoints(frmIndex), GEN_DisplayGraph_Sauvegarde_EditPoints)
		Actualise_Frames()
		Lance_Actualisation()
		frmVAR_Graph_EditPoints(frmIndex).Actualise_Series_Properties()
	End Sub
	
	Private Sub cmdMargin_Reset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMargin_Reset.Click
		With Me
			' All four margins are reset to 6 before the redraw.
			VAR_DisplayGraph_EditPoints(frmIndex).MarginLeft = 6
			VAR_DisplayGraph_EditPoints(frmIndex).MarginRight = 6
			VAR_DisplayGraph_EditPoints(frmIndex).MarginBottom = 6
			VAR_DisplayGraph_EditPoints(frmIndex).MarginTop = 6
			Lance_Actualisation()
		End With
	End Sub
	
	Private Sub cmdpanelColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPanelColor.Click
		On Error Resume Next
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		Me.CommonDialog_Color.CustomColors = New Integer(){16645846, 12779006}
		Me.CommonDialog_Color.Color = Me.Text1.BackColor
		If Me.CommonDialog_Color.ShowDialog() = DialogResult.Cancel Then Exit Sub
		
		Me.Text1.BackColor = Me.CommonDialog_Color.Color
		
		VAR_DisplayGraph_EditPoints(frmIndex).PanelColor = CommonDialog_Color.Color
		Lance_Actualisation()
	End Sub
	
	Private Sub cmdprint2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdprint2.Click
		' Print_Graph works on the global Indice, so it is pointed at this form's slot first.
		Indice = frmIndex
		Print_Graph()
	End Sub
	
	Private Sub cmdSaveDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveDefault.Click
		' Validate_General runs first; the current properties then become the edit-points
		' defaults, and GENSave_Preferences writes them.
		Validate_General()
		Copy_Graph_Properties(GEN_DisplayGraph_Sauvegarde_EditPoints, VAR_DisplayGraph_EditPoints(frmIndex))
		GENSave_Preferences()
	End Sub
	
	Private Sub cmdStartColor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStartColor.Click
		On Error Resume Next
		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		Me.CommonDialog_Color.CustomColors = New Integer(){16645846, 12779006}
		Me.CommonDialog_Color.Color = Me.txtStartColor.BackColor
		If Me.CommonDialog_Color.ShowDialog() = DialogResult.Cancel Then Exit Sub
		
		VAR_DisplayGraph_EditPoints(frmIndex).Gradient_StartColor = CommonDialog_Color.Color
		Me.txtStartColor.BackColor = CommonDialog_Color.Color
		Lance_Actualisation()
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		' The validate button does nothing but call Validate_Renamed.
		Validate_Renamed()
		
	End Sub
	
	Private Sub CommandCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandCopy.Click
		GEN_Defaut.GEN_Info.GraphExport_Clip = True
		' If none of the three format options is checked, GraphExport_Clip_Type keeps its previous
		' value.
		If Me.OptionBitmap.Checked Then GEN_Defaut.GEN_Info.GraphExport_Clip_Type = "bmp"
		If Me.OptionJPEG.Checked Then GEN_Defaut.GEN_Info.GraphExport_Clip_Type = "jpeg"
		If Me.OptionMetafile.Checked Then GEN_Defaut.GEN_Info.GraphExport_Clip_Type = "emf"
		GEN_Defaut.Navigation.SStab = Me.SSTab1.SelectedIndex
		' The tab index and the display flag are set before GEN_Lance_Graph_EditPoints redraws the
		' graph, which is then exported to the clipboard.
		GEN_Defaut.Navigation.Flag_DisplayGraph = True
		GEN_Lance_Graph_EditPoints()
		frmVAR_Graph_EditPoints(frmIndex).Graph_Export_EditPoints()
		' GraphExport_Clip is True only while the redraw and export run.
		GEN_Defaut.GEN_Info.GraphExport_Clip = False
	End Sub
End Class
