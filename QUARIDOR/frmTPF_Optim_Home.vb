' Drives an optimization session that fits the saturation end points, relative permeability (Kr)
' and capillary pressure (Pc) parameters of a two-phase flow simulation, and hosts the controls
' for it. Optim_Home copies the current simulation into the TPF_Optim memory slots: slot 1 keeps
' the initial guess, slot 2 goes with Memory_to_Initial and slot 3 with Memory_to_Final.
' Validate_Renamed reads the boxes back into TPF_Optim and pushes slot 2 into the simulation.
' Run_NoFit computes the objective once; Run_Fit builds the list of fitted parameter codes and
' runs a solver loop. Sortie_Optim closes the companion forms and writes memory back. The global
' Indice is saved and restored around loops, Flag_Initialization and Flag_ActualiseFrames mute
' change handlers while code fills controls, and Option Compare Text makes every string comparison
' here case-insensitive.
Option Compare Text
Friend Class frmTPF_Optim_Home
	Inherits System.Windows.Forms.Form
	'=====================================================================================
	'procedures : private
	'	frmTPF_Optim_Home_Load			open the form
	'	frmTPF_Optim_Home_FormClosing	close the form
	'	cboExit_SelectedIndexChanged
	'	cboSat_U_SelectedIndexChanged
	'	checkDisplayBounds_CheckStateChanged
	'	checkSatMax_Fit_CheckStateChanged
	'	checkSatMin_Fit_CheckStateChanged
	'	cmdAccept_Click
	'	cmdExit_Click
	'	cmdKr_Click
	'	cmdObjective_Click
	'	cmdPc_Click
	'	cmdRun_NoFit_Click
	'	cmdRunFit_Click
	'	cmdStop_Click
	'	cmdValidate_EndPoints_Click
	'	TextLowValue_Enter, TextLowValue_Validating
	'	TextUpValue_Enter, TextUpValue_Validating
	'	txtSatMax_initial_Enter, txtSatmax_Initial_Validating
	'	txtSatMin_Initial_Enter, txtSatMin_Initial_Validating
	'procedures : public
	'	Actualise_All_Forms
	'	Actualise_Format
	'	Actualise_Frames
	'	Actualise_Graphs
	'	Optim_Home					opens form for optimization options
	'	Validate_Renamed
	'procedures : private
	'	Disable_Enable_OptimTable	individual tables for Kr and Pc
	'	Optim_Bounds_Verif			check if initial guess is between the bounds
	'	Optim_Verif
	'	Run_Fit
	'	Run_NoFit
	'	Sortie_Optim				exit the form
	'	Verif_Sat_Bounds
	'=====================================================================================
#Region "Variables Definitions"
	''' <summary>
	''' Indexed 1 to 3, with Pc at 1 and the two Kr curves at 2 and 3; true when that curve is
	''' interpolated from points, so cmdKr_Click and cmdPc_Click open an interpolation table form
	''' instead of the Kr or Pc parameter form.
	''' </summary>
	Private Flag_Optim_Interpol(3) As Boolean
	''' <summary>
	''' Set the first time Actualise_Frames draws the wide layout with bounds and never cleared in
	''' this class; from then on Validate_Renamed stops calling Verif_Sat_Bounds, so bounds typed by
	''' the user are no longer moved automatically.
	''' </summary>
	Private Flag_Bounds_Have_Been_Displayed As Boolean
	''' <summary>
	''' Filled at load from designer controls whose names contain "_TextLowValue_"; box i shows
	''' bound slot i + 1, so box 0 is the SatMin bound and box 1 the SatMax bound, and the code
	''' relies on exactly two boxes of each kind existing.
	''' </summary>
	Public TextLowValue() As TextBox
	Public TextUpValue() As TextBox
	''' <summary>
	''' Element 0 is relabelled with the reference fluid name in Actualise_Frames.
	''' </summary>
	Public lblsat() As Label
#End Region
#Region "form opening and closing"
	''' <summary>
	''' Publishes the pressed key and the modifier state in Navigation globals for other code to
	''' read; Escape (code 27) raises the same simulation stop flag that cmdStop sets.
	''' </summary>
	Private Sub frmTPF_Optim_Home_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		Navigation.Flag_KeyCode = KeyCode
		If KeyCode = 27 Then
			Navigation.Flag_Simul_Stop = True
		End If
		' KeyData divided by &H10000 moves the Shift, Control and Alt bits down to 1, 2 and 4, and
		' the mask keeps only those three bits, e.g. Ctrl+Shift gives 3.
		Navigation.Flag_KeyShift = Shift And 7
	End Sub
	''' <summary>
	''' Any key release clears both globals, whichever key it was.
	''' </summary>
	Private Sub frmTPF_Optim_Home_KeyUp(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	''' <summary>
	''' Builds the control arrays, restores the saved position, applies colours, opens graph slot 5
	''' as this form's graph and locks the end point controls of the simulation form, which
	''' FormClosed unlocks again.
	''' </summary>
	Private Sub FrmTPF_Optim_Home_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
		'opens the form for optimization options
		'--------------------------------------------------------------------------------------
		Dim Item As Object
		Dim ctrl As Control
		Dim CtrlArray() As Object

		Me.KeyPreview = True 'allows the form to receive keyboard events directly
		' InitArray returns Objects, so each list is copied into a typed array sized to the number
		' of controls found.
		CtrlArray = InitArray(Me, "_TextLowValue_")
		ReDim TextLowValue(CtrlArray.Length - 1)
		Array.Copy(CtrlArray, TextLowValue, TextLowValue.Length)
		CtrlArray = InitArray(Me, "_TextUpValue_")
		ReDim TextUpValue(CtrlArray.Length - 1)
		Array.Copy(CtrlArray, TextUpValue, TextUpValue.Length)
		CtrlArray = InitArray(Me, "_lblsat_")
		ReDim lblsat(CtrlArray.Length - 1)
		Array.Copy(CtrlArray, lblsat, lblsat.Length)

		' Reads the position that FormClosed saves under the same keys; the defaults are 135 for
		' Left and 0 for Top.
		Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_OptimLeft", CStr(135.0))))
		Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_OptimTop", CStr(0))))
		Me.Width = 212
		Me.Height = 455
		' Pulls the form back if the saved position lies beyond the main window, e.g. Top 400 with
		' Main_Height 500 gives 400 + 166.7 > 500, so Top becomes 20; the Left test adds 800 / 12
		' = 66.7 the same way.
		If (Me.Top + (125 / 0.75)) > GEN_Info.Main_Height Then Me.Top = 20
		If (Me.Left + (800 / 12)) > GEN_Info.Main_Width Then Me.Left = 67

		UpdateFrameFont(Me)

		Me.BackColor = Color_Optim
		' Recolours check boxes at the top level and one level inside each group box; controls
		' nested deeper keep their colour.
		For Each ctrl In Me.Controls
			If TypeOf ctrl Is CheckBox Then ctrl.BackColor = Color_Optim
			If TypeOf ctrl Is GroupBox Then
				ctrl.BackColor = Color_Optim
				For Each Item In ctrl.Controls
					If TypeOf Item Is CheckBox Then Item.BackColor = Color_Optim
				Next Item

			End If
		Next ctrl
		cmdRun_NoFit.BackColor = Color_Calculate
		cmdRunFit.BackColor = Color_Calculate
		cmdStop.BackColor = Color_Stop
		txtsatMin_Final.BackColor = Color_Read_Only
		txtSatMax_Final.BackColor = Color_Read_Only
		txtError.BackColor = Color_Read_Only


		' Slot 5 of the XY graphs belongs to this form; FrmTop is taken from the form height alone
		' (455 + 8 = 463), not from its Top, and the size is fixed at 213 by 213.
		Indice = 5
		VAR_DisplayGraph_XY(Indice).FrmTop = CInt(Me.Height + 8.0)
		VAR_DisplayGraph_XY(Indice).FrmLeft = Me.Left
		VAR_DisplayGraph_XY(Indice).FrmHeight = 213
		VAR_DisplayGraph_XY(Indice).FrmWidth = 213

		' An open graph window is closed first, and a new graph form is created only when the slot
		' holds Nothing.
		If frmVAR_Graph_XY(Indice) IsNot Nothing Then frmVAR_Graph_XY(Indice).Close()
		If frmVAR_Graph_XY(Indice) Is Nothing Then frmVAR_Graph_XY(Indice) = New frmGEN_Graph_XY
		VAR_DisplayGraph_XY(Indice).Visible = True
		VAR_DisplayGraph_XY(Indice).FullWindow = True
		' Raised only while Show runs so that handlers testing Flag_Initialization return early
		' during the graph form's load; it is lowered before Actualise_Graph draws.
		Navigation.Flag_Initialization = True
		frmVAR_Graph_XY(Indice).Show()
		Navigation.Flag_Initialization = False
		frmVAR_Graph_XY(Indice).Actualise_Graph(False)
		frmVAR_Graph_XY(Indice).Activate()
		' These four controls are enabled again in FormClosed; the two lists must stay in step.
		If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) = True Then	 'we cannot modify the parameters edited in case of thermal evaporation
			frmTPF_Simulation.cbo_SatInit_SatUnit.Enabled = False
			frmTPF_Simulation.cboEndPoints_Type.Enabled = False
			frmTPF_Simulation.txtEndPoints_SatMax.Enabled = False
			frmTPF_Simulation.txtEndPoints_SatMin.Enabled = False
		End If
		TPF_Optim.Enabled = True	 'the menu is activated in case of automatic call
		' Other code consults this flag before touching the form; FormClosing returns at once when
		' it is false.
		Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) = True
	End Sub
	''' <summary>
	''' Asks the user only when the form is registered as visible and no global unload is running:
	''' Yes and No set ExitType and call Sortie_Optim to end the session, Cancel keeps the form
	''' open. cmdExit_Click clears the visible flag before Me.Close, so this handler returns at the
	''' visibility test and does not ask twice.
	''' </summary>
	Public Sub frmTPF_Optim_Home_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		'closes the last calculated values as well as the last saved values of Kr and Pc curves
		'----------------------------------------------------------------------
		Dim ret As Object
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Message, Title, myStyle As String

		On Error GoTo ErrorHandler

		If Navigation.Flag_Unload_Feuilles Then
			Exit Sub
		End If
		If Not Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) Then
			Exit Sub
		End If
		Message = "This will terminate the optimization session. Do you want to keep Kr and Pc optimized values?"	' Define message.
		myStyle = vbYesNoCancel + vbQuestion	 ' Define buttons.
		Title = ""	' Define title.
		' Only a close through the user interface asks the question; any other close reason just
		' raises the stop flags and does not call Sortie_Optim.
		If eventArgs.CloseReason = CloseReason.UserClosing Then
			ret = MsgBox(Message, myStyle, Title)
			Select Case ret
				Case vbYes
					Navigation.Flag_Simul_Stop = True
					Navigation.Flag_OptimStop = True
					TPF_Optim.ExitType = "SaveKrPc"
					Sortie_Optim()
				Case vbNo
					Navigation.Flag_Simul_Stop = True
					Navigation.Flag_OptimStop = True
					TPF_Optim.ExitType = "NoSave"
					Sortie_Optim()
				' ExitType "Cancel" has no entry in Actualise_Frames, which then shows the default
				' "Save Kr and Pc" text in the combo.
				Case vbCancel
					TPF_Optim.ExitType = "Cancel"
					Cancel = True
					eventArgs.Cancel = True
					Exit Sub
			End Select
		Else
			Navigation.Flag_Simul_Stop = True
			Navigation.Flag_OptimStop = True
		End If
		Exit Sub

