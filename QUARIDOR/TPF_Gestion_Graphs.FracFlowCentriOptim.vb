' Builds the plot buffers in VAR_GraphData and its reference and non-reference twins for three
' kinds of graph: a fractional-flow curve with its tangent and a derived production curve,
' centrifuge capillary-pressure curves, and an optimisation history. Each curve is made by
' sampling a range evenly, evaluating properties through GEN_Calcul_XAdim and Calcul_Analytical,
' scaling by the unit factors of VAR_InfoGraph_XY, and growing 1-based arrays with ReDim Preserve
' so that only accepted samples are kept. Before those calls the routines set the shared indice to
' a property number, and the first two routines put it back to the graph number on exit. Option
' Compare Text makes the tests on calculation type, displacement type and analytical type ignore
' case.
Option Compare Text

Partial Module TPF_Gestion_Graphs


    ''' <summary>
    ''' Fills graph 6 with fw(Sw) from properties 2 and 3 and searches it for the tangent from its
    ''' first point. It then fills graph 98 from the tangent point onward. When no tangent is found,
    ''' graph 6 gets no edit points and graph 98 stays empty.
    ''' </summary>
    Public Sub TPF_Calcul_GraphData_FracFlow()


        Dim i As Integer

        Dim Sw As Double
        Dim fw As Double
        Dim fw_min As Double

        Dim Sw_Table() As Double
        Dim FractionalFlow_Table() As Double

        Dim Xmin As Double
        Dim Xmax As Double

        Dim Sw1 As Double
        Dim Sw2 As Double
        Dim fw2 As Double

        Dim IsOK As Boolean
        Dim Found As Boolean

        Dim Qw As Double
        Dim Qt As Double

        Dim k As Integer
        Dim index_sw As Integer
        Dim j As Integer

        Dim Unit_Message As String = ""

        Dim xfactor As Double
        Dim yfactor As Double
        Dim xshift As Double
        Dim yshift As Double

        Dim Xmin1 As Double
        Dim Xmax1 As Double

        Dim Lx As Double
        Dim ls As Double

        Dim indice_gr As Integer

        Dim sw_min As Double
        Dim sw_max As Double

        Dim n_points As Integer

        Dim runit, nrunit As Double

        Dim dsw As Double

        Dim dPcoSw As Double
        Dim dPcwSw As Double

        Dim relpermo As Double
        Dim relpermw As Double

        Dim fw2d As Double
        Dim sw1d As Double
        Dim Sw2_bd As Double
        Dim puitd As Double

        Dim sattest As Double
        Dim varqob As Double
        Dim qob As Double
        Dim vol As Double
        Dim vobaff As Double

        ' indice is overwritten by property numbers below, so the graph number is kept in
        ' indice_gr and restored from it at the end.
        indice = 6

        indice_gr = indice

        ' The water term is weighted by nrunit and the oil term by runit. So fw = nrunit·krw /
        ' (nrunit·krw + runit·kro), which is the same as (krw/μref) / (krw/μref + kro/μnonref).
        runit = RefFluid.Viscosity_SI
        nrunit = NonRefFluid.Viscosity_SI

        Unit_Message = "error in unit factor, will continue with 1 check the definition of units"

        With VAR_InfoGraph_XY(indice)
            ' A factor at or below 1e-30 would give a huge reciprocal, so the user is warned and
            ' the axis is left unscaled.
            If (.UnitXFactor > 0.000000000000000000000000000001) Then
                xfactor = 1 / .UnitXFactor
            Else

                MsgBox(Unit_Message)
                xfactor = 1

            End If

            If (.UnitYFactor > 0.000000000000000000000000000001) Then
                yfactor = 1 / .UnitYFactor
            Else

                MsgBox(Unit_Message)
                yfactor = 1

            End If

            xshift = -.UnitXshift
            yshift = -.UnitYshift


        End With

        ' Sampling covers the union of the ranges of properties 2 and 3, so both permeabilities
        ' are read on one grid. For example, ranges 0.2–0.8 and 0.1–0.7 give 0.1–0.8.
        Xmin1 = VAR_InfoProperties(2).LowerX_Values_SI

        If (VAR_InfoProperties(3).LowerX_Values_SI < Xmin1) Then
            Xmin1 = VAR_InfoProperties(3).LowerX_Values_SI
        End If

        Xmax1 = VAR_InfoProperties(2).LargerX_Values_SI

        If (VAR_InfoProperties(3).LargerX_Values_SI > Xmax1) Then
            Xmax1 = VAR_InfoProperties(3).LargerX_Values_SI
        End If

        With VAR_DisplayGraph_XY(indice_gr)

            ' With AutoX the window equals the sampled range. Otherwise the user's window only
            ' filters which samples are kept and never moves the grid.
            If (.AutoX) Then
                Xmin = Xmin1
                Xmax = Xmax1
            Else
                Xmin = .MinX_SI
                Xmax = .MaxX_SI
            End If
        End With

        ls = Xmax - Xmin

        ' An empty or inverted window falls back to 0..1, so ls is never zero.
        If (ls < 0.000000000000000000000000000001) Then
            Xmin = 0.0#
            Xmax = 1.0#
            ls = 1
        End If

        ' Lx is taken from the union range, not from the window, so zooming does not change where
        ' samples fall.
        Lx = Xmax1 - Xmin1

        With VAR_GraphData(indice_gr)

            If (System.Math.Abs(Lx) < 0.000000000000000000000000000001) Then
                'nothing to do
            Else

                i = 0

                index_sw = 0

                ' Zero requested points means the default of 50.
                n_points = VAR_DisplayGraph_XY(indice).Analytical_NbPoints


                If (n_points = 0) Then
                    n_points = 50

                End If

                ' Resets the curve to empty while keeping an array for ReDim Preserve to grow.
                ' Data live at indices 1..Analytical_NbPoints.
                .Analytical_NbPoints = 0
                ReDim .Analytical_Value(3, 1)

                For k = 1 To n_points

                    ' Even grid over the union range. For example, 50 points on 0.1–0.8 are spaced
                    ' 0.7/49 ≈ 0.0143 apart.
                    sw = Xmin1 + (k - 1) * Lx / (n_points - 1)

                    If (sw < Xmin) Then
                        Continue For
                    End If

                    If (sw > Xmax) Then
                        Continue For
                    End If

                    ' A sample is dropped if either evaluation fails, gives a negative
                    ' permeability, or leaves both phases immobile. So every stored point has
                    ' valid krw and kro.
                    indice = 2 'that of krw

                    sattest = GEN_Calcul_XAdim(sw)
                    Calcul_Analytical(sattest, relpermw, IsOK)

                    If (IsOK = False) Then
                        Continue For
                    End If

                    If (relpermw < 0) Then
                        Continue For
                    End If

                    indice = 3

                    sattest = GEN_Calcul_XAdim(sw)
                    Calcul_Analytical(sattest, relpermo, IsOK)

                    If (IsOK = False) Then
                        Continue For
                    End If

                    If (relpermo < 0) Then
                        Continue For
                    End If

                    ' Example: krw 0.2, kro 0.5, runit 1e-3 and nrunit 2e-3 give qw 4e-4, qt 9e-4
                    ' and fw ≈ 0.444.
                    qw = nrunit * relpermw
                    qt = nrunit * relpermw + runit * relpermo

                    ' A near-zero total leaves fw undefined, so the point is not stored.
                    If (qt < 1.0E-30) Then
                        Continue For
                    End If

                    index_sw = index_sw + 1

                    ' The count is raised together with each stored point, so NbPoints and the
                    ' array always match.
                    .Analytical_NbPoints = index_sw
                    ReDim Preserve .Analytical_Value(3, index_sw)

                    ' Only x is unit-converted. fw is a fraction and is stored as is, and column 3
                    ' holds the point code 1.
                    .Analytical_Value(1, index_sw) = xfactor * sw
                    .Analytical_Value(2, index_sw) = qw / qt
                    .Analytical_Value(3, index_sw) = 1

                    ' Sw_Table and FractionalFlow_Table repeat the stored curve in SI, 1-based,
                    ' and i holds their length for the tangent search.
                    i = index_sw
                    ReDim Preserve Sw_Table(index_sw)
                    Sw_Table(index_sw) = sw
                    ReDim Preserve FractionalFlow_Table(index_sw)
                    FractionalFlow_Table(index_sw) = qw / qt

                Next

            End If

        End With

        ' With fewer than three stored points the tangent search is skipped, and sw_min, sw1, fw
        ' and sw2 stay 0, so no tangent is shown.
        If (i < 3) Then
            'nothing to do
        Else

            'calcul de swmin
            sw_min = Sw_Table(1)

            'calcul de swmax
            sw_max = Sw_Table(i)

            ' The search needs a real saturation span and a curve that starts at fw ≈ 0, because
            ' the tangent is drawn from (sw_min, 0).
            dsw = sw_max - sw_min

            If (dsw >= 0.0000000001) Then

                fw_min = FractionalFlow_Table(1)
                fw2 = FractionalFlow_Table(i)

                If (fw_min <= 0.0000000001) Then

                    'launching loop

                    For l = 2 To i

                        Dim tan1 As Double

                        ' tan1 is the secant slope of the curve between neighbouring samples l-1
                        ' and l.
                        tan1 = (FractionalFlow_Table(l) - FractionalFlow_Table(l - 1)) / (Sw_Table(l) - Sw_Table(l - 1))

                        ' While the curve still bends upward, the chord from (sw_min, 0) to point
                        ' l is the smaller slope. The first point where the chord exceeds the
                        ' local secant places the tangency between samples l-2 and l.
                        If (FractionalFlow_Table(l) / (Sw_Table(l) - sw_min) > tan1) Then

                            ' That bracket is resampled with 1000 points. sw1 and fw start at its
                            ' left end so the first fine secant is measured from there.
                            n_points = 1000

                            sw1 = Sw_Table(l - 2)
                            fw = FractionalFlow_Table(l - 2)

                            For j = 2 To n_points

                                ' The fine grid starts one step in from Sw_Table(l-2) and ends at
                                ' Sw_Table(l).
                                sw = Sw_Table(l - 2) + (j - 1) * (Sw_Table(l) - Sw_Table(l - 2)) / (n_points - 1)

                                indice = 2 'that of krw

                                sattest = GEN_Calcul_XAdim(sw)
                                Calcul_Analytical(sattest, relpermw, IsOK)

                                If (IsOK = False) Then
                                    Continue For
                                End If

                                If (relpermw < 0) Then
                                    Continue For
                                End If

                                indice = 3

                                sattest = GEN_Calcul_XAdim(sw)
                                Calcul_Analytical(sattest, relpermo, IsOK)

                                If (IsOK = False) Then
                                    Continue For
                                End If

                                If (relpermo < 0) Then
                                    Continue For
                                End If

                                qw = nrunit * relpermw
                                qt = nrunit * relpermw + runit * relpermo

                                If (qt < 1.0E-30) Then
                                    Continue For
                                End If

                                ' Same test as the coarse one: the secant from the previous fine
                                ' sample against the chord from sw_min.
                                tan1 = (qw / qt - fw) / (sw - sw1)

                                If (qw / qt / (sw - sw_min) > tan1) Then
                                    sw1 = sw
                                    fw = qw / qt
                                    ' sw2 is where the line from (sw_min, 0) through (sw, fw)
                                    ' reaches fw = 1. For example, sw_min 0.2, sw 0.5 and fw 0.6
                                    ' give 0.2 + 0.3/0.6 = 0.7.
                                    sw2 = sw_min + (sw - sw_min) / (qw / qt)
                                    Found = True
                                    Exit For
                                End If

                                ' A failed test makes this sample the left end of the next secant.
                                sw1 = sw
                                fw = qw / qt

                            Next

                            ' Found ends the coarse loop at the first bracket that succeeds, so
                            ' only the first crossing is used.
                            If (Found) Then
                                Exit For
                            End If

                        End If

                    Next

                End If

            End If

        End If

        'end of test

        With VAR_GraphData(indice_gr)
            ' The three points draw the tangent line: (sw_min, 0), the tangent point (sw1, fw) and
            ' (sw2, 1). The array is always allocated, but it is counted as empty without a
            ' tangent.
            .EditPoints_NbPoints = If(Found, 3, 0)
            ReDim .EditPoints_Value(3, 3)

            ' point 1
            .EditPoints_Value(1, 1) = xfactor * sw_min
            .EditPoints_Value(2, 1) = 0
            .EditPoints_Value(3, 1) = 1
            ' point 2

            .EditPoints_Value(1, 2) = xfactor * sw1
            .EditPoints_Value(2, 2) = fw
            .EditPoints_Value(3, 2) = 1
            ' point 3

            .EditPoints_Value(1, 3) = xfactor * sw2
            .EditPoints_Value(2, 3) = 1
            .EditPoints_Value(3, 3) = 1


        End With

        ' Graph 98 has its own units. Here a bad factor falls back to 1 with no message, and the
        ' shifts are applied to both axes.
        With VAR_InfoGraph_XY(98)
            If (.UnitXFactor > 0.000000000000000000000000000001) Then
                xfactor = 1 / .UnitXFactor
            Else

                xfactor = 1

            End If

            If (.UnitYFactor > 0.000000000000000000000000000001) Then
                yfactor = 1 / .UnitYFactor
            Else

                yfactor = 1

            End If

            xshift = -.UnitXshift
            yshift = -.UnitYshift


        End With

        n_points = VAR_DisplayGraph_XY(98).Analytical_NbPoints
        If (n_points = 0) Then
            n_points = 50

        End If

        With VAR_GraphData(98)
            index_sw = 0
            .Analytical_NbPoints = 0
            ReDim .Analytical_Value(3, 1)

            indice = 18 'puissance du debit
            sattest = GEN_Calcul_XAdim(sw1)
            Calcul_Analytical(sattest, puitd, IsOK)

            ' vobaff is length × section × porosity, the pore volume of the sample in SI.
            vobaff = Sample.Length_SI * Sample.Section_SI * Sample.Porosity_SI

            ' Sw2_bd holds the previous point's unscaled x, starting at 0, so the first production
            ' step covers 0..vol.
            Sw2_bd = 0


            sw1d = sw1
            fw2d = fw

            ' The sweep runs from the tangent point sw1 to sw_max and is skipped entirely when no
            ' tangent was found.
            For j = 1 To If(Found, n_points, 0)

                sw = sw1 + (j - 1) * (sw_max - sw1) / (n_points - 1)

                indice = 2 'that of krw

                sattest = GEN_Calcul_XAdim(sw)
                Calcul_Analytical(sattest, relpermw, IsOK)
                ' The IsOK from the derivative call replaces the one from the value call, so the
                ' check below sees the derivative's status.
                Calcul_Analytical_Deriv(1, sattest, dPcwSw, IsOK)
                ' This uses the same viscosity weight as qw. Each derivative is taken in its own
                ' property's dimensionless saturation, so it is divided by that property's range.
                dPcwSw = nrunit * dPcwSw / Math.Abs(VAR_InfoProperties(2).LargerX_Values_SI - VAR_InfoProperties(2).LowerX_Values_SI)

                If (IsOK = False) Then
                    Continue For
                End If

                If (relpermw < 0) Then
                    Continue For
                End If

                indice = 3

                sattest = GEN_Calcul_XAdim(sw)
                Calcul_Analytical(sattest, relpermo, IsOK)
                Calcul_Analytical_Deriv(1, sattest, dPcoSw, IsOK)
                ' Adding dPcwSw, which is the derivative of qw, turns dPcoSw into the derivative
                ' of qt.
                dPcoSw = runit * dPcoSw / Math.Abs(VAR_InfoProperties(3).LargerX_Values_SI - VAR_InfoProperties(3).LowerX_Values_SI) + dPcwSw

                If (IsOK = False) Then
                    Continue For
                End If

                If (relpermo < 0) Then
                    Continue For
                End If

                qw = nrunit * relpermw
                qt = nrunit * relpermw + runit * relpermo

                If (qt < 1.0E-30) Then
                    Continue For
                End If

                indice = 18 'puissance du debit
                sattest = GEN_Calcul_XAdim(sw)
                Calcul_Analytical(sattest, puitd, IsOK)

                ' The denominator dqw·qt − dqt·qw equals qt² · dfw/dSw. Samples with a zero slope,
                ' or with property 18 near zero, would make the division blow up, so they are
                ' skipped.
                If (IsOK = False Or puitd < 0.000000000000000000000000000001 Or (dPcwSw * qt - dPcoSw * qw) = 0) Then
                    Continue For
                End If

                index_sw = index_sw + 1

                .Analytical_NbPoints = index_sw
                ReDim Preserve .Analytical_Value(3, index_sw)

                ' qt²/(dqw·qt − dqt·qw) is 1/(dfw/dSw), so vol = pore volume / property 18 /
                ' (dfw/dSw).
                vol = vobaff / puitd * Math.Pow(qt, 2) / (dPcwSw * qt - dPcoSw * qw)

                .Analytical_Value(1, index_sw) = vol * xfactor + xshift

                ' CInt(True) is −1, so the factor is 1 on pass j = 1 and 1 − fw after that.
                ' Example: puitd 0.01 and first vol 100 give qob 1. Next vol 150 with fw 0.7 gives
                ' 1 + 0.3·0.01·50 = 1.15. The factor follows j, not the count of stored points.
                qob = varqob + (1 + CInt(j > 1) * qw / qt) * puitd * (vol - Sw2_bd)

                .Analytical_Value(2, index_sw) = qob * yfactor + yshift

                ' varqob starts at 0 on each call because local variables start at zero.
                varqob = qob

                sw1d = sw
                fw2d = qw / qt
                Sw2_bd = vol

            Next

        End With

        ' Returns indice to the graph number it held on entry.
        indice = indice_gr

    End Sub
    ''' <summary>
    ''' Fills the capillary-pressure graph whose number the caller leaves in indice, with Pc on x
    ''' and saturation on y. Depending on PcCentri.Calcul_Type, it adds either the averaged
    ''' reference data plus a backup curve of property 1, or the local and averaged corrections plus
    ''' a spline-based average curve.
    ''' </summary>
    Public Sub TPF_Calcul_GraphData_PcCentri()

        Dim j As Integer

        Dim Pc As Double
        Dim sw As Double
        Dim su As Double


        Dim indice_gr As Integer

        Dim xfactor As Double
        Dim yfactor As Double
        Dim xshift As Double
        Dim yshift As Double
        Dim Xmin As Double
        Dim Xmax As Double
        Dim Unit_Message As String = ""

        Dim Xmin1 As Double
        Dim Lx As Double
        Dim Sx As Double
        Dim Px As Double

        Dim n_points As Integer
        Dim IsOK As Boolean


        ' indice must hold the graph number on entry. It is reused for property numbers and
        ' restored from indice_gr at the end.
        indice_gr = indice

        Unit_Message = "error in unit factor, will continue with 1 check the definition of units"

        With VAR_InfoGraph_XY(indice_gr)
            If (.UnitXFactor > 0.000000000000000000000000000001) Then
                ' CDbl(True) is −1, so the sign term is −1 for graph 59, +1 for graph 29 and 0 for
                ' any other graph. For example, UnitXFactor 2 on graph 59 gives xfactor −0.5.
                xfactor = (CDbl(indice_gr = 59) - CDbl(indice_gr = 29)) / .UnitXFactor
            Else

                MsgBox(Unit_Message)
                xfactor = CDbl(indice_gr = 59) - CDbl(indice_gr = 29)

            End If

            If (.UnitYFactor > 0.000000000000000000000000000001) Then
                yfactor = 1 / .UnitYFactor
            Else

                MsgBox(Unit_Message)
                yfactor = 1

            End If

            xshift = -.UnitXshift
            yshift = -.UnitYshift


        End With
        'modif pour afficher partie negative

        xshift = CInt(indice_gr = 59) * (1 - TPF_flow.SatImmobile_SI) * xfactor
        xshift = Math.Abs(xshift)

        With VAR_DisplayGraph_XY(indice_gr)

            ' The x window limits Pc values, not saturations.
            If (.AutoX) Then
                Xmin = 0.0#
                Xmax = 1.0#
            Else
                Xmin = .MinX_SI
                Xmax = .MaxX_SI
            End If
        End With

        Sx = Xmax - Xmin

        If (Sx < 0.000001) Then
            Xmin = 0.0#
            Xmax = 1.0#
            Sx = Xmax - Xmin

        End If

        ' A huge upper bound ends the routine before any graph data are written.
        If (Xmax > 1.0E+200) Then
            Exit Sub
        End If

        With VAR_GraphData(indice_gr)

            'Points d'édition
            indice = 29

            ' Edit set 29 is used whatever the graph number. Its code column is copied without
            ' scaling.
            n_points = VAR_EditPoints(indice).NbPoints
            .EditPoints_NbPoints = n_points

            If (n_points = 0) Then
                'nothing to do
            Else
                ReDim .EditPoints_Value(3, n_points)
                For j = 1 To n_points
                    .EditPoints_Value(1, j) = xfactor * VAR_EditPoints(indice).Values_SI(1, j) + xshift
                    .EditPoints_Value(2, j) = yfactor * VAR_EditPoints(indice).Values_SI(2, j) + yshift
                    .EditPoints_Value(3, j) = VAR_EditPoints(indice).Values_SI(3, j)
                Next
            End If

            'courbe analytique
            n_points = VAR_DisplayGraph_XY(indice_gr).Analytical_NbPoints

            If (n_points = 0) Then
                n_points = 50

            End If

            .Analytical_NbPoints = 0
            ReDim .Analytical_Value(3, 1)

            ' Sweeps property 28's saturation range and keeps only samples whose Pc lies in the
            ' window. The saturation that was the input is plotted on y.
            indice = 28

            Px = VAR_InfoProperties(indice).LowerX_Values_SI
            Lx = VAR_InfoProperties(indice).LargerX_Values_SI

            Dim Dp As Double
            Dp = Lx - Px

            For j = 1 To n_points
                Sw = Px + (j - 1) * Dp / (n_points - 1)

                su = GEN_Calcul_XAdim(sw)
                Calcul_Analytical(su, Pc, IsOK)

                If (IsOK = False Or Pc < Xmin Or Pc > Xmax) Then
                    Continue For
                End If

                .Analytical_NbPoints = .Analytical_NbPoints + 1

                ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)

                .Analytical_Value(1, .Analytical_NbPoints) = Pc * xfactor + xshift
                .Analytical_Value(2, .Analytical_NbPoints) = sw * yfactor + yshift
                .Analytical_Value(3, .Analytical_NbPoints) = 1

            Next

            ' The reference buffer receives the averaged HB points with this graph's transforms.
            With VAR_GraphData_Ref(indice_gr)
                n_points = PcCentri.HB_Average_Nb

                If (n_points = 0) Then
                    'nothing to do
                Else
                    .Optimized_NbPoints = n_points
                    ReDim .Optimized_Value(3, n_points)
                    For j = 1 To n_points
                        .Optimized_Value(1, j) = PcCentri.HB_Average_Value(1, j) * xfactor + xshift
                        .Optimized_Value(2, j) = PcCentri.HB_Average_Value(2, j) * yfactor + yshift
                        .Optimized_Value(3, j) = 1
                    Next
                End If


            End With


            ' Because of Option Compare Text, this match ignores case.
            If (PcCentri.Calcul_Type = "Pc(<S>) from Pc(S)") Then

                With VAR_GraphData(indice_gr)
                    .Optimized_NbPoints = VAR_GraphData_Ref(indice_gr).Optimized_NbPoints
                    ' Clone gives this graph its own copy of the reference values.
                    .Optimized_Value = CType(VAR_GraphData_Ref(indice_gr).Optimized_Value.Clone, Double(,))

                    'modif to transfert PCS drain et imb et vapeur dans le graph universal
                    If (VAR_EditPoints(1).NbPoints > 0) Then
                        ' Property 1's edit points become simulation curve 1 here, using this
                        ' graph's axis transforms.
                        .Simulation_NbCurves = 1
                        .Simulation_NbPoints = VAR_EditPoints(1).NbPoints
                        ReDim .Simulation_Value_X(.Simulation_NbPoints, 1)
                        ReDim .Simulation_Value_Y(.Simulation_NbPoints, 1)
                        ReDim .Simulation_Value_Code(.Simulation_NbPoints, 1)
                        For j = 1 To .Simulation_NbPoints
                            .Simulation_Value_X(j, 1) = VAR_EditPoints(1).Values_SI(1, j) * xfactor + xshift
                            .Simulation_Value_Y(j, 1) = VAR_EditPoints(1).Values_SI(2, j) * yfactor + yshift
                            .Simulation_Value_Code(j, 1) = VAR_EditPoints(1).Values_SI(3, j)
                        Next
                    End If

                    'end of modif to transfert PCS drain et imb et vapeur dans le graph universal

                    'Dessin de la courbe backup
                    'points analytiques

                    With VAR_DisplayGraph_XY(1)
                        ' With AutoX the backup window is property 1's own range. Property 1 is
                        ' evaluated from Pc to saturation.
                        If (.AutoX = True) Then
                            Xmin = VAR_InfoProperties(1).LowerX_Values_SI
                            Xmax = VAR_InfoProperties(1).LargerX_Values_SI
                        Else
                            Xmin = .MinX_SI
                            Xmax = .MaxX_SI
                        End If
                    End With

                    Sx = Xmax - Xmin
                    If (Math.Abs(Sx) < 1.0E-30) Then
                        'nothing to do
                    Else

                        indice = 1

                        n_points = VAR_DisplayGraph_XY(1).Analytical_NbPoints
                        If (n_points = 0) Then
                            n_points = 50
                        End If

                        .CurveBackUp_NbPoints = n_points
                        ReDim .CurveBackUp_Value_X(.CurveBackUp_NbPoints, 1)
                        ReDim .CurveBackUp_Value_Y(.CurveBackUp_NbPoints, 1)
                        ReDim .CurveBackUp_Value_Code(.CurveBackUp_NbPoints, 1)

                        indice = 1

                        For j = 1 To n_points
                            Pc = Xmin + (j - 1) * Sx / (n_points - 1)

                            ' The product is zero or positive exactly when Pc lies between Xmin
                            ' and Xmax, in either order.
                            If ((Pc - Xmin) * (Xmax - Pc) >= 0.0#) Then
                                su = GEN_Calcul_XAdim(pc)
                                Calcul_Analytical(su, sw, IsOK)

                            Else
                                IsOK = False
                            End If

                            If (IsOK = True) Then
                                .CurveBackUp_Value_X(j, 1) = Pc * xfactor + xshift
                                .CurveBackUp_Value_Y(j, 1) = sw * yfactor + yshift
                                .CurveBackUp_Value_Code(j, 1) = 1

                            Else
                                ' Unlike the other curves, the backup keeps one slot per sample
                                ' and marks a failed one with code −1 instead of leaving it out.
                                .CurveBackUp_Value_Code(j, 1) = -1
                            End If

                        Next

                    End If

                End With


            Else
                'end of test of approach

                'points locaux et points moyens
                With VAR_GraphData_Ref(indice_gr)

                    ' Local HB points go to the reference buffer. The Forbes points go to the
                    ' non-reference buffer below.
                    n_points = PcCentri.HB_Local_Cor_Nb


                    If (n_points = 0) Then
                        'nothing to do
                    Else
                        .Simulation_NbPoints = n_points

                        ReDim .Simulation_Value_X(n_points, 1)
                        ReDim .Simulation_Value_Y(n_points, 1)
                        ReDim .Simulation_Value_Code(n_points, 1)
                        For j = 1 To n_points
                            .Simulation_Value_X(j, 1) = PcCentri.HB_Local_Cor_Value(1, j) * xfactor + xshift
                            .Simulation_Value_Y(j, 1) = PcCentri.HB_Local_Cor_Value(2, j) * yfactor + yshift
                            .Simulation_Value_Code(j, 1) = 1
                        Next
                    End If

                End With

                With VAR_GraphData_NonRef(indice_gr)

                    n_points = PcCentri.Forbes_Local_Cor_Nb


                    If (n_points = 0) Then
                        'nothing to do
                    Else
                        .Simulation_NbPoints = n_points
                        ReDim .Simulation_Value_X(n_points, 1)
                        ReDim .Simulation_Value_Y(n_points, 1)
                        ReDim .Simulation_Value_Code(n_points, 1)
                        For j = 1 To n_points
                            .Simulation_Value_X(j, 1) = xfactor * PcCentri.Forbes_Local_Cor_Value(1, j) + xshift
                            .Simulation_Value_Y(j, 1) = yfactor * PcCentri.Forbes_Local_Cor_Value(2, j) + yshift
                            .Simulation_Value_Code(j, 1) = 1
                        Next

                    End If

                    n_points = PcCentri.Forbes_Average_Nb


                    If (n_points = 0) Then
                        'nothing to do
                    Else
                        .Optimized_NbPoints = n_points
                        ReDim .Optimized_Value(3, n_points)
                        For j = 1 To n_points
                            .Optimized_Value(1, j) = xfactor * PcCentri.Forbes_Average_Value(1, j) + xshift
                            .Optimized_Value(2, j) = yfactor * PcCentri.Forbes_Average_Value(2, j) + yshift
                            .Optimized_Value(3, j) = 1
                        Next

                    End If

                    'calculate new function with lower and larger x

                    If (Math.Abs(PcCentri.b) >= 1.0E-30) Then

                        ' Runs only when PcCentri.b is not near zero.
                        n_points = VAR_DisplayGraph_XY(indice_gr).Analytical_NbPoints
                        If (n_points = 0) Then
                            n_points = 50
                        End If

                        With VAR_GraphData(indice_gr)

                            indice = 31

                            ' Needs a spline fit for property 31. PcCentri_Splines_to_Polynome is
                            ' called before the sweep over property 31's range.
                            If (VAR_splinesfit(indice).NbCoef <> 0) Then

                                PcCentri_Splines_to_Polynome(indice)


                                j = 0

                                .Simulation_NbPoints = 0

                                ' Both curves get n_points slots. The simulation curve counts only
                                ' successful evaluations, while the optimized curve fills every
                                ' slot.
                                ReDim .Simulation_Value_X(n_points, 1)
                                ReDim .Simulation_Value_Y(n_points, 1)
                                ReDim .Simulation_Value_Code(n_points, 1)

                                ReDim .Optimized_Value(3, n_points)
                                .Optimized_NbPoints = n_points

                                'test on analytical property
                                Xmin = VAR_InfoProperties(indice).LowerX_Values_SI
                                Xmax = VAR_InfoProperties(indice).LargerX_Values_SI

                                'test depending on displacement
                                Select Case TPF_flow.DisplacementType
                                    'drainage
                                    Case "drainage"
                                        Sx = Xmax - Xmin
                                        For k = 1 To n_points
                                            ' Drainage sweeps saturation upward from Xmin.
                                            Sw = Xmin + (k - 1) * Sx / (n_points - 1)

                                            su = GEN_Calcul_XAdim(sw)
                                            Calcul_Analytical(su, pc, IsOK)
                                            If (IsOK = True) Then
                                                j = j + 1
                                                .Simulation_NbPoints = j
                                                .Simulation_Value_X(j, 1) = xfactor * pc + xshift
                                                .Simulation_Value_Y(j, 1) = yfactor * sw + yshift
                                                .Simulation_Value_Code(j, 1) = 1
                                            End If

                                            ' The pc that this call leaves, not the analytical
                                            ' one, goes into the optimized curve.
                                            PcCentri_Splines_Courbe_Moyenne_Point(sw, pc)

                                            .Optimized_Value(1, k) = xfactor * pc + xshift

                                            If (k = 1) Then
                                                Xmin1 = .Optimized_Value(1, k)

                                            End If
                                            ' This is (x − A0·X1)/(1 − A0), where X1 is the first
                                            ' sample's x, so the first point stays put and the
                                            ' rest stretch away from it. For example, A0 0.2, X1
                                            ' 10 and x 20 give 22.5.
                                            .Optimized_Value(1, k) = .Optimized_Value(1, k) / (1 - PcCentri.A0_radial) - Xmin1 * PcCentri.A0_radial / (1 - PcCentri.A0_radial)

                                            .Optimized_Value(2, k) = yfactor * sw + yshift
                                            ' The saturation axis is then scaled by b_radial.
                                            .Optimized_Value(2, k) = .Optimized_Value(2, k) * PcCentri.b_radial
                                            .Optimized_Value(3, k) = 1

                                        Next
                                        'imbibition
                                    Case "imbibition"

                                        ' Sx is negative, so imbibition sweeps from Xmax down to
                                        ' Xmin. The anchor X1 of the stretch is then the
                                        ' high-saturation end.
                                        Sx = Xmin - Xmax
                                        For k = 1 To n_points
                                            Sw = Xmax + (k - 1) * Sx / (n_points - 1)

                                            su = GEN_Calcul_XAdim(sw)
                                            Calcul_Analytical(su, pc, IsOK)
                                            If (IsOK = True) Then
                                                j = j + 1
                                                .Simulation_NbPoints = j
                                                .Simulation_Value_X(j, 1) = xfactor * pc + xshift
                                                .Simulation_Value_Y(j, 1) = yfactor * sw + yshift
                                                .Simulation_Value_Code(j, 1) = 1
                                            End If

                                            PcCentri_Splines_Courbe_Moyenne_Point(sw, pc)

                                            .Optimized_Value(1, k) = xfactor * pc + xshift

                                            If (k = 1) Then
                                                Xmin1 = .Optimized_Value(1, k)

                                            End If
                                            .Optimized_Value(1, k) = .Optimized_Value(1, k) / (1 - PcCentri.A0_radial) - Xmin1 * PcCentri.A0_radial / (1 - PcCentri.A0_radial)
                                            .Optimized_Value(2, k) = yfactor * sw + yshift
                                            .Optimized_Value(2, k) = .Optimized_Value(2, k) * PcCentri.b_radial
                                            .Optimized_Value(3, k) = 1

                                        Next
                                End Select

                            End If
                        End With

                    End If

                End With


                'end of pc local and average pc graphdata

            End If


        End With

        With VAR_GraphData(indice_gr)


            'ajout noeuds
            indice = 31
            ' Knots are added only when property 31 is analytically a spline.
            If (VAR_InfoProperties(indice).Analytical_Type = "splines") Then

                n_points = VAR_splinesfit(indice).NbNoeuds

                ' The count is set even when it is zero, but the array is reallocated only for a
                ' positive count.
                .Knots_NbPoints = n_points
                If (n_points > 0) Then
                    ReDim .Knots_Value(2, n_points)
                    For j = 1 To n_points
                        Pc = VAR_splinesfit(indice).XNoeuds(j)
                        ' Each knot sits on the y axis at x = 0. Its position goes through
                        ' GEN_Calcul_XReal and is scaled by yfactor without yshift.
                        .Knots_Value(2, j) = GEN_Calcul_XReal(pc) * yfactor
                        .Knots_Value(1, j) = 0.0#
                    Next
                End If

            End If
        End With

        ' Puts back the graph number that the caller left in indice.
        indice = indice_gr

    End Sub
    ''' <summary>
    ''' Plots the optimisation history on graph 5: one edit point per step, with the step number on
    ''' x and GEN_Optim_Function.Ecart on y.
    ''' </summary>
    Public Sub TPF_Calcul_GraphData_Optim()
        Dim j As Integer

        ' indice is set before GEN_Efface_GraphData runs and stays 5 on exit.
        indice = 5

        GEN_Efface_GraphData()

        ' When neither the reference nor the non-reference edit points are shown,
        ' EditPoints_Renamed is switched on.
        If ((VAR_DisplayGraph_XY(5).Editpoints_Ref = False) And (VAR_DisplayGraph_XY(5).Editpoints_NonRef = False)) Then
            VAR_DisplayGraph_XY(5).EditPoints_Renamed = True
        End If


        ' With no steps recorded, the graph keeps whatever GEN_Efface_GraphData left.
        Dim n_points As Integer = GEN_Optim_Function.NbSteps
        If (n_points = 0) Then
            'nothing to do
        Else
            With VAR_GraphData(indice)
                .EditPoints_NbPoints = n_points
                ReDim .EditPoints_Value(3, n_points)
                For j = 1 To n_points
                    .EditPoints_Value(1, j) = j
                    .EditPoints_Value(2, j) = GEN_Optim_Function.Ecart(j)
                    .EditPoints_Value(3, j) = 1
                Next
            End With
        End If

    End Sub


End Module
