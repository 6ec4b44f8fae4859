' Builds the point sets that the XY graph windows draw for permeability work: measured points,
' analytical curves, current and backup simulation curves, optimized curves and knots, each
' converted from SI by the axis unit factors. Most builders erase the current graph data with
' GEN_Efface_GraphData, fill VAR_GraphData for the graph index and mirror it into
' VAR_GraphData_Ref and VAR_GraphData_NonRef, where measured points with code 0 or 2 count as
' references and code 1 as non-references. PERM_Lance_Graph_XY is the entry point: it sets the
' curve-feasibility flags, dispatches on the shared Indice to the matching builder, then shows the
' window and refreshes its tables. During a USS run, PERM_USS_Result_vs_Time records each step and
' PERM_USS_Graph_AddSimul pushes the newest step to the open graphs. Text comparison makes string
' tests such as the fluid type, the Reynolds unit name and the form name case-insensitive.
Option Compare Text

Module PERM_Gestion_Graph

#Region "Calcul des données graphique pour Klinkenberg"

    ''' <summary>
    ''' Builds the Klinkenberg graph, which plots permeability against the inverse of the mean
    ''' pressure. Measured points come from the liquid or gas data set. Both the points and the
    ''' curve take their Y from the fitted line K_SI*(1 + b_SI*invP), so they lie on one straight
    ''' line. The output goes to the sets of the caller's graph index. Indice is switched to the
    ''' data set index while the routine runs and is put back at Pas_certaines_valeurs.
    ''' </summary>
    Sub PERM_Calcul_GraphData_Klinkenberg_XY()

        Dim Msg_UnitError As String = ""
        ' Index 0 means no graph is selected, so nothing is erased or built.
        If (Indice = 0) Then Exit Sub
        ' Sauvegarde un indice
        On Error GoTo L1
        ' Indice_Backup keeps the graph number. Indice is switched below to the data set number, 1
        ' for liquid and 2 for gas. VAR_DataPoints is read with Indice, while every output array
        ' uses Indice_Backup.
        Dim Indice_Backup As Integer = Indice
        Dim P_bar, P_in_bar, P_out_bar, P_pq_bar, P_atm_bar As Double
        ' With Option Compare Text the fluid type matches whatever its case. Any other value
        ' leaves Indice as the graph number, so the data set read below is the one with that
        ' number.
        Select Case PERM_Misc.PermFluid.Type_Fluid
            Case "liquid"
                Indice = 1
            Case "gas"
                Indice = 2
        End Select
        Msg_UnitError = "error in unit factor - PERM_Calcul_GraphData_XY"
        With VAR_InfoGraph_XY(Indice_Backup)
            Dim factX, factY As Double
            ' A factor at or below 1e-30 would blow up the divisions by factX and factY below. In
            ' that case the user is warned and values are plotted unscaled in SI. Example:
            ' UnitXFactor 1e-5 turns an SI abscissa of 2e-6 into 0.2.
            If .UnitXFactor > 0.000000000000000000000000000001 Then
                factX = .UnitXFactor
            Else
                MsgBox(Msg_UnitError)
                factX = 1
            End If
            If .UnitYFactor > 0.000000000000000000000000000001 Then
                factY = .UnitYFactor
            Else
                MsgBox(Msg_UnitError)
                factY = 1
            End If
            'Efface donnees actuelles
            GEN_Efface_GraphData()
            Dim XMin As Double
            Dim XMax As Double
            Dim LargeurX As Double
            With VAR_DisplayGraph_XY(Indice_Backup)
                ' In manual mode the user's X range, in SI, both filters the measured points and
                ' later spans the curve. In auto mode every abscissa from 0 up to Infini100 passes
                ' the filter.
                If Not .AutoX Then
                    XMin = .MinX_SI
                    XMax = .MaxX_SI
                Else
                    XMin = 0
                    XMax = Infini100
                End If
                LargeurX = XMax - XMin
                ' An empty or inverted manual range exits after the graph data was erased. Nothing
                ' is plotted, and Indice is set back at Pas_certaines_valeurs.
                If LargeurX < 0.000000000000000000000000000001 Then
                    GoTo Pas_certaines_valeurs
                End If
                Dim MinX_Graph, MaxX_Graph As Double
                ' The bounds are seeded inverted so that the first accepted point sets both of
                ' them. After the loop they hold the smallest and largest accepted 1/Pm, which
                ' give the curve span in auto mode.
                MinX_Graph = Infini100
                MaxX_Graph = 0.0#
                ' This is the point count of the fluid's data set. The pressure arrays of
                ' Permeability are indexed by the same ip, so they must hold at least this many
                ' entries.
                Dim nbp As Integer = VAR_DataPoints(Indice).NbPoints
                Dim ip As Integer
                If (nbp <> 0) Then
                    With VAR_GraphData(Indice_Backup)
                        'Controle et mise en forme des points de mesure
                        .EditPoints_NbPoints = 0
                        ' The array is reset to a single placeholder column. Each accepted point
                        ' then grows it by one with ReDim Preserve, which keeps earlier points
                        ' because only the last dimension changes.
                        ReDim .EditPoints_Value(3, 1)
                        For ip = 1 To nbp
                            Dim flow As Double = VAR_DataPoints(Indice).Values_SI(Value_X, ip)
                            P_pq_bar = Permeability.Data_PQ_SI(ip) - Permeability.Data_PQ_Offset_SI
                            P_out_bar = Permeability.Data_Pout_SI(ip) - Permeability.Data_Pout_Offset_SI
                            P_in_bar = Permeability.Data_Pin_SI(ip) - Permeability.Data_Pin_Offset_SI
                            P_atm_bar = Permeability.Data_Patm_SI(ip) - Permeability.Data_Patm_Offset_SI
                            ' Mean absolute pressure: the average of the offset-corrected inlet
                            ' and outlet readings, plus the corrected atmospheric reading.
                            ' Example: P_in 2.0e5, P_out 1.0e5 and Patm 1.0e5 give 2.5e5, so the
                            ' abscissa is 4.0e-6.
                            P_bar = 0.5 * (P_in_bar + P_out_bar) + P_atm_bar
                            ' A non-positive mean pressure at any point ends the whole build here.
                            ' The remaining points, the Ref/NonRef split and the curve are all
                            ' skipped, while points already stored stay in VAR_GraphData.
                            If P_bar < 0.000000000000000000000000000001 Then
                                GoTo Pas_certaines_valeurs
                            Else
                                Dim invP As Double = 1.0# / P_bar
                                ' Points whose inverse would exceed 1e90, or that fall outside
                                ' [XMin, XMax], are dropped by jumping to Error_Pm, which only
                                ' advances the loop.
                                If invP > 1.0E+90 Then GoTo Error_Pm
                                If invP < XMin Or invP > XMax Then GoTo Error_Pm
                                If invP < MinX_Graph Then MinX_Graph = invP
                                If invP > MaxX_Graph Then MaxX_Graph = invP
                                .EditPoints_NbPoints = .EditPoints_NbPoints + 1
                                ReDim Preserve .EditPoints_Value(3, .EditPoints_NbPoints)
                                ' Dividing by the axis factor converts the SI value to the display
                                ' unit chosen for the axis.
                                .EditPoints_Value(Value_X, .EditPoints_NbPoints) = invP / factX
                                ' Y is the fitted Klinkenberg line evaluated at this point's 1/Pm,
                                ' not a permeability measured at the point. Example: K_SI 1e-15,
                                ' b_SI 5e4 and invP 4e-6 give 1e-15*(1+0.2) = 1.2e-15.
                                Dim K_Line As Double = Permeability.K_SI * (1.0# + Permeability.b_SI * invP)
                                .EditPoints_Value(Value_Y, .EditPoints_NbPoints) = K_Line / factY
                                ' The point's symbol code travels with it and decides below
                                ' whether the point is a reference (0 or 2) or not (1).
                                .EditPoints_Value(Value_Code, .EditPoints_NbPoints) = _
                                Permeability.Data_Symbols(ip)
                            End If
Error_Pm:
                        Next ip
                    End With
                End If
                ' From here on nbp counts the accepted points in the graph set, not the raw data
                ' points.
                nbp = VAR_GraphData(Indice_Backup).EditPoints_NbPoints
                Dim indV_Ref, indV_NonRef As Integer
                indV_Ref = 0
                indV_NonRef = 0
                ' Both split sets are emptied before the split, so a rebuild with fewer points
                ' leaves no stale entries. Their counts stay 0 when no point of that kind exists.
                ReDim VAR_GraphData_Ref(Indice_Backup).EditPoints_Value(3, 1)
                ReDim VAR_GraphData_NonRef(Indice_Backup).EditPoints_Value(3, 1)
                VAR_GraphData_Ref(Indice_Backup).EditPoints_NbPoints = indV_Ref
                VAR_GraphData_NonRef(Indice_Backup).EditPoints_NbPoints = indV_NonRef
                ' With no accepted point there is no span to place the curve on, so the curve is
                ' not built either.
                If nbp = 0 Then GoTo Pas_certaines_valeurs
                For ip = 1 To nbp
                    With VAR_GraphData(Indice_Backup)
                        Dim typ_pt As Double = .EditPoints_Value(Value_Code, ip)
                        ' Codes 0 and 2 go to the Ref set and code 1 to NonRef. Any other code
                        ' appears only in the combined set. Only X and Y are copied, so the code
                        ' column of the split sets is not written.
                        If typ_pt = 0 Or typ_pt = 2 Then
                            indV_Ref = indV_Ref + 1
                            ReDim Preserve VAR_GraphData_Ref(Indice_Backup).EditPoints_Value(3, indV_Ref)
                            VAR_GraphData_Ref(Indice_Backup).EditPoints_NbPoints = indV_Ref
                            VAR_GraphData_Ref(Indice_Backup).EditPoints_Value(Value_X, indV_Ref) = .EditPoints_Value(Value_X, ip)
                            VAR_GraphData_Ref(Indice_Backup).EditPoints_Value(Value_Y, indV_Ref) = .EditPoints_Value(Value_Y, ip)
                        ElseIf typ_pt = 1 Then
                            indV_NonRef = indV_NonRef + 1
                            ReDim Preserve VAR_GraphData_NonRef(Indice_Backup).EditPoints_Value(3, indV_NonRef)
                            VAR_GraphData_NonRef(Indice_Backup).EditPoints_NbPoints = indV_NonRef
                            VAR_GraphData_NonRef(Indice_Backup).EditPoints_Value(Value_X, indV_NonRef) = .EditPoints_Value(Value_X, ip)
                            VAR_GraphData_NonRef(Indice_Backup).EditPoints_Value(Value_Y, indV_NonRef) = .EditPoints_Value(Value_Y, ip)
                        End If
                    End With
                Next ip
                'Controle et calcul des points theoriques
                nbp = VAR_DisplayGraph_XY(Indice_Backup).Analytical_NbPoints
                ' An unset analytical count defaults to 99 samples along X.
                If nbp = 0 Then nbp = 99
                VAR_GraphData(Indice_Backup).Analytical_NbPoints = nbp
                ReDim VAR_GraphData(Indice_Backup).Analytical_Value(3, nbp)
                ' In manual mode the curve spans the user range rather than the data span. Origine
                ' then pulls the start to 0, which widens either span.
                If Not VAR_DisplayGraph_XY(Indice_Backup).AutoX Then
                    MinX_Graph = VAR_DisplayGraph_XY(Indice_Backup).MinX_SI
                    MaxX_Graph = VAR_DisplayGraph_XY(Indice_Backup).MaxX_SI
                End If
                If VAR_DisplayGraph_XY(Indice_Backup).Origine Then
                    MinX_Graph = 0
                End If
                LargeurX = MaxX_Graph - MinX_Graph
                ' A single accepted point in auto mode gives zero width, so the curve is left out.
                If LargeurX < 0.000000000000000000000000000001 Then
                    GoTo Pas_certaines_valeurs
                End If
                Dim ipt As Integer
                For ipt = 1 To nbp
                    ' Samples are evenly spaced from MinX_Graph to MaxX_Graph, both ends included.
                    ' Example: 0 to 9.8e-6 with 99 samples gives a step of 1e-7. The sample is
                    ' already an inverse pressure, so it is used directly as invP.
                    P_bar = MinX_Graph + (ipt - 1) * LargeurX / (nbp - 1)
                    Dim invP As Double = P_bar 'au cours SI
                    VAR_GraphData(Indice_Backup).Analytical_Value(Value_X, ipt) = invP / factX
                    Dim K_Line As Double = Permeability.K_SI * (1.0# + Permeability.b_SI * invP)
                    VAR_GraphData(Indice_Backup).Analytical_Value(Value_Y, ipt) = K_Line / factY
                    VAR_GraphData(Indice_Backup).Analytical_Value(Value_Code, ipt) = 1.0#
                Next ipt
                'definition des references
                nbp = VAR_GraphData(Indice_Backup).Analytical_NbPoints
                ' The same curve is copied into both split sets, so the reference and
                ' non-reference views each show it alongside their own points.
                VAR_GraphData_Ref(Indice_Backup).Analytical_NbPoints = nbp
                VAR_GraphData_NonRef(Indice_Backup).Analytical_NbPoints = nbp
                ReDim VAR_GraphData_Ref(Indice_Backup).Analytical_Value(3, nbp)
                ReDim VAR_GraphData_NonRef(Indice_Backup).Analytical_Value(3, nbp)
                For ipt = 1 To nbp
                    VAR_GraphData_Ref(Indice_Backup).Analytical_Value(Value_X, ipt) = _
                    VAR_GraphData(Indice_Backup).Analytical_Value(Value_X, ipt)
                    VAR_GraphData_Ref(Indice_Backup).Analytical_Value(Value_Y, ipt) = _
                    VAR_GraphData(Indice_Backup).Analytical_Value(Value_Y, ipt)
                    VAR_GraphData_Ref(Indice_Backup).Analytical_Value(Value_Code, ipt) = _
                    VAR_GraphData(Indice_Backup).Analytical_Value(Value_Code, ipt)
                    VAR_GraphData_NonRef(Indice_Backup).Analytical_Value(Value_X, ipt) = _
                    VAR_GraphData(Indice_Backup).Analytical_Value(Value_X, ipt)
                    VAR_GraphData_NonRef(Indice_Backup).Analytical_Value(Value_Y, ipt) = _
                    VAR_GraphData(Indice_Backup).Analytical_Value(Value_Y, ipt)
                    VAR_GraphData_NonRef(Indice_Backup).Analytical_Value(Value_Code, ipt) = _
                    VAR_GraphData(Indice_Backup).Analytical_Value(Value_Code, ipt)
                Next ipt
            End With  'Display_Graph_XY(Indice_backup)
        End With  'Info_graph_XY(Indice_backup)
' Every normal exit passes through here, including the early jumps for empty ranges or bad
' pressures, and puts the graph number back into Indice.
Pas_certaines_valeurs:
        Indice = Indice_Backup
        Exit Sub
L1:      'PARTIE FAUTIVE
    End Sub

#End Region

#Region "Calcul des données graphiques pour le module USS"

    ''' <summary>
    ''' Builds the error history of an optimisation. X is the step number from 1 to NbSteps and Y is
    ''' GEN_Optim_Function.Ecart at that step. The values are stored both as measured points and as
    ''' a single simulation curve, then copied to Ref and NonRef. The panel captions and visibility
    ''' are set at the end even when there are no steps.
    ''' </summary>
    Sub PERM_Calcul_GraphData_Optim_USS()
        'Efface donnees actuelles
        GEN_Efface_GraphData()

        ' When neither the reference nor the non-reference point view is selected,
        ' EditPoints_Renamed is set. Otherwise it keeps its current value.
        If VAR_DisplayGraph_XY(Indice).Editpoints_Ref = False And VAR_DisplayGraph_XY(Indice).Editpoints_NonRef = False Then
            VAR_DisplayGraph_XY(Indice).EditPoints_Renamed = True
        End If
        With VAR_GraphData(Indice)
            Dim ind, nb_Pts As Integer
            ' The counts are written before the zero check, so with no steps both read 0 and the
            ' arrays are not resized.
            nb_Pts = GEN_Optim_Function.NbSteps
            .EditPoints_NbPoints = nb_Pts
            .Simulation_NbPoints = nb_Pts
            If nb_Pts = 0 Then GoTo Pas_O_pt
            .EditPoints_NbPoints = nb_Pts
            ReDim .EditPoints_Value(3, nb_Pts)
            ' Simulation arrays are laid out as (point, curve) with one curve. This is the
            ' transpose of the (field, point) layout of EditPoints_Value.
            ReDim .Simulation_Value_X(nb_Pts, 1)
            ReDim .Simulation_Value_Y(nb_Pts, 1)
            ReDim .Simulation_Value_Code(nb_Pts, 1)
            For ind = 1 To nb_Pts
                .EditPoints_Value(Value_X, ind) = ind
                .EditPoints_Value(Value_Y, ind) = GEN_Optim_Function.Ecart(ind)
                .EditPoints_Value(Value_Code, ind) = 1.0#
                .Simulation_Value_X(ind, 1) = ind
                .Simulation_Value_Y(ind, 1) = GEN_Optim_Function.Ecart(ind)
                .Simulation_Value_Code(ind, 1) = 1.0#
            Next ind
            ' Ref and NonRef receive copies of the whole set, so all three hold the same data. No
            ' split by code is needed, since every code here is 1.
            VAR_GraphData_Ref(Indice) = VAR_GraphData(Indice).Clone
            VAR_GraphData_NonRef(Indice) = VAR_GraphData(Indice).Clone
        End With


' These panel settings run whether or not any step exists.
Pas_O_pt:
        'Empeche l'utilisateur de rerentrer dans la definition des axes
        With VAR_DisplayGraph_XY(Indice)
            .FrameEditPoints_Caption = "Root mean square error"
            .FrameCurveBackUp_Caption = "Saved curve"
            .FrameAnalytical_Visible = False
            .FrameSimulation_Visible = False
        End With
    End Sub


    ''' <summary>
    ''' Builds pressure profiles along the sample length. Each result step i becomes one curve: X is
    ''' the node position Result_Length and Y is the pressure Result_PressProf(node, i).
    ''' Simulation_Value(Value_Y, i) stores that step's time in the Z unit. The backup run is drawn
    ''' the same way into the CurveBackUp arrays, and the final set is then copied to Ref and
    ''' NonRef.
    ''' </summary>
    Sub PERM_Calcul_GraphData_Profile_USS_XY()

        Dim ind, nb_Pts, i As Integer
        Dim Cx, CY, Cz As Double
        Dim Msg_UnitError As String = ""

        ' With On Error Resume Next a failing statement is skipped and execution carries on at the
        ' next one.
        On Error Resume Next
        'Remet a 0 les variables
        Msg_UnitError = "error in unit factor - PERM_Calcul_GraphData_XY"

        With VAR_InfoGraph_XY(Indice)

            If .UnitXFactor > 0.000000000000000000000000000001 Then
                ' Here the scale is the reciprocal of the factor and is multiplied in. This gives
                ' the same plotted value as the divisions in the other builders. Example:
                ' UnitXFactor 0.01 gives Cx 100, so a length of 0.05 plots as 5.
                Cx = 1.0# / .UnitXFactor
            Else
                MsgBox(Msg_UnitError)
                Cx = 1
            End If
            If .UnitYFactor > 0.000000000000000000000000000001 Then
                CY = 1.0# / .UnitYFactor
            Else
                MsgBox(Msg_UnitError)
                CY = 1
            End If


            ' The Z axis is forced to the time type and defaults to minutes when no unit is
            ' chosen. Its factor is looked up again on each call.
            .UnitZ_Type = "time"
            If .UnitZ = "" Then .UnitZ = "min"
            .UnitZFactor = Factor_Unit(.UnitZ_Type, .UnitZ)

            If .UnitZFactor > 0.000000000000000000000000000001 Then
                Cz = 1.0# / .UnitZFactor
            Else
                MsgBox(Msg_UnitError)
                Cz = 1
            End If

            'Efface donnees actuelles
            GEN_Efface_GraphData()
            With VAR_GraphData(Indice)
                ' nb_Pts is the number of stored result steps, which is the number of curves. ind
                ' below is the number of nodes per profile.
                nb_Pts = Permeability_USS.Result_NbPoints
                If nb_Pts = 0 Then GoTo Pas_Simulation

                'Dans le cas de recalibration, ne prendre en compte
                'que les donnees posterieures a une saturation donnee
                ind = Permeability_USS.P_Prof_NbPts
                ' Fewer than 3 profile nodes skip the current run's curves. PERM_USS_Pre_Graph
                ' sets the node count to 0 while it launches the graphs, so this branch is taken
                ' then.
                If ind < 3 Then GoTo Pas_Simulation
                .Simulation_NbPoints = ind
                .Simulation_NbCurves = nb_Pts
                ' Arrays are laid out as (node, curve). Every curve shares the same X positions,
                ' taken from Result_Length for each node.
                ReDim .Simulation_Value_X(ind, nb_Pts)
                ReDim .Simulation_Value_Y(ind, nb_Pts)
                ReDim .Simulation_Value_Code(ind, nb_Pts)
                For i = 1 To nb_Pts
                    For ind = 1 To Permeability_USS.P_Prof_NbPts
                        .Simulation_Value_X(ind, i) = Permeability_USS.Result_Length(ind) * Cx
                        .Simulation_Value_Y(ind, i) = Permeability_USS.Result_PressProf(ind, i) * CY
                        .Simulation_Value_Code(ind, i) = 1.0#
                    Next ind
                Next i
                ' Only the Value_Y row of Simulation_Value is filled, with one time value per
                ' curve.
                ReDim .Simulation_Value(3, nb_Pts)


                If Cz > 0.000000000000000000000000000001 Then
                    For i = 1 To nb_Pts
                        .Simulation_Value(Value_Y, i) = Permeability_USS.Result_Time(i) * Cz
                    Next i
                End If
            End With

