' Handles the XY graph form's chart events (point drag, mouse, scroll, zoom), fills its TeeChart
' series from the per-graph data kept in GEN_Defaut, and shows or hides them. Series are reached
' through SeriesIndice, while series from index 21 up are clones added at run time, tagged with a
' base tag plus "_" and a number. Every point added goes through the Val_Renamed pair indexed by
' iX and iY, so swapping those two fields transposes the plot. Drag and mouse-enter events record
' the series and point being moved, and Actualise_EditPoints_From_Moved_Points writes a moved
' position back into the global edit-point data and reruns the selection engine. Option Compare
' Text makes the tag and string comparisons case-insensitive.
Option Compare Text

Imports Steema.TeeChart
Imports Steema.TeeChart.Styles

Partial Public Class frmGEN_Graph_XY
    Inherits Form

    ''' <summary>
    ''' Index of this form into the per-graph arrays of GEN_Defaut (display flags, zoom state,
    ''' titles, data); Active_Series also compares it with GEN_Definitions.Indice, and the values 1,
    ''' 51, 4 and 54 pick the edit-point set a moved point is written to.
    ''' </summary>
    Public frmIndex As Integer

    ''' <summary>
    ''' Each is 0 or 1 and selects which element of Val_Renamed becomes the X and the Y of a point;
    ''' iX=0, iY=1 plots the first stored value horizontally, iX=1, iY=0 swaps the axes. They also
    ''' act as 0/1 multipliers in the unit conversion of moved points.
    ''' </summary>
    Private iX As Integer, iY As Integer
    Private IndexPtsMv As Integer
    Private IndexSerMv As Integer
    Private N_Tool_Move As Integer
    ''' <summary>
    ''' Row is the data family as Active_Series uses it (0 edit points, 1 analytical, 2 simulation,
    ''' 3 backup curve, 4 optimized) and column the variant (0 base, 1 Ref, 2 NonRef); row 5 holds
    ''' the knots series (column 1) and the annotation/bloc-time series (column 2).
    ''' </summary>
    Private SeriesIndice(5, 2) As Integer
    Private iDisplay_MultiAxes As Integer
    Private FlagMultipleAxis As Boolean
    Private AxisIndice() As Integer
    Private iToolScroll As Integer

    ''' <summary>
    ''' Scratch pair shared by every Actualise_ routine: element 0 and 1 are filled, then read back
    ''' through iX and iY.
    ''' </summary>
    Private Val_Renamed(1) As Double
    Private AxeMin(1) As Double
    Private AxeMax(1) As Double
    ''' <summary>
    ''' Set by the first drag; while True, later drags and mouse-enter events leave IndexSerMv and
    ''' IndexPtsMv as they are.
    ''' </summary>
    Private Index_Serie_locked As Boolean
    Private Scroll_On As Boolean
    Private FlagAnot As Boolean

    ''' <summary>
    ''' Records the series and point under the first drag and, for the first or last point of an
    ''' edit series in optimisation mode, restricts the direction in which the drag tool may move
    ''' it.
    ''' </summary>
    Private Sub tChart_Drag(ByVal sender As Tools.DragPoint, ByVal index As Integer) _
    Handles _
        DragPoint2.Drag, _
        DragPoint1.Drag, _
        DragPoint0.Drag

        If Me.Index_Serie_locked = False Then

            Me.IndexPtsMv = index
            Me.IndexSerMv = Me.TChart.Series.IndexOf(sender.Series)
            Me.Index_Serie_locked = True

            'préselection du serie pour la Navigation optim
            Dim PtoolNav As Tools.DragPoint
            Dim IToolLP As Integer
            ' Only the three edit-point series go further; the lock is already set, so a drag on
            ' any other series still freezes the recorded selection.
            Select Case Me.IndexSerMv
                Case Me.SeriesIndice(0, 0)
                    PtoolNav = Me.DragPoint0
                    IToolLP = 2
                Case Me.SeriesIndice(0, 1)
                    PtoolNav = Me.DragPoint1
                    IToolLP = 1
                Case Me.SeriesIndice(0, 2)
                    PtoolNav = Me.DragPoint2
                    IToolLP = 0
                Case Else
                    Exit Sub
            End Select

            ' Endpoint rule: with iY=0 (transposed plot) the end point may move both ways,
            ' otherwise only horizontally.
            If Me.IndexPtsMv = Me.TChart.Series(Me.IndexSerMv).Count - 1 _
            Or Me.IndexPtsMv = 0 Then
                If GEN_Defaut.Navigation.Flag_Optim Then
                    IToolLP = Me.N_Tool_Move - IToolLP
                    If Me.iY = 0 Then
                        PtoolNav.Style = Tools.DragPointStyles.Both
                    Else
                        PtoolNav.Style = Tools.DragPointStyles.X
                    End If

                End If
            End If

        End If

    End Sub

    Private Sub tChart_OnGetSeriesMark(ByVal eventSender As Object, ByVal eventArgs As AxTeeChart.ITChartEvents_OnGetSeriesMarkEvent)
        ' Clearing the mark text hides labels of series that are switched off.
        If Me.TChart.Series(eventArgs.seriesIndex).Active = False Then eventArgs.markText = Nothing
    End Sub

    Private Sub tChart_OnMouseDownEvent(ByVal eventSender As Object, ByVal eventArgs As AxTeeChart.ITChartEvents_OnMouseDownEvent)

        ' The scroll tool at iToolScroll is live only while the right button is down, so
        ' left-dragging never pans.
        If eventArgs.button = TeeChart.EMouseButton.mbRight Then
            Me.TChart.Tools(Me.iToolScroll).Active = True
        Else
            Me.TChart.Tools(Me.iToolScroll).Active = False
        End If

    End Sub

    Private Sub tChart_OnMouseEnterSeries(ByVal eventSender As Object, ByVal eventArgs As AxTeeChart.ITChartEvents_OnMouseEnterSeriesEvent)

        ' Any error ends the handler silently at L0.
        On Error GoTo L0

        If Me.TChart.Tools(0).Active Then
        Else
        End If

        If Me.Index_Serie_locked = False Then

            ' Compared as text, so "Active" or "ACTIVE" also passes.
            If GEN_Defaut.Navigation.Flag_Move_Pts_Graph_XY(Me.frmIndex) <> "active" Then Exit Sub

            ' Only the three edit-point series become candidates for moving; the mouse entering
            ' any other series changes nothing.
            Select Case eventArgs.seriesIndex
                Case Me.SeriesIndice(0, 0) _
                , Me.SeriesIndice(0, 1) _
                , Me.SeriesIndice(0, 2)

                    Me.IndexSerMv = eventArgs.seriesIndex
            End Select

        End If

L0:

    End Sub

    Private Sub tChart_OnMouseLeaveSeries(ByVal eventSender As Object, ByVal eventArgs As AxTeeChart.ITChartEvents_OnMouseLeaveSeriesEvent)

        If Me.TChart.Tools(0).Active Then
        Else
        End If

    End Sub

    Private Sub tChart_OnScroll(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) _
            Handles TChart.Scroll
        ' Raised flag only; it is not cleared here.
        Me.Scroll_On = True
    End Sub

    ''' <summary>
    ''' Marks the graph as no longer zoomed and restores the plain title from VAR_InfoGraph_XY.
    ''' </summary>
    Private Sub tChart_OnUndoZoom(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) _
            Handles TChart.UndoneZoom

        'Setting the ZOOM STATE

        GEN_Defaut.SaveZoom_XY(Me.frmIndex).Zoom_Enabled = False

        If GEN_Defaut.SaveZoom_XY(Me.frmIndex).Zoom_Enabled Then
            Me.Text = GEN_Defaut.VAR_InfoGraph_XY(frmIndex).Title & " (zoomed in)"
        Else
            Me.Text = GEN_Defaut.VAR_InfoGraph_XY(frmIndex).Title
        End If

    End Sub

    Private Sub tChart_OnZoom(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) _
            Handles TChart.Zoomed

        With GEN_Defaut.SaveZoom_XY(Me.frmIndex)
            ' When Zoom_ReZoom is set, the zoom comes from a stored re-zoom and Zoom_Enabled is
            ' left as it was, so the title follows the earlier state.
            If .Zoom_ReZoom = False Then
                .Zoom_Enabled = True
            Else
            End If
        End With

        'Setting the ZOOM STATE
        If GEN_Defaut.SaveZoom_XY(Me.frmIndex).Zoom_Enabled Then
            Me.Text = GEN_Defaut.VAR_InfoGraph_XY(frmIndex).Title & " (zoomed in)"
        Else
            Me.Text = GEN_Defaut.VAR_InfoGraph_XY(frmIndex).Title
        End If

    End Sub

#Region "Active Series"

    ''' <summary>
    ''' Applies the display checkboxes of this graph to its series; it acts only if the graph is
    ''' visible and the global Indice is non-zero and equal to frmIndex.
    ''' </summary>
    Public Sub Active_Series()

        With GEN_Defaut.VAR_DisplayGraph_XY(Me.frmIndex)

            If Not .Visible Then Exit Sub
            If GEN_Definitions.Indice = 0 Then Exit Sub
            If GEN_Definitions.Indice <> Me.frmIndex Then Exit Sub

            ' Single-axis case: a series is active only when its checkbox is set and its CodeLP is
            ' above 0, since CodeLP 0 would draw neither points nor lines.
            If .NbAxesY <= 1 Then

                Me.TChart.Series(Me.SeriesIndice(5, 1)).Active = .knots

                Me.TChart.Series(Me.SeriesIndice(0, 0)).Active = _
                .EditPoints_Renamed _
                And .Editpoints_CodeLP > 0
                Me.TChart.Series(Me.SeriesIndice(0, 1)).Active = _
                .Editpoints_Ref _
                And .Editpoints_CodeLP > 0
                Me.TChart.Series(Me.SeriesIndice(0, 2)).Active = _
                .Editpoints_NonRef _
                And .Editpoints_CodeLP > 0

                Me.TChart.Series(Me.SeriesIndice(1, 0)).Active = _
                .Analytical _
                And .Analytical_CodeLP > 0
                Me.TChart.Series(Me.SeriesIndice(1, 1)).Active = _
                .Analytical_Ref _
                And .Analytical_CodeLP > 0
                Me.TChart.Series(Me.SeriesIndice(1, 2)).Active = _
                .Analytical_NonRef _
                And .Analytical_CodeLP > 0

                Me.TChart.Series(Me.SeriesIndice(2, 0)).Active = _
                .Simulation _
                And .Simulation_CodeLP > 0
                Me.TChart.Series(Me.SeriesIndice(2, 1)).Active = _
                .Simulation_Ref _
                And .Simulation_CodeLP > 0
                Me.TChart.Series(Me.SeriesIndice(2, 2)).Active = _
                .Simulation_NonRef _
                And .Simulation_CodeLP > 0

                Me.TChart.Series(Me.SeriesIndice(3, 0)).Active = _
                .CurveBackUp _
                And .CurveBackUp_CodeLP > 0
                Me.TChart.Series(Me.SeriesIndice(3, 1)).Active = _
                .CurveBackUp_Ref _
                And .CurveBackUp_CodeLP > 0
                Me.TChart.Series(Me.SeriesIndice(3, 2)).Active = _
                .CurveBackUp_NonRef _
                And .CurveBackUp_CodeLP > 0

                Me.TChart.Series(Me.SeriesIndice(4, 0)).Active = _
                .Optimized _
                And .Optimized_CodeLP > 0
                Me.TChart.Series(Me.SeriesIndice(4, 1)).Active = _
                .Optimized_Ref _
                And .Optimized_CodeLP > 0
                Me.TChart.Series(Me.SeriesIndice(4, 2)).Active = _
                .Optimized_NonRef _
                And .Optimized_CodeLP > 0

                Dim I As Integer
                ' Clones start at index 21; a clone follows its base series when its tag contains
                ' the base tag plus "_", and simulation and backup clones also need Memory, so
                ' older curves show only in memory mode.
                For I = 21 To Me.TChart.Series.Count - 1
                    If Not (InStr(Me.TChart.Series(I).Tag.ToString, Me.TChart.Series(Me.SeriesIndice(0, 0)).Tag.ToString & "_", CompareMethod.Text) = 0) Then

                        Me.TChart.Series(I).Active = Me.TChart.Series(Me.SeriesIndice(0, 0)).Active

                    ElseIf Not (InStr(Me.TChart.Series(I).Tag.ToString, Me.TChart.Series(Me.SeriesIndice(2, 0)).Tag.ToString & "_", CompareMethod.Text) = 0) Then

                        Me.TChart.Series(I).Active = Me.TChart.Series(Me.SeriesIndice(2, 0)).Active And .Memory

                    ElseIf Not (InStr(Me.TChart.Series(I).Tag.ToString, Me.TChart.Series(Me.SeriesIndice(3, 0)).Tag.ToString & "_", CompareMethod.Text) = 0) Then

                        Me.TChart.Series(I).Active = Me.TChart.Series(Me.SeriesIndice(3, 0)).Active And .Memory

                    End If
                Next I

            Else

                ' Multi-axis case: series 21 to 20+NbAxesY are tagged "series6_k"; removing the
                ' prefix gives k, e.g. "series6_3" gives 3, which selects the checkbox and CodeLP
                ' entry k.
                With GEN_Defaut.DisplayGraph_MultiAxes(iDisplay_MultiAxes)

                    Dim I As Integer
                    Dim Index As Integer

                    For I = 21 To 20 + GEN_Defaut.VAR_DisplayGraph_XY(Me.frmIndex).NbAxesY
                        Index = Replace(Me.TChart.Series(I).Tag.ToString, "series6_", vbNullString, 1, -1, CompareMethod.Text)
                        Me.TChart.Series(I).Active = .EditPoints_Renamed(Index) And .Editpoints_CodeLP(Index)

                        ' Axis 1 stays on the default vertical axis; axis k>1 is bound to custom
                        ' axis AxisIndice(k-1), which is shown only while its series is active.
                        If Index > 1 Then
                            Me.TChart.Axes.Custom.Item(AxisIndice(Index - 1)).Visible = Me.TChart.Series(I).Active
                            Me.TChart.Series(I).CustomVertAxis = Me.TChart.Axes.Custom.Item(AxisIndice(Index - 1))
                        End If

                    Next I
                End With

            End If

        End With

    End Sub

#End Region

#Region "Actualise_Affichage_Series"


    ''' <summary>
    ''' n is a CodeLP value: 1 shows pointers only, 2 line only, 3 both, anything else neither; the
    ''' line is clickable only when it is drawn.
    ''' </summary>
    Private Sub Actualise_Affichage_Points_Lines(ByRef n As Integer, ByRef Icurve As Integer)

        Dim Serie As Styles.Line = DirectCast(Me.TChart.Series(Icurve), Styles.Line)
        With Serie
            .Pointer.Visible = n = 1 Or n = 3
            .LinePen.Visible = n = 2 Or n = 3
            .ClickableLine = .LinePen.Visible
        End With
        ' The modified series is stored back at the same index.
        Me.TChart.Series(Icurve) = Serie

    End Sub


    ''' <summary>
    ''' Finds the CodeLP that applies to series Icurve and passes it on to
    ''' Actualise_Affichage_Points_Lines.
    ''' </summary>
    Private Sub Actualise_Actualisation_Points_Lines(ByRef Display As GEN_Definitions.displaygraph, ByRef Icurve As Integer)

        'lecture du numéro de la serie
        Dim Val_Tmp() As String
        Dim n As Integer
        If Display.NbAxesY <= 1 Then
            ' The number in the first tag segment picks the family in groups of three, e.g.
            ' "series12_x" gives 12, so Simulation_CodeLP; a number outside 6 to 20 leaves n at 0
            ' and hides both pointers and line.
            Val_Tmp = Split(Me.TChart.Series(Icurve).Tag.ToString, "_", , CompareMethod.Text)
            Val_Tmp(0) = Replace(Val_Tmp(0), "series", vbNullString, 1, -1, CompareMethod.Text)
            Select Case CInt(Val_Tmp(0))
                Case 6 To 8
                    n = Display.Editpoints_CodeLP
                Case 9 To 11
                    n = Display.Analytical_CodeLP
                Case 12 To 14
                    n = Display.Simulation_CodeLP
                Case 15 To 17
                    n = Display.CurveBackUp_CodeLP
                Case 18 To 20
                    n = Display.Optimized_CodeLP
            End Select
        Else
            ' validation de la multiaxe
            If Icurve - 20 > 0 And Icurve - 20 <= Display.NbAxesY Then
                ' Only the multi-axis clones 21 to 20+NbAxesY are handled; the second tag segment
                ' gives the axis number, e.g. "series6_2" gives 2, and any other index returns
                ' without change.
                Dim IMultiAxes As Integer = Display.iMultiAxes
                Val_Tmp = Split(Me.TChart.Series(Icurve).Tag.ToString, "_", , CompareMethod.Text)
                Val_Tmp(1) = Replace(Val_Tmp(1), "series", vbNullString, 1, -1, CompareMethod.Text)
                n = GEN_Defaut.DisplayGraph_MultiAxes(IMultiAxes).Editpoints_CodeLP(CInt(Val_Tmp(1)))
            Else
                Exit Sub
            End If

        End If

        Actualise_Affichage_Points_Lines(n, Icurve)

    End Sub

    ''' <summary>
    ''' Fills the analytical series of variant iVar from Analytical_Value, rows 1 and 2 being the
    ''' two coordinates and columns 1 to NbPoints the points.
    ''' </summary>
    Private Sub Actualise_Analytical(ByRef data As GEN_Definitions.GraphData, ByRef iVar As Integer)

        On Error GoTo L0
        Dim NbPoints As Integer
        Dim I As Integer
        Dim Icurve As Integer

        NbPoints = data.Analytical_NbPoints
        ' With no points the method returns before Clear, so the previous curve stays on screen.
        If NbPoints = 0 Then Exit Sub

        Icurve = Me.SeriesIndice(1, iVar)
        Me.TChart.Series(Icurve).Clear()

        For I = 1 To NbPoints
            Val_Renamed(0) = data.Analytical_Value(1, I)
            Val_Renamed(1) = data.Analytical_Value(2, I)
            Me.TChart.Series(Icurve).Add(Val_Renamed(Me.iX), Val_Renamed(Me.iY))

        Next I

        Exit Sub

' Errors stop the loop silently and may leave the series partly filled.
L0:

    End Sub

    ''' <summary>
    ''' Draws annotation markers only when FlagAnot is set and the plot is not transposed (iX=0);
    ''' each sits at the right axis maximum with its text as label.
    ''' </summary>
    Private Sub Actualise_Anot()

        On Error GoTo L0

        If DAQ_Misc.Anot.Nb = 0 Then Exit Sub

        If Me.FlagAnot And Me.iX = 0 Then

            Dim I As Integer

            Val_Renamed(1) = Me.TChart.Axes.Right.Maximum
            Me.TChart.Series(Me.SeriesIndice(5, 2)).Clear()
            For I = 1 To DAQ_Misc.Anot.Nb
                ' X is converted from SI to display units by dividing by UnitXFactor, then
                ' subtracting UnitXshift, e.g. 10 with factor 2 and shift 1 gives 4.
                Val_Renamed(0) = DAQ_Misc.Anot.X_SI(I) / GEN_Defaut.VAR_InfoGraph_XY(Me.frmIndex).UnitXFactor _
                        - GEN_Defaut.VAR_InfoGraph_XY(Me.frmIndex).UnitXshift
                Me.TChart.Series(Me.SeriesIndice(5, 2)).Add(Val_Renamed(0), Val_Renamed(1), DAQ_Misc.Anot.Text(I), GEN_Definitions.Color_Red)
            Next I
            With DirectCast(Me.TChart.Series(Me.SeriesIndice(5, 2)), Styles.Line)
                .Pointer.Color = Color.Red
            End With
        End If

        Exit Sub

L0:

    End Sub

    ''' <summary>
    ''' Stores the current bottom (index 0) and left (index 1) axis ranges in AxeMin and AxeMax: the
    ''' data extent for automatic axes, the set limits otherwise. The parameter hides the field of
    ''' the same name.
    ''' </summary>
    Private Sub Actualise_Axes_MinMax(ByRef Val_Renamed() As Double)

        With Me.TChart.Axes.Bottom
            If .Automatic Then
                Me.AxeMin(0) = .MinXValue
                Me.AxeMax(0) = .MaxXValue

                If GEN_Defaut.VAR_InfoGraph_XY(Me.frmIndex).UnitX = "date" Then
                    ' A date axis whose range is 0 to 0 gets one black point at the negated
                    ' values, so it has a non-zero range.
                    If Me.AxeMin(0) = 0 And Me.AxeMax(0) = 0 Then
                        Me.TChart.Series(0).Add(-Val_Renamed(Me.iX), -Val_Renamed(Me.iY), "", Color.Black)
                    End If
                Else
                    ' A logarithmic axis cannot start at 0, so the minimum is taken as the axis
                    ' value at the other axis position.
                    If .Logarithmic And Me.AxeMin(0) = 0 Then
                        Dim Pos As Double = Me.TChart.Axes.Left.Position
                        Me.AxeMin(0) = .CalcPosPoint(Pos)
                    End If
                End If

            Else
                Me.AxeMin(0) = .Minimum
                Me.AxeMax(0) = .Maximum

            End If
        End With

        With Me.TChart.Axes.Left
            If .Automatic Then
                Me.AxeMin(1) = .MinYValue
                Me.AxeMax(1) = .MaxYValue
                If GEN_Defaut.VAR_InfoGraph_XY(Me.frmIndex).UnitY = "date" Then
                    If Me.AxeMin(1) = 0 And Me.AxeMax(1) = 0 Then
                        Me.TChart.Series(1).Add(-Val_Renamed(Me.iX), -Val_Renamed(Me.iY), "", Color.Black)
                    End If
                Else
                    If .Logarithmic And Me.AxeMin(1) = 0 Then
                        Dim Pos As Double = Me.TChart.Axes.Bottom.Position
                        Me.AxeMin(1) = .CalcPosPoint(Pos)
                    End If
                End If

            Else
                Me.AxeMin(1) = .Minimum
                Me.AxeMax(1) = .Maximum

            End If
        End With

    End Sub

    ''' <summary>
    ''' Draws bloc-time markers as width-1 bars in series (5, 2): vertical bars on bottom/right axes
    ''' when not transposed, horizontal bars on top/left otherwise; a series of the wrong type
    ''' raises an error and the method ends silently.
    ''' </summary>
    Private Sub Actualise_BlocTimes()

        On Error GoTo L0

        If GEN_Defaut.VAR_GraphData(Me.frmIndex).BlocTimes_NbPoints = 0 Then Exit Sub

        Dim I As Integer

        If Me.iX = 0 Then

            With DirectCast(Me.TChart.Series(Me.SeriesIndice(5, 2)), Styles.Bar)
                .HorizAxis = HorizontalAxis.Bottom
                .VertAxis = VerticalAxis.Right
                .CustomBarWidth = 1
                .Marks.Style = MarksStyles.Label
                .Marks.MultiLine = True
                .UseOrigin = False
            End With
        Else
            With DirectCast(Me.TChart.Series(Me.SeriesIndice(5, 2)), Styles.HorizBar)
                .HorizAxis = HorizontalAxis.Top
                .VertAxis = VerticalAxis.Left
                .CustomBarWidth = 1
                .Marks.Style = MarksStyles.Label
                .Marks.MultiLine = True
                .UseOrigin = False
            End With
        End If

        ' Bar length is 200/3 times the right axis maximum, e.g. a maximum of 3 gives 200.
        Val_Renamed(1) = 200 / 3 * Me.TChart.Axes.Right.Maximum
        For I = 1 To GEN_Defaut.VAR_GraphData(Me.frmIndex).BlocTimes_NbPoints
            Val_Renamed(0) = GEN_Defaut.VAR_GraphData(Me.frmIndex).BlocTimes_Value(I, 0)
            Me.TChart.Series(Me.SeriesIndice(5, 2)).Add(Val_Renamed(Me.iX), Val_Renamed(Me.iY), "", GEN_Definitions.Color_Red)
        Next I

        Exit Sub

L0:

    End Sub

    ''' <summary>
    ''' Fills the backup curves of variant iVar; in Memory mode every curve from NbCurves down to 1
    ''' is drawn, otherwise only the last one.
    ''' </summary>
    Private Sub Actualise_CurveBackUp(ByRef data As GEN_Definitions.GraphData, ByRef iVar As Integer)

        On Error GoTo L0

        Dim NbPoints As Integer
        Dim NbCurves As Integer
        Dim Icurve As Integer
        Dim I As Integer
        Dim J As Integer

        NbPoints = data.CurveBackUp_NbPoints
        If NbPoints <= 0 Then Exit Sub
        NbCurves = data.CurveBackUp_NbCurves
        ' NbCurves 0 is treated as a single curve.
        If NbCurves = 0 Then NbCurves = 1
        Dim jmin As Integer
        If GEN_Defaut.VAR_DisplayGraph_XY(Me.frmIndex).Memory Then
            jmin = 1
        Else
            jmin = NbCurves
        End If

        Dim TeechartTemp As Styles.Line

        For J = NbCurves To jmin Step -1

            ' The last curve uses the base series; each earlier one is cloned from it and tagged
            ' with "_J", e.g. NbCurves 3 gives the base series for J=3 and clones tagged "_2" and
            ' "_1", which Active_Series then shows only in Memory mode.
            If J = NbCurves Then
                Icurve = Me.SeriesIndice(3, iVar)
            Else
                TeechartTemp = New Styles.Line
                TeechartTemp.Assign(Me.TChart.Series(Me.SeriesIndice(3, iVar)))
                Me.TChart.Series.Add(TeechartTemp)
                Icurve = Me.TChart.Series.Count - 1
                Me.TChart.Series(Icurve).Tag = Me.TChart.Series(Me.SeriesIndice(3, iVar)).Tag.ToString _
                    & "_" & CStr(J)

            End If

            Me.TChart.Series(Icurve).Clear()

            For I = 1 To NbPoints
                Val_Renamed(0) = data.CurveBackUp_Value_X(I, J)
                Val_Renamed(1) = data.CurveBackUp_Value_Y(I, J)
                ' Points whose code is 0 or negative are skipped.
                If data.CurveBackUp_Value_Code(I, J) > 0 Then
                    Me.TChart.Series(Icurve).Add(Val_Renamed(Me.iX), Val_Renamed(Me.iY))
                End If
            Next I
        Next J

        Exit Sub

L0:

    End Sub

    ''' <summary>
    ''' Fills the edit-point series of variant iVar; a single curve reads EditPoints_Value, several
    ''' curves read EditPoints_Value_X/Y with one column per curve.
    ''' </summary>
    Private Sub Actualise_EditPoints(ByRef data As GEN_Definitions.GraphData, ByRef iVar As Integer)

        On Error GoTo L0

        Dim NbPoints As Integer
        Dim NbCurves As Integer
        Dim Icurve As Integer
        Dim I As Integer
        Dim J As Integer
        Dim TChartTemp As Styles.Line

        NbPoints = data.EditPoints_NbPoints
        If NbPoints = 0 Then Exit Sub

        NbCurves = data.EditPoints_NbCurves
        If NbCurves = 0 Then NbCurves = 1


        If NbCurves = 1 Then
            Icurve = Me.SeriesIndice(0, iVar)
            Me.TChart.Series(Icurve).Clear()

            For I = 1 To NbPoints
                Val_Renamed(0) = data.EditPoints_Value(1, I)
                Val_Renamed(1) = data.EditPoints_Value(2, I)
                Me.TChart.Series(Icurve).Add(Val_Renamed(Me.iX), Val_Renamed(Me.iY))
            Next I
        Else


            ' Series count taken once before the loop: when exactly 21 series exist every curve
            ' gets a new clone, otherwise curve J reuses series 20+J.
            Dim NbAllCurves As Integer = Me.TChart.SeriesCount
            If Not (GEN_Defaut.VAR_DisplayGraph_XY(Me.frmIndex).NbAxesY <= 1) Then
                'bouclage sur le nb de courbes
                For J = 1 To NbCurves
                    If NbAllCurves = 21 Then
                        TChartTemp = New Line
                        TChartTemp.Assign(Me.TChart.Series(Me.SeriesIndice(0, iVar)))
                        Me.TChart.Series.Add(TChartTemp)
                        Icurve = Me.TChart.Series.Count - 1
                        Me.TChart.Series(Icurve).Tag = Me.TChart.Series(Me.SeriesIndice(0, iVar)).Tag.ToString _
                            & "_" & CStr(J)
                    Else
                        Icurve = 20 + J
                    End If


                    'vidage
                    Me.TChart.Series(Icurve).Clear()

                    ' A curve is filled only when its multi-axis checkbox is set and the code of
                    ' its first point is positive; its points are then added as whole arrays,
                    ' without going through iX and iY.
                    If GEN_Defaut.DisplayGraph_MultiAxes(Me.iDisplay_MultiAxes).EditPoints_Renamed(J) Then
                        'ajout des points
                        If data.EditPoints_Value_Code(1, J) > 0 Then
                            Dim X(NbPoints - 1) As Double
                            Dim Y(NbPoints - 1) As Double

                            For I = 1 To NbPoints
                                X(I - 1) = data.EditPoints_Value_X(I, J)
                                Y(I - 1) = data.EditPoints_Value_Y(I, J)
                            Next I

                            Me.TChart.Series(Icurve).Add(X, Y)

                        End If
                    End If
                Next J
            Else

                For J = 1 To NbCurves

                    ' Single-axis case: curve 1 uses the base series and each further curve gets a
                    ' clone tagged "_J"; points with code 0 or above are kept, unlike the backup
                    ' curves, which need a code above 0.
                    If J = 1 Then
                        Icurve = Me.SeriesIndice(0, iVar)
                    Else
                        TChartTemp = New Line
                        TChartTemp.Assign(Me.TChart.Series(Me.SeriesIndice(0, iVar)))
                        Me.TChart.Series.Add(TChartTemp)
                        Icurve = Me.TChart.Series.Count - 1
                        Me.TChart.Series(Icurve).Tag = Me.TChart.Series(Me.SeriesIndice(0, iVar)).Tag.ToString _
                            & "_" & CStr(J)
                    End If


                    Me.TChart.Series(Icurve).Clear()

                    For I = 1 To NbPoints
                        Val_Renamed(0) = data.EditPoints_Value_X(I, J)
                        Val_Renamed(1) = data.EditPoints_Value_Y(I, J)
                        If data.EditPoints_Value_Code(I, J) >= 0 Then Me.TChart.Series(Icurve).Add(Val_Renamed(Me.iX), Val_Renamed(Me.iY))
                    Next I
                Next J

            End If

        End If

        Exit Sub

L0:

    End Sub

    ''' <summary>
    ''' Writes a dragged point back into the global edit points; succes is False when a unit factor
    ''' is not positive or the form or series does not take moved points.
    ''' </summary>
    Private Sub Actualise_EditPoints_From_Moved_Points(ByRef I_Serie As Integer, ByRef I_Pts As Integer,
                                                        ByRef Xmove As Double, ByRef Ymove As Double, ByRef succes As Boolean)

        Dim A As Double, B As Double, C As Double, D As Double


        Dim IndiceSave As Integer


        succes = True

        With GEN_Defaut.VAR_InfoGraph_XY(Me.frmIndex)

            If Not .UnitXFactor > 1.0E-30 Then
                GoTo L0
            Else
                ' With iX=0, iY=1 the stored values become Xmove*UnitXFactor+UnitXshift and
                ' Ymove*UnitYFactor+UnitYshift; transposed, the X and Y factors and shifts swap,
                ' e.g. Xmove 4, factor 2, shift 1 gives 9.
                B = Me.iY / .UnitXFactor + Me.iX / .UnitYFactor
            End If

            If .UnitYFactor > 1.0E-30 Then
                D = Me.iY / .UnitYFactor + Me.iX / .UnitXFactor
            Else
                GoTo L0
            End If
            A = -Me.iY * .UnitXshift - Me.iX * .UnitYshift
            C = -Me.iY * .UnitYshift - Me.iX * .UnitXshift

        End With

        ' Indice is global and changed below, so both exit paths put the saved value back.
        IndiceSave = GEN_Definitions.Indice
        Select Case Me.frmIndex
            ' Forms 4 and 54 accept only the Ref series (set 2) and the NonRef series (set 3);
            ' forms 54 and 51 also replace the vertical-axis coordinate v with 1-v, e.g. 0.3
            ' becomes 0.7.
            Case 4, 54

                Select Case I_Serie
                    Case Me.SeriesIndice(0, 1)
                        GEN_Definitions.Indice = 2
                    Case Me.SeriesIndice(0, 2)
                        GEN_Definitions.Indice = 3
                    Case Else
                        GoTo L0
                End Select
                If Me.frmIndex = 54 Then
                    If Me.iX = 1 Then
                        Ymove = 1 - Ymove
                    Else
                        Xmove = 1 - Xmove
                    End If
                End If
            ' Forms 1 and 51 accept any of the three edit series and always write set 1.
            Case 1, 51

                Select Case I_Serie
                    Case Me.SeriesIndice(0, 0) _
                    , Me.SeriesIndice(0, 1) _
                    , Me.SeriesIndice(0, 2)

                        GEN_Definitions.Indice = 1
                    Case Else
                        GoTo L0
                End Select
                If Me.frmIndex = 51 Then
                    If Me.iX = 1 Then
                        Ymove = 1 - Ymove
                    Else
                        Xmove = 1 - Xmove
                    End If
                End If

            Case Else
                GoTo L0

        End Select

        With GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice)
            .Values_SI(Me.iX + 1, I_Pts + 1) = Xmove / B - A
            .Values_SI(Me.iY + 1, I_Pts + 1) = Ymove / D - C

            ' The point's code in row 3 is forced to zero or below.
            .Values_SI(3, I_Pts + 1) = -Math.Abs(.Values_SI(3, I_Pts + 1))

            GEN_Fonctions.Div_Reclass_TwoDim(.Values_SI, 3, .NbPoints)

            ' The first and last columns after Div_Reclass_TwoDim give the lower and larger X/Y
            ' values, and the X bounds are copied to VAR_InfoProperties of the same set.
            .LowerX_Values_SI = .Values_SI(1, 1)
            .LowerY_Values_SI = .Values_SI(2, 1)
            .LargerX_Values_SI = .Values_SI(1, .NbPoints)
            .LargerY_Values_SI = .Values_SI(2, .NbPoints)

            With GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice)
                .LowerX_Values_SI = GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice).LowerX_Values_SI
                .LargerX_Values_SI = GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice).LargerX_Values_SI
            End With

        End With

        ' Select_Moteur runs with Flag_Move_Pts and Fit_Asked set; Flag_Move_Pts is cleared again
        ' once it returns.
        GEN_Defaut.Navigation.Flag_Move_Pts = True
        GEN_Defaut.Navigation.Fit_Asked = True
        GEN_Selection_FULL.Select_Moteur()

        GEN_Defaut.Navigation.Flag_Move_Pts = False
        GEN_Definitions.Indice = IndiceSave
        Exit Sub

L0:

        GEN_Definitions.Indice = IndiceSave
        succes = False

    End Sub

    ''' <summary>
    ''' Adds a new electrode bar series on each call, tagged with series 1's tag plus "_Electrodes"
    ''' and styled like the bloc-time bars, with blue bars 1000 times the right axis maximum long.
    ''' </summary>
    Private Sub Actualise_Electrodes()

        On Error GoTo L0

        If GEN_Defaut.VAR_GraphData(Me.frmIndex).Electrodes_NbPoints = 0 Then Exit Sub

        Dim Icurve As Integer
        Dim I As Integer

        Dim TchartTemp As Styles.Series
        If Me.iX = 0 Then
            TchartTemp = New Styles.Bar
        Else
            TchartTemp = New Styles.HorizBar
        End If
        TchartTemp.Assign(Me.TChart.Series(Icurve))

        Me.TChart.Series.Add(TchartTemp)
        Icurve = Me.TChart.Series.Count - 1
        Me.TChart.Series(Icurve).Tag = Me.TChart.Series(1).Tag & "_Electrodes"


        If Me.iX = 0 Then

            With DirectCast(Me.TChart.Series(Icurve), Styles.Bar)
                .HorizAxis = HorizontalAxis.Bottom
                .VertAxis = VerticalAxis.Right
                .CustomBarWidth = 1
                .Marks.Style = MarksStyles.Label
                .Marks.MultiLine = True
                .UseOrigin = False
            End With
            Me.TChart.Series(Icurve) = TchartTemp
        Else
            With DirectCast(Me.TChart.Series(Icurve), Styles.HorizBar)
                .HorizAxis = HorizontalAxis.Top
                .VertAxis = VerticalAxis.Left
                .CustomBarWidth = 1
                .Marks.Style = MarksStyles.Label
                .Marks.MultiLine = True
                .UseOrigin = False
            End With
            Me.TChart.Series(Icurve) = TchartTemp
        End If

        Val_Renamed(1) = 1000 * Me.TChart.Axes.Right.Maximum
        For I = 1 To GEN_Defaut.VAR_GraphData(Me.frmIndex).Electrodes_NbPoints
            Val_Renamed(0) = GEN_Defaut.VAR_GraphData(Me.frmIndex).Electrodes_Value(I)
            Me.TChart.Series(Icurve).Add(Val_Renamed(Me.iX), Val_Renamed(Me.iY), "", System.Drawing.Color.Blue)
        Next I

        Exit Sub

L0:

    End Sub

#End Region

    Public Sub Actualise_Frames()

    End Sub

End Class
