' Reads the sample, capillary-pressure and fluid entries of the form, converts each through
' Factor_Unit into SI values on Sample, TPF_Flow, RefFluid and NonRefFluid, and then hands control
' to Select_Moteur. Validate_Renamed works in a fixed order: heterogeneity and length come first,
' so the distributions for data sets 96 and 97 can be recomputed; then cross-section, Pc reference
' values, fluids and inertial coefficients follow. Verif_Fluids checks the fluid pair and falls
' back to placeholder names when it rejects one. Option Compare Text makes the string comparisons
' and Select Case labels here ignore case.
Option Compare Text

Partial Friend Class frmTPF_SampleFluids
	Inherits System.Windows.Forms.Form

	Public Sub Validate_Renamed()
		
		Dim value As Double
		Dim Refname As String
		Dim Interm As String
		Dim change_permeability_distribution As Boolean
		
		' Under Mono the engine's activation of a graph window deactivates this window again while its own
		' Select_Moteur runs (Retour_SampleFluids raised): that re-entry looped until the stack overflowed.
		If Navigation.Retour_SampleFluids Then Exit Sub
		' Any failed conversion jumps to the handler, so fields assigned before the failing line
		' keep their new values while later ones keep their old ones.
		On Error GoTo Erreur_detectee
		
		change_permeability_distribution = False
		
		' Records whether the exit fluid is the reference or the non-reference fluid before the
		' names are overwritten from the combos, so the exit fluid can follow the renamed fluid at
		' the end. A name that matches neither leaves ExitFluid untouched.
		Select Case TPF_Defaut.TPF_flow.ExitFluid
			Case RefFluid.Name
				Refname = "refName"
			Case NonRefFluid.Name
				Refname = "nonrefName"
			Case Else
				Refname = ""
		End Select
		
		LblMsg.Text = ""
		LblMsg.Visible = False
		LblMsg.BackColor = System.Drawing.Color.Transparent
		
		With Sample
			.UnitLength = cboUnitLength.Text
			' Both composite entries collapse to "composite", so switching between one and many Pc
			' curves does not count as a heterogeneity change.
			If cboHeterogeneity.Text = "composite one Pc curve" Or cboHeterogeneity.Text = "composite many Pc curves" Then
				Interm = "composite"
			Else
				Interm = cboHeterogeneity.Text
			End If
			
			If .Heterogeneity <> Interm Then change_permeability_distribution = True
			
			Interm = .Heterogeneity & "_" & cboHeterogeneity.Text
			' Only a switch from a stored "composite" to "profiles" clears the added points of
			' sets 96 and 97.
			If Interm = "composite_profiles" Then
				VAR_DataPoints_Added(96).NbPoints = 0
				VAR_DataPoints_Added(96).Values_SI = Nothing
				For Indice = 96 To 97
					GEN_DataPoints_to_EditPoints()
					VAR_DataPoints_Added(Indice).NbPoints = 0
					VAR_DataPoints_Added(Indice).Values_SI = Nothing
				Next 
			End If
			
			' When the combo is disabled the stored heterogeneity is kept, which is how a value
			' such as "PorousPlate", absent from the combo, survives.
			If cboHeterogeneity.Enabled = True Then
				Select Case cboHeterogeneity.Text
					Case "homogeneous"
						.Heterogeneity = "homogeneous"
						.Heterogeneity_Pc = False
					Case "profiles"
						.Heterogeneity = "profiles"
						.Heterogeneity_Pc = False
					Case "composite one Pc curve"
						.Heterogeneity = "composite"
						.Heterogeneity_Pc = False
					Case "composite many Pc curves"
						.Heterogeneity = "composite"
						.Heterogeneity_Pc = True
				End Select
			End If
			
			Select Case .Heterogeneity
				Case "profiles"
					' In profile mode only the length is read, and a changed SI length (5 cm with
					' a 0.01 factor gives 0.05) forces the distributions to be recomputed.
					value = Factor_Unit("length", .UnitLength) * CDbl(txtSampleLength.Text)
					If .Length_SI <> value Then
						.Length_SI = value
						change_permeability_distribution = True
					End If
				Case Else
					If .Heterogeneity <> "composite" And .Heterogeneity <> "PorousPlate" Then TPF_Simul.Heterogeneity = "homogeneous"
					value = CDbl(txtSampleLength.Text)
					' Outside profile mode the length is overwritten without any change check.
					.Length_SI = Factor_Unit("length", .UnitLength) * value
					
					.UnitPorosity = cboUnitPorosity(0).Text
					If .UnitPorosity = "" Then .UnitPorosity = "frac."
					value = CDbl(txtSamplePorosity(0).Text)
					.Porosity_SI = Factor_Unit("porosity", .UnitPorosity) * value
					' Porosity above 1 only warns; the value is kept.
					If .Porosity_SI > 1 Then MsgBox(" WARNING : porosity larger than 1 - calculation will continue")
					
					.UnitPermeability = cboUnitPermeability(0).Text
					value = CDbl(txtSamplePermeability(0).Text)
					.Permeability_SI = Factor_Unit("permeability", .UnitPermeability) * value
			End Select
		End With
		
		If change_permeability_distribution Then
			' Indice is not a local: it is set to 96 and then 97 before each argument-free call.
			Indice = 96
			TPF_Calcul_EditPts_KPhi()
			
			Indice = 97
			TPF_Calcul_EditPts_KPhi()
		End If
		
		With Sample
			.UnitDiameter = cboUnitDiameter.Text
			.UnitSection = cboUnitSection.Text
			.UnitPoreVolume = cboUnitPoreVolume.Text
			
			
			' Only the selected quantity is converted; the other two SI values keep what they held
			' before.
			If OptionDiameter.Checked = True Then
				.Option_Section = "diameter"
				value = CDbl(txtSampleDiameter.Text)
				.Diameter_SI = Factor_Unit("length", .UnitDiameter) * value
			End If
			
			If optionSection.Checked = True Then
				.Option_Section = "section"
				value = CDbl(txtSampleSection.Text)
				.Section_SI = Factor_Unit("section", .UnitSection) * value
			End If
			
			If OptionPoreVolume.Checked = True Then
				.Option_Section = "porevolume"
				value = CDbl(txtSamplePoreVolume.Text)
				.PoreVolume_SI = Factor_Unit("volume", .UnitPoreVolume) * value
			End If
			
			.Permeability_Abs_U = cboUnitPermeability(2).Text
			.Permeability_Abs_SI = CDbl(txtSamplePermeability(2).Text) * Factor_Unit("permeability", .Permeability_Abs_U)
		End With
		
		With TPF_Flow
			.Pc_PermPhi_Type = cboPc_PermPhi_Type.Text
			
			.Pc_Phi_U = cboUnitPorosity(1).Text
			If .Pc_Phi_U = "" Then .Pc_Phi_U = "frac."
			
			.Pc_Perm_U = cboUnitPermeability(1).Text
			
			If .Pc_PermPhi_Type = "user defined" Then
				value = CDbl(txtSamplePorosity(1).Text)
				.Pc_Phi_SI = Factor_Unit("porosity", .Pc_Phi_U) * value
				
				value = CDbl(txtSamplePermeability(1).Text)
				.Pc_Perm_SI = Factor_Unit("permeability", .Pc_Perm_U) * value
			ElseIf InStr(.Pc_PermPhi_Type, "block", CompareMethod.Text) > 0 Then 
				If VAR_DataPoints(96).NbPoints <> 0 And VAR_DataPoints(97).NbPoints <> 0 Then
					' Strips "block " to get a column index, e.g. "Block 3" reads Values_SI(2, 3).
					' Non-numeric text fails CShort and reaches the handler. If either set is
					' empty, the Pc values stay unchanged.
					Interm = CStr(CShort(Replace(.Pc_PermPhi_Type, "block ", "", 1, , CompareMethod.Text)))
					.Pc_Phi_SI = VAR_DataPoints(96).Values_SI(2, CInt(Interm))
					.Pc_Perm_SI = VAR_DataPoints(97).Values_SI(2, CInt(Interm))
				End If
			Else
				' Any other text is normalised, and the sample averages are used. In profile mode
				' those averages are not refreshed by this call.
				.Pc_PermPhi_Type = "from average values"
				.Pc_Perm_SI = Sample.Permeability_SI
				.Pc_Phi_SI = Sample.Porosity_SI
			End If
		End With
		
		
		With RefFluid
			.Name = cboRefFluid.Text
			Select Case .Name
				Case "gas", "CO2"
					.Type_Fluid = "gas"
				Case Else
					.Type_Fluid = "liquid"
			End Select
			.Viscosity_U = cboUnitRefFluidViscosity.Text
			value = CDbl(txtRefFluidViscosity.Text)
			.Viscosity_SI = Factor_Unit("viscosity", .Viscosity_U) * value
			
			.Density_U = cboUnitRefFluidDensity.Text
			value = CDbl(txtRefFluidDensity.Text)
			.Density_SI = Factor_Unit("density", .Density_U) * value
			
		End With
		
		With NonRefFluid
			.Name = cboNonRefFluid.Text
			Select Case .Name
				Case "gas", "CO2"
					.Type_Fluid = "gas"
				Case Else
					.Type_Fluid = "liquid"
			End Select
			.Viscosity_U = cboUnitNonRefFluidViscosity.Text
			value = CDbl(txtNonRefFluidViscosity.Text)
			.Viscosity_SI = Factor_Unit("viscosity", .Viscosity_U) * value
			
			.Density_U = cboUnitNonRefFluidDensity.Text
			value = CDbl(txtNonRefFluidDensity.Text)
			.Density_SI = Factor_Unit("density", .Density_U) * value
		End With
		
		' After a rejected pair the fluids are named "ref" and "nonref", so the exit fluid
		' restored below takes one of those names.
		Verif_Fluids()
		
		Select Case Refname
			Case "refName"
				TPF_Flow.ExitFluid = RefFluid.Name
			Case "nonrefName"
				TPF_Flow.ExitFluid = NonRefFluid.Name
		End Select
		
		
		With TPF_Flow
			.beta_Ref_U = cboUnitBetaRef.Text
			.beta_NonRef_U = cboUnitBetaNonRef.Text
			If OptionInertial(1).Checked = True Then
				.B_Or_beta_Input = 1
				.beta_Ref_SI = CDbl(txtBetaRef.Text) * Factor_Unit("inverse_length", .beta_Ref_U)
				' B = beta·φ·√k. For example, beta 1e8 1/m, φ 0.2 and k 1e-12 m² (√k 1e-6) give B
				' = 20.
				.B_Ref = .beta_Ref_SI * Sample.Porosity_SI * Math.Sqrt(Sample.Permeability_SI)
				.beta_NonRef_SI = CDbl(txtBetaNonRef.Text) * Factor_Unit("inverse_length", .beta_NonRef_U)
				.B_NonRef = .beta_NonRef_SI * Sample.Porosity_SI * Math.Sqrt(Sample.Permeability_SI)
			Else
				.B_Or_beta_Input = 0
				.B_Ref = CDbl(txtBRef.Text)
				.B_NonRef = CDbl(txtBNonRef.Text)
				value = Sample.Porosity_SI * Math.Sqrt(Sample.Permeability_SI)
				' With zero porosity or permeability the beta values keep their previous contents.
				If value > 0 Then
					.beta_Ref_SI = .B_Ref / value
					.beta_NonRef_SI = .B_NonRef / value
				End If
			End If
		End With
		
		DTB_PermeabilityRange(Sample.Permeability_SI)
		
		
		Actualise_Format()
		
		Navigation.Feuille_Focus = FORM_TPF_SAMPLE_PROPERTIES
		Navigation.Modif = True
		TPF_Simul.Modif = True
		Navigation.Modif_SampleFluids = True
		' Raised only around Select_Moteur, so the guard at the top ignores the re-entry this call
		' triggers.
		Navigation.Retour_SampleFluids = True
		Select_Moteur()
		
		Navigation.Retour_SampleFluids = False
		
		Cursor.Current = Cursors.Default
		Exit Sub
		
