' Builds the point sets that the XY chart forms draw for the selected graph index, then opens or
' refreshes the matching chart form. DISP_Lance_Graph_XY reads the global Indice, sends it to one
' of several DISP_Calcul_Graph_XY_* builders, then shows the chart and fills the table data. Each
' builder first calls DISP_Calcul_GraphData_Factors, which sets the module-level unit factors,
' shifts and X range that all lower helpers read, so it must run before them. Builders briefly set
' the global Indice to other values so that shared helpers read other data sets, and write it back
' from Graph_Indice afterwards.
Option Compare Text

Imports System.Math

Module DISP_Gestion_Graphs

    ''' <summary>
    ''' Unit conversion state shared by every helper below: a plotted value is the SI value times
    ''' the factor minus the shift, so 120 with Xfactor 1/60 and Xshift 0 gives 2. The factors are
    ''' reciprocals of the unit factors stored in VAR_InfoGraph_XY. They only hold for the current
    ''' index after DISP_Calcul_GraphData_Factors has run.
    ''' </summary>
    Private Yfactor As Double
    Private Xfactor As Double
    Private Zfactor As Double
    Private Xshift As Double
    Private Yshift As Double
    Private Zshift As Double
    ''' <summary>
    ''' SI abscissa range of the current graph and its width, filled by
    ''' DISP_Calcul_GraphData_Factors; the sampling loops spread their points evenly from Xmin to
    ''' Xmax.
    ''' </summary>
    Private Xmax As Double
    Private Xmin As Double
    Private DeltaX As Double

    ''' <summary>
    ''' Index of the graph being built, saved at the start of each builder because the global Indice
    ''' is switched to other values so that helpers reading Indice pick other data sets; each
    ''' builder writes it back into Indice at the end of its normal path.
    ''' </summary>
    Private Graph_Indice As Integer


    '**************************
    ' GRAPH X-Y
    '**************************
    Public Sub DISP_Lance_Graph_XY()
        ' Entry point for one XY graph, driven by the global Indice. If the display settings for
        ' that index are not visible, it closes the chart form bound to that index. Otherwise it
        ' builds the data, shows or reuses the chart form and, when the table is visible,
        ' refreshes the table data. With On Error Resume Next a failing statement is skipped and
        ' the following steps still run.
        Dim sauv_Indice As Integer
        Dim Feuille_Graph As frmGEN_Graph_XY
        Dim frmFeuille As Form
        Dim Graph_Exists As Boolean

        '-----------------------------------------------------------
        '   ERROR MANAGEMENT
        '-----------------------------------------------------------
        On Error Resume Next

        '-----------------------------------------------------------
        '   RESTORE THE GRAPH VALUES
        '-----------------------------------------------------------
        If Indice = 0 Then Exit Sub

        ' Saved because the builders called below change the global Indice; it is written back
        ' right after the dispatch so that the form and table steps use the original index.
        sauv_Indice = Indice

        '-----------------------------------------------------------
        '   ERASE THE PREVIOUS GRAPH VALUES
        '-----------------------------------------------------------
        Call GEN_Efface_GraphData()

        '-------------------------------------------------
        '   TEST IF DISPLAY_GRAPH IS AVAILABLE
        '-------------------------------------------------
        If Not (VAR_DisplayGraph_XY(Indice).Visible) Then

            '-------------------------------------------------
            '   IF NOT AVAILABLE, CLOSE DISPLAY_GRAPH FORM
            '-------------------------------------------------
            For i = 0 To Application.OpenForms.Count - 1
                ' Only forms of this name whose frmIndex matches the current index are closed, and
                ' at most one of them, because the loop exits after the first close.
                If Application.OpenForms(i).Name = "frmGEN_Graph_XY" Then
                    Feuille_Graph = Application.OpenForms(i)
                    If Feuille_Graph.frmIndex = Indice Then Feuille_Graph.Close() : Exit For
                End If
            Next

        Else

            '--------------------------------------------------------------------------
            '   IF AVAILABLE, LAUNCH THE CALCULATION OF THE DISPLAY GRAPH
            '--------------------------------------------------------------------------

            '---------------------------------------------
            '   ACTIVATE A NON DEFAULT GRAPH MODE
            '---------------------------------------------
            VAR_InfoGraph_XY(Indice).GraphDefault = False

            '--------------------------------------------------
            '   IF RECENTLY CREATED DISPLAY GRAPH,
            '   LOAD A DEFAULT TEMPLATE FOR DISPLAY GRAPH_SETUP
            '--------------------------------------------------
            If VAR_DisplayGraph_XY(Indice).XFontSize = 0 Then
                ' An XFontSize of zero marks display settings that were never filled; they are
                ' replaced with a clone of GEN_DisplayGraph_Sauvegarde_XY.
                VAR_DisplayGraph_XY(Indice) = CType(GEN_DisplayGraph_Sauvegarde_XY.Clone(), displaygraph)
            End If

            '------------------------------------------------------
            '   INIT. OF DISPLAY GRAPH PROPERTIES WITH TITLE
            '------------------------------------------------------
            If Not (VAR_InfoGraph_XY(Indice).Title_Modif_XY) Then
                ' The title is rebuilt from the function name and the sample name on each launch
                ' unless Title_Modif_XY is set, in which case the existing title is kept.
                VAR_InfoGraph_XY(Indice).Title = DISP.Fonction_Name(Indice) & " - " & GEN_Info.SampleName
            End If

            '------------------------------------------------------------
            '   GRAPH COMPUTATION
            '------------------------------------------------------------
            Select Case Indice

                ' Experimental data at the column input 
                Case 1, 2
                    Call DISP_Calcul_Graph_XY_RawData()

                    ' Analytical models
                Case 5 To 8

                    Call DISP_Calcul_Graph_XY_Analytical_Models()

                    ' Fit & Data & Models vs time
                Case 11
                    Call DISP_Calcul_Graph_XY_Collapsed_Profiles()

                    ' G & K
                Case 13
                    Call DISP_Calcul_Graph_XY_G_K()

                    ' Profiles from G & K
                Case GRAPH_Profiles_from_G_K
                    Call DISP_Calcul_Graph_XY_Profiles_From_G_K()

                    ' All models with universal curves
                Case 15
                    Call DISP_Calcul_Graph_XY_All_Models()

                    ' Derivative y = deriv(x)
                Case GRAPH_CA_sort_Derivative
                    Call DISP_Calcul_Graph_XY_Time_Derivatives()

                ' Indices not matched above go to the generic builder, whose simulation step only
                ' fills data for the indices handled in DISP_Calcul_GraphData_Simulation.
                Case Else
                    Call DISP_Calcul_Graph_XY()

            End Select

            '----------------------------------------------------------------------------------------------
            '   RESTORE INDICE FROM SAVE (MODIFIED IN GRAPH VALUES)
            '----------------------------------------------------------------------------------------------
            Indice = sauv_Indice

            '-----------------------------------------------------------
            '   IF NO 2D GRAPH MODE, CLOSE DISPLAY_GRAPH FORM
            '-----------------------------------------------------------
            If Navigation.Flag_DisplayGraph = False Then
                If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = True Then
                    For Each Feuille As Form In Application.OpenForms
                        If TypeOf Feuille Is frmGEN_DisplayGraph_XY Then _
                            Feuille.Close() : Exit For
                    Next
                End If
            End If
            ' The flag is cleared on each pass through this branch, so it only affects the launch
            ' that follows the moment it was set.
            Navigation.Flag_DisplayGraph = False

            '----------------------------------------------------------------------------------------------
            '   SET UP OF DISPLAY GRAPH_VALUES
            '----------------------------------------------------------------------------------------------
            VAR_DisplayGraph_XY(Indice).Visible = True

            '-----------------------------------------------------
            '   SET UP OF GRAPH WITH DISPLAY GRAPH_VALUES 
            '------------------------------------------------------
            Graph_Exists = False

            ' Looks for a chart form already open for this index; when one is found,
            ' frmVAR_Graph_XY(Indice) is used as it is and no new form is created.
            For Each frmFeuille In Application.OpenForms
                If TypeOf frmFeuille Is frmGEN_Graph_XY Then
                    Feuille_Graph = New frmGEN_Graph_XY
                    Feuille_Graph = frmFeuille
                    If Feuille_Graph.frmIndex = Indice Then Graph_Exists = True : Exit For
                End If
            Next

            '--------------------------------------------
            '   LOAD GRAPH
            '--------------------------------------------
            If Graph_Exists = False Then
                ' The new form is stored in frmVAR_Graph_XY so that the update calls below and
                ' later launches reach the same instance.
                frmVAR_Graph_XY(Indice) = New frmGEN_Graph_XY

                '------------------------------------
                '   LOAD GRAPH IN HIDDEN MODE
                '------------------------------------
                Navigation.Flag_Initialization = True
                frmVAR_Graph_XY(Indice).Show()
                Navigation.Flag_Initialization = False
            End If

            '----------------------------------------------------------
            '   UPDATE GRAPH
            '----------------------------------------------------------
            frmVAR_Graph_XY(Indice).Actualise_Graph(False)
            ' After Actualise_Graph(False), TChart.Update makes the chart control repaint at once.
            frmVAR_Graph_XY(Indice).TChart.Update()

            '------------------------------------------------------------------------------------
            '   UPDATE DataView VALUES WITH TABLEDATA VALUES
            '-------------------------------------------------------------------------------------
            If VAR_DisplayGraph_XY(Indice).Table_Visible = True Then
                ' The table data is refreshed from the graph data built above in the order edit
                ' points, analytical, simulation, optimized and then backup curve; each step reads
                ' VAR_GraphData(Indice), so Indice must hold the original index here.
                Call GEN_Calcul_TableData_XY_EditPoints()
                Call GEN_Calcul_TableData_XY_Analytical()
                Call GEN_Calcul_TableData_XY_Simulation()
                Call GEN_Calcul_TableData_XY_Optimized()

                '
                ' G-I-K Profiles in 3D view (Should be CurveBackup with Current_Profile > 0)
                If Indice = GRAPH_Profiles_from_G_K Then
                    ' For this index the backup table is filled with X and Y exchanged: captions,
                    ' units and backup arrays are swapped, the table is built, and then the saved
                    ' copies are put back so the graph data keeps its own orientation.
                    Dim sauv_Unit As New InfoGraph

                    sauv_Unit = CType(VAR_InfoGraph_XY(Indice).Clone(), InfoGraph)
                    With VAR_GraphData(Indice)
                        Dim sauv_Value(,) As Double = CType(.CurveBackUp_Value_X.Clone(), Double(,))
                        Dim sauv_Value_Y(,) As Double = CType(.CurveBackUp_Value_Y.Clone(), Double(,))

                        With VAR_InfoGraph_XY(Indice)
                            .CaptionX = sauv_Unit.CaptionY
                            .UnitX = sauv_Unit.UnitY
                            .CaptionY = sauv_Unit.CaptionX
                            .UnitY = sauv_Unit.UnitX
                        End With

                        VAR_GraphData(Indice).CurveBackUp_Value_X = CType(sauv_Value_Y.Clone(), Double(,))
                        VAR_GraphData(Indice).CurveBackUp_Value_Y = CType(sauv_Value.Clone(), Double(,))

                        Call GEN_Calcul_TableData_XY_CurveBackUp()

                        ' The backup arrays go back to their original roles right after the table
                        ' is filled, and the info record is then restored from the clone taken
                        ' before the swap.
                        VAR_GraphData(Indice).CurveBackUp_Value_Y = CType(sauv_Value_Y.Clone(), Double(,))
                        VAR_GraphData(Indice).CurveBackUp_Value_X = CType(sauv_Value.Clone(), Double(,))
                    End With

                    VAR_InfoGraph_XY(Indice) = CType(sauv_Unit.Clone(), InfoGraph)

                Else
                    Call GEN_Calcul_TableData_XY_CurveBackUp()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prepares the shared state for one build: reciprocal unit factors for X and Y, the X and Y
    ''' shifts, the Z factor and shift for some indices, and the X range. A unit factor at or below
    ''' 1e-30 falls back to a factor of 1 and sets Message. Every caller shows that message in a box
    ''' and stops. Indice must hold the graph index, because every value is read from its records.
    ''' </summary>
    Private Sub DISP_Calcul_GraphData_Factors(ByRef Message As String)

        '----------------------------------------------------------------------
        '   Graph factors
        '----------------------------------------------------------------------
        With VAR_InfoGraph_XY(Indice)
            ' Example: a UnitXFactor of 60 gives Xfactor 1/60, so an SI abscissa of 300 is plotted
            ' as 5 before the shift is subtracted.
            If .UnitXFactor > 1.0E-30 Then
                Xfactor = 1 / .UnitXFactor
            Else
                Message = "error in unit factor - DISP_Calcul_Graph_XY"
                Xfactor = 1
            End If

            If .UnitYFactor > 1.0E-30 Then
                Yfactor = 1 / .UnitYFactor
            Else
                Message = "error in unit factor - DISP_Calcul_Graph_XY"
                Yfactor = 1
            End If
        End With

        '----------------------------------------------------------------------
        '   Y units for Profiles from G & K --> C (%) or F* (-)
        '----------------------------------------------------------------------
        Xshift = VAR_InfoGraph_XY(Indice).UnitXshift
        Yshift = VAR_InfoGraph_XY(Indice).UnitYshift

        '------------------------------------------------------------
        '   Z Factors
        '------------------------------------------------------------
        Select Case Indice
            ' For these indices the Z unit is filled in: an empty unit defaults to "min", and its
            ' factor and shift are looked up and stored back into the info record. A Z factor at
            ' or below 1e-30 falls back to 1 without setting Message. For other indices Zfactor
            ' and Zshift keep whatever a previous call left.
            Case 2, 6, 8, 10, GRAPH_Profiles_from_G_K

                If VAR_InfoGraph_XY(Indice).UnitZ = "" Then VAR_InfoGraph_XY(Indice).UnitZ = "min"
                VAR_InfoGraph_XY(Indice).UnitZFactor = Factor_Unit(VAR_InfoGraph_XY(Indice).UnitZ_Type, VAR_InfoGraph_XY(Indice).UnitZ)
                If VAR_InfoGraph_XY(Indice).UnitZFactor > 1.0E-30 Then
                    Zfactor = 1 / VAR_InfoGraph_XY(Indice).UnitZFactor
                Else
                    Zfactor = 1
                End If
                VAR_InfoGraph_XY(Indice).UnitZshift = Shift_Unit(VAR_InfoGraph_XY(Indice).UnitZ_Type, VAR_InfoGraph_XY(Indice).UnitZ, 0)
                Zshift = VAR_InfoGraph_XY(Indice).UnitZshift

            Case 7, 9

        End Select


        '
        '   Graph X axis (same interval for all graph except flux vs time
        '
        With VAR_DisplayGraph_XY(Indice)

            ' With AutoX the range comes from the data properties of the index; otherwise it comes
            ' from the manual SI limits in the display settings.
            If (.AutoX = True) Then
                Xmin = VAR_InfoProperties(Indice).LowerX_Values_SI
                Xmax = VAR_InfoProperties(Indice).LargerX_Values_SI
            Else
                Xmin = .MinX_SI
                Xmax = .MaxX_SI
            End If
        End With
        ' 
        Select Case Indice
            Case 1, 3, 4, 5, 7, 9, 11, 13, GRAPH_Profiles_from_G_K, 15, GRAPH_CA_sort_Derivative

                ' A range narrower than 1e-10 is replaced by 0 up to the largest data X, so a
                ' manual range of 5 to 5 becomes 0 to LargerX_Values_SI.
                If (Xmax - Xmin < 1.0E-10) Then
                    Xmin = 0.0

                    Xmax = VAR_InfoProperties(Indice).LargerX_Values_SI
                End If

            Case 2, 6, 8, 10, 12, 16

                ' For these indices the fallback range is 0 to the sample length instead; if that
                ' range is also empty, Message is set and the caller stops.
                If (Xmax - Xmin < 1.0E-10) Then
                    Xmin = 0.0
                    Xmax = Sample.Length_SI
                End If
                If (Xmax - Xmin < 1.0E-30) Then Message = " error: sample length is not defined"

        End Select

        ' Indices not listed in either case keep the range as read, even when it is empty; every
        ' builder that samples along X except DISP_Calcul_Graph_XY_G_K exits when DeltaX is below
        ' 1e-30.
        DeltaX = Xmax - Xmin


    End Sub

    ''' <summary>
    ''' Generic builder: fills the edit points (one curve or one per profile), a sampled analytical
    ''' curve, the simulation arrays from DISP_Calcul_GraphData_Simulation and the spline knots, all
    ''' for Graph_Indice and all in graph units.
    ''' </summary>
    Public Sub DISP_Calcul_Graph_XY()

        '------------------------------------------------------------
        ' SUBROUTINE
        '   DISP_Calcul_Graph_XY
        '
        ' PURPOSE
        '   Computes and prepares the datas to be displayed in
        '   the XY graph, which shows measured and analytical
        '   data for "simple" values (Cai, Cao, phi input,
        '   output ... functions of time).
        '
        '------------------------------------------------------------
        Dim Message As String = ""

        '-----------------------------------------------------------
        '   ERROR MANAGEMENT
        '-----------------------------------------------------------
        On Error Resume Next

        '------------------------------------------------------------
        '   INITIALIZATION
        '------------------------------------------------------------
        If Indice = 0 Then Exit Sub
        Graph_Indice = Indice

        '------------------------------------------------------------
        '   GRAPH FACTOR COMPUTATION
        '------------------------------------------------------------
        Call DISP_Calcul_GraphData_Factors(Message)
        ' A non-empty Message means a unit factor or range problem, and no graph data is written
        ' for this index.
        If Message <> "" Then MsgBox(Message) : Exit Sub

        '------------------------------------------------------------
        '   X MIN / MAX COMPUTATION
        '------------------------------------------------------------
        If (DeltaX < 1.0E-30) Then Exit Sub


        With VAR_GraphData(Graph_Indice)
            '-----------------------------------------------------------------
            '   EDIT POINTS
            '-----------------------------------------------------------------
            If (VAR_DataPoints(Graph_Indice).NbProfils <= 1) Then
                ' With at most one profile the edit points form a single three-row array of X, Y
                ' and code; with more, the Else branch builds one curve per profile.
                Call DISP_Calcul_GraphData_Edit(.EditPoints_NbPoints, .EditPoints_Value)
            Else
                Call DISP_Calcul_GraphData_Edit_Profiles(.EditPoints_NbPoints, .EditPoints_NbCurves, 3, _
                .EditPoints_Value_X, .EditPoints_Value_Y, .EditPoints_Value_Code, .EditPoints_Value)
            End If

            '------------------------------------------------------------------
            '   PATCH POUR RESSTRE SUR LE GRAPHE PMIS DE CA(T)
            '------------------------------------------------------------------
            Indice = Graph_Indice

            '
            '   Analytical curve (adimentioned)
            '
            Dim loNbPoints_Analytical As Integer = VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints
            ' Zero points in the display settings means no count was stored, so the count from
            ' GEN_Calcul_NbPoints_Analytical is used instead; the setting itself is not changed.
            If loNbPoints_Analytical = 0 Then loNbPoints_Analytical = _
             GEN_Calcul_NbPoints_Analytical
            Call DISP_Calcul_GraphData_Analytical(loNbPoints_Analytical, .Analytical_NbPoints, _
             .Analytical_Value, 0)

            '
            '   Simulation curve
            '
            Call DISP_Calcul_GraphData_Simulation(.Simulation_NbPoints, .Simulation_NbCurves, .Simulation_Value_X, _
             .Simulation_Value_Y, .Simulation_Value_Code, .Simulation_Value)

            '------------------------------
            '   GRAPH KNOTS
            '------------------------------
            Call DISP_Calcul_GraphData_Knots(VAR_GraphData(Graph_Indice))

            'Patch pour déclarer "indice" <> d'un Graph Indice (utile pour calcul Cao dans calcul analytique pour GETI)
            Indice = Graph_Indice

        End With

    End Sub

    ''' <summary>
    ''' Builds the raw-data graph: edit points, optional normalisation lines, and a backup curve
    ''' whose Y values are corrected by a quadratic term in a value computed analytically at each
    ''' point. The normalisation lines reuse the analytical and simulation slots, so for this index
    ''' those slots hold two-point horizontal lines rather than model curves.
    ''' </summary>
    Public Sub DISP_Calcul_Graph_XY_RawData()

        '------------------------------------------------------------
        ' SUBROUTINE
        '   DISP_Calcul_Graph_XY_Experimental_Inlet
        '
        ' PURPOSE
        '   Computes and prepares the datas to be displayed in
        '   the XY graph, which shows measured data (C,T) at the column input 
        '
        '------------------------------------------------------------
        Dim Message As String = ""

        Dim k As Integer
        Dim ii As Integer
        Dim lsNbCurves As Integer
        Dim NbPoints As Integer
        Dim lsNORMX_SI, lsNORMY_SI As Double

        '-----------------------------------------------------------
        '   ERROR MANAGEMENT
        '-----------------------------------------------------------
        On Error Resume Next

        '------------------------------------------------------------
        '   INITIALIZATION
        '------------------------------------------------------------
        If Indice = 0 Then Exit Sub
        Graph_Indice = Indice

        '------------------------------------------------------------
        '   GRAPH FACTOR COMPUTATION
        '------------------------------------------------------------
        Call DISP_Calcul_GraphData_Factors(Message)
        If Message <> "" Then MsgBox(Message) : Exit Sub

        '------------------------------------------------------------
        '   X MIN / MAX COMPUTATION
        '------------------------------------------------------------
        If (DeltaX < 1.0E-30) Then Exit Sub

        With VAR_GraphData(Graph_Indice)
            '-----------------------------------------------------------------
            '   EDIT POINTS
            '-----------------------------------------------------------------
            lsNbCurves = VAR_DataPoints(Graph_Indice).NbProfils
            ' A missing profile count is treated as one curve, so the arrays below are never zero
            ' wide.
            If lsNbCurves = 0 Then lsNbCurves = 1

            If (lsNbCurves <= 1) Then
                Call DISP_Calcul_GraphData_Edit(.EditPoints_NbPoints, .EditPoints_Value)
            Else
                Call DISP_Calcul_GraphData_Edit_Profiles(.EditPoints_NbPoints, .EditPoints_NbCurves, 3, _
                .EditPoints_Value_X, .EditPoints_Value_Y, .EditPoints_Value_Code, .EditPoints_Value)
            End If

            '-----------------------------------------------------------
            '   DISPLAY OF NORMALIZED VALUES
            '-----------------------------------------------------------
            If ((lsNbCurves <= 1 And DISP.Norm_enabled = True) Or _
                (lsNbCurves > 1 And DISP.Norm_enabled_Prof = True)) Then

                ' Each line has two points spanning LowerX_Values_SI to LargerX_Values_SI. The
                ' minimum level goes to the analytical slot and the maximum level to the
                ' simulation slot, and profile data uses its own pair of levels.
                NbPoints = 2
                '-----------------------------------------
                '   INIT MODEL CURVE
                '-----------------------------------------
                .Analytical_NbPoints = NbPoints
                ReDim .Analytical_Value(3, NbPoints)
                '-----------------------------------------
                '   MODEL
                '-----------------------------------------
                If lsNbCurves <= 1 Then
                    lsNORMY_SI = DISP.Norm_Ymin_SI
                Else
                    lsNORMY_SI = DISP.Norm_Ymin_SI_Prof
                End If


                lsNORMX_SI = VAR_InfoProperties(Indice).LowerX_Values_SI
                .Analytical_Value(1, 1) = lsNORMX_SI * Xfactor - Xshift
                lsNORMX_SI = VAR_InfoProperties(Indice).LargerX_Values_SI
                .Analytical_Value(1, NbPoints) = lsNORMX_SI * Xfactor - Xshift

                ' Example: Norm_Ymin_SI 0.2 with Yfactor 100 and Yshift 0 places the lower line at
                ' 20 on both ends.
                .Analytical_Value(2, 1) = lsNORMY_SI * Yfactor - Yshift
                .Analytical_Value(2, NbPoints) = lsNORMY_SI * Yfactor - Yshift

                .Analytical_Value(3, 1) = 1
                .Analytical_Value(3, NbPoints) = 1

                '-----------------------------------------
                '   SIMULATION CURVE
                '-----------------------------------------
                NbPoints = 2
                .Simulation_NbPoints = NbPoints
                .Simulation_NbCurves = 1
                ReDim .Simulation_Value_X(NbPoints, 1)
                ReDim .Simulation_Value_Y(NbPoints, 1)
                ReDim .Simulation_Value_Code(NbPoints, 1)
                '-----------------------------------------
                '   MODEL
                '-----------------------------------------
                If lsNbCurves <= 1 Then
                    lsNORMY_SI = DISP.Norm_Ymax_SI
                Else
                    lsNORMY_SI = DISP.Norm_Ymax_SI_Prof
                End If

                lsNORMX_SI = VAR_InfoProperties(Indice).LowerX_Values_SI
                .Simulation_Value_X(1, 1) = lsNORMX_SI * Xfactor - Xshift
                lsNORMX_SI = VAR_InfoProperties(Indice).LargerX_Values_SI
                .Simulation_Value_X(NbPoints, 1) = (lsNORMX_SI) * Xfactor - Xshift

                .Simulation_Value_Y(1, 1) = lsNORMY_SI * Yfactor - Yshift
                .Simulation_Value_Y(NbPoints, 1) = lsNORMY_SI * Yfactor - Yshift

                .Simulation_Value_Code(1, 1) = 1
                .Simulation_Value_Code(NbPoints, 1) = 1
            End If

            '
            '   Discretized function
            '
            If (VAR_EditPoints(4).NbPoints <= 0) Then Exit Sub

            ' The exit above leaves the backup curve unbuilt whenever VAR_EditPoints(4) is empty.
            If (lsNbCurves > 1) Then
                ' Profile data takes its point count and X values from GRAPH_Flux_or_C_Raw_XY_re;
                ' single-curve data reads both from VAR_EditPoints(GRAPH_Cai_em_Raw_XY_re).
                NbPoints = VAR_DataPoints(GRAPH_Flux_or_C_Raw_XY_re).NbPoints
            Else
                NbPoints = VAR_EditPoints(GRAPH_Cai_em_Raw_XY_re).NbPoints
            End If

            '
            '   CURVE BACK UP ARRAYS ALLOCATION
            Dim ValueSI(,) As Double
            ' ValueSI holds the uncorrected SI Y values; it is sized here but replaced by a clone
            ' of the profile Y array when there are several curves.
            ReDim ValueSI(NbPoints, lsNbCurves)

            ReDim .CurveBackUp_Value_X(NbPoints, lsNbCurves)
            ReDim .CurveBackUp_Value_Y(NbPoints, lsNbCurves)
            ReDim .CurveBackUp_Value_Code(NbPoints, lsNbCurves)

            .CurveBackUp_NbPoints = NbPoints
            .CurveBackUp_NbCurves = lsNbCurves

            ' k selects the edit-point set (3 for profiles, 1 otherwise) from which the X used in
            ' the analytical evaluation is taken.
            If (lsNbCurves > 1) Then
                k = 3
                .CurveBackUp_Value_X = CType(VAR_DataPoints(GRAPH_Flux_or_C_Raw_XY_re).Values_Profils_X.Clone(), Double(,))
                ValueSI = CType(VAR_DataPoints(GRAPH_Flux_or_C_Raw_XY_re).Values_Profils_Y.Clone(), Double(,))
            Else
                k = 1

                For ii = 1 To NbPoints
                    ' Values_SI stores one point per column, with row 1 as X and row 2 as Y; the
                    ' backup arrays use the transposed layout, with the point index first.
                    .CurveBackUp_Value_X(ii, 1) = VAR_EditPoints(GRAPH_Cai_em_Raw_XY_re).Values_SI(1, ii)
                    ValueSI(ii, 1) = VAR_EditPoints(GRAPH_Cai_em_Raw_XY_re).Values_SI(2, ii)
                Next
            End If

            '
            '   ACTUAL DISCRETIZATION 
            '

            For j = 1 To lsNbCurves

                For ii = 1 To NbPoints

                    ' X is converted in place, so this step must run exactly once for each
                    ' element.
                    .CurveBackUp_Value_X(ii, j) = .CurveBackUp_Value_X(ii, j) * Xfactor - Xshift

                    '
                    '   we compute Y indice analytically
                    '

                    Indice = k

                    Dim ssx As Double
                    If (lsNbCurves > 1) Then
                        ' For profiles the evaluation point depends on the curve j and not on the
                        ' point ii, so all points of one curve get the same analytical value.
                        ssx = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, j))
                    Else
                        ssx = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, ii))
                    End If


                    ' Calcul_Analytical is called with Indice set to 4, and Indice is written back
                    ' to Graph_Indice after the loops.
                    Indice = 4
                    Dim ssy As Double
                    Dim lSucces As Boolean
                    Call Calcul_Analytical(ssx, ssy, lSucces)

                    Dim ssy_eff As Double

                    ' Example: ValueSI 5, ssy 30, Tcor_To_SI 20, Tcor_a 0 and Tcor_b 0.1 give 5 -
                    ' 0 - 0.1 × 10 = 4, which is then converted to graph units.
                    ssy_eff = ValueSI(ii, j) _
                        - DISP.Tcor_a * (ssy - DISP.Tcor_To_SI) ^ 2 _
                        - DISP.Tcor_b * (ssy - DISP.Tcor_To_SI)

                    .CurveBackUp_Value_Y(ii, j) = ssy_eff * Yfactor - Yshift
                    .CurveBackUp_Value_Code(ii, j) = 1

                Next

            Next

            Indice = Graph_Indice
        End With
        '------------------------------------------------------------
        '   PATCH POUR RESSTRE SUR LE GRAPHE PMIS DE CA(T)
        '------------------------------------------------------------
        Indice = Graph_Indice
        '------------------------------


    End Sub

    ''' <summary>
    ''' Builds the combined graph: the analytical curve of Graph_Indice, two curves from
    ''' DISP_Calcul_Analytical evaluated under indices 5 and 7 into the simulation and backup slots,
    ''' and the index 9 result series into the optimized slot, followed by the knots.
    ''' </summary>
    Private Sub DISP_Calcul_Graph_XY_All_Models()

        '------------------------------------------------------------
        ' SUBROUTINE
        '   DISP_Calcul_Graph_XY
        '
        ' PURPOSE
        '   Computes and prepares the datas to be displayed in
        '   the XY graph, which shows measured and analytical
        '   data for "simple" values (Cai, Cao, phi input,
        '   output ... functions of time).
        '
        '------------------------------------------------------------
        Dim X, Y As Double
        Dim Message As String = ""
        Dim Valid_Y As Boolean
        Dim Nb_AnalyticalPoints As Integer

        Dim Dummy1(,), Dummy2(,), Dummy3(,), Dummy4(,) As Double

        '-----------------------------------------------------------
        '   ERROR MANAGEMENT
        '-----------------------------------------------------------
        On Error Resume Next

        '------------------------------------------------------------
        '   INITIALIZATION
        '------------------------------------------------------------
        If Indice = 0 Then Exit Sub
        Graph_Indice = Indice

        '------------------------------------------------------------
        '   GRAPH FACTOR COMPUTATION
        '------------------------------------------------------------
        Call DISP_Calcul_GraphData_Factors(Message)
        If Message <> "" Then MsgBox(Message) : Exit Sub

        '------------------------------------------------------------
        '   X MIN / MAX COMPUTATION
        '------------------------------------------------------------
        If (DeltaX < 1.0E-30) Then Exit Sub

        With VAR_GraphData(Graph_Indice)
            '-----------------------------------------------------------------
            '   EDIT POINTS
            '-----------------------------------------------------------------
            If (VAR_DataPoints(Graph_Indice).NbProfils <= 1) Then
                Call DISP_Calcul_GraphData_Edit(.EditPoints_NbPoints, .EditPoints_Value)
            Else
                Call DISP_Calcul_GraphData_Edit_Profiles(.EditPoints_NbPoints, .EditPoints_NbCurves, 3, _
                  .EditPoints_Value_X, .EditPoints_Value_Y, .EditPoints_Value_Code, .EditPoints_Value)
            End If
            '------------------------------------------------------------------
            '   PATCH POUR RESSTRE SUR LE GRAPHE PMIS DE CA(T)
            '------------------------------------------------------------------
            Indice = Graph_Indice

            '
            '   Analytical curve (adimentioned)
            '
            Nb_AnalyticalPoints = VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints
            If Nb_AnalyticalPoints = 0 Then Nb_AnalyticalPoints = GEN_Calcul_NbPoints_Analytical
            ' Invalid or out-of-range points are dropped, so Analytical_NbPoints may end up below
            ' Nb_AnalyticalPoints.
            Call DISP_Calcul_GraphData_Analytical(Nb_AnalyticalPoints, .Analytical_NbPoints, .Analytical_Value, 0)

            '
            '   Analytical curve (physical)
            '
            Nb_AnalyticalPoints = VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints
            If Nb_AnalyticalPoints = 0 Then Nb_AnalyticalPoints = GEN_Calcul_NbPoints_Analytical

            ' With Indice 5, each of the Nb_AnalyticalPoints evenly spaced X values is evaluated
            ' at the sample length. The arrays are sized to the full count, so points with an
            ' invalid result stay at zero with code 0.
            Indice = 5
            .Simulation_NbPoints = Nb_AnalyticalPoints
            ReDim .Simulation_Value_X(Nb_AnalyticalPoints, 1)
            ReDim .Simulation_Value_Y(Nb_AnalyticalPoints, 1)
            ReDim .Simulation_Value_Code(Nb_AnalyticalPoints, 1)

            For i = 1 To Nb_AnalyticalPoints

                ' Example: Xmin 0, DeltaX 10 and 6 points give X = 0, 2, 4, 6, 8 and 10.
                X = Xmin + (i - 1) * DeltaX / (Nb_AnalyticalPoints - 1)

                Y = DISP_Calcul_Analytical(Sample.Length_SI, X, Valid_Y)

                If (Valid_Y = True) Then

                    .Simulation_Value_X(i, 1) = X * Xfactor - Xshift
                    .Simulation_Value_Y(i, 1) = Y * Yfactor - Yshift
                    .Simulation_Value_Code(i, 1) = 1
                End If

            Next

            Indice = Graph_Indice

            '
            '   Backup curve (physical) to permit future zoom on graphs
            '
            Indice = 7


            '
            ' CurveBackup allocations and INIT.
            '
            .CurveBackUp_NbPoints = Nb_AnalyticalPoints
            ' Same sampling as the simulation slot but under Indice 7, so the backup curve differs
            ' only through what DISP_Calcul_Analytical reads for that index.
            ReDim .CurveBackUp_Value_X(Nb_AnalyticalPoints, 1)
            ReDim .CurveBackUp_Value_Y(Nb_AnalyticalPoints, 1)
            ReDim .CurveBackUp_Value_Code(Nb_AnalyticalPoints, 1)

            '
            ' CurveBackUp VALUEs
            '
            For i = 1 To Nb_AnalyticalPoints

                X = Xmin + (i - 1) * DeltaX / (Nb_AnalyticalPoints - 1)

                Y = DISP_Calcul_Analytical(Sample.Length_SI, X, Valid_Y)

                If (Valid_Y = True) Then

                    .CurveBackUp_Value_X(i, 1) = X * Xfactor - Xshift
                    .CurveBackUp_Value_Y(i, 1) = Y * Yfactor - Yshift
                    .CurveBackUp_Value_Code(i, 1) = 1
                End If

            Next

            Indice = Graph_Indice

            '
            '   Concentration vs time at the column output (physical)
            '
            Indice = 9

            ' With Indice 9 the helper reads DISP.Result_* and writes Result_NbPoints into Nb_AnalyticalPoints
            ' through ByRef. If there are no results, Nb_AnalyticalPoints becomes 0 and the loop below does
            ' nothing.
            Call DISP_Calcul_GraphData_Simulation(Nb_AnalyticalPoints, 1, Dummy1, Dummy2, Dummy3, Dummy4)

            ' The result series is copied from the column-shaped temporary arrays into the
            ' row-shaped Optimized_Value, one column per point, with row 1 as X, row 2 as Y and
            ' row 3 as the code.
            .Optimized_NbPoints = Nb_AnalyticalPoints
            ReDim .Optimized_Value(3, Nb_AnalyticalPoints)

            For i = 1 To Nb_AnalyticalPoints
                .Optimized_Value(1, i) = Dummy1(i, 1)
                .Optimized_Value(2, i) = Dummy2(i, 1)
                .Optimized_Value(3, i) = Dummy3(i, 1)
            Next

            Indice = Graph_Indice


            '------------------------------
            '   GRAPH KNOTS
            '------------------------------
            Call DISP_Calcul_GraphData_Knots(VAR_GraphData(Graph_Indice))

            '------------------------------------------------------------------
            '   PATCH POUR RESSTRE SUR LE GRAPHE PMIS DE CA(T)
            '------------------------------------------------------------------
            Indice = Graph_Indice
            '------------------------------
        End With

    End Sub

    ''' <summary>
    ''' Builds graphs 5 to 8 as dispatched. It fills the edit points and, for indices other than 6
    ''' and 8, an analytical curve computed under Indice 15 for 5 and 7. It then adds a simulation
    ''' curve from DISP_Calcul_Analytical: a single curve for 5 and 7 and one curve per profile for
    ''' 6 and 8. Nothing is simulated when the analytical type of the index is "none", and the
    ''' simulation arrays are then left as they are.
    ''' </summary>
    Private Sub DISP_Calcul_Graph_XY_Analytical_Models()

        '------------------------------------------------------------
        ' SUBROUTINE
        '   DISP_Calcul_Graph_XY_Analytical_Models
        '
        ' PURPOSE
        '
        '
        ' INPUT
        '   Indice:          Variable from module GEN_Definitions
        '                    indicating which graph should be
        '                    displayed.
        '
        ' OUTPUT
        '
        '
        ' NOTES
        '   DISP_Gestion_Graph.DISP_Calcul_Graph_XY is used
        '   by DISP_Lance_Graph_XY which updates the global
        '   array VAR_GraphData(Indice) according to the given
        '   Indice
        '   The subroutine DISP_Gestion_Table.DISP_Affiche_Table_XY
        '   writes the VAR_GraphData(....) values in the
        '   datasheet depending on the chosen indice.
        '   See module GEN_Definitions for Indice value information.
        '   Messages:
        '------------------------------------------------------------
        Dim Valid_Y As Boolean
        Dim Message As String = ""

        Dim lsX, lsY, lsTime As Double
        Dim lsNbPoints, lsNbCurves, NbPtsCurve As Integer

        '-----------------------------------------------------------
        '   ERROR MANAGEMENT
        '-----------------------------------------------------------
        On Error Resume Next

        '------------------------------------------------------------
        '   INITIALIZATION
        '------------------------------------------------------------
        If Indice = 0 Then Exit Sub
        Graph_Indice = Indice

        '------------------------------------------------------------
        '   GRAPH FACTOR COMPUTATION
        '------------------------------------------------------------
        Call DISP_Calcul_GraphData_Factors(Message)
        If Message <> "" Then MsgBox(Message) : Exit Sub

        '------------------------------------------------------------
        '   X MIN / MAX COMPUTATION
        '------------------------------------------------------------
        If (DeltaX < 1.0E-30) Then Exit Sub

        With VAR_GraphData(Graph_Indice)
            Indice = Graph_Indice

            '-----------------------------------------------------------------
            '   EDIT POINTS
            '-----------------------------------------------------------------
            lsNbCurves = VAR_DataPoints(Graph_Indice).NbProfils
            If (lsNbCurves <= 1) Then
                Call DISP_Calcul_GraphData_Edit(.EditPoints_NbPoints, .EditPoints_Value)
            Else
                Call DISP_Calcul_GraphData_Edit_Profiles(.EditPoints_NbPoints, .EditPoints_NbCurves, 3, _
                    .EditPoints_Value_X, .EditPoints_Value_Y, .EditPoints_Value_Code, .EditPoints_Value)
            End If


            '--------------------------------------------------------------
            ' PREPARATION OF DISPLAY DATA
            '   Parameters
            '      - Indice          Variable from module GEN_Definitions
            '                        indicating which graph should be
            '                        displayed.
            '
            '   outputs
            '      - selected graph data stored in
            '        GEN_Definitions.VAR_GraphData(Indice)
            '--------------------------------------------------------------

            '
            'Analytical curve (adimentioned)
            '
            Select Case Graph_Indice
                ' For indices 5 and 7 the analytical helper runs with Indice set to 15, so every
                ' helper that reads the global Indice sees 15 instead of the graph index.
                Case 5, 7
                    Indice = 15
            End Select
            If Graph_Indice <> 6 And Graph_Indice <> 8 Then
                lsNbPoints = VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints
                If lsNbPoints = 0 Then lsNbPoints = GEN_Calcul_NbPoints_Analytical
                Call DISP_Calcul_GraphData_Analytical(lsNbPoints, .Analytical_NbPoints, .Analytical_Value, 0)
            End If

            ' Patch pour les profils de temps de passage et de flux :
            '      on charge GRAPH_CA_sort_Analytical tout y col tel quel
            '
            Indice = Graph_Indice

            ' The point count is read again because the same zero-default rule applies to the
            ' simulation curves.
            lsNbPoints = VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints
            If lsNbPoints = 0 Then lsNbPoints = GEN_Calcul_NbPoints_Analytical

            '
            '   SIMULATION CURVE
            '
            If VAR_InfoProperties(Graph_Indice).Analytical_Type <> "none" Then
                Select Case Graph_Indice
                    Case 5, 7

                        .Simulation_NbPoints = lsNbPoints
                        ReDim .Simulation_Value_X(lsNbPoints, 1)
                        ReDim .Simulation_Value_Y(lsNbPoints, 1)
                        ReDim .Simulation_Value_Code(lsNbPoints, 1)

                        For i = 1 To lsNbPoints

                            lsX = Xmin + (i - 1) * DeltaX / (lsNbPoints - 1)
                            lsY = DISP_Calcul_Analytical(Sample.Length_SI, lsX, Valid_Y)

                            If (Valid_Y = True) Then
                                .Simulation_Value_X(i, 1) = lsX * Xfactor - Xshift
                                .Simulation_Value_Y(i, 1) = lsY * Yfactor - Yshift
                                .Simulation_Value_Code(i, 1) = 1
                            End If

                        Next

                    Case 6, 8

                        lsNbCurves = VAR_DataPoints(Graph_Indice).NbProfils
                        ' No profiles or no points gives a zero product and skips the per-profile
                        ' curves.
                        NbPtsCurve = lsNbPoints * lsNbCurves
                        If NbPtsCurve = 0 Then Exit Select

                        '
                        ' Simulation Array ALLOCATIONs
                        '
                        .Simulation_NbPoints = lsNbPoints
                        .Simulation_NbCurves = lsNbCurves
                        ReDim .Simulation_Value_X(lsNbPoints, lsNbCurves)
                        ReDim .Simulation_Value_Y(lsNbPoints, lsNbCurves)
                        ReDim .Simulation_Value_Code(lsNbPoints, lsNbCurves)

                        ReDim .Simulation_Value(3, lsNbCurves)

                        '
                        ' Simulation Array VALUEs
                        '
                        For j = 1 To lsNbCurves

                            ' Each profile's time comes from row 2, column j, of
                            ' GRAPH_Time_vs_X_By_Profile_XY and is stored as that curve's Z value
                            ' in row 2 of Simulation_Value.
                            lsTime = VAR_DataPoints(GRAPH_Time_vs_X_By_Profile_XY).Values_SI(2, j)
                            .Simulation_Value(2, j) = lsTime * Zfactor - Zshift

                            For i = 1 To lsNbPoints

                                lsX = Xmin + (i - 1) * DeltaX / (lsNbPoints - 1)
                                Dim lsCA As Double
                                ' Example: time 100, A_tcor_SI 2, X 3 and B_tcor_SI 1 give 107,
                                ' which is passed together with X to DISP_Calcul_Analytical.
                                lsCA = lsTime + DISP.A_tcor_SI * lsX + DISP.B_tcor_SI    ' CAi_t = a.x + b

                                ' The argument order differs from the case for 5 and 7: here X
                                ' comes first and then the shifted time, instead of the sample
                                ' length and then X.
                                lsY = DISP_Calcul_Analytical(lsX, lsCA, Valid_Y)

                                .Simulation_Value_X(i, j) = lsX * Xfactor - Xshift
                                If (Valid_Y = True) Then
                                    .Simulation_Value_Y(i, j) = lsY * Yfactor - Yshift
                                    ' Only points whose model value is valid get code 1.
                                    .Simulation_Value_Code(i, j) = 1
                                End If

                            Next

                        Next

                End Select
            End If

            Indice = Graph_Indice

            '------------------------------
            '   GRAPH KNOTS
            '------------------------------
            Call DISP_Calcul_GraphData_Knots(VAR_GraphData(Graph_Indice))

            '------------------------------------------------------------------
            '   PATCH POUR RESTRE SUR LE GRAPHE PMIS DE CA(T)
            '------------------------------------------------------------------
            Indice = Graph_Indice
            '------------------------------
        End With

    End Sub

    ''' <summary>
    ''' Builds the collapsed-profile graph. It fills the edit points and the analytical curve for
    ''' Graph_Indice, then computes a second analytical curve under Indice 12 into the row-shaped
    ''' Simulation_Value. That curve is copied into the column-shaped simulation arrays, and
    ''' Simulation_Value is then cleared.
    ''' </summary>
    Private Sub DISP_Calcul_Graph_XY_Collapsed_Profiles()

        '------------------------------------------------------------
        ' SUBROUTINE
        '   DISP_Calcul_Graph_XY_Collapsed_Profiles
        '
        ' PURPOSE
        '
        '
        ' INPUT
        '   Indice:          Variable from module GEN_Definitions
        '                    indicating which graph should be
        '                    displayed.
        '
        ' OUTPUT
        '
        '
        ' NOTES
        '   DISP_Gestion_Graph.DISP_Calcul_Graph_XY_Collapsed_Profiles
        '   is used by DISP_Lance_Graph_XY which updates the global
        '   array VAR_GraphData(Indice) according to the given
        '   Indice
        '   The subroutine DISP_Gestion_Table.DISP_Affiche_Table_XY_Collapsed_Profiles
        '   writes the VAR_GraphData(....) values in the
        '   datasheet depending on the chosen indice.
        '   See module GEN_Definitions for Indice value information.
        '   Messages:
        '------------------------------------------------------------
        Dim Nb_AnalyticalPoints As Integer
        Dim Message As String = ""

        '-----------------------------------------------------------
        '   ERROR MANAGEMENT
        '-----------------------------------------------------------
        On Error Resume Next

        '------------------------------------------------------------
        '   INITIALIZATION
        '------------------------------------------------------------
        If Indice = 0 Then Exit Sub
        Graph_Indice = Indice

        '------------------------------------------------------------
        '   GRAPH FACTOR COMPUTATION
        '------------------------------------------------------------
        Call DISP_Calcul_GraphData_Factors(Message)
        If Message <> "" Then MsgBox(Message) : Exit Sub

        '------------------------------------------------------------
        '   X MIN / MAX COMPUTATION
        '------------------------------------------------------------
        If (DeltaX < 1.0E-30) Then Exit Sub

        With VAR_GraphData(Graph_Indice)
            ' PATCH pour avoir le nombre Points d'expérience à l'entrée
            Indice = Graph_Indice
            '-----------------------------------------------------------------
            '   EDIT POINTS
            '-----------------------------------------------------------------
            Call DISP_Calcul_GraphData_Edit(.EditPoints_NbPoints, .EditPoints_Value)
            Indice = Graph_Indice
            '------------------------------------------------------------------

            '
            '   Analytical curve (adimentioned)
            '
            '--------------------------------------------------------------
            ' PREPARATION OF DISPLAY DATA
            '   Parameters
            '      - Indice          Variable from module GEN_Definitions
            '                        indicating which graph should be
            '                        displayed.
            '
            '   outputs
            '      - selected graph data stored in
            '        GEN_Definitions.VAR_GraphData(Indice)
            '--------------------------------------------------------------
            Nb_AnalyticalPoints = VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints
            If Nb_AnalyticalPoints = 0 Then Nb_AnalyticalPoints = GEN_Calcul_NbPoints_Analytical

            Call DISP_Calcul_GraphData_Analytical(Nb_AnalyticalPoints, .Analytical_NbPoints, .Analytical_Value, 0)

            '
            '   Backup curve (adimentioned)
            '
            Indice = 12
            Nb_AnalyticalPoints = VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints
            If Nb_AnalyticalPoints = 0 Then Nb_AnalyticalPoints = GEN_Calcul_NbPoints_Analytical

            ' Simulation_NbPoints receives only the count of points kept by the helper, so the
            ' copy below reads only filled columns.
            Call DISP_Calcul_GraphData_Analytical(Nb_AnalyticalPoints, .Simulation_NbPoints, .Simulation_Value, 0)
            '
            '   SIMULATION CURVE
            '
            ReDim .Simulation_Value_X(.Simulation_NbPoints, 1)
            ReDim .Simulation_Value_Y(.Simulation_NbPoints, 1)
            ReDim .Simulation_Value_Code(.Simulation_NbPoints, 1)

            For i = 1 To .Simulation_NbPoints
                .Simulation_Value_X(i, 1) = .Simulation_Value(1, i)
                .Simulation_Value_Y(i, 1) = .Simulation_Value(2, i)
                .Simulation_Value_Code(i, 1) = .Simulation_Value(3, i)
            Next

            ' Simulation_Value is reduced to an empty point range once it has been copied, so only
            ' the column-shaped arrays carry this curve; Simulation_NbCurves is not set here.
            ReDim .Simulation_Value(3, 0)

            Indice = Graph_Indice
            Call DISP_Calcul_GraphData_Knots(VAR_GraphData(Graph_Indice))
            Indice = Graph_Indice

        End With

    End Sub

    ''' <summary>
    ''' Builds the G and K graph by calling DISP_Calcul_G_K twice in graph units: under Indice 11
    ''' with DISP.Profiles_Type into the edit-point slot, and under Indice 12 with
    ''' DISP.Effluent_Type into the analytical slot. There is no DeltaX test here, because
    ''' DISP_Calcul_G_K uses the X range of the index record and exits on its own when that range is
    ''' empty.
    ''' </summary>
    Private Sub DISP_Calcul_Graph_XY_G_K()

        '------------------------------------------------------------
        ' SUBROUTINE
        '   DISP_Calcul_Graph_XY_G_K
        '
        ' PURPOSE
        '
        '
        ' INPUT
        '   Indice:          Variable from module GEN_Definitions
        '                    indicating which graph should be
        '                    displayed.
        '
        ' OUTPUT
        '
        '
        ' NOTES
        '   DISP_Gestion_Graph.DISP_Calcul_Graph_XY_G_K
        '   is used by DISP_Lance_Graph_XY which updates the global
        '   array VAR_GraphData(Indice) according to the given
        '   Indice
        '   The subroutine DISP_Gestion_Table.DISP_Affiche_Table_XY_Collapsed_Profiles
        '   writes the VAR_GraphData(....) values in the
        '   datasheet depending on the chosen indice.
        '   See module GEN_Definitions for Indice value information.
        '   Messages:
        '------------------------------------------------------------
        Dim Message As String = ""
        Dim Nb_AnalyticalPoints As Integer

        '-----------------------------------------------------------
        '   ERROR MANAGEMENT
        '-----------------------------------------------------------
        On Error Resume Next

        '------------------------------------------------------------
        '   INITIALIZATION
        '------------------------------------------------------------
        If Indice = 0 Then Exit Sub
        Graph_Indice = Indice

        '------------------------------------------------------------
        '   GRAPH FACTOR COMPUTATION
        '------------------------------------------------------------
        Call DISP_Calcul_GraphData_Factors(Message)
        If Message <> "" Then MsgBox(Message) : Exit Sub

        '--------------------------------------------------------------
        ' PREPARATION OF DISPLAY DATA
        '   Parameters
        '      - Indice          Variable from module GEN_Definitions
        '                        indicating which graph should be
        '                        displayed.
        '
        '   outputs
        '      - selected graph data stored in
        '        GEN_Definitions.VAR_GraphData(Indice)
        '--------------------------------------------------------------
        Nb_AnalyticalPoints = VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints
        ' Unlike the other builders, a missing point count is written back to the display
        ' settings, so later launches of this index read the stored default.
        If Nb_AnalyticalPoints = 0 Then VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints = GEN_Calcul_NbPoints_Analytical

        Nb_AnalyticalPoints = VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints

        With VAR_GraphData(Graph_Indice)
            '
            '   Analytical curve (adimentioned)
            '

            Indice = 11

            ' Both calls get the same count n, but each returns in M only the points it kept, so
            ' the two curves can have different lengths.
            Call DISP_Calcul_G_K(Nb_AnalyticalPoints, .EditPoints_NbPoints, .EditPoints_Value, DISP.Profiles_Type, True)

            Indice = Graph_Indice

            '
            '   Backup curve (adimentioned)
            '
            Indice = 12

            Call DISP_Calcul_G_K(Nb_AnalyticalPoints, .Analytical_NbPoints, .Analytical_Value, DISP.Effluent_Type, True)

            Indice = Graph_Indice

        End With

        Indice = Graph_Indice

    End Sub

    ''' <summary>
    ''' Builds profiles derived from the G and K model for each measured profile time. The
    ''' simulation slot evaluates Calcul_Analytical at a transformed abscissa under Indice 11. The
    ''' backup slot either repeats that calculation under Indice 12 or, when the effluent and
    ''' profile types differ, integrates the G and K distribution and maps it back onto the X axis.
    ''' </summary>
    Private Sub DISP_Calcul_Graph_XY_Profiles_From_G_K()

        '------------------------------------------------------------
        ' SUBROUTINE
        '   DISP_Calcul_Graph_XY_Profiles_From_G_K
        '
        '------------------------------------------------------------
        Dim X, Y, CA_X_SI, Xintegrate, YInterpol As Double
        Dim Valid_Y As Boolean
        Dim Message As String = ""
        Dim i As Integer
        Dim Nb_AnalyticalPoints, NbPtsCurve, NbCurves As Integer
        Dim Q_ums As Double

        '-----------------------------------------------------------
        '   ERROR MANAGEMENT
        '-----------------------------------------------------------
        On Error Resume Next

        '------------------------------------------------------------
        '   INITIALIZATION
        '------------------------------------------------------------
        If Indice = 0 Then Exit Sub
        Graph_Indice = Indice

        '------------------------------------------------------------
        '   GRAPH FACTOR COMPUTATION
        '------------------------------------------------------------
        Call DISP_Calcul_GraphData_Factors(Message)
        If Message <> "" Then MsgBox(Message) : Exit Sub

        '------------------------------------------------------------
        '   X MIN / MAX COMPUTATION
        '------------------------------------------------------------
        If (DeltaX < 1.0E-30) Then Exit Sub

        With VAR_GraphData(Graph_Indice)
            Indice = Graph_Indice

            '-----------------------------------------------------------------
            '   EDIT POINTS
            '-----------------------------------------------------------------
            NbCurves = VAR_DataPoints(Graph_Indice).NbProfils
            If (NbCurves <= 1) Then
                Call DISP_Calcul_GraphData_Edit(.EditPoints_NbPoints, .EditPoints_Value)
            Else
                Call DISP_Calcul_GraphData_Edit_Profiles(.EditPoints_NbPoints, .EditPoints_NbCurves, 3, _
                    .EditPoints_Value_X, .EditPoints_Value_Y, .EditPoints_Value_Code, .EditPoints_Value)
            End If

            '------Q Test

            Q_ums = DISP.Q_SI / Sample.Section_SI / Sample.Porosity_SI

            ' Q_ums is the flow divided by the section and the porosity; a zero or negative value
            ' stops the build after the edit points, leaving the simulation and backup arrays as
            ' they were.
            If (Q_ums <= 0) Then Exit Sub
            '----------

            Indice = 11

            Nb_AnalyticalPoints = VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints
            NbCurves = VAR_DataPoints(Graph_Indice).NbProfils

            ' A zero product of the point count and the profile count skips to the label at the
            ' end; for example, one profile with zero points gives 0 × 1 = 0.
            If (Nb_AnalyticalPoints * NbCurves = 0) Then GoTo LABEL_V_O

            '
            ' Simulation Array ALLOCATIONs
            '
            .Simulation_NbPoints = Nb_AnalyticalPoints
            .Simulation_NbCurves = NbCurves
            ReDim .Simulation_Value_X(Nb_AnalyticalPoints, NbCurves)
            ReDim .Simulation_Value_Y(Nb_AnalyticalPoints, NbCurves)
            ReDim .Simulation_Value_Code(Nb_AnalyticalPoints, NbCurves)

            ReDim .Simulation_Value(3, NbCurves)

            '
            ' Simulation Array VALUEs
            '

            For j = 1 To NbCurves

                YInterpol = VAR_DataPoints(GRAPH_Time_vs_X_By_Profile_XY).Values_SI(2, j)

                .Simulation_Value(2, j) = YInterpol * Zfactor - Zshift

                ' Profiles with a time that is not positive keep their Z value but get no points,
                ' so their X, Y and code entries stay zero.
                If (YInterpol > 0) Then

                    For i = 1 To Nb_AnalyticalPoints

                        X = Xmin + (i - 1) * DeltaX / (Nb_AnalyticalPoints - 1)

                        YInterpol = VAR_DataPoints(GRAPH_Time_vs_X_By_Profile_XY).Values_SI(2, j) + _
                        DISP.A_tcor_SI * X + _
                        DISP.B_tcor_SI


                        ' Example: X 2, beta_Strati 1, Q_ums 0.5 and a shifted time of 8 give 2 /
                        ' 0.5 / 8 = 0.5, which GEN_Calcul_XAdim then maps before the analytical
                        ' evaluation.
                        Xintegrate = ((X) ^ (DISP.beta_Strati)) / (Q_ums) / (YInterpol)

                        CA_X_SI = GEN_Calcul_XAdim(Xintegrate)

                        Call Calcul_Analytical(CA_X_SI, Y, Valid_Y)

                        ' Simulation array

                        .Simulation_Value_X(i, j) = X * Xfactor - Xshift

                        If (Valid_Y) = True Then

                            .Simulation_Value_Y(i, j) = Y * Yfactor - Yshift
                            .Simulation_Value_Code(i, j) = 1
                        End If

                    Next

                End If

            Next

            '
            ' Assignation du nombre de points dans la backup curve
            '
            Indice = 12

            NbPtsCurve = VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints
            NbCurves = VAR_DataPoints(Graph_Indice).NbProfils

            If (Nb_AnalyticalPoints * NbCurves = 0) Then GoTo LABEL_V_O

            ' 
            ' BACKUP ARRAY ALLOCATIONS
            '
            .CurveBackUp_NbPoints = Nb_AnalyticalPoints
            .CurveBackUp_NbCurves = NbCurves
            ReDim .CurveBackUp_Value_X(Nb_AnalyticalPoints, NbCurves)
            ReDim .CurveBackUp_Value_Y(Nb_AnalyticalPoints, NbCurves)
            ReDim .CurveBackUp_Value_Code(Nb_AnalyticalPoints, NbCurves)

            ReDim .CurveBackUp_Value(3, NbCurves)

            ' When the effluent and profile types are equal, the backup curve repeats the
            ' simulation calculation under Indice 12; otherwise the G and K path below is used.
            If (DISP.Effluent_Type = DISP.Profiles_Type) Then
                '
                ' BACKUP ARRAY VALUEs when GraphType = Profile type
                '
                For j = 1 To NbCurves
                    YInterpol = VAR_DataPoints(GRAPH_Time_vs_X_By_Profile_XY).Values_SI(2, j)
                    .CurveBackUp_Value(2, j) = YInterpol * Zfactor - Zshift
                    If (YInterpol > 0) Then
                        For i = 1 To Nb_AnalyticalPoints
                            X = Xmin + (i - 1) * DeltaX / (Nb_AnalyticalPoints - 1)

                            YInterpol = VAR_DataPoints(GRAPH_Time_vs_X_By_Profile_XY).Values_SI(2, j) + _
                                        DISP.A_tcor_SI * X + _
                                        DISP.B_tcor_SI

                            Xintegrate = ((X) ^ (DISP.beta_Strati)) / (Q_ums) / (YInterpol)

                            CA_X_SI = GEN_Calcul_XAdim(Xintegrate)

                            Call Calcul_Analytical(CA_X_SI, Y, Valid_Y)

                            .CurveBackUp_Value_X(i, j) = X * Xfactor - Xshift

                            If (Valid_Y) = True Then

                                .CurveBackUp_Value_Y(i, j) = Y * Yfactor - Yshift
                                .CurveBackUp_Value_Code(i, j) = 1

                            End If
                        Next
                    End If
                Next
            Else
                '
                ' ALLOCATION FOR THE USE OF GK MODEL OBJECT AND THE SPLINES FIT
                '
                Dim loData(3, Nb_AnalyticalPoints) As Double
                Dim loNbCurvesSpline As Integer
                Dim Delta_X_Inv As Double

                ' loNbCurvesSpline is the number of sample points passed to DISP_Calcul_G_K, taken
                ' straight from the display settings without the zero default that the other
                ' builders apply.
                loNbCurvesSpline = VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints
                Delta_X_Inv = 1 / (VAR_InfoProperties(Indice).LargerX_Values_SI - VAR_InfoProperties(Indice).LowerX_Values_SI)
                ' Runs under Indice 12 with SI output. Nb_AnalyticalPoints is overwritten with the number of
                ' distribution points kept.
                Call DISP_Calcul_G_K(loNbCurvesSpline, Nb_AnalyticalPoints, loData, DISP.Effluent_Type, False)


                ' For a concentration effluent each density value is multiplied by its abscissa
                ' before the integration.
                If DISP.Effluent_Type = "Concentration" Then    ' F* to Cs

                    For i = 1 To Nb_AnalyticalPoints
                        loData(2, i) = loData(2, i) * loData(1, i)
                    Next
                End If

                ' The arrays are reallocated to the new Nb_AnalyticalPoints; CurveBackUp_NbCurves keeps the
                ' value set above.
                .CurveBackUp_NbPoints = Nb_AnalyticalPoints
                ReDim .CurveBackUp_Value_X(Nb_AnalyticalPoints, NbCurves)
                ReDim .CurveBackUp_Value_Y(Nb_AnalyticalPoints, NbCurves)
                ReDim .CurveBackUp_Value_Code(Nb_AnalyticalPoints, NbCurves)

                Dim XX1, XX2 As Double
                For j = 1 To NbCurves

                    YInterpol = VAR_DataPoints(GRAPH_Time_vs_X_By_Profile_XY).Values_SI(2, j)
                    .CurveBackUp_Value(2, j) = YInterpol * Zfactor - Zshift

                    If (YInterpol >= 0) Then
                        '
                        ' Integratation of loData to obtain Intgral_tt(CAi) in CurveVack_Up and to bring it to  teh X graph frame
                        '
                        Y = 0

                        ' The trapezoid sum runs from the last point down to the first, so after
                        ' point i, Y holds the area from loData(1, i - 1) to the last abscissa. At
                        ' i = 1 the lower bound is column 0, which is zero from the ReDim in
                        ' DISP_Calcul_G_K.
                        For i = .CurveBackUp_NbPoints To 1 Step -1

                            XX2 = loData(1, i - 1)                          'X from the initial loData Array
                            XX1 = loData(1, i)

                            Y = Y + (XX1 - XX2) * 0.5 * (loData(2, i) + loData(2, i - 1))

                            ' The X position comes from inverting the abscissa transform used for
                            ' the simulation curve. A first estimate uses the unshifted profile
                            ' time, the time is then shifted at that estimate, and the final X
                            ' uses the shifted time. Example with beta_Strati 1, Q_ums 0.5, time
                            ' 10, no shift and XX1 0.4: X = 0.4 × 0.5 × 10 = 2.
                            YInterpol = (XX1 * Q_ums * VAR_DataPoints(GRAPH_Time_vs_X_By_Profile_XY).Values_SI(2, j)) ^ (1 / DISP.beta_Strati)

                            YInterpol = VAR_DataPoints(GRAPH_Time_vs_X_By_Profile_XY).Values_SI(2, j) + _
                                DISP.A_tcor_SI * YInterpol + _
                                DISP.B_tcor_SI

                            .CurveBackUp_Value_X(i, j) = (XX1 * Q_ums * YInterpol) ^ (1 / DISP.beta_Strati) * Xfactor - Xshift
                            ' Y is mapped through DISP.Yo and DISP.Yfactor before the unit
                            ' conversion.
                            .CurveBackUp_Value_Y(i, j) = (DISP.Yo + DISP.Yfactor * Y) * Yfactor - Yshift

                            ' Points that land beyond Xmax get code -1; the others keep the code
                            ' returned by DISP_Calcul_G_K.
                            If (XX1 * Q_ums * YInterpol) ^ (1 / DISP.beta_Strati) <= Xmax Then
                                .CurveBackUp_Value_Code(i, j) = loData(3, i)
                            Else
                                .CurveBackUp_Value_Code(i, j) = -1
                            End If
                        Next
                    End If

                Next


                Indice = Graph_Indice
            End If



