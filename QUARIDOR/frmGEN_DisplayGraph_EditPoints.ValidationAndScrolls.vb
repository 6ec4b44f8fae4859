Option Compare Text

Partial Friend Class frmGEN_DisplayGraph_EditPoints
	Inherits System.Windows.Forms.Form

    Private Sub Validate_AxisProperties(ByRef AxisIndice As Integer, ByRef FrmIndice As Integer)
        Dim datetemp As Date
        Dim dateChanged As Boolean
        Dim errorMsg As String = ""

        ' Any failed conversion skips only that statement. The field it would have set keeps its
        ' previous value, and the remaining fields are still applied.
        On Error Resume Next

        errorMsg = " minimum value cannot be 0 in log scale"

        dateChanged = False

        ' Axis entry 0 is the X axis and entry 1 is the Y axis. Any other index changes nothing.
        Select Case AxisIndice
            Case 0
                With VAR_DisplayGraph_EditPoints(FrmIndice)
                    .XFontName = Me.AxisProperties(AxisIndice).FontName
                    .XFontSize = Me.AxisProperties(AxisIndice).FontSize
                    .XFontStyle = Me.AxisProperties(AxisIndice).FontStyle
                    .XForeColor = Me.AxisProperties(AxisIndice).FontColor
                    .LogScaleX = Me.AxisProperties(AxisIndice).LogScale
                    .AutoX = Me.AxisProperties(AxisIndice).AutoScale
                    .XFormat = Me.AxisProperties(AxisIndice).AxeFormat
                    .GridMajor_X = Me.AxisProperties(AxisIndice).GridMajor
                    .GridMinor_X = Me.AxisProperties(AxisIndice).GridMinor
                    .TickMinor_X = Me.AxisProperties(AxisIndice).TickMinor
                    .IncrementX = CDbl(Me.AxisProperties(AxisIndice).Increment)
                    .labelX_separation = Me.AxisProperties(AxisIndice).Separation
                End With
                With VAR_InfoGraph_EditPoints(FrmIndice)
                    ' The old unit must be compared before the assignment below overwrites it.
                    ' When the unit changes, Min and Max are left untouched because they are still
                    ' in the old unit's terms. Only the display and table formats are reset.
                    If .UnitX <> Me.AxisProperties(AxisIndice).unit Then
                        dateChanged = True
                        If Me.AxisProperties(AxisIndice).unit = "date" Then
                            Me.AxisProperties(AxisIndice).txtMinF = localDateTimeFormat
                            Me.AxisProperties(AxisIndice).txtMaxF = localDateTimeFormat
                            VAR_DisplayGraph_EditPoints(FrmIndice).XFormat = localDateTimeFormat
                            VAR_DisplayGraph_EditPoints(FrmIndice).TableFormat_X = localDateTimeFormat
                        ElseIf .UnitX = "date" Then
                            Me.AxisProperties(AxisIndice).txtMinF = "0.0000"
                            Me.AxisProperties(AxisIndice).txtMaxF = "0.0000"
                            VAR_DisplayGraph_EditPoints(FrmIndice).XFormat = "0.0000"
                            VAR_DisplayGraph_EditPoints(FrmIndice).TableFormat_X = "0.0000"
                        End If
                    End If

                    ' Factor and shift are read only after UnitX has its new value, because both
                    ' are computed from it.
                    .UnitX = Me.AxisProperties(AxisIndice).unit
                    .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                    .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, FrmIndice)

                    ' SI value = factor * (entered value + shift). For example, with factor 0.001,
                    ' shift 0 and Min 250, MinX_SI is 0.25. For dates, Min is first formatted with
                    ' txtMinF and parsed back. The result is then turned into an OLE Automation
                    ' day count before scaling.
                    If Not dateChanged Then
                        If .UnitX = "date" Then
                            datetemp = CDate(Format$(Me.AxisProperties(AxisIndice).Min, Me.AxisProperties(AxisIndice).txtMinF))
                            VAR_DisplayGraph_EditPoints(frmIndex).MinX_SI = .UnitXFactor * (datetemp.ToOADate + .UnitXshift)
                            datetemp = CDate(Format$(Me.AxisProperties(AxisIndice).Max, Me.AxisProperties(AxisIndice).txtMaxF))
                            VAR_DisplayGraph_EditPoints(frmIndex).MaxX_SI = .UnitXFactor * (datetemp.ToOADate + .UnitXshift)
                        Else
                            VAR_DisplayGraph_EditPoints(frmIndex).MinX_SI = .UnitXFactor * (CDbl(Me.AxisProperties(AxisIndice).Min) + .UnitXshift)
                            VAR_DisplayGraph_EditPoints(frmIndex).MaxX_SI = .UnitXFactor * (CDbl(Me.AxisProperties(AxisIndice).Max) + .UnitXshift)
                        End If
                    End If
                End With

                ' A fixed log scale needs a positive minimum. Anything below 1E-30 is treated as
                ' zero or negative, so the axis is switched to auto scale instead.
                If VAR_DisplayGraph_EditPoints(FrmIndice).LogScaleX And Not VAR_DisplayGraph_EditPoints(FrmIndice).AutoX Then
                    If VAR_DisplayGraph_EditPoints(FrmIndice).MinX_SI < 1E-30 Then
                        MsgBox(errorMsg)
                        VAR_DisplayGraph_EditPoints(FrmIndice).AutoX = True
                    End If
                End If

            Case 1
                With VAR_DisplayGraph_EditPoints(FrmIndice)
                    .YFontName = Me.AxisProperties(AxisIndice).FontName
                    .YFontSize = Me.AxisProperties(AxisIndice).FontSize
                    .YFontStyle = Me.AxisProperties(AxisIndice).FontStyle
                    .YForeColor = Me.AxisProperties(AxisIndice).FontColor
                    .LogScaleY = Me.AxisProperties(AxisIndice).LogScale
                    .AutoY = Me.AxisProperties(AxisIndice).AutoScale
                    .YFormat = Me.AxisProperties(AxisIndice).AxeFormat
                    .GridMajor_Y = Me.AxisProperties(AxisIndice).GridMajor
                    .GridMinor_Y = Me.AxisProperties(AxisIndice).GridMinor
                    .TickMinor_Y = Me.AxisProperties(AxisIndice).TickMinor
                    .IncrementY = CDbl(Me.AxisProperties(AxisIndice).Increment)
                    .labelY_separation = Me.AxisProperties(AxisIndice).Separation
                End With
                With VAR_InfoGraph_EditPoints(FrmIndice)
                    If .UnitY <> Me.AxisProperties(AxisIndice).unit Then
                        dateChanged = True
                        ' Switching to a date unit installs the local date-time format. Switching
                        ' away from date restores the fixed numeric format "0.0000". A change
                        ' between two non-date units keeps the current formats.
                        If Me.AxisProperties(AxisIndice).unit = "date" Then
                            Me.AxisProperties(AxisIndice).txtMinF = localDateTimeFormat
                            Me.AxisProperties(AxisIndice).txtMaxF = localDateTimeFormat
                            VAR_DisplayGraph_EditPoints(FrmIndice).YFormat = localDateTimeFormat
                            VAR_DisplayGraph_EditPoints(FrmIndice).TableFormat_Y = localDateTimeFormat
                        ElseIf .UnitY = "date" Then
                            Me.AxisProperties(AxisIndice).txtMinF = "0.0000"
                            Me.AxisProperties(AxisIndice).txtMaxF = "0.0000"
                            VAR_DisplayGraph_EditPoints(FrmIndice).YFormat = "0.0000"
                            VAR_DisplayGraph_EditPoints(FrmIndice).TableFormat_Y = "0.0000"
                        End If
                    End If
                    .UnitY = Me.AxisProperties(AxisIndice).unit
                    .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                    .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, FrmIndice)

                    If Not dateChanged Then
                        If .UnitY = "date" Then
                            datetemp = CDate(Format$(Me.AxisProperties(AxisIndice).Min, Me.AxisProperties(AxisIndice).txtMinF))
                            VAR_DisplayGraph_EditPoints(frmIndex).MinY_SI = .UnitYFactor * (datetemp.ToOADate + .UnitYshift)
                            datetemp = CDate(Format$(Me.AxisProperties(AxisIndice).Max, Me.AxisProperties(AxisIndice).txtMaxF))
                            VAR_DisplayGraph_EditPoints(frmIndex).MaxY_SI = .UnitYFactor * (datetemp.ToOADate + .UnitYshift)
                        Else
                            VAR_DisplayGraph_EditPoints(frmIndex).MinY_SI = .UnitYFactor * (CDbl(Me.AxisProperties(AxisIndice).Min) + .UnitYshift)
                            VAR_DisplayGraph_EditPoints(frmIndex).MaxY_SI = .UnitYFactor * (CDbl(Me.AxisProperties(AxisIndice).Max) + .UnitYshift)
                        End If
                    End If
                End With
                If VAR_DisplayGraph_EditPoints(FrmIndice).LogScaleY And Not VAR_DisplayGraph_EditPoints(FrmIndice).AutoY Then
                    If VAR_DisplayGraph_EditPoints(FrmIndice).MinY_SI < 1E-30 Then
                        MsgBox(errorMsg)
                        VAR_DisplayGraph_EditPoints(FrmIndice).AutoY = True
                    End If
                End If
        End Select
    End Sub

    Private Sub Validate_CurveProperties(ByRef Icurv As Short)
        Dim Ispindex, Icurve As Integer

        On Error Resume Next

        Call Actualise_Series_tChartIndice()

        With VAR_DisplayGraph_EditPoints(frmIndex)
            ' With nothing selected in the list, the first mapped series is used.
            If tChartCurveList.SelectedIndex < 0 Then
                Ispindex = tChartSeriesIndex(0)
            Else
                Ispindex = tChartSeriesIndex(tChartCurveList.SelectedIndex)
            End If

            ' The series Tag has the form "seriesN", and the text is matched without regard to
            ' case. For example, "series10" gives 10, so Icurve is 2.
            Ispindex = CInt(Replace(frmVAR_Graph_EditPoints(frmIndex).TChart.Series(Ispindex).Tag, "series", "", 1, , vbTextCompare))
            Icurve = Ispindex - 8
            .SymColor(Icurve, 0) = Me.CurveProperties(Icurv).SymColor
            .SymSize(Icurve, 0) = Me.CurveProperties(Icurv).SymSize
            .SymStyle(Icurve, 0) = Me.CurveProperties(Icurv).symstyle
            .LineColor(Icurve, 0) = Me.CurveProperties(Icurv).LineColor
            .LineSize(Icurve, 0) = Me.CurveProperties(Icurv).LineSize
            .LineStyle(Icurve, 0) = Me.CurveProperties(Icurv).LineStyle
        End With

        Ispindex = tChartSeriesIndex(tChartCurveList.SelectedIndex)
        Call Actualise_Tchart_Series(Ispindex, Icurve, 0)
        Call Validate_curves()

    End Sub

    Private Sub Validate_curves()
        Dim ErrFlag As Boolean = False

        On Error GoTo errLabel

        ' The modified flag is set before validation, so it stays set even if a later conversion
        ' fails.
        Navigation.Modif = True
        With VAR_DisplayGraph_EditPoints(frmIndex)
            .Analytical_CodeLP = 0
            .DataPoints_CodeLP = 0
            .Editpoints_CodeLP = 0
            .Editpoints_Cor_CodeLP = 0
            ' CBool of a CheckState is True for both Checked and Indeterminate.
            .Origine = CBool(checkOrigine.CheckState)
            .knots = CBool(checkKnots.CheckState)
            .Reticule = CBool(checkReticule.CheckState)
            .AddedPoints = CBool(checkAddedPoints.CheckState)
            .EndPoints = CBool(checkEndPoints.CheckState)
            .minmax = CBool(checkMinMax.CheckState)
            .BlocTimes = CBool(CheckBlocTimes.CheckState)
            ' Code values are 0 for none, 1 for points only, 2 for line only and 3 for both. The
            ' third test must come last so that it overrides the first two.
            If checkAnalytical_P.CheckState = CheckState.Checked Then .Analytical_CodeLP = 1
            If checkAnalytical_L.CheckState = CheckState.Checked Then .Analytical_CodeLP = 2
            If checkAnalytical_P.CheckState = CheckState.Checked And checkAnalytical_L.CheckState = CheckState.Checked Then .Analytical_CodeLP = 3
            .Analytical = .Analytical_CodeLP > 0
            If checkDataPoints_P.CheckState = CheckState.Checked Then .DataPoints_CodeLP = 1
            If checkDataPoints_L.CheckState = CheckState.Checked Then .DataPoints_CodeLP = 2
            If checkDataPoints_P.CheckState = CheckState.Checked And checkDataPoints_L.CheckState = CheckState.Checked Then .DataPoints_CodeLP = 3
            .Datapoints_Renamed = .DataPoints_CodeLP > 0
            If checkeditPoints_P.CheckState = CheckState.Checked Then .Editpoints_CodeLP = 1
            If checkeditPoints_L.CheckState = CheckState.Checked Then .Editpoints_CodeLP = 2
            If checkeditPoints_P.CheckState = CheckState.Checked And checkeditPoints_L.CheckState = CheckState.Checked Then .Editpoints_CodeLP = 3
            .EditPoints_Renamed = .Editpoints_CodeLP > 0
            If checkeditPoints_Cor_P.CheckState = CheckState.Checked Then .Editpoints_Cor_CodeLP = 1
            If checkeditPoints_Cor_L.CheckState = CheckState.Checked Then .Editpoints_Cor_CodeLP = 2
            If checkeditPoints_Cor_P.CheckState = CheckState.Checked And checkeditPoints_Cor_L.CheckState = CheckState.Checked Then .Editpoints_Cor_CodeLP = 3
            .Editpoints_Cor = .Editpoints_Cor_CodeLP > 0
            .Table_Visible = CBool(checkTable.CheckState)
            ' An empty or non-numeric point count raises an error here. That jumps to errLabel
            ' before the chart is refreshed, but the fields assigned above keep their new values.
            .Analytical_NbPoints = CInt(txtNbPoints.Text)


            Call Select_ListTchart_Indice()
            Call Lance_Actualisation()
            Call Actualise_Frames()
        End With
        Exit Sub

