' Builds the plotting tables for XY graphs of the two-phase flow module, converting each stored SI
' value to display units as value / unit factor − unit shift. Both routines take the graph number
' from the shared GEN_Definitions.Indice and return at once when it is 0. They fill edit points,
' block-time markers, a sampled analytical curve and simulation results. The general routine
' writes into GEN_GraphData_prov and also handles multi-profile graphs, layer boundaries,
' pressure-sensor positions and fit knots. The centrifuge-speed routine writes into VAR_GraphData
' and adds a stepped speed curve built from block durations. Both may point GEN_Definitions.Indice
' at another graph while calling helpers, and set it back before going on.
Option Compare Text

Imports QUARIDOR.GEN_Fonctions
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.GEN_Analytical_Calculs
Imports QUARIDOR.TPF_Defaut
Imports QUARIDOR.GEN_Units
Imports QUARIDOR.GEN_Gestion_Graphs
Imports QUARIDOR.QUARIDOR_Module
Imports QUARIDOR.TPF_Fonctions_Corrections

Partial Module TPF_Gestion_Graphs
    ''' <summary>
    ''' Fills GEN_GraphData_prov for the current graph; which sections run depends on the graph
    ''' number (time series, spatial profiles, porosity/permeability) and on the X unit type.
    ''' </summary>
    Public Sub TPF_Calcul_GraphData_XY_220114()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim w As Integer
        Dim x As Double
        Dim y As Double
        Dim Indice As Integer

        Dim UnitXfactor As Double
        Dim UnitYfactor As Double

        Dim UnitZfactor As Double

        Dim XShift As Double
        Dim YShift As Double
        Dim ZShift As Double

        Dim XMinAuto As Double
        Dim XMaxAuto As Double

        Dim XTemps As Double
        Dim YTemps As Double

        Dim LimitInf As Double
        Dim LargeurFenetre As Double

        Dim SatImmobile As Double

        Dim Y_calc As Double
        Dim calc_possible As Boolean

        Dim ErrorMessage As String = ""

        ' Any runtime error in this routine is ignored and execution continues with the next
        ' statement, so a failing assignment leaves its target as it was.
        On Error Resume Next

        'Efface le contenu de GraphData_prov

        If GEN_Definitions.Indice = 0 Then Return
        ' A local copy of the graph number is kept because GEN_Definitions.Indice is reassigned
        ' further down for the analytical calculation.
        Indice = GEN_Definitions.Indice

        SatImmobile = TPF_flow.SatImmobile_SI

        ' The provisional graph data is cleared first; every array below is then redimensioned
        ' before being filled.
        GEN_Efface_GraphData_Prov()
        ErrorMessage = "error in unit factor - TPF_Calcul_GraphData_XY"
        With VAR_InfoGraph_XY(Indice)

            ' A factor at or below 1e-30 would make the division blow up, so the user is warned
            ' and a factor of 1 is used, which shows the SI values unscaled.
            If .UnitXFactor > 1.0E-30 Then
                UnitXfactor = .UnitXFactor
            Else
                MsgBox(ErrorMessage)
                UnitXfactor = 1.0
            End If

            If .UnitYFactor > 1.0E-30 Then
                UnitYfactor = .UnitYFactor
            Else
                MsgBox(ErrorMessage)
                UnitYfactor = 1.0
            End If

            XShift = .UnitXshift
            YShift = .UnitYshift

            ' Profile graphs draw one curve per acquisition time, so they need a Z unit for
            ' labelling curves; it defaults to minutes, and a zero factor is replaced by 1.
            Select Case Indice
                Case 33 To 37, 111
                    If .UnitZ = "" Then .UnitZ = "min"
                    .UnitZFactor = Factor_Unit(.UnitZ_Type, .UnitZ)
                    UnitZfactor = .UnitZFactor
                    If UnitZfactor = 0.0 Then UnitZfactor = 1.0
                    .UnitZshift = Shift_Unit(.UnitZ_Type, .UnitZ, 0)

            End Select

            ' Inside this block a leading dot refers to the display settings, not to the graph
            ' info of the outer With.
            With VAR_DisplayGraph_XY(Indice)
                If .AutoX Then
                    XMinAuto = VAR_InfoProperties(Indice).LowerX_Values_SI
                    XMaxAuto = VAR_InfoProperties(Indice).LargerX_Values_SI
                Else
                    XMinAuto = .MinX_SI
                    XMaxAuto = .MaxX_SI
                End If

                Select Case Indice
                    ' For time-based graphs with automatic X, the range starts at the lowest edit
                    ' point and is stretched to the flow duration when that is longer.
                    Case 7 To 27, 55, 60, 61, 65 To 85, 99 To 101, 104 To 108, 112, 113, 115 To 154
                        If .AutoX Then
                            XMinAuto = VAR_EditPoints(GEN_Definitions.Indice).LowerX_Values_SI
                            If TPF_Defaut.TPF_flow.Duration_SI > XMaxAuto Then
                                XMaxAuto = TPF_Defaut.TPF_flow.Duration_SI
                            End If
                        End If

                        ' A window narrower than 1e-10 is treated as undefined and rebuilt from 0
                        ' to the largest stored X, again stretched to the flow duration.
                        If XMaxAuto - XMinAuto < 1.0E-10 Then
                            XMinAuto = 0.0
                            XMaxAuto = VAR_InfoProperties(Indice).LargerX_Values_SI
                            If TPF_Defaut.TPF_flow.Duration_SI > XMaxAuto Then
                                XMaxAuto = TPF_Defaut.TPF_flow.Duration_SI
                            End If
                        End If

                    ' For spatial graphs an empty window falls back to the sample length; if that
                    ' is also zero there is nothing to scale against and the routine stops.
                    Case 33 To 37, 39, 40, 96, 97, 111
                        If XMaxAuto - XMinAuto < 1.0E-10 Then
                            XMinAuto = 0.0
                            XMaxAuto = Sample.Length_SI
                        End If

                        If XMaxAuto - XMinAuto < 1.0E-30 Then
                            MsgBox(" error: sample length is not defined")
                            Exit Sub
                        End If

                End Select


                LargeurFenetre = XMaxAuto - XMinAuto

                ' A zero-width window skips all table building, leaving GEN_GraphData_prov as
                ' cleared above.
                If LargeurFenetre < 1.0E-30 Then
                Else
                    ' From here a leading dot refers to GEN_GraphData_prov; source arrays are
                    ' named in full.
                    With GEN_GraphData_prov
                        Debug.Print("Taille de TPFProfils=" & VAR_DataPoints(Indice).NbProfils)
                        l = VAR_DataPoints(Indice).NbProfils
                        ' A graph with no profile count is handled as a single curve.
                        If l = 0 Then l = 1

                        If l = 1 Then    'graphique 1 dimension

                            j = VAR_EditPoints(GEN_Definitions.Indice).NbPoints
                            .EditPoints_NbPoints = j

                            If j = 0 Then
                            Else
                                ' Rows 1 and 2 get X and Y in display units; row 3 is copied
                                ' unchanged as the point code. Column 0 is allocated but not
                                ' filled.
                                ReDim .EditPoints_Value(3, j)
                                For i = 1 To j
                                    .EditPoints_Value(1, i) = VAR_EditPoints(GEN_Definitions.Indice).Values_SI(1, i) / UnitXfactor - XShift
                                    .EditPoints_Value(2, i) = VAR_EditPoints(GEN_Definitions.Indice).Values_SI(2, i) / UnitYfactor - YShift
                                    .EditPoints_Value(3, i) = VAR_EditPoints(GEN_Definitions.Indice).Values_SI(3, i)
                                Next
                            End If

                        Else

                            j = VAR_DataPoints(GEN_Definitions.Indice).NbPoints
                            .EditPoints_NbCurves = l
                            .EditPoints_NbPoints = j
                            If j = 0 Then
                            Else
                                ' Multi-profile layout: column k is one curve and row i one point
                                ' on it, so the arrays are sized (points, curves).
                                ReDim .EditPoints_Value_X(j, l)
                                ReDim .EditPoints_Value_Y(j, l)
                                ReDim .EditPoints_Value_Code(j, l)
                                For k = 1 To l
                                    For i = 1 To j
                                        .EditPoints_Value_X(i, k) = VAR_DataPoints(GEN_Definitions.Indice).Values_Profils_X(i, k) / UnitXfactor - XShift
                                        .EditPoints_Value_Y(i, k) = VAR_DataPoints(GEN_Definitions.Indice).Values_Profils_Y(i, k) / UnitYfactor - YShift
                                        .EditPoints_Value_Code(i, k) = VAR_DataPoints(GEN_Definitions.Indice).Values_Profils_Code(i, k)
                                    Next i
                                Next k


                                ReDim .EditPoints_Value(3, l)

                                Dim Ind As Integer

                                ' Each profile graph is paired with a data set whose Values_SI(2,
                                ' k) holds the Z value of curve k, e.g. graph 33 reads data set
                                ' 49; Z values are copied only when that set has exactly one point
                                ' per curve.
                                Select Case Indice
                                    Case 33
                                        Ind = 49
                                    Case 34
                                        Ind = 50
                                    Case 36, 111
                                        Ind = 32
                                    Case 37
                                        Ind = 38
                                End Select

                                If UnitZfactor > 1.0E-30 Then


                                    If VAR_DataPoints(Ind).NbPoints = l Then
                                        For k = 1 To l
                                            .EditPoints_Value(2, k) = VAR_DataPoints(Ind).Values_SI(2, k) / UnitZfactor - VAR_InfoGraph_XY(Indice).UnitZshift
                                        Next
                                    End If
                                End If

                                GEN_Definitions.Indice = Indice
                            End If
                        End If

                        'end for the x positions

                        If VAR_InfoGraph_XY(GEN_Definitions.Indice).UnitX_type <> "time" Then
                            ' Block-time markers on a time axis are built only when the X unit
                            ' type is "time"; otherwise control jumps to the length section.
                            GoTo graph_tempsdim
                        End If
                        XTemps = 0.0 'on suppose que les temps commencent toujours a zero : (modidié le 18/11/2010, plantage avec shear inversion, TS_profile24
                        ' Graph 61 gets markers by accumulating block durations: with durations 60
                        ' s and 120 s, factor 60 and shift 0, the markers are 1 and 3 min. Other
                        ' graphs use the absolute times in GEN_Info.BlocTimes_T.
                        If Indice = 61 Then
                            j = TPF_flow.BlocTime_Nb
                            .BlocTimes_NbPoints = j
                            If j = 0 Then
                                GoTo graph_tempsdim
                            End If

                            ReDim .BlocTimes_Value(j, 0)
                            For i = 1 To j
                                .BlocTimes_Value(i, 0) = XTemps + TPF_flow.BlocTime_1_SI(i) / UnitXfactor - XShift
                                XTemps = .BlocTimes_Value(i, 0)
                            Next
                        Else
                            j = GEN_Info.BlocTimes_Nb
                            .BlocTimes_NbPoints = j
                            If j = 0 Then
                                GoTo graph_tempsdim
                            End If

                            ReDim .BlocTimes_Value(j, 0)
                            For i = 1 To j
                                .BlocTimes_Value(i, 0) = GEN_Info.BlocTimes_T(i) / UnitXfactor - XShift
                            Next

                        End If
