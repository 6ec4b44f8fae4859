' Builds the plot data that the X-Y graph windows draw for saturation curves, and closes such a
' window on request. The shared Indice names the target window. Each compute routine saves Indice
' in frmIndex, changes Indice while it calls the GEN_Fonctions helpers, and restores it at the
' end. Data comes from VAR_InfoGraph_XY (unit factors), VAR_EditPoints and VAR_InfoProperties
' (points and X ranges), and VAR_DisplayGraph_XY (axis mode and sample count). The results go into
' VAR_GraphData_Ref and VAR_GraphData_NonRef at the window's index. Arrays are 1-based throughout,
' and index 0 is left unused.
Option Compare Text


Partial Module TPF_Gestion_Graphs

    ''' <summary>
    ''' Closes the first open frmGEN_Graph_XY form whose frmIndex equals GEN_Definitions.Indice.
    ''' Forms of that name with another index stay open, and nothing happens when none matches.
    ''' </summary>
    Public Sub TPF_Efface_Graph_XY()

        Dim id, ic, iv As Integer
        Dim form As String = ""
        Dim efface As Boolean = False

        ' -- definition visible or not visible

        iv = Application.OpenForms.Count - 1
        ' OpenForms shrinks as soon as a form closes, so the loop leaves right after Close instead
        ' of going on with indices that have shifted.
        For id = 0 To iv
            form = Application.OpenForms.Item(id).Name
            ' Under Option Compare Text this name test ignores case.
            If form = "frmGEN_Graph_XY" Then
                Dim v = CType(Application.OpenForms.Item(id), frmGEN_Graph_XY)
                If v.frmIndex = GEN_Definitions.Indice Then
                    Application.OpenForms.Item(id).Close()
                    efface = True
                    v = Nothing
                    Exit For
                End If
                v = Nothing
                If efface Then
                    Exit Sub
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills Ref and NonRef data for window Indice in three steps. It copies the edited points of
    ''' sets 2 and 3, samples analytical curves over the joint X range of both sets, then samples
    ''' simulation curves over SatMin..SatMax. X is mapped per window: Sl keeps the sign, SlC
    ''' mirrors it, and Pc_Sl_SI shifts it.
    ''' </summary>
    Public Sub TPF_Calcul_GraphData_Kr()
        ' -- capillary pressure and relative permeability curves --
        Dim l, j, nbPoints, nbpoints_Analytical As Integer
        Dim Pc, Sl, SLToShow, dfactorX, dfactorY, dOffSetX As Double
        Dim valuemin, valuemax, value, minS, maxS, ValueToCheck As Double
        Dim lowervaluex, largervaluex, minGraphx, maxGraphx, deltax As Double
        Dim lowervaluey, largervaluey, minGraphy, maxGraphy, deltay As Double
        Dim deltaValue, factor As Double
        Dim Analytical_Kr_Rock As Double
        Dim Analytical_Kr_Fluid As Double
        Dim KrToUse As Double
        Dim calculOK As Boolean
        Dim mytext As String = ""
        Dim nbPointsKr As Integer
        Dim indexP As Integer
        Dim nbPointsSim As Integer
        Dim frmIndex As Integer


        ' Indice is overwritten below before the helper calls. frmIndex keeps the window index so
        ' every read and write stays on this window, and ENDIT restores Indice from it.
        frmIndex = Indice
        ' SLToShow first holds the immobile saturation used for offsets. It is reused later for
        ' the normalized sample position, after dOffSetX has already been fixed.
        SLToShow = TPF_Defaut.TPF_flow.SatImmobile_SI

        mytext = "error in unit factor, will continue with 1 check the definition of units"

        With VAR_InfoGraph_XY(frmIndex)
            ' -- changement des valeurs par PC
            If .UnitXFactor > 1.0E-30 Then
                ' A comparison yields True = -1, so -(a = b) is 1 or 0. The sign is therefore +1
                ' for the Sl window, -1 for SlC and 0 for any other window. Example: SlC with
                ' UnitXFactor 1 gives dfactorX = -1.
                dfactorX = (-(frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.Sl) - -(frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.SlC)) * 1.0# / .UnitXFactor
            Else
                MsgBox(mytext)
                ' Same sign rule as above, with an implied unit factor of 1 after the warning.
                dfactorX = -(frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.Sl) - -(frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.SlC)
            End If

            ' Only SlC gets an offset. With SatImmobile 0.2 and dfactorX -1 it is |1 * 0.8 * -1| =
            ' 0.8, so a saturation of 0.3 plots at -0.3 + 0.8 = 0.5, that is 1 - Sl - SatImmobile.
            dOffSetX = Math.Abs(-(frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.SlC) * (1.0# - SLToShow) * dfactorX)

            ' Kr values on the Y axis are plotted without scaling.
            dfactorY = 1.0#
            ' The Pc_Sl_SI window replaces both sign and offset, giving X = (Sl + SatImmobile) /
            ' UnitXFactor. An unusable UnitXFactor falls back to 1.
            If frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.Pc_Sl_SI Then
                dfactorX = If(.UnitXFactor > 1.0E-30, 1.0# / .UnitXFactor, 1.0#)
                dOffSetX = SLToShow * dfactorX
            End If

        End With


        With VAR_GraphData_Ref(frmIndex)

            ' Edited points of set 2 go to Ref. When the set is empty, the Ref edit arrays keep
            ' whatever they held before.
            nbPoints = VAR_EditPoints(2).NbPoints
            If nbPoints > 0 Then
                .EditPoints_NbPoints = nbPoints
                ' Row 1 takes the mapped X, and rows 2 and 3 are copied unchanged, so edited
                ' points share the axis mapping of the curves below.
                ReDim .EditPoints_Value(3, nbPoints)
                For l = 1 To nbPoints
                    .EditPoints_Value(1, l) = (dfactorX * VAR_EditPoints(2).Values_SI(1, l)) + (dOffSetX)
                    .EditPoints_Value(2, l) = VAR_EditPoints(2).Values_SI(2, l)
                    .EditPoints_Value(3, l) = VAR_EditPoints(2).Values_SI(3, l)
                Next
            End If
        End With


        With VAR_GraphData_NonRef(frmIndex)

            ' The same copy runs for set 3 into NonRef, with its own point count.
            nbPointsKr = VAR_EditPoints(3).NbPoints
            If nbPointsKr > 0 Then
                .EditPoints_NbPoints = nbPointsKr
                ReDim .EditPoints_Value(3, nbPointsKr)
                For l = 1 To nbPointsKr
                    .EditPoints_Value(1, l) = (dfactorX * VAR_EditPoints(3).Values_SI(1, l)) + (dOffSetX)
                    .EditPoints_Value(2, l) = VAR_EditPoints(3).Values_SI(2, l)
                    .EditPoints_Value(3, l) = VAR_EditPoints(3).Values_SI(3, l)
                Next
            End If
        End With


        ' -- analytical data on Ref
        ' ------------------------------
        ' --get lower and larger value
        lowervaluex = VAR_InfoProperties(2).LowerX_Values_SI
        ' The X bounds are the union of sets 2 and 3, so both analytical curves are sampled on one
        ' grid.
        If VAR_InfoProperties(3).LowerX_Values_SI < lowervaluex Then
            lowervaluex = VAR_InfoProperties(3).LowerX_Values_SI
        End If

        largervaluex = VAR_InfoProperties(2).LargerX_Values_SI
        If VAR_InfoProperties(3).LargerX_Values_SI > largervaluex Then
            largervaluex = VAR_InfoProperties(3).LargerX_Values_SI
        End If

        With VAR_DisplayGraph_XY(frmIndex)
            If .AutoX Then
                ' -- x in Pc & y in Sl
                minGraphx = -(frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.Sl) * lowervaluex - (frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.SlC) * (1.0# - largervaluex - SLToShow)
                maxGraphx = -(frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.Sl) * largervaluex - (frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.SlC) * (1.0# - lowervaluex - SLToShow)

            Else
                minGraphx = .MinX_SI
                maxGraphx = .MaxX_SI
            End If
        End With

        deltax = maxGraphx - minGraphx

        ' A zero or inverted range falls back to 0..1. Under AutoX this includes every window
        ' other than Sl and SlC.
        If deltax < 1.0E-30 Then
            minGraphx = 0.0#
            maxGraphx = 1.0#
            deltax = 1.0#
        End If


        valuemin = largervaluex - lowervaluex
        ' A single-valued range jumps past the reset below, so the previous analytical arrays of
        ' both sides stay as they were.
        If Math.Abs(valuemin) < 1.0E-30 Then
            ' -- only one point
            GoTo ANALYTICAL_SL
        End If

        nbPoints = 0
        nbPointsKr = 0
        ' Counts go to zero and the arrays shrink to one unused column before sampling refills
        ' them.
        VAR_GraphData_Ref(frmIndex).Analytical_NbPoints = 0
        VAR_GraphData_NonRef(frmIndex).Analytical_NbPoints = 0


        ' -- Start at the beginnning
        ReDim VAR_GraphData_Ref(frmIndex).Analytical_Value(3, 1) ' indice begin at one
        ReDim VAR_GraphData_NonRef(frmIndex).Analytical_Value(3, 1)

        nbpoints_Analytical = VAR_DisplayGraph_XY(frmIndex).Analytical_NbPoints
        ' A display count of 0 means the default of 50 samples.
        If nbpoints_Analytical = 0 Then nbpoints_Analytical = 50


        ' -- kr
        For j = 1 To nbpoints_Analytical

            ' -- compute the Pc () values
            Pc = lowervaluex + (j - 1) * (valuemin) / (nbpoints_Analytical - 1)
            ' Samples are evenly spaced, and the first and last are pinned to the exact bounds.
            ' With lower 0.2, larger 0.8 and 50 samples, the step is 0.6/49 ≈ 0.01224.
            If j = 1 Then Pc = lowervaluex
            If j = nbpoints_Analytical Then Pc = largervaluex

            ' A sample whose mapped X (sign and mirror, no unit factor) falls outside the graph
            ' bounds is skipped for both curves.
            If -(frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.Sl) * Pc - (frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.SlC) * (1.0# - Pc - SLToShow) < minGraphx Then
                GoTo NEXTOK
            End If

            If -(frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.Sl) * Pc - (frmIndex = GEN_Definitions.TPF_KrPcGraphIndex.SlC) * (1.0# - Pc - SLToShow) > maxGraphx Then
                GoTo NEXTOK
            End If

            ' -- compute Storage value regarding
            Indice = 2
            ' Indice was set to 2 just before, so both helper calls here run with set 2. The same
            ' sequence with 3 feeds NonRef.
            Sl = GEN_Fonctions.GEN_Calcul_XAdim(Pc)

            GEN_Fonctions.Calcul_Analytical(Sl, Analytical_Kr_Rock, calculOK)
            ' A failed evaluation drops this sample from Ref only. NonRef counts on its own, so
            ' the two arrays can differ in length.
            If calculOK Then

                nbPoints = nbPoints + 1

                ' ReDim Preserve can only grow the last dimension, which is why points are indexed
                ' in the second dimension.
                ReDim Preserve VAR_GraphData_Ref(frmIndex).Analytical_Value(3, nbPoints)

                VAR_GraphData_Ref(frmIndex).Analytical_NbPoints = nbPoints

                ' X gets the same factor and offset as the edited points so the two overlay. The
                ' flag 1 in row 3 marks the point as present.
                VAR_GraphData_Ref(frmIndex).Analytical_Value(1, nbPoints) = dfactorX * Pc + (dOffSetX)
                VAR_GraphData_Ref(frmIndex).Analytical_Value(2, nbPoints) = Analytical_Kr_Rock
                VAR_GraphData_Ref(frmIndex).Analytical_Value(3, nbPoints) = 1.0#
            End If

            ' -- compute Kr fluid value regarding
            Indice = 3
            ' The helper calls now run with Indice = 3 for the NonRef curve.
            Sl = GEN_Fonctions.GEN_Calcul_XAdim(Pc)

            GEN_Fonctions.Calcul_Analytical(Sl, Analytical_Kr_Fluid, calculOK)
            If calculOK Then

                nbPointsKr = nbPointsKr + 1

                ReDim Preserve VAR_GraphData_NonRef(frmIndex).Analytical_Value(3, nbPointsKr)

                VAR_GraphData_NonRef(frmIndex).Analytical_NbPoints = nbPointsKr

                VAR_GraphData_NonRef(frmIndex).Analytical_Value(1, nbPointsKr) = dfactorX * Pc + (dOffSetX)
                VAR_GraphData_NonRef(frmIndex).Analytical_Value(2, nbPointsKr) = Analytical_Kr_Fluid
                VAR_GraphData_NonRef(frmIndex).Analytical_Value(3, nbPointsKr) = 1.0#

            End If


NEXTOK:
        Next j

' Also reached directly when the X range above is single-valued. From here the saturation span of
' TwoPhaseFlow replaces the property ranges.
ANALYTICAL_SL:
        ' -- Analytical Kr in Sl
        ' --------------------
        minS = TPF_Defaut.TwoPhaseFlow.SatMin_SI
        maxS = TPF_Defaut.TwoPhaseFlow.SatMax_SI

        ' -- Kr in Sl is given
        With VAR_DisplayGraph_XY(frmIndex)
            ' Unlike the analytical bounds above, these bounds are raw saturations, and the tests
            ' below compare raw Sl against them.
            If .AutoX Then
                minGraphx = minS
                maxGraphx = maxS
            Else
                minGraphx = .MinX_SI
                maxGraphx = .MaxX_SI
            End If
        End With

        deltax = maxGraphx - minGraphx

        ' A narrow range falls back to 0..1 using a 1E-10 threshold. deltax is not read again, so
        ' it is not reset.
        If deltax < 1.0E-10 Then
            minGraphx = 0.0#
            maxGraphx = 1.0#
        End If

        valuemin = (maxS - minS)
        ' When SatMin equals SatMax, the simulation arrays of both sides are left as they were.
        If Math.Abs(valuemin) < 1.0E-30 Then
            ' -- only one point
            GoTo ENDIT
        End If


        ' -- Analytical Kr in Sl
        ' -- Analytical relation in case Pc has been given by user
        ' --------------------
        With VAR_GraphData_Ref(frmIndex)

            nbPointsSim = VAR_DisplayGraph_XY(frmIndex).Analytical_NbPoints
            If nbPointsSim = 0 Then nbPointsSim = 50

            ' The simulation arrays keep one slot per sample, including skipped ones.
            ' Simulation_Value_Code tells them apart.
            .Simulation_NbPoints = nbPointsSim

            .Simulation_NbCurves = 1
            ' ReDim clears earlier contents, so skipped or failed samples keep X = Y = 0.
            ReDim .Simulation_Value_X(nbPointsSim, 1)
            ReDim .Simulation_Value_Y(nbPointsSim, 1)
            ReDim .Simulation_Value_Code(nbPointsSim, 1)

            Indice = 2

            ' -- Kr
            For j = 1 To nbPointsSim
                ' Sl runs from minS to maxS. With minS 0.2, maxS 0.8 and 50 samples, j = 26 gives
                ' Sl = 0.2 + 25 * 0.6/49 ≈ 0.506.
                Sl = minS + (j - 1) * valuemin / (nbPointsSim - 1)


                .Simulation_Value_Code(j, 1) = -1.0#
                If Sl < minGraphx Then
                    GoTo NEXT2
                End If

                If Sl > maxGraphx Then
                    GoTo NEXT2
                End If

                ' The helper receives the normalized position (j-1)/(n-1), not Sl. For j = 26 of
                ' 50 that is 25/49 ≈ 0.510.
                SLToShow = (j - 1) / (nbPointsSim - 1)
                GEN_Fonctions.Calcul_Analytical(SLToShow, KrToUse, calculOK)

                If calculOK Then

                    ' Code 1 marks a drawn point. The -1 set above remains when the sample is out
                    ' of bounds or the helper fails.
                    .Simulation_Value_X(j, 1) = dfactorX * Sl + (dOffSetX)
                    .Simulation_Value_Y(j, 1) = dfactorY * KrToUse
                    .Simulation_Value_Code(j, 1) = 1.0#

                End If
NEXT2:
            Next j

        End With

        ' -- analytical data on NonRef
        ' ------------------------------
        With VAR_GraphData_NonRef(frmIndex)

            nbPointsSim = VAR_DisplayGraph_XY(frmIndex).Analytical_NbPoints
            If nbPointsSim = 0 Then nbPointsSim = 50

            .Simulation_NbPoints = nbPointsSim

            .Simulation_NbCurves = 1
            ReDim .Simulation_Value_X(nbPointsSim, 1)
            ReDim .Simulation_Value_Y(nbPointsSim, 1)
            ReDim .Simulation_Value_Code(nbPointsSim, 1)


            ' Same sampling for NonRef, with the helper running under Indice = 3.
            Indice = 3
            For j = 1 To nbPointsSim
                Sl = minS + (j - 1) * valuemin / (nbPointsSim - 1)

                .Simulation_Value_Code(j, 1) = -1.0#
                If Sl < minGraphx Then
                    GoTo NEXT3
                End If

                If Sl > maxGraphx Then
                    GoTo NEXT3
                End If

                SLToShow = (j - 1) / (nbPointsSim - 1)
                GEN_Fonctions.Calcul_Analytical(SLToShow, KrToUse, calculOK)

                If calculOK Then

                    .Simulation_Value_X(j, 1) = dfactorX * Sl + (dOffSetX)
                    .Simulation_Value_Y(j, 1) = dfactorY * KrToUse
                    .Simulation_Value_Code(j, 1) = 1.0#

                End If
NEXT3:
            Next j

        End With

ENDIT:

        ' Restores the shared Indice for the caller, whichever jump led here.
        Indice = frmIndex
    End Sub

    ''' <summary>
    ''' Builds Kr data for a run of curve slots. Indice steps from CurveOnEdit_Ref to
    ''' CurveBackUp_NonRef, and each pass samples its own property range into edit or analytical
    ''' arrays. A second loop over the same slots fills simulation or backup curve arrays over
    ''' SatMin..SatMax. X is only scaled by 1/UnitXFactor, with no sign or offset.
    ''' </summary>
    Public Sub TPF_Calcul_GraphData_Kr_LS_HS_EOR()
        ' -- capillary pressure and relative permeability curves --
        Dim l, j, nbPoints, nbpoints_Analytical As Integer
        Dim Pc, Sl, SlToShow, dfactorX, dfactorY, dOffSetX As Double
        Dim valuemin, valuemax, value, minS, maxS, ValueToCheck As Double
        Dim lowervaluex, largervaluex, minGraphx, maxGraphx, deltax As Double
        Dim lowervaluey, largervaluey, minGraphy, maxGraphy, deltay As Double
        Dim deltaValue, factor As Double
        Dim Analytical_Kr_Rock As Double
        Dim Analytical_Kr_Fluid As Double
        Dim Analytical_Pc_SI As Double
        Dim Pc_InMeter As Double
        Dim KrToUse As Double
        Dim calculOK As Boolean

        Dim HalfSurface_pc_Phase12_SI As Double
        Dim sigma_phase12_SI As Double
        Dim HalfSurface_pc_Phase13_SI As Double
        Dim sigma_phase13_SI As Double
        Dim HalfSurface_pc_Phase23_SI As Double
        Dim sigma_phase23_SI As Double


        Dim HalfSurface_pc_Phase12_Lab As Double
        Dim sigma_phase12_Lab As Double
        Dim HalfSurface_pc_Phase13_Lab As Double
        Dim sigma_phase13_Lab As Double
        Dim HalfSurface_pc_Phase23_Lab As Double
        Dim sigma_phase23_Lab As Double

        Dim mytext As String = ""
        Dim nbPointsKr As Integer
        Dim frmIndex As Integer

        Dim nbPointsSim As Integer



        ' frmIndex holds the window index while the loops below use Indice as their counter.
        frmIndex = Indice

        mytext = "error in unit factor, will continue with 1 check the definition of units"

        With VAR_InfoGraph_XY(frmIndex)
            ' -- changement des valeurs par PC
            If .UnitXFactor > 1.0E-30 Then
                dfactorX = 1.0# / .UnitXFactor
            Else
                MsgBox(mytext)
                dfactorX = 1.0#
            End If

            dOffSetX = 0.0#

            dfactorY = 1.0#


        End With

        ' -- Analytical Kr in Sl
        ' -------------------------:------------------------
        lowervaluex = VAR_InfoProperties(GEN_Definitions.TPF_KrPcGraphIndex.Kr_sl_HS).LowerX_Values_SI
        ' The Kr_sl_HS range sets the AutoX bounds and the early exit. Inside the loop, each slot
        ' samples its own range.
        largervaluex = VAR_InfoProperties(GEN_Definitions.TPF_KrPcGraphIndex.Kr_sl_HS).LargerX_Values_SI

        ' -- Kr in Sl is given
        With VAR_DisplayGraph_XY(frmIndex)
            If .AutoX Then
                minGraphx = lowervaluex
                maxGraphx = largervaluex
            Else
                minGraphx = .MinX_SI
                maxGraphx = .MaxX_SI
            End If
        End With

        deltax = maxGraphx - minGraphx

        If deltax < 1.0E-30 Then
            minGraphx = 0.0#
            maxGraphx = 1.0#
            deltax = 1.0#
        End If

        valuemin = (largervaluex - lowervaluex)
        ' A single-valued range skips the whole first loop, leaving every slot's edit and
        ' analytical arrays as they were.
        If Math.Abs(valuemin) < 1.0E-30 Then
            ' -- only one point
            GoTo NEXTPART
        End If


        ' -- Analytical Kr in Sl
        ' -------------------------:------------------------

        nbpoints_Analytical = VAR_DisplayGraph_XY(frmIndex).Analytical_NbPoints
        If nbpoints_Analytical = 0 Then nbpoints_Analytical = 50

        ' The shared Indice is the loop counter itself, so the helper calls in each pass see the
        ' current slot.
        For Indice = GEN_Definitions.TPF_KrPcGraphIndex.CurveOnEdit_Ref To GEN_Definitions.TPF_KrPcGraphIndex.CurveBackUp_NonRef


            ' -- working on ref
            ' ---------------------------------

            nbPoints = 0
            ' A Dim with bounds inside the loop allocates a fresh array on each pass, so points
            ' never carry over between slots.
            Dim EditPoints(3, 1) As Double

            ' The range is recomputed per slot and can differ from the Kr_sl_HS range used for the
            ' graph bounds.
            lowervaluex = VAR_InfoProperties(Indice).LowerX_Values_SI
            largervaluex = VAR_InfoProperties(Indice).LargerX_Values_SI
            valuemin = largervaluex - lowervaluex


            ' -- kr
            For j = 1 To nbpoints_Analytical

                ' -- compute the Pc () values
                Sl = lowervaluex + (j - 1) * (valuemin) / (nbpoints_Analytical - 1)
                ' The end samples are pinned to the exact bounds so the curve reaches both ends
                ' despite rounding in the step.
                If j = 1 Then Sl = lowervaluex
                If j = nbpoints_Analytical Then Sl = largervaluex

                If Sl < minGraphx Then
                    Continue For
                End If

                If Sl > maxGraphx Then
                    Continue For
                End If

                ' Sl goes through GEN_Calcul_XAdim before evaluation, while the stored X stays Sl
                ' scaled by dfactorX.
                SlToShow = GEN_Fonctions.GEN_Calcul_XAdim(Sl)
                GEN_Fonctions.Calcul_Analytical(SlToShow, Analytical_Kr_Rock, calculOK)
                If calculOK Then

                    nbPoints = nbPoints + 1

                    ' The array grows by one column per accepted point, so nbPoints always equals
                    ' its last index.
                    ReDim Preserve EditPoints(3, nbPoints)

                    EditPoints(1, nbPoints) = dfactorX * Sl + (dOffSetX)
                    EditPoints(2, nbPoints) = Analytical_Kr_Rock
                    EditPoints(3, nbPoints) = 1.0#
                End If

            Next j

            ' OnEdit slots fill edit-point arrays and BackUp slots fill analytical arrays. A
            ' counter value in the range that matches no case is sampled but not stored.
            Select Case Indice

                Case GEN_Definitions.TPF_KrPcGraphIndex.CurveOnEdit_Ref

                    With VAR_GraphData_Ref(frmIndex)
                        .EditPoints_NbPoints = nbPoints
                        ' Clone stores a separate copy, so the target does not share an array with
                        ' the loop.
                        .EditPoints_Value = EditPoints.Clone
                    End With

                Case GEN_Definitions.TPF_KrPcGraphIndex.CurveBackUp_Ref

                    With VAR_GraphData_Ref(frmIndex)
                        .Analytical_NbPoints = nbPoints
                        .Analytical_Value = EditPoints.Clone
                    End With

                Case GEN_Definitions.TPF_KrPcGraphIndex.CurveOnEdit_NonRef

                    With VAR_GraphData_NonRef(frmIndex)
                        .EditPoints_NbPoints = nbPoints
                        .EditPoints_Value = EditPoints.Clone
                    End With

                Case GEN_Definitions.TPF_KrPcGraphIndex.CurveBackUp_NonRef

                    With VAR_GraphData_NonRef(frmIndex)
                        .Analytical_NbPoints = nbPoints
                        .Analytical_Value = EditPoints.Clone
                    End With
            End Select


        Next

NEXTPART:
        ' The loop leaves Indice past its upper bound, so it is set back to the window index
        ' before the second loop reuses it as a counter.
        Indice = frmIndex



        ' -- Analytical Kr in Sl
        ' --------------------
        minS = TPF_Defaut.TwoPhaseFlow.SatMin_SI
        maxS = TPF_Defaut.TwoPhaseFlow.SatMax_SI

        ' -- Kr in Sl is given
        With VAR_DisplayGraph_XY(frmIndex)
            If .AutoX Then
                minGraphx = minS
                maxGraphx = maxS
            Else
                minGraphx = .MinX_SI
                maxGraphx = .MaxX_SI
            End If
        End With

        deltax = maxGraphx - minGraphx

        ' Same 1E-10 fallback as in the plain Kr routine.
        If deltax < 1.0E-10 Then
            minGraphx = 0.0#
            maxGraphx = 1.0#
        End If

        valuemin = (maxS - minS)
        ' When SatMin equals SatMax, no slot's simulation or backup arrays are touched.
        If Math.Abs(valuemin) < 1.0E-30 Then
            ' -- only one point
            GoTo ENDIT
        End If


        ' -- Analytical Kr in Sl
        ' -- Analytical relation in case Pc has been given by user
        ' --------------------

        nbpoints_Analytical = VAR_DisplayGraph_XY(frmIndex).Analytical_NbPoints
        If nbpoints_Analytical = 0 Then nbpoints_Analytical = 50

        ' Second loop over the same slots. Each slot gets one array entry per sample, so its
        ' counts equal the full sample count.
        For Indice = GEN_Definitions.TPF_KrPcGraphIndex.CurveOnEdit_Ref To GEN_Definitions.TPF_KrPcGraphIndex.CurveBackUp_NonRef


            ' Allocated fresh for each slot. Samples that are skipped keep X and Y at 0 with code
            ' -1.
            Dim DisplaySimulation(nbpoints_Analytical, 1) As Double
            Dim DisplayCurveBackUp(nbpoints_Analytical, 1) As Double
            Dim DisplayCode(nbpoints_Analytical, 1) As Double

            For j = 1 To nbpoints_Analytical
                Sl = minS + (j - 1) * valuemin / (nbpoints_Analytical - 1)

                DisplayCode(j, 1) = -1.0#
                If Sl < minGraphx Then
                    Continue For
                End If

                If Sl > maxGraphx Then
                    Continue For
                End If

                ' Each slot receives the same normalized inputs 0..1, and only the current Indice
                ' differs between passes.
                SlToShow = (j - 1) / (nbpoints_Analytical - 1)
                GEN_Fonctions.Calcul_Analytical(SlToShow, Analytical_Kr_Rock, calculOK)

                If calculOK Then

                    DisplaySimulation(j, 1) = dfactorX * Sl + (dOffSetX)
                    DisplayCurveBackUp(j, 1) = dfactorY * Analytical_Kr_Rock
                    DisplayCode(j, 1) = 1.0#

                End If

            Next j
            ' OnEdit slots fill the Simulation arrays and BackUp slots fill the CurveBackUp arrays
            ' on the matching Ref or NonRef side.
            Select Case Indice
                Case GEN_Definitions.TPF_KrPcGraphIndex.CurveOnEdit_Ref
                    With VAR_GraphData_Ref(frmIndex)
                        .Simulation_NbPoints = nbpoints_Analytical
                        .Simulation_NbCurves = 1
                        .Simulation_Value_X = DisplaySimulation.Clone
                        .Simulation_Value_Y = DisplayCurveBackUp.Clone
                        .Simulation_Value_Code = DisplayCode.Clone
                    End With

                Case GEN_Definitions.TPF_KrPcGraphIndex.CurveBackUp_Ref
                    With VAR_GraphData_Ref(frmIndex)
                        .CurveBackUp_NbPoints = nbpoints_Analytical
                        .CurveBackUp_NbCurves = 1
                        .CurveBackUp_Value_X = DisplaySimulation.Clone
                        .CurveBackUp_Value_Y = DisplayCurveBackUp.Clone
                        .CurveBackUp_Value_Code = DisplayCode.Clone
                    End With

                Case GEN_Definitions.TPF_KrPcGraphIndex.CurveOnEdit_NonRef
                    With VAR_GraphData_NonRef(frmIndex)
                        .Simulation_NbPoints = nbpoints_Analytical
                        .Simulation_NbCurves = 1
                        .Simulation_Value_X = DisplaySimulation.Clone
                        .Simulation_Value_Y = DisplayCurveBackUp.Clone
                        .Simulation_Value_Code = DisplayCode.Clone
                    End With

                Case GEN_Definitions.TPF_KrPcGraphIndex.CurveBackUp_NonRef
                    With VAR_GraphData_NonRef(frmIndex)
                        .CurveBackUp_NbPoints = nbpoints_Analytical
                        .CurveBackUp_NbCurves = 1
                        .CurveBackUp_Value_X = DisplaySimulation.Clone
                        .CurveBackUp_Value_Y = DisplayCurveBackUp.Clone
                        .CurveBackUp_Value_Code = DisplayCode.Clone
                    End With
            End Select


        Next


ENDIT:

        ' Restores the shared Indice for the caller, including after the early jump.
        Indice = frmIndex
    End Sub


    ''' <summary>
    ''' Builds Pc data for the slots Pc_sl_HS_Ref to Pc_sl_HS_NonRef. The first loop samples the
    ''' Pc_sl_HS range into analytical arrays, and the second samples SatMin..SatMax into simulation
    ''' arrays. X is scaled by 1/UnitXFactor and Y by 1/UnitYFactor, with no offset.
    ''' </summary>
    Public Sub TPF_Calcul_GraphData_Pc_LS_HS_EOR()
        ' -- capillary pressure and relative permeability curves --
        Dim l, j, nbPoints, nbpoints_Analytical As Integer
        Dim Pc, Sl, SlToShow, dfactorX, dfactorY, dOffSetX As Double
        Dim valuemin, valuemax, value, minS, maxS, ValueToCheck As Double
        Dim lowervaluex, largervaluex, minGraphx, maxGraphx, deltax As Double
        Dim lowervaluey, largervaluey, minGraphy, maxGraphy, deltay As Double
        Dim deltaValue, factor As Double
        Dim Analytical_Kr_Rock As Double
        Dim Analytical_Kr_Fluid As Double
        Dim Analytical_Pc_SI As Double
        Dim Pc_InMeter As Double
        Dim KrToUse As Double
        Dim calculOK As Boolean

        Dim HalfSurface_pc_Phase12_SI As Double
        Dim sigma_phase12_SI As Double
        Dim HalfSurface_pc_Phase13_SI As Double
        Dim sigma_phase13_SI As Double
        Dim HalfSurface_pc_Phase23_SI As Double
        Dim sigma_phase23_SI As Double


        Dim HalfSurface_pc_Phase12_Lab As Double
        Dim sigma_phase12_Lab As Double
        Dim HalfSurface_pc_Phase13_Lab As Double
        Dim sigma_phase13_Lab As Double
        Dim HalfSurface_pc_Phase23_Lab As Double
        Dim sigma_phase23_Lab As Double

        Dim mytext As String = ""
        Dim nbPointsKr As Integer
        Dim frmIndex As Integer

        Dim nbPointsSim As Integer

        frmIndex = Indice

        mytext = "error in unit factor, will continue with 1 check the definition of units"


        With VAR_InfoGraph_XY(frmIndex)
            ' -- changement des valeurs par PC
            If .UnitXFactor > 1.0E-30 Then
                dfactorX = 1.0# / .UnitXFactor
            Else
                MsgBox(mytext)
                dfactorX = 1.0#
            End If

            dOffSetX = 0.0#

            ' An unusable UnitYFactor shows the same warning and continues with 1. A factor of
            ' 1000 turns a value of 5000 into 5.
            If .UnitYFactor > 1.0E-30 Then
                dfactorY = 1.0# / .UnitYFactor
            Else
                MsgBox(mytext)
                dfactorY = 1.0#
            End If

        End With

        ' -- Analytical Kr in Sl
        ' -------------------------:------------------------
        lowervaluex = VAR_InfoProperties(GEN_Definitions.TPF_KrPcGraphIndex.Pc_sl_HS).LowerX_Values_SI
        ' Unlike the Kr routine, this one range is sampled for every slot in the loop.
        largervaluex = VAR_InfoProperties(GEN_Definitions.TPF_KrPcGraphIndex.Pc_sl_HS).LargerX_Values_SI

        ' -- Kr in Sl is given
        With VAR_DisplayGraph_XY(frmIndex)
            If .AutoX Then
                minGraphx = lowervaluex
                maxGraphx = largervaluex
            Else
                minGraphx = .MinX_SI
                maxGraphx = .MaxX_SI
            End If
        End With

        deltax = maxGraphx - minGraphx

        If deltax < 1.0E-30 Then
            minGraphx = 0.0#
            maxGraphx = 1.0#
            deltax = 1.0#
        End If

        valuemin = (largervaluex - lowervaluex)
        If Math.Abs(valuemin) < 1.0E-30 Then
            ' -- only one point
            GoTo NEXTPART
        End If


        ' -- Analytical Kr in Sl
        ' -------------------------:------------------------

        nbpoints_Analytical = VAR_DisplayGraph_XY(frmIndex).Analytical_NbPoints
        If nbpoints_Analytical = 0 Then nbpoints_Analytical = 50


        ' The shared Indice is the loop counter, so each helper call sees the current Pc slot.
        For Indice = GEN_Definitions.TPF_KrPcGraphIndex.Pc_sl_HS_Ref To GEN_Definitions.TPF_KrPcGraphIndex.Pc_sl_HS_NonRef


            ' -- working on ref
            ' ---------------------------------

            nbPoints = 0

            ' A fresh array is allocated for each slot, holding one unused column until a point is
            ' accepted.
            Dim EditPoints(3, 1) As Double

            ' -- kr
            For j = 1 To nbpoints_Analytical

                ' -- compute the Pc () values
                Sl = lowervaluex + (j - 1) * (valuemin) / (nbpoints_Analytical - 1)
                If j = 1 Then Sl = lowervaluex
                If j = nbpoints_Analytical Then Sl = largervaluex

                If Sl < minGraphx Then
                    GoTo NEXTOK
                End If

                If Sl > maxGraphx Then
                    GoTo NEXTOK
                End If

                ' Sl goes through GEN_Calcul_XAdim before the helper evaluates it, and the stored
                ' X stays Sl scaled by dfactorX.
                SlToShow = GEN_Fonctions.GEN_Calcul_XAdim(Sl)

                GEN_Fonctions.Calcul_Analytical(SlToShow, Analytical_Kr_Rock, calculOK)

                If calculOK Then

                    nbPoints = nbPoints + 1

                    ReDim Preserve EditPoints(3, nbPoints)

                    EditPoints(1, nbPoints) = dfactorX * Sl + (dOffSetX)
                    ' The evaluated value is scaled by dfactorY here, unlike the Kr routines.
                    EditPoints(2, nbPoints) = dfactorY * Analytical_Kr_Rock
                    EditPoints(3, nbPoints) = 1.0#

                End If

NEXTOK:
                ' This store sits inside the j loop, skipped samples included, so the slot's
                ' analytical arrays are rewritten after each sample. After the last j they hold
                ' every accepted point.
                Select Case Indice

                    Case GEN_Definitions.TPF_KrPcGraphIndex.Pc_sl_HS_Ref
                        With VAR_GraphData_Ref(frmIndex)
                            .Analytical_NbPoints = nbPoints
                            .Analytical_Value = EditPoints.Clone
                        End With

                    Case GEN_Definitions.TPF_KrPcGraphIndex.Pc_sl_HS_NonRef
                        With VAR_GraphData_NonRef(frmIndex)
                            .Analytical_NbPoints = nbPoints
                            .Analytical_Value = EditPoints.Clone
                        End With

                End Select

            Next j

        Next

NEXTPART:
        ' Indice is set back to the window index before the second loop reuses it as a counter.
        Indice = frmIndex

        ' -- Analytical Pc in Sl
        ' --------------------
        minS = TPF_Defaut.TwoPhaseFlow.SatMin_SI
        maxS = TPF_Defaut.TwoPhaseFlow.SatMax_SI

        ' -- Kr in Sl is given
        With VAR_DisplayGraph_XY(frmIndex)
            If .AutoX Then
                minGraphx = minS
                maxGraphx = maxS
            Else
                minGraphx = .MinX_SI
                maxGraphx = .MaxX_SI
            End If
        End With

        deltax = maxGraphx - minGraphx

        ' Same 1E-10 fallback to 0..1 as in the Kr routines.
        If deltax < 1.0E-10 Then
            minGraphx = 0.0#
            maxGraphx = 1.0#
        End If

        valuemin = (maxS - minS)
        If Math.Abs(valuemin) < 1.0E-30 Then
            ' -- only one point
            GoTo ENDIT
        End If


        ' -- Analytical Kr in Sl
        ' -- Analytical relation in case Pc has been given by user
        ' --------------------

        nbpoints_Analytical = VAR_DisplayGraph_XY(frmIndex).Analytical_NbPoints
        If nbpoints_Analytical = 0 Then nbpoints_Analytical = 50

        ' Each slot's simulation arrays get one entry per sample, skipped ones included.
        For Indice = GEN_Definitions.TPF_KrPcGraphIndex.Pc_sl_HS_Ref To GEN_Definitions.TPF_KrPcGraphIndex.Pc_sl_HS_NonRef

            Dim DisplaySimulation(nbpoints_Analytical, 1) As Double
            Dim DisplayCurveBackUp(nbpoints_Analytical, 1) As Double
            Dim DisplayCode(nbpoints_Analytical, 1) As Double

            For j = 1 To nbpoints_Analytical
                Sl = minS + (j - 1) * valuemin / (nbpoints_Analytical - 1)

                DisplayCode(j, 1) = -1.0#
                If Sl < minGraphx Then
                    GoTo NEXT2
                End If

                If Sl > maxGraphx Then
                    GoTo NEXT2
                End If

                ' The helper receives the normalized position 0..1, not the sampled saturation.
                SlToShow = (j - 1) / (nbpoints_Analytical - 1)
                GEN_Fonctions.Calcul_Analytical(SlToShow, Analytical_Kr_Rock, calculOK)

                If calculOK Then

                    DisplaySimulation(j, 1) = dfactorX * Sl + (dOffSetX)
                    ' Y is scaled by dfactorY, matching the analytical points of the first loop.
                    DisplayCurveBackUp(j, 1) = dfactorY * Analytical_Kr_Rock
                    DisplayCode(j, 1) = 1.0#

                End If
NEXT2:
            Next j

            ' Both slots fill their Simulation arrays, each on its own Ref or NonRef side.
            Select Case Indice

                Case GEN_Definitions.TPF_KrPcGraphIndex.Pc_sl_HS_Ref

                    With VAR_GraphData_Ref(frmIndex)

                        .Simulation_NbPoints = nbpoints_Analytical
                        .Simulation_NbCurves = 1
                        .Simulation_Value_X = DisplaySimulation.Clone
                        .Simulation_Value_Y = DisplayCurveBackUp.Clone
                        .Simulation_Value_Code = DisplayCode.Clone

                    End With

                Case GEN_Definitions.TPF_KrPcGraphIndex.Pc_sl_HS_NonRef

                    With VAR_GraphData_NonRef(frmIndex)

                        .Simulation_NbPoints = nbpoints_Analytical
                        .Simulation_NbCurves = 1
                        .Simulation_Value_X = DisplaySimulation.Clone
                        .Simulation_Value_Y = DisplayCurveBackUp.Clone
                        .Simulation_Value_Code = DisplayCode.Clone

                    End With

            End Select

        Next

ENDIT:

        ' Restores the shared Indice for the caller, including after the early jump.
        Indice = frmIndex
    End Sub

End Module