errLabel:
        MsgBox("error: missing or non numeric data")
    End Sub

    Private Sub Validate_General()
        Dim ErrFlag As Boolean = False

        Navigation.Modif = True

        On Error GoTo errLabel
        With VAR_InfoGraph_EditPoints(frmIndex)

            ' Each _Modif_EditPoints flag is raised only when the text actually differs from the
            ' stored one. These flags are never cleared here.
            Dim former_value As String = .Title
            .Title = txtGraphTitle.Text
            If .Title <> former_value Then VAR_InfoGraph_EditPoints(frmIndex).Title_Modif_EditPoints = True

            former_value = .CaptionX
            .CaptionX = txtXTitle.Text
            If .CaptionX <> former_value Then VAR_InfoGraph_EditPoints(frmIndex).CaptionX_Modif_EditPoints = True

            former_value = .CaptionY
            .CaptionY = txtYTitle.Text
            If .CaptionY <> former_value Then VAR_InfoGraph_EditPoints(frmIndex).CaptionY_Modif_EditPoints = True

            'puisqu' on peut redesirer l'affichage de l'unité placer en captionY on ajoute ce paramètre dans le validate .. de xciex_Display .... 
            VAR_DisplayGraph_EditPoints(frmIndex).XunitInCaption = CBool(checkXunitInCaption.CheckState)
            VAR_DisplayGraph_EditPoints(frmIndex).YunitInCaption = CBool(checkYunitInCaption.CheckState)

            Call Lance_Actualisation()

        End With

        Exit Sub
