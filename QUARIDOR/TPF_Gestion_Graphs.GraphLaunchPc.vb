' Builds the data for one XY graph window, chosen by the global Indice, and then opens or
' refreshes that window. TPF_Lance_Graph_XY clears the old data and either hides the curve or
' refreshes its captions and title. It then sends Indice, and often GEN_Info.SousCategorie, to the
' matching calculation routine, and shows the form and its optional table. Many of those routines
' leave their result in GEN_GraphData_prov, which is then cloned into VAR_GraphData.
' TPF_Calcul_GraphData_Pc fills VAR_GraphData itself. Because called routines can move the shared
' Indice, the graph index is saved first and written back between steps. Option Compare Text makes
' every string test case-insensitive, including the SousCategorie and UnitX tests.
Option Compare Text

Partial Module TPF_Gestion_Graphs

    '==================================================================================================
    'Rôle: Création des variables, chargement de l'unité dans le graphique et de la condition initiale
    '==================================================================================================
    Sub TPF_Lance_Graph_XY()
        'Creation ou modification du graphique
        'Calcul des coordonnées de la fenetre avec l'aire requise
        'Affichage de la fenetre
        On Error Resume Next
        ' On Error Resume Next makes any failing step be skipped while the routine carries on.
        ' AncIndiceVar keeps the graph index so the global Indice can be written back after calls
        ' that may change it.
        Dim AncIndiceVar As Integer

        ' An index of 0 means no graph is selected, so nothing is cleared or drawn.
        If Indice = 0 Then Exit Sub
        AncIndiceVar = Indice
        Call GEN_Efface_GraphData()

        ' A hidden curve has its graph cleared and the routine stops, so no calculation or window
        ' opening takes place.
        If VAR_DisplayGraph_XY(Indice).Visible = False Then 'la courbe est invisible, on efface les données et on enregistre 
            ' les anciennes modifications
            Call TPF_Efface_Graph_XY()
            Exit Sub
        Else
            Indice = AncIndiceVar
            Call TPF_Fonction_GraphCaptions()  'Sera executé deux fois mais permet de tenir compte du changemet d'unité
            Indice = AncIndiceVar
            ' Marking the graph as non-default happens on every visible launch, before any data is
            ' computed.
            VAR_InfoGraph_XY(Indice).GraphDefault = False
            ' A zero X font size is treated as display settings that were never set up, so the
            ' saved template is cloned in.
            If VAR_DisplayGraph_XY(Indice).XFontSize = 0 Then
                VAR_DisplayGraph_XY(Indice) = GEN_DisplayGraph_Sauvegarde_XY.Clone()
            End If
            ' Unless the user has edited the title, " - " and the sample name are appended to it.
            ' The two centrifuge subcategories and an empty sample name leave the title unchanged.
            If VAR_InfoGraph_XY(Indice).Title_Modif_XY = False Then
                Select Case GEN_Info.SousCategorie
                    Case "CentriVinci", "CentriDAQ"
                    Case Else
                        If GEN_Info.SampleName <> "" Then
                            VAR_InfoGraph_XY(Indice).Title = VAR_InfoGraph_XY(Indice).Title & " - " & GEN_Info.SampleName
                        End If
                End Select
            End If
        End If

        Indice = AncIndiceVar
        ' Each index or range is matched to its calculation routine. Routines whose result lands
        ' in GEN_GraphData_prov are followed by a clone into VAR_GraphData at the saved index. The
        ' other routines store their own data.
        Select Case Indice
            Case 1, 51, 109, 202 To 271
                Call TPF_Calcul_GraphData_Pc()
            Case 4, 54, 110
                Call TPF_Calcul_GraphData_Kr()
            Case 5
                Call TPF_Calcul_GraphData_Optim()
            Case 6, 98
                Call TPF_Calcul_GraphData_FracFlow()
            Case 56
                Call TPF_Calcul_GraphData_FracFlow_Gaz()
            Case 29, 59
                Call TPF_Calcul_GraphData_PcCentri()
            Case 31   'Pc AxisT vs Kr
                ' Index 31 returns here, so no window is shown and no table is built for it.
                Exit Sub
            Case 111  'Property vs Pc
                Select Case GEN_Info.SousCategorie
                    Case "CentriDAQ", "CentriVinci"
                        Call TPF_Calcul_GraphData_CentriDAQ_X_Cor_XY()
                    Case Else
                        Call TPF_Calcul_GraphData_XY()
                        'Attention deux sauvegardes
                        'Favorise les courbes unsteady par rapport à la sensibilité du capteur de DP
                        Call TPF_BackUp_Calcul_GraphData_XY()
                End Select
                ' The clone runs after both branches, so whichever routine filled the provisional
                ' buffer, its result is stored for this graph.
                VAR_GraphData(AncIndiceVar) = GEN_GraphData_prov.Clone()
            Case 32 To 37
                Select Case GEN_Info.SousCategorie
                    Case "CentriDAQ", "CentriVinci"
                        Call TPF_Calcul_GraphData_CentriDAQ_X_Cor_XY()
                        VAR_GraphData(AncIndiceVar) = GEN_GraphData_prov.Clone()
                    Case "DarcyCap"
                        Call DarcyCap_Lance_Graph_XY()
                    Case Else
                        Call TPF_Calcul_GraphData_XY()
                        Call TPF_BackUp_Calcul_GraphData_XY()
                        VAR_GraphData(AncIndiceVar) = GEN_GraphData_prov.Clone()
                End Select
            Case 47, 48
                Call TPF_Calcul_GraphData_Rapports_Kr(AncIndiceVar)
            Case 57, 58
                Call TPF_Calcul_GraphData_Rapports_Kr_Gaz(AncIndiceVar)
            Case 67
                'Kw vs Kn
                Select Case GEN_Info.SousCategorie
                    Case "CentriDAQ", "CentriVinci"
                        Call TPF_Calcul_GraphData_CentriDAQ_X_XY()
                        VAR_GraphData(AncIndiceVar) = GEN_GraphData_prov.Clone()
                    Case Else
                        Call TPF_Calcul_GraphData_XY_Centri_Speed()
                End Select
            Case 68 To 73, 102
                'Kr vs Sw
                Select Case GEN_Info.SousCategorie
                    Case "DarcyCap"
                        Call DarcyCap_Lance_Graph_XY()
                    Case Else
                        Call TPF_Centri_DAQ_Misc.TPF_Calcul_GraphData_CentriDAQ_X_XY()
                        VAR_GraphData(AncIndiceVar) = GEN_GraphData_prov.Clone()
                End Select
            Case 74 To 79
                'Capillary
                Select Case GEN_Info.SousCategorie
                    Case "DarcyCap"
                        Call DarcyCap_Lance_Graph_XY()
                    Case "Two Phase Flow EOR"
                        ' Within the EOR subcategory, only index 79 gets the LS/HS Kr routine. The
                        ' other indices in 74 to 79 use the generic XY calculation.
                        If Indice = 79 Then
                            Call TPF_Calcul_GraphData_Kr_LS_HS_EOR()
                        Else
                            Call TPF_Calcul_GraphData_XY()
                            VAR_GraphData(AncIndiceVar) = GEN_GraphData_prov.Clone()
                        End If
                    Case Else
                        Call TPF_Centri_DAQ_Misc.TPF_Calcul_GraphData_CentriDAQ_Vol_XY()
                        VAR_GraphData(AncIndiceVar) = GEN_GraphData_prov.Clone()
                End Select
            Case 80 To 85
                'Capillary
                Select Case GEN_Info.SousCategorie
                    Case "DarcyCap"
                        Call DarcyCap_Lance_Graph_XY()
                    Case "Two Phase Flow EOR"
                        If Indice = 82 Then
                            Call TPF_Calcul_GraphData_Pc_LS_HS_EOR()
                        Else
                            Call TPF_Calcul_GraphData_XY()
                            VAR_GraphData(AncIndiceVar) = GEN_GraphData_prov.Clone()
                        End If
                    Case Else
                        Call TPF_Centri_DAQ_Misc.TPF_Calcul_GraphData_CentriDAQ_Sat_XY()
                        VAR_GraphData(AncIndiceVar) = GEN_GraphData_prov.Clone()
                End Select
            Case 86 To 91
                'Capillary
                Select Case GEN_Info.SousCategorie
                    Case "DarcyCap"
                        Call DarcyCap_Lance_Graph_XY()
                    Case "Two Phase Flow EOR"
                        Call TPF_Calcul_GraphData_XY()
                        VAR_GraphData(AncIndiceVar) = GEN_GraphData_prov.Clone()
                    Case Else
                        Call TPF_Centri_DAQ_Misc.TPF_Calcul_GraphData_CentriDAQ_Pc_XY()
                        VAR_GraphData(AncIndiceVar) = GEN_GraphData_prov.Clone()
                End Select
            Case 92, 93
                Select Case GEN_Info.SousCategorie
                    Case "DarcyCap"
                        Call DarcyCap_Lance_Graph_XY()
                    Case Else
                        Call TPF_Calcul_GraphData_Pc_Hysteresis()
                End Select
            Case 94
                Call TPF_Calcul_GraphData_PcPorousPlate()
            Case 103
                Dim nbaxes As Integer
                ' The number of Y axes is read before the control-panel calculation. If that
                ' calculation changes the count, the open window is closed.
                nbaxes = VAR_DisplayGraph_XY(Indice).NbAxesY
                Call DAQ_Calcul_GraphData_ControlPanel()
                If nbaxes <> VAR_DisplayGraph_XY(Indice).NbAxesY Then
                    frmVAR_Graph_XY(Indice).Close()
                End If
            Case Else
                ' Pore-volume X units are used only when a pore volume above about 1e-30 exists,
                ' which keeps the adimensional time calculation away from a zero pore volume.
                ' Otherwise the generic XY path runs.
                If VAR_InfoGraph_XY(Indice).UnitX = "adim (PoreVol)" And Sample.PoreVolume_SI > 0.000000000000000000000000000001 Then
                    'Favorise les courbes Darcy par rapport à la sensibilité du capteur de DP
                    Call TPF_Calcul_GraphData_XY_adim_time()
                    Call TPF_BackUp_Calcul_GraphData_XY_adim_time()
                    VAR_GraphData(AncIndiceVar) = GEN_GraphData_prov.Clone()
                Else
                    Call TPF_Calcul_GraphData_XY()
                    'Favorise les courbes unsteady par rapport à la sensibilité du capteur de DP
                    Call TPF_BackUp_Calcul_GraphData_XY()
                    VAR_GraphData(AncIndiceVar) = GEN_GraphData_prov.Clone()
                End If
        End Select

        Indice = AncIndiceVar
        ' The display-graph dialog is closed unless this launch came through it, shown by the
        ' flag. The flag is then reset so the next launch starts cleared.
        If Navigation.Flag_DisplayGraph = False Then
            If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = True Then
                frmGEN_DisplayGraph_XY.Close()
                Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = False
            End If
        End If
        Navigation.Flag_DisplayGraph = False

        ' The curve is set visible before the form is created or shown.
        VAR_DisplayGraph_XY(Indice).Visible = True

        'tenir compte de l'ouverture des graphs via le dialogue DisplayGraph
        If frmVAR_Graph_XY(Indice) Is Nothing Then
            ' A form object is created the first time this index is drawn.
            frmVAR_Graph_XY(Indice) = New frmGEN_Graph_XY
        End If

        ' The form is shown only when its own index differs from Indice. Flag_Initialization stays
        ' set during Show and is cleared once Show returns.
        If frmVAR_Graph_XY(Indice).frmIndex <> Indice Then
            Navigation.Flag_Initialization = True
            frmVAR_Graph_XY(Indice).Show()
            Navigation.Flag_Initialization = False
        End If
        ' Actualise_Graph redraws from the data computed above, and TChart.Update forces the chart
        ' to repaint.
        frmVAR_Graph_XY(Indice).Actualise_Graph(False)
        frmVAR_Graph_XY(Indice).TChart.Update()

