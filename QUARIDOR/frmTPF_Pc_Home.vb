' Holds the form where the user picks how the Pc curve is defined: zero, fitted data points, a
' log(S^beta) function or a Pc(LET) type. It also edits the log-beta and end-point parameters for
' slot 1, 92 or 93. Typed values go through ValidateLogbeta, which converts them from display
' units into SI fields of VAR_InfoProperties, VAR_LogBetaFit and CapPressure. Actualise_Frames
' then rebuilds every control from those SI values. While it writes the controls,
' Navigation.Flag_ActualiseFrames is set so that the change handlers do not feed the values back
' in. Option Compare Text makes the string tests below case-insensitive, so "log(X^Beta)" and
' "log(X^beta)" count as the same type.
Option Compare Text
Friend Class frmTPF_Pc_Home
	
	''' <summary>
	''' Slot whose data the form shows. Load and Actualise_Frames only keep 1, 92 or 93 and reset
	''' any other value to 1.
	''' </summary>
	Public frmIndex As Integer
	''' <summary>
	''' Control arrays filled in Load from the designer controls whose names carry the matching
	''' prefix, so the code can index them as typed controls.
	''' </summary>
	Public lblLogBeta() As System.Windows.Forms.Label
	Public optCrossOver() As System.Windows.Forms.RadioButton
	Public optionPcType() As System.Windows.Forms.RadioButton
	''' <summary>
	''' Set by Validate_New when the user declines to replace the existing curve; each caller tests
	''' it right after the call and stops if it is set.
	''' </summary>
	Private New_Cancelled As Boolean
	''' <summary>
	''' Set True when ValidateLogbeta fails to convert a box and reset at its next run;
	''' CalculateLogbeta stops when it is set.
	''' </summary>
	Private LogBeta_Error As Boolean
	
	Private Sub frmTPF_Pc_Home_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' The modifier flags sit above bit 16 of KeyData, so dividing by &H10000 moves Shift,
		' Control and Alt to values 1, 2 and 4; Shift+Control gives 3.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		' Publishes the held key in shared Navigation state; KeyUp clears both values to 0.
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	Private Sub frmTPF_Pc_Home_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	
	Private Sub frmTPF_Pc_Home_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim lo_GroupBox As System.Windows.Forms.Control
		Dim MyCtrl As Object

        Dim obj As System.Windows.Forms.Control
        Dim controlArray() As Object
        ' Lets the form-level KeyDown and KeyUp see keys before the focused control does.
        Me.KeyPreview = True

        ' Array.Copy moves the Object array returned by InitArray into the typed array, so the
        ' later indexing (lblLogBeta(1), optCrossOver(0)) works on Label and RadioButton members.
        controlArray = InitArray(Me, "_lblLogBeta_", Nothing)
        ReDim lblLogBeta(controlArray.Length - 1)
        Array.Copy(controlArray, lblLogBeta, lblLogBeta.Length)
        controlArray = InitArray(Me, "_optCrossOver_", Nothing)
        ReDim optCrossOver(controlArray.Length - 1)
        Array.Copy(controlArray, optCrossOver, optCrossOver.Length)
        controlArray = InitArray(Me, "_optionPcType_", Nothing)
        ReDim optionPcType(controlArray.Length - 1)
        Array.Copy(controlArray, optionPcType, optionPcType.Length)

        ' Only slots 1, 92 and 93 belong to this form; any other incoming Indice is replaced by 1
        ' in both the shared index and frmIndex.
        Select Case Indice

            Case 1, 92, 93
                frmIndex = Indice
            Case Else
                frmIndex = 1
                Indice = 1
        End Select
		
		
		' Restores the last saved position, defaulting to 150 and 20 when no setting exists.
		Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CapPressureLeft", CStr(150)))
		Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CapPressureTop", CStr(20)))
		
		Me.Width = 200
		Me.Height = 470
		
		' If the saved top plus about 167 runs past the main height, the top resets. For example,
		' Top 500 with Main_Height 600 gives 666.7 > 600, so Top becomes 20.
		If Me.Top + 2500 / 15 > GEN_Info.Main_Height Then Me.Top = 20
		If Me.Left + 1000 / 15 > GEN_Info.Main_Width Then Me.Left = 67
		
		UpdateFrameFont(Me)
		
		Me.BackColor = Color_Home
		' Paints check boxes and radio buttons on the form, and those together with labels one
		' level inside each GroupBox, in the home colour; deeper nesting is not visited.
		For Each obj In Me.Controls
			If TypeOf obj Is System.Windows.Forms.CheckBox Or TypeOf obj Is System.Windows.Forms.RadioButton Then
				obj.BackColor = Me.BackColor
			End If
			If TypeOf obj Is System.Windows.Forms.GroupBox Then
				obj.BackColor = Me.BackColor
				lo_GroupBox = obj
				For Each MyCtrl In lo_GroupBox.Controls
					If TypeOf MyCtrl Is System.Windows.Forms.CheckBox Or TypeOf MyCtrl Is System.Windows.Forms.Label Or TypeOf MyCtrl Is System.Windows.Forms.RadioButton Then
						MyCtrl.BackColor = Me.BackColor
					End If
				Next 
			End If
		Next obj
		
		' These are coloured by name as well, whatever container they sit in.
		frmAmott.BackColor = Me.BackColor
		_optCrossOver_0.BackColor = Me.BackColor
		_optCrossOver_1.BackColor = Me.BackColor
		cmdValidate_LogBeta.BackColor = Color_Calculate
		
		' So is the default crossover input: with option 0 checked the So box is writable and the
		' Amott box is read-only, which matches the colour set just below.
		optCrossOver(0).Checked = True
		optCrossOver(1).Checked = False
		
		txtLogBeta_Amott.BackColor = Color_Read_Only
	
		
		
		Call GEN_Combo_Unit(cboSat_U, "saturation")
		
		
		
		Call GEN_Combo_Unit(cboLogbeta_Pressure_U, "pressure")
		' The estimate button is enabled only for one particular login name; every other login
		' gets it disabled.
		If Company.Login.ToLower = "talrivik" Then
			cmdPcEst.Enabled = True
		Else
			cmdPcEst.Enabled = False
		End If
		' Marks this form as open in the shared Navigation table; FormClosed clears the entry.
		Navigation.Feuille_Visible(FORM_TPF_PC_HOME) = True
		
	End Sub
	
	Private Sub frmTPF_Pc_Home_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		' The position is saved only in the normal window state, so minimized or maximized
		' coordinates never overwrite the restored ones.
		If Not (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
			SaveSetting((My.Application.Info.Title), "Settings_v8", "CapPressureLeft", CStr(Me.Left))
			SaveSetting((My.Application.Info.Title), "Settings_v8", "CapPressureTop", CStr(Me.Top))
		End If
		
		Navigation.Feuille_Visible(FORM_TPF_PC_HOME) = False
	End Sub
	
	Private Sub cboLogbeta_Pressure_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLogbeta_Pressure_U.SelectedIndexChanged
		' The handlers skip the call while Actualise_Frames is writing controls or while another
		' form is being shown. Otherwise a programmatic change would call ValidateLogbeta, which
		' calls Actualise_Frames again.
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		Call ValidateLogbeta()
	End Sub
	
	Private Sub cboSat_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSat_U.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		Call ValidateLogbeta()
	End Sub
	
	Private Sub checkGraphPc_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkGraphPc.CheckStateChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		Navigation.Feuille_Focus = 0
		' Slot 93 has no graph of its own and shares slot 92's display, so the graph index is
		' mapped before use.
		Select Case Me.frmIndex
			Case Is = 93
				Indice = 92
			Case Else
				Indice = frmIndex
		End Select
		
		' Checked (1) negates to -1 and Unchecked (0) to 0, so CBool yields True only when the box
		' is not unchecked; the graph is then redrawn.
		VAR_DisplayGraph_XY(Indice).Visible = CBool(-checkGraphPc.CheckState)
		Call TPF_Lance_Graph_XY()
		
	End Sub
	
	Private Sub cmdcentri_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCentri.Click
		' Asks before replacing a validated curve, then switches to slot 1 and opens the
		' centrifuge form. Flag_Initialization is held True only while Show runs, so its load does
		' not fire validation handlers. The change is flagged for the engine and the panel is
		' rebuilt.
		Call Validate_New()
		If New_Cancelled Then Exit Sub
		CapPressure.Nul = False
		Indice = 1
		frmIndex = Indice
		Navigation.Flag_Initialization = True
		frmCentri_Pc_Home.Show()
		Navigation.Flag_Initialization = False
		frmCentri_Pc_Home.Activate()
		frmCentri_Pc_Home.Actualise_Frames()
		Navigation.Modif = True
		Navigation.Moteur = False
		TPF_Simul.Modif = True
		Call Actualise_Frames()
	End Sub
	
	''' <summary>
	''' Same sequence as the centrifuge button, but the data-points form opens for the current slot
	''' instead of forcing slot 1.
	''' </summary>
	Private Sub cmdDatapoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDatapoints.Click
		Call Validate_New()
		If New_Cancelled Then Exit Sub
		CapPressure.Nul = False
		Indice = frmIndex
		Navigation.Flag_Initialization = True
		frmTPF_DataPoints.Show()
		Navigation.Flag_Initialization = False
		frmTPF_DataPoints.Activate()
		frmTPF_DataPoints.Actualise_Frames()
		Navigation.Modif = True
		Navigation.Moteur = False
		TPF_Simul.Modif = True
		Call Actualise_Frames()
	End Sub
	
	Private Sub cmdIntCalcul_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIntCalcul.Click
		Call Calcul_Pc_Integrale()
	End Sub
	
	''' <summary>
	''' Only the type string changes here; Actualise_Frames reads it and reveals the log-beta frame
	''' with the values already stored for this slot.
	''' </summary>
	Private Sub cmdLogBeta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLogBeta.Click
		Call Validate_New()
		If New_Cancelled Then Exit Sub
		CapPressure.Nul = False
		Indice = frmIndex
		VAR_InfoProperties(frmIndex).Analytical_Type = "log(X^beta)"
		Navigation.Modif = True
		Navigation.Moteur = False
		TPF_Simul.Modif = True
		Call Actualise_Frames()
	End Sub
	
    ''' <summary>
    ''' Selects the Pc(LET) type for the current slot; Actualise_Frames then shows the LET frame in
    ''' place of the log-beta frame.
    ''' </summary>
    Private Sub cmdLET_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPcEst.Click
		Call Validate_New()
		If New_Cancelled Then Exit Sub
		CapPressure.Nul = False
		Indice = frmIndex
		VAR_InfoProperties(frmIndex).Analytical_Type = "Pc(LET)"
		Navigation.Modif = True
		Navigation.Moteur = False
		TPF_Simul.Modif = True
		
		Call Actualise_Frames()
	End Sub
	
	''' <summary>
	''' Replaces the curve with Pc=0. Nul is always tied to slot 1 and the type "linear", and the
	''' flag overrides the function label in Actualise_Frames.
	''' </summary>
	Private Sub cmdNul_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNul.Click

        Call Validate_New()
        If New_Cancelled Then Exit Sub
        Indice = 1
        frmIndex = Indice

        VAR_InfoProperties(Indice).Analytical_Type = "linear"
        CapPressure.Nul = True
        Call Calcul_Pc_Nul()
        Navigation.Modif = True
        Navigation.Moteur = False
        TPF_Simul.Modif = True
        Call Actualise_Frames()

        ' The graph is marked analytical, and it is redrawn only if it is already shown.
        With VAR_DisplayGraph_XY(Indice)

            .Analytical = True

            If .Visible Then Call TPF_Lance_Graph_XY()
        End With

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
	
	''' <summary>
	''' Opens the data-points form for the current slot without the confirmation or modification
	''' flags used by cmdDatapoints.
	''' </summary>
	Private Sub cmdPcFit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPcFit.Click
		Indice = frmIndex
		Navigation.Flag_Initialization = True
		frmTPF_DataPoints.Show()
		Navigation.Flag_Initialization = False
		frmTPF_DataPoints.Activate()
		frmTPF_DataPoints.Actualise_Frames()
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		Call ValidateLogbeta()
    End Sub

    Private Sub cmdValidate_LogBeta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate_LogBeta.Click

        ' The graph is switched on for the slot (93 mapped to 92) before the fit, so the run
        ' started by CalculateLogbeta has it visible.
        Select Case Me.frmIndex
            Case Is = 93
                VAR_DisplayGraph_XY(92).Visible = True
            Case Else
                VAR_DisplayGraph_XY(frmIndex).Visible = True
        End Select
        Call CalculateLogbeta()
    End Sub
	
	''' <summary>
	''' Reacts only to the option that became checked. The two options act as a pair: whichever is
	''' checked makes its own box writable and the other box read-only.
	''' </summary>
	Private Sub optCrossOver_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optCrossOver_0.CheckedChanged, _optCrossOver_1.CheckedChanged
		If Navigation.Flag_Initialization = True Then Exit Sub
		If eventSender.Checked Then
			Dim Index As Short = getIndex(eventSender)
			
			If optCrossOver(0).Checked Then
				optCrossOver(1).Checked = False
				txtLogBeta_So.BackColor = Color_Write
				txtLogBeta_Amott.BackColor = Color_Read_Only
			Else
				optCrossOver(0).Checked = False
				txtLogBeta_So.BackColor = Color_Read_Only
				txtLogBeta_Amott.BackColor = Color_Write
			End If
		End If
	End Sub
	
	Private Sub optionLogBeta_noThreshold_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLogBeta_NoThreshold.CheckedChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		If eventSender.Checked Then
			
			Call ValidateLogbeta()
		End If
	End Sub
	
	Private Sub optionLogBeta_Threshold_smax_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLogBeta_Threshold_SMax.CheckedChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		If eventSender.Checked Then
			
			Call ValidateLogbeta()
		End If
	End Sub
	
	Private Sub optionLogBeta_Threshold_smin_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLogBeta_Threshold_SMin.CheckedChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		If eventSender.Checked Then
			
			Call ValidateLogbeta()
		End If
	End Sub
	
	''' <summary>
	''' The chosen slot number comes from the option's Tag, and the panel is then rebuilt for that
	''' slot.
	''' </summary>
	Private Sub optionPcType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optionPcType_2.CheckedChanged, _optionPcType_1.CheckedChanged, _optionPcType_0.CheckedChanged
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		If Navigation.Flag_Initialization = True Then Exit Sub
		If eventSender.Checked Then
			Dim Index As Short = getIndex(eventSender)
			
			frmIndex = optionPcType(Index).Tag
			Call Actualise_Frames()
		End If
	End Sub
	
	''' <summary>
	''' Selects the whole content on entry so that typing replaces the old value.
	''' </summary>
	Private Sub txtLogBeta_Amott_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_Amott.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	''' <summary>
	''' Every edit re-runs the whole validation. The Cancel flag is never set, so focus leaves the
	''' box even when conversion fails; the failure is reported only by message.
	''' </summary>
	Private Sub txtLogBeta_Amott_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_Amott.Validating
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call ValidateLogbeta()
		
	End Sub
	
	Private Sub txtLogBeta_beta_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_beta.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtLogBeta_beta_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_beta.Validating
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call ValidateLogbeta()
		
	End Sub
	
	Private Sub txtLogBeta_Po_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_Po.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtLogBeta_Po_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_Po.Validating
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call ValidateLogbeta()
		
	End Sub
	
	Private Sub txtLogBeta_Pt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_Pt.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtLogBeta_Pt_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_Pt.Validating
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call ValidateLogbeta()
		
	End Sub
	
	Private Sub txtLogBeta_So_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLogBeta_So.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtLogBeta_So_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLogBeta_So.Validating
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call ValidateLogbeta()
		
	End Sub
	
	Private Sub txtSatMax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSatMax.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtSatMax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSatMax.Validating
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call ValidateLogbeta()
		
	End Sub
	
	Private Sub txtSatMin_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSatMin.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtSatMin_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSatMin.Validating
		If Navigation.Flag_ActualiseFrames = True Then Exit Sub
		Call ValidateLogbeta()
		
	End Sub
	
	''' <summary>
	''' The format string for each box is kept in its AccessibleDescription. This copies them back
	''' into CapPressure so that the next redraw formats the values the same way.
	''' </summary>
	Public Sub Actualise_Format()
		With CapPressure
			.Sat_Min_F = txtSatMin.AccessibleDescription
			.Sat_Max_F = txtSatMax.AccessibleDescription
			.LogBeta_Po_F = txtLogBeta_Po.AccessibleDescription
			.LogBeta_Pt_F = txtLogBeta_Pt.AccessibleDescription
			.LogBeta_beta_F = txtLogBeta_beta.AccessibleDescription
			.LogBeta_So_F = txtLogBeta_So.AccessibleDescription
			.LogBeta_Amott_F = txtLogBeta_Amott.AccessibleDescription
			.Int_F = txtIntCalcul.AccessibleDescription
		End With
	End Sub
	
	''' <summary>
	''' Rebuilds the whole panel from stored SI values for frmIndex: the type option, graph check,
	''' labels, saturation range, and the log-beta or LET parameters in the chosen units. It also
	''' sizes the form and sets its height and width.
	''' </summary>
	Public Sub Actualise_Frames()

        Dim Hauteur, Num_Feuille, NbPoints, i As Integer
        Dim SatF, SatF_SI, LogBeta_Po_F, LogBeta_Pt_F, facteur_sat, facteur_pressure, Permeability, porosity As Double
        Dim test As Boolean
        
        Hauteur = 0
        ' Guards every change handler while controls are written below; it is cleared near the
        ' end.
        Navigation.Flag_ActualiseFrames = True
		' Indice is saved here and restored before the flag is cleared, so callers see it
		' unchanged.
		Num_Feuille = Indice
		' Slot 92 checks option 1 and 93 checks option 2 (frmIndex - 91); any other slot is forced
		' to 1 and option 0. Both 92 and 93 read the graph flag of slot 92.
		Select Case frmIndex
			Case 92, 93
				optionPcType(frmIndex - 91).Checked = True
				' CInt(True) is -1, and Abs makes it 1, which is CheckState.Checked.
				checkGraphPc.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(92).Visible))
            Case Else
				frmIndex = 1
				optionPcType(0).Checked = True
                checkGraphPc.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(frmIndex).Visible))
        End Select
		
		
        NbPoints = VAR_DataPoints(frmIndex).NbPoints
        lblDataPoints.Text = "nb points = " & Format(NbPoints, "0")

        lblAnalytical.Text = "function: " & VAR_InfoProperties(frmIndex).Analytical_Type
		' With text comparison, a stored "log(X^Beta)" also gets relabelled here, since
		' ValidateLogbeta writes that spelling.
		If lblAnalytical.Text = "function: log(X^beta)" Then lblAnalytical.Text = "function: log(S^beta)"
		
		If CapPressure.Nul = True Then lblAnalytical.Text = "function: Pc=0"

		lblSatMin.Text = RefFluid.Name & " min sat"
		lblSatMax.Text = RefFluid.Name & " max sat"
		
        ' An unknown saturation unit gives a near-zero factor; it falls back to fractions with
        ' factor 1 so the divisions below stay finite. Example: an SI value of 0.25 with factor
        ' 0.01 displays as 25.
        facteur_sat = Factor_Unit("saturation", CapPressure.Sat_U)
		
		If facteur_sat < 10 ^ - 30 Then
			CapPressure.Sat_U = "frac."
			facteur_sat = 1
		End If
		cboSat_U.Text = CapPressure.Sat_U
		
		With VAR_InfoProperties(frmIndex)
			
			SatF_SI = VAR_LogBetaFit(frmIndex).Smax_SI
			SatF = SatF_SI / facteur_sat
			
			.LargerX_Value_F = CapPressure.Sat_Max_F
			txtSatMax.Text = Format(SatF, .LargerX_Value_F)
			txtSatMax.AccessibleDescription = .LargerX_Value_F
			
			SatF_SI = VAR_LogBetaFit(frmIndex).Smin_SI
			SatF = SatF_SI / facteur_sat
			
			.LowerX_Value_F = CapPressure.Sat_Min_F
			txtSatMin.Text = Format(SatF, .LowerX_Value_F)
			txtSatMin.AccessibleDescription = .LowerX_Value_F
		End With

        ' The ShowingLessOption setting defaults to True when absent. It hides the data-points
        ' frame and stacks the analytical frame and graph check 7 pixels apart below the type
        ' frame.
        test = Convert.ToBoolean(GetSetting(My.Application.Info.Title, "Settings_v8", "ShowingLessOption", "True"))
        If test = True Then
            frameDataPoints.Visible = False
            frameAnalytical.Top = framePcType.Top + framePcType.Height + 7
            checkGraphPc.Top = frameAnalytical.Top + frameAnalytical.Height + 7
        End If
        ' Baseline form height; the log-beta and LET branches replace it with their own frame's
        ' bottom.
        Hauteur = checkGraphPc.Top + checkGraphPc.Height + 40


		Select Case VAR_InfoProperties(frmIndex).Analytical_Type
            Case "log(X^beta)"
                With VAR_LogBetaFit(frmIndex)
                    frameLogBeta.Visible = True
                    FrameEndPoints.Visible = True
                    frameLET.Visible = False
                    Hauteur = frameLogBeta.Top + frameLogBeta.Height + 40
                    ' The threshold string picks the formula picture and option. Pt is shown only
                    ' with a threshold, while beta, So and the Amott choice are shown only without
                    ' one.
                    Pict_Logbeta_general.Visible = (.Threshold = "nothreshold")
                    pict_LogBeta_treshold_Min.Visible = (.Threshold = "threshold_Smin")
                    pict_LogBeta_treshold_Max.Visible = (.Threshold = "threshold_Smax")
                    optionLogBeta_Threshold_SMin.Checked = (.Threshold = "threshold_Smin")
                    optionLogBeta_Threshold_SMax.Checked = (.Threshold = "threshold_Smax")
                    optionLogBeta_NoThreshold.Checked = (.Threshold = "nothreshold")
                    lblLogBeta(1).Visible = (.Threshold <> "nothreshold")
                    txtLogBeta_Pt.Visible = (.Threshold <> "nothreshold")
                    For i = 2 To 3
                        lblLogBeta(i).Visible = (.Threshold = "nothreshold")
                    Next i
                    txtLogBeta_beta.Visible = (.Threshold = "nothreshold")
                    txtLogBeta_So.Visible = (.Threshold = "nothreshold")
                    ' The Amott option names the reference fluid for imbibition and the other
                    ' fluid for any other displacement type.
                    If TPF_flow.DisplacementType = "imbibition" Then
                        optCrossOver(1).Text = "Amott I" & RefFluid.Name
                    Else
                        optCrossOver(1).Text = "Amott I" & NonRefFluid.Name
                    End If
                    frmAmott.Visible = (.Threshold = "nothreshold")
                    txtLogBeta_Amott.Visible = (.Threshold = "nothreshold")
                    ' An empty pressure unit defaults to bar, and a unit Factor_Unit does not
                    ' recognise falls back to Pa with factor 1.
                    If CapPressure.LogBeta_Pressure_U = "" Then CapPressure.LogBeta_Pressure_U = "bar"

                    cboLogbeta_Pressure_U.Text = CapPressure.LogBeta_Pressure_U
                    facteur_pressure = Factor_Unit("pressure", CapPressure.LogBeta_Pressure_U)
                    If facteur_pressure < 10 ^ - 30 Then
                        CapPressure.LogBeta_Pressure_U = "Pa"
                        facteur_pressure = 1
                    End If

                    ' Each threshold mode keeps its own Po (PoSmax_SI, PoSmin_SI, Po_SI), so
                    ' switching mode shows that mode's stored value. An unknown Threshold leaves
                    ' the display at 0.
                    Select Case .Threshold
                        Case "threshold_Smax"
                            LogBeta_Po_F = .PoSmax_SI / facteur_pressure
                        Case "threshold_Smin"
                            LogBeta_Po_F = .PoSmin_SI / facteur_pressure
                        Case "nothreshold"
                            LogBeta_Po_F = .Po_SI / facteur_pressure

                    End Select


                    txtLogBeta_Po.Text = Format(LogBeta_Po_F, CapPressure.LogBeta_Po_F)
                    txtLogBeta_Po.AccessibleDescription = CapPressure.LogBeta_Po_F

                    LogBeta_Pt_F = .Pt_SI / facteur_pressure
                    txtLogBeta_Pt.Text = Format(LogBeta_Pt_F, CapPressure.LogBeta_Pt_F)
                    txtLogBeta_Pt.AccessibleDescription = CapPressure.LogBeta_Pt_F

                    txtLogBeta_beta.Text = Format(.beta_SI, CapPressure.LogBeta_beta_F)
                    txtLogBeta_beta.AccessibleDescription = CapPressure.LogBeta_beta_F

                    ' Whichever of So and Amott is the input, the other is recomputed from the
                    ' range before both are shown; option 0 means So is the input.
                    If optCrossOver(0).Checked Then
                        Call Calculate_Amott()
                    Else
                        Call Calculate_So()
                    End If

                    ' So is shown in the saturation unit, while the Amott index is dimensionless
                    ' and is shown as stored.
                    LogBeta_Pt_F = .So_SI / facteur_sat
                    txtLogBeta_So.Text = Format(LogBeta_Pt_F, CapPressure.LogBeta_So_F)
                    txtLogBeta_So.AccessibleDescription = CapPressure.LogBeta_So_F

                    txtLogBeta_Amott.Text = Format(CapPressure.LogBeta_Amott_SI, CapPressure.LogBeta_Amott_F)

                    txtLogBeta_Amott.AccessibleDescription = CapPressure.LogBeta_Amott_F

                    ' The permeability is scaled by 1e15 and clamped to at least 1e-6 so the
                    ' square root never divides by zero. Example: porosity 0.2 and scaled
                    ' permeability 100 give 6.24 * 0.2 / 10 = 0.1248, shown with the Po format.
                    porosity = Sample.Porosity_SI
                    Permeability = Sample.Permeability_Abs_SI * 1000000000000000
                    If porosity <> 0 And Permeability <> 0 Then
                        If Permeability < 0.000001 Then Permeability = 0.000001
                        LogBeta_Pt_F = 6.24 * porosity / Math.Sqrt(Permeability)
                        txt_Po_estimate.Text = Format(LogBeta_Pt_F, CapPressure.LogBeta_Po_F)
                        ToolTip1.SetToolTip(txt_Po_estimate, "Calculation successful")
                    Else
                        txt_Po_estimate.Text = "NA"
                        ToolTip1.SetToolTip(txt_Po_estimate, "Need porosity and abs permeability values")
                    End If

                    ' Widens the form just enough for the log-beta frame plus a 20-pixel margin.
                    Me.Width = frameLogBeta.Left + frameLogBeta.Width + 20

                End With
            ' The LET branch reuses the log-beta end-point controls and puts frameLET where
            ' frameLogBeta sits, so the height is taken from frameLogBeta.Top plus the LET frame's
            ' height. This branch shows no Po estimate.
            Case "Pc(LET)"
                With VAR_LogBetaFit(frmIndex)
                    frameLogBeta.Visible = False

                    frameLET.Visible = True
                    FrameEndPoints.Visible = True
                    Hauteur = frameLogBeta.Top + frameLET.Height + 40

                    frameLET.Top = frameLogBeta.Top
                    frameLET.Left = frameLogBeta.Left

                    Pict_Logbeta_general.Visible = (.Threshold = "nothreshold")
                    pict_LogBeta_treshold_Min.Visible = (.Threshold = "threshold_Smin")
                    pict_LogBeta_treshold_Max.Visible = (.Threshold = "threshold_Smax")
                    optionLogBeta_Threshold_SMin.Checked = (.Threshold = "threshold_Smin")
                    optionLogBeta_Threshold_SMax.Checked = (.Threshold = "threshold_Smax")
                    optionLogBeta_NoThreshold.Checked = (.Threshold = "nothreshold")
                    lblLogBeta(1).Visible = (.Threshold <> "nothreshold")
                    txtLogBeta_Pt.Visible = (.Threshold <> "nothreshold")
                    For i = 2 To 3
                        lblLogBeta(i).Visible = (.Threshold = "nothreshold")
                    Next i
                    txtLogBeta_beta.Visible = (.Threshold = "nothreshold")
                    txtLogBeta_So.Visible = (.Threshold = "nothreshold")

                    If TPF_flow.DisplacementType = "imbibition" Then
                        optCrossOver(1).Text = "Amott I" & RefFluid.Name
                    Else
                        optCrossOver(1).Text = "Amott I" & NonRefFluid.Name
                    End If
                    frmAmott.Visible = (.Threshold = "nothreshold")
                    txtLogBeta_Amott.Visible = (.Threshold = "nothreshold")
                    If CapPressure.LogBeta_Pressure_U = "" Then CapPressure.LogBeta_Pressure_U = "bar"

                    cboLogbeta_Pressure_U.Text = CapPressure.LogBeta_Pressure_U
                    facteur_pressure = Factor_Unit("pressure", CapPressure.LogBeta_Pressure_U)
                    If facteur_pressure < 10 ^ - 30 Then
                        CapPressure.LogBeta_Pressure_U = "Pa"
                        facteur_pressure = 1
                    End If

                    Select Case .Threshold
                        Case "threshold_Smax"
                            LogBeta_Po_F = .PoSmax_SI / facteur_pressure
                        Case "threshold_Smin"
                            LogBeta_Po_F = .PoSmin_SI / facteur_pressure
                        Case "nothreshold"
                            LogBeta_Po_F = .Po_SI / facteur_pressure

                    End Select


                    txtLogBeta_Po.Text = Format(LogBeta_Po_F, CapPressure.LogBeta_Po_F)
                    txtLogBeta_Po.AccessibleDescription = CapPressure.LogBeta_Po_F

                    LogBeta_Pt_F = .Pt_SI / facteur_pressure
                    txtLogBeta_Pt.Text = Format(LogBeta_Pt_F, CapPressure.LogBeta_Pt_F)
                    txtLogBeta_Pt.AccessibleDescription = CapPressure.LogBeta_Pt_F

                    txtLogBeta_beta.Text = Format(.beta_SI, CapPressure.LogBeta_beta_F)
                    txtLogBeta_beta.AccessibleDescription = CapPressure.LogBeta_beta_F

                    If optCrossOver(0).Checked Then
                        Call Calculate_Amott()
                    Else
                        Call Calculate_So()
                    End If

                    LogBeta_Pt_F = .So_SI / facteur_sat
                    txtLogBeta_So.Text = Format(LogBeta_Pt_F, CapPressure.LogBeta_So_F)
                    txtLogBeta_So.AccessibleDescription = CapPressure.LogBeta_So_F

                    txtLogBeta_Amott.Text = Format(CapPressure.LogBeta_Amott_SI, CapPressure.LogBeta_Amott_F)
                    txtLogBeta_Amott.AccessibleDescription = CapPressure.LogBeta_Amott_F

                    Me.Width = frameLogBeta.Left + frameLogBeta.Width + 20

                End With

            ' Linear, data-point or other types hide all parameter frames and shrink the form to
            ' the type frame.
            Case Else
                frameLogBeta.Visible = False
                FrameEndPoints.Visible = False
                frameLET.Visible = False
                Me.Width = framePcType.Width + 25
        End Select

        With VAR_InfoGraph_XY(frmIndex)
            ' The integral is shown in the graph's Y unit: SI value divided by UnitYFactor, minus
            ' UnitYshift.
            txtIntCalcul.Text = Format(CapPressure.Int_SI / .UnitYFactor - .UnitYshift, CapPressure.Int_F)
            txtIntCalcul.AccessibleDescription = CapPressure.Int_F
        End With

        Me.Height = Hauteur
		
		
		Indice = Num_Feuille
		
		Navigation.Flag_ActualiseFrames = False
		
		' A free licence locks the form to option 0. The guard flag is already cleared, so if
		' another option was checked, this raises optionPcType_CheckedChanged, which rebuilds the
		' panel for option 0's slot.
		If Company.LicenseType = "free" Then
			_optionPcType_0.Checked = True
			_optionPcType_1.Enabled = False
			_optionPcType_2.Enabled = False
		End If
		
	End Sub
	
	''' <summary>
	''' Integrates the current curve over the saturation range. The integral is worked out
	''' analytically where possible and numerically otherwise, then stored in CapPressure.Int_SI and
	''' shown.
	''' </summary>
	Private Sub Calcul_Pc_Integrale()
        Dim Int_SI, Resultat As Double
        Dim Y_OK As Boolean
        Dim F_Analytical As String
		Dim Num_Feuille As Integer
		
		F_Analytical = ""
		
		On Error GoTo Erreur
		' The shared Indice is saved and put back on both the normal and the error exit.
		Num_Feuille = Indice
		
        Select Case frmIndex
            Case 1, 92, 93
                Indice = frmIndex
            Case Else
                Indice = 1
                frmIndex = Indice
		End Select
		

        ' Width of the saturation range. Example: Smin 0.2 and Smax 0.8 give 0.6, so a result of
        ' 1500 becomes an Int_SI of 900.
        Int_SI = VAR_InfoProperties(Indice).LargerX_Values_SI _
                - VAR_InfoProperties(Indice).LowerX_Values_SI

        ' Types other than Pc(LET) integrate over the normalised range 0..1, while LET integrates
        ' over the stored Smin..Smax.
        If VAR_InfoProperties(Indice).Analytical_Type <> "Pc(LET)" Then

            Call Calcul_Analytical_Integration(0, 1, Resultat, F_Analytical)
        Else

            Call Calcul_Analytical_Integration(VAR_LogBetaFit(Indice).Smin_SI, VAR_LogBetaFit(Indice).Smax_SI, Resultat, F_Analytical)

        End If

        ' An empty F_Analytical means the analytical integration succeeded. Otherwise numerical
        ' integration over 0..1 is tried, and Int_SI is kept unchanged unless it reports Y_OK.
        If F_Analytical = "" Then
            CapPressure.Int_SI = Resultat * Int_SI
        Else
            Call Calcul_Numerical_Integration(0, 1, Resultat, Y_OK)
            If Y_OK = True Then CapPressure.Int_SI = Resultat * Int_SI
		End If
		
        With VAR_InfoGraph_XY(Indice)

            txtIntCalcul.Text = Format(CapPressure.Int_SI / .UnitYFactor - .UnitYshift, CapPressure.Int_F)

            txtIntCalcul.AccessibleDescription = CapPressure.Int_F

        End With		
		
		
        Indice = Num_Feuille
        Exit Sub

' Shows the message left in F_Analytical by the integration routine, or a generic one if none was
' set.
Erreur: 
        If F_Analytical = "" Then

            F_Analytical = "error calculating Pc"
        End If
		
		MsgBox(F_Analytical)
		Indice = Num_Feuille
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Builds the Pc=0 curve in slot 1: two edit points at X=0 and X=1 with Y=0, and a row-3 value
	''' of 1 at both. The points are fitted linearly, the end points are updated and the engine
	''' runs.
	''' </summary>
	Private Sub Calcul_Pc_Nul()
        Dim NbPoints As Integer
		
		Indice = 1
		frmIndex = 1
		
        NbPoints = 2

        VAR_EditPoints(Indice).NbPoints = NbPoints
        ' Values_SI is dimensioned 0..3 by 0..NbPoints, and only indices from 1 upward are filled.
        ReDim VAR_EditPoints(Indice).Values_SI(3, NbPoints)

        With VAR_EditPoints(Indice)
            .Values_SI(1, 1) = 0
            .Values_SI(1, NbPoints) = 1
            .Values_SI(2, 1) = 0
            .Values_SI(2, NbPoints) = 0
            .Values_SI(3, 1) = 1
            .Values_SI(3, NbPoints) = 1
        End With

        VAR_InfoProperties(Indice).LowerX_Values_SI = 0
        VAR_InfoProperties(Indice).LargerX_Values_SI = 1

        Call GEN_CalculFit_Linear()
        Call TPF_Calcul_EndPoints()
        With VAR_DisplayGraph_XY(Indice)
            .Analytical = True

        End With

        ' "from Pc" is set as the saturation end-point source only when none has been chosen yet.
        If TwoPhaseFlow.SatMinMax_Type = "" Then TwoPhaseFlow.SatMinMax_Type = "from Pc"
		Call TPF_Moteur()
		System.Windows.Forms.Cursor.Current = Cursors.Default
		
	End Sub
	
	''' <summary>
	''' Derives the Amott index from So and the saturation range. Example: Smin 0.2, Smax 0.8 and So
	''' 0.35 give (0.35-0.2)/0.6 = 0.25 for imbibition and (0.8-0.35)/0.6 = 0.75 for drainage.
	''' </summary>
	Private Sub Calculate_Amott()
		
		With VAR_InfoProperties(frmIndex)
			' A range of 1e-10 or less, or any other displacement type, leaves the stored index
			' untouched instead of dividing by nearly zero.
			If .LargerX_Values_SI - .LowerX_Values_SI > 0.0000000001 Then
				
                If TPF_flow.DisplacementType = "imbibition" Then CapPressure.LogBeta_Amott_SI = (CapPressure.LogBeta_So_SI - .LowerX_Values_SI) / (.LargerX_Values_SI - .LowerX_Values_SI)
				
                If TPF_flow.DisplacementType = "drainage" Then CapPressure.LogBeta_Amott_SI = (.LargerX_Values_SI - CapPressure.LogBeta_So_SI) / (.LargerX_Values_SI - .LowerX_Values_SI)
			End If		
		End With
		
	End Sub
	
	''' <summary>
	''' Inverse of Calculate_Amott. Example: Amott 0.25 with range 0.2..0.8 gives 0.25*0.6+0.2 =
	''' 0.35 for imbibition and 0.8-0.15 = 0.65 for drainage.
	''' </summary>
	Private Sub Calculate_So()
		
		With VAR_InfoProperties(frmIndex)
			
            If TPF_flow.DisplacementType = "imbibition" Then CapPressure.LogBeta_So_SI = CapPressure.LogBeta_Amott_SI * (.LargerX_Values_SI - .LowerX_Values_SI) + .LowerX_Values_SI
			
            If TPF_flow.DisplacementType = "drainage" Then CapPressure.LogBeta_So_SI = -CapPressure.LogBeta_Amott_SI * (.LargerX_Values_SI - .LowerX_Values_SI) + .LargerX_Values_SI
		End With
		
	End Sub
	
	''' <summary>
	''' Runs when the user asks for the log-beta fit. It validates the boxes, checks Po, beta and
	''' So, and then recomputes the end points and runs the engine.
	''' </summary>
	Private Sub CalculateLogbeta()
        Dim str_Msg As String
        Dim erreur As Boolean
		erreur = False
		str_Msg = ""
		
		On Error GoTo Erreur
		
		
		Call ValidateLogbeta()
		
		' Written after validation so the stored type has this exact spelling, replacing the one
		' ValidateLogbeta wrote.
		VAR_InfoProperties(frmIndex).Analytical_Type = "log(X^beta)"
		
		If LogBeta_Error Then Exit Sub
		' The checks below only warn, except that a negative Po is reset to 0. Execution then
		' continues to the engine run whatever they find.
		With VAR_LogBetaFit(frmIndex)
            If .Po_SI < 0 Then
                str_Msg = "error: Po must be >0 "
                .Po_SI = 0
                MsgBox(str_Msg)
            Else
                If .Threshold = "" Then .Threshold = "nothreshold"

                Select Case .Threshold
                    Case "threshold_Smax", "threshold_Smin"
                    Case "nothreshold"

                        If .beta_SI < 1.0E-10 Then

                            str_Msg = "value of beta cannot be zero or negative "
                            MsgBox(str_Msg)
                        Else
                            ' So_Adim is So on the normalised 0..1 scale. Values within 1e-10 of
                            ' either end get a warning that a threshold option should be used.
                            If .So_Adim < 0 Or .So_Adim > 1 Then
                                str_Msg = "So must be in the saturation interval"
                                MsgBox(str_Msg)
                            ElseIf 1 - .So_Adim < 1.0E-10 Then

                                str_Msg = "So is equal to maximum saturation:  a difference of 10^-10 will be used , but you should use the threshold option"
                                MsgBox(str_Msg)

                            ElseIf .So_Adim < 1.0E-10 Then
                                str_Msg = "So cannot be exactly equal to minimum saturation a difference of 10^-10 will be used , but you should use the threshold option"
                                MsgBox(str_Msg)

                            End If
                        End If
                    Case Else
                End Select
            End If
		End With
		
		
		
		' Marks the data modified and recomputes end points, and points Indice at this slot before
		' the engine runs on it.
		Navigation.Feuille_Focus = 0
		Navigation.Modif = True
		TPF_Simul.Modif = True
		Call TPF_Calcul_EndPoints()
		VAR_DisplayGraph_XY(frmIndex).Analytical = True
		
		Indice = frmIndex
		
		If TwoPhaseFlow.SatMinMax_Type = "" Then TwoPhaseFlow.SatMinMax_Type = "from Pc"
		Call TPF_Moteur()
		System.Windows.Forms.Cursor.Current = Cursors.Default
		
		Exit Sub
