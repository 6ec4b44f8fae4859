' Copies the current sample geometry and the PDOS model into the home form's controls, and chooses
' which frames are visible and how the simulation area is laid out. Option Compare Text makes
' every string comparison here ignore case, so "Spherical" matches the "spherical" case and an
' empty unit test also behaves this way. Actualise_Frames reads GEN_Defaut.Sample and PDOS, and
' writes back default units wherever a stored unit is empty. It then computes theoretical
' pressures if they are unset and, when edited pressures are flagged, passes the refresh on to the
' XY graph tools and the parameters form.
Option Compare Text

Partial Class frmPDOS_Home
    Inherits System.Windows.Forms.Form

#Region "Actualisation"

    ''' <summary>
    ''' Rebuilds every sample and PDOS field from the model, so it can be called again after any
    ''' change. Each numeric field follows the same steps: fill the unit combo, default the unit,
    ''' show it, convert the SI value into that unit, then format it with the stored format string.
    ''' </summary>
    Public Sub Actualise_Frames()

        ' Scratch value that is reused for each SI-to-display conversion. It holds nothing between
        ' fields.
        Dim Coeff As Double

        ' Stays True while the controls below are written and is set back to False before the
        ' theoretical-value check and the cascading refreshes. Code that reads it sees True only
        ' during this block.
        Navigation.Flag_ActualiseFrames = True

        ' All four geometry frames are hidden first so that only the branch below shows one. If
        ' the geometry string matches no case, every frame stays hidden and the combo text is left
        ' unchanged.
        FrameLengthRectangular.Visible = False
        frameOther.Visible = False
        FrameSpherical.Visible = False
        FrameGranular.Visible = False
        ' Reset on every call so that only the OneDimentional branch shows "thickness". Other
        ' geometries that reuse frameOther then read "length" again.
        Lbllength.Text = "length"

        ' The granular flag takes priority over Geometrie and selects the same combo entry as
        ' spherical, Items(1), but shows FrameGranular. The combo index order is cylindrical 0,
        ' spherical 1, OneDimentional 2, rectangular 3 and cylindrical_inf 4.
        If GEN_Defaut.Sample.Granular Then
            cboPDOS_Geometry.Text = cboPDOS_Geometry.Items(1)
            FrameGranular.Visible = True
        Else
            Select Case GEN_Defaut.Sample.Geometrie
                Case "cylindrical"
                    cboPDOS_Geometry.Text = cboPDOS_Geometry.Items(0)
                    frameOther.Visible = True
                Case "spherical"
                    cboPDOS_Geometry.Text = cboPDOS_Geometry.Items(1)
                    FrameSpherical.Visible = True
                Case "OneDimentional"
                    cboPDOS_Geometry.Text = cboPDOS_Geometry.Items(2)
                    frameOther.Visible = True
                    Lbllength.Text = "thickness"
                Case "rectangular"
                    cboPDOS_Geometry.Text = cboPDOS_Geometry.Items(3)
                    FrameLengthRectangular.Visible = True
                Case "cylindrical_inf"
                    cboPDOS_Geometry.Text = cboPDOS_Geometry.Items(4)
                    frameOther.Visible = True
            End Select
        End If

        ' In each option pair below, one text box is editable (Color_Write) and the other is
        ' disabled and shown as read-only. This matches whether the diameter or the volume is the
        ' input.
        With GEN_Defaut.Sample
            frameSample.Text = GEN_Defaut.GEN_Info.SampleName
            ' Spherical diameter mode: the diameter is editable and the volume is greyed. The Else
            ' branch reverses this.
            If .Sample_Spherical_from_Diameter Then
                OptionSpherical_Diameter.Checked = True
                OptionSpherical_Volume.Checked = False
                txtSpherical_Volume.BackColor = GEN_Definitions.Color_Read_Only
                txtSpherical_Volume.Enabled = False
                txtSpherical_SampleDiameter.BackColor = GEN_Definitions.Color_Write
                txtSpherical_SampleDiameter.Enabled = True
            Else
                OptionSpherical_Diameter.Checked = False
                OptionSpherical_Volume.Checked = True
                txtSpherical_Volume.BackColor = GEN_Definitions.Color_Write
                txtSpherical_Volume.Enabled = True
                txtSpherical_SampleDiameter.BackColor = GEN_Definitions.Color_Read_Only
                txtSpherical_SampleDiameter.Enabled = False
            End If
            ' Same rule for the cylindrical and one-dimensional frame. It has its own flag, so the
            ' spherical and other frames can use different input modes.
            If .Sample_Other_from_Diameter Then
                OptionOther_Diameter.Checked = True
                OptionOther_Volume.Checked = False
                txtOther_Volume.BackColor = GEN_Definitions.Color_Read_Only
                txtOther_Volume.Enabled = False
                txtOther_SampleDiameter.BackColor = GEN_Definitions.Color_Write
                txtOther_SampleDiameter.Enabled = True
            Else
                OptionOther_Diameter.Checked = False
                OptionOther_Volume.Checked = True
                txtOther_Volume.BackColor = GEN_Definitions.Color_Write
                txtOther_Volume.Enabled = True
                txtOther_SampleDiameter.BackColor = GEN_Definitions.Color_Read_Only
                txtOther_SampleDiameter.Enabled = False
            End If

            ' Pattern for each quantity: the empty-unit default is written back into the model, so
            ' it is kept after this refresh. The displayed value is the SI value divided by
            ' Factor_Unit for that unit. For example, if the factor for "g" were 0.001, a Mass_SI
            ' of 0.005 would show as 5, formatted with Mass_F.
            GEN_Combos.GEN_Combo_Unit(cboUnitGranular_Mass, "mass")
            If .Mass_U = "" Then .Mass_U = "g"
            cboUnitGranular_Mass.Text = .Mass_U
            Coeff = .Mass_SI / GEN_Units.Factor_Unit("mass", .Mass_U)
            txtGranular_Mass.Text = Format(Coeff, .Mass_F)
            ' The format string is kept in AccessibleDescription next to the text. This keeps each
            ' box's format with the control itself.
            txtGranular_Mass.AccessibleDescription = .Mass_F

            GEN_Combos.GEN_Combo_Unit(cboUnitGranular_GrainDensity, "density")
            If .Grain_Density_U = "" Then .Grain_Density_U = "g/cm3"
            cboUnitGranular_GrainDensity.Text = .Grain_Density_U
            Coeff = .Grain_Density_SI / GEN_Units.Factor_Unit("density", .Grain_Density_U)
            txtGranular_GrainDensity.Text = Format(Coeff, .Grain_Density_F)
            txtGranular_GrainDensity.AccessibleDescription = .Grain_Density_F

            GEN_Combos.GEN_Combo_Unit(cboUnitGranular_MeanDiameter, "length")
            If .Mean_Diameter_U = "" Then .Mean_Diameter_U = "mm"
            cboUnitGranular_MeanDiameter.Text = .Mean_Diameter_U
            Coeff = .Mean_Diameter_SI / GEN_Units.Factor_Unit("length", .Mean_Diameter_U)
            txtGranular_MeanDiameter.Text = Format(Coeff, .Mean_Diameter_F)
            txtGranular_MeanDiameter.AccessibleDescription = .Mean_Diameter_F

            'rectangl
            GEN_Combos.GEN_Combo_Unit(cboUnitLength_rect, "length")
            ' All three rectangular sides share one unit, UnitLength_Rect, so changing it rescales
            ' x, y and z together.
            If .UnitLength_Rect = "" Then .UnitLength_Rect = "cm"
            cboUnitLength_rect.Text = .UnitLength_Rect
            Coeff = .Length_x_SI / GEN_Units.Factor_Unit("length", .UnitLength_Rect)
            txtSampleLength_x.Text = Format(Coeff, .Length_x_F)
            txtSampleLength_x.AccessibleDescription = .Length_x_F
            Coeff = .Length_y_SI / GEN_Units.Factor_Unit("length", .UnitLength_Rect)
            txtSampleLength_y.Text = Format(Coeff, .Length_y_F)
            txtSampleLength_y.AccessibleDescription = .Length_y_F
            Coeff = .Length_z_SI / GEN_Units.Factor_Unit("length", .UnitLength_Rect)
            txtSampleLength_z.Text = Format(Coeff, .Length_z_F)
            txtSampleLength_z.AccessibleDescription = .Length_z_F

            'spherical
            GEN_Combos.GEN_Combo_Unit(cboUnitSpherical_Diameter, "length")
            If .UnitDiameter_Spherical = "" Then .UnitDiameter_Spherical = "cm"
            cboUnitSpherical_Diameter.Text = .UnitDiameter_Spherical
            Coeff = .Diameter_Spherical_SI / GEN_Units.Factor_Unit("length", .UnitDiameter_Spherical)
            txtSpherical_SampleDiameter.Text = Format(Coeff, .Diameter_Spherical_F)
            txtSpherical_SampleDiameter.AccessibleDescription = .Diameter_Spherical_F

            'other
            GEN_Combos.GEN_Combo_Unit(cboUnitOther_Diameter, "length")
            If .UnitDiameter_Other = "" Then .UnitDiameter_Other = "cm"
            cboUnitOther_Diameter.Text = .UnitDiameter_Other
            Coeff = .Diameter_Other_SI / GEN_Units.Factor_Unit("length", .UnitDiameter_Other)
            txtOther_SampleDiameter.Text = Format(Coeff, .Diameter_Other_F)
            txtOther_SampleDiameter.AccessibleDescription = .Diameter_Other_F

            GEN_Combos.GEN_Combo_Unit(cboUnitOther_Length, "length")
            If .UnitLength_Other = "" Then .UnitLength_Other = "cm"
            cboUnitOther_Length.Text = .UnitLength_Other
            Coeff = .Length_Other_SI / GEN_Units.Factor_Unit("length", .UnitLength_Other)
            txtOther_SampleLength.Text = Format(Coeff, .Length_Other_F)
            txtOther_SampleLength.AccessibleDescription = .Length_Other_F

            ' The three volume boxes all show the same Sample_Vol_SI, each in its own unit and
            ' format. A volume entered in one geometry therefore appears in the others.
            GEN_Combos.GEN_Combo_Unit(cboUnitRectangular_Volume, "volume")
            If .Sample_Vol_rectangular_U = "" Then .Sample_Vol_rectangular_U = "cm3"
            cboUnitRectangular_Volume.Text = .Sample_Vol_rectangular_U
            Coeff = .Sample_Vol_SI / GEN_Units.Factor_Unit("volume", .Sample_Vol_rectangular_U)
            txtRectangular_Volume.Text = Format(Coeff, .Sample_Vol_rectangular_F)
            txtRectangular_Volume.AccessibleDescription = .Sample_Vol_rectangular_F

            GEN_Combos.GEN_Combo_Unit(cboUnitSpherical_Volume, "volume")
            If .Sample_Vol_spherical_U = "" Then .Sample_Vol_spherical_U = "cm3"
            cboUnitSpherical_Volume.Text = .Sample_Vol_spherical_U
            Coeff = .Sample_Vol_SI / GEN_Units.Factor_Unit("volume", .Sample_Vol_spherical_U)
            txtSpherical_Volume.Text = Format(Coeff, .Sample_Vol_spherical_F)
            txtSpherical_Volume.AccessibleDescription = .Sample_Vol_spherical_F

            GEN_Combos.GEN_Combo_Unit(cboUnitOther_Volume, "volume")
            If .Sample_Vol_other_U = "" Then .Sample_Vol_other_U = "cm3"
            cboUnitOther_Volume.Text = .Sample_Vol_other_U
            Coeff = .Sample_Vol_SI / GEN_Units.Factor_Unit("volume", .Sample_Vol_other_U)
            txtOther_Volume.Text = Format(Coeff, .Sample_Vol_other_F)
            txtOther_Volume.AccessibleDescription = .Sample_Vol_other_F

            ' A Boolean is -1 when True, so negating it gives 1, which is CheckState.Checked.
            ' False gives 0, which is Unchecked. The same conversion is used for every CheckState
            ' below.
            CheckGranular.CheckState = -.Granular

        End With

        'PDOS
        With PDOS
            CheckCalibration.CheckState = -.Manip_Calibration
            ' Any value other than "positive" (ignoring case), including an empty string, selects
            ' the negative pulse option.
            If .Manip_Type_Pulse = "positive" Then
                OptionPositive.Checked = True
                OptionNegative.Checked = False
            Else
                OptionPositive.Checked = False
                OptionNegative.Checked = True
            End If

            GEN_Combos.GEN_Combo_Unit(cboUnitVolumeExt, "volume")
            ' Both cell volume units default to "frac." when empty, even though their combos are
            ' filled from the "volume" category.
            If .Cell_Vol_U = "" Then .Cell_Vol_U = "frac."
            cboUnitVolumeExt.Text = .Cell_Vol_U
            Coeff = .cell_vol_SI / GEN_Units.Factor_Unit("volume", .Cell_Vol_U)
            txtVolumeExt.Text = Format(Coeff, .Cell_Vol_F)
            txtVolumeExt.AccessibleDescription = .Cell_Vol_F

            GEN_Combos.GEN_Combo_Unit(cboUnitVolumePiston, "volume")
            If .Cell_Vol_Piston_U = "" Then .Cell_Vol_Piston_U = "frac."
            cboUnitVolumePiston.Text = .Cell_Vol_Piston_U
            Coeff = .cell_vol_piston_SI / GEN_Units.Factor_Unit("volume", .Cell_Vol_Piston_U)
            txtVolumePiston.Text = Format(Coeff, .Cell_Vol_Piston_F)
            txtVolumePiston.AccessibleDescription = .Cell_Vol_Piston_F

            '' for solid cell
            GEN_Combos.GEN_Combo_Unit(cboUnit_MassFilling, "mass")
            If .Cell_Mass_Filling_U = "" Then .Cell_Mass_Filling_U = "g"
            cboUnit_MassFilling.Text = .Cell_Mass_Filling_U
            Coeff = .Cell_Mass_Filling_SI / GEN_Units.Factor_Unit("mass", .Cell_Mass_Filling_U)
            txtMass_Filling.Text = Format(Coeff, .Cell_Mass_Filling_F)
            txtMass_Filling.AccessibleDescription = .Cell_Mass_Filling_F

            GEN_Combos.GEN_Combo_Unit(cboUnitPressureSat, "pressure")
            If .Pressure_Sat_U = "" Then .Pressure_Sat_U = "bar"
            cboUnitPressureSat.Text = .Pressure_Sat_U
            ' The saturation pressure is shown relative to atmosphere, because Manip_P_Atm_SI is
            ' subtracted before the unit conversion. For example, 600000 SI minus 100000 SI
            ' atmosphere gives 500000, which is then divided by the factor for the chosen unit.
            Coeff = (.Pressure_Sat_SI - .Manip_P_Atm_SI) / GEN_Units.Factor_Unit("pressure", .Pressure_Sat_U)
            txtPressureSat.Text = Format(Coeff, .Pressure_Sat_F)
            txtPressureSat.AccessibleDescription = .Pressure_Sat_F

            ' Set before the model Select so that checkKlinkenberg.Checked, read for the heights
            ' there, already reflects the model.
            checkKlinkenberg.CheckState = -.Klinkenberg
            ' Each model case sets the fit labels, stacks the Klinkenberg checkbox and frame 3
            ' pixels apart, and sizes the simulation frame and the form. Simple uses 150/508 plus
            ' 60 when Klinkenberg is on. The connected double model uses 220/580 plus 100, and the
            ' non-connected one uses 220/580 plus 60. An unrecognised model leaves the layout
            ' unchanged.
            Select Case (.Milieu_Model)
                Case "simple"
                    cboMilieu_Model.Text = cboMilieu_Model.Items(0)
                    FrameDoubleMilieu.Visible = False
                    Frameklinkenberg_Low.Visible = False
                    checkKH_Fit.Text = "permeability"
                    checkBH_Fit.Text = "1st term b"
                    checkCH_Fit.Text = "2nd term c"
                    checkKlinkenberg.Top = checkKH_Fit.Top + checkKH_Fit.Height + 3
                    FrameKlinkenberg.Top = checkKlinkenberg.Top + checkKlinkenberg.Height + 3
                    FrameSimulation.Height = 150 + If(checkKlinkenberg.Checked, 60, 0)
                    Me.Height = 508 + If(checkKlinkenberg.Checked, 60, 0)

                Case "double_connecte"
                    cboMilieu_Model.Text = cboMilieu_Model.Items(1)
                    FrameDoubleMilieu.Visible = True
                    Frameklinkenberg_Low.Visible = True
                    checkKH_Fit.Text = "high permeability"
                    checkBH_Fit.Text = "b - high K"
                    checkCH_Fit.Text = "c - high K"
                    ' checkFraction_Fit's Top is relative to its container, so the container's Top
                    ' is added. For example, Top 40 plus parent Top 100 plus Height 17 plus 3
                    ' places the checkbox at 160.
                    checkKlinkenberg.Top = checkFraction_Fit.Top + checkFraction_Fit.Parent.Top + checkFraction_Fit.Height + 3
                    FrameKlinkenberg.Top = checkKlinkenberg.Top + checkKlinkenberg.Height + 3
                    FrameSimulation.Height = 220 + If(checkKlinkenberg.Checked, 100, 0)
                    Me.Height = 580 + If(checkKlinkenberg.Checked, 100, 0)

                Case "double_non_connecte"
                    cboMilieu_Model.Text = cboMilieu_Model.Items(2)
                    FrameDoubleMilieu.Visible = True
                    ' Only the connected double model shows the low-permeability Klinkenberg
                    ' frame. The non-connected one hides it, which is why it adds 60 rather than
                    ' 100.
                    Frameklinkenberg_Low.Visible = False
                    checkKH_Fit.Text = "high permeability"
                    checkBH_Fit.Text = "b - high K"
                    checkCH_Fit.Text = "c - high K"
                    checkKlinkenberg.Top = checkFraction_Fit.Top + checkFraction_Fit.Parent.Top + checkFraction_Fit.Height + 3
                    FrameKlinkenberg.Top = checkKlinkenberg.Top + checkKlinkenberg.Height + 3
                    FrameSimulation.Height = 220 + If(checkKlinkenberg.Checked, 60, 0)
                    Me.Height = 580 + If(checkKlinkenberg.Checked, 60, 0)

            End Select

            ' Frame visibility follows the model's Klinkenberg flag, as do the heights above
            ' through the checkbox set from it.
            If .Klinkenberg = True Then
                FrameKlinkenberg.Visible = True
            Else
                FrameKlinkenberg.Visible = False
            End If

            ' Repeats the assignment from before the Select with the same model value, so the
            ' checkbox still matches .Klinkenberg after the layout changes.
            checkKlinkenberg.CheckState = -.Klinkenberg

            ' The initial and final values of each fit parameter share one unit combo, so both are
            ' rescaled by the same factor.
            GEN_Combos.GEN_Combo_Unit(cboUnitKH, "permeability")
            If .KH_U = "" Then .KH_U = "mdarcy"
            cboUnitKH.Text = .KH_U
            Coeff = .KH_Initial_SI / GEN_Units.Factor_Unit("permeability", .KH_U)
            txtKH_Initial.Text = Format(Coeff, .KH_Initial_F)
            txtKH_Initial.AccessibleDescription = .KH_Initial_F
            Coeff = .KH_Final_SI / GEN_Units.Factor_Unit("permeability", .KH_U)
            txtKH_Final.Text = Format(Coeff, .KH_Final_F)
            txtKH_Final.AccessibleDescription = .KH_Final_F
            checkKH_Fit.CheckState = -.KH_Fit

            GEN_Combos.GEN_Combo_Unit(cboUnitKL, "permeability")
            If .KL_U = "" Then .KL_U = "mdarcy"
            cboUnitKL.Text = .KL_U
            Coeff = .KL_Initial_SI / GEN_Units.Factor_Unit("permeability", .KL_U)
            txtKL_Initial.Text = Format(Coeff, .KL_Initial_F)
            txtKL_Initial.AccessibleDescription = .KL_Initial_F
            Coeff = .KL_Final_SI / GEN_Units.Factor_Unit("permeability", .KL_U)
            txtKL_Final.Text = Format(Coeff, .KL_Final_F)
            txtKL_Final.AccessibleDescription = .KL_Final_F
            checkKL_Fit.CheckState = -.KL_Fit


            ' The exchange term uses the "inverse_section" category with a default of "1/m2". The
            ' fraction term below is treated as a porosity with a default of "frac.".
            GEN_Combos.GEN_Combo_Unit(cboUnitEchange, "inverse_section")
            If .Echange_U = "" Then .Echange_U = "1/m2"
            cboUnitEchange.Text = .Echange_U
            Coeff = .Echange_Initial_SI / GEN_Units.Factor_Unit("inverse_section", .Echange_U)
            txtEchange_Initial.Text = Format(Coeff, .Echange_Initial_F)
            txtEchange_Initial.AccessibleDescription = .Echange_Initial_F
            Coeff = .Echange_Final_SI / GEN_Units.Factor_Unit("inverse_section", .Echange_U)
            txtEchange_Final.Text = Format(Coeff, .Echange_Final_F)
            txtEchange_Final.AccessibleDescription = .Echange_Final_F
            checkEchange_Fit.CheckState = -.Echange_Fit

            GEN_Combos.GEN_Combo_Unit(cboUnitFraction, "porosity")
            If .Fraction_U = "" Then .Fraction_U = "frac."
            cboUnitFraction.Text = .Fraction_U
            Coeff = .Fraction_Initial_SI / GEN_Units.Factor_Unit("porosity", .Fraction_U)
            txtFraction_Initial.Text = Format(Coeff, .Fraction_Initial_F)
            txtFraction_Initial.AccessibleDescription = .Fraction_Initial_F
            Coeff = .Fraction_Final_SI / GEN_Units.Factor_Unit("porosity", .Fraction_U)
            txtFraction_Final.Text = Format(Coeff, .Fraction_Final_F)
            txtFraction_Final.AccessibleDescription = .Fraction_Final_F
            checkFraction_Fit.CheckState = -.Fraction_Fit

            GEN_Combos.GEN_Combo_Unit(cboUnitBH, "pressure")
            If .BH_U = "" Then .BH_U = "bar"
            cboUnitBH.Text = .BH_U
            Coeff = .BH_Initial_SI / GEN_Units.Factor_Unit("pressure", .BH_U)
            txtBH_Initial.Text = Format(Coeff, .BH_Initial_F)
            txtBH_Initial.AccessibleDescription = .BH_Initial_F
            Coeff = .BH_Final_SI / GEN_Units.Factor_Unit("pressure", .BH_U)
            txtBH_Final.Text = Format(Coeff, .BH_Final_F)
            txtBH_Final.AccessibleDescription = .BH_Final_F
            checkBH_Fit.CheckState = -.BH_Fit

            ' The c terms use squared-pressure units with a default of "bar2", while the b terms
            ' above use plain pressure with a default of "bar".
            GEN_Combos.GEN_Combo_Unit(cboUnitCH, "pressure_square")
            If .CH_U = "" Then .CH_U = "bar2"
            cboUnitCH.Text = .CH_U
            Coeff = .CH_Initial_SI / GEN_Units.Factor_Unit("pressure_square", .CH_U)
            txtCH_Initial.Text = Format(Coeff, .CH_Initial_F)
            txtCH_Initial.AccessibleDescription = .CH_Initial_F
            Coeff = .CH_Final_SI / GEN_Units.Factor_Unit("pressure_square", .CH_U)
            txtCH_Final.Text = Format(Coeff, .CH_Final_F)
            txtCH_Final.AccessibleDescription = .CH_Final_F
            checkCH_Fit.CheckState = -.CH_Fit

            GEN_Combos.GEN_Combo_Unit(cboUnitBL, "pressure")
            If .BL_U = "" Then .BL_U = "bar"
            cboUnitBL.Text = .BL_U
            Coeff = .BL_Initial_SI / GEN_Units.Factor_Unit("pressure", .BL_U)
            txtBL_Initial.Text = Format(Coeff, .BL_Initial_F)
            txtBL_Initial.AccessibleDescription = .BL_Initial_F
            Coeff = .BL_Final_SI / GEN_Units.Factor_Unit("pressure", .BL_U)
            txtBL_Final.Text = Format(Coeff, .BL_Final_F)
            txtBL_Final.AccessibleDescription = .BL_Final_F
            checkBL_Fit.CheckState = -.BL_Fit

            GEN_Combos.GEN_Combo_Unit(cboUnitCL, "pressure_square")
            If .CL_U = "" Then .CL_U = "bar2"
            cboUnitCL.Text = .CL_U
            Coeff = .CL_Initial_SI / GEN_Units.Factor_Unit("pressure_square", .CL_U)
            txtCL_Initial.Text = Format(Coeff, .CL_Initial_F)
            txtCL_Initial.AccessibleDescription = .CL_Initial_F
            Coeff = .CL_Final_SI / GEN_Units.Factor_Unit("pressure_square", .CL_U)
            txtCL_Final.Text = Format(Coeff, .CL_Final_F)
            txtCL_Final.AccessibleDescription = .CL_Final_F
            checkCL_Fit.CheckState = -.CL_Fit

            ' A zero or negative initial porosity is replaced in the model by Sample.Porosity_SI
            ' before it is displayed, so the fit starts from the sample's porosity.
            If .Phi_Initial_SI <= 0 Then .Phi_Initial_SI = Sample.Porosity_SI
            GEN_Combos.GEN_Combo_Unit(cboUnitPhi, "porosity")
            If .Phi_U = "" Then .Phi_U = "frac."
            cboUnitPhi.Text = .Phi_U
            Coeff = .Phi_Initial_SI / GEN_Units.Factor_Unit("porosity", .Phi_U)
            txtPhi_Initial.Text = Format(Coeff, .Phi_Initial_F)
            txtPhi_Initial.AccessibleDescription = .Phi_Initial_F
            Coeff = .Phi_Final_SI / GEN_Units.Factor_Unit("porosity", .Phi_U)
            txtPhi_Final.Text = Format(Coeff, .Phi_Final_F)
            txtPhi_Final.AccessibleDescription = .Phi_Final_F
            checkPhi_Fit.CheckState = -.Phi_Fit


            ' The grain count is shown with one decimal place.
            txtNumber_Grains.Text = Format(Sample.Number_grains, "0.0")
            ' CInt(True) is -1, so Math.Abs turns it into 1 (Checked). The convergence checkbox
            ' therefore mirrors whether graph 8 is currently visible.
            checkConvergence.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(8).Visible))

            ' The RMS error is sqrt(Error_Totale / Result_Nb). For example, 0.04 over 4 results
            ' gives 0.1, shown as "1.00e-1". When Result_Nb is 0 the division is skipped and
            ' txtError keeps its previous text.
            If .Result_Nb <> 0 Then txtError.Text = Format(Math.Sqrt(PDOS_Numerical.Error_Totale / .Result_Nb), "0.00e+0")

        End With

        ' Cleared before PDOS_Valeurs_Theoriques and the cascading refreshes run. Those steps
        ' therefore execute with the flag False, and theoretical pressures below 1e-30 are treated
        ' as unset and recomputed.
        Navigation.Flag_ActualiseFrames = False

        'Validate PDOS.P_Eq_Theo_SI
        If (PDOS.P_Eq_Theo_SI < 1.0E-30) Or (PDOS.P_Init_Theo_SI < 1.0E-30) Then PDOS_Valeurs_Theoriques()

        '2 Pressure tab
        If Flag_Actualise_Edited_Pressure Then
            ' And evaluates both operands without short-circuiting, so the Visible test and the
            ' IsNothing test both run. Actualise_Tools is called only when the graph at Indice is
            ' visible and graph form 1 exists.
            If VAR_DisplayGraph_XY(Indice).Visible And Not IsNothing(frmVAR_Graph_XY(1)) Then
                'only in 2 pressure tab enable
                frmVAR_Graph_XY(1).Actualise_Tools()
            End If
            ' The parameters form is refreshed only while it is shown, and only on the
            ' edited-pressure path. Its frames then pick up the values written to the model above.
            If Navigation.Feuille_Visible(FORM_PERM_PDOS_PARAMETERS) Then 'pdos paramter
                frmPDOS_Parameters.Actualise_Frames()
            End If
        End If

    End Sub

#End Region

End Class
