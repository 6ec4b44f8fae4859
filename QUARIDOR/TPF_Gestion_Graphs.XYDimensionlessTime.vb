Option Compare Text

Partial Module TPF_Gestion_Graphs

    ''' <summary>
    ''' Fills GEN_GraphData_prov for the graph selected by Indice. It produces edit points, block
    ''' boundaries, sensor positions, the analytical curve, knots and simulated curves, with x in
    ''' pore volumes or display units and y in display units.
    ''' </summary>
    Public Sub TPF_Calcul_GraphData_XY_adim_time()
        'Calcul the GraphData of the displayed graph
        'cf. common BLK_IU1 in Main_common_declarations

        Dim kb, kc, kp As Integer, dime As Integer
        Dim nMailles As Integer
        Dim Indice_prev, Indice_store As Integer
        Dim xa, ya, Deltaxa, Deltaxa_store As Double
        Dim xg, xr, xp As Double
        Dim Ok_Format, Ok_Analytical As Boolean
        Dim result_x, result_y As Double
        Dim z As Double
        Dim Shift_V_x, Shift_V_y As Double
        Dim Divise_X, Divise_Y As Double
        Dim InitialFlow As Double
        Dim Msg As String = ""

        ' A runtime error here skips the failing statement and goes on with the next one. A failed
        ' step leaves its target holding its previous value and does not stop the routine.
        On Error Resume Next
        'nothing to do
        If Indice = Nombre_Graphs.Aucun Then
            Exit Sub
        End If
        ' ind keeps the requested graph. Indice is remapped below and switched to D_DistribDimTau
        ' around each Calcul_Analytical call, so every later test that must see the displayed
        ' graph uses ind.
        Dim ind = Indice

        InitialFlow = TPF_flow.SatImmobile_SI

        'initialisation
        GEN_Efface_GraphData_Prov()

        With VAR_InfoGraph_XY(ind)

            'X.Y unit factor
            Msg = "error in unit factor - TPF_Calcul_GraphData_XY"
            ' Factors at or below 1e-30, including zero and negative ones, are refused. The
            ' fallback of 1 shows the values unconverted, after the message box.
            If .UnitXFactor > 0.000000000000000000000000000001 Then
                Divise_X = 1.0 / .UnitXFactor
            Else
                MsgBox(Msg)
                Divise_X = 1.0
            End If
            If .UnitYFactor > 0.000000000000000000000000000001 Then
                Divise_Y = 1.0 / .UnitYFactor
            Else
                MsgBox(Msg)
                Divise_Y = 1.0
            End If

            'translation
            Shift_V_x = .UnitXshift
            Shift_V_y = .UnitYshift

            'Property : inversion
            Select Case Indice

                'specific
                Case VariablesDistrib.MeRelPermImbibition, VariablesDistrib.RelPermImbibition, VariablesDistrib.RelPermImbibition_adim
                    ' Inverts the y axis about 1 - InitialFlow: shown y = Divise_Y * (1 -
                    ' InitialFlow - value) - UnitYshift. With Divise_Y 1, InitialFlow 0.2, value
                    ' 0.3 and shift 0, the shown y is 0.5.
                    Shift_V_y = -Divise_Y * (1.0 - InitialFlow) + Shift_V_y
                    Divise_Y = -Divise_Y
                Case VariablesDistrib.LogFlowRateVsTime_adim, VariablesDistrib.RelPermDrainage
                    ' Offsets y by InitialFlow: shown y = Divise_Y * (value - InitialFlow) -
                    ' UnitYshift. With InitialFlow 0.2 and value 0.5, the shown y is 0.3.
                    Shift_V_y = Divise_Y * InitialFlow + Shift_V_y
                    Divise_Y = Divise_Y

            End Select

            'specific : cases of satT/LogT/Pres vs log time 
            Select Case Indice
                Case VariablesDistrib.PresCapVsSatT, VariablesDistrib.PresCapVsLogT, VariablesDistrib.PressMultiStep_XI_time,
                     VariablesDistrib.LogFlowRateVsTime, VariablesDistrib.MeRelPermImbibition,
                     VariablesDistrib.LogFlowRateVsTime_adim,
                     VariablesDistrib.ICP_press To VariablesDistrib.ICP_log_press

                    'X.Z unit factor
                    If .UnitZ = "" Then .UnitZ = "min"
                    ' An empty z unit is set to minutes and stored back into the graph settings
                    ' before its factor and shift are read.
                    .UnitZFactor = Factor_Unit(.UnitZ_Type, .UnitZ)
                    If .UnitZFactor > 0.000000000000000000000000000001 Then
                        ' z stays 0 for graphs outside this list, and the time labels at the
                        ' per-curve steps below are written only when z > 0. With UnitZFactor 60,
                        ' a time of 120 gives 2 before UnitZshift is taken off.
                        z = 1.0 / .UnitZFactor
                    Else
                        z = 1.0
                    End If
                    .UnitZshift = Shift_Unit(.UnitZ_Type, .UnitZ, 0)

            End Select

        End With


        'specific : cases of satT/LogT/Pres vs log time : size of the graph to display
        Select Case Indice
            ' Points, range and analytical data for these graphs are read from another graph's
            ' entry. From here on, Indice names the data source and ind names the displayed graph.
            Case VariablesDistrib.MeRelPermImbibition, VariablesDistrib.LogFlowRateVsTime_adim
                Indice = VariablesDistrib.LogFlowRateVsTime

            Case VariablesDistrib.RelPermImbibition
                Indice = VariablesDistrib.D_DistribTau

            Case VariablesDistrib.RelPermDrainage, VariablesDistrib.RelPermImbibition_adim
                Indice = VariablesDistrib.LogSatVsTime

        End Select

        With VAR_DisplayGraph_XY(ind)
            'X defaults
            If .AutoX = True Then
                ' Until the range checks, xg holds the minimum x and ya the maximum x.
                xg = VAR_InfoProperties(Indice).LowerX_Values_SI
                ya = VAR_InfoProperties(Indice).LargerX_Values_SI
            Else
                xg = .MinX_SI
                ya = .MaxX_SI
            End If

            'minimum Deltax for the xmin xmax
            'Important for time profiles related to experimental variables : detect x sample length
            '... for standard variables in multistep : minx= 0 et maxx = lengthsample
            '... for variables related to experiments : temporal distrubutions, test results, profile tests (efficiency distrib, production profiles, rel perm)
            Select Case ind
                Case VariablesDistrib.D_DistribTemp_ini To VariablesDistrib.Pia_DistribTemp,
                     VariablesDistrib.PresCapVsTime,
                     VariablesDistrib.LogSatVsTime, VariablesDistrib.VelMultiStep_XI_bloctime,
                     VariablesDistrib.SatVsTime To VariablesDistrib.Sta_Kolomog_DistribTau,
                     VariablesDistrib.PressVsTime To VariablesDistrib.PressVsTime_MePorPlate_Comp,
                     VariablesDistrib.VelVsTime_Dupuit_6_0 To VariablesDistrib.B2_VelVsTime_Dupuit_8_11,
                     VariablesDistrib.RelPermDrainage, VariablesDistrib.RelPermImbibition_adim,
                     VariablesDistrib.Sta_Rank_DistribParam To VariablesDistrib.Sta_denspart_y,
                     VariablesDistrib.LogSatVsTime_MePorPlate To VariablesDistrib.LogSatVsTime_MePorPlate_Comp,
                     VariablesDistrib.RelPermSum To VariablesDistrib.wThetaStar_adim
                    'compute the largest x value for the acquired values 

                    If .AutoX = True Then
                        xg = VAR_InfoProperties(Indice).LowerX_Values_SI
                        ' In automatic mode, the upper bound is pushed out to cover the whole test
                        ' duration.
                        If TPF_flow.Duration_SI > ya Then ya = TPF_flow.Duration_SI
                    End If

                    ' An empty or reversed range falls back to 0..LargerX_Values_SI, extended to
                    ' the test duration.
                    If ya - xg < 0.0000000001 Then
                        xg = 0.0
                        ya = VAR_InfoProperties(Indice).LargerX_Values_SI
                        'compute the largest x value for the acquired values 

                        If TPF_flow.Duration_SI > ya Then ya = TPF_flow.Duration_SI
                    End If
                Case VariablesDistrib.PresCapVsSatT, VariablesDistrib.PresCapVsLogT, VariablesDistrib.PressMultiStep_XI_time,
                     VariablesDistrib.LogFlowRateVsTime, VariablesDistrib.MeRelPermImbibition,
                     VariablesDistrib.D_DistribTau, VariablesDistrib.RelPermImbibition,
                     VariablesDistrib.SatProfRef_space_time, VariablesDistrib.SatProfNonRef_space_time,
                     VariablesDistrib.LogFlowRateVsTime_adim,
                     VariablesDistrib.ICP_press To VariablesDistrib.ICP_log_press
                    'Real length of the sample

                    If ya - xg < 0.0000000001 Then
                        xg = 0.0
                        ' An empty range falls back to the sample length. If that is also zero,
                        ' the routine stops below with GEN_GraphData_prov still cleared.
                        ya = GEN_Defaut.Sample.Length_SI
                    End If

                    'test 
                    If ya - xg < 0.000000000000000000000000000001 Then
                        MsgBox(" error: sample length is not defined")
                        Exit Sub
                    End If

                Case Else
                    'nothing to do

            End Select
        End With

        Deltaxa = ya - xg
        ' A zero width would make the normalisation below divide by zero, so nothing more is
        ' built.
        If Deltaxa < 0.000000000000000000000000000001 Then Exit Sub

        'local definition of GraphData 
        With GEN_GraphData_prov

            dime = VAR_DataPoints(Indice).NbProfils
            ' Zero profiles are treated as one curve, which selects the single-curve path.
            If dime = 0 Then dime = 1

            'Editing points - Option 0 curve : the Dataofpoints only contains y values and x are the values of distributions justified by the grid number
            If dime = 1 Then
                kp = VAR_EditPoints(Indice).NbPoints
                .EditPoints_NbPoints = kp
                If kp <> 0 Then
                    'definition of the values
                    ReDim .EditPoints_Value(3, kp)

                    'on the experiment distribution
                    'Yes always on the experimental distribution because pThetaStar, swirr, sor2 are always on graph in SI and DSI 

                    ' Step 1 : transform the units from user units into IS units
                    Ok_Format = False
                    ' Normalisation uses the x range of D_DistribDimTau, not this graph's range.
                    ' The graph's Deltaxa is saved here and put back after the loop.
                    Deltaxa_store = Deltaxa
                    Indice_prev = Indice
                    Indice = VariablesDistrib.D_DistribDimTau
                    Deltaxa = VAR_InfoProperties(Indice).LargerX_Values_SI - VAR_InfoProperties(Indice).LowerX_Values_SI
                    Indice = Indice_prev

                    'step 2 : data file
                    For kb = 1 To kp
                        ' Dimensionless position of the point: with xg 0 and Deltaxa 120, an x of
                        ' 30 gives 0.25.
                        xa = (VAR_EditPoints(Indice).Values_SI(1, kb) - xg) / Deltaxa
                        Indice_prev = Indice
                        Indice = VariablesDistrib.D_DistribDimTau
                        ' Called with Indice = D_DistribDimTau, so result_x is the injected volume
                        ' at that position. Dividing by PoreVolume_SI expresses it in pore
                        ' volumes, e.g. 4.0 over 8.0 gives 0.5.
                        Call Calcul_Analytical(xa, result_x, Ok_Format)
                        Indice = Indice_prev
                        If Ok_Format = False Then Exit For

                        ' Step 3 : switch from IS units to the user units
                        .EditPoints_Value(1, kb) = result_x / GEN_Defaut.Sample.PoreVolume_SI
                        ' The x column is in pore volumes and gets no unit factor. Only y goes
                        ' through Divise_Y and Shift_V_y, including any inversion set above.
                        ' Column 3 is copied as is.
                        .EditPoints_Value(2, kb) = VAR_EditPoints(Indice).Values_SI(2, kb) * Divise_Y - Shift_V_y
                        .EditPoints_Value(3, kb) = VAR_EditPoints(Indice).Values_SI(3, kb)
                    Next
                    'Fin für

                    Deltaxa = Deltaxa_store
                End If

            Else
                'Option more than one curve
                ' Step 1 : transform IS units into user units
                '========================================
                kp = VAR_DataPoints(Indice).NbPoints
                .EditPoints_NbCurves = dime
                .EditPoints_NbPoints = kp
                If kp <> 0 Then
                    'definition of the values now we have the number of curves dime and the number of points kp
                    ReDim .EditPoints_Value_X(kp, dime)
                    ReDim .EditPoints_Value_Y(kp, dime)
                    ReDim .EditPoints_Value_Code(kp, dime)

                    'step 2 transform units
                    For kc = 1 To dime
                        For kb = 1 To kp
                            .EditPoints_Value_X(kb, kc) = VAR_DataPoints(Indice).Values_Profils_X(kb, kc) * Divise_X - Shift_V_x
                            .EditPoints_Value_Y(kb, kc) = VAR_DataPoints(Indice).Values_Profils_Y(kb, kc) * Divise_Y - Shift_V_y
                            .EditPoints_Value_Code(kb, kc) = VAR_DataPoints(Indice).Values_Profils_Code(kb, kc)
                        Next
                    Next
                    'Fin für

                    'step 1 definition of the result vector z(kp)
                    '========================================================
                    ReDim .EditPoints_Value(3, dime)

                    'step 2 : the values are determined from the Dataofpoints
                    '========================================================

                    'step 2.1 : find the index of the time
                    Select Case ind
                        Case VariablesDistrib.PresCapVsSatT : kb = 49
                        Case VariablesDistrib.PresCapVsLogT : kb = 50
                        ' Pc profiles have no time list: entry 0 holds no points, so no labels are written.
                        Case VariablesDistrib.PressMultiStep_XI_time : kb = 0
                        Case VariablesDistrib.LogFlowRateVsTime, VariablesDistrib.LogFlowRateVsTime_adim : kb = 32
                        Case VariablesDistrib.MeRelPermImbibition : kb = 38
                        Case VariablesDistrib.ICP_press To VariablesDistrib.ICP_log_press : kb = ind - 6
                    End Select

                    'step2.2 add z of entering distributions
                    If z > 0.000000000000000000000000000001 Then
                        ' Labels are written only when the time list holds exactly one value per
                        ' curve. Otherwise column 2 of EditPoints_Value stays 0.
                        If VAR_DataPoints(kb).NbPoints = dime Then 'condition whether dimP = dime
                            For kc = 1 To dime
                                .EditPoints_Value(2, kc) = VAR_DataPoints(kb).Values_SI(2, kc) * z - VAR_InfoGraph_XY(ind).UnitZshift
                            Next
                        End If

                    End If

                    ' Indice goes back to the displayed graph only in this multi-curve branch. The
                    ' single-curve branch keeps the remapped index for the steps below.
                    Indice = ind
                End If

            End If

            'adimensional time blocs = block of adimensional time of flow steps at <TPF_Parameters_flow>
            If VAR_InfoGraph_XY(Indice).UnitX_type = "time" Then
                ' Block times are cumulative: each stored value is the previous one plus the
                ' converted block duration. Durations 10 and 20 with Divise_X 1 and shift 0 give
                ' 10 and 30.
                xg = 0.0

                If Indice = VariablesDistrib.VelMultiStep_XI_bloctime Then

                    ' Step 1 : transform the units from user units into IS units
                    kp = TPF_flow.BlocTime_Nb
                    .BlocTimes_NbPoints = kp
                    If kp <> 0 Then
                        'definition of the values
                        ReDim .BlocTimes_Value(kp, 0)

                        'step 2 : data file
                        For kb = 1 To kp
                            .BlocTimes_Value(kb, 0) = xg + TPF_flow.BlocTime_1_SI(kb) * Divise_X - Shift_V_x
                            xg = .BlocTimes_Value(kb, 0)
                        Next
                    End If

                Else
                    ' transform the units from user units into IS units
                    kp = GEN_Info.BlocTimes_Nb
                    .BlocTimes_NbPoints = kp
                    If kp <> 0 Then

                        'definition of the values
                        ReDim .BlocTimes_Value(kp, 0)

                        'convert xg from experimental sample to sample Sample.Length 
                        Ok_Format = False
                        For kb = 1 To kp
                            Indice_prev = Indice
                            Indice = VariablesDistrib.D_DistribDimTau
                            ' Block times are mapped to injected pore volumes through
                            ' D_DistribDimTau, like the measured points. Negative dimensionless
                            ' values are clamped to 0 first.
                            xa = GEN_Calcul_XAdim(GEN_Info.BlocTimes_T(kb))
                            If xa < 0.0 Then xa = 0.0 'expected pb of calibration on exp values 
                            Call Calcul_Analytical(xa, result_x, Ok_Format)
                            If Ok_Format = False Then result_x = 0.0
                            Indice = Indice_prev
                            'local definition of GraphData 
                            .BlocTimes_Value(kb, 0) = result_x / GEN_Defaut.Sample.PoreVolume_SI
                        Next
                    End If

                End If
            End If

            'x for block PA0 : only for space variables
            If VAR_InfoGraph_XY(Indice).UnitX_type = "length" Then
                xg = 0.0
                'test for heterogeneity
                Select Case Sample.Heterogeneity
                    Case "composite", "PorousPlate"

                        'compute the number of bloctimes in the compound model
                        '........................................................
                        kp = VAR_DataPoints(VariablesDistrib.SatProfRef_space_time).NbPoints

                        .BlocTimes_NbPoints = kp

                        If kp <> 0 Then
                            'definition of the values
                            ReDim .BlocTimes_Value(kp, 0)
                            'step 2.2 : values

                            For kb = 1 To kp
                                ' Block boundaries are running sums of the reference profile x
                                ' values, as with the time blocks.
                                .BlocTimes_Value(kb, 0) = xg + VAR_DataPoints(VariablesDistrib.SatProfRef_space_time).Values_SI(1, kb) * Divise_X - Shift_V_x

                                xg = .BlocTimes_Value(kb, 0)
                            Next
                        End If

                    Case Else
                        'compute the number of bloctimes in the regular model
                        '........................................................
                        .BlocTimes_NbPoints = 0

                        'definition of the values
                        'takes 1 for the code
                        ReDim .BlocTimes_Value(1, 0)

                End Select
            End If

            'Piezometers for unstable sthg
            'Only for variables w.r.t length x
            If VAR_InfoGraph_XY(Indice).UnitX_type = "length" Then
                xg = 0.0

                'step 2.1 : compute the number of piezos
                '........................................................
                kp = VAR_DataPoints(VariablesDistrib.Geometry_x_pressure_sensors).NbPoints

                .Psensors_NbPoints = kp
                'definition of the values
                'in GraphData, Psensors_x should always be dimensioned even if there is no piezo... a minimum of 2 values is necessary for display (zymin and zymax)
                If kp = 0 Then
                    ' One element is kept when there are no sensors, so the array always exists.
                    ReDim .Psensors_Value(1)
                Else
                    ReDim .Psensors_Value(kp)
                    'step 3 : the x values are determined from the data points
                    For kb = 1 To kp
                        ' xg stays 0 here, so sensor positions are converted individually and are
                        ' not summed.
                        .Psensors_Value(kb) = xg + VAR_DataPoints(VariablesDistrib.Geometry_x_pressure_sensors).Values_SI(1, kb) * Divise_X - Shift_V_x
                    Next

                End If
            End If

            'Analytical values : Value(1 to NbPointsAnalytical and NbCurves)

            'store Indice
            Indice_store = Indice

            'step1 : number of analytical points
            kp = VAR_DisplayGraph_XY(ind).Analytical_NbPoints
            ' 50 analytical samples are used when none are configured.
            If kp = 0 Then kp = 50

            'step 2 : Definition of the analytical Data of Distribution
            'definition of the values
            GEN_GraphData_prov.Analytical_NbPoints = 0
            ' The count is reset and the array kept at its minimum size, so the plot sees a
            ' defined array even when no sample falls in range.
            ReDim .Analytical_Value(3, 1)

            'compute points only Knots_Value are computed even if nbpoints = 0
            Select Case ind
                ' The analytical curve for these graphs is evaluated on D_DistribTau.
                Case VariablesDistrib.LogFlowRateVsTime, VariablesDistrib.MeRelPermImbibition, VariablesDistrib.LogFlowRateVsTime_adim : Indice = VariablesDistrib.D_DistribTau

                Case Else ''nothing

            End Select
            Ok_Format = False

            'step 2.1 Graph
            Deltaxa_store = Deltaxa
            Indice_prev = Indice
            Indice = VariablesDistrib.D_DistribDimTau
            Deltaxa = VAR_InfoProperties(Indice).LargerX_Values_SI - VAR_InfoProperties(Indice).LowerX_Values_SI
            Indice = Indice_prev
            For kb = 1 To kp

                '.........................
                xr = (VAR_InfoProperties(Indice).LargerX_Values_SI - VAR_InfoProperties(Indice).LowerX_Values_SI) * (kb - 1) / (kp - 1)

                xp = GEN_Calcul_XAdim(xr)
                ' Samples outside the dimensionless range 0..1 are dropped, so Analytical_NbPoints
                ' can end below kp.
                If xp < 0.0 Then
                    'nothing

                ElseIf xp > 1.0 Then
                    'case of declining variables
                Else
                    Call Calcul_Analytical(xp, result_y, Ok_Analytical)

                    If Ok_Analytical = True Then
                        'compute the analytical value
                        'compute the result vector z(kp)
                        GEN_GraphData_prov.Analytical_NbPoints = GEN_GraphData_prov.Analytical_NbPoints + 1

                        'tableau analytic
                        ReDim Preserve GEN_GraphData_prov.Analytical_Value(3, GEN_GraphData_prov.Analytical_NbPoints)

                        Indice_prev = Indice
                        Indice = VariablesDistrib.D_DistribDimTau
                        xp = GEN_Calcul_XAdim(xr)

                        ' The same xr is evaluated twice. The y value comes from the graph's own
                        ' property, the x value from D_DistribDimTau, so each stored pair refers
                        ' to one position.
                        Call Calcul_Analytical(xp, result_x, Ok_Format)
                        If Ok_Format = False Then
                            Indice = Indice_prev
                            Exit For
                        End If

                        GEN_GraphData_prov.Analytical_Value(1, GEN_GraphData_prov.Analytical_NbPoints) = result_x / GEN_Defaut.Sample.PoreVolume_SI

                        GEN_GraphData_prov.Analytical_Value(2, GEN_GraphData_prov.Analytical_NbPoints) = result_y * Divise_Y - Shift_V_y
                        GEN_GraphData_prov.Analytical_Value(3, GEN_GraphData_prov.Analytical_NbPoints) = 1.0
                    End If

                End If

                'record
                Indice = Indice_prev
            Next
            'Fin für

            'restore Indice only when all the points were computed
            If kb > kp Then Indice = Indice_store

            'knots value for splines estimate
            'only for splines

            If VAR_InfoProperties(Indice).Analytical_Type = "linear" Then
                'take the points of knots
                kp = VAR_SplinesFit_Linear(Indice).NbNoeuds

                GEN_GraphData_prov.Knots_NbPoints = kp
                If kp > 0 Then

                    ReDim GEN_GraphData_prov.Knots_Value(2, kp)
                    For kb = 1 To kp
                        'Definition of the variable factor xg
                        xr = VAR_SplinesFit_Linear(Indice).XNoeuds(kb)

                        '.........................

                        'compute the result vector kp
                        Indice_prev = Indice
                        Indice = VariablesDistrib.D_DistribDimTau
                        ' Knot abscissas go to real x and back to dimensionless under
                        ' D_DistribDimTau, then are plotted in pore volumes. Knots mark x
                        ' positions only, so y is a constant.
                        xg = GEN_Calcul_XReal(xr)

                        xa = GEN_Calcul_XAdim(xg)

                        Call Calcul_Analytical(xa, result_x, Ok_Format)
                        Indice = Indice_prev
                        If Ok_Format = False Then Exit For

                        GEN_GraphData_prov.Knots_Value(1, kb) = result_x / GEN_Defaut.Sample.PoreVolume_SI
                        GEN_GraphData_prov.Knots_Value(2, kb) = 0.0

                    Next

                End If

                'knots value for splines estimate
                'for others
            ElseIf VAR_InfoProperties(Indice).Analytical_Type = "splines" Then
                kp = VAR_splinesfit(Indice).NbNoeuds

                GEN_GraphData_prov.Knots_NbPoints = kp
                If kp > 0 Then

                    ReDim GEN_GraphData_prov.Knots_Value(2, kp)
                    For kb = 1 To kp
                        'Definition of the variable a times coefficient
                        xr = VAR_splinesfit(Indice).XNoeuds(kb)

                        '.........................
                        'compute the result vector kp
                        Indice_prev = Indice
                        Indice = VariablesDistrib.D_DistribDimTau
                        xg = GEN_Calcul_XReal(xr)

                        xa = GEN_Calcul_XAdim(xg)

                        Call Calcul_Analytical(xa, result_x, Ok_Format)
                        Indice = Indice_prev
                        If Ok_Format = False Then Exit For

                        GEN_GraphData_prov.Knots_Value(1, kb) = result_x / GEN_Defaut.Sample.PoreVolume_SI
                        ' Splines knots sit at y = 0 in display units, i.e. 0 - Shift_V_y. Linear
                        ' knots use a raw 0.
                        GEN_GraphData_prov.Knots_Value(2, kb) = 0.0 - Shift_V_y

                    Next

                End If

            End If


            'Case simulations
            Select Case ind
                Case VariablesDistrib.D_DistribTemp_vol_dimtau To VariablesDistrib.Pia_DistribTemp,
                     VariablesDistrib.LogSatVsTime,
                     VariablesDistrib.SatVsTime, VariablesDistrib.SatVsTime_MePorPlate,
                     VariablesDistrib.PressVsTime To VariablesDistrib.PressVsTime_MePorPlate_Comp,
                     VariablesDistrib.VelVsTime_Dupuit_6_0 To VariablesDistrib.B2_VelVsTime_Dupuit_8_11,
                     VariablesDistrib.RelPermDrainage, VariablesDistrib.RelPermImbibition_adim,
                     VariablesDistrib.Sta_Rank_DistribParam To VariablesDistrib.Sta_denspart_y,
                     VariablesDistrib.RelPermSum To VariablesDistrib.wThetaStar_adim

                    'only scalar simulation
                    'number of scalar points
                    kp = TPF_Simul.Result_NbPoints_Acquis
                    If kp <> 0 Then
                        GEN_GraphData_prov.Simulation_NbPoints = kp

                        'definition of the values
                        ReDim GEN_GraphData_prov.Simulation_Value_X(kp, 1)
                        ReDim GEN_GraphData_prov.Simulation_Value_Y(kp, 1)
                        ReDim GEN_GraphData_prov.Simulation_Value_Code(kp, 1)

                        For kb = 1 To kp
                            xr = TPF_Simul.Result_Time(kb)

                            'Return to xa from xr
                            Indice_prev = Indice
                            Indice = VariablesDistrib.D_DistribDimTau

                            ' Simulated acquisition times go to pore volumes through
                            ' D_DistribDimTau, so they share the x axis with the measured points.
                            xa = GEN_Calcul_XAdim(xr)

                            Call Calcul_Analytical(xa, result_x, Ok_Format)
                            Indice = Indice_prev

                            GEN_GraphData_prov.Simulation_Value_X(kb, 1) = result_x / GEN_Defaut.Sample.PoreVolume_SI

                            result_y = TPF_Simul.Result_vs_Time(Indice, kb)

                            GEN_GraphData_prov.Simulation_Value_Y(kb, 1) = result_y * Divise_Y - Shift_V_y
                            GEN_GraphData_prov.Simulation_Value_Code(kb, 1) = 1.0
                        Next
                    End If

                Case VariablesDistrib.SatProfRef_space_time, VariablesDistrib.SatProfNonRef_space_time

                    'profiles in space
                    'number of scalar points
                    'kp number of nodes including the input and outlet grid blocks
                    If TPF_Simul.Nb_Mailles <> 0 Then
                        ' The node count adds the inlet and outlet blocks to the grid blocks, e.g.
                        ' 20 grid blocks give 22 points.
                        kp = TPF_Simul.Nb_Mailles + 2
                        GEN_GraphData_prov.Simulation_NbPoints = kp
                        'definition of the values

                        ReDim GEN_GraphData_prov.Simulation_Value_X(kp, 1)
                        ReDim GEN_GraphData_prov.Simulation_Value_Y(kp, 1)
                        ReDim GEN_GraphData_prov.Simulation_Value_Code(kp, 1)

                        'select heterogeneity
                        Select Case TPF_Simul.Heterogeneity
                            Case "composite", "profiles", "PorousPlate"

                                For kb = 1 To kp
                                    'values for x simulation vs time
                                    GEN_GraphData_prov.Simulation_Value_X(kb, 1) = TPF_Simul.Result_Space(kb) * Divise_X - Shift_V_x

                                    xr = GEN_Calcul_XAdim(TPF_Simul.Result_Space(kb))

                                    Call Calcul_Analytical(xr, GEN_GraphData_prov.Simulation_Value_Y(kb, 1), Ok_Analytical)
                                    GEN_GraphData_prov.Simulation_Value_Y(kb, 1) = GEN_GraphData_prov.Simulation_Value_Y(kb, 1) * Divise_Y - Shift_V_y

                                    GEN_GraphData_prov.Simulation_Value_Code(kb, 1) = 1.0

                                Next

                            Case Else
                                ' CInt(True) is -1 in Visual Basic, so each negated term keeps its
                                ' value only when its test holds. The constant is porosity for
                                ' SatProfRef_space_time and permeability for
                                ' SatProfNonRef_space_time, the same at every node.
                                result_y = -CInt(Indice = VariablesDistrib.SatProfRef_space_time) * Sample.Porosity_SI - CInt(Indice = VariablesDistrib.SatProfNonRef_space_time) * Sample.Permeability_SI

                                For kb = 1 To kp
                                    'values for x simulation vs time
                                    GEN_GraphData_prov.Simulation_Value_X(kb, 1) = TPF_Simul.Result_Space(kb) * Divise_X - Shift_V_x
                                    GEN_GraphData_prov.Simulation_Value_Y(kb, 1) = result_y * Divise_Y - Shift_V_y
                                    GEN_GraphData_prov.Simulation_Value_Code(kb, 1) = 1.0
                                Next
                        End Select
                    End If

                Case VariablesDistrib.PresCapVsSatT, VariablesDistrib.PresCapVsLogT, VariablesDistrib.PressMultiStep_XI_time,
                     VariablesDistrib.LogFlowRateVsTime, VariablesDistrib.MeRelPermImbibition,
                     VariablesDistrib.LogFlowRateVsTime_adim,
                     VariablesDistrib.ICP_press To VariablesDistrib.ICP_log_press

                    'profiles with time values

                    'number of scalar points
                    dime = TPF_Simul.Result_NbPoints_Acquis

                    If dime <> 0 Then

                        'number of nodes in space
                        nMailles = TPF_Simul.Nb_Mailles

                        ' There is one curve per acquired time, each with Nb_Mailles + 2 nodes
                        ' along the sample.
                        GEN_GraphData_prov.Simulation_NbPoints = nMailles + 2
                        GEN_GraphData_prov.Simulation_NbCurves = dime

                        'definition of the values
                        ReDim GEN_GraphData_prov.Simulation_Value_X(nMailles + 2, dime)
                        ReDim GEN_GraphData_prov.Simulation_Value_Y(nMailles + 2, dime)
                        ReDim GEN_GraphData_prov.Simulation_Value_Code(nMailles + 2, dime)

                        'record of simulated data
                        For kc = 1 To dime
                            'Values of signal for x simulations vs space
                            For kb = 1 To nMailles + 2

                                xr = TPF_Simul.Result_Space(kb)
                                GEN_GraphData_prov.Simulation_Value_X(kb, kc) = xr * Divise_X - Shift_V_x

                                Select Case ind
                                    Case VariablesDistrib.PresCapVsSatT : result_y = TPF_Simul.Result_PressProf_Ref(kb, kc)
                                    Case VariablesDistrib.PresCapVsLogT : result_y = TPF_Simul.Result_PressProf_NonRef(kb, kc)
                                    Case VariablesDistrib.PressMultiStep_XI_time : result_y = TPF_Simul.Result_PressProf(kb, kc)
                                    Case VariablesDistrib.LogFlowRateVsTime, VariablesDistrib.MeRelPermImbibition, VariablesDistrib.LogFlowRateVsTime_adim : result_y = TPF_Simul.Result_SatProfRef(kb, kc)

                                    ' The component index starts at 0 for ICP_press.
                                    Case VariablesDistrib.ICP_press To VariablesDistrib.ICP_log_press : result_y = TPF_Simul.Result_CProf(ind - VariablesDistrib.ICP_press, kb, kc)

                                End Select

                                GEN_GraphData_prov.Simulation_Value_Y(kb, kc) = result_y * Divise_Y - Shift_V_y
                                GEN_GraphData_prov.Simulation_Value_Code(kb, kc) = 1.0
                            Next
                        Next

                        'values of signals sim vs time for x
                        ReDim GEN_GraphData_prov.Simulation_Value(3, dime)
                        ' Time labels for the simulated curves follow the same rule as the
                        ' measured ones: time * z - UnitZshift.
                        If z > 0.000000000000000000000000000001 Then
                            For kc = 1 To dime
                                GEN_GraphData_prov.Simulation_Value(2, kc) = TPF_Simul.Result_Time(kc) * z - VAR_InfoGraph_XY(ind).UnitZshift
                            Next
                        End If
                    End If

            End Select

        End With

        ' Leaves Indice on the displayed graph for callers.
        Indice = ind

    End Sub
End Module