Erreur: 
		
		System.Windows.Forms.Cursor.Current = Cursors.Default
		MsgBox("error: non-numeric or missing data")
		
	End Sub
	
	Private Sub Validate_New()
		
        ' A style value of 35 is Yes/No/Cancel (3) plus the question icon (32).
        Dim ans, str_Msg, str_Title As Object
        Dim erreur As Boolean
        erreur = False
		
		On Error GoTo Erreur
		
		str_Msg = "this action will erease the existing Pc. Continue ?"
		ans = 35
		str_Title = "start a new Pc curve "
		' Cleared first so that a cancel from an earlier call does not carry over. The question is
		' asked only when CapPressure.Validated is set, and only Yes lets the caller go on.
		New_Cancelled = False
		If CapPressure.Validated = True Then
			
			ans = MsgBox(str_Msg, CInt(ans), str_Title)
			
			Select Case ans
				Case MsgBoxResult.No
					New_Cancelled = True
					Exit Sub
				Case MsgBoxResult.Cancel
					New_Cancelled = True
					Exit Sub
				Case Else
			End Select
		End If
		
		
		Exit Sub
Erreur: 
		
		
        ' On an error, error number 32755 shows no message and any other shows the generic one.
        ' New_Cancelled stays False, so the caller proceeds.
        If Err.Number <> 32755 Then
            MsgBox("error : nonnumeric or missing data")
        End If
    End Sub
	
	Private Sub ValidateLogbeta()

        Dim OK As Boolean
        Dim fact, PressureF As Double

		OK = False		
        ' With Pc = 0 or a fit on data points chosen the log(X^beta) boxes are hidden; Mono validates them
        ' all as the window closes, which must not bring the log(X^beta) type back.
        If Not frameLogBeta.Visible Then Exit Sub

        On Error GoTo Erreur

        ' Cleared at the start so that a failure from an earlier call does not block
        ' CalculateLogbeta once the boxes convert.
        LogBeta_Error = False
        ' Threshold starts at "nothreshold" and is then overridden by whichever threshold option
        ' is checked.
        VAR_LogBetaFit(frmIndex).Threshold = "nothreshold"
		
		If optionLogBeta_Threshold_SMin.Checked Then
            VAR_LogBetaFit(frmIndex).Threshold = "threshold_Smin"
        End If

        If optionLogBeta_Threshold_SMax.Checked Then
            VAR_LogBetaFit(frmIndex).Threshold = "threshold_Smax"
        End If
        ' The unit is read back from the combo; an unknown unit falls back to fractions with
        ' factor 1, as in Actualise_Frames.
        CapPressure.Sat_U = cboSat_U.Text
        fact = Factor_Unit("saturation", CapPressure.Sat_U)

        If fact < 10 ^ - 30 Then
            CapPressure.Sat_U = "frac."
            fact = 1.0#
        End If

		With VAR_InfoProperties(frmIndex)
			.Analytical_Type = "log(X^Beta)"
			' CDbl raises on empty or non-numeric text, which jumps to Erreur. Values assigned
			' before that point stay stored.
			.LowerX_Values_SI = fact * CDbl(txtSatMin.Text)
            .LargerX_Values_SI = fact * CDbl(txtSatMax.Text)
            ' Slot 1's log-beta range is overwritten as well, whichever slot is being edited.
            VAR_LogBetaFit(1).Smax_SI = .LargerX_Values_SI
            VAR_LogBetaFit(1).Smin_SI = .LowerX_Values_SI
			VAR_LogBetaFit(frmIndex).Smax_SI = .LargerX_Values_SI
			VAR_LogBetaFit(frmIndex).Smin_SI = .LowerX_Values_SI
		End With
		
        CapPressure.LogBeta_Pressure_U = cboLogbeta_Pressure_U.Text
        PressureF = Factor_Unit("pressure", CapPressure.LogBeta_Pressure_U)
		
        With VAR_LogBetaFit(frmIndex)
            If .Threshold = "" Then .Threshold = "nothreshold"

            ' Only the boxes used by the active mode are read, and the hidden ones are ignored.
            ' Example: with a pressure factor of 100000, typing 0.5 stores 50000.
            Select Case .Threshold
                Case "threshold_Smax"
                    .PoSmax_SI = PressureF * CDbl(txtLogBeta_Po.Text)
                    .Pt_SI = PressureF * CDbl(txtLogBeta_Pt.Text)
                Case "threshold_Smin"
                    .PoSmin_SI = PressureF * CDbl(txtLogBeta_Po.Text)
                    .Pt_SI = PressureF * CDbl(txtLogBeta_Pt.Text)
                Case "nothreshold"
                    .Po_SI = PressureF * CDbl(txtLogBeta_Po.Text)
                    .beta_SI = CDbl(txtLogBeta_beta.Text)
                    ' So is typed in the saturation unit and scaled to SI, and the Amott index is
                    ' stored as typed.
                    CapPressure.LogBeta_So_SI = CDbl(txtLogBeta_So.Text) * fact
                    CapPressure.LogBeta_Amott_SI = CDbl(txtLogBeta_Amott.Text)
                    ' With the Amott index as input, So is derived from it before it sets the curve.
                    If optCrossOver(1).Checked Then Call Calculate_So()

                    ' Indice is pointed at the edited slot before So is normalised by
                    ' GEN_Calcul_XAdim into So_Adim, which CalculateLogbeta checks.
                    Indice = frmIndex
                    .So_SI = CapPressure.LogBeta_So_SI

                    .So_Adim = GEN_Calcul_XAdim(CapPressure.LogBeta_So_SI)

            End Select

        End With

        ' After storing, the formats are captured and the panel is redrawn. The redraw recomputes
        ' whichever of So or Amott is derived and shows the canonical values.
        Navigation.Modif = True
		TPF_Simul.Modif = True
        Call Actualise_Format()
        Call Actualise_Frames()


        Exit Sub
' On any conversion failure the flag stops a following CalculateLogbeta. The panel is not redrawn,
' so the boxes keep what the user typed.
Erreur: 

        LogBeta_Error = True
        MsgBox("error: non-numeric or missing data")
    End Sub
End Class