Pas_Simulation:
            ' The backup run is handled independently of the current run, so its profiles still
            ' appear when the current run has none.
            nb_Pts = Permeability_USS_BckUp.Result_NbPoints
            If nb_Pts = 0 Then GoTo Pas_BackUp


            'Dans le cas de recalibration, ne prendre en compte
            'que les donnees posterieures a une saturation donnee

            ind = Permeability_USS_BckUp.P_Prof_NbPts
            If ind < 3 Then GoTo Pas_BackUp

            With VAR_GraphData(Indice)
                .CurveBackUp_NbPoints = ind
                .CurveBackUp_NbCurves = nb_Pts
                ReDim .CurveBackUp_Value_X(ind, nb_Pts)
                ReDim .CurveBackUp_Value_Y(ind, nb_Pts)
                ReDim .CurveBackUp_Value_Code(ind, nb_Pts)
                For i = 1 To nb_Pts
                    For ind = 1 To Permeability_USS_BckUp.P_Prof_NbPts
                        .CurveBackUp_Value_X(ind, i) = Permeability_USS_BckUp.Result_Length(ind) * Cx
                        .CurveBackUp_Value_Y(ind, i) = Permeability_USS_BckUp.Result_PressProf(ind, i) * CY
                        .CurveBackUp_Value_Code(ind, i) = 1.0#
                    Next ind
                Next i
                ReDim .CurveBackUp_Value(3, nb_Pts)

                If Cz > 0.000000000000000000000000000001 Then
                    For i = 1 To nb_Pts
                        .CurveBackUp_Value(Value_Y, i) = _
                        Permeability_USS_BckUp.Result_Time(i) * Cz
                    Next i
                End If
            End With
        End With

        'Definit les references (simulation = ref) seulement si calcul original
