' Edits the starting values of the USS permeability fit (permeability, inertial coefficient,
' Klinkenberg coefficient and porosity), their bounds, the pressure curves to fit and a time
' window for the cost, then runs a direct simulation or an optimisation. Data moves both ways
' between the shared Permeability and Permeability_USS records and the controls: Actualise_Frames
' writes SI values into the boxes in the chosen display units, and Validate_Renamed reads them
' back to SI and may then call frmPERM_Home.PERM_Moteur. While Actualise_Frames runs,
' Navigation.Flag_ActualiseFrames is set, so the change handlers ignore the events it raises.
' Lance_Sim_ou_Opt validates, preprocesses, runs the chosen calculation and restores Nb_Maille.
Option Compare Text
Option Strict Off
Option Explicit On

Friend Class frmPERM_Calcul_USS
	Inherits System.Windows.Forms.Form
	Dim Flag_Actualise_Graph As Boolean
	''' <summary>
	''' KeyData \ &amp;H10000 moves the Shift, Control and Alt flags down to 1, 2 and 4, and And 7
	''' keeps only those. For example, Ctrl+S gives KeyData &amp;H20053, which becomes 2. Both
	''' values are left in Navigation for other code to read.
	''' </summary>
	Private Sub frmPERM_Calcul_USS_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And 7
	End Sub
	''' <summary>
	''' Clearing both values means a released key is no longer reported as held.
	''' </summary>
	Private Sub frmPERM_Calcul_USS_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	Private Sub frmPERM_Calcul_USS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' KeyPreview lets the form's key handlers see keystrokes before the focused control does.
		KeyPreview = True
		Dim ArrayTmp() As Object
		' Each control-name prefix goes to InitArray, and the array it returns is copied into the
		' matching field. Index i then addresses parameter i in every array: 0 permeability, 1
		' beta, 2 b, 3 porosity, as the unit choices in Actualise_Frames show.
		ArrayTmp = InitArray(Me, "_CheckBounds_", Nothing)
		ReDim CheckBounds(ArrayTmp.Length - 1)
		Array.Copy(ArrayTmp, CheckBounds, CheckBounds.Length)
		ArrayTmp = InitArray(Me, "_FrameBounds_", Nothing)
		ReDim FrameBounds(ArrayTmp.Length - 1)
		Array.Copy(ArrayTmp, FrameBounds, FrameBounds.Length)
		ArrayTmp = InitArray(Me, "_TextLowValue_", Nothing)
		ReDim TextLowValue(ArrayTmp.Length - 1)
		Array.Copy(ArrayTmp, TextLowValue, TextLowValue.Length)
		ArrayTmp = InitArray(Me, "_TextUpValue_", Nothing)
		ReDim TextUpValue(ArrayTmp.Length - 1)
		Array.Copy(ArrayTmp, TextUpValue, TextUpValue.Length)
		ArrayTmp = InitArray(Me, "_checkP_Fit_", Nothing)
		ReDim checkP_Fit(ArrayTmp.Length - 1)
		Array.Copy(ArrayTmp, checkP_Fit, checkP_Fit.Length)
		ArrayTmp = InitArray(Me, "_txtOpt_Borne_", Nothing)
		ReDim txtOpt_Borne(ArrayTmp.Length - 1)
		Array.Copy(ArrayTmp, txtOpt_Borne, txtOpt_Borne.Length)
		
		UpdateFrameFont(Me)
		
		' The saved position is read back with defaults of 135 and 0. The two tests below move the
		' form back when it would fall outside the main window. For example, with Main_Height 600
		' and a saved Top of 500, 500 + 166 = 666 > 600, so Top becomes 20.
		Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_Calcul_USSLeft", CStr(135))))
		Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_Calcul_USSTop", CStr(0))))
		Me.Width = 450
		Me.Height = 410
		If Top + 166 > GEN_Info.Main_Height Then Top = 20
		If Left + 66 > GEN_Info.Main_Width Then Left = 66
		
		cmdrun.BackColor = Color_Calculate
		cmdAccept.BackColor = Color_Accept
		cmdSimDirect.BackColor = Color_Calculate
		cmdStop.BackColor = Color_Stop
		cmdCurveBackUp.BackColor = Color_Simul
		
		' Each combo is filled with the units of one quantity. The selected text is set later, by
		' Actualise_Frames.
		GEN_Combo_Unit(cboUnit_K, "permeability")
		GEN_Combo_Unit(cboUnit_Beta, "inverse_length")
		GEN_Combo_Unit(cboUnit_b, "pressure")
		GEN_Combo_Unit(cboUnit_Phi, "porosity")
		GEN_Combo_Unit(cboUnit_Optim_Borne, "time")
		
		' The darcypress category gives the curve options up/down labels and shows the tubing
		' option. Other categories label the options P1/P2 and hide it. Each branch also moves the
		' correction checkboxes to fit the layout.
		If GEN_Info.Categorie = "darcypress" Then
			checkP_Fit(1).Text = "down"
			checkP_Fit(2).Text = "up"
			checkP_Fit(3).Text = "down and up"
			checkTubing.Visible = True
			Check_Klinken_USS_corr.Top = 16
			Check_Inertial_USS_corr.Top = 34
			checkTubing.Top = 56
		Else
			checkP_Fit(1).Text = "P1"
			checkP_Fit(2).Text = "P2"
			checkP_Fit(3).Text = "P1 and P2"
			checkTubing.Visible = False
			Check_Klinken_USS_corr.Top = 24
			Check_Inertial_USS_corr.Top = 44
		End If
		
		Navigation.Feuille_Visible(FORM_PERM_USS_CALCUL) = True
		Navigation.Feuille_Focus = FORM_PERM_USS_CALCUL
		' With FlagCallMoteur set, each later Validate_Renamed ends by running
		' frmPERM_Home.PERM_Moteur.
		Navigation.FlagCallMoteur = True
	End Sub
	Private Sub frmPERM_Calcul_USS_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Setting Flag_OptimStop asks a running calculation to stop. Validation and saving the
		' position happen only in the normal window state, because the coordinates of a minimised
		' or maximised window are not the ones to restore.
		Navigation.Flag_OptimStop = True
		If Not (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
			Validate_Renamed()
			Call SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_Calcul_USSLeft", CStr(Me.Left))
			Call SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_Calcul_USSTop", CStr(Me.Top))
		End If
		Navigation.Feuille_Visible(FORM_PERM_USS_CALCUL) = False
	End Sub
	
	''' <summary>
	''' A unit change keeps the number shown in the box and reads it in the new unit. Text 10 with
	''' the unit switched from one permeability unit to another therefore changes the stored SI
	''' value, and the number is not converted.
	''' </summary>
	Private Sub cboUnit_b_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_b.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboUnit_Beta_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Beta.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboUnit_K_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_K.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboUnit_Optim_Borne_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Optim_Borne.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboUnit_Phi_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Phi.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub Check_Inertial_USS_corr_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Inertial_USS_corr.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub Check_Klinken_USS_corr_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check_Klinken_USS_corr.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	''' <summary>
	''' All four bound checkboxes share this handler. Validate_Renamed copies their state into
	''' BoundsActivated.
	''' </summary>
	Private Sub CheckBounds_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CheckBounds_0.CheckStateChanged, _CheckBounds_1.CheckStateChanged, _CheckBounds_2.CheckStateChanged, _CheckBounds_3.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Dim Index As Short = GetIndex(eventSender)
		Validate_Renamed()
	End Sub
	
	''' <summary>
	''' This runs on Click and toggles the convergence graph (index 10). Feuille_Focus is cleared
	''' and the shared Indice is set to 10 before PERM_Lance_Graph_XY is called.
	''' </summary>
	Private Sub checkConvergence_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkConvergence.Click
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Navigation.Feuille_Focus = 0
		Indice = 10
		VAR_DisplayGraph_XY(10).Visible = checkConvergence.Checked
		VAR_DisplayGraph_XY(10).FullWindow = True
		PERM_Lance_Graph_XY()
	End Sub
	
	Private Sub CheckOptim_Borne_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckOptim_Borne.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Flag_Actualise_Graph = True
		Validate_Renamed()
	End Sub
	
	Private Sub checkP_Fit_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkP_Fit_0.CheckedChanged, _checkP_Fit_1.CheckedChanged, _checkP_Fit_2.CheckedChanged, _checkP_Fit_3.CheckedChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		' Only a control that has just become checked triggers validation, so unchecking one
		' option does nothing by itself. eventSender.Checked is resolved at run time under Option
		' Strict Off.
		If eventSender.Checked Then
			Dim Index As Short = GetIndex(eventSender)
			Validate_Renamed()
		End If
	End Sub
	
	Private Sub CheckShowSim_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckShowSim.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		Validate_Renamed()
	End Sub
	
	Private Sub checkTubing_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkTubing.CheckStateChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
		
	End Sub
	
	Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
		
		' The current values (K_SI, beta_SI, b_SI and Phi_SI) become the initial values and the
		' sample porosity. Actualise_Frames then shows them as the start point for the next run.
		With Permeability
			.K_Initial_SI = .K_SI
			.beta_Initial_SI = .beta_SI
			.b_Initial_SI = .b_SI
		End With
		With Permeability_USS
			.Phi_Initial_SI = .Phi_SI
			Sample.Porosity_SI = .Phi_SI
		End With
		Actualise_Frames()
		
	End Sub
	
	Private Sub cmdCurveBackUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCurveBackUp.Click
		Dim inditmp As Integer
		inditmp = Indice
		' The loop uses the shared Indice rather than a local counter, and the earlier value is
		' saved in inditmp and put back afterwards. Graph 11 matches no Case, so it only gets the
		' backup flag and the GEN_BackUp_Curve_SimToBackUp copy.
		Permeability_USS_BckUp = Permeability_USS.Clone
		For Indice = 7 To 14
			Navigation.Flag_BackUpCurve(Indice) = True
			VAR_DisplayGraph_XY(Indice).FrameCurveBackUp_Visible = True
			VAR_DisplayGraph_XY(Indice).FrameCurveBackUp_Caption = "saved simulation"
			Select Case Indice
				Case 7, 8, 9, 13, 14
					PERM_Calcul_GraphData_USS_XY()
				Case 10
					PERM_Calcul_GraphData_Optim_USS()
				Case 12
					PERM_Calcul_GraphData_Profile_USS_XY()
			End Select
			
			GEN_BackUp_Curve_SimToBackUp(Indice)
			If (VAR_DisplayGraph_XY(Indice).Visible) Then
				' Flag_Initialization is raised while the graph form is shown, so change handlers
				' fired during Show return early. The graph is redrawn only after the flag is
				' cleared.
				Navigation.Flag_Initialization = True
				frmVAR_Graph_XY(Indice).Show()
				Navigation.Flag_Initialization = False
				frmVAR_Graph_XY(Indice).Actualise_Graph(False)
			End If
		Next 
		Indice = inditmp
	End Sub
	
	Private Sub cmdrun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdrun.Click
		' Flag_Optim decides in Lance_Sim_ou_Opt whether the optimisation loop or a single
		' simulation runs.
		Navigation.Flag_Optim = True
		Lance_Sim_ou_Opt()
	End Sub
	
	Private Sub cmdSimDirect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSimDirect.Click
		
		Navigation.Flag_Optim = False
		Lance_Sim_ou_Opt()
		
	End Sub
	
	Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
		' This only raises the flag. The running calculation has to check it to stop.
		Navigation.Flag_OptimStop = True
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtb_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtb_Initial.Enter
		' Selecting all the text lets typing replace the value instead of adding to it.
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtb_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtb_Initial.Validating
		' Cancel is read and written back unchanged, so focus always leaves the box. Bad input is
		' reported by Validate_Renamed's message, not by holding focus.
		Dim Cancel As Boolean = eventArgs.Cancel
		If Navigation.Flag_ActualiseFrames Then
		Else
			Validate_Renamed()
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtbeta_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtbeta_Initial.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtbeta_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtbeta_Initial.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Navigation.Flag_ActualiseFrames Then
		Else
			Validate_Renamed()
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub txtK_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtK_Initial.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtK_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtK_Initial.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Navigation.Flag_ActualiseFrames Then
		Else
			Validate_Renamed()
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub TextLowValue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _TextLowValue_0.Enter, _TextLowValue_1.Enter, _TextLowValue_2.Enter, _TextLowValue_3.Enter
		Dim Index As Short = GetIndex(eventSender)
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtOpt_Borne_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtOpt_Borne_1.Enter, _txtOpt_Borne_2.Enter
		Dim Index As Short = GetIndex(eventSender)
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtOpt_Borne_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtOpt_Borne_1.Validating, _txtOpt_Borne_2.Validating
		' No validation happens while Actualise_Frames is filling the boxes, because that would
		' write half-updated values back.
		Dim Index As Short = GetIndex(eventSender)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtPhi_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPhi_Initial.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	Private Sub txtPhi_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPhi_Initial.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		If Navigation.Flag_ActualiseFrames Then
		Else
			Validate_Renamed()
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Actualise_Frames stores each box's format string in its AccessibleDescription. This method
	''' copies those strings back into the format fields, so the formats survive after
	''' Validate_Renamed. The local Indice hides the shared one.
	''' </summary>
	Sub Actualise_Format()
		Dim Indice As Integer
		
		'Format initialisation
		Permeability.K_Initial_F = txtK_Initial.AccessibleDescription
		Permeability.K_Final_F = txtK_Final.AccessibleDescription
		Permeability.beta_Initial_F = txtbeta_Initial.AccessibleDescription
		Permeability.beta_Final_F = txtbeta_final.AccessibleDescription
		Permeability.b_Initial_F = txtb_Initial.AccessibleDescription
		Permeability.b_Final_F = txtb_final.AccessibleDescription
		Permeability.Beta_Re_F = txtbeta_Adim_Final.AccessibleDescription
		
		With Permeability_USS
			
			.Estimated_Reynolds_F = TxtReynolds.AccessibleDescription
			.Error_Totale_F = txtError.AccessibleDescription
			
			For Indice = 0 To 3
				.LowerBounds_F(Indice) = TextLowValue(Indice).AccessibleDescription
				.UpperBounds_F(Indice) = TextUpValue(Indice).AccessibleDescription
			Next 
			
			.Phi_Final_F = txtPhi_Final.AccessibleDescription
			.Phi_Initial_F = txtPhi_Initial.AccessibleDescription
			
			For Indice = 1 To 2
				.Borne_Cout_F(Indice) = txtOpt_Borne(Indice).AccessibleDescription
			Next 
			
		End With
	End Sub
	
	Sub Actualise_Frames()
		Dim Message As String
		Dim Indice, Curve As Integer
		Dim FlagFit(3) As Boolean
		Dim Valeur As Double
		
		' Resume Next skips any failing line, so one bad value does not stop the refresh, and the
		' flag is still cleared at the end.
		On Error Resume Next
		
		Navigation.Flag_ActualiseFrames = True
		LabelSampleName.Text = GEN_Info.SampleName
		
		With Permeability
			If PermFluid.Type_Fluid = "liquid" Then
				Check_Klinken_USS_corr.Enabled = False
				Check_Klinken_USS_corr.CheckState = System.Windows.Forms.CheckState.Unchecked
				Frame_Klinken_USS.Enabled = False
				.Klinkenberg = False
			Else
				Check_Klinken_USS_corr.Enabled = True
				Frame_Klinken_USS.Enabled = True
			End If
			Frame_Klinken_USS.Enabled = .Klinkenberg
			Checkb_fit.Enabled = .Klinkenberg
			txtb_Initial.Enabled = .Klinkenberg
			txtb_final.Enabled = .Klinkenberg
			cboUnit_b.Enabled = .Klinkenberg
			
			Frame_Inertial_USS.Enabled = .Inertia
			checkbeta_Fit.Enabled = .Inertia
			txtbeta_Initial.Enabled = .Inertia
			txtbeta_final.Enabled = .Inertia
			cboUnit_Beta.Enabled = .Inertia
			
			Check_Klinken_USS_corr.Checked = .Klinkenberg
			Check_Inertial_USS_corr.Checked = .Inertia
			checkTubing.Checked = .Tubing_Renamed
			
			' Empty units get a default, which is also written back into the record.
			If .K_U = "" Then
				.K_U = "mdarcy"
			End If
			cboUnit_K.Text = .K_U
			If .beta_U = "" Then
				.beta_U = "1/m"
			End If
			cboUnit_Beta.Text = .beta_U
			If .b_U = "" Then
				.b_U = "bar"
			End If
			cboUnit_b.Text = .b_U
			
			checkK_Fit.Checked = .K_Fit
			checkbeta_Fit.Checked = .beta_Fit
			Checkb_fit.Checked = .b_Fit
			
			' SI values are divided by the unit factor for display. For example, 2e-13 with a
			' factor of 1e-15 shows as 200 in K_Initial_F's format.
			Valeur = .K_Initial_SI
			Valeur = Valeur / Factor_Unit("permeability", .K_U)
			txtK_Initial.Text = Format(Valeur, .K_Initial_F)
			txtK_Initial.AccessibleDescription = .K_Initial_F
			
			Valeur = .beta_Initial_SI
			Valeur = Valeur / Factor_Unit("inverse_length", .beta_U)
			txtbeta_Initial.Text = Format(Valeur, .beta_Initial_F)
			txtbeta_Initial.AccessibleDescription = .beta_Initial_F
			
			Valeur = .b_Initial_SI
			Valeur = Valeur / Factor_Unit("pressure", .b_U)
			txtb_Initial.Text = Format(Valeur, .b_Initial_F)
			txtb_Initial.AccessibleDescription = .b_Initial_F
			
			Valeur = .K_Final_SI
			Valeur = Valeur / Factor_Unit("permeability", .K_U)
			txtK_Final.Text = Format(Valeur, .K_Final_F)
			txtK_Final.AccessibleDescription = .K_Final_F
			
			Valeur = .beta_Final_SI
			Valeur = Valeur / Factor_Unit("inverse_length", .beta_U)
			txtbeta_final.Text = Format(Valeur, .beta_Final_F)
			txtbeta_final.AccessibleDescription = .beta_Final_F
			
			Valeur = .b_Final_SI
			Valeur = Valeur / Factor_Unit("pressure", .b_U)
			txtb_final.Text = Format(Valeur, .b_Final_F)
			txtb_final.AccessibleDescription = .b_Final_F
		End With
		
		With Permeability_USS
			' A porosity that is zero or negative is replaced by the sample porosity.
			If .Phi_Initial_SI <= 0 Then
				.Phi_Initial_SI = Sample.Porosity_SI
			End If
			If .Phi_U = "" Then
				.Phi_U = "frac."
			End If
			cboUnit_Phi.Text = .Phi_U
			Valeur = .Phi_Initial_SI
			Valeur = Valeur / Factor_Unit("porosity", .Phi_U)
			txtPhi_Initial.Text = Format(Valeur, .Phi_Initial_F)
			txtPhi_Initial.AccessibleDescription = .Phi_Initial_F
			Valeur = .Phi_Final_SI
			Valeur = Valeur / Factor_Unit("porosity", .Phi_U)
			txtPhi_Final.Text = Format(Valeur, .Phi_Final_F)
			txtPhi_Final.AccessibleDescription = .Phi_Final_F
			CheckPhi_Fit.Checked = .Phi_Fit
			
			' Option 0 is enabled only when curve 14 has points. Options 1 and 2 need curve 7 or 8
			' and no imposed pressure. Option 3 needs both curves and P_input false. A stored
			' choice stays checked only if its option is enabled.
			Indice = 0
			checkP_Fit(Indice).Enabled = (VAR_DataPoints(14).NbPoints > 0)
			checkP_Fit(Indice).Checked = .P_Fit(Indice) And checkP_Fit(Indice).Enabled
			
			For Indice = 1 To 2
				Curve = Indice + 6
				checkP_Fit(Indice).Enabled = (VAR_DataPoints(Curve).NbPoints > 0) And Not .P_Impose(Indice)
				checkP_Fit(Indice).Checked = .P_Fit(Indice) And checkP_Fit(Indice).Enabled
			Next 
			Indice = 3
			checkP_Fit(Indice).Enabled = (VAR_DataPoints(7).NbPoints > 0) And (VAR_DataPoints(8).NbPoints > 0) And (Not .P_input)
			checkP_Fit(Indice).Checked = .P_Fit(Indice) And checkP_Fit(Indice).Enabled
			
			' True converts to -1, so this sum is 0 or negative, and only the zero test matters.
			' When nothing is checked, the first enabled option is checked. When no option is
			' enabled, none stays checked.
			Valeur = 0
			For Indice = 0 To 3
				Valeur = Valeur + checkP_Fit(Indice).Checked
			Next 
			If Valeur = 0 Then
				For Indice = 0 To 3
					If checkP_Fit(Indice).Enabled Then
						checkP_Fit(Indice).Checked = True
						Exit For
					End If
				Next 
			End If
			
			If .NbPoints_Opt_Tot > 0 Then
				' The error shown is the RMS over all optimised points: an Error_Totale of 0.08
				' over 8 points gives sqrt(0.01) = 0.1. When there are no points, the box keeps
				' its old text.
				txtError.Text = Format(System.Math.Sqrt(.Error_Totale / .NbPoints_Opt_Tot), .Error_Totale_F)
				txtError.AccessibleDescription = .Error_Totale_F
			End If
			
			' The dimensionless beta is sqrt(K)·phi·beta from the initial values. For example, K =
			' 1e-14, phi = 0.2 and beta = 1e8 give 1e-7 × 0.2 × 1e8 = 2.
			Permeability.Beta_Re_SI = System.Math.Sqrt(Permeability.K_Initial_SI) * .Phi_Initial_SI * Permeability.beta_Initial_SI
			txtbeta_Adim_Final.Text = Format(Permeability.Beta_Re_SI, Permeability.Beta_Re_F)
			txtbeta_Adim_Final.AccessibleDescription = Permeability.Beta_Re_F
			
			' PERM_USS_Reynolds is called before Estimated_Reynolds is read for display.
			PERM_USS_Reynolds()
			
			Valeur = .Estimated_Reynolds
			TxtReynolds.Text = Format(Valeur, .Estimated_Reynolds_F)
			TxtReynolds.AccessibleDescription = .Estimated_Reynolds_F
			
			' An empty bound format takes the format of that parameter's initial value. An empty
			' upper format then copies the lower one.
			If (.LowerBounds_F(0) = "") Then
				.LowerBounds_F(0) = Permeability.K_Initial_F
			End If
			If (.LowerBounds_F(1) = "") Then
				.LowerBounds_F(1) = Permeability.beta_Initial_F
			End If
			If (.LowerBounds_F(2) = "") Then
				.LowerBounds_F(2) = Permeability.b_Initial_F
			End If
			If (.LowerBounds_F(3) = "") Then
				.LowerBounds_F(3) = .Phi_Initial_F
			End If
			
			FlagFit(0) = Permeability.K_Fit
			FlagFit(1) = Permeability.beta_Fit
			FlagFit(2) = Permeability.b_Fit
			FlagFit(3) = .Phi_Fit
			
			For Indice = 0 To 3
				If (.UpperBounds_F(Indice) = "") Then
					.UpperBounds_F(Indice) = .LowerBounds_F(Indice)
				End If
				CheckBounds(Indice).Checked = .BoundsActivated(Indice)
				FrameBounds(Indice).Enabled = CheckBounds(Indice).Checked
				TextLowValue(Indice).Enabled = FrameBounds(Indice).Enabled
				TextUpValue(Indice).Enabled = FrameBounds(Indice).Enabled
				' Each comparison is -1 when true and 0 when false, so exactly one unit factor
				' survives. For Indice 2: 0 - 0 - (-1)×pressure factor - 0 = the pressure factor.
				' The bound texts are rewritten only for checked bounds, but the formats are
				' always stored.
				Valeur = -(Indice = 0) * Factor_Unit("permeability", Permeability.K_U)
				Valeur = Valeur - (Indice = 1) * Factor_Unit("inverse_length", Permeability.beta_U)
				Valeur = Valeur - (Indice = 2) * Factor_Unit("pressure", Permeability.b_U)
				Valeur = Valeur - (Indice = 3) * Factor_Unit("porosity", .Phi_U)
				
				If CheckBounds(Indice).CheckState = System.Windows.Forms.CheckState.Checked Then
					TextLowValue(Indice).Text = Format(.LowerBounds_SI(Indice) / Valeur, .LowerBounds_F(Indice))
					TextUpValue(Indice).Text = Format(.UpperBounds_SI(Indice) / Valeur, .UpperBounds_F(Indice))
				End If
				TextLowValue(Indice).AccessibleDescription = .LowerBounds_F(Indice)
				TextUpValue(Indice).AccessibleDescription = .UpperBounds_F(Indice)
			Next 
			
			CheckOptim_Borne.Checked = .Borne_Cout_Active
			' The cost window defaults to seconds and is shown in the time unit chosen in
			' cboUnit_Optim_Borne.
			If .Borne_Cout_U = "" Then
				.Borne_Cout_U = "s"
			End If
			cboUnit_Optim_Borne.Text = .Borne_Cout_U
			cboUnit_Optim_Borne.Enabled = .Borne_Cout_Active
			For Indice = 1 To 2
				txtOpt_Borne(Indice).Enabled = .Borne_Cout_Active
				Valeur = .Borne_Cout_SI(Indice)
				Valeur = Valeur / Factor_Unit("time", .Borne_Cout_U)
				txtOpt_Borne(Indice).Text = Format(Valeur, .Borne_Cout_F(Indice))
				txtOpt_Borne(Indice).AccessibleDescription = .Borne_Cout_F(Indice)
			Next 
			
		End With
		
		' The convergence checkbox mirrors whether graph 10 is visible.
		If VAR_DisplayGraph_XY(10).Visible Then
			checkConvergence.Checked = True
		Else
			checkConvergence.Checked = False
		End If
		
		Navigation.Flag_ActualiseFrames = False
	End Sub
	
	Sub Lance_Sim_ou_Opt()
		
		' When the data-points form is open, its values are validated first with FlagCallMoteur
		' off, so no engine run happens. Activate brings focus back here.
		If Navigation.Feuille_Visible(FORM_PERM_USS_DATAPOINTS) Then
			
			Navigation.FlagCallMoteur = False
			
			frmPERM_DataPoints_USS.Validate_Renamed()
			Activate()
			
		End If
		
		' Curve graphs 7 to 9 and 14 get the caption that marks the cost-function points.
		Dim IndexGraph As Integer
		For IndexGraph = 7 To 9
			VAR_DisplayGraph_XY(IndexGraph).FrameOptimized_Visible = True
			VAR_DisplayGraph_XY(IndexGraph).FrameOptimized_Caption = "cost function points calculation"
		Next 
		IndexGraph = 14
		VAR_DisplayGraph_XY(IndexGraph).FrameOptimized_Visible = True
		VAR_DisplayGraph_XY(IndexGraph).FrameOptimized_Caption = "cost function points calculation"
		
		' The form is validated without an engine run. PERM_Moteur runs once at the end instead.
		Navigation.FlagCallMoteur = False
		Validate_Renamed()
		Navigation.FlagCallMoteur = True
		
		Dim Nb_Maille_Old As Integer
		' Nb_Maille is saved here and restored on every way out: after a preprocessing error,
		' after a rejected optimisation and after a normal finish.
		Nb_Maille_Old = Permeability_USS.Nb_Maille
		
		Dim Message As String
		' A non-empty Message means preprocessing failed. It is shown and nothing runs.
		PERM_USS_Preprocess(Message)
		If Not Message = "" Then
			MsgBox(Message)
			Permeability_USS.Nb_Maille = Nb_Maille_Old
			Exit Sub
		End If
		
		If Navigation.Flag_Optim Then
			Dim FlagAccept As Boolean
			' When FlagAccept comes back false, the method leaves before PERM_Moteur runs.
			PERM_USS_Optim.Optim_USS_Loop_BCNLS(FlagAccept)
			If Not FlagAccept Then
				Permeability_USS.Nb_Maille = Nb_Maille_Old
				Exit Sub
			End If
		Else
			
			With Permeability_USS
				' ReDim gives Nb_Maille + 1 slots (0 to Nb_Maille) and discards the old contents.
				' PremierSimPassage marks the next simulation pass as the first one.
				ReDim .P_Prem_Passage_Prof(.Nb_Maille)
				.PremierSimPassage = True
			End With
			
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

			PERM_USS_Simul()
			
			' After a stopped run, no cost vector is computed. Otherwise VectF has NBTOT + 1 slots
			' and is filled from both optimised curves' point counts.
			If Not (Navigation.Flag_OptimStop) Then
				Dim NBTOT As Integer
				NBTOT = Permeability_USS.Optimized_NbPoints(1) + Permeability_USS.Optimized_NbPoints(2)
				If NBTOT > 0 Then
					Dim VectF(NBTOT) As Double
					PERM_USS_Optim.Optim_USS_VectF(VectF, True)
				End If
			End If

			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		End If
		
		Permeability_USS.Nb_Maille = Nb_Maille_Old
		
		frmPERM_Home.PERM_Moteur()
		
	End Sub
	
	''' <summary>
	''' Any runtime error jumps to WarningLabel. A type mismatch (error 13) shows a message, and
	''' Resume Next continues with the following statement, so the remaining fields are still read.
	''' </summary>
	Sub Validate_Renamed()
		Dim Valeur As Double
		Dim Ind0 As Integer
		Dim Indice As Integer
		
		Dim Index As Short
		Dim FlagFinal As Boolean = False
		
		On Error GoTo WarningLabel
		
		' Modif marks the data as changed.
		Navigation.Modif = True
		
		' Champ 1 - frame permeability ....................................................................N° 1
		
		With Permeability
			If PermFluid.Type_Fluid = "liquid" Then
				Check_Klinken_USS_corr.Enabled = False
				Check_Klinken_USS_corr.CheckState = System.Windows.Forms.CheckState.Unchecked
				Frame_Klinken_USS.Enabled = False
				Checkb_fit.Enabled = False
				txtb_Initial.Enabled = False
				txtb_final.Enabled = False
				cboUnit_b.Enabled = False
			Else
				Check_Klinken_USS_corr.Enabled = True
				Frame_Klinken_USS.Enabled = True
				Checkb_fit.Enabled = True
				txtb_Initial.Enabled = True
				txtb_final.Enabled = True
				cboUnit_b.Enabled = True
			End If
			
			' Under Option Strict Off, CheckState converts to Boolean: Unchecked gives False, and
			' Checked or Indeterminate gives True.
			.Inertia = Check_Inertial_USS_corr.CheckState
			.Klinkenberg = Check_Klinken_USS_corr.CheckState
			.Tubing_Renamed = checkTubing.CheckState
			
			.K_U = cboUnit_K.Text
			
			' The old SI value is converted into the selected unit first. If CDbl fails on the
			' next line, the error handler resumes with this value still in Valeur, so
			' K_Initial_SI keeps its old value in the current unit.
			Valeur = .K_Initial_SI
			Valeur = Valeur / Factor_Unit("permeability", .K_U)
			
			Valeur = CDbl(txtK_Initial.Text)
			.K_Initial_SI = Valeur * Factor_Unit("permeability", .K_U)
			.K_Fit = checkK_Fit.CheckState
			
			If (.Inertia) Then
				Frame_Inertial_USS.Enabled = True
				checkbeta_Fit.Enabled = True
				txtbeta_Initial.Enabled = True
				txtbeta_final.Enabled = True
				cboUnit_Beta.Enabled = True
				
				.beta_U = cboUnit_Beta.Text
				' This is the same fallback as for K: a non-numeric beta text leaves the previous
				' beta value, read in the selected unit.
				Valeur = .beta_Initial_SI
				Valeur = Valeur / Factor_Unit("inverse_length", .beta_U)
				
				Valeur = CDbl(txtbeta_Initial.Text)
				.beta_Initial_SI = Valeur * Factor_Unit("inverse_length", .beta_U)
				.beta_Fit = checkbeta_Fit.CheckState
				.beta_SI = .beta_Initial_SI
				
			Else
				' With inertia off, beta_SI and beta_Fit are cleared, but beta_Initial_SI is kept,
				' so checking the option again brings the last entered value back.
				.beta_SI = 0
				.beta_Fit = False
				
				Frame_Inertial_USS.Enabled = False
				checkbeta_Fit.Enabled = False
				txtbeta_Initial.Enabled = False
				txtbeta_final.Enabled = False
				cboUnit_Beta.Enabled = False
			End If
			
			If (.Klinkenberg) Then
				Frame_Klinken_USS.Enabled = True
				Checkb_fit.Enabled = True
				txtb_Initial.Enabled = True
				txtb_final.Enabled = True
				cboUnit_b.Enabled = True
				
				.b_U = cboUnit_b.Text
				' This is the same fallback for b when its text is not numeric.
				Valeur = .b_Initial_SI
				Valeur = Valeur / Factor_Unit("pressure", .b_U)
				Valeur = CDbl(txtb_Initial.Text)
				.b_Initial_SI = Valeur * Factor_Unit("pressure", .b_U)
				.b_Fit = Checkb_fit.CheckState
				.b_SI = .b_Initial_SI
				
			Else
				.b_SI = 0
				.b_Fit = False
				Frame_Klinken_USS.Enabled = False
				Checkb_fit.Enabled = False
				txtb_Initial.Enabled = False
				txtb_final.Enabled = False
				cboUnit_b.Enabled = False
			End If
			
			.K_SI = .K_Initial_SI
			' A parameter that is not fitted gets a final value equal to its initial value. A
			' fitted one gets 0 until a calculation fills it.
			If Not (.K_Fit) Then .K_Final_SI = .K_Initial_SI Else .K_Final_SI = 0
			
			If Not (.beta_Fit) Then .beta_Final_SI = .beta_Initial_SI Else .beta_Final_SI = 0
			
			If Not (.b_Fit) Then .b_Final_SI = .b_Initial_SI Else .b_Final_SI = 0
			
		End With
		
		With Permeability_USS
			
			.Phi_U = cboUnit_Phi.Text
			' When the porosity text is not numeric, the whole assignment is skipped and
			' Phi_Initial_SI keeps its old value.
			.Phi_Initial_SI = Factor_Unit("porosity", .Phi_U) * (CDbl(txtPhi_Initial.Text))
			.Phi_Fit = CheckPhi_Fit.CheckState
			
			Sample.Porosity_SI = .Phi_Initial_SI
			.Phi_SI = .Phi_Initial_SI
			' Not False is -1, so the negation gives 1 × initial when porosity is not fitted and 0
			' when it is.
			.Phi_Final_SI = -(Not (.Phi_Fit)) * .Phi_Initial_SI
			
			' Unlike Actualise_Frames, this uses the current K_SI, Phi_SI and beta_SI, so the
			' result is 0 when inertia is off.
			Permeability.Beta_Re_SI = System.Math.Sqrt(Permeability.K_SI) * .Phi_SI * Permeability.beta_SI
			
			For Indice = 0 To 3
				.P_Fit(Indice) = checkP_Fit(Indice).Checked
			Next 
			
			For Indice = 0 To 3
				.BoundsActivated(Indice) = CheckBounds(Indice).CheckState
				Valeur = -(Indice = 0) * Factor_Unit("permeability", Permeability.K_U)
				Valeur = Valeur - (Indice = 1) * Factor_Unit("inverse_length", Permeability.beta_U)
				Valeur = Valeur - (Indice = 2) * Factor_Unit("pressure", Permeability.b_U)
				Valeur = Valeur - (Indice = 3) * Factor_Unit("porosity", .Phi_U)
				
				If .BoundsActivated(Indice) Then
					' The text is converted implicitly to a number. An empty upper box gives 1e30,
					' which in effect removes the upper bound. A bound that is not activated keeps
					' its previous SI values.
					.LowerBounds_SI(Indice) = TextLowValue(Indice).Text * Valeur
					If TextUpValue(Indice).Text <> "" Then
						.UpperBounds_SI(Indice) = TextUpValue(Indice).Text * Valeur
					Else
						.UpperBounds_SI(Indice) = 1.0E+30
					End If
				End If
			Next 
			
			.Borne_Cout_Active = CheckOptim_Borne.CheckState
			.Borne_Cout_U = cboUnit_Optim_Borne.Text
			
			' When active, the cost window's end is cut back to Duration_SI. When inactive, the
			' window is the whole run, from 0 to Duration_SI.
			If .Borne_Cout_Active Then
				For Indice = 1 To 2
					.Borne_Cout_SI(Indice) = txtOpt_Borne(Indice).Text * Factor_Unit("time", .Borne_Cout_U)
				Next 
				If .Borne_Cout_SI(2) > .Duration_SI Then
					.Borne_Cout_SI(2) = .Duration_SI
				End If
			Else
				.Borne_Cout_SI(1) = 0
				.Borne_Cout_SI(2) = .Duration_SI
			End If
		End With
		
		
		With Sample
			' Unless the pore volume is given directly, it is rebuilt from section × length ×
			' porosity: 1e-3 m² × 0.05 m × 0.2 = 1e-5 m³.
			If .Option_Section <> "porevolume" Then
				.PoreVolume_SI = .Section_SI * .Length_SI * .Porosity_SI
			End If
		End With
		
		' This runs last, so the format strings held by the boxes are written back into the
		' records.
		Actualise_Format()
		
		Navigation.Feuille_Focus = FORM_PERM_USS_CALCUL
		
		' Lance_Sim_ou_Opt clears FlagCallMoteur around its own call here, so the engine does not
		' run twice.
		If Navigation.FlagCallMoteur Then
			frmPERM_Home.PERM_Moteur()
		End If
		
		' Exit Sub keeps the normal path out of the error handler below.
		Exit Sub
WarningLabel: 
		If Err.Number = 13 Then
			MsgBox("error: missing or non numeric data")
		End If
		Resume Next
	End Sub
End Class
