' Converts every entry on the PDOS home form to SI units with Factor_Unit and stores the results
' in GEN_Defaut.Sample, for sample geometry, and in PDOS_Misc.PDOS, for cell and model parameters.
' From the chosen geometry it derives the sample volume, cross-section and diameter, then sets
' each model parameter's initial, current and final values according to its fit box. A granular
' sample is then reduced to a single grain by dividing the sample and cell quantities by the grain
' count. The method ends by computing theoretical values, refreshing the form and, when the
' navigation flag asks for it, running the engine. Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text

Partial Friend Class frmPDOS_Home
    Inherits System.Windows.Forms.Form

    Public Sub Validate_Renamed()
        Dim GrainVolume As Double
        Dim flag_ok As Boolean = False

        ' Any runtime error jumps to the single message at the end, for example CDbl on an empty
        ' or non-numeric box. Fields assigned before the failure keep their new values.
        On Error GoTo Err_Renamed

        With GEN_Defaut.Sample

            ' If the text matches no combo item, Geometrie keeps its previous value.
            Select Case cboPDOS_Geometry.Text
                Case cboPDOS_Geometry.Items(0)
                    .Geometrie = "cylindrical"
                Case cboPDOS_Geometry.Items(1)
                    .Geometrie = "spherical"
                Case cboPDOS_Geometry.Items(2)
                    .Geometrie = "OneDimentional"
                Case cboPDOS_Geometry.Items(3)
                    .Geometrie = "rectangular"
                Case cboPDOS_Geometry.Items(4)
                    .Geometrie = "cylindrical_inf"
            End Select

            .Granular = (CheckGranular.CheckState <> 0)
            ' A granular sample is always treated as spherical, whatever the combo shows, so the
            ' spherical branch below runs for it.
            If .Granular Then GEN_Defaut.Sample.Geometrie = "spherical"

            .Mass_U = cboUnitGranular_Mass.Text
            ' An empty unit combo falls back to a default unit, so Factor_Unit always receives a
            ' unit name.
            If .Mass_U = "" Then .Mass_U = "g"
            ' The granular mass, density and diameter boxes are parsed only for a granular sample.
            ' A non-granular sample keeps the previously stored values.
            If .Granular Then .Mass_SI = Factor_Unit("mass", .Mass_U) * CDbl(txtGranular_Mass.Text)

            .Grain_Density_U = cboUnitGranular_GrainDensity.Text
            If .Grain_Density_U = "" Then .Grain_Density_U = "g/cm3"
            If .Granular Then .Grain_Density_SI = Factor_Unit("density", .Grain_Density_U) * CDbl(txtGranular_GrainDensity.Text)

            .Mean_Diameter_U = cboUnitGranular_MeanDiameter.Text
            If .Mean_Diameter_U = "" Then .Mean_Diameter_U = "mm"
            If .Granular Then .Mean_Diameter_SI = Factor_Unit("length", .Mean_Diameter_U) * CDbl(txtGranular_MeanDiameter.Text)

            ' The mean grain diameter is the default sample diameter. The spherical and other
            ' branches overwrite it, and the rectangular branch keeps it.
            .Diameter_SI = .Mean_Diameter_SI


            Select Case GEN_Defaut.Sample.Geometrie

                Case "rectangular"

                    .UnitLength_Rect = cboUnitLength_rect.Text
                    If .UnitLength_Rect = "" Then .UnitLength_Rect = "cm"
                    .Length_x_SI = Factor_Unit("length", .UnitLength_Rect) * CDbl(txtSampleLength_x.Text)
                    .Length_y_SI = Factor_Unit("length", .UnitLength_Rect) * CDbl(txtSampleLength_y.Text)
                    .Length_z_SI = Factor_Unit("length", .UnitLength_Rect) * CDbl(txtSampleLength_z.Text)

                    ' Cross-section is x by y, and the volume extends it along z.
                    .Section_SI = .Length_x_SI * .Length_y_SI
                    .Sample_Vol_SI = .Section_SI * .Length_z_SI
                    .Sample_Vol_rectangular_U = cboUnitRectangular_Volume.Text

                Case "spherical"

                    .Sample_Vol_spherical_U = cboUnitSpherical_Volume.Text
                    .UnitDiameter_Spherical = cboUnitSpherical_Diameter.Text
                    If .UnitDiameter_Spherical = "" Then .UnitDiameter_Spherical = "cm"
                    If .Sample_Spherical_from_Diameter Then
                        .Diameter_Spherical_SI = Factor_Unit("length", .UnitDiameter_Spherical) * CDbl(txtSpherical_SampleDiameter.Text)
                        .Sample_Vol_SI = 4.188790204786386 * System.Math.Pow(.Diameter_Spherical_SI / 2.0, 3.0)
                    Else
                        .Sample_Vol_SI = Factor_Unit("volume", .Sample_Vol_spherical_U) * CDbl(txtSpherical_Volume.Text)
                        .Diameter_Spherical_SI = 2.0 * System.Math.Pow(3.0 * .Sample_Vol_SI / (4.0 * pi), (1 / 3))
                    End If
                    ' A sphere is given no cross-section.
                    .Section_SI = 0
                    .Diameter_SI = .Diameter_Spherical_SI

                Case Else
                    .UnitLength_Other = cboUnitOther_Length.Text
                    If .UnitLength_Other = "" Then .UnitLength_Other = "cm"
                    .Sample_Vol_other_U = cboUnitOther_Volume.Text
                    .UnitDiameter_Other = cboUnitOther_Diameter.Text
                    If .UnitDiameter_Other = "" Then .UnitDiameter_Other = "cm"
                    .Length_Other_SI = Factor_Unit("length", .UnitLength_Other) * CDbl(txtOther_SampleLength.Text)
                    If .Sample_Other_from_Diameter Then
                        .Diameter_Other_SI = Factor_Unit("length", .UnitDiameter_Other) * CDbl(txtOther_SampleDiameter.Text)
                        ' Cylinder volume is L·π·d²/4. For L = 0.05 m and d = 0.02 m that gives
                        ' about 1.571e-5 m³.
                        .Sample_Vol_SI = .Length_Other_SI * pi * .Diameter_Other_SI * .Diameter_Other_SI / 4.0
                    Else
                        .Sample_Vol_SI = Factor_Unit("volume", .Sample_Vol_other_U) * CDbl(txtOther_Volume.Text)
                        ' This guard avoids dividing by a zero length. In that case the diameter,
                        ' and so the section on the next lines, keep the previous diameter.
                        If .Length_Other_SI > 0.0 Then
                            .Diameter_Other_SI = System.Math.Sqrt(4.0 * .Sample_Vol_SI / (pi * .Length_Other_SI))
                        End If
                    End If
                    .Section_SI = pi * .Diameter_Other_SI * .Diameter_Other_SI / 4.0
                    .Diameter_SI = .Diameter_Other_SI
                    .Length_SI = .Length_Other_SI

            End Select
        End With

        ' Mesh proportions are recomputed from the newly stored geometry. The parameters form is
        ' refreshed only while it is shown.
        PDOS_Calcul.PDOS_NbMailles_Proportion()

        If GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_PDOS_PARAMETERS) Then
            frmPDOS_Parameters.Actualise_NbMaille()
        End If

        With PDOS_Misc.PDOS
            .Manip_Calibration = (CheckCalibration.CheckState <> 0)
            .Cell_Vol_U = cboUnitVolumeExt.Text
            .cell_vol_SI = Factor_Unit("volume", .Cell_Vol_U) * CDbl(txtVolumeExt.Text)

            .Cell_Vol_Piston_U = cboUnitVolumePiston.Text
            .cell_vol_piston_SI = Factor_Unit("volume", .Cell_Vol_Piston_U) * CDbl(txtVolumePiston.Text)

            .Cell_Mass_Filling_U = cboUnit_MassFilling.Text
            .Cell_Mass_Filling_SI = Factor_Unit("mass", .Cell_Mass_Filling_U) * CDbl(txtMass_Filling.Text)

            .Pressure_Sat_U = cboUnitPressureSat.Text
            ' Atmospheric pressure is added, so the stored saturation pressure is absolute.
            ' Manip_P_Atm_SI must already hold a value.
            .Pressure_Sat_SI = Factor_Unit("pressure", .Pressure_Sat_U) * CDbl(txtPressureSat.Text) + .Manip_P_Atm_SI

            ' If the model text matches none of the three items, Milieu_Model keeps its previous
            ' value.
            If cboMilieu_Model.Text = cboMilieu_Model.Items(0) Then
                .Milieu_Model = "simple"
            ElseIf cboMilieu_Model.Text = cboMilieu_Model.Items(1) Then
                .Milieu_Model = "double_connecte"
            ElseIf cboMilieu_Model.Text = cboMilieu_Model.Items(2) Then
                .Milieu_Model = "double_non_connecte"
            End If

            .Klinkenberg = (checkKlinkenberg.CheckState <> 0)
            .KH_U = cboUnitKH.Text
            .KH_Initial_SI = Factor_Unit("permeability", .KH_U) * CDbl(txtKH_Initial.Text)
            .KH_Fit = (checkKH_Fit.CheckState <> 0)
            .KH_SI = .KH_Initial_SI

            .Phi_U = cboUnitPhi.Text
            .Phi_Initial_SI = Factor_Unit("porosity", .Phi_U) * CDbl(txtPhi_Initial.Text)
            .Phi_Fit = (checkPhi_Fit.CheckState <> 0)
            ' The initial porosity also becomes the sample porosity, which the granular volume
            ' correction below relies on.
            GEN_Defaut.Sample.Porosity_SI = .Phi_Initial_SI

            .Phi_SI = .Phi_Initial_SI
            ' The low-permeability, exchange and fraction parameters are read only for the
            ' double-medium models. For the simple model they are zeroed and excluded from
            ' fitting.
            If .Milieu_Model <> "simple" Then

                .KL_U = cboUnitKL.Text
                .KL_Initial_SI = Factor_Unit("permeability", .KL_U) * CDbl(txtKL_Initial.Text)
                .KL_Fit = (checkKL_Fit.CheckState <> 0)
                .KL_SI = .KL_Initial_SI

                .Echange_U = cboUnitEchange.Text
                .Echange_Initial_SI = Factor_Unit("inverse_section", .Echange_U) * CDbl(txtEchange_Initial.Text)
                .Echange_Fit = (checkEchange_Fit.CheckState <> 0)
                .Echange_SI = .Echange_Initial_SI

                .Fraction_U = cboUnitFraction.Text
                .Fraction_Initial_SI = Factor_Unit("porosity", .Fraction_U) * CDbl(txtFraction_Initial.Text)
                .Fraction_Fit = (checkFraction_Fit.CheckState <> 0)
                .Fraction_SI = .Fraction_Initial_SI

            Else
                .KL_Fit = False
                .KL_SI = 0
                .Echange_Fit = False
                .Echange_SI = 0
                .Fraction_Fit = False
                .Fraction_SI = 0
            End If

            If .Klinkenberg Then

                .BH_U = cboUnitBH.Text
                .BH_Initial_SI = Factor_Unit("pressure", .BH_U) * CDbl(txtBH_Initial.Text)
                .BH_Fit = (checkBH_Fit.CheckState <> 0)
                .BH_SI = .BH_Initial_SI

                .CH_U = cboUnitCH.Text
                .CH_Initial_SI = Factor_Unit("pressure_square", .CH_U) * CDbl(txtCH_Initial.Text)
                .CH_Fit = (checkCH_Fit.CheckState <> 0)
                .CH_SI = .CH_Initial_SI

                ' BL and CL apply only to the connected double medium.
                If .Milieu_Model = "double_connecte" Then

                    .BL_U = cboUnitBL.Text
                    .BL_Initial_SI = Factor_Unit("pressure", .BL_U) * CDbl(txtBL_Initial.Text)
                    .BL_Fit = (checkBL_Fit.CheckState <> 0)

                    .CL_U = cboUnitCL.Text
                    .CL_Initial_SI = Factor_Unit("pressure_square", .CL_U) * CDbl(txtCL_Initial.Text)
                    .CL_Fit = (checkCL_Fit.CheckState <> 0)
                    .BL_SI = .BL_Initial_SI
                    .CL_SI = .CL_Initial_SI
                Else
                    .BL_Fit = False
                    .CL_Fit = False
                    .BL_SI = 0
                    .CL_SI = 0
                End If

            Else
                ' With Klinkenberg off, all four slip coefficients are zeroed and none is fitted.
                .BH_SI = 0
                .CH_SI = 0
                .BL_SI = 0
                .CL_SI = 0
                .BH_Fit = False
                .CH_Fit = False
                .BL_Fit = False
                .CL_Fit = False
            End If


            ' CInt(True) is -1, so this gives the initial porosity when Phi is not fitted and 0
            ' when it is. It follows the same rule as the If blocks below.
            .Phi_Final_SI = -CInt(.Phi_Fit = False) * .Phi_Initial_SI

            ' A parameter that is not fitted is fixed at its initial value, and a fitted one has
            ' its final value cleared to 0.
            If .KH_Fit = False Then
                .KH_Final_SI = .KH_Initial_SI
            Else
                .KH_Final_SI = 0
            End If
            If .KL_Fit = False Then
                .KL_Final_SI = .KL_Initial_SI
            Else
                .KL_Final_SI = 0
            End If
            If .Echange_Fit = False Then
                .Echange_Final_SI = .Echange_Initial_SI
            Else
                .Echange_Final_SI = 0
            End If
            If .Fraction_Fit = False Then
                .Fraction_Final_SI = .Fraction_Initial_SI
            Else
                .Fraction_Final_SI = 0
            End If
            If .BH_Fit = False Then
                .BH_Final_SI = .BH_Initial_SI
            Else
                .BH_Final_SI = 0
            End If
            If .CH_Fit = False Then
                .CH_Final_SI = .CH_Initial_SI
            Else
                .CH_Final_SI = 0
            End If
            If .BL_Fit = False Then
                .BL_Final_SI = .BL_Initial_SI
            Else
                .BL_Final_SI = 0
            End If
            If .CL_Fit = False Then
                .CL_Final_SI = .CL_Initial_SI
            Else
                .CL_Final_SI = 0
            End If
        End With

        GEN_Defaut.Sample.PoreVolume_SI = GEN_Defaut.Sample.Sample_Vol_SI * PDOS.Phi_Initial_SI

        'pour le cas des milieux granulaires = correction nombre de grains
        GrainVolume = 0.0
        With GEN_Defaut.Sample
            .Number_grains = 1
            If .Granular Then
                ' Both thresholds prevent division by a zero density or diameter. Exit Sub skips
                ' the theoretical values and refresh steps, leaving the earlier assignments in
                ' place.
                If .Grain_Density_SI < 0.0000000001 Then
                    MsgBox("grain density is not defined")
                    Exit Sub
                End If
                If .Mean_Diameter_SI < 0.0000000001 Then
                    MsgBox("mean diameter is not defined")
                    Exit Sub
                End If
                GrainVolume = .Mass_SI / .Grain_Density_SI
                ' The bulk volume is grain volume divided by the solid fraction, which is 1 minus
                ' porosity.
                .Sample_Vol_SI = GrainVolume / (1.0 - .Porosity_SI)
                ' The grain count is bulk volume over one sphere's volume πd³/6, with 4·0.78529 ≈
                ' 3.1412 standing in for π. For V = 1e-6 m³ and d = 1e-3 m this gives about 1910
                ' grains.
                .Number_grains = 6.0 * .Sample_Vol_SI / (.Mean_Diameter_SI * .Mean_Diameter_SI * .Mean_Diameter_SI * (4.0 * 0.78529))
                ' Clamping to at least one grain keeps the divisions below from enlarging any
                ' quantity.
                If .Number_grains < 1 Then .Number_grains = 1
                .Diameter_SI = .Mean_Diameter_SI
                GEN_Defaut.Sample.PoreVolume_SI = GEN_Defaut.Sample.Sample_Vol_SI * PDOS.Phi_Initial_SI
            End If
        End With

        With PDOS_Misc.PDOS
            'cas granular : la cellule contient N grains ...
            GEN_Defaut.Sample.Sample_Vol_SI = GEN_Defaut.Sample.Sample_Vol_SI / (GEN_Defaut.Sample.Number_grains)
            ' The cell volumes and filling mass are scaled by the same grain count as the sample
            ' volume, so the calculation runs on one grain's share of the cell.
            .Cell_Vol_Calcul_SI = .cell_vol_SI / (GEN_Defaut.Sample.Number_grains)
            .Cell_Vol_Piston_Calcul_SI = .cell_vol_piston_SI / (GEN_Defaut.Sample.Number_grains)
            .Cell_Mass_Filling_Calcul_SI = .Cell_Mass_Filling_SI / (GEN_Defaut.Sample.Number_grains)
        End With

        ' valeurs théerique
        PDOS_Valeurs_Theoriques()

        ' Marks the data as modified and refreshes display formats and frames before focus returns
        ' to the home form.
        GEN_Defaut.Navigation.Modif = True
        Actualise_Format()
        Actualise_Frames()
        GEN_Defaut.Navigation.Feuille_Focus = FORM_PERM_PDOS_HOME

        ' The engine runs only when the navigation flag requests it.
        If GEN_Defaut.Navigation.FlagCallMoteur Then
            PDOS_Moteur()
        End If
        ' This exit keeps a successful run from falling into the error message.
        Exit Sub

Err_Renamed:
        MsgBox("error: missing or non numeric data")

    End Sub


    ''' <summary>
    ''' Revalidates the parameters form only while it is shown, using its own Validate_Renamed.
    ''' </summary>
    Public Sub Validate_PDOS_Feuilles()
        Dim flag_ok As Boolean = False
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_PDOS_PARAMETERS) Then
            frmPDOS_Parameters.Validate_Renamed()
        End If
        Exit Sub

    End Sub

End Class