Erreur_detectee: 
		Cursor.Current = Cursors.Default
		' Code 513 is reported as a unit problem. Every other error is treated as bad input, and
		' the frames are refreshed.
		If Err.Number = 513 Then
			MsgBox("error in units")
		Else
			MsgBox("error: missing or non numeric data")
			Actualise_Frames()
		End If
	End Sub
	
	Private Sub Verif_Fluids()
		' Names compare without case, so "Water" and "water" count as the same fluid.
		If RefFluid.Name = NonRefFluid.Name Then
			MsgBox("the two fluids are identical: this is not a two-phase flow.")
			GoTo Erreur_detectee
		End If
		
		With RefFluid
			Select Case .Name
				Case "water"
				Case "oil"
					' Enforces the pairing rules: water must be the reference against oil, and gas
					' or CO2 can be the reference only against a fluid other than water or oil.
					If NonRefFluid.Name = "water" Then
						MsgBox("error : water must be the reference fluid")
						GoTo Erreur_detectee
					Else
						Select Case .Type_Liquid
							' These named liquids keep their type; any other oil type is reset to
							' "oil".
							Case "Glycerol", "finavestan", "synfluid", "durasyn"
							Case Else
								.Type_Liquid = "oil"
						End Select
					End If
				Case "ref"
					.Type_Liquid = "ref"
				Case "gas", "CO2"
					If NonRefFluid.Name = "water" Or NonRefFluid.Name = "oil" Then
						MsgBox("error : gas cannot be the reference fluid")
						GoTo Erreur_detectee
					End If
			End Select
		End With
		
		With NonRefFluid
			Select Case .Name
				Case "oil"
					Select Case .Type_Liquid
						Case "Glycerol", "finavestan", "synfluid", "durasyn"
						Case Else
							.Type_Liquid = "oil"
					End Select
				Case "nonref"
					.Type_Liquid = "nonref"
			End Select
		End With
		
		Exit Sub
' A rejected pair resets only the names; the Type_Fluid values set by the caller stay as they
' were.
Erreur_detectee: 
		NonRefFluid.Name = "nonref"
		RefFluid.Name = "ref"
	End Sub
End Class
