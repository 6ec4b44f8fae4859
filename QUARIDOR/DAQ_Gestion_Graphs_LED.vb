' Turns recorded SI data into the point tables that the XY graph and LED windows draw, and opens,
' refreshes or closes those windows. The module-level Indice picks the graph slot whose
' VAR_DisplayGraph_XY, VAR_InfoGraph_XY, VAR_GraphData and form entries are read and written. The
' calculation routines save Indice and restore it on exit. The launch routines first fill
' VAR_GraphData(Indice) through a calculation routine, then show the form, call Actualise_Graph
' and build the table data, so the data must be ready before the window redraws.
' fctIsCorrectControlPanel sets DAQ.iDisplay_CP and DAQ.iRecord_CP, which
' DAQ_Calcul_GraphData_ControlPanel and DAQ_Lance_Graph_XY compare Indice against.
Option Compare Text
Option Strict Off
Option Explicit On


Module DAQ_Gestion_Graphs_LED

#Region "Definitions"
#End Region

#Region "Display"

#Region "calculs"

    ''' <summary>
    ''' computing the points to be displayed for a graph XY when there are several axes (control panels)
    '''  in terms of SI units
    ''' </summary>
    Sub DAQ_Calcul_GraphData_ControlPanel_Multi()
        ' Builds a control panel's multi-axis data from a fixed block of nine channels per panel.
        ' The panel's Indice chooses the channel block, the DisplayGraph_MultiAxes slot, and
        ' whether display or record data are read. Any run-time error jumps to Error_Handler,
        ' which resumes at Error_Handler_Exit without a message and leaves the graph data as far
        ' as they got.
        On Error GoTo Error_Handler

        '----------------
        'declaration variables
        '----------------
        Dim NbCurves, FrmIndice As Integer
        Dim i, j, n As Integer
        Dim Unit_Factor As Double
        Dim Unitshif, x, y As Double
        Dim Unit_Factor_Y, Unitshif_Y As Double
        Dim x_MinX_SI, x_MaxX_SI As Double

        Dim NbPoints_max, VarIndice As Integer

        Dim iMultiAxes As Integer

        Dim frmIndex_temp As Integer

        ' Indice is copied so that Error_Handler_Exit can put it back on every exit path.
        frmIndex_temp = Indice

        '------------
        'initialisation of the scanned variables
        '------------
        Dim Var_Dis_First, Var_Dis_Last As Integer
        ' If no case below matches Indice, both bounds stay 0, iMultiAxes and FrmIndice stay 0,
        ' and the scan below runs once with j = 0.
        Var_Dis_First = 0
        Var_Dis_Last = 0


        '------------
        ' XY plot in case of several boards
        '------------ 
        If DAQ.NumberBoards = 0 Then DAQ.NumberBoards = 1
        ' With one board, panel 19 shows display data (FrmIndice 1) and panel 20 shows recorded
        ' data (FrmIndice 2). Both cover channels 1 to 9 and use multi-axes slots 1 and 2.
        If DAQ.NumberBoards = 1 Then
            Select Case Indice
                Case 19, 20
                    If Indice = 19 Then
                        iMultiAxes = 1
                        FrmIndice = 1
                    ElseIf Indice = 20 Then
                        iMultiAxes = 2
                        FrmIndice = 2
                    End If

                    Var_Dis_First = 1
                    Var_Dis_Last = 9
            End Select
        End If

        ' With two boards, panels 37 and 38 cover channels 1 to 9 of the first board and panels 39
        ' and 40 cover channels 10 to 18. Each pair has its own multi-axes slots: 1 and 2, then 3
        ' and 4.
        If DAQ.NumberBoards = 2 Then
            Select Case Indice
                Case 37, 38
                    If Indice = 37 Then
                        iMultiAxes = 1
                        FrmIndice = 1
                    ElseIf Indice = 38 Then
                        iMultiAxes = 2
                        FrmIndice = 2
                    End If
                    Var_Dis_First = 1
                    Var_Dis_Last = 9

                Case 39, 40
                    If Indice = 39 Then
                        iMultiAxes = 3
                        FrmIndice = 1
                    Else
                        iMultiAxes = 4
                        FrmIndice = 2
                    End If
                    Var_Dis_First = 10
                    Var_Dis_Last = 18
            End Select
        End If

        ' NbAxesY is rebuilt from zero, so axes of channels that are no longer selected drop out.
        With VAR_DisplayGraph_XY(Indice)
            .iMultiAxes = iMultiAxes
            .NbAxesY = 0
            NbPoints_max = 0

            '----------
            'scan of variables
            '----------
            j = Var_Dis_First
            While j <= Var_Dis_Last
                ' True is -1 in VB, so -(FrmIndice = 1) is 1 or 0. FrmIndice 1 yields
                ' I_Data_Display, FrmIndice 2 yields I_Data_Record, and any other value yields 0.
                ' Example: FrmIndice 2 gives 0*Display - (-1)*Record = Record.
                VarIndice = -(FrmIndice = 1) * Channel(j).I_Data_Display - (FrmIndice = 2) * Channel(j).I_Data_Record
                ' A record panel takes a channel that is set to record or already holds points; a
                ' display panel takes only active channels.
                If (FrmIndice = 2 And (Channel(j).Record Or (VAR_DataPoints(VarIndice).NbPoints > 0))) Or (FrmIndice = 1 And Channel(j).Actif) Then
                    .NbAxesY = .NbAxesY + 1 ' first variable

                    ' Each selected channel becomes the next axis, numbered from 1.
                    ' GEN_MultiAxes_Init receives that number together with the channel's data
                    ' index and its per-variable graph info.
                    GEN_MultiAxes_Init(.NbAxesY, VarIndice,
                                       DisplayGraph_MultiAxes(iMultiAxes),
                                       VAR_DisplayGraph_XY(Indice),
                                       VAR_InfoGraph_XY(VarIndice))

                    DisplayGraph_MultiAxes(iMultiAxes).Caption(.NbAxesY) = Channel(j).Name

                End If

                ' The maximum is taken over every scanned channel, selected or not, and it sizes
                ' the point tables below.
                If VAR_DataPoints(VarIndice).NbPoints > NbPoints_max Then NbPoints_max = VAR_DataPoints(VarIndice).NbPoints
                j = j + 1
            End While

            'adjust and redim iMultiAxes if necessary
            With DisplayGraph_MultiAxes(iMultiAxes)
                ' Only shrinking is handled here: when fewer channels are selected than the slot
                ' holds, the slot is cut down to the selected count through
                ' GEN_MultiAxes_RedimPreserve.
                If .NbAxes > VAR_DisplayGraph_XY(Indice).NbAxesY Then
                    .NbAxes = VAR_DisplayGraph_XY(Indice).NbAxesY
                    GEN_MultiAxes_RedimPreserve(iMultiAxes,
                                                VAR_DisplayGraph_XY(Indice).NbAxesY)
                End If

            End With

            With DisplayGraph_MultiAxes(iMultiAxes)
                ' Ties the multi-axes slot back to the panel graph it currently serves.
                .FrmIndice = Indice
            End With

            VAR_InfoGraph_XY(Indice).GraphDefault = False

            ' With no selected channel, the axis count is held at 1 and no graph data or bloc
            ' times are computed, so VAR_GraphData(Indice) keeps whatever it held.
            If VAR_DisplayGraph_XY(Indice).NbAxesY < 1 Then
                VAR_DisplayGraph_XY(Indice).NbAxesY = 1
            Else

                'retrieve the indice of the variable to set the unit and caption
                'at the level of the control panel frmIndice

                VarIndice = DisplayGraph_MultiAxes(iMultiAxes).VarIndice(1)

                ' GEN_MultiAxes_To_MainGraph is called with axis 1 when the first axis's Y unit
                ' type differs from the panel's own or when more than one axis exists. A single
                ' axis of the panel's own unit type skips the call.
                If VAR_InfoGraph_XY(VarIndice).UnitY_type <> VAR_InfoGraph_XY(Indice).UnitY_type _
                    Or VAR_DisplayGraph_XY(Indice).NbAxesY > 1 Then

                    VarIndice = -(FrmIndice = 1) * Channel(Var_Dis_First).I_Data_Display - (FrmIndice = 2) * Channel(Var_Dis_First).I_Data_Record

                    Call GEN_MultiAxes_To_MainGraph(iMultiAxes, 1, Indice)
                End If

                NbCurves = VAR_DisplayGraph_XY(Indice).NbAxesY

                ' The product is zero when no channel holds points or no axis exists; in that case
                ' the point tables are not rebuilt.
                If NbPoints_max * NbCurves <> 0 Then

                    With VAR_InfoGraph_XY(Indice)
                        ' A missing or near-zero X factor falls back to 1. Every displayed value
                        ' is computed as SI / factor - shift.
                        If .UnitXFactor > 1.0E-30 Then Unit_Factor = .UnitXFactor Else Unit_Factor = 1
                        Unitshif = .UnitXshift
                    End With

                    With VAR_DisplayGraph_XY(Indice)
                        ' With AutoX off, only points whose SI x lies inside MinX_SI to MaxX_SI
                        ' are copied below. With AutoX on, the limits stay 0 and are never read.
                        If Not .AutoX Then
                            x_MinX_SI = .MinX_SI
                            x_MaxX_SI = .MaxX_SI
                        End If
                    End With

                    Call GEN_Efface_GraphData()

                    With VAR_GraphData(Indice)
                        .EditPoints_NbCurves = NbCurves
                        .EditPoints_NbPoints = NbPoints_max
                        ' ReDim takes upper bounds, so each table has rows 0 to NbPoints_max and
                        ' columns 0 to NbCurves. Point i of curve c goes to (i, c), and the slots
                        ' of skipped points keep 0.
                        ReDim .EditPoints_Value_X(NbPoints_max, NbCurves)
                        ReDim .EditPoints_Value_Y(NbPoints_max, NbCurves)
                        ReDim .EditPoints_Value_Code(NbPoints_max, NbCurves)

                        'transfer the first pair of axis for bloc recoveries- in SI units
                        'works as such only if there is one variable per axis
                        ReDim .EditPoints_Value(3, .EditPoints_NbPoints)

                        'transfer of values of displayed variables
                        NbCurves = 0

                        ' NbCurves now counts array positions. It starts at 0 and steps once per
                        ' element whether or not the variable has points, so the column,
                        ' Unit_Factor and Unitshift entries stay aligned with the element's
                        ' position in VarIndice.
                        For Each VarIndice In
                            DisplayGraph_MultiAxes(iMultiAxes).VarIndice

                            n = VarIndice

                            If VAR_DataPoints(VarIndice).NbPoints <> 0 Then
                                With DisplayGraph_MultiAxes(iMultiAxes)
                                    ' The Y factor and shift come from this curve's entry in the
                                    ' multi-axes slot, so each axis can carry its own unit.
                                    If .Unit_Factor(NbCurves) > 1.0E-30 Then Unit_Factor_Y = .Unit_Factor(NbCurves) Else Unit_Factor_Y = 1
                                    Unitshif_Y = .Unitshift(NbCurves)
                                End With

                                If DisplayGraph_MultiAxes(iMultiAxes).VarIndice(NbCurves) = VarIndice Then
                                    For i = 1 To VAR_DataPoints(VarIndice).NbPoints

                                        x = VAR_DataPoints(VarIndice).Values_SI(1, i)
                                        y = VAR_DataPoints(VarIndice).Values_SI(2, i)

                                        If Not VAR_DisplayGraph_XY(Indice).AutoX Then
                                            ' Skipped points leave their row unfilled instead of
                                            ' being packed, so row i always matches sample i of
                                            ' the variable.
                                            If x < x_MinX_SI Or x > x_MaxX_SI Then Continue For
                                        End If

                                        ' Example: x = 0.25 in SI with UnitXFactor 0.001 and shift
                                        ' 0 gives 250 on the axis. The code table records which
                                        ' variable each point came from.
                                        VAR_GraphData(Indice).EditPoints_Value_X(i, NbCurves) = x / Unit_Factor - Unitshif
                                        VAR_GraphData(Indice).EditPoints_Value_Y(i, NbCurves) = y / Unit_Factor_Y - Unitshif_Y
                                        VAR_GraphData(Indice).EditPoints_Value_Code(i, NbCurves) = VarIndice
                                    Next i

                                    ' Position 1 is the one GEN_MultiAxes_Init was given as the
                                    ' first axis number. Its points are also copied into
                                    ' EditPoints_Value, where rows 1, 2 and 3 hold x, y and the
                                    ' variable index for bloc recoveries.
                                    If NbCurves = 1 Then
                                        For i = 1 To VAR_DataPoints(VarIndice).NbPoints

                                            x = VAR_DataPoints(VarIndice).Values_SI(1, i)
                                            y = VAR_DataPoints(VarIndice).Values_SI(2, i)

                                            If Not VAR_DisplayGraph_XY(Indice).AutoX Then
                                                If x < x_MinX_SI Or x > x_MaxX_SI Then Continue For
                                            End If

                                            VAR_GraphData(Indice).EditPoints_Value(1, i) = x / Unit_Factor - Unitshif
                                            VAR_GraphData(Indice).EditPoints_Value(2, i) = y / Unit_Factor_Y - Unitshif_Y
                                            VAR_GraphData(Indice).EditPoints_Value(3, i) = VarIndice

                                        Next i
                                    End If

                                End If
                            End If
                            NbCurves = NbCurves + 1
                        Next
                    End With

                End If

                'treatment of bloc recovery for the multiaxes graph
                With Anot
                    ' Bloc marks are converted only when the annotation set belongs to this panel,
                    ' and they use the panel's X factor and shift so they line up with the curves.
                    ' Example: X_SI 2.0 with factor 1 and shift 0.5 gives 1.5.
                    If .Nb >= 1 And .Indice = Indice Then
                        VAR_GraphData(.Indice).BlocTimes_NbPoints = .Nb
                        ' Column bound 0 gives a single column; the converted mark times fill rows
                        ' 1 to Nb.
                        ReDim VAR_GraphData(.Indice).BlocTimes_Value(.Nb, 0)
                        For i = 1 To .Nb

                            VAR_GraphData(.Indice).BlocTimes_Value(i, 0) = .X_SI(i) / Unit_Factor - Unitshif
                        Next i

                    End If
                End With

            End If
        End With

