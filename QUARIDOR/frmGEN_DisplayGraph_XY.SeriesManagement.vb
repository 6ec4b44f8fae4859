' Builds and maintains the list of editable series for an XY graph form, and pushes edits from the
' form's tabs back to the chart. Series are addressed by fixed positions: 6 to 20 form five blocks
' of three slots (edit points, analytical, simulation, backup, optimized), and 21 onward hold one
' series per extra Y axis. Creation_SeriesList chooses which positions to expose, records them in
' tChartSeriesIndex and their tags in tChartSeriesName, and binds them as chart group 0 to
' tChartCurveList. The other methods look rows up through those two arrays, so group 0 must exist
' before they run. Validate_Renamed routes validation by tab, and the axes path ends in
' Lance_Actualisation, which redraws the graph; with Option Compare Text, every string comparison
' here ignores case.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Steema.TeeChart.Drawing

Partial Friend Class frmGEN_DisplayGraph_XY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row i of this list corresponds to chart position tChartSeriesIndex(i), whose tag is cached
    ''' in tChartSeriesName(i).
    ''' </summary>
    Private WithEvents tChartCurveList As Steema.TeeChart.ChartListBox

    ' ####################################################################################################
    ' FORM GENERALE
    ' ####################################################################################################

    ' ####################################################################################################
    ' GESTION DES SERIE
    ' ####################################################################################################
    Private Sub Actualise_Series_tChartIndice()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim m As Integer
        Dim Res As String
        Dim Res2 As Boolean
        Dim TempSeriesName() As String

        ' The copy keeps the cached names' length, including the spare last slot that
        ' Creation_SeriesList allocates.
        ReDim TempSeriesName(tChartSeriesName.Length - 1)
        System.Array.Copy(tChartSeriesName, TempSeriesName, tChartSeriesName.Length)

        ' Needs group 0 to exist and tChartSeriesIndex to hold at least one entry per group
        ' member.
        k = frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0).Series.Count - 1

        For i = 0 To k
            TempSeriesName(i) = CType(frmVAR_Graph_XY(frmIndex).TChart.Series(tChartSeriesIndex(i)), TeeBase).Tag

            ' Any row whose live tag no longer matches the cached name triggers the rescan below.
            If tChartSeriesName(i) <> TempSeriesName(i) Then Res2 = True
        Next i

        If Res2 Then
            m = frmVAR_Graph_XY(frmIndex).TChart.Series.Count - 1
            For j = 0 To k
                ' Scans every position from 6 up for the same tag, so with duplicate tags the
                ' highest matching position wins and overwrites both the index and the cached
                ' name.
                For i = 6 To m
                    Res = CType(frmVAR_Graph_XY(frmIndex).TChart.Series(i), TeeBase).Tag
                    If TempSeriesName(j) = Res Then
                        tChartSeriesIndex(j) = i
                        tChartSeriesName(j) = Res
                    End If
                Next i
            Next j
        End If

    End Sub

    Private Sub Actualise_Series_Title()
        Dim j, IndexCurve, Index, m As Integer
        Dim SlotLabels(2) As String
        Dim BlockCaptions(5) As String

        Dim pDisplayGraph As displaygraph
        pDisplayGraph = VAR_DisplayGraph_XY(frmIndex)

        ' With several Y axes, only positions 21 to 20+NbAxesY are titled, from the multi-axis
        ' captions, and the block titling below is skipped.
        If pDisplayGraph.NbAxesY > 1 Then
            For j = 21 To 20 + pDisplayGraph.NbAxesY
                ' Caption numbering starts at 1: position 21 takes Caption(1). Positions beyond
                ' the chart's last series are silently skipped.
                If frmVAR_Graph_XY(frmIndex).TChart.Series.Count - 1 >= j Then frmVAR_Graph_XY(frmIndex).TChart.Series(j).Title = DisplayGraph_MultiAxes(iMultiAxes).Caption(j - 20)
            Next
            Exit Sub
        End If

        ' Slot 0 takes LabelTable_3 and slots 1 and 2 take LabelTable_1 and LabelTable_2.
        ' BlockCaptions keeps one unused entry at index 5.
        SlotLabels(0) = pDisplayGraph.LabelTable_3
        SlotLabels(1) = pDisplayGraph.LabelTable_1
        SlotLabels(2) = pDisplayGraph.LabelTable_2

        BlockCaptions(0) = pDisplayGraph.FrameEditPoints_Caption
        BlockCaptions(1) = pDisplayGraph.FrameAnalytical_Caption
        BlockCaptions(2) = pDisplayGraph.FrameSimulation_Caption
        BlockCaptions(3) = pDisplayGraph.FrameCurveBackUp_Caption
        BlockCaptions(4) = pDisplayGraph.FrameOptimized_Caption

        For j = 6 To 20
            ' The tag with "series" removed is converted implicitly to an integer, because Option
            ' Strict is Off; e.g. "Series13" gives 13.
            IndexCurve = Replace(frmVAR_Graph_XY(frmIndex).TChart.Series(j).Tag, "series", "", , , CompareMethod.Text)

            ' Maps the number to block (n-6)\3 and slot (n-6) mod 3; e.g. 13 gives block 2
            ' (simulation) and slot 1, so the title is the simulation caption plus LabelTable_1. A
            ' number outside 6..20 keeps the previous iteration's block and slot.
            Select Case IndexCurve
                Case 6 To 8
                    Index = 0
                    m = IndexCurve - 6
                Case 9 To 11
                    Index = 1
                    m = IndexCurve - 9
                Case 12 To 14
                    Index = 2
                    m = IndexCurve - 12
                Case 15 To 17
                    Index = 3
                    m = IndexCurve - 15
                Case 18 To 20
                    Index = 4
                    m = IndexCurve - 18
            End Select

            ' For form 29, the edit-points and analytical series get the bare block caption with
            ' no slot label.
            If Index <= 1 And frmIndex = 29 Then
                frmVAR_Graph_XY(frmIndex).TChart.Series(j).Title = BlockCaptions(Index)
                frmVAR_Graph_XY(frmIndex).TChart.Series(j).Title = BlockCaptions(Index)
            Else
                ' Runs before series j is renamed, so the comparison uses its old title: each
                ' series from 21 on that shares that old title gets the same new title.
                If checkMemory.Visible = True Then
                    If frmVAR_Graph_XY(frmIndex).TChart.SeriesCount > 21 Then
                        For k As Integer = 21 To frmVAR_Graph_XY(frmIndex).TChart.Series.Count - 1
                            If frmVAR_Graph_XY(frmIndex).TChart.Series(j).Title = frmVAR_Graph_XY(frmIndex).TChart.Series(k).Title Then
                                frmVAR_Graph_XY(frmIndex).TChart.Series(k).Title = BlockCaptions(Index) + " " + SlotLabels(m)
                            End If
                        Next
                    End If
                End If

                frmVAR_Graph_XY(frmIndex).TChart.Series(j).Title = BlockCaptions(Index) + " " + SlotLabels(m)
            End If

        Next j

    End Sub

    ' SELECTION DES SERIES VISIBLES
    Private Sub Creation_SeriesList()
        Dim i As Integer
        Dim Min_X As Integer = Nothing
        Dim Max_X As Integer = Nothing

        ' The group is built only once; later calls just refresh the list.
        If frmVAR_Graph_XY(frmIndex).TChart.Series.Groups.Count <> 0 Then
            tChartCurveList.Update()
            Exit Sub
        End If

        frmVAR_Graph_XY(frmIndex).TChart.Series.Groups.Add("modifiables")

        ''**************************************** DEBUT SELECTION GROUPES MODIFIABLES
        Dim Groupecurves As Integer

        With VAR_DisplayGraph_XY(frmIndex)
            ' Var_Nb picks the slot range: 1 gives slot 0, 2 gives slots 1 and 2, and 3 gives all
            ' three. Any other value leaves both at 0, a single slot. E.g. Var_Nb 2 with only edit
            ' points and simulation visible (final branch) adds positions 7, 8, 13 and 14.
            Select Case .Var_Nb
                Case 1
                    Min_X = 0 : Max_X = 0
                Case 2
                    Min_X = 1 : Max_X = 2
                Case 3
                    Min_X = 0 : Max_X = 2
            End Select

            Call Actualise_Series_Title()

            ' Counts rows added so far; it stays -1 if nothing is added.
            Groupecurves = -1

            If VAR_DisplayGraph_XY(frmIndex).NbAxesY > 1 Then
                For i = 1 To .NbAxesY
                    ' Adds axis series only while the chart actually has position 20+i.
                    If frmVAR_Graph_XY(frmIndex).TChart.Series.Count > 20 + i Then
                        Groupecurves = Groupecurves + 1
                        ReDim Preserve tChartSeriesIndex(Groupecurves)
                        tChartSeriesIndex(Groupecurves) = 20 + i
                        frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0).Series.Add(frmVAR_Graph_XY(frmIndex).TChart.Series(20 + i))
                    End If
                Next i
            Else
                ' These forms in this category expose only slot 0 of edit points and analytical,
                ' positions 6 and 9.
                If (frmIndex = 29 Or frmIndex = 59) And GEN_Info.Categorie = "Two Phase Flow" Then
                    If .FrameEditPoints_Visible = True Then
                        Groupecurves = Groupecurves + 1
                        ReDim Preserve tChartSeriesIndex(Groupecurves)
                        tChartSeriesIndex(Groupecurves) = 6
                        frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0).Series.Add(frmVAR_Graph_XY(frmIndex).TChart.Series(6))
                    End If

                    If .FrameAnalytical_Visible = True Then
                        Groupecurves = Groupecurves + 1
                        ReDim Preserve tChartSeriesIndex(Groupecurves)
                        tChartSeriesIndex(Groupecurves) = 9
                        frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0).Series.Add(frmVAR_Graph_XY(frmIndex).TChart.Series(9))
                    End If
                Else
                    ' Permeability outside USS takes every edit-points slot but only analytical
                    ' position 9.
                    If GEN_Info.Categorie = "permeability" And GEN_Info.SousCategorie <> "USS" Then
                        If .FrameEditPoints_Visible = True Then
                            For i = Min_X To Max_X
                                Groupecurves = Groupecurves + 1
                                ReDim Preserve tChartSeriesIndex(Groupecurves)
                                tChartSeriesIndex(Groupecurves) = 6 + i
                                frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0).Series.Add(frmVAR_Graph_XY(frmIndex).TChart.Series(6 + i))
                            Next i
                        End If

                        If .FrameAnalytical_Visible = True Then
                            Groupecurves = Groupecurves + 1
                            ReDim Preserve tChartSeriesIndex(Groupecurves)
                            tChartSeriesIndex(Groupecurves) = 9
                            frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0).Series.Add(frmVAR_Graph_XY(frmIndex).TChart.Series(9))
                        End If
                    Else
                        If .FrameEditPoints_Visible = True Then
                            For i = Min_X To Max_X
                                Groupecurves = Groupecurves + 1
                                ReDim Preserve tChartSeriesIndex(Groupecurves)
                                tChartSeriesIndex(Groupecurves) = 6 + i
                                frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0).Series.Add(frmVAR_Graph_XY(frmIndex).TChart.Series(6 + i))
                            Next i
                        End If

                        If .FrameAnalytical_Visible = True Then
                            For i = Min_X To Max_X
                                Groupecurves = Groupecurves + 1
                                ReDim Preserve tChartSeriesIndex(Groupecurves)
                                tChartSeriesIndex(Groupecurves) = 9 + i
                                frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0).Series.Add(frmVAR_Graph_XY(frmIndex).TChart.Series(9 + i))
                            Next i
                        End If
                    End If
                End If

                ' Simulation, backup and optimized blocks are added the same way in every
                ' non-multi-axis branch.
                If .FrameSimulation_Visible = True Then
                    For i = Min_X To Max_X
                        Groupecurves = Groupecurves + 1
                        ReDim Preserve tChartSeriesIndex(Groupecurves)
                        tChartSeriesIndex(Groupecurves) = 12 + i
                        frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0).Series.Add(frmVAR_Graph_XY(frmIndex).TChart.Series(12 + i))
                    Next i
                End If

                If .FrameCurveBackUp_Visible = True Then
                    For i = Min_X To Max_X
                        Groupecurves = Groupecurves + 1
                        ReDim Preserve tChartSeriesIndex(Groupecurves)
                        tChartSeriesIndex(Groupecurves) = 15 + i
                        frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0).Series.Add(frmVAR_Graph_XY(frmIndex).TChart.Series(15 + i))
                    Next i
                End If

                If .FrameOptimized_Visible = True Then
                    For i = Min_X To Max_X
                        Groupecurves = Groupecurves + 1
                        ReDim Preserve tChartSeriesIndex(Groupecurves)
                        tChartSeriesIndex(Groupecurves) = 18 + i
                        frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0).Series.Add(frmVAR_Graph_XY(frmIndex).TChart.Series(18 + i))
                    Next i
                End If
            End If
        End With

        ''**************************************** FIN SELECTION GROUPES MODIFIABLES

        ReDim tChartSeriesName(Groupecurves + 1)

        ' When no row was added, the loop is skipped and the name array keeps one empty slot.
        For i = 0 To Groupecurves
            tChartSeriesName(i) = CType(frmVAR_Graph_XY(frmIndex).TChart.Series(tChartSeriesIndex(i)), TeeBase).Tag
        Next i

        With tChartCurveList
            .SeriesGroup = frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0)
            .SeriesGroup.Show()
        End With

        ' The list is bound to group 0 before the graph is redrawn.
        frmVAR_Graph_XY(frmIndex).Actualise_Graph(True)

    End Sub

    Private Sub Lance_Actualisation()

        ' Publishes this form's index and tab, and marks the form visible, before the graph is
        ' refreshed.
        Indice = frmIndex

        Navigation.SStab = SSTab1.SelectedIndex
        Navigation.Flag_DisplayGraph = True
        Call GEN_Efface_Table()
        Navigation.Feuille_Focus = 16
        Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = True
        ' Flag_Series (set, e.g., by Validate_axes when the axis association changes) triggers a
        ' full reselection; otherwise only the existing graph is redrawn.
        If Flag_Series Then
            GEN_Selection_FULL.Select_Lance_Graph_XY()
        Else
            frmVAR_Graph_XY(frmIndex).Actualise_Graph(Not Flag_Series)
        End If

        Flag_Series = False
        ' Validate_Renamed returns early while Flag_ActualiseFrames is set, so reactivating the
        ' form here does not start another validation.
        Navigation.Flag_ActualiseFrames = True : Me.Activate() : Navigation.Flag_ActualiseFrames = False


    End Sub

    Private Sub Print_Graph()
        ' Export runs with print preview switched on, and the flag is cleared afterwards so later
        ' exports are unaffected.
        GEN_Info.Graph_PrintPreview = True
        frmVAR_Graph_XY(frmIndex).Graph_Export()
        GEN_Info.Graph_PrintPreview = False
    End Sub

    ' SELECT LE TCHART INDICE EN FONCTION DU CURVEINDEX
    Private Sub Select_ListTchart_Indice(ByRef Index As Short, ByRef CurveIndex As Short)
        Dim i As Integer
        Dim int_CurveIndex As Integer
        Dim k As Integer

        k = frmVAR_Graph_XY(frmIndex).TChart.Series.Groups(0).Series.Count - 1

        With VAR_DisplayGraph_XY(frmIndex)

            ' The tab's tag selects the block base (6, 9, 12, 15, 18) plus the slot; e.g.
            ' "Simulation" with CurveIndex 2 gives 14, so the list row cached as "series14" is
            ' selected. Multi-axis tabs use Index+21 instead. An unknown tag leaves the value 0,
            ' which matches no row.
            Select Case Me.CurvesDisplay(Index).Tag
                Case "EditPoints"
                    int_CurveIndex = CurveIndex + 6
                Case "Analytical"
                    int_CurveIndex = CurveIndex + 9
                Case "Simulation"
                    int_CurveIndex = CurveIndex + 12
                Case "CurveBackUp"
                    int_CurveIndex = CurveIndex + 15
                Case "Optimized"
                    int_CurveIndex = CurveIndex + 18
                Case "MultiAxis"
                    int_CurveIndex = Index + 21
            End Select

            For i = 0 To k
                If int_CurveIndex < 21 Then
                    If tChartSeriesName(i) = "series" & int_CurveIndex Then tChartCurveList.SelectedIndex = i : Exit For
                Else
                    ' Axis series are matched through the cached name "series6_" followed by the
                    ' tab index plus one.
                    If tChartSeriesName(i) = "series6_" & Index + 1 Then tChartCurveList.SelectedIndex = i : Exit For
                End If
            Next i
        End With

        ' If no row matched, the previous selection stays and curve properties are refreshed for
        ' it.
        tChartCurveList.Update()
        Call Actualise_CurveProperties()

    End Sub

    ' ####################################################################################################
    ' GESTION FORM VALIDATION GENERALE
    ' ####################################################################################################

    Public Sub Validate_Renamed()
        Dim Modif_Axes As Boolean = False

        ' Skips validation triggered while Lance_Actualisation is reactivating the form.
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Navigation.Feuille_Focus = 16
        Navigation.Modif = True

        ' Each tab has its own validator; tab 3 changes nothing beyond setting the modified flag.
        Select Case SSTab1.SelectedIndex
            Case 0
                Call Validate_curves()
            Case 1
                Call Validate_axes()
            Case 2
                Call Validate_General()
            Case 3
            Case 4
                Call Validate_Table()
        End Select

    End Sub

    Private Sub Validate_axes()
        Dim j, i As Integer
        Dim result As Boolean
        Dim TempSource As String

        ' Any conversion or validation error below jumps to L0, which shows a message and skips
        ' the format and graph refresh.
        On Error GoTo L0
        Navigation.Modif = True

        i = Me.SSTabAxeY.TabPages.Count
        ' Calls Validate_AxisProperties once for each j from 0 up to and including the tab page
        ' count.
        For j = 0 To i
            Validate_AxisProperties(j, frmIndex)
        Next

        With VAR_DisplayGraph_XY(frmIndex)
            'Lecture echange axe
            TempSource = .AxesAssociation
            If CheckEchangeAxe.CheckState = CheckState.Checked Then
                .AxesAssociation = "X_Left_Y_Bot"
            Else
                .AxesAssociation = ""
            End If

            ' Once set, Flag_Series stays true until Lance_Actualisation clears it, and a changed
            ' association forces a full series reselection.
            Flag_Series = .AxesAssociation <> TempSource Or Flag_Series

            ' TailleGrille
            .GridWidth = CInt(txtGridWidth.Text)

            Call Actualise_Format()
            Call Actualise_Frames()
            Call Lance_Actualisation()
        End With

        Exit Sub

L0:
        ' Error 513 is reported as a units error; all others as missing or non-numeric input, e.g.
        ' a grid width that CInt cannot convert.
        If Err.Number = 513 Then
            MsgBox("error in units")
        Else
            MsgBox("error: missing or non numeric data")
        End If

    End Sub

End Class
