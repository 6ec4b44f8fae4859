' Provides an editing window for the capillary-pressure and Leverett inputs, the reference and
' non-reference fluid properties and the two Corey relative-permeability pairs, all held in the
' shared Purcell, RefFluid and NonRefFluid objects. Actualise_Frames copies stored SI values into
' the controls, dividing each by Factor_Unit for the chosen unit and formatting it with a stored
' format string. While it runs, Navigation.Flag_ActualiseFrames is set so that the change and
' validation handlers ignore those programmatic writes. User edits reach Validate_Renamed, which
' parses every field back to SI, checks the fluid pair, copies the format strings back and reruns
' frmPUR_Home.PUR_Moteur. Option Compare Text makes every string comparison here, such as fluid
' names and unit defaults, case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmPUR_Pc
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Control arrays built in the Load handler from the controls InitArray returns for each name
	''' prefix; later code indexes txtCoreyKmax and txtCoreyAlpha at 0 and 1 and lblCorey at 1 and
	''' 2, so those elements must exist.
	''' </summary>
	Public lblCapPressure() As System.Windows.Forms.Label
	Public lblCorey() As System.Windows.Forms.Label
	Public lblproperties() As System.Windows.Forms.Label
	Public txtCoreyAlpha() As System.Windows.Forms.TextBox
	Public txtCoreyKmax() As System.Windows.Forms.TextBox
	
	''' <summary>
	''' Records the key held down in the shared Navigation flags so that other code can query it.
	''' Dividing KeyData by &amp;H10000 shifts the Shift, Control and Alt bits down to 1, 2 and 4,
	''' and "And 7" keeps only those. For example, Ctrl+S gives KeyData &amp;H20053, which yields 2.
	''' </summary>
	Private Sub frmPUR_Pc_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	''' <summary>
	''' Any key release clears both flags, so they describe a key only while it is held; the
	''' computed KeyCode and Shift are not used.
	''' </summary>
	Private Sub frmPUR_Pc_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	
	Private Sub frmPUR_Pc_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' With KeyPreview on, the form's KeyDown and KeyUp handlers run even when a text box or
		' combo has focus.
		KeyPreview = True
		Dim controlArray() As Object
		' InitArray's result sizes each typed array, and Array.Copy casts every element into it;
		' an empty result gives an empty array through ReDim with an upper bound of -1.
		controlArray = InitArray(Me, "_lblCapPressure_", Nothing)
		ReDim lblCapPressure(controlArray.Length - 1)
		Array.Copy(controlArray, lblCapPressure, lblCapPressure.Length)
		controlArray = InitArray(Me, "_lblCorey_", Nothing)
		ReDim lblCorey(controlArray.Length - 1)
		Array.Copy(controlArray, lblCorey, lblCorey.Length)
		controlArray = InitArray(Me, "_lblproperties_", Nothing)
		ReDim lblproperties(controlArray.Length - 1)
		Array.Copy(controlArray, lblproperties, lblproperties.Length)
		controlArray = InitArray(Me, "_txtCoreyAlpha_", Nothing)
		ReDim txtCoreyAlpha(controlArray.Length - 1)
		Array.Copy(controlArray, txtCoreyAlpha, txtCoreyAlpha.Length)
		controlArray = InitArray(Me, "_txtCoreyKmax_", Nothing)
		ReDim txtCoreyKmax(controlArray.Length - 1)
		Array.Copy(controlArray, txtCoreyKmax, txtCoreyKmax.Length)
		
		' Restores the position saved when the form closed, defaulting to 0 when no setting
		' exists.
		Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PUR_PcLeft", 0))
		Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PUR_PcTop", 0))
		Width = 263
		Height = 638
		' Pulls the form back on screen when its stored position is past the main window: Top is
		' reset to 20 once Top plus about 166.7 exceeds Main_Height, and Left is reset to 7 once
		' Left plus about 6.7 exceeds Main_Width.
		If Top + 2500 / 15 > GEN_Info.Main_Height Then
			Top = 20
		End If
		If Left + 100 / 15 > GEN_Info.Main_Width Then
			Left = 7
		End If
		
		BackColor = Color_Home
		frameCapPressure.BackColor = Color_Home
		frame_properties.BackColor = Color_Home
		FrameKr.BackColor = Color_Home
		
		UpdateFrameFont(Me)
		
		' Fills each unit combo with the choices for its quantity category; the Hg and reservoir
		' porosity and permeability combos share the same categories.
		GEN_Combo_Unit(cboUnit_Leverett_IFT_Pc, "IFT")
		GEN_Combo_Unit(cboUnit_Leverett_Theta_Pc, "angle")
		GEN_Combo_Unit(cboUnit_Leverett_Sat_Pc, "saturation")
		GEN_Combo_Unit(cboUnitRefFluidDensity, "density")
		GEN_Combo_Unit(cboUnitRefFluidViscosity, "viscosity")
		GEN_Combo_Unit(cboUnitNonRefFluidDensity, "density")
		GEN_Combo_Unit(cboUnitNonRefFluidViscosity, "viscosity")
		GEN_Combo_Unit(cboUnit_Leverett_Porosity_Pc_Hg, "porosity")
		GEN_Combo_Unit(cboUnit_Leverett_Perm_Pc_Hg, "Permeability")
		GEN_Combo_Unit(cboUnit_Leverett_Porosity_Pc_res, "porosity")
		GEN_Combo_Unit(cboUnit_Leverett_Perm_Pc_res, "Permeability")
		
		' Marks this form as open in the shared Navigation table; the FormClosed handler clears
		' the same entry.
		Navigation.Feuille_Visible(FORM_PUR_PC) = True
		
	End Sub
	
	Private Sub frmPUR_Pc_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Only a normal-state window has its position saved, because the coordinates of a
		' minimized or maximized window would be wrong when restored.
		If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PUR_PcLeft", Me.Left)
			SaveSetting(My.Application.Info.Title, "Settings_v8", "PUR_PcTop", Me.Top)
		End If
		Navigation.Feuille_Visible(FORM_PUR_PC) = False
	End Sub
	
	Private Sub cbononRefFluid_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNonRefFluid.SelectedIndexChanged
		
		' Skipping while Actualise_Frames fills the controls, or while the program initializes,
		' stops each programmatic change from re-entering Validate_Renamed against half-filled
		' fields.
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboPUR_CurveType_Pc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPUR_curveType_Pc.SelectedIndexChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		' Changing the curve type only stores the display choice; it does not revalidate or rerun
		' the engine.
		Purcell.Leverett_Display_CurveType = cboPUR_curveType_Pc.Text
	End Sub
	
	Private Sub cboRefFluid_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboRefFluid.SelectedIndexChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboUnit_Leverett_IFT_Pc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Leverett_IFT_Pc.SelectedIndexChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboUnit_Leverett_Perm_Pc_Hg_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Leverett_Perm_Pc_Hg.SelectedIndexChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboUnit_Leverett_Perm_Pc_res_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Leverett_Perm_Pc_res.SelectedIndexChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
		
	End Sub
	
	Private Sub cboUnit_Leverett_Porosity_Pc_Hg_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Leverett_Porosity_Pc_Hg.SelectedIndexChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
		
	End Sub
	
	Private Sub cboUnit_Leverett_Porosity_Pc_res_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Leverett_Porosity_Pc_res.SelectedIndexChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboUnit_Leverett_Sat_Pc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Leverett_Sat_Pc.SelectedIndexChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
		
	End Sub
	
	Private Sub cboUnit_Leverett_Theta_Pc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Leverett_Theta_Pc.SelectedIndexChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
		
	End Sub
	
	Private Sub cboUnitNonRefFluiddensity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitNonRefFluidDensity.SelectedIndexChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
		
	End Sub
	
	Private Sub cboUnitNonRefFluidViscosity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitNonRefFluidViscosity.SelectedIndexChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
		
	End Sub
	
	Private Sub cboUnitRefFluiddensity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitRefFluidDensity.SelectedIndexChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub cboUnitRefFluidViscosity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitRefFluidViscosity.SelectedIndexChanged
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
		
	End Sub
	
	''' <summary>
	''' Unlike the combo handlers, the button does not check Flag_Initialization, so a click
	''' validates even during initialization.
	''' </summary>
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtCoreyAlpha_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtCoreyAlpha_1.Enter, _txtCoreyAlpha_0.Enter
		
		Dim Index As Short = getIndex(eventSender)
		' On Enter the active control is the box just entered, so its whole text is selected and
		' typing replaces the value.
		SelectAllText(Me.ActiveControl)
		
	End Sub
	
	''' <summary>
	''' Validating fires as focus leaves the box; the handler never sets eventArgs.Cancel, so focus
	''' moves on even when Validate_Renamed reports a parse error.
	''' </summary>
	Private Sub txtCoreyAlpha_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtCoreyAlpha_1.Validating, _txtCoreyAlpha_0.Validating
		Dim Index As Short = getIndex(eventSender)
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
		
	End Sub
	
	Private Sub txtCoreyKmax_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtCoreyKmax_1.Enter, _txtCoreyKmax_0.Enter
		
		Dim Index As Short = getIndex(eventSender)
		SelectAllText(Me.ActiveControl)
		
	End Sub
	
	Private Sub txtCoreyKmax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtCoreyKmax_1.Validating, _txtCoreyKmax_0.Validating
		Dim Index As Short = getIndex(eventSender)
		
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
		
	End Sub
	
	''' <summary>
	''' Each scalar text box follows the same pair: select all on Enter, and on Validating
	''' revalidate the whole form unless the frames are being refreshed.
	''' </summary>
	Private Sub txtLeverett_IFT_Pc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLeverett_IFT_Pc.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtLeverett_IFT_Pc_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLeverett_IFT_Pc.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtleverett_Perm_Pc_Hg_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtleverett_Perm_Pc_Hg.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtleverett_Perm_Pc_Hg_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtleverett_Perm_Pc_Hg.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtLeverett_Perm_Pc_res_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLeverett_Perm_Pc_res.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtLeverett_Perm_Pc_res_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLeverett_Perm_Pc_res.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtLeverett_Porosity_Pc_Hg_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLeverett_Porosity_Pc_Hg.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtLeverett_Porosity_Pc_Hg_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLeverett_Porosity_Pc_Hg.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtLeverett_Porosity_Pc_res_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLeverett_Porosity_Pc_res.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtLeverett_Porosity_Pc_res_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLeverett_Porosity_Pc_res.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtLeverett_Sat_Pc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLeverett_Sat_Pc.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtLeverett_Sat_Pc_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLeverett_Sat_Pc.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtleverett_Theta_Pc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtleverett_Theta_Pc.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtLeverett_Theta_Pc_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtleverett_Theta_Pc.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtNonRefFluidDensity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonRefFluidDensity.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtNonRefFluiddensity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNonRefFluidDensity.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtNonRefFluidViscosity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonRefFluidViscosity.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtNonRefFluidViscosity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNonRefFluidViscosity.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtRefFluidDensity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRefFluidDensity.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtRefFluiddensity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRefFluidDensity.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub txtRefFluidViscosity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRefFluidViscosity.Enter
		SelectAllText(Me.ActiveControl)
	End Sub
	
	Private Sub txtRefFluidViscosity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRefFluidViscosity.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	
	''' <summary>
	''' Copies the number format strings kept in each text box's AccessibleDescription back into the
	''' model, for the seven Leverett fields, both Corey pairs and the two fluid densities. It
	''' mirrors Actualise_Frames, which writes those strings into AccessibleDescription.
	''' </summary>
	Public Sub Actualise_Format()
		Dim i As Integer
		
		With Purcell
			.Leverett_IFT_Pc_F = txtLeverett_IFT_Pc.AccessibleDescription
			.Leverett_Theta_Pc_F = txtleverett_Theta_Pc.AccessibleDescription
			.Leverett_Sat_Pc_F = txtLeverett_Sat_Pc.AccessibleDescription
			.Leverett_Perm_Pc_Res_F = txtLeverett_Perm_Pc_res.AccessibleDescription
			.Leverett_Perm_Pc_Hg_F = txtleverett_Perm_Pc_Hg.AccessibleDescription
			.Leverett_Porosity_Pc_Hg_F = txtLeverett_Porosity_Pc_Hg.AccessibleDescription
			.Leverett_Porosity_Pc_Res_F = txtLeverett_Porosity_Pc_res.AccessibleDescription
			For i = 0 To 1
				.Corey_Kmax_F(i) = txtCoreyKmax(i).AccessibleDescription
				.Corey_Alpha_F(i) = txtCoreyAlpha(i).AccessibleDescription
			Next i
		End With
		
		With RefFluid
			.Density_F = txtRefFluidDensity.AccessibleDescription
		End With
		
		With NonRefFluid
			.Density_F = txtNonRefFluidDensity.AccessibleDescription
		End With
		
	End Sub
	
	''' <summary>
	''' On Error Resume Next makes any failing step be skipped and the next line run. For example,
	''' when no curve type flag is set, the list stays empty, Items.Item(0) raises an error, and
	''' Leverett_Display_CurveType stays blank. The flag reset at the end is therefore still
	''' reached.
	''' </summary>
	Public Sub Actualise_Frames()
		On Error Resume Next
		
		Dim i As Integer
		Dim Sdummy As Double
		
		' Raised before any control is written so that the SelectedIndexChanged and Validating
		' handlers return at once during the refresh.
		Navigation.Flag_ActualiseFrames = True
		
		' --------------- pression capillaire et fonction de Leverett--------
		With Purcell
			' Rebuilds the curve list from the model's flags, in the order intrusion, extrusion,
			' 2nd intrusion.
			cboPUR_curveType_Pc.Items.Clear()
			If .CurveType_Intrusion Then cboPUR_curveType_Pc.Items.Add("intrusion")
			If .CurveType_Extrusion Then cboPUR_curveType_Pc.Items.Add("extrusion")
			If .CurveType_2ndIntrusion Then cboPUR_curveType_Pc.Items.Add("2nd intrusion")
			
			' A blank stored choice defaults to the first curve type now listed.
			If .Leverett_Display_CurveType = "" Then .Leverett_Display_CurveType = cboPUR_curveType_Pc.Items.Item(0)
			cboPUR_curveType_Pc.Text = .Leverett_Display_CurveType
			
			' IFT
			If .Leverett_IFT_Pc_U = "" Then .Leverett_IFT_Pc_U = "dyn/cm"
			' A blank unit has already been given its default just above, so the combo always
			' shows a unit name.
			cboUnit_Leverett_IFT_Pc.Text = .Leverett_IFT_Pc_U
			' The displayed value is SI divided by the unit factor, which Validate_Renamed
			' reverses by multiplying. With a factor of 0.001, an SI value of 0.025 shows as 25.
			Sdummy = .Leverett_IFT_Pc_SI / Factor_Unit("IFT", .Leverett_IFT_Pc_U)
			txtLeverett_IFT_Pc.Text = Format(Sdummy, .Leverett_IFT_Pc_F)
			' The format string is parked in AccessibleDescription so that Actualise_Format can
			' read it back after an edit.
			txtLeverett_IFT_Pc.AccessibleDescription = .Leverett_IFT_Pc_F
			' angle de mouillabilité
			If .Leverett_Theta_Pc_U = "" Then .Leverett_Theta_Pc_U = "degree"
			cboUnit_Leverett_Theta_Pc.Text = .Leverett_Theta_Pc_U
			Sdummy = .Leverett_Theta_Pc_SI / Factor_Unit("angle", .Leverett_Theta_Pc_U)
			txtleverett_Theta_Pc.Text = Format(Sdummy, .Leverett_Theta_Pc_F)
			txtleverett_Theta_Pc.AccessibleDescription = .Leverett_Theta_Pc_F
			
			' Saturation immobile du fluide de percement
			If .Leverett_Sat_Pc_U = "0.00" Then .Leverett_Sat_Pc_U = "frac."
			If .Leverett_Sat_Pc_U = "" Then .Leverett_Sat_Pc_U = "frac."
			cboUnit_Leverett_Sat_Pc.Text = .Leverett_Sat_Pc_U
			Sdummy = .Leverett_Sat_Pc_SI / Factor_Unit("saturation", .Leverett_Sat_Pc_U)
			txtLeverett_Sat_Pc.Text = Format(Sdummy, .Leverett_Sat_Pc_F)
			txtLeverett_Sat_Pc.AccessibleDescription = .Leverett_Sat_Pc_F
		End With
		
		With RefFluid
			' Blank names and the long placeholder "ref fluid" (in any letter case) both become
			' "ref", the placeholder that Calcul_Fluids also writes.
			If .Name = "" Then .Name = "ref"
			If .Name = "ref fluid" Then .Name = "ref"
			' The combo is repopulated before its text is set to the stored name.
			combo_TPF_RefFluid(cboRefFluid)
			cboRefFluid.Text = .Name
			' The Corey labels at indices 1 and 2 show the reference and non-reference fluid
			' names.
			lblCorey(1).Text = .Name
			
			If .Density_U = "" Then .Density_U = "g/cm3"
			cboUnitRefFluidDensity.Text = .Density_U
			Sdummy = .Density_SI / Factor_Unit("density", .Density_U)
			txtRefFluidDensity.Text = Format(Sdummy, .Density_F)
			txtRefFluidDensity.AccessibleDescription = .Density_F
			
			If .Viscosity_U = "" Then .Viscosity_U = "cP"
			cboUnitRefFluidViscosity.Text = .Viscosity_U
			Sdummy = .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U)
			txtRefFluidViscosity.Text = Format(Sdummy, .Viscosity_F)
			txtRefFluidViscosity.AccessibleDescription = .Viscosity_F
		End With
		
		' ------- propriétés du fluide non de reférence
		With NonRefFluid
			
			' The same normalisation as for the reference fluid, with "nonref" as the placeholder.
			If .Name = "" Then .Name = "nonref"
			If .Name = "nonref fluid" Then .Name = "nonref"
			combo_TPF_nonrefFluid(cboNonRefFluid)
			cboNonRefFluid.Text = .Name
			lblCorey(2).Text = .Name
			
			If .Density_U = "" Then .Density_U = "g/cm3"
			cboUnitNonRefFluidDensity.Text = .Density_U
			Sdummy = .Density_SI / Factor_Unit("density", .Density_U)
			txtNonRefFluidDensity.Text = Format(Sdummy, .Density_F)
			txtNonRefFluidDensity.AccessibleDescription = .Density_F
			
			If .Viscosity_U = "" Then .Viscosity_U = "cP"
			cboUnitNonRefFluidViscosity.Text = .Viscosity_U
			Sdummy = .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U)
			txtNonRefFluidViscosity.Text = Format(Sdummy, .Viscosity_F)
			txtNonRefFluidViscosity.AccessibleDescription = .Viscosity_F
		End With
		
		' ------- valeurs de la pression capillaire et corey
		With Purcell
			'Laboratoire
			'----- constante porosité hg
			If .Leverett_Porosity_Pc_Hg_U = "0.00" Then .Leverett_Porosity_Pc_Hg_U = "frac."
			If .Leverett_Porosity_Pc_Hg_U = "" Then .Leverett_Porosity_Pc_Hg_U = "frac."
			cboUnit_Leverett_Porosity_Pc_Hg.Text = .Leverett_Porosity_Pc_Hg_U
			' A stored Hg porosity below 1E-30, including 0, counts as unset and is seeded from
			' Purcell.Porosity_SI, so this refresh can change the model as well as the display.
			If .Leverett_Porosity_Pc_Hg_SI < 1.0E-30 Then .Leverett_Porosity_Pc_Hg_SI = .Porosity_SI
			Sdummy = .Leverett_Porosity_Pc_Hg_SI / Factor_Unit("Porosity", .Leverett_Porosity_Pc_Hg_U)
			txtLeverett_Porosity_Pc_Hg.Text = Format(Sdummy, .Leverett_Porosity_Pc_Hg_F)
			txtLeverett_Porosity_Pc_Hg.AccessibleDescription = .Leverett_Porosity_Pc_Hg_F
			
			' ----- constante permeabilité à hg
			If .Leverett_Perm_Pc_Hg_U = "" Then .Leverett_Perm_Pc_Hg_U = "mdarcy"
			cboUnit_Leverett_Perm_Pc_Hg.Text = .Leverett_Perm_Pc_Hg_U
			' An unset Hg permeability is seeded from PUR_Perm_Purcell_SI, using the same 1E-30
			' threshold.
			If .Leverett_Perm_Pc_Hg_SI < 1.0E-30 Then .Leverett_Perm_Pc_Hg_SI = .PUR_Perm_Purcell_SI
			Sdummy = .Leverett_Perm_Pc_Hg_SI / Factor_Unit("Permeability", .Leverett_Perm_Pc_Hg_U)
			txtleverett_Perm_Pc_Hg.Text = Format(Sdummy, .Leverett_Perm_Pc_Hg_F)
			txtleverett_Perm_Pc_Hg.AccessibleDescription = .Leverett_Perm_Pc_Hg_F
			
			' Réservoir
			'----- constante porosité réservoir
			If .Leverett_Porosity_Pc_Res_U = "0.00" Then .Leverett_Porosity_Pc_Res_U = "frac."
			If .Leverett_Porosity_Pc_Res_U = "" Then .Leverett_Porosity_Pc_Res_U = "frac."
			cboUnit_Leverett_Porosity_Pc_res.Text = .Leverett_Porosity_Pc_Res_U
			' The reservoir porosity and permeability use the same seeding rules as their Hg
			' counterparts.
			If .Leverett_Porosity_Pc_Res_SI < 1.0E-30 Then .Leverett_Porosity_Pc_Res_SI = .Porosity_SI
			Sdummy = .Leverett_Porosity_Pc_Res_SI / Factor_Unit("Porosity", .Leverett_Porosity_Pc_Res_U)
			txtLeverett_Porosity_Pc_res.Text = Format(Sdummy, .Leverett_Porosity_Pc_Res_F)
			txtLeverett_Porosity_Pc_res.AccessibleDescription = .Leverett_Porosity_Pc_Res_F
			
			' ----- constante permeabilité réservoir
			If .Leverett_Perm_Pc_Res_U = "" Then .Leverett_Perm_Pc_Res_U = "mdarcy"
			cboUnit_Leverett_Perm_Pc_res.Text = .Leverett_Perm_Pc_Res_U
			If .Leverett_Perm_Pc_Res_SI < 1.0E-30 Then .Leverett_Perm_Pc_Res_SI = .PUR_Perm_Purcell_SI
			Sdummy = .Leverett_Perm_Pc_Res_SI / Factor_Unit("Permeability", .Leverett_Perm_Pc_Res_U)
			txtLeverett_Perm_Pc_res.Text = Format(Sdummy, .Leverett_Perm_Pc_Res_F)
			txtLeverett_Perm_Pc_res.AccessibleDescription = .Leverett_Perm_Pc_Res_F
			
			' ----- composante Kr Corey
			For i = 0 To 1
				' Corey Kmax and Alpha are shown as stored, with no unit factor, using per-index
				' format strings.
				txtCoreyKmax(i).Text = Format(.Corey_Kmax(i), .Corey_Kmax_F(i))
				txtCoreyKmax(i).AccessibleDescription = .Corey_Kmax_F(i)
				txtCoreyAlpha(i).Text = Format(.Corey_Alpha(i), .Corey_Alpha_F(i))
				txtCoreyAlpha(i).AccessibleDescription = .Corey_Alpha_F(i)
			Next i
			
		End With
		
		Navigation.Flag_ActualiseFrames = False
		
	End Sub
	
	''' <summary>
	''' Validates the reference and non-reference fluid pairing after Validate_Renamed has copied
	''' both names from the combos. A rejected pair shows a message and resets both model names to
	''' the placeholders "ref" and "nonref", which differ and so pass later checks. Identical names
	''' are rejected. A reference of oil is rejected with water as the other fluid, and a reference
	''' of gas is rejected with water or oil. Water and any other reference name are accepted. For
	''' example, ref "gas" with nonref "oil" ends as "ref" and "nonref".
	''' </summary>
	Private Sub Calcul_Fluids()
		
		' Comparisons are case-insensitive under Option Compare Text, so "Water" and "water" count
		' as identical.
		If (RefFluid.Name = (NonRefFluid.Name)) Then
			MsgBox("the two fluids are identical: this is not a two-phase flow")
			GoTo L_modif_ref
		End If
		
		' définition du fluide non de réference
		' à l'initialization,  NonRefFluid.Name = 'nonref' ou
		' vaut le nom de la config de départ
		Select Case RefFluid.Name
			Case "water" 'Eau
				' OK
			Case "oil" 'Pétrole
				If (NonRefFluid.Name = ("water")) Then
					MsgBox("error : water must be the reference fluid")
					GoTo L_modif_ref
				End If
			Case "gas" 'Gas
				If (NonRefFluid.Name = ("water")) Or (NonRefFluid.Name = ("oil")) Then
					MsgBox("error : gas cannotthe reference fluid")
					GoTo L_modif_ref
				End If
		End Select
		' Stops accepted pairs from falling through into the reset below.
		Exit Sub
		
L_modif_ref: 
		NonRefFluid.Name = "nonref"
		RefFluid.Name = "ref"
	End Sub
	
	''' <summary>
	''' Reads every field in a fixed order: the Leverett values, the Corey endpoints and values, and
	''' then both fluids. Each displayed number is multiplied by its unit factor to give SI. The
	''' first parse or conversion error jumps to L_ErrorTrap, so fields already handled keep their
	''' new values while later ones keep their old values. The fluid check, format copy and engine
	''' rerun are then skipped.
	''' </summary>
	Public Sub Validate_Renamed()
		Dim i As Integer
		Dim Cdummy As Double
		Dim gas_dradient_min As Boolean
		gas_dradient_min = False
		
		On Error GoTo L_ErrorTrap
		' The modified flag is raised before any parsing, so even a failed validation marks the
		' data as changed.
		Navigation.Modif = True
		With Purcell
			.Leverett_IFT_Pc_U = cboUnit_Leverett_IFT_Pc.Text
			' Double.Parse raises an error on blank or non-numeric text, which ends the pass
			' through L_ErrorTrap.
			Cdummy = Double.Parse(txtLeverett_IFT_Pc.Text)
			.Leverett_IFT_Pc_SI = Cdummy * Factor_Unit("IFT", .Leverett_IFT_Pc_U)
			
			.Leverett_Theta_Pc_U = cboUnit_Leverett_Theta_Pc.Text
			Cdummy = Double.Parse(txtleverett_Theta_Pc.Text)
			.Leverett_Theta_Pc_SI = Cdummy * Factor_Unit("angle", .Leverett_Theta_Pc_U)
			
			.Leverett_Sat_Pc_U = cboUnit_Leverett_Sat_Pc.Text
			Cdummy = Double.Parse(txtLeverett_Sat_Pc.Text)
			.Leverett_Sat_Pc_SI = Cdummy * Factor_Unit("saturation", .Leverett_Sat_Pc_U)
			
			' saturation mercure
			.Leverett_Porosity_Pc_Hg_U = cboUnit_Leverett_Porosity_Pc_Hg.Text
			Cdummy = Double.Parse(txtLeverett_Porosity_Pc_Hg.Text)
			.Leverett_Porosity_Pc_Hg_SI = Cdummy * Factor_Unit("porosity", .Leverett_Porosity_Pc_Hg_U)
			
			.Leverett_Perm_Pc_Hg_U = cboUnit_Leverett_Perm_Pc_Hg.Text
			Cdummy = Double.Parse(txtleverett_Perm_Pc_Hg.Text)
			.Leverett_Perm_Pc_Hg_SI = Cdummy * Factor_Unit("permeability", .Leverett_Perm_Pc_Hg_U)
			
			' reservoir
			.Leverett_Porosity_Pc_Res_U = cboUnit_Leverett_Porosity_Pc_res.Text
			Cdummy = Double.Parse(txtLeverett_Porosity_Pc_res.Text)
			.Leverett_Porosity_Pc_Res_SI = Cdummy * Factor_Unit("porosity", .Leverett_Porosity_Pc_Res_U)
			
			.Leverett_Perm_Pc_Res_U = cboUnit_Leverett_Perm_Pc_res.Text
			Cdummy = Double.Parse(txtLeverett_Perm_Pc_res.Text)
			.Leverett_Perm_Pc_Res_SI = Cdummy * Factor_Unit("permeability", .Leverett_Perm_Pc_Res_U)
			
			' The first Corey endpoint follows the immobile saturation in SI and the second is
			' fixed at 1; a saturation of 0.2 frac. gives endpoints 0.2 and 1.
			.Corey_EndPts_SI(0) = .Leverett_Sat_Pc_SI
			.Corey_EndPts_SI(1) = 1
			
			For i = 0 To 1
				' Corey values are parsed without unit conversion, matching how Actualise_Frames
				' displays them.
				.Corey_Kmax(i) = Double.Parse(txtCoreyKmax(i).Text)
				.Corey_Alpha(i) = Double.Parse(txtCoreyAlpha(i).Text)
			Next i
			
		End With
		
		' ------------------- FLUIDES ----------------
		' ------- propriétés du fluide de reference
		With RefFluid
			' Names come straight from the combos, and Calcul_Fluids may overwrite them with the
			' placeholders afterwards.
			.Name = cboRefFluid.Text
			.Density_U = cboUnitRefFluidDensity.Text
			.Density_SI = Factor_Unit("density", .Density_U) * Double.Parse(txtRefFluidDensity.Text)
			.Viscosity_U = cboUnitRefFluidViscosity.Text
			.Viscosity_SI = Factor_Unit("viscosity", .Viscosity_U) * Double.Parse(txtRefFluidViscosity.Text)
		End With
		
		' ------- propriétés du fluide non de réference
		With NonRefFluid
			.Name = cboNonRefFluid.Text
			
			.Density_U = cboUnitNonRefFluidDensity.Text
			.Density_SI = Factor_Unit("density", .Density_U) * Double.Parse(txtNonRefFluidDensity.Text)
			
			.Viscosity_U = cboUnitNonRefFluidViscosity.Text
			.Viscosity_SI = Factor_Unit("viscosity", .Viscosity_U) * Double.Parse(txtNonRefFluidViscosity.Text)
		End With
		' Runs only after both names are stored, since the check compares the two.
		Calcul_Fluids()
		
		Actualise_Format()
		Navigation.Feuille_Focus = FORM_PUR_PC
		' The engine reruns only when every field parsed, so it never sees a partially failed
		' validation.
		frmPUR_Home.PUR_Moteur()
		
		Exit Sub
		
L_ErrorTrap: 
		' Error 513 is reported as a unit problem; any other error, such as a parse failure, is
		' reported as missing or non-numeric data.
		If Err.Number = 513 Then
			MsgBox("error in units")
		Else
			MsgBox("error: missing or non numeric data")
		End If
	End Sub
End Class