Pas_BackUp:
        ' Ref and NonRef become full copies of the final set, so every view shows the same
        ' profiles. This runs on every path, including when neither run has data.
        VAR_GraphData_Ref(Indice) = VAR_GraphData(Indice).Clone
        VAR_GraphData_NonRef(Indice) = VAR_GraphData(Indice).Clone
    End Sub

#End Region

#Region "Calcul des données graphiques pour le module USS"

    ''' <summary>
    ''' Builds the time graphs of the USS model: graphs 7, 8, 13 and 14, plus graph 9, which shows 7
    ''' and 8 together. For each source index it starts from a copy of an existing set of the graph.
    ''' It fills in measured points, the analytical curve, the current and backup simulations and
    ''' the optimized curve, then writes the copy back. For graph 9, source 7 is stored as the Ref
    ''' set and source 8 as the NonRef set, so the two curves sit side by side. Optimisation knots
    ''' are added last for graphs 7 to 9 and 14.
    ''' </summary>
    Sub PERM_Calcul_GraphData_USS_XY()
        'Definition du type de graphe utilise et de la construction
        ' a partir des donnees XY

        Dim Indice_backup As Integer
        Dim nbp As Integer
        Dim Cstx, Csty As Double
        Dim Xmin, Xmax, Dx As Double
        Dim VAR_backup As GraphData

        Dim Msg_UnitError As String = ""

        ' Errors are skipped statement by statement. The loop below also reassigns the shared
        ' Indice, which is restored at the end.
        On Error Resume Next
        Indice_backup = Indice
        'Remet a 0 les variables
        Msg_UnitError = "error in unit factor - PERM_Calcul_GraphData_XY"

        With VAR_InfoGraph_XY(Indice)

            If .UnitXFactor > 0.000000000000000000000000000001 Then
                Cstx = 1.0# / .UnitXFactor
            Else
                MsgBox(Msg_UnitError)
                Cstx = 1
            End If
            If .UnitYFactor > 0.000000000000000000000000000001 Then
                Csty = 1.0# / .UnitYFactor
            Else
                MsgBox(Msg_UnitError)
                Csty = 1
            End If

            GEN_Efface_GraphData()

            'Controle et calcul des points theoriques
            Dim flag_ok As Boolean
            Dim x_graph, y_graph As Double

            With VAR_DisplayGraph_XY(Indice)
                ' In auto mode X runs from 0 to the simulated duration, widened to the largest
                ' measured X of the data sets involved. Graph 9 looks at both 7 and 8.
                If Not .AutoX Then
                    Xmin = .MinX_SI
                    Xmax = .MaxX_SI
                Else
                    Xmin = 0
                    Xmax = PERM_Misc.Permeability_USS.Duration_SI
                    If Indice = 9 Then
                        If VAR_InfoProperties(7).LargerX_Values_SI > Xmax Then Xmax = VAR_InfoProperties(7).LargerX_Values_SI
                        If VAR_InfoProperties(8).LargerX_Values_SI > Xmax Then Xmax = VAR_InfoProperties(8).LargerX_Values_SI
                    Else
                        If VAR_InfoProperties(Indice).LargerX_Values_SI > Xmax Then Xmax = VAR_InfoProperties(Indice).LargerX_Values_SI
                    End If
                End If
                Dx = Xmax - Xmin
                Dim debut As Integer, fin As Integer

                Select Case Indice
                    Case 9
                        debut = 7
                        fin = 8
                    Case Else
                        debut = Indice_backup
                        fin = Indice_backup
                End Select

                Dim ipt As Integer
                ' Indice is the loop variable here. Anything that reads Indice while the loop runs
                ' sees the source index, 7 or 8 for graph 9, rather than the graph number.
                For Indice = debut To fin

                    ' The difference picks which existing set of the graph is copied as the
                    ' starting point: 0 the main set, 1 NonRef, 2 Ref. Example: graph 9 with
                    ' source 8 gives 1.
                    Select Case Indice_backup - Indice
                        Case 0
                            VAR_backup = VAR_GraphData(Indice_backup).Clone
                        Case 1
                            VAR_backup = VAR_GraphData_NonRef(Indice_backup).Clone
                        Case 2
                            VAR_backup = VAR_GraphData_Ref(Indice_backup).Clone
                    End Select

                    With VAR_backup
#Region "Calcul des données experimentales"
                        ' Measured points keep their code from the data; only X and Y are scaled.
                        ' With no points, the copy keeps whatever edit points it already held.
                        nbp = VAR_EditPoints(Indice).NbPoints
                        If nbp > 0 Then
                            .EditPoints_NbPoints = nbp
                            ReDim .EditPoints_Value(3, nbp)
                            For ipt = 1 To nbp
                                .EditPoints_Value(Value_X, ipt) = Cstx * VAR_EditPoints(Indice).Values_SI(Value_X, ipt)
                                .EditPoints_Value(Value_Y, ipt) = Csty * VAR_EditPoints(Indice).Values_SI(Value_Y, ipt)
                                .EditPoints_Value(Value_Code, ipt) = VAR_EditPoints(Indice).Values_SI(Value_Code, ipt)
                            Next ipt
                        End If
