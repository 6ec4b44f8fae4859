' Keeps a TeeChart XY plot in step with the program's graph state. It maps curve roles to fixed
' series slots, turns display flags into shown variables and colours, draws simulated curves and
' annotations, sets up extra Y axes and applies zoom windows. SeriesIndice is filled in
' Load_Series_PreProcess, and the other methods read it to find their series. Points are written
' into the shared Val_Renamed pair as (X, Y) and then added as (Val_Renamed(iX), Val_Renamed(iY)),
' so iX decides which value lies on the horizontal axis. Extra curves are made by cloning a series
' with Assign and tagging the copy with the source tag plus "_" and a number.
Option Compare Text
Option Explicit On
Imports MySql.Data.MySqlClient
Imports System.IO.Stream
Imports System.Math
Imports QUARIDOR.GEN_Fonctions
Imports QUARIDOR.DAQ_CalculCapa_BUS
Imports QUARIDOR.DAQ_RouteCapa_BUS
Imports QUARIDOR.EXTERN_Simulink
Imports QUARIDOR.DAQ_UtilsCapa
Imports QUARIDOR.DAQ_UtilsMath
Imports Steema.TeeChart
Imports Steema.TeeChart.Styles


Partial Public Class frmGEN_Graph_XY
    Inherits System.Windows.Forms.Form

#Region "Declaration"
    ''' <summary>
    ''' Counts the curves that AddCurve has appended while Memory is on. It numbers their tags and
    ''' is reset to 0 by any call made with Memory off.
    ''' </summary>
    Dim nAddCurve As Integer

#End Region


#Region "SIMULATION"
    ''' <summary>
    ''' Redraws simulated curves from data into the simulation series of variable iVar. The last
    ''' curve (NbCurves) always reuses the base series. With Memory on, curves NbCurves-1 down to 1
    ''' each get a new Assign-cloned series; for example, a source tag "S" and 3 curves give "S_2"
    ''' and "S_1". Each call with Memory on appends these clones again.
    ''' </summary>
    Private Sub Actualise_simulation(ByRef data As GraphData, ByRef iVar As Integer)

        ' Any runtime error jumps to the empty label, so the method stops silently partway
        ' through.
        On Error GoTo erreur

        Dim iPoint, iCurve, iSeriesIndice As Integer
        Dim Serie As Styles.Line

        Dim NbPoints As Integer = data.Simulation_NbPoints
        If NbPoints = 0 Then Exit Sub

        Dim NbCurves As Integer = data.Simulation_NbCurves
        ' Zero curves is treated as a single curve, so the point arrays are still read at curve
        ' index 1.
        If NbCurves = 0 Then NbCurves = 1

        Dim iDeb As Integer
        ' With Memory off, iDeb equals NbCurves, so the loop below runs only once and only the
        ' latest curve is drawn.
        If VAR_DisplayGraph_XY(frmIndex).Memory Then
            iDeb = 1
        Else
            iDeb = NbCurves
        End If

        For iCurve = NbCurves To iDeb Step -1
            If iCurve = NbCurves Then
                iSeriesIndice = SeriesIndice(2, iVar)
            Else
                Serie = New Styles.Line
                Serie.Assign(TChart.Series(SeriesIndice(2, iVar)))
                TChart.Series.Add(Serie)
                iSeriesIndice = TChart.Series.Count - 1
                TChart.Series(iSeriesIndice).Tag = TChart.Series(SeriesIndice(2, iVar)).Tag.ToString & "_" & iCurve
            End If

            ' Clearing first lets a repeated refresh replace the points instead of stacking them.
            TChart.Series(iSeriesIndice).Clear()
            For iPoint = 1 To NbPoints

                Val_Renamed(0) = data.Simulation_Value_X(iPoint, iCurve)
                Val_Renamed(1) = data.Simulation_Value_Y(iPoint, iCurve)

                ' Only points whose code is positive are plotted. Other points are skipped, which
                ' leaves gaps in the point list.
                If data.Simulation_Value_Code(iPoint, iCurve) > 0 Then
                    TChart.Series(iSeriesIndice).Add(Val_Renamed(iX), Val_Renamed(iY))
                End If
            Next iPoint
        Next iCurve

        Exit Sub