errLabel:
        MsgBox("error: missing or non numeric data")
    End Sub

    Private Sub Validate_Table()
        Dim ErrFlag As Boolean = False

        With VAR_DisplayGraph_EditPoints(frmIndex)
            ' The checkbox state is in effect only for the refresh below. Afterwards Table_Visible
            ' is stored as False, whatever the checkbox shows.
            .Table_Visible = CBool(checkTable.CheckState)
            .TableFormat_X = txtXFormat_Table.Text
            .TableFormat_Y = txtYFormat_Table.Text
            Call Lance_Actualisation()
            .Table_Visible = False
        End With

    End Sub

    ''' <summary>
    ''' Only EndScroll commits the new value, so dragging the thumb does not refresh the chart at
    ''' every step. The change is applied once, when the bar is released. The other scroll handlers
    ''' below follow the same rule.
    ''' </summary>
    Private Sub HScroll_JPEG_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScroll_JPEG.Scroll

        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                Call HScroll_JPEG_Change(eventArgs.NewValue)
        End Select

    End Sub


    Private Sub Hscroll3_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScroll3.Scroll

        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                Call Hscroll3_Change(eventArgs.NewValue)
        End Select

    End Sub

    Private Sub HScroll4_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScroll4.Scroll

        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                Call HScroll4_Change(eventArgs.NewValue)
        End Select
    End Sub


    Private Sub HScrollLabelX_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScrollLabelX.Scroll

        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                Call HScrollLabelX_Change(eventArgs.NewValue)
        End Select
    End Sub


    Private Sub HScrollLabelY_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScrollLabelY.Scroll

        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                Call HScrollLabelY_Change(eventArgs.NewValue)
        End Select
    End Sub

    Private Sub VScroll3_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll3.Scroll

        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                Call VScroll3_Change(eventArgs.NewValue)
        End Select
    End Sub


    Private Sub VScroll4_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll4.Scroll

        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                Call VScroll4_Change(eventArgs.NewValue)
        End Select

    End Sub

    ''' <summary>
    ''' The comparison is by reference, so an equal but distinct object does not match. When no
    ''' element matches, the result is -1.
    ''' </summary>
    Public Function findIndexInArray(ByVal obj As Object, ByVal tab() As Object) As Integer
        For i = 0 To tab.Length - 1
            If obj Is tab(i) Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Clears firstTime on every curve and axis entry.
    ''' </summary>
    Public Sub notFirstTime()
        On Error Resume Next

        For Each c As Object In CurveProperties
            c.firstTime = False
        Next
        For Each axe In AxisProperties
            axe.firstTime = False
        Next
    End Sub

End Class
