' Holds shared routines for XY graph displays: one copies a graph's display settings, curve sets
' and style entries from one displaygraph to another, and the others work on per-display point
' arrays indexed by display number. In those arrays row 1 holds X, row 2 holds Y and row 3 holds a
' link index or flag, with points counted from 1. Edit_Data_Correspondances writes row 3 links
' between edit and correspondence points, and MovePoints_Edit_To_Added reads those links to mark
' data points and build the added-point list. The activation and restore routines temporarily set
' or read the global GEN_Definitions.Indice, so the parameterless fit and redraw calls they make
' run for the intended display.
Option Compare Text

Imports System.Math
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Defaut

Module GEN_GraphXY_Tool

#Region "Copy_Graph_Properties"
    ''' <summary>
    ''' Copies every display setting from Display into Copy; Copy is ByRef, so the assignments reach
    ''' the caller's variable even when displaygraph is a value type. Curve sets and style entries
    ''' are copied only for the variable count found below, while the settings after them are copied
    ''' in all cases.
    ''' </summary>
    Public Sub Copy_Graph_Properties(ByRef Copy As displaygraph, ByRef Display As displaygraph)

        Dim IndiceVar As Integer
        Dim IndiceRef As Integer
        Dim Nb_Vars As Integer

        ' The three tests run in order and a later match overrides an earlier one, so a 3 on
        ' either graph wins; e.g. Copy 1 and Display 2 give 2. If neither graph has 1, 2 or 3,
        ' Nb_Vars stays 0 and no curve set or style entry is copied.
        If Copy.Var_Nb = 1 Or Display.Var_Nb = 1 Then
            Nb_Vars = 1 'A Eau
        End If
        If Copy.Var_Nb = 2 Or Display.Var_Nb = 2 Then
            Nb_Vars = 2 'A Huile
        End If
        If Copy.Var_Nb = 3 Or Display.Var_Nb = 3 Then
            Nb_Vars = 3 'P Steam
        End If

        Copy.Origine = Display.Origine
        Copy.Origine_Line = Display.Origine_Line
        Copy.BlocTimes = Display.BlocTimes
        Copy.FullWindow = Display.FullWindow
        Copy.knots = Display.knots

        Copy.Reticule = Display.Reticule
        Copy.Analytical_NbPoints = Display.Analytical_NbPoints
        Copy.Analytical_LogScale = Display.Analytical_LogScale

        Copy.Editpoints_CodeLP = Display.Editpoints_CodeLP
        Copy.Analytical_CodeLP = Display.Analytical_CodeLP
        Copy.Optimized_CodeLP = Display.Optimized_CodeLP
        Copy.Simulation_CodeLP = Display.Simulation_CodeLP
        Copy.CurveBackUp_CodeLP = Display.CurveBackUp_CodeLP
        Copy.DataPoints_CodeLP = Display.DataPoints_CodeLP
        Copy.Editpoints_Cor_CodeLP = Display.Editpoints_Cor_CodeLP

        ' Single-set curves use column 0 of the style arrays and the Ref/NonRef pairs use columns
        ' 1 and 2, each for rows 0 to 4; a count of 3 copies both groups.
        If Nb_Vars = 1 Or Nb_Vars = 3 Then 'Eau ou Steam

            Copy.EditPoints_Renamed = Display.EditPoints_Renamed
            Copy.Analytical = Display.Analytical
            Copy.Optimized = Display.Optimized
            Copy.Simulation = Display.Simulation
            Copy.CurveBackUp = Display.CurveBackUp
            Copy.Datapoints_Renamed = Display.Datapoints_Renamed
            Copy.Editpoints_Cor = Display.Editpoints_Cor

            For IndiceVar = 0 To 4
                For IndiceRef = 0 To 0
                    Copy.LineColor(IndiceVar, IndiceRef) = Display.LineColor(IndiceVar, IndiceRef)
                    Copy.SymColor(IndiceVar, IndiceRef) = Display.SymColor(IndiceVar, IndiceRef)
                    Copy.LineSize(IndiceVar, IndiceRef) = Display.LineSize(IndiceVar, IndiceRef)
                    Copy.SymSize(IndiceVar, IndiceRef) = Display.SymSize(IndiceVar, IndiceRef)
                    Copy.LineStyle(IndiceVar, IndiceRef) = Display.LineStyle(IndiceVar, IndiceRef)
                    Copy.SymStyle(IndiceVar, IndiceRef) = Display.SymStyle(IndiceVar, IndiceRef)
                Next IndiceRef
            Next IndiceVar
        End If

        If Nb_Vars = 2 Or Nb_Vars = 3 Then 'Huile ou Steam

            Copy.Editpoints_Ref = Display.Editpoints_Ref
            Copy.Editpoints_NonRef = Display.Editpoints_NonRef
            Copy.Analytical_Ref = Display.Analytical_Ref
            Copy.Analytical_NonRef = Display.Analytical_NonRef
            Copy.Optimized_Ref = Display.Optimized_Ref
            Copy.Optimized_NonRef = Display.Optimized_NonRef
            Copy.Simulation_Ref = Display.Simulation_Ref
            Copy.Simulation_NonRef = Display.Simulation_NonRef
            Copy.CurveBackUp_Ref = Display.CurveBackUp_Ref
            Copy.CurveBackUp_NonRef = Display.CurveBackUp_NonRef

            For IndiceVar = 0 To 4
                For IndiceRef = 1 To 2
                    Copy.LineColor(IndiceVar, IndiceRef) = Display.LineColor(IndiceVar, IndiceRef)
                    Copy.SymColor(IndiceVar, IndiceRef) = Display.SymColor(IndiceVar, IndiceRef)
                    Copy.LineSize(IndiceVar, IndiceRef) = Display.LineSize(IndiceVar, IndiceRef)
                    Copy.SymSize(IndiceVar, IndiceRef) = Display.SymSize(IndiceVar, IndiceRef)
                    Copy.LineStyle(IndiceVar, IndiceRef) = Display.LineStyle(IndiceVar, IndiceRef)
                    Copy.SymStyle(IndiceVar, IndiceRef) = Display.SymStyle(IndiceVar, IndiceRef)
                Next IndiceRef
            Next IndiceVar
        End If

        Copy.EndPoints = Display.EndPoints
        Copy.AddedPoints = Display.AddedPoints

        Copy.minmax = Display.minmax

        Copy.PanelColor = Display.PanelColor
        Copy.PanelBorder = Display.PanelBorder
        Copy.BackColor = Display.BackColor
        Copy.Back_Transparent = Display.Back_Transparent
        Copy.Gradient = Display.Gradient
        Copy.Gradient_StartColor = Display.Gradient_StartColor
        Copy.Gradient_EndColor = Display.Gradient_EndColor
        Copy.Gradient_Direction = Display.Gradient_Direction

        Copy.MarginTop = Display.MarginTop
        Copy.MarginBottom = Display.MarginBottom
        Copy.MarginLeft = Display.MarginLeft
        Copy.MarginRight = Display.MarginRight

        Copy.FontName = Display.FontName
        Copy.FontSize = Display.FontSize
        Copy.FontStyle = Display.FontStyle
        Copy.ForeColor = Display.ForeColor

        Copy.XFontname = Display.XFontname
        Copy.XFontSize = Display.XFontSize
        Copy.XFontStyle = Display.XFontStyle
        Copy.XForeColor = Display.XForeColor
        Copy.XFormat = Display.XFormat
        Copy.XunitInCaption = Display.XunitInCaption

        Copy.YFontname = Display.YFontname
        Copy.YFontSize = Display.YFontSize
        Copy.YFontStyle = Display.YFontStyle
        Copy.YForeColor = Display.YForeColor
        Copy.YFormat = Display.YFormat
        Copy.YunitInCaption = Display.YunitInCaption

        Copy.LabelY_size = Display.LabelY_size
        Copy.LabelX_size = Display.LabelX_size

        Copy.LabelY_separation = Display.LabelY_separation
        Copy.LabelX_separation = Display.LabelX_separation

        Copy.IncrementX = Display.IncrementX
        Copy.IncrementX_F = Display.IncrementX_F

        Copy.IncrementY = Display.IncrementY
        Copy.IncrementY_F = Display.IncrementY_F

        Copy.TickMinor_X = Display.TickMinor_X
        Copy.TickMinor_Y = Display.TickMinor_Y

        Copy.GridMinor_X = Display.GridMinor_X
        Copy.GridMinor_Y = Display.GridMinor_Y
        Copy.GridType = Display.GridType
        Copy.GridWidth = Display.GridWidth

        Copy.GridMajor_X = Display.GridMajor_X
        Copy.GridMajor_Y = Display.GridMajor_Y

        Copy.Memory = Display.Memory

        Copy.TableFormat_X = Display.TableFormat_X
        Copy.TableFormat_Y = Display.TableFormat_Y
        Copy.TableFormat_Z = Display.TableFormat_Z

    End Sub
