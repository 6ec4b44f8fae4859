' Refreshes an XY TeeChart graph window from shared per-window settings and data arrays indexed by
' frmIndex. Actualise_Graph drives the refresh: it refills the data series through
' Actualise_Series, rebuilds the SeriesIndice table from series tags, sets up the origin,
' reticule, annotation and label series, and then positions extra Y axes and their floating
' legends through Actualise_MultiAxe. Series slots are fixed by position: 0 is the origin, 1 is
' the origin line or pressure sensors, 2 and 3 are the reticule, 6 to 20 are data categories
' located through SeriesIndice, and 21 onward hold one series per extra Y axis. Val_Renamed is a
' shared two-slot buffer, and iX/iY decide which slot is plotted as X and which as Y.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Steema.TeeChart
Imports Steema.TeeChart.Styles
Imports Steema.TeeChart.Tools
Imports Newtonsoft.Json

Partial Public Class frmGEN_Graph_XY
    Inherits System.Windows.Forms.Form

    'Variables / axes
    Dim frmReticule_value As Double
    ''' <summary>
    ''' Axis label formats seen on the previous refresh; comparing them with the current formats
    ''' shows whether series labels must be rebuilt.
    ''' </summary>
    Dim AxeX_F As String, AxeY_F() As String
    ''' <summary>
    ''' Set when any axis format changed; it is combined with Or, so this file never clears it once
    ''' it is set.
    ''' </summary>
    Dim FlagActuLabels As Boolean
    'Multiaxes
    Dim CustomLegends() As MultiAxesLegend

    ''' <summary>
    ''' Exits unless this window is visible and Indice matches frmIndex. NoCurveActu skips refilling
    ''' the data series but still reapplies display, axes, reticule and legends.
    ''' </summary>
    Public Sub Actualise_Graph(Optional ByRef NoCurveActu As Boolean = False)

        Dim f As String, iAxisx As Integer

        ' pas actif 
        If VAR_DisplayGraph_XY(frmIndex).Visible = False Then Exit Sub
        'pas d'indice
        If Indice = 0 Then Exit Sub
        'pas le bon indice
        If Indice <> frmIndex Then Exit Sub

        'Def du series actives 
        Active_Series()

        'def des series
        If NoCurveActu = False Then Actualise_Series()
        'Definition des series d'actualisation des points et lignes
        For iAxisx = 6 To TChart.Series.Count - 1
            ' Series 0 to 5 are fixed helper series, so only data and extra-axis series get point
            ' and line settings here.
            Actualise_Actualisation_Points_Lines(VAR_DisplayGraph_XY(frmIndex), iAxisx)
        Next iAxisx

        'Def générale du graph
        With TChart
            GEN_Graph_Display_Commun(VAR_DisplayGraph_XY(frmIndex), VAR_InfoGraph_XY(frmIndex), TChart)

            'Def speciale au graphs de type XY
            For iAxisx = 0 To TChart.Series.Count - 1
                ' Option Compare Text makes the "date" test case-insensitive. Only active series
                ' have their DateTime flag changed.
                If VAR_InfoGraph_XY(frmIndex).UnitX = "date" Then
                    If .Series(iAxisx).Active Then .Series(iAxisx).XValues.DateTime = True
                Else
                    If .Series(iAxisx).Active Then .Series(iAxisx).XValues.DateTime = False
                End If
                If VAR_InfoGraph_XY(frmIndex).UnitY = "date" Then
                    If .Series(iAxisx).Active Then .Series(iAxisx).YValues.DateTime = True
                Else
                    If .Series(iAxisx).Active Then .Series(iAxisx).YValues.DateTime = False
                End If
            Next iAxisx
        End With

        'def des sous titres
        If IsNothing(GEN_Info.SampleName) Then GEN_Info.SampleName = ""
        ' Replacing Nothing with "" lets the string comparisons and concatenations below run
        ' without a null check.
        If IsNothing(GEN_Info.Categorie) Then GEN_Info.Categorie = ""
        If IsNothing(GEN_Info.SousCategorie) Then GEN_Info.SousCategorie = ""
        If IsNothing(VAR_InfoProperties(frmIndex).Name) Then VAR_InfoProperties(frmIndex).Name = ""


        ' CentriVinci and darcypress windows keep whatever header they already have.
        Select Case GEN_Info.SousCategorie
            Case "CentriVinci", "darcypress"
            Case Else 'Def du titre de la fenetre
                If IsNothing(VAR_InfoGraph_XY(frmIndex).Title) Then VAR_InfoGraph_XY(frmIndex).Title = ""
                If GEN_Info.SampleName <> "" Then
                    ' For example, a Title of "Pressure" and a SampleName of "S1" give the header
                    ' "Pressure - S1".
                    frmVAR_Graph_XY(frmIndex).TChart.Header.Text = VAR_InfoGraph_XY(frmIndex).Title + " - " + GEN_Info.SampleName
                Else
                    frmVAR_Graph_XY(frmIndex).TChart.Header.Text = VAR_InfoGraph_XY(frmIndex).Title
                End If
        End Select

        'graph multi axes
        If VAR_DisplayGraph_XY(frmIndex).NbAxesY > 1 Then Graph_Display_MultipleAxis()

        'test sur les labels
        f = AxeX_F
        ' Records the bottom axis's current format, taking DateTimeFormat for date axes and
        ' ValueFormat otherwise.
        With TChart.Axes.Bottom
            If .IsDateTime Then
                AxeX_F = .Labels.DateTimeFormat
            Else
                AxeX_F = .Labels.ValueFormat
            End If
        End With

        ' For example, if the previous format was "0.00" and the axis now uses "0.0", the strings
        ' differ and the labels are flagged for rebuilding.
        FlagActuLabels = FlagActuLabels Or Not (f = AxeX_F)

        ' Preserve keeps the formats from the previous refresh so they can be compared. Slot 0
        ' stands for the left axis and higher slots stand for custom axes.
        ReDim Preserve AxeY_F(VAR_DisplayGraph_XY(frmIndex).NbAxesY - 1)
        For iAxisx = 0 To VAR_DisplayGraph_XY(frmIndex).NbAxesY - 1
            f = AxeY_F(iAxisx)
            Dim yAxis As Axis = TChart.Axes.Left
            ' Extra axes are reached through AxisIndice. An index beyond its bounds falls back to
            ' the left axis.
            If iAxisx > 0 AndAlso iAxisx <= UBound(AxisIndice) Then yAxis = TChart.Axes.Custom(AxisIndice(iAxisx))
            With yAxis
                If .IsDateTime Then
                    AxeY_F(iAxisx) = .Labels.DateTimeFormat
                Else
                    AxeY_F(iAxisx) = .Labels.ValueFormat
                End If
            End With
            FlagActuLabels = FlagActuLabels Or Not (f = AxeY_F(iAxisx))
        Next iAxisx

        ' Adds " (zoom)" to the window caption while a saved zoom is active for this window.
        If SaveZoom_XY(frmIndex).Zoom_Enabled Then
            Me.Text = VAR_InfoProperties(frmIndex).Name & " (zoom)"
        Else
            Me.Text = VAR_InfoProperties(frmIndex).Name
        End If

        ' recherche des indices
        Actualise_Series_Indice()

        ' For date units, points are shifted by UnitXshift/UnitYshift, so the origin and the axis
        ' limits use the same offsets.
        Val_Renamed(0) = 0
        Val_Renamed(1) = 0
        If VAR_InfoGraph_XY(frmIndex).UnitX = "date" Then Val_Renamed(0) = VAR_InfoGraph_XY(frmIndex).UnitXshift
        If VAR_InfoGraph_XY(frmIndex).UnitY = "date" Then Val_Renamed(1) = VAR_InfoGraph_XY(frmIndex).UnitYshift

        'origine 
        TChart.Series(0).Active = VAR_DisplayGraph_XY(frmIndex).Origine 'origine
        If TChart.Series(0).Active Then
            ' The origin is drawn at the negated shift. For example, with UnitX "date" and
            ' UnitXshift 100 and the default mapping, the point is at X = -100.
            TChart.Series(0).Add(-Val_Renamed(iX), -Val_Renamed(iY), "", Color.Black)
            TChart.Series(0).Marks.Visible = False
        End If

        'origine pour deux phase
        If GEN_Info.Categorie = "Two Phase Flow" Then
            Select Case frmIndex
                ' For windows 1, 51 and 94, series 1 gets two identical points at the shifted
                ' origin.
                Case 1, 51, 94 ' cest la line en cas daudscan
                    TChart.Series(1).Active = VAR_DisplayGraph_XY(frmIndex).Origine_Line 'origine
                    If TChart.Series(1).Active Then
                        TChart.Series(1).Add(-Val_Renamed(iX), -Val_Renamed(iY), "", Color.Black)
                        TChart.Series(1).Add(-Val_Renamed(iX), -Val_Renamed(iY), "", Color.Black)
                        TChart.Series(1).Marks.Visible = False
                    End If
                Case Else
                    ' In every other Two Phase Flow window, series 1 shows the pressure sensors
                    ' and is filled only when Psensors is on.
                    TChart.Series(1).Active = VAR_DisplayGraph_XY(frmIndex).Psensors 'pour two phase
                    If VAR_DisplayGraph_XY(frmIndex).Psensors Then
                        Actualise_Psensors()
                    End If
                    TChart.Series(1).Marks.Visible = False 'origine


            End Select


        End If

        ' Stretches the chart over the whole client area before the axis limits are computed.
        Me.TChart.SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)

        Actualise_Axes_MinMax(Val_Renamed)

        'Anot
        TChart.Series(SeriesIndice(5, 2)).Active = VAR_DisplayGraph_XY(frmIndex).BlocTimes
        ' The same series slot, SeriesIndice(5, 2), holds annotations when FlagAnot is set and
        ' block times otherwise.
        If FlagAnot Then
            If VAR_DisplayGraph_XY(frmIndex).BlocTimes Then Actualise_Anot()
        Else
            If VAR_DisplayGraph_XY(frmIndex).BlocTimes Then Actualise_BlocTimes()
        End If

        'Reticule
        If VAR_DisplayGraph_XY(frmIndex).Reticule Then Actualise_Reticule()
        ' The reticule's points are rebuilt only when it is on, but the visibility of both series
        ' always follows the setting.
        TChart.Series(3).Active = VAR_DisplayGraph_XY(frmIndex).Reticule 'reticule
        TChart.Series(2).Active = VAR_DisplayGraph_XY(frmIndex).Reticule 'reticule

        'Labels
        If FlagActuLabels Then Actualise_Series_Labels()

        Actualise_Tools()

        ' Floating legends are used only when custom axes exist. The chart is repainted first, and
        ' then each legend is drawn against its series' vertical axis.
        If TChart.Axes.Custom.Count > 0 Then
            Dim skip As Boolean
            TChart.Refresh()

            For Each s As Series In TChart.Series
                ' With no legends yet, hidden series are skipped. Otherwise a series that already
                ' owns a legend is skipped, and its legend's visibility is copied from the series.
                If CustomLegends Is Nothing Then
                    skip = Not s.Visible
                Else
                    skip = False
                    For Each lg As MultiAxesLegend In CustomLegends
                        If lg.Serie Is s Then
                            skip = True
                            lg.Legend.Visible = s.Visible
                            Exit For
                        End If
                    Next
                End If
                ' On the first pass this creates a legend for each visible series. On later passes
                ' it creates one only for visible series that have no legend yet.
                If (Not skip) And s.Visible Then
                    If CustomLegends Is Nothing Then
                        ReDim CustomLegends(0)
                    Else
                        ' Grows the array by one slot. For example, Length 3 becomes indices 0 to
                        ' 3, and the new legend goes in slot 3.
                        ReDim Preserve CustomLegends(CustomLegends.Length)
                    End If
                    CustomLegends(CustomLegends.Length - 1) = New MultiAxesLegend
                    CustomLegends(CustomLegends.Length - 1).Serie = s
                    CustomLegends(CustomLegends.Length - 1).Parent = Me
                    CustomLegends(CustomLegends.Length - 1).Axis = s.GetVertAxis
                    CustomLegends(CustomLegends.Length - 1).DrawLegend()
                End If
            Next
            Actualise_MultiAxe()

        End If

    End Sub
    ''' <summary>
    ''' Stacks the visible custom axes to the left of the chart, Lmarge pixels apart, widens the
    ''' panel's left margin to make room, and then redraws the floating legends.
    ''' </summary>
    Private Sub Actualise_MultiAxe()

        Dim iAxis As Integer
        Dim Lmarge As Integer
        Dim pLeft As Integer
        Dim LAxisTemp() As Axis
        Dim iVaxis As Integer

        If TChart.Axes.Custom.Count < 1 Then Exit Sub
        ' A series must exist at index 21, the first extra-axis series, because its Active flag is
        ' read below.
        If TChart.Series.Count <= 21 Then Exit Sub

        For iAxis = 0 To TChart.Axes.Custom.Count - 1
            If TChart.Axes.Custom(iAxis).Visible Then
                iVaxis = iVaxis + 1
                ' pLeft counts the collected axes here and is reused as a pixel position
                ' afterwards.
                ReDim Preserve LAxisTemp(pLeft)
                LAxisTemp(pLeft) = TChart.Axes.Custom(iAxis)
                pLeft = pLeft + 1
            End If
        Next iAxis

        With TChart.Axes.Left
            ' Width of one axis strip. For example, a title font size of 8 and a label CustomSize
            ' of 6 give 8*3 + 6 = 30 pixels.
            Lmarge = .Title.Font.Size * 3 + .Labels.CustomSize
            pLeft = CInt(.RelativePosition)
            ' When series 21 is hidden, pLeft starts at Lmarge, so the first custom axis sits at
            ' relative position 0.
            If TChart.Series(21).Active = False Then pLeft = Lmarge
        End With

        If iVaxis > 0 Then
            ' The margin is a percentage of the form width. For example, Lmarge 30 with 2 visible
            ' axes on a 600-pixel form gives 30*2*100/600 = 10, plus the configured MarginLeft.
            TChart.Panel.MarginLeft = CInt(((Lmarge * iVaxis * 100) / Me.Width) + VAR_DisplayGraph_XY(frmIndex).MarginLeft)


            For iAxis = 0 To iVaxis - 1
                With LAxisTemp(iAxis)
                    .PositionUnits = Steema.TeeChart.PositionUnits.Pixels
                    ' Each axis sits Lmarge pixels further left than the previous one. Starting
                    ' from pLeft 0 with Lmarge 30, the positions are -30, -60, and so on.
                    .RelativePosition = (pLeft - Lmarge)
                    pLeft = CInt(.RelativePosition)
                    .Title.Top = TChart.Axes.Left.Title.Top
                End With
            Next iAxis


        Else
            ' With no visible custom axis, the margin is 5000 / Width percent, which is about 50
            ' pixels.
            TChart.Panel.MarginLeft = CInt(5000 / Me.Width)
        End If
        ' Legends are redrawn after the axes move so that they follow the new axis positions.
        If Not (CustomLegends Is Nothing) Then
            For Each lg As MultiAxesLegend In CustomLegends
                lg.DrawLegend()
            Next
        End If
    End Sub

    ''' <summary>
    ''' The clipboard copy and the file export are checked separately, so both can happen in one
    ''' call.
    ''' </summary>
    Public Sub Graph_Export()

        If GEN_Defaut.GEN_Info.Graph_PrintPreview Then
        End If

        If GEN_Defaut.GEN_Info.GraphExport_Clip Then
            GEN_Graph_Copy_Clipboard(TChart)
        End If

        If GEN_Defaut.GEN_Info.GraphExport_File Then
            GEN_ExportGraph_XY(TChart)
        End If
    End Sub

    ''' <summary>
    ''' Plots the knot points into the series at SeriesIndice(5, 1). Knot_Value row 1 holds X and
    ''' row 2 holds Y, indexed from 1.
    ''' </summary>
    Private Sub Actualise_Knots()

        Dim Nb As Integer, i As Integer

        ' Any error, such as a bad index, ends the procedure quietly and leaves the points added
        ' so far.
        On Error GoTo SortieProcedure
        With VAR_GraphData(frmIndex)
            Nb = .Knots_NbPoints

            ' With no knots the series is left untouched. When called from Actualise_Series, it
            ' has already been cleared.
            If Nb = 0 Then
                Exit Sub
            End If
            TChart.Series(SeriesIndice(5, 1)).Clear()
            For i = 1 To Nb
                Val_Renamed(0) = .Knots_Value(1, i)
                Val_Renamed(1) = .Knots_Value(2, i)
                ' Going through iX/iY swaps the coordinates when the axes association is
                ' X_Left_Y_Bot.
                TChart.Series(SeriesIndice(5, 1)).Add(Val_Renamed(iX), Val_Renamed(iY), "", Color_Blue)
            Next i
        End With