#End Region

                        ' Sources above 14 get measured points only; the model curves are skipped.
                        If Indice > 14 Then GoTo Pas_USS


                        ' A zero or inverted X span leaves out the analytical curve but still
                        ' collects the simulation results.
                        If Dx < 0.000000000000000000000000000001 Then GoTo Pas_CurvesUSS

#Region "Calcul des courbes théoriques"
                        'Controle et calcul des points theoriques
                        nbp = VAR_DisplayGraph_XY(Indice_backup).Analytical_NbPoints
                        If nbp = 0 Then
                            nbp = 50 'Valeur par defaut
                        End If

                        ' The curve is rebuilt from empty and only samples the model accepts are
                        ' added. Example: 50 samples over 0 to 4900 s give a step of 100 s.
                        ' Samples whose dimensionless X falls outside [0, 1], or for which
                        ' Calcul_Analytical clears flag_ok, are left out, so the count can end
                        ' below 50.
                        .Analytical_NbPoints = 0
                        ReDim .Analytical_Value(3, 1)
                        For ipt = 1 To nbp
                            x_graph = Xmin + (ipt - 1) * Dx / (nbp - 1)
                            Dim XAdim As Double = GEN_Calcul_XAdim(x_graph)
                            If XAdim < 0.0# Then GoTo Next_Ipt
                            If XAdim > 1.0# Then GoTo Next_Ipt
                            Call Calcul_Analytical(XAdim, y_graph, flag_ok)
                            If Not flag_ok Then GoTo Next_Ipt
                            .Analytical_NbPoints = .Analytical_NbPoints + 1
                            ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                            .Analytical_Value(Value_X, .Analytical_NbPoints) = x_graph * Cstx
                            .Analytical_Value(Value_Y, .Analytical_NbPoints) = y_graph * Csty
                            .Analytical_Value(Value_Code, .Analytical_NbPoints) = 1.0#
Next_Ipt:
                        Next ipt
#End Region

Pas_CurvesUSS:

#Region "Récupération des points de simulation (non optimisés)"
                        ' Current simulation results form one curve indexed by result step, with
                        ' time as X.
                        nbp = PERM_Misc.Permeability_USS.Result_NbPoints
                        If nbp = 0 Then GoTo Pas_Simulation
                        .Simulation_NbPoints = nbp
                        ReDim .Simulation_Value_X(nbp, 1)
                        ReDim .Simulation_Value_Y(nbp, 1)
                        ReDim .Simulation_Value_Code(nbp, 1)
                        For ipt = 1 To nbp
                            x_graph = PERM_Misc.Permeability_USS.Result_Time(ipt)
                            .Simulation_Value_X(ipt, 1) = x_graph * Cstx
                            ' Graph 13 plots Result_Masse_Sample and graph 14 the difference of
                            ' pressure rows 1 and 2. Other sources read the pressure row that
                            ' matches their own index.
                            If Indice = 13 Then
                                'Flow
                                y_graph = PERM_Misc.Permeability_USS.Result_Masse_Sample(ipt)
                            ElseIf Indice = 14 Then
                                'DP_in_out
                                y_graph = _
                                PERM_Misc.Permeability_USS.Result_Pressure(1, ipt) - _
                                PERM_Misc.Permeability_USS.Result_Pressure(2, ipt)
                            Else
                                y_graph = _
                                PERM_Misc.Permeability_USS.Result_Pressure(Indice - 6, ipt)
                                'indice - 6 au lieu de - 1 pour passer de 7 a 1 avec Pin et 2 avec Pout, 3 flow.
                            End If
                            .Simulation_Value_Y(ipt, 1) = y_graph * Csty
                            .Simulation_Value_Code(ipt, 1) = 1.0#
                        Next ipt
#End Region

Pas_Simulation:

#Region "Récupération des points de simulation (non optimisés)"
                        ' The backup run is mapped with the same rules as the current run, into
                        ' the CurveBackUp arrays.
                        nbp = PERM_Misc.Permeability_USS_BckUp.Result_NbPoints
                        If nbp = 0 Then GoTo Pas_CurveBackUp
                        .CurveBackUp_NbPoints = nbp
                        ReDim .CurveBackUp_Value_X(nbp, 1)
                        ReDim .CurveBackUp_Value_Y(nbp, 1)
                        ReDim .CurveBackUp_Value_Code(nbp, 1)
                        For ipt = 1 To nbp
                            x_graph = PERM_Misc.Permeability_USS_BckUp.Result_Time(ipt)
                            .CurveBackUp_Value_X(ipt, 1) = x_graph * Cstx
                            If Indice = 13 Then
                                'Flow
                                y_graph = PERM_Misc.Permeability_USS_BckUp.Result_Masse_Sample(ipt)
                            ElseIf Indice = 14 Then
                                'DP_in_out
                                y_graph = _
                                PERM_Misc.Permeability_USS_BckUp.Result_Pressure(1, ipt) - _
                                PERM_Misc.Permeability_USS_BckUp.Result_Pressure(2, ipt)
                            Else
                                y_graph = _
                                PERM_Misc.Permeability_USS_BckUp.Result_Pressure(Indice - 6, ipt)
                                'indice - 6 au lieu de - 1 pour passer de 7 a 1 avec Pin et 2 avec Pout, 3 flow.
                            End If
                            .CurveBackUp_Value_Y(ipt, 1) = y_graph * Csty
                            .CurveBackUp_Value_Code(ipt, 1) = 1.0#
                        Next ipt
#End Region

Pas_CurveBackUp:
                        'Collecte de données optimisées et reculées s'il y a lieu
#Region "Courbes optimisées"
                        ' Only sources 7, 8 and 14 get optimized curves. Other sources keep
                        ' whatever optimized data the copy held.
                        Select Case Indice
                            Case 7 To 8
                                nbp = PERM_Misc.Permeability_USS.Optimized_NbPoints(Indice - 6)
                                If nbp = 0 Then Exit Select
                                .Optimized_NbPoints = nbp
                                ReDim .Optimized_Value(3, nbp)
                                For ipt = 1 To nbp
                                    x_graph = PERM_Misc.Permeability_USS.Optimized_Time(Indice - 6, ipt)
                                    .Optimized_Value(Value_X, ipt) = x_graph * Cstx
                                    y_graph = PERM_Misc.Permeability_USS.Optimized_Pressure(Indice - 6, ipt)
                                    .Optimized_Value(Value_Y, ipt) = y_graph * Csty
                                    .Optimized_Value(Value_Code, ipt) = 1.0#
                                Next ipt
                            Case 14
                                ' The difference curve needs both the inlet and outlet rows to be
                                ' known, so a zero K_In or K_Out leaves it out.
                                If (PERM_Misc.Permeability_USS.K_In = 0) Or (PERM_Misc.Permeability_USS.K_Out = 0) Then
                                    Exit Select
                                End If
                                ' The shorter of the two optimized series bounds the loop, so both
                                ' pressure rows have a value at every index. Example: 120 inlet
                                ' and 118 outlet points give 118. Time is taken from the K_In row.
                                If PERM_Misc.Permeability_USS.Optimized_NbPoints(1) > PERM_Misc.Permeability_USS.Optimized_NbPoints(2) Then
                                    nbp = PERM_Misc.Permeability_USS.Optimized_NbPoints(2)
                                Else
                                    nbp = PERM_Misc.Permeability_USS.Optimized_NbPoints(1)
                                End If
                                If nbp = 0 Then Exit Select
                                .Optimized_NbPoints = nbp
                                ReDim .Optimized_Value(3, nbp)
                                For ipt = 1 To nbp
                                    x_graph = PERM_Misc.Permeability_USS.Optimized_Time(PERM_Misc.Permeability_USS.K_In, ipt)
                                    .Optimized_Value(Value_X, ipt) = x_graph * Cstx
                                    y_graph = _
                                    PERM_Misc.Permeability_USS.Optimized_Pressure(1, ipt) - _
                                    PERM_Misc.Permeability_USS.Optimized_Pressure(2, ipt)
                                    .Optimized_Value(Value_Y, ipt) = y_graph * Csty
                                    .Optimized_Value(Value_Code, ipt) = 1.0#
                                Next ipt
                        End Select
#End Region

                    End With  'VAR_Backup

Pas_USS:
#Region "définition des références et des cures oubliées"
                    ' Source 0 writes the same copy to all three sets. For graph 9, source 7 fills
                    ' only Ref and source 8 only NonRef, so the loop does not write the main set.
                    Select Case Indice_backup - Indice
                        Case 0
                            'Definit les references (simulation=ref) seulement si calcul original
                            VAR_GraphData(Indice_backup) = VAR_backup.Clone
                            VAR_GraphData_Ref(Indice_backup) = VAR_backup.Clone
                            VAR_GraphData_NonRef(Indice_backup) = VAR_backup.Clone

                        Case 1
                            VAR_GraphData_NonRef(Indice_backup) = VAR_backup.Clone

                        Case 2
                            VAR_GraphData_Ref(Indice_backup) = VAR_backup.Clone
                    End Select
