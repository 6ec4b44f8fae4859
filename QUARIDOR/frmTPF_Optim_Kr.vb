' Event handlers for a settings form whose check boxes and text boxes edit the Kr fit options in
' the shared TPF_Optim structure. Each fit check box copies its state into the matching TPF_Optim
' field and sets Navigation.Modif. Text boxes select their whole content on entry and call
' Validate_Renamed when left. Most handlers return at once while Navigation.Flag_ActualiseFrames
' or Navigation.Flag_Initialization is set. Load builds the control arrays, restores the saved
' position and colours the controls, FormClosed saves the position, and Check_Kr_Bounds widens the
' customised bound arrays around each fitted initial value. Option Compare Text makes the = and
' Select Case string comparisons here case-insensitive.
Option Compare Text

Partial Class frmTPF_Optim_Kr
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Copies the check box state into TPF_Optim.NonRef_LET_E_Fit. Like every fit check box below,
	''' it exits while either shared flag is set, so state changes raised then neither write to
	''' TPF_Optim nor set Navigation.Modif.
	''' </summary>
	Private Sub checkNonRef_LET_E_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkNonRef_LET_E_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			' Negating CheckState turns Checked (1) into -1, the Visual Basic value of True, and
			' Unchecked (0) into 0; Indeterminate (2) would give -2, which is also non-zero.
			.NonRef_LET_E_Fit = -checkNonRef_LET_E_Fit.CheckState
			
		End With
		' Reached only after the field was written, so the modified mark always follows a real
		' store.
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' Same pattern for NonRef_LET_L_Fit, which decides whether Check_Kr_Bounds checks slot 16 of
	''' the customised bound arrays when the analytical type is LET.
	''' </summary>
	Private Sub checkNonRef_LET_L_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkNonRef_LET_L_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.NonRef_LET_L_Fit = -checkNonRef_LET_L_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' Same pattern for NonRef_LET_T_Fit, which gates the slot 18 bound check in Check_Kr_Bounds.
	''' </summary>
	Private Sub checkNonRef_LET_T_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkNonRef_LET_T_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.NonRef_LET_T_Fit = -checkNonRef_LET_T_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' Same pattern for Ref_LET_E_Fit, which gates the slot 14 bound check.
	''' </summary>
	Private Sub checkRef_LET_E_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRef_LET_E_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.Ref_LET_E_Fit = -checkRef_LET_E_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' Same pattern for Ref_LET_L_Fit, which gates the slot 13 bound check.
	''' </summary>
	Private Sub checkRef_LET_L_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRef_LET_L_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.Ref_LET_L_Fit = -checkRef_LET_L_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' Same pattern for Ref_LET_T_Fit, which gates the slot 15 bound check.
	''' </summary>
	Private Sub checkRef_LET_T_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRef_LET_T_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.Ref_LET_T_Fit = -checkRef_LET_T_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' Publishes the pressed key and the modifier state through Navigation so other code can read
	''' them; KeyPreview, set in Load, lets the form see keys before the focused control does.
	''' </summary>
	Private Sub frmTPF_Optim_Kr_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Keys.Shift, Control and Alt sit at &H10000, &H20000 and &H40000 in KeyData, so integer
		' division by &H10000 moves them to 1, 2 and 4; Ctrl+Shift+A gives 3 after the And 7 mask
		' below.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		'***
		Navigation.Flag_KeyCode = KeyCode
		' Escape sets Navigation.Flag_Simul_Stop; neither this handler nor KeyUp clears it again.
		If KeyCode = System.Windows.Forms.Keys.Escape Then Navigation.Flag_Simul_Stop = True
		'***
		
		'*****
		Navigation.Flag_KeyShift = Shift And 7
		'*****
	End Sub
	
	
	''' <summary>
	''' Resets both key values to 0 on any key release, even while another key is still held down.
	''' </summary>
	Private Sub frmTPF_Optim_Kr_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Navigation.Flag_KeyCode = 0
		'*****
		Navigation.Flag_KeyShift = 0
		'*****
	End Sub
	
	
	''' <summary>
	''' Turns the numbered controls into indexable arrays, restores the saved position, fixes the
	''' size and colours the controls, and only then flags the form as visible in
	''' Navigation.Feuille_Visible.
	''' </summary>
	Private Sub frmTPF_Optim_Kr_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim local_Array() As Object
		Dim c1 As System.Windows.Forms.Control
		
		' Without this the form would not receive KeyDown and KeyUp while a child control has
		' focus, and the Escape handling would not run.
		KeyPreview = True
		
		' InitArray returns the controls that match the name pattern; ReDim to its upper bound
		' gives a target of the same length, so Array.Copy transfers every element. The same three
		' steps repeat for TextUpValue and lblLower1.
		local_Array = InitArray(Me, "_TextLowValue_", Nothing)
		ReDim TextLowValue(UBound(local_Array))
		System.Array.Copy(local_Array, TextLowValue, TextLowValue.Length)
		local_Array = InitArray(Me, "_TextUpValue_", Nothing)
		ReDim TextUpValue(UBound(local_Array))
		System.Array.Copy(local_Array, TextUpValue, TextUpValue.Length)
		local_Array = InitArray(Me, "_lblLower1_", Nothing)
		ReDim lblLower1(UBound(local_Array))
		System.Array.Copy(local_Array, lblLower1, lblLower1.Length)
		
		'-----------------------------------------------------------------------
		
		With Me
			
			'-----------------------------------------------------------------------
			
			.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_KrLeft", CStr(135.0)))
			' Left and Top come from the application's saved settings under Settings_v8,
			' defaulting to 135 and 0 when nothing has been saved; CSng raises an error if a
			' stored string is not numeric.
			.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_KrTop", CStr(0)))
			
			'-----------------------------------------------------------------------
			
			.Width = 204
			' Only the position is persisted between sessions; width and height are set to these
			' fixed values on every load.
			.Height = 623
			
			'-----------------------------------------------------------------------
			
			If .Top + 2500 / 15 > GEN_Info.Main_Height Then .Top = 20
			' Together with the Top check just above, this pulls the form back inside the main
			' area: with GEN_Info.Main_Height of 700 and a saved Top of 600, 600 + 166.7 exceeds
			' 700 so Top becomes 20; likewise Left becomes 67 once Left + 66.7 exceeds Main_Width.
			If .Left + 1000 / 15 > GEN_Info.Main_Width Then .Left = 67
			
			'-----------------------------------------------------------------------
			
			UpdateFrameFont(Me)
			
			' Color_Optim is applied to the form here and, in the loop below, to check boxes and
			' group boxes so they match its background.
			.BackColor = Color_Optim
			
			'-----------------------------------------------------------------------
			
			For	Each c1 In Me.Controls
				
				' Only direct children are visited, plus one level inside group boxes; text boxes
				' whose name contains _Final, in any letter case, get Color_Read_Only, while other
				' text boxes keep their colour.
				If TypeOf c1 Is System.Windows.Forms.CheckBox Then
					c1.BackColor = Color_Optim
				ElseIf TypeOf c1 Is System.Windows.Forms.TextBox Then 
					If InStr(c1.Name, "_Final", CompareMethod.Text) > 0 Then
						c1.BackColor = Color_Read_Only
					End If
				ElseIf TypeOf c1 Is System.Windows.Forms.GroupBox Then 
					c1.BackColor = Color_Optim
					'-----
					Dim c2 As System.Windows.Forms.Control
					' Only check boxes inside the group box are recoloured; containers nested
					' deeper than this are not visited.
					For Each c2 In c1.Controls
						If TypeOf c2 Is System.Windows.Forms.CheckBox Then
							c2.BackColor = Color_Optim
						End If
					Next c2
				End If
				
			Next c1
			
			'-----------------------------------------------------------------------
			
			Navigation.Feuille_Visible(FORM_TPF_OPTIM_KR) = True
			
			'-----------------------------------------------------------------------
			
		End With
	End Sub
	
	
	''' <summary>
	''' Validate_Renamed runs before the form goes only when the user closes it; closes for any
	''' other reason skip it. Cancel is read and written back unchanged, so closing is never blocked
	''' here.
	''' </summary>
	Private Sub frmTPF_Optim_Kr_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		Select Case UnloadMode
			Case System.Windows.Forms.CloseReason.UserClosing
				
				'-----------------
				
				Call Validate_Renamed()
				
				'-----------------
				
		End Select
		eventArgs.Cancel = Cancel
	End Sub
	

    ''' <summary>
    ''' Left and Top are stored only for a normal window, so the coordinates of a minimized or
    ''' maximized form are not saved for the next Load; Feuille_Visible is cleared in every case.
    ''' </summary>
    Private Sub frmTPF_Optim_Kr_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '-----------------------------------------------------------------------

        If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) And (Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_KrLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_KrTop", CStr(Me.Top))
        End If

        '-----------------------------------------------------------------------

        Navigation.Feuille_Visible(FORM_TPF_OPTIM_KR) = False

        '-----------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' For each parameter whose fit flag is on, makes the customised interval Low_Customized(i) to
    ''' Up_Customized(i) contain the initial SI value: a lower bound above it becomes half the
    ''' initial value, and an upper bound below it becomes one and a half times it. chgmt is cleared
    ''' first and set True on any replacement, so a caller can tell whether bounds moved; being
    ''' Optional ByRef, it may also be left out. Example: initial 0.8 with bounds 1.0 to 2.0 ends as
    ''' 0.4 to 2.0.
    ''' </summary>
    Private Sub Check_Kr_Bounds(Optional ByRef chgmt As Boolean = False)


        '--------------------------------------------------------------------------------------------------

        chgmt = False

        ' Slots 3 and 4 hold the reference and non-reference KrMax bounds and are checked for
        ' every analytical type, before the type-specific slots.
        With TPF_Optim

            If .Ref_KrMax_Fit Then
                If (.Low_Customized(3) > .Ref_KrMax_Initial_SI) Then
                    .Low_Customized(3) = 0.5 * .Ref_KrMax_Initial_SI
                    chgmt = True
                End If
                If (.Up_Customized(3) < .Ref_KrMax_Initial_SI) Then
                    .Up_Customized(3) = 1.5 * .Ref_KrMax_Initial_SI
                    chgmt = True
                End If
            End If

            If .NonRef_KrMax_Fit Then
                If (.Low_Customized(4) > .NonRef_KrMax_Initial_SI) Then
                    .Low_Customized(4) = 0.5 * .NonRef_KrMax_Initial_SI
                    chgmt = True
                End If
                If (.Up_Customized(4) < .NonRef_KrMax_Initial_SI) Then
                    .Up_Customized(4) = 1.5 * .NonRef_KrMax_Initial_SI
                    chgmt = True
                End If
            End If

            ' A type of LET is renamed to Kr LET in VAR_InfoProperties(2) itself, so calling this
            ' method changes the stored type as a side effect; with Option Compare Text a
            ' lower-case let is renamed too.
            If VAR_InfoProperties(2).Analytical_Type = "LET" Then VAR_InfoProperties(2).Analytical_Type = "Kr LET"

            ' The type string chooses the further slots: 5 and 6 for power, 7 to 12 for modified
            ' Power, 13 to 18 for LET; any other type checks only the KrMax slots. Matching
            ' ignores case, so Power or MODIFIED POWER also match.
            Select Case VAR_InfoProperties(2).Analytical_Type

                Case "power"

                    ' Slot 5 is the reference exponent and slot 6 the non-reference one; each
                    ' bound is tested on its own, so both may be replaced in one call.
                    If .Ref_Power_Alpha_Fit Then
                        If (.Low_Customized(5) > .Ref_Power_Alpha_Initial_SI) Then
                            .Low_Customized(5) = 0.5 * .Ref_Power_Alpha_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(5) < .Ref_Power_Alpha_Initial_SI) Then
                            .Up_Customized(5) = 1.5 * .Ref_Power_Alpha_Initial_SI
                            chgmt = True
                        End If
                    End If

                    If .NonRef_Power_Alpha_Fit Then
                        If (.Low_Customized(6) > .NonRef_Power_Alpha_Initial_SI) Then
                            .Low_Customized(6) = 0.5 * .NonRef_Power_Alpha_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(6) < .NonRef_Power_Alpha_Initial_SI) Then
                            .Up_Customized(6) = 1.5 * .NonRef_Power_Alpha_Initial_SI
                            chgmt = True
                        End If
                    End If

                Case "modified Power"

                    ' Reference alpha, H and V use slots 7, 8 and 9 and the non-reference ones 10,
                    ' 11 and 12, so each non-reference slot is its reference slot plus three.
                    If .Ref_ModPower_Alpha_Fit Then
                        If (.Low_Customized(7) > .Ref_ModPower_Alpha_Initial_SI) Then
                            .Low_Customized(7) = 0.5 * .Ref_ModPower_Alpha_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(7) < .Ref_ModPower_Alpha_Initial_SI) Then
                            .Up_Customized(7) = 1.5 * .Ref_ModPower_Alpha_Initial_SI
                            chgmt = True
                        End If
                    End If
                    If .NonRef_ModPower_Alpha_Fit Then
                        If (.Low_Customized(10) > .NonRef_ModPower_Alpha_Initial_SI) Then
                            .Low_Customized(10) = 0.5 * .NonRef_ModPower_Alpha_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(10) < .NonRef_ModPower_Alpha_Initial_SI) Then
                            .Up_Customized(10) = 1.5 * .NonRef_ModPower_Alpha_Initial_SI
                            chgmt = True
                        End If
                    End If

                    ' Example: with Ref_ModPower_H_Initial_SI of 2 and bounds 0 to 1, the lower
                    ' bound 0 is kept and the upper bound becomes 3.
                    If .Ref_ModPower_H_Fit Then
                        If (.Low_Customized(8) > .Ref_ModPower_H_Initial_SI) Then
                            .Low_Customized(8) = 0.5 * .Ref_ModPower_H_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(8) < .Ref_ModPower_H_Initial_SI) Then
                            .Up_Customized(8) = 1.5 * .Ref_ModPower_H_Initial_SI
                            chgmt = True
                        End If
                    End If
                    If .NonRef_ModPower_H_Fit Then
                        If (.Low_Customized(11) > .NonRef_ModPower_H_Initial_SI) Then
                            .Low_Customized(11) = 0.5 * .NonRef_ModPower_H_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(11) < .NonRef_ModPower_H_Initial_SI) Then
                            .Up_Customized(11) = 1.5 * .NonRef_ModPower_H_Initial_SI
                            chgmt = True
                        End If
                    End If


                    If .Ref_ModPower_V_Fit Then
                        If (.Low_Customized(9) > .Ref_ModPower_V_Initial_SI) Then
                            .Low_Customized(9) = 0.5 * .Ref_ModPower_V_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(9) < .Ref_ModPower_V_Initial_SI) Then
                            .Up_Customized(9) = 1.5 * .Ref_ModPower_V_Initial_SI
                            chgmt = True
                        End If
                    End If
                    If .NonRef_ModPower_V_Fit Then
                        If (.Low_Customized(12) > .NonRef_ModPower_V_Initial_SI) Then
                            .Low_Customized(12) = 0.5 * .NonRef_ModPower_V_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(12) < .NonRef_ModPower_V_Initial_SI) Then
                            .Up_Customized(12) = 1.5 * .NonRef_ModPower_V_Initial_SI
                            chgmt = True
                        End If
                    End If

                ' Reference L, E and T use slots 13, 14 and 15 and the non-reference ones 16, 17
                ' and 18. After the rename above, a value equal to LET no longer reaches this
                ' Select, so Kr LET is the label that matches.
                Case "LET", "Kr LET"

                    If .Ref_LET_L_Fit Then
                        If (.Low_Customized(13) > .Ref_LET_L_Initial_SI) Then
                            .Low_Customized(13) = 0.5 * .Ref_LET_L_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(13) < .Ref_LET_L_Initial_SI) Then
                            .Up_Customized(13) = 1.5 * .Ref_LET_L_Initial_SI
                            chgmt = True
                        End If
                    End If

                    If .NonRef_LET_L_Fit Then
                        If (.Low_Customized(16) > .NonRef_LET_L_Initial_SI) Then
                            .Low_Customized(16) = 0.5 * .NonRef_LET_L_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(16) < .NonRef_LET_L_Initial_SI) Then
                            .Up_Customized(16) = 1.5 * .NonRef_LET_L_Initial_SI
                            chgmt = True
                        End If
                    End If

                    If .Ref_LET_E_Fit Then
                        If (.Low_Customized(14) > .Ref_LET_E_Initial_SI) Then
                            .Low_Customized(14) = 0.5 * .Ref_LET_E_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(14) < .Ref_LET_E_Initial_SI) Then
                            .Up_Customized(14) = 1.5 * .Ref_LET_E_Initial_SI
                            chgmt = True
                        End If
                    End If

                    If .NonRef_LET_E_Fit Then
                        If (.Low_Customized(17) > .NonRef_LET_E_Initial_SI) Then
                            .Low_Customized(17) = 0.5 * .NonRef_LET_E_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(17) < .NonRef_LET_E_Initial_SI) Then
                            .Up_Customized(17) = 1.5 * .NonRef_LET_E_Initial_SI
                            chgmt = True
                        End If
                    End If

                    ' Both bounds can move together: an initial value of 5 with bounds 6 to 4 ends
                    ' as 2.5 to 7.5 and sets chgmt.
                    If .Ref_LET_T_Fit Then
                        If (.Low_Customized(15) > .Ref_LET_T_Initial_SI) Then
                            .Low_Customized(15) = 0.5 * .Ref_LET_T_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(15) < .Ref_LET_T_Initial_SI) Then
                            .Up_Customized(15) = 1.5 * .Ref_LET_T_Initial_SI
                            chgmt = True
                        End If
                    End If

                    If .NonRef_LET_T_Fit Then
                        If (.Low_Customized(18) > .NonRef_LET_T_Initial_SI) Then
                            .Low_Customized(18) = 0.5 * .NonRef_LET_T_Initial_SI
                            chgmt = True
                        End If
                        If (.Up_Customized(18) < .NonRef_LET_T_Initial_SI) Then
                            .Up_Customized(18) = 1.5 * .NonRef_LET_T_Initial_SI
                            chgmt = True
                        End If
                    End If

            End Select

        End With

        '--------------------------------------------------------------------------------------------------

    End Sub

	''' <summary>
	''' Only the initialization flag is tested here, so this box still calls Actualise_Frames while
	''' Flag_ActualiseFrames is set.
	''' </summary>
	Private Sub checkDisplayBounds_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkDisplayBounds.CheckStateChanged
		
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		Call Actualise_Frames()
		
	End Sub
	
	
	''' <summary>
	''' Shows or hides graph 4 from the check box state (any non-zero state counts as visible),
	''' resets Feuille_Focus to 0, then sets the shared Indice to that same 4 before
	''' TPF_Lance_Graph_XY runs.
	''' </summary>
	Private Sub checkGraphKr_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkGraphKr.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		'---------------------------------------------------------------------
		Navigation.Feuille_Focus = 0
		'---------------------------------------------------------------------
		VAR_DisplayGraph_XY(4).Visible = CBool(checkGraphKr.CheckState)
		'---------------------------------------------------------------------
		Indice = 4
		Call TPF_Lance_Graph_XY()
		'---------------------------------------------------------------------
		
	End Sub
	
	
	''' <summary>
	''' Same pattern: copies the state into TPF_Optim.Kr_Monotonous and marks the data modified.
	''' </summary>
	Private Sub checkKrMonotonous_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkKrMonotonous.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.Kr_Monotonous = -checkKrMonotonous.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' Same pattern for TPF_Optim.Kr_Positif.
	''' </summary>
	Private Sub checkKrPositif_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkKrPositif.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.Kr_Positif = -checkKrPositif.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' NonRef_KrMax_Fit decides whether Check_Kr_Bounds checks slot 4, for every analytical type.
	''' </summary>
	Private Sub checknonRef_KrMax_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkNonRef_KrMax_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.NonRef_KrMax_Fit = -checkNonRef_KrMax_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' NonRef_ModPower_Alpha_Fit gates the slot 10 bound check under the modified Power type.
	''' </summary>
	Private Sub checkNonRef_modPower_Alpha_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkNonRef_ModPower_Alpha_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.NonRef_ModPower_Alpha_Fit = -checkNonRef_ModPower_Alpha_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' NonRef_ModPower_H_Fit gates the slot 11 bound check.
	''' </summary>
	Private Sub checknonRef_ModPower_H_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkNonRef_ModPower_H_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.NonRef_ModPower_H_Fit = -checkNonRef_ModPower_H_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' NonRef_ModPower_V_Fit gates the slot 12 bound check.
	''' </summary>
	Private Sub checknonRef_ModPower_V_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkNonRef_ModPower_V_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.NonRef_ModPower_V_Fit = -checkNonRef_ModPower_V_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' NonRef_Power_Alpha_Fit gates the slot 6 bound check under the power type.
	''' </summary>
	Private Sub checkNonRef_Power_Alpha_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkNonRef_Power_Alpha_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.NonRef_Power_Alpha_Fit = -checkNonRef_Power_Alpha_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' Ref_KrMax_Fit gates the slot 3 bound check, which runs for every analytical type.
	''' </summary>
	Private Sub checkRef_KrMax_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRef_KrMax_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.Ref_KrMax_Fit = -checkRef_KrMax_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' Ref_ModPower_Alpha_Fit gates the slot 7 bound check.
	''' </summary>
	Private Sub checkRef_modPower_Alpha_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRef_ModPower_Alpha_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.Ref_ModPower_Alpha_Fit = -checkRef_ModPower_Alpha_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' Ref_ModPower_H_Fit gates the slot 8 bound check.
	''' </summary>
	Private Sub checkRef_ModPower_H_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRef_ModPower_H_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.Ref_ModPower_H_Fit = -checkRef_ModPower_H_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' Ref_ModPower_V_Fit gates the slot 9 bound check.
	''' </summary>
	Private Sub checkRef_ModPower_V_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRef_ModPower_V_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.Ref_ModPower_V_Fit = -checkRef_ModPower_V_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	
	''' <summary>
	''' Ref_Power_Alpha_Fit gates the slot 5 bound check.
	''' </summary>
	Private Sub checkRef_Power_Alpha_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkRef_Power_Alpha_Fit.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		
		'.............................................................................
		With TPF_Optim
			
			.Ref_Power_Alpha_Fit = -checkRef_Power_Alpha_Fit.CheckState
			
		End With
		Navigation.Modif = True
	End Sub
	
	''' <summary>
	''' Indice is set to 3 before frmGEN_Fit_Bounds is shown, brought to the front and refreshed in
	''' that order; the reference button below does the same with 2.
	''' </summary>
	Private Sub cmdBounds_nonref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBounds_NonRef.Click
		
		'------------------------------------------------------
		Indice = 3 ';refCustomised   in frm fit bounds
		'------------------------------------------------------
		frmGEN_Fit_Bounds.Visible = True
		frmGEN_Fit_Bounds.Activate()
		frmGEN_Fit_Bounds.Actualise_Frames()
		'------------------------------------------------------
		
	End Sub
	
	
	Private Sub cmdBounds_ref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBounds_Ref.Click
		
		'------------------------------------------------------
		Indice = 2 '; RefCustomised   in frm fit bounds
		'------------------------------------------------------
		frmGEN_Fit_Bounds.Visible = True
		frmGEN_Fit_Bounds.Activate()
		frmGEN_Fit_Bounds.Actualise_Frames()
		'------------------------------------------------------
	End Sub
	
	''' <summary>
	''' Runs the same Validate_Renamed that closing the form and leaving a bound or initial-value
	''' box trigger.
	''' </summary>
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		
		Call Validate_Renamed()
		
	End Sub
	
	''' <summary>
	''' Shared by the sixteen lower-bound boxes 0 to 15; selecting all the text lets a typed value
	''' replace the old one at once.
	''' </summary>
	Private Sub TextLowValue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _TextLowValue_0.Enter, _TextLowValue_1.Enter, _TextLowValue_2.Enter, _TextLowValue_3.Enter, _TextLowValue_4.Enter, _TextLowValue_5.Enter, _TextLowValue_6.Enter, _TextLowValue_7.Enter, _TextLowValue_8.Enter, _TextLowValue_9.Enter, _TextLowValue_10.Enter, _TextLowValue_11.Enter, _TextLowValue_12.Enter, _TextLowValue_13.Enter, _TextLowValue_14.Enter, _TextLowValue_15.Enter
		Dim Index As Short = GetIndex(eventSender)
		
		'---------------------------------------------------------------------------------------------------------
		
		SelectAllText(Me.ActiveControl)
		
		'---------------------------------------------------------------------------------------------------------
	End Sub
	
	''' <summary>
	''' Leaving any lower-bound box calls Validate_Renamed unless Flag_ActualiseFrames is set;
	''' Cancel is never set, so focus always moves on.
	''' </summary>
	Private Sub TextLowValue_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextLowValue_0.Validating, _TextLowValue_1.Validating, _TextLowValue_2.Validating, _TextLowValue_3.Validating, _TextLowValue_4.Validating, _TextLowValue_5.Validating, _TextLowValue_6.Validating, _TextLowValue_7.Validating, _TextLowValue_8.Validating, _TextLowValue_9.Validating, _TextLowValue_10.Validating, _TextLowValue_11.Validating, _TextLowValue_12.Validating, _TextLowValue_13.Validating, _TextLowValue_14.Validating, _TextLowValue_15.Validating
		Dim Index As Short = GetIndex(eventSender)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		
		'----------------------------------------------------------------------
		Call Validate_Renamed()
		'----------------------------------------------------------------------
	End Sub
	
	''' <summary>
	''' Same whole-text selection for the sixteen upper-bound boxes.
	''' </summary>
	Private Sub TextUpValue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _TextUpValue_0.Enter, _TextUpValue_1.Enter, _TextUpValue_2.Enter, _TextUpValue_3.Enter, _TextUpValue_4.Enter, _TextUpValue_5.Enter, _TextUpValue_6.Enter, _TextUpValue_7.Enter, _TextUpValue_8.Enter, _TextUpValue_9.Enter, _TextUpValue_10.Enter, _TextUpValue_11.Enter, _TextUpValue_12.Enter, _TextUpValue_13.Enter, _TextUpValue_14.Enter, _TextUpValue_15.Enter
		Dim Index As Short = GetIndex(eventSender)
		
		'-----------------------------------------------------------------------
		
		SelectAllText(Me.ActiveControl)
		
		'-----------------------------------------------------------------------
	End Sub
	
	''' <summary>
	''' Upper-bound counterpart of TextLowValue_Validating, with the same refresh-flag guard.
	''' </summary>
	Private Sub TextUpValue_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _TextUpValue_0.Validating, _TextUpValue_1.Validating, _TextUpValue_2.Validating, _TextUpValue_3.Validating, _TextUpValue_4.Validating, _TextUpValue_5.Validating, _TextUpValue_6.Validating, _TextUpValue_7.Validating, _TextUpValue_8.Validating, _TextUpValue_9.Validating, _TextUpValue_10.Validating, _TextUpValue_11.Validating, _TextUpValue_12.Validating, _TextUpValue_13.Validating, _TextUpValue_14.Validating, _TextUpValue_15.Validating
		Dim Index As Short = GetIndex(eventSender)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		'--------------------------------------------------------------------
		Call Validate_Renamed()
		'--------------------------------------------------------------------
	End Sub
	
	''' <summary>
	''' Initial-value boxes select their whole content on entry, as the bound boxes do.
	''' </summary>
	Private Sub txtNonRef_KrMax_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonRef_KrMax_Initial.Enter
		
		'----------------------------------------------------------------------------------------
		
		SelectAllText(Me.ActiveControl)
		
		'----------------------------------------------------------------------------------------
	End Sub
	
	''' <summary>
	''' Only Flag_ActualiseFrames is tested before Validate_Renamed; Flag_Initialization is not
	''' checked in the text box handlers.
	''' </summary>
	Private Sub txtNonRef_KrMax_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNonRef_KrMax_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	''' <summary>
	''' Same guarded validation for the non-reference LET E initial value.
	''' </summary>
	Private Sub txtNonRef_LET_E_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNonRef_LET_E_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		
		Call Validate_Renamed()
		
	End Sub
	
	''' <summary>
	''' Whole-text selection for the non-reference LET L initial value.
	''' </summary>
	Private Sub txtNonRef_LET_L_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonRef_LET_L_Initial.Enter
		
		'-----------------------------------------------------------------------
		
		SelectAllText(Me.ActiveControl)
		
		'-----------------------------------------------------------------------
	End Sub
	
	Private Sub txtNonRef_LET_E_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonRef_LET_E_Initial.Enter
		
		'-----------------------------------------------------------------------
		
		SelectAllText(Me.ActiveControl)
		
		'-----------------------------------------------------------------------
	End Sub
	
	''' <summary>
	''' Same guarded validation when leaving the non-reference LET L initial value.
	''' </summary>
	Private Sub txtNonRef_LET_L_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNonRef_LET_L_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	Private Sub txtNonRef_LET_T_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonRef_LET_T_Initial.Enter
		
		'----------------------------------------------------------------------------------------
		
		SelectAllText(Me.ActiveControl)
		
		'----------------------------------------------------------------------------------------
	End Sub
	
	''' <summary>
	''' Same guarded validation for the non-reference LET T initial value.
	''' </summary>
	Private Sub txtNonRef_LET_T_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNonRef_LET_T_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	Private Sub txtNonRef_ModPower_Alpha_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonRef_ModPower_Alpha_Initial.Enter
		
		'----------------------------------------------------------------------------------------
		
		SelectAllText(Me.ActiveControl)
		
		'----------------------------------------------------------------------------------------
	End Sub
	
	''' <summary>
	''' Same guarded validation for the non-reference modified Power alpha initial value.
	''' </summary>
	Private Sub txtnonRef_ModPower_Alpha_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNonRef_ModPower_Alpha_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	Private Sub txtNonRef_ModPower_H_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonRef_ModPower_H_Initial.Enter
		
		'----------------------------------------------------------------------------------------
		
		SelectAllText(Me.ActiveControl)
		
		'----------------------------------------------------------------------------------------
	End Sub
	
	''' <summary>
	''' Same guarded validation for the non-reference modified Power H initial value.
	''' </summary>
	Private Sub txtnonRef_ModPower_H_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNonRef_ModPower_H_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	Private Sub txtNonRef_ModPower_V_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonRef_ModPower_V_Initial.Enter
		
		'----------------------------------------------------------------------------------------
		
		SelectAllText(Me.ActiveControl)
		
		'----------------------------------------------------------------------------------------
	End Sub
	
	''' <summary>
	''' Same guarded validation for the non-reference modified Power V initial value.
	''' </summary>
	Private Sub txtnonRef_ModPower_V_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNonRef_ModPower_V_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	Private Sub txtNonRef_Power_Alpha_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonRef_Power_Alpha_Initial.Enter
		
		'----------------------------------------------------------------------------------------
		
		SelectAllText(Me.ActiveControl)
		
		'----------------------------------------------------------------------------------------
	End Sub
	
	''' <summary>
	''' Same guarded validation for the non-reference power alpha initial value.
	''' </summary>
	Private Sub txtNonRef_Power_Alpha_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNonRef_Power_Alpha_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Call Validate_Renamed()
	End Sub
	
	
	''' <summary>
	''' Selects the whole reference KrMax initial value on entry, like its non-reference
	''' counterpart.
	''' </summary>
	Private Sub txtRef_KrMax_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRef_KrMax_Initial.Enter
		
		'----------------------------------------------------------------------------------------
		
		SelectAllText(Me.ActiveControl)
		
		'----------------------------------------------------------------------------------------
	End Sub
	
End Class