ErrorHandler:
		If Err.Number = 32755 Then
			eventArgs.Cancel = Cancel
		End If
	End Sub
	''' <summary>
	''' Saves the position only in the normal window state, so a minimized or maximized size is
	''' never stored, then clears the visible flag, disables the TPF_Optim menu, unlocks the
	''' simulation form controls and closes graph 5.
	''' </summary>
	Private Sub frmTPF_Optim_Home_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		If (Me.WindowState <> FormWindowState.Minimized) And (Me.WindowState <> FormWindowState.Maximized) Then
			SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_OptimLeft", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_OptimTop", CStr(Me.Top))
		End If
		Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) = False
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

		TPF_Optim.Enabled = False
		If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) = True Then 'we cannot modify the parameters edited in case of thermal evaporation
			frmTPF_Simulation.cbo_SatInit_SatUnit.Enabled = True
			frmTPF_Simulation.cboEndPoints_Type.Enabled = True
			frmTPF_Simulation.txtEndPoints_SatMax.Enabled = True
			frmTPF_Simulation.txtEndPoints_SatMin.Enabled = True
		End If
		Indice = 5
		If VAR_DisplayGraph_XY(Indice).Visible = True Then
			VAR_DisplayGraph_XY(Indice).Visible = False
			frmVAR_Graph_XY(Indice).Close()
		End If
	End Sub
#End Region
#Region "Optim information selection"
	''' <summary>
	''' Maps the four combo texts to ExitType codes; cmdExit_Click repeats this mapping and
	''' Actualise_Frames inverts it, so a new choice has to be added in all three places. A text not
	''' listed leaves ExitType unchanged.
	''' </summary>
	Private Sub cboExit_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboExit.SelectedIndexChanged

		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub

		Select Case Me.cboExit.Text
			Case "without saving"
				TPF_Optim.ExitType = "NoSave"
			Case "Save Kr and Pc"
				TPF_Optim.ExitType = "SaveKrPc"
			Case "save Kr only"
				TPF_Optim.ExitType = "SaveKr"
			Case "save Pc only"
				TPF_Optim.ExitType = "SavePc"
		End Select
	End Sub
	''' <summary>
	''' Stores the chosen unit and redraws, so the SI values held in TPF_Optim are shown again
	''' divided by the new unit factor; the open Pc form is refreshed as well.
	''' </summary>
	Private Sub cboSat_U_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboSat_U.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub

		TPF_Optim.Sat_U = Me.cboSat_U.Text
		Actualise_Frames()

		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) Then frmTPF_Optim_Pc.Actualise_Frames()
	End Sub
	''' <summary>
	''' Actualise_Frames reads this check box but never sets it, so no Flag_ActualiseFrames guard is
	''' needed; the redraw switches between the narrow and the wide layout.
	''' </summary>
	Private Sub checkDisplayBounds_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles checkDisplayBounds.CheckStateChanged
		If Navigation.Flag_Initialization Then Exit Sub

		Actualise_Frames()
	End Sub
	Private Sub checkSatMax_Fit_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles checkSatMax_Fit.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub

		' CBool of CheckState gives False only for Unchecked; Checked and Indeterminate both mean
		' fitted.
		TPF_Optim.SatMax_Fit = CBool(Me.checkSatMax_Fit.CheckState)
	End Sub
	Private Sub checkSatMin_Fit_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles checkSatMin_Fit.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub

		TPF_Optim.SatMin_Fit = CBool(Me.checkSatMin_Fit.CheckState)
	End Sub