Error_Handler_Exit:
        ' Errors while restoring are ignored so that the exit path always completes.
        On Error Resume Next

        Indice = frmIndex_temp

        Exit Sub

Error_Handler:
        ' Resume clears the error state and continues at the exit label, so the caller never sees
        ' the error.
        Resume Error_Handler_Exit

    End Sub


    ''' <summary>
    ''' Does the same conversion as DAQ_Calcul_GraphData_ControlPanel_Multi, but for the panel pair
    ''' named by DAQ.iDisplay_CP and DAQ.iRecord_CP. It scans every channel from 1 to
    ''' DAQ.Total_NumberChannels instead of a nine-channel block.
    ''' </summary>
    Sub DAQ_Calcul_GraphData_ControlPanel()
        'to display with a common or different scale all controls of a control panel - in terms of SI units
        On Error GoTo Error_Handler

        '----------------
        'declaration variables
        '----------------
        Dim NbCurves As Integer
        Dim i, j, n, VarIndice As Integer
        Dim Unit_Factor As Double
        Dim Unitshif, x, y As Double
        Dim Unit_Factor_Y, Unitshif_Y As Double
        Dim x_MinX_SI, x_MaxX_SI As Double
        Dim NbPoints_max As Integer

        Dim iMultiAxes As Integer

        Dim frmIndex_temp As Integer

        ' Saved so that Error_Handler_Exit restores Indice whichever path is taken.
        frmIndex_temp = Indice

        ' The display panel uses multi-axes slot 1 and display data; the record panel uses slot 2
        ' and recorded data. Any other Indice jumps straight to the handler and nothing is
        ' computed.
        Select Case Indice
            Case DAQ.iDisplay_CP
                iMultiAxes = 1
            Case DAQ.iRecord_CP
                iMultiAxes = 2
            Case Else
                GoTo Error_Handler
        End Select

        With VAR_DisplayGraph_XY(Indice)
            .iMultiAxes = iMultiAxes
            .NbAxesY = 0
            NbPoints_max = 0

            '----------
            'scan of variables
            '----------
            For j = 1 To DAQ.Total_NumberChannels
                ' iMultiAxes also serves as the data selector: 1 picks I_Data_Display and 2 picks
                ' I_Data_Record. Each negated comparison is 1 or 0 because True is -1.
                VarIndice = -(iMultiAxes = 1) * Channel(j).I_Data_Display - (iMultiAxes = 2) * Channel(j).I_Data_Record
                If (iMultiAxes = 2 And (Channel(j).Record Or (VAR_DataPoints(VarIndice).NbPoints > 0))) Or (iMultiAxes = 1 And Channel(j).Actif) Then

                    .NbAxesY = .NbAxesY + 1 ' first variable

                    GEN_MultiAxes_Init(.NbAxesY, VarIndice,
                                       DisplayGraph_MultiAxes(iMultiAxes),
                                       VAR_DisplayGraph_XY(Indice),
                                       VAR_InfoGraph_XY(VarIndice))

                    ' Captions are prefixed with a letter taken from the channel number, since
                    ' Chr(96 + j) counts up from 'a'. Channel 1 shows as "A: name" and channel 3
                    ' as "C: name".
                    DisplayGraph_MultiAxes(iMultiAxes).Caption(.NbAxesY) = UCase(Chr(96 + j)) & ": " & Channel(j).Name

                End If

                ' The maximum is taken over all channels, selected or not.
                If VAR_DataPoints(VarIndice).NbPoints > NbPoints_max Then NbPoints_max = VAR_DataPoints(VarIndice).NbPoints

            Next j

            'adjust and redim iMultiAxes if necessary
            With DisplayGraph_MultiAxes(iMultiAxes)
                If .NbAxes > VAR_DisplayGraph_XY(Indice).NbAxesY Then
                    .NbAxes = VAR_DisplayGraph_XY(Indice).NbAxesY
                    GEN_MultiAxes_RedimPreserve(iMultiAxes,
                                                VAR_DisplayGraph_XY(Indice).NbAxesY)
                End If

            End With

            With DisplayGraph_MultiAxes(iMultiAxes)
                .FrmIndice = Indice
            End With

            VAR_InfoGraph_XY(Indice).GraphDefault = False

            ' With no selected channel, the count is held at 1 and the point tables and bloc times
            ' are left untouched.
            If VAR_DisplayGraph_XY(Indice).NbAxesY < 1 Then
                VAR_DisplayGraph_XY(Indice).NbAxesY = 1
            Else

                'retrieve the indice of the variable to set the unit and caption
                'at the level of the control panel frmIndice
                VarIndice = DisplayGraph_MultiAxes(iMultiAxes).VarIndice(1)

                If VAR_InfoGraph_XY(VarIndice).UnitY_type <> VAR_InfoGraph_XY(Indice).UnitY_type _
                    Or VAR_DisplayGraph_XY(Indice).NbAxesY > 1 Then
                    VarIndice = -(iMultiAxes = 1) * Channel(1).I_Data_Display - (iMultiAxes = 2) * Channel(1).I_Data_Record
                    Call GEN_MultiAxes_To_MainGraph(iMultiAxes, 1, Indice)
                End If

                NbCurves = VAR_DisplayGraph_XY(Indice).NbAxesY

                If NbPoints_max * NbCurves <> 0 Then

                    With VAR_InfoGraph_XY(Indice)
                        If .UnitXFactor > 1.0E-30 Then Unit_Factor = .UnitXFactor Else Unit_Factor = 1
                        Unitshif = .UnitXshift
                    End With

                    With VAR_DisplayGraph_XY(Indice)
                        If Not .AutoX Then
                            x_MinX_SI = .MinX_SI
                            x_MaxX_SI = .MaxX_SI
                        End If
                    End With

                    Call GEN_Efface_GraphData()

                    With VAR_GraphData(Indice)
                        .EditPoints_NbCurves = NbCurves
                        .EditPoints_NbPoints = NbPoints_max
                        ReDim .EditPoints_Value_X(NbPoints_max, NbCurves)
                        ReDim .EditPoints_Value_Y(NbPoints_max, NbCurves)
                        ReDim .EditPoints_Value_Code(NbPoints_max, NbCurves)

                        'transfer the first pair of axis for bloc recoveries- in SI units
                        'works as such only if there is one variable per axis
                        ReDim .EditPoints_Value(3, .EditPoints_NbPoints)

                        'transfer of values of displayed variables
                        NbCurves = 0

                        For Each VarIndice In
                            DisplayGraph_MultiAxes(iMultiAxes).VarIndice

                            n = VarIndice

                            ' A variable without points still uses up its position, because
                            ' NbCurves is stepped below regardless.
                            If VAR_DataPoints(VarIndice).NbPoints <> 0 Then
                                With DisplayGraph_MultiAxes(iMultiAxes)
                                    If .Unit_Factor(NbCurves) > 1.0E-30 Then Unit_Factor_Y = .Unit_Factor(NbCurves) Else Unit_Factor_Y = 1
                                    Unitshif_Y = .Unitshift(NbCurves)
                                End With

                                If DisplayGraph_MultiAxes(iMultiAxes).VarIndice(NbCurves) = VarIndice Then
                                    For i = 1 To VAR_DataPoints(VarIndice).NbPoints

                                        x = VAR_DataPoints(VarIndice).Values_SI(1, i)
                                        y = VAR_DataPoints(VarIndice).Values_SI(2, i)

                                        If Not VAR_DisplayGraph_XY(Indice).AutoX Then
                                            If x < x_MinX_SI Or x > x_MaxX_SI Then Continue For
                                        End If

                                        VAR_GraphData(Indice).EditPoints_Value_X(i, NbCurves) = x / Unit_Factor - Unitshif
                                        VAR_GraphData(Indice).EditPoints_Value_Y(i, NbCurves) = y / Unit_Factor_Y - Unitshif_Y
                                        VAR_GraphData(Indice).EditPoints_Value_Code(i, NbCurves) = VarIndice
                                    Next i

                                    ' Only the element at position 1 also fills EditPoints_Value,
                                    ' which holds one x, y and code triple per point for bloc
                                    ' recoveries.
                                    If NbCurves = 1 Then
                                        For i = 1 To VAR_DataPoints(VarIndice).NbPoints

                                            x = VAR_DataPoints(VarIndice).Values_SI(1, i)
                                            y = VAR_DataPoints(VarIndice).Values_SI(2, i)

                                            If Not VAR_DisplayGraph_XY(Indice).AutoX Then
                                                If x < x_MinX_SI Or x > x_MaxX_SI Then Continue For
                                            End If

                                            VAR_GraphData(Indice).EditPoints_Value(1, i) = x / Unit_Factor - Unitshif
                                            VAR_GraphData(Indice).EditPoints_Value(2, i) = y / Unit_Factor_Y - Unitshif_Y
                                            VAR_GraphData(Indice).EditPoints_Value(3, i) = VarIndice

                                        Next i
                                    End If

                                End If
                            End If
                            NbCurves = NbCurves + 1
                        Next
                    End With

                End If

                'treatment of bloc recovery for the multiaxes graph
                With Anot
                    ' Bloc times use the X factor and shift read above, matching the curves' x
                    ' axis.
                    If .Nb >= 1 And .Indice = Indice Then
                        VAR_GraphData(.Indice).BlocTimes_NbPoints = .Nb
                        ReDim VAR_GraphData(.Indice).BlocTimes_Value(.Nb, 0)
                        For i = 1 To .Nb

                            VAR_GraphData(.Indice).BlocTimes_Value(i, 0) = .X_SI(i) / Unit_Factor - Unitshif
                        Next i

                    End If
                End With

            End If
        End With

Error_Handler_Exit:
        On Error Resume Next

        Indice = frmIndex_temp

        Exit Sub

Error_Handler:
        Resume Error_Handler_Exit

    End Sub

    ''' <summary>
    ''' computes graphData variables for a displayed graphic X-Y from recorded data
    ''' </summary>
    Sub DAQ_Calcul_GraphData_XY()

        ' Converts one variable's SI points to display units for a single XY graph, keeping only
        ' points inside the X window when AutoX is off. Unlike the panel routines, the kept points
        ' are packed: EditPoints_NbPoints counts only visible points, and the table grows by one
        ' column per kept point.
        Dim Err_source As String = ""
        On Error GoTo Error_Handler
        Dim Reset_Auto_XY As Boolean

        ' This local name hides the Channel(...) used by the other routines; here it is only a
        ' copy of Indice.
        Dim Channel As Integer
        Dim NbPoints_max, i As Integer
        Dim VX_max, Unit_Factor_X As Double
        Dim Unit_Factor_Y As Double
        Dim Unitshif_X As Double
        Dim Unitshif_Y As Double
        Dim x_MinX_SI As Double
        Dim y_MaxX_SI As Double

        ' Indice 0 means no graph slot is selected.
        If Indice = 0 Then Exit Sub

        Reset_Auto_XY = True
        Channel = Indice 'alias


        'initialization
        Err_source = "error in unit factor - DAQ_Calcul_GraphData_XY"
        With VAR_InfoGraph_XY(Channel)
            ' A factor at or below 1e-30 is reported in a message box and replaced by 1, so the
            ' divisions below never use it.
            If .UnitXFactor > 1.0E-30 Then Unit_Factor_X = .UnitXFactor Else MsgBox(Err_source) : Unit_Factor_X = 1
            If .UnitYFactor > 1.0E-30 Then Unit_Factor_Y = .UnitYFactor Else MsgBox(Err_source) : Unit_Factor_Y = 1
            Unitshif_X = .UnitXshift
            Unitshif_Y = .UnitYshift
        End With

        'erase the graphData variables without erasing the global variables
        Call GEN_Efface_GraphData()

        With VAR_DisplayGraph_XY(Channel)

            ' y_MaxX_SI holds the upper X limit, MaxX_SI.
            If Not .AutoX Then
                x_MinX_SI = .MinX_SI
                y_MaxX_SI = .MaxX_SI
            End If

        End With

        With VAR_GraphData(Channel)

            NbPoints_max = VAR_DataPoints(Channel).NbPoints
            ' A variable without points leaves EditPoints_Value as GEN_Efface_GraphData left it.
            If NbPoints_max <> 0 Then

                .EditPoints_NbPoints = 0

                'transfer the first pair of axis for bloc recoveries
                'initializes the EditPoints_Value to two variables (one pair)
                ReDim .EditPoints_Value(3, 1)

                ' Example: with 5 samples, of which only samples 2 and 4 fall inside the X window,
                ' EditPoints_NbPoints ends at 2. Sample 2 goes to column 1 and sample 4 to column
                ' 2.
                For i = 1 To NbPoints_max
                    VX_max = VAR_DataPoints(Channel).Values_SI(1, i)

                    'test if the point is visible in terms of time
                    If Not VAR_DisplayGraph_XY(Channel).AutoX Then
                        ' Out-of-window points jump to loop1 on the Next, so they are never
                        ' counted.
                        If VX_max < x_MinX_SI Or VX_max > y_MaxX_SI Then GoTo loop1
                    End If

                    Reset_Auto_XY = False

                    'common treatment of bloc recoveries and normal recoveries

                    .EditPoints_NbPoints = .EditPoints_NbPoints + 1
                    ' ReDim Preserve can change only the last dimension, which is why points are
                    ' stored as columns (row 1 x, row 2 y, row 3 code).
                    ReDim Preserve .EditPoints_Value(3, .EditPoints_NbPoints)

                    .EditPoints_Value(1, .EditPoints_NbPoints) = VAR_DataPoints(Channel).Values_SI(1, i) / Unit_Factor_X - Unitshif_X
                    .EditPoints_Value(2, .EditPoints_NbPoints) = VAR_DataPoints(Channel).Values_SI(2, i) / Unit_Factor_Y - Unitshif_Y
                    ' Code 1 marks every point as belonging to the single curve.
                    .EditPoints_Value(3, .EditPoints_NbPoints) = 1
