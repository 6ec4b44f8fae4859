' Builds the plotted point sets for two groups of derived graphs from a fitted mercury
' capillary-pressure curve. The first routine converts mercury pressure into reservoir capillary
' pressure, height or the PUR_Fw value, plotted against wetting saturation. The second turns the
' same curve into distributions against the radius CoefIFT / pressure. Both read the target graph
' from the form-level Indice, switch Indice to the source pressure graph (14, 15 or 16) while
' sampling so helper calls run with it selected, and set it back before leaving. Samples are
' spaced evenly along an axis, dropped when GEN_Calcul_XAdim leaves 0 to 1 or a helper reports
' failure, and stored after dividing by a graph's unit factor and subtracting its shift.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Friend Class frmPUR_Home
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Fills VAR_GraphData for the graph number held in Indice (17 to 22 and 31 to 33) from the
    ''' pressure curve chosen by Leverett_Display_CurveType. Failed checks and runtime errors end at
    ''' MsgError, which hides that graph rather than leaving stale points.
    ''' </summary>
    Public Sub PUR_Calcul_GraphData_XY_Pc_h()
        Dim Compteur As Integer
        Dim Compteur2 As Short
        Dim K As Integer

        On Error GoTo MsgError

        Dim GraphChoice As Integer

        ' Messages are stored from index 1 upward and index 0 stays unused, so Compteur2, which
        ' starts at 0, is both the count and the last index.
        Dim WrongPar() As String ' tableau des erreurs de parametres

        If Indice = 0 Then Exit Sub
        ' Saved because Indice is reassigned later to point helper routines at the source pressure
        ' graph.
        GraphChoice = Indice

        Dim TestRes As Double
        Dim TestCo As Boolean

        With Purcell

            'verification des parametres utilises
            If .CoefIFT < 1.0E-10 Then
                Compteur2 = Compteur2 + 1
                ReDim Preserve WrongPar(0 To Compteur2)
                WrongPar(Compteur2) = "IFT or theta are not defined for mercury"
            End If


            If .Leverett_IFT_Pc_SI < 1.0E-10 Then
                Compteur2 = Compteur2 + 1
                ReDim Preserve WrongPar(0 To Compteur2)
                WrongPar(Compteur2) = "IFT for capillary pressure is not defined "
            End If

            ' A zero cosine would make every converted pressure below zero, since this cosine is a
            ' factor of Permeability_ratio.
            If System.Math.Abs(System.Math.Cos(.Leverett_Theta_Pc_SI)) < 1.0E-10 Then
                Compteur2 = Compteur2 + 1
                ReDim Preserve WrongPar(0 To Compteur2)
                WrongPar(Compteur2) = "cos(theta) for capillary pressure cannot be =0 "
            End If

            ' test of reservoir permeability and porosity

            TestRes = 1
            TestCo = True

            ' Permeabilities get a far smaller floor than porosities because their SI values are
            ' many orders of magnitude smaller than porosity fractions.
            If .Leverett_Perm_Pc_Hg_SI < 0.000000000000000000000000000001 Then TestCo = False
            If .Leverett_Perm_Pc_Res_SI < 0.000000000000000000000000000001 Then TestCo = False
            If .Leverett_Porosity_Pc_Hg_SI < 0.0000000001 Then TestCo = False
            If .Leverett_Porosity_Pc_Res_SI < 0.0000000001 Then TestCo = False

            If TestCo = False Then
                Compteur2 = Compteur2 + 1
                ReDim Preserve WrongPar(0 To Compteur2)
                WrongPar(Compteur2) = "reservoir K or phi are zero "
            Else
                ' TestRes = sqrt(K_Hg × phi_Res / (K_Res × phi_Hg)); e.g. K_Hg = 4 × K_Res with
                ' equal porosities gives 2. It stays 1 when the check fails, but the routine then
                ' leaves anyway.
                TestRes = .Leverett_Perm_Pc_Hg_SI * .Leverett_Porosity_Pc_Res_SI
                TestRes = TestRes / (.Leverett_Perm_Pc_Res_SI * .Leverett_Porosity_Pc_Hg_SI)
                TestRes = System.Math.Sqrt(TestRes)
            End If

            ' All messages are joined into WrongPar(1), one per line, so a single message box
            ' lists every problem before the graph is hidden.
            If Compteur2 > 0 Then
                For K = 2 To Compteur2
                    WrongPar(1) = WrongPar(1) & Chr(13) & Chr(10) & WrongPar(K)
                Next K
                MsgBox(WrongPar(1))

                GoTo MsgError
            End If

        End With

        Dim DensityDifference_SI As Double

        ' Only the graphs that turn pressure into height need a density contrast; other graph
        ' numbers skip this check and leave DensityDifference_SI at 0.
        Select Case Indice

            Case 19 To 22, 31 To 33
                'Ref and Non-Ref fluid densities used to compute gravity force

                DensityDifference_SI = RefFluid.Density_SI - NonRefFluid.Density_SI
                If System.Math.Abs(DensityDifference_SI) < 0.0000000001 Then
                    GoTo MsgError
                End If

        End Select

        ' A curve type other than the three listed leaves MainGraph at 0.
        Dim PclChoice As String = Purcell.Leverett_Display_CurveType

        Dim MainGraph As Integer

        If PclChoice = "intrusion" Then
            MainGraph = 14
        ElseIf PclChoice = "extrusion" Then
            MainGraph = 15
        ElseIf PclChoice = "2nd intrusion" Then
            MainGraph = 16
        End If

        ' Without points on the source pressure graph there is no curve to sample, so the target
        ' graph is hidden.
        If VAR_EditPoints(MainGraph).NbPoints = 0 Then
            GoTo MsgError
        End If

        Dim LowerY, LargerY, LowerX, LargerX, X_Graph, Y_Graph, SbWetting, PcHgPa, Permeability_ratio As Double
        Dim h As Double
        Dim LogPcHg, Sb, LambdaW As Double


        ' The source graph's X range is held as log10 of pressure, so LowerY = 4 and LargerY = 6
        ' span 10^4 to 10^6.
        LowerY = VAR_InfoProperties(MainGraph).LowerX_Values_SI 'vi.

        LargerY = VAR_InfoProperties(MainGraph).LargerX_Values_SI 'va

        LowerX = Math.Pow(10.0#, LowerY)

        LargerX = Math.Pow(10.0#, LargerY)


        ' This check exits directly instead of going through MsgError, so the target graph's
        ' Visible flag is left unchanged here.
        If LargerY - LowerY < 0.000000000000000000000000000001 Then 'va<=vi
            MsgBox("error in end points calculation")
            Exit Sub
        End If

        With VAR_GraphData(GraphChoice)
            ' Indice must name the target graph while GEN_Efface_GraphData runs; it is switched to
            ' MainGraph only for the sampling loop.
            Indice = GraphChoice
            GEN_Efface_GraphData()

            'lecture du nb de points fixe pour le calcul analytique
            Compteur = VAR_DisplayGraph_XY(Indice).Analytical_NbPoints
            ' A stored count of 0 means none was set, so 99 samples are used.
            If Compteur = 0 Then
                Compteur = 99
            End If

            ' Arrays restart with one slot and a count of 0 and grow by ReDim Preserve as points
            ' are accepted, so dropped samples leave no gaps.
            ReDim .Analytical_Value(3, 1)
            .Analytical_NbPoints = 0

            ' Only graph 33 also fills its EditPoints and Optimized arrays, so only it resets
            ' them.
            If GraphChoice = 33 Then
                ReDim .EditPoints_Value(3, 1)
                .EditPoints_NbPoints = 0

                ReDim .Optimized_Value(3, 1)
                .Optimized_NbPoints = 0
            End If

            ' From here until the end Indice names the source pressure graph, so GEN_Calcul_XAdim
            ' and Calcul_Analytical run with it selected.
            Indice = MainGraph


            ' calcul de saturations

            For K = 1 To Compteur

                ' Evenly spaced in log pressure: with LowerY = 4, LargerY = 6 and 99 samples the
                ' step is 2/98, so K = 1 gives 4 and K = 99 gives 6.
                LogPcHg = LowerY + (LargerY - LowerY) * (K - 1) / (Compteur - 1)
                PcHgPa = Math.Pow(10.0#, LogPcHg)
                Sb = GEN_Calcul_XAdim(LogPcHg)
                ' Samples outside 0 to 1 are dropped before anything is counted.
                If Sb < 0.0# Or Sb > 1.0# Then GoTo NextStep
                ' TestCo is reused as the helper's success flag; its parameter-check meaning is no
                ' longer needed at this point.
                Calcul_Analytical(Sb, LambdaW, TestCo)
                If Not TestCo Then GoTo NextStep
                ' The count grows before the coordinates are known, so the new point's index is
                ' .Analytical_NbPoints and any case that fails later must undo this.
                .Analytical_NbPoints = .Analytical_NbPoints + 1
                ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                ' E.g. LambdaW = 0.5 and Leverett_Sat_Pc_SI = 0.2 give 1 - 0.5 × 0.8 = 0.6;
                ' LambdaW = 0 maps to 1 and LambdaW = 1 maps to Leverett_Sat_Pc_SI.
                SbWetting = 1.0# - LambdaW * (1.0# - Purcell.Leverett_Sat_Pc_SI) ' lambdaW <=> Sb normalised conversion
                ' Mercury pressure is scaled by the capillary-pressure IFT × cos(theta) over the
                ' Purcell IFT × cos(theta), then by TestRes. The leading minus makes the result
                ' positive when the two cosines have opposite signs. Permeability_ratio ends up
                ' holding this converted pressure, which the cases below plot or turn into height.
                Permeability_ratio = -PcHgPa * Purcell.Leverett_IFT_Pc_SI * System.Math.Cos(Purcell.Leverett_Theta_Pc_SI)
                Permeability_ratio = Permeability_ratio / (Purcell.IFT_SI * System.Math.Cos(Purcell.Theta_SI))
                Permeability_ratio = TestRes * Permeability_ratio

                Select Case GraphChoice

                    Case 17
                        X_Graph = SbWetting
                        Y_Graph = Permeability_ratio

                    Case 18
                        X_Graph = 1.0# - SbWetting
                        Y_Graph = Permeability_ratio

                    Case 19
                        ' Height is pressure over g × density contrast with g = 9.81: a pressure
                        ' of 9810 Pa and a contrast of 200 give 5.
                        h = Permeability_ratio / (9.81 * DensityDifference_SI)

                        X_Graph = SbWetting
                        Y_Graph = h

                    Case 20
                        h = Permeability_ratio / (9.81 * DensityDifference_SI)
                        X_Graph = 1.0# - SbWetting
                        Y_Graph = h

                    ' Graphs 21 and 22 swap the axes of 19 and 20 so that height runs along X.
                    Case 21
                        h = Permeability_ratio / (9.81 * DensityDifference_SI)
                        X_Graph = h
                        Y_Graph = SbWetting

                    Case 22
                        h = Permeability_ratio / (9.81 * DensityDifference_SI)
                        X_Graph = h
                        Y_Graph = 1.0# - SbWetting

                    Case 31, 32

                        ' PUR_Fw writes its result into Y_Graph from SbWetting and reports failure
                        ' through TestCo.
                        PUR_Fw(Y_Graph, SbWetting, TestCo)
                        If Not TestCo Then
                            ' Failure undoes the earlier count increment; at zero the array keeps
                            ' its single slot instead of being ReDimmed to bound 0.
                            .Analytical_NbPoints = .Analytical_NbPoints - 1
                            If .Analytical_NbPoints > 0 Then
                                ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                            End If
                            GoTo NextStep
                        Else

                            If GraphChoice = 31 Then
                                h = Permeability_ratio / (9.81 * DensityDifference_SI)
                                X_Graph = h
                            Else

                                ' Graph 32 moves the PUR_Fw result to X and puts height on Y,
                                ' whereas graph 31 keeps it on Y with height on X.
                                X_Graph = Y_Graph
                                h = Permeability_ratio / (9.81 * DensityDifference_SI)
                                Y_Graph = h

                            End If

                        End If

                    ' Graph 33 fills four arrays per sample, each in another graph's units, and
                    ' then skips the shared conversion at the bottom of the loop.
                    Case 33
                        ' Determination Function leverett 
                        PUR_Fw(Y_Graph, SbWetting, TestCo)
                        If Not TestCo Then
                            .Analytical_NbPoints = .Analytical_NbPoints - 1
                            If .Analytical_NbPoints > 0 Then
                                ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                            End If
                            GoTo NextStep
                        Else
                            ' EditPoints and Optimized are kept the same length as Analytical so
                            ' that all three share an index.
                            .EditPoints_NbPoints = .Analytical_NbPoints
                            ReDim Preserve .EditPoints_Value(3, .Analytical_NbPoints)
                            .Optimized_NbPoints = .Analytical_NbPoints
                            ReDim Preserve .Optimized_Value(3, .Analytical_NbPoints)

                            If DensityDifference_SI <> 0.0# Then
                                ' Optimized holds the height against PUR_Fw pair, using graph 21's
                                ' X units and graph 31's Y units.
                                .Optimized_Value(1, .Optimized_NbPoints) = Permeability_ratio / (9.81 * DensityDifference_SI) / VAR_InfoGraph_XY(21).UnitXFactor - VAR_InfoGraph_XY(21).UnitXshift
                            End If
                            .Optimized_Value(2, .Optimized_NbPoints) = Y_Graph / VAR_InfoGraph_XY(31).UnitYFactor - VAR_InfoGraph_XY(31).UnitYshift
                            .Optimized_Value(3, .Optimized_NbPoints) = 1.0#

                            ' EditPoints holds saturation against converted pressure in graph 17's
                            ' units.
                            .EditPoints_Value(1, .EditPoints_NbPoints) = SbWetting / VAR_InfoGraph_XY(17).UnitXFactor - VAR_InfoGraph_XY(17).UnitXshift
                            .EditPoints_Value(2, .EditPoints_NbPoints) = Permeability_ratio / VAR_InfoGraph_XY(17).UnitYFactor - VAR_InfoGraph_XY(17).UnitYshift
                            .EditPoints_Value(3, .EditPoints_NbPoints) = 1.0#

                            ' Analytical gets log10 of each value in graph 17's units, because
                            ' log10(v / factor) = log10 v - log10 factor. Values of 0 or less have
                            ' no logarithm and are stored as 0.
                            If SbWetting > 0.0# Then
                                X_Graph = Math.Log(VAR_InfoGraph_XY(17).UnitXFactor) / Math.Log(10.0#)
                                X_Graph = Math.Log(SbWetting) / Math.Log(10.0#) - X_Graph
                            Else
                                X_Graph = 0.0#
                            End If

                            If Permeability_ratio > 0.0# Then
                                Y_Graph = Math.Log(VAR_InfoGraph_XY(17).UnitYFactor) / Math.Log(10.0#)
                                Y_Graph = Math.Log(Permeability_ratio) / Math.Log(10.0#) - Y_Graph
                            Else
                                Y_Graph = 0.0#
                            End If

                            .Analytical_Value(1, .Analytical_NbPoints) = X_Graph
                            .Analytical_Value(2, .Analytical_NbPoints) = Y_Graph
                            .Analytical_Value(3, .Analytical_NbPoints) = 1.0#

                            GoTo NextStep
                        End If

                End Select

                ' Shared conversion from SI to display units: divide by the unit factor, then
                ' subtract the shift.
                .Analytical_Value(1, .Analytical_NbPoints) = X_Graph / VAR_InfoGraph_XY(GraphChoice).UnitXFactor - VAR_InfoGraph_XY(GraphChoice).UnitXshift
                .Analytical_Value(2, .Analytical_NbPoints) = Y_Graph / VAR_InfoGraph_XY(GraphChoice).UnitYFactor - VAR_InfoGraph_XY(GraphChoice).UnitYshift
                .Analytical_Value(3, .Analytical_NbPoints) = 1.0#

NextStep:
            Next K
        End With ' VAR_GraphData(i)

        Indice = GraphChoice
        ' Normal completion leaves here, so the hiding code below runs only after a failed check
        ' or a runtime error.
        Exit Sub 'avant erreur de debordement

' Reached by GoTo from failed checks and by On Error from any runtime error. Indice is restored
' first because it may still name the source graph.
MsgError:
        Indice = GraphChoice
        VAR_DisplayGraph_XY(Indice).Visible = False

    End Sub

    ''' <summary>
    ''' Builds the radius-distribution graphs. The family of the graph in Indice picks the source
    ''' pressure graph Psd2 and the three derived graphs in Psd3. Unlike the routine above, the
    ''' failure path only restores Indice and does not hide the graph.
    ''' </summary>
    Public Sub PUR_Calcul_Graphdata_XY_PSD()
        Dim Psd2 As Short
        Dim Psd3(2) As Short

        If Indice = 0 Then Exit Sub

        On Error GoTo MsgError

        Dim Kr_num As Boolean = True

        Dim i As Integer = Indice

        Dim j As Integer

        Dim Rayon1 As Double
        Dim Rayon2 As Double

        Dim Rayon As Double
        Dim RayonEntree As Double


        Dim Permeabilite As Double
        Dim PermeabiliteIntrusion As Double

        ' Graph 33 belongs to no family, so Indice is mapped for a moment to the pressure graph of
        ' the chosen curve type, only to pick Psd2 and Psd3; it is set back to i right after.
        If Indice = 33 Then

            Dim BiPresChoice As String = Purcell.Leverett_Display_CurveType

            If BiPresChoice = "intrusion" Then
                Indice = 14
            ElseIf BiPresChoice = "extrusion" Then
                Indice = 15
            ElseIf BiPresChoice = "2nd intrusion" Then
                Indice = 16

            End If
        End If

        ' Families: 14 with 8, 9, 10; 15 with 4, 5, 6; 16 with 7, 12, 13. Any other Indice leaves
        ' Psd2 and every Psd3 entry at 0.
        Select Case Indice

            Case 8, 9, 10, 14
                Psd2 = 14
                For j = 0 To 2
                    Psd3(j) = 8 + j
                Next

            Case 4, 5, 6, 15
                Psd2 = 15
                For j = 0 To 2
                    Psd3(j) = 4 + j
                Next

            Case 7, 12, 13, 16
                Psd2 = 16
                Psd3(0) = 7
                For j = 1 To 2
                    Psd3(j) = 11 + j
                Next

        End Select

        Indice = i

        ' verification que psd 1 a au moins un point
        If VAR_EditPoints(Psd2).NbPoints = 0 Then
            GoTo MsgError
        End If

        Dim LogR, LogR_Graph, Permeability_Ratio As Double
        Dim LowerY, LargerY, LowerX, LargerX, X_Graph, Y_Graph As Double
        Dim TestCo As Boolean


        LowerY = VAR_InfoProperties(Psd2).LowerX_Values_SI 'vi4
        LargerY = VAR_InfoProperties(Psd2).LargerX_Values_SI 'va4
        LowerX = Math.Pow(10.0#, LowerY)

        LargerX = Math.Pow(10.0#, LargerY)
        ' Radius is CoefIFT over pressure, so the lowest pressure gives the largest radius,
        ' Rayon2. E.g. CoefIFT = 1 with pressures 10^4 and 10^6 gives Rayon2 = 10^-4 and Rayon1 =
        ' 10^-6.
        Rayon2 = Purcell.CoefIFT / LowerX
        Rayon1 = Purcell.CoefIFT / LargerX
        Dim LogR2 As Double = Math.Log(Rayon2) / Math.Log(10.0#)
        Dim LogR1 As Double = Math.Log(Rayon1) / Math.Log(10.0#)
        ' The radius limits are written to Purcell before the end-point check below, so they
        ' change even when that check fails.
        Purcell.Reticule_rMax = Rayon2
        Purcell.Reticule_rMin = Rayon1

        If LargerY - LowerY < 0.000000000000000000000000000001 Then 'va<=vi
            MsgBox("error in end points calculation")
            GoTo MsgError
        End If

        Dim teta, SW, Swa As Double


        ' teta is the width of the pressure range in decades (4 to 6 gives 2) and scales the slope
        ' returned by Calcul_Analytical_Deriv.
        teta = VAR_InfoProperties(Psd2).LargerX_Values_SI - VAR_InfoProperties(Psd2).LowerX_Values_SI

        With VAR_GraphData(i)
            GEN_Efface_GraphData()


            ' Measured points are copied only when the target is the pressure graph itself, and
            ' only those whose X lies inside the sampled range; the others are skipped without
            ' counting.
            Dim nbpoints As Integer = VAR_EditPoints(i).NbPoints

            If nbpoints <> 0 Then

                .EditPoints_NbPoints = 0

                If i = Psd2 Then

                    ReDim .EditPoints_Value(3, 1)
                    For j = 1 To nbpoints

                        X_Graph = VAR_EditPoints(i).Values_SI(1, j)
                        Y_Graph = VAR_EditPoints(i).Values_SI(2, j)

                        If X_Graph < LowerY Or X_Graph > LargerY Then
                            GoTo NextPointEntree
                        End If

                        Kr_num = False


                        .EditPoints_NbPoints = .EditPoints_NbPoints + 1

                        ReDim Preserve .EditPoints_Value(3, .EditPoints_NbPoints)

                        ' Copied from the SI values and converted with the target graph's units.
                        .EditPoints_Value(1, .EditPoints_NbPoints) = VAR_EditPoints(i).Values_SI(1, j) / VAR_InfoGraph_XY(i).UnitXFactor - VAR_InfoGraph_XY(i).UnitXshift
                        .EditPoints_Value(2, .EditPoints_NbPoints) = VAR_EditPoints(i).Values_SI(2, j) / VAR_InfoGraph_XY(i).UnitYFactor - VAR_InfoGraph_XY(i).UnitYshift

                        .EditPoints_Value(3, .EditPoints_NbPoints) = 1.0#
NextPointEntree:
                    Next j

                End If

            End If

            'lecture du nb de points fixe pour la courbe
            nbpoints = VAR_DisplayGraph_XY(i).Analytical_NbPoints
            If nbpoints = 0 Then
                nbpoints = 99
            End If

            ReDim .Analytical_Value(3, 1)
            .Analytical_NbPoints = 0

            ' Graph 33's X axis takes the units Psd2 uses on Y, where Psd2 plots SW. Its Y axis
            ' gets pressure units from Factor_Unit and Shift_Unit for Psd2's X unit.
            If i = 33 Then
                ReDim .DataPoints_Value(3, 1)
                .DataPoints_NbPoints = 0

                ReDim .EditPoints_Value(3, 1)
                .EditPoints_NbPoints = 0

                ReDim .Optimized_Value(3, 1)
                .Optimized_NbPoints = 0

                With VAR_InfoGraph_XY(i)
                    .UnitXFactor = VAR_InfoGraph_XY(Psd2).UnitYFactor
                    .UnitXshift = VAR_InfoGraph_XY(Psd2).UnitYshift
                    .UnitYFactor = Factor_Unit("pressure", VAR_InfoGraph_XY(Psd2).UnitX)
                    .UnitYshift = Shift_Unit("pressure", VAR_InfoGraph_XY(Psd2).UnitX, 0)
                End With

                With Purcell
                    ' Multiplying the four factors sends any zero to the else branch, so the ratio
                    ' becomes 0 instead of dividing by zero; otherwise it is sqrt(K / phi) over
                    ' IFT × cos(theta).
                    If .IFT_SI * Math.Cos(.Theta_SI) * .Leverett_Perm_Pc_Hg_SI * .Leverett_Porosity_Pc_Hg_SI <> 0.0# Then
                        Permeability_Ratio = Math.Sqrt(.Leverett_Perm_Pc_Hg_SI / .Leverett_Porosity_Pc_Hg_SI)
                        Permeability_Ratio = Permeability_Ratio / (.IFT_SI * Math.Cos(.Theta_SI))
                    Else
                        Permeability_Ratio = 0.0#
                    End If
                End With
            End If

            For j = 1 To nbpoints

                Select Case i

                    Case Psd2, 33

                        ' Samples are evenly spaced in log pressure here. Rayon holds the pressure
                        ' 10^LogR_Graph, and RayonEntree = CoefIFT / Rayon holds the matching
                        ' radius.
                        LogR_Graph = LowerY + (LargerY - LowerY) * (j - 1) / (nbpoints - 1)
                        Rayon = Math.Pow(10.0#, LogR_Graph)
                        RayonEntree = Purcell.CoefIFT / Rayon
                        LogR = Math.Log(RayonEntree) / Math.Log(10.0#)

                    Case Psd3(0), Psd3(1), Psd3(2)

                        ' The derived graphs sample radius instead, spaced linearly from Rayon1 to
                        ' Rayon2 (1, 2, 3 for Rayon1 = 1, Rayon2 = 3 and three samples) or evenly
                        ' in log radius. Rayon and LogR_Graph are then recovered through CoefIFT.
                        If Not VAR_DisplayGraph_XY(i).Analytical_LogScale Then
                            RayonEntree = Rayon1 + (j - 1) * (Rayon2 - Rayon1) / (nbpoints - 1)
                            Rayon = Purcell.CoefIFT / RayonEntree
                            LogR_Graph = Math.Log(Rayon) / Math.Log(10.0#)
                            LogR = Math.Log(RayonEntree) / Math.Log(10.0#)
                        Else
                            LogR = LogR1 + (j - 1) * (LogR2 - LogR1) / (nbpoints - 1)
                            RayonEntree = Math.Pow(10.0#, LogR)
                            Rayon = Purcell.CoefIFT / RayonEntree
                            LogR_Graph = Math.Log(Rayon) / Math.Log(10.0#)

                        End If

                End Select

                ' Indice stays Psd2 for the rest of the loop so the helper calls evaluate the
                ' pressure curve; it is restored after the loop.
                Indice = Psd2
                Swa = GEN_Calcul_XAdim(LogR_Graph)
                If Swa < 0.0# Or Swa > 1.0# Then GoTo NextStep
                ' A sample is kept only if the value is within 0 to 1 and both the value call and
                ' the derivative call succeed.
                Calcul_Analytical(Swa, SW, TestCo)
                If Not TestCo Then GoTo NextStep

                'f(r)
                Calcul_Analytical_Deriv(1, Swa, PermeabiliteIntrusion, TestCo)
                If Not TestCo Then GoTo NextStep

                ' The division after this line turns a slope taken along the log axis scaled by
                ' teta into one per unit of Rayon, since d(log10 Rayon)/dRayon = 1 / (Rayon × ln
                ' 10).
                Kr_num = False

                'conversion de la fonction f(r) en knum(r)
                Permeabilite = PermeabiliteIntrusion / (teta * Rayon * Math.Log(10.0#))


                ' Counting happens only after every check has passed, so unlike the routine above
                ' nothing needs undoing.
                .Analytical_NbPoints = .Analytical_NbPoints + 1

                ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)


                'coordonnees du point normalise
                Select Case i
                    Case Psd2
                        X_Graph = LogR_Graph
                        Y_Graph = SW

                    ' All three derived graphs plot against radius: Psd3(0) plots Permeabilite,
                    ' Psd3(1) plots the slope per decade, and Psd3(2) plots Permeabilite × Rayon /
                    ' RayonEntree.
                    Case Psd3(0)
                        X_Graph = RayonEntree
                        Y_Graph = Permeabilite

                    Case Psd3(1)
                        X_Graph = RayonEntree
                        Y_Graph = PermeabiliteIntrusion / teta

                    Case Psd3(2)
                        X_Graph = RayonEntree
                        Y_Graph = Permeabilite * Rayon / RayonEntree

                    ' Graph 33 fills four arrays per sample, each in its own units, and skips the
                    ' shared conversion below.
                    Case 33

                        .DataPoints_NbPoints = .Analytical_NbPoints

                        ReDim Preserve .DataPoints_Value(3, .Analytical_NbPoints)

                        .EditPoints_NbPoints = .Analytical_NbPoints

                        ReDim Preserve .EditPoints_Value(3, .Analytical_NbPoints)
                        .Optimized_NbPoints = .Analytical_NbPoints
                        ReDim Preserve .Optimized_Value(3, .Analytical_NbPoints)

                        ' DataPoints pairs SW with the pressure Rayon, in graph 33's units as set
                        ' above.
                        .DataPoints_Value(1, .DataPoints_NbPoints) = SW / VAR_InfoGraph_XY(i).UnitXFactor - VAR_InfoGraph_XY(i).UnitXshift
                        .DataPoints_Value(2, .DataPoints_NbPoints) = Rayon / VAR_InfoGraph_XY(i).UnitYFactor - VAR_InfoGraph_XY(i).UnitYshift
                        .DataPoints_Value(3, .DataPoints_NbPoints) = 1.0#


                        ' EditPoints holds log10 of SW in Psd2's Y units against log pressure in
                        ' Psd2's X units; an SW of 0 or less is stored as 0.
                        If SW > 0.0# Then
                            X_Graph = Math.Log(VAR_InfoGraph_XY(Psd2).UnitYFactor) / Math.Log(10.0#)
                            X_Graph = Math.Log(SW) / Math.Log(10.0#) - X_Graph
                        Else
                            X_Graph = 0.0#
                        End If


                        .EditPoints_Value(1, .EditPoints_NbPoints) = X_Graph
                        .EditPoints_Value(2, .EditPoints_NbPoints) = LogR_Graph / VAR_InfoGraph_XY(Psd2).UnitXFactor - VAR_InfoGraph_XY(Psd2).UnitXshift

                        .EditPoints_Value(3, .EditPoints_NbPoints) = 1.0#
                        ' Analytical holds the values that graph Psd3(1) plots, in that graph's
                        ' units.
                        .Analytical_Value(1, .Analytical_NbPoints) = RayonEntree / VAR_InfoGraph_XY(Psd3(1)).UnitXFactor - VAR_InfoGraph_XY(Psd3(1)).UnitXshift
                        .Analytical_Value(2, .Analytical_NbPoints) = PermeabiliteIntrusion / teta / VAR_InfoGraph_XY(Psd3(1)).UnitYFactor - VAR_InfoGraph_XY(Psd3(1)).UnitYshift
                        .Analytical_Value(3, .Analytical_NbPoints) = 1.0#

                        ' Optimized uses the same conversion from normalised to wetting saturation
                        ' as the routine above, and plots -Rayon × Permeability_Ratio, both in
                        ' graph 29's units.
                        .Optimized_Value(1, .Optimized_NbPoints) = (1.0# - SW * (1 - Purcell.Leverett_Sat_Pc_SI)) / VAR_InfoGraph_XY(29).UnitXFactor - VAR_InfoGraph_XY(29).UnitXshift
                        .Optimized_Value(2, .Optimized_NbPoints) = -Rayon * Permeability_Ratio / VAR_InfoGraph_XY(29).UnitYFactor - VAR_InfoGraph_XY(29).UnitYshift
                        .Optimized_Value(3, .Optimized_NbPoints) = 1.0#


                        GoTo NextStep

                End Select

                .Analytical_Value(1, .Analytical_NbPoints) = X_Graph / VAR_InfoGraph_XY(i).UnitXFactor - VAR_InfoGraph_XY(i).UnitXshift
                .Analytical_Value(2, .Analytical_NbPoints) = Y_Graph / VAR_InfoGraph_XY(i).UnitYFactor - VAR_InfoGraph_XY(i).UnitYshift
                .Analytical_Value(3, .Analytical_NbPoints) = 1.0#
NextStep:
            Next j

        End With ' VAR_GraphData(i)

        Indice = i
        ' On normal completion Indice has already been reset to i, so the exit below needs no
        ' further cleanup.
        Exit Sub 'avant erreur debordement

' Reached from failed checks and from any runtime error. Indice may still be Psd2 here, so it is
' restored.
MsgError:
        Indice = i

    End Sub

End Class