#End Region
#Region "check boxes click events"
	''' <summary>
	''' Applies the accepted values of the open interpolation tables, makes memory slot 3 the new
	''' starting point through Memory_to_Initial, refreshes every open optimization form and redraws
	''' the Pc and Kr graphs.
	''' </summary>
	Private Sub cmdAccept_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdAccept.Click
		Dim j As Integer

		j = Indice
		' The global Indice is the loop variable, which is why its value is kept in j and put back
		' at the end.
		For Indice = 1 To 2
			If Navigation.Table_OptimInterpol_Visible(Indice) Then frmVAR_Interpol_Optim(Indice).Actualise_Accept(Indice)
		Next Indice
		' Indice 3 is the second Kr curve, whose table lives in the same form as curve 2, so
		' Actualise_Accept(3) is called on frmVAR_Interpol_Optim(2).
		Indice = 3
		If Navigation.Table_OptimInterpol_Visible(Indice) Then frmVAR_Interpol_Optim(2).Actualise_Accept(Indice)
		' With Memory_Index 3, Memory_to_Initial works on the slot that Optim_Home and both run
		' methods pair with Memory_to_Final.
		TPF_Optim.Memory_Index = 3
		Memory_to_Initial()
		Actualise_Frames()
		'when the curves of relative permeability are being modified,
		'their own characteristics change: the values are updated
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) Then frmTPF_Optim_Pc.Actualise_Frames()
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_KR) Then frmTPF_Optim_Kr.Actualise_Frames()
		' Tables are refreshed and then validated again so that they show and apply the accepted
		' values.
		For Indice = 1 To 2
			If Navigation.Table_OptimInterpol_Visible(Indice) Then
				frmVAR_Interpol_Optim(Indice).Actualise_Frames()
				frmVAR_Interpol_Optim(Indice).Validate_Renamed()
			End If
		Next Indice
		' Graph slots 1 and 4 are redrawn only if open; TPF_Lance_Graph_XY takes its slot from the
		' global Indice.
		Indice = 1
		If VAR_DisplayGraph_XY(Indice).Visible Then TPF_Lance_Graph_XY()
		Indice = 4
		If VAR_DisplayGraph_XY(Indice).Visible Then TPF_Lance_Graph_XY()
		Indice = j
	End Sub
	''' <summary>
	''' Applies the exit choice from the combo, ends the session with Sortie_Optim and closes graph
	''' 5.
	''' </summary>
	Private Sub cmdExit_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdExit.Click
		Select Case cboExit.Text
			Case "without saving"
				TPF_Optim.ExitType = "NoSave"
			Case "Save Kr and Pc"
				TPF_Optim.ExitType = "SaveKrPc"
			Case "save Kr only"
				TPF_Optim.ExitType = "SaveKr"
			Case "save Pc only"
				TPF_Optim.ExitType = "SavePc"
		End Select
		Sortie_Optim()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		TPF_Optim.Enabled = False
		Indice = 5
		If VAR_DisplayGraph_XY(Indice).Visible Then
			VAR_DisplayGraph_XY(Indice).Visible = False
			frmVAR_Graph_XY(Indice).Close()
		End If
		' Cleared before Me.Close so that FormClosing returns at its visibility test and does not
		' show its save question.
		Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) = False
		Me.Close()
	End Sub
	''' <summary>
	''' Opens the Kr optimization for both curves. It refuses while an edit window for curve 2 or 3
	''' is open and requires both curves to use the same function type. Interpolated curves get
	''' interpolation table 2 and point moving on graph 4; analytical curves fill memory slots 2 and
	''' 3 and open the Kr parameter form. All shape parameters of both curves are then marked as
	''' fitted.
	''' </summary>
	Private Sub cmdKr_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdKr.Click
		Dim Message As String = ""
		Dim i As Integer
		Dim j As Integer

		j = Indice
		' Compares the edit window caption with the curve names; a match means points of that
		' curve are being edited.
		If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
			For i = 2 To 3
				If frmGEN_EditPoints.Text = VAR_InfoProperties(i).Name Then
					Message = "The edit window " + VAR_InfoProperties(i).Name + " is open." + ControlChars.CrLf + "Please close it."
					MsgBox(Message)
					Exit Sub
				End If
			Next i
		End If
		' Reset before the checks so that an earlier interpolated choice does not remain once the
		' curves become analytical.
		Flag_Optim_Interpol(2) = False
		Flag_Optim_Interpol(3) = False
		' Shared by both mismatch branches; Case Else replaces it with its own text.
		Message = "error: the two kr's must be fitted or " + ControlChars.CrLf + "interpolated with the same type of function"
		' "LET" is normalized to "Kr LET" so that one Case label covers both spellings here and in
		' Run_Fit.
		If VAR_InfoProperties(2).Analytical_Type = "LET" Then VAR_InfoProperties(2).Analytical_Type = "Kr LET"
		Select Case VAR_InfoProperties(2).Analytical_Type
			Case "power", "modified Power", "Kr LET"
				If Not VAR_InfoProperties(3).Analytical_Type = VAR_InfoProperties(2).Analytical_Type Then
					MsgBox(Message)
					Exit Sub
				End If
			Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
				If Not VAR_InfoProperties(3).Analytical_Type = VAR_InfoProperties(2).Analytical_Type Then
					MsgBox(Message)
					Exit Sub
				End If
				Flag_Optim_Interpol(2) = True
				Flag_Optim_Interpol(3) = True
			Case Else
				Message = "Error: You must fit the experimental points using a Corey, " & ControlChars.CrLf & "a Modified Corey, or a LET function, or you must interpolate the data."
				MsgBox(Message)
				Exit Sub
		End Select
		' ReDim Preserve keeps any table forms already created while making sure indices 1 and 2
		' exist.
		ReDim Preserve frmVAR_Interpol_Optim(2)
		If Flag_Optim_Interpol(2) Then
			Indice = 2
			Navigation.Flag_Initialization = True
			If frmVAR_Interpol_Optim(Indice) Is Nothing Then frmVAR_Interpol_Optim(Indice) = New frmTPF_Interpol_Optim
			frmVAR_Interpol_Optim(Indice).Show()
			Navigation.Flag_Initialization = False
			frmVAR_Interpol_Optim(Indice).Actualise_Frames()
			frmVAR_Interpol_Optim(Indice).Activate()
			' Graph slot 4 shows both Kr curves, so editing is turned on for the reference and the
			' non-reference curve.
			VAR_DisplayGraph_XY(4).Visible = True
			VAR_DisplayGraph_XY(4).Editpoints_Ref = True
			VAR_DisplayGraph_XY(4).Editpoints_NonRef = True
			VAR_DisplayGraph_XY(4).Editpoints_CodeLP = 1
			' Indice is left at 2 for MovePoints_Activation and put back from j only at the end of
			' the method.
			Indice = 2
			MovePoints_Activation(True)
		Else
			' Slots 2 and 3 are both refilled from the current simulation, like in Optim_Home but
			' without slot 1, so the stored initial guess is kept.
			TPF_Optim.Memory_Index = 2
			Simul_to_Memory()
			Memory_to_Initial()
			TPF_Optim.Memory_Index = 3
			Simul_to_Memory()
			Memory_to_Final()
			frmTPF_Optim_Kr.Visible = True
			Navigation.Flag_Initialization = True
			frmTPF_Optim_Kr.Show()
			Navigation.Flag_Initialization = False
			frmTPF_Optim_Kr.Actualise_Frames()
			frmTPF_Optim_Kr.Activate()
		End If
		Select Case VAR_InfoProperties(2).Analytical_Type
			Case "power"
				For i = 2 To 3
					VAR_PowerFit(i).Alpha_Fit = True
					VAR_PowerFit(i).YMax_Fit = True
				Next i
			Case "modified Power"
				For i = 2 To 3
					VAR_ModPowerFit(i).Alpha_Fit = True
					VAR_ModPowerFit(i).YMax_Fit = True
					VAR_ModPowerFit(i).H_Fit = True
					VAR_ModPowerFit(i).V_Fit = True
				Next i
			Case "LET", "Kr LET"
				VAR_InfoProperties(2).Analytical_Type = "Kr LET"
				For i = 2 To 3
					VAR_LETFit(i).L_Fit = True
					VAR_LETFit(i).YMax_Fit = True
					VAR_LETFit(i).E_Fit = True
					VAR_LETFit(i).T_Fit = True
				Next i
		End Select

		Indice = j
	End Sub
	''' <summary>
	''' Shows the objective form with Flag_Initialization raised so its handlers stay quiet while it
	''' loads, then fills it.
	''' </summary>
	Private Sub cmdObjective_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdObjective.Click
		Navigation.Flag_Initialization = True
		frmTPF_Optim_Objective.Show()
		frmTPF_Optim_Objective.Visible = True
		Navigation.Flag_Initialization = False
		frmTPF_Optim_Objective.Activate()
		frmTPF_Optim_Objective.Actualise_Frames()
	End Sub
	''' <summary>
	''' Opens the Pc optimization: refuses while the Pc curve is being edited, clears both zero-Pc
	''' flags, accepts log(X^beta), Pc LET or an interpolation type, then opens either interpolation
	''' table 1 or the Pc parameter form.
	''' </summary>
	Private Sub cmdPc_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdPc.Click
		Dim Message As String
		Dim j As Integer

		Message = ""
		j = Indice
		If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
			If frmGEN_EditPoints.Text = VAR_InfoProperties(1).Name Then
				Message = "The edit window " + VAR_InfoProperties(1).Name + " is open." + ControlChars.CrLf + "Please close it."
				MsgBox(Message)
				Exit Sub
			End If
		End If
		Flag_Optim_Interpol(1) = False
		TPF_Simul.Pc_Nul = False
		CapPressure.Nul = False
		' The empty log(X^beta) and Pc LET branches simply accept those types without setting the
		' interpolation flag.
		Select Case VAR_InfoProperties(1).Analytical_Type
			Case "log(X^beta)"

			Case "Pc LET"
			Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
				Flag_Optim_Interpol(1) = True
			Case Else
				Message = "error: capillary pressure parametrization is not defined." & ControlChars.CrLf & "Fit experimental points using Log(beta), Pc LET, or interpolation functions."
				MsgBox(Message)
				Exit Sub
		End Select
		' Keeps any existing table forms while making sure index 1 exists.
		ReDim Preserve frmVAR_Interpol_Optim(2)
		If Flag_Optim_Interpol(1) Then
			Indice = 1
			Navigation.Flag_Initialization = True
			If frmVAR_Interpol_Optim(Indice) Is Nothing Then frmVAR_Interpol_Optim(Indice) = New frmTPF_Interpol_Optim
			frmVAR_Interpol_Optim(Indice).Show()
			Navigation.Flag_Initialization = False
			frmVAR_Interpol_Optim(Indice).Actualise_Frames()
			frmVAR_Interpol_Optim(Indice).Activate()
			' For Pc the graph slot equals the curve index, 1, and the single EditPoints_Renamed
			' flag is used instead of the separate reference and non-reference flags.
			VAR_DisplayGraph_XY(Indice).Visible = True
			VAR_DisplayGraph_XY(Indice).EditPoints_Renamed = True
			VAR_DisplayGraph_XY(Indice).Editpoints_CodeLP = 1
			Indice = 1
			MovePoints_Activation(True)
		Else
			' Same slot 2 and slot 3 refresh as in cmdKr_Click.
			TPF_Optim.Memory_Index = 2
			Simul_to_Memory()
			Memory_to_Initial()
			TPF_Optim.Memory_Index = 3
			Simul_to_Memory()
			Memory_to_Final()
			frmTPF_Optim_Pc.Visible = True
			Navigation.Flag_Initialization = True
			frmTPF_Optim_Pc.Show()
			Navigation.Flag_Initialization = False
			frmTPF_Optim_Pc.Actualise_Frames()
			frmTPF_Optim_Pc.Activate()
		End If
		Indice = j
	End Sub
	''' <summary>
	''' Turns the button lime during the run; the two Disable_Enable_OptimTable calls toggle the
	''' tables, so they must stay paired, and an early exit inside Run_NoFit still returns here to
	''' the second call.
	''' </summary>
	Private Sub cmdRun_NoFit_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdRun_NoFit.Click
		cmdRun_NoFit.BackColor = System.Drawing.Color.Lime
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		Disable_Enable_OptimTable()

		TPF_Simul.Modif = True
		' Both stop flags are cleared first so that a stop requested earlier does not end the new
		' run at once.
		Navigation.Flag_OptimStop = False
		Navigation.Flag_Simul_Stop = False

		Run_NoFit()

		Disable_Enable_OptimTable()

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		' The colour is restored only if the form is still registered as visible after the run.
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) Then cmdRun_NoFit.BackColor = Color_Calculate
	End Sub
	''' <summary>
	''' Same sequence as cmdRun_NoFit_Click, but it runs the fitting loop.
	''' </summary>
	Private Sub cmdRunFit_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdRunFit.Click
		cmdRunFit.BackColor = System.Drawing.Color.Lime
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		Disable_Enable_OptimTable()

		TPF_Simul.Modif = True
		Navigation.Flag_OptimStop = False
		Navigation.Flag_Simul_Stop = False

		Run_Fit()

		Disable_Enable_OptimTable()

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) Then cmdRunFit.BackColor = Color_Calculate
	End Sub
	Private Sub cmdStop_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdStop.Click
		'----------------------------------------------------------------------------------------------
		' resets the flags that allow the calculations for instance when the program is stucked
		' in optimization and that the simulation would otherwise not exit, needing to use the
		' task manager to stop the application
		'----------------------------------------------------------------------------------------------
		Navigation.Flag_OptimStop = True
		Navigation.Flag_Simul_Stop = True
	End Sub
	''' <summary>
	''' Lets the user apply the end point boxes without leaving a text box.
	''' </summary>
	Private Sub cmdValidate_EndPoints_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdValidate_EndPoints.Click
		Validate_Renamed()
	End Sub