SortieProcedure:
    End Sub

    ''' <summary>
    ''' Applies only to multi-axis graphs. It sets the legend layout and tags each extra-axis series
    ''' with its caption from the cloned multi-axes display settings.
    ''' </summary>
    Public Sub Actualise_Legend(ByRef FlagShow As Boolean)

        Dim i As Integer
        Dim mylegend As DisplayGraph_MultiAxes_def

        If VAR_DisplayGraph_XY(frmIndex).NbAxesY > 1 Then
            mylegend = DisplayGraph_MultiAxes(iDisplay_MultiAxes).Clone
            TChart.Legend.Visible = FlagShow
            TChart.Legend.Alignment = LegendAlignments.Top
            TChart.Legend.Inverted = True
            TChart.Legend.TextStyle = LegendTextStyles.Plain
            TChart.Legend.ResizeChart = FlagShow

            'MultiAxis series Name
            For i = 21 To 20 + VAR_DisplayGraph_XY(frmIndex).NbAxesY
                ' Captions are 1-based. For example, series 21 gets Caption(1) and series 22 gets
                ' Caption(2).
                TChart.Series(i).Tag = mylegend.Caption(i - 20)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Plots optimized points for one data variant. iVar 0 is the current data, 1 the reference
    ''' data and 2 the non-reference data, as passed by Actualise_Series.
    ''' </summary>
    Private Sub Actualise_optimized(ByRef data As GraphData, ByRef iVar As Integer)
        Dim i As Integer, Nb As Integer, simseries As Integer

        On Error GoTo SortieProcedure

        With data
            Nb = .Optimized_NbPoints

            If Nb = 0 Then Exit Sub
            ' Optimized curves use row 4 of SeriesIndice, and the column is the variant.
            simseries = SeriesIndice(4, iVar)

            TChart.Series(simseries).Clear()
            For i = 1 To Nb
                Val_Renamed(0) = .Optimized_Value(1, i)
                Val_Renamed(1) = .Optimized_Value(2, i)
                TChart.Series(simseries).Add(Val_Renamed(iX), Val_Renamed(iY))
            Next i
        End With