graph_tempsdim:
                        ' The length section writes the same BlocTimes arrays; since the unit type
                        ' cannot be both "time" and "length", at most one of the two sections
                        ' fills them.
                        If VAR_InfoGraph_XY(GEN_Definitions.Indice).UnitX_type <> "length" Then
                            GoTo graph_lengthdim
                        End If
                        XTemps = 0.0 'on suppose que les positions commencent toujours a zero.
                        ' For composite and porous-plate samples the markers are a running sum of
                        ' the X values of the porosity/permeability data set; any other
                        ' heterogeneity gets a count of 0 and a one-slot array.
                        Select Case GEN_Defaut.Sample.Heterogeneity
                            Case "composite", "PorousPlate"
                                j = VAR_DataPoints(TPF_VariablesGraph.numDatapoints.PorosityPermeability).NbPoints
                                .BlocTimes_NbPoints = j
                                If j = 0 Then
                                    GoTo graph_lengthdim
                                End If

                                ReDim .BlocTimes_Value(j, 0)
                                For i = 1 To j
                                    .BlocTimes_Value(i, 0) = XTemps + VAR_DataPoints(TPF_VariablesGraph.numDatapoints.PorosityPermeability).Values_SI(1, i) / UnitXfactor - XShift
                                    XTemps = .BlocTimes_Value(i, 0)

                                Next
                            Case Else
                                .BlocTimes_NbPoints = 0
                                ReDim .BlocTimes_Value(1, 0)

                        End Select