erreur:
    End Sub
#End Region

#Region "Outils Graphique"

    ''' <summary>
    ''' Updates chart tools for the current category. For PDOS it plots bloc time markers, and for
    ''' Two Phase Flow it adds or removes the three drag-point tools according to the move-points
    ''' flag. Form index 0 is never handled.
    ''' </summary>
    Public Sub Actualise_Tools()

        If frmIndex = 0 Then Exit Sub

        Dim iTool, nTool As Integer
        Dim iSerie, nSerie, iPoint As Integer
        Dim V1 As Double
        Dim compt As Integer

        Dim GraduationIsUser As Boolean = False
        If TChart.Axes.Bottom.Automatic Then
            If iX = 0 Then
                GraduationIsUser = True
            End If
        End If

        If TChart.Axes.Left.Automatic Then
            If iX = 1 Then
                GraduationIsUser = True
            End If
        End If

        Select Case GEN_Info.Categorie
            Case "PDOS"

                nTool = TChart.Tools.Count
                For iTool = nTool To 1 Step -1
                Next

                ' The markers are drawn only on form 1 and only when the PDOS flag asks for them.
                ' If nBloc is 0, the marker series is not even cleared.
                If Navigation.Flag_PDOS_PtheoOnGraph And frmIndex = 1 Then

                    Dim nBloc As Integer = VAR_GraphData(frmIndex).BlocTimes_NbPoints

                    For iPoint = 1 To nBloc
                        nTool = TChart.Tools.Count

                        ' The marker's first value is the minimum of whichever axis holds Y. With
                        ' iX = 0, that is the left axis.
                        If iX = 0 Then
                            V1 = TChart.Axes.Left.MinXValue
                            Val_Renamed(0) = V1
                        Else
                            V1 = TChart.Axes.Bottom.MinXValue
                            Val_Renamed(0) = V1
                        End If

                        nSerie = SeriesIndice(5, 2)
                        ' The series is cleared only on the first pass, so every bloc time adds to
                        ' the same marker series.
                        If iPoint = 1 Then TChart.Series(nSerie).Clear()
                        Dim SerieLine As Styles.Line = CType(TChart.Series(nSerie), Styles.Line)
                        ' Hiding the line pen leaves only the points, so the markers are not
                        ' joined.
                        SerieLine.LinePen.Visible = False
                        TChart.Series(nSerie) = SerieLine
                        ' When the bottom axis is automatic, each bloc time that is not exactly
                        ' equal to the bottom maximum adds the same black point twice. A value
                        ' equal to the maximum adds nothing. When the axis is not automatic,
                        ' nothing is added.
                        If TChart.Axes.Bottom.Automatic Then
                            Val_Renamed(1) = VAR_GraphData(frmIndex).BlocTimes_Value(iPoint, 0)
                            If TChart.Axes.Bottom.Maximum < VAR_GraphData(frmIndex).BlocTimes_Value(iPoint, 0) Then
                                TChart.Series(nSerie).Add(Val_Renamed(iX), Val_Renamed(iY), "", System.Drawing.Color.Black)
                                TChart.Series(nSerie).Add(Val_Renamed(iX), Val_Renamed(iY), "", System.Drawing.Color.Black)
                            End If
                            If TChart.Axes.Bottom.Maximum > VAR_GraphData(frmIndex).BlocTimes_Value(iPoint, 0) Then
                                TChart.Series(nSerie).Add(Val_Renamed(iX), Val_Renamed(iY), "", System.Drawing.Color.Black)
                                TChart.Series(nSerie).Add(Val_Renamed(iX), Val_Renamed(iY), "", System.Drawing.Color.Black)
                            End If
                        Else
                            If TChart.Axes.Bottom.Maximum < VAR_GraphData(frmIndex).BlocTimes_Value(iPoint, 0) Then
                            End If
                            If TChart.Axes.Bottom.Minimum > VAR_GraphData(frmIndex).BlocTimes_Value(iPoint, 0) Then
                            End If
                        End If

                    Next iPoint
                End If

            Case "Two Phase Flow"

                'AJOUT DE NOUVEAUX OUTILS GRAPHIQUES
                If Navigation.Flag_Move_Pts_Graph_XY(frmIndex) = "enable" Then

                    ' Each DragPoint tool is bound to one edit-point series, SeriesIndice(0,
                    ' 0..2), which are series 6 to 8. The hand cursor and non-clickable line make
                    ' the points, not the line, the thing the user drags.
                    For iTool = 0 To 2
                        Dim Tool As Steema.TeeChart.Tools.DragPoint
                        Select Case iTool
                            Case 0
                                Tool = DragPoint0
                            Case 1
                                Tool = DragPoint1
                            Case 2
                                Tool = DragPoint2
                        End Select
                        TChart.Tools.Add(Tool)
                        Dim serie As Styles.Line = TChart.Series(SeriesIndice(0, iTool))
                        serie.ClickableLine = False
                        serie.Cursor = Cursors.Hand
                        With Tool
                            .Active = True
                            .Series = serie
                            .Cursor = Cursors.Hand
                        End With
                    Next

                    ' N_Tool_Move holds the index of the last tool added, which is DragPoint2.
                    N_Tool_Move = TChart.Tools.Count - 1

                    ' The state moves from "enable" to "active", so the tools are added only once
                    ' per request. "to disable" later moves the state to "disable".
                    Navigation.Flag_Move_Pts_Graph_XY(frmIndex) = "active"

                ElseIf Navigation.Flag_Move_Pts_Graph_XY(frmIndex) = "to disable" Then
                    nTool = TChart.Tools.Count
                    TChart.Tools.Remove(DragPoint0)
                    TChart.Tools.Remove(DragPoint1)
                    TChart.Tools.Remove(DragPoint2)

                    Navigation.Flag_Move_Pts_Graph_XY(frmIndex) = "disable"

                End If
            Case Else
                ' Categories other than PDOS and Two Phase Flow force the move-points state to
                ' "disable". PDOS leaves it unchanged.
                Navigation.Flag_Move_Pts_Graph_XY(frmIndex) = "disable"
        End Select

        nTool = TChart.Tools.Count
        For iTool = 1 To nTool
        Next iTool

        ' Adds up the point counts of all active series. The total stays local to this method.
        compt = 0
        For iSerie = 0 To TChart.Series.Count - 1
            With TChart.Series(iSerie)
                If .Active Then
                    compt = compt + .Count
                End If
            End With
        Next

    End Sub


    ''' <summary>
    ''' Puts a labelled annotation at X when edit points are shown and the annotation series is a
    ''' Bar. The bar's height is the right axis maximum, so it spans the plot, and the Y argument is
    ''' not used. The Bar type and right axis are set in Load_Series_PreProcess.
    ''' </summary>
    Public Sub Add_Anot(ByRef X As Double, ByRef Y As Double, Optional ByRef Lbl As String = "")

        If Not VAR_DisplayGraph_XY(frmIndex).EditPoints_Renamed Then Exit Sub

        Val_Renamed(0) = X

        Dim Type As String
        Type = TChart.Series.Item(SeriesIndice(5, 2)).GetType.ToString

        If Type = "Steema.TeeChart.Styles.Bar" Then

            Val_Renamed(1) = TChart.Axes.Right.Maximum

            TChart.Series(SeriesIndice(5, 2)).Active = True
            TChart.Series(SeriesIndice(5, 2)).Marks.OnTop = True
            TChart.Series(SeriesIndice(5, 2)).Marks.Visible = True
            ' Marks.Text is set on the whole series, so the latest label applies to the series'
            ' marks.
            TChart.Series(SeriesIndice(5, 2)).Marks.Text = Lbl
            TChart.Series(SeriesIndice(5, 2)).Add(Val_Renamed(iX), Val_Renamed(iY), System.Drawing.Color.Red)

        End If

    End Sub


    ''' <summary>
    ''' Adds one user point. With one Y axis it goes to series 6. With several axes it goes to the
    ''' series for axis J, but only if the multi-axes edit-points flag for J is set. The Y format is
    ''' chosen by J-1.
    ''' </summary>
    Public Sub Add_EditPoints(ByRef X As Double, ByRef Y As Double, Optional ByRef J As Integer = 0)

        If Not VAR_DisplayGraph_XY(frmIndex).EditPoints_Renamed Then Exit Sub

        Val_Renamed(0) = X

        Val_Renamed(1) = Y

        Dim nSerie As Integer
        Dim TexteLabel As String

        If VAR_DisplayGraph_XY(frmIndex).NbAxesY <= 1 Then
            TexteLabel = "(" & CStr(Format(Val_Renamed(iX), AxeX_F)) &
                         " ; " & CStr(Format(Val_Renamed(iY), AxeY_F(0))) & ")"
            nSerie = SeriesIndice(0, 0)
            With VAR_DisplayGraph_XY(frmIndex)
                TChart.Series(nSerie).Add(Val_Renamed(iX), Val_Renamed(iY))
                Actualise_Affichage_Points_Lines(.Editpoints_CodeLP, nSerie)
            End With

        Else
            TexteLabel = "(" & CStr(Format(Val_Renamed(iX), AxeX_F)) &
                         " ; " & CStr(Format(Val_Renamed(iY), AxeY_F(J - 1))) & ")"

            ' When the chart holds exactly 21 series, a clone of series 6 tagged "_J" is appended
            ' to take the point. Otherwise the point goes to series 20+J; for example, J = 2 uses
            ' series 22.
            If TChart.SeriesCount = 21 Then
                Dim Serie As New Styles.Line
                Serie.Assign(TChart.Series(SeriesIndice(0, 0)))
                TChart.Series.Add(Serie)
                nSerie = TChart.Series.Count - 1
                TChart.Series(nSerie).Tag = _
                    TChart.Series(SeriesIndice(0, 0)).Tag.ToString & "_" & J
            Else
                nSerie = 20 + J
            End If

            With DisplayGraph_MultiAxes(iDisplay_MultiAxes)
                If .EditPoints_Renamed(J) Then
                    TChart.Series(nSerie).Add(Val_Renamed(iX), Val_Renamed(iY))

                    Actualise_Affichage_Points_Lines(.Editpoints_CodeLP(J), nSerie)
                End If
            End With

        End If

    End Sub

    ''' <summary>
    ''' Appends one simulated point to series SeriesIndice(2, iVar), which is 12+iVar, and then
    ''' reapplies the simulation line and point style to it.
    ''' </summary>
    Public Sub Add_simul(ByRef X As Double, ByRef Y As Double, Optional ByRef iVar As Integer = 0)

        Val_Renamed(0) = X

        Val_Renamed(1) = Y

        TChart.Series(SeriesIndice(2, iVar)).Add(Val_Renamed(iX), Val_Renamed(iY))
        Actualise_Affichage_Points_Lines(VAR_DisplayGraph_XY(frmIndex).Simulation_CodeLP, SeriesIndice(2, iVar))
    End Sub

    ''' <summary>
    ''' Draws a whole curve from 1-based arrays, using entries 1 to n and ignoring index 0. It does
    ''' nothing unless simulation display is on. With Memory off it overwrites series 12. With
    ''' Memory on, each call appends a clone; after two such calls the tags end in "_1" and "_2".
    ''' </summary>
    Public Sub AddCurve(ByRef n As Integer, ByRef X_vect() As Double, ByRef Y_vect() As Double)

        ' Errors are ignored line by line, so a short array just leaves some points out.
        On Error Resume Next


        If VAR_DisplayGraph_XY(frmIndex).Simulation = False Then Exit Sub

        Dim iCurve, iSeriesIndice As Integer
        Dim Serie As Styles.Line

        With TChart
            If VAR_DisplayGraph_XY(frmIndex).Memory = False Then
                .Series(SeriesIndice(2, 0)).Clear()
                nAddCurve = 0
                iSeriesIndice = SeriesIndice(2, 0)
            Else
                nAddCurve += 1
                Serie = New Styles.Line
                Serie.Assign(TChart.Series(SeriesIndice(2, 0)))
                TChart.Series.Add(Serie)
                iSeriesIndice = TChart.Series.Count - 1
                TChart.Series(iSeriesIndice).Tag = _
                                 TChart.Series(SeriesIndice(2, 0)).Tag.ToString & "_" & nAddCurve
            End If


            ' With iX = 0, X is horizontal. Otherwise the pair is swapped so that X lies on the
            ' vertical axis.
            If iX = 0 Then
                For iCurve = 1 To n
                    .Series(iSeriesIndice).Add(X_vect(iCurve), Y_vect(iCurve))
                Next
            Else
                For iCurve = 1 To n
                    .Series(iSeriesIndice).Add(Y_vect(iCurve), X_vect(iCurve))
                Next
            End If
            Actualise_Affichage_Points_Lines(VAR_DisplayGraph_XY(frmIndex).Simulation_CodeLP, iSeriesIndice)
        End With

    End Sub

