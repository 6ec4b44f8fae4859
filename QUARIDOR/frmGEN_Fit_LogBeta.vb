' Edits one log-beta curve-fit record, VAR_LogBetaFit(frmIndex), with three threshold modes
' ("threshold_Smax", "threshold_Smin", "nothreshold"). Values move between SI and display units
' through the unit factor and shift of VAR_InfoGraph_EditPoints. Validate_Renamed reads every text
' box into the record, then calls Actualise_Format and Actualise_Frames to redraw the form from
' it. Calculate runs Validate_Renamed, sets parameter bounds in Pre_Fit_LogBeta, then calls
' Select_Moteur. Accept copies the fitted values into the initial ones, and closing the form
' copies the initial values back into the current ones. All handlers share the global Indice and
' the Navigation flags, and Flag_ActualiseFrames stops programmatic control changes from
' re-entering the handlers.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math
''' <summary>
''' Every handler works only while the global Indice equals the frmIndex captured at load, so
''' several instances can each edit their own record.
''' </summary>
Friend Class frmGEN_Fit_LogBeta
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Index into the global VAR_ arrays of the record this form edits, copied from Indice in the
	''' Load handler.
	''' </summary>
	Private frmIndex As Integer
	''' <summary>
	''' Set by Actualise_Frames when it had to estimate starting values from the data. While it
	''' stays True, closing the form replaces the initial values with the program defaults;
	''' cmdAccept clears it.
	''' </summary>
	Private Flag_Valeurs_Defaut As Boolean
	
	''' <summary>
	''' Snapshot of the record taken at load, which cmdReset_Click reads back field by field.
	''' </summary>
	Private LogBeta_Reset As GEN_Definitions.LogBetaFit_Def
	
	''' <summary>
	''' Weighting radio buttons, indexed by the record's Weight value: Actualise_Frames checks
	''' OptionWeigth(Weight), and Validate_Renamed reads the choice back from indexes 0 and 1.
	''' </summary>
	Public OptionWeigth() As System.Windows.Forms.RadioButton
	
	''' <summary>
	''' Puts the program-wide default starting values into the record's initial fields, then redraws
	''' the form from the record.
	''' </summary>
	Sub cmddefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmddefault.Click
		
		
		' Only the *_Initial_SI fields and So_Adim change here; the current values are left alone
		' until Validate, Accept or closing copies them.
		With VAR_LogBetaFit(frmIndex)
			.PoSmax_Initial_SI = GEN_LogbetaFit_Default.PoSmax_SI
			.PoSmin_Initial_SI = GEN_LogbetaFit_Default.PoSmin_SI
			.Po_Initial_SI = GEN_LogbetaFit_Default.Po_SI 
			.Pt_Initial_SI = GEN_LogbetaFit_Default.Pt_SI 
			.beta_Initial_SI = GEN_LogbetaFit_Default.beta_SI 
			.So_Initial_SI = GEN_LogbetaFit_Default.So_SI 
			.So_Adim = GEN_LogbetaFit_Default.So_Adim 
            .Smin_Initial_SI = GEN_LogbetaFit_Default.Smin_SI
            .Smax_Initial_SI = GEN_LogbetaFit_Default.Smax_SI
        End With
        ' Keeps the x range in VAR_InfoProperties in step with the record after the values change.
        VAR_InfoProperties(frmIndex).LowerX_Values_SI = VAR_LogBetaFit(frmIndex).Smin_SI
        VAR_InfoProperties(frmIndex).LargerX_Values_SI = VAR_LogBetaFit(frmIndex).Smax_SI

		Actualise_Frames
		
	End Sub
	
	''' <summary>
	''' Restores the initial values saved in LogBeta_Reset when the form loaded, then redraws the
	''' form.
	''' </summary>
	Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
		
		
		With VAR_LogBetaFit(frmIndex)
			.PoSmax_Initial_SI = LogBeta_Reset.PoSmax_SI
			.PoSmin_Initial_SI = LogBeta_Reset.PoSmin_SI
			.Po_Initial_SI = LogBeta_Reset.Po_SI 
			.Pt_Initial_SI = LogBeta_Reset.Pt_SI 
			.beta_Initial_SI = LogBeta_Reset.beta_SI 
			.So_Initial_SI = LogBeta_Reset.So_SI 
			.So_Adim = LogBeta_Reset.So_Adim 
			.Smin_Initial_SI = LogBeta_Reset.Smin_SI 
			.Smax_Initial_SI = LogBeta_Reset.Smax_SI 
		End With
		VAR_InfoProperties(frmIndex).LowerX_Values_SI = VAR_LogBetaFit(frmIndex).Smin_SI
		VAR_InfoProperties(frmIndex).LargerX_Values_SI = VAR_LogBetaFit(frmIndex).Smax_SI
		
		Actualise_Frames
		
	End Sub
	
	''' <summary>
	''' Re-checks the threshold radio button that matches the stored mode each time the form is
	''' activated. Flag_ActualiseFrames is held True so the CheckedChanged handlers return at once
	''' instead of calling Validate_Renamed.
	''' </summary>
	Private Sub frmGEN_Fit_LogBeta_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		
		Navigation.Flag_ActualiseFrames = TRUE
		' A Threshold string that matches none of the three cases leaves the radio buttons as they
		' are.
		Select Case VAR_LogBetaFit(frmIndex).Threshold
			Case "threshold_Smax"
				With optionLogBeta_Threshold_SMax
					.Checked = TRUE
				End With
			Case "threshold_Smin"
				With optionLogBeta_Threshold_SMin
					.Checked = TRUE
				End With
			Case "nothreshold"
				With optionLogBeta_NoThreshold
					.Checked = TRUE
				End With
		End Select
		Navigation.Flag_ActualiseFrames = FALSE
	End Sub
	
	''' <summary>
	''' Records the key being held and its modifiers in Navigation so other code can read them;
	''' KeyUp clears both.
	''' </summary>
	Private Sub frmGEN_Fit_LogBeta_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData holds the Shift, Control and Alt bits at &H10000, &H20000 and &H40000, so
		' integer division by &H10000 moves them to 1, 2 and 4. For example, Ctrl+Shift+A gives
		' &H30041 \ &H10000 = 3.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		
		Navigation.Flag_KeyCode = KeyCode
        ' And 7 keeps only those three modifier bits.
        Navigation.Flag_KeyShift = Shift And 7
		
	End Sub
	
	Private Sub frmGEN_Fit_LogBeta_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
		
	End Sub
	
	''' <summary>
	''' Sets up the form before it is shown: binds frmIndex, builds the weight button array,
	''' restores the saved position, colours the controls and snapshots the record for Reset.
	''' </summary>
	Private Sub frmGEN_Fit_LogBeta_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		'compute left and top of this Form
		Dim c As System.Windows.Forms.Control
		Dim ctl As Control
		Dim ctlArray() As Object
		' KeyPreview lets the form-level KeyDown and KeyUp handlers see keys pressed in any child
		' control.
		Me.KeyPreview = True 
		
		' frmIndex must be taken here, because Indice is global and will later change to point at
		' other records.
		frmIndex = Indice
		
		' Fills OptionWeigth with the controls that InitArray returns for the "_OptionWeigth_"
		' name pattern, so the weight buttons can be reached by index.
		ctlArray = InitArray(Me, "_OptionWeigth_", Nothing)
		ReDim OptionWeigth(ctlArray.Length - 1)
		Array.Copy(ctlArray, OptionWeigth, OptionWeigth.Length)
		
    ' The position saved by the FormClosed handler is read back, with 140 and 20 used when nothing
    ' is stored yet.
    Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CapPressureLeft", CStr(140))))
    Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CapPressureTop", CStr(20))))

		
		' change size of this form because it doesn't include the tooltip format
		' of its CheckAll button
		Me.Width = 424
		Me.Height = 522
		' Puts the form back near the top or left edge when its corner lies too far toward the
		' main window's bottom or right edge, so a stale saved position does not hide it.
		If (Me.Top + 166) > GEN_Info.Main_Height Then Me.Top = 20
		If (Me.Left + 66) > GEN_Info.Main_Width Then Me.Left = 66
		
		BackColor = Color_EditFit
		
		' Sets the form colour on top-level radio buttons, check boxes and containers, and on the
		' check boxes and radio buttons one level inside a Panel or GroupBox. Any text box whose
		' name contains "Final" gets the read-only colour.
		For	Each ctl In Me.Controls 
			If TypeOf ctl Is RadioButton Or TypeOf ctl Is CheckBox Then 
				ctl.BackColor = Color_EditFit
			End If
			If TypeOf ctl Is TextBox Then 
				If InStr(ctl.Name, "Final", CompareMethod.Text) Then 
					ctl.BackColor = Color_Read_Only
				End If
			End If
			If TypeOf ctl Is Panel Or TypeOf ctl Is GroupBox Then 
				ctl.BackColor = Color_EditFit
				For Each c In ctl.Controls 
					If TypeOf c Is CheckBox Or TypeOf c Is RadioButton Then 
						c.BackColor = Color_EditFit
					End If
				Next c
			End If
		Next ctl
		
		cmdCalculate.BackColor = Color_Calculate
		cmdAccept.BackColor = Color_Accept
		' Pt and Po share one horizontal position; Actualise_Frames decides which frames are
		' visible for the current mode.
		FrameLogBeta_Pt.Left = FrameLogBeta_Po.Left
		
		txtLogBeta_Smin_Final.BackColor = Color_Read_Only
		txtLogBeta_Smax_Final.BackColor = Color_Read_Only 
		txtLogBeta_Po_Final.BackColor = Color_Read_Only 
		txtLogBeta_beta_Final.BackColor = Color_Read_Only 
		txtLogBeta_So_Final.BackColor = Color_Read_Only 
		txtLogBeta_Pt_Final.BackColor = Color_Read_Only 
		
		' Taken after frmIndex is set; Indice and frmIndex are equal at this point.
		LogBeta_Reset = VAR_LogBetaFit(Indice)
		
		'management of forms list
		Navigation.Feuille_Visible(FORM_GEN_FIT_LOGBETA) = True 
		
	End Sub
	
	''' <summary>
	''' Saves the window position, commits the initial values into the current ones, and hides the
	''' edit-points graph when the edit-points table is no longer open.
	''' </summary>
	Private Sub frmGEN_Fit_LogBeta_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		'for last value
		Dim i As Integer
		
		' The position is saved only in the normal window state, so a minimised or maximised
		' window does not overwrite the last normal position.
		If Not Me.WindowState = System.Windows.Forms.FormWindowState.Minimized And Not Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then 
			SaveSetting(My.Application.Info.Title, "Settings_v8", "CapPressureLeft", CStr(Me.Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "CapPressureTop", CStr(Me.Top))
		End If
		
		With VAR_LogBetaFit(frmIndex)
			' When the defaults were only estimated and never accepted, the mode's Po value, Pt
			' and the x range go back to the program defaults before the commit below.
			If Flag_Valeurs_Defaut Then
				Select Case .Threshold
					Case "threshold_Smax"
						.PoSmax_Initial_SI = GEN_LogbetaFit_Default.PoSmax_SI
					Case "threshold_Smin"
						.PoSmin_Initial_SI = GEN_LogbetaFit_Default.PoSmin_SI
					Case "nothreshold"
						.Po_Initial_SI = GEN_LogbetaFit_Default.Po_SI
						.beta_Initial_SI = GEN_LogbetaFit_Default.beta_SI
						.So_Initial_SI = GEN_LogbetaFit_Default.So_SI
						.So_Adim = GEN_LogbetaFit_Default.So_Adim
				End Select
				.Pt_Initial_SI = GEN_LogbetaFit_Default.Pt_SI
                .Smin_Initial_SI = GEN_LogbetaFit_Default.Smin_SI
                .Smax_Initial_SI = GEN_LogbetaFit_Default.Smax_SI
                VAR_InfoProperties(frmIndex).LowerX_Values_SI = VAR_LogBetaFit(frmIndex).Smin_SI
                VAR_InfoProperties(frmIndex).LargerX_Values_SI = VAR_LogBetaFit(frmIndex).Smax_SI
            End If

            ' Copies the initial values into the current ones, so fitted values that were not
            ' taken with Accept are dropped when the form closes.
            Select Case .Threshold
                Case "threshold_Smax"
                    .PoSmax_SI = .PoSmax_Initial_SI 'SAME AS SLOPE OF ASYMPTOTES
                Case "threshold_Smin"
                    .PoSmin_SI = .PoSmin_Initial_SI 'SAME AS SLOPE OF ASYMPTOTES
                Case "nothreshold"
                    .Po_SI = .Po_Initial_SI
                    .beta_SI = .beta_Initial_SI
                    .So_SI = .So_Initial_SI
                    .So_Adim = GEN_Calcul_XAdim(.So_Initial_SI) 'Adimensionnal So_SI
            End Select
            .Pt_SI = .Pt_Initial_SI
            .Smin_SI = .Smin_Initial_SI
            .Smax_SI = .Smax_Initial_SI
        End With

		'management of forms list
		Navigation.Feuille_Visible(FORM_GEN_FIT_LOGBETA) = False 
		
		' if edit points table is closed , close the linked graphs
		If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = FALSE Then 
			' GEN_Efface_GraphEditPoints runs while Indice is -1, and the previous index is
			' restored straight after the call.
			If VAR_DisplayGraph_EditPoints(Indice).Visible = True Then 
				VAR_DisplayGraph_EditPoints(Indice).Visible = False 
				i = Indice 
				Indice = - 1 
				GEN_Gestion_Graphs.GEN_Efface_GraphEditPoints
				Indice = i 
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Copies the "check all" state onto all six fit check boxes. Holding Flag_ActualiseFrames True
	''' stops each box's handler from recounting through Actualise_Check_Box. The Smax, Smin and So
	''' handlers do not test the flag themselves, but Actualise_Check_Box returns early while it is
	''' set.
	''' </summary>
	Private Sub CheckAll_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAll.CheckStateChanged
		
		If Navigation.Flag_Initialization Then Exit Sub
		
		' When Actualise_Check_Box or Actualise_Frames changes CheckAll programmatically, the flag
		' is already True, so nothing is propagated.
		If Not Navigation.Flag_ActualiseFrames Then 
			Navigation.Flag_ActualiseFrames = TRUE
			CheckLogBeta_Beta_Fit.CheckState = CheckAll.CheckState
			CheckLogBeta_Po_Fit.CheckState = CheckAll.CheckState 
			CheckLogBeta_Pt_Fit.CheckState = CheckAll.CheckState 
			CheckLogBeta_Smax_Fit.CheckState = CheckAll.CheckState 
			CheckLogBeta_Smin_Fit.CheckState = CheckAll.CheckState 
			CheckLogBeta_So_Fit.CheckState = CheckAll.CheckState 
			Navigation.Flag_ActualiseFrames = FALSE
		End If
		
	End Sub
	
	''' <summary>
	''' A user change to one fit box recounts the boxes so that CheckAll shows whether every box
	''' relevant to the mode is checked.
	''' </summary>
	Private Sub CheckLogBeta_Beta_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLogBeta_Beta_Fit.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Actualise_Check_Box
		
	End Sub
	
	Private Sub CheckLogBeta_Po_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLogBeta_Po_Fit.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Actualise_Check_Box
		
	End Sub
	
	Private Sub CheckLogBeta_Pt_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLogBeta_Pt_Fit.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Actualise_Check_Box
		
	End Sub
	
	Private Sub CheckLogBeta_Smax_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLogBeta_Smax_Fit.CheckStateChanged
		If Navigation.Flag_Initialization Then Exit Sub
		Actualise_Check_Box
		
	End Sub
	
	Private Sub CheckLogBeta_Smin_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLogBeta_Smin_Fit.CheckStateChanged
		If Navigation.Flag_Initialization Then Exit Sub
		Actualise_Check_Box
		
	End Sub
	
	Private Sub CheckLogBeta_So_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLogBeta_So_Fit.CheckStateChanged
		If Navigation.Flag_Initialization Then Exit Sub
		Actualise_Check_Box
		
	End Sub
	
	''' <summary>
	''' Adopts the fitted values as the new starting values for the active mode. Only the Po variant
	''' of that mode is copied; Pt, beta, So and the x range are copied in every mode.
	''' </summary>
	Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		With VAR_LogBetaFit(frmIndex)
			Select Case .Threshold
				Case "threshold_Smax"
					.PoSmax_Initial_SI = .PoSmax_SI 'SAME AS SLOPE OF ASYMPTOTES
				Case "threshold_Smin"
					.PoSmin_Initial_SI = .PoSmin_SI 'SAME AS SLOPE OF ASYMPTOTES
				Case "nothreshold"
					.Po_Initial_SI = .Po_SI
			End Select
			.Pt_Initial_SI = .Pt_SI 
			.beta_Initial_SI = .beta_SI 
			.So_Initial_SI = .So_SI
			.Smin_Initial_SI = .Smin_SI
			.Smax_Initial_SI = .Smax_SI
		End With
		VAR_InfoProperties(frmIndex).LowerX_Values_SI = VAR_LogBetaFit(frmIndex).Smin_SI
		VAR_InfoProperties(frmIndex).LargerX_Values_SI = VAR_LogBetaFit(frmIndex).Smax_SI
		
		' So_Adim is recomputed from the new So so the dimensionless value matches it.
		VAR_LogBetaFit(frmIndex).So_Adim = GEN_Calcul_XAdim(VAR_LogBetaFit(frmIndex).So_SI) 'Adimensionnal So_SI
		
		Actualise_Frames
		' Once values are accepted, closing the form must not replace them with the estimated
		' defaults.
		Flag_Valeurs_Defaut = FALSE 
		
	End Sub
	
	''' <summary>
	''' The fit runs only after the boxes are read into the record and Pre_Fit_LogBeta has set
	''' bounds and accepted the starting values; on failure Pre_Fit_LogBeta has already shown its
	''' message.
	''' </summary>
	Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
		Dim success As Boolean
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		Validate_Renamed
		Pre_Fit_LogBeta(success)
		If Not success Then Exit Sub
		
		'fitting
		Navigation.Fit_Asked = TRUE 
		' Navigation.Fit_Asked is True only for the duration of the Select_Moteur call.
		Select_Moteur
		Navigation.Fit_Asked = FALSE 
		
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed
	End Sub
	
	''' <summary>
	''' A radio button switch raises CheckedChanged on both the old and the new button; only the
	''' newly checked one triggers validation, so the mode is stored once.
	''' </summary>
	Private Sub optionLogBeta_noThreshold_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLogBeta_NoThreshold.CheckedChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		' eventSender is late-bound here (Option Strict Off), so .Checked is resolved at run time
		' on the RadioButton.
		If eventSender.Checked Then Validate_Renamed
		
	End Sub
	
	Private Sub optionLogBeta_Threshold_smax_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLogBeta_Threshold_SMax.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then Validate_Renamed

    End Sub

	Private Sub optionLogBeta_Threshold_smin_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLogBeta_Threshold_SMin.CheckedChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then Validate_Renamed

    End Sub

	''' <summary>
	''' Leaving any value box reads all the boxes back into the record through Validate_Renamed,
	''' except while Actualise_Frames is filling the boxes.
	''' </summary>
	Private Sub txtLogBeta_beta_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_beta_Final.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed
	End Sub
	
	Private Sub txtLogBeta_Beta_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_beta_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		
		Validate_Renamed
	End Sub
	
	Private Sub txtLogBeta_Po_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_Po_Final.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		
		Validate_Renamed
	End Sub
	
	Private Sub txtLogBeta_Po_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_Po_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		
		Validate_Renamed
	End Sub
	
	Private Sub txtLogBeta_Pt_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_Pt_Final.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		
		Validate_Renamed
	End Sub
	
	Private Sub txtLogBeta_Pt_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_Pt_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		
		Validate_Renamed
	End Sub
	
	''' <summary>
	''' Selects the whole content of the box that received focus so typing replaces it; focus is set
	''' back on the same control afterwards.
	''' </summary>
	Private Sub txtLogBeta_Smin_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_Smin_Initial.Enter
		Dim Control As System.Windows.Forms.Control
		
		'select all text in a box
		With txtLogBeta_Smin_Initial
			Control = Me.ActiveControl
			SelectAllText(Control)
			Me.ActiveControl = Control
		End With
		
	End Sub
	
	Private Sub txtLogBeta_Smax_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_Smax_Initial.Enter
		Dim Control As System.Windows.Forms.Control
		
		'select all text in a box
		With txtLogBeta_Smax_Initial
			Control = Me.ActiveControl
			SelectAllText(Control)
			Me.ActiveControl = Control
		End With
		
	End Sub
	
	Private Sub txtLogBeta_Po_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_Po_Initial.Enter
		Dim Control As System.Windows.Forms.Control
		
		'select all text in a box
		With txtLogBeta_Po_Initial
			Control = Me.ActiveControl
			SelectAllText(Control)
			Me.ActiveControl = Control
		End With
		
	End Sub
	
	
	Private Sub txtLogBeta_beta_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_beta_Initial.Enter
		Dim Control As System.Windows.Forms.Control
		
		'select all text in a box
		With txtLogBeta_beta_Initial
			Control = Me.ActiveControl
			SelectAllText(Control)
			Me.ActiveControl = Control
		End With
		
	End Sub
	
	Private Sub txtLogBeta_So_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_So_Initial.Enter
		Dim Control As System.Windows.Forms.Control
		
		'select all text in a box
		With txtLogBeta_So_Initial
			Control = Me.ActiveControl
			SelectAllText(Control)
			Me.ActiveControl = Control
		End With
		
	End Sub
	
	Private Sub txtLogBeta_Pt_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_Pt_Initial.Enter
		Dim Control As System.Windows.Forms.Control
		
		'select all text in a box
		With txtLogBeta_Pt_Initial
			Control = Me.ActiveControl
			SelectAllText(Control)
			Me.ActiveControl = Control
		End With
		
	End Sub
	
	Private Sub txtLogBeta_So_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_So_Final.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		
		Validate_Renamed
	End Sub
	
	Private Sub txtLogBeta_So_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_So_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		
		Validate_Renamed
	End Sub
	
	''' <summary>
	''' Sets CheckAll to Checked only when every fit box used by the current mode is checked.
	''' Threshold modes count Smin, Smax, Po and Pt; the no-threshold mode counts Smin, Smax, Po, So
	''' and beta.
	''' </summary>
	Private Sub Actualise_Check_Box()
		Dim Affich As Integer
		
		' Returns at once while another routine is updating controls, and sets the flag itself so
		' that changing CheckAll below does not propagate back to the boxes.
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Navigation.Flag_ActualiseFrames = TRUE
		
		' CheckState is Unchecked=0, Checked=1, so the sum counts checked boxes. For example, with
		' Smin, Smax and Po checked and Pt unchecked in a threshold mode the total is 3, not 4,
		' and CheckAll is cleared.
		Affich = CheckLogBeta_Smin_Fit.CheckState + CheckLogBeta_Smax_Fit.CheckState + CheckLogBeta_Po_Fit.CheckState 
		If optionLogBeta_NoThreshold.Checked = False Then
			Affich = Affich + CheckLogBeta_Pt_Fit.CheckState 
			' CInt(True) is -1 in VB, so the negation maps True to 1 (Checked) and False to 0
			' (Unchecked).
			CheckAll.CheckState = -CInt(Affich = 4) 
		Else
			Affich = Affich + CheckLogBeta_So_Fit.CheckState + CheckLogBeta_Beta_Fit.CheckState 
			CheckAll.CheckState = -CInt(Affich = 5) 
		End If
		
		Navigation.Flag_ActualiseFrames = FALSE
		
	End Sub
	
	''' <summary>
	''' Stores each box's display format, which the form keeps in AccessibleDescription, into the
	''' record. Actualise_Frames writes those formats back into AccessibleDescription, so the format
	''' round-trips through the controls.
	''' </summary>
	Public Sub Actualise_Format()
		With VAR_LogBetaFit(Indice)
			.Po_Final_F = txtLogBeta_Po_Final.AccessibleDescription
			.Pt_Final_F = txtLogBeta_Pt_Final.AccessibleDescription
			.beta_Final_F = txtLogBeta_beta_Final.AccessibleDescription
			.So_Final_F = txtLogBeta_So_Final.AccessibleDescription
			.Po_Initial_F = txtLogBeta_Po_Initial.AccessibleDescription
			.Pt_Initial_F = txtLogBeta_Pt_Initial.AccessibleDescription
			.beta_Initial_F = txtLogBeta_beta_Initial.AccessibleDescription
			.So_Initial_F = txtLogBeta_So_Initial.AccessibleDescription
			.Smin_Initial_F = txtLogBeta_Smin_Initial.AccessibleDescription
			.Smin_Final_F = txtLogBeta_Smin_Final.AccessibleDescription
			.Smax_Initial_F = txtLogBeta_Smax_Initial.AccessibleDescription
			.Smax_Final_F = txtLogBeta_Smax_Final.AccessibleDescription
		End With
	End Sub
	
	''' <summary>
	''' Redraws the whole form from the record. It estimates starting values when none exist, shows
	''' the frames, checks and values for the current mode converted to display units, and labels
	''' the units.
	''' </summary>
	Public Sub Actualise_Frames()
		Dim i As Integer
		Dim Message As String
		Dim ratio_x, ratio_y As Double
		Dim shift_x, shift_y As Double
		' Flag_ActualiseFrames to avoid recuusive actualise frames
        Dim Po_i As Double
		Dim Po_f As Double
				
		Message = "" 
		' Does nothing when no record is selected or when the global index points at a record this
		' form does not edit.
		If Indice = 0 Then Exit Sub
		If Indice <> frmIndex Then Exit Sub
		' Held True until the end so the check box, radio button and Validating handlers set off
		' by the updates below return at once.
		Navigation.Flag_ActualiseFrames = TRUE 
		
		' A unit factor at or below 1e-30 is treated as unset: the user is warned and a factor of
		' 1 is used so the divisions below stay finite.
		Message = "error in unit factor, " & "will continue with 1 check the definition of units" 
		With VAR_InfoGraph_EditPoints(Indice)
			If .UnitXFactor > 0.000000000000000000000000000001 Then
				ratio_x = .UnitXFactor
			Else
				MsgBox(Message)
				ratio_x = 1
			End If
			
			If .UnitYFactor > 0.000000000000000000000000000001 Then
				ratio_y = .UnitYFactor
			Else
				MsgBox(Message)
				ratio_y = 1
			End If
			shift_x = .UnitXshift 
			shift_y = .UnitYshift 
		End With
		
		' Starting values are estimated from the data only when Po_Initial, PoSmax_Initial,
		' PoSmin_Initial and Pt_Initial are all zero.
		With VAR_LogBetaFit(Indice)
			
			' default values
			If (System.Math.Abs(.Po_Initial_SI) + System.Math.Abs(.PoSmax_Initial_SI) + System.Math.Abs(.PoSmin_Initial_SI) + System.Math.Abs(.Pt_Initial_SI)) = 0 Then
                ' The x range is widened slightly beyond the data. For example, data from 0.2 to
                ' 0.8 gives Smin 0.1998 and Smax 0.8008, so every point lies strictly inside.
                .Smin_Initial_SI = VAR_EditPoints(Indice).LowerX_Values_SI * 0.999 'x min
                .Smax_Initial_SI = VAR_EditPoints(Indice).LargerX_Values_SI * 1.001 'x max
                VAR_InfoProperties(Indice).LowerX_Values_SI = .Smin_Initial_SI
                VAR_InfoProperties(Indice).LargerX_Values_SI = .Smax_Initial_SI

                ' Pt starts at the y limit with the smaller magnitude. For example, with y from 10
                ' to 30 it is 10, and with y from -30 to -10 it is -10.
                If Abs(VAR_EditPoints(Indice).LargerY_Values_SI) - Abs(VAR_EditPoints(Indice).LowerY_Values_SI) > 0 Then
                    .Pt_Initial_SI = VAR_EditPoints(Indice).LowerY_Values_SI 'Yt
                Else
                    .Pt_Initial_SI = VAR_EditPoints(Indice).LargerY_Values_SI 'Yt
                End If

                ' Po is estimated from the first stored point whose x exceeds the midpoint of the
                ' range, as the absolute slope from the first point scaled by the range width. For
                ' example, Smin 0.1998, Smax 0.8008, first y 10 and point (0.6, 30) give |20 /
                ' 0.4002 * 0.601|, about 30.0. If no point passes the midpoint, Po stays 0.
                For i = 1 To VAR_EditPoints(Indice).NbPoints 'calculs des valeurs initiales de po  
                    If VAR_EditPoints(Indice).Values_SI(1, i) > 0.5 * (.Smin_Initial_SI + .Smax_Initial_SI) Then
                        .Po_Initial_SI = Abs((VAR_EditPoints(Indice).Values_SI(2, i) - VAR_EditPoints(Indice).Values_SI(2, 1)) / _
                                             (VAR_EditPoints(Indice).Values_SI(1, i) - .Smin_Initial_SI) * _
                                             (.Smax_Initial_SI - .Smin_Initial_SI))
                        Exit For
                    End If
                Next i
                ' The same estimate seeds all three Po variants, so each threshold mode has a
                ' start value.
                .PoSmax_Initial_SI = .Po_Initial_SI
                .PoSmin_Initial_SI = .Po_Initial_SI
                Flag_Valeurs_Defaut = True

            End If

            ' Checking the radio buttons here does not call Validate_Renamed, because
            ' Flag_ActualiseFrames is set.
            optionLogBeta_Threshold_SMax.Checked = (.Threshold = "threshold_Smax")
            optionLogBeta_Threshold_SMin.Checked = (.Threshold = "threshold_Smin")
            optionLogBeta_NoThreshold.Checked = (.Threshold = "nothreshold")

            pict_LogBeta_treshold_Max.Visible = (.Threshold = "threshold_Smax")
            pict_LogBeta_treshold_Min.Visible = (.Threshold = "threshold_Smin")

            ' Pt is shown only in the two threshold modes; beta, So and their explanation are
            ' shown only in the no-threshold mode.
            FrameLogBeta_Pt.Visible = (.Threshold = "nothreshold") = False
            Pict_Logbeta_general.Visible = (.Threshold = "nothreshold")

            Label_Details_Cste_a.Visible = Pict_Logbeta_general.Visible
            FrameLogBeta_Beta.Visible = Pict_Logbeta_general.Visible
            FrameLogBeta_So.Visible = Pict_Logbeta_general.Visible

            ' The single Po box and its fit check show the Po variant that belongs to the current
            ' mode. CheckAll is set from the stored fit flags of the parameters that mode uses.
            Select Case .Threshold
                Case "threshold_Smax"
                    Po_i = .PoSmax_Initial_SI
                    Po_f = .PoSmax_SI
                    CheckLogBeta_Po_Fit.CheckState = -CInt(.PoSmax_Fit)
                    CheckAll.CheckState = -CInt(.Smax_Fit And .Smin_Fit And .Pt_Fit And .PoSmax_Fit)

                Case "threshold_Smin"
                    Po_i = .PoSmin_Initial_SI
                    Po_f = .PoSmin_SI
                    CheckLogBeta_Po_Fit.CheckState = -CInt(.PoSmin_Fit)
                    CheckAll.CheckState = -CInt(.Smax_Fit And .Smin_Fit And .Pt_Fit And .PoSmin_Fit)

                Case "nothreshold"
                    Po_i = .Po_Initial_SI
                    Po_f = .Po_SI
                    CheckLogBeta_Po_Fit.CheckState = -CInt(.Po_Fit)
                    CheckAll.CheckState = -CInt(.Smax_Fit And .Smin_Fit And .So_Fit And .Po_Fit And .beta_Fit)

            End Select
        End With

		'logbeta_treshold
		Po_i = Po_i / ratio_y - shift_y 
		' SI values become display values as SI / ratio_y - shift_y. For example, ratio 1000,
		' shift 1 and 3000 SI show as 2; Validate_Renamed applies the inverse, 1000 * (2 + 1) =
		' 3000.
		Po_f = Po_f / ratio_y - shift_y 
		txtLogBeta_Po_Initial.Text = Format(Po_i,VAR_LogBetaFit(Indice).Po_Initial_F)
		txtLogBeta_Po_Initial.AccessibleDescription = VAR_LogBetaFit(Indice).Po_Initial_F
		txtLogBeta_Po_Final.Text = Format(Po_f,VAR_LogBetaFit(Indice).Po_Final_F)
		txtLogBeta_Po_Final.AccessibleDescription = VAR_LogBetaFit(Indice).Po_Final_F 
		
		' Pt
        CheckLogBeta_Pt_Fit.CheckState = -CInt(VAR_LogBetaFit(Indice).Pt_Fit)
        ' Pt uses the same y conversion as Po.
        Po_i = VAR_LogBetaFit(Indice).Pt_Initial_SI / ratio_y - shift_y
        txtLogBeta_Pt_Initial.Text = Format(Po_i, VAR_LogBetaFit(Indice).Pt_Initial_F)
        txtLogBeta_Pt_Initial.AccessibleDescription = VAR_LogBetaFit(Indice).Pt_Initial_F
        Po_i = VAR_LogBetaFit(Indice).Pt_SI / ratio_y - shift_y
        txtLogBeta_Pt_Final.Text = Format(Po_i, VAR_LogBetaFit(Indice).Pt_Final_F)
        txtLogBeta_Pt_Final.AccessibleDescription = VAR_LogBetaFit(Indice).Pt_Final_F

        'beta
        CheckLogBeta_Beta_Fit.CheckState = -CInt(VAR_LogBetaFit(Indice).beta_Fit)
        ' beta is shown without any unit conversion.
        Po_i = VAR_LogBetaFit(Indice).beta_SI
        txtLogBeta_beta_Final.Text = Format(Po_i, VAR_LogBetaFit(Indice).beta_Final_F)
        txtLogBeta_beta_Final.AccessibleDescription = VAR_LogBetaFit(Indice).beta_Final_F
        Po_i = VAR_LogBetaFit(Indice).beta_Initial_SI
        txtLogBeta_beta_Initial.Text = Format(Po_i, VAR_LogBetaFit(Indice).beta_Initial_F)
        txtLogBeta_beta_Initial.AccessibleDescription = VAR_LogBetaFit(Indice).beta_Initial_F

        'So
        CheckLogBeta_So_Fit.CheckState = -CInt(VAR_LogBetaFit(Indice).So_Fit)
        ' So uses the x factor and shift, as Smin and Smax do below.
        Po_i = VAR_LogBetaFit(Indice).So_SI / ratio_x - shift_x
        txtLogBeta_So_Final.Text = Format(Po_i, VAR_LogBetaFit(Indice).So_Final_F)
        txtLogBeta_So_Final.AccessibleDescription = VAR_LogBetaFit(Indice).So_Final_F
        Po_i = VAR_LogBetaFit(Indice).So_Initial_SI / ratio_x - shift_x
        txtLogBeta_So_Initial.Text = Format(Po_i, VAR_LogBetaFit(Indice).So_Initial_F)
        txtLogBeta_So_Initial.AccessibleDescription = VAR_LogBetaFit(Indice).So_Initial_F

        'xmin
        CheckLogBeta_Smin_Fit.CheckState = -CInt(VAR_LogBetaFit(Indice).Smin_Fit)
        ' Smin and Smax are converted with the x factor and shift before display.
        Po_i = VAR_LogBetaFit(Indice).Smin_SI / ratio_x - shift_x
        txtLogBeta_Smin_Final.Text = Format(Po_i, VAR_LogBetaFit(Indice).Smin_Final_F)
        txtLogBeta_Smin_Final.AccessibleDescription = VAR_LogBetaFit(Indice).Smin_Final_F
        Po_i = VAR_LogBetaFit(Indice).Smin_Initial_SI / ratio_x - shift_x
        txtLogBeta_Smin_Initial.Text = Format(Po_i, VAR_LogBetaFit(Indice).Smin_Initial_F)
        txtLogBeta_Smin_Initial.AccessibleDescription = VAR_LogBetaFit(Indice).Smin_Initial_F

        'xmax
        CheckLogBeta_Smax_Fit.CheckState = -CInt(VAR_LogBetaFit(Indice).Smax_Fit)
        Po_i = VAR_LogBetaFit(Indice).Smax_SI / ratio_x - shift_x
        txtLogBeta_Smax_Final.Text = Format(Po_i, VAR_LogBetaFit(Indice).Smax_Final_F)
        txtLogBeta_Smax_Final.AccessibleDescription = VAR_LogBetaFit(Indice).Smax_Final_F
        Po_i = VAR_LogBetaFit(Indice).Smax_Initial_SI / ratio_x - shift_x
        txtLogBeta_Smax_Initial.Text = Format(Po_i, VAR_LogBetaFit(Indice).Smax_Initial_F)
        txtLogBeta_Smax_Initial.AccessibleDescription = VAR_LogBetaFit(Indice).Smax_Initial_F


        ' Units
        If VAR_InfoGraph_EditPoints(Indice).UnitY <> "" Then
            ' Unit names are shown in parentheses; an empty unit leaves the label blank.
            LabelLogBeta_Po_Unit.Text = "(" & VAR_InfoGraph_EditPoints(Indice).UnitY & ")"
            LabelLogBeta_Pt_Unit.Text = "(" & VAR_InfoGraph_EditPoints(Indice).UnitY & ")"
        Else
            LabelLogBeta_Po_Unit.Text = ""
            LabelLogBeta_Pt_Unit.Text = ""
        End If
        If VAR_InfoGraph_EditPoints(Indice).UnitX <> "" Then
            LabelLogBeta_Smin_Unit.Text = "(" & VAR_InfoGraph_EditPoints(Indice).UnitX & ")"
            LabelLogBeta_Smax_Unit.Text = "(" & VAR_InfoGraph_EditPoints(Indice).UnitX & ")"
            LabelLogBeta_So_Unit.Text = "(" & VAR_InfoGraph_EditPoints(Indice).UnitX & ")"
        Else
            LabelLogBeta_Smin_Unit.Text = ""
            LabelLogBeta_Smax_Unit.Text = ""
            LabelLogBeta_So_Unit.Text = ""
        End If

        ' Weight is used directly as the array index, so it must lie within the bounds of
        ' OptionWeigth.
        OptionWeigth(VAR_LogBetaFit(Indice).Weight).Checked = True
        Navigation.Flag_ActualiseFrames = False

    End Sub

	''' <summary>
	''' Sets the search bounds the fitting engine uses for the current mode and checks the starting
	''' values. success is True only when every check passes; otherwise a message is shown.
	''' </summary>
	Private Sub Pre_Fit_LogBeta(ByRef success As Boolean)
		Dim Message As String
		Dim Smin_a As Double
		Dim Smax_a As Double
		
		Message = ""
		success = False
		' The bounds are based on the actual data limits, not on the widened initial Smin and
		' Smax.
		Smin_a = VAR_EditPoints(Indice).LowerX_Values_SI 'x min
		Smax_a = VAR_EditPoints(Indice).LargerX_Values_SI 'x max
		
		With VAR_LogBetaFit(Indice)
			Select Case .Threshold
                Case "threshold_Smax"
                    ' Smin may go as low as -1000 times its start, and Smax as high as 1000 times
                    ' its start.
                    .Smin_Low = -1000 * .Smin_Initial_SI
                    ' Smin must stay just below the smallest data x and Smax just above the
                    ' largest. For example, data min 0.2 gives an Smin upper bound of
                    ' 0.19999999998.
                    .Smin_Up = Smin_a * (1 - 1.0E-10)
                    .Smax_Low = Smax_a * (1 + 1.0E-10)
                    .Smax_Up = 1000 * .Smax_Initial_SI
                    .Pt_Low = -1.0E+30
                    .Pt_Up = 1.0E+30
                    .PoSmax_Low = -1.0E+30
                    .PoSmax_Up = 1.0E+30

                Case "threshold_Smin"
                    .Smin_Low = -1000 * .Smin_Initial_SI
                    ' In the Smin-threshold mode, Smin may reach the smallest data x exactly.
                    .Smin_Up = Smin_a
                    .Smax_Low = Smax_a * (1 + 1.0E-10)
                    .Smax_Up = 1000 * .Smax_Initial_SI
                    .Pt_Low = -1.0E+30
                    .Pt_Up = 1.0E+30
                    .PoSmin_Low = -1.0E+30
                    .PoSmin_Up = 1.0E+30

                Case "nothreshold"
                    .Smin_Low = -1000 * .Smin_Initial_SI
                    .Smin_Up = Smin_a * (1 - 1.0E-10)
                    .Smax_Low = Smax_a * (1 + 1.0E-10)
                    .Smax_Up = 1000 * .Smax_Initial_SI
                    ' So must lie strictly inside the current x range; equality with either end is
                    ' rejected.
                    If .So_SI <= .Smin_SI Or .So_SI >= .Smax_SI Then
                        Message = "Xo must be within Xmin and Xmax."
                        GoTo except
                    End If
                    .Po_Low = -1.0E+30
                    .Po_Up = 1.0E+30
                    ' So is bounded to the interval 0 to 1.
                    .So_Low = 0
                    .So_Up = 1
                    ' Any beta below 1e-10, including zero and negatives, stops the fit; otherwise
                    ' beta is bounded to 0.01 to 100.
                    If .beta_Initial_SI < 1.0E-10 Then
                        Message = "the value of beta cannot be zero or negative "
                        GoTo except
                    End If
                    .beta_Low = 0.01
                    .beta_Up = 100
            End Select
        End With
        ' Modes other than the three known ones set no bounds but still report success.
        success = True
        Exit Sub

        ' if error:
except:

        ' Any failed check lands here: the message is shown and success stays False.
        MsgBox(Message)
        success = False

    End Sub

    ''' <summary>
    ''' Reads every text box and check box into the record, converting display units to SI, then
    ''' stores the formats and redraws the form. Every Validating, mode-change, Validate and
    ''' Calculate path runs through here.
    ''' </summary>
    Public Sub Validate_Renamed()
        Dim i As Integer
        Dim ratio_x, ratio_y As Double
        Dim shift_x, shift_y As Double
        Dim Modification As Boolean

        Dim Message As String
        Dim Xo_Initial_SI As Double

        ' test if validation or modification
        Modification = False
        Message = ""

        ' Text is converted to Double implicitly (Option Strict Off), so an empty or non-numeric
        ' box raises an error that jumps to the handler below. Fields converted before the failing
        ' box keep their new values.
        On Error GoTo Err_Form_Validate

        ' Same index guard as Actualise_Frames: only the record this form edits is written.
        If Indice = 0 Then Exit Sub
        If Indice <> frmIndex Then Exit Sub
        ' Marks the data as modified in Navigation before anything is written.
        Navigation.Modif = True

        Message = "error in unit factor, " & "will continue with 1 check the definition of units"


        With VAR_InfoGraph_EditPoints(Indice)
            If .UnitXFactor > 0.000000000000000000000000000001 Then
                ratio_x = .UnitXFactor
            Else
                MsgBox(Message)
                ratio_x = 1
            End If

            If .UnitYFactor > 0.000000000000000000000000000001 Then
                ratio_y = .UnitYFactor
            Else
                MsgBox(Message)
                ratio_y = 1
            End If
            shift_x = .UnitXshift
            shift_y = .UnitYshift
        End With

        ' Xo_Initial_SI is reused as a scratch value for each box read below.
        With VAR_LogBetaFit(Indice)

            'initial_values_values
            Xo_Initial_SI = txtLogBeta_Po_Initial.Text
            ' The checked radio button decides both the stored Threshold and which Po variant
            ' receives the box's value and fit flag; the other two variants are left alone.
            If optionLogBeta_Threshold_SMax.Checked Then
                .Threshold = "threshold_Smax"
                .PoSmax_Initial_SI = ratio_y * (Xo_Initial_SI + shift_y)
                .PoSmax_SI = .PoSmax_Initial_SI
                .PoSmax_Fit = CBool(CheckLogBeta_Po_Fit.CheckState)

            ElseIf optionLogBeta_Threshold_SMin.Checked Then
                .Threshold = "threshold_Smin"
                .PoSmin_Initial_SI = ratio_y * (Xo_Initial_SI + shift_y)
                .PoSmin_SI = .PoSmin_Initial_SI
                .PoSmin_Fit = CBool(CheckLogBeta_Po_Fit.CheckState)

            ElseIf optionLogBeta_NoThreshold.Checked Then
                .Threshold = "nothreshold"
                .Po_Initial_SI = ratio_y * (Xo_Initial_SI + shift_y)
                .Po_SI = .Po_Initial_SI
                .Po_Fit = CBool(CheckLogBeta_Po_Fit.CheckState)
            End If

            ' pt
            Xo_Initial_SI = txtLogBeta_Pt_Initial.Text
            ' Display to SI is ratio * (display + shift), the inverse of Actualise_Frames. Each
            ' value read here also resets its current value, so earlier fit results are replaced.
            .Pt_Initial_SI = ratio_y * (Xo_Initial_SI + shift_y)
            .Pt_SI = .Pt_Initial_SI
            .Pt_Fit = CBool(CheckLogBeta_Pt_Fit.CheckState)

            ' beta
            Xo_Initial_SI = txtLogBeta_beta_Initial.Text
            ' beta is stored as typed, with no unit conversion.
            .beta_Initial_SI = Xo_Initial_SI
            .beta_SI = .beta_Initial_SI
            .beta_Fit = CBool(CheckLogBeta_Beta_Fit.CheckState)

            ' So
            Xo_Initial_SI = txtLogBeta_So_Initial.Text
            ' So, Smin and Smax use the x factor and shift, while Po and Pt use the y ones.
            .So_Initial_SI = ratio_x * (Xo_Initial_SI + shift_x)
            .So_SI = .So_Initial_SI
            .So_Fit = CBool(CheckLogBeta_So_Fit.CheckState)
            ' So_Adim is recomputed from the new So through GEN_Calcul_XAdim.
            .So_Adim = GEN_Calcul_XAdim(.So_SI) 'Adimensionnal So_SI

            ' Xmin
            Xo_Initial_SI = txtLogBeta_Smin_Initial.Text
            .Smin_Initial_SI = ratio_x * (Xo_Initial_SI + shift_x)
            .Smin_SI = .Smin_Initial_SI
            .Smin_Fit = CBool(CheckLogBeta_Smin_Fit.CheckState)

            ' Xmax
            Xo_Initial_SI = txtLogBeta_Smax_Initial.Text
            .Smax_Initial_SI = ratio_x * (Xo_Initial_SI + shift_x)
            .Smax_SI = .Smax_Initial_SI
            .Smax_Fit = CBool(CheckLogBeta_Smax_Fit.CheckState)


            ' Only the first two weight buttons are scanned; if neither is checked, Weight keeps
            ' its previous value.
            For i = 0 To 1
                If OptionWeigth(i).Checked Then
                    .Weight = i
                    Exit For
                End If
            Next i


        End With
        Navigation.Feuille_Nb = 87

        ' Labels the record's analytical type as "log(X^Beta)".
        VAR_InfoProperties(Indice).Analytical_Type = "log(X^Beta)"
        ' Formats are stored first so Actualise_Frames redisplays every value with them.
        Actualise_Format()
        Actualise_Frames()
        Exit Sub


' Reached on any run-time error after On Error, most often a box that cannot convert to a number.
Err_Form_Validate:

        MsgBox("error: missing or nonnumeric data")
        Exit Sub
    End Sub

End Class
