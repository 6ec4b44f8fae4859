' Builds and positions the option controls of an XY graph form when it loads, and forwards the end
' of each scroll-bar gesture to its change handler. Load_Controls sets up the Y-axis tabs or the
' single-axis layout, falls back to the general default settings when the form's graph entry has
' none, and then stacks the tool checkboxes, curve labels, curve frames, series list and curve
' properties from top to bottom. A running y value carries the next free position from one control
' to the next. The form's VAR_DisplayGraph_XY entry, selected by frmIndex, supplies the counts and
' visibility flags. Option Compare Text makes every string comparison here, such as the category
' tests, ignore case.
Option Compare Text

Imports Steema.TeeChart
Imports System.Object
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Graphics


Partial Friend Class frmGEN_DisplayGraph_XY
	Inherits System.Windows.Forms.Form


#Region "Tableaux de controles"

#End Region

#Region "Controls"

#End Region

#Region "Load controls"


    Private Sub Load_Controls()
        ' Any failing statement in this method is skipped and execution goes on with the next one,
        ' so a layout step can be silently left undone while the flag reset at the end still runs.
        On Error Resume Next

        ' Raised for the whole layout and lowered again only as the method's last step.
        Navigation.Flag_ActualiseFrames = True
        AxisProperties(1).Visible = True   'Must be visible at beginning) DO NOT DELETE

        Dim j As Integer
        'AxisProperties
        If VAR_DisplayGraph_XY(frmIndex).NbAxesY > 1 Then 'There's more than one Y axis, so we must display the tabs
            ' Upper bound NbAxesY-2 gives NbAxesY-1 new pages; for example, 3 Y axes add 2 pages
            ' to the tab control.
            Dim tabs(VAR_DisplayGraph_XY(frmIndex).NbAxesY - 2) As TabPage
            For j = 0 To VAR_DisplayGraph_XY(frmIndex).NbAxesY - 2
                tabs(j) = New TabPage
            Next
            SSTabAxeY.TabPages.AddRange(tabs)

            SSTabAxeY.Multiline = True
            SSTabAxeY.SizeMode = TabSizeMode.Fixed
            SSTabAxeYTabsPerRow = 5
            SSTabAxeY.ItemSize = New Size((SSTabAxeY.Width - 3) / SSTabAxeYTabsPerRow, SSTabAxeY.ItemSize.Height)
            SSTabAxeY.Visible = True

            AxisProperties(1).Parent = SSTabAxeY.TabPages(0)
            AxisProperties(1).Location = axPageLoc
            AxisProperties(0).Top = 0
            FrameAxesGrids.Top = 480
            lblAxesFormatNb.Top = 540
            SSTabAxeY.Width = SSTab1.Width - 13

            iMultiAxes = VAR_DisplayGraph_XY(frmIndex).iMultiAxes
            ' Clamped so that at least one axis is counted in multi-axis mode.
            If iMultiAxes < 1 Then iMultiAxes = 1

            For j = 0 To SSTabAxeY.TabPages.Count
                'Load tab caption
                SSTabAxeY.TabPages(j).Text = Str(j)

                ' AxisProperties(0) and (1) already exist. From index 2 on, the array grows by one
                ' per tab and ReDim Preserve keeps the earlier entries. AxisProperties(0) is the X
                ' axis and AxisProperties(k) the Y axis of tab k-1, so the loop runs one past the
                ' last tab to make the last Y axis's entry; the caption line is skipped there.
                If j > 1 Then
                    ReDim Preserve AxisProperties(j)
                    AxisProperties(j) = New AxisProperties
                    AxisProperties(j).Visible = True
                End If
            Next

            FlagActivateAxisTab = True
            _SSTabAxeY_TabPage0.Height = SSTabAxeY.TabPages(SSTabAxeY.TabPages.Count - 1).Bottom + AxisProperties(1).Top + AxisProperties(1).Height + 5
            ' Stacks the grids frame, the axis-exchange checkbox and the format label below the
            ' tab control with 5-pixel gaps.
            FrameAxesGrids.Top = SSTabAxeY.Bottom + 5
            CheckEchangeAxe.Top = FrameAxesGrids.Bottom + 5
            lblAxesFormatNb.Top = CheckEchangeAxe.Bottom + 5

        Else
            FlagActivateAxisTab = False
            SSTabAxeY.Visible = False 'Frame SSTabAxe1.Y Tab masked

            ' With a single Y axis, axis 1 goes back onto the main tab's page and is stacked under
            ' axis 0 at left 5 with a 2-pixel gap.
            AxisProperties(1).Parent = _SSTab1_TabPage1
            AxisProperties(1).Location = axFormLoc

            AxisProperties(0).Top = 5
            AxisProperties(0).Left = 5
            AxisProperties(1).Top = AxisProperties(0).Top + AxisProperties(0).Height + 2
            AxisProperties(1).Left = 5
            FrameAxesGrids.Top = AxisProperties(1).Top + AxisProperties(1).Height + 2
            lblAxesFormatNb.Top = FrameAxesGrids.Top + FrameAxesGrids.Height + 2
            ' Fixed width for single-axis mode; in multi-axis mode the Y-axis tab control is
            ' instead sized from SSTab1's width minus 13.
            SSTab1.Width = 269

        End If
        ' Runs after either branch, so the checkbox and label end up 2 pixels apart below
        ' FrameAxesGrids whichever layout was chosen.
        CheckEchangeAxe.Top = FrameAxesGrids.Top + FrameAxesGrids.Height + 2
        lblAxesFormatNb.Top = CheckEchangeAxe.Top + CheckEchangeAxe.Height + 2

        'If there are no default graph parameters, takes the general default parameters
        If VAR_DisplayGraph_XY(frmIndex).FrmWidth = 0 Then
            ' A zero form width marks an entry with no saved settings. The clone is made before
            ' Select_DisplayGraph and Creation_SeriesList so that both see the defaults, but the
            ' axis layout above has already read NbAxesY from the entry as it was before.
            VAR_DisplayGraph_XY(frmIndex) = CType(GEN_DisplayGraph_Sauvegarde_XY.Clone, DisplayGraph)
        End If

        'Variables updates
        Select_DisplayGraph()

        'Creates all the necessary series
        Creation_SeriesList()

        '------- CREATE COMBOS AND LABELS FOR "EDIT POINTS" FRAME ---------

        Dim NbCurce_Labels As Short 'Local variable

        NbCurce_Labels = 0
        With VAR_DisplayGraph_XY(frmIndex)
            'Creates the Combos and the labels of the Tchart
            Dim CurveNumbr(4) As Integer
            ' Holds one curve count per frame, in the order EditPoints, Analytical, Simulation,
            ' CurveBackUp, Optimized; each starts at Var_Nb.
            For j = 0 To 4
                CurveNumbr(j) = .Var_Nb
            Next j
            Select Case .Var_Nb
                Case 1 'One curve on the x axis
                Case 2 'Two curves on the x axis
                    ' Under Option Compare Text this matches "Permeability" in any case; the
                    ' analytical frame then gets 1 curve, so Var_Nb 2 gives counts 2,1,2,2,2.
                    If GEN_Info.Categorie = "permeability" And GEN_Info.SousCategorie <> "USS" Then
                        CurveNumbr(1) = 1
                    End If
                Case 3                    'Tree curves on the x axis
                    If frmIndex = 29 Or frmIndex = 59 Then 'Swelling test
                        ' For Var_Nb 3 on forms 29 or 59 the counts become 1,1,3,3,3.
                        CurveNumbr(0) = 1
                        CurveNumbr(1) = 1
                    End If
            End Select

            'Anomalous strain */% time
            If Anot.Indice = frmIndex Then
                CheckBlocTimes.Visible = True
                CheckBlocTimes.Top = checkOrigine.Top
                CheckBlocTimes.Text = "comments"
                .CheckBlocTimes_Visible = True

            Else
                ' Otherwise the caption is built from the X unit type of the graph info.
                CheckBlocTimes.Text = "block " & VAR_InfoGraph_XY(Indice).UnitX_type
            End If

            'Visibility of tools
            checkReticule.Visible = .CheckReticule_Visible
            checkKnots.Visible = .CheckKnots_Visible
            checkMemory.Visible = .CheckMemory_Visible
            CheckBlocTimes.Visible = .CheckBlocTimes_Visible
            CheckPsensors.Visible = .CheckPsensors_Visible

            'Relocation of the checkboxes
            Dim y As Single = 0
            ' y starts in FrameCheckBoxsTools coordinates, just below the origin checkbox, and
            ' moves below the reticule checkbox when any of the three tools is shown.
            With checkOrigine
                y = .Top + .Height + 1
            End With
            If .CheckReticule_Visible = True Or .CheckKnots_Visible = True Or .CheckBlocTimes_Visible = True Then
                With checkReticule
                    y = .Top + .Height + 1
                End With
            End If

            'Visibility of the label frame with checkboxes
            With FrameCheckBoxsTools
                If y > 0 Then
                    ' The frame is cut to end just below its last visible checkbox, then y
                    ' switches to parent coordinates, 1 pixel below the frame.
                    .Height = y
                    y = .Top + .Height + 1
                    .Visible = True
                Else
                    y = .Top
                    .Visible = False
                End If
            End With
            FrameCurvesLabel.Top = y

            'Visibility of the Frame with Labels and Combos
            lblCurve(0).Visible = .Var_Nb > 1
            lblCurve(1).Visible = .Var_Nb > 1
            lblCurve(2).Visible = .Var_Nb = 3
            ' Reset to zero so that with a single curve the label frame is hidden and the
            ' following controls take its place at its Top.
            y = 0
            If .Var_Nb > 1 Then
                With lblCurve(1)
                    y = .Top + .Height + 1
                End With
            End If
            'Visibility of the frame with the label and combo
            With FrameCurvesLabel
                If y > 0 Then
                    .Height = y
                    y = .Top + .Height + 1
                    .Visible = True
                Else
                    y = .Top
                    .Visible = False
                End If
            End With
            'Label Curve_Nb(2) ligned with lblCurve(2) on qch
            Label_Curve_Nb(0).Visible = .Var_Nb = 3
            Label_Curve_Nb(1).Visible = .Var_Nb > 1
            Label_Curve_Nb(2).Visible = .Var_Nb > 1
            ' Fixed offsets place the count labels in columns 112, 136 and 160 right of
            ' CurvesDisplay0, so label 1, 2 and 0 read from left to right.
            Label_Curve_Nb(0).Left = CurvesDisplay0.Left + 160
            Label_Curve_Nb(1).Left = CurvesDisplay0.Left + 112
            Label_Curve_Nb(2).Left = CurvesDisplay0.Left + 136
            For j = 0 To 2
                Label_Curve_Nb(j).Top = y
            Next
            lblPtsCurves.Top = y
            With lblPtsCurves
                y = .Top + .Height + 1
            End With

            'Visibility of the "Analytical Curves" frame
            FrameAnalyticalCurves.Visible = .FrameAnalyticalCurves_Visible

            '----  CREATES THE FRAMES "EDIT POINTS", "ANALYTICAL", "SIMUL" ----
            'And placement in alphabetic order (AllCurves(6))

            Dim k As Short
            ' k counts the frames already assigned. The first visible frame reuses the existing
            ' slot 0, and each later one adds a new slot and control. With only Analytical and
            ' Optimized shown, they take slots 0 and 1.
            k = 0
            If .NbAxesY <= 1 Then
                ' In single-axis mode each later frame is sized by slot 0's height, since the new
                ' controls are not resized here.
                CurvesDisplay(0).Height = FrameAnalyticalCurves.Height + 1

                If .FrameEditPoints_Visible Then
                    If k > 0 Then
                        ' ReDim Preserve to the current length adds exactly one slot; k matches
                        ' that new last slot only while the array started with a single entry.
                        ReDim Preserve CurvesDisplay(CurvesDisplay.Length)
                        CurvesDisplay(k) = New CurvesDisplay
                        frameCurves_GEN.Controls.Add(CurvesDisplay(k))
                    End If
                    CurvesDisplay(k).Tag = "Editpoints"
                    CurvesDisplay(k).Caption = .FrameEditPoints_Caption
                    CurvesDisplay(k).NbCurve = CurveNumbr(0)
                    k = k + 1
                End If

                If .FrameAnalytical_Visible Then
                    If k > 0 Then
                        ReDim Preserve CurvesDisplay(CurvesDisplay.Length)
                        CurvesDisplay(k) = New CurvesDisplay
                        frameCurves_GEN.Controls.Add(CurvesDisplay(k))
                    End If
                    CurvesDisplay(k).Tag = "Analytical"
                    CurvesDisplay(k).Caption = .FrameAnalytical_Caption
                    CurvesDisplay(k).NbCurve = CurveNumbr(1)
                    k = k + 1
                End If

                If .FrameSimulation_Visible Then
                    If k > 0 Then
                        ReDim Preserve CurvesDisplay(CurvesDisplay.Length)
                        CurvesDisplay(k) = New CurvesDisplay
                        frameCurves_GEN.Controls.Add(CurvesDisplay(k))
                    End If
                    CurvesDisplay(k).Tag = "Simulation"
                    CurvesDisplay(k).Caption = .FrameSimulation_Caption
                    CurvesDisplay(k).NbCurve = CurveNumbr(2)
                    k = k + 1
                End If

                If .FrameCurveBackUp_Visible Then
                    If k > 0 Then
                        ReDim Preserve CurvesDisplay(CurvesDisplay.Length)
                        CurvesDisplay(k) = New CurvesDisplay
                        frameCurves_GEN.Controls.Add(CurvesDisplay(k))
                    End If
                    CurvesDisplay(k).Tag = "CurveBackUp"
                    CurvesDisplay(k).Caption = .FrameCurveBackUp_Caption
                    CurvesDisplay(k).NbCurve = CurveNumbr(3)
                    k = k + 1
                End If

                If .FrameOptimized_Visible Then
                    If k > 0 Then
                        ReDim Preserve CurvesDisplay(CurvesDisplay.Length)
                        CurvesDisplay(k) = New CurvesDisplay
                        frameCurves_GEN.Controls.Add(CurvesDisplay(k))
                    End If
                    CurvesDisplay(k).Tag = "Optimized"
                    CurvesDisplay(k).Caption = .FrameOptimized_Caption
                    CurvesDisplay(k).NbCurve = CurveNumbr(4)
                End If
            Else 'MultiAxes mode
                ' Multi-axis mode keeps slot 0 as it is and adds one frame per extra Y axis, so 3
                ' Y axes give slots 0, 1 and 2, each tagged MultiAxis.
                For k = 1 To .NbAxesY - 1
                    ReDim Preserve CurvesDisplay(CurvesDisplay.Length)
                    CurvesDisplay(k) = New CurvesDisplay
                    frameCurves_GEN.Controls.Add(CurvesDisplay(k))
                    CurvesDisplay(k).Tag = "MultiAxis"
                    CurvesDisplay(k).NbCurve = CurveNumbr(0)
                Next
            End If

            'Visible / position of the FrameEditPoints, FrameAnalytical, FrameSimulation
            For j = 0 To CurvesDisplay.Length - 1
                ' Every slot is shown and stacked with 2-pixel gaps, left-aligned with slot 0. If
                ' no frame flag was set, slot 0 is still shown with whatever tag and caption it
                ' already had.
                CurvesDisplay(j).Visible = True
                CurvesDisplay(j).Top = y
                CurvesDisplay(j).Left = CurvesDisplay(0).Left
                y = CurvesDisplay(j).Top + CurvesDisplay(j).Height + 2

                'FrameAnalyticalCurves placement
                Select Case GEN_Info.Categorie
                    ' For Dispersion, the analytical-curves frame is right-aligned on the
                    ' Analytical frame when that frame is shown, otherwise on the Simulation
                    ' frame, and it is brought to the front so it stays above the frame it sits
                    ' on.
                    Case "Dispersion"
                        If .FrameAnalyticalCurves_Visible Then FrameAnalyticalCurves.BringToFront()
                        If .FrameAnalytical_Visible Then
                            If CurvesDisplay(j).Tag = "Analytical" Then
                                FrameAnalyticalCurves.Top = CurvesDisplay(j).Top
                                FrameAnalyticalCurves.Left = CurvesDisplay(j).Left + CurvesDisplay(j).Width - FrameAnalyticalCurves.Width
                            End If
                        Else
                            If .FrameAnalyticalCurves_Visible Then
                                If CurvesDisplay(j).Tag = "Simulation" Then
                                    FrameAnalyticalCurves.Top = CurvesDisplay(j).Top
                                    FrameAnalyticalCurves.Left = CurvesDisplay(j).Left + CurvesDisplay(j).Width - FrameAnalyticalCurves.Width
                                End If
                            End If
                        End If
                    Case Else 'Generic
                        ' Right-aligned: its Left is the frame's right edge minus its own width,
                        ' at the same Top.
                        If CurvesDisplay(j).Tag = "Analytical" Then
                            FrameAnalyticalCurves.Top = CurvesDisplay(j).Top
                            FrameAnalyticalCurves.Left = CurvesDisplay(j).Left + CurvesDisplay(j).Width - FrameAnalyticalCurves.Width
                        End If
                End Select
            Next
            'FrameBackUp placement
            If .CheckMemory_Visible Then
                checkMemory.Top = y
                ' Moves y a fixed 26 pixels past the memory checkbox.
                y = checkMemory.Top + 26
            End If

            'Frame garnissage + FrameBack Height
            With frameCurves_GEN
                ' Frame height ends 6 pixels below the last content, then y returns to the
                ' parent's coordinates, 6 pixels below the frame.
                .Height = y + 6
                y = .Top + .Height + 6
            End With

            'Placement and height of the TichartList and the Properties frames
            Dim SerieCount As Integer = frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0).Series.Count
            tChartCurveList.Top = y
            ' Each series is given 30 pixels. With SSTab1 700 high, CurveProperties 200 high and y
            ' at 300: maxHeight is 494 and the room left is 188. 5 series (150) fit, and
            ' CurveProperties goes to 456. 8 series (240) do not, so CurveProperties is pinned at
            ' 494 and the list shrinks to 188.
            Dim maxHeight As Single = SSTab1.Height - CurveProperties(0).Height - 6
            Dim tChartHeight As Integer = SerieCount * 30
            If tChartHeight <= maxHeight - y - 6 Then
                tChartCurveList.Height = tChartHeight
                CurveProperties(0).Top = y + tChartCurveList.Height + 6
            Else
                CurveProperties(0).Top = CInt(maxHeight)
                tChartCurveList.Height = CurveProperties(0).Top - y - 6
            End If

            'Resizes the dialog box
            If CurveProperties(0).Top + CurveProperties(0).Height + 40 > SSTab1.Height Then
                ' Grows only when the properties bottom comes within 40 pixels of the tab's
                ' bottom. A bottom of 694 on a 700-high tab gives SSTab1 734 and a form 796 high,
                ' and the back-colour frame is stretched to match.
                SSTab1.Height = CurveProperties(0).Top + CurveProperties(0).Height + 40
                Me.Height = SSTab1.Height + 62
                If frame_BackColor.Height < Me.Height Then
                    frame_BackColor.Height = Me.Height
                End If
            Else
                If Me.Height < defaultMe_Height Then
                    ' Otherwise a form shorter than its default height is restored, keeping the
                    ' tab 62 pixels shorter than the form.
                    Me.Height = defaultMe_Height
                    SSTab1.Height = defaultMe_Height - 62
                End If
            End If

        End With

        ' Reached even after failed steps because of On Error Resume Next.
        Navigation.Flag_ActualiseFrames = False
    End Sub