#End Region

#Region "AXES Y MULTIPLES"

    ''' <summary>
    ''' Configures each extra custom Y axis, 1 to NbAxesY-1, from a clone of the current multi-axes
    ''' settings, then calls Actualise_MultiAxe. Per-axis data is read at AxisIndice(iAxe)+2.
    ''' </summary>
    Private Sub Graph_Display_MultipleAxis()
        Dim iAxe, iSerieBlanche As Integer
        Dim a, b As Double
        Dim Serie As Styles.Line

        Dim Data As Object
        Dim data_def As DisplayGraph_MultiAxes_def
        Dim Data_index As Integer

        Data = DisplayGraph_MultiAxes(iDisplay_MultiAxes).Clone
        If Data Is Nothing Then
            data_def = Nothing
        Else
            data_def = CType(Data, DisplayGraph_MultiAxes_def)
        End If

        For iAxe = 1 To VAR_DisplayGraph_XY(frmIndex).NbAxesY - 1

            Data_index = AxisIndice(iAxe) + 2
            ' SI limits are converted to display units as a*SI+b. For example, a factor of 1000
            ' and a shift of 0 map Min_SI 2000 to 2. A factor at or below 1e-30 is treated as 1 so
            ' that the division is avoided.
            If data_def.Unit_Factor(Data_index) > 1.0E-30 Then
                a = 1 / (data_def.Unit_Factor(Data_index))
            Else
                a = 1
            End If
            b = (-data_def.Unitshift(Data_index))

            With TChart.Axes.Custom(AxisIndice(iAxe))
                .Automatic = data_def.Auto_Renamed(Data_index)
                ' A near-zero SI range would give an empty scale, so the axis falls back to
                ' automatic.
                If data_def.Max_SI(Data_index) - data_def.Min_SI(Data_index) < 1.0E-100 Then
                    .Automatic = True
                Else
                    ' Raising Maximum first keeps it above the new Minimum while the two limits
                    ' are being set.
                    .Maximum = 1.0E+200
                    .Minimum = a * data_def.Min_SI(Data_index) + b
                    .Maximum = a * data_def.Max_SI(Data_index) + b
                End If

                ' With Origine on, each axis adds a clone of series 0 holding one black point at
                ' (-UnitXshift, 0).
                If VAR_DisplayGraph_XY(frmIndex).Origine Then
                    Serie = New Styles.Line
                    Serie.Assign(TChart.Series(0))
                    TChart.Series.Add(Serie)
                    iSerieBlanche = TChart.Series.Count - 1
                    TChart.Series(iSerieBlanche).Tag =
                        TChart.Series(0).Tag.ToString & "_" & iAxe
                    TChart.Series(iSerieBlanche).Add(
                        -VAR_InfoGraph_XY(frmIndex).UnitXshift, 0, "",
                        System.Drawing.Color.Black)
                End If

                If data_def.LogScale(Data_index) Then
                    .Logarithmic = True
                    ' A log scale uses increment 0. This is set again further down, after the
                    ' label settings.
                    .Increment = 0
                Else
                    .Logarithmic = False
                End If

                .MinorTicks.Visible =
                    data_def.TickMinor(Data_index)
                .MinorGrid.Visible =
                    data_def.GridMinor(Data_index)
                .Grid.Color = Color_Black
                .Grid.Style = CType(data_def.GridType(Data_index),
                                    System.Drawing.Drawing2D.DashStyle)
                .Grid.Width = CInt(data_def.GridWidth(Data_index))
                .Grid.Visible =
                    data_def.GridMajor(Data_index)
                .Labels.CustomSize = _
                    data_def.label_size(Data_index)
                .Labels.Separation = _
                    data_def.label_separation(Data_index)
                .Labels.ValueFormat =
                    data_def.Format_Renamed(Data_index)
                .Labels.Font.Name = _
                    data_def.FontName(Data_index)
                .Labels.Font.Size =
                    data_def.FontSize(Data_index)
                .Labels.Font.Bold =
                    isBold(data_def.FontStyle(Data_index))
                .Labels.Font.Italic =
                    isItalic(data_def.FontStyle(Data_index))
                .Labels.Font.Color = _
                    data_def.ForeColor(Data_index)

                If data_def.LogScale(Data_index) Then
                    .Increment = 0
                Else
                    .Increment = data_def.Increment(Data_index)
                End If

                .Title.Caption = data_def.Caption(Data_index)

                If VAR_DisplayGraph_XY(frmIndex).YunitInCaption Then
                    .Title.Caption = .Title.Caption & " " & data_def.unit(Data_index)
                End If

                ' Title fonts come from the general display settings, while label fonts come from
                ' the per-axis data.
                .Title.Font.Name = VAR_DisplayGraph_XY(frmIndex).FontName
                .Title.Font.Size = VAR_DisplayGraph_XY(frmIndex).FontSize
                .Title.Font.Bold = isBold(VAR_DisplayGraph_XY(frmIndex).FontStyle)
                .Title.Font.Italic = isItalic(VAR_DisplayGraph_XY(frmIndex).FontStyle)
                .Title.Font.Underline = isUnderline(VAR_DisplayGraph_XY(frmIndex).FontStyle)
                .Title.Font.Strikeout = isStrikeout(VAR_DisplayGraph_XY(frmIndex).FontStyle)
                .Title.Font.Color = VAR_DisplayGraph_XY(frmIndex).ForeColor


            End With
        Next

        Actualise_MultiAxe()

    End Sub