loop1:          Next i

            End If
        End With

Error_Handler_Exit:
        On Error Resume Next

        Indice = Channel

        Exit Sub

Error_Handler:
        Resume Error_Handler_Exit

    End Sub

    ''' <summary>
    ''' Opens, refreshes or closes the XY graph window of Indice for the board-dependent panel
    ''' indices. A cleared Visible flag closes the matching window. Otherwise the Y unit is reset,
    ''' the graph data are recomputed, and the window is created or shown, redrawn, filled with its
    ''' table and refreshed.
    ''' </summary>
    Sub DAQ_Lance_Graph_Multi_XY()

        Dim Channel As Integer

        ' cancel everything if current picture isn't set to a display or record variable
        If Indice = 0 Then Exit Sub
        Dim form As Object

        If Not VAR_DisplayGraph_XY(Indice).Visible Then
            'erase the graphics of indice specified
            For Each form In Application.OpenForms
                ' The form is accessed late-bound through Object, so Name and frmIndex are
                ' resolved at run time; only the first matching window is closed and disposed.
                If form.Name = "frmGEN_Graph_XY" Then
                    If form.frmIndex = Indice Then
                        form.close()
                        form.Dispose()
                        form = Nothing
                        Exit For
                    End If
                End If
            Next
        Else

            ' The title follows the variable's name unless it has been edited, as flagged by
            ' Title_Modif_XY.
            If Not VAR_InfoGraph_XY(Indice).Title_Modif_XY Then VAR_InfoGraph_XY(Indice).Title = VAR_InfoProperties(Indice).Name

            'set the standard informations for specified variable
            With VAR_InfoGraph_XY(Indice)
                Channel = Indice
                ' Only real channel indices have their Y caption, unit type, unit, factor and
                ' shift reset. This happens only when the current unit's type no longer matches
                ' the channel's measure type, so a unit chosen within the right type is kept.
                If Channel <= DAQ.Total_NumberChannels Then
                    If Get_UnitType(.UnitY, 0) <> DAQ_Misc.Channel(Channel).TypeMeasure Then
                        .CaptionY = DAQ_Misc.Channel(Channel).TypeMeasure

                        .UnitY_type = DAQ_Misc.Channel(Channel).TypeMeasure
                        .UnitY =
                            DAQ_Misc.Channel(
                                Channel).Value_U 'execpt bloc time, no change for unit-y when time is displayed at x axis

                        .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                        .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
                    End If
                End If
            End With

            Select Case Indice
            ' Slots above twice the channel count are control panels. The old axis count is held
            ' in Channel so that a change can be detected after recomputing.
            Case Is >= 2 * DAQ.Total_NumberChannels + 1

                'Calculates the new graphData values for display
                'put in one graph different multi axes windows (control panel)
                Channel =
                    VAR_DisplayGraph_XY(
                        Indice).NbAxesY 'rename channel to keep the old number of axesY for multi-curves windows(if any)
                Call DAQ_Calcul_GraphData_ControlPanel_Multi()
                'manage the open windows to update them
                If Not (frmVAR_Graph_XY(Indice) Is Nothing) Then 'close the imaged picture window
                    ' A changed axis count means the panel's selected channels changed, so a
                    ' visible window built for the old count is closed.
                    If Channel <> VAR_DisplayGraph_XY(Indice).NbAxesY And frmVAR_Graph_XY(Indice).Visible Then
                        frmVAR_Graph_XY(Indice).Close()
                    End If
                End If

            ' Channel and record slots hold one variable each and use the single-curve
            ' calculation.
            Case Is <= 2 * DAQ.Total_NumberChannels

                VAR_InfoGraph_XY(Indice).GraphDefault = False

                Call DAQ_Calcul_GraphData_XY()

            Case Else 'nix to do
                Exit Sub

            End Select

            'make the screen (form fenetre graphique) for XY graph visible
            If Not Navigation.Flag_DisplayGraph Then 'escape if modification from Displaymain
                ' Unless the change came from the general display window (Flag_DisplayGraph set),
                ' that window is hidden, released and marked not visible before this graph is
                ' shown.
                If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then  'ffenetregraph
                    If Not frmGEN_DisplayGraph_XY Is Nothing Then
                        frmGEN_DisplayGraph_XY.Visible = False
                        frmGEN_DisplayGraph_XY = Nothing
                    End If
                    Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = False
                End If
            End If
            'definition of the display graph windows for the channel having the displayed signal
            Navigation.Flag_DisplayGraph = False

            'set viable characteristics of XY graph window
            If frmVAR_Graph_XY(Indice) Is Nothing Then
                ' There is one form per graph slot, created on first use and reused afterwards.
                frmVAR_Graph_XY(Indice) = New frmGEN_Graph_XY
            End If

            With VAR_DisplayGraph_XY(Indice)

                .Visible = True
                'load the window and update classes properties
                If Not frmVAR_Graph_XY(Indice).frmIndex = Indice Then 'not already loaded in this index
                    ' Flag_Initialization is set only around Show, so code reached while the form
                    ' loads sees it set. A form already bound to this index is not shown again.
                    Navigation.Flag_Initialization = True
                    frmVAR_Graph_XY(Indice).Show()
                    Navigation.Flag_Initialization = False
                End If

                ' The graph is redrawn every time, after the graph data above are ready.
                frmVAR_Graph_XY(Indice).Actualise_Graph(False)

                'create the graphData tableau to be displayed in the table window
                If Indice >= 2 * DAQ.Total_NumberChannels + 1 Then
                    ' Panel slots build their table from the multi-axes annotation data; other
                    ' slots build it from EditPoints_Value.
                    Call GEN_Calcul_TableData_XYAnot_EditPoints() 'treatment of intermediary data generated for display
                Else
                    Call GEN_Calcul_TableData_XY_EditPoints()
                End If

                frmVAR_Graph_XY(Indice).Refresh()

            End With

        End If

    End Sub

    ''' <summary>
    ''' Follows the same flow as DAQ_Lance_Graph_Multi_XY, with three differences. Panels are
    ''' recognised by DAQ.iDisplay_CP and DAQ.iRecord_CP. Record slots are mapped back to their
    ''' channel for the Y unit. No final Refresh is done.
    ''' </summary>
    Sub DAQ_Lance_Graph_XY()

        Dim Channel As Integer

        ' cancel everything if current picture isn't set to a display or record variable
        If Indice = 0 Then Exit Sub
        Dim form As Object

        If Not VAR_DisplayGraph_XY(Indice).Visible Then
            'erase the graphics of indice specified
            For Each form In Application.OpenForms
                If form.Name = "frmGEN_Graph_XY" Then
                    If form.frmIndex = Indice Then
                        form.close()
                        form.Dispose()
                        ' Here the stored reference is cleared as well, so the next show creates a
                        ' new form.
                        frmVAR_Graph_XY(Indice) = Nothing
                        Exit For
                    End If
                End If
            Next
        Else

            If Not VAR_InfoGraph_XY(Indice).Title_Modif_XY Then VAR_InfoGraph_XY(Indice).Title = VAR_InfoProperties(Indice).Name

            'set the standard informations for specified variable
            With VAR_InfoGraph_XY(Indice)
                If Indice <= DAQ.Total_NumberChannels Then
                    ' Slots 1 to N are channels and N+1 to 2N are the same channels' recorded
                    ' data, so with N = 9, Indice 12 maps to channel 3. Higher slots keep Indice
                    ' and fail the channel test below.
                    Channel = Indice
                ElseIf Indice <= (2 * DAQ.Total_NumberChannels) Then 'advanced recording
                    Channel = Indice - DAQ.Total_NumberChannels
                Else 'monitoring
                    'calculate
                    Channel = Indice
                End If

                If Channel <= DAQ.Total_NumberChannels Then
                    If Get_UnitType(.UnitY, 0) <> DAQ_Misc.Channel(Channel).TypeMeasure Then
                        .CaptionY = DAQ_Misc.Channel(Channel).TypeMeasure

                        .UnitY_type = DAQ_Misc.Channel(Channel).TypeMeasure
                        .UnitY =
                            DAQ_Misc.Channel(
                                Channel).Value_U 'execpt bloc time, no change for unit-y when time is displayed at x axis

                        .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                        .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
                    End If
                End If
            End With

            Select Case Indice
            ' The panel case is tested first, so a panel index that also falls at or below 2N
            ' still gets the multi-axis treatment. Any other index above 2N exits without showing
            ' anything.
            Case DAQ.iDisplay_CP, DAQ.iRecord_CP

                'Calculates the new graphData values for display
                'put in one graph different multi axes windows (control panel)
                Channel =
                    VAR_DisplayGraph_XY(
                        Indice).NbAxesY 'rename channel to keep the old number of axesY for multi-curves windows(if any)
                ' Recomputes axes and points; the old axis count saved in Channel is compared
                ' against the new one right after.
                Call DAQ_Calcul_GraphData_ControlPanel()

                'manage the open windows to update them
                If Not (frmVAR_Graph_XY(Indice) Is Nothing) Then 'close the imaged picture window
                    If Channel <> VAR_DisplayGraph_XY(Indice).NbAxesY And frmVAR_Graph_XY(Indice).Visible Then
                        frmVAR_Graph_XY(Indice).Close()
                    End If
                End If

            Case Is <= (2 * DAQ.Total_NumberChannels)

                VAR_InfoGraph_XY(Indice).GraphDefault = False

                Call DAQ_Calcul_GraphData_XY()

            Case Else 'nix to do
                Exit Sub

            End Select

            'make the screen (form fenetre graphique) for XY graph visible
            If Not Navigation.Flag_DisplayGraph Then 'escape if modification from Displaymain
                If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then  'ffenetregraph
                    If Not frmGEN_DisplayGraph_XY Is Nothing Then
                        frmGEN_DisplayGraph_XY.Visible = False
                        frmGEN_DisplayGraph_XY = Nothing
                    End If
                    Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = False
                End If
            End If
            'definition of the display graph windows for the channel having the displayed signal
            Navigation.Flag_DisplayGraph = False

            'set viable characteristics of XY graph window
            If frmVAR_Graph_XY(Indice) Is Nothing Then
                frmVAR_Graph_XY(Indice) = New frmGEN_Graph_XY
            End If

            With VAR_DisplayGraph_XY(Indice)

                .Visible = True
                'load the window and update classes properties
                If Not frmVAR_Graph_XY(Indice).frmIndex = Indice Then 'not already loaded in this index
                    Navigation.Flag_Initialization = True
                    frmVAR_Graph_XY(Indice).Show()
                    Navigation.Flag_Initialization = False
                End If

                frmVAR_Graph_XY(Indice).Actualise_Graph(False)

                'create the graphData tableau to be displayed in the table window
                If Indice = DAQ.iDisplay_CP OrElse Indice = DAQ.iRecord_CP Then
                    Call GEN_Calcul_TableData_XYAnot_EditPoints() 'treatment of intermediary data generated for display
                Else
                    Call GEN_Calcul_TableData_XY_EditPoints()
                End If

            End With

        End If

    End Sub


    ''' <summary>
    ''' to know if control panel consistent .Use correct midinum for common display.
    ''' </summary>
    Function fctIsCorrectControlPanel(ByRef loIndicePanel As Integer, Optional ByRef loIndice As Integer = 0) As Boolean
        ' Checks whether a panel index and a channel index belong together for the current board
        ' count, and sets DAQ.iDisplay_CP and DAQ.iRecord_CP to the matching panel pair. Under On
        ' Error Resume Next, any run-time error falls through to the next line. Both arguments are
        ' read but never written.
        On Error Resume Next
        fctIsCorrectControlPanel = False
        ' Nothing is replaced by an empty string so that the comparison below has a value to test.
        If IsNothing(GEN_Info.SousCategorie) Then GEN_Info.SousCategorie = ""
        ' Option Compare Text makes this comparison ignore case; any other sub-category returns
        ' False without touching the panel pair.
        If GEN_Info.SousCategorie <> "PMD_Multi" Then
            Exit Function
        End If
        ' Defaults come from element 0 of the arrays before any check, so every later exit that
        ' does not set the pair itself leaves these defaults, including the return for loIndice =
        ' 0.
        DAQ.iDisplay_CP = DAQ.iDisplay_Array(0)
        DAQ.iRecord_CP = DAQ.iRecord_Array(0)

        If loIndice = 0 Then
            Exit Function
        End If

        ' With one board, panels 19 and 20 accept channels 1 to 9 and give the pair 19 / 20. Panel
        ' 19 or 20 with a channel outside 1 to 9 falls through and returns False with the
        ' defaults.
        If DAQ.NumberBoards = 1 Then
            Select Case loIndicePanel
                Case 19
                    If 1 <= loIndice And loIndice <= 9 Then
                        fctIsCorrectControlPanel = True
                        DAQ.iDisplay_CP = 19
                        DAQ.iRecord_CP = 20
                        Exit Function
                    End If
                Case 20
                    If 1 <= loIndice And loIndice <= 9 Then
                        fctIsCorrectControlPanel = True
                        DAQ.iDisplay_CP = 19
                        DAQ.iRecord_CP = 20
                        Exit Function
                    End If
                Case Else
                    ' Any other panel returns False but still sets the one-board pair.
                    fctIsCorrectControlPanel = False
                    DAQ.iDisplay_CP = 19
                    DAQ.iRecord_CP = 20
                    Exit Function
            End Select
        End If

        ' With two boards, panels 37 / 38 accept channels 1 to 9 and panels 39 / 40 accept
        ' channels 10 to 18. Example: panel 40 with channel 12 returns True and sets 39 / 40,
        ' while panel 40 with channel 5 returns False with the defaults. Other board counts return
        ' False.
        If DAQ.NumberBoards = 2 Then
            Select Case loIndicePanel
                Case 37
                    If 1 <= loIndice And loIndice <= 9 Then
                        fctIsCorrectControlPanel = True
                        DAQ.iDisplay_CP = 37
                        DAQ.iRecord_CP = 38
                        Exit Function
                    End If
                Case 38
                    If 1 <= loIndice And loIndice <= 9 Then
                        fctIsCorrectControlPanel = True
                        DAQ.iDisplay_CP = 37
                        DAQ.iRecord_CP = 38
                        Exit Function
                    End If
                Case 39
                    If 10 <= loIndice And loIndice <= 18 Then
                        fctIsCorrectControlPanel = True
                        DAQ.iDisplay_CP = 39
                        DAQ.iRecord_CP = 40
                        Exit Function
                    End If
                Case 40
                    If 10 <= loIndice And loIndice <= 18 Then
                        fctIsCorrectControlPanel = True
                        DAQ.iDisplay_CP = 39
                        DAQ.iRecord_CP = 40
                        Exit Function
                    End If
                Case Else
                    fctIsCorrectControlPanel = False
                    Exit Function
            End Select
        End If
    End Function

    ''' <summary>Lance le thermo-formulaire
    ''' </summary>
    Sub DAQ_Lance_LED()
        ' Shows or closes the LED window of Indice, and Indice 0 means nothing is selected. Indice
        ' also serves as the channel number, so an inactive channel closes its window even when
        ' VAR_DisplayLED says it is visible.
        If Indice = 0 Then Exit Sub


        Dim form As Object
        If Not VAR_DisplayLED(Indice).Visible Or Not Channel(Indice).Actif Then
            'erase the graphics of indice specified
            For Each form In Application.OpenForms
                If form.Name = "frmGEN_LED" Then
                    ' The name test comes first, so the cast is only tried on forms named
                    ' frmGEN_LED.
                    Dim frmGENLED As frmGEN_LED = CType(form, frmGEN_LED)
                    If frmGENLED.frmIndex = Indice Then
                        form.Close()
                        ' The stored reference is cleared so that the next show creates a fresh
                        ' form.
                        frmVAR_LED(Indice) = Nothing
                        form = Nothing
                        Exit For
                    End If
                End If
            Next
        Else
            'definition of the display graph windows for the channel having the displayed signal
            Navigation.Flag_Initialization = True
            ' Flag_Initialization stays set while the form is created and shown, and is cleared
            ' before Actualise_Frames runs.
            If frmVAR_LED(Indice) Is Nothing Then
                frmVAR_LED(Indice) = New frmGEN_LED
            End If

            'load the window and update classes properties
            frmVAR_LED(Indice).Show()
            Navigation.Flag_Initialization = False
            frmVAR_LED(Indice).Actualise_Frames()

        End If

    End Sub

#End Region
#End Region

End Module