#End Region
                Next Indice

                ' When the backup flag of the graph is set, the fresh simulation is handed to
                ' GEN_BackUp_Curve_SimToBackUp once all sets are built.
                If Navigation.Flag_BackUpCurve(Indice_backup) = True Then
                    GEN_BackUp_Curve.GEN_BackUp_Curve_SimToBackUp(Indice_backup)
                End If

                ' Indice is restored before the knot step, so the knots go to the graph's own main
                ' set.
                Indice = Indice_backup
                Select Case Indice
                    Case 7 To 9, 14
                        With VAR_GraphData(Indice)
                            ' Knots are placed only when the optimisation has a total point count.
                            ' GEN_Calcul_Abscisse spreads their X over the cost bounds when
                            ' Borne_Cout_Active is set, and over 0 to the duration otherwise,
                            ' using the output's base and log-scale settings. Only the X row is
                            ' filled.
                            If PERM_Misc.Permeability_USS.NbPoints_Opt_Tot = 0 Then
                                Exit Select
                            End If

                            'Valeurs des noeuds
                            .Knots_NbPoints = PERM_Misc.Permeability_USS.NbPoints_Opt_Tot
                            ReDim .Knots_Value(2, .Knots_NbPoints)
                            ' abscisses has Knots_NbPoints as its upper bound; indices 1 to n are
                            ' used and index 0 is left spare.
                            Dim abscisses(.Knots_NbPoints) As Double
                            If PERM_Misc.Permeability_USS.Borne_Cout_Active Then
                                Call GEN_Calcul_Abscisse(PERM_Misc.Permeability_USS.NbPoints_Opt_Tot, PERM_Misc.Permeability_USS.Borne_Cout_SI(1), PERM_Misc.Permeability_USS.Borne_Cout_SI(2), abscisses, Simul_Output.Base, Simul_Output.LogScale, Simul_Output.Logscale_Reverse)
                            Else
                                Call GEN_Calcul_Abscisse(PERM_Misc.Permeability_USS.NbPoints_Opt_Tot, 0, PERM_Misc.Permeability_USS.Duration_SI, abscisses, Simul_Output.Base, Simul_Output.LogScale, Simul_Output.Logscale_Reverse)
                            End If

                            Dim j As Integer
                            For j = 1 To .Knots_NbPoints
                                .Knots_Value(Value_X, j) = abscisses(j) * Cstx
                            Next j
                        End With
                End Select
            End With  'Display_Graph_XY(Indice_backup)

        End With  'Info_graph_XY(Indice_backup)
        Indice = Indice_backup
    End Sub

#End Region