' Both allocation checks jump here when they find nothing to build, so Indice is still written
' back to the graph index.
LABEL_V_O:
            Indice = Graph_Indice

        End With

        Indice = Graph_Indice

    End Sub


    ''' <summary>
    ''' Builds the time-derivative graph. It puts a first-order derivative curve under Indice 15
    ''' into the edit-point slot and DISP_Calcul_Analytical_Deriv_Time sampled under Indice 5 into
    ''' the analytical slot. The same function sampled under Indice 7 goes into the simulation slot,
    ''' and the result series goes into the backup slot. The knots are added last.
    ''' </summary>
    Private Sub DISP_Calcul_Graph_XY_Time_Derivatives()

        '------------------------------------------------------------
        ' SUBROUTINE
        '   DISP_Calcul_Graph_XY_Time_Derivatives
        '
        '------------------------------------------------------------
        Dim X, Y As Double
        Dim Message As String = ""
        Dim Valid_Y As Boolean
        Dim Nb_AnalyticalPoints As Integer

        '-----------------------------------------------------------
        '   ERROR MANAGEMENT
        '-----------------------------------------------------------
        On Error Resume Next

        '------------------------------------------------------------
        '   INITIALIZATION
        '------------------------------------------------------------
        If Indice = 0 Then Exit Sub
        Graph_Indice = Indice

        '------------------------------------------------------------
        '   GRAPH FACTOR COMPUTATION
        '------------------------------------------------------------
        Call DISP_Calcul_GraphData_Factors(Message)
        If Message <> "" Then MsgBox(Message) : Exit Sub

        '------------------------------------------------------------
        '   X MIN / MAX COMPUTATION
        '------------------------------------------------------------
        If (DeltaX < 1.0E-30) Then Exit Sub

        With VAR_GraphData(Graph_Indice)
            '
            '   Analytical curve
            '
            Nb_AnalyticalPoints = VAR_DisplayGraph_XY(Graph_Indice).Analytical_NbPoints
            If Nb_AnalyticalPoints = 0 Then Nb_AnalyticalPoints = GEN_Calcul_NbPoints_Analytical

            '
            'Edit Point Count (lsNbASide Points)
            '
            Indice = 15
            ' nDeriv 1 makes the helper use Calcul_Analytical_Deriv and divide by DeltaX; only the
            ' kept points are counted in EditPoints_NbPoints.
            Call DISP_Calcul_GraphData_Analytical(Nb_AnalyticalPoints, .EditPoints_NbPoints, .EditPoints_Value, 1)
            Indice = 5
            ' The analytical slot is sized to the full count and indexed by i, so points with an
            ' invalid derivative stay at zero with code 0.
            .Analytical_NbPoints = Nb_AnalyticalPoints
            ReDim .Analytical_Value(3, Nb_AnalyticalPoints)

            For i = 1 To Nb_AnalyticalPoints

                X = Xmin + (i - 1) * DeltaX / (Nb_AnalyticalPoints - 1)

                Y = DISP_Calcul_Analytical_Deriv_Time(Sample.Length_SI, X, Valid_Y)

                If (Valid_Y = True) Then

                    .Analytical_Value(1, i) = X * Xfactor - Xshift
                    .Analytical_Value(2, i) = Y * Yfactor - Yshift
                    .Analytical_Value(3, i) = 1

                End If

            Next

            Indice = Graph_Indice


            '
            '   Simulation backup curve
            '
            Indice = 7

            '
            '   SIMULATION CURVE
            '
            .Simulation_NbPoints = Nb_AnalyticalPoints
            ReDim .Simulation_Value_X(Nb_AnalyticalPoints, 1)
            ReDim .Simulation_Value_Y(Nb_AnalyticalPoints, 1)
            ReDim .Simulation_Value_Code(Nb_AnalyticalPoints, 1)

            For i = 1 To Nb_AnalyticalPoints

                X = Xmin + (i - 1) * DeltaX / (Nb_AnalyticalPoints - 1)

                Y = DISP_Calcul_Analytical_Deriv_Time(Sample.Length_SI, X, Valid_Y)

                If (Valid_Y = True) Then
                    .Simulation_Value_X(i, 1) = X * Xfactor - Xshift
                    .Simulation_Value_Y(i, 1) = Y * Yfactor - Yshift
                    .Simulation_Value_Code(i, 1) = 1
                End If

            Next

            ' Indice is back to the graph index before the result series is read. When this
            ' builder is dispatched from DISP_Lance_Graph_XY, that index equals
            ' GRAPH_CA_sort_Derivative, so DISP_Calcul_GraphData_Simulation reads the result row
            ' offset by 2.
            Indice = Graph_Indice
            '
            '   Output concentration
            '
            Call DISP_Calcul_GraphData_Simulation(.CurveBackUp_NbPoints, .CurveBackUp_NbCurves, _
            .CurveBackUp_Value_X, .CurveBackUp_Value_Y, .CurveBackUp_Value_Code, .CurveBackUp_Value)


            '------------------------------
            '   GRAPH KNOTS
            '------------------------------
            Call DISP_Calcul_GraphData_Knots(VAR_GraphData(Graph_Indice))

            '------------------------------------------------------------------
            '   PATCH POUR RESSTRE SUR LE GRAPHE PMIS DE CA(T)
            '------------------------------------------------------------------
            Indice = Graph_Indice
            '------------------------------
        End With

    End Sub
    ' --------------------------------------------------------------
    '  calcul Graph XY  of G & K
    ' --------------------------------------------------------------
    Private Sub DISP_Calcul_G_K(ByRef n As Integer, _
                                ByRef M As Integer, _
                                ByRef loData(,) As Double, _
                                ByRef SolutionType As String, _
                                ByRef graph_Units_Output As Boolean)

        ' Samples n points across the index's own SI data range and keeps those whose
        ' dimensionless abscissa lies in [0, 1] and whose first derivative is valid. It turns the
        ' derivative into a density, divided by X for "Flux", and normalises by its trapezoid
        ' area. M returns the number of points kept. graph_Units_Output chooses graph units or raw
        ' SI for both the stored X and the final Y.
        Dim X, Y As Double
        Dim Y_Analytical As Boolean
        Dim Xactual As Double
        Dim lsXmin As Double = VAR_InfoProperties(Indice).LowerX_Values_SI
        Dim lsXmax As Double = VAR_InfoProperties(Indice).LargerX_Values_SI
        Dim lsXstep As Double

        ' An empty or reversed range leaves M and loData exactly as the caller passed them.
        If (lsXmax - lsXmin) > 0 Then
            lsXstep = 1 / (lsXmax - lsXmin)
        Else
            Exit Sub
        End If

        Dim Xfactor_, Yfactor_, Xshift_, Yshift_ As Double

        If graph_Units_Output Then
            Xfactor_ = Xfactor
            Xshift_ = Xshift
            Yfactor_ = Yfactor
            Yshift_ = Yshift
        Else
            Xfactor_ = 1.0
            Xshift_ = 0.0
            Yfactor_ = 1.0
            Yshift_ = 0.0
        End If

        M = 0

        ReDim loData(3, M)
        Dim Q0tt As Double = 0
        For i = 1 To n

            ' Unlike DISP_Calcul_GraphData_Analytical, the sampling uses lsXmin and lsXmax rather
            ' than the graph range Xmin to Xmax.
            X = lsXmin + (i - 1) * (lsXmax - lsXmin) / (n - 1)
            Xactual = GEN_Calcul_XAdim(X)
            If Xactual >= 0 Then
                If Xactual <= 1 Then
                    Call Calcul_Analytical_Deriv(1, Xactual, Y, Y_Analytical)
                    '----------------------
                    If (Y_Analytical = True) AndAlso Not (SolutionType = "Flux" AndAlso X = 0) Then
                        ' Column 0 stays zero, so each kept point extends the array by one column
                        ' and the running area can always look one column back.
                        M = M + 1
                        ReDim Preserve loData(3, M)
                        loData(1, M) = X * Xfactor_ - Xshift_

                        If SolutionType = "Flux" Then
                            ' Flux values are divided by X, so a flux point at X = 0 is not
                            ' kept.
                            loData(2, M) = -DISP.Yfactor * Y / X * lsXstep
                        Else        ' Concentration
                            loData(2, M) = -DISP.Yfactor * Y * lsXstep
                        End If

                        ' The area is measured on the stored X, which is already in output units,
                        ' so with graph units the normalisation depends on Xfactor. Example: kept
                        ' points at X 1 and 3 with values 0.5 and 0.5 add 0.25 (from column 0) and
                        ' then 1, for an area of 1.25.
                        Q0tt = Q0tt + 0.5 * (loData(1, M) - loData(1, M - 1)) * (loData(2, M) + loData(2, M - 1))
                        loData(3, M) = 1
                    End If
                End If
            End If
        Next
        '-----------------------------------------------------------------
        '   Update I(tt) to be normalized (from 0 to 1!!)
        '-----------------------------------------------------------------
        For i = 1 To M
            ' After the division by the area, the kept points integrate to 1 in the stored X frame
            ' before the Y factor and shift are applied; in the example above each value becomes
            ' 0.4.
            loData(2, i) = loData(2, i) / Q0tt * Yfactor_ - Yshift_
        Next

    End Sub

    ''' <summary>
    ''' Copies the edit points of the current Indice into a three-row array, with X and Y converted
    ''' to graph units and the code left unchanged. n returns the point count, and zero points
    ''' leaves an array with only column 0.
    ''' </summary>
    Private Sub DISP_Calcul_GraphData_Edit(ByRef n As Integer, ByRef loData(,) As Double)
        '------------------------------------------
        'CALCUL DES VALEURS D'EBITION DU GRAPHIQUE
        '-------------------------------------------
        n = VAR_EditPoints(Indice).NbPoints

        ReDim loData(3, n)
        '
        '   SET UP OF VAR_GraphData FOR EDIT POINTS
        '
        If n <> 0 Then
            For ii = 1 To n
                loData(1, ii) = VAR_EditPoints(Indice).Values_SI(1, ii) * Xfactor - Xshift
                loData(2, ii) = VAR_EditPoints(Indice).Values_SI(2, ii) * Yfactor - Yshift
                loData(3, ii) = VAR_EditPoints(Indice).Values_SI(3, ii)

            Next
        End If
    End Sub

    Private Sub DISP_Calcul_GraphData_Edit_Profiles(ByRef n As Integer, ByRef M As Integer, _
                                                    ByRef Indice_t As Integer, ByRef X(,) As Double, ByRef Y(,) As Double, _
                                                    ByRef Code(,) As Double, ByRef loData_t(,) As Double)
        '------------------------------------------
        'CALCUL DES VALEURS EDITEES DU GRAPHIQUE
        '-------------------------------------------
        M = VAR_DataPoints(Indice).NbProfils
        ' The profile layout is point by curve: X, Y and code are filled for n points on each of M
        ' curves, and all are converted except the code.
        n = VAR_DataPoints(Indice).NbPoints

        ReDim X(n, M)
        ReDim Y(n, M)
        ReDim Code(n, M)

        Dim i, j As Integer
        '
        '   SET UP OF VAR_GraphData FOR EDIT POINTS
        '
        If n <> 0 Then
            For j = 1 To M
                For i = 1 To n
                    X(i, j) = VAR_DataPoints(Indice).Values_Profils_X(i, j) * Xfactor - Xshift
                    Y(i, j) = VAR_DataPoints(Indice).Values_Profils_Y(i, j) * Yfactor - Yshift
                    Code(i, j) = VAR_DataPoints(Indice).Values_Profils_Code(i, j)
                Next
            Next

            '------------------------------------
            '   Profile curve as Data Table
            '------------------------------------
            ReDim loData_t(3, M)
            ' Profile times are copied into row 2 of loData_t only when the time data set Indice_t
            ' has exactly one point per profile; otherwise loData_t stays all zeros.
            If VAR_DataPoints(Indice_t).NbPoints = M Then
                For j = 1 To M
                    loData_t(2, j) = VAR_DataPoints(Indice_t).Values_SI(2, j) * Zfactor - Zshift
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' Samples n evenly spaced X values over the graph range and keeps only those whose
    ''' dimensionless abscissa is between 0 and 1 and whose evaluation is valid. Kept points are
    ''' appended to loData, so M can be smaller than n. nDeriv 0 uses Calcul_Analytical, and any
    ''' other value uses Calcul_Analytical_Deriv of that order.
    ''' </summary>
    Private Sub DISP_Calcul_GraphData_Analytical(ByRef n As Integer, ByRef M As Integer, _
                                                 ByRef loData As Double(,), _
                                                 Optional ByRef nDeriv As Integer = 0)

        '-------------------------------------------------
        '   CALCUL DES VALEURS ANALYTIQUES DU GRAPHIQUE
        '-------------------------------------------------
        Dim X, Y, Xsi As Double
        Dim Y_Analytical As Boolean

        ' loData starts as a single zero column 0, so kept points are appended at index M from 1
        ' upward.
        M = 0
        ReDim loData(3, 0)
        '
        '   analytical solution (adimensionalized)
        '
        If (nDeriv = 0) Then
            For i = 1 To n

                X = Xmin + (i - 1) * DeltaX / (n - 1)
                Xsi = GEN_Calcul_XAdim(X)

                ' Example: if GEN_Calcul_XAdim returns -0.1 or 1.2 for a sample, that sample is
                ' dropped and not counted.
                If Xsi >= 0 Then
                    If Xsi <= 1 Then

                        Call Calcul_Analytical(Xsi, Y, Y_Analytical)

                        If (Y_Analytical = True) Then
                            M = M + 1
                            ReDim Preserve loData(3, M)
                            loData(1, M) = X * Xfactor - Xshift
                            loData(2, M) = Y * Yfactor - Yshift
                            loData(3, M) = 1
                        End If

                    End If
                End If


            Next
            '
            '   analytical solution (physicalvalues  Deriv_order > 0 required)
            '
        Else
            For i = 1 To n

                X = Xmin + (i - 1) * DeltaX / (n - 1)
                Xsi = GEN_Calcul_XAdim(X)

                If Xsi >= 0 Then
                    If Xsi <= 1 Then

                        Call Calcul_Analytical_Deriv(nDeriv, Xsi, Y, Y_Analytical)

                        If (Y_Analytical = True) Then
                            M = M + 1
                            ReDim Preserve loData(3, M)
                            loData(1, M) = X * Xfactor - Xshift
                            ' The derivative value is divided by DeltaX before the unit
                            ' conversion, which the plain branch above does not do.
                            loData(2, M) = Y / DeltaX * Yfactor - Yshift
                            loData(3, M) = 1
                        End If

                    End If
                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' Fills the knot markers for the current Indice from the linear or the splines fit, chosen by
    ''' Analytical_Type; any other type leaves Knots_NbPoints and Knots_Value unchanged.
    ''' </summary>
    Private Sub DISP_Calcul_GraphData_Knots(ByRef loGraphData As GraphData)
        '-------------------------------------------------
        '   CALCUL DES VALEURS NOEUDS DU GRAPHIQUE
        '-------------------------------------------------
        Dim NoeudSI, lsNbNoeuds As Integer

        If (VAR_InfoProperties(Indice).Analytical_Type = "linear") Then
            lsNbNoeuds = VAR_SplinesFit_Linear(Indice).NbNoeuds
            loGraphData.Knots_NbPoints = lsNbNoeuds

            ' A fit with no knots still sets Knots_NbPoints to 0 but keeps the previous
            ' Knots_Value array.
            If (lsNbNoeuds > 0) Then
                ReDim loGraphData.Knots_Value(2, lsNbNoeuds)

                For NoeudSI = 1 To lsNbNoeuds
                    ' Knot abscissas are stored dimensionless and turned back into X by
                    ' GEN_Calcul_XReal before the conversion; each knot is placed at SI value 0,
                    ' which becomes -Yshift after conversion.
                    loGraphData.Knots_Value(1, NoeudSI) = GEN_Calcul_XReal(VAR_SplinesFit_Linear(Indice).XNoeuds(NoeudSI)) * Xfactor - Xshift
                    loGraphData.Knots_Value(2, NoeudSI) = -Yshift
                Next
            End If
        End If
        '
        '   Knots from Splines fit if any on Darcy Profiles
        '
        If (VAR_InfoProperties(Indice).Analytical_Type = "splines") Then
            lsNbNoeuds = VAR_splinesfit(Indice).NbNoeuds
            loGraphData.Knots_NbPoints = lsNbNoeuds

            If (lsNbNoeuds > 0) Then
                ReDim loGraphData.Knots_Value(2, lsNbNoeuds)

                For NoeudSI = 1 To lsNbNoeuds
                    loGraphData.Knots_Value(1, NoeudSI) = GEN_Calcul_XReal(VAR_splinesfit(Indice).XNoeuds(NoeudSI)) * Xfactor - Xshift
                    loGraphData.Knots_Value(2, NoeudSI) = -Yshift
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies solver results from DISP into column-shaped arrays for the current Indice. Indices 9,
    ''' 15 and GRAPH_CA_sort_Derivative get a single time series, and index 10 gets one space
    ''' profile per stored time index. Any other index leaves every argument unchanged.
    ''' </summary>
    Private Sub DISP_Calcul_GraphData_Simulation(ByRef n As Integer, ByRef M As Integer, _
                                                 ByRef loData_X As Double(,), ByRef loData_Y As Double(,), _
                                                 ByRef Code As Double(,), ByRef loData_t As Double(,))

        '-------------------------------------------
        '   functions of time 
        '-------------------------------------------
        Dim ii, Compt As Integer
        Dim YV(,) As Double

        Select Case Indice
            Case 9, 15, GRAPH_CA_sort_Derivative
                n = DISP.Result_NbPoints

                ' With no result points, n becomes 0 but M and the arrays keep their previous
                ' values.
                If n = 0 Then Exit Sub

                M = 1
                ReDim loData_X(n, 1)
                ReDim loData_Y(n, 1)
                ReDim Code(n, 1)

                ' Compt picks the row of Result_vs_Time: 0 for a non-flux effluent, 1 for "Flux",
                ' and 2 more for the derivative graph, so a flux derivative reads row 3.
                Select Case DISP.Effluent_Type
                    Case "Flux"
                        Compt = 1
                    Case Else
                        Compt = 0
                End Select
                If Indice = GRAPH_CA_sort_Derivative Then _
                    Compt = Compt + 2

                For ii = 1 To n

                    ' Each point's time comes from Result_Time and its value from the chosen row,
                    ' both converted to graph units, and every code is 1.
                    loData_X(ii, 1) = DISP.Result_Time(ii) * Xfactor - Xshift
                    loData_Y(ii, 1) = DISP.Result_vs_Time(Compt, ii) * Yfactor - Yshift
                    Code(ii, 1) = 1

                Next

            Case 10    ' time profiles of concentration / Flux
                '
                '   Generic routine for simulation data
                '
                M = DISP.Result_Time_Index_for_Prof.Length
                ' Each profile has nMesh + 1 points, and M is the number of stored time indices;
                ' row 2 of loData_t carries each profile's time for the Z axis.
                n = DISP.nMesh + 1

                If n * M = 0 Then Exit Sub
                ReDim loData_X(n, M)
                ReDim loData_Y(n, M)
                ReDim Code(n, M)
                ReDim loData_t(3, M)
                ' Profiles come from the flux or the concentration profile array, chosen by
                ' DISP.Profiles_Type rather than by the effluent type used above.
                Select Case DISP.Profiles_Type
                    Case "Flux"
                        YV = DISP.Result_F_Prof
                    Case Else
                        YV = DISP.Result_C_Prof
                End Select
                Compt = 0
                ' Compt numbers the curves 1, 2 and so on in the order of
                ' Result_Time_Index_for_Prof, while j is both the result column and the time
                ' index; for example, indices 4 and 9 fill curves 1 and 2 from result columns 4
                ' and 9.
                For Each j In DISP.Result_Time_Index_for_Prof
                    Compt = Compt + 1

                    For ii = 1 To n
                        loData_X(ii, Compt) = DISP.Result_Space(ii) * Xfactor - Xshift
                        loData_Y(ii, Compt) = YV(ii, j) * Yfactor - Yshift
                        Code(ii, Compt) = 1
                    Next
                    '
                    '  profile times in Z axis (CAi(t) vs x vs t graph)
                    '
                    If (Zfactor > 1.0E-30) Then _
                        loData_t(2, Compt) = DISP.Result_Time(j) * Zfactor - Zshift

                Next
            Case Else

        End Select

    End Sub


End Module
