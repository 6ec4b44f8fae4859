' Converts the SI values kept in the global per-index stores into display units and loads them
' into GraphData records, then applies display and unit settings to TeeChart axes, panels and
' series. Every conversion follows one rule: displayed = SI / unit factor − unit shift. A factor
' of 1e-30 or less falls back to 1. The global Indice picks the entry that most routines read and
' write, and Navigation flags gate form showing and refreshing. The edit-points graph is opened by
' clearing the graph data, recomputing it, showing the form and refreshing its chart.
' GEN_Graph_Display_Commun hands each axis to GEN_Graph_Display_Axe_X and GEN_Graph_Display_Axe_Y.
' Option Compare Text makes every string comparison here ignore case.
Option Compare Text

Imports Steema.TeeChart
Imports Steema.TeeChart.Drawing
Imports Steema.TeeChart.Styles

Module GEN_Gestion_Graphs

    ''' <summary>
    ''' Styles one chart series for a given data type and curve from the line and symbol arrays,
    ''' which are indexed (type, curve). loSerie is late-bound, so property names such as LinePen
    ''' and Pointer are resolved only at run time. A series without them fails when the call runs,
    ''' not when the code compiles.
    ''' </summary>
    Sub GEN_Actualise_Tchart_Series(ByRef Itype As Integer, ByRef Icurv As Integer, ByRef loDisplay As GEN_Definitions.displaygraph, ByRef loSerie As Object)


        Dim k As Integer

        ' With at most one Y axis the settings come from the passed display record. Otherwise they
        ' come from the shared multi-axis entry that the record's iMultiAxes selects.
        If loDisplay.NbAxesY <= 1 Then

            With loSerie
                .Color = loDisplay.LineColor(Itype, Icurv)
                .LinePen.Color = loDisplay.LineColor(Itype, Icurv)
                .LinePen.Style = loDisplay.LineStyle(Itype, Icurv)
                ' A size of zero or less leaves the series' current pen width unchanged. The
                ' symbol size check below follows the same rule.
                If loDisplay.LineSize(Itype, Icurv) > 0 Then .LinePen.Width = loDisplay.LineSize(Itype, Icurv)
                ' Symbol codes up to 6 are used as the pointer style with no fill. Higher codes
                ' mean a filled symbol of style code − 7, so code 9 gives filled style 2 and code
                ' 7 gives filled style 0.
                If loDisplay.SymStyle(Itype, Icurv) <= 6 Then
                    .Pointer.Brush.Visible = False
                    .Pointer.Style = loDisplay.SymStyle(Itype, Icurv)
                Else
                    .Pointer.Brush.Visible = True
                    .Pointer.Brush.Color = loDisplay.SymColor(Itype, Icurv)


                    .Pointer.Style = loDisplay.SymStyle(Itype, Icurv) - 7
                End If
                If loDisplay.SymSize(Itype, Icurv) > 0 Then
                    .Pointer.VertSize = loDisplay.SymSize(Itype, Icurv)
                    .Pointer.HorizSize = loDisplay.SymSize(Itype, Icurv)
                End If
                .Pointer.Color = loDisplay.SymColor(Itype, Icurv)
                .Pointer.Pen.Color = loDisplay.SymColor(Itype, Icurv)
            End With

        Else

            With loSerie
                ' k indexes the global multi-axis table. It must lie within DisplayGraph_MultiAxes
                ' and the (type, curve) pair within that entry's arrays, which
                ' GEN_MultiAxes_RedimPreserve sizes.
                k = loDisplay.iMultiAxes
                .Color = GEN_Defaut.DisplayGraph_MultiAxes(k).LineColor(Itype, Icurv)
                .LinePen.Color = GEN_Defaut.DisplayGraph_MultiAxes(k).LineColor(Itype, Icurv)
                .LinePen.Style = GEN_Defaut.DisplayGraph_MultiAxes(k).LineStyle(Itype, Icurv)
                If GEN_Defaut.DisplayGraph_MultiAxes(k).LineSize(Itype, Icurv) > 0 Then .LinePen.Width = GEN_Defaut.DisplayGraph_MultiAxes(k).LineSize(Itype, Icurv)
                If GEN_Defaut.DisplayGraph_MultiAxes(k).SymStyle(Itype, Icurv) <= 6 Then
                    .Pointer.Brush.Visible = False
                    .Pointer.Style = GEN_Defaut.DisplayGraph_MultiAxes(k).SymStyle(Itype, Icurv)
                Else
                    .Pointer.Brush.Visible = True
                    .Pointer.Brush.Color = GEN_Defaut.DisplayGraph_MultiAxes(k).SymColor(Itype, Icurv)


                    .Pointer.Style = GEN_Defaut.DisplayGraph_MultiAxes(k).SymStyle(Itype, Icurv) - 7
                End If
                If GEN_Defaut.DisplayGraph_MultiAxes(k).SymSize(Itype, Icurv) > 0 Then
                    .Pointer.VertSize = GEN_Defaut.DisplayGraph_MultiAxes(k).SymSize(Itype, Icurv)
                    .Pointer.HorizSize = GEN_Defaut.DisplayGraph_MultiAxes(k).SymSize(Itype, Icurv)
                End If
                .Pointer.Color = GEN_Defaut.DisplayGraph_MultiAxes(k).SymColor(Itype, Icurv)
                .Pointer.Pen.Color = GEN_Defaut.DisplayGraph_MultiAxes(k).SymColor(Itype, Icurv)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Builds every curve of the edit-points graph for the current Indice in display units: raw
    ''' data points, corrected points, edit points, end points, added points, time blocks, a sampled
    ''' analytical curve and the spline knots. Arrays are laid out (component, point) and numbered
    ''' from 1, with X in row 1, Y in row 2 and a third value in row 3. Each array is allocated only
    ''' when its source has points. GEN_Efface_GraphData must run first so that no earlier curve is
    ''' left behind.
    ''' </summary>
    Sub GEN_Calcul_GraphData_EditPoints()

        Dim X_Adim As Double
        Dim X_Real As Double
        Dim Y_Real As Double

        Dim k As Integer
        Dim I As Integer

        Dim XMin As Double, XMax As Double, DeltaX As Double
        Dim X_Factor As Double, Y_Factor As Double
        Dim X_Shift As Double, Y_Shift As Double

        Dim Err_test As Boolean

        Dim message As String = ""

        ' Index 0 stands for "no current item" throughout this module, so nothing is computed.
        If Indice = 0 Then Exit Sub

        message = "error in unit factor, will continue with 1 check the definition of units"

        With VAR_InfoGraph_EditPoints(Indice)

            ' A zero or negative factor cannot be inverted. The user is warned and values are
            ' shown unscaled. For example, a factor of 3600 and a shift of 0 turn an SI value of
            ' 7200 into 2.
            If .UnitXFactor > 1.0E-30 Then
                X_Factor = 1.0# / .UnitXFactor
            Else
                MsgBox(message)
                X_Factor = 1.0#
            End If
            If .UnitYFactor > 1.0E-30 Then
                Y_Factor = 1.0# / .UnitYFactor
            Else
                MsgBox(message)
                Y_Factor = 1.0#
            End If
            ' The shift is subtracted after scaling, so a stored shift of 273.15 on an SI value of
            ' 300 with factor 1 displays 26.85.
            X_Shift = -.UnitXshift
            Y_Shift = -.UnitYshift

        End With

        ' The analytical curve is sampled over the automatic range taken from the edit points'
        ' extreme X values, or else over the fixed range set in the display settings.
        If VAR_DisplayGraph_EditPoints(Indice).AutoX = True Then
            XMin = VAR_EditPoints(Indice).LowerX_Values_SI
            XMax = VAR_EditPoints(Indice).LargerX_Values_SI
        Else
            XMin = VAR_DisplayGraph_EditPoints(Indice).MinX_SI
            XMax = VAR_DisplayGraph_EditPoints(Indice).MaxX_SI

        End If
        DeltaX = XMax - XMin
        ' A fixed range that is empty or reversed (width under 1e-6) falls back to the edit
        ' points' own extremes. This keeps the sampling step below positive.
        If DeltaX < 0.000001 Then
            XMin = VAR_EditPoints(Indice).LowerX_Values_SI
            XMax = VAR_EditPoints(Indice).LargerX_Values_SI
            DeltaX = XMax - XMin
        End If

        ' An upper bound above 1e200 means the extremes were never set. The routine stops before
        ' filling the curves, but after Efface has already cleared them.
        If XMax > 1.0E+200 Then
            MsgBox(" error in calcul graphdata: end points are not defined")
            Exit Sub
        End If

        With VAR_GraphData(Indice)


            ' On copie les DataPoints

            k = VAR_DataPoints(Indice).NbPoints
            .DataPoints_NbPoints = k
            If k > 0 Then

                .DataPoints_Value = New Double(3, k) {}
                For I = 1 To k
                    ' Only X and Y are converted. Row 3 is copied unchanged in SI form.
                    .DataPoints_Value(1, I) = X_Factor * VAR_DataPoints(Indice).Values_SI(1, I) + X_Shift
                    .DataPoints_Value(2, I) = Y_Factor * VAR_DataPoints(Indice).Values_SI(2, I) + Y_Shift
                    .DataPoints_Value(3, I) = VAR_DataPoints(Indice).Values_SI(3, I)
                Next I

            End If


            ' Corrected points are used when there are any. Otherwise the raw data points fill the
            ' corrected curve, so it is never empty while data exists.
            If VAR_EditPoints_Cor(Indice).NbPoints > 0 Then
                k = VAR_EditPoints_Cor(Indice).NbPoints
                .EditPoints_Cor_NbPoints_QVol = k
                .EditPoints_Cor_Value = New Double(3, k) {}
                For I = 1 To k
                    .EditPoints_Cor_Value(1, I) = X_Factor * VAR_EditPoints_Cor(Indice).Values_SI(1, I) + X_Shift
                    .EditPoints_Cor_Value(2, I) = Y_Factor * VAR_EditPoints_Cor(Indice).Values_SI(2, I) + Y_Shift
                    .EditPoints_Cor_Value(3, I) = VAR_EditPoints_Cor(Indice).Values_SI(3, I)
                Next I

            Else
                k = VAR_DataPoints(Indice).NbPoints
                .EditPoints_Cor_NbPoints_QVol = k


                If k > 0 Then
                    .EditPoints_Cor_Value = New Double(3, k) {}
                    For I = 1 To k
                        .EditPoints_Cor_Value(1, I) = X_Factor * VAR_DataPoints(Indice).Values_SI(1, I) + X_Shift
                        .EditPoints_Cor_Value(2, I) = Y_Factor * VAR_DataPoints(Indice).Values_SI(2, I) + Y_Shift
                        .EditPoints_Cor_Value(3, I) = VAR_DataPoints(Indice).Values_SI(3, I)
                    Next I
                End If

            End If

            ' On copie les EditPoints
            k = VAR_EditPoints(Indice).NbPoints
            .EditPoints_NbPoints = k
            If k > 0 Then

                .EditPoints_Value = New Double(3, k) {}
                For I = 1 To k
                    .EditPoints_Value(1, I) = X_Factor * VAR_EditPoints(Indice).Values_SI(1, I) + X_Shift
                    .EditPoints_Value(2, I) = Y_Factor * VAR_EditPoints(Indice).Values_SI(2, I) + Y_Shift
                    ' Edit points carry no third value of their own, so row 3 is fixed at 1.
                    .EditPoints_Value(3, I) = 1.0
                Next I

            End If

            ' Calcul des extremites

            .EndPoints_Value = New Double(2, 2) {}

            ' End points form a 2×2 block: row 1 holds the lower and upper X, row 2 the lower and
            ' upper Y, both converted to display units.
            .EndPoints_Value(1, 1) = X_Factor * VAR_EditPoints(Indice).LowerX_Values_SI + X_Shift
            .EndPoints_Value(1, 2) = X_Factor * VAR_EditPoints(Indice).LargerX_Values_SI + X_Shift
            .EndPoints_Value(2, 1) = Y_Factor * VAR_EditPoints(Indice).LowerY_Values_SI + Y_Shift
            .EndPoints_Value(2, 2) = Y_Factor * VAR_EditPoints(Indice).LargerY_Values_SI + Y_Shift

            ' On copie les AddedPoints

            k = VAR_DataPoints_Added(Indice).NbPoints
            .AddedPoints_NbPoints = k
            If k > 0 Then

                .AddedPoints_Value = New Double(3, k) {}
                For I = 1 To k
                    .AddedPoints_Value(1, I) = X_Factor * VAR_DataPoints_Added(Indice).Values_SI(1, I) + X_Shift
                    .AddedPoints_Value(2, I) = Y_Factor * VAR_DataPoints_Added(Indice).Values_SI(2, I) + Y_Shift
                    .AddedPoints_Value(3, I) = VAR_DataPoints_Added(Indice).Values_SI(3, I)
                Next I

            End If

            ' On copie les Blocs de temps

            If VAR_InfoGraph_EditPoints(Indice).UnitX_type <> "time" Then
                ' Do nothing
            Else
                ' Time blocks are drawn only when the X unit type is "time". The block start times
                ' go through the same X conversion as the data.
                k = GEN_Info.BlocTimes_Nb
                .BlocTimes_NbPoints = k
                ' With no blocks the allocation is skipped, and the array keeps whatever Efface
                ' left there.
                If k = 0 Then GoTo Endblocks

                ' This array is laid out (block, 0), the reverse of the other curves, with one
                ' column and blocks numbered from 1.
                .BlocTimes_Value = New Double(k, 0) {}
                For I = 1 To k
                    .BlocTimes_Value(I, 0) = GEN_Info.BlocTimes_T(I) * X_Factor + X_Shift
                Next I

            End If