#End Region

#Region "HScroll_JPEG"

    Private Sub HScroll_JPEG_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScroll_JPEG.Scroll
        ' Only EndScroll is acted on, so the change handler receives the final position once per
        ' gesture and the other scroll event types are ignored.
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                HScroll_JPEG_Change(eventArgs.NewValue)
        End Select
    End Sub

#End Region

#Region "HScroll3"

    Private Sub Hscroll3_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScroll3.Scroll
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                ' Same pattern as the other scroll bars: the final value is passed on only at
                ' EndScroll.
                Hscroll3_Change(eventArgs.NewValue)
        End Select
    End Sub

#End Region

#Region "HScroll4"

    Private Sub HScroll4_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScroll4.Scroll
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                HScroll4_Change(eventArgs.NewValue)
        End Select
    End Sub

#End Region

#Region "HScrollLabelX"

    Private Sub HScrollLabelX_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScrollLabelX.Scroll
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                HScrollLabelX_Change(eventArgs.NewValue)
        End Select
    End Sub

#End Region

#Region "HScrollLabelY"

    Private Sub HScrollLabelY_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScrollLabelY.Scroll
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                HScrollLabelY_Change(eventArgs.NewValue)
        End Select
    End Sub

#End Region

#Region "VScroll3"

    Private Sub VScroll3_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll3.Scroll
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                VScroll3_Change(eventArgs.NewValue)
        End Select
    End Sub

