' Commits edits from the XY graph form's axis and curve property panels into the graph's stored
' settings. Validate_AxisProperties copies one axis's font, scale, grid and format choices into
' one of two places: the X or single-Y fields of the per-form display record, or, when the graph
' has several Y axes, the per-axis arrays of the multi-axes record. It then recomputes that axis's
' unit factor and shift and converts the typed limits to SI values. Validate_CurveProperties works
' out which stored axis and series slot the selected chart series maps to, saves its symbol and
' line style there, and reapplies that style to the TeeChart series. Both rely on shared form
' state (frmIndex, iMultiAxes, the property arrays and the curve list selection), which must be
' current before either is called. Option Compare Text makes the "date" comparisons and the InStr
' search case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Steema.TeeChart.Drawing
Imports Steema.TeeChart.Styles

Partial Friend Class frmGEN_DisplayGraph_XY
    Inherits System.Windows.Forms.Form


#Region "Fonctions Axes"

    ''' <summary>
    ''' Applies AxisProperties(AxisIndice) to the graph at FrmIndice: index 0 is the X axis, and 1
    ''' or more is a Y axis. A negative index matches no case, so only the Flag_Series update at the
    ''' end runs. The order inside each branch matters: unit change detection, then the new factor
    ''' and shift, then the SI limits, then the log-scale checks, which test the freshly stored
    ''' values.
    ''' </summary>
    Private Sub Validate_AxisProperties(ByRef AxisIndice As Integer, ByRef FrmIndice As Integer)
        Dim tmpDate As Date
        Dim Flag_UnitChanged As Boolean
        On Error GoTo err_
        Dim etext As String = ""

        ' The error report always uses this text, whichever statement raised the error.
        etext = "minimum value cannot be 0 in log scale"

        Flag_UnitChanged = False
        Select Case AxisIndice
            Case 0

                ' Display settings are copied before any unit handling, so the log and auto checks
                ' further down see the values just chosen in the panel.
                With VAR_DisplayGraph_XY(FrmIndice)
                    .XFontName = AxisProperties(AxisIndice).FontName
                    .XFontSize = AxisProperties(AxisIndice).FontSize
                    .XFontStyle = AxisProperties(AxisIndice).FontStyle
                    .XForeColor = AxisProperties(AxisIndice).FontColor
                    .LogScaleX = AxisProperties(AxisIndice).LogScale
                    .AutoX = AxisProperties(AxisIndice).AutoScale
                    .XFormat = AxisProperties(AxisIndice).AxeFormat
                    .GridMajor_X = AxisProperties(AxisIndice).GridMajor
                    .GridMinor_X = AxisProperties(AxisIndice).GridMinor
                    .TickMinor_X = AxisProperties(AxisIndice).TickMinor
                    .IncrementX = AxisProperties(AxisIndice).Increment
                    .labelX_separation = AxisProperties(AxisIndice).Separation
                End With

                With VAR_InfoGraph_XY(FrmIndice)

                    ' A unit change sets Flag_UnitChanged. Min/Max are then not converted, so the
                    ' previous SI limits stay, because the typed limits still follow the old unit
                    ' and format. Switching to or from "date" also resets the min/max and axis
                    ' formats.
                    If .UnitX <> AxisProperties(AxisIndice).unit Then
                        Flag_UnitChanged = True
                        If AxisProperties(AxisIndice).unit = "date" Then 'si y'a du date
                            ' A switch to "date" gives the limit boxes, the axis labels and the
                            ' table the local date-time pattern, so the old numeric text is not
                            ' read as a date.
                            AxisProperties(AxisIndice).txtMinF = localDateTimeFormat()
                            AxisProperties(AxisIndice).txtMaxF = localDateTimeFormat()
                            VAR_DisplayGraph_XY(FrmIndice).XFormat = localDateTimeFormat()
                            VAR_DisplayGraph_XY(FrmIndice).TableFormat_X = localDateTimeFormat()
                            ' Only the X branch refreshes the format display at this point; the
                            ' single-Y and multi-axis branches below only store the new formats.
                            Call Actualise_Format()

                        Else

                            If .UnitX = "date" Then
                                ' Leaving "date" puts back a fixed four-decimal pattern for the
                                ' limits, the axis and the table.
                                AxisProperties(AxisIndice).txtMinF = "0.0000"
                                AxisProperties(AxisIndice).txtMaxF = "0.0000"
                                VAR_DisplayGraph_XY(FrmIndice).XFormat = "0.0000"
                                VAR_DisplayGraph_XY(FrmIndice).TableFormat_X = "0.0000"
                                Actualise_Format()
                            End If
                        End If
                    End If

                    .UnitX = AxisProperties(AxisIndice).unit
                    ' The factor and shift are taken from the new unit, so the conversion below
                    ' always uses the unit just stored.
                    .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                    .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, FrmIndice)

                    ' Limits are converted only when the unit stayed the same, because typed
                    ' values still follow the old unit after a change.
                    If Flag_UnitChanged = False Then

                        If .UnitX = "date" Then
                            ' The typed minimum is formatted with its own pattern and then turned
                            ' back into a Date through the implicit conversion Option Strict Off
                            ' allows. Its OLE date number is what goes into the SI formula.
                            tmpDate = Format(AxisProperties(AxisIndice).Min, AxisProperties(AxisIndice).txtMinF)
                            VAR_DisplayGraph_XY(frmIndex).MinX_SI = .UnitXFactor * (tmpDate.ToOADate + .UnitXshift)
                            tmpDate = Format(AxisProperties(AxisIndice).Max, AxisProperties(AxisIndice).txtMaxF)
                            VAR_DisplayGraph_XY(frmIndex).MaxX_SI = .UnitXFactor * (tmpDate.ToOADate + .UnitXshift)
                        Else
                            ' SI value = factor × (typed value + shift). For example, with factor
                            ' 2 and shift 10, a Min of 5 gives 2 × (5 + 10) = 30. These results
                            ' are written to the display entry at frmIndex, not at FrmIndice.
                            VAR_DisplayGraph_XY(frmIndex).MinX_SI = .UnitXFactor * (AxisProperties(AxisIndice).Min + .UnitXshift)
                            VAR_DisplayGraph_XY(frmIndex).MaxX_SI = .UnitXFactor * (AxisProperties(AxisIndice).Max + .UnitXshift)
                        End If
                    End If

                    ' A log axis cannot show dates, so the log flag is dropped with a message.
                    ' Either way, the manual-limit check below still runs on the stored flags.
                    If VAR_DisplayGraph_XY(FrmIndice).LogScaleX Then

                        If .UnitX = "date" Then
                            MsgBox("Logscale cannot be used with date format")
                            VAR_DisplayGraph_XY(FrmIndice).LogScaleX = False
                        End If


                        ' With manual scaling, an SI minimum below 1e-30 (zero or negative
                        ' included) cannot start a log axis. Autoscale is switched on instead of
                        ' keeping that minimum.
                        If VAR_DisplayGraph_XY(FrmIndice).AutoX = False Then
                            If VAR_DisplayGraph_XY(FrmIndice).MinX_SI < 1.0E-30 Then
                                VAR_DisplayGraph_XY(FrmIndice).AutoX = True
                            End If
                        End If
                    End If
                End With

            ' Y axes take the single-axis path while the graph has at most one Y axis; otherwise
            ' each axis has its own slot in the multi-axes arrays.
            Case Is >= 1

                If VAR_DisplayGraph_XY(FrmIndice).NbAxesY <= 1 Then

                    With VAR_DisplayGraph_XY(FrmIndice)
                        .YFontName = AxisProperties(AxisIndice).FontName
                        .YFontSize = AxisProperties(AxisIndice).FontSize
                        .YFontStyle = AxisProperties(AxisIndice).FontStyle
                        .YForeColor = AxisProperties(AxisIndice).FontColor
                        .LogScaleY = AxisProperties(AxisIndice).LogScale
                        .AutoY = AxisProperties(AxisIndice).AutoScale
                        .YFormat = AxisProperties(AxisIndice).AxeFormat
                        .GridMajor_Y = AxisProperties(AxisIndice).GridMajor
                        .GridMinor_Y = AxisProperties(AxisIndice).GridMinor
                        .TickMinor_Y = AxisProperties(AxisIndice).TickMinor
                        .IncrementY = AxisProperties(AxisIndice).Increment
                        .labelY_separation = AxisProperties(AxisIndice).Separation
                    End With

                    With VAR_InfoGraph_XY(FrmIndice)
                        ' This mirrors the X unit-change logic, but without an Actualise_Format
                        ' call.
                        If .UnitY <> AxisProperties(AxisIndice).unit Then
                            Flag_UnitChanged = True
                            If AxisProperties(AxisIndice).unit = "date" Then 'si y'a du date
                                AxisProperties(AxisIndice).txtMinF = localDateTimeFormat()
                                AxisProperties(AxisIndice).txtMaxF = localDateTimeFormat()

                                VAR_DisplayGraph_XY(FrmIndice).YFormat = localDateTimeFormat()
                                VAR_DisplayGraph_XY(FrmIndice).TableFormat_Y = localDateTimeFormat()
                            Else
                                If .UnitY = "date" Then
                                    AxisProperties(AxisIndice).txtMinF = "0.0000"
                                    AxisProperties(AxisIndice).txtMaxF = "0.0000"
                                    VAR_DisplayGraph_XY(FrmIndice).YFormat = "0.0000"
                                    VAR_DisplayGraph_XY(FrmIndice).TableFormat_Y = "0.0000"
                                End If
                            End If
                        End If

                        .UnitY = AxisProperties(AxisIndice).unit
                        .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                        .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, FrmIndice)

                        If Flag_UnitChanged = False Then
                            ' The date path formats with txtMinF/txtMaxF and converts the result
                            ' back, as on the X axis.
                            If .UnitY = "date" Then ' attention ce ne sera pas le cas pr les double, si y'a multi axes.
                                tmpDate = Format(AxisProperties(AxisIndice).Min, AxisProperties(AxisIndice).txtMinF)
                                VAR_DisplayGraph_XY(frmIndex).MinY_SI = .UnitYFactor * (tmpDate.ToOADate + .UnitYshift)

                                tmpDate = Format(AxisProperties(AxisIndice).Max, AxisProperties(AxisIndice).txtMaxF)
                                VAR_DisplayGraph_XY(frmIndex).MaxY_SI = .UnitYFactor * (tmpDate.ToOADate + .UnitYshift)
                            Else
                                VAR_DisplayGraph_XY(frmIndex).MinY_SI = .UnitYFactor * (AxisProperties(AxisIndice).Min + .UnitYshift)
                                VAR_DisplayGraph_XY(frmIndex).MaxY_SI = .UnitYFactor * (AxisProperties(AxisIndice).Max + .UnitYshift)
                            End If
                        End If
                    End With

                    ' The same log-scale rules as X: date units turn log off, and a too-small
                    ' manual minimum turns autoscale on.
                    If VAR_DisplayGraph_XY(FrmIndice).LogScaleY Then

                        If VAR_InfoGraph_XY(FrmIndice).UnitY = "date" Then
                            MsgBox("Logscale cannot be used with date format")
                            VAR_DisplayGraph_XY(FrmIndice).LogScaleY = False
                        End If

                        If VAR_DisplayGraph_XY(FrmIndice).AutoY = False Then
                            If VAR_DisplayGraph_XY(FrmIndice).MinY_SI < 1.0E-30 Then
                                VAR_DisplayGraph_XY(FrmIndice).AutoY = True
                            End If
                        End If

                    End If

                Else

                    '*****************************************

                    '--------- mutli axes

                    '*****************************************

                    With DisplayGraph_MultiAxes(iMultiAxes)

                        ' In multi-axis mode, every setting is stored per axis in
                        ' DisplayGraph_MultiAxes(iMultiAxes), indexed by AxisIndice.
                        .FontName(AxisIndice) = AxisProperties(AxisIndice).FontName
                        .FontSize(AxisIndice) = AxisProperties(AxisIndice).FontSize
                        .FontStyle(AxisIndice) = AxisProperties(AxisIndice).FontStyle
                        .ForeColor(AxisIndice) = AxisProperties(AxisIndice).FontColor
                        .LogScale(AxisIndice) = AxisProperties(AxisIndice).LogScale
                        .Auto_Renamed(AxisIndice) = AxisProperties(AxisIndice).AutoScale
                        .Format_Renamed(AxisIndice) = AxisProperties(AxisIndice).AxeFormat
                        .GridMajor(AxisIndice) = AxisProperties(AxisIndice).GridMajor
                        .GridMinor(AxisIndice) = AxisProperties(AxisIndice).GridMinor
                        .TickMinor(AxisIndice) = AxisProperties(AxisIndice).TickMinor
                        .Increment(AxisIndice) = AxisProperties(AxisIndice).Increment
                        .label_separation(AxisIndice) = AxisProperties(AxisIndice).Separation

                        ' The change test compares against the unit stored for this axis slot, not
                        ' against VAR_InfoGraph_XY.
                        If .unit(AxisIndice) <> AxisProperties(AxisIndice).unit Then
                            Flag_UnitChanged = True
                            If AxisProperties(AxisIndice).unit = "date" Then 'si y'a du date
                                AxisProperties(AxisIndice).txtMinF = localDateTimeFormat()
                                AxisProperties(AxisIndice).txtMaxF = localDateTimeFormat()
                                .Format_Renamed(AxisIndice) = localDateTimeFormat()

                            Else
                                If .unit(AxisIndice) = "date" Then
                                    AxisProperties(AxisIndice).txtMinF = "0.0000"
                                    AxisProperties(AxisIndice).txtMaxF = "0.0000"
                                    .Format_Renamed(AxisIndice) = "0.0000"

                                End If
                            End If
                        End If

                        ' Factor and shift are kept per axis, so each Y axis can have its own unit
                        ' conversion.
                        .unit(AxisIndice) = AxisProperties(AxisIndice).unit
                        .Unit_Factor(AxisIndice) = Factor_Unit(.unit_type(AxisIndice), .unit(AxisIndice))
                        .Unitshift(AxisIndice) = Shift_Unit(.unit_type(AxisIndice), .unit(AxisIndice), FrmIndice)

                        If Flag_UnitChanged = False Then

                            If .unit(AxisIndice) = "date" Then

                                ' Here the limits go straight through CDate, with no formatting
                                ' step first, before being converted to an OLE date number.
                                .Min_SI(AxisIndice) = .Unit_Factor(AxisIndice) * (CDate(AxisProperties(AxisIndice).Min).ToOADate + .Unitshift(AxisIndice))
                                .Max_SI(AxisIndice) = .Unit_Factor(AxisIndice) * (CDate(AxisProperties(AxisIndice).Max).ToOADate + .Unitshift(AxisIndice))
                            Else

                                .Min_SI(AxisIndice) = .Unit_Factor(AxisIndice) * (AxisProperties(AxisIndice).Min + .Unitshift(AxisIndice))
                                .Max_SI(AxisIndice) = .Unit_Factor(AxisIndice) * (AxisProperties(AxisIndice).Max + .Unitshift(AxisIndice))
                            End If
                        End If

                        ' Grid line type and width are not set per axis in the panel; every axis
                        ' copies them from the main display record at frmIndex.
                        .GridType(AxisIndice) = VAR_DisplayGraph_XY(frmIndex).GridType
                        .GridWidth(AxisIndice) = VAR_DisplayGraph_XY(frmIndex).GridWidth


                        If .LogScale(AxisIndice) Then

                            If .unit(AxisIndice) = "date" Then
                                MsgBox("Logscale cannot be used with date format")
                                .LogScale(AxisIndice) = False
                            End If

                            ' The log-scale rules are applied to the per-axis arrays in the same
                            ' way as in the single-axis case.
                            If .Auto_Renamed(AxisIndice) = False Then
                                If .Min_SI(AxisIndice) < 1.0E-30 Then
                                    .Auto_Renamed(AxisIndice) = True
                                End If
                            End If
                        End If

                    End With

                    ' Only axis 1's multi-axis settings are pushed back into the main graph
                    ' record.
                    If AxisIndice = 1 Then
                        GEN_MultiAxes_To_MainGraph(iMultiAxes, AxisIndice, FrmIndice)
                    End If

                End If
        End Select

        ' Flag_Series is OR-ed, never cleared, so a unit change on any axis keeps it set until
        ' other code resets it.
        Flag_Series = Flag_Series Or Flag_UnitChanged

        ' Stops the error handler from firing on the normal exit path.
        On Error Resume Next
        Exit Sub
' Reports through ErrorMsg with the routine name and the fixed text set above.
err_:
        Call ErrorMsg("frmGraphXY:Validate_AxisProperties:for " & etext, Err)

    End Sub
#End Region

#Region "Fonctions courbes"
    ''' <summary>
    ''' Saves the style in CurveProperties(Icurv) for the series selected in tChartCurveList, then
    ''' redraws that series and any matching series.
    ''' </summary>
    Private Sub Validate_CurveProperties(ByRef Icurv As Short)
        'indice dans le combo
        Dim tmpSer As Integer

        Dim Indice_series As Integer
        Dim Ind_1 As Integer
        Dim axe As Integer

        ' Refreshes the list-to-chart index mapping first, because tChartSeriesIndex is read right
        ' after.
        Actualise_Series_tChartIndice()

        ' With nothing selected, the first entry of the mapping is used.
        If tChartCurveList.SelectedIndex < 0 Then
            tmpSer = tChartSeriesIndex(0)
        Else
            tmpSer = tChartSeriesIndex(tChartCurveList.SelectedIndex)
        End If

        ' A tag containing "_" is parsed into a slot on axis 0. In that case tmpSer stays the
        ' chart position, which decides below which record receives the style.
        If InStr(frmVAR_Graph_XY(frmIndex).TChart.Series.Item(tmpSer).Tag, "_") > 0 Then
            Dim Loc_index As Integer
            Loc_index = InStr(frmVAR_Graph_XY(frmIndex).TChart.Series.Item(tmpSer).Tag, "_")

            ' The slot is the number after the first "_"; for example, a tag ending in "_2" gives
            ' Indice_series 2.
            Indice_series = CInt(Mid(frmVAR_Graph_XY(frmIndex).TChart.Series.Item(tmpSer).Tag, Loc_index + 1))

            axe = 0


        Else

            ' Otherwise the tag minus the word "series" must be a number, and tmpSer now holds
            ' that number instead of the chart position.
            tmpSer = CInt(Replace(frmVAR_Graph_XY(frmIndex).TChart.Series.Item(tmpSer).Tag, "series", "", 1, -1, CompareMethod.Text))

            ' Tag numbers 6 to 20 are grouped in threes, one group per axis: axe = (n − 6) \ 3 and
            ' slot = (n − 6) mod 3. For example, "series13" gives axe 2, slot 1.
            Select Case tmpSer
                Case 6 To 8
                    axe = 0
                    Indice_series = tmpSer - 6
                Case 9 To 11
                    axe = 1
                    Indice_series = tmpSer - 9
                Case 12 To 14
                    axe = 2
                    Indice_series = tmpSer - 12
                Case 15 To 17
                    axe = 3
                    Indice_series = tmpSer - 15
                Case 18 To 20
                    axe = 4
                    Indice_series = tmpSer - 18
                ' A tag number outside 6 to 20 leaves without changing anything.
                Case Else
                    Exit Sub
            End Select
        End If


        ' Tagged series always have tmpSer at 20 or below here, so only "_" series at chart
        ' position 21 or above are stored in the multi-axes record.
        If tmpSer < 21 Then
            With VAR_DisplayGraph_XY(frmIndex)
                .SymColor(axe, Indice_series) = CurveProperties(Icurv).SymColor
                .SymSize(axe, Indice_series) = CurveProperties(Icurv).SymSize
                .SymStyle(axe, Indice_series) = CurveProperties(Icurv).symstyle
                .LineColor(axe, Indice_series) = CurveProperties(Icurv).LineColor
                .LineSize(axe, Indice_series) = CurveProperties(Icurv).LineSize
                .LineStyle(axe, Indice_series) = CurveProperties(Icurv).LineStyle
            End With
        Else
            ' multiaxe
            With DisplayGraph_MultiAxes(iMultiAxes)
                ' The same six style fields are written into the multi-axes arrays for the
                ' selected slot.
                .SymColor(axe, Indice_series) = CurveProperties(Icurv).SymColor
                .SymSize(axe, Indice_series) = CurveProperties(Icurv).SymSize
                .SymStyle(axe, Indice_series) = CurveProperties(Icurv).symstyle
                .LineColor(axe, Indice_series) = CurveProperties(Icurv).LineColor
                .LineSize(axe, Indice_series) = CurveProperties(Icurv).LineSize
                .LineStyle(axe, Indice_series) = CurveProperties(Icurv).LineStyle
            End With
        End If


        ' VALEUR DE BASE
        If tChartCurveList.SelectedIndex < 0 Then
            ' tmpSer was overwritten by the parsed tag number, so the chart position is looked up
            ' again before the series is redrawn.
            tmpSer = tChartSeriesIndex(0)
        Else
            tmpSer = tChartSeriesIndex(tChartCurveList.SelectedIndex)
        End If


        ' Ind_1 keeps the selected position, because tmpSer is reused as the loop counter below.
        Ind_1 = tmpSer
        With VAR_DisplayGraph_XY(frmIndex)
            ' Reapplies the stored style for axe and Indice_series to the selected TeeChart
            ' series, always reading from the main display record.
            Call GEN_Actualise_Tchart_Series(axe, Indice_series, VAR_DisplayGraph_XY(frmIndex), frmVAR_Graph_XY(frmIndex).TChart.Series(tmpSer))
        End With

        ' While checkMemory is visible, every series from position 21 onward with the same trimmed
        ' title is restyled like the selected one.
        If checkMemory.Visible Then

            If frmVAR_Graph_XY(frmIndex).TChart.Series.Count > 21 Then

                ' Positions 0 to 20 are skipped; only extra series beyond them are compared by
                ' title.
                For tmpSer = 21 To frmVAR_Graph_XY(frmIndex).TChart.Series.Count - 1
                    If Trim(frmVAR_Graph_XY(frmIndex).TChart.Series(tmpSer).Title) = Trim(frmVAR_Graph_XY(frmIndex).TChart.Series(Ind_1).Title) Then
                        Call GEN_Actualise_Tchart_Series(axe, Indice_series, VAR_DisplayGraph_XY(frmIndex), frmVAR_Graph_XY(frmIndex).TChart.Series(tmpSer))
                    End If
                Next tmpSer
            End If
        End If

        With VAR_DisplayGraph_XY(frmIndex)
            ' With more than one Y axis, the graph form's tools are refreshed after the restyle.
            If .NbAxesY > 1 Then
                Call frmVAR_Graph_XY(frmIndex).Actualise_Tools()
            End If

        End With
        ' Repaints the curve list so it reflects the new style.
        tChartCurveList.Refresh()
    End Sub
#End Region

End Class