#Region "Calcul des données graphiques"

    ''' <summary>
    ''' Builds the general permeability graphs: Darcy, Forchheimer, inlet and outlet pressure, and
    ''' any index not handled by another builder. Measured X/Y pairs are scaled, filtered and split
    ''' by symbol code into Ref and NonRef. Unless Permeability.Curve_Impossible is set, an
    ''' analytical curve is also sampled over the X range. Indice is not switched to a data set
    ''' number here, so the data and the output share one index.
    ''' </summary>
    Sub PERM_Calcul_GraphData_XY()

        Dim Msg_UnitError As String = ""
        If (Indice = 0) Then Exit Sub
        ' Sauvegarde un indice
        On Error GoTo L0
        Dim Indice_Backup As Integer
        Dim Cstx, Csty As Double
        Dim Y_brut As Double
        Indice_Backup = Indice
        Msg_UnitError = "error in unit factor - PERM_Calcul_GraphData_XY"
        With VAR_InfoGraph_XY(Indice_Backup)
            If .UnitXFactor > 0.000000000000000000000000000001 Then
                Cstx = .UnitXFactor
            Else
                MsgBox(Msg_UnitError)
                Cstx = 1
            End If
            If .UnitYFactor > 0.000000000000000000000000000001 Then
                Csty = .UnitYFactor
            Else
                MsgBox(Msg_UnitError)
                Csty = 1
            End If
            'Efface donnees actuelles
            GEN_Efface_GraphData()
            Dim XMin As Double
            Dim XMax As Double
            Dim LargeurX As Double
            With VAR_DisplayGraph_XY(Indice_Backup)
                If Not .AutoX Then
                    XMin = .MinX_SI
                    XMax = .MaxX_SI
                Else
                    ' Auto mode takes the range of the measured X values. The maximum is replaced
                    ' by Calcul_Qmax_SI when Calcul_Qmax_Default is False.
                    XMin = VAR_InfoProperties(Indice_Backup).LowerX_Values_SI
                    XMax = VAR_InfoProperties(Indice_Backup).LargerX_Values_SI

                    If Permeability.Calcul_Qmax_Default = False Then
                        XMax = Permeability.Calcul_Qmax_SI
                    End If
                End If

                LargeurX = XMax - XMin
                ' A zero or inverted range leaves the graph empty after the erase.
                If LargeurX < 0.000000000000000000000000000001 Then
                    Exit Sub
                End If
                With VAR_GraphData(Indice_Backup)
                    Dim pas As Integer
                    pas = VAR_DataPoints(Indice).NbPoints

                    If (pas <> 0) Then

                        'Controle et mise en forme des points de mesure
                        .EditPoints_NbPoints = 0
                        ' The array is sized for all data points at once. EditPoints_NbPoints
                        ' counts only the points kept, so trailing columns can stay unused.
                        ReDim .EditPoints_Value(3, pas)
                        Dim ip As Integer
                        For ip = 1 To pas
                            Dim X_brut As Double = VAR_DataPoints(Indice).Values_SI(Value_X, ip)
                            Y_brut = VAR_DataPoints(Indice).Values_SI(Value_Y, ip)

                            ' A Y value above 1e90 is not plotted. X limits are applied only in
                            ' manual mode.
                            If Y_brut > 1.0E+90 Then GoTo Error_25

                            If Not VAR_DisplayGraph_XY(Indice).AutoX Then
                                If X_brut < XMin Or X_brut > XMax Then GoTo Error_25
                            End If

                            .EditPoints_NbPoints = .EditPoints_NbPoints + 1

                            .EditPoints_Value(Value_X, .EditPoints_NbPoints) = X_brut / Cstx
                            .EditPoints_Value(Value_Y, .EditPoints_NbPoints) = Y_brut / Csty
                            ' The code comes from PERM_Misc.Permeability and is indexed by the raw
                            ' data position ip, not by the kept count.
                            .EditPoints_Value(Value_Code, .EditPoints_NbPoints) = _
                            PERM_Misc.Permeability.Data_Symbols(ip)
Error_25:
                        Next ip
                    End If
                End With
                'definition des references, suivant si le point exp est
                'considere comme une reference
                With VAR_GraphData_Ref(Indice_Backup)
                    ' Both split sets are reset to one empty column before they are refilled.
                    ReDim .EditPoints_Value(3, 1)
                End With
                With VAR_GraphData_NonRef(Indice_Backup)
                    ReDim .EditPoints_Value(3, 1)
                End With

                Dim j, nbp, ii_ref As Integer, ii_nonref As Integer

                With VAR_GraphData(Indice_Backup)

                    nbp = .EditPoints_NbPoints
                    ' With no kept point the routine ends here, so no analytical curve is built.
                    If nbp = 0 Then Exit Sub

                    For j = 1 To nbp
                        Dim types As Double = .EditPoints_Value(Value_Code, j)
                        ' Same code rule as the other builders: 0 or 2 is a reference point and 1
                        ' is a non-reference point.
                        If types = 0 Or types = 2 Then
                            ii_ref = ii_ref + 1
                            ReDim Preserve VAR_GraphData_Ref(Indice_Backup).EditPoints_Value(3, ii_ref)
                            VAR_GraphData_Ref(Indice_Backup).EditPoints_NbPoints = ii_ref
                            VAR_GraphData_Ref(Indice_Backup).EditPoints_Value(Value_X, ii_ref) = .EditPoints_Value(Value_X, j)
                            VAR_GraphData_Ref(Indice_Backup).EditPoints_Value(Value_Y, ii_ref) = .EditPoints_Value(Value_Y, j)
                        ElseIf types = 1 Then
                            ii_nonref = ii_nonref + 1
                            ReDim Preserve VAR_GraphData_NonRef(Indice_Backup).EditPoints_Value(3, ii_nonref)
                            VAR_GraphData_NonRef(Indice_Backup).EditPoints_NbPoints = ii_nonref
                            VAR_GraphData_NonRef(Indice_Backup).EditPoints_Value(Value_X, ii_nonref) = .EditPoints_Value(Value_X, j)
                            VAR_GraphData_NonRef(Indice_Backup).EditPoints_Value(Value_Y, ii_nonref) = .EditPoints_Value(Value_Y, j)
                        End If
                    Next j

                End With
            End With

            ' PERM_Lance_Graph_XY sets Curve_Impossible when the needed constant pressures are
            ' missing or temperature varies. In that case no analytical points are computed.
            If Permeability.Curve_Impossible Then
                'l'utlisateur na pas donné assez donnnées-> pas de courbes théoriques possibles (sans avoir été utiliser le programme afin de chercher le paramètre manquant virtuel)
            Else
                With VAR_GraphData(Indice_Backup)
                    'Controle et calcul des points theoriques
                    Dim nbp As Integer = VAR_DisplayGraph_XY(Indice_Backup).Analytical_NbPoints
                    ' Defaults to 99 evenly spaced samples. Origine moves the start to 0 for the
                    ' curve only, after the measured points were already filtered.
                    If nbp = 0 Then nbp = 99
                    ReDim .Analytical_Value(3, 1)
                    If VAR_DisplayGraph_XY(Indice_Backup).Origine Then
                        XMin = 0
                    End If
                    .Analytical_NbPoints = 0
                    Dim ipt As Integer
                    For ipt = 1 To nbp
                        ' The abscissa sample runs from XMin to XMax, both ends included, and is
                        ' passed as the third argument of the K routines.
                        Dim P_bar As Double = XMin + (ipt - 1) * (XMax - XMin) / (nbp - 1)

                        ' Offset-corrected constant pressures and the reference density and
                        ' viscosity describe one experimental condition for the whole curve.
                        Dim P_pq_bar As Double = _
                        Permeability.Data_PQ_Constant_SI - Permeability.Data_PQ_Offset_SI
                        Dim P_atm_bar As Double = _
                        Permeability.Data_Patm_Constant_SI - Permeability.Data_Patm_Offset_SI
                        Dim Rho As Double = Permeability.Calcul_Rho_Ref
                        Dim Mu As Double = Permeability.Calcul_Mu_Ref

                        Dim P_in_bar, P_out_bar As Double
                        Dim flag_K As Boolean
                        ' A constant inlet pressure selects PERM_Calcul_K_Pin and a constant
                        ' outlet pressure selects PERM_Calcul_K_Pout. When both are constant, both
                        ' run, the outlet call last.
                        If Permeability.Data_Pin_Constant Then
                            P_in_bar = Permeability.Data_Pin_Constant_SI - Permeability.Data_Pin_Offset_SI
                            Call PERM_Calcul_K_Pin(Y_brut, P_in_bar, P_bar, P_out_bar, P_pq_bar, P_atm_bar, Rho, Mu, flag_K)
                        End If
                        If Permeability.Data_Pout_Constant Then
                            P_out_bar = Permeability.Data_Pout_Constant_SI - Permeability.Data_Pout_Offset_SI
                            Call PERM_Calcul_K_Pout(Y_brut, P_in_bar, P_bar, P_out_bar, P_pq_bar, P_atm_bar, Rho, Mu, flag_K)
                        End If
                        Dim y_graph As Double
                        ' Darcy and Forchheimer plot Y_brut as it stands after these calls; it
                        ' entered holding the last measured Y read above. Graph 3 plots the inlet
                        ' pressure and graph 4 the outlet pressure. Any other index assigns
                        ' nothing here, so y_graph stays 0.
                        Select Case Indice
                            Case 1 'Classical Darcy
                                y_graph = Y_brut
                            Case 2  'Forchheimer
                                y_graph = Y_brut
                            Case 3  'Pin
                                y_graph = P_in_bar
                            Case 4  'Pout
                                y_graph = P_out_bar
                        End Select

                        ' Samples above 1e90 are dropped, so the curve can end with fewer than nbp
                        ' points.
                        If y_graph > 1.0E+90 Then GoTo Next_Ip
                        .Analytical_NbPoints = .Analytical_NbPoints + 1
                        ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                        .Analytical_Value(Value_X, .Analytical_NbPoints) = P_bar / Cstx
                        .Analytical_Value(Value_Y, .Analytical_NbPoints) = y_graph / Csty
                        .Analytical_Value(Value_Code, .Analytical_NbPoints) = 1.0#
Next_Ip:
                    Next ipt
                End With
            End If

            'definition des references
            With VAR_GraphData(Indice_Backup)
                ' When no curve point exists, the routine ends before copying to the split sets.
                Dim nbp As Integer = .Analytical_NbPoints
                If nbp = 0 Then Exit Sub
                VAR_GraphData_Ref(Indice_Backup).Analytical_NbPoints = nbp
                VAR_GraphData_NonRef(Indice_Backup).Analytical_NbPoints = nbp
                ReDim VAR_GraphData_Ref(Indice_Backup).Analytical_Value(3, nbp)
                ReDim VAR_GraphData_NonRef(Indice_Backup).Analytical_Value(3, nbp)
                Dim ipt As Integer
                For ipt = 1 To nbp
                    VAR_GraphData_Ref(Indice_Backup).Analytical_Value(Value_X, ipt) = .Analytical_Value(Value_X, ipt)
                    VAR_GraphData_Ref(Indice_Backup).Analytical_Value(Value_Y, ipt) = .Analytical_Value(Value_Y, ipt)
                    VAR_GraphData_Ref(Indice_Backup).Analytical_Value(Value_Code, ipt) = .Analytical_Value(Value_Code, ipt)
                    VAR_GraphData_NonRef(Indice_Backup).Analytical_Value(Value_X, ipt) = .Analytical_Value(Value_X, ipt)
                    VAR_GraphData_NonRef(Indice_Backup).Analytical_Value(Value_Y, ipt) = .Analytical_Value(Value_Y, ipt)
                    VAR_GraphData_NonRef(Indice_Backup).Analytical_Value(Value_Code, ipt) = .Analytical_Value(Value_Code, ipt)
                Next ipt
            End With
        End With
        Indice = Indice_Backup
        Exit Sub

L0:      'PARTIE FAUTIVE
    End Sub

#End Region

#Region "Calcul des données graphiques Y vs Y"

    ''' <summary>
    ''' Builds a parity plot. For each measured point, X is the measured value from the Y column of
    ''' the data set. Y is the value PERM_Calcul_K_Pm computes back from that point's pressures,
    ''' flow, density and viscosity. Agreement between the two puts a point on the 1:1 line, drawn
    ''' as a two-point analytical curve. As in the Klinkenberg builder, the data set is chosen by
    ''' fluid type.
    ''' </summary>
    Sub PERM_Calcul_GraphData_YvsY_XY()

        Dim Msg_UnitError As String = ""
        If (Indice = 0) Then Exit Sub
        ' Sauvegarde un indice
        On Error GoTo L0
        Dim Indice_Backup As Integer = Indice
        Dim Cstx, Csty As Double
        Dim MinX_Graph, MaxX_Graph As Double
        Select Case PERM_Misc.PermFluid.Type_Fluid
            Case "liquid"
                Indice = 1
            Case "gas"
                Indice = 2
        End Select
        Msg_UnitError = "error in unit factor - PERM_Calcul_GraphData_XY"
        With VAR_InfoGraph_XY(Indice_Backup)
            If .UnitXFactor > 0.000000000000000000000000000001 Then
                Cstx = .UnitXFactor
            Else
                MsgBox(Msg_UnitError)
                Cstx = 1
            End If
            If .UnitYFactor > 0.000000000000000000000000000001 Then
                Csty = .UnitYFactor
            Else
                MsgBox(Msg_UnitError)
                Csty = 1
            End If
            'Efface donnees actuelles
            GEN_Efface_GraphData()
            Dim XMin As Double
            Dim XMax As Double
            Dim LargeurX As Double
            With VAR_DisplayGraph_XY(Indice_Backup)
                If Not .AutoX Then
                    XMin = .MinX_SI
                    XMax = .MaxX_SI
                Else
                    XMin = 0
                    XMax = Infini100
                End If
                LargeurX = XMax - XMin
                ' An empty or inverted manual range jumps to the end with nothing built.
                If LargeurX < 0.000000000000000000000000000001 Then
                    GoTo Pas_de_points
                End If
                With VAR_GraphData(Indice_Backup)
                    'Controle et mise en forme des points de mesure
                    Dim nbp As Integer
                    nbp = VAR_DataPoints(Indice).NbPoints
                    Dim ip As Integer
                    If (nbp = 0) Then GoTo Pas_Donnees
                    .EditPoints_NbPoints = 0
                    ReDim .EditPoints_Value(3, nbp)

                    MinX_Graph = Infini100
                    MaxX_Graph = 0.0#
                    For ip = 1 To nbp

                        ' The measured value is the abscissa. The same 1e90 and range filters as
                        ' elsewhere apply, and the kept values set the ends of the diagonal.
                        Dim invP As Double = VAR_DataPoints(Indice).Values_SI(Value_Y, ip)

                        If invP > 1.0E+90 Then GoTo Error_25
                        If invP < XMin Or invP > XMax Then GoTo Error_25
                        If invP < MinX_Graph Then MinX_Graph = invP
                        If invP > MaxX_Graph Then MaxX_Graph = invP

                        .EditPoints_NbPoints = .EditPoints_NbPoints + 1
                        .EditPoints_Value(Value_X, .EditPoints_NbPoints) = invP / Cstx

                        Dim flow As Double = VAR_DataPoints(Indice).Values_SI(Value_X, ip)
                        Dim P_pq_bar As Double = _
                        Permeability.Data_PQ_SI(ip) - _
                        Permeability.Data_PQ_Offset_SI
                        Dim P_out_bar As Double = _
                        Permeability.Data_Pout_SI(ip) - _
                        Permeability.Data_Pout_Offset_SI
                        Dim P_in_bar As Double = _
                        Permeability.Data_Pin_SI(ip) - _
                        Permeability.Data_Pin_Offset_SI
                        Dim P_atm_bar As Double = _
                        Permeability.Data_Patm_SI(ip) - _
                        Permeability.Data_Patm_Offset_SI
                        Dim Rho, Mu As Double
                        ' With the temperature flag set, density and viscosity are taken per
                        ' point; otherwise the reference values serve all points.
                        If Permeability.Temperature Then
                            Rho = Permeability.Calcul_Rho(ip)
                            Mu = Permeability.Calcul_Mu(ip)
                        Else
                            Rho = Permeability.Calcul_Rho_Ref
                            Mu = Permeability.Calcul_Mu_Ref
                        End If

                        Dim Vf As Double
                        Dim flag_PmTrop As Boolean
                        ' Vf, as it stands after this call, becomes the point's Y.
                        Call PERM_Calcul_K_Pm(Vf, P_in_bar, flow, P_out_bar, P_pq_bar, P_atm_bar, Rho, Mu, flag_PmTrop)
                        .EditPoints_Value(Value_Y, .EditPoints_NbPoints) = Vf / Csty
                        .EditPoints_Value(Value_Code, .EditPoints_NbPoints) = _
                        Permeability.Data_Symbols(ip)
Error_25:
                    Next ip