#End Region
#Region "text boxes handling and display"
	''' <summary>
	''' Selects the whole content on entry so that typing replaces the value; Index is not used.
	''' </summary>
	Private Sub TextLowValue_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _TextLowValue_1.Enter, _TextLowValue_0.Enter
		Dim Index As Short = GetIndex(eventSender)
		SelectAllText(Me.ActiveControl)
	End Sub
	''' <summary>
	''' Any bound edit revalidates the whole form; the Flag_ActualiseFrames guard keeps the refresh
	''' inside Validate_Renamed from starting another validation.
	''' </summary>
	Private Sub TextLowValue_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextLowValue_1.Validating, _TextLowValue_0.Validating
		Dim Index As Short = GetIndex(eventSender)

		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub TextUpValue_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _TextLowValue_1.Enter, _TextUpValue_0.Enter
		Dim Index As Short = GetIndex(eventSender)
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub TextUpValue_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextUpValue_1.Validating, _TextUpValue_0.Validating
		Dim Index As Short = GetIndex(eventSender)

		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	Private Sub txtSatMax_initial_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtSatMax_initial.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	''' <summary>
	''' Cancel is read and written back unchanged, so validation never keeps focus in the box even
	''' when Validate_Renamed shows an error.
	''' </summary>
	Private Sub txtSatmax_Initial_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSatMax_initial.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		Validate_Renamed()
		eventArgs.Cancel = Cancel
	End Sub
	Private Sub txtSatMin_Initial_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtSatMin_Initial.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtSatMin_Initial_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSatMin_Initial.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		Validate_Renamed()
		eventArgs.Cancel = Cancel
	End Sub
#End Region
#Region "actualize frames values"
	''' <summary>
	''' Refreshes this form, each open companion form and the open interpolation tables 1 and 2; the
	''' global Indice is saved and restored around the loop.
	''' </summary>
	Public Sub Actualise_All_Forms()
		Actualise_Frames()
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_OBJECTIVE) Then frmTPF_Optim_Objective.Actualise_Frames()
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_KR) Then frmTPF_Optim_Kr.Actualise_Frames()
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) Then frmTPF_Optim_Pc.Actualise_Frames()
		Dim j As Integer
		j = Indice
		For Indice = 1 To 2
			If Navigation.Table_OptimInterpol_Visible(Indice) Then frmVAR_Interpol_Optim(Indice).Actualise_Frames()
		Next Indice
		Indice = j
	End Sub
	''' <summary>
	''' The display format of each box is stored in its AccessibleDescription; this copies those
	''' strings back into TPF_Optim, which Actualise_Frames formats with, so Validate_Renamed calls
	''' it just before Actualise_Frames.
	''' </summary>
	Public Sub Actualise_Format()
		With TPF_Optim
			.SatMin_Initial_F = Me.txtSatMin_Initial.AccessibleDescription
			.SatMin_Final_F = Me.txtsatMin_Final.AccessibleDescription
			.SatMax_Initial_F = Me.txtSatMax_initial.AccessibleDescription
			.SatMax_Final_F = Me.txtSatMax_Final.AccessibleDescription
			.Error_Total_F = Me.txtError.AccessibleDescription
			Dim i As Integer
			' Box i carries the format of bound slot i + 1.
			For i = 0 To 1
				.Low_Customized_F(i + 1) = TextLowValue(i).AccessibleDescription
				.Up_Customized_F(i + 1) = TextUpValue(i).AccessibleDescription
			Next i
		End With
	End Sub
	''' <summary>
	''' Fills every control from TPF_Optim. Flag_ActualiseFrames is raised for the whole fill so
	''' that change and validating handlers return early, and lowered at the end. SI values are
	''' divided by the unit factor, e.g. a stored 0.25 with a factor of 0.01 shows as 25, and
	''' Validate_Renamed multiplies by the same factor to get back 0.25.
	''' </summary>
	Public Sub Actualise_Frames()
		Dim i As Integer
		Dim Unit As Double
		Dim Value As Double
		Dim FrameWidth As Integer
		Dim FormWidth As Integer

		Navigation.Flag_ActualiseFrames = True
		lblsat(0).Text = RefFluid.Name & " saturation as 0.00"
		With TPF_Optim
			' The wide layout (315 and 286) shows the bound boxes, the narrow one (216 and 185)
			' hides them off the form width; showing the wide layout once also sets
			' Flag_Bounds_Have_Been_Displayed.
			If Me.checkDisplayBounds.CheckState = CheckState.Checked Then
				FormWidth = 315
				FrameWidth = 286
				Flag_Bounds_Have_Been_Displayed = True
			Else
				FormWidth = 216
				FrameWidth = 185
			End If
			frameEndPoints.Width = FrameWidth
			Me.Width = FormWidth
			For i = 0 To 1
				' The bound boxes are in the tab order only while the wide layout is shown.
				TextLowValue(i).TabStop = CBool(Me.checkDisplayBounds.CheckState)
				TextUpValue(i).TabStop = CBool(Me.checkDisplayBounds.CheckState)
			Next i
			' Fills the unit list first; an empty unit or a stored "0.00" is replaced by "frac."
			' before it is shown and used for the factor.
			GEN_Combo_Unit(Me.cboSat_U, "saturation")
			If .Sat_U = "0.00" Then .Sat_U = "frac."
			If .Sat_U = "" Then .Sat_U = "frac."
			Me.cboSat_U.Text = .Sat_U
			Unit = Factor_Unit("saturation", .Sat_U)

			' -CInt(True) is 1 (Checked) and -CInt(False) is 0 (Unchecked).
			Me.checkSatMin_Fit.CheckState = -CInt(.SatMin_Fit)
			Value = .SatMin_Initial_SI / Unit
			Me.txtSatMin_Initial.Text = Format(Value, .SatMin_Initial_F)
			Me.txtSatMin_Initial.AccessibleDescription = .SatMin_Initial_F
			Value = .SatMin_Final_SI / Unit
			Me.txtsatMin_Final.Text = Format(Value, .SatMin_Final_F)
			Me.txtsatMin_Final.AccessibleDescription = .SatMin_Final_F

			Me.checkSatMax_Fit.CheckState = -CInt(.SatMax_Fit)
			Value = .SatMax_Initial_SI / Unit
			Me.txtSatMax_initial.Text = Format(Value, .SatMax_Initial_F)
			Me.txtSatMax_initial.AccessibleDescription = .SatMax_Initial_F
			Value = .SatMax_Final_SI / Unit
			Me.txtSatMax_Final.Text = Format(Value, .SatMax_Final_F)
			Me.txtSatMax_Final.AccessibleDescription = .SatMax_Final_F
			' The total error is shown as stored, without dividing by the saturation unit.
			Me.txtError.Text = Format(.Error_Total_SI, .Error_Total_F)
			Me.txtError.AccessibleDescription = .Error_Total_F
			For i = 0 To 1
				Me.TextLowValue(i).Text = Format(.Low_Customized(i + 1) / Unit, .Low_Customized_F(i + 1))
				Me.TextLowValue(i).AccessibleDescription = .Low_Customized_F(i + 1)
				Me.TextUpValue(i).Text = Format(.Up_Customized(i + 1) / Unit, .Up_Customized_F(i + 1))
				Me.TextUpValue(i).AccessibleDescription = .Up_Customized_F(i + 1)
			Next i
		End With
		' Inverse of the mapping in cboExit_SelectedIndexChanged; any other code, such as "Cancel"
		' or empty, shows "Save Kr and Pc".
		Select Case TPF_Optim.ExitType
			Case "NoSave"
				cboExit.Text = "without saving"
			Case "SaveKrPc"
				cboExit.Text = "Save Kr and Pc"
			Case "SaveKr"
				cboExit.Text = "save Kr only"
			Case "SavePc"
				cboExit.Text = "save Pc only"
			Case Else
				cboExit.Text = "Save Kr and Pc"
		End Select

		Navigation.Flag_ActualiseFrames = False
	End Sub
	''' <summary>
	''' Redraws every open graph among 43 slot numbers; each is put in the global Indice because
	''' TPF_Lance_Graph_XY takes no argument, and Indice is left at the last number of the list.
	''' </summary>
	Public Sub Actualise_Graphs()
		Dim Indice_List() As Integer
		Dim i As Integer
		Dim k As Integer

		' The list maps position k to a slot: 0 to 1, 1 and 2 to 4 and 5, 3 to 21 to 9 to 27, 22
		' to 26 to 33 to 37, 27 to 60, 28 and 29 to 65 and 66, 30 to 32 to 99 to 101, and 33 to 42
		' to 104 to 113.
		ReDim Indice_List(42) : Indice_List(0) = 1
		For k = 1 To 2 : Indice_List(k) = k + 3 : Next k 'simulation curves
		For k = 3 To 21 : Indice_List(k) = k + 6 : Next k 'data
		For k = 22 To 26 : Indice_List(k) = k + 11 : Next k 'optimizations
		Indice_List(27) = (60) 'capillary pressure continuous
		For k = 28 To 29 : Indice_List(k) = k + 37 : Next k 'end points
		For k = 30 To 32 : Indice_List(k) = k + 69 : Next k 'primary drainage
		For k = 33 To 37 : Indice_List(k) = k + 71 : Next k ' other two phase flow quantities
		For k = 38 To 42 : Indice_List(k) = k + 71 : Next k ' other two phase flow quantities

		For Each i In Indice_List
			Indice = i
			If VAR_DisplayGraph_XY(Indice).Visible Then TPF_Lance_Graph_XY()
		Next i
	End Sub
#End Region
#Region "disable kr or pc and run buttons"
	''' <summary>
	''' Flips the Enabled state of the open interpolation tables rather than setting it, so it must
	''' be called once before and once after each run to bring the tables back.
	''' </summary>
	Private Sub Disable_Enable_OptimTable()
		Dim j As Integer
		j = Indice
		For Indice = 1 To 2
			If Navigation.Table_OptimInterpol_Visible(Indice) Then
				With frmVAR_Interpol_Optim(Indice)
					.flexTable(0).Enabled = Not .flexTable(0).Enabled
					' Only form 2 has a second grid, holding the non-reference Kr curve.
					If Indice = 2 Then .flexTable(1).Enabled = Not .flexTable(1).Enabled
				End With
			End If
		Next Indice
		Indice = j
	End Sub
