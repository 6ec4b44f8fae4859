''' <summary>
''' Builds the default state of the capillary-pressure workspace: the shared Purcell record, the two
''' sample fluids, spline fit settings, and the per-curve tables for graph info, data points,
''' display and properties, all indexed 1 to GEN_IndexMax. ValeursParDefault_PUR runs these steps in
''' a fixed order because later steps read what earlier ones wrote. The captions read fluid names,
''' the data-point units are copied from the graph info, and the property names are copied from
''' Purcell.Fonction_Name. A curve index means the same curve in every table, so indices 14 to 16
''' get their spline fit, spline property and display tweaks together. PUR_CleanUp resets Purcell to
''' a nearly empty record, and Purcell_Def supplies its own reflection-based Clone for copying it.
''' </summary>
Module PUR_Misc
    ''' <summary>
    ''' Module-wide record read and written by every routine here. Default_Purcell fills it and
    ''' PUR_CleanUp replaces it, so no routine can assume Fonction_Name is allocated right after a
    ''' cleanup.
    ''' </summary>
    Public Purcell As Purcell_Def

    ''' <summary>
    ''' Order matters. Default_Purcell must come before Default_InfoProperties, which copies
    ''' Fonction_Name by index. Default_InfoGraph must come before Default_DataPoints, which copies
    ''' units, factors and shifts from VAR_InfoGraph_XY. Reordering leaves names unallocated or unit
    ''' factors stale.
    ''' </summary>
    Sub ValeursParDefault_PUR()
        Default_Purcell()
        Default_SampleFluids()
        Default_SplinesFit()
        Default_InfoGraph()
        Default_DataPoints()
        Default_DisplayGraph()
        Default_InfoProperties()
    End Sub

    ''' <summary>
    ''' Only default slots 14 to 16 are written, the three saturation-versus-log-pressure curves
    ''' that Default_InfoProperties also marks as splines; all other slots keep what they held. Each
    ''' slot gets a cubic fit on a linear scale with 20 visible knots and the constraint strings
    ''' "monotonuous" and "&gt; 0". All end-point value, derivative and curvature checks are off.
    ''' </summary>
    Private Sub Default_SplinesFit()
        Dim i As Integer
        For i = 14 To 16
            With GEN_Defaut.VAR_SplinesFit_Default(i)
                .Default_Renamed = True
                .LogScale = False
                .Degree = 3
                .NbNoeudsVisibles = 20

                .Level_Contraintes = 6
                .nHard = 0
                .TypeContrainte = "monotonuous"
                .TypeSlope = "> 0"
                .Check_Curvature = False
                .Check_FirstPoint_Value = False
                .Check_FirstPoint_Deriv = False
                .Check_LastPoint_Value = False
                .Check_LastPoint_Deriv = False
            End With
        Next i
    End Sub

    ''' <summary>
    ''' Initialize only reallocates the five Corey arrays and touches nothing else. Any field not
    ''' assigned in this routine therefore keeps its previous value rather than a type default;
    ''' examples are Mass, HgDensity, DoublePorosity, Withdrawal, the point counts, APIV,
    ''' PUR_Perm_Kamath_High and PUR_Thomeer_G.
    ''' </summary>
    Private Sub Default_Purcell()
        Dim i As Integer
        With Purcell
            ' Must come before the Corey loop at the end, which writes indices 0 and 1 of arrays
            ' that are Nothing until ReDim allocates them.
            .Initialize()

            .FirstLastFromIntrusion = False
            .Flag_Modif_Combo = False

            .Type_RawData = "cumulative volume"

            ' The angle is stored after multiplying by the converter's factor for degrees.
            ' Math.Cos in the CoefIFT formula takes radians, so that factor must yield radians for
            ' the coefficient to mean anything.
            .Theta_SI = GEN_Units.Factor_Unit("angle", "degree") * 140
            .Theta_F = "0.0"
            .Theta_U = "degree"

            .IFT_SI = GEN_Units.Factor_Unit("IFT", "dyn/cm") * 485
            .IFT_F = "0.0"
            .IFT_U = "dyn/cm"

            .TotalVolume_SI = 0
            .TotalVolume_F = "0.000"
            .TotalVolume_U = "cm3"

            .BulkDensity_SI = 0
            .BulkDensity_F = "0.000"
            .BulkDensity_U = "g/cm3"

            .SampleMass_SI = 0
            .SampleMass_F = "0.000"
            .SampleMass_U = "g"

            .Leverett_Theta_Pc_SI = 0
            .Leverett_Theta_Pc_F = "0.0"
            .Leverett_Theta_Pc_U = "degree"

            ' The Leverett IFT starts at 20 dyn/cm, converted with the same IFT factor as the 485
            ' dyn/cm default above. The Leverett angle and saturation start at 0.
            .Leverett_IFT_Pc_SI = GEN_Units.Factor_Unit("IFT", "dyn/cm") * 20
            .Leverett_IFT_Pc_F = "0.0"
            .Leverett_IFT_Pc_U = "dyn/cm"

            .Leverett_Sat_Pc_SI = 0
            .Leverett_Sat_Pc_F = "0.000"
            .Leverett_Sat_Pc_U = "frac."


            .Porosity_SI = 0
            .Porosity_F = "0.000"
            .Porosity_U = "frac."

            ' Permeability has only a unit name here. Each computed permeability result below
            ' keeps just an _SI value and an _F format, and is displayed in this shared unit.
            .PUR_Perm_Permeability_U = "mdarcy"

            .PUR_Perm_Porosity_SI = 0
            .PUR_Perm_Porosity_F = "0.000"
            .PUR_Perm_Porosity_U = "frac."

            .PUR_Perm_ff_Default = True

            .PUR_Perm_ff_SI = 0
            .PUR_Perm_ff_F = "0.0"

            .PUR_Perm_Tube_SI = 0
            .PUR_Perm_Tube_F = "0.000"

            .PUR_Perm_PcInterval_U = "bar"

            ' The interval's lower bound starts at 0.01 and the upper bound at 0, so the upper
            ' bound sits below the lower one until a maximum is supplied. Both values are in SI
            ' and displayed in bar.
            .PUR_Perm_PcIntervalMin_SI = 0.01
            .PUR_Perm_PcIntervalMin_F = "0.000"

            .PUR_Perm_PcIntervalMax_SI = 0
            .PUR_Perm_PcIntervalMax_F = "0.000"

            .PUR_Swanson_All_SI = 0
            .PUR_Swanson_All_F = "0.000"

            .PUR_Swanson_Carbonate_SI = 0
            .PUR_Swanson_Carbonate_F = "0.000"

            .PUR_Swanson_Sandstone_SI = 0
            .PUR_Swanson_Sandstone_F = "0.000"

            .PUR_Swanson_GasPerm_SI = 0
            .PUR_Swanson_GasPerm_F = "0.000"

            .PUR_Swanson_Sat_SI = 0
            .PUR_Swanson_Sat_F = "0.000"
            .PUR_Swanson_Sat_U = "frac."

            .PUR_Swanson_Sb_SI = 0
            .PUR_Swanson_Sb_F = "0.000"
            .PUR_Swanson_Sb_U = "%"

            .PUR_Swanson_Pc_SI = 0
            .PUR_Swanson_Pc_F = "0.000"
            .PUR_Swanson_Pc_U = "bar"

            .PUR_Swanson_Radius_SI = 0
            .PUR_Swanson_Radius_F = "0.000"
            .PUR_Swanson_Radius_U = "micron"

            .PUR_Perm_Purcell_SI = 0
            .PUR_Perm_Purcell_F = "0.000"

            .PUR_Perm_KT_SI = 0
            .PUR_Perm_KT_F = "0.000"

            .PUR_Thomeer_Perm_SI = 0
            .PUR_Thomeer_Perm_F = "0.000"

            ' Thomeer G, volume and Pd get only their display formats. Their SI values and the Pd
            ' and volume units are left as they were.
            .PUR_Thomeer_G_F = "0.000"
            .PUR_Thomeer_Vol_F = "0.000"
            .PUR_Thomeer_Pd_F = "0.000"

            ' The fractal fields have no _SI suffix and no unit, so they are stored and shown as
            ' plain numbers.
            .PUR_Fractal_D2 = 0
            .PUR_Fractal_D2_F = "0.000"

            .PUR_Fractal_a2 = 0
            .PUR_Fractal_a2_F = "0.000"

            .PUR_Fractal_D3 = 0
            .PUR_Fractal_D3_F = "0.000"

            .PUR_Fractal_a3 = 0
            .PUR_Fractal_a3_F = "0.000"

            .PUR_Perm_Kamath_Low_SI = 0
            .PUR_Perm_Kamath_Low_F = "0.000"

            .Leverett_Porosity_Pc_Res_SI = 0
            .Leverett_Porosity_Pc_Res_F = "0.000"
            .Leverett_Porosity_Pc_Res_U = "frac."

            .Leverett_Perm_Pc_Res_SI = 0
            .Leverett_Perm_Pc_Res_F = "0.000"
            .Leverett_Perm_Pc_Res_U = "mdarcy"

            .Leverett_Porosity_Pc_Hg_SI = 0
            .Leverett_Porosity_Pc_Hg_F = "0.000"
            .Leverett_Porosity_Pc_Hg_U = "frac."

            .Leverett_Perm_Pc_Hg_SI = 0
            .Leverett_Perm_Pc_Hg_F = "0.000"
            .Leverett_Perm_Pc_Hg_U = "mdarcy"

            '**********************************

            .CoefIFT = Math.Abs( _
                2 * _
                .IFT_SI * _
                Math.Cos(.Theta_SI))

            ' CoefIFT, computed just before this, equals |2 · IFT_SI · cos(Theta_SI)|. It must be
            ' computed after IFT_SI and Theta_SI are assigned. The absolute value keeps it
            ' positive for angles above 90 degrees, where the cosine is negative.
            .Deriv_n = 1

            .Display_CurveType = "Intrusion"
            .Leverett_Display_CurveType = "Intrusion"

            ' The reticule radius window runs from 1e-9 to 1e-3 in SI, six decades, and the
            ' reticule starts switched off.
            .Reticule_rMin = 0.000000001
            .Reticule_rMax = 0.001
            .Reticule = False

            .MeanRadius_Intrusion_SI = 0
            .MeanRadius_Extrusion_SI = 0
            .MeanRadius_2ndIntrusion_SI = 0

            .MeanRadius_F = "0.000"
            .MeanRadius_U = "micron"

            ' The radius limits are 1e-9 and 1e-4 in SI. The lower limit equals Reticule_rMin, and
            ' the upper limit is a tenth of Reticule_rMax.
            .MinRadius_SI = 0.000000001
            .MaxRadius_SI = 0.0001

            .MaxPoreVolume_SI = 0
            .MaxPoreVolume_F = "0.000"
            .PoreVolume_U = "cm3"
            .MinPoreVolume_SI = 0
            .MinPoreVolume_F = "0.000"


            ' Only the intrusion curve is selected. This is consistent with Display_CurveType
            ' "Intrusion" and with Report_Intrusion being the only report enabled at the end.
            .CurveType_Intrusion = True
            .CurveType_Extrusion = False
            .CurveType_2ndIntrusion = False

            .FirstPoint_Intrusion = 0
            .LastPoint_Intrusion = 0
            .FirstPoint_Extrusion = 0
            .LastPoint_Extrusion = 0
            .FirstPoint_2ndIntrusion = 0
            .LastPoint_2ndIntrusion = 0

            .FirstPoint_Intrusion_F = "0.000"
            .LastPoint_Intrusion_F = "0.000"
            .FirstPoint_Extrusion_F = "0.000"
            .LastPoint_Extrusion_F = "0.000"
            .LastPoint_2ndIntrusion_F = "0.000"
            .FirstPoint_2ndIntrusion_F = "0.000"


            ' Fonction_Name is reallocated to GEN_IndexMax + 1 slots, and slot 0 is never named.
            ' Because the assignments below go up to index 32, GEN_IndexMax must be at least 32.
            ' Slots above 32 stay Nothing. Default_InfoProperties copies these names by index, so
            ' each index must match the same curve in VAR_InfoGraph_XY and in the caption tables.
            .Fonction_Nb = GEN_IndexMax
            ReDim .Fonction_Name(GEN_IndexMax)

            .Fonction_Name(1) = "V(LogP)experimental"
            .Fonction_Name(2) = "V(P)experimental"
            .Fonction_Name(3) = "permeability from Pc"
            .Fonction_Name(4) = "dS/dP extrusion"
            .Fonction_Name(5) = "dS/dLogP extrusion"
            .Fonction_Name(6) = "psd extrusion"
            .Fonction_Name(7) = "dS/dP 2nd intrusion"
            .Fonction_Name(8) = "dS/dP intrusion"
            .Fonction_Name(9) = "dS/dLogP intrusion"
            .Fonction_Name(10) = "psd intrusion"
            .Fonction_Name(11) = "P(V)experimental"
            .Fonction_Name(12) = "dS/dLogP 2nd intrusion"
            .Fonction_Name(13) = "psd 2nd intrusion"
            .Fonction_Name(14) = "S(LogP)intrusion"
            .Fonction_Name(15) = "S(LogP)extrusion"
            .Fonction_Name(16) = "S(LogP)2nd intrusion"
            ' Slots 17 and 18 share a name, as do 19/20 and 21/22. Only the captions tell each
            ' pair apart, by reference-fluid versus non-reference-fluid saturation.
            .Fonction_Name(17) = "capillary pressure"
            .Fonction_Name(18) = "capillary pressure"
            .Fonction_Name(19) = "h(sat)"
            .Fonction_Name(20) = "h(sat)"
            .Fonction_Name(21) = "sat(h)"
            .Fonction_Name(22) = "sat(h)"
            .Fonction_Name(23) = "Pc(sat) Swanson"
            .Fonction_Name(24) = "Log(Pc)-Log(sat) Thomeer"
            .Fonction_Name(25) = "Pc(sat) Thomeer"
            .Fonction_Name(26) = "Fractional Flow for Water cut"
            .Fonction_Name(27) = "Water Cut in transition zone"
            .Fonction_Name(28) = "Kr for water cut"
            ' Slots 29 and 30 are both named "Leverett function"; their captions later split them
            ' by fluid.
            For i = 29 To 30
                .Fonction_Name(i) = "Leverett function"
            Next i
            i = 31 : .Fonction_Name(i) = "watercut vs h"
            i = 32 : .Fonction_Name(i) = "h vs watercut"


            ' Corey slot 0 gets end point 0 and slot 1 gets end point 1. In the loop, both slots
            ' start with Kmax 1 and Alpha 2, each shown with two decimals.
            .Corey_EndPts_SI(0) = 0
            .Corey_EndPts_SI(1) = 1
            For i = 0 To 1
                .Corey_Kmax(i) = 1
                .Corey_Kmax_F(i) = "0.00"

                .Corey_Alpha(i) = 2
                .Corey_Alpha_F(i) = "0.00"
            Next i

            ' Only the intrusion report is enabled by default.
            .Report_Pc_Res = False
            .Report_Intrusion = True
            .Report_Perm = False
            .Report_Extrusion = False

        End With
    End Sub

    ''' <summary>
    ''' For every curve index this routine sets axis unit types and unit names, then the titles and
    ''' captions, and finally the numeric factors. The factors are computed last so they always
    ''' match the unit names assigned first.
    ''' </summary>
    Private Sub Default_InfoGraph()

        Dim i As Integer

        ' initialisation du type d'unites
        '------------------------------------
        With VAR_InfoGraph_XY(1)
            ' Index 1 uses the type "log(pressure)" with unit "bar", so its conversion is looked
            ' up under that type rather than under "pressure".
            .UnitX_type = "log(pressure)"
            .UnitY_type = "volume"
            .UnitX = "bar"
            .UnitY = "cm3"

        End With
        With VAR_InfoGraph_XY(2)
            .UnitX_type = "pressure"
            .UnitY_type = "volume"
            .UnitX = "bar"
            .UnitY = "cm3"
        End With
        With VAR_InfoGraph_XY(3)
            .UnitX_type = "saturation"
            .UnitY_type = "pressure"
            .UnitX = "frac."
            .UnitY = "bar"
        End With
        '*******************************
        With VAR_InfoGraph_XY(4)
            .UnitX_type = "length"
            .UnitY_type = "inverse_pressure"
            .UnitX = "micron"
            .UnitY = "1/bar"
        End With
        With VAR_InfoGraph_XY(5)
            .UnitX_type = "length"
            .UnitY_type = "none"
            .UnitX = "micron"
            .UnitY = ""
        End With
        With VAR_InfoGraph_XY(6)
            .UnitX_type = "length"
            .UnitX = "micron"
            .UnitY_type = "inverse_length"
            .UnitY = "1/micron"
        End With
        With VAR_InfoGraph_XY(7)
            .UnitX_type = "length"
            .UnitY_type = "inverse_pressure"
            .UnitX = "micron"
            .UnitY = "1/bar"
        End With

        With VAR_InfoGraph_XY(8)
            .UnitX_type = "length"
            .UnitY_type = "inverse_pressure"
            .UnitX = "micron"
            .UnitY = "1/bar"
        End With
        With VAR_InfoGraph_XY(9)
            .UnitX_type = "length"
            .UnitY_type = "none"
            .UnitX = "micron"
            .UnitY = ""
        End With
        With VAR_InfoGraph_XY(10)
            .UnitX_type = "length"
            .UnitX = "micron"
            .UnitY_type = "inverse_length"
            .UnitY = "1/micron"
        End With
        With VAR_InfoGraph_XY(11)
            .UnitX_type = "volume"
            .UnitY_type = "pressure"
            .UnitX = "cm3"
            .UnitY = "bar"
        End With
        With VAR_InfoGraph_XY(12)
            .UnitX_type = "length"
            .UnitY_type = "none"
            .UnitX = "micron"
            .UnitY = ""
        End With
        With VAR_InfoGraph_XY(13)
            .UnitX_type = "length"
            .UnitX = "micron"
            .UnitY_type = "inverse_length"
            .UnitY = "1/micron"
        End With
        '*******************************
        With VAR_InfoGraph_XY(14)
            .UnitX_type = "log(pressure)"
            .UnitY_type = "saturation"
            .UnitX = "bar"
            .UnitY = "frac."
        End With
        With VAR_InfoGraph_XY(15)
            .UnitX_type = "log(pressure)"
            .UnitY_type = "saturation"
            .UnitX = "bar"
            .UnitY = "frac."
        End With
        With VAR_InfoGraph_XY(16)
            .UnitX_type = "log(pressure)"
            .UnitY_type = "saturation"
            .UnitX = "bar"
            .UnitY = "frac."
        End With
        '****************************
        With VAR_InfoGraph_XY(17)
            .UnitX_type = "saturation"
            .UnitY_type = "pressure"
            .UnitX = "frac."
            .UnitY = "bar"
        End With
        With VAR_InfoGraph_XY(18)
            .UnitX_type = "saturation"
            .UnitY_type = "pressure"
            .UnitX = "frac."
            .UnitY = "bar"
        End With
        With VAR_InfoGraph_XY(19)
            .UnitX_type = "saturation"
            .UnitY_type = "length"
            .UnitX = "frac."
            .UnitY = "m"
        End With
        With VAR_InfoGraph_XY(20)
            .UnitX_type = "saturation"
            .UnitY_type = "length"
            .UnitX = "frac."
            .UnitY = "m"
        End With
        With VAR_InfoGraph_XY(21)
            .UnitX_type = "length"
            .UnitX = "m"
            .UnitY_type = "saturation"
            .UnitY = "frac."
        End With
        'sat(height)
        With VAR_InfoGraph_XY(22)
            .Title = "sat(height)"
            .CaptionX = "height "
            .UnitX_type = "length"
            .UnitX = "m"
            .UnitY_type = "saturation"
            .UnitY = "frac."
        End With
        With VAR_InfoGraph_XY(23)
            .UnitX_type = "saturation"
            .UnitY_type = "pressure"
            .UnitX = "frac."
            .UnitY = "bar"
        End With
        With VAR_InfoGraph_XY(24)
            .UnitX_type = "none"
            .UnitY_type = "none"
            .UnitX = ""
            .UnitY = ""
        End With
        With VAR_InfoGraph_XY(25)
            .UnitX_type = "saturation"
            .UnitY_type = "pressure"
            .UnitX = "frac."
            .UnitY = "bar"
        End With
        With VAR_InfoGraph_XY(26)
            .UnitX_type = "saturation"
            .UnitY_type = "saturation"
            .UnitX = "frac."
            .UnitY = "frac"
        End With
        With VAR_InfoGraph_XY(27)
            .UnitX_type = "saturation"
            .UnitY_type = "length"
            .UnitX = "frac."
            .UnitY = "m"
        End With
        With VAR_InfoGraph_XY(28)
            .UnitX_type = "saturation"
            .UnitY_type = "none"
            .UnitX = "frac."
            .UnitY = ""
        End With
        With VAR_InfoGraph_XY(29)
            .UnitX_type = "log saturation"
            .UnitY_type = "log pressure"
            .UnitX = "frac."
            .UnitY = "bar"
        End With
        ' Indices 29 and 30 are both set here to saturation against a unitless axis. For index 29
        ' this replaces the log settings written just before.
        For i = 29 To 30
            With VAR_InfoGraph_XY(i)
                .UnitX_type = "saturation"
                .UnitY_type = "none"
                .UnitX = "frac."
                .UnitY = ""
            End With
        Next i
        i = 31
        With VAR_InfoGraph_XY(i)
            .UnitX_type = "length"
            .UnitY_type = "none"
            .UnitX = "m"
            .UnitY = ""
        End With
        i = 32
        With VAR_InfoGraph_XY(i)
            .UnitX_type = "none"
            .UnitY_type = "length"
            .UnitX = ""
            .UnitY = "m"
        End With
        '************************
        i = 33
        ' Indices 33 and 34 get units here, but they have no entry in Fonction_Name or in the
        ' Select at the end of Default_DisplayGraph. They therefore receive no property name and
        ' keep the display template's settings.
        With VAR_InfoGraph_XY(i)
            .UnitX_type = "none"
            .UnitY_type = "length"
            .UnitX = ""
            .UnitY = "m"
        End With
        i = 34
        With VAR_InfoGraph_XY(i)
            .Title = "Fractal"
            .UnitX_type = "none"
            .UnitY_type = "length"
            .UnitX = ""
            .UnitY = "m"
        End With

        ' Captions are applied before the factor loop. PUR_Fonction_GraphCaptions writes into both
        ' VAR_InfoGraph_XY and VAR_InfoGraph_EditPoints, but the EditPoints entries are then
        ' replaced by clones of the XY entries in the loop that follows.
        PUR_Fonction_GraphCaptions()

        ' Every index is flagged GraphDefault and gets its X and Y factors and shifts from its own
        ' type and unit name; each shift is requested with 0 as the third argument.
        For i = 1 To GEN_Definitions.GEN_IndexMax Step 1
            With VAR_InfoGraph_XY(i)
                .GraphDefault = True
                .UnitXFactor = GEN_Units.Factor_Unit(.UnitX_type, .UnitX)
                .UnitYFactor = GEN_Units.Factor_Unit(.UnitY_type, .UnitY)
                .UnitXshift = GEN_Units.Shift_Unit(.UnitX_type, .UnitX, 0)
                .UnitYshift = GEN_Units.Shift_Unit(.UnitY_type, .UnitY, 0)
            End With
            ' Each edit-points entry starts as a copy of its XY entry, taken after the factors are
            ' set. Both therefore share units, factors and captions until one of them is edited.
            VAR_InfoGraph_EditPoints(i) = VAR_InfoGraph_XY(i).Clone()
        Next
    End Sub

    ''' <summary>
    ''' Builds default titles and axis captions per curve index in local arrays. Each text is
    ''' applied only where the matching Modif flag is False, so text a user has edited survives a
    ''' rerun. Fluid names are read from GEN_Defaut at call time, so calling this again after a
    ''' fluid is renamed refreshes the captions of indices 17 to 22, 29 and 30.
    ''' </summary>
    Sub PUR_Fonction_GraphCaptions()

        Dim i As Integer
        Dim RefFluidName As String
        Dim NonRefFluidName As String
        ' The local arrays hold GEN_IndexMax + 1 entries. Any index not given text below stays
        ' Nothing, and that Nothing is what gets assigned to an unmodified graph at that index.
        Dim Title_XY(GEN_IndexMax) As String
        Dim CaptionX_XY(GEN_IndexMax) As String
        Dim CaptionY_XY(GEN_IndexMax) As String

        ' Each name is read once into a local, so every caption built below uses the same snapshot
        ' of the two names.
        RefFluidName = GEN_Defaut.RefFluid.Name
        NonRefFluidName = GEN_Defaut.NonRefFluid.Name

        Title_XY(1) = "experimental curve"
        CaptionX_XY(1) = "log(Pressure) " & "P" & " in "
        CaptionY_XY(1) = " Hg volume "

        Title_XY(2) = "experimental curve"
        CaptionX_XY(2) = "Pressure "
        CaptionY_XY(2) = " Hg volume "

        '******************************************************************
        Title_XY(3) = "Swanson permeability "
        CaptionX_XY(3) = "ref saturation (1-S_Hg) "
        CaptionY_XY(3) = " Pressure "

        Title_XY(4) = "mercury extrusion"
        CaptionX_XY(4) = "radius"
        CaptionY_XY(4) = "dS/dP in 1/"

        Title_XY(5) = "mercury extrusion"
        CaptionX_XY(5) = "radius"
        CaptionY_XY(5) = "dS/dLogP "

        Title_XY(6) = "mercury extrusion"
        CaptionX_XY(6) = "radius"
        CaptionY_XY(6) = "pore size distribution - in 1/"

        Title_XY(7) = "mercury 2nd intrusion"
        CaptionX_XY(7) = "radius"
        CaptionY_XY(7) = "dS/dP in 1/"

        Title_XY(8) = "mercury intrusion"
        CaptionX_XY(8) = "radius"
        CaptionY_XY(8) = "dS/dP in 1/"

        Title_XY(9) = "mercury intrusion"
        CaptionX_XY(9) = "radius"
        CaptionY_XY(9) = "dS/dLogP "

        Title_XY(10) = "mercury intrusion"
        CaptionX_XY(10) = "radius"
        CaptionY_XY(10) = "pore size distribution - in 1/"

        Title_XY(11) = "experimental curve"
        CaptionX_XY(11) = "volume "
        CaptionY_XY(11) = "Pressure"

        Title_XY(12) = "mercury 2nd intrusion"
        CaptionX_XY(12) = "radius"
        CaptionY_XY(12) = "dS/dLogP "

        Title_XY(13) = "mercury 2nd intrusion"
        CaptionX_XY(13) = "radius"
        CaptionY_XY(13) = "pore size distribution - in 1/"
        '******************************************************************
        Title_XY(14) = "Sat(logP) intrusion"
        CaptionX_XY(14) = "log(Pressure) "
        CaptionY_XY(14) = "Hg saturation "

        Title_XY(15) = "Sat(logP) extrusion"
        CaptionX_XY(15) = "log(Pressure) "
        CaptionY_XY(15) = "Hg saturation "

        Title_XY(16) = "Sat(logP) 2nd intrusion"
        CaptionX_XY(16) = "log(Pressure) "
        CaptionY_XY(16) = "Hg saturation "
        '*******************************************************************

        Title_XY(17) = "capillary pressure"
        CaptionX_XY(17) = RefFluidName & " saturation"
        CaptionY_XY(17) = "capillary pressure"

        Title_XY(18) = "capillary pressure"
        CaptionX_XY(18) = NonRefFluidName & " saturation"
        CaptionY_XY(18) = "capillary pressure"

        Title_XY(19) = "height (transition zone)"
        CaptionX_XY(19) = RefFluidName & " saturation"
        CaptionY_XY(19) = "height"

        Title_XY(20) = "height (transition zone)"
        CaptionX_XY(20) = NonRefFluidName & " saturation"
        CaptionY_XY(20) = "height"

        Title_XY(21) = "saturation (transition zone)"
        CaptionX_XY(21) = "height "
        CaptionY_XY(21) = RefFluidName & " saturation"

        Title_XY(22) = "saturation (transition zone)"
        CaptionX_XY(22) = "height "
        CaptionY_XY(22) = NonRefFluidName & " saturation"

        '******************************************************************
        Title_XY(23) = "Swanson permeability "
        CaptionX_XY(23) = "Hg saturation "
        CaptionY_XY(23) = " Capillary Pressure "

        Title_XY(24) = "Thomeer permeability "
        CaptionX_XY(24) = "- log(Hg saturation) "
        CaptionY_XY(24) = "log(Pc in Bar)"

        Title_XY(25) = "Thomeer permeability "
        CaptionX_XY(25) = "vacuum saturation "
        CaptionY_XY(25) = " Capillary Pressure "

        Title_XY(26) = "fractional flow for watercut "
        CaptionX_XY(26) = "fractional flow "
        CaptionY_XY(26) = " Capillary Pressure "

        Title_XY(27) = "watercut "
        CaptionX_XY(27) = "watercut "
        CaptionY_XY(27) = " Height above FWL "

        Title_XY(28) = "Kr for watercut "
        CaptionX_XY(28) = "Water saturation "
        CaptionY_XY(28) = " relative permeability "

        ' The loop gives 29 and 30 the same title and Y caption; their X captions then differ only
        ' by fluid name.
        For i = 29 To 30 Step 1
            Title_XY(i) = "Leverett function"
            CaptionY_XY(i) = "Leverett function"
        Next
        CaptionX_XY(29) = RefFluidName & " saturation"
        CaptionX_XY(30) = NonRefFluidName & " saturation"
        i = 31 : Title_XY(i) = "watercut " : CaptionY_XY(i) = "watercut " : CaptionX_XY(i) = "height"

        i = 32 : Title_XY(i) = "h vs watercut " : CaptionY_XY(i) = "height" : CaptionX_XY(i) = "watercut "

        ' XY graphs and EditPoints graphs have separate Modif flags. Editing a title on one graph
        ' does not protect the same index on the other.
        For i = 1 To GEN_Definitions.GEN_IndexMax Step 1
            With VAR_InfoGraph_XY(i)
                If Not .Title_Modif_XY Then
                    .Title = Title_XY(i)
                End If
                If Not .CaptionX_Modif_XY Then
                    .CaptionX = CaptionX_XY(i)
                End If
                If Not .CaptionY_Modif_XY Then
                    .CaptionY = CaptionY_XY(i)
                End If
            End With
        Next
        For i = 1 To GEN_Definitions.GEN_IndexMax Step 1
            With VAR_InfoGraph_EditPoints(i)
                If Not .Title_Modif_EditPoints Then
                    .Title = Title_XY(i)
                End If
                If Not .CaptionX_Modif_EditPoints Then
                    .CaptionX = CaptionX_XY(i)
                End If
                If Not .CaptionY_Modif_EditPoints Then
                    .CaptionY = CaptionY_XY(i)
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' Must run after Default_InfoGraph. Each data set copies the axis types, unit names, factors
    ''' and shifts of the graph info at the same index. Only VAR_DataPoints is Initialized;
    ''' VAR_DataPoints_Added just has its unit fields overwritten and keeps everything else.
    ''' </summary>
    Private Sub Default_DataPoints()
        Dim i As Integer
        For i = 1 To GEN_IndexMax Step 1
            With VAR_DataPoints(i)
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
            With VAR_DataPoints_Added(i)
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
    ''' Every curve starts as a clone of the GEN_DisplayGraph_Sauvegarde_XY template, with the
    ''' reticule on and the graph hidden; the blocks that follow then override chosen indices. Each
    ''' later block overwrites earlier ones for shared indices, and the final Select runs last, so
    ''' its settings win.
    ''' </summary>
    Private Sub Default_DisplayGraph()
        Dim i As Integer
        For i = 1 To GEN_Definitions.GEN_IndexMax Step 1
            VAR_DisplayGraph_XY(i).Initialize()
            VAR_DisplayGraph_XY(i) = GEN_DisplayGraph_Sauvegarde_XY.Clone()
            VAR_DisplayGraph_XY(i).Reticule = True
            VAR_DisplayGraph_XY(i).Visible = False
        Next
        ' Index 3 uses a fixed linear X range from 0 to 1 and an automatic Y range. Its Y bounds
        ' are still stored: Min is 10000 and Max is 10000 × 10000 = 1e8 in SI, which apply only if
        ' AutoY is turned off.
        i = 3
        With VAR_DisplayGraph_XY(i)

            .Reticule = False

            .Editpoints_Ref = False

            .EditPoints_Renamed = False

            .Editpoints_NonRef = True
            ' The analytical curve uses 1000 points spaced on a log scale, while the axes
            ' themselves stay linear.
            .Analytical_NbPoints = 1000

            .Analytical_LogScale = True

            .AutoX = False

            .LogScaleX = False

            .AutoY = True

            .LogScaleY = False

            .MinX_SI = 0.0

            .MaxX_SI = 1.0

            .MinY_SI = 10000
            .MaxY_SI = 10000 * .MinY_SI
            .XFormat = "0.0"
            .YFormat = "0.0"

        End With
        ' Indices 23 and 24 get identical log-log settings. X is fixed from 0.01 to 1 and Y is
        ' fixed from 1e4 to 1e8. Each has 1000 analytical points on a log scale, and simulation is
        ' enabled only on the reference side, with Simulation_CodeLP 2.
        i = 23
        With VAR_DisplayGraph_XY(i)

            .Reticule = False

            .Editpoints_Ref = False

            .EditPoints_Renamed = False

            .Editpoints_NonRef = True
            .Analytical_NbPoints = 1000

            .Analytical_LogScale = True

            .AutoX = False

            .LogScaleX = True

            .AutoY = False

            .LogScaleY = True

            .MinX_SI = 0.01

            .MaxX_SI = 1.0

            .MinY_SI = 10000
            .MaxY_SI = 10000 * .MinY_SI
            .XFormat = "0.000"
            .YFormat = "0.0"

            .Simulation = False

            .Simulation_NonRef = False

            .Simulation_Ref = True

            .Simulation_CodeLP = 2

        End With
        i = 24
        With VAR_DisplayGraph_XY(i)

            .Reticule = False

            .Editpoints_Ref = False

            .EditPoints_Renamed = False

            .Editpoints_NonRef = True
            .Analytical_NbPoints = 1000

            .Analytical_LogScale = True

            .AutoX = False

            .LogScaleX = True

            .AutoY = False

            .LogScaleY = True

            .MinX_SI = 0.01

            .MaxX_SI = 1.0

            .MinY_SI = 10000
            .MaxY_SI = 10000 * .MinY_SI
            .XFormat = "0.000"
            .YFormat = "0.0"

            .Simulation = False

            .Simulation_NonRef = False

            .Simulation_Ref = True

            .Simulation_CodeLP = 2

        End With

        ' Indices 4 to 10, and 12 to 13 in the next loop, are the curves plotted against radius.
        ' Each gets a log X axis from 1e-8 to 1e-4 in SI, four decades, and a linear Y axis, with
        ' the knot, edit-point and simulation frames hidden. Index 11 is skipped here and handled
        ' in the final Select.
        For i = 4 To 10 Step 1

            With VAR_DisplayGraph_XY(i)
                .Analytical_NbPoints = 1000

                .Analytical_LogScale = True

                .AutoX = False

                .LogScaleX = True

                .LogScaleY = False

                .MinX_SI = 0.00000001

                .MaxX_SI = 0.0001

                .XFormat = "0.000"
                .YFormat = "0.0"

                .CheckKnots_Visible = False
                .FrameEditPoints_Visible = False
                .FrameSimulation_Visible = False

                .FrameAnalytical_Caption = "analytical"

            End With
        Next

        For i = 12 To 13

            With VAR_DisplayGraph_XY(i)

                .Analytical_NbPoints = 1000

                .Analytical_LogScale = True

                .AutoX = False

                .LogScaleX = True

                .LogScaleY = False

                .MinX_SI = 0.00000001

                .MaxX_SI = 0.0001
                .XFormat = "0.000"
                .YFormat = "0.0"
                .CheckKnots_Visible = False
                .FrameEditPoints_Visible = False
                .FrameSimulation_Visible = False
                .FrameAnalytical_Caption = "analytical"

            End With

        Next

        ' For the three spline curves, the XY display hides knots and the simulation frame. Their
        ' edit-points display is replaced by a clone of its own template, not the XY template.
        ' Both displays drop the Y unit from the caption.
        For i = 14 To 16 Step 1

            VAR_DisplayGraph_XY(i).YunitInCaption = False
            With VAR_DisplayGraph_XY(i)
                .CheckKnots_Visible = False

                .FrameSimulation_Visible = False

            End With

            VAR_DisplayGraph_EditPoints(i) = GEN_DisplayGraph_Sauvegarde_EditPoints.Clone()

            VAR_DisplayGraph_EditPoints(i).Reticule = True

            VAR_DisplayGraph_EditPoints(i).YunitInCaption = False

        Next

        ' Runs after every block above, so it overrides them for these indices, and only indices 1
        ' to 32 are visited. Cases 17 to 22 and 29 to 32 keep the analytical frame as the template
        ' left it but caption it "analytical". Cases 1, 2 and 11 hide the analytical frame.
        For i = 1 To 32 Step 1
            With VAR_DisplayGraph_XY(i)
                Select Case i
                    Case 17 To 22, 29 To 32
                        .Reticule = False

                        .CheckKnots_Visible = False

                        .FrameEditPoints_Visible = False
                        .FrameSimulation_Visible = False
                        .FrameAnalytical_Caption = "analytical"
                    Case 1, 2, 11
                        .Reticule = False

                        .CheckKnots_Visible = False

                        .FrameAnalytical_Visible = False
                        .FrameSimulation_Visible = False
                End Select
            End With
        Next

    End Sub

    ''' <summary>
    ''' Needs Purcell.Fonction_Name allocated by Default_Purcell. After PUR_CleanUp alone the array
    ''' is Nothing and indexing it throws. Slots with no name copy Nothing into the property.
    ''' </summary>
    Private Sub Default_InfoProperties()
        Dim i As Integer
        For i = 1 To GEN_IndexMax Step 1
            VAR_InfoProperties(i).Name = Purcell.Fonction_Name(i)
        Next
        ' Marks as spline-fitted the same three indices that Default_SplinesFit configures.
        For i = 14 To 16
            VAR_InfoProperties(i).Analytical_Type = "splines"
        Next i
    End Sub

    ''' <summary>
    ''' Copies the intrusion mean radius and the double-porosity flag from Purcell into
    ''' GEN_DataRecord exactly as they stand at call time. Default_Purcell sets the radius to 0 and
    ''' never sets DoublePorosity.
    ''' </summary>
    Sub PUR_CalculDataBase()

        With GEN_DataRecord
            .MeanRadius_Intrusion_SI = Purcell.MeanRadius_Intrusion_SI
            .DoublePorosity = Purcell.DoublePorosity
        End With
    End Sub


    ''' <summary>
    ''' Both fluids start with zero viscosity, density and compressibility, the same units and
    ''' three-decimal formats, and the names "ref" and "nonref".
    ''' </summary>
    Private Sub Default_SampleFluids()
        With RefFluid
            .Name = "ref"
            .Viscosity_SI = 0
            .Density_SI = 0
            .Compressibility_SI = 0
            .Viscosity_U = "cP"
            .Density_U = "g/cm3"
            .Compressibility_U = "1/bar"
            .Viscosity_F = "0.000"
            .Density_F = "0.000"
            .Compressibility_F = "0.000"
        End With
        With NonRefFluid
            .Name = "nonref"
            .Viscosity_SI = 0
            .Density_SI = 0
            .Compressibility_SI = 0
            .Viscosity_U = "cP"
            .Density_U = "g/cm3"
            .Compressibility_U = "1/bar"
            .Viscosity_F = "0.000"
            .Density_F = "0.000"
            .Compressibility_F = "0.000"
        End With
    End Sub

    ''' <summary>
    ''' Resets Purcell to a fresh record. PurcellLocal starts with every field at its type default,
    ''' Initialize allocates only the five Corey arrays, and Clone copies that into Purcell.
    ''' Everything Default_Purcell set, Fonction_Name included, is lost until ValeursParDefault_PUR
    ''' runs again.
    ''' </summary>
    Sub PUR_CleanUp()
        Dim PurcellLocal As Purcell_Def
        With PurcellLocal
            .Initialize()
        End With
        Purcell = PurcellLocal.Clone()
    End Sub

    ''' <summary>
    ''' Value-type record of one sample's settings and results. Most quantities come as a triplet:
    ''' _SI holds the value after unit conversion, _F a numeric display format, and _U the display
    ''' unit name. Being a structure, it is copied on assignment, and its array fields need
    ''' Initialize before use.
    ''' </summary>
    Public Structure Purcell_Def
        Implements System.ICloneable

        Public Flag_Modif_Combo As Boolean


        Public Type_RawData As String

        Public Theta_SI As Double
        Public Theta_F As String
        Public Theta_U As String

        Public IFT_SI As Double
        Public IFT_F As String
        Public IFT_U As String

        Public TotalVolume_SI As Double
        Public TotalVolume_F As String
        Public TotalVolume_U As String

        Public BulkDensity_SI As Double
        Public BulkDensity_F As String
        Public BulkDensity_U As String

        Public SampleMass_SI As Double
        Public SampleMass_F As String
        Public SampleMass_U As String

        Public Porosity_SI As Double
        Public Porosity_F As String
        Public Porosity_U As String

        ''' <summary>
        ''' CoefIFT is derived from IFT_SI and Theta_SI when Default_Purcell runs. If either of
        ''' those changes, CoefIFT no longer matches until it is computed again.
        ''' </summary>
        Public CoefIFT As Double
        Public Mass As Double
        Public HgDensity As Double

        Public MeanRadius_Intrusion_SI As Double
        Public MeanRadius_Extrusion_SI As Double
        Public MeanRadius_2ndIntrusion_SI As Double

        Public MeanRadius_F As String 'format
        Public MeanRadius_U As String 'unit radius

        ''' <summary>
        ''' Not assigned by any default routine here; PUR_CalculDataBase reads it.
        ''' </summary>
        Public DoublePorosity As Boolean

        Public Withdrawal As Boolean

        Public NbPoints_Total As Integer ' total number of datapoints
        Public NbPoints_Injection As Integer ' number of datapoints : up to saturation plateau
        Public Fonction_Nb As Integer
        Public Fonction_Name() As String


        ''' <summary>
        ''' Declared Short; Default_Purcell sets it to 1.
        ''' </summary>
        Public Deriv_n As Short ' (derivative 1,2,3,...)

        Public MinRadius_SI As Double 'toward zero
        Public MaxRadius_SI As Double 'toward infinite
        Public Reticule_rMin As Double
        Public Reticule_rMax As Double
        Public Reticule As Boolean

        Public PoreVolume_U As String ' String for Volume unit

        Public MaxPoreVolume_SI As Double
        Public MaxPoreVolume_F As String

        Public MinPoreVolume_SI As Double
        Public MinPoreVolume_F As String

        Public Display_CurveType As String ' Possible values are : 'Intrusion', 'Extrusion", "2ndIntrusion"

        Public CurveType_Intrusion As Boolean
        Public CurveType_Extrusion As Boolean
        Public CurveType_2ndIntrusion As Boolean

        Public FirstLastFromIntrusion As Boolean

        Public FirstPoint_Intrusion As Integer  ' index of First Point of intrusion region
        Public LastPoint_Intrusion As Integer  ' index of last point of raw experimental data
        Public FirstPoint_Extrusion As Integer
        Public LastPoint_Extrusion As Integer
        Public FirstPoint_2ndIntrusion As Integer
        Public LastPoint_2ndIntrusion As Integer


        Public FirstPoint_Intrusion_F As String 'format
        Public LastPoint_Intrusion_F As String 'format
        Public FirstPoint_Extrusion_F As String 'format
        Public LastPoint_Extrusion_F As String 'format
        Public FirstPoint_2ndIntrusion_F As String 'format
        Public LastPoint_2ndIntrusion_F As String 'format

        Public Leverett_Display_CurveType As String ' Possible values are : 'Intrusion', 'Extrusion", "2ndIntrusion"

        '**********************************

        Public Leverett_IFT_Pc_SI As Double
        Public Leverett_IFT_Pc_F As String
        Public Leverett_IFT_Pc_U As String

        Public Leverett_Theta_Pc_SI As Double
        Public Leverett_Theta_Pc_F As String
        Public Leverett_Theta_Pc_U As String

        Public Leverett_Sat_Pc_SI As Double
        Public Leverett_Sat_Pc_F As String
        Public Leverett_Sat_Pc_U As String

        Public Leverett_Perm_Pc_Res_SI As Double
        Public Leverett_Perm_Pc_Res_F As String
        Public Leverett_Perm_Pc_Res_U As String

        Public Leverett_Perm_Pc_Hg_SI As Double
        Public Leverett_Perm_Pc_Hg_F As String
        Public Leverett_Perm_Pc_Hg_U As String

        Public Leverett_Porosity_Pc_Res_SI As Double
        Public Leverett_Porosity_Pc_Res_F As String
        Public Leverett_Porosity_Pc_Res_U As String

        Public Leverett_Porosity_Pc_Hg_SI As Double
        Public Leverett_Porosity_Pc_Hg_F As String
        Public Leverett_Porosity_Pc_Hg_U As String
        '******************************************************************
        Public PUR_Perm_Permeability_U As String

        Public PUR_Perm_Porosity_SI As Double
        Public PUR_Perm_Porosity_F As String
        Public PUR_Perm_Porosity_U As String

        Public PUR_Perm_ff_Default As Boolean
        Public PUR_Perm_ff_SI As Double
        Public PUR_Perm_ff_F As String
        Public PUR_Perm_Tube_SI As Double
        Public PUR_Perm_Tube_F As String

        Public PUR_Perm_PcInterval_U As String

        Public PUR_Perm_PcIntervalMin_SI As Double
        Public PUR_Perm_PcIntervalMin_F As String
        Public PUR_Perm_PcIntervalMax_SI As Double
        Public PUR_Perm_PcIntervalMax_F As String


        Public PUR_Swanson_All_SI As Double
        Public PUR_Swanson_All_F As String
        Public PUR_Swanson_Carbonate_SI As Double
        Public PUR_Swanson_Carbonate_F As String
        Public PUR_Swanson_Sandstone_SI As Double
        Public PUR_Swanson_Sandstone_F As String
        Public PUR_Swanson_GasPerm_SI As Double
        Public PUR_Swanson_GasPerm_F As String

        Public PUR_Swanson_Sat_SI As Double
        Public PUR_Swanson_Sat_F As String
        Public PUR_Swanson_Sat_U As String
        Public PUR_Swanson_Sb_SI As Double
        Public PUR_Swanson_Sb_F As String
        Public PUR_Swanson_Sb_U As String


        Public PUR_Swanson_Pc_SI As Double
        Public PUR_Swanson_Pc_F As String
        Public PUR_Swanson_Pc_U As String

        Public PUR_Swanson_Radius_SI As Double
        Public PUR_Swanson_Radius_F As String
        Public PUR_Swanson_Radius_U As String

        Public PUR_Perm_KT_SI As Double
        Public PUR_Perm_KT_F As String

        Public PUR_Perm_Purcell_SI As Double
        Public PUR_Perm_Purcell_F As String

        Public PUR_Thomeer_Perm_SI As Double
        Public PUR_Thomeer_Perm_F As String

        Public PUR_Thomeer_G As Double
        Public PUR_Thomeer_G_F As String

        Public PUR_Thomeer_Pd_SI As Double
        Public PUR_Thomeer_Pd_F As String
        Public PUR_Thomeer_Pd_U As String

        Public PUR_Thomeer_Vol_SI As Double
        Public PUR_Thomeer_Vol_F As String
        Public PUR_Thomeer_Vol_U As String

        Public PUR_Fractal_D2 As Double
        Public PUR_Fractal_D2_F As String
        Public PUR_Fractal_D3 As Double
        Public PUR_Fractal_D3_F As String

        Public PUR_Fractal_a2 As Double
        Public PUR_Fractal_a2_F As String
        Public PUR_Fractal_a3 As Double
        Public PUR_Fractal_a3_F As String

        Public PUR_Perm_Kamath_Low_SI As Double
        Public PUR_Perm_Kamath_Low_F As String
        Public PUR_Perm_Kamath_High_SI As Double
        Public PUR_Perm_Kamath_High_F As String

        Public Report_Intrusion As Boolean
        Public Report_Pc_Res As Boolean
        Public Report_Perm As Boolean
        Public Report_Extrusion As Boolean
        '***********************add corey parameters*****************************
        Public APIV As Boolean
        Public APIV_LastPoint_Intrusion As Integer

        ''' <summary>
        ''' VBFixedArray only records an upper bound of 1 for file I/O and does not allocate. These
        ''' arrays are Nothing until Initialize ReDims each one to two elements, indices 0 and 1.
        ''' </summary>
        <VBFixedArray(1)> Public Corey_EndPts_SI() As Double
        <VBFixedArray(1)> Public Corey_Kmax() As Double
        <VBFixedArray(1)> Public Corey_Kmax_F() As String
        <VBFixedArray(1)> Public Corey_Alpha() As Double
        <VBFixedArray(1)> Public Corey_Alpha_F() As String

        ''' <summary>
        ''' Needed on every new instance, whether it comes from Dim or Activator, before any Corey
        ''' element is read or written. Re-running it discards the current Corey values.
        ''' </summary>
        Public Sub Initialize()
            ReDim Corey_EndPts_SI(1)
            ReDim Corey_Kmax(1)
            ReDim Corey_Kmax_F(1)
            ReDim Corey_Alpha(1)
            ReDim Corey_Alpha_F(1)
        End Sub

        ''' <summary>
        ''' Copies field by field into a boxed default instance. Primitive fields are copied
        ''' directly, other non-Nothing fields are copied by calling their own Clone late-bound, and
        ''' fields that are Nothing stay Nothing. Working on the box held in Copie is what makes
        ''' SetValue persist; setting fields on an unboxed copy would only change a temporary.
        ''' </summary>
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim Copie As ValueType = CType(Activator.CreateInstance(Me.GetType()), ValueType)

            ' GetFields with no arguments returns public instance fields, and every field of this
            ' structure is public, so all of them are visited.
            For Each prop As Reflection.FieldInfo In Me.GetType().GetFields
                If prop.GetValue(Me) IsNot Nothing Then
                    ' Strings are not primitive, so they go through Clone, which returns the same
                    ' immutable instance. Arrays go through Array.Clone, which makes a new array
                    ' holding the same elements. Fonction_Name and the Corey arrays are therefore
                    ' not shared with the source.
                    Copie.GetType.GetField(prop.Name).SetValue(Copie, If(prop.FieldType.IsPrimitive, prop.GetValue(Me), prop.GetValue(Me).Clone))
                End If
            Next

            ' Returned boxed as Object. A caller such as PUR_CleanUp assigns it to a Purcell_Def,
            ' which unboxes it into a separate copy.
            Return Copie
        End Function

    End Structure

End Module