#End Region

    Private Sub Legend_Position()
    End Sub

#Region "CHARGEMENT DES VARIABLES"

    ''' <summary>
    ''' Prepares the series before loading. It adds legend and extra-axis clones when there are
    ''' several Y axes, fills the SeriesIndice table, decides FlagAnot, sets the annotation series
    ''' as a bar and turns one-shot Ref/NonRef requests into shown variables and colours. It
    ''' finishes with Actualise_Series_Properties. Errors are skipped line by line.
    ''' </summary>
    Private Sub Load_Series_PreProcess()

        On Error Resume Next

        Dim iVar, iSerieBlanche, iAxe As Integer
        Dim iPerm, Statut As Integer

        Dim Serie As Styles.Line
        Dim Aaxes As Axes
        Dim Axe As Axis

        If VAR_DisplayGraph_XY(frmIndex).NbAxesY > 1 Then
            Aaxes = TChart.Axes

            ' The first clone of series 6 is tied to the left axis and becomes the only series the
            ' legend shows. Each further axis adds another clone, tagged "_2", "_3" and so on,
            ' because + binds tighter than &.
            Serie = New Styles.Line
            Serie.Assign(TChart.Series(6))

            TChart.Series.Add(Serie)
            iSerieBlanche = TChart.Series.Count - 1
            TChart.Series(iSerieBlanche).Tag = TChart.Series(6).Tag.ToString & "_" & 1
            TChart.Series(iSerieBlanche).VertAxis = Styles.VerticalAxis.Left

            TChart.Legend.Series = TChart.Series(iSerieBlanche)


            For iAxe = 1 To VAR_DisplayGraph_XY(frmIndex).NbAxesY - 1

                Axe = Aaxes.Custom(AxisIndice(iAxe))

                Serie = New Styles.Line
                Serie.Assign(TChart.Series(6))

                TChart.Series.Add(Serie)
                iSerieBlanche = TChart.Series.Count - 1
                TChart.Series(iSerieBlanche).Tag = TChart.Series(6).Tag.ToString & "_" & iAxe + 1

            Next
        End If

        ' The fixed slot table has row 0 for edit points (6 to 8), row 1 for 9 to 11, row 2 for
        ' simulation (12 to 14), row 3 for 15 to 17, row 4 for 18 to 20 and row 5 for 3 to 5. The
        ' clones added above come after these slots.
        For iVar = 0 To 2
            SeriesIndice(0, iVar) = 6 + iVar
            SeriesIndice(1, iVar) = 9 + iVar
            SeriesIndice(2, iVar) = 12 + iVar
            SeriesIndice(3, iVar) = 15 + iVar
            SeriesIndice(4, iVar) = 18 + iVar
            SeriesIndice(5, iVar) = 3 + iVar

        Next

        With VAR_DisplayGraph_XY(frmIndex)

            FlagAnot = False
            Select Case GEN_Info.Categorie
                Case "DAQ", "darcypress", "PDOS"
                    FlagAnot = True
                Case "Two Phase Flow"
                    Select Case GEN_Info.SousCategorie
                        Case "CentriDAQ", "DarcyCap"
                            FlagAnot = True
                    End Select

            End Select

            ' Even in a qualifying category, annotations stay enabled only on the form that
            ' Anot.Indice points to.
            If FlagAnot Then
                If Not Anot.Indice = frmIndex Then
                    FlagAnot = False
                End If
            End If


            ' Series 5 becomes a thin bar on the right axis whose marks show labels, which is what
            ' Add_Anot expects.
            Dim Serie_bar As Styles.Bar = TChart.Series(SeriesIndice(5, 2))
            With Serie_bar
                .VertAxis = Styles.VerticalAxis.Right
                .CustomBarWidth = 1
                .Marks.Style = Styles.MarksStyles.Label
                .Marks.MultiLine = True
                .UseOrigin = False
            End With
            TChart.Series(SeriesIndice(5, 2)) = Serie_bar

            Select Case .Var_Nb

                Case 1

                    ' For each variable not already shown, a Ref or NonRef request turns it on.
                    ' Statut is 2 for NonRef, which wins, 1 for Ref and 0 for neither. Colour slot
                    ' 0 is then copied from slot Statut, so Statut 0 leaves the colour unchanged.
                    For iVar = Variable.Editpoints To Variable.Optimized

                        Statut = 0

                        Select Case iVar

                            Case Variable.Editpoints
                                If Not .EditPoints_Renamed Then
                                    .EditPoints_Renamed = .Editpoints_NonRef Or .Editpoints_Ref

                                    If .Editpoints_NonRef Then Statut = 2 Else If .Editpoints_Ref Then Statut = 1
                                End If

                            Case Variable.Analytical

                                If Not .Analytical Then
                                    .Analytical = .Analytical_NonRef Or .Analytical_Ref

                                    If .Analytical_NonRef Then Statut = 2 Else If .Analytical_Ref Then Statut = 1
                                End If
                            Case Variable.SImulation

                                If Not .Simulation Then
                                    .Simulation = .Simulation_NonRef Or .Simulation_Ref

                                    If .Simulation_NonRef Then Statut = 2 Else If .Simulation_Ref Then Statut = 1
                                End If

                            Case Variable.CurveBackUp

                                If Not .CurveBackUp Then
                                    .CurveBackUp = .CurveBackUp_NonRef Or .CurveBackUp_Ref

                                    If .CurveBackUp_NonRef Then Statut = 2 Else If .CurveBackUp_Ref Then Statut = 1
                                End If

                            Case Variable.Optimized

                                If Not .Optimized Then
                                    .Optimized = .Optimized_NonRef Or .Optimized_Ref

                                    If .Optimized_NonRef Then Statut = 2 Else If .Optimized_Ref Then Statut = 1
                                End If

                        End Select

                        .LineColor(iVar, 0) = .LineColor(iVar, Statut)
                        .SymColor(iVar, 0) = .SymColor(iVar, Statut)
                    Next

                    ' All requests are cleared afterwards, so each request is applied only once.
                    .Analytical_Ref = False
                    .Editpoints_Ref = False
                    .Optimized_Ref = False
                    .Simulation_Ref = False
                    .CurveBackUp_Ref = False

                    .Analytical_NonRef = False
                    .Editpoints_NonRef = False
                    .Optimized_NonRef = False
                    .Simulation_NonRef = False
                    .CurveBackUp_NonRef = False

                Case 2

                    iPerm = 1

                    ' For permeability other than USS, analytical is always shown, and the current
                    ' edit-points state is kept in both request flags. All other variables are
                    ' then hidden.
                    If GEN_Info.Categorie = "permeability" And GEN_Info.SousCategorie <> "USS" Then
                        .Analytical = .Analytical Or .Analytical_NonRef Or .Analytical_Ref
                        .Editpoints_NonRef = .EditPoints_Renamed Or .Editpoints_NonRef
                        .Editpoints_Ref = .EditPoints_Renamed Or .Editpoints_Ref
                        .Analytical = True
                        .Analytical_Ref = False
                        .Analytical_NonRef = False
                    Else
                        .Analytical = False
                    End If

                    .EditPoints_Renamed = False
                    .Optimized = False
                    .Simulation = False
                    .CurveBackUp = False

                Case 3
                    iPerm = 2
                    ' Only form 29 acts on three variables. Analytical (1) and edit points (0)
                    ' take colour slot 2 for NonRef or slot 1 for Ref, and their requests are
                    ' cleared. Other Var_Nb values leave the flags unchanged.
                    If frmIndex = 29 Then
                        .Analytical = .Analytical Or .Analytical_NonRef Or .Analytical_Ref
                        iVar = 1
                        'AFFECTATION DES COULEURS DE SYMBOLES ET DE LINGES
                        'DES SERIES AUX VARIABLES (CALIBRE, SIMULE, VAR DEF PAR USER)


                        If .Analytical_NonRef Then
                            .LineColor(iVar, 0) = .LineColor(iVar, iPerm)
                            .SymColor(iVar, 0) = .SymColor(iVar, iPerm)
                        Else
                            If .Analytical_Ref Then
                                .LineColor(iVar, 0) = .LineColor(iVar, 1)
                                .SymColor(iVar, 0) = .SymColor(iVar, 1)
                            End If
                        End If

                        .EditPoints_Renamed = .EditPoints_Renamed Or .Editpoints_NonRef Or .Editpoints_Ref

                        iVar = 0
                        If .Editpoints_NonRef Then
                            .LineColor(iVar, 0) = .LineColor(iVar, iPerm)
                            .SymColor(iVar, 0) = .SymColor(iVar, iPerm)
                        Else
                            If .Editpoints_Ref Then
                                .LineColor(iVar, 0) = .LineColor(iVar, 1)
                                .SymColor(iVar, 0) = .SymColor(iVar, 1)
                            End If
                        End If

                        .Analytical_Ref = False
                        .Editpoints_Ref = False

                        .Analytical_NonRef = False
                        .Editpoints_NonRef = False
                    End If

            End Select

            Actualise_Series_Properties()

        End With


    End Sub

#End Region

#Region "ZOOM"

    ''' <summary>
    ''' Fixes the X axis to the given window when the graph is visible. The X axis is the left axis
    ''' when iX = 1 and the bottom axis otherwise. Setting Minimum to 0 before the new Maximum keeps
    ''' the minimum at or below the maximum while the window moves, for example from 30..40 down to
    ''' 10..20.
    ''' </summary>
    Public Sub MovingWindow(ByRef XWindow_min, ByRef XWindow_max)

        If Not VAR_DisplayGraph_XY(frmIndex).Visible Then Exit Sub

        Dim A As Axes
        A = TChart.Axes
        If iX = 1 Then
            With A.Left

                .Automatic = False
                .Minimum = 0
                .Maximum = CDbl(XWindow_max)
                .Minimum = CDbl(XWindow_min)
            End With

        Else
            With A.Bottom
                .Automatic = False
                .Minimum = 0
                .Maximum = CDbl(XWindow_max)
                .Minimum = CDbl(XWindow_min)
            End With
        End If

    End Sub

#End Region

End Class
