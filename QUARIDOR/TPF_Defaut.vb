' Fills the two-phase-flow module's shared state with starting values: sample and fluid
' properties, flow and simulation settings, fit bounds, numerical parameters, and the units,
' captions and display options of each graph index. ValeursParDefault_TPF is the single entry
' point and calls the private Default_ routines in a fixed order, because later routines read what
' earlier ones wrote. For example, graph units are copied into the data points, and the reference
' fluid name is copied into the flow settings. Branches depend on
' GEN_Defaut.GEN_Info.SousCategorie, which selects the centrifuge, DarcyCap, EOR or general
' layouts. Option Compare Text makes every string comparison here, including each Select Case on
' the subcategory, ignore letter case.
Option Compare Text

Module TPF_Defaut

    Public TwoPhaseFlow As TPF_Definitions.TwoPhaseFlow_Def

    Public TPF_flow As TPF_Definitions.TPF_Flow_Def

    Public FracFlow As TPF_Definitions.FracFlow_Def

    Public JBN_CalculKr As TPF_Definitions.JBN_CalculKr_Def

    Public KrSS As TPF_Definitions.KrSS_Def

    Public TPF_Simul As TPF_Definitions.TPF_Simul_Def

    Public CapPressure As TPF_Definitions.CapPressure_Def

    Public TPF_Optim As TPF_Definitions.TPF_Optim_Def

    Public RelPerm As TPF_Definitions.RelPerm_Def

    Public PcCentri As TPF_Definitions.PcCentri_def

    Public KrCentri As TPF_Definitions.KrCentri_def

    ''' <summary>
    ''' These three parameter sets share one type. Default_Numerical fills the default set, then
    ''' assigns the customized and active sets from its Clone, so all three begin with the values
    ''' written there.
    ''' </summary>
    Public TPF_Numerical_Default As TPF_Definitions.TPF_Numerical_def
    Public TPF_Numerical_Customized As TPF_Definitions.TPF_Numerical_def
    Public TPF_Numerical As TPF_Definitions.TPF_Numerical_def

    Public frmVAR_Interpol_Optim() As frmTPF_Interpol_Optim

    ''' <summary>
    ''' These per-entry arrays are named for the CentriDAQ subcategory. Nothing in this module sizes
    ''' or fills them.
    ''' </summary>
    Public GEN_Info_CentriDAQ() As GEN_Definitions.GEN_Info_Def

    Public TPF_Flow_CentriDAQ() As TPF_Definitions.TPF_Flow_Def

    Public Sample_CentriDAQ() As GEN_Definitions.Sample_def

    Public RefFluid_CentriDAQ() As GEN_Definitions.Fluid_Def

    Public NonRefFluid_CentriDAQ() As GEN_Definitions.Fluid_Def

    ''' <summary>
    ''' ValeursParDefault_TPF calls Initialize on TPF_BackUp and TPF_KrPc_BackUp before writing any
    ''' default. TPF_Numerical_BackUp is declared alongside them but is not touched by this module.
    ''' </summary>
    Public TPF_BackUp As TPF_Definitions.TPF_Simul_Def

    Public TPF_Numerical_BackUp As TPF_Definitions.TPF_Numerical_def

    Public TPF_KrPc_BackUp As TPF_Definitions.TPF_KrPc_BackUp_def

    Public TPF_EOR As TPF_Definitions.TPF_EOR_Def

    ''' <summary>
    ''' Resets every default in an order the routines depend on. Default_SampleFluids must precede
    ''' Default_TPF_Flow, which copies the fluid names into ExitFluid. Default_TwoPhaseFlow must
    ''' precede Default_InfoGraph, whose sensor loop reads TPF_flow.Psensor_Max. Default_InfoGraph
    ''' must precede Default_DataPoints, which copies its unit factors. Default_TPF_Simul must
    ''' precede Default_Optim, which sizes its fit arrays from Optim_Data_Dim. TPF_Fonction_Name is
    ''' called before the graph defaults because Default_InfoProperties and the caption code read
    ''' TwoPhaseFlow.Fonction_Name.
    ''' </summary>
    Sub ValeursParDefault_TPF()

        TPF_BackUp.Initialize()

        TPF_KrPc_BackUp.Initialize()

        ' Runs first among the defaults. It sizes TwoPhaseFlow.Fonction_Name to GEN_IndexMax and
        ' writes ExperimentType, DisplacementType, Psensor_Max and RI_Electrodes_Max into
        ' TPF_flow, which later routines read.
        Default_TwoPhaseFlow()

        Default_SampleFluids()

        ' For the three centrifuge subcategories, the flow defaults are laid down here, before
        ' TPF_Centri_DAQ_Misc.Default_CentriDAQ and before any graph setup. DarcyCap instead runs
        ' its acquisition and DarcyCap defaults. Every other subcategory, DarcyCap included, gets
        ' Default_TPF_Flow later in the second Select Case, so Default_TPF_Flow runs exactly once
        ' for any subcategory.
        Select Case GEN_Defaut.GEN_Info.SousCategorie
            Case Is = "CentriVinci", "CentriDAQ", "CentriIPF"
                Default_TPF_Flow()
                TPF_Centri_DAQ_Misc.Default_CentriDAQ()
            Case Is = "DarcyCap"
                ValeursParDefault_DAQ()
                DarcyCap_ValeursParDefaut()
        End Select

        TPF_Fonction_Name()

        Default_InfoGraph()

        Default_InfoProperties()

        Default_DataPoints()

        Default_CapPressure()
        Default_PcCentri()
        Default_KrCentri()
        Default_RelPerm()

        ' The empty Case mirrors the first Select Case, so centrifuge subcategories do not run
        ' Default_TPF_Flow a second time after Default_CentriDAQ. TPF_Centri and KrPcCentri are
        ' treated as centrifuge in Default_TwoPhaseFlow but are not in this list, so they reach
        ' Case Else and get their flow defaults here.
        Select Case GEN_Defaut.GEN_Info.SousCategorie
            Case Is = "CentriVinci", "CentriDAQ", "CentriIPF"
            Case Else
                Default_TPF_Flow()
        End Select

        Default_JBN()

        Default_KrSS()
        Default_KrUSS()

        Default_SplinesFit()

        Default_TPF_Simul()

        Default_Numerical()


        ' Must follow Default_TPF_Simul. It reads TPF_Simul.Optim_Data_Dim, which that routine
        ' sets to 12, to size the fit data arrays.
        Default_Optim()

        ' Comes after all graph unit setup because each index's display options are chosen from
        ' the unit types already stored in VAR_InfoGraph_XY.
        Default_DisplayGraph()

        Default_TPF_EOR()

    End Sub

    ''' <summary>
    ''' Resets the measured and the added point sets for every graph index from 1 to GEN_IndexMax.
    ''' Each set's unit type, unit, factor and shift are copied from VAR_InfoGraph_XY(k), so stored
    ''' points follow the axis units Default_InfoGraph computed. If this ran before
    ''' Default_InfoGraph, it would copy the previous or empty unit values instead.
    ''' </summary>
    Private Sub Default_DataPoints()

        Dim k As Integer
        For k = 1 To GEN_IndexMax

            With GEN_Defaut.VAR_DataPoints(k)

                .Initialize()

                .TimePerBlockTime = False

                ' Point, profile and profile-point counts all restart at 0 after Initialize. Any
                ' code that walks the point arrays by these counts therefore sees an empty set.
                .NbPoints = 0
                .NbPoints_x_Profils = 0
                .NbProfils = 0

                .UnitX_type = GEN_Defaut.VAR_InfoGraph_XY(k).UnitX_type
                .UnitY_type = GEN_Defaut.VAR_InfoGraph_XY(k).UnitY_type
                .UnitX = GEN_Defaut.VAR_InfoGraph_XY(k).UnitX
                .UnitY = GEN_Defaut.VAR_InfoGraph_XY(k).UnitY
                .UnitXFactor = GEN_Defaut.VAR_InfoGraph_XY(k).UnitXFactor
                .UnitYFactor = GEN_Defaut.VAR_InfoGraph_XY(k).UnitYFactor
                .UnitXshift = GEN_Defaut.VAR_InfoGraph_XY(k).UnitXshift
                .UnitYshift = GEN_Defaut.VAR_InfoGraph_XY(k).UnitYshift

                ' The time unit and both axis format patterns are fixed values rather than copied
                ' from the graph. Each axis shows four decimals, so 1.23456 displays as 1.2346.
                .UnitTimes = "min"
                .TimesTop_True = True

                .Format_X = "0.0000"
                .Format_Y = "0.0000"

                .Remove_Interval_SI = 0.0#
                .Remove_Interval_F = "0.000"
                .Remove_NbLoops = 0

            End With

            ' The added-point set receives only Initialize and the unit fields. Its counts, time
            ' unit and formats are whatever Initialize leaves.
            With GEN_Defaut.VAR_DataPoints_Added(k)

                .Initialize()

                .UnitX_type = GEN_Defaut.VAR_InfoGraph_XY(k).UnitX_type
                .UnitY_type = GEN_Defaut.VAR_InfoGraph_XY(k).UnitY_type
                .UnitX = GEN_Defaut.VAR_InfoGraph_XY(k).UnitX
                .UnitY = GEN_Defaut.VAR_InfoGraph_XY(k).UnitY
                .UnitXFactor = GEN_Defaut.VAR_InfoGraph_XY(k).UnitXFactor
                .UnitYFactor = GEN_Defaut.VAR_InfoGraph_XY(k).UnitYFactor
                .UnitXshift = GEN_Defaut.VAR_InfoGraph_XY(k).UnitXshift
                .UnitYshift = GEN_Defaut.VAR_InfoGraph_XY(k).UnitYshift

            End With

        Next

    End Sub

    ''' <summary>
    ''' Blanks the sample description, sets the reference fluid, and then derives the non-reference
    ''' fluid from it. Most quantities follow a triple of an _SI number, an _F numeric format
    ''' pattern and a display unit in _U or Unit... fields. All sample dimensions, permeabilities,
    ''' porosities and masses start at 0.0, so a fresh session holds no geometry.
    ''' </summary>
    Private Sub Default_SampleFluids()

        'SAMPLE

        With Sample

            .Heterogeneity = "homogeneous"
            .Heterogeneity_Pc = False
            .Option_Section = "diameter"

            .Name = ""

            .Diameter_SI = 0.0#
            .Diameter_F = "0.000"
            .UnitDiameter = "cm"

            .Length_SI = 0.0#
            .Length_F = "0.000"
            .UnitLength = "cm"

            .Permeability_SI = 0.0#
            .Permeability_F = "0.000"
            .UnitPermeability = "mdarcy"

            .PoreVolume_SI = 0.0#
            .PoreVolume_F = "0.000"
            .UnitPoreVolume = "cm3"

            .Porosity_SI = 0.0#
            .Porosity_F = "0.000"
            .UnitPorosity = "frac."

            .Section_SI = 0.0#
            .Section_F = "0.000"
            .UnitSection = "cm2"

            .Permeability_Abs_SI = 0.0#
            .Permeability_Abs_F = "0.000"
            .Permeability_Abs_U = "mdarcy"

            .Permeability_Average_SI = 0.0#
            .Permeability_Average_F = "0.000"
            .Permeability_Average_U = "mdarcy"

            .Porosity_Average_SI = 0.0#
            .Porosity_Average_F = "0.000"
            .Porosity_Average_U = "frac."

            .Mass_dry_SI = 0.0#
            .Mass_dry_F = "0.000"
            .Mass_dry_U = "Kg"

            .Mass_wet_SI = 0.0#
            .Mass_wet_F = "0.000"
            .Mass_wet_U = "Kg"

        End With

        'REFERENCE FLUID

        With RefFluid
            .Name = "ref"
            .Type_Fluid = "liquid"
            .Type_Liquid = "brine"
            .Type_Gas = "air"
            .Gas_PVT = "ideal gas"
            .Ref_NonRef = "reffluid"

            .CalcViscosity = False
            .CalcDensity = False
            .CalcCompressibility = False

            .Viscosity_SI = 0.0#
            .Viscosity_F = "0.000"
            .Viscosity_U = "cP"

            .Density_SI = 0.0#
            .Density_F = "0.000"
            .Density_U = "g/cm3"

            ' Compressibility is the only fluid property starting at a non-zero tiny value, 1e-10.
            ' It uses the scientific pattern "0.00e+0", so it displays as 1.00e-10, whereas
            ' "0.000" would show 0.000.
            .Compressibility_SI = 0.0000000001#
            .Compressibility_F = "0.00e+0"
            .Compressibility_U = "1/bar"

            .Viscosity_Average_SI = 0.0#
            .Viscosity_Average_F = "0.00"
            .Viscosity_Average_U = "cP"

            .Density_Average_SI = 0.0#
            .Density_Average_F = "0.000"
            .Density_Average_U = "g/cm3"

            ' Temperature and pressure are the only other fluid state values not left at zero.
            ' They are 20 in Temperature_SI and 100000 in Pressure_SI, which displayed in bar is
            ' 1.000, the same 100000 used for Patm_SI and Centri_ExternalPressure_SI in
            ' Default_TPF_Flow.
            .Temperature_SI = 20.0#
            .Temperature_F = "0.0"
            .Temperature_U = "Celsius"

            .Pressure_SI = 100000.0#
            .Pressure_F = "0.000"
            .Pressure_U = "bar"

            .Salinity_SI = 0.0#
            .Salinity_F = "0.000"
            .Salinity_U = "g/l"

        End With


        'NON REFERENCE FLUID

        NonRefFluid = CType(RefFluid.Clone, GEN_Definitions.Fluid_Def)

        ' NonRefFluid is assigned from RefFluid.Clone just above, and only Name and Ref_NonRef are
        ' changed afterwards. Its other fields are therefore whatever that clone carries from the
        ' reference defaults, such as liquid brine, the units and the 20 and 100000 state values,
        ' and a default added to RefFluid before the clone reaches both fluids.
        With NonRefFluid

            .Name = "nonref"
            .Ref_NonRef = "nonreffluid"

        End With

    End Sub

    ''' <summary>
    ''' Sets up the JBN Kr calculation as a constant-rate, non-drainage run on fractional
    ''' saturation, with 50 saturation points for Kr and 100 exported points. The saturation bounds
    ''' are 0 and 1 and both Kr bounds are 1, each flagged Auto. Constant pressure and constant rate
    ''' both start at 0 with their own units, whichever experiment type is later chosen.
    ''' </summary>
    Private Sub Default_JBN()


        With JBN_CalculKr

            .NbPointsExport = 100 'number of points used for export
            .NbPoints_Kr = 50 'number of saturation points for Kr calculations
            .LogScale_Kr = 0 ' log scale for Kr calculation

            .ExperimentType = "constant rate"
            .Drainage = False
            .SatUnit = "frac."
            .AskedCalculation = False

            .CstPressure_U = "bar"
            .CstPressure_F = "0.000"
            .CstRate_U = "cm3/hour"
            .CstRate_F = "0.000"
            .CstPressure_SI = 0.0#
            .CstRate_SI = 0.0#

            .LowerSat_Sat_Value = 0.0#
            .LargerSat_Sat_Value = 1.0#
            .LowerSat_Kr_Value = 1.0#
            .LargerSat_Kr_Value = 1.0#
            .LowerSat_Sat_Auto = True
            .LargerSat_Sat_Auto = True
            .LowerSat_Kr_Auto = True
            .LargerSat_Kr_Auto = True
            .LowerSat_Sat_F = "0.00"
            .LargerSat_Sat_F = "0.00"
            .LowerSat_Kr_F = "0.00"
            .LargerSat_Kr_F = "0.00"

            .Affich_graph = 0

        End With

    End Sub

    ''' <summary>
    ''' This routine is Public, unlike most routines here, so code outside this module can reset
    ''' only the steady-state Kr settings. Saturation is computed by volume and the point count
    ''' starts at 0. Each data column gets a unit, a four-decimal format pattern and a _CW value of
    ''' 93, while NbPoints_CW is 38.
    ''' </summary>
    Public Sub Default_KrSS()
        'Relative Permeability New tests

        With KrSS

            .CalculSat = "volume"
            .NbPoints = 0
            .NbPoints_CW = 38
            .RateRef_U = "liter/hour"
            .RateRef_F = "0.0000"
            .RateRef_CW = 93
            .RateNonRef_U = "liter/hour"
            .RateNonRef_F = "0.0000"
            .RateNonRef_CW = 93
            .DP_U = "bar"
            .DP_F = "0.0000"
            .DP_CW = 93
            .Effluent_U = "cm3"
            .Effluent_F = "0.0000"
            .Effluent_CW = 93
            .Sat_U = "frac."
            .Sat_F = "0.0000"
            .Sat_CW = 93
            .SatInit_Unit = "frac."
            .SatInit_F = "0.0000"

        End With

    End Sub

    Private Sub Default_KrUSS()
        'Relative Permeability New tests

    End Sub

    ''' <summary>
    ''' Writes spline-fit defaults only for graph indices 1, 2, 3, 9, 10, 11, 28, 29, 42, 43 and 44
    ''' of VAR_SplinesFit_Default; all other entries keep their previous contents. Every listed
    ''' entry uses Degree 3, constraint level 5, the "monotonuous" constraint, curvature "&lt; 0",
    ''' curvature check off, and end points of type "data" with value and derivative checks off. The
    ''' entries differ only in slope sign, visible knot count, derivative range and the
    ''' Default_Renamed flag.
    ''' </summary>
    Private Sub Default_SplinesFit()
        'Splines

        With VAR_SplinesFit_Default(9)
            ' Index 9 is the odd one out. Its block never sets Default_Renamed, and its first- and
            ' last-point derivative ranges are 1e-7, where every other entry uses 1e-3.
            .LogScale = False
            .Degree = 3
            .NbNoeudsVisibles = 3
            .Level_Contraintes = 5
            .TypeContrainte = "monotonuous"
            .Check_Curvature = False
            .TypeSlope = "< 0"
            .TypeCurvature = "< 0"
            .Check_FirstPoint_Value = False
            .Check_FirstPoint_Deriv = False
            .TypeFirstPoint = "data"
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
            .TypeLastPoint = "data"
            .FirstPoint_Deriv_Range_Given = 0.0000001#
            .LastPoint_Deriv_Range_Given = 0.0000001#
        End With

        With VAR_SplinesFit_Default(10)
            .LogScale = False
            .Degree = 3
            .NbNoeudsVisibles = 3
            .Level_Contraintes = 5
            .Default_Renamed = True
            .Check_Curvature = False
            .TypeContrainte = "monotonuous"
            .TypeSlope = "< 0"
            .TypeCurvature = "< 0"
            .Check_FirstPoint_Value = False
            .Check_FirstPoint_Deriv = False
            .TypeFirstPoint = "data"
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
            .TypeLastPoint = "data"
            .FirstPoint_Deriv_Range_Given = 0.001#
            .LastPoint_Deriv_Range_Given = 0.001#
        End With

        With VAR_SplinesFit_Default(11)
            .LogScale = False
            .Degree = 3
            .NbNoeudsVisibles = 3
            .Level_Contraintes = 5
            .Default_Renamed = True
            .Check_Curvature = False
            .TypeContrainte = "monotonuous"
            .TypeSlope = "< 0"
            .TypeCurvature = "< 0"
            .Check_FirstPoint_Value = False
            .Check_FirstPoint_Deriv = False
            .TypeFirstPoint = "data"
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
            .TypeLastPoint = "data"
            .FirstPoint_Deriv_Range_Given = 0.001#
            .LastPoint_Deriv_Range_Given = 0.001#
        End With

        ' Index 2, titled as the reference fluid relative permeability in
        ' TPF_Fonction_GraphCaptions, is one of four entries given slope "> 0", with 28, 42 and
        ' 43. The other listed indices use "< 0".
        With VAR_SplinesFit_Default(2)
            .LogScale = False
            .Degree = 3
            .NbNoeudsVisibles = 3
            .Level_Contraintes = 5
            .Default_Renamed = True
            .Check_Curvature = False
            .TypeContrainte = "monotonuous"
            .TypeSlope = "> 0"
            .TypeCurvature = "< 0"
            .Check_FirstPoint_Value = False
            .Check_FirstPoint_Deriv = False
            .TypeFirstPoint = "data"
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
            .TypeLastPoint = "data"
            .FirstPoint_Deriv_Range_Given = 0.001#
            .LastPoint_Deriv_Range_Given = 0.001#
        End With

        With VAR_SplinesFit_Default(3)
            .LogScale = False
            .Degree = 3
            .NbNoeudsVisibles = 3
            .Level_Contraintes = 5
            .Default_Renamed = True
            .Check_Curvature = False
            .TypeContrainte = "monotonuous"
            .TypeSlope = "< 0"
            .TypeCurvature = "< 0"
            .Check_FirstPoint_Value = False
            .Check_FirstPoint_Deriv = False
            .TypeFirstPoint = "data"
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
            .TypeLastPoint = "data"
            .FirstPoint_Deriv_Range_Given = 0.001#
            .LastPoint_Deriv_Range_Given = 0.001#
        End With

        With VAR_SplinesFit_Default(1)
            .LogScale = False
            .Degree = 3
            .NbNoeudsVisibles = 3
            .Level_Contraintes = 5
            .Default_Renamed = True
            .Check_Curvature = False
            .TypeContrainte = "monotonuous"
            .TypeSlope = "< 0"
            .TypeCurvature = "< 0"
            .Check_FirstPoint_Value = False
            .Check_FirstPoint_Deriv = False
            .TypeFirstPoint = "data"
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
            .TypeLastPoint = "data"
            .FirstPoint_Deriv_Range_Given = 0.001#
            .LastPoint_Deriv_Range_Given = 0.001#
        End With

        With VAR_SplinesFit_Default(28)
            .LogScale = False
            .Degree = 3
            .NbNoeudsVisibles = 3
            .Level_Contraintes = 5
            .Default_Renamed = True
            .Check_Curvature = False
            .TypeContrainte = "monotonuous"
            .TypeSlope = "> 0"
            .TypeCurvature = "< 0"
            .Check_FirstPoint_Value = False
            .Check_FirstPoint_Deriv = False
            .TypeFirstPoint = "data"
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
            .TypeLastPoint = "data"
            .FirstPoint_Deriv_Range_Given = 0.001#
            .LastPoint_Deriv_Range_Given = 0.001#
        End With

        With VAR_SplinesFit_Default(29)
            .LogScale = False
            .Degree = 3
            .NbNoeudsVisibles = 3
            .Level_Contraintes = 5
            .Default_Renamed = True
            .Check_Curvature = False
            .TypeContrainte = "monotonuous"
            .TypeSlope = "< 0"
            .TypeCurvature = "< 0"
            .Check_FirstPoint_Value = False
            .Check_FirstPoint_Deriv = False
            .TypeFirstPoint = "data"
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
            .TypeLastPoint = "data"
            .FirstPoint_Deriv_Range_Given = 0.001#
            .LastPoint_Deriv_Range_Given = 0.001#
        End With

        ' Indices 42, 43 and 44 show 5 visible knots instead of 3. By their titles these are the
        ' JBN sat(time) and the two Kr(time) graphs; 42 and 43 are set increasing and 44
        ' decreasing.
        With VAR_SplinesFit_Default(42)
            .LogScale = False
            .Degree = 3
            .NbNoeudsVisibles = 5
            .Level_Contraintes = 5
            .Default_Renamed = True
            .Check_Curvature = False
            .TypeContrainte = "monotonuous"
            .TypeSlope = "> 0"
            .TypeCurvature = "< 0"
            .Check_FirstPoint_Value = False
            .Check_FirstPoint_Deriv = False
            .TypeFirstPoint = "data"
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
            .TypeLastPoint = "data"
            .FirstPoint_Deriv_Range_Given = 0.001#
            .LastPoint_Deriv_Range_Given = 0.001#
        End With

        With VAR_SplinesFit_Default(43)
            .LogScale = False
            .Degree = 3
            .NbNoeudsVisibles = 5
            .Level_Contraintes = 5
            .Default_Renamed = True
            .Check_Curvature = False
            .TypeContrainte = "monotonuous"
            .TypeSlope = "> 0"
            .TypeCurvature = "< 0"
            .Check_FirstPoint_Value = False
            .Check_FirstPoint_Deriv = False
            .TypeFirstPoint = "data"
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
            .TypeLastPoint = "data"
            .FirstPoint_Deriv_Range_Given = 0.001#
            .LastPoint_Deriv_Range_Given = 0.001#
        End With

        With VAR_SplinesFit_Default(44)
            .LogScale = False
            .Degree = 3
            .NbNoeudsVisibles = 5
            .Level_Contraintes = 5
            .Default_Renamed = True
            .Check_Curvature = False
            .TypeContrainte = "monotonuous"
            .TypeSlope = "< 0"
            .TypeCurvature = "< 0"
            .Check_FirstPoint_Value = False
            .Check_FirstPoint_Deriv = False
            .TypeFirstPoint = "data"
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
            .TypeLastPoint = "data"
            .FirstPoint_Deriv_Range_Given = 0.001#
            .LastPoint_Deriv_Range_Given = 0.001#
        End With

    End Sub

    ''' <summary>
    ''' Sizes every per-species EOR array to upper bound N_Species. With N_Species = 5, each array
    ''' has six slots from 0 to 5, and every loop fills all six. Changing N_Species here resizes the
    ''' adsorption, Fex and initial-concentration arrays together and also changes DimTab_Profil
    ''' below. The IFT and the low and high salinity values start at 0 with their units.
    ''' </summary>
    Private Sub Default_TPF_EOR()
        Dim k As Short

        With TPF_EOR

            .Pc_IFT_SI = 0.0#
            .Pc_IFT_F = "0.000"
            .Pc_IFT_U = "mN/m"

            .N_Species = 5 'maximum number of species for EOR
            ' ReDim without Preserve discards any previous contents. Species data from earlier
            ' work does not survive, and numeric elements restart at 0.
            ReDim .Cmax(.N_Species)
            ReDim .b(.N_Species)
            ReDim .Cmax_SI(.N_Species)
            ReDim .b_SI(.N_Species)
            ReDim .Cmax_F(.N_Species)
            ReDim .b_F(.N_Species)
            ReDim .Cmax_U(.N_Species)
            ReDim .b_U(.N_Species)
            For k = 0 To .N_Species
                .Cmax_F(k) = "0.000"
                .b_F(k) = "0.000"
                .Cmax_U(k) = "mg/g"
                .b_U(k) = "l/g"
            Next
            .Rho_s_F = "0.000"
            .Rho_s_U = "Kg/m3"

            ReDim .Fex(.N_Species)
            ReDim .Fex_F(.N_Species)
            For k = 0 To .N_Species
                ' Fex starts at 1.0 for every species, while Cmax, b and the _SI arrays keep the
                ' zero that ReDim gives them.
                .Fex(k) = 1.0#
                .Fex_F(k) = "0.000"
            Next


            'INITIAL & INJECTED FLUIDS
            ReDim .C_initial_SI(.N_Species)
            ReDim .C_initial_F(.N_Species)
            ReDim .C_initial_U(.N_Species)
            For k = 0 To .N_Species
                .C_initial_F(k) = "0.000"
                .C_initial_U(k) = "g/l"
            Next

            .LS_SI = 0.0#
            .LS_F = "0.000"
            .LS_U = "g/l"
            .HS_SI = 0.0#
            .HS_F = "0.000"
            .HS_U = "g/l"

            ReDim .C_Calcul(.N_Species)
            ' Only C_Calcul(2) ends True. Slots 0 and 1 are set False explicitly, and slots 3 to 5
            ' keep the False that ReDim gives a Boolean array.
            For k = 0 To 1
                .C_Calcul(k) = False
            Next
            .C_Calcul(2) = True

            .Simul_EOR = False
            ' The profile table width grows by four columns per species: 6 + 4 × 5 = 26 with the
            ' default five species. This is TPF_EOR's own DimTab_Profil, separate from the 40 that
            ' Default_TPF_Simul stores in TPF_Simul.
            .DimTab_Profil = 6 + 4 * .N_Species

            .EOR_Type = "APS"

        End With

    End Sub

    ''' <summary>
    ''' Prepares the simulation record after Initialize: not validated, flagged modified, and using
    ''' the "default" numerical type. The values set here are sizes other code reads: DimTab_Profil
    ''' 40, DimVect_KrPc 1001, Vect_Input_Time_Nb_par_BT 1000, Temps_NbparBT 30 and
    ''' Temps_Result_DataNb 4. The optimisation table dimension 12 is also read by Default_Optim.
    ''' </summary>
    Private Sub Default_TPF_Simul()

        With TPF_Simul

            .Initialize()

            .Validated = False
            .Modif = True
            .Numerical_Type = "default"

            .Result_NbPoints_Acquis = 0
            .DimTab_Profil = 40
            .DimVect_KrPc = 1001
            .Vect_Input_Time_Nb_par_BT = 1000
            .Temps_NbparBT = 30  'new default value 23/02/09
            .Temps_Result_Type = "blocTimes"
            .Temps_Result_DataNb = 4

            .Pc_Nul = False
            .Debug_Window = False

            ' New Double(GEN_IndexMax, 1) {} takes upper bounds, not lengths. It gives rows
            ' 0..GEN_IndexMax by columns 0..1, that is two columns for each graph index, all
            ' starting at 0.0.
            .Result_vs_Time = New Double(GEN_IndexMax, 1) {}

            .Temperature_Constante = True
            .Input_Pext_Out_Constant = True

            .Duration_Cor_SI = 0.0#
            .Duration_Cor_F = "0.000"
            .Duration_Cor_U = "min"
            .Duration_Sim_SI = 0.0#
            .Duration_Cor_From_BT = True

            ' Optim_Data_Dim must be set before the two ReDim lines that use it as their first
            ' bound, giving 13 rows (0 to 12) by 2 columns. Default_Optim sizes its per-curve fit
            ' arrays from this same value, so the two tables have matching row counts.
            .Optim_Data_Dim = 12
            ReDim .Optim_Data_SI(.Optim_Data_Dim, 1)
            ReDim .Optim_Data_Codes(.Optim_Data_Dim, 1)

        End With

    End Sub

    ''' <summary>
    ''' Resets the flow experiment description: gravity and angle, dimensionless numbers, block-time
    ''' tables, centrifuge geometry, dead-volume corrections, porous plates, Forchheimer terms and
    ''' resistance-index parameters. It reads RefFluid.Name, NonRefFluid.Name and the subcategory,
    ''' so Default_SampleFluids must run before it. Display patterns use three decimals unless
    ''' noted.
    ''' </summary>
    Private Sub Default_TPF_Flow()
        Dim k As Integer

        'TPF flow defaut
        With TPF_flow
            .Initialize()

            .Validated = False
            .GravityType = "horizontal"
            .Theta_SI = 0.0#
            .Theta_F = "0.00"
            .Theta_U = "degree"

            .IFT_SI = 0.0#
            .IFT_F = "0.000"
            .IFT_U = "dyn/cm"

            ' Each dimensionless number keeps a two-slot SI array (0 and 1) with its Bool flag
            ' off. Bond and capillary numbers use the scientific pattern "0.00E+00", while the
            ' Rapoport number and capillary pressure use fixed two decimals.
            ReDim .BondNumber_SI(1)
            .BondNumber_F = "0.00E+00"
            .BondNumber_Bool = False

            ReDim .RapoportNumber_SI(1)
            .RapoportNumber_F = "0.00"
            .RapoportNumber_Bool = False

            ReDim .CapillaryNumber_SI(1)
            .CapillaryNumber_F = "0.00E+00"
            .CapillaryNumber_Bool = False

            ReDim .CapillaryPressure_SI(1)
            .CapillaryPressure_F = "0.00"
            .CapillaryPressure_U = "bar"
            .CapillaryPressure_Bool = False

            'Simulations
            .BT_Time_U = "min"
            .BT_Vol_U = "cm3"
            .BT_Time_SI = 0.0#
            .BT_Vol_SI = 0.0#

            .SatInit_SI = 0.0#
            .SatInit_Unit = "frac."
            ' ExitFluid starts as the reference fluid name, "ref" with the defaults. It is
            ' switched to the non-reference name further down for the RelPerm and empty
            ' subcategories.
            .ExitFluid = RefFluid.Name
            .ExternalPressure_Unit = "bar"
            .ExternalPressure_hybrid_Unit = "bar"

            .ExternalPressure_SI = 0.0#
            .ExternalPressure_hybrid_r_SI = 0.0#
            .ExternalPressure_hybrid_n_SI = 0.0#

            .Patm_F = "0.000"
            ' Atmospheric pressure uses the same 100000 as RefFluid.Pressure_SI and
            ' Centri_ExternalPressure_SI, displayed in bar as 1.000. The other external pressures
            ' start at 0.
            .Patm_SI = 100000 'default value updated 09/06/09
            .Patm_Unit = "bar"

            ' Every block-time array is reduced to upper bound 1 and BlocTime_Nb is 0. Earlier
            ' block-time rows are discarded, and code that adds block times has to resize these
            ' arrays itself.
            ReDim .BlocTime_1_SI(1)
            ReDim .BlocTime_1_NoCor_SI(1)
            ReDim .BlocTime_1_Cor_SI(1)
            ReDim .BlocTime_2_SI(1)
            ReDim .BlocTime_3_SI(1)
            ReDim .BlocTime_4_SI(1)
            ReDim .BlocTime_5_SI(1)
            ReDim .BlocTime_6_SI(1)
            ReDim .BlocTime_6_NoCor_SI(1)
            ReDim .BlocTime_7(1)
            .BlocTime_Nb = 0
            .BlocTime_UnitTime = "min"
            .BlocTime_UnitPressure = "bar"
            .BlocTime_UnitSpeed = "rpm"
            .BlocTime_UnitRate = "cm3/hour"
            .BlocTime_Incremental = True

            .BlocTime_ColT_F = "0.000"
            .BlocTime_ColS_F = "0.000"
            .BlocTime_ColR_F = "0.000"
            .BlocTime_ColP_F = "0.000"

            .BlocTime_1_Offset_F = "0.000"
            .BlocTime_1_Offset_SI = 0.0#

            ReDim .BlocTime_8_SI(1)
            ReDim .BlocTime_9_SI(1)
            ReDim .BlocTime_10_SI(1)
            ReDim .BlocTime_11_SI(1)
            ReDim .BlocTime_12_SI(1)
            ReDim .BlocTime_13_SI(1)

            .BlocTime_UnitIFT = "dyn/cm"
            .BlocTime_UnitViscosity = "cp"

            .BlocTime_ColIFT_F = "0.000"
            .BlocTime_ColViscosity_F = "0.000"

            .BlocTime_EOR_Show_Cols = False

            'Calculations
            'Capillary Pressure
            .Angle_F = "0"
            ' Angle_SI is pi/2 radians, and SinAngle_SI is stored directly as sin(pi/2) = 1.0
            ' rather than computed here. Changing one value requires changing the other to keep
            ' them consistent. Angle_F "0" shows the angle with no decimals.
            .Angle_SI = 1.570796326794895
            .SinAngle_SI = 1.0#

            .Pc_Phi_SI = 0.0#
            .Pc_Phi_F = "0.00"
            .Pc_Phi_U = "frac."

            .Pc_Perm_SI = 0.0#
            .Pc_Perm_F = "0.00"
            .Pc_Perm_U = "mdarcy"

            .Pc_PermPhi_Type = "from average values"

            .CentriType = "horizontal"

            .Centri_InputRadius = "Rmin"
            .Centri_L_Unit = "cm"

            .Centri_Radius_SI = 0.0#
            .Centri_Radius_F = "0.00"
            .Centri_RadiusMin_SI = 0.0#
            .Centri_RadiusMin_F = "0.00"
            .Centri_RadiusMax_SI = 0.0#
            .Centri_RadiusMax_F = "0.00"
            .Centri_FreeLevel_SI = 0.0#
            .Centri_FreeLevel_F = "0.00"
            .Centri_Plaque_SI = 0.0#
            .Centri_Plaque_F = "0.00"

            ' The centrifuge external pressure defaults to 100000, shown in bar. Radius, free
            ' level, plate, tube diameter and ramp speed start at 0, and the centrifuge speed is
            ' not taken from data.
            .Centri_ExternalPressure_SI = 100000.0#
            .Centri_ExternalPressure_F = "0.000"
            .Centri_ExternalPressure_U = "bar"
            .Centri_b = 0.0#
            .Centri_b_F = "0.000"

            .Centri_TubeDiameter_SI = 0.0#
            .Centri_TubeDiameter_F = "0.00"
            .Centri_TubeDiameter_U = "mm"

            .Centri_Speed_From_Data = False
            .Vitesse_Montee_SI = 0.0#
            .Vitesse_Montee_F = "0.000"
            .Vitesse_Montee_U = "rpm"
            .Vitesse_Montee_On = False

            'BLOCK TIME DEFINITIONS
            .KrInit_F = "0.000"
            ' KrInit starts at 1.0 with a three-decimal pattern, so it shows as 1.000. BT_Vol_F
            ' uses a four-decimal scientific pattern, unlike the other block-time fields.
            .KrInit = 1.0#

            .BT_Time_F = "0.000"
            .BT_Vol_F = "0.0000E+00"
            .ExternalPressure_F = "0.000"
            .ExternalPressure_hybrid_r_F = "0.000"
            .ExternalPressure_hybrid_n_F = "0.000"

            .ExternalPressure_Constant = True

            .SatInit_F = "0.000"
            .SatInit_Unit = "frac."
            .SatInit_Type = "uniform"

            .SatImmobile_SI = 0.0#
            .SatImmobile_U = "frac."
            .SatImmobile_F = "0.000"

            'Begin 1.13  09/07/10

            .Resistance_In_SI = 0.0#
            .Resistance_out_SI = 0.0#
            .Resistance_In_F = "0.00E+00"
            .Resistance_out_F = "0.00E+00"

            'END 1.13  09/07/10


            'BEGIN CORRECTIONS

            ReDim .Cor_Indices_Qvol(14)
            ' Cor_Indices_Qvol lists graph indices to correct. k = 1..9 gives 10..18, which by
            ' their titles are the outlet and inlet volumes and inlet flow rates. k = 10..12 gives
            ' 25..27, the outlet flow rates. Slots 13 and 14 hold 100 and 101, and slot 0 is not
            ' assigned and stays 0.
            For k = 1 To 9
                .Cor_Indices_Qvol(k) = k + 9
            Next
            For k = 10 To 12
                .Cor_Indices_Qvol(k) = k + 15
            Next
            .Cor_Indices_Qvol(13) = 100
            .Cor_Indices_Qvol(14) = 101

            ReDim .Cor_Indices_Pressure(4)
            ' Pressure corrections refer, by the titles set in TPF_Fonction_GraphCaptions, to
            ' graph 9 (P(inlet) - P(outlet)), 65 and 66 (inlet and outlet external pressure) and
            ' 67 (centrifuge rotation speed). Slot 0 stays 0.
            .Cor_Indices_Pressure(1) = 9
            .Cor_Indices_Pressure(2) = 65
            .Cor_Indices_Pressure(3) = 66
            .Cor_Indices_Pressure(4) = 67

            ' Inlet and outlet dead-volume corrections both start inactive with zero volume and
            ' zero lag time, and both ends have InitalFluid set to "nonref fluid". Each correction
            ' curve uses 100 points.
            .Cor_Inlet_DeadVolume_Active = False
            .Cor_Inlet_DeadVolume_SI = 0.0#
            .Cor_Inlet_DeadVolume_F = "0.000"
            .Cor_Inlet_DeadVolume_U = "cm3"
            .Cor_Inlet_LagTime_SI = 0.0#
            .Cor_Inlet_LagTime_F = "0.000"
            .Cor_Inlet_LagTime_U = "min"

            .Cor_Outlet_DeadVolume_Active = False
            .Cor_Outlet_DeadVolume_SI = 0.0#
            .Cor_Outlet_DeadVolume_F = "0.000"
            .Cor_Outlet_DeadVolume_U = "cm3"
            .Cor_Outlet_LagTime_SI = 0.0#
            .Cor_Outlet_LagTime_F = "0.000"
            .Cor_Outlet_LagTime_U = "min"

            .Cor_Outlet_InitalFluid = "nonref fluid"
            .Cor_Inlet_InitalFluid = "nonref fluid"

            .Cor_NbPoints_QVol = 100
            .Cor_NbPoints_Pressure = 100

            'END CORRECTIONS

            If .ExperimentType = "" Then .ExperimentType = "krUss"

            ' The fallback just above gives "krUss" only when ExperimentType is still empty.
            ' Because of Option Compare Text, that value compares equal to the "KrUSS" written in
            ' Default_TwoPhaseFlow.
            .PorousPlate_Type = "no plates"
            .PorousPlate_Length_U = "cm"
            .PorousPlate_Perm_U = "mdarcy"
            ' This loop writes slots 0 and 1 of the four PorousPlate arrays without resizing them.
            ' Those arrays must already have an upper bound of at least 1 when this runs.
            For k = 0 To 1
                .PorousPlate_Length_SI(k) = 0.0#
                .PorousPlate_Length_F(k) = "0.000"
                .PorousPlate_Perm_SI(k) = 0.0#
                .PorousPlate_Perm_F(k) = "0.000"
            Next

            .ExperimentSousType_In = "QnQr"
            .DisplacementType = "imbibition"
            .Effluent_Ref = "volume"
            .Effluent_NonRef = "volume"

            ' Case "" treats an empty subcategory like the two RelPerm ones. Those cases use
            ' outlet subtype FreeSurface and make the non-reference fluid the exit fluid,
            ' replacing the reference name set earlier. Other subcategories leave
            ' ExperimentSousType_Out as Initialize left it and keep the reference fluid as
            ' ExitFluid.
            Select Case GEN_Defaut.GEN_Info.SousCategorie
                Case Is = "RelPerm_USS", "", "RelPerm_SS"
                    .ExperimentSousType_In = "QnQr"
                    .ExperimentSousType_Out = "FreeSurface"
                    .ExitFluid = NonRefFluid.Name
            End Select


            'FORCHEIMER
            .beta_Ref_SI = 0.0#
            .beta_Ref_U = "1/m"
            .beta_Ref_F = "0.00E+0"
            .B_Ref = 0.0#
            .B_Ref_F = "0.00"

            .beta_NonRef_SI = 0.0#
            .beta_NonRef_U = "1/m"
            .beta_NonRef_F = "0.00E+0"
            .B_NonRef = 0.0#
            .B_NonRef_F = "0.00"

            .B_Or_beta_Input = 1

            'RESISTANCE INDEX
            .RI_Rload_In = True
            .RI_Temperature = True
            ' RI_nlaw is 2, so the loop fills rows 0, 1 and 2 of RI_Param. Each row gets parameter
            ' 0 = 0.0 with a scientific pattern and parameters 1 and 2 = 2.0 with two decimals.
            ' RI_Param and RI_Param_F are written without ReDim here, so they must already span
            ' 0..2 in both dimensions.
            .RI_nlaw = 2
            .RI_nParam = 2
            .RI_law = 2
            For k = 0 To .RI_nlaw
                .RI_Param(k, 0) = 0.0# : .RI_Param_F(k, 0) = "0.00e+0"
                .RI_Param(k, 1) = 2.0#
                .RI_Param_F(k, 1) = "0.00"
                .RI_Param(k, 2) = 2.0#
                .RI_Param_F(k, 2) = "0.00"
            Next
            .RI_Num_Eps = 0.001#
            .RI_Num_Nmax = 30
            .RI_Current_F = "0.00" : .RI_Current_U = "mA"
            .RI_Vpower_F = "0.00" : .RI_Vpower_U = "mvolt"

        End With

    End Sub

    ''' <summary>
    ''' Prepares the optimiser: disabled, solver BCNLS, bounds and normalisation per parameter, a
    ''' three-slot memory of parameter sets, and the list of measured curves that can be fitted.
    ''' Display strings for every initial and final fitted parameter get a three-decimal pattern.
    ''' Array sizes come from TPF_Simul.Optim_Data_Dim and Memory_Length, so Default_TPF_Simul must
    ''' run first and Memory_Length must be set before the bound arrays are built.
    ''' </summary>
    Private Sub Default_Optim()
        Dim k As Integer, i As Integer

        With TPF_Optim

            .Enabled = False
            .Sat_U = "frac."
            .Pc_U = "bar"

            ' Memory_Param gets bounds 0..69 by 0..3. Memory_Name names only slots 1 to 3, and
            ' slot 0 stays unnamed.
            .Memory_Nb = 3
            .Memory_Length = 69
            ReDim TPF_Optim.Memory_Param(.Memory_Length, .Memory_Nb)

            ReDim TPF_Optim.Memory_Name(.Memory_Nb)
            .Memory_Name(1) = "values before optim"
            .Memory_Name(2) = "current initial values"
            .Memory_Name(3) = "current final values"

            .Error_Total_F = "0.00E+00"

            '---
            .SatMin_Initial_F = "0.000"
            .SatMin_Final_F = "0.000"

            .SatMax_Initial_F = "0.000"
            .SatMax_Final_F = "0.000"

            .Ref_KrMax_Initial_F = "0.000"
            .Ref_KrMax_Final_F = "0.000"

            .NonRef_KrMax_Initial_F = "0.000"
            .NonRef_KrMax_Final_F = "0.000"

            .Ref_Power_Alpha_Initial_F = "0.000"
            .Ref_Power_Alpha_Final_F = "0.000"

            .NonRef_Power_Alpha_Initial_F = "0.000"
            .NonRef_Power_Alpha_Final_F = "0.000"

            .Ref_ModPower_Alpha_Initial_F = "0.000"
            .Ref_ModPower_Alpha_Final_F = "0.000"
            .Ref_ModPower_H_Initial_F = "0.000"
            .Ref_ModPower_H_Final_F = "0.000"
            .Ref_ModPower_V_Initial_F = "0.000"
            .Ref_ModPower_V_Final_F = "0.000"

            .NonRef_ModPower_Alpha_Initial_F = "0.000"
            .NonRef_ModPower_Alpha_Final_F = "0.000"
            .NonRef_ModPower_H_Initial_F = "0.000"
            .NonRef_ModPower_H_Final_F = "0.000"
            .NonRef_ModPower_V_Initial_F = "0.000"
            .NonRef_ModPower_V_Final_F = "0.000"

            .Ref_LET_L_Initial_F = "0.000"
            .Ref_LET_L_Final_F = "0.000"
            .Ref_LET_E_Initial_F = "0.000"
            .Ref_LET_E_Final_F = "0.000"
            .Ref_LET_T_Initial_F = "0.000"
            .Ref_LET_T_Final_F = "0.000"

            .NonRef_LET_L_Initial_F = "0.000"
            .NonRef_LET_L_Final_F = "0.000"
            .NonRef_LET_E_Initial_F = "0.000"
            .NonRef_LET_E_Final_F = "0.000"
            .NonRef_LET_T_Initial_F = "0.000"
            .NonRef_LET_T_Final_F = "0.000"

            .Pc_LogBeta_Po_Initial_F = "0.000"
            .Pc_LogBeta_Po_Final_F = "0.000"

            .Pc_LogBeta_Pt_Initial_F = "0.000"
            .Pc_LogBeta_Pt_Final_F = "0.000"

            .Pc_LogBeta_Beta_Initial_F = "0.000"
            .Pc_LogBeta_Beta_Final_F = "0.000"

            .Pc_LogBeta_So_Initial_F = "0.000"
            .Pc_LogBeta_So_Final_F = "0.000"

            .PcLET_Pmax_Initial_F = "0.000"
            .PcLET_Pmax_Final_F = "0.000"
            .PcLET_Pt_Initial_F = "0.000"
            .PcLET_Pt_Final_F = "0.000"
            .PcLET_Pmin_Initial_F = "0.000"
            .PcLET_Pmin_Final_F = "0.000"

            .PcLET_Forced_L_Initial_F = "0.000"
            .PcLET_Forced_E_Initial_F = "0.000"
            .PcLET_Forced_T_Initial_F = "0.000"

            .PcLET_Forced_L_Final_F = "0.000"
            .PcLET_Forced_E_Final_F = "0.000"
            .PcLET_Forced_T_Final_F = "0.000"

            .PcLET_Spontaneous_L_Initial_F = "0.000"
            .PcLET_Spontaneous_E_Initial_F = "0.000"
            .PcLET_Spontaneous_T_Initial_F = "0.000"

            .PcLET_Spontaneous_L_Final_F = "0.000"
            .PcLET_Spontaneous_E_Final_F = "0.000"
            .PcLET_Spontaneous_T_Final_F = "0.000"

            ' Fit sat and pressure profiles

            .Fit_RefSaturationProfils = False
            .Fit_NonRefSaturationProfils = False
            .Fit_RefPressureProfils = False
            .Fit_NonRefPressureProfils = False

            .Weight_RefSaturationProfils = 1.0#
            .Weight_NonRefSaturationProfils = 1.0#
            .Weight_RefPressureProfils = 1.0#
            .Weight_NonRefPressureProfils = 1.0#

            Dim tailleData As Integer

            ' tailleData takes Optim_Data_Dim, which is 12 after Default_TPF_Simul, and falls back
            ' to 12 when it is 0. Fit_Data and the other per-curve arrays therefore run 0..12, 13
            ' entries. Every curve starts with weight 1.0 and its error text in scientific format.
            tailleData = TPF_Simul.Optim_Data_Dim
            If tailleData = 0 Then tailleData = 12
            ReDim .Fit_Data(tailleData)
            ReDim .Indice_Data(tailleData)
            ReDim .Weight_Data(tailleData)
            ReDim .FitPts_Data(tailleData)
            ReDim .Error_Data_F(tailleData)
            ReDim .Error_Data_SI(tailleData)
            For i = 0 To tailleData
                .Weight_Data(i) = 1.0#
                .Error_Data_F(i) = "0.00e+0"
            Next

            ' Indice_Data maps each fit slot to a graph index: slots 0..2 map to 9, 10 and 11; 3
            ' to 60; 4..6 to 99, 100 and 101; 7..10 to 104, 105, 107 and 108; and 11 and 12 to 25
            ' and 26. By their titles these include the pressure drop, both outlet volumes,
            ' average reference saturation, tubing variants and outlet flow rates.
            For k = 0 To 2
                .Indice_Data(k) = k + 9
            Next
            .Indice_Data(3) = 60
            For k = 0 To 2
                .Indice_Data(k + 4) = k + 99
            Next

            .Indice_Data(7) = 104
            .Indice_Data(8) = 105
            .Indice_Data(9) = 107
            .Indice_Data(10) = 108

            .Indice_Data(11) = 25
            .Indice_Data(12) = 26

            ' The monotonicity and positivity constraints on Kr and Pc all start disabled.
            .Kr_Monotonous = False
            .Kr_Positif = False
            .Pc_Monotonous = False

            ' Solver_def holds the default solver name and Solver starts equal to it. The tuning
            ' values below follow the same default and working-copy pattern.
            .Solver_def = "BCNLS"
            .Solver = .Solver_def

            ' tailleData is reused here with a different fallback, 6 when Optim_Data_Dim is 0.
            ' With the default 12, NbTotal_Fit = 12 + 1 + 4 = 17; with 0 it would be 6 + 1 + 4 =
            ' 11.
            tailleData = TPF_Simul.Optim_Data_Dim
            If tailleData = 0 Then tailleData = 6
            .NbTotal_Fit = tailleData + 1 + 4

            .Parameters_default = True

            ' Each tuning value is stored twice. The _def field holds the default, and the working
            ' field below is assigned from it, so the working values start equal to the defaults
            ' and the _def fields still hold them afterwards.
            .MaxIter_def = 100
            .MaxFunction_def = 10
            .Accuracy_def = 0.0000000149011611938477#
            .CT_NbPoints_def = 100
            .Fit_Scalefactor_def = 1000.0#
            .Gradient_def = 0.01# 'default value for GradStep

            .MaxIter = .MaxIter_def
            .MaxFunction = .MaxFunction_def
            .Accuracy = .Accuracy_def
            .CT_NbPoints = .CT_NbPoints_def
            .Fit_Scalefactor = .Fit_Scalefactor_def
            .Gradient = .Gradient_def


            .Accuracy_F = "0.00E+00"
            .Fit_Scalefactor_F = "0.00E+00"
            .Gradient_F = "0.000"

            ' tailleData now takes Memory_Length (69). The Norm, Low and Up arrays, default and
            ' customized, all get bounds 0..69, the same length as one Memory_Param column. Only
            ' indices 1..18, 33..36 and 61..69 receive explicit defaults below; the others keep
            ' 0.0 for norm and both bounds.
            tailleData = .Memory_Length
            ReDim .Norm_Default(tailleData)
            ReDim .Norm_Customized(tailleData)
            ReDim .Low_Default(tailleData)
            ReDim .Low_Customized(tailleData)
            ReDim .Up_Default(tailleData)
            ReDim .Up_Customized(tailleData)
            ReDim .Low_Customized_F(tailleData)
            ReDim .Up_Customized_F(tailleData)
            For i = 1 To tailleData
                .Low_Customized_F(i) = "0.000"
                .Up_Customized_F(i) = "0.000"
            Next


            ' Parameters 1 and 2 are capped at 0.98, with lower bounds 0.0 and 0.01. Parameters 3
            ' and 4 range from 0.001 to 1.0. Every norm below is 1.0.
            .Norm_Default(1) = 1.0#
            .Low_Default(1) = 0.0#
            .Up_Default(1) = 0.98

            .Norm_Default(2) = 1.0#
            .Low_Default(2) = 0.01
            .Up_Default(2) = 0.98

            .Norm_Default(3) = 1.0#
            .Low_Default(3) = 0.001
            .Up_Default(3) = 1.0#

            .Norm_Default(4) = 1.0#
            .Low_Default(4) = 0.001
            .Up_Default(4) = 1.0#

            .Norm_Default(5) = 1.0#
            .Low_Default(5) = 0.01
            .Up_Default(5) = 10.0#

            .Norm_Default(6) = 1.0#
            .Low_Default(6) = 0.01
            .Up_Default(6) = 10.0#

            .Norm_Default(7) = 1.0#
            .Low_Default(7) = 0.1
            .Up_Default(7) = 5.0#

            .Norm_Default(8) = 1.0#
            .Low_Default(8) = 0.1
            .Up_Default(8) = 5.0#

            .Norm_Default(9) = 1.0#
            .Low_Default(9) = -10.0#
            .Up_Default(9) = 10.0#

            .Norm_Default(10) = 1.0#
            .Low_Default(10) = 0.1
            .Up_Default(10) = 5.0#

            .Norm_Default(11) = 1.0#
            .Low_Default(11) = 0.0#
            .Up_Default(11) = 10.0#

            .Norm_Default(12) = 1.0#
            .Low_Default(12) = -10.0#
            .Up_Default(12) = 10.0#

            .Norm_Default(13) = 1.0#
            .Low_Default(13) = 0.0#
            .Up_Default(13) = 10.0#

            .Norm_Default(14) = 1.0#
            .Low_Default(14) = 0.0#
            .Up_Default(14) = 50.0#

            .Norm_Default(15) = 1.0#
            .Low_Default(15) = 0.0#
            .Up_Default(15) = 10.0#

            .Norm_Default(16) = 1.0#
            .Low_Default(16) = 0.0#
            .Up_Default(16) = 10.0#

            .Norm_Default(17) = 1.0#
            .Low_Default(17) = 0.0#
            .Up_Default(17) = 50.0#

            .Norm_Default(18) = 1.0#
            .Low_Default(18) = 0.0#
            .Up_Default(18) = 10.0#

            'IFT
            k = 33
            .Norm_Default(k) = 1.0#
            .Low_Default(k) = 0.0#
            .Up_Default(k) = 500000.0#

            'Cp
            k = 34
            .Norm_Default(k) = 1.0#
            .Low_Default(k) = -500000.0#
            .Up_Default(k) = 500000.0#


            'Smar
            k = 35
            .Norm_Default(k) = 1.0#
            .Low_Default(k) = 0.0#
            .Up_Default(k) = 5.0#

            'Kr max Resident
            k = 36
            .Norm_Default(k) = 1.0#
            .Low_Default(k) = 0.0#
            .Up_Default(k) = 1.0#

            'OIL-BRINE: pre-installed values
            'Pente SO

            k = 61
            ' Slope parameters 61 to 63 get symmetric bounds of -1e7 to 1e7, so either sign is
            ' allowed.
            .Norm_Default(k) = 1.0#
            .Low_Default(k) = -10000000.0#
            .Up_Default(k) = 10000000.0#

            'Pente PO
            k = 62
            .Norm_Default(k) = 1.0#
            .Low_Default(k) = -10000000.0#
            .Up_Default(k) = 10000000.0#

            'Pente ST
            k = 63
            .Norm_Default(k) = 1.0#
            .Low_Default(k) = -10000000.0#
            .Up_Default(k) = 10000000.0#

            'LET L
            k = 64
            ' LET parameters 64 to 69 share bounds from 0.001 to 100. They form two triples with
            ' identical settings, 64 to 66 and 67 to 69.
            .Norm_Default(k) = 1.0#
            .Low_Default(k) = 0.001#
            .Up_Default(k) = 100.0#

            'LET E
            k = 65
            .Norm_Default(k) = 1.0#
            .Low_Default(k) = 0.001#
            .Up_Default(k) = 100.0#

            'LET T
            k = 66
            .Norm_Default(k) = 1.0#
            .Low_Default(k) = 0.001#
            .Up_Default(k) = 100.0#

            'LET L
            k = 67
            .Norm_Default(k) = 1.0#
            .Low_Default(k) = 0.001#
            .Up_Default(k) = 100.0#

            'LET E
            k = 68
            .Norm_Default(k) = 1.0#
            .Low_Default(k) = 0.001#
            .Up_Default(k) = 100.0#

            'LET T
            k = 69
            .Norm_Default(k) = 1.0#
            .Low_Default(k) = 0.001#
            .Up_Default(k) = 100.0#

            ' Customized norms and bounds start as copies of the defaults for indices 1 to 69.
            ' Slot 0 is skipped and stays 0.0 in both sets.
            For i = 1 To tailleData
                .Norm_Customized(i) = .Norm_Default(i)
                .Low_Customized(i) = .Low_Default(i)
                .Up_Customized(i) = .Up_Default(i)
            Next

            ' Optimisation applies to all block times by default, and Optim_On_BT is reduced to
            ' upper bound 1 with its previous contents discarded.
            .Optim_On_All_BT = True
            ReDim .Optim_On_BT(1)

        End With

    End Sub

    ''' <summary>
    ''' Marks capillary pressure as null (Nul True) and resets the LogS and LogBeta pressure units
    ''' and display patterns. Among the numeric model values, only So, Amott and Int are set here,
    ''' all to 0.0.
    ''' </summary>
    Private Sub Default_CapPressure()

        With CapPressure

            .Nul = True
            .Sat_U = "frac."
            .Sat_Min_F = "0.000"
            .Sat_Max_F = "0.000"

            'LogS(lim)
            .LogS_Pressure_U = "bar"
            .LogS_A_F = "0.000"
            .LogS_B_F = "0.000"
            .LogS_Eps_F = "0.000"

            'LogBeta()
            .LogBeta_Pressure_U = "bar"
            .LogBeta_Po_F = "0.000"
            .LogBeta_Pt_F = "0.000"
            .LogBeta_beta_F = "0.000"
            .LogBeta_So_SI = 0.0#
            .LogBeta_So_SI = 0.0#
            .LogBeta_So_F = "0.000"
            .LogBeta_Amott_SI = 0.0#
            .LogBeta_Amott_F = "0.000"

            .Int_SI = 0.0#
            .Int_F = "0.0e+0"

        End With

    End Sub

    ''' <summary>
    ''' Names every graph index after TwoPhaseFlow.Fonction_Name(k), so it must run after those
    ''' names are filled, and blanks its X range display. Indices 1, 92, 93 and 109 get a linear
    ''' analytical form with X running from 0 to 1. Index 6 is set linear without a range.
    ''' </summary>
    Private Sub Default_InfoProperties()
        Dim k As Integer

        'Information caracteristiques des fonction
        For k = 1 To GEN_IndexMax
            VAR_InfoProperties(k).Name = TwoPhaseFlow.Fonction_Name(k)
            VAR_InfoProperties(k).LowerX_Value_F = "0.000"
            VAR_InfoProperties(k).LargerX_Value_F = "0.000"
        Next

        VAR_InfoProperties(6).Analytical_Type = "linear"

        VAR_InfoProperties(1).Analytical_Type = "linear"
        VAR_InfoProperties(1).LowerX_Values_SI = 0.0#
        VAR_InfoProperties(1).LargerX_Values_SI = 1.0#

        VAR_InfoProperties(109).Analytical_Type = "linear"
        VAR_InfoProperties(109).LowerX_Values_SI = 0.0#
        VAR_InfoProperties(109).LargerX_Values_SI = 1.0#

        For k = 92 To 93
            VAR_InfoProperties(k).Analytical_Type = "linear"
            VAR_InfoProperties(k).LowerX_Values_SI = 0.0#
            VAR_InfoProperties(k).LargerX_Values_SI = 1.0#
        Next

    End Sub

    ''' <summary>
    ''' Sets the saturation range to 0..1 and sizes Fonction_Name to 0..GEN_IndexMax, then writes
    ''' experiment fields into TPF_flow. TPF_Centri, KrPcCentri, CentriDAQ and CentriVinci become
    ''' "centri". RelPerm_USS and RelPerm_SS become KrUSS and KrSS with inlet subtype QnQr, and any
    ''' other subcategory, including CentriIPF and DarcyCap, leaves ExperimentType unchanged.
    ''' </summary>
    Private Sub Default_TwoPhaseFlow()

        With TwoPhaseFlow

            .SatMinMax_Type = ""
            .SatMin_SI = 0.0#
            .SatMax_SI = 1.0#
            .SatMin_F = "0.000"
            .SatMax_F = "0.000"

            .Fonction_Nb = GEN_IndexMax

            ' ReDim empties the name array. ValeursParDefault_TPF calls TPF_Fonction_Name after
            ' this routine and before any routine here reads the names.
            ReDim .Fonction_Name(GEN_IndexMax)

            ' The nested With targets TPF_flow, so the dotted names inside it refer to TPF_flow,
            ' not TwoPhaseFlow. Psensor_Max = 20 later fixes the pressure-sensor graph range
            ' 115..154.
            With TPF_flow

                Select Case GEN_Defaut.GEN_Info.SousCategorie

                    Case Is = "TPF_Centri", "KrPcCentri", "CentriDAQ", "CentriVinci"
                        .ExperimentType = "centri"

                    Case Is = "RelPerm_USS"
                        .ExperimentType = "KrUSS"
                        .ExperimentSousType_In = "QnQr"

                    Case Is = "RelPerm_SS"
                        .ExperimentType = "KrSS"
                        .ExperimentSousType_In = "QnQr"

                End Select

                .DisplacementType = "imbibition"
                .Psensor_Max = 20
                .RI_Electrodes_Max = 14

            End With

        End With

    End Sub

    ''' <summary>
    ''' Gives each graph index its X and Y unit type and unit, plus a Z unit for profile graphs. It
    ''' then derives each axis's conversion factor and shift, applies titles and captions, and
    ''' copies the result to the edit-point settings. Assignments run top to bottom and later ones
    ''' win, so overlapping ranges and the subcategory Select Case blocks decide an index's final
    ''' unit. Indices never assigned keep their earlier type and unit but still get their factors
    ''' recomputed at the end.
    ''' </summary>
    Private Sub Default_InfoGraph()
        Dim k As Integer

        k = 1
        VAR_InfoGraph_XY(k).UnitX_type = "saturation"
        VAR_InfoGraph_XY(k).UnitX = "frac."
        VAR_InfoGraph_XY(k).UnitY_type = "pressure"
        VAR_InfoGraph_XY(k).UnitY = "bar"

        k = 109
        VAR_InfoGraph_XY(k).UnitX_type = "saturation"
        VAR_InfoGraph_XY(k).UnitX = "frac."
        VAR_InfoGraph_XY(k).UnitY_type = "pressure"
        VAR_InfoGraph_XY(k).UnitY = "bar"

        k = 51
        VAR_InfoGraph_XY(k).UnitX_type = "saturation"
        VAR_InfoGraph_XY(k).UnitX = "frac."
        VAR_InfoGraph_XY(k).UnitY_type = "pressure"
        VAR_InfoGraph_XY(k).UnitY = "bar"

        For k = 2 To 4
            VAR_InfoGraph_XY(k).UnitX_type = "saturation"
            VAR_InfoGraph_XY(k).UnitX = "frac."
            VAR_InfoGraph_XY(k).UnitY_type = "none"
            VAR_InfoGraph_XY(k).UnitY = ""
        Next
        k = 110
        VAR_InfoGraph_XY(k).UnitX_type = "saturation"
        VAR_InfoGraph_XY(k).UnitX = "frac."
        VAR_InfoGraph_XY(k).UnitY_type = "none"
        VAR_InfoGraph_XY(k).UnitY = ""

        For k = 52 To 54
            VAR_InfoGraph_XY(k).UnitX_type = "saturation"
            VAR_InfoGraph_XY(k).UnitX = "frac."
            VAR_InfoGraph_XY(k).UnitY_type = "none"
            VAR_InfoGraph_XY(k).UnitY = ""
        Next

        k = 5
        VAR_InfoGraph_XY(k).UnitX_type = "none"
        VAR_InfoGraph_XY(k).UnitX = ""
        VAR_InfoGraph_XY(k).UnitY_type = "none"
        VAR_InfoGraph_XY(k).UnitY = ""

        k = 6
        VAR_InfoGraph_XY(k).UnitX_type = "saturation"
        VAR_InfoGraph_XY(k).UnitX = "frac."
        VAR_InfoGraph_XY(k).UnitY_type = "none"
        VAR_InfoGraph_XY(k).UnitY = ""

        k = 56
        VAR_InfoGraph_XY(k).UnitX_type = "saturation"
        VAR_InfoGraph_XY(k).UnitX = "frac."
        VAR_InfoGraph_XY(k).UnitY_type = "none"
        VAR_InfoGraph_XY(k).UnitY = ""

        For k = 7 To 9
            VAR_InfoGraph_XY(k).UnitX_type = "time"
            VAR_InfoGraph_XY(k).UnitX = "min"
            VAR_InfoGraph_XY(k).UnitY_type = "pressure"
            VAR_InfoGraph_XY(k).UnitY = "bar"
        Next

        For k = 10 To 15
            VAR_InfoGraph_XY(k).UnitX_type = "time"
            VAR_InfoGraph_XY(k).UnitX = "min"
            VAR_InfoGraph_XY(k).UnitY_type = "volume"
            VAR_InfoGraph_XY(k).UnitY = "cm3"
        Next

        For k = 16 To 19
            VAR_InfoGraph_XY(k).UnitX_type = "time"
            VAR_InfoGraph_XY(k).UnitX = "min"
            VAR_InfoGraph_XY(k).UnitY_type = "flowrate"
            VAR_InfoGraph_XY(k).UnitY = "cm3/hour"
        Next

        ' This loop starts at 19, the last index of the flow-rate loop above. Index 19 therefore
        ' ends as time against pressure in bar, in line with its "outlet pressure" title.
        For k = 19 To 24
            VAR_InfoGraph_XY(k).UnitX_type = "time"
            VAR_InfoGraph_XY(k).UnitX = "min"
            VAR_InfoGraph_XY(k).UnitY_type = "pressure"
            VAR_InfoGraph_XY(k).UnitY = "bar"
        Next

        For k = 25 To 27
            VAR_InfoGraph_XY(k).UnitX_type = "time"
            VAR_InfoGraph_XY(k).UnitX = "min"
            VAR_InfoGraph_XY(k).UnitY_type = "flowrate"
            VAR_InfoGraph_XY(k).UnitY = "cm3/hour"
        Next

        k = 28
        VAR_InfoGraph_XY(k).UnitX_type = "pressure"
        VAR_InfoGraph_XY(k).UnitX = "bar"
        VAR_InfoGraph_XY(k).UnitY_type = "saturation"
        VAR_InfoGraph_XY(k).UnitY = "frac."

        k = 29
        VAR_InfoGraph_XY(k).UnitX_type = "saturation"
        VAR_InfoGraph_XY(k).UnitX = "frac."
        VAR_InfoGraph_XY(k).UnitY_type = "pressure"
        VAR_InfoGraph_XY(k).UnitY = "bar"

        k = 59
        VAR_InfoGraph_XY(k).UnitX_type = "saturation"
        VAR_InfoGraph_XY(k).UnitX = "frac."
        VAR_InfoGraph_XY(k).UnitY_type = "pressure"
        VAR_InfoGraph_XY(k).UnitY = "bar"

        k = 30
        VAR_InfoGraph_XY(k).UnitX_type = "speed"
        VAR_InfoGraph_XY(k).UnitX = "rpm"
        VAR_InfoGraph_XY(k).UnitY_type = "saturation"
        VAR_InfoGraph_XY(k).UnitY = "frac."

        ' Indices 32 to 37 change meaning with the subcategory. They hold lengths for CentriVinci,
        ' volumes for CentriDAQ, and mass, saturation and pressure traces for DarcyCap. For any
        ' other subcategory they hold profile times and pressure and saturation profiles along the
        ' sample, with time as Z. DarcyCap also sets 90 to 93 here, but later loops in this
        ' routine write those indices again.
        Select Case GEN_Defaut.GEN_Info.SousCategorie

            Case Is = "CentriVinci"
                For k = 32 To 37
                    VAR_InfoGraph_XY(k).UnitX_type = "time"
                    VAR_InfoGraph_XY(k).UnitX = "min"
                    VAR_InfoGraph_XY(k).UnitY_type = "length"
                    VAR_InfoGraph_XY(k).UnitY = "cm"
                Next

            Case Is = "CentriDAQ"
                For k = 32 To 37
                    VAR_InfoGraph_XY(k).UnitX_type = "time"
                    VAR_InfoGraph_XY(k).UnitX = "min"
                    VAR_InfoGraph_XY(k).UnitY_type = "volume"
                    VAR_InfoGraph_XY(k).UnitY = "cm3"
                Next

            Case Is = "DarcyCap"

                k = 32
                VAR_InfoGraph_XY(k).UnitX_type = "time"
                VAR_InfoGraph_XY(k).UnitX = "min"
                VAR_InfoGraph_XY(k).UnitY_type = "mass"
                VAR_InfoGraph_XY(k).UnitY = "g"

                k = 33
                VAR_InfoGraph_XY(k).UnitX_type = "time"
                VAR_InfoGraph_XY(k).UnitX = "min"
                VAR_InfoGraph_XY(k).UnitY_type = "mass"
                VAR_InfoGraph_XY(k).UnitY = "g"

                k = 34
                VAR_InfoGraph_XY(k).UnitX_type = "time"
                VAR_InfoGraph_XY(k).UnitX = "min"
                VAR_InfoGraph_XY(k).UnitY_type = "saturation"
                VAR_InfoGraph_XY(k).UnitY = "frac."

                k = 35
                VAR_InfoGraph_XY(k).UnitX_type = "time"
                VAR_InfoGraph_XY(k).UnitX = "min"
                VAR_InfoGraph_XY(k).UnitY_type = "pressure"
                VAR_InfoGraph_XY(k).UnitY = "bar"

                k = 36
                VAR_InfoGraph_XY(k).UnitX_type = "time"
                VAR_InfoGraph_XY(k).UnitX = "min"
                VAR_InfoGraph_XY(k).UnitY_type = "pressure"
                VAR_InfoGraph_XY(k).UnitY = "bar"

                With VAR_InfoGraph_XY(90)
                    .UnitX_type = "log(pressure)"
                    .UnitY_type = "saturation"
                    .UnitX = "bar"
                    .UnitY = "frac."
                End With

                With VAR_InfoGraph_XY(91)
                    .UnitX_type = "pressure"
                    .UnitY_type = "saturation"
                    .UnitX = "bar"
                    .UnitY = "frac."
                End With

                With VAR_InfoGraph_XY(92)
                    .UnitX_type = "length"
                    .UnitX = "micron"
                    .UnitY_type = "inverse_length"
                    .UnitY = "1/micron"
                End With

                With VAR_InfoGraph_XY(93)
                    .UnitX_type = "length"
                    .UnitY_type = "none"
                    .UnitX = "micron"
                    .UnitY = ""
                End With


            Case Else

                k = 32
                VAR_InfoGraph_XY(k).UnitX_type = "none"
                VAR_InfoGraph_XY(k).UnitX = ""
                VAR_InfoGraph_XY(k).CaptionX = "number "
                VAR_InfoGraph_XY(k).UnitY_type = "time"
                VAR_InfoGraph_XY(k).UnitY = "min"

                For k = 33 To 35
                    VAR_InfoGraph_XY(k).UnitX_type = "length"
                    VAR_InfoGraph_XY(k).UnitX = "cm"
                    VAR_InfoGraph_XY(k).UnitY_type = "pressure"
                    VAR_InfoGraph_XY(k).UnitY = "bar"
                    VAR_InfoGraph_XY(k).UnitZ_Type = "time"
                    VAR_InfoGraph_XY(k).UnitZ = "min"
                Next

                For k = 36 To 37
                    VAR_InfoGraph_XY(k).UnitX_type = "length"
                    VAR_InfoGraph_XY(k).UnitX = "cm"
                    VAR_InfoGraph_XY(k).UnitY_type = "saturation"
                    VAR_InfoGraph_XY(k).UnitY = "frac."
                    VAR_InfoGraph_XY(k).UnitZ_Type = "time"
                    VAR_InfoGraph_XY(k).UnitZ = "min"
                Next

        End Select

        k = 111
        VAR_InfoGraph_XY(k).UnitX_type = "length"
        VAR_InfoGraph_XY(k).UnitX = "cm"
        VAR_InfoGraph_XY(k).UnitY_type = "saturation"
        VAR_InfoGraph_XY(k).UnitY = "frac."
        VAR_InfoGraph_XY(k).UnitZ_Type = "time"
        VAR_InfoGraph_XY(k).UnitZ = "min"

        k = 38
        VAR_InfoGraph_XY(k).UnitX_type = "none"
        VAR_InfoGraph_XY(k).UnitX = ""
        VAR_InfoGraph_XY(k).UnitY_type = "time"
        VAR_InfoGraph_XY(k).UnitY = "min"

        For k = 39 To 41
            VAR_InfoGraph_XY(k).UnitX_type = "length"
            VAR_InfoGraph_XY(k).UnitX = "cm"
            VAR_InfoGraph_XY(k).UnitY_type = "saturation"
            VAR_InfoGraph_XY(k).UnitY = "frac."
        Next

        k = 42
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "saturation"
        VAR_InfoGraph_XY(k).UnitY = "frac."

        For k = 43 To 46
            VAR_InfoGraph_XY(k).UnitX_type = "time"
            VAR_InfoGraph_XY(k).UnitX = "min"
            VAR_InfoGraph_XY(k).UnitY_type = "none"
            VAR_InfoGraph_XY(k).UnitY = ""
        Next

        For k = 47 To 48
            VAR_InfoGraph_XY(k).UnitX_type = "saturation"
            VAR_InfoGraph_XY(k).UnitX = "frac."
            VAR_InfoGraph_XY(k).UnitY_type = "none"
            VAR_InfoGraph_XY(k).UnitY = ""
        Next

        k = 49
        VAR_InfoGraph_XY(k).UnitX_type = "none"
        VAR_InfoGraph_XY(k).UnitX = ""
        VAR_InfoGraph_XY(k).UnitY_type = "time"
        VAR_InfoGraph_XY(k).UnitY = "min"

        k = 50
        VAR_InfoGraph_XY(k).UnitX_type = "none"
        VAR_InfoGraph_XY(k).UnitX = ""
        VAR_InfoGraph_XY(k).UnitY_type = "time"
        VAR_InfoGraph_XY(k).UnitY = "min"

        k = 55
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "none"
        VAR_InfoGraph_XY(k).UnitY = ""

        For k = 57 To 58
            VAR_InfoGraph_XY(k).UnitX_type = "saturation"
            VAR_InfoGraph_XY(k).UnitX = "frac."
            VAR_InfoGraph_XY(k).UnitY_type = "none"
            VAR_InfoGraph_XY(k).UnitY = ""
        Next

        k = 60
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "saturation"
        VAR_InfoGraph_XY(k).UnitY = "frac."

        k = 112
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "saturation"
        VAR_InfoGraph_XY(k).UnitY = "frac."

        k = 113
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "saturation"
        VAR_InfoGraph_XY(k).UnitY = "frac."

        k = 61
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "time"
        VAR_InfoGraph_XY(k).UnitY = "min"

        k = 62
        k = 63
        k = 64
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "time"
        VAR_InfoGraph_XY(k).UnitY = "min"

        k = 65
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "pressure"
        VAR_InfoGraph_XY(k).UnitY = "bar"

        k = 66
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "pressure"
        VAR_InfoGraph_XY(k).UnitY = "bar"

        k = 67
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "speed"
        VAR_InfoGraph_XY(k).UnitY = "rpm"

        For k = 80 To 85
            VAR_InfoGraph_XY(k).UnitX_type = "time"
            VAR_InfoGraph_XY(k).UnitX = "min"
            VAR_InfoGraph_XY(k).UnitY_type = "saturation"
            VAR_InfoGraph_XY(k).UnitY = "frac."
        Next

        For k = 86 To 91
            VAR_InfoGraph_XY(k).UnitX_type = "saturation"
            VAR_InfoGraph_XY(k).UnitX = "frac."
            VAR_InfoGraph_XY(k).UnitY_type = "pressure"
            VAR_InfoGraph_XY(k).UnitY = "bar"
        Next

        Select Case GEN_Defaut.GEN_Info.SousCategorie

            Case Is = "CentriVinci"
                For k = 68 To 73
                    VAR_InfoGraph_XY(k).UnitX_type = "time"
                    VAR_InfoGraph_XY(k).UnitX = "min"
                    VAR_InfoGraph_XY(k).UnitY_type = "length"
                    VAR_InfoGraph_XY(k).UnitY = "cm"
                Next
                For k = 74 To 79
                    VAR_InfoGraph_XY(k).UnitX_type = "time"
                    VAR_InfoGraph_XY(k).UnitX = "min"
                    VAR_InfoGraph_XY(k).UnitY_type = "volume"
                    VAR_InfoGraph_XY(k).UnitY = "cm3"
                Next

            Case Is = "CentriDAQ"
                For k = 68 To 79
                    VAR_InfoGraph_XY(k).UnitX_type = "time"
                    VAR_InfoGraph_XY(k).UnitX = "min"
                    VAR_InfoGraph_XY(k).UnitY_type = "volume"
                    VAR_InfoGraph_XY(k).UnitY = "cm3"
                Next

            ' Each acquisition channel k gets two graph slots, 67 + k and 67 + k +
            ' Total_NumberChannels. Both plot time in minutes against the channel's measure type
            ' and unit. With 10 channels, the slots are 68..77 and 78..87. Slots 88 and 89 get
            ' only a time X axis here.
            Case "DarcyCap"
                For k = 1 To DAQ.Total_NumberChannels
                    VAR_InfoGraph_XY(67 + k).UnitX_type = "time"
                    VAR_InfoGraph_XY(67 + k).UnitX = "min"
                    VAR_InfoGraph_XY(67 + k).UnitY_type = Channel(k).TypeMeasure
                    VAR_InfoGraph_XY(67 + k).UnitY = Channel(k).Value_U
                    VAR_InfoGraph_XY(67 + k + DAQ.Total_NumberChannels).UnitX_type = "time"
                    VAR_InfoGraph_XY(67 + k + DAQ.Total_NumberChannels).UnitX = "min"
                    VAR_InfoGraph_XY(67 + k + DAQ.Total_NumberChannels).UnitY_type = Channel(k).TypeMeasure
                    VAR_InfoGraph_XY(67 + k + DAQ.Total_NumberChannels).UnitY = Channel(k).Value_U
                Next
                VAR_InfoGraph_XY(88).UnitX_type = "time"
                VAR_InfoGraph_XY(88).UnitX = "min"
                VAR_InfoGraph_XY(89).UnitX_type = "time"
                VAR_InfoGraph_XY(89).UnitX = "min"


            Case Else

                k = 68
                VAR_InfoGraph_XY(k).UnitX_type = "concentration"
                VAR_InfoGraph_XY(k).UnitX = "g/l"
                VAR_InfoGraph_XY(k).UnitY_type = "viscosity"
                VAR_InfoGraph_XY(k).UnitY = "cp"

                k = 69
                VAR_InfoGraph_XY(k).UnitX_type = "concentration"
                VAR_InfoGraph_XY(k).UnitX = "g/l"
                VAR_InfoGraph_XY(k).UnitY_type = "viscosity"
                VAR_InfoGraph_XY(k).UnitY = "cp"

                k = 70
                VAR_InfoGraph_XY(k).UnitX_type = "concentration"
                VAR_InfoGraph_XY(k).UnitX = "g/l"
                VAR_InfoGraph_XY(k).UnitY_type = "IFT"
                VAR_InfoGraph_XY(k).UnitY = "mN/m"

                k = 71
                VAR_InfoGraph_XY(k).UnitX_type = "none"
                VAR_InfoGraph_XY(k).UnitX = ""
                VAR_InfoGraph_XY(k).UnitY_type = "saturation"
                VAR_InfoGraph_XY(k).UnitY = "frac."

                k = 72
                VAR_InfoGraph_XY(k).UnitX_type = "none"
                VAR_InfoGraph_XY(k).UnitX = ""
                VAR_InfoGraph_XY(k).UnitY_type = "none"
                VAR_InfoGraph_XY(k).UnitY = ""

                k = 73
                VAR_InfoGraph_XY(k).UnitX_type = "none"
                VAR_InfoGraph_XY(k).UnitX = ""
                VAR_InfoGraph_XY(k).UnitY_type = "none"
                VAR_InfoGraph_XY(k).UnitY = ""

                k = 74
                VAR_InfoGraph_XY(k).UnitX_type = "mass_fraction"
                VAR_InfoGraph_XY(k).UnitX = "mg/g"
                VAR_InfoGraph_XY(k).UnitY_type = "none"
                VAR_InfoGraph_XY(k).UnitY = ""

                For k = 75 To 79
                    VAR_InfoGraph_XY(k).UnitX_type = "saturation"
                    VAR_InfoGraph_XY(k).UnitX = "frac."
                    VAR_InfoGraph_XY(k).UnitY_type = "none"
                    VAR_InfoGraph_XY(k).UnitY = ""
                Next

                For k = 80 To 82
                    VAR_InfoGraph_XY(k).UnitX_type = "saturation"
                    VAR_InfoGraph_XY(k).UnitX = "frac."
                    VAR_InfoGraph_XY(k).UnitY_type = "pressure"
                    VAR_InfoGraph_XY(k).UnitY = "bar"
                Next

                For k = 83 To 85
                    VAR_InfoGraph_XY(k).UnitX_type = "concentration"
                    VAR_InfoGraph_XY(k).UnitX = "g/l"
                    VAR_InfoGraph_XY(k).UnitY_type = "none"
                    VAR_InfoGraph_XY(k).UnitY = "none"
                Next

                k = 86
                VAR_InfoGraph_XY(k).UnitX_type = "length"
                VAR_InfoGraph_XY(k).UnitX = "cm"
                VAR_InfoGraph_XY(k).UnitY_type = "none"
                VAR_InfoGraph_XY(k).UnitY = "none"

                k = 87
                VAR_InfoGraph_XY(k).UnitX_type = "concentration"
                VAR_InfoGraph_XY(k).UnitX = "g/l"
                VAR_InfoGraph_XY(k).UnitY_type = "viscosity"
                VAR_InfoGraph_XY(k).UnitY = "cp"

        End Select

        For k = 92 To 95
            VAR_InfoGraph_XY(k).UnitX_type = "saturation"
            VAR_InfoGraph_XY(k).UnitX = "frac."
            VAR_InfoGraph_XY(k).UnitY_type = "pressure"
            VAR_InfoGraph_XY(k).UnitY = "bar"
        Next

        k = 96
        VAR_InfoGraph_XY(k).UnitX_type = "length"
        VAR_InfoGraph_XY(k).UnitX = "cm"
        VAR_InfoGraph_XY(k).UnitY_type = "porosity"
        VAR_InfoGraph_XY(k).UnitY = "frac."
        k = 97
        VAR_InfoGraph_XY(k).UnitX_type = "length"
        VAR_InfoGraph_XY(k).UnitX = "cm"
        VAR_InfoGraph_XY(k).UnitY_type = "permeability"
        VAR_InfoGraph_XY(k).UnitY = "mdarcy"
        k = 98
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "s"
        VAR_InfoGraph_XY(k).UnitY_type = "volume"
        VAR_InfoGraph_XY(k).UnitY = "cm3"
        k = 99
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "flowrate"
        VAR_InfoGraph_XY(k).UnitY = "cm3/hour"
        For k = 100 To 101
            VAR_InfoGraph_XY(k).UnitX_type = "time"
            VAR_InfoGraph_XY(k).UnitX = "min"
            VAR_InfoGraph_XY(k).UnitY_type = "volume"
            VAR_InfoGraph_XY(k).UnitY = "cm3"
        Next
        k = 102
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "temperature"
        VAR_InfoGraph_XY(k).UnitY = "Celsius"
        k = 103
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "length"
        VAR_InfoGraph_XY(k).UnitY = "cm"

        For k = 104 To 108
            VAR_InfoGraph_XY(k).UnitX_type = "time"
            VAR_InfoGraph_XY(k).UnitX = "min"
            VAR_InfoGraph_XY(k).UnitY_type = "volume"
            VAR_InfoGraph_XY(k).UnitY = "cm3"
        Next

        k = 114
        VAR_InfoGraph_XY(k).UnitX_type = "length"
        VAR_InfoGraph_XY(k).UnitX = "cm"
        VAR_InfoGraph_XY(k).UnitY_type = "none"
        VAR_InfoGraph_XY(k).UnitY = "none"

        ' The sensor range depends on TPF_flow.Psensor_Max from Default_TwoPhaseFlow, with two
        ' graphs per sensor. With 20 sensors the indices run from 115 to 115 + 40 - 1 = 154. A
        ' larger Psensor_Max would reach 155 and above, whose settings are written just after this
        ' loop and would replace the sensor ones.
        For k = 115 To 115 + 2 * TPF_flow.Psensor_Max - 1
            VAR_InfoGraph_XY(k).UnitX_type = "time"
            VAR_InfoGraph_XY(k).UnitX = "min"
            VAR_InfoGraph_XY(k).UnitY_type = "pressure"
            VAR_InfoGraph_XY(k).UnitY = "bar"
        Next

        k = 155
        VAR_InfoGraph_XY(k).UnitX_type = "length"
        VAR_InfoGraph_XY(k).UnitX = "cm"
        VAR_InfoGraph_XY(k).UnitY_type = "none"
        VAR_InfoGraph_XY(k).UnitY = "none"

        k = 156
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "voltage"
        VAR_InfoGraph_XY(k).UnitY = "mvolt"

        k = 157
        VAR_InfoGraph_XY(k).UnitX_type = "length"
        VAR_InfoGraph_XY(k).UnitX = "cm"
        VAR_InfoGraph_XY(k).UnitY_type = "voltage"
        VAR_InfoGraph_XY(k).UnitY = "mvolt"

        k = 158
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "resistance"
        VAR_InfoGraph_XY(k).UnitY = "ohm"

        k = 159
        VAR_InfoGraph_XY(k).UnitX_type = "time"
        VAR_InfoGraph_XY(k).UnitX = "min"
        VAR_InfoGraph_XY(k).UnitY_type = "intensity"
        VAR_InfoGraph_XY(k).UnitY = "mA"

        k = 160
        VAR_InfoGraph_XY(k).UnitX_type = "none"
        VAR_InfoGraph_XY(k).UnitX = ""
        VAR_InfoGraph_XY(k).CaptionX = "number "
        VAR_InfoGraph_XY(k).UnitY_type = "time"
        VAR_InfoGraph_XY(k).UnitY = "min"

        k = 161
        VAR_InfoGraph_XY(k).UnitX_type = "length"
        VAR_InfoGraph_XY(k).UnitX = "cm"
        VAR_InfoGraph_XY(k).UnitY_type = "voltage"
        VAR_InfoGraph_XY(k).UnitY = "mvolt"
        VAR_InfoGraph_XY(k).UnitZ_Type = "time"
        VAR_InfoGraph_XY(k).UnitZ = "min"

        For k = 162 To 177
            VAR_InfoGraph_XY(k).UnitX_type = "time"
            VAR_InfoGraph_XY(k).UnitX = "min"
            VAR_InfoGraph_XY(k).UnitY_type = "saturation"
            VAR_InfoGraph_XY(k).UnitY = "frac."
        Next

        For k = 178 To 183
            VAR_InfoGraph_XY(k).UnitX_type = "none"
            VAR_InfoGraph_XY(k).UnitX = ""
            VAR_InfoGraph_XY(k).CaptionX = "number "
            VAR_InfoGraph_XY(k).UnitY_type = "time"
            VAR_InfoGraph_XY(k).UnitY = "min"
        Next

        For k = 184 To 189
            VAR_InfoGraph_XY(k).UnitX_type = "length"
            VAR_InfoGraph_XY(k).UnitX = "cm"
            VAR_InfoGraph_XY(k).UnitY_type = "concentration"
            VAR_InfoGraph_XY(k).UnitY = "g/l"
            VAR_InfoGraph_XY(k).UnitZ_Type = "time"
            VAR_InfoGraph_XY(k).UnitZ = "min"
        Next

        For k = 190 To 201
            VAR_InfoGraph_XY(k).UnitX_type = "time"
            VAR_InfoGraph_XY(k).UnitX = "min"
            VAR_InfoGraph_XY(k).UnitY_type = "concentration"
            VAR_InfoGraph_XY(k).UnitY = "g/l"
        Next

        For k = 202 To 271
            VAR_InfoGraph_XY(k).UnitX_type = "saturation"
            VAR_InfoGraph_XY(k).UnitX = "frac."
            VAR_InfoGraph_XY(k).UnitY_type = "pressure"
            VAR_InfoGraph_XY(k).UnitY = "bar"
        Next

        ' Factors and shifts are computed only here, after every type and unit is final, using
        ' GEN_Units.Factor_Unit and Shift_Unit for each axis. The Modif flags are cleared so
        ' TPF_Fonction_GraphCaptions replaces every XY title and caption.
        For k = 1 To GEN_IndexMax
            With VAR_InfoGraph_XY(k)
                .GraphDefault = True
                .CaptionX_Modif_XY = False
                .CaptionY_Modif_XY = False
                .Title_Modif_XY = False
                .UnitXFactor = GEN_Units.Factor_Unit(.UnitX_type, .UnitX)
                .UnitYFactor = GEN_Units.Factor_Unit(.UnitY_type, .UnitY)
                .UnitXshift = GEN_Units.Shift_Unit(.UnitX_type, .UnitX, 0)
                .UnitYshift = GEN_Units.Shift_Unit(.UnitY_type, .UnitY, 0)
            End With
        Next

        TPF_Fonction_GraphCaptions()

        ' EditPoints settings are replaced by clones of the XY settings, taken after the captions
        ' are applied. Both therefore start from the same units, factors and texts, and the
        ' EditPoints Modif flags are whatever those clones carry.
        For k = 1 To GEN_IndexMax
            VAR_InfoGraph_EditPoints(k) = CType(VAR_InfoGraph_XY(k).Clone, GEN_Definitions.InfoGraph)
        Next

    End Sub

    Private Sub Default_RelPerm()

        With RelPerm
            .Sat_U = "frac."
        End With

    End Sub

    ''' <summary>
    ''' Builds each graph index's display options from the template GEN_DisplayGraph_Sauvegarde_XY,
    ''' selects its curves with Default_DisplayGraph_Curves, and adjusts frames, checkboxes, labels
    ''' and formats from its unit types and the subcategory. The shared Indice is the loop counter,
    ''' so Select_DisplayGraph_TPF runs once per index while Indice holds that index. The caller's
    ''' Indice value is saved first and restored after the loop.
    ''' </summary>
    Private Sub Default_DisplayGraph()
        Dim indice_sauvegarde As Integer

        indice_sauvegarde = Indice

        For Indice = 1 To GEN_IndexMax

            VAR_DisplayGraph_XY(Indice) = CType(GEN_Defaut.GEN_DisplayGraph_Sauvegarde_XY.Clone, displaygraph)

            Default_DisplayGraph_Curves(Indice)

            With VAR_DisplayGraph_XY(Indice)

                .knots = False
                .CheckReticule_Visible = True
                .CheckKnots_Visible = True
                .CheckBlocTimes_Visible = True
                .CheckMemory_Visible = False

                ' Pressure-sensor markers are offered only on graphs whose X unit type is
                ' "length", such as the profile graphs and index 114.
                .CheckPsensors_Visible = (VAR_InfoGraph_XY(Indice).UnitX_type = "length")

                .FrameEditPoints_Caption = "edited data points"
                .FrameAnalytical_Caption = "analytical"
                .FrameSimulation_Caption = "simulation"
                .FrameOptimized_Caption = "optimization"

                .LabelCurve_1 = ""
                .LabelCurve_2 = ""
                .LabelCurve_3 = ""
                .LabelTable_1 = ""
                .LabelTable_2 = ""
                .LabelTable_3 = ""

                ' Saturation and unit-free axes show no unit in their caption. A saturation X axis
                ' also hides the block-time option.
                If VAR_InfoGraph_XY(Indice).UnitX_type = "saturation" Then
                    .XunitInCaption = False
                    .CheckBlocTimes_Visible = False
                End If
                If VAR_InfoGraph_XY(Indice).UnitY_type = "saturation" Then
                    .YunitInCaption = False
                End If
                If VAR_InfoGraph_XY(Indice).UnitX_type = "none" Then
                    .XunitInCaption = False
                End If
                If VAR_InfoGraph_XY(Indice).UnitY_type = "none" Then
                    .YunitInCaption = False
                End If

                ' Visual Basic converts True to -1 in arithmetic, so -2 * (condition) gives 2 when
                ' the condition holds and 0 otherwise. For example, Indice 29 gives -3 * (-1) = 3,
                ' Indice 92 gives 2, and an index outside every list gives 0, which a later line
                ' raises to 1.
                .Var_Nb = -2 * (Indice = 4 Or Indice = 54 Or Indice = 110) _
                                    - 2 * (Indice = 92 Or Indice = 93) _
                                    - 3 * (Indice = 29 Or Indice = 59) _
                                    - 3 * (Indice = 94)

                ' For the EOR subcategory this replaces the whole sum. Indices 79 and 82 get 2,
                ' and every other index, including 4, 29 and 94, drops to 0 and then to 1.
                If GEN_Defaut.GEN_Info.SousCategorie = "Two Phase Flow EOR" Then .Var_Nb = -2 * (Indice = 79 Or Indice = 82)

                If .Var_Nb = 0 Then .Var_Nb = 1

                ' Select Case runs only the first matching branch. An index listed in more than
                ' one Case list here gets only the settings of the earliest branch.
                Select Case Indice
                    Case Is = 5
                        .CheckReticule_Visible = False
                        .CheckKnots_Visible = False
                        .checkAnalytical_LogScale = False
                        .CheckBlocTimes_Visible = False
                        .FrameAnalytical_Visible = False
                        .FrameSimulation_Visible = False
                        .FrameEditPoints_Caption = "optim"
                        .IncrementX = 1.0#
                        .XFormat = "0"
                        .FullWindow = True
                    Case Is = 6, 56
                        .FrameSimulation_Visible = False
                        .FrameEditPoints_Caption = "Welge tangent"
                    ' Indices 29 and 59, both titled centrifugation Pc(sat), carry three labelled
                    ' curves. The three labels match the Var_Nb of 3 computed for them above.
                    Case Is = 29, 59
                        .CheckReticule_Visible = False
                        .FrameOptimized_Visible = True
                        .FrameEditPoints_Caption = "edited points <Sat>"
                        .FrameAnalytical_Caption = "fit of edited points <Sat>"
                        .FrameOptimized_Caption = "calculated <sat>"
                        .FrameCurveBackUp_Caption = "fit of edited points S"
                        .LabelCurve_1 = "1: Hassler-Brunner"
                        .LabelCurve_2 = "2: Forbes"
                        .LabelCurve_3 = "3: Forbes + Splines"
                        .LabelTable_1 = " HB "
                        .LabelTable_2 = " Forbes "
                        .LabelTable_3 = " Forbes + Splines "
                    ' Profile, sensor and concentration-profile indices hide knots and analytical
                    ' frames. CentriDAQ and CentriVinci also hide block times, reticule, memory
                    ' and simulation. For other subcategories, 36, 37 and 111 (the only indices in
                    ' this list above 35 and not above 111) regain an analytical frame for the
                    ' initial saturation fit. Indices 33 to 37, 111 and 184 to 189 get a memory
                    ' curve.
                    Case 33 To 37, 111, 115 To 154, 155 To 177, 184 To 189

                        .CheckKnots_Visible = False
                        .FrameAnalytical_Visible = False
                        .FrameAnalyticalCurves_Visible = False

                        Select Case GEN_Defaut.GEN_Info.SousCategorie
                            Case Is = "CentriDAQ", "CentriVinci"
                                .CheckBlocTimes_Visible = False
                                .CheckReticule_Visible = False
                                .CheckMemory_Visible = False
                                .FrameSimulation_Visible = False
                            Case Else

                                If Indice > 35 And Indice <= 111 Then
                                    .FrameAnalytical_Visible = True
                                    .FrameAnalyticalCurves_Visible = True
                                    .FrameAnalytical_Caption = "Initial saturation fit"
                                End If

                                Select Case Indice
                                    Case 33 To 37, 111, 184 To 189
                                        .Memory = True
                                        .CheckMemory_Visible = True
                                End Select
                        End Select

                    Case 39 To 48, 57 To 58
                        .FrameSimulation_Visible = False

                    Case Is = 55, 61, 114
                        .BlocTimes = False
                        .CheckReticule_Visible = False
                        .CheckKnots_Visible = False
                        .checkAnalytical_LogScale = False
                        .FrameAnalytical_Visible = False
                        .FrameSimulation_Visible = False
                        If Indice = 55 Then .FrameEditPoints_Caption = "times "
                        If Indice = 61 Then .FrameEditPoints_Caption = "calculated points "
                        If Indice = 114 Then .FrameEditPoints_Caption = "anscissas of P sensors "

                    Case Is = 67

                        .CheckReticule_Visible = False
                        .CheckKnots_Visible = False
                        .FrameAnalytical_Caption = "Analytical used for simulation"
                        .FrameSimulation_Caption = "Points used for simulation"
                        .FrameOptimized_Caption = "Block times values"

                        Select Case GEN_Defaut.GEN_Info.SousCategorie
                            Case Is = "CentriDAQ", "CentriVinci"
                                .CheckBlocTimes_Visible = False
                                .FrameAnalytical_Visible = False
                                .FrameSimulation_Visible = False
                                .FrameAnalyticalCurves_Visible = False
                            Case Else
                                .FrameOptimized_Visible = True
                        End Select

                    ' For indices 68 to 91 and 102, CentriDAQ, CentriVinci and DarcyCap hide
                    ' nearly every control. The EOR subcategory hides block times, reticule,
                    ' memory, simulation and backup frames, with special labels for 79 and 82 and
                    ' a scientific Y format for 86. Every other subcategory hides only block times
                    ' and reticule.
                    Case 68 To 91, 102
                        Select Case GEN_Defaut.GEN_Info.SousCategorie
                            Case Is = "CentriDAQ", "CentriVinci", "DarcyCap"
                                .CheckBlocTimes_Visible = False
                                .CheckReticule_Visible = False
                                .CheckKnots_Visible = False
                                .CheckMemory_Visible = False
                                .FrameAnalytical_Visible = False
                                .FrameSimulation_Visible = False
                                .FrameAnalyticalCurves_Visible = False
                            Case Is = "Two Phase Flow EOR"
                                .CheckBlocTimes_Visible = False
                                .CheckReticule_Visible = False
                                .CheckMemory_Visible = False
                                .FrameSimulation_Visible = False
                                .FrameCurveBackUp_Visible = False
                                If Indice = 82 Then
                                    .FrameEditPoints_Visible = False
                                    .LabelCurve_1 = "1: Low salinity"
                                    .LabelCurve_2 = "2: High salinity"
                                    .LabelTable_1 = " LS "
                                    .LabelTable_2 = " HS "
                                End If
                                If Indice = 79 Then
                                    .FrameEditPoints_Caption = "low salinity"
                                    .FrameAnalytical_Caption = "high salinity"
                                End If

                                If Indice = 86 Then
                                    .YFormat = "0.0e+0"
                                    .labelY_size = 42
                                    .CheckMemory_Visible = True
                                    .CheckKnots_Visible = False
                                    .FrameEditPoints_Visible = False
                                    .FrameAnalytical_Visible = False
                                    .FrameAnalyticalCurves_Visible = False
                                End If
                            Case Else
                                .CheckBlocTimes_Visible = False
                                .CheckReticule_Visible = False
                        End Select

                    ' Indices 92 and 93 hold the imbibition and drainage Pc curves, two labelled
                    ' curves matching their Var_Nb of 2.
                    Case 92 To 93

                        .CheckReticule_Visible = False
                        .CheckKnots_Visible = False
                        .LabelCurve_1 = "1: Pc imbibition"
                        .LabelCurve_2 = "2: Pc drainage"
                        .LabelTable_1 = " Pc imbibition "
                        .LabelTable_2 = " Pc drainage "

                    ' Index 94 holds three labelled Pc curves, matching the Var_Nb of 3 computed
                    ' for it.
                    Case Is = 94

                        .CheckReticule_Visible = False
                        .CheckKnots_Visible = False
                        .FrameSimulation_Visible = False
                        .FrameOptimized_Visible = False
                        .FrameEditPoints_Caption = "edited points"
                        .FrameAnalytical_Caption = "fit of edited points"

                        .LabelCurve_1 = "1: extrapolated sat Pc"
                        .LabelCurve_2 = "2: end step sat Pc"
                        .LabelCurve_3 = "3: Pc"
                        .LabelTable_1 = " extrapolated sat Pc "
                        .LabelTable_2 = " end step sat Pc "
                        .LabelTable_3 = " Pc "

                    Case 96 To 97
                        .CheckReticule_Visible = False
                        .CheckKnots_Visible = False
                        .checkAnalytical_LogScale = False
                        .FrameAnalyticalCurves_Visible = True

                    Case Is = 98
                        .CheckReticule_Visible = False
                        .CheckKnots_Visible = False
                        .checkAnalytical_LogScale = False
                        .FrameEditPoints_Visible = False
                        .FrameSimulation_Visible = False
                        .FrameAnalyticalCurves_Visible = True
                        .FrameAnalytical_Caption = "analytical"

                    Case Is = 103
                        .CheckReticule_Visible = False
                        .CheckKnots_Visible = False
                        .CheckMemory_Visible = False
                        .FrameAnalytical_Visible = False
                        .FrameSimulation_Visible = False
                        .FrameAnalyticalCurves_Visible = False
                        .YFontSize = 8
                        .labelY_size = 8
                        .FontSize = 8
                        .labelY_size = 19
                        .GridMajor_Y = False
                        .GridMajor_X = False
                        .Origine = False

                End Select

            End With

            Select_DisplayGraph_TPF()

        Next Indice

        Indice = indice_sauvegarde

        ' ReDim discards any earlier multi-axis settings and leaves two default slots.
        ReDim DisplayGraph_MultiAxes(1)

    End Sub

    ''' <summary>
    ''' Sets which curve families, edit points, analytical and simulation, are switched on for one
    ''' graph index, and for which fluid: generic, Ref or NonRef. All flags are cleared first, so
    ''' only the matching Case enables anything. Simulation_CodeLP starts at 2, and
    ''' Editpoints_CodeLP is set only for indices 5, 32, 38, 49, 50, 55 and 178 to 183. Index is
    ''' passed ByRef but only read.
    ''' </summary>
    Private Sub Default_DisplayGraph_Curves(ByRef Index As Integer)

        With VAR_DisplayGraph_XY(Index)

            .EditPoints_Renamed = False
            .Analytical = False
            .Simulation = False
            .Editpoints_Ref = False
            .Analytical_Ref = False
            .Simulation_Ref = False
            .Editpoints_NonRef = False
            .Analytical_NonRef = False
            .Simulation_NonRef = False
            .Simulation_CodeLP = 2

            If Index > 32 And Index < 38 Then
                .Simulation_CodeLP = 2
            End If
            If Index = 111 Then
                .Simulation_CodeLP = 2
            End If

            Select Case Index

                Case Is = 5
                    .Editpoints_CodeLP = 2

                ' Two-fluid graphs, including the combined relative permeability graphs 4, 54 and
                ' 110 and the hysteresis graphs 92 and 93, show Ref and NonRef edit points and
                ' analytical curves but no simulation.
                Case Is = 4, 54, 92, 93, 110
                    .Editpoints_Ref = True
                    .Analytical_Ref = True
                    .Editpoints_NonRef = True
                    .Analytical_NonRef = True
                Case Is = 6, 56
                    .Analytical_Ref = True
                Case Is = 1, 5, 7, 9, 12, 15, 18, 21, 24, 27, 30, 35, 41, 51, 61, 65, 66, 67, 96, 97, 109, 114, 155 To 161, 202 To 271
                    .EditPoints_Renamed = True
                    .Analytical = True
                    .Simulation = True
                Case Is = 2, 7, 10, 13, 16, 19, 22, 25, 33, 36, 39, 60, 100, 111, 112, 113, 115 To 134, 162 To 177, 184 To 201
                    .Editpoints_Ref = True
                    .Analytical_Ref = True
                    .Simulation_Ref = True
                Case Is = 3, 8, 11, 14, 17, 20, 23, 26, 29, 34, 37, 40, 68 To 91, 99 To 101, 135 To 154
                    .Editpoints_NonRef = True
                    .Analytical_NonRef = True
                    .Simulation_NonRef = True
                Case Is = 104, 105, 106, 107, 108
                    .EditPoints_Renamed = True
                    .Analytical = True
                    .Simulation = True
                    .Simulation_CodeLP = 2
                Case Is = 42, 43
                    .Editpoints_Ref = True
                    .Analytical_Ref = True
                Case Is = 44
                    .Editpoints_NonRef = True
                    .Analytical_NonRef = True
                Case Is = 47, 48, 57, 58
                    .EditPoints_Renamed = True
                    .Analytical = True
                Case Is = 28, 29, 59, 30
                    .EditPoints_Renamed = True
                    .Analytical = True
                    .Simulation = True
                Case Is = 32, 49, 178 To 183
                    .Editpoints_Ref = True
                    .Editpoints_CodeLP = 1
                Case Is = 38, 50
                    .Editpoints_NonRef = True
                    .Editpoints_CodeLP = 1
                Case Is = 55
                    .EditPoints_Renamed = True
                    .Editpoints_CodeLP = 1
                    .BlocTimes = False
                Case Is = 94, 95
                    .EditPoints_Renamed = True
                    .Analytical = True
                    .Editpoints_Ref = True
                    .Analytical_Ref = True
                    .Editpoints_NonRef = True
                    .Analytical_NonRef = True
                Case Is = 98
                    .Analytical = True
                Case Is = 102
                    .EditPoints_Renamed = True
                Case Is = 103
                    .EditPoints_Renamed = True

            End Select

        End With

    End Sub


    ''' <summary>
    ''' Fills the default numerical scheme. The initial time step is 0.001, bounded by 1e-6 and 1.0.
    ''' Theta is 0.5, the saturation step is 0.01, and there are 30 cells with Non_Uniform_Grid off,
    ''' GridBase 1.4, one iteration and the fully_implicit_incomp solver. Saturation cut-off is on,
    ''' and Eps_Zero_Q is 1e-10 with a scientific display pattern.
    ''' </summary>
    Private Sub Default_Numerical()

        With TPF_Numerical_Default
            .CutOff_sat = True
            .Dt_Init = 0.001
            .Dt_Init_F = "0.00E+00"
            .Dt_Min = 0.000001
            .Dt_Min_F = "0.00E+00"
            .Dt_Max = 1.0#
            .Dt_Max_F = "0.00E+00"
            .theta = 0.5
            .Theta_F = "0.000"
            .delta_Sat = 0.01
            .delta_Sat_F = "0.000"
            .Sat_Moy_F = "0.000"
            .Eps_Zero_Q = 0.0000000001
            .Eps_Zero_Q_F = "0.00E+00"
            .Nb_Maille = 30
            .Nb_Iterations = 1
            .Solver = "fully_implicit_incomp"
            .Non_Uniform_Grid = False
            .GridBase = 1.4
            .GridBase_F = "0.0"
        End With

        ' Both assignments come after the With block, so the clones are taken from the values just
        ' set.
        TPF_Numerical_Customized = CType(TPF_Numerical_Default.Clone, TPF_Definitions.TPF_Numerical_def)

        TPF_Numerical = CType(TPF_Numerical_Default.Clone, TPF_Definitions.TPF_Numerical_def)

    End Sub

    ''' <summary>
    ''' Centrifuge Pc defaults set every end point to automatic and turn the radial option off, with
    ''' A0 0 and b 1. Splines fit on a base-2 log scale with curvature on and 10 visible knots. The
    ''' fitted curve has 50 points, 1000 points are calculated, and the correction method is
    ''' "power".
    ''' </summary>
    Private Sub Default_PcCentri()

        With PcCentri
            .AskedCalculation = False
            .FirstPoint_Sat_Auto = True
            .FirstPoint_Pc_Auto = True
            .LastPoint_Sat_Auto = True
            .LastPoint_Pc_Auto = True
            .FirstPoint_Sat_F = "0.000"
            .FirstPoint_Pc_F = "0.000"
            .LastPoint_Sat_F = "0.000"
            .LastPoint_Pc_F = "0.000"
            .Splines_Nb_FittingCurve = 50
            .Forbes_Constrains = False
            .Option_Radial = False
            .A0_radial = 0.0#
            .b_radial = 1.0#
            .A0_radial_F = "0.0000"
            .b_radial_F = "0.0000"
            .Splines_Nb_VisibleNoeuds = 10
            .Splines_LogScale = True
            .Splines_LogScale_Reverse = False
            .Splines_Base = 2.0#
            .Splines_Curvature = True
            .Calcul_NbPoints = 1000
            .Fit_sur_DataPoints = False
            .Splines_Correction_method = "power"
        End With

    End Sub

    ''' <summary>
    ''' Builds the title, X caption and Y caption of each graph index in local arrays, then copies
    ''' them into VAR_InfoGraph_XY and VAR_InfoGraph_EditPoints except where a Modif flag is True.
    ''' It reads the current RefFluid and NonRefFluid names each time, so running it again after a
    ''' rename regenerates every unflagged text. Entries never assigned here stay Nothing and are
    ''' still written wherever the flag is False.
    ''' </summary>
    Public Sub TPF_Fonction_GraphCaptions()
        Dim k As Integer
        Dim RefFluidName As String, NonRefFluidName As String
        ' The arrays run 0..GEN_IndexMax so they can be indexed directly by graph index. Slot 0 is
        ' never copied, because both copy loops start at 1.
        Dim Title(GEN_IndexMax) As String
        Dim CaptionX(GEN_IndexMax) As String, CaptionY(GEN_IndexMax) As String

        RefFluidName = RefFluid.Name
        NonRefFluidName = NonRefFluid.Name

        '1-10
        Title(1) = "capillary pressure"
        ' Fluid-dependent texts concatenate the fluid names. With the default names, Title(2) is
        ' "ref relative permeability" and Title(3) is "nonref relative permeability".
        Title(2) = RefFluidName & " relative permeability"
        Title(3) = NonRefFluidName & " relative permeability"
        Title(4) = "relative permeabilities"
        Title(5) = "optimization"
        Title(6) = "fractional flow"
        Title(7) = RefFluidName & " delta Pressure"
        Title(8) = NonRefFluidName & " delta Pressure"
        Title(9) = "P(inlet) - P(outlet)"
        Title(10) = RefFluidName & " outlet volume"
        '11-20
        Title(11) = NonRefFluidName & " outlet volume"
        Title(12) = "total outlet volume"
        Title(13) = RefFluidName & " inlet volume"
        Title(14) = NonRefFluidName & " inlet volume"
        Title(15) = "total inlet volume"
        Title(16) = RefFluidName & " inlet flow rate"
        Title(17) = NonRefFluidName & " inlet flow rate"
        Title(18) = "total inlet flow rate"
        Title(19) = RefFluidName & " outlet pressure"
        Title(20) = NonRefFluidName & " outlet pressure"
        '21-27
        Title(21) = "outlet capillary pressure"
        Title(22) = RefFluidName & " inlet pressure"
        Title(23) = NonRefFluidName & " inlet pressure"
        Title(24) = "inlet capillary pressure"
        Title(25) = RefFluidName & " outlet flow rate"
        Title(26) = NonRefFluidName & " outlet flow rate"
        Title(27) = "total outlet flow rate"
        '28-31
        Title(28) = "centrifugation: sat(Pc) "
        Title(29) = "centrifugation: Pc(sat) "
        Title(30) = "centrifugation: sat(speed)"
        Title(31) = "splines"
        '32-37
        Title(32) = "times for " & RefFluidName & " saturation profiles"
        Title(33) = RefFluidName & " pressure profiles"
        Title(34) = NonRefFluidName & " pressure profiles"
        Title(35) = "Pc profiles"
        Title(36) = RefFluidName & " saturation profiles"
        Title(37) = NonRefFluidName & " saturation profiles"
        '38-41
        Title(38) = "times for " & NonRefFluidName & " saturation profiles"
        Title(39) = RefFluidName & " initial saturation profile"
        Title(40) = NonRefFluidName & " initial saturation profile"
        Title(41) = "total initial saturation profile"
        '42-48
        Title(42) = "JBN: " & RefFluidName & " sat(time)"
        Title(43) = "JBN: " & RefFluidName & " Kr(time)"
        Title(44) = "JBN: " & NonRefFluidName & " Kr(time)"
        Title(45) = "JBN: Kr(" & RefFluidName & ")/Kr(" & NonRefFluidName & ")"
        Title(46) = "JBN: Kr(" & NonRefFluidName & ")/Kr(" & RefFluidName & ")"
        Title(47) = "Kr(" & RefFluidName & ")/Kr(" & NonRefFluidName & ")"
        Title(48) = "Kr(" & NonRefFluidName & ")/Kr(" & RefFluidName & ")"
        '49-50
        Title(49) = "times for " & RefFluidName & " pressure profiles"
        Title(50) = "times for " & NonRefFluidName & " pressure profiles"
        '51-60
        Title(51) = "capillary pressure"
        Title(52) = RefFluidName & " relative permeability"
        Title(53) = NonRefFluidName & " relative permeability"
        Title(54) = "relative permeabilities"
        Title(55) = " times for optimization"
        Title(56) = " fractional flow"
        Title(57) = "Kr(" & RefFluidName & ")/Kr(" & NonRefFluidName & ")"
        Title(58) = "Kr(" & NonRefFluidName & ")/Kr(" & RefFluidName & ")"
        '59-61
        Title(59) = "centrifugation: Pc(sat) "
        Title(60) = "average " & RefFluidName & " saturation"
        Title(61) = "outlet lag time"
        '62-67
        Title(65) = "Inlet external pressure"
        Title(66) = "Outlet external pressure"
        Title(67) = "centrifuge rotation speed"
        '68-93
        For k = 68 To 91
            ' Titles 68 to 91 and 94 to 95 come from TwoPhaseFlow.Fonction_Name, the same names
            ' Default_InfoProperties stores.
            Title(k) = TwoPhaseFlow.Fonction_Name(k)
        Next
        Title(92) = "Hysteresis Pc vs S" & RefFluidName
        Title(93) = "Hysteresis Pc vs S" & NonRefFluidName
        For k = 94 To 95
            Title(k) = TwoPhaseFlow.Fonction_Name(k)
        Next
        '109-113
        Title(109) = "capillary pressure"
        Title(110) = "relative permeabilities"
        Title(111) = "liquid saturation profiles"
        Title(112) = "average liquid saturation"
        Title(113) = "average " & NonRefFluidName & " saturation"

        '1-10
        CaptionY(1) = "capillary pressure"
        CaptionY(2) = "Kr " & RefFluidName
        CaptionY(3) = "Kr " & NonRefFluidName
        CaptionY(4) = "Kr"
        CaptionY(5) = "error"
        CaptionY(6) = "fractional flow"
        CaptionY(7) = "pressure"
        CaptionY(8) = "pressure"
        CaptionY(9) = "pressure"
        CaptionY(10) = "volume"
        '11-20
        CaptionY(11) = "volume"
        CaptionY(12) = "volume"
        CaptionY(13) = "volume"
        CaptionY(14) = "volume"
        CaptionY(15) = "volume"
        CaptionY(16) = "flow rate"
        CaptionY(17) = "flow rate"
        CaptionY(18) = "flow rate"
        CaptionY(19) = "pressure"
        CaptionY(20) = "pressure"
        '21-27
        CaptionY(21) = "pressure"
        CaptionY(22) = "pressure"
        CaptionY(23) = "pressure"
        CaptionY(24) = "pressure"
        CaptionY(25) = "flow rate"
        CaptionY(26) = "flow rate"
        CaptionY(27) = "flow rate"
        '28-31
        CaptionY(28) = RefFluidName & " saturation"
        CaptionY(29) = "capillary pressure"
        CaptionY(30) = RefFluidName & " saturation"
        CaptionY(31) = ""
        '32-37
        CaptionY(32) = "time"
        CaptionY(33) = "pressure"
        CaptionY(34) = "pressure"
        CaptionY(35) = "pressure"
        CaptionY(36) = RefFluidName & " saturation"
        CaptionY(37) = NonRefFluidName & " saturation"
        '38-41
        CaptionY(38) = "time"
        CaptionY(39) = RefFluidName & " saturation"
        CaptionY(40) = NonRefFluidName & " saturation"
        CaptionY(41) = "saturation"
        '42-48
        CaptionY(42) = RefFluidName & " saturation"
        CaptionY(43) = "Kr " & RefFluidName
        CaptionY(44) = "Kr " & NonRefFluidName
        CaptionY(45) = "ratio"
        CaptionY(46) = "ratio"
        CaptionY(47) = "ratio"
        CaptionY(48) = "ratio"
        '49-61
        CaptionY(49) = "time"
        CaptionY(50) = "time"
        CaptionY(51) = "capillary pressure"
        CaptionY(52) = "Kr " & RefFluidName
        CaptionY(53) = "Kr " & NonRefFluidName
        CaptionY(54) = "Kr"
        CaptionY(55) = "variable #"
        CaptionY(56) = "fractional flow"
        CaptionY(57) = "ratio"
        CaptionY(58) = "ratio"
        CaptionY(59) = "capillary pressure"
        CaptionY(60) = RefFluidName & " <sat>"
        CaptionY(61) = "outlet lag time"

        '62-67
        CaptionY(65) = "pressure"
        CaptionY(66) = "pressure"
        CaptionY(67) = "rotation speed"
        '80-85
        For k = 80 To 85
            CaptionY(k) = "saturation"
        Next
        '86-95
        For k = 86 To 95
            CaptionY(k) = "Capillary pressure"
        Next


        ' Y captions of 68 to 79 depend on the subcategory: distance and volume for CentriVinci,
        ' volume for CentriDAQ, nothing for DarcyCap at this point, and viscosity, IFT, Sor, Kr
        ' and Pc labels otherwise.
        Select Case GEN_Defaut.GEN_Info.SousCategorie

            Case Is = "CentriVinci"

                For k = 68 To 73
                    CaptionY(k) = "distance"
                Next
                For k = 74 To 79
                    CaptionY(k) = "Volume"
                Next

            Case Is = "CentriDAQ"
                For k = 68 To 79
                    CaptionY(k) = "Volume"
                Next
            Case "DarcyCap"

            Case Else

                k = 68
                CaptionY(k) = NonRefFluidName & " viscosity"
                k = 69
                CaptionY(k) = RefFluidName & " viscosity"
                k = 70
                CaptionY(k) = "IFT"
                k = 71
                CaptionY(k) = "Sor"
                k = 72
                CaptionY(k) = "Kr max " & NonRefFluidName
                k = 73
                CaptionY(k) = "Kr max " & RefFluidName
                k = 74
                CaptionY(k) = "Reduction factor"
                For k = 75 To 76
                    CaptionY(k) = "Kr " & NonRefFluidName
                Next
                For k = 77 To 78
                    CaptionY(k) = "Kr " & RefFluidName
                Next
                k = 79
                CaptionY(k) = "Kr"
                For k = 80 To 82
                    CaptionY(k) = "Pc"
                Next
                k = 86
                CaptionY(k) = "Nc"
        End Select

        For k = 92 To 95
            CaptionY(k) = "Capillary pressure"
        Next

        For k = 202 To 271
            Title(k) = "capillary pressure composite / porous plates"
            ' Composite Pc graphs are numbered from 1: k = 202 gives "Pc composite 1" and k = 271
            ' gives "Pc composite 70". All 70 share one title and the reference saturation X
            ' caption.
            CaptionY(k) = "Pc composite " & (k - 201).ToString
            CaptionX(k) = RefFluidName & " saturation"
        Next

        CaptionY(109) = "capillary pressure"
        CaptionY(110) = "Kr"
        CaptionY(111) = "liquid saturation"
        CaptionY(112) = "liquid <sat>"
        CaptionY(113) = NonRefFluidName & " <sat>"

        CaptionX(1) = RefFluidName & " saturation"
        CaptionX(2) = RefFluidName & " saturation"
        CaptionX(3) = RefFluidName & " saturation"
        CaptionX(4) = RefFluidName & " saturation"
        CaptionX(5) = "steps"
        CaptionX(6) = RefFluidName & " saturation"
        For k = 7 To 27
            CaptionX(k) = "time"
        Next
        CaptionX(28) = "capillary pressure"
        CaptionX(29) = RefFluidName & " saturation"
        CaptionX(30) = "speed"
        CaptionX(31) = ""
        CaptionX(32) = "steps"

        For k = 33 To 41
            CaptionX(k) = "distance"
        Next

        ' The distance loop covers 33 to 41, and 38 is then set to "steps". This override must
        ' stay after the loop or it would be lost.
        CaptionX(38) = "steps"

        For k = 42 To 46
            CaptionX(k) = "time"
        Next

        CaptionX(47) = RefFluidName & " saturation"
        CaptionX(48) = RefFluidName & " saturation"
        CaptionX(49) = "steps"
        CaptionX(50) = "steps"

        For k = 51 To 59
            CaptionX(k) = NonRefFluidName & " saturation"
        Next
        ' Indices 51 to 59 get the non-reference saturation caption, then 55 is reset to "time"
        ' after that loop.
        CaptionX(55) = "time"
        CaptionX(60) = "time"
        CaptionX(61) = "time"
        CaptionX(65) = "time"
        CaptionX(66) = "time"
        CaptionX(67) = "time"

        For k = 80 To 85
            CaptionX(k) = "time"
        Next
        For k = 86 To 91
            CaptionX(k) = "saturation"
        Next

        Select Case GEN_Defaut.GEN_Info.SousCategorie

            Case Is = "CentriVinci", "CentriDAQ"
                For k = 68 To 79
                    CaptionX(k) = "time"
                Next

            Case Is = "DarcyCap"

            Case Else

                For k = 68 To 69
                    CaptionX(k) = "Cp"
                Next
                For k = 70 To 70
                    CaptionX(k) = "Cs"
                Next
                For k = 71 To 73
                    CaptionX(k) = "Log10(Nc)"
                Next
                For k = 74 To 74
                    CaptionX(k) = "adsorbed polymer mass fraction"
                Next
                For k = 75 To 82
                    CaptionX(k) = "saturation"
                Next
                k = 86
                CaptionX(k) = "length"

        End Select


        CaptionX(92) = RefFluidName & " saturation"
        CaptionX(93) = NonRefFluidName & " saturation"
        For k = 94 To 95
            CaptionX(k) = "saturation"
        Next
        For k = 96 To 97
            CaptionX(k) = "length"
            CaptionY(k) = TwoPhaseFlow.Fonction_Name(k)
        Next
        k = 98
        CaptionX(k) = "time"
        CaptionY(k) = TwoPhaseFlow.Fonction_Name(k)
        CaptionX(109) = "liquid saturation"
        CaptionX(110) = "liquid saturation"
        CaptionX(111) = "distance"
        CaptionX(112) = "time"
        CaptionX(113) = "time"

        ' This loop must stay before the 107 to 108 loop, which builds its texts from entries 100
        ' and 101. For example, k = 107 takes Title(100) & " tubing". Likewise 104 to 106 take 10
        ' to 12 (k - 94), so 104 is titled "ref outlet volume tubing" with the default names.
        For k = 99 To 101
            CaptionX(k) = "time"
            CaptionY(k) = TwoPhaseFlow.Fonction_Name(k)
            Title(k) = TwoPhaseFlow.Fonction_Name(k)
        Next
        For k = 104 To 106
            CaptionX(k) = "time"
            CaptionY(k) = CaptionY(k - 94) & " tubing"
            Title(k) = Title(k - 94) & " tubing"
        Next
        For k = 107 To 108
            CaptionX(k) = "time"
            CaptionY(k) = CaptionY(k - 7) & " tubing"
            Title(k) = Title(k - 7) & " tubing"
        Next
        '114-154
        CaptionX(114) = "length"
        CaptionY(114) = ""
        Title(114) = TwoPhaseFlow.Fonction_Name(114)
        ' This uses the same sensor range as Default_InfoGraph, 115 to 154 when Psensor_Max is 20.
        ' Each sensor graph takes its title from Fonction_Name.
        For k = 115 To 115 + 2 * TPF_flow.Psensor_Max - 1
            CaptionX(k) = "time"
            CaptionY(k) = "pressure"
            Title(k) = TwoPhaseFlow.Fonction_Name(k)
        Next

        ' These subcategory overrides for 32 to 37 run after the general captions set above, so
        ' they replace them. DarcyCap also titles each acquisition channel's slot pair, 67 + k and
        ' 67 + k + Total_NumberChannels, and captions its Y axis with the channel's measure type.
        Select Case GEN_Defaut.GEN_Info.SousCategorie

            Case Is = "CentriVinci"
                For k = 32 To 37
                    Title(k) = TwoPhaseFlow.Fonction_Name(k)
                    CaptionY(k) = "distance"
                    CaptionX(k) = "time"
                Next

            Case Is = "CentriDAQ"
                For k = 32 To 37
                    Title(k) = TwoPhaseFlow.Fonction_Name(k)
                    CaptionY(k) = "volume"
                    CaptionX(k) = "time"
                Next

            Case Is = "DarcyCap"

                For k = 32 To 37
                    Title(k) = TwoPhaseFlow.Fonction_Name(k)
                    CaptionX(k) = "time"
                Next

                CaptionY(32) = "raw mass"
                CaptionY(33) = "corrected raw mass"
                CaptionY(34) = "saturation"
                CaptionY(35) = "pressure P1"
                CaptionY(36) = "pressure P2"

                For k = 1 To DAQ.Total_NumberChannels
                    Title(67 + k) = TwoPhaseFlow.Fonction_Name(67 + k)
                    Title(67 + k + DAQ.Total_NumberChannels) = TwoPhaseFlow.Fonction_Name(67 + k + DAQ.Total_NumberChannels)
                    CaptionX(67 + k) = "time"
                    CaptionX(67 + k + DAQ.Total_NumberChannels) = "time"
                    CaptionY(67 + k) = Channel(k).TypeMeasure
                    CaptionY(67 + k + DAQ.Total_NumberChannels) = Channel(k).TypeMeasure
                Next

                Title(88) = TwoPhaseFlow.Fonction_Name(88)
                Title(89) = TwoPhaseFlow.Fonction_Name(89)
                CaptionX(88) = "time"
                CaptionX(89) = "time"
                CaptionY(88) = ""
                CaptionY(89) = ""

        End Select

        ' Concentration graphs 178 to 201 take titles from Fonction_Name with Y caption
        ' "concentration". X is time for 178 to 183 and 190 to 201, and length for 184 to 189.
        For k = 178 To 201
            Title(k) = TwoPhaseFlow.Fonction_Name(k)
            CaptionY(k) = "concentration"
        Next
        For k = 178 To 183
            CaptionX(k) = "time"
        Next
        For k = 184 To 189
            CaptionX(k) = "length"
        Next
        For k = 190 To 201
            CaptionX(k) = "time"
        Next

        ' Only texts whose Modif flag is False are replaced, so captions a user edited survive.
        ' Default_InfoGraph clears the XY flags just before calling this, so during a reset every
        ' XY text is regenerated.
        For k = 1 To GEN_IndexMax
            With VAR_InfoGraph_XY(k)
                If Not .Title_Modif_XY Then .Title = Title(k)
                If Not .CaptionX_Modif_XY Then .CaptionX = CaptionX(k)
                If Not .CaptionY_Modif_XY Then .CaptionY = CaptionY(k)
            End With
        Next
        For k = 1 To GEN_IndexMax
            With VAR_InfoGraph_EditPoints(k)
                If Not .Title_Modif_EditPoints Then .Title = Title(k)
                If Not .CaptionX_Modif_EditPoints Then .CaptionX = CaptionX(k)
                If Not .CaptionY_Modif_EditPoints Then .CaptionY = CaptionY(k)
            End With
        Next

    End Sub

    ''' <summary>
    ''' Centrifuge Kr defaults turn speed correction off and use 1000 calculated points. The Hagoort
    ''' first point is "none" with value 1.0, and Smin and Smax are -1.0. The Corey coefficient and
    ''' Kr_0 both start at 0.
    ''' </summary>
    Private Sub Default_KrCentri()

        With KrCentri

            .Speed_Correction = False
            .Calcul_NbPoints = 1000
            .Hagoort_Kr_FirstPoint = "none"
            .Hagoort_Kr_FirstPoint_F = "0.00"
            .Hagoort_Kr_FirstPoint_SI = 1.0#
            .Hagoort_Kr_Smin_SI = -1.0#
            .Hagoort_Kr_Smin_F = "0.00"
            .Hagoort_Kr_Smax_SI = -1.0#
            .Hagoort_Kr_Smax_F = "0.00"


            .Corey_Coeff = 0.0#
            .Kr_0 = 0.0#
            .Corey_Coeff_F = "0.00"
            .Kr_0_F = "0.00"

        End With

    End Sub

End Module