SortieProcedure:
    End Sub

    ''' <summary>
    ''' Builds the reticule: series 2 is a two-point line at the reticule value spanning AxeMin to
    ''' AxeMax of the value axis, and series 3 is one point at the far end that carries the value
    ''' mark.
    ''' </summary>
    Public Sub Actualise_Reticule()

        Val_Renamed(0) = VAR_GraphData(frmIndex).Reticule_Value

        If VAR_InfoGraph_XY(frmIndex).UnitX = "date" Then
            ' On date axes the reticule is clamped to the shifted origin. For example, with
            ' UnitXshift 100, a value of -150 becomes -100.
            If Val_Renamed(0) < -VAR_InfoGraph_XY(frmIndex).UnitXshift Then Val_Renamed(0) = -VAR_InfoGraph_XY(frmIndex).UnitXshift
        End If

        Me.frmReticule_value = Val_Renamed(0)

        With TChart
            .Series(2).Clear()
            .Series(3).Clear()
            .Series(2).Marks.Style = MarksStyles.Label
            Val_Renamed(1) = AxeMin(iY)
            ' The first point uses AxeMin and the second uses AxeMax. Both are placed through
            ' iX/iY, so the line stays across the value axis when the axes are swapped.
            .Series(2).Add(Val_Renamed(iX), Val_Renamed(iY), "", Color_Red)
            Val_Renamed(1) = AxeMax(iY)
            .Series(2).Add(Val_Renamed(iX), Val_Renamed(iY), "", Color_Red)

            .Series(3).Add(Val_Renamed(iX), Val_Renamed(iY), "", Color_Red)
            ' When iX is 1, the reticule value is in the Y slot, so the mark shows Value.
            ' Otherwise it shows XValue.
            If iX = 1 Then
                .Series(3).Marks.Style = MarksStyles.Value
            Else
                .Series(3).Marks.Style = MarksStyles.XValue
            End If
        End With
    End Sub

    ''' <summary>
    ''' Clears every series, sets the iX/iY mapping, removes extra series beyond those still needed,
    ''' and then refills each enabled category for the main, reference and non-reference data.
    ''' </summary>
    Private Sub Actualise_Series()
        Dim i As Integer, k As Integer
        'Pas d'affichage 
        If VAR_DisplayGraph_XY(frmIndex).Visible = False Then Exit Sub
        'aucune données reçut 
        If Indice = 0 Then Exit Sub
        'indice erronné 
        If Indice <> frmIndex Then Exit Sub

        'Efface les courbes
        For i = 0 To TChart.Series.Count - 1
            TChart.Series(i).Clear()
        Next i

        ' Multi-axis graphs always use the default mapping, iX = 0 and iY = 1.
        If VAR_DisplayGraph_XY(frmIndex).NbAxesY > 1 Then
            VAR_DisplayGraph_XY(frmIndex).AxesAssociation = ""
        End If
        Select Case VAR_DisplayGraph_XY(frmIndex).AxesAssociation 'determine la relation axe / valeurs 
            Case "X_Left_Y_Bot"
                iX = 1
                iY = 0
            Case Else
                iX = 0
                iY = 1
        End Select

        If VAR_DisplayGraph_XY(frmIndex).NbAxesY > 1 Then
            ' k counts the series kept after index 20. For example, NbAxesY 3 with FlagAnot gives
            ' k = 7, so indices 0 to 27 stay and index 28 onward is removed.
            k = 2 * VAR_DisplayGraph_XY(frmIndex).NbAxesY
        Else
            k = 0
        End If

        If FlagAnot Then
            k = k + 1
        End If

        'Supression des axes additionnels
        With TChart
            If .Series.Count - 1 > 20 + k Then
                For i = .Series.Count - 1 To 21 + k Step -1
                    .Series.RemoveAt(i)
                Next i
            End If
            For i = 1 To TChart.Series.Count - 1
                ' With no sorting, points stay in the order they are added, so lines follow the
                ' data order instead of increasing X. Series 0 is not changed.
                .Series(i).XValues.Order = ValueListOrder.None
            Next
        End With

        With VAR_DisplayGraph_XY(frmIndex)
            If .knots Then Actualise_Knots()

            ' points experimentaux 
            If .EditPoints_Renamed Then Actualise_EditPoints(VAR_GraphData(frmIndex), 0)
            ' The second argument selects the SeriesIndice column: 0 for current data, 1 for the
            ' reference data, 2 for the non-reference data.
            If .Editpoints_Ref Then Actualise_EditPoints(VAR_GraphData_Ref(frmIndex), 1)
            If .Editpoints_NonRef Then Actualise_EditPoints(VAR_GraphData_NonRef(frmIndex), 2)

            If .Analytical Then Actualise_Analytical(VAR_GraphData(frmIndex), 0)
            If .Analytical_Ref Then Actualise_Analytical(VAR_GraphData_Ref(frmIndex), 1)
            If .Analytical_NonRef Then Actualise_Analytical(VAR_GraphData_NonRef(frmIndex), 2)

            If .Simulation Then Actualise_simulation(VAR_GraphData(frmIndex), 0)
            If .Simulation_Ref Then Actualise_simulation(VAR_GraphData_Ref(frmIndex), 1)
            If .Simulation_NonRef Then Actualise_simulation(VAR_GraphData_NonRef(frmIndex), 2)

            If .CurveBackUp Then Actualise_CurveBackUp(VAR_GraphData(frmIndex), 0)
            If .CurveBackUp_Ref Then Actualise_CurveBackUp(VAR_GraphData_Ref(frmIndex), 1)
            If .CurveBackUp_NonRef Then Actualise_CurveBackUp(VAR_GraphData_NonRef(frmIndex), 2)

            If .Optimized Then Actualise_optimized(VAR_GraphData(frmIndex), 0)
            If .Optimized_Ref Then Actualise_optimized(VAR_GraphData_Ref(frmIndex), 1)
            If .Optimized_NonRef Then Actualise_optimized(VAR_GraphData_NonRef(frmIndex), 2)
        End With


    End Sub
    ''' <summary>
    ''' Rebuilds the SeriesIndice table from the tags "seriesN" on series 6 to 20. A tag that does
    ''' not reduce to an integer makes CInt throw, because this procedure has no error handling.
    ''' </summary>
    Private Sub Actualise_Series_Indice()
        Dim Indice_temporaire As Integer
        Dim i As Integer

        For i = 6 To 20 'boucle sur tout les noms de tag des series 
            'recherche de la valeur contenue dans leur tag
            Indice_temporaire = CInt(Replace((frmVAR_Graph_XY(frmIndex).TChart.Series(i).Tag.ToString), "series", ""))
            'affection de la valeur
            Select Case Indice_temporaire
                ' For example, the tag "series13" on series 9 falls in 12 to 14 and sets
                ' SeriesIndice(2, 1) = 9. Tags 4 and 5 fill row 5, columns 1 and 2.
                Case 4 To 5
                    SeriesIndice(5, Indice_temporaire - 3) = i
                Case 6 To 8
                    SeriesIndice(0, Indice_temporaire - 6) = i
                Case 9 To 11
                    SeriesIndice(1, Indice_temporaire - 9) = i
                Case 12 To 14
                    SeriesIndice(2, Indice_temporaire - 12) = i
                Case 15 To 17
                    SeriesIndice(3, Indice_temporaire - 15) = i
                Case 18 To 20
                    SeriesIndice(4, Indice_temporaire - 18) = i
            End Select
        Next i
    End Sub
    ''' <summary>
    ''' Sets the mark style of each series slot. For annotations, it also reads the X values and
    ''' converts them to pixel positions on the bottom axis.
    ''' </summary>
    Private Sub Actualise_Series_Labels()

        Dim i As Integer, nbpoint_bloctime As Integer, f As String
        Dim NbBloctimes As Integer, iPoint As Integer
        Dim Label_Value(1) As Object
        Dim Valx() As Object
        Dim Reticules_Pos(1) As Double
        Dim maxseries As Integer

        ' Every failing statement is skipped, so a missing series index does not stop the rest of
        ' the procedure.
        On Error Resume Next
        maxseries = TChart.Series.Count

        i = 1
        With TChart.Series(i)
            .Marks.Style = Steema.TeeChart.Styles.MarksStyles.XValue
            nbpoint_bloctime = .Count
        End With

        i = 3
        With TChart.Series(i)
            .Marks.Style = Steema.TeeChart.Styles.MarksStyles.Label
        End With

        For i = 4 To 5
            With TChart.Series(i)
                .Marks.Style = Steema.TeeChart.Styles.MarksStyles.XValue
                .Marks.Visible = False
                nbpoint_bloctime = .Count
            End With
        Next i
        ReDim Valx(1)

        For i = 6 To 20
            With TChart.Series(i)
                nbpoint_bloctime = .Count
                .Marks.Style = Steema.TeeChart.Styles.MarksStyles.Label
            End With
        Next i

        ' For multi-axis graphs only one series per axis is restyled. Otherwise every series after
        ' 20 is restyled.
        If VAR_DisplayGraph_XY(frmIndex).NbAxesY > 1 Then
            For i = 21 To 20 + VAR_DisplayGraph_XY(frmIndex).NbAxesY
                With TChart.Series(i)
                    nbpoint_bloctime = .Count
                    .Marks.Style = Steema.TeeChart.Styles.MarksStyles.Label
                End With
            Next i
        Else
            For i = 21 To maxseries - 1
                With TChart.Series(i)
                    nbpoint_bloctime = .Count
                    .Marks.Style = Steema.TeeChart.Styles.MarksStyles.Label
                End With
            Next i
        End If

        ' Annotation marks use label text, and their count comes from the annotation series
        ' itself.
        If FlagAnot Then
            With TChart.Series(SeriesIndice(5, 2))
                .Marks.Style = Steema.TeeChart.Styles.MarksStyles.Label
                nbpoint_bloctime = .Count
                For iPoint = 0 To nbpoint_bloctime - 1
                    'le points est affiche
                    If iPoint <= Anot.Nb - 1 Then
                        f = Format(.XValues.Value(iPoint), AxeX_F)
                        If VAR_InfoGraph_XY(frmIndex).UnitX <> "date" Then f = f & " " & VAR_InfoGraph_XY(frmIndex).UnitX
                    End If
                Next iPoint
                NbBloctimes = TChart.Series(SeriesIndice(5, 2)).Count
                If NbBloctimes > 0 And .Marks.Visible Then
                    ' Update recalculates the chart so that CalcXPosValue and CalcYPosValue use
                    ' the current axis scaling.
                    TChart.Update()
                    Reticules_Pos(1) = TChart.Axes.Right.CalcYPosValue(1)
                    ReDim Valx(NbBloctimes)
                    Reticules_Pos(0) = TChart.Axes.Right.CalcYPosValue(1)
                    For iPoint = 0 To NbBloctimes - 1
                        Valx(iPoint) = TChart.Series(SeriesIndice(5, 2)).XValues.Value(iPoint)
                        Valx(iPoint) = TChart.Axes.Bottom.CalcXPosValue(Valx(iPoint))
                    Next iPoint
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Reapplies the display properties for each series. In multi-axis mode that means series 21 to
    ''' 20+NbAxesY with axis numbers 1 and up. Otherwise it covers all 5 categories by 3 variants
    ''' through SeriesIndice, so Actualise_Series_Indice must already have filled the table.
    ''' </summary>
    Public Sub Actualise_Series_Properties()
        Dim iAxis As Integer
        Dim wAxis As Integer

        If VAR_DisplayGraph_XY(frmIndex).NbAxesY > 1 Then
            If TChart.SeriesCount > 21 Then
                For iAxis = 1 To VAR_DisplayGraph_XY(frmIndex).NbAxesY
                    wAxis = 0
                    GEN_Actualise_Tchart_Series(wAxis, iAxis, VAR_DisplayGraph_XY(frmIndex), TChart.Series(20 + iAxis))
                Next iAxis
            End If
        Else
            For iAxis = 0 To 2
                For wAxis = 0 To 4
                    ' The five categories are rows 0 to 4 of SeriesIndice, and the three variants
                    ' are columns 0 to 2.
                    GEN_Actualise_Tchart_Series(wAxis, iAxis, VAR_DisplayGraph_XY(frmIndex), TChart.Series(SeriesIndice(wAxis, iAxis)))
                Next wAxis
            Next iAxis
        End If
    End Sub
End Class