#End Region
#Region "optimization checkings"
	''' <summary>
	''' For each fitted parameter code in Ref_Table, compares the value in column 2 of Memory_Param
	''' with its bounds and collects the names of those outside. If any are, the user may widen each
	''' violated bound to the value +/- 50% of its absolute value; OK refreshes the forms whose
	''' parameters changed and reports success, Cancel reports failure, and no violation reports
	''' success at once.
	''' </summary>
	Private Sub Optim_Bounds_Verif(ByRef succes As Boolean)
		'call the form that allow parameters bounds to be specified
		'we make sure the initial guess is inside the bounds
		'-------------------------------------------------------------------
		Dim i As Integer
		Dim j As Integer
		Dim k As Integer
		Dim param(2) As Boolean
		Dim rep As String
		Dim i_param As String = ""
		Dim Title As String
		Dim Message As String = ""
		Dim Response As Object

		With TPF_Optim
			If VAR_InfoProperties(2).Analytical_Type = "LET" Then VAR_InfoProperties(2).Analytical_Type = "Kr LET"
			If VAR_InfoProperties(2).Analytical_Type = "Kr LET" Then
				'KR LET
				For j = 1 To .Fit_Nb_HM
					i = .Ref_Table(j)
					' With Kr LET, codes 7 to 12 are checked against bound slots shifted by 6,
					' e.g. L_Ref (code 7) uses Low_Customized(13) and Up_Customized(13); every
					' other code uses the slot of the same number.
					If i > 6 And i < 13 Then
						'the bounds of the characteristic length, exponent and threshold are progressively increased
						If .Memory_Param(i, 2) < .Low_Customized(i + 6) Or .Memory_Param(i, 2) > .Up_Customized(i + 6) Then
							If i_param <> "" Then i_param = i_param & ", "
							Select Case i
								Case 7
									i_param = i_param + "L_Ref"
								Case 8
									i_param = i_param + "E_Ref"
								Case 9
									i_param = i_param + "T_Ref"
								Case 10
									i_param = i_param + "L_NonRef"
								Case 11
									i_param = i_param + "E_NonRef"
								Case 12
									i_param = i_param + "T_NonRef"
							End Select
						End If
					Else
						If .Memory_Param(i, 2) < .Low_Customized(i) Or .Memory_Param(i, 2) > .Up_Customized(i) Then
							If i_param <> "" Then i_param = i_param & ", "
							Select Case i
								Case 1 : i_param = i_param & "Smin"
								Case 2 : i_param = i_param & "Smax"
								Case 3 : i_param = i_param & "Kr_Ref"
								Case 4 : i_param = i_param & "Kr_NonRef"
								Case 5 : i_param = i_param & "Alpha_Ref"
								Case 6 : i_param = i_param & "Alpha_NonRef"
								Case 33 : i_param = i_param & "Po"
								Case 34 : i_param = i_param & "Pt"
								Case 35 : i_param = i_param & "beta"
								Case 36 : i_param = i_param & "So"
								Case 61 : i_param = i_param & "Pmax"
								Case 62 : i_param = i_param & "Pt"
								Case 63 : i_param = i_param & "Pmin"
								Case 64 : i_param = i_param & "L_Forced"
								Case 65 : i_param = i_param & "E_Forced"
								Case 66 : i_param = i_param & "T_Forced"
								Case 67 : i_param = i_param & "L_Spon"
								Case 68 : i_param = i_param & "E_Spon"
								Case 69 : i_param = i_param & "T_Spon"
							End Select
						End If
					End If
				Next j
			Else
				' Without Kr LET, codes 7 to 12 belong to the modified power law and use their own
				' bound slots.
				For j = 1 To .Fit_Nb_HM
					i = .Ref_Table(j)
					If .Memory_Param(i, 2) < .Low_Customized(i) Or .Memory_Param(i, 2) > .Up_Customized(i) Then
						If i_param <> "" Then i_param = i_param & ", "
						Select Case i
							Case 1 : i_param = "Smin"
							Case 2 : i_param = i_param & "Smax"
							Case 3 : i_param = i_param & "KrRef"
							Case 4 : i_param = i_param & "KrNonRef"
							Case 5, 7 : i_param = i_param + "AlphaRef"
							Case 6, 10 : i_param = i_param + "AlphaNonRef"
							Case 8 : i_param = i_param + "HRef'"
							Case 11 : i_param = i_param + "HNonRef'"
							Case 9 : i_param = i_param + "VRef"
							Case 12 : i_param = i_param + "VNonRef"
							Case 33 : i_param = i_param + "Po"
							Case 34 : i_param = i_param + "Pt"
							Case 35 : i_param = i_param + "beta"
							Case 36 : i_param = i_param + "So"
							Case 61 : i_param = i_param + "Pmax"
							Case 62 : i_param = i_param + "Pt"
							Case 63 : i_param = i_param + "Pmin"
							Case 64 : i_param = i_param + "L_Forced"
							Case 65 : i_param = i_param + "E_Forced"
							Case 66 : i_param = i_param + "T_Forced"
							Case 67 : i_param = i_param + "L_Spon"
							Case 68 : i_param = i_param + "E_Spon"
							Case 69 : i_param = i_param + "T_Spon"
						End Select
					End If
				Next j
			End If
			' An empty list means every fitted initial guess lies inside its bounds.
			If Not i_param = "" Then
				Message = "At least one initial guess is outside the bounds." & ControlChars.CrLf & ControlChars.CrLf & _
				"Check: " + i_param + "." + ControlChars.CrLf + _
				ControlChars.CrLf + _
				"Change bound(s) to: initial X +/- 50% ?"
				rep = vbOKCancel				' Define buttons.
				Title = "Bounds warning"	' Define title.
				' Display message.
				Response = MsgBox(Message, rep, Title)
				Select Case Response
					Case MsgBoxResult.Ok
						If VAR_InfoProperties(2).Analytical_Type = "Kr LET" Then
							For j = 1 To .Fit_Nb_HM
								i = .Ref_Table(j)
								If i > 6 And i < 13 Then
									If .Memory_Param(i, 2) < .Low_Customized(i + 6) Then
										' Math.Abs keeps the new bound on the right side of a
										' negative value: 0.4 under a low bound of 0.5 gives 0.4 -
										' 0.2 = 0.2, and -2 over an up bound of -3 gives -2 + 1 =
										' -1.
										.Low_Customized(i + 6) = .Memory_Param(i, 2) - Math.Abs(0.5 * .Memory_Param(i, 2)) : k = i
									End If
									If .Memory_Param(i, 2) > .Up_Customized(i + 6) Then
										.Up_Customized(i + 6) = .Memory_Param(i, 2) + Math.Abs(0.5 * .Memory_Param(i, 2)) : k = i
									End If

									' k holds the code of the parameter just widened and selects
									' which form to refresh: 1 or 2 this form, 3 to 12 the Kr
									' form, 33 to 36 the Pc form; other codes trigger no refresh.
									Select Case k
										Case 1, 2 : param(0) = True
										Case 3 To 12 : param(1) = True
										Case 33 To 36 : param(2) = True
									End Select
								Else
									If .Memory_Param(i, 2) < .Low_Customized(i) Then
										.Low_Customized(i) = .Memory_Param(i, 2) - Math.Abs(0.5 * .Memory_Param(i, 2)) : k = i
									End If
									If .Memory_Param(i, 2) > .Up_Customized(i) Then
										.Up_Customized(i) = .Memory_Param(i, 2) + Math.Abs(0.5 * .Memory_Param(i, 2)) : k = i
									End If

									Select Case k
										Case 1, 2 : param(0) = True
										Case 3 To 12 : param(1) = True
										Case 33 To 36 : param(2) = True
									End Select
								End If
							Next j
						Else
							For j = 1 To .Fit_Nb_HM
								i = .Ref_Table(j)
								If .Memory_Param(i, 2) < .Low_Customized(i) Then
									.Low_Customized(i) = .Memory_Param(i, 2) - Math.Abs(0.5 * .Memory_Param(i, 2)) : k = i
								End If
								If .Memory_Param(i, 2) > .Up_Customized(i) Then
									.Up_Customized(i) = .Memory_Param(i, 2) + Math.Abs(0.5 * .Memory_Param(i, 2)) : k = i
								End If

								Select Case k
									Case 1, 2
										param(0) = True
									Case 3 To 12
										param(1) = True
									Case 33 To 36
										param(2) = True
								End Select
							Next j
						End If

						' Each form is refreshed only if one of its parameters was widened and,
						' for the Kr and Pc forms, only if it is open.
						If param(0) Then Actualise_Frames()
						If param(1) And Navigation.Feuille_Visible(FORM_TPF_OPTIM_KR) Then frmTPF_Optim_Kr.Actualise_Frames()
						If param(2) And Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) Then frmTPF_Optim_Pc.Actualise_Frames()
						succes = True
					Case MsgBoxResult.Cancel
						succes = False
						Exit Sub
				End Select
			Else
				succes = True
				Exit Sub
			End If
		End With

	End Sub
	''' <summary>
	''' Starts a session: refuses while any of the three curves is being edited and then closes this
	''' form. Otherwise it validates the simulation, computes the end points, seeds the initial
	''' saturations, fills memory slots 1 to 3 from the same state, saves the curve types and
	''' ranges, and draws the form and graphs.
	''' </summary>
	Public Sub Optim_Home()
		'opens the form for optimization options
		'--------------------------------------------------------------------------------------
		Dim Message As String
		Dim i As Integer

		Message = ""
		If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
			For i = 1 To 3	 'control that edition is not in progress
				If frmGEN_EditPoints.Text = VAR_InfoProperties(i).Name Then
					Message = "The edit window " & VAR_InfoProperties(i).Name & " is open." & ControlChars.CrLf & "Please close it."
					MsgBox(Message)
					GoTo FinOptim
				End If
			Next i
		End If
		With TPF_Optim
			' The end points are computed after the simulation is validated and before their
			' values are copied into the initial saturations.
			TPF_Validate_Simulation_All()
			TPF_Calcul_EndPoints()
			.SatMin_Initial_SI = TwoPhaseFlow.SatMin_SI
			.SatMax_Initial_SI = TwoPhaseFlow.SatMax_SI
			' Set after the computed end points have been read into SatMin_Initial_SI and
			' SatMax_Initial_SI.
			TwoPhaseFlow.SatMinMax_Type = "value"

			' Var_EditPoints_Save receives a Clone of each curve's edit points before the session
			' changes anything.
			For i = 1 To 3
				Var_EditPoints_Save(i) = VAR_EditPoints(i).Clone
			Next i
			' All three slots are taken from the same simulation state, so the initial and final
			' values shown start out equal.
			.Memory_Index = 1
			Simul_to_Memory() 'to save the initial guess
			.Memory_Index = 2
			Simul_to_Memory()
			Memory_to_Initial()
			.Memory_Index = 3
			Simul_to_Memory()
			Memory_to_Final()

			' The curve types and x ranges of Pc and both Kr curves are kept in TPF_Optim
			' alongside the memory slots.
			.KrRef_AnalyticalType_Save = VAR_InfoProperties(2).Analytical_Type
			.KrNonRef_AnalyticalType_Save = VAR_InfoProperties(3).Analytical_Type
			.Pc_AnalyticalType_Save = VAR_InfoProperties(1).Analytical_Type
			.KrRef_SatMin_Save = VAR_InfoProperties(2).LowerX_Values_SI
			.KrRef_Satmax_Save = VAR_InfoProperties(2).LargerX_Values_SI
			.KrNonRef_SatMin_Save = VAR_InfoProperties(3).LowerX_Values_SI
			.KrNonRef_Satmax_Save = VAR_InfoProperties(3).LargerX_Values_SI
			.Pc_SatMin_Save = VAR_InfoProperties(1).LowerX_Values_SI
			.Pc_SatMax_Save = VAR_InfoProperties(1).LargerX_Values_SI
		End With

		Actualise_Frames()
		Actualise_Graphs()
		Exit Sub

FinOptim:
		Me.Close()
	End Sub
	''' <summary>
	''' Validates this form and the open Kr and Pc forms, then checks the initial Pc parameters and,
	''' only if those pass, checks that no analytical Kr has a zero maximum. With no message, it
	''' writes the initial values into slot 2 and reports success; otherwise it reports failure and
	''' shows the collected messages.
	''' </summary>
	Private Sub Optim_Verif(ByRef succes As Boolean)

		Validate_Renamed()
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_KR) Then frmTPF_Optim_Kr.Validate_Renamed()
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) Then frmTPF_Optim_Pc.Validate_Renamed()

		Dim i As Integer
		Dim Message As String = Nothing
		Dim str As String
		'=========================================================================================
		' some verifications on capillary pressure function at saturations equal to So or 1-So:
		' the function must be between -infinity up to +infinity and it goes up to plus infinite
		' when saturation ----> minimum saturations ; for maximum saturation, exactly equal to
		' 1-So, the pressure should be zero
		'=========================================================================================
		With TPF_Optim
			' Messages are appended with a leading line break; the one before the first message is
			' stripped further down.
			Select Case VAR_InfoProperties(1).Analytical_Type
				Case "log(X^beta)" 'Pc as a log(beta) function
					If VAR_LogBetaFit(1).Threshold = "nothreshold" Then
						' An invalid beta is reset to 1 and an So outside [0, 1] to 0.5, but the
						' message is still reported, so the run stops and the user sees the
						' corrected value.
						If .Pc_LogBeta_Beta_Initial_SI < 1.0E-10 Then
							Message = "the value of beta cannot be zero or negative."
							.Pc_LogBeta_Beta_Initial_SI = 1
							Actualise_Format()
							Actualise_Frames()
						End If
						If .Pc_LogBeta_So_Initial_SI < 0 Or .Pc_LogBeta_So_Initial_SI > 1 Then
							Message = Message + ControlChars.CrLf + "So must be in the saturation interval."
							.Pc_LogBeta_So_Initial_SI = 0.5
							Actualise_Format()
							Actualise_Frames()
						Else
							' So must stay away from the end that the process approaches: in
							' drainage So = 1 gives 1 - So = 0 < 1e-10 and demands the threshold
							' option, while So = 0 is refused as exactly the minimum; imbibition
							' mirrors this.
							Select Case TPF_flow.DisplacementType
								Case "drainage" 'drainage process
									If 1 - .Pc_LogBeta_So_Initial_SI < 1.0E-10 Then
										Message = Message & ControlChars.CrLf & "So is equal to maximum saturation: you must use the threshold option"
									Else
										If .Pc_LogBeta_So_Initial_SI < 1.0E-10 Then Message = Message & ControlChars.CrLf & "So cannot be exactly equal to the minimum saturation."
									End If
								Case "imbibition" 'imbibition process
									If .Pc_LogBeta_So_Initial_SI < 1.0E-10 Then
										Message = Message & ControlChars.CrLf & "So is equal to minimum saturation: you must use the threshold option"
									Else
										If 1 - .Pc_LogBeta_So_Initial_SI < 1.0E-10 Then Message = Message & ControlChars.CrLf & "So cannot be exactly equal to the maximum saturation."
									End If
							End Select
						End If
					End If
				Case "Pc LET"
					Select Case VAR_Pc_LETFit(1).LET_Type
						Case "primary_drainage" 'Primary drainage
							' The parenthesized And is a Boolean compared with 0, so the message
							' is added whenever any listed condition fails, e.g. Pmax 5 and Pt 5
							' fail Pmax > Pt.
							If (.PcLET_Pmax_Initial_SI > .PcLET_Pt_Initial_SI And .PcLET_Pmax_Initial_SI > 0 And .PcLET_Pt_Initial_SI >= 0) = 0 Then Message = Message + ControlChars.CrLf + "For Primary Drainage, Pmax > Pt >= 0 (initial values). Please make corrections."
						Case "imbibition" 'Imbibition
							If (.PcLET_Pmax_Initial_SI >= 0 And .PcLET_Pmin_Initial_SI < .PcLET_Pt_Initial_SI And .PcLET_Pmin_Initial_SI < 0 And .PcLET_Pt_Initial_SI <= 0) = 0 Then Message = Message + ControlChars.CrLf + "For Imbibition, Pmax >= 0 ; Pmin < Pt <= 0 (initial values). Please make corrections."
						Case "secondary_drainage" 'Secondary drainage
							If (.PcLET_Pmax_Initial_SI > .PcLET_Pt_Initial_SI And .PcLET_Pmax_Initial_SI > 0 And .PcLET_Pt_Initial_SI >= 0 And .PcLET_Pmin_Initial_SI <= 0) = 0 Then Message = Message + ControlChars.CrLf + "For secondary drainage, Pmax > Pt >= 0; Pmin <= 0 (initial values). Please make corrections."
					End Select
					' Only negative L, E or T values are reported; values between 0 and 0.001
					' pass.
					If .PcLET_Forced_L_Initial_SI < 0 Or .PcLET_Forced_E_Initial_SI < 0 Or .PcLET_Forced_T_Initial_SI < 0 Then Message = Message + ControlChars.CrLf + "LET parameters are usually >= 0.001"
					If .PcLET_Spontaneous_L_Initial_SI < 0 Or .PcLET_Spontaneous_E_Initial_SI < 0 Or .PcLET_Spontaneous_T_Initial_SI < 0 Then Message = Message + ControlChars.CrLf + "LET parameters are usually >= 0.001"
			End Select
			' Message starts as Nothing, and a Nothing or empty string both compare equal to
			' Nothing here.
			If Not (Message = Nothing) Then
				If Microsoft.VisualBasic.Left(Message, 2) = ControlChars.CrLf Then
					Message = Replace(Message, ControlChars.CrLf, Nothing, 1, 1, CompareMethod.Text)
				End If
			Else

				' Curves 2 and 3 are the reference and the non-reference Kr; interpolated curves
				' match no Case and are not checked.
				For i = 2 To 3
					str = Nothing
					Select Case VAR_InfoProperties(i).Analytical_Type
						Case "power" 'Kr as power law
							If VAR_PowerFit(i).YMax_SI = 0 Then str = "Kr max is zero."	'critere est le cas ou "j'essaye de dessiner kj = 0"
						Case "modified Power" 'Kr as modified power law
							If VAR_ModPowerFit(i).YMax_SI = 0 Then str = "Kr max is zero."
						Case "LET", "Kr LET" 'Kr as LET law
							' Under Option Compare Text "kr LET" still equals "Kr LET" in later
							' comparisons, so this renaming does not change which Case matches.
							VAR_InfoProperties(i).Analytical_Type = "kr LET"
							If VAR_LETFit(i).YMax_SI = 0 Then str = "Kr max is zero."
						Case Else
					End Select

					If Not (str = Nothing) Then
						If i = 2 Then
							Message = Message + ControlChars.CrLf + RefFluid.Name + ": " + str
						Else
							Message = Message + ControlChars.CrLf + NonRefFluid.Name + ": " + str
						End If
					End If
				Next i
				'if there is a message : errors
				If Not (Message = Nothing) Then
					If Microsoft.VisualBasic.Left(Message, 2) = ControlChars.CrLf Then
						'if the first character of the message is ControlChars.CrLf, no errors - we replace
						Message = Replace(Message, ControlChars.CrLf, Nothing, 1, 1, CompareMethod.Text)
					End If
				Else
					' The only path that reports success; slot 2 receives the checked initial
					' values through Initial_To_Memory.
					.Memory_Index = 2
					Initial_To_Memory() 'Saves the current values from the form to the optimization structure
					succes = True
					Exit Sub
				End If
			End If
		End With

		' Reached by every path that found a message.
		succes = False
		MsgBox(Message)

	End Sub
	''' <summary>
	''' Validates all open forms, checks the interpolation point counts, pushes slot 2 into the
	''' simulation, shows it as final values and runs Optim_Verif. It then checks the objective
	''' weights, builds Ref_Table with one code per fitted parameter, checks the bounds, runs a
	''' direct simulation and finally the solver loop chosen by TPF_Optim.Solver.
	''' </summary>
	Private Sub Run_Fit()
		Dim Conv As Boolean
		Dim perm As Integer
		Dim i, j, k As Integer
		Dim Message As String = ""

		'========================================================================================================
		'					Checking procedures
		'========================================================================================================
		Navigation.Flag_Optim = True
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		' The step counter is reset before any check so that a new run starts counting from zero.
		GEN_Optim_Function.NbSteps = 0

		Validate_Renamed() 'we validate all the forms : cancel function is desactivated !!!
		TPF_Validate_Simulation_All()
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_KR) Then
			frmTPF_Optim_Kr.Validate_Renamed()
		End If
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) Then
			frmTPF_Optim_Pc.Validate_Renamed()
		End If
		perm = Indice
		' Runs to 3 because the second Kr curve has its own point list, although its table lives
		' in form 2, so only forms 1 and 2 are validated.
		For Indice = 1 To 3
			If Navigation.Table_OptimInterpol_Visible(Indice) Then
				If Indice = 1 Or Indice = 2 Then
					frmVAR_Interpol_Optim(Indice).Validate_Renamed()
				End If
				If Navigation.Flag_OptimStop Then GoTo FinBoucle
				' More than 10 points on a curve stops the run and clears that curve's point
				' count; the Ref_Table codes below leave room for at most 10 points per curve.
				If VAR_OptimPoints(Indice).NbPoints > 10 Then
					Message = "Too many points to optimize." & ControlChars.CrLf & "Maximum is 10 points per variable."
					MsgBox(Message)
					VAR_OptimPoints(Indice).NbPoints = 0
					' Indice is put back before the jump because the code after FinBoucle does not
					' restore it.
					Indice = perm
					GoTo FinBoucle
				End If
			End If
		Next Indice
		Indice = perm
		' Slot 2 is pushed into the simulation, the result is taken into slot 3 and shown as final
		' values, every form is refreshed, and Optim_Verif then sets Conv.
		TPF_Optim.Memory_Index = 2
		Memory_to_Simul(Conv) 'Obtains the values for the boundaries
		TPF_Optim.Memory_Index = 3
		Simul_to_Memory() 'displays the values
		Memory_to_Final() 'Saves the changes
		Actualise_All_Forms() 'Actualizes all forms
		Optim_Verif(Conv) 'Verification of the parameters
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		If Conv = False Then Exit Sub

		With TPF_Optim
		'=====================================================================================
		'		Objective function theoritical values verification
		'=====================================================================================
			j = 0
			For i = 0 To TPF_Simul.Optim_Data_Dim
				If .Fit_Data(i) Then
					If .Weight_Data(i) < 1.0E-10 Then
						MsgBox("error : the weight of some data is too small")
						GoTo FinBoucle
					End If
					j += 1
				End If
			Next i
			If .Fit_RefSaturationProfils Then
				If .Weight_RefSaturationProfils < 1.0E-10 Then
					MsgBox("error : the weight for RefSaturationProfils volume is too small")
					GoTo FinBoucle
				End If
				j += 1
			End If
			If .Fit_NonRefSaturationProfils Then
				If .Weight_NonRefSaturationProfils < 1.0E-10 Then
					MsgBox("error : the weight for NonRefSaturationProfils volume is too small")
					GoTo FinBoucle
				End If
				j += 1
			End If
			If .Fit_RefPressureProfils Then
				If .Weight_RefPressureProfils < 1.0E-10 Then
					MsgBox("error : the weight for RefPressureProfils volume is too small")
					GoTo FinBoucle
				End If
				j += 1
			End If
			If .Fit_NonRefPressureProfils Then
				If .Weight_NonRefPressureProfils < 1.0E-10 Then
					MsgBox("error : the weight for NonRefPressureProfils volume is too small")
					GoTo FinBoucle
				End If
				j += 1
			End If
			If j = 0 Then
				MsgBox("error : you must select a variable to calculate the objective function")
				GoTo FinBoucle
			End If
			' Either call can cancel the run through Conv.
			Optim_CalculTemps_Fit(Conv)
			If Not Conv Then Exit Sub
			Verif_Simul(Conv)
			If Not Conv Then GoTo FinBoucle
			'initialisation of parameters to be fitted
			ReDim .Ref_Table(1)
			.Fit_Nb_HM = 0
			'verification of saturation end points
			'SatMin
			If .SatMin_Fit = True Then
				' Example: SatMax fitted, Ref_KrMax fitted and the reference power exponent fitted
				' give Ref_Table entries 2, 3, 5 and Fit_Nb_HM = 3.
				.Fit_Nb_HM += 1
				ReDim Preserve .Ref_Table(.Fit_Nb_HM)
				.Ref_Table(.Fit_Nb_HM) = 1
			End If
			'SatMax
			If .SatMax_Fit = True Then
				.Fit_Nb_HM += 1
				ReDim Preserve .Ref_Table(.Fit_Nb_HM)
				.Ref_Table(.Fit_Nb_HM) = 2
			End If
			'========================================================================
			'Kr
			'========================================================================
			If VAR_InfoProperties(2).Analytical_Type = "LET" Then VAR_InfoProperties(2).Analytical_Type = "Kr LET"
			' The Kr maxima apply only to analytical curves; the "LET" branch below is reached
			' only in its normalized "Kr LET" form.
			Select Case VAR_InfoProperties(2).Analytical_Type
				Case "power", "modified Power", "Kr LET"
					If .Ref_KrMax_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 3
					End If
					If .NonRef_KrMax_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 4
					End If
			End Select
			Select Case VAR_InfoProperties(2).Analytical_Type
				Case "power"
					If .Ref_Power_Alpha_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 5
					End If
					If .NonRef_Power_Alpha_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 6
					End If
				Case "modified Power"
					If .Ref_ModPower_Alpha_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 7
					End If
					If .Ref_ModPower_H_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 8
					End If
					If .Ref_ModPower_V_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 9
					End If
					If .NonRef_ModPower_Alpha_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 10
					End If
					If .NonRef_ModPower_H_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 11
					End If
					If .NonRef_ModPower_V_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 12
					End If
				Case "LET", "Kr LET"
					If .Ref_LET_L_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 7
					End If
					If .Ref_LET_E_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 8
					End If
					If .Ref_LET_T_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 9
					End If
					If .NonRef_LET_L_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 10
					End If
					If .NonRef_LET_E_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 11
					End If
					If .NonRef_LET_T_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 12
					End If
				Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
					' A non-zero point count counts as True; reference points get codes 13
					' onwards, e.g. 3 points give 13, 14 and 15.
					If VAR_OptimPoints(2).NbPoints Then
						j = 12
						For k = 1 To VAR_OptimPoints(2).NbPoints
							.Fit_Nb_HM += 1
							ReDim Preserve .Ref_Table(.Fit_Nb_HM)
							.Ref_Table(.Fit_Nb_HM) = j + k
						Next k
					End If
					If VAR_OptimPoints(3).NbPoints <> 0 Then
						j = 22
						For k = 1 To VAR_OptimPoints(3).NbPoints
							.Fit_Nb_HM += 1
							ReDim Preserve .Ref_Table(.Fit_Nb_HM)
							.Ref_Table(.Fit_Nb_HM) = j + k
						Next k
					End If
			End Select
			'========================================================================
			'Capillary pressure parameters
			'========================================================================
			Select Case VAR_InfoProperties(1).Analytical_Type
				' log(X^beta) uses codes 33 to 36 and Pc LET uses 61 to 69.
				Case "log(X^beta)"
					If .Pc_LogBeta_Po_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 33
					End If
					If .Pc_LogBeta_Pt_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 34
					End If
					If .Pc_LogBeta_Beta_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 35
					End If
					If .Pc_LogBeta_So_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 36
					End If
				Case "Pc LET"
					If .PcLET_Pmax_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 61
					End If
					If .PcLET_Pt_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 62
					End If
					If .PcLET_Pmin_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 63
					End If
					If .PcLET_Forced_L_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 64
					End If
					If .PcLET_Forced_E_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 65
					End If
					If .PcLET_Forced_T_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 66
					End If
					If .PcLET_Spontaneous_L_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 67
					End If
					If .PcLET_Spontaneous_E_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 68
					End If
					If .PcLET_Spontaneous_T_Fit Then
						.Fit_Nb_HM += 1
						ReDim Preserve .Ref_Table(.Fit_Nb_HM)
						.Ref_Table(.Fit_Nb_HM) = 69
					End If
				Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
					' Pc points start after code 36, e.g. 2 points give 37 and 38.
					If VAR_OptimPoints(1).NbPoints Then
						'=====================================================================================
						' For Pc interpolated by points, the index is starting from 37
						'=====================================================================================
						j = 36
						For k = 1 To VAR_OptimPoints(1).NbPoints
							.Fit_Nb_HM += 1
							ReDim Preserve .Ref_Table(.Fit_Nb_HM)
							.Ref_Table(.Fit_Nb_HM) = j + k
						Next k
					End If
			End Select
			' At least one parameter must be fitted; otherwise the bounds check and the solver are
			' skipped.
			If .Fit_Nb_HM = 0 Then
				MsgBox("no parameter selected for history matching")
				GoTo FinBoucle
			Else
				Optim_Bounds_Verif(Conv) 'verifactions with parameters bounds
				If Conv = False Then GoTo FinBoucle
			End If
		End With
		'=====================================================================================
		'    History matching optimization
		'=====================================================================================
		Optim_Simul_Direct(Conv)

		' A failed direct simulation, a stop request or a failed solver all leave through
		' FinBoucle, which only restores the cursor.
		If Not Conv Then
			MsgBox("error: direct simulation for reference")
			GoTo FinBoucle
		Else
			If Navigation.Flag_OptimStop Then GoTo FinBoucle
			' "NCONF" selects Boucle_Optimisation; any other solver name selects
			' Boucle_Optimisation_BCNLS.
			Select Case TPF_Optim.Solver
				Case "NCONF"
					Boucle_Optimisation(Conv)
				Case Else
					Boucle_Optimisation_BCNLS(Conv)
			End Select
			If Not Conv Then GoTo FinBoucle
		End If
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Exit Sub
FinBoucle:
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub
	''' <summary>
	''' Runs the same checks as Run_Fit, then one direct simulation with the current values, and
	''' reports the objective without fitting anything. Point counts over 10 are cleared without a
	''' message.
	''' </summary>
	Private Sub Run_NoFit()
		Dim Conv As Boolean
		Dim perm As Integer
		Dim j As Integer
		Dim v As Double
		Dim Taux As Double

		'========================================================================================================
		'					Checking procedures
		'========================================================================================================
		Navigation.Flag_Optim = True
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		Validate_Renamed()
		TPF_Validate_Simulation_All()
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_KR) Then
			frmTPF_Optim_Kr.Validate_Renamed()
		End If
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) Then
			frmTPF_Optim_Pc.Validate_Renamed()
		End If
		perm = Indice
		' Only tables 1 and 2 are visited here; the second Kr curve shares form 2.
		For Indice = 1 To 2
			If Navigation.Table_OptimInterpol_Visible(Indice) Then
				frmVAR_Interpol_Optim(Indice).Validate_Renamed()
				If Navigation.Flag_OptimStop Then GoTo FinBoucle
				'clear the number of optimization points if they go beyond 10 per curve
				If VAR_OptimPoints(Indice).NbPoints > 10 Then
					VAR_OptimPoints(Indice).NbPoints = 0
				End If
			End If
		Next Indice
		Indice = perm
		' Unlike Run_Fit, a failure of Memory_to_Simul stops the run here.
		TPF_Optim.Memory_Index = 2
		Memory_to_Simul(Conv)
		If Conv = False Then Exit Sub
		TPF_Optim.Memory_Index = 3
		Simul_to_Memory()
		Memory_to_Final()
		Actualise_All_Forms()
		Optim_Verif(Conv)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		If Conv = False Then Exit Sub
		' The acquired result count and the step counter are reset before the first graph redraw
		' so that the plots start empty.
		TPF_Simul.Result_NbPoints_Acquis = 0
		GEN_Optim_Function.NbSteps = 0

		'Affichage previsionnel
		Actualise_Graphs()

		Optim_CalculTemps_Fit(Conv)
		If Conv = False Then Exit Sub

		'resolution of the direct problem : flow simulation for given values of the boundaries only
		Optim_Simul_Direct(Conv)
		If Conv = False Then Exit Sub
		Actualise_Graphs()

		' The error is scaled by 1 for NCONF and by 2 for any other solver, e.g. a cost of 0.3
		' shows as 0.6 with the BCNLS solver; each data term gets the same factor.
		Select Case TPF_Optim.Solver
			Case "NCONF" : v = 1
			Case Else : v = 2
		End Select
		' Optim_Calcul_Fonction_Cout returns the total in Taux; the per-data errors are read
		' afterwards from Error_Data_SI.
		Optim_Calcul_Fonction_Cout(Taux)
		With TPF_Optim
			For j = 0 To TPF_Simul.Optim_Data_Dim
				.Error_Data_SI(j) = v * .Error_Data_SI(j)
			Next j
			.Error_Total_SI = v * Taux
			If Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) Then Actualise_Frames()
			If Navigation.Feuille_Visible(FORM_TPF_OPTIM_OBJECTIVE) Then frmTPF_Optim_Objective.Actualise_Frames()
		End With
