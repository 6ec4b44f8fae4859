' Lays out the axes, the measured-pressure bars, the popup menu, point-drag completion, watermark
' drawing and saved window geometry for an XY graph form built on TeeChart. Right-click rebuilds
' the popup from items owned by frmGEN_MenuPopup, and which items appear depends on whether
' point-move mode is active for frmIndex. A left-button release in move mode writes the moved
' point's previous edit values to an undo stack, then pushes the new position back through
' Actualise_EditPoints_From_Moved_Points. Before the axes are drawn, the login or license type
' picks one of three routines that tile a translucent word over the chart rectangle. Resize and
' move handlers refresh the layout or store the form bounds, and both are skipped while
' initialization flags are set.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports Steema.TeeChart.Styles
Imports Steema.TeeChart.Drawing
Imports Steema.TeeChart
Imports System.Math
Imports System.Array

Partial Public Class frmGEN_Graph_XY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Places the visible custom vertical axes side by side to the left of the chart, visiting them
    ''' in the order given by AxisIndice. A first pass sizes the margin from the left axis title and
    ''' labels: with a 40-pixel block, an 800-pixel chart and two visible custom axes (nbAxes 3),
    ''' the margin is 3 * 5 = 15 percent, capped at 75. The second pass then resizes the form and
    ''' resets the margin to 10 percent per custom axis, and that margin drives the axis offsets.
    ''' </summary>
    Private Sub MultipleAxis_Position()

        ' Any failing step is skipped silently, so a missing custom axis leaves the rest of the
        ' layout in place.
        On Error Resume Next

        'calcul du nombre d'axes visibles
        Dim pos As Integer, nbAxes As Integer, ctr As Integer, marginLeft As Integer
        Dim abcisse As Double

        marginLeft = TChart.Axes.Left.Title.Font.Size + TChart.Axes.Left.Labels.Size.Height + 15

        nbAxes = 1
        For pos = 1 To TChart.Axes.Custom.Count
            If TChart.Axes.Custom(AxisIndice(pos)).Visible Then nbAxes = nbAxes + 1
        Next pos

        marginLeft = nbAxes * (marginLeft / TChart.Width * 100)
        If marginLeft > 75 Then marginLeft = 75

        If TChart.Panel.MarginLeft <> marginLeft And marginLeft > 0 Then
            TChart.Panel.MarginLeft = marginLeft
        End If
        ' The chart is updated before Left.Position is read so that the position reflects the new
        ' margin.
        TChart.Update()
        abcisse = TChart.Axes.Left.Position

        'positionne chaque axe

        ctr = 0

        ' The form grows 10 percent of its height per custom axis: with a height of 500 and 2
        ' axes, the width becomes 600.
        Me.Width = (Me.Height + Me.Height * 10 / 100 * TChart.Axes.Custom.Count)
        TChart.Panel.MarginLeft = 10 * TChart.Axes.Custom.Count

        For pos = 1 To TChart.Axes.Custom.Count
            With TChart.Axes.Custom(AxisIndice(pos))
                If .Visible Then
                    ctr = ctr + 1
                    .PositionUnits = PositionUnits.Pixels
                    ' Each axis is offset by pos equal shares of the left margin in pixels, less
                    ' 5: with a margin of 20 percent, a width of 600 and 2 axes, pos 1 gives
                    ' -120/3 - 5 = -45 and pos 2 gives -85.
                    .RelativePosition = ((-pos) * (TChart.Panel.MarginLeft * Me.Width / 100) / (TChart.Axes.Custom.Count + 1)) - 5
                    .Title.AutoPosition = False
                    .Title.CustomPosition = True
                    .Title.Angle = 90
                    ' The title is pinned at a fixed pixel offset from the axis, and
                    ' Title.AutoPosition is turned off so TeeChart does not move it back.
                    .Title.Left = TChart.Axes.Left.Position + 30 + .RelativePosition + 5
                End If
            End With
        Next pos

    End Sub

    ''' <summary>
    ''' Adds one bar per measured pressure to series 1. When iX is 0, series 1 is used as a vertical
    ''' Bar on the top and right axes; otherwise it is used as a HorizBar on the bottom and left
    ''' axes. If series 1 is not of the expected type, the conversion fails and the handler ends the
    ''' routine quietly.
    ''' </summary>
    Private Sub Actualise_Psensors()

        'preparation mise à jour des pressions mesurées

        On Error GoTo Err_Actualise_Psensors


        Dim psensor As Integer
        Dim barSeries As Bar
        Dim barSeriesH As HorizBar

        ' With no sensor points, series 1 is left untouched.
        If GEN_Defaut.VAR_GraphData(frmIndex).Psensors_NbPoints = 0 Then Exit Sub

        If iX = 0 Then
            barSeries = TChart.Series.Item(1)
            With barSeries
                .HorizAxis = HorizontalAxis.Top
                .VertAxis = VerticalAxis.Right
                .CustomBarWidth = 1
                .Marks.Style = Styles.MarksStyles.Label
                .Marks.MultiLine = True
                .UseOrigin = False
            End With
            TChart.Series.Item(1) = barSeries

        Else
            barSeriesH = TChart.Series.Item(1)
            With barSeriesH
                .HorizAxis = HorizontalAxis.Bottom
                .VertAxis = VerticalAxis.Left
                .Marks.Style = Styles.MarksStyles.Label
                .Marks.MultiLine = True
                .UseOrigin = False
            End With
            TChart.Series.Item(1) = barSeriesH

        End If

        ' This fixed bar length is 1000 times the right axis maximum (2.5 gives 2500), so for a
        ' positive maximum every bar runs past the visible top.
        Val_Renamed(1) = 1000 * TChart.Axes.Right.Maximum

        ' Sensor values are read one-based. Val_Renamed(0) carries the sensor value and
        ' Val_Renamed(1) the bar length, and iX and iY pick which of the two goes to X and which
        ' to Y.
        For psensor = 1 To GEN_Defaut.VAR_GraphData(frmIndex).Psensors_NbPoints
            Val_Renamed(0) = GEN_Defaut.VAR_GraphData(frmIndex).Psensors_Value(psensor)
            TChart.Series.Item(1).Add(Val_Renamed(iX), Val_Renamed(iY), "", GEN_Definitions.Color_Blue)
        Next psensor

        Exit Sub
' Errors end the routine without a message, keeping any bars already added.
Err_Actualise_Psensors:

    End Sub


    ''' <summary>
    ''' Tags series 0 through 20 with their index. The chart must hold at least 21 series, or the
    ''' first missing index raises an exception to the caller, since this routine has no error
    ''' handler.
    ''' </summary>
    Private Sub initTChartDesc()
        TChart.Series(0).Tag = "series0"
        TChart.Series(1).Tag = "series1"
        TChart.Series(2).Tag = "series2"
        TChart.Series(3).Tag = "series3"
        TChart.Series(4).Tag = "series4"
        TChart.Series(5).Tag = "series5"
        TChart.Series(6).Tag = "series6"
        TChart.Series(7).Tag = "series7"
        TChart.Series(8).Tag = "series8"
        TChart.Series(9).Tag = "series9"
        TChart.Series(10).Tag = "series10"
        TChart.Series(11).Tag = "series11"
        TChart.Series(12).Tag = "series12"
        TChart.Series(13).Tag = "series13"
        TChart.Series(14).Tag = "series14"
        TChart.Series(15).Tag = "series15"
        TChart.Series(16).Tag = "series16"
        TChart.Series(17).Tag = "series17"
        TChart.Series(18).Tag = "series18"
        TChart.Series(19).Tag = "series19"
        TChart.Series(20).Tag = "series20"
    End Sub
    ''' <summary>
    ''' Handles MouseUp on the popup strip itself, so sender is the strip, and the work is handed to
    ''' frmGEN_Main.holdMenuClicked.
    ''' </summary>
    Public Sub mnuClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles popUp.MouseUp

        frmGEN_Main.holdMenuClicked(sender)

    End Sub

    Private Sub TChart_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TChart.MouseUp
        Dim Graph_Updated As Boolean

        Dim iFrame As Integer
        Dim iEditPts As Integer
        Dim iAxe As Integer
        Dim xa As Double
        Dim ya As Double
        Dim undo_temp(,) As Double

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right

                ' While Scroll_On is set, the menu is not rebuilt and the last items are shown
                ' again. The flag is cleared after the menu is shown.
                If Not Scroll_On Then

                    ' The items belong to frmGEN_MenuPopup. Adding a ToolStrip item to this strip
                    ' takes it from its previous owner, so the strip is cleared and refilled on
                    ' every right-click.
                    popUp.Items.Clear()

                    Dim mnuItem As New System.Windows.Forms.ToolStripMenuItem
                    ' The global index is set to this form's index before the Select below reads
                    ' it to choose items.
                    GEN_Definitions.Indice = frmIndex

                    With frmGEN_MenuPopup
                        ' In point-move mode, only undo entries are offered and the table,
                        ' simulation, full-window and autoscale entries are hidden.
                        If GEN_Defaut.Navigation.Flag_Move_Pts_Graph_XY(frmIndex) = "active" Then

                            .mnuUndoAllMoves.Visible = True
                            mnuItem = .mnuUndoAllMoves
                            popUp.Items.Add(mnuItem)

                            .mnuSimToData.Visible = False
                            .mnuTables.Visible = False
                            .mnuFullWindow.Visible = False
                            .mnuAutoScale.Visible = False

                            ' Graph 4 adds separate undo entries for the blue and red moves.
                            ' Graphs 1 to 3 hide them, and any other index leaves their visibility
                            ' as it was and does not add them.
                            Select Case GEN_Definitions.Indice

                                Case 1, 2, 3

                                    .mnuUndoBleuMoves.Visible = False
                                    .mnuUndoRedMoves.Visible = False

                                Case 4

                                    .mnuUndoBleuMoves.Visible = True
                                    mnuItem = .mnuUndoBleuMoves
                                    popUp.Items.Add(mnuItem)

                                    .mnuUndoRedMoves.Visible = True
                                    mnuItem = .mnuUndoRedMoves
                                    popUp.Items.Add(mnuItem)

                            End Select

                            ' Moves still pending are flushed by redrawing the graph, and the flag
                            ' is then cleared.
                            If GEN_Defaut.Navigation.Flag_Move_Pts Then
                                Actualise_Graph(FAUX)
                                GEN_Defaut.Navigation.Flag_Move_Pts = FAUX
                            End If

                        Else

                            .mnuTables.Visible = True
                            mnuItem = .mnuTables
                            popUp.Items.Add(mnuItem)

                            ' Sim-to-data shows only when exactly one variable is displayed and
                            ' the simulation frame is visible; the item is added to the strip even
                            ' when hidden.
                            .mnuSimToData.Visible = (GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).Var_Nb = 1 And GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).FrameSimulation_Visible)
                            mnuItem = .mnuSimToData
                            popUp.Items.Add(mnuItem)

                            .mnuUndoAllMoves.Visible = False
                            .mnuUndoBleuMoves.Visible = False
                            .mnuUndoRedMoves.Visible = False


                            ' Full window is offered only for graphs with at most one Y axis, with
                            ' its check mark taken from the stored setting.
                            If GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).NbAxesY <= 1 Then
                                .mnuFullWindow.Checked = GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).FullWindow
                                mnuItem = .mnuFullWindow
                                popUp.Items.Add(mnuItem)
                            End If

                            .mnuAutoScale.Visible = True
                            mnuItem = .mnuAutoScale
                            popUp.Items.Add(mnuItem)

                        End If

                        ' In free mode, Tables stays in the menu but is greyed out.
                        If GEN_Definitions.Company.LicenseType = "free" Then
                            .mnuTables.Enabled = False ' Disable graph tables in free mode
                        End If

                    End With

                End If

                popUp.Show(TChart, e.Location.X, e.Location.Y)
                Scroll_On = False

            Case Windows.Forms.MouseButtons.Left

                If GEN_Defaut.Navigation.Flag_Move_Pts_Graph_XY(frmIndex) = "active" Then

                    ' Index_Serie_locked marks a drag in progress. The release finishes that drag,
                    ' and the flag is cleared at the end of this branch.
                    If Index_Serie_locked Then

                        ' The three tools ending at N_Tool_Move are switched off while the point
                        ' is written back. They are switched on again below whether or not an undo
                        ' record was written.
                        TChart.Tools(N_Tool_Move).Active = False
                        TChart.Tools(N_Tool_Move - 1).Active = False
                        TChart.Tools(N_Tool_Move - 2).Active = False

                        If IndexSerMv <> 0 Then
                            ' These are the dragged point's coordinates after the move, read from
                            ' the chart.
                            xa = TChart.Series(IndexSerMv).XValues.Value(IndexPtsMv)
                            ya = TChart.Series(IndexSerMv).YValues.Value(IndexPtsMv)

                            ' Rows 0 to 3 and columns 0 to 1 are allocated, but only rows 1 to 3
                            ' of column 1 are filled.
                            ReDim undo_temp(3, 1)

                            ' Only frames 1/51 and 4/54 map the moved series to an edit-point
                            ' axis. For example, frmIndex 54 with IndexSerMv equal to
                            ' SeriesIndice(0, 2) gives iAxe 3 and iFrame 2. Any other series or
                            ' frame gives iAxe 0, which skips both the undo record and the
                            ' write-back.
                            Select Case frmIndex

                                Case 4, 54

                                    Select Case IndexSerMv

                                        Case SeriesIndice(0, 1)
                                            iAxe = 2
                                        Case SeriesIndice(0, 2)
                                            iAxe = 3
                                        Case Else
                                            iAxe = 0
                                    End Select
                                    iFrame = 2

                                Case 1, 51

                                    Select Case IndexSerMv
                                        Case SeriesIndice(0, 0)
                                            iAxe = 1
                                        Case Else
                                            iAxe = 0
                                    End Select
                                    iFrame = 1

                                Case Else
                                    iAxe = 0
                            End Select

                            If iAxe <> 0 Then

                                ' The edit-point column is one past the chart point index, so
                                ' chart point 0 reads column 1. The three values are saved as they
                                ' were before the write-back changes them.
                                For iEditPts = 1 To 3
                                    undo_temp(iEditPts, 1) = GEN_Defaut.VAR_EditPoints(iAxe).Values_SI(iEditPts, IndexPtsMv + 1)
                                Next iEditPts

                                ' The record is tagged with its axis, such as "Graph_3", and gets
                                ' a copy of the array made by Clone.
                                With TPF_Defaut.frmVAR_Interpol_Optim(iFrame).Stack
                                    .Tag = "Graph_" & iAxe
                                    .VarStack = undo_temp.Clone
                                    .Write_Record()
                                End With

                                Actualise_EditPoints_From_Moved_Points(IndexSerMv, IndexPtsMv, xa, ya, Graph_Updated)

                            End If

                        End If

                        ' If the write-back did not leave Graph_Updated set, the graph is redrawn
                        ' here, which also covers the case with no undo record.
                        If Not Graph_Updated Then Actualise_Graph(FAUX)

                        TChart.Tools(N_Tool_Move).Active = True
                        TChart.Tools(N_Tool_Move - 1).Active = True
                        TChart.Tools(N_Tool_Move - 2).Active = True

                        Index_Serie_locked = False

                    End If

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Resizing rebuilds the multi-axis layout, but not during initialization or when there are no
    ''' custom axes.
    ''' </summary>
    Public Sub frmGEN_Graph_XY_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If TChart.Axes.Custom.Count < 1 Then Exit Sub

        Actualise_MultiAxe()

    End Sub

    ''' <summary>
    ''' The watermark is chosen by the lower-cased login: "evaluation" and "academic" each get their
    ''' own word. Any other login gets a watermark only under the free license.
    ''' </summary>
    Public Sub TChart_BeforeDrawAxes(ByVal sender As System.Object, ByVal g As Steema.TeeChart.Drawing.Graphics3D) Handles TChart.BeforeDrawAxes

        Select Case GEN_Definitions.Company.Login.ToLower
            Case "evaluation"
                TChart_BeforeDrawAxes_eval(sender, g)
            Case "academic"
                TChart_BeforeDrawAxes_acad(sender, g)
            Case Else
                If GEN_Definitions.Company.LicenseType = "free" Then
                    TChart_BeforeDrawAxes_free(sender, g)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Tiles a translucent grey word over the chart rectangle as one multi-line string drawn once.
    ''' Each row grows one character at a time until it is as wide as the rectangle, and rows are
    ''' added until the block is as tall. It exits unless the login is "evaluation", so a call under
    ''' another login draws nothing.
    ''' </summary>
    Private Sub TChart_BeforeDrawAxes_eval(ByVal sender As System.Object, ByVal g As Steema.TeeChart.Drawing.Graphics3D)

        If Not GEN_Definitions.Company.Login.ToLower.Equals("evaluation") Then Exit Sub

        TChart.Panel.Gradient.Visible = False
        g.Font.Size = 20
        g.Font.Bold = False
        ' The text is light grey at alpha 150 of 255, so the plotted data stays visible through
        ' it.
        g.Font.Color = Color.FromArgb(150, 211, 211, 211)

        TChart.Axes.Visible = True


        Dim r As New Rectangle(TChart.Chart.ChartRect.X, TChart.Chart.ChartRect.Y, TChart.Chart.ChartRect.Width, TChart.Chart.ChartRect.Height)

        Dim pos_X As Double = r.X
        Dim pos_Y As Double = r.Y
        Dim comment As String = Nothing
        Dim comment_temp As String = Nothing

        Dim i As Integer = 0

        ' The horizontal margin is the width of six letters and the vertical margin the height of
        ' two lines, both measured at 20 points before any shrinking.
        Dim dx As Integer = CInt(g.TextWidth("eeeeee"))
        Dim dy As Integer = CInt(g.TextHeight(" " & ChrW(13) & ChrW(10) & " "))

        ' The font drops one point at a time while three line breaks are taller than the chart
        ' area, and it never goes below 8 points.
        While g.TextHeight(ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10)) > r.Height And g.Font.Size > 8
            g.Font.Size = g.Font.Size - 1
        End While

        ' In full-window mode both margins are zero, so the text runs to the edges.
        If GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).FullWindow Then
            dx = 0
            dy = 0
        End If

        ' Rows are added until the block height plus the vertical margin, less half the font size,
        ' reaches the bottom of the rectangle.
        While pos_Y + dy - g.Font.Size / 2 < r.Y + r.Height

            While pos_X + dx - g.Font.Size < r.X + r.Width
                ' The 11-step cycle spells the word followed by one space. i is never reset
                ' between rows, so each row continues the word where the previous row stopped.
                Select Case (i Mod 11)

                    Case 0
                        comment = comment + "e"
                        comment_temp = comment_temp + "e"
                    Case 1
                        comment = comment + "v"
                        comment_temp = comment_temp + "v"
                    Case 2
                        comment = comment + "a"
                        comment_temp = comment_temp + "a"
                    Case 3
                        comment = comment + "l"
                        comment_temp = comment_temp + "l"
                    Case 4
                        comment = comment + "u"
                        comment_temp = comment_temp + "u"
                    Case 5
                        comment = comment + "a"
                        comment_temp = comment_temp + "a"
                    Case 6
                        comment = comment + "t"
                        comment_temp = comment_temp + "t"
                    Case 7
                        comment = comment + "i"
                        comment_temp = comment_temp + "i"
                    Case 8
                        comment = comment + "o"
                        comment_temp = comment_temp + "o"
                    Case 9
                        comment = comment + "n"
                        comment_temp = comment_temp + "n"
                    Case 10
                        comment = comment + " "
                        comment_temp = comment_temp + " "
                End Select
                i += 1
                ' pos_X becomes the width of the current row alone, taken from comment_temp.
                pos_X = g.TextWidth(comment_temp)
            End While

            ' comment_temp is cleared so the next row measures only its own text, while comment
            ' keeps the whole block.
            comment_temp = Nothing
            comment += ChrW(13) & ChrW(10)
            pos_X = r.X
            ' pos_Y becomes the height of the whole block built so far, including the new line
            ' break.
            pos_Y = g.TextHeight(comment)
        End While

        ' The whole block is drawn once at the top-left corner of the rectangle.
        g.TextOut(r.X, r.Y, comment)

    End Sub
    ''' <summary>
    ''' Draws the same tiled watermark as the evaluation routine, under the "academic" login.
    ''' </summary>
    Private Sub TChart_BeforeDrawAxes_acad(ByVal sender As System.Object, ByVal g As Steema.TeeChart.Drawing.Graphics3D)

        If Not GEN_Definitions.Company.Login.ToLower.Equals("academic") Then Exit Sub

        TChart.Panel.Gradient.Visible = False
        g.Font.Size = 20
        g.Font.Bold = False
        g.Font.Color = Color.FromArgb(150, 211, 211, 211)

        TChart.Axes.Visible = True


        Dim r As New Rectangle(TChart.Chart.ChartRect.X, TChart.Chart.ChartRect.Y, TChart.Chart.ChartRect.Width, TChart.Chart.ChartRect.Height)

        Dim pos_X As Double = r.X
        Dim pos_Y As Double = r.Y
        Dim comment As String = Nothing
        Dim comment_temp As String = Nothing

        Dim i As Integer = 0

        Dim dx As Integer = CInt(g.TextWidth("eeeeee"))
        Dim dy As Integer = CInt(g.TextHeight(" " & ChrW(13) & ChrW(10) & " "))

        While g.TextHeight(ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10)) > r.Height And g.Font.Size > 8
            g.Font.Size = g.Font.Size - 1
        End While

        If GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).FullWindow Then
            dx = 0
            dy = 0
        End If

        While pos_Y + dy - g.Font.Size / 2 < r.Y + r.Height

            While pos_X + dx - g.Font.Size < r.X + r.Width
                ' The 9-step cycle spells the word followed by one space.
                Select Case (i Mod 9)

                    Case 0
                        comment = comment + "a"
                        comment_temp = comment_temp + "a"
                    Case 1
                        comment = comment + "c"
                        comment_temp = comment_temp + "c"
                    Case 2
                        comment = comment + "a"
                        comment_temp = comment_temp + "a"
                    Case 3
                        comment = comment + "d"
                        comment_temp = comment_temp + "d"
                    Case 4
                        comment = comment + "e"
                        comment_temp = comment_temp + "e"
                    Case 5
                        comment = comment + "m"
                        comment_temp = comment_temp + "m"
                    Case 6
                        comment = comment + "i"
                        comment_temp = comment_temp + "i"
                    Case 7
                        comment = comment + "c"
                        comment_temp = comment_temp + "c"
                    Case 8
                        comment = comment + " "
                        comment_temp = comment_temp + " "
                End Select
                i += 1
                pos_X = g.TextWidth(comment_temp)
            End While

            comment_temp = Nothing
            comment += ChrW(13) & ChrW(10)
            pos_X = r.X
            pos_Y = g.TextHeight(comment)
        End While

        g.TextOut(r.X, r.Y, comment)

    End Sub
    ''' <summary>
    ''' Draws the same tiled watermark under the free license, whatever the login.
    ''' </summary>
    Private Sub TChart_BeforeDrawAxes_free(ByVal sender As System.Object, ByVal g As Steema.TeeChart.Drawing.Graphics3D)

        If (GEN_Definitions.Company.LicenseType <> "free") Then Exit Sub

        TChart.Panel.Gradient.Visible = False
        g.Font.Size = 20
        g.Font.Bold = False
        g.Font.Color = Color.FromArgb(150, 211, 211, 211)

        TChart.Axes.Visible = True

        Dim r As New Rectangle(TChart.Chart.ChartRect.X, TChart.Chart.ChartRect.Y, TChart.Chart.ChartRect.Width, TChart.Chart.ChartRect.Height)

        Dim pos_X As Double = r.X
        Dim pos_Y As Double = r.Y
        Dim comment As String = Nothing
        Dim comment_temp As String = Nothing

        Dim i As Integer = 0

        Dim dx As Integer = CInt(g.TextWidth("eeeeee"))
        Dim dy As Integer = CInt(g.TextHeight(" " & ChrW(13) & ChrW(10) & " "))

        While g.TextHeight(ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10) & ChrW(13) & ChrW(10)) > r.Height And g.Font.Size > 8
            g.Font.Size = g.Font.Size - 1
        End While

        If GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).FullWindow Then
            dx = 0
            dy = 0
        End If

        While pos_Y + dy - g.Font.Size / 2 < r.Y + r.Height

            While pos_X + dx - g.Font.Size < r.X + r.Width
                ' The 13-step cycle ends with three spaces, leaving a wider gap between repeats
                ' than the other two routines.
                Select Case (i Mod 13)

                    Case 0
                        comment = comment + "f"
                        comment_temp = comment_temp + "f"
                    Case 1
                        comment = comment + "r"
                        comment_temp = comment_temp + "r"
                    Case 2
                        comment = comment + "e"
                        comment_temp = comment_temp + "e"
                    Case 3
                        comment = comment + "e"
                        comment_temp = comment_temp + "e"
                    Case 4
                        comment = comment + " "
                        comment_temp = comment_temp + " "
                    Case 5
                        comment = comment + "l"
                        comment_temp = comment_temp + "l"
                    Case 6
                        comment = comment + "i"
                        comment_temp = comment_temp + "i"
                    Case 7
                        comment = comment + "c"
                        comment_temp = comment_temp + "c"
                    Case 8
                        comment = comment + "e"
                        comment_temp = comment_temp + "e"
                    Case 9
                        comment = comment + "n"
                        comment_temp = comment_temp + "n"
                    Case 10
                        comment = comment + "s"
                        comment_temp = comment_temp + "s"
                    Case 11
                        comment = comment + "e"
                        comment_temp = comment_temp + "e"
                    Case 12
                        comment = comment + "   "
                        comment_temp = comment_temp + "   "
                End Select
                i += 1
                pos_X = g.TextWidth(comment_temp)
            End While

            comment_temp = Nothing
            comment += ChrW(13) & ChrW(10)
            pos_X = r.X
            pos_Y = g.TextHeight(comment)
        End While

        g.TextOut(r.X, r.Y, comment)

    End Sub


    ''' <summary>
    ''' Left and Right are marked as input keys, so the chart receives them in its key events
    ''' instead of WinForms using them to move focus.
    ''' </summary>
    Private Sub TChart_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles TChart.PreviewKeyDown
        Select Case (e.KeyCode)
            Case Keys.Left, Keys.Right
                e.IsInputKey = VRAI
        End Select
    End Sub

    ''' <summary>
    ''' Saves the form bounds for this frame index only in the normal window state, so minimized or
    ''' maximized bounds are never stored. Frame index 0, a frame refresh in progress and
    ''' initialization all skip the save.
    ''' </summary>
    Private Sub frmGEN_Graph_XY_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

        If frmIndex = 0 Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        If WindowState <> FormWindowState.Minimized And WindowState <> FormWindowState.Maximized Then

            GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmLeft = Left
            GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmTop = Top
            GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmHeight = Height
            GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmWidth = Width

        End If

    End Sub

End Class