Pas_Donnees:
                End With

                With VAR_GraphData(Indice_Backup)
                    Dim nbp As Integer
                    nbp = .EditPoints_NbPoints
                    ' No kept point means no diagonal, since MinX_Graph and MaxX_Graph would still
                    ' hold their seed values.
                    If nbp = 0 Then
                        GoTo Pas_de_points
                    End If
                    'definition des references
                    'Points de mesure separes selon qu'ils sont reference ou non
                    Dim j, ii_ref, ii_nonref As Integer
                    For j = 1 To nbp
                        Dim types As Double = .EditPoints_Value(Value_Code, j)
                        If types = 0 Or types = 2 Then
                            ii_ref = ii_ref + 1
                            ReDim Preserve VAR_GraphData_Ref(Indice_Backup).EditPoints_Value(3, ii_ref)
                            VAR_GraphData_Ref(Indice_Backup).EditPoints_NbPoints = ii_ref
                            VAR_GraphData_Ref(Indice_Backup).EditPoints_Value(Value_X, ii_ref) = .EditPoints_Value(Value_X, j)
                            VAR_GraphData_Ref(Indice_Backup).EditPoints_Value(Value_Y, ii_ref) = .EditPoints_Value(Value_Y, j)
                        ElseIf types = 1 Then
                            ii_nonref = ii_nonref + 1
                            ReDim Preserve VAR_GraphData_NonRef(Indice_Backup).EditPoints_Value(3, ii_nonref)
                            VAR_GraphData_NonRef(Indice_Backup).EditPoints_NbPoints = ii_nonref
                            VAR_GraphData_NonRef(Indice_Backup).EditPoints_Value(Value_X, ii_nonref) = .EditPoints_Value(Value_X, j)
                            VAR_GraphData_NonRef(Indice_Backup).EditPoints_Value(Value_Y, ii_nonref) = .EditPoints_Value(Value_Y, j)
                        End If
                    Next j
                End With
                ' Origine extends the diagonal down to 0.
                If VAR_DisplayGraph_XY(Indice_Backup).Origine Then
                    MinX_Graph = 0
                End If
                With VAR_GraphData(Indice_Backup)
                    '2 points to make line
                    .Analytical_NbPoints = 2
                    ReDim .Analytical_Value(3, 2)
                    ' The line is y = x in SI, with each end divided by its own axis factor, so it
                    ' is the screen diagonal only when both factors are equal. Example: ends 2e-13
                    ' and 5e-13 with Cstx = Csty give points (2e-13, 2e-13) and (5e-13, 5e-13)
                    ' before scaling.
                    .Analytical_Value(Value_X, 1) = MinX_Graph / Cstx
                    .Analytical_Value(Value_X, 2) = MaxX_Graph / Cstx
                    .Analytical_Value(Value_Y, 1) = MinX_Graph / Csty
                    .Analytical_Value(Value_Y, 2) = MaxX_Graph / Csty
                    .Analytical_Value(Value_Code, 1) = 1.0#
                    .Analytical_Value(Value_Code, 2) = 1.0#
                End With
                'definition des references
                With VAR_GraphData_Ref(Indice_Backup)
                    '2 points to make line
                    .Analytical_NbPoints = 2
                    ' Ref and NonRef get the same two-point line, so both views show it.
                    ReDim .Analytical_Value(3, 2)
                    .Analytical_Value(Value_X, 1) = MinX_Graph / Cstx
                    .Analytical_Value(Value_X, 2) = MaxX_Graph / Cstx
                    .Analytical_Value(Value_Y, 1) = MinX_Graph / Csty
                    .Analytical_Value(Value_Y, 2) = MaxX_Graph / Csty
                    .Analytical_Value(Value_Code, 1) = 1.0#
                    .Analytical_Value(Value_Code, 2) = 1.0#
                End With
                With VAR_GraphData_NonRef(Indice_Backup)
                    '2 points to make line
                    .Analytical_NbPoints = 2
                    ReDim .Analytical_Value(3, 2)
                    .Analytical_Value(Value_X, 1) = MinX_Graph / Cstx
                    .Analytical_Value(Value_X, 2) = MaxX_Graph / Cstx
                    .Analytical_Value(Value_Y, 1) = MinX_Graph / Csty
                    .Analytical_Value(Value_Y, 2) = MaxX_Graph / Csty
                    .Analytical_Value(Value_Code, 1) = 1.0#
                    .Analytical_Value(Value_Code, 2) = 1.0#
                End With
            End With  'Display_Graph_XY(Indice_backup)
        End With  'Info_graph_XY(Indice_backup)
Pas_de_points:
        Indice = Indice_Backup
        Exit Sub

L0:      'PARTIE FAUTIVE
    End Sub

#End Region