FinBoucle:
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

	End Sub
	''' <summary>
	''' Ends the session: clears Flag_Optim, closes the companion forms and open interpolation
	''' tables, then calls Memory_to_Simul_Exit and TPF_Moteur. Both callers set TPF_Optim.ExitType
	''' before calling it.
	''' </summary>
	Private Sub Sortie_Optim()
		Navigation.Flag_Optim = False
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_KR) Then frmTPF_Optim_Kr.Close()
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) Then frmTPF_Optim_Pc.Close()
		If Navigation.Feuille_Visible(FORM_TPF_OPTIM_OBJECTIVE) Then frmTPF_Optim_Objective.Close()
		Dim j As Integer
		j = Indice
		' One Feuille_Visible flag covers both tables and is cleared whenever either one is
		' closed.
		For Indice = 1 To 2
			If Navigation.Table_OptimInterpol_Visible(Indice) Then
				Navigation.Feuille_Visible(FORM_TPF_INTERPOL_OPTIM) = False
				frmVAR_Interpol_Optim(Indice).Close()
				Flag_Optim_Interpol(Indice) = False
			End If
		Next Indice
		Indice = j

		' Runs after every companion form is closed.
		Memory_to_Simul_Exit()
		TPF_Moteur()

	End Sub
	''' <summary>
	''' Reads the unit, both initial saturations and both bound pairs, multiplying by the unit
	''' factor. Saturations must lie in [0, 1] with the maximum above the minimum; valid values are
	''' stored, bounds adjusted, the form redrawn, slot 2 written and pushed into the simulation,
	''' and on success the Pc and Kr graphs and dependent forms are refreshed.
	''' </summary>
	Public Sub Validate_Renamed()
		Dim i As Integer
		Dim Unit As Double
		Dim Sat1 As Double
		Dim Sat2 As Double
		Dim succes As Boolean
		Dim chgmt As Boolean = False

		' With On Error Resume Next a non-numeric box makes CDbl fail and its assignment is
		' skipped, so Sat1 or Sat2 stays 0 and a bound keeps its previous value.
		On Error Resume Next
		Navigation.Modif = True
		With TPF_Optim
			' The bounds are stored before the saturation checks, so they are kept even when the
			' saturations are rejected.
			.Sat_U = cboSat_U.Text
			Unit = Factor_Unit("saturation", .Sat_U)
			Sat1 = Unit * CDbl(Me.txtSatMin_Initial.Text)
			Sat2 = Unit * CDbl(Me.txtSatMax_initial.Text)
			For i = 0 To 1
				.Low_Customized(i + 1) = Unit * CDbl(TextLowValue(i).Text)
				.Up_Customized(i + 1) = Unit * CDbl(TextUpValue(i).Text)
			Next i
			If Sat1 < 0 Or Sat2 < 0 Then
				MsgBox("error : saturation must be positive")
				Exit Sub
			End If
			If Sat1 > 1 Or Sat2 > 1 Then
				MsgBox("error : saturation must be <1")
				Exit Sub
			End If

			' Equal or reversed values are refused, e.g. 0.3 and 0.3 give 0 < 1e-10; the 1e-10
			' margin also rejects values that differ only by rounding.
			If (Sat2 - Sat1) < 1.0E-10 Then
				MsgBox("error : lower saturation must be lower than larger saturation")
			Else
				' The new end points go both to the optimization structure and to the simulation's
				' TwoPhaseFlow values.
				.SatMin_Initial_SI = Sat1
				.SatMax_Initial_SI = Sat2
				TwoPhaseFlow.SatMin_SI = Sat1
				TwoPhaseFlow.SatMax_SI = Sat2

				' Bounds follow the initial values only until the user has seen them in the wide
				' layout.
				If Not Flag_Bounds_Have_Been_Displayed Then
					Verif_Sat_Bounds()
				End If
				Actualise_Format()
				Actualise_Frames()
				' Slot 2 is written from the form and then pushed into the simulation;
				' Memory_to_Simul reports in succes whether that worked.
				.Memory_Index = 2
				Initial_To_Memory()
				.Memory_Index = 2
				Memory_to_Simul(succes)
				If Not succes Then
					GoTo FinValidate
				Else
					' Graph 4 holds both Kr curves and graph 1 the Pc curve; Indice is left at 1
					' afterwards.
					Indice = 4
					If VAR_DisplayGraph_XY(Indice).Visible Then 'Rel Perm ref et non-ref.
						TPF_Lance_Graph_XY()
					End If
					Indice = 1
					If VAR_DisplayGraph_XY(Indice).Visible Then 'Pc
						TPF_Lance_Graph_XY()
					End If
					If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then 'if thermal is on
						frmTPF_Simulation.Actualise_Frames()
					End If
					If Navigation.Table_OptimInterpol_Visible(1) Then
						frmVAR_Interpol_Optim(1).Actualise_Frames()
					End If
					If Navigation.Table_OptimInterpol_Visible(2) Then
						frmVAR_Interpol_Optim(2).Actualise_Frames()
					End If
				End If
			End If
		End With

FinValidate:

	End Sub
	''' <summary>
	''' For each fitted end point, moves a bound that excludes the initial value: a too high lower
	''' bound goes to half the value and a too low upper bound to 1.5 times it, the SatMax upper
	''' bound being capped at 1. Example: SatMax 0.8 with an upper bound of 0.7 gives 1.2, capped to
	''' 1; SatMin 0.2 with a lower bound of 0.3 gives 0.1.
	''' </summary>
	Private Sub Verif_Sat_Bounds(Optional ByRef chgmt As Boolean = False)
		chgmt = False
		With TPF_Optim
			' In a single-line If both statements after Then depend on the condition, so chgmt is
			' set only when a bound actually moves; Validate_Renamed ignores chgmt.
			If .SatMin_Fit Then
				If .Low_Customized(1) > .SatMin_Initial_SI Then .Low_Customized(1) = 0.5 * .SatMin_Initial_SI : chgmt = True
				If .Up_Customized(1) < .SatMin_Initial_SI Then .Up_Customized(1) = 1.5 * .SatMin_Initial_SI : chgmt = True

			End If
			If .SatMax_Fit Then
				If .Low_Customized(2) > .SatMax_Initial_SI Then .Low_Customized(2) = 0.5 * .SatMax_Initial_SI : chgmt = True
				' Written as a block so that the cap to 1 applies only after the upper bound has
				' been raised.
				If .Up_Customized(2) < .SatMax_Initial_SI Then
					.Up_Customized(2) = 1.5 * .SatMax_Initial_SI
					If .Up_Customized(2) > 1 Then .Up_Customized(2) = 1
					chgmt = True
				End If
			End If
		End With
	End Sub
#End Region
End Class