Endblocks:

            ' A probe evaluation at adimensional 0.5 tests whether an analytical model is
            ' available. A False flag means it failed, and the routine ends before the fitted
            ' curve and the knots.
            X_Real = 0.5
            Call Calcul_Analytical(X_Real, Y_Real, Err_test)

            If Err_test = False Then Exit Sub

            k = VAR_DisplayGraph_EditPoints(Indice).Analytical_NbPoints
            ' A sample count of zero in the display settings means the default of 50 points.
            If k = 0 Then k = 50

            ' Fitted Curve
            .Analytical_NbPoints = 0

            ' The array is grown one point at a time with ReDim Preserve. VB can resize only the
            ' last dimension while keeping data, which is why points run along the second index.
            .Analytical_Value = New Double(3, 1) {}

            For I = 1 To k
                ' Points are spaced evenly from XMin to XMax inclusive. With k = 50, XMin = 0 and
                ' XMax = 1 the step is 1/49, so sample 50 lands exactly on 1.
                X_Real = XMin + (I - 1) * DeltaX / (k - 1)
                X_Adim = GEN_Calcul_XAdim(X_Real)
                ' A sample is kept only if it maps into the model's adimensional domain [0, 1] and
                ' the evaluation succeeds. Analytical_NbPoints can therefore be smaller than k.
                If X_Adim >= 0.0# And X_Adim <= 1.0# Then
                    Call Calcul_Analytical(X_Adim, Y_Real, Err_test)
                    If Err_test = True Then

                        .Analytical_NbPoints = .Analytical_NbPoints + 1
                        ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                        .Analytical_Value(1, .Analytical_NbPoints) = X_Factor * X_Real + X_Shift
                        .Analytical_Value(2, .Analytical_NbPoints) = Y_Factor * Y_Real + Y_Shift
                        .Analytical_Value(3, .Analytical_NbPoints) = 1.0#
                    End If
                End If
            Next I

            '### Knots ###

            Select Case VAR_InfoProperties(Indice).Analytical_Type
                Case "linear"
                    ' Knot positions are stored adimensionally. GEN_Calcul_XReal maps them back to
                    ' SI before the unit conversion.
                    k = VAR_SplinesFit_Linear(Indice).NbNoeuds
                    .Knots_NbPoints = k
                    If k > 0 Then
                        .Knots_Value = New Double(2, k) {}
                        For I = 1 To k
                            X_Real = VAR_SplinesFit_Linear(Indice).XNoeuds(I)
                            .Knots_Value(1, I) = X_Factor * GEN_Calcul_XReal(X_Real) + X_Shift
                            ' Knots are placed at SI Y = 0, which after conversion is just the
                            ' negated Y shift.
                            .Knots_Value(2, I) = 0.0 + Y_Shift
                        Next I

                    End If
                Case "splines"
                    k = VAR_splinesfit(Indice).NbNoeuds
                    .Knots_NbPoints = k
                    If k > 0 Then
                        .Knots_Value = New Double(2, k) {}
                        For I = 1 To k
                            X_Real = VAR_splinesfit(Indice).XNoeuds(I)
                            .Knots_Value(1, I) = X_Factor * GEN_Calcul_XReal(X_Real) + X_Shift
                            .Knots_Value(2, I) = 0.0 + Y_Shift
                        Next I

                    End If

                ' Multi-step splines keep one knot set per step. Each step is scaled over its own
                ' SI range, and all knots are appended into one list.
                Case "Splines Multi-Step"
                    .Knots_NbPoints = 0
                    .Knots_Value = New Double(2, 1) {}

                    ' The second dimension of the shared table lists the steps. Steps with no
                    ' knots add nothing.
                    For I = 1 To UBound(VAR_splines_Multi, 2)
                        If VAR_splines_Multi(Indice, I).NbNoeuds > 0 Then

                            XMax = VAR_splines_Multi(Indice, I).LastX_Values_SI
                            XMin = VAR_splines_Multi(Indice, I).FirstX_Values_SI
                            For k = 1 To VAR_splines_Multi(Indice, I).NbNoeuds

                                .Knots_NbPoints = .Knots_NbPoints + 1
                                ReDim Preserve .Knots_Value(2, .Knots_NbPoints)

                                ' Linear rescale onto the step's range: a knot at 0.25 with a
                                ' first X of 10 and a last X of 30 sits at 15. XMin and XMax are
                                ' reused here, after the sampling above has finished with them.
                                X_Real = VAR_splines_Multi(Indice, I).XNoeuds(k) * (XMax - XMin) + XMin

                                .Knots_Value(1, .Knots_NbPoints) = X_Factor * X_Real + X_Shift
                                .Knots_Value(2, .Knots_NbPoints) = 0.0 + Y_Shift

                            Next k
                        End If
                    Next I

            End Select
        End With
    End Sub

    ''' <summary>
    ''' Refreshes only the raw data-point curve of the current Indice, using unit settings from the
    ''' caller instead of the edit-points settings. An invalid factor falls back to 1 without
    ''' warning the user.
    ''' </summary>
    Sub GEN_Calcul_GraphData_RawData(ByRef LocalInfo As GEN_Definitions.InfoGraph)

        Dim k As Integer
        Dim I As Integer

        Dim X_Factor As Double, Y_Factor As Double
        Dim X_Shift As Double, Y_Shift As Double


        If Indice = 0 Then Exit Sub

        With LocalInfo

            If .UnitXFactor > 1.0E-30 Then
                X_Factor = 1.0# / .UnitXFactor
            Else
                X_Factor = 1.0#
            End If
            If .UnitYFactor > 1.0E-30 Then
                Y_Factor = 1.0# / .UnitYFactor
            Else
                Y_Factor = 1.0#
            End If

            X_Shift = -.UnitXshift
            Y_Shift = -.UnitYshift
        End With

        With VAR_GraphData(Indice)

            ' The conversion matches the one in GEN_Calcul_GraphData_EditPoints, and row 3 is
            ' again copied unconverted.
            k = VAR_DataPoints(Indice).NbPoints
            .DataPoints_NbPoints = k
            If k > 0 Then
                .DataPoints_Value = New Double(3, k) {}
                For I = 1 To k
                    .DataPoints_Value(1, I) = X_Factor * VAR_DataPoints(Indice).Values_SI(1, I) + X_Shift
                    .DataPoints_Value(2, I) = Y_Factor * VAR_DataPoints(Indice).Values_SI(2, I) + Y_Shift
                    .DataPoints_Value(3, I) = VAR_DataPoints(Indice).Values_SI(3, I)
                Next I

            End If
        End With

    End Sub

    ''' <summary>
    ''' Resets the current Indice's entry in all three graph-data stores (main, reference and
    ''' non-reference). Every count goes to zero and every value array is replaced by a fresh
    ''' zero-filled 2×2 array. Readers must rely on the counts and not on array sizes, since an
    ''' empty curve still has an allocated array.
    ''' </summary>
    Sub GEN_Efface_GraphData()

        If Indice = 0 Then Exit Sub

        With VAR_GraphData(Indice)
            .DataPoints_NbPoints = 0
            .EditPoints_NbPoints = 0

            .EditPoints_NbCurves = 0
            .Analytical_NbPoints = 0
            .Optimized_NbPoints = 0
            .Knots_NbPoints = 0
            .BlocTimes_NbPoints = 0
            .AddedPoints_NbPoints = 0
            .Simulation_NbPoints = 0
            .Simulation_NbCurves = 0

            ' Each array is replaced rather than cleared, so later ReDim Preserve calls and (1, 1)
            ' accesses have an allocated array to work on.
            .AddedPoints_Value = New Double(1, 1) {}

            .Analytical_Value = New Double(1, 1) {}

            .DataPoints_Value = New Double(1, 1) {}

            .EditPoints_Value = New Double(1, 1) {}
            .EditPoints_Value_X = New Double(1, 1) {}
            .EditPoints_Value_Y = New Double(1, 1) {}
            .Knots_Value = New Double(1, 1) {}
            .BlocTimes_Value = New Double(1, 1) {}
            .Optimized_Value = New Double(1, 1) {}

            .Simulation_Value_X = New Double(1, 1) {}
            .Simulation_Value_Y = New Double(1, 1) {}
            .Simulation_Value_Code = New Double(1, 1) {}

        End With

        ' The reference store is reset in the same way as the main store above.
        With VAR_GraphData_Ref(Indice)
            .DataPoints_NbPoints = 0
            .EditPoints_NbPoints = 0

            .EditPoints_NbCurves = 0
            .Analytical_NbPoints = 0
            .Optimized_NbPoints = 0
            .Knots_NbPoints = 0
            .BlocTimes_NbPoints = 0
            .AddedPoints_NbPoints = 0
            .Simulation_NbPoints = 0
            .Simulation_NbCurves = 0

            .AddedPoints_Value = New Double(1, 1) {}

            .Analytical_Value = New Double(1, 1) {}

            .DataPoints_Value = New Double(1, 1) {}

            .EditPoints_Value = New Double(1, 1) {}
            .EditPoints_Value_X = New Double(1, 1) {}
            .EditPoints_Value_Y = New Double(1, 1) {}
            .Knots_Value = New Double(1, 1) {}
            .BlocTimes_Value = New Double(1, 1) {}
            .Optimized_Value = New Double(1, 1) {}

            .Simulation_Value_X = New Double(1, 1) {}
            .Simulation_Value_Y = New Double(1, 1) {}
            .Simulation_Value_Code = New Double(1, 1) {}

        End With

        With VAR_GraphData_NonRef(Indice)
            .DataPoints_NbPoints = 0
            .EditPoints_NbPoints = 0

            .EditPoints_NbCurves = 0
            .Analytical_NbPoints = 0
            .Optimized_NbPoints = 0
            .Knots_NbPoints = 0
            .BlocTimes_NbPoints = 0
            .AddedPoints_NbPoints = 0
            .Simulation_NbPoints = 0
            .Simulation_NbCurves = 0

            .AddedPoints_Value = New Double(1, 1) {}

            .Analytical_Value = New Double(1, 1) {}

            .DataPoints_Value = New Double(1, 1) {}

            .EditPoints_Value = New Double(1, 1) {}
            .EditPoints_Value_X = New Double(1, 1) {}
            .EditPoints_Value_Y = New Double(1, 1) {}
            .Knots_Value = New Double(1, 1) {}
            .BlocTimes_Value = New Double(1, 1) {}
            .Optimized_Value = New Double(1, 1) {}

            .Simulation_Value_X = New Double(1, 1) {}
            .Simulation_Value_Y = New Double(1, 1) {}
            .Simulation_Value_Code = New Double(1, 1) {}

        End With

    End Sub

    Sub GEN_Efface_GraphData_Prov()

        Dim GraphData_Prov As GEN_Definitions.GraphData
        ' Resets the shared provisional graph data to a copy of a freshly declared record.
        GEN_Defaut.GEN_GraphData_Prov = GraphData_Prov.Clone()

    End Sub

    ''' <summary>
    ''' Looks for the first open edit-points graph window. If it belongs to a different index than
    ''' the current one it is closed, so that window can be rebuilt for the new item. Only the first
    ''' matching form is examined.
    ''' </summary>
    Sub GEN_Efface_GraphEditPoints()

        Dim I As Integer
        Dim TrouveFlagModif As Boolean

        ' While a chart modification is under way, windows are left untouched.
        If Navigation.Flag_ModifGraph_TeeChart = True Then
            Exit Sub
        End If

        TrouveFlagModif = False

        For I = 0 To Application.OpenForms.Count - 1
            ' Form names are compared without regard to case because of Option Compare Text.
            If Application.OpenForms(I).Name = "frmGEN_Graph_EditPoints" Then
                Dim frm As frmGEN_Graph_EditPoints = Application.OpenForms(I)
                If frm.frmIndex <> GEN_Definitions.Indice Then
                    Application.OpenForms(I).Close()
                End If
                TrouveFlagModif = True
                Exit For
            End If
        Next I

    End Sub

    Sub GEN_Enable_tcMarksTip(ByRef Enable As Boolean)

        ' The global flag holds the opposite of the argument, so passing True clears the
        ' "disabled" state.
        Navigation.Flag_tcMarksTip_Disabled = Not Enable

        Dim frm As System.Windows.Forms.Form
        Dim k As Integer
        Dim NbPoints As Integer

        For Each frm In Application.OpenForms
            With frm


                If .Name = "frmGEN_Graph_XY" Then
                    Dim frmGraphXY As frmGEN_Graph_XY = frm
                    NbPoints = 0
                    For k = 0 To frmGraphXY.TChart.Series.Count - 1
                        If frmGraphXY.TChart.Series(k).Active = True Then NbPoints = NbPoints + frmGraphXY.TChart.Series(k).Count
                    Next k
                End If
            End With
        Next frm

    End Sub

    ''' <summary>
    ''' Asks the user for a file and saves the chart as an image in the chosen format. The folder
    ''' used is remembered for the next export.
    ''' </summary>
    Sub GEN_ExportGraph_XY(ByRef tChart As TChart)

        Dim SaveDlg As SaveFileDialog
        Dim Nom As String

        SaveDlg = frmGEN_Main.dlgCommonDialogSave

        ' The last export folder is preferred, and the program's data folder is used when none has
        ' been recorded.
        If GEN_Info.DirExport_Graph <> "" Then
            SaveDlg.InitialDirectory = GEN_Info.DirExport_Graph
        Else
            SaveDlg.InitialDirectory = GEN_Info.Dir_Cyd
        End If

        If GEN_Info.NomProjetShort = "" Then
            SaveDlg.FileName = "Graph_1"
        Else
            ' ".cydx" is stripped before ".cyd". The reverse order would leave a stray "x", so a
            ' project named Core.cydx gives the default name Core_Graph_1.
            Nom = Replace(GEN_Info.NomProjetShort, ".cydx", "")
            Nom = Replace(Nom, ".cyd", "")
            SaveDlg.FileName = Nom & "_Graph_1"
        End If

        SaveDlg.Title = "Saving Graph..."
        SaveDlg.Filter = "Images (*.bmp)|*.bmp|Images (*.jpg)|*.jpg|Images (*.wmf)|*.wmf|images (*.emf)|*.emf|Images (*.gif)|*.gif|Images (*.png)|*.png|Images (*.tiff)|*.tiff"


        If SaveDlg.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If

        If SaveDlg.FileName <> "" Then

            ' FilterIndex is 1-based and follows the order of the filter string: bmp, jpg, wmf,
            ' emf, gif, png, tiff.
            Select Case SaveDlg.FilterIndex
                Case 1
                    tChart.Export.Image.Bitmap.Save(SaveDlg.FileName)
                Case 2
                    tChart.Export.Image.JPEG.Save(SaveDlg.FileName)
                Case 3
                    ' Both metafile formats use the same exporter. The Enhanced switch decides
                    ' between plain WMF and EMF output.
                    tChart.Export.Image.Metafile.Enhanced = False
                    tChart.Export.Image.Metafile.Save(SaveDlg.FileName)
                Case 4
                    tChart.Export.Image.Metafile.Enhanced = True
                    tChart.Export.Image.Metafile.Save(SaveDlg.FileName)
                Case 5
                    tChart.Export.Image.GIF.Save(SaveDlg.FileName)
                Case 6
                    tChart.Export.Image.PNG.Save(SaveDlg.FileName)
                Case 7
                    tChart.Export.Image.TIFF.Save(SaveDlg.FileName)
            End Select

            ' The last path component (the file name) is removed from the full path, leaving the
            ' folder with its trailing separator for the next export.
            GEN_Info.DirExport_Graph = Replace(SaveDlg.FileName, New System.IO.DirectoryInfo(SaveDlg.FileName).Name, "")
        End If
        SaveDlg = Nothing


    End Sub

    Sub GEN_Graph_Copy_Clipboard(ByRef tChart As TChart)

        With GEN_Info
            ' The clipboard format comes from a global setting. A value other than emf, bmp or
            ' jpeg copies nothing.
            Select Case .GraphExport_Clip_Type
                Case "emf"

                    tChart.Export.Image.Metafile.CopyToClipboard()

                Case "bmp"

                    tChart.Export.Image.Bitmap.CopyToClipboard()

                Case "jpeg"

                    tChart.Export.Image.JPEG.CopyToClipboard()
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Applies X-axis settings to whichever TeeChart axis is passed. That axis may be the left one
    ''' when the axes are swapped. Range, scale type, titles, grid, label format and fonts are all
    ''' set. The display record is passed ByRef, and the log-scale branch can switch its AutoX on.
    ''' </summary>
    Sub GEN_Graph_Display_Axe_X(ByRef displaygraph As GEN_Definitions.displaygraph, ByRef InfoGraph As GEN_Definitions.InfoGraph, ByRef Axe As Steema.TeeChart.Axis, ByRef Zoomed As Boolean)

        Dim caption_X As String
        Dim X_Factor As Double
        Dim X_Shift As Double

        Dim message As String

        message = "error in unit factor, will continue with 1 check the definition of units"

        ' Same unit rule as the data, so the fixed range is shown in the same units as the plotted
        ' values.
        If InfoGraph.UnitXFactor > 1.0E-30 Then
            X_Factor = 1.0# / InfoGraph.UnitXFactor
        Else
            MsgBox(message)
            X_Factor = 1.0#
        End If

        X_Shift = -InfoGraph.UnitXshift

        With Axe

            ' When the user has zoomed, the range is left alone so the zoom survives a refresh.
            If Zoomed = False Then
                .Automatic = displaygraph.AutoX

                ' A fixed range with no width cannot be drawn, so the axis scales itself
                ' automatically.
                If (displaygraph.MaxX_SI - displaygraph.MinX_SI) < 1.0E-100 Then
                    .Automatic = True
                Else

                    ' The maximum is first pushed very high so that setting the new minimum can
                    ' never leave the axis with its minimum above an older maximum in between.
                    .Maximum = 1.0E+200
                    .Minimum = X_Factor * displaygraph.MinX_SI + X_Shift
                    .Maximum = X_Factor * displaygraph.MaxX_SI + X_Shift
                End If
            End If


            If displaygraph.LogScaleX = True Then
                ' A logarithmic axis cannot show values at or below zero. A negative minimum
                ' switches the axis, and the stored settings, to automatic scaling.
                If .Minimum < 0.0# Then
                    displaygraph.AutoX = True
                    .Automatic = True
                End If
                .Logarithmic = True
                .LogarithmicBase = 10.0#
                .Increment = 0.0#
            Else
                .Logarithmic = False
            End If

            .MinorTicks.Visible = displaygraph.TickMinor_X
            .MinorGrid.Visible = displaygraph.GridMinor_X

            ' The unit is appended in parentheses, for example "Time (h)". The caption "none" in
            ' any letter case blanks the title.
            If displaygraph.XunitInCaption = True And InfoGraph.UnitX <> "" Then
                caption_X = InfoGraph.CaptionX + " (" + InfoGraph.UnitX + ")"
            Else
                caption_X = InfoGraph.CaptionX

            End If

            If caption_X = "none" Then
                caption_X = ""
            End If

            .Title.Caption = caption_X

            .Title.Font.Name = displaygraph.FontName
            .Title.Font.Size = displaygraph.FontSize
            .Title.Font.Bold = isBold(displaygraph.FontStyle)
            .Title.Font.Italic = isItalic(displaygraph.FontStyle)
            .Title.Font.Underline = isUnderline(displaygraph.FontStyle)
            .Title.Font.Strikeout = isStrikeout(displaygraph.FontStyle)
            .Title.Font.Color = displaygraph.ForeColor
            .TickOnLabelsOnly = True
            .Grid.Color = System.Drawing.Color.Black
            .Grid.Style = displaygraph.GridType
            .Grid.Width = displaygraph.GridWidth
            .Grid.Visible = displaygraph.GridMajor_X

            .Labels.CustomSize = displaygraph.labelX_size

            .Labels.Separation = displaygraph.labelX_separation

            .Labels.MultiLine = False
            ' Date units use the format as a date pattern on two lines. Any other unit applies the
            ' format only when formatting 0 with it still gives a number, so a format of "0.00" is
            ' accepted.
            If InfoGraph.UnitX = "date" Then
                .Labels.DateTimeFormat = displaygraph.XFormat
                .Labels.MultiLine = True
            Else
                If loIsNumeric(Format(0, displaygraph.XFormat)) Then

                    .Labels.ValueFormat = displaygraph.XFormat

                End If


            End If

            .Labels.Font.Name = displaygraph.XFontName
            .Labels.Font.Size = displaygraph.XFontSize
            .Labels.Font.Bold = isBold(displaygraph.XFontStyle)
            .Labels.Font.Italic = isItalic(displaygraph.XFontStyle)
            .Labels.Font.Color = displaygraph.XForeColor

            ' A log axis ignores the stored step and lets TeeChart choose its decades.
            If displaygraph.LogScaleX = True Then
                .Increment = 0.0#
            Else
                .Increment = displaygraph.IncrementX
            End If

            ' Full-window mode keeps the axis but drops its title and labels to leave room for the
            ' plot.
            If displaygraph.FullWindow = True Then
                .Title.Caption = ""
                .Labels.Visible = False
            Else
                .Labels.Visible = True
            End If

        End With

    End Sub

    ''' <summary>
    ''' The Y-axis counterpart of GEN_Graph_Display_Axe_X. It has the same range, caption, grid,
    ''' font and label rules, except that a negative minimum does not switch a log axis to
    ''' automatic.
    ''' </summary>
    Sub GEN_Graph_Display_Axe_Y(ByRef displaygraph As GEN_Definitions.displaygraph, ByRef InfoGraph As GEN_Definitions.InfoGraph, ByRef Axe As Steema.TeeChart.Axis, ByRef Zoomed As Boolean)

        ' Any property assignment that raises an error is skipped, and the remaining settings are
        ' still applied.
        On Error Resume Next

        Dim caption_Y As String

        Dim message As String
        Dim Y_Shift As Double
        Dim Y_Factor As Double

        message = "error in unit factor, will continue with 1 check the definition of units"

        If InfoGraph.UnitYFactor > 1.0E-30 Then
            Y_Factor = 1.0# / InfoGraph.UnitYFactor
        Else
            MsgBox(message)
            Y_Factor = 1.0#
        End If
        Y_Shift = -InfoGraph.UnitYshift

        With Axe

            If Zoomed = False Then

                .Automatic = displaygraph.AutoY

                ' A zero-width fixed range again falls back to automatic scaling. The high maximum
                ' is set before the minimum for the same reason as on the X axis.
                If (displaygraph.MaxY_SI - displaygraph.MinY_SI) < 1.0E-100 Then
                    .Automatic = True
                Else
                    .Maximum = 1.0E+200
                    .Minimum = Y_Factor * displaygraph.MinY_SI + Y_Shift
                    .Maximum = Y_Factor * displaygraph.MaxY_SI + Y_Shift
                End If
            End If

            If displaygraph.LogScaleY = True Then
                .Logarithmic = True
                .LogarithmicBase = 10.0#
                .Increment = 0.0#
            Else
                .Logarithmic = False
            End If

            .MinorTicks.Visible = displaygraph.TickMinor_Y
            .MinorGrid.Visible = displaygraph.GridMinor_Y

            If displaygraph.YunitInCaption = True And InfoGraph.UnitY <> "" Then
                caption_Y = InfoGraph.CaptionY & " (" & InfoGraph.UnitY & ")"
            Else
                caption_Y = InfoGraph.CaptionY
            End If

            If caption_Y = "none" Then
                caption_Y = ""
            End If

            .Title.Caption = caption_Y
            .Title.Font.Name = displaygraph.FontName
            .Title.Font.Size = displaygraph.FontSize
            .Title.Font.Bold = isBold(displaygraph.FontStyle)
            .Title.Font.Italic = isItalic(displaygraph.FontStyle)
            .Title.Font.Underline = isUnderline(displaygraph.FontStyle)
            .Title.Font.Strikeout = isStrikeout(displaygraph.FontStyle)
            .Title.Font.Color = displaygraph.ForeColor
            .Title.Font.Color = Color.Black
            .TickOnLabelsOnly = True
            .Grid.Color = System.Drawing.Color.Black
            .Grid.Style = displaygraph.GridType
            .Grid.Width = displaygraph.GridWidth
            .Grid.Visible = displaygraph.GridMajor_Y

            .Labels.CustomSize = displaygraph.labelY_size

            .Labels.Separation = displaygraph.labelY_separation

            .Labels.MultiLine = False
            ' A date format is used only when the Y unit is "date" and today's date, formatted
            ' with that pattern, still reads as a date. Otherwise the numeric-format test below
            ' applies.
            If InfoGraph.UnitY = "date" And IsDate(Format(Today, displaygraph.YFormat)) = True Then

                .Labels.DateTimeFormat = displaygraph.YFormat
                .Labels.MultiLine = True

            Else
                If loIsNumeric(Format(0, displaygraph.YFormat)) Then

                    .Labels.ValueFormat = displaygraph.YFormat

                End If
            End If

            .Labels.Font.Name = displaygraph.YFontName
            .Labels.Font.Size = displaygraph.YFontSize
            .Labels.Font.Bold = isBold(displaygraph.YFontStyle)
            .Labels.Font.Italic = isItalic(displaygraph.YFontStyle)
            .Labels.Font.Color = displaygraph.YForeColor

            If displaygraph.LogScaleY = True Then
                .Increment = 0.0#
            Else
                .Increment = displaygraph.IncrementY
            End If

            If displaygraph.FullWindow = True Then
                Indice = Indice
                .Title.Caption = ""
                .Labels.Visible = False
            Else
                .Labels.Visible = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' Applies the chart-wide look from the display settings: panel colours and gradient, border,
    ''' back wall, margins, the header, and both axes through the two axis routines. Full-window
    ''' mode then hides the header and axes and removes the margins.
    ''' </summary>
    Sub GEN_Graph_Display_Commun(ByRef displaygraph As GEN_Definitions.displaygraph, ByRef InfoGraph As GEN_Definitions.InfoGraph, ByRef tChart As TChart)

        Dim X_Factor As Double
        Dim Y_Factor As Double
        Dim X_Shift As Double
        Dim Y_Shift As Double

        Dim message As String

        message = ""
        message = "error in unit factor, will continue with 1 check the definition of units"

        If InfoGraph.UnitXFactor > 1.0E-30 Then
            X_Factor = 1.0# / InfoGraph.UnitXFactor
        Else
            MsgBox(message)
            X_Factor = 1.0#
        End If
        If InfoGraph.UnitYFactor > 1.0E-30 Then
            Y_Factor = 1.0# / InfoGraph.UnitYFactor
        Else
            MsgBox(message)
            Y_Factor = 1.0#
        End If
        X_Shift = -InfoGraph.UnitXshift
        Y_Shift = -InfoGraph.UnitYshift

        With tChart

            .Panel.Color = displaygraph.PanelColor

            .Panel.Gradient.Visible = displaygraph.Gradient
            .Panel.Gradient.StartColor = displaygraph.Gradient_StartColor
            .Panel.Gradient.EndColor = displaygraph.Gradient_EndColor
            .Panel.Gradient.Direction = displaygraph.Gradient_Direction

            ' The border setting is expressed through BorderRound, either 1 or 0.
            If displaygraph.PanelBorder = True Then
                .Panel.BorderRound = 1
            Else
                .Panel.BorderRound = 0
            End If

            .Walls.Visible = True

            ' The back wall colour is set in both branches. Transparency alone decides whether it
            ' shows.
            If displaygraph.Back_Transparent = True Then
                .Walls.Back.Transparent = True
                .Walls.Back.Color = displaygraph.BackColor
            Else
                .Walls.Back.Transparent = False
                .Walls.Back.Color = displaygraph.BackColor
            End If

            .Panel.MarginTop = displaygraph.MarginTop
            .Panel.MarginBottom = displaygraph.MarginBottom
            .Panel.MarginLeft = displaygraph.MarginLeft
            .Panel.MarginRight = displaygraph.MarginRight

            'Axes
            Select Case displaygraph.AxesAssociation

                ' "X_Left_Y_Bot" swaps the axes: X settings go to the left axis and Y settings to
                ' the bottom one. Any other value uses the usual layout. The current zoom state is
                ' passed so that zoomed ranges are kept.
                Case "X_Left_Y_Bot"

                    GEN_Graph_Display_Axe_X(displaygraph, InfoGraph, .Axes.Left, .Zoom.Zoomed)
                    GEN_Graph_Display_Axe_Y(displaygraph, InfoGraph, .Axes.Bottom, .Zoom.Zoomed)

                Case Else

                    ' The default layout puts X settings on the bottom axis and Y settings on the
                    ' left one.
                    GEN_Graph_Display_Axe_X(displaygraph, InfoGraph, .Axes.Bottom, .Zoom.Zoomed)
                    GEN_Graph_Display_Axe_Y(displaygraph, InfoGraph, .Axes.Left, .Zoom.Zoomed)

            End Select

            'Header
            If InfoGraph.Title IsNot Nothing Then .Header.Text = InfoGraph.Title

            .Header.Visible = True
            .Header.Font.Name = displaygraph.FontName
            .Header.Font.Size = displaygraph.FontSize
            .Header.Font.Bold = isBold(displaygraph.FontStyle)
            .Header.Font.Italic = isItalic(displaygraph.FontStyle)
            .Header.Font.Underline = isUnderline(displaygraph.FontStyle)
            .Header.Font.Strikeout = isStrikeout(displaygraph.FontStyle)
            .Header.Font.Color = displaygraph.ForeColor
            ' Full-window mode overrides the header visibility set just above and hides both main
            ' axes.
            .Header.Visible = Not displaygraph.FullWindow
            .Axes.Bottom.Visible = Not displaygraph.FullWindow
            .Axes.Left.Visible = Not displaygraph.FullWindow

            ' The margins set earlier are replaced by zero here, so full-window mode always fills
            ' the panel.
            If displaygraph.FullWindow = True Then
                .Panel.MarginTop = 0
                .Panel.MarginBottom = 0
                .Panel.MarginLeft = 0
                .Panel.MarginRight = 0
            Else


            End If

        End With

        ' Zoom animation is turned off after each styling pass.
        tChart.Zoom.Animated = False

    End Sub

    ''' <summary>
    ''' Opens or refreshes the edit-points graph window for the current Indice. The title is filled
    ''' in, uninitialised display settings are restored from the saved defaults, the graph data is
    ''' rebuilt, the form is created and shown if needed, and finally the chart and its data table
    ''' are refreshed.
    ''' </summary>
    Sub GEN_Lance_Graph_EditPoints()

        Dim ReqCat As String


        If Indice = 0 Then Exit Sub

        If VAR_DisplayGraph_EditPoints(Indice).Visible = False Then Exit Sub

        ReqCat = GEN_Info.Categorie

        ' For these categories the title is built as property name plus sample name, unless the
        ' user has edited it.
        If ReqCat = "Two Phase Flow" OrElse ReqCat = "Permeability" OrElse ReqCat = "darcypress" OrElse ReqCat = "Dispersion" Then
            With VAR_InfoGraph_EditPoints(Indice)

                If .Title_Modif_EditPoints = False Then
                    .Title = VAR_InfoProperties(Indice).Name + " - " + GEN_Info.SampleName
                End If

            End With
        End If

        ' A width of zero marks display settings that were never set. They are replaced by a copy
        ' of the saved defaults, and units are removed from the captions on saturation axes.
        If VAR_DisplayGraph_EditPoints(Indice).FrmWidth = 0 Then

            VAR_DisplayGraph_EditPoints(Indice) = GEN_DisplayGraph_Sauvegarde_EditPoints.Clone()

            If VAR_InfoGraph_EditPoints(Indice).UnitX_type = "saturation" Then
                VAR_DisplayGraph_EditPoints(Indice).XunitInCaption = False
            End If

            If VAR_InfoGraph_EditPoints(Indice).UnitY_type = "saturation" Then
                VAR_DisplayGraph_EditPoints(Indice).YunitInCaption = False
            End If

        End If

        ' A label font size of zero is treated the same way, as settings that need the defaults.
        If VAR_DisplayGraph_EditPoints(Indice).XFontSize = 0 Then

            VAR_DisplayGraph_EditPoints(Indice) = GEN_DisplayGraph_Sauvegarde_EditPoints.Clone()

            If VAR_InfoGraph_EditPoints(Indice).UnitX_type = "saturation" Then
                VAR_DisplayGraph_EditPoints(Indice).XunitInCaption = False
            End If

            If VAR_InfoGraph_EditPoints(Indice).UnitY_type = "saturation" Then
                VAR_DisplayGraph_EditPoints(Indice).YunitInCaption = False
            End If

        End If

        VAR_InfoGraph_EditPoints(Indice).GraphDefault = False
        VAR_DisplayGraph_EditPoints(Indice).Visible = True

        ' The data is cleared before it is computed so that curves whose sources are now empty do
        ' not keep old points.
        GEN_Efface_GraphData()
        GEN_Calcul_GraphData_EditPoints()
        ' Unless a display-settings action started this call, the display-settings sheet for this
        ' graph is marked hidden.
        If Navigation.Flag_DisplayGraph = False Then
            If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) = True Then
                Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) = False
            End If
        End If

        Navigation.Flag_DisplayGraph = False

        ' One window is kept per index and created the first time it is needed.
        If frmVAR_Graph_EditPoints(Indice) Is Nothing Then

            frmVAR_Graph_EditPoints(Indice) = New frmGEN_Graph_EditPoints

        End If

        ' During a chart modification the window is not re-shown. The initialization flag is
        ' raised only for the duration of Show.
        If Navigation.Flag_ModifGraph_TeeChart = False Then
            Navigation.Flag_Initialization = True
            frmVAR_Graph_EditPoints(Indice).Show()
            Navigation.Flag_Initialization = False
        End If

        ' The chart is redrawn from the freshly computed data before the data table is rebuilt.
        frmVAR_Graph_EditPoints(Indice).Actualise_Graph()

        frmVAR_Graph_EditPoints(Indice).TChart.Update()
        frmVAR_Graph_EditPoints(Indice).Update()
        frmVAR_Graph_EditPoints(Indice).Activate()
        GEN_Calcul_TableData_Graph_EditPoints()

    End Sub
    ''' <summary>
    ''' Opens the ASCII import window for the current Indice. When data points already exist and the
    ''' call is not part of a modify action, the user must confirm first.
    ''' </summary>
    Sub GEN_Lance_LoadData()

        Dim MsgResult As Microsoft.VisualBasic.MsgBoxResult
        Dim msg As String
        Dim style As String
        Dim id As String


        On Error GoTo ErrorHandler

        If Indice = 0 Then Exit Sub

        ' In modify mode existing data is expected to be edited, so no confirmation is asked.
        If Navigation.Flag_ModifyData = False Then
            msg = "This action will erease existing data. Continue?"
            ' Yes/No/Cancel with the second button (No) as the default. Only Yes lets the import
            ' go ahead.
            style = vbYesNoCancel + vbQuestion + vbDefaultButton2
            id = "new data points"

            If VAR_DataPoints(Indice).NbPoints > 0 Then
                MsgResult = MsgBox(msg, style, id)
                Select Case MsgResult
                    Case vbNo
                        Exit Sub
                    Case vbCancel
                        Exit Sub
                End Select
            End If
        End If
        ' The project is marked modified before the window opens, even if the user then imports
        ' nothing.
        Navigation.Modif = True

        ' Both import windows are closed if visible, so only one of them is open and the ASCII
        ' window starts fresh.
        If Navigation.Feuille_Visible(FORM_GEN_ASCII_PROFILES) = True Then
            frmGEN_Ascii_Profils.Close()
        End If
        If Navigation.Feuille_Visible(FORM_GEN_ASCII) = True Then
            frmGEN_Ascii.Close()
        End If
        Navigation.Flag_Initialization = True
        frmGEN_Ascii.Show()

        Navigation.Flag_Initialization = False
        frmGEN_Ascii.Activate()
        frmGEN_Ascii.Actualise_Frames()

        Exit Sub

' Any error other than the cancel code shows one generic data message, and the routine ends.
ErrorHandler:
        Select Case Err.Number
            Case 32755 'Cancel was selected.
                ' The user canceled out of the dialog; no action required.
            Case Else
                MsgBox("error : nonnumeric or missing data")
        End Select


    End Sub

    ''' <summary>
    ''' Profile variant of GEN_Lance_LoadData. It uses the same confirmation and the same error
    ''' handling but opens the profile import window.
    ''' </summary>
    Sub GEN_Lance_LoadData_Profils()

        Dim MsgResult As Microsoft.VisualBasic.MsgBoxResult
        Dim msg As String
        Dim style As String
        Dim id As String

        Dim LocalIndice As Integer


        On Error GoTo ErrorHandler

        If Indice = 0 Then Exit Sub

        ' The current index is saved here and restored before the frames are refreshed, so they
        ' are built for the item that was current on entry even if showing or activating the form
        ' changed the global.
        LocalIndice = Indice

        If Navigation.Flag_ModifyData = False Then
            msg = "this action will erease the existing data. Continue ?"
            style = vbYesNoCancel + vbQuestion + vbDefaultButton2
            id = "new data points"

            If VAR_DataPoints(Indice).NbPoints > 0 Then
                MsgResult = MsgBox(msg, style, id)
                Select Case MsgResult
                    Case vbNo
                        Exit Sub
                    Case vbCancel
                        Exit Sub
                End Select
            End If
        End If

        Navigation.Modif = True

        ' Closing order is mirrored from GEN_Lance_LoadData. The window about to open is closed
        ' last.
        If Navigation.Feuille_Visible(FORM_GEN_ASCII) = True Then
            frmGEN_Ascii.Close()
        End If
        If Navigation.Feuille_Visible(FORM_GEN_ASCII_PROFILES) = True Then
            frmGEN_Ascii_Profils.Close()
        End If

        Navigation.Flag_Initialization = True
        frmGEN_Ascii_Profils.Show()

        Navigation.Flag_Initialization = False
        frmGEN_Ascii_Profils.Activate()
        Indice = LocalIndice
        frmGEN_Ascii_Profils.Actualise_Frames()

        Exit Sub

ErrorHandler:
        Select Case Err.Number
            Case 32755 'Cancel was selected.
                ' The user canceled out of the dialog; no action required.
            Case Else
                MsgBox("error : nonnumeric or missing data")
        End Select

    End Sub

    Sub GEN_MultiAxes_Init(ByRef I As Integer, ByRef Indice_variable As Integer, ByRef MultiAxes As GEN_Definitions.DisplayGraph_MultiAxes_def,
                           ByRef Display As GEN_Definitions.displaygraph, ByRef Info As GEN_Definitions.InfoGraph)

        If MultiAxes.NbAxes <= I Then

            GEN_MultiAxes_RedimPreserve(Display.iMultiAxes, I)

            ' Each new axis gets a different symbol code, I + 3, capped at 10: axis 2 gets 5, and
            ' axis 8 or above gets 10.
            If I + 3 <= 10 Then
                MultiAxes.SymStyle(0, I) = I + 3
            Else
                MultiAxes.SymStyle(0, I) = 10
            End If

            MultiAxes.SymSize(0, I) = 2

            ' If the main graph's colour arrays are not allocated, the read fails and black is
            ' used instead.
            Try
                MultiAxes.LineColor(0, I) = Display.LineColor(0, 0)
            Catch ex As Exception
                MultiAxes.LineColor(0, I) = Color.Black
            End Try

            Try
                MultiAxes.SymColor(0, I) = Display.SymColor(0, 0)
            Catch ex As Exception
                MultiAxes.SymColor(0, I) = Color.Black
            End Try

            MultiAxes.LineSize(0, I) = 1
            MultiAxes.FontName(I) = Display.YFontName
            MultiAxes.FontSize(I) = Display.YFontSize
            MultiAxes.FontStyle(I) = Display.FontStyle
            MultiAxes.ForeColor(I) = Display.YForeColor
            MultiAxes.Format_Renamed(I) = Display.YFormat
            MultiAxes.LogScale(I) = Display.LogScaleY
            MultiAxes.Auto_Renamed(I) = Display.AutoY
            MultiAxes.Min_F(I) = Display.MinY_F
            MultiAxes.Max_F(I) = Display.MaxY_F
            MultiAxes.Min_SI(I) = Display.MinY_SI
            MultiAxes.Max_SI(I) = Display.MaxY_SI
            MultiAxes.GridMajor(I) = Display.GridMajor_Y
            MultiAxes.GridMinor(I) = Display.GridMinor_Y
            MultiAxes.GridType(I) = Display.GridType
            MultiAxes.GridWidth(I) = Display.GridWidth
            MultiAxes.TickMinor(I) = Display.TickMinor_Y
            MultiAxes.Increment_F(I) = Display.IncrementY_F
            MultiAxes.Increment(I) = Display.IncrementY
            MultiAxes.label_separation(I) = Display.labelY_separation
            MultiAxes.label_size(I) = Display.labelY_size

            MultiAxes.Editpoints_CodeLP(I) = Display.Editpoints_CodeLP
            MultiAxes.EditPoints_Renamed(I) = Display.EditPoints_Renamed
        End If

        ' Unit fields change only when the unit type or the bound variable differs. Otherwise
        ' captions and units the user adjusted for this axis are kept.
        If MultiAxes.unit_type(I) <> Info.UnitY_type Or Indice_variable <> MultiAxes.VarIndice(I) Then

            MultiAxes.VarIndice(I) = Indice_variable
            MultiAxes.Caption(I) = Info.CaptionY
            MultiAxes.Unit_Factor(I) = Info.UnitYFactor
            MultiAxes.Unitshift(I) = Info.UnitYshift
            MultiAxes.unit_type(I) = Info.UnitY_type
            MultiAxes.unit(I) = Info.UnitY

        End If

    End Sub

    Sub GEN_MultiAxes_RedimPreserve(ByRef K As Integer, ByRef I As Integer)

        ' A missing sub-category is stored as an empty string before the comparisons below.
        If IsNothing(GEN_Info.SousCategorie) = True Then GEN_Info.SousCategorie = ""
        ' Only these sub-categories grow the outer table to reach K. For all others, entry K must
        ' already exist.
        If GEN_Info.SousCategorie = "PMD_Multi" Or GEN_Info.SousCategorie = "DarcyCap" Then

            If K > DisplayGraph_MultiAxes.Length - 1 Then ReDim Preserve DisplayGraph_MultiAxes(K)

        End If

        With DisplayGraph_MultiAxes(K)

            .NbAxes = I

            ReDim Preserve .VarIndice(I)
            ReDim Preserve .Caption(I)
            ReDim Preserve .unit_type(I)
            ReDim Preserve .unit(I)
            ReDim Preserve .Unit_Factor(I)
            ReDim Preserve .Unitshift(I)

            ReDim Preserve .Format_Renamed(I)

            ReDim Preserve .FontName(I)
            ReDim Preserve .FontSize(I)
            ReDim Preserve .FontStyle(I)
            ReDim Preserve .ForeColor(I)

            ReDim Preserve .TickMinor(I)
            ReDim Preserve .GridMajor(I)
            ReDim Preserve .GridMinor(I)
            ReDim Preserve .GridType(I)
            ReDim Preserve .GridWidth(I)


            ReDim Preserve .Auto_Renamed(I)
            ReDim Preserve .LogScale(I)
            ReDim Preserve .Min_SI(I)
            ReDim Preserve .Max_SI(I)
            ReDim Preserve .Min_F(I)
            ReDim Preserve .Max_F(I)
            ReDim Preserve .Increment(I)
            ReDim Preserve .Increment_F(I)
            ReDim Preserve .label_separation(I)
            ReDim Preserve .label_size(I)
            ReDim Preserve .Editpoints_CodeLP(I)

            ReDim Preserve .EditPoints_Renamed(I)

            ' The style arrays are two-dimensional with a single row 0. Only their last dimension
            ' grows, the only one ReDim Preserve can change.
            ReDim Preserve .LineColor(0, I)
            ReDim Preserve .SymColor(0, I)

            ReDim Preserve .LineSize(0, I)
            ReDim Preserve .SymSize(0, I)


            ReDim Preserve .LineStyle(0, I)
            ReDim Preserve .SymStyle(0, I)
        End With
    End Sub

    Sub GEN_MultiAxes_To_MainGraph(ByRef K As Integer, ByRef I As Integer, ByRef VarIndice As Integer)

        ' Axes above 1 are stored only in the multi-axis table and never change the main graph.
        If I > 1 Then Exit Sub

        With VAR_InfoGraph_XY(VarIndice)

            .CaptionY = DisplayGraph_MultiAxes(K).Caption(I)
            .UnitYFactor = DisplayGraph_MultiAxes(K).Unit_Factor(I)
            .UnitYshift = DisplayGraph_MultiAxes(K).Unitshift(I)
            .UnitY_type = DisplayGraph_MultiAxes(K).unit_type(I)
            .UnitY = DisplayGraph_MultiAxes(K).unit(I)

        End With

        With VAR_DisplayGraph_XY(VarIndice)
            .YFontName = DisplayGraph_MultiAxes(K).FontName(I)
            .YFontSize = DisplayGraph_MultiAxes(K).FontSize(I)
            .YFontStyle = DisplayGraph_MultiAxes(K).FontStyle(I)
            .YForeColor = DisplayGraph_MultiAxes(K).ForeColor(I)
            .YFormat = DisplayGraph_MultiAxes(K).Format_Renamed(I)
            .LogScaleY = DisplayGraph_MultiAxes(K).LogScale(I)
            .AutoY = DisplayGraph_MultiAxes(K).Auto_Renamed(I)
            .MinY_F = DisplayGraph_MultiAxes(K).Min_F(I)
            .MaxY_F = DisplayGraph_MultiAxes(K).Max_F(I)
            .MinY_SI = DisplayGraph_MultiAxes(K).Min_SI(I)
            .MaxY_SI = DisplayGraph_MultiAxes(K).Max_SI(I)

            .GridMajor_Y = DisplayGraph_MultiAxes(K).GridMajor(I)
            .GridMinor_Y = DisplayGraph_MultiAxes(K).GridMinor(I)
            .TickMinor_Y = DisplayGraph_MultiAxes(K).TickMinor(I)

            .IncrementY_F = DisplayGraph_MultiAxes(K).Increment_F(I)
            .IncrementY = DisplayGraph_MultiAxes(K).Increment(I)
            .labelY_separation = DisplayGraph_MultiAxes(K).label_separation(I)
            .labelY_size = DisplayGraph_MultiAxes(K).label_size(I)
        End With

    End Sub

    ''' <summary>
    ''' Sets NotANumberFound when any of the listed series on the XY graph window has a Y-value
    ''' total that is NaN or infinite. A single bad value spoils the sum, so values 1 and NaN give
    ''' NaN. The check is skipped for a hidden graph, index 0 or a window that was never created.
    ''' </summary>
    Sub GEN_CheckVarGraphXY(ByVal Indice As Integer, ByRef NotANumberFound As Boolean, Optional ByRef Message As String = "")

        ' The result is reset first, so every early exit reports "no problem found".
        NotANumberFound = False

        If VAR_DisplayGraph_XY(Indice).Visible = False Then Exit Sub

        If Indice = 0 Then Exit Sub

        If IsNothing(frmVAR_Graph_XY(Indice)) Then Exit Sub

        ' Stops at the first listed series whose Y total is not a number or is infinite.
        If Double.IsNaN(frmVAR_Graph_XY(Indice).Line6.YValues.Total) OrElse Double.IsInfinity(frmVAR_Graph_XY(Indice).Line6.YValues.Total) Then
            NotANumberFound = True
        Else
            If Double.IsNaN(frmVAR_Graph_XY(Indice).Line7.YValues.Total) OrElse Double.IsInfinity(frmVAR_Graph_XY(Indice).Line7.YValues.Total) Then
                NotANumberFound = True
            Else
                If Double.IsNaN(frmVAR_Graph_XY(Indice).Line8.YValues.Total) OrElse Double.IsInfinity(frmVAR_Graph_XY(Indice).Line8.YValues.Total) Then
                    NotANumberFound = True
                Else
                    If Double.IsNaN(frmVAR_Graph_XY(Indice).Line9.YValues.Total) OrElse Double.IsInfinity(frmVAR_Graph_XY(Indice).Line9.YValues.Total) Then
                        NotANumberFound = True
                    Else
                        If Double.IsNaN(frmVAR_Graph_XY(Indice).Line10.YValues.Total) OrElse Double.IsInfinity(frmVAR_Graph_XY(Indice).Line10.YValues.Total) Then
                            NotANumberFound = True
                        Else
                            If Double.IsNaN(frmVAR_Graph_XY(Indice).Line11.YValues.Total) OrElse Double.IsInfinity(frmVAR_Graph_XY(Indice).Line11.YValues.Total) Then
                                NotANumberFound = True
                            Else
                                If Double.IsNaN(frmVAR_Graph_XY(Indice).Line15.YValues.Total) OrElse Double.IsInfinity(frmVAR_Graph_XY(Indice).Line15.YValues.Total) Then
                                    NotANumberFound = True
                                Else
                                    If Double.IsNaN(frmVAR_Graph_XY(Indice).Line16.YValues.Total) OrElse Double.IsInfinity(frmVAR_Graph_XY(Indice).Line16.YValues.Total) Then
                                        NotANumberFound = True
                                    Else
                                        If Double.IsNaN(frmVAR_Graph_XY(Indice).Line17.YValues.Total) OrElse Double.IsInfinity(frmVAR_Graph_XY(Indice).Line17.YValues.Total) Then
                                            NotANumberFound = True
                                        Else
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Edit-points counterpart of GEN_CheckVarGraphXY. It looks only at series Line5 and tests only
    ''' for NaN, so an infinite total does not set the flag.
    ''' </summary>
    Sub GEN_CheckVarGraphEditPoints(ByVal Indice As Integer, ByRef NotANumberFound As Boolean, Optional ByRef Message As String = "")

        NotANumberFound = False

        If VAR_DisplayGraph_EditPoints(Indice).Visible = False Then Exit Sub

        If Indice = 0 Then Exit Sub

        If IsNothing(frmVAR_Graph_EditPoints(Indice)) Then Exit Sub

        If Double.IsNaN(frmVAR_Graph_EditPoints(Indice).Line5.YValues.Total) Then
            NotANumberFound = True
        Else
            ' The absolute-value total is checked as a second test on the same series.
            If Double.IsNaN(frmVAR_Graph_EditPoints(Indice).Line5.YValues.TotalABS) Then
                NotANumberFound = True
            Else
            End If
        End If


    End Sub

End Module