15:
        ' The table is rebuilt only when it is visible. Index 55 shows a message instead, and
        ' index 103 uses the annotated edit-point table. All other indices use the plain
        ' edit-point table, followed by the analytical, simulation, optimized and backup tables.
        If VAR_DisplayGraph_XY(Indice).Table_Visible = True Then
            If Indice = 55 Then
                MsgBox("table not available for this variable")
            Else
                If Indice = 103 Then
                    Call GEN_Calcul_TableData_XYAnot_EditPoints()
                Else
                    Call GEN_Calcul_TableData_XY_EditPoints()
                End If
                Call GEN_Calcul_TableData_XY_Analytical()
                Call GEN_Calcul_TableData_XY_Simulation()
                Call GEN_Calcul_TableData_XY_Optimized()
                Call GEN_Calcul_TableData_XY_CurveBackUp()
            End If
        End If

    End Sub

    '================================================================================================================
    'ROLE: Calcul des valeurs numériques du graphique Capillary vs Sw
    '
    'ENTREE; TPF_flow.SatImmobile_SI, VAR_DisplayGraph_XY(Indice).Origine, .UnitXFactor, .UnitYFactor
    '        TPF_flow, EditPoints_SI
    '        VAR_DisplayGraph_XY(bq).MinX_SI/.MaxX_SI
    'SORTIE: VAR_DisplayGraph_XY(Indice).Analytical_NbPoints
    '        VAR_GraphData(Indice).Analytical_Value, Simulation_Value_X/Y/Code
    '        VAR_DisplayGraph_XY(Indice).Origine_line
    '        Indice
    '================================================================================================================
    Sub TPF_Calcul_GraphData_Pc()
        Dim i As Integer
        Dim indice_orig As Integer
        Dim code As Integer
        Dim NumbPoint As Integer
        Dim valX As Double, valY As Double, valY_Simul As Double
        Dim xmin As Double, xMax As Double
        Dim Sw As Double, Sw_min As Double, Sw_max As Double
        Dim deltaXMax As Double
        Dim BorneMin As Double
        Dim test As Boolean
        Dim Unit_Message As String = ""
        Dim indice_G As Integer   'indice de graphique
        Dim Sw_r As Double
        Dim unitefacteur As Double, unit As Double, deltax As Double

        ' The caller's Indice is kept in indice_G, because Indice is switched to indice_orig
        ' during the analytical calls and put back at the end.
        indice_G = Indice
        Sw_r = TPF_flow.SatImmobile_SI

        VAR_DisplayGraph_XY(indice_G).Origine_Line = VAR_DisplayGraph_XY(indice_G).Origine

        Unit_Message = "error in unit factor, will continue with 1 check the definition of units"

        With VAR_InfoGraph_XY(indice_G)
            If .UnitXFactor > 1.0E-30 Then
                ' In VB, CDbl(True) is -1, so the sign factor is +1 for index 1, -1 for index 51
                ' and 0 for any other index. A unit factor at or below 1e-30 brings a message and
                ' is treated as 1.
                unit = (CDbl(indice_G = 51) - CDbl(indice_G = 1)) * 1 / .UnitXFactor
            Else
                MsgBox(Unit_Message)
                unit = CDbl(indice_G = 51) - CDbl(indice_G = 1)
            End If
            If .UnitYFactor > 1.0E-30 Then
                unitefacteur = 1 / .UnitYFactor
            Else
                MsgBox(Unit_Message)
                unitefacteur = 1
            End If
            ' The deltax shift is nonzero only for index 51, and it makes each plotted X equal (1
            ' - Sw - Sw_r) divided by the factor. Example: factor 1, Sw_r 0.2, Sw 0.3 gives -0.3 +
            ' 0.8 = 0.5.
            deltax = Math.Abs((indice_G = 51) * (1 - Sw_r) * unit)

            If indice_G = 109 Then 'Sw à Pc=0 pour méthode unsteady state
                unit = 1 / If(.UnitXFactor > 1.0E-30, .UnitXFactor, 1)
                deltax = Sw_r * unit
            End If

            'adimensional 7 graph Pc/So/Sg HS et LS EOR
            If indice_G > 201 And indice_G < 272 Then
                ' Indices 202 to 271, like 109, plot (Sw + Sw_r) divided by the X factor, which
                ' overrides the sign factor above.
                unit = 1 / If(.UnitXFactor > 1.0E-30, .UnitXFactor, 1)
                deltax = Sw_r * unit
            End If
        End With

        indice_orig = 1
        ' Indices 202 to 271 read their own edit points, limits and analytical settings. Every
        ' other index, 109 included, reads those of graph 1.
        If (indice_G > 201 And indice_G < 272) Then indice_orig = indice_G

        'Tracé des points expérimentaux passés avec le "Edit points"
        With VAR_GraphData(indice_G)
            ' Stored edit points are copied with X changed by unit and deltax and Y scaled by
            ' unitefacteur, and the third column is kept as is. Zero points leave the existing
            ' edit-point arrays untouched.
            i = VAR_EditPoints(indice_orig).NbPoints
            If i > 0 Then
                .EditPoints_NbPoints = i
                ReDim .EditPoints_Value(3, i)
                For NumbPoint = 1 To i
                    .EditPoints_Value(1, NumbPoint) = unit * VAR_EditPoints(indice_orig).Values_SI(1, NumbPoint) + deltax
                    .EditPoints_Value(2, NumbPoint) = unitefacteur * VAR_EditPoints(indice_orig).Values_SI(2, NumbPoint)
                    .EditPoints_Value(3, NumbPoint) = VAR_EditPoints(indice_orig).Values_SI(3, NumbPoint)
                Next
            End If
        End With

        'Recherche les valeurs extremes de Sw
        Sw_min = VAR_InfoProperties(indice_orig).LowerX_Values_SI
        ' These are the lowest and highest stored X values, used as the Sw range for the first
        ' sweep.
        Sw_max = VAR_InfoProperties(indice_orig).LargerX_Values_SI

        With VAR_DisplayGraph_XY(indice_G)
            If .AutoX = True Then
                ' The automatic window is in SI Sw terms: [Sw_min, Sw_max] for index 1 and [1 -
                ' Sw_max - Sw_r, 1 - Sw_min - Sw_r] for index 51. For other indices both limits
                ' are 0, so the check below resets the window to 0 to 1.
                xmin = -CDbl(indice_G = 1) * Sw_min - (indice_G = 51) * (1 - Sw_max - Sw_r)
                xMax = -CDbl(indice_G = 1) * Sw_max - (indice_G = 51) * (1 - Sw_min - Sw_r)
            Else
                xmin = .MinX_SI
                xMax = .MaxX_SI
            End If
        End With

        deltaXMax = xMax - xmin
        If deltaXMax < 10 ^ -10 Then
            xmin = 0
            xMax = 1
        End If

        BorneMin = Sw_max - Sw_min

        ' A zero Sw range skips the sweep, and the analytical arrays keep whatever they held
        ' before.
        If Math.Abs(BorneMin) < 10 ^ -30 Then
        Else
            With VAR_GraphData(indice_G)
                i = 0
                code = VAR_DisplayGraph_XY(indice_orig).Analytical_NbPoints
                ' The point count is read from graph indice_orig, with 50 used when it is zero.
                If code = 0 Then code = 50
                .Analytical_NbPoints = 0
                ReDim .Analytical_Value(3, 1)
                ' Calcul_Analytical and GEN_Calcul_XAdim are called while the global Indice equals
                ' indice_orig.
                Indice = indice_orig
                For NumbPoint = 1 To code
                    ' Sw is spaced evenly. Example: 50 points from 0.2 to 0.8 gives a step of
                    ' 0.6/49, about 0.01224.
                    Sw = Sw_min + ((NumbPoint - 1) * BorneMin / (code - 1))
                    ' The end points are set exactly so rounding cannot push them outside the
                    ' window. With a count of 1, the line after this one leaves Sw at Sw_max.
                    If NumbPoint = 1 Then Sw = Sw_min
                    If NumbPoint = code Then Sw = Sw_max
                    ' Points whose transformed X falls outside the window are skipped before any
                    ' analytical work is done.
                    If -CDbl(indice_G = 1) * Sw - (indice_G = 51) * (1 - Sw - Sw_r) < xmin Then
                        Continue For
                    ElseIf -CDbl(indice_G = 1) * Sw - (indice_G = 51) * (1 - Sw - Sw_r) > xMax Then
                        Continue For
                    End If
                    valX = GEN_Calcul_XAdim(Sw)
                    Call Calcul_Analytical(valX, valY, test)
                    ' A point for which the analytical calculation fails is dropped, so
                    ' Analytical_NbPoints counts only accepted points.
                    If test = False Then Continue For
                    i = i + 1
                    ' The array grows by one column for each accepted point. Column 3 is set to 1
                    ' for each stored point.
                    ReDim Preserve .Analytical_Value(3, i)
                    .Analytical_NbPoints = i
                    .Analytical_Value(1, i) = unit * Sw + deltax
                    .Analytical_Value(2, i) = unitefacteur * valY
                    .Analytical_Value(3, i) = 1
                Next
            End With
        End If

        'tracé analytique
        Sw_min = TPF_Defaut.TwoPhaseFlow.SatMin_SI
        ' The second sweep runs over the default two-phase saturation limits and writes into the
        ' simulation arrays instead of the analytical ones.
        Sw_max = TPF_Defaut.TwoPhaseFlow.SatMax_SI

        With VAR_DisplayGraph_XY(indice_G)
            If .AutoX = True Then
                xmin = Sw_min
                xMax = Sw_max
            Else
                xmin = .MinX_SI
                xMax = .MaxX_SI
            End If
        End With

        deltaXMax = xMax - xmin
        If deltaXMax < 10 ^ -10 Then
            xmin = 0
            xMax = 1
        End If

        BorneMin = Sw_max - Sw_min

        If Math.Abs(BorneMin) < 10 ^ -30 Then
        Else
            With VAR_GraphData(indice_G)
                ' This count comes from graph indice_G, unlike the first sweep, and still defaults
                ' to 50.
                code = VAR_DisplayGraph_XY(indice_G).Analytical_NbPoints
                If code = 0 Then code = 50
                .Simulation_NbPoints = code
                .Simulation_NbCurves = 1
                ReDim .Simulation_Value_X(code, 1)
                ReDim .Simulation_Value_Y(code, 1)
                ReDim .Simulation_Value_Code(code, 1)
                Indice = indice_orig
                For NumbPoint = 1 To code
                    valX = Sw_min + ((NumbPoint - 1) * BorneMin / (code - 1))
                    ' Each slot starts with code -1, so skipped or failed points stay marked while
                    ' their X and Y remain 0. The window test here uses the raw saturation, with
                    ' no index-specific change.
                    .Simulation_Value_Code(NumbPoint, 1) = -1
                    If valX < xmin Then
                        Continue For
                    ElseIf valX > xMax Then
                        Continue For
                    End If
                    ' The normalised position (n-1)/(code-1), from 0 to 1, is passed to
                    ' Calcul_Analytical. Example: with SatMin 0, SatMax 1 and 50 points, it equals
                    ' valX.
                    valY = (NumbPoint - 1) / (code - 1)
                    Call Calcul_Analytical(valY, valY_Simul, test)
                    If test = False Then Continue For
                    .Simulation_Value_X(NumbPoint, 1) = unit * valX + deltax
                    .Simulation_Value_Y(NumbPoint, 1) = unitefacteur * valY_Simul
                    .Simulation_Value_Code(NumbPoint, 1) = 1
                Next
            End With
        End If

        ' The caller's graph index is put back so that later steps read the right graph.
        Indice = indice_G

    End Sub

End Module
