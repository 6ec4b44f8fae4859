' Builds the plotted data sets for capillary-pressure graphs from module-wide state in GEN_Defaut
' and TPF_Defaut: experimental edit points, an analytical curve sampled in SI x and evaluated
' through GEN_Fonctions, and, for the hysteresis case, a simulation curve mapped onto a saturation
' axis. The hysteresis routine works on whichever graph GEN_Definitions.Indice names on entry and
' fills that graph's Ref and NonRef slots from properties 92 and 93. The porous-plate routine
' always targets graph 94 and fills its main, Ref and NonRef slots from properties 1, 94 and 95.
' Both routines switch GEN_Definitions.Indice to the property being evaluated before calling
' GEN_Calcul_XAdim and Calcul_Analytical, then set it to the graph index at the end. Unit factors
' are inverses of the graph's UnitXFactor and UnitYFactor, with a fallback of 1 and a message box
' when a factor is not positive.
Partial Module TPF_Gestion_Graphs

    ''' <summary>
    ''' Runs two passes: drainage (Index 0, property 92) and then imbibition (Index 1, property 93).
    ''' Each pass is assembled in the scratch GEN_GraphData_prov and stored as a clone in
    ''' VAR_GraphData_Ref or VAR_GraphData_NonRef of the entry graph. When the entry graph is 93,
    ''' every x is mirrored to 1 - x - SatImmobile before unit scaling, so both curves share one
    ''' saturation axis; for graph 92, x is used as is.
    ''' </summary>
    Public Sub TPF_Calcul_GraphData_Pc_Hysteresis()

        Dim Index_Pc(1) As Integer
        Dim Index, NbPoints, I As Integer
        Dim VAR_Ord_To_Pc(1) As Double
        Dim VAR_Ord_To_Pc_Factor As Double
        ' Slope and intercept of the linear map from simulation x to the displayed saturation.
        ' They keep their default of 0 when the combined SI range of properties 92 and 93 is not
        ' positive.
        Dim D_U_Pc_Point_0, Sat_W_Point_0 As Double
        Dim VAR_Unit_X_Factor As Double
        Dim VAR_Unit_Y_Factor As Double
        Dim LowerX_Values_SI_prov As Double
        Dim LargerX_Values_SI_prov As Double
        Dim Delta_X_Values_SI_prov As Double
        Dim LowerX As Double, LargerX As Double, Delta_X As Double
        Dim Sat_X_min As Double, Sat_X_max As Double, Delta_Sat_X_min_max As Double, I_x As Double
        Dim UX_point_Real As Double
        Dim Y_tempo As Double
        Dim IsOK As Boolean
        Dim Unit_Message As String
        Dim Save_Indice_GraphData As Integer
        Dim SatImmobile As Double
        ' Empty template, cloned at the start of each pass so that every curve starts from a new
        ' GraphData with no leftover points.
        Dim VAR_GraphData_non_ref As GEN_Definitions.GraphData
        VAR_GraphData_non_ref = New GEN_Definitions.GraphData
        '-------------------------------------------------------------------------
        'La valeur de la saturation en mouillant immobile vient du calcul sans Pression capillaire

        '      [ Sat Immobile -  pc (X) ] / [ 1 - So - Sat Immobile ] = Y

        '-------------------------------------------------------------------------


        Save_Indice_GraphData = GEN_Definitions.Indice

        ' Shift used by every mirror formula below (1 - x - SatImmobile).
        SatImmobile = TPF_Defaut.TPF_flow.SatImmobile_SI
        'déterminer les coefficients multiplicatifs de x et y---------'

        'Index = 0 : calcul pour courbe de drainage
        'Index = 1 : calcul pour courbe d'imbibition

        For Index = 0 To 1
            Index_Pc(Index) = 92 + Index
            ' CInt(True) is -1 in VB. Entry graph 92 gives flags (-1, 0), graph 93 gives (0, -1),
            ' and any other graph gives (0, 0). The later formulas multiply by these flags to pick
            ' either the direct or the mirrored x without branching.
            VAR_Ord_To_Pc(Index) = CInt(Save_Indice_GraphData = 92 + Index)
        Next

        Unit_Message = "error in unit factor, will continue with 1 check the definition of units"
        With GEN_Defaut.VAR_InfoGraph_XY(Save_Indice_GraphData)
            'convert x unit to SI and y in the displayed ord
            If .UnitXFactor > 1.0E-30 Then
                ' For graph 92 this is (0 - (-1)) / UnitXFactor = 1/UnitXFactor. For graph 93 it
                ' is (-1 - 0) / UnitXFactor, a negative factor that reverses the x direction for
                ' the mirror. For any other graph it is 0.
                VAR_Unit_X_Factor = (VAR_Ord_To_Pc(1) - VAR_Ord_To_Pc(0)) * 1 / .UnitXFactor
            Else
                MsgBox(Unit_Message)
                VAR_Unit_X_Factor = (VAR_Ord_To_Pc(1) - VAR_Ord_To_Pc(0))
            End If
            ' The offset is 0 for graph 92 and (1 - SatImmobile)/UnitXFactor for graph 93. A point
            ' at SI x therefore lands at (1 - SatImmobile - x)/UnitXFactor. Example: SatImmobile
            ' 0.2, x 0.3 and factor 1 give 0.5.
            VAR_Ord_To_Pc_Factor = Math.Abs(VAR_Ord_To_Pc(1) * (1.0# - SatImmobile) * VAR_Unit_X_Factor)
            If .UnitYFactor > 1.0E-30 Then
                VAR_Unit_Y_Factor = 1 / .UnitYFactor
            Else
                MsgBox(Unit_Message)
                VAR_Unit_Y_Factor = 1
            End If
        End With

        'déterminer l'interval min max de x repère Real et present unit
        LowerX_Values_SI_prov = GEN_Defaut.VAR_InfoProperties(Index_Pc(0)).LowerX_Values_SI
        ' Union of the SI x ranges of both properties. Its width Delta_X_Values_SI_prov is both
        ' the span used to sample the analytical curve and the denominator of the simulation
        ' slope.
        LargerX_Values_SI_prov = GEN_Defaut.VAR_InfoProperties(Index_Pc(0)).LargerX_Values_SI
        If GEN_Defaut.VAR_InfoProperties(Index_Pc(1)).LowerX_Values_SI < LowerX_Values_SI_prov Then LowerX_Values_SI_prov = GEN_Defaut.VAR_InfoProperties(Index_Pc(1)).LowerX_Values_SI
        If GEN_Defaut.VAR_InfoProperties(Index_Pc(1)).LargerX_Values_SI > LargerX_Values_SI_prov Then LargerX_Values_SI_prov = GEN_Defaut.VAR_InfoProperties(Index_Pc(1)).LargerX_Values_SI
        Delta_X_Values_SI_prov = LargerX_Values_SI_prov - LowerX_Values_SI_prov
        LowerX = LowerX_Values_SI_prov
        LargerX = LargerX_Values_SI_prov
        'déterminer l'interval min max de y repére Real et unit

        Sat_X_min = TPF_Defaut.TwoPhaseFlow.SatMin_SI
        Sat_X_max = TPF_Defaut.TwoPhaseFlow.SatMax_SI
        Delta_Sat_X_min_max = Sat_X_max - Sat_X_min
        ' Widens the window so that it also covers the two-phase saturation bounds.
        If Sat_X_min < LowerX Then LowerX = Sat_X_min
        If Sat_X_max > LargerX Then LargerX = Sat_X_max
        With GEN_Defaut.VAR_DisplayGraph_XY(Save_Indice_GraphData)
            If .AutoX Then
                Dim LowerX_Before As Double = LowerX
                ' Under AutoX, graph 92 keeps the bounds unchanged (flags -1, 0). Graph 93 mirrors
                ' them, and because the mirror reverses order the bounds swap. Example: range
                ' 0.1..0.5 with SatImmobile 0.2 gives LowerX = 1 - 0.5 - 0.2 = 0.3 and LargerX = 1
                ' - 0.1 - 0.2 = 0.7. LowerX_Before keeps the old lower bound because LowerX is
                ' overwritten first.
                LowerX = -VAR_Ord_To_Pc(0) * LowerX - VAR_Ord_To_Pc(1) * (1 - LargerX - SatImmobile)
                LargerX = -VAR_Ord_To_Pc(0) * LargerX - VAR_Ord_To_Pc(1) * (1 - LowerX_Before - SatImmobile)
            Else
                ' Manual bounds are taken as already expressed on the displayed axis, without any
                ' mirroring.
                LowerX = .MinX_SI
                LargerX = .MaxX_SI
            End If
        End With
        ' A collapsed or inverted window falls back to 0..1, so the range tests below still accept
        ' something.
        If (LargerX - LowerX) < 1.0E-30 Then
            LowerX = 0
            LargerX = 1
        End If
        Delta_X = LargerX - LowerX


        'déterminer les pentes de Pc  et Sat_W 
        'déterminer les valeurs à unit SI des points de définition de Bd très important!! après une photo est modifier

        If Delta_X_Values_SI_prov > 0 Then
            ' Saturation span per unit of SI x, scaled by the signed unit factor.
            D_U_Pc_Point_0 = VAR_Unit_X_Factor * Delta_Sat_X_min_max / Delta_X_Values_SI_prov
            ' Graph 92 branch: the intercept is SatMin - slope * LowerX_prov, because
            ' VAR_Ord_To_Pc_Factor is 0 here. The other branch (graph 93 or any other graph) uses
            ' the mirrored intercept 1 - SatMin - SatImmobile + slope * LowerX_prov.
            If VAR_Ord_To_Pc(0) = -1 Then
                Sat_W_Point_0 = Sat_X_min + Delta_Sat_X_min_max / Delta_X_Values_SI_prov * (VAR_Ord_To_Pc_Factor - LowerX_Values_SI_prov)
            Else
                '31/01/2011 bug le décalage de la saturation du mouillant immobile n'était pas réintegré
                Sat_W_Point_0 = 1 - Sat_X_min - SatImmobile + Delta_Sat_X_min_max / Delta_X_Values_SI_prov * LowerX_Values_SI_prov
            End If
        End If


        'determiner le non de point de Bd
        NbPoints = GEN_Defaut.VAR_DisplayGraph_XY(Save_Indice_GraphData).Analytical_NbPoints
        '--- We must have NbPoints > 1 
        If NbPoints = 0 Then NbPoints = 50

        ' Reaching this loop, NbPoints is the display's analytical point count, with 0 replaced by
        ' 50.
        For Index = 0 To 1

            ' Starts each pass from a new empty clone, so a skipped analytical or simulation
            ' section leaves those arrays empty rather than holding the previous pass's data.
            GEN_Defaut.GEN_GraphData_prov = CType(VAR_GraphData_non_ref.Clone(), GEN_Definitions.GraphData)
            With GEN_Defaut.GEN_GraphData_prov

                'Calcul des experimental values
                If GEN_Defaut.VAR_EditPoints(Index_Pc(Index)).NbPoints > 0 Then
                    ' Experimental points are copied only when the property has some. Arrays are
                    ' used from index 1, and row 3 keeps the point's code unchanged.
                    .EditPoints_NbPoints = GEN_Defaut.VAR_EditPoints(Index_Pc(Index)).NbPoints
                    ReDim .EditPoints_Value(3, .EditPoints_NbPoints)
                    For I = 1 To .EditPoints_NbPoints
                        'Values código de predefinição experimental 3=used
                        .EditPoints_Value(1, I) = VAR_Unit_X_Factor * GEN_Defaut.VAR_EditPoints(Index_Pc(Index)).Values_SI(1, I) + VAR_Ord_To_Pc_Factor
                        .EditPoints_Value(2, I) = VAR_Unit_Y_Factor * GEN_Defaut.VAR_EditPoints(Index_Pc(Index)).Values_SI(2, I)
                        .EditPoints_Value(3, I) = GEN_Defaut.VAR_EditPoints(Index_Pc(Index)).Values_SI(3, I)
                    Next
                End If
            End With

            ' A zero-width property range skips only the analytical curve; the simulation section
            ' still runs.
            If Math.Abs(Delta_X_Values_SI_prov) < 1.0E-30 Then GoTo FinValue

            With GEN_Defaut.GEN_GraphData_prov
                .Analytical_NbPoints = 0
                ' Placeholder array with zero accepted points; it grows by one entry per accepted
                ' point below.
                ReDim .Analytical_Value(3, 1)
                '__________________________________________________________________
                '
                For I = 1 To NbPoints
                    'valeur de x en unit SI
                    I_x = LowerX_Values_SI_prov + (I - 1) * Delta_X_Values_SI_prov / Math.Max(NbPoints - 1, 1)

                    '  'VALEUR D'ABSCISSE REGLE A LA DERNIERE MINUTE LE 09 04 97
                    ' regler si pb d'affichage inverse

                    If I = 1 Then I_x = LowerX_Values_SI_prov
                    ' The first and last samples are forced to the exact bounds to avoid rounding
                    ' drift. Example: range 0..1 with 50 points gives a step of 1/49. Math.Max
                    ' keeps the divisor at 1 when NbPoints is 1.
                    If I = NbPoints Then I_x = LargerX_Values_SI_prov

                    'l'intervale est réduit et doit inclure la valeur utilié pour le affichage
                    'exclusion des valeurs d'abscisse hors de l'intervale
                    If -VAR_Ord_To_Pc(0) * I_x - VAR_Ord_To_Pc(1) * (1 - I_x - SatImmobile) < LowerX Then GoTo Suite
                    If -VAR_Ord_To_Pc(0) * I_x - VAR_Ord_To_Pc(1) * (1 - I_x - SatImmobile) > LargerX Then GoTo Suite

                    ' Cette ligne calcule l'abscisse réel 
                    GEN_Definitions.Indice = Index_Pc(Index)
                    ' Called with Indice already switched to 92 or 93. The SI x is turned into a
                    ' dimensionless abscissa and then evaluated; when IsOK is False the point is
                    ' dropped.
                    UX_point_Real = GEN_Fonctions.GEN_Calcul_XAdim(I_x)
                    GEN_Fonctions.Calcul_Analytical(UX_point_Real, Y_tempo, IsOK)

                    If IsOK = False Then GoTo Suite
                    'cette ligne reserve de la place pour la nouvelle valeur
                    .Analytical_NbPoints = .Analytical_NbPoints + 1
                    ' ReDim Preserve can only resize the last dimension, which is why the point
                    ' number is the second index. The array grows in step with
                    ' Analytical_NbPoints, so the count always equals the highest filled column.
                    ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                    .Analytical_Value(1, .Analytical_NbPoints) = VAR_Unit_X_Factor * I_x + VAR_Ord_To_Pc_Factor
                    .Analytical_Value(2, .Analytical_NbPoints) = VAR_Unit_Y_Factor * Y_tempo
                    ' Code 1 marks an accepted computed point.
                    .Analytical_Value(3, .Analytical_NbPoints) = 1
Suite:
                Next
            End With
            '__________________________________________________________________

FinValue:
            'simulation
            If Math.Abs(Delta_Sat_X_min_max) < 1.0E-30 Then GoTo FinSimulation

            ' The simulation curve is built only when the saturation bounds differ.
            With GEN_Defaut.GEN_GraphData_prov
                ' All NbPoints slots are allocated up front. A slot whose evaluation fails keeps
                ' the code 0 that ReDim leaves.
                .Simulation_NbPoints = NbPoints
                .Simulation_NbCurves = 1
                ReDim .Simulation_Value_X(NbPoints, 1)
                ReDim .Simulation_Value_Y(NbPoints, 1)
                ReDim .Simulation_Value_Code(NbPoints, 1)
                ' Indice is set once for the whole loop, since nothing inside changes it.
                GEN_Definitions.Indice = Index_Pc(Index)
                For I = 1 To NbPoints
                    ' Samples the dimensionless abscissa uniformly on 0..1 (step 1/49 for 50
                    ' points), evaluates it, and only then maps it back to a real x with
                    ' GEN_Calcul_XReal.
                    UX_point_Real = CDbl(I - 1) / Math.Max(NbPoints - 1, 1)
                    GEN_Fonctions.Calcul_Analytical(UX_point_Real, Y_tempo, IsOK)
                    If IsOK Then
                        I_x = GEN_Fonctions.GEN_Calcul_XReal(UX_point_Real)

                        ' -1 marks a point that was evaluated but lies outside the display window;
                        ' its X and Y stay 0.
                        .Simulation_Value_Code(I, 1) = -1
                        If -VAR_Ord_To_Pc(0) * I_x - VAR_Ord_To_Pc(1) * (1 - I_x - SatImmobile) < LowerX Then
                        Else
                            If -VAR_Ord_To_Pc(0) * I_x - VAR_Ord_To_Pc(1) * (1 - I_x - SatImmobile) > LargerX Then
                            Else
                                ' X comes from the slope and intercept computed earlier, not from
                                ' VAR_Unit_X_Factor, which places it on the saturation axis.
                                .Simulation_Value_X(I, 1) = D_U_Pc_Point_0 * I_x + Sat_W_Point_0
                                .Simulation_Value_Y(I, 1) = VAR_Unit_Y_Factor * Y_tempo
                                .Simulation_Value_Code(I, 1) = 1
                            End If
                        End If
                    End If
                Next

            End With

FinSimulation:
            Select Case Index

                Case 0
                    ' Drainage is stored in the Ref slot and imbibition in the NonRef slot, both
                    ' under the entry graph's index.
                    GEN_Defaut.VAR_GraphData_Ref(Save_Indice_GraphData) = CType(GEN_Defaut.GEN_GraphData_prov.Clone(), GEN_Definitions.GraphData)
                Case 1
                    GEN_Defaut.VAR_GraphData_NonRef(Save_Indice_GraphData) = CType(GEN_Defaut.GEN_GraphData_prov.Clone(), GEN_Definitions.GraphData)
            End Select

        Next Index
        ' Puts back the graph index that was active on entry.
        GEN_Definitions.Indice = Save_Indice_GraphData
    End Sub
    ''' <summary>
    ''' Works only on graph 94. It copies experimental points and samples analytical curves for
    ''' three properties: 1 into VAR_GraphData, 94 into VAR_GraphData_Ref and 95 into
    ''' VAR_GraphData_NonRef. All three share one unit scaling and one display window. There is no
    ''' mirroring and no simulation curve. On exit Indice is 94, whatever it was on entry.
    ''' </summary>
    Public Sub TPF_Calcul_GraphData_PcPorousPlate()
        Dim I_x As Double
        Dim UX_point_Real As Double
        Dim Y_tempo As Double
        Dim IsOK As Boolean
        Dim NbPoint As Integer
        Dim Unit_Message As String
        Dim Factor_Unit_X, Factor_Unit_Y As Double
        Dim LowerX As Double, LargerX As Double, Delta_X As Double
        Dim LowerX_Values_SI_prov As Double
        Dim LargerX_Values_SI_prov As Double
        Dim Delta_X_Values_SI_prov As Double
        Dim I As Integer, J As Integer, Index As Integer

        ' Indice is forced to 94; Index keeps this value so it can be restored at FinExit.
        GEN_Definitions.Indice = 94
        Index = GEN_Definitions.Indice
        ' Copies the graph origin into Origine_Line before the curves are built.
        GEN_Defaut.VAR_DisplayGraph_XY(Index).Origine_Line = GEN_Defaut.VAR_DisplayGraph_XY(Index).Origine

        Unit_Message = "error in unit factor, will continue with 1 check the definition of units"
        With GEN_Defaut.VAR_InfoGraph_XY(Index)
            If .UnitXFactor > 1.0E-30 Then
                ' A plain inverse, with no sign flag as in the hysteresis routine.
                Factor_Unit_X = 1 / .UnitXFactor
            Else
                MsgBox(Unit_Message)
                Factor_Unit_X = 1
            End If
            If .UnitYFactor > 1.0E-30 Then
                Factor_Unit_Y = 1 / .UnitYFactor
            Else
                MsgBox(Unit_Message)
                Factor_Unit_Y = 1
            End If
        End With

        With GEN_Defaut.VAR_GraphData(Index)
            ' Each of the three copy blocks overwrites only when its property has points.
            ' Otherwise the slot keeps the edit points it already held.
            NbPoint = GEN_Defaut.VAR_EditPoints(1).NbPoints
            If NbPoint > 0 Then
                .EditPoints_NbPoints = NbPoint
                ReDim .EditPoints_Value(3, NbPoint)
                For I = 1 To NbPoint
                    '    'Values código de predefinição experimental 3=used
                    .EditPoints_Value(1, I) = Factor_Unit_X * GEN_Defaut.VAR_EditPoints(1).Values_SI(1, I)
                    .EditPoints_Value(2, I) = Factor_Unit_Y * GEN_Defaut.VAR_EditPoints(1).Values_SI(2, I)
                    .EditPoints_Value(3, I) = GEN_Defaut.VAR_EditPoints(1).Values_SI(3, I)
                Next I
            End If
        End With

        With GEN_Defaut.VAR_GraphData_Ref(Index)
            NbPoint = GEN_Defaut.VAR_EditPoints(94).NbPoints
            If NbPoint > 0 Then
                .EditPoints_NbPoints = NbPoint
                ReDim .EditPoints_Value(3, NbPoint)
                For I = 1 To NbPoint
                    '    'Values código de predefinição experimental 3=used
                    .EditPoints_Value(1, I) = Factor_Unit_X * GEN_Defaut.VAR_EditPoints(94).Values_SI(1, I)
                    .EditPoints_Value(2, I) = Factor_Unit_Y * GEN_Defaut.VAR_EditPoints(94).Values_SI(2, I)
                    .EditPoints_Value(3, I) = GEN_Defaut.VAR_EditPoints(94).Values_SI(3, I)
                Next I
            End If
        End With

        With GEN_Defaut.VAR_GraphData_NonRef(Index)
            NbPoint = GEN_Defaut.VAR_EditPoints(95).NbPoints
            If NbPoint > 0 Then
                .EditPoints_NbPoints = NbPoint
                ReDim .EditPoints_Value(3, NbPoint)
                For I = 1 To NbPoint
                    '    'Values código de predefinição experimental 3=used
                    .EditPoints_Value(1, I) = Factor_Unit_X * GEN_Defaut.VAR_EditPoints(95).Values_SI(1, I)
                    .EditPoints_Value(2, I) = Factor_Unit_Y * GEN_Defaut.VAR_EditPoints(95).Values_SI(2, I)
                    .EditPoints_Value(3, I) = GEN_Defaut.VAR_EditPoints(95).Values_SI(3, I)
                Next I
            End If
        End With

        With GEN_Defaut.VAR_DisplayGraph_XY(Index)
            If .AutoX Then
                ' Under AutoX the window is the union of the SI x ranges of properties 1, 94 and
                ' 95.
                LowerX = GEN_Defaut.VAR_InfoProperties(1).LowerX_Values_SI
                LargerX = GEN_Defaut.VAR_InfoProperties(1).LargerX_Values_SI
                For J = 94 To 95
                    If GEN_Defaut.VAR_InfoProperties(J).LowerX_Values_SI < LowerX Then LowerX = GEN_Defaut.VAR_InfoProperties(J).LowerX_Values_SI
                    If GEN_Defaut.VAR_InfoProperties(J).LargerX_Values_SI > LargerX Then LargerX = GEN_Defaut.VAR_InfoProperties(J).LargerX_Values_SI
                Next J
            Else
                LowerX = .MinX_SI
                LargerX = .MaxX_SI
            End If
        End With
        Delta_X = LargerX - LowerX
        ' The degenerate-window threshold here is 1e-10, looser than the 1e-30 used elsewhere.
        If Delta_X < 0.0000000001 Then
            LowerX = 0
            LargerX = 1
        End If

        'determiner l'interval min max de x Real et present unit
        NbPoint = GEN_Defaut.VAR_DisplayGraph_XY(Index).Analytical_NbPoints
        ' 0 means no count was set; 50 is used instead.
        If NbPoint = 0 Then NbPoint = 50

        ' Switches Indice to property 1, both to read its range and for the evaluations in the
        ' loop that follows.
        GEN_Definitions.Indice = 1
        LowerX_Values_SI_prov = GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).LowerX_Values_SI
        LargerX_Values_SI_prov = GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).LargerX_Values_SI
        Delta_X_Values_SI_prov = LargerX_Values_SI_prov - LowerX_Values_SI_prov
        ' A zero-width range jumps straight to FinExit. This skips this curve and the two later
        ' ones, which keep whatever analytical points they held before.
        If Math.Abs(Delta_X_Values_SI_prov) < 1.0E-30 Then GoTo FinExit

        'Determine max min y value unit SI
        With GEN_Defaut.VAR_GraphData(Index)

            J = 0
            .Analytical_NbPoints = 0
            ReDim .Analytical_Value(3, 1)
            '__________________________________________________________________

            For I = 1 To NbPoint
                '    'valeur de x en unit SI
                I_x = LowerX_Values_SI_prov + (I - 1) * Delta_X_Values_SI_prov / (NbPoint - 1)
                ' regler si pb d'affichage inverse
                If I = 1 Then I_x = LowerX_Values_SI_prov
                ' The step is Delta / (NbPoint - 1); for example, range 0..2 with 50 points gives
                ' 2/49. The first and last samples are set to the exact bounds.
                If I = NbPoint Then I_x = LargerX_Values_SI_prov
                ' The window test is made directly on the SI x, since this graph has no mirror.
                If I_x < LowerX Then GoTo Suivant
                If I_x > LargerX Then GoTo Suivant
                'logicielle : Cette ligne calcule l'abscisse réel 
                UX_point_Real = GEN_Fonctions.GEN_Calcul_XAdim(I_x)
                ' Evaluates the curve with Indice set to 1; points with IsOK False are skipped and
                ' do not increment J.
                GEN_Fonctions.Calcul_Analytical(UX_point_Real, Y_tempo, IsOK)

                If IsOK = False Then GoTo Suivant
                J = J + 1
                'cette ligne reserve de la place pour la nouvelle valeur
                ReDim Preserve .Analytical_Value(3, J)
                ' J counts the accepted points and always equals the last filled column.
                .Analytical_NbPoints = J
                .Analytical_Value(1, J) = Factor_Unit_X * I_x
                .Analytical_Value(2, J) = Factor_Unit_Y * Y_tempo
                .Analytical_Value(3, J) = 1
Suivant:
            Next

        End With
        '__________________________________________________________________

        GEN_Definitions.Indice = 94
        ' Second pass: property 94 into the Ref slot, evaluated with Indice 94.
        LowerX_Values_SI_prov = GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).LowerX_Values_SI
        LargerX_Values_SI_prov = GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).LargerX_Values_SI
        Delta_X_Values_SI_prov = LargerX_Values_SI_prov - LowerX_Values_SI_prov

        ' The same skip rule applies: a zero-width range ends the routine, leaving the NonRef
        ' curve unchanged.
        If Math.Abs(Delta_X_Values_SI_prov) < 1.0E-30 Then GoTo FinExit

        'Determine max min y value
        With GEN_Defaut.VAR_GraphData_Ref(Index)
            J = 0
            .Analytical_NbPoints = 0
            ReDim .Analytical_Value(3, 1)
            '__________________________________________________________________

            For I = 1 To NbPoint
                'valeur de x en unit SI
                I_x = LowerX_Values_SI_prov + (I - 1) * Delta_X_Values_SI_prov / (NbPoint - 1)
                ' regler si pb d'affichage inverse
                If I = 1 Then I_x = LowerX_Values_SI_prov
                If I = NbPoint Then I_x = LargerX_Values_SI_prov
                If I_x < LowerX Then GoTo Suivant2
                If I_x > LargerX Then GoTo Suivant2
                'logicielle : Cette ligne calcule l'abscisse réel 
                UX_point_Real = GEN_Fonctions.GEN_Calcul_XAdim(I_x)
                GEN_Fonctions.Calcul_Analytical(UX_point_Real, Y_tempo, IsOK)

                If IsOK = False Then GoTo Suivant2
                J = J + 1
                'cette ligne reserve de la place pour la nouvelle valeur
                ReDim Preserve .Analytical_Value(3, J)
                .Analytical_NbPoints = J
                .Analytical_Value(1, J) = Factor_Unit_X * I_x
                .Analytical_Value(2, J) = Factor_Unit_Y * Y_tempo
                .Analytical_Value(3, J) = 1
Suivant2:
            Next
        End With
        '__________________________________________________________________

        GEN_Definitions.Indice = 95
        ' Third pass: property 95 into the NonRef slot, evaluated with Indice 95.
        LowerX_Values_SI_prov = GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).LowerX_Values_SI
        LargerX_Values_SI_prov = GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).LargerX_Values_SI
        Delta_X_Values_SI_prov = LargerX_Values_SI_prov - LowerX_Values_SI_prov
        If Math.Abs(Delta_X_Values_SI_prov) < 1.0E-30 Then GoTo FinExit
        'Determine max min y value unit SI
        With GEN_Defaut.VAR_GraphData_NonRef(Index)

            J = 0
            .Analytical_NbPoints = 0
            ReDim .Analytical_Value(3, 1)
            '__________________________________________________________________
            For I = 1 To NbPoint
                'valeur de x en unit SI
                I_x = LowerX_Values_SI_prov + (I - 1) * Delta_X_Values_SI_prov / (NbPoint - 1)
                ' regler si pb d'affichage inverse
                If I = 1 Then I_x = LowerX_Values_SI_prov
                If I = NbPoint Then I_x = LargerX_Values_SI_prov
                If I_x < LowerX Then GoTo Suivant3
                If I_x > LargerX Then GoTo Suivant3
                'logicielle : Cette ligne calcule l'abscisse réel 
                UX_point_Real = GEN_Fonctions.GEN_Calcul_XAdim(I_x)
                GEN_Fonctions.Calcul_Analytical(UX_point_Real, Y_tempo, IsOK)

                If IsOK = False Then GoTo Suivant3
                J = J + 1
                ReDim Preserve .Analytical_Value(3, J)
                .Analytical_NbPoints = J
                .Analytical_Value(1, J) = Factor_Unit_X * I_x
                .Analytical_Value(2, J) = Factor_Unit_Y * Y_tempo
                .Analytical_Value(3, J) = 1
Suivant3:
            Next
        End With
FinExit:
        ' Every path ends here and sets Indice back to 94.
        GEN_Definitions.Indice = Index
    End Sub

End Module