#Region "Lance le calcul des courbes"


    ''' <summary>
    ''' Entry point for showing or hiding the XY graph with index Indice. When the graph's Visible
    ''' flag is off, it closes the matching open window and stops. Otherwise it sets the
    ''' curve-feasibility flags, refreshes Reynolds units and the title, and calls the builder for
    ''' the index. For graphs 1 and 6 it picks which point set the main set shows, then creates or
    ''' shows the window, redraws it and refreshes its tables.
    ''' </summary>
    Sub PERM_Lance_Graph_XY()
        Dim FormName As String
        If (Indice = 0) Then Exit Sub
        Dim Indice_Backup, i As Integer
        Indice_Backup = Indice
        'Cache le graphe si existe deja
        If Not VAR_DisplayGraph_XY(Indice).Visible Then
            Dim Flag_GraphClosed As Boolean = False

            For i = Application.OpenForms.Count - 1 To 0 Step -1
                FormName = Application.OpenForms.Item(i).Name
                If FormName = "frmGEN_Graph_XY" Then

                    Dim frm As frmGEN_Graph_XY = CType(Application.OpenForms.Item(i), frmGEN_Graph_XY)
                    If frm.frmIndex = Indice Then
                        Application.OpenForms.Item(i).Close()
                        Flag_GraphClosed = True
                        Exit For
                    End If
                    frm = Nothing
                    If Flag_GraphClosed Then Exit For
                End If
            Next i
            Exit Sub
        End If

        ' Feasibility of the analytical curve: gas needs a constant atmospheric pressure, and the
        ' inlet or outlet pressure must be constant. A temperature-dependent run rules the curve
        ' out. Curve_Impossible_Pq is not reset here; it is only carried into the summary flag.
        With Permeability
            .Curve_Impossible = False
            .Curve_Impossible_P_in_out = False
            .Curve_Impossible_Patm = False
            .Curve_Impossible_Temperature = False

            If PERM_Misc.PermFluid.Type_Fluid = "gas" Then
                If Not (.Data_Patm_Constant) Then
                    .Curve_Impossible_Patm = True
                    .Curve_Impossible = True
                End If
            End If
            If Not .Data_Pout_Constant And Not .Data_Pin_Constant Then
                .Curve_Impossible_P_in_out = True
                .Curve_Impossible = True
            End If
            If .Temperature Then
                .Curve_Impossible_Temperature = True
                .Curve_Impossible = True
            End If
            If .Curve_Impossible_Pq Then .Curve_Impossible = True
        End With

        VAR_InfoGraph_XY(Indice).GraphDefault = False
        With VAR_InfoGraph_XY(Indice)
            'Traitement special pour nb de Reynolds
            If .UnitX = "Reynolds" Then
                ' Reynolds units have their factor and shift looked up again on each launch.
                .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)
            End If
            If .UnitY = "Reynolds" Then
                .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
            End If
        End With
        ' Unless the user edited it, the title is rebuilt as the property name, a dash and the
        ' sample name. Nothing values are replaced with empty strings first.
        If Not VAR_InfoGraph_XY(Indice).Title_Modif_XY Then
            If IsNothing(VAR_InfoGraph_XY(Indice).Title) Then VAR_InfoGraph_XY(Indice).Title = ""
            If IsNothing(VAR_InfoProperties(Indice).Name) Then VAR_InfoProperties(Indice).Name = ""
            VAR_InfoGraph_XY(Indice).Title = _
            VAR_InfoProperties(Indice).Name & " - " & _
            GEN_Info.SampleName
        End If

        ' Dispatch by graph index: 5 Y-vs-Y, 6 Klinkenberg, 7 to 9, 13 and 14 the USS time graphs,
        ' 10 the optimisation error, 12 the USS profiles. The DAQ indices go to the DAQ builders
        ' and every other index goes to the general builder. The first matching case wins.
        Select Case Indice
            'le cas du type Y vs Y
            Case 5
                PERM_Calcul_GraphData_YvsY_XY()

            Case 6
                PERM_Calcul_GraphData_Klinkenberg_XY()
            Case 7 To 9, 13, 14
                PERM_Calcul_GraphData_USS_XY()
            Case 10
                PERM_Calcul_GraphData_Optim_USS()
                If Navigation.Feuille_Visible(FORM_PERM_USS_CALCUL) Then frmPERM_Calcul_USS.Actualise_Frames()
                If Navigation.Feuille_Visible(FORM_PERM_GRAPHTABLE_SELECTION) Then frmPERM_GraphTable_Selection.Actualise_Frames()
            Case 12
                PERM_Calcul_GraphData_Profile_USS_XY()

            Case 15 To DAQ.iDisplay_CP - 1

                DAQ_Calcul_GraphData_XY()
            Case DAQ.iDisplay_CP, DAQ.iRecord_CP
                ' The open control-panel window is closed when the build changed its number of Y
                ' axes.
                Dim nbAxes_avant As Integer = _
                VAR_DisplayGraph_XY(Indice).NbAxesY
                DAQ_Calcul_GraphData_ControlPanel()
                If Not nbAxes_avant = VAR_DisplayGraph_XY(Indice).NbAxesY Then _
                If frmVAR_Graph_XY(Indice) IsNot Nothing Then frmVAR_Graph_XY(Indice).Close()
            Case Else
                PERM_Calcul_GraphData_XY()

        End Select

        Select Case Indice
            ' For single-variable permeability and Klinkenberg graphs, the main set is replaced by
            ' the non-reference points when any exist, and by the reference points otherwise, so
            ' only one class is shown.
            Case 1, 6 'permeability and Klinkenberg
                If VAR_DisplayGraph_XY(Indice).Var_Nb = 1 Then
                    If VAR_GraphData_NonRef(Indice).EditPoints_NbPoints > 0 Then
                        VAR_GraphData(Indice) = VAR_GraphData_NonRef(Indice).Clone
                    Else
                        VAR_GraphData(Indice) = VAR_GraphData_Ref(Indice).Clone
                    End If
                End If

        End Select

        ' Unless Flag_DisplayGraph was set before this call, the display-options window is closed.
        ' The flag is cleared either way, so it applies to one launch only.
        If Not Navigation.Flag_DisplayGraph Then
            If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
                frmGEN_DisplayGraph_XY.Close()
                Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = False
            End If
        End If

        Navigation.Flag_DisplayGraph = False


        ' The window is created once per index and then reused. Flag_Initialization is True only
        ' while the form is constructed and while it is shown.
        VAR_DisplayGraph_XY(Indice).Visible = True
        If frmVAR_Graph_XY(Indice) Is Nothing Then
            Navigation.Flag_Initialization = True
            frmVAR_Graph_XY(Indice) = New frmGEN_Graph_XY
            Navigation.Flag_Initialization = False
        End If


        Navigation.Flag_Initialization = True
        frmVAR_Graph_XY(Indice).Show()
        Navigation.Flag_Initialization = False

        With frmVAR_Graph_XY(Indice)

            'mise a jour meme si deja affiche pour tenir compte de la suppression/ajout
            'de sample points
            'sans utiliser getautoscale
            .Actualise_Graph(False)

        End With

        ' The table builders run with Indice as the graph number. Control-panel graphs use the
        ' annotated edit-point table.
        Indice_Backup = Indice
        Select Case Indice
            Case DAQ.iDisplay_CP, DAQ.iRecord_CP
                Call GEN_Calcul_TableData_XYAnot_EditPoints()
            Case Else
                Call GEN_Calcul_TableData_XY_EditPoints()

        End Select
        Call GEN_Calcul_TableData_XY_Analytical()
        Call GEN_Calcul_TableData_XY_Simulation()
        Call GEN_Calcul_TableData_XY_CurveBackUp()
        Call GEN_Calcul_TableData_XY_Optimized()
        Indice = Indice_Backup

    End Sub

#End Region

    'Pour les calculs USS

#Region "Traçage des points de simulation pendant le calcul"

    ''' <summary>
    ''' Appends the newest simulation step to every visible USS graph during a run. It reads column
    ''' Result_NbPoints of Result_vs_Time, as filled by PERM_USS_Result_vs_Time, divides by each
    ''' graph's unit factors and passes the values to the window. Graphs 7 and 8 get rows 1 and 2,
    ''' and graph 9 gets both as series 1 and 2. Graph 13 gets row 4, graph 14 row 3, and graph 12 a
    ''' whole pressure profile.
    ''' </summary>
    Sub PERM_USS_Graph_AddSimul()
        Dim P_USS As Double
        Dim tps As Double
        Dim ii As Integer
        Dim Y_prof(), X_prof() As Double
        Dim ind As Integer
        ' Lets the UI process pending messages so the windows can repaint between simulation
        ' steps.
        Application.DoEvents()

        With Permeability_USS

            ' Profile buffers are sized to the node count; index 0 is not used.
            ReDim X_prof(.P_Prof_NbPts)
            ReDim Y_prof(.P_Prof_NbPts)
            For ind = 1 To 2 'En PDeltaP
                ' ii is 7 for the inlet row and 8 for the outlet row.
                ii = 6 + ind
                tps = .Result_Time(.Result_NbPoints) / VAR_InfoGraph_XY(ii).UnitXFactor
                P_USS = .Result_vs_Time(ind, .Result_NbPoints) / VAR_InfoGraph_XY(ii).UnitYFactor

                ' Points are sent only to windows whose graph is marked visible.
                If VAR_DisplayGraph_XY(ii).Visible Then frmVAR_Graph_XY(ii).Add_simul(tps, P_USS, 0)

                'On trace les P vs time aussi sur le graph de congé=> cas particulier pour le monitoring
                If VAR_DisplayGraph_XY(9).Visible Then
                    ' Graph 9 converts with its own unit factors and separates inlet from outlet
                    ' by series number 1 or 2.
                    tps = .Result_Time(.Result_NbPoints) / VAR_InfoGraph_XY(9).UnitXFactor
                    P_USS = .Result_vs_Time(ind, .Result_NbPoints) / VAR_InfoGraph_XY(9).UnitYFactor
                    If ii = 7 Then
                        frmVAR_Graph_XY(9).Add_simul(tps, P_USS, 1)
                    Else
                        frmVAR_Graph_XY(9).Add_simul(tps, P_USS, 2)
                    End If
                End If

            Next ind

            'Flow
            ii = 13

            Dim debit As Double = .Result_Time(.Result_NbPoints) / VAR_InfoGraph_XY(ii).UnitXFactor
            ' Row 4 holds the sample mass recorded for this step; debit above holds the time
            ' abscissa.
            Dim flow As Double = .Result_vs_Time(4, .Result_NbPoints) / VAR_InfoGraph_XY(ii).UnitYFactor
            If VAR_DisplayGraph_XY(ii).Visible Then frmVAR_Graph_XY(ii).Add_simul(debit, flow, 0)

            'DPin-out
            ii = 14

            tps = .Result_Time(.Result_NbPoints) / VAR_InfoGraph_XY(ii).UnitXFactor
            ' Row 3 is the inlet-minus-outlet difference stored by PERM_USS_Result_vs_Time.
            Dim deltaP As Double = .Result_vs_Time(3, .Result_NbPoints) / VAR_InfoGraph_XY(ii).UnitYFactor
            If VAR_DisplayGraph_XY(ii).Visible Then frmVAR_Graph_XY(ii).Add_simul(tps, deltaP, 0)

            ii = 12  'P vs Capilary lengh
            Dim np As Integer
            If VAR_DisplayGraph_XY(ii).Visible Then
                ' The curve count of graph 12 follows NbPoints_Sim. One profile at the current
                ' step is added as a new curve, only when that graph's Simulation display is on.
                VAR_GraphData(ii).Simulation_NbCurves = .NbPoints_Sim

                For np = 1 To .P_Prof_NbPts
                    X_prof(np) = .Result_Length(np) / VAR_InfoGraph_XY(ii).UnitXFactor
                    Y_prof(np) = .Result_PressProf(np, .Result_NbPoints) / VAR_InfoGraph_XY(ii).UnitYFactor
                Next np
                If VAR_DisplayGraph_XY(ii).Simulation Then frmVAR_Graph_XY(ii).AddCurve(.P_Prof_NbPts, X_prof, Y_prof)
            End If
        End With

    End Sub

#End Region

#Region "Definition externe des paramètres à tracer"

    ''' <summary>
    ''' Opens or refreshes graphs 7 to 14 in turn by running PERM_Lance_Graph_XY with Indice set to
    ''' each. For graphs whose Visible flag is off, that call closes their window. The profile node
    ''' count is zeroed around the loop, so the profile builder skips the current run's profiles,
    ''' since it needs at least 3 nodes. Both the node count and Indice are restored afterward.
    ''' </summary>
    Sub PERM_USS_Pre_Graph()
        Dim np As Integer
        Dim Indice_Backup As Integer = Indice
        np = Permeability_USS.P_Prof_NbPts
        Permeability_USS.P_Prof_NbPts = 0
        For Indice = 7 To 14
            Call PERM_Lance_Graph_XY()
        Next Indice
        Permeability_USS.P_Prof_NbPts = np
        Indice = Indice_Backup
    End Sub

#End Region

#Region "Sauvegarde des résultats durant la simulation et condition d'arret"

    ''' <summary>
    ''' Records one step's inlet and outlet pressures as gauge values: each is scaled by P_ref, then
    ''' Pressure_SI(0) is subtracted. Example: p_in 1.5, P_ref 1e5 and Pressure_SI(0) 1e5 give 5e4.
    ''' Result_NbPoints and Result_Masse_Sample for the step must be set before the call; the
    ''' parameters are only read.
    ''' </summary>
    Sub PERM_USS_Result_vs_Time(ByRef p_in As Double, ByRef p_out As Double)

        With Permeability_USS
            ' ReDim Preserve grows the history on its last dimension, so earlier steps are kept;
            ' the row bound stays 4.
            ReDim Preserve .Result_vs_Time(4, .Result_NbPoints)
            .Result_vs_Time(.K_In, .Result_NbPoints) = p_in * .P_ref - .Pressure_SI(0)
            .Result_vs_Time(.K_Out, .Result_NbPoints) = p_out * .P_ref - .Pressure_SI(0)
            ' Row 3 is computed from rows 1 and 2 after both writes, so it is the difference of
            ' whatever K_In and K_Out placed there. PERM_USS_Graph_AddSimul plots it on graph 14.
            .Result_vs_Time(3, .Result_NbPoints) = .Result_vs_Time(1, .Result_NbPoints) - .Result_vs_Time(2, .Result_NbPoints)
            .Result_vs_Time(4, .Result_NbPoints) = .Result_Masse_Sample(.Result_NbPoints)
        End With

    End Sub

#End Region

End Module