#End Region

#Region "Edit_Data_Correspondances"
    ''' <summary>
    ''' Links each edit point to the first correspondence point at the same position, storing the
    ''' correspondence index in row 3 of both sets. Returns at once if either set is empty.
    ''' </summary>
    Public Sub Edit_Data_Correspondances(ByRef Local_Indice As Integer)

        Dim Indice As Integer

        Dim NbSamePoints As Integer
        Dim N_EditPoints As Integer
        Dim N_EditPointsCor As Integer

        Dim Epsilon_X As Double
        Dim Epsilon_Y As Double

        Dim Diff_X As Double
        Dim Diff_Y As Double

        If VAR_EditPoints(Local_Indice).NbPoints = 0 Then Exit Sub
        If VAR_EditPoints_Cor(Local_Indice).NbPoints = 0 Then Exit Sub

        With VAR_EditPoints_Cor(Local_Indice)
            N_EditPoints = VAR_EditPoints(Local_Indice).NbPoints
            N_EditPointsCor = .NbPoints

            ' For each edit point the scan restarts at correspondence point 1 and stops at the
            ' first match or after the last point, so an unmatched edit point keeps its row 3
            ' value.
            For Indice = 1 To N_EditPoints

                NbSamePoints = 1
                Epsilon_X = VAR_EditPoints(Local_Indice).Values_SI(1, Indice)
                Epsilon_Y = VAR_EditPoints(Local_Indice).Values_SI(2, Indice)

                Do
                    ' The difference is relative to the edit point's coordinate, or absolute when
                    ' that coordinate is 0, which avoids dividing by zero. E.g. X 0.2 against
                    ' 0.2000001 gives about 5e-7, under the 1e-6 tolerance.
                    If Epsilon_X <> 0 Then
                        Diff_X = (Epsilon_X - .Values_SI(1, NbSamePoints)) / Epsilon_X
                    Else
                        Diff_X = (Epsilon_X - .Values_SI(1, NbSamePoints))
                    End If

                    If Epsilon_Y <> 0 Then
                        Diff_Y = (Epsilon_Y - .Values_SI(2, NbSamePoints)) / Epsilon_Y
                    Else
                        Diff_Y = (Epsilon_Y - .Values_SI(2, NbSamePoints))
                    End If

                    If Abs(Diff_X) < 0.000001 _
                    And Abs(Diff_Y) < 0.000001 Then
                        ' A correspondence point is linked only while its row 3 still holds 0 or
                        ' 1; one already holding an index above 1 keeps it, and the edit point's
                        ' row 3 is then left as it was, although the scan still stops at this
                        ' match.
                        If .Values_SI(3, NbSamePoints) = 1 _
                        Or .Values_SI(3, NbSamePoints) = 0 Then
                            .Values_SI(3, NbSamePoints) = NbSamePoints
                            VAR_EditPoints(Local_Indice).Values_SI(3, Indice) = NbSamePoints
                        End If

                        NbSamePoints = NbSamePoints + 1
                        If NbSamePoints > .NbPoints Then Exit Do
                        Exit Do
                    End If
                    NbSamePoints = NbSamePoints + 1
                    If NbSamePoints > .NbPoints Then Exit Do
                Loop
            Next Indice
        End With

    End Sub