graph_lengthdim:
                        ' Pressure-sensor positions are only prepared on length axes; with no
                        ' sensors a one-slot array is still allocated and the count stays 0.
                        If VAR_InfoGraph_XY(GEN_Definitions.Indice).UnitX_type <> "length" Then
                            GoTo graph_lengthdim_sensor
                        End If
                        XTemps = 0.0 'on suppose que les positions commencent toujours a zero.
                        j = VAR_DataPoints(TPF_VariablesGraph.numDatapoints.PressSensors).NbPoints
                        .Psensors_NbPoints = j
                        If j = 0 Then
                            ReDim .Psensors_Value(1)
                            GoTo graph_lengthdim_sensor
                        End If

                        ReDim .Psensors_Value(j)
                        For i = 1 To j
                            .Psensors_Value(i) = XTemps + VAR_DataPoints(TPF_VariablesGraph.numDatapoints.PressSensors).Values_SI(1, i) / UnitXfactor - XShift
                        Next
graph_lengthdim_sensor:


                        'calcul des valeurs theoriques (VAR_DataGraph(indice).DataPoint doit d!ja contenir !dit comprendre les corrections Si VAR_GraphData(indice).EditPoint !_dia!t deja corrigees

                        j = VAR_DisplayGraph_XY(Indice).Analytical_NbPoints

                        ' When no analytical point count is configured, 50 samples are used.
                        If j = 0 Then
                            j = 50
                        End If
                        ' The count starts at 0 and the array grows by one column for each
                        ' accepted point, so it ends up at most j.
                        .Analytical_NbPoints = 0
                        ReDim .Analytical_Value(3, 1)

                        Select Case Indice

                            ' Profile graphs 36 and 37 evaluate the analytical model with the
                            ' global index set to 39 and 40, and graph 111 with 39; the original
                            ' number is put back right after the loop.
                            Case 36, 37

                                GEN_Definitions.Indice = Indice + 3
                            Case 111

                                GEN_Definitions.Indice = 39
                        End Select
                        For i = 1 To j

                            ' Samples are spread evenly over the window including both ends, e.g.
                            ' window 0–100 with 50 points gives a step of 100/49 ≈ 2.04.
                            X = XMinAuto + (i - 1) * LargeurFenetre / (j - 1)
                            y = GEN_Calcul_XAdim(X)
                            ' Only positions whose dimensionless value lies in [0, 1] are
                            ' evaluated, and points the model reports as not computable are
                            ' dropped.
                            If y >= 0 Then
                                If y <= 1 Then
                                    Calcul_Analytical(y, Y_calc, calc_possible)
                                    If calc_possible Then
                                        .Analytical_NbPoints += 1
                                        ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                                        .Analytical_Value(1, .Analytical_NbPoints) = X / UnitXfactor - XShift
                                        .Analytical_Value(2, .Analytical_NbPoints) = Y_calc / UnitYfactor - YShift
                                        .Analytical_Value(3, .Analytical_NbPoints) = 1.0
                                    End If
                                End If
                            End If
                        Next

                        GEN_Definitions.Indice = Indice


                        ' For a linear fit the knot positions are converted from dimensionless to
                        ' real X; their Y is -YShift, which is an SI value of 0 in display units.
                        If VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type = "linear" Then
                            j = VAR_SplinesFit_Linear(GEN_Definitions.Indice).NbNoeuds
                            .Knots_NbPoints = j
                            If j > 0 Then
                                ReDim .Knots_Value(2, j)
                                For i = 1 To j
                                    X = VAR_SplinesFit_Linear(GEN_Definitions.Indice).XNoeuds(i)
                                    .Knots_Value(1, i) = GEN_Calcul_XReal(X) / UnitXfactor - XShift
                                    .Knots_Value(2, i) = -YShift
                                Next
                            End If
                        End If

                        If VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type = "splines" Then
                            j = VAR_splinesfit(GEN_Definitions.Indice).NbNoeuds
                            .Knots_NbPoints = j
                            If j > 0 Then
                                ReDim .Knots_Value(2, j)
                                For i = 1 To j
                                    X = VAR_splinesfit(GEN_Definitions.Indice).XNoeuds(i)
                                    .Knots_Value(1, i) = GEN_Calcul_XReal(X) / UnitXfactor - XShift
                                    .Knots_Value(2, i) = -YShift
                                Next
                            End If
                        End If

                        ' Time-series graphs plot the simulated result against acquisition time;
                        ' Result_vs_Time is indexed by graph number, so each graph reads its own
                        ' row.
                        Select Case Indice
                            Case 9 To 27, 60, 65, 66, 99 To 101, 104 To 108, 112, 113, 115 To 154

                                j = TPF_Simul.Result_NbPoints_Acquis
                                ' With no acquired results the routine ends here; the simulation
                                ' section is the last step, so nothing else is skipped.
                                If j = 0 Then
                                    Exit Sub
                                End If
                                .Simulation_NbPoints = j
                                ReDim .Simulation_Value_X(j, 1)
                                ReDim .Simulation_Value_Y(j, 1)
                                ReDim .Simulation_Value_Code(j, 1)
                                For i = 1 To j
                                    X = TPF_Simul.Result_Time(i)
                                    .Simulation_Value_X(i, 1) = X / UnitXfactor - XShift

                                    Y = TPF_Simul.Result_vs_Time(Indice, i)

                                    .Simulation_Value_Y(i, 1) = Y / UnitYfactor - YShift
                                    .Simulation_Value_Code(i, 1) = 1.0

                                Next

                            Case 96, 97
                                ' generation graph pression - determination de la porosite dans les zones ouvertes

                                If TPF_Simul.Nb_Mailles = 0 Then Exit Sub
                                ' Spatial results have Nb_Mailles + 2 positions in Result_Space,
                                ' and each gets one plotted point.
                                j = TPF_Simul.Nb_Mailles + 2
                                .Simulation_NbPoints = j
                                ReDim .Simulation_Value_X(j, 1)
                                ReDim .Simulation_Value_Y(j, 1)
                                ReDim .Simulation_Value_Code(j, 1)

                                Select Case TPF_Simul.Heterogeneity
                                    Case "composite", "profiles", "PorousPlate"

                                        For i = 1 To j
                                            .Simulation_Value_X(i, 1) = TPF_Simul.Result_Space(i) / UnitXfactor - XShift
                                            X = GEN_Calcul_XAdim(TPF_Simul.Result_Space(i))
                                            ' For heterogeneous samples the analytical model is
                                            ' evaluated at each dimensionless position, written
                                            ' straight into the Y slot and then converted in
                                            ' place.
                                            Calcul_Analytical(X, .Simulation_Value_Y(i, 1), calc_possible)
                                            .Simulation_Value_Y(i, 1) = .Simulation_Value_Y(i, 1) / UnitYfactor - YShift
                                            .Simulation_Value_Code(i, 1) = 1.0
                                        Next

                                    Case Else
                                        ' CShort(True) is -1, so y is the porosity for graph 96
                                        ' (1·porosity − 0) and the permeability for graph 97 (0 +
                                        ' 1·permeability): a flat line over the whole length.
                                        y = (-CShort(Indice = 96)) * Sample.Porosity_SI - CShort(Indice = 97) * Sample.Permeability_SI

                                        For i = 1 To j
                                            .Simulation_Value_X(i, 1) = TPF_Simul.Result_Space(i) / UnitXfactor - XShift
                                            .Simulation_Value_Y(i, 1) = y / UnitYfactor - YShift
                                            .Simulation_Value_Code(i, 1) = 1.0

                                        Next
                                End Select

                            ' Profile graphs produce one curve per acquisition (l curves of k + 2
                            ' points each), with Y chosen below by graph number.
                            Case 33 To 37, 111

                                l = TPF_Simul.Result_NbPoints_Acquis
                                If l = 0 Then
                                    Exit Sub
                                End If

                                k = TPF_Simul.Nb_Mailles
                                .Simulation_NbPoints = k + 2
                                .Simulation_NbCurves = l
                                ReDim .Simulation_Value_X(k + 2, l)
                                ReDim .Simulation_Value_Y(k + 2, l)
                                ReDim .Simulation_Value_Code(k + 2, l)
                                For i = 1 To l
                                    For j = 1 To k + 2
                                        X = TPF_Simul.Result_Space(j)


                                        .Simulation_Value_X(j, i) = X / UnitXfactor - XShift
                                        Select Case Indice
                                            Case 33
                                                y = TPF_Simul.Result_PressProf_Ref(j, i)
                                            Case 34
                                                y = TPF_Simul.Result_PressProf_NonRef(j, i)
                                            Case 35
                                                y = TPF_Simul.Result_PressProf(j, i)
                                            Case 36
                                                y = TPF_Simul.Result_SatProfRef(j, i)
                                            Case 37  ' tracer
                                                ' Graph 37 plots the remaining mobile fraction: with
                                                ' SatRef 0.3 and SatImmobile 0.1 it gives 0.6, while
                                                ' graph 111 gives 0.3 + 0.1 = 0.4.
                                                y = 1.0 - TPF_Simul.Result_SatProfRef(j, i) - SatImmobile
                                            Case 111
                                                y = TPF_Simul.Result_SatProfRef(j, i) + SatImmobile
                                        End Select
                                        .Simulation_Value_Y(j, i) = y / UnitYfactor - YShift
                                        .Simulation_Value_Code(j, i) = 1.0
                                    Next
                                Next i

                                ' Row 2 of Simulation_Value holds each curve's acquisition time in
                                ' Z units, used to label the profile curves.
                                ReDim .Simulation_Value(3, l)
                                If UnitZfactor > 1.0E-30 Then
                                    For i = 1 To l
                                        .Simulation_Value(2, i) = TPF_Simul.Result_Time(i) / UnitZfactor - VAR_InfoGraph_XY(Indice).UnitZshift
                                    Next
                                End If
                        End Select
                    End With
                End If
            End With

        End With


    End Sub


    ''' <summary>
    ''' Fills VAR_GraphData for the centrifuge-speed graph: measured points, block-time markers, an
    ''' analytical curve, the speed curve taken from graph 62 and a stepped table of the fitted
    ''' speed per block.
    ''' </summary>
    Public Sub TPF_Calcul_GraphData_XY_Centri_Speed()
        'calcul du tableau de valeurs graphdata
        'NEW : uses VAR_GraphData(indice) pour le stockage des donnees
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim Indice As Integer

        Dim UnitXfactor As Double
        Dim UnitYfactor As Double

        Dim UnitZfactor As Double

        Dim XShift As Double
        Dim YShift As Double
        Dim ZShift As Double

        Dim XMinAuto As Double
        Dim XMaxAuto As Double

        Dim XTemps As Double
        Dim YTemps As Double

        Dim LimitInf As Double
        Dim LargeurFenetre As Double

        Dim m As Double

        Dim ErrorMessage As String = ""

        Dim Graph_Display_CICO As Boolean, Val_Init As Double

        Dim x_calc(1) As Double
        Dim Y_calc(1) As Double
        Dim calc_possible As Boolean

        ' Any runtime error is ignored and execution resumes at the next statement.
        On Error Resume Next

        'Efface le contenu de GraphData_prov

        If GEN_Definitions.Indice = 0 Then Return
        Indice = GEN_Definitions.Indice
        ErrorMessage = "error in unit factor - TPF_Calcul_GraphData_XY(Save_Indice)"

        Dim EditPoints_Save As GEN_Definitions.EditPoints
        With VAR_InfoGraph_XY(Indice)

            If .UnitXFactor > 1.0E-30 Then
                UnitXfactor = .UnitXFactor
            Else
                MsgBox(ErrorMessage)
                UnitXfactor = 1.0
            End If

            If .UnitYFactor > 1.0E-30 Then
                UnitYfactor = .UnitYFactor
            Else
                MsgBox(ErrorMessage)
                UnitYfactor = 1.0
            End If

            XShift = .UnitXshift
            YShift = .UnitYshift

            With VAR_DisplayGraph_XY(Indice)
                If .AutoX Then
                    ' XMaxAuto starts at 0, so it becomes Duration − BlocTime_1_Offset only when
                    ' that is positive, e.g. 3600 − 600 = 3000 s.
                    XMinAuto = VAR_EditPoints(GEN_Definitions.Indice).LowerX_Values_SI

                    If TPF_Defaut.TPF_flow.Duration_SI - TPF_Defaut.TPF_flow.BlocTime_1_Offset_SI > XMaxAuto Then
                        XMaxAuto = TPF_Defaut.TPF_flow.Duration_SI - TPF_Defaut.TPF_flow.BlocTime_1_Offset_SI
                    End If
                Else
                    XMinAuto = .MinX_SI
                    XMaxAuto = .MaxX_SI
                End If
                ' An empty or reversed window is rebuilt from 0 to the largest stored X, stretched
                ' to the offset-corrected duration.
                If XMaxAuto - XMinAuto < 1.0E-30 Then
                    XMinAuto = 0
                    XMaxAuto = VAR_InfoProperties(Indice).LargerX_Values_SI

                    If TPF_Defaut.TPF_flow.Duration_SI - TPF_Defaut.TPF_flow.BlocTime_1_Offset_SI > XMaxAuto Then
                        XMaxAuto = TPF_Defaut.TPF_flow.Duration_SI - TPF_Defaut.TPF_flow.BlocTime_1_Offset_SI
                    End If
                End If
                LargeurFenetre = XMaxAuto - XMinAuto

                If LargeurFenetre < 1.0E-30 Then
                Else
                    ' Unlike the general routine, results go straight into this graph's
                    ' VAR_GraphData entry.
                    With VAR_GraphData(GEN_Definitions.Indice)

                        j = VAR_EditPoints(GEN_Definitions.Indice).NbPoints

                        .EditPoints_NbPoints = j

                        If j = 0 Then
                        Else
                            ReDim .EditPoints_Value(3, j)

                            For i = 1 To j
                                .EditPoints_Value(1, i) = VAR_EditPoints(GEN_Definitions.Indice).Values_SI(1, i) / UnitXfactor - XShift
                                .EditPoints_Value(2, i) = VAR_EditPoints(GEN_Definitions.Indice).Values_SI(2, i) / UnitYfactor - YShift
                                .EditPoints_Value(3, i) = VAR_EditPoints(GEN_Definitions.Indice).Values_SI(3, i)

                            Next

                        End If
                        'creation of a table with the values of bloctimes
                        XTemps = 0.0 'on suppose que les temps commencent toujours a zero : (modidié le 18/11/2010, plantage avec shear inversion, TS_profile24
                        j = GEN_Info.BlocTimes_Nb
                        .BlocTimes_NbPoints = j
                        If j = 0 Then
                            ' With no block times the routine returns here, so the analytical,
                            ' simulation and optimized tables are left as they were.
                            Return
                        End If

                        ReDim .BlocTimes_Value(j, 0)
                        For i = 1 To j
                            .BlocTimes_Value(i, 0) = GEN_Info.BlocTimes_T(i) / UnitXfactor - XShift
                        Next

                        ReDim x_calc(1)
                        ReDim Y_calc(1)

                        j = VAR_DisplayGraph_XY(Indice).Analytical_NbPoints
                        If j = 0 Then
                            j = 50
                        End If
                        .Analytical_NbPoints = 0
                        ReDim .Analytical_Value(3, 1)
                        ' No [0, 1] filter is applied to the dimensionless position here; only the
                        ' model's calc_possible flag decides whether a point is kept.
                        For i = 1 To j
                            x_calc(1) = XMinAuto + (i - 1) * LargeurFenetre / (j - 1)
                            m = GEN_Calcul_XAdim(x_calc(1))
                            Calcul_Analytical(m, Y_calc(1), calc_possible)
                            If calc_possible Then
                                .Analytical_NbPoints += 1
                                ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                                .Analytical_Value(1, .Analytical_NbPoints) = x_calc(1) / UnitXfactor - XShift
                                .Analytical_Value(2, .Analytical_NbPoints) = Y_calc(1) / UnitYfactor - YShift
                                .Analytical_Value(3, .Analytical_NbPoints) = 1.0
                            End If
                        Next

                        ' The speed curve comes either from the measured data of graph 67 or from
                        ' speeds computed per block; either way the result is placed in graph 62.
                        If TPF_Defaut.TPF_flow.Centri_Speed_From_Data Then

                            VAR_EditPoints(62) = VAR_EditPoints(67).Clone
                            VAR_InfoProperties(62) = VAR_InfoProperties(67).Clone
                            GEN_Definitions.Indice = 62
                        Else
                            ' VAR_EditPoints_Cor(67) is saved, then read back after
                            ' TPF_Calcul_Omega_from_bloctimes into graph 62 and restored, so graph
                            ' 67's corrected points are unchanged on exit.
                            EditPoints_Save = VAR_EditPoints_Cor(67).Clone

                            TPF_Calcul_Omega_from_bloctimes()

                            VAR_EditPoints(62) = VAR_EditPoints_Cor(67).Clone
                            VAR_EditPoints_Cor(67) = EditPoints_Save.Clone

                            ' The computed speeds are given a linear fit type for graph 62.
                            VAR_InfoProperties(62).Analytical_Type = "linear"
                            GEN_Definitions.Indice = 62

                        End If
                        ' Runs while GEN_Definitions.Indice is 62, so the refresh applies to the
                        ' speed graph, not to the graph being drawn.
                        GEN_Fonctions.GEN_Actualise_EditPoints_Sans_datapoints()

                        ' The simulation curve is graph 62's edit points converted with this
                        ' graph's X and Y units.
                        .Simulation_NbPoints = VAR_EditPoints(62).NbPoints

                        ReDim .Simulation_Value_X(.Simulation_NbPoints, 1)
                        ReDim .Simulation_Value_Y(.Simulation_NbPoints, 1)
                        ReDim .Simulation_Value_Code(.Simulation_NbPoints, 1)
                        For i = 1 To VAR_EditPoints(62).NbPoints
                            .Simulation_Value_X(i, 1) = VAR_EditPoints(62).Values_SI(1, i) / UnitXfactor - XShift

                            .Simulation_Value_Y(i, 1) = VAR_EditPoints(62).Values_SI(2, i) / UnitYfactor - YShift
                            .Simulation_Value_Code(i, 1) = 1.0
                        Next i

                        ' The original graph number is restored before the optimized table is
                        ' built.
                        GEN_Definitions.Indice = Indice

                        'calcul du tableau de valeurs optimized

                        j = TPF_flow.BlocTime_Nb

                        ' Each block contributes two points, its start and its end, so a flow with
                        ' no blocks has nothing to draw.
                        k = 2 * j
                        If k = 0 Then
                            Return
                        End If

                        .Optimized_NbPoints = 2 * j
                        ReDim .Optimized_Value(3, .Optimized_NbPoints)
                        Dim l As Integer = 0

                        XTemps = 0.0 'on suppose que les temps commencent toujours a zero : (modidié le 18/11/2010, plantage avec shear inversion, TS_profile24
                        ' Builds a step curve: durations 10 s and 20 s with speeds a and b give
                        ' (0, a), (10, a), (10, b), (30, b), since XTemps grows only after the
                        ' first point of each block.
                        For i = 1 To j
                            For k = 1 To 2
                                .Optimized_Value(1, l + k) = XTemps / UnitXfactor - XShift
                                .Optimized_Value(2, l + k) = TPF_flow.Cor_BT_Omega(i) / UnitYfactor - YShift
                                .Optimized_Value(3, l + k) = 1.0
                                If k = 1 Then XTemps += TPF_flow.BlocTime_1_SI(i)
                            Next k
                            l += 2

                        Next i

                    End With
                End If
            End With
        End With
    End Sub

End Module
