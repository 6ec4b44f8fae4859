' Resets the dispersion module's shared state to its defaults: the global Disp parameters,
' per-graph axis information, data point containers, graph display settings, property panels, and
' the sample and fluid records. ValeursParDefault_DISP is the only public entry point, and it runs
' the private routines in a fixed order because each one reads what an earlier one wrote.
' Per-graph arrays are filled for indexes 1 to GEN_IndexMax, and index 0 gets only an empty
' function name. Option Compare Text makes string tests such as UnitX_type = "none"
' case-insensitive, so "None" also matches.
Option Compare Text

Imports QUARIDOR.DISP_Definitions
Imports QUARIDOR.GEN_Calc
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.GEN_Units

Module DISP_Default

    'Initialize variables used for displaying the main graph
    Private Sub DISP_Default_DisplayGraph()

        Dim i As Integer

        ' Each graph index gets its own XY display record and its own edit-points display record.
        For i = 1 To GEN_IndexMax
            'Save default value of GEN_DisplayGraph_Sauvegarde_XY
            VAR_DisplayGraph_XY(i) = GEN_DisplayGraph_Sauvegarde_XY.Clone()
            With VAR_DisplayGraph_XY(i)
                ' Visibility, reticule and knots are forced off on every graph, whatever the
                ' template holds.
                .Visible = False
                .Reticule = False
                .knots = False
                'Specificity on each graph to display
                Select Case i
                    ' Graphs 1 and 2 hold raw experimental data, so they show the Ymin and Ymax
                    ' frames and a backup curve for the temperature-corrected data.
                    Case 1, 2
                        .FrameEditPoints_Caption = "raw data"
                        .FrameAnalytical_Caption = "Ymin"
                        .Analytical_CodeLP = 2            '0=none, 1=line, 2=asymptote, 3=point
                        .FrameAnalyticalCurves_Visible = False  'tcor analytical curves are not displayed
                        .FrameSimulation_Visible = True
                        .FrameSimulation_Caption = "Ymax"
                        .Simulation_CodeLP = 2            '0=none, 1=line, 2=asymptote, 3=point
                        .FrameCurveBackUp_Visible = True
                        .FrameCurveBackUp_Caption = "raw data with temperature correction"
                        .CurveBackUp_CodeLP = 3          '0=none, 1=line, 2=asymptote, 3=point
                        .CheckMemory_Visible = True
                        .Memory = True
                    Case 5, 7, 9
                        .FrameEditPoints_Caption = "mormalized and corrected data"
                        .FrameSimulation_Caption = "model"
                    ' These graphs hide the analytical frame and show the memory checkbox, but
                    ' keep the model caption used by graphs 5, 7 and 9.
                    Case 6, 8, 10, 16
                        .CheckMemory_Visible = True
                        .FrameAnalytical_Visible = False
                        .FrameEditPoints_Caption = "mormalized and corrected data"
                        .FrameSimulation_Caption = "model"
                    Case 11
                        .FrameEditPoints_Caption = "collapsed profiles edited data"
                        .FrameSimulation_Caption = "effluent"
                    Case 13
                        .FrameEditPoints_Caption = "G(K) calculated from profiles"
                        .FrameAnalytical_Caption = "G(K) calculated from effluent"
                        .FrameSimulation_Visible = False
                    ' Graph 14 compares profiles simulated from two G(K) sources: the simulation
                    ' curve is red and the backup curve is enabled.
                    Case 14
                        .CheckMemory_Visible = True
                        .FrameEditPoints_Caption = "mormalized and corrected data"
                        .FrameAnalytical_Visible = False
                        .FrameSimulation_Caption = "calculated with profile G(K)"
                        .LineColor(2, 0) = Color.Red  'Color of the simulation curve (color of legend line)
                        .FrameCurveBackUp_Visible = True
                        .FrameCurveBackUp_Caption = "calculated with effluent G(K)"
                        .CurveBackUp = True
                        .CurveBackUp_CodeLP = 2
                    ' Graph 15 is the only case that also enables the optimized curve, so it draws
                    ' four curves with legend colours red, blue and green for curves 2, 3 and 4.
                    Case 15
                        .FrameEditPoints_Caption = "mormalized and corrected data"
                        .FrameAnalytical_Caption = "analytical"
                        .FrameSimulation_Caption = "classical model"
                        .LineColor(2, 0) = Color.Red  'Color of the simulation curve (color of legend line)
                        .FrameCurveBackUp_Visible = True
                        .FrameCurveBackUp_Caption = "Koval' s model"
                        .LineColor(3, 0) = Color.Blue  'Color of the backup curve (color of legend line)
                        .CurveBackUp = True
                        .CurveBackUp_CodeLP = 2
                        .FrameOptimized_Visible = True
                        .FrameOptimized_Caption = "Coats and Smith' s model"
                        .LineColor(4, 0) = Color.Green  'Color of the optimized curve (color of legend line)
                        .Optimized = True
                        .Optimized_CodeLP = 2
                    ' Graph 17 uses the analytical frame for the classical model, so the three
                    ' model curves appear in the analytical, simulation and backup frames.
                    Case 17
                        .FrameEditPoints_Caption = "mormalized and corrected data"
                        .FrameAnalytical_Caption = "classical model"
                        .FrameSimulation_Caption = "Koval' s model"
                        .LineColor(2, 0) = Color.Red  'Color of the simulation curve (color of legend line)
                        .FrameCurveBackUp_Visible = True
                        .FrameCurveBackUp_Caption = "Coats and Smith' s model"
                        .LineColor(3, 0) = Color.Blue  'Color of the backup curve (color of legend line)
                        .CurveBackUp = True
                        .CurveBackUp_CodeLP = 2
                End Select

                'UnitInCaption
                If VAR_InfoGraph_XY(i).UnitX_type = "none" Then .XunitInCaption = False
                ' These tests only switch the caption units off and never on, so a unit type other
                ' than "none" leaves the template's setting unchanged.
                If VAR_InfoGraph_XY(i).UnitY_type = "none" Then .YunitInCaption = False

            End With

            'Save default value of GEN_DisplayGraph_Sauvegarde_EditPoints
            VAR_DisplayGraph_EditPoints(i) = GEN_DisplayGraph_Sauvegarde_EditPoints.Clone()
            ' Inside this block the explicit array references and the With shortcut both address
            ' the same element.
            With VAR_DisplayGraph_EditPoints(i)
                VAR_DisplayGraph_EditPoints(i).Var_Nb = 0  'forced due to a bug in which after working on effluent, the value goes to 5 instead of remain 0
                VAR_DisplayGraph_EditPoints(i).Reticule = False
                VAR_DisplayGraph_EditPoints(i).knots = False
                'UnitInCaption
                If VAR_InfoGraph_EditPoints(i).UnitX_type = "none" Then .XunitInCaption = False
                ' VAR_InfoGraph_EditPoints is cloned from VAR_InfoGraph_XY at the end of
                ' DISP_Default_InfoGraph, so this test normally gives the same result as the XY
                ' test above.
                If VAR_InfoGraph_EditPoints(i).UnitY_type = "none" Then .YunitInCaption = False
            End With

        Next

    End Sub

    ''' <summary>
    ''' Sets base axis captions and units for the source graphs 1, 2, 3, 4, 11 and 13, and copies
    ''' graph 1 to the effluent-style graphs and graph 2 to the profile-style graphs. Titles, unit
    ''' factors and shifts are then filled in for every index. Reads Disp.Fonction_Name, so
    ''' DISP_Default_DISP must run first, and it writes indexes up to 17 directly, so the arrays
    ''' must reach at least 17.
    ''' </summary>
    Private Sub DISP_Default_InfoGraph()

        Dim i As Integer

        'default value for effluent
        '--------------------------
        i = 1
        'variables: XY
        With VAR_InfoGraph_XY(i)
            .CaptionX = "time "
            .CaptionY = "measure"
            .UnitX_type = "time"
            .UnitY_type = "none"
            .UnitX = "min"
            .UnitY = "none"
            ' Only graph 1 sets the saved-unit fields here, so its clones 5, 7, 9, 15 and 17
            ' inherit them, while graph 2 and its clones keep whatever the record already held.
            .UnitX_Save = "min"
            .UnitY_Save = "none"

        End With
        'variables: data added
        VAR_InfoGraph_XY(5) = VAR_InfoGraph_XY(1).Clone()
        VAR_InfoGraph_XY(7) = VAR_InfoGraph_XY(1).Clone()
        VAR_InfoGraph_XY(9) = VAR_InfoGraph_XY(1).Clone()
        VAR_InfoGraph_XY(15) = VAR_InfoGraph_XY(1).Clone()
        VAR_InfoGraph_XY(17) = VAR_InfoGraph_XY(1).Clone()

        'default value for profiles
        '--------------------------
        i = 2
        'variables: XY
        With VAR_InfoGraph_XY(i)
            .CaptionX = "distance "
            .CaptionY = "measure"
            .UnitX_type = "length"
            .UnitY_type = "none"
            .UnitX = "cm"
            .UnitY = "none"
            .UnitZ_Type = "time_with_PoreVolume"
            .UnitZ = "min"
            ' The Z factor is computed here because the final loop handles only X and Y, and the
            ' clones of graph 2 carry this value with them.
            .UnitZFactor = Factor_Unit(.UnitZ_Type, .UnitZ)
        End With
        'variables: data added
        VAR_InfoGraph_XY(6) = VAR_InfoGraph_XY(2).Clone()
        VAR_InfoGraph_XY(8) = VAR_InfoGraph_XY(2).Clone()
        VAR_InfoGraph_XY(10) = VAR_InfoGraph_XY(2).Clone()
        VAR_InfoGraph_XY(14) = VAR_InfoGraph_XY(2).Clone()
        VAR_InfoGraph_XY(16) = VAR_InfoGraph_XY(2).Clone()

        'default value for time for profiles
        '-----------------------------------
        i = 3
        'variables: XY
        With VAR_InfoGraph_XY(i)
            ' Graph 3 has no meaningful X axis, so its X caption, type and unit are all "none".
            .CaptionX = "none"
            .CaptionY = "times for profiles"
            .UnitX_type = "none"
            .UnitY_type = "time_with_PoreVolume"
            .UnitX = "none"
            .UnitY = "min"
        End With

        'default value for temperature
        '-----------------------------------
        i = 4
        'variables: XY
        With VAR_InfoGraph_XY(i)
            .CaptionX = "time"
            .CaptionY = "Temperature"
            .UnitX_type = "time_with_PoreVolume"
            .UnitY_type = "temperature"
            .UnitX = "min"
            .UnitY = "Celsius"
        End With

        'default value for collapsed profiles (graph 11)
        '--------------------------
        i = 11
        'variables: XY
        With VAR_InfoGraph_XY(i)
            .CaptionX = "x^beta/Vt"
            .CaptionY = "measure"
            .UnitX_type = "none"
            .UnitY_type = "none"
            .UnitX = "none"
            .UnitY = "none"
        End With
        VAR_InfoGraph_XY(12) = VAR_InfoGraph_XY(11).Clone()
        ' The caption is changed after cloning, so graph 12 differs from graph 11 only in its X
        ' caption.
        VAR_InfoGraph_XY(12).CaptionX = "L^beta/Vt"

        'default value for G(K) (graph 13)
        '--------------------------
        i = 13
        'variables: XY
        With VAR_InfoGraph_XY(i)
            .CaptionX = "K/Keq"
            .CaptionY = "measure"
            .UnitX_type = "none"
            .UnitY_type = "none"
            .UnitX = "none"
            .UnitY = "none"
        End With

        'Update
        '---------------------
        For i = 1 To GEN_IndexMax
            'Update from Disp.Fonction_Name
            With VAR_InfoGraph_XY(i)
                ' The title comes from the name table built in DISP_Default_DISP, for example
                ' "effluent Flux (experimental data)" for graph 1.
                .Title = Disp.Fonction_Name(i)
                ' All user-modified flags are cleared, so every graph is treated as carrying
                ' default captions and title.
                .GraphDefault = True
                .CaptionX_Modif_XY = False
                .CaptionY_Modif_XY = False
                .Title_Modif_XY = False
                ' Factors and shifts are derived from the unit type and unit just set. For graph 1
                ' that means the time type with min for X, and the none type with none for Y.
                .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)
                ' Because this assignment comes before the clone below, the edit-points copy of
                ' each graph carries the same factors and shifts as its XY record.
                .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
            End With
            'Save default value of VAR_InfoGraph_XY
            VAR_InfoGraph_EditPoints(i) = VAR_InfoGraph_XY(i).Clone()
        Next

    End Sub

    ''' <summary>
    ''' Reads Disp.Fonction_Name, so it relies on DISP_Default_DISP having filled the name table.
    ''' Every graph's property panel starts with zero-formatted X bounds and a linear analytical
    ''' type.
    ''' </summary>
    Private Sub DISP_Default_InfoProperties()

        Dim i As Integer

        For i = 1 To GEN_IndexMax
            VAR_InfoProperties(i).Name = Disp.Fonction_Name(i)
            VAR_InfoProperties(i).LowerX_Value_F = "0.000"
            VAR_InfoProperties(i).LargerX_Value_F = "0.000"
            VAR_InfoProperties(i).Analytical_Type = "linear"
        Next

    End Sub

    ''' <summary>
    ''' Copies units, factors and shifts from VAR_InfoGraph_XY, so it must run after
    ''' DISP_Default_InfoGraph. For example, graph 7 gets X in min and Y none, because graph 7's
    ''' info was cloned from graph 1.
    ''' </summary>
    Private Sub DISP_Default_DataPoints()
        Dim i As Integer
        For i = 1 To GEN_IndexMax
            With VAR_DataPoints(i)
                ' Initialize is called first, so the unit values assigned below are the ones that
                ' remain afterwards.
                .Initialize()
                .UnitX_type = VAR_InfoGraph_XY(i).UnitX_type
                .UnitY_type = VAR_InfoGraph_XY(i).UnitY_type
                .UnitX = VAR_InfoGraph_XY(i).UnitX
                .UnitY = VAR_InfoGraph_XY(i).UnitY
                .UnitXFactor = VAR_InfoGraph_XY(i).UnitXFactor
                .UnitYFactor = VAR_InfoGraph_XY(i).UnitYFactor
                .UnitXshift = VAR_InfoGraph_XY(i).UnitXshift
                .UnitYshift = VAR_InfoGraph_XY(i).UnitYshift
                ' Only the main data points get profile-time settings, number formats and removal
                ' settings. The added data points below receive the unit fields only.
                .UnitTimes = "min"
                .TimesTop_True = True
                'format
                .Format_X = "0.0000"
                .Format_Y = "0.0000"
                ' The removal interval and loop count start at zero, with a matching zero-format
                ' string for display.
                .Remove_Interval_SI = 0
                .Remove_Interval_F = "0.000"
                .Remove_NbLoops = 0
            End With
            ' Added data points share the same axis units as the main points of the same graph, so
            ' both sets can be scaled with identical factors and shifts.
            With VAR_DataPoints_Added(i)
                .Initialize()
                .UnitX_type = VAR_InfoGraph_XY(i).UnitX_type
                .UnitY_type = VAR_InfoGraph_XY(i).UnitY_type
                .UnitX = VAR_InfoGraph_XY(i).UnitX
                .UnitY = VAR_InfoGraph_XY(i).UnitY
                .UnitXFactor = VAR_InfoGraph_XY(i).UnitXFactor
                .UnitYFactor = VAR_InfoGraph_XY(i).UnitYFactor
                .UnitXshift = VAR_InfoGraph_XY(i).UnitXshift
                .UnitYshift = VAR_InfoGraph_XY(i).UnitYshift
            End With

        Next

    End Sub

    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so DISP and Disp name the same object.
    ''' </summary>
    Private Sub DISP_Default_DISP()

        'Initialize Disp
        With DISP
            ' The upper bound GEN_IndexMax gives indexes 0 to GEN_IndexMax. Allocating a new array
            ' replaces any names left from an earlier reset.
            Disp.Fonction_Name = New String(GEN_IndexMax) {}
            Disp.Effluent_Type = "Flux"
            Disp.Profiles_Type = "Concentration"
            Disp.Fonction_Name(0) = vbNullString
            ' Names are built from Effluent_Type and Profiles_Type as they are at this moment.
            ' With the defaults above, graph 6 reads "Concentration profiles - classic  model".
            Disp.Fonction_Name(1) = "effluent " & Disp.Effluent_Type & " (experimental data)"
            Disp.Fonction_Name(2) = Disp.Profiles_Type & " profiles (experimental data)"
            Disp.Fonction_Name(3) = "times for profiles"
            Disp.Fonction_Name(4) = "temperature (experimental data)"
            Disp.Fonction_Name(5) = "effluent " & Disp.Effluent_Type & " - classic  model"
            Disp.Fonction_Name(6) = Disp.Profiles_Type & " profiles - classic  model"
            Disp.Fonction_Name(7) = "effluent " & Disp.Effluent_Type & " - Koval ' s model"
            Disp.Fonction_Name(8) = Disp.Profiles_Type & " profiles - Koval ' s model"
            Disp.Fonction_Name(9) = "effluent " & Disp.Effluent_Type & " - Coats and Smith  model"
            Disp.Fonction_Name(10) = Disp.Profiles_Type & " profiles - Coats and Smith  model"
            Disp.Fonction_Name(11) = "collapsed profiles vs x^beta/Vt"
            Disp.Fonction_Name(12) = "effluent vs L^beta/Vt"
            Disp.Fonction_Name(13) = "permeability distribution G(K*)"
            Disp.Fonction_Name(14) = "calculated profiles from G(K*)"
            Disp.Fonction_Name(15) = "effluent models comparison"
            Disp.Fonction_Name(16) = "profiles models comparison"
            Disp.Fonction_Name(17) = "time derivatives of effluents"

            ' Parameters are stored as an SI value, a _F display format pattern in .NET numeric
            ' format syntax, and a _U unit name.
            Disp.Dm_SI = 0
            Disp.Dm_F = "0.00e+0"
            Disp.Dm_U = "cm2/s"

            Disp.Pe_F = "0.00"
            Disp.Re_F = "0.00"

            Disp.Cin_Superior_To_Co = True
            Disp.Yo = 0
            Disp.Yfactor = 1

            ' Temperature correction starts disabled, with both coefficients at zero.
            Disp.Tcor_enabled = False
            Disp.Tcor_To_SI = 0
            Disp.Tcor_To_F = "0.00"
            Disp.Tcor_To_U = "Celsius"
            Disp.Tcor_a = 0
            Disp.Tcor_a_F = "0.000"
            Disp.Tcor_b = 0
            Disp.Tcor_b_F = "0.000"

            ' Normalization starts disabled for effluent and for profiles, each with a Ymax of 1
            ' and a Ymin of 0 in SI.
            Disp.Norm_enabled = False
            Disp.Norm_Ymax_SI = 1
            Disp.Norm_Ymax_F = "0.000"
            Disp.Norm_Ymax_U = "none"
            Disp.Norm_Ymin_SI = 0
            Disp.Norm_Ymin_F = "0.000"
            Disp.Norm_Ymin_U = "none"
            Disp.Norm_enabled_Prof = False
            Disp.Norm_Ymax_SI_Prof = 1
            Disp.Norm_Ymax_F_Prof = "0.000"
            Disp.Norm_Ymax_U_Prof = "none"
            Disp.Norm_Ymin_SI_Prof = 0
            Disp.Norm_Ymin_F_Prof = "0.000"
            Disp.Norm_Ymin_U_Prof = "none"
            Disp.Measure_Duration_SI_Prof = 0
            Disp.Measure_Duration_F_Prof = "0.000"
            Disp.Measure_Duration_U_Prof = "min"
            Disp.Corr_Time_Prof_Enabled = False

            Disp.tExp_is = "half"

            Disp.A_tcor_SI = 0
            Disp.B_tcor_SI = 0

            Disp.Q_SI = 0
            Disp.Q_U = "cm3/hour"
            Disp.Q_F = "0.000"
            ' The reference length and time are set to 1 rather than 0.
            Disp.L_ref = 1
            Disp.t_ref = 1

            Disp.Dispersivity.Initialize()
            Disp.Dispersivity.U_Type = "length"
            Disp.Dispersivity.U = "cm"

            Disp.H_Koval.Initialize()

            ' The clone is taken after the dispersivity units are set, so Disp_CS starts with a
            ' length type in cm.
            Disp.Disp_CS = Disp.Dispersivity.Clone()

            Disp.K_CS.Initialize()
            Disp.K_CS.U_Type = "inverse_time"
            Disp.K_CS.U = "1/s"

            Disp.frac_CS.Initialize()
            Disp.frac_CS.U_Type = "saturation"
            Disp.frac_CS.U = "frac."

            Disp.beta_Strati = 1
            Disp.beta_Strati_F = "0.00"

            ' The simulation defaults to 100 mesh cells with a time step of 0.001. Requested
            ' output points also default to 100.
            Disp.nMesh = 100
            Disp.nMesh_F = "0"
            Disp.dt_F = "0.0e+0"
            Disp.dt = 0.001
            Disp.tMax_U = "min"
            Disp.tMax_F = "0.00"
            Disp.tMax_SI = 0

            Disp.nPoints_Asked = 100
            Disp.Error_F = "0.0e+0"

            'Optim_Function--------------------
            'Evaluation function parameters initialization
            '---------------------------------------------
            ReDim GEN_Optim_Function.Ecart(0)
        End With

    End Sub

    ''' <summary>
    ''' Clears the sample geometry to zero SI values and sets its display units. It also resets the
    ''' general fluid to a liquid of type brine, with computed viscosity, density and
    ''' compressibility switched off.
    ''' </summary>
    Private Sub DISP_Default_SampleFluids()
        With Sample
            .Name = ""
            .Length_SI = 0
            .Diameter_SI = 0
            .Porosity_SI = 0
            .Permeability_SI = 0
            ' Section input defaults to diameter mode, and its unit is cm, matching the length
            ' unit.
            .Option_Section = "diameter"
            .Length_F = "0.000"
            .Diameter_F = "0.000"
            .Porosity_F = "0.000"
            .Permeability_F = "0.000"
            .Section_F = "0.000"
            .PoreVolume_F = "0.000"
            .UnitLength = "cm"
            .UnitPorosity = "frac."
            .UnitDiameter = "cm"
            .UnitPermeability = "darcy"
            .UnitSection = "cm2"
            .UnitPoreVolume = "cm3"
        End With

        With Fluid_Gen
            .Name = "liquid"
            .Type_Fluid = "liquid"
            .Type_Liquid = "brine"
            .Type_Gas = "air"
            .Gas_PVT = "ideal gas"
            .Viscosity_SI = 0
            .Density_SI = 0
            .Compressibility_SI = 0.0000000001
            .Compressibility_Factor = 1
            .Compressibility_Factor_F = "0.000"
            .Viscosity_U = "cP"
            .Density_U = "Kg/m3"
            .Compressibility_U = "1/bar"
            .Viscosity_F = "0.000"
            .Density_F = "0.000"
            .Compressibility_F = "0.00E+00"
            ' The SI fields hold the stored values, while the _U fields give the units used for
            ' display.
            .Temperature_SI = 20
            .Temperature_F = "0.0"
            .Temperature_U = "Celsius"
            .Pressure_SI = 100000
            .Pressure_F = "0.000"
            .Pressure_U = "bar"
            .CalcViscosity = False
            .CalcDensity = False
            .CalcCompressibility = False
        End With

    End Sub

    ''' <summary>
    ''' The single public reset entry point. The call order matters because InfoGraph needs the name
    ''' table from DISP, DataPoints and DisplayGraph need the units set by InfoGraph, and
    ''' InfoProperties reads the names.
    ''' </summary>
    Public Sub ValeursParDefault_DISP()

        ' Runs first because it allocates and fills Disp.Fonction_Name, which later routines read.
        DISP_Default_DISP()
        ' Must come before the data points and display routines, which read its unit types,
        ' factors and shifts.
        DISP_Default_InfoGraph()
        DISP_Default_DataPoints()
        DISP_Default_DisplayGraph()
        DISP_Default_InfoProperties()
        ' Independent of the graph state, so its position at the end has no effect on the other
        ' routines.
        DISP_Default_SampleFluids()

    End Sub

End Module