#End Region

#Region "MovePoints_Activation"
    ''' <summary>
    ''' Switches point moving for the group of displays tied to the global display index: index 1
    ''' covers displays 1 and 51, index 2 covers 2, 3, 4 and 54, and any other index returns before
    ''' anything changes.
    ''' </summary>
    Public Sub MovePoints_Activation(ByRef Activation As Boolean)

        Dim Display As Integer
        Dim Indice_Save As Integer
        Dim Liste_Displays() As Integer

        Indice_Save = GEN_Definitions.Indice

        Select Case GEN_Definitions.Indice
            Case Is = 1
                ReDim Liste_Displays(1)
                Liste_Displays(0) = 1
                Liste_Displays(1) = 51
            Case Is = 2
                ReDim Liste_Displays(3)
                Liste_Displays(0) = 2
                Liste_Displays(1) = 3
                Liste_Displays(2) = 4
                Liste_Displays(3) = 54
            Case Else
                Exit Sub
        End Select

        If Activation Then

            ' Enabling sets the global index to each display in turn, so the parameterless fit and
            ' redraw calls run for that display; only displays whose graph is visible are redrawn.
            For Each Display In Liste_Displays
                GEN_Definitions.Indice = Display   '<------ ATTENTION
                Navigation.Flag_Move_Pts_Graph_XY(GEN_Definitions.Indice) = "enable"
                GEN_CalculFit_Fit()
                If VAR_DisplayGraph_XY(GEN_Definitions.Indice).Visible = True Then
                    Select_Lance_Graph_XY()
                End If
            Next Display
        Else
            ' Disabling neither refits nor redraws and leaves the global index alone; it marks
            ' each display "to disable" unless its flag is already "disable".
            For Each Display In Liste_Displays
                If Navigation.Flag_Move_Pts_Graph_XY(Display) <> "disable" Then
                    Navigation.Flag_Move_Pts_Graph_XY(Display) = "to disable"
                End If
            Next Display
        End If

        ' Restores the caller's display index, which the enabling loop overwrote; the early exit
        ' above happens before any change, so it needs no restore.
        GEN_Definitions.Indice = Indice_Save   '<------ ATTENTION

    End Sub
#End Region

#Region "MovePoints_Edit_To_Added"
    ''' <summary>
    ''' Turns the edit points of display loIndice into marks on existing correspondence and data
    ''' points plus a list of added points. It works only while
    ''' Navigation.Table_OptimInterpol_Visible is set for that display and both the edit and the
    ''' correspondence sets hold points.
    ''' </summary>
    Public Sub MovePoints_Edit_To_Added(ByRef loIndice As Integer)

        Dim Indice As Integer
        Dim Indice_Added As Double
        Dim Index_Cor As Integer

        Dim Index_Data As Integer

        Dim DeltaX As Double

        Dim SatMin As Double
        Dim SatMax As Double
        Dim DeltaSat As Double

        Dim LowerX As Double
        Dim LargerX As Double

        If Navigation.Table_OptimInterpol_Visible(loIndice) = False Then Exit Sub
        If VAR_EditPoints(loIndice).NbPoints = 0 Then Exit Sub
        If VAR_EditPoints_Cor(loIndice).NbPoints = 0 Then Exit Sub

        ' Resets the added-point set of this display; it is regrown one column per added point in
        ' the loop below.
        ReDim VAR_DataPoints_Added(loIndice).Values_SI(3, 1)

        With Var_EditPoints_Save(loIndice)
            LowerX = .LowerX_Values_SI
            LargerX = .LargerX_Values_SI
        End With
        DeltaX = LargerX - LowerX

        SatMin = TwoPhaseFlow.SatMin_SI
        SatMax = TwoPhaseFlow.SatMax_SI
        DeltaSat = SatMax - SatMin

        With VAR_EditPoints(loIndice)

            ' When the saved X range differs from the saturation range, edit X values are mapped
            ' linearly from SatMin..SatMax onto LowerX..LargerX. E.g. SatMin 0.2, SatMax 0.8,
            ' LowerX 0.3, LargerX 0.7: X 0.8 becomes 0.3 + 0.4 / 0.6 * 0.6 = 0.7, and X 0.2
            ' becomes 0.3.
            If (LowerX <> SatMin) Or (LargerX <> SatMax) Then
                For Indice = 1 To .NbPoints
                    .Values_SI(1, Indice) = LowerX + DeltaX / DeltaSat * (.Values_SI(1, Indice) - SatMin)
                Next

                .LowerX_Values_SI = LowerX
                .LargerX_Values_SI = LargerX

                VAR_InfoProperties(loIndice).LowerX_Values_SI = LowerX
                VAR_InfoProperties(loIndice).LargerX_Values_SI = LargerX
            End If

            Index_Cor = 1

            Indice_Added = 0
            For Indice = 1 To .NbPoints
                ' Row 3 is read as a correspondence index when its size is at most the
                ' correspondence count. A positive link marks the correspondence point and its
                ' data point (found through row 3 of the NoCor set) with 1 and skips the rest of
                ' the loop body. A negative link marks both with -1, stores the data index as
                ' negative in NoCor, and then falls through to the position handling below.
                If Abs(.Values_SI(3, Indice)) <= VAR_EditPoints_Cor(loIndice).NbPoints Then
                    If .Values_SI(3, Indice) >= 1 Then
                        Index_Cor = Abs(.Values_SI(3, Indice))
                        VAR_EditPoints_Cor(loIndice).Values_SI(3, Index_Cor) = 1
                        Index_Data = Abs(Var_EditPoints_NoCor(loIndice).Values_SI(3, Index_Cor))
                        VAR_DataPoints(loIndice).Values_SI(3, Index_Data) = 1
                        Var_EditPoints_NoCor(loIndice).Values_SI(3, Index_Cor) = Index_Data
                        Continue For
                    ElseIf .Values_SI(3, Indice) <= -1 Then
                        Index_Cor = Abs(.Values_SI(3, Indice))
                        VAR_EditPoints_Cor(loIndice).Values_SI(3, Index_Cor) = -1
                        Index_Data = Abs(Var_EditPoints_NoCor(loIndice).Values_SI(3, Index_Cor))
                        VAR_DataPoints(loIndice).Values_SI(3, Index_Data) = -1
                        Var_EditPoints_NoCor(loIndice).Values_SI(3, Index_Cor) = -Index_Data
                    End If
                End If

                ' Points not skipped above are handled by position. The first gets row 3 value
                ' FirstPoint_Nb - 0.25 and the last LastPoint_Nb + 0.25, and the matching
                ' correspondence and data points are marked -0.5; with a single edit point only
                ' the first-point branch runs.
                If Indice = 1 Then
                    .LowerX_Type = "value"
                    .LowerY_Type = "value"
                    'Definition de la valeur de NoCor
                    .Values_SI(3, Indice) = .FirstPoint_Nb - 0.25
                    VAR_EditPoints_Cor(loIndice).Values_SI(3, .FirstPoint_Nb) = -0.5
                    Index_Cor = Abs(Var_EditPoints_NoCor(loIndice).Values_SI(3, .FirstPoint_Nb))
                    VAR_DataPoints(loIndice).Values_SI(3, Index_Cor) = -0.5
                ElseIf Indice = .NbPoints Then
                    .LargerX_Type = "value"
                    .LargerY_Type = "value"
                    'Definition de la valeur de NoCor
                    .Values_SI(3, Indice) = .LastPoint_Nb + 0.25
                    VAR_EditPoints_Cor(loIndice).Values_SI(3, .LastPoint_Nb) = -0.5
                    Index_Cor = Abs(Var_EditPoints_NoCor(loIndice).Values_SI(3, .LastPoint_Nb))
                    VAR_DataPoints(loIndice).Values_SI(3, Index_Cor) = -0.5
                Else
                    ' Any other point is appended to the added set and numbered after all
                    ' correspondence points: with 10 correspondence points, the third added point
                    ' gets row 3 value 13. ReDim Preserve can grow only the last dimension, which
                    ' is why points are stored as columns.
                    Indice_Added += 1
                    ReDim Preserve VAR_DataPoints_Added(loIndice).Values_SI(3, CInt(Indice_Added))
                    VAR_DataPoints_Added(loIndice).Values_SI(1, CInt(Indice_Added)) = .Values_SI(1, Indice)
                    VAR_DataPoints_Added(loIndice).Values_SI(2, CInt(Indice_Added)) = .Values_SI(2, Indice)
                    .Values_SI(3, Indice) = VAR_EditPoints_Cor(loIndice).NbPoints + Indice_Added
                End If
            Next

            ' The bounds are taken from the first and last edit points after the loop, so they
            ' follow any rescaled X values.
            VAR_DataPoints_Added(loIndice).NbPoints = CInt(Indice_Added)
            .LowerX_Values_SI = .Values_SI(1, 1)
            .LowerY_Values_SI = .Values_SI(2, 1)
            .LargerX_Values_SI = .Values_SI(1, .NbPoints)
            .LargerY_Values_SI = .Values_SI(2, .NbPoints)
        End With

    End Sub
#End Region

#Region "MovePoints_Save_To_Edit"
    ''' <summary>
    ''' Restores the edit points of the current display from its saved set, copies their X bounds
    ''' into the info properties so both agree, and refits. Displays 4 and 54 restore displays 2 and
    ''' 3 instead. For any other display index nothing is restored, but Flag_Move_Pts is still set
    ''' and Select_Moteur still runs.
    ''' </summary>
    Public Sub MovePoints_Save_To_Edit()

        Select Case GEN_Definitions.Indice
            Case Is = 1, 2, 3, 51
                VAR_EditPoints(GEN_Definitions.Indice) = _
                    CType(Var_EditPoints_Save(GEN_Definitions.Indice).Clone, EditPoints)
                With VAR_EditPoints(GEN_Definitions.Indice)
                    VAR_InfoProperties(GEN_Definitions.Indice).LowerX_Values_SI = .LowerX_Values_SI
                    VAR_InfoProperties(GEN_Definitions.Indice).LargerX_Values_SI = .LargerX_Values_SI
                End With
                GEN_CalculFit_Fit()
            Case Is = 4, 54
                ' The global index doubles as the loop variable, so both displays 2 and 3 are
                ' restored. Afterwards it is set back to its value on entry, and Select_Moteur
                ' runs with that value.
                Dim Indice_Save As Integer = GEN_Definitions.Indice
                For GEN_Definitions.Indice = 2 To 3

                    VAR_EditPoints(GEN_Definitions.Indice) = _
                        CType(Var_EditPoints_Save(GEN_Definitions.Indice).Clone, EditPoints)
                    With VAR_EditPoints(GEN_Definitions.Indice)
                        VAR_InfoProperties(GEN_Definitions.Indice).LowerX_Values_SI = .LowerX_Values_SI
                        VAR_InfoProperties(GEN_Definitions.Indice).LargerX_Values_SI = .LargerX_Values_SI
                    End With
                    GEN_CalculFit_Fit()
                Next GEN_Definitions.Indice
                GEN_Definitions.Indice = Indice_Save
        End Select

        Navigation.Flag_Move_Pts = True

        Select_Moteur()

    End Sub
#End Region

End Module