#End Region

#Region "VScroll4"

    Private Sub VScroll4_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll4.Scroll
        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                VScroll4_Change(eventArgs.NewValue)
        End Select
    End Sub

#End Region

#Region "My Functions"

    'Returns the index of the object in the tab
    Public Function findIndexInArray(ByVal obj As Object, ByVal tab As Object()) As Integer
        ' Compares by reference identity, not Equals, and returns the first matching index; an
        ' empty array or no match gives -1, and a Nothing obj matches the first Nothing element.
        For i As Integer = 0 To tab.Length - 1
            If ReferenceEquals(obj, tab(i)) Then
                Return i
            End If
        Next
        Return -1
    End Function

    'Sets all the firstTime variables of each CurveProperties to "False"
    Public Sub notFirstTime()
        With Me
            Dim CP As CurveProperties
            ' Walks every element of both arrays, including the AxisProperties entries that
            ' Load_Controls appended in multi-axis mode.
            For Each CP In .CurveProperties
                CP.firstTime = False
            Next
            Dim AP As AxisProperties
            For Each AP In .AxisProperties
                AP.firstTime = False
            Next
        End With
    End Sub

    Private Sub btnRestoreDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestoreDefault.Click
        ' Preferences are restored before the form's graph entry is made visible and copied, so
        ' the copies work from the restored values.
        GENSave_RestorePreferences()
        VAR_DisplayGraph_XY(frmIndex).Visible = True

        'Update all the graph properties
        Copy_Graph_Properties(GEN_DisplayGraph_Sauvegarde, VAR_DisplayGraph_XY(frmIndex)) 'For the 1st series
        ' The two copies pass the form's entry in opposite argument positions, first paired with
        ' GEN_DisplayGraph_Sauvegarde and then with GEN_DisplayGraph_Sauvegarde_XY.
        Copy_Graph_Properties(VAR_DisplayGraph_XY(frmIndex), GEN_DisplayGraph_Sauvegarde_XY)
        ' Set before the frame and display refreshes that follow, and before the series properties
        ' are refreshed last.
        Flag_Series = True

        Actualise_Frames()

        Lance_Actualisation()

        'Update all the series properties that are overwritten if they are different from GEN_DisplayGraph_Sauvegarde
        frmVAR_Graph_XY(frmIndex).Actualise_Series_Properties()

        Exit Sub
    End Sub

#End Region

End Class
