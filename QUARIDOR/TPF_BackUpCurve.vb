' Builds graph curves from stored backup simulation results, and copies simulation state to and
' from its backup. The two Calcul routines read TPF_BackUp for the graph chosen by the global
' Indice and convert values with the units in VAR_InfoGraph_XY. They fill GEN_GraphData_prov
' either as one time-series curve or as one profile curve per acquired time step; the first
' routine hands over entirely to the second when the X unit is "adim (PoreVol)". TPF_BackUpToSim
' and TPF_SimToBackUp copy the simulation, numerical and fit objects between live and backup
' copies. The second of these then rebuilds and stores four Pc/Kr backup curves, changing Indice
' temporarily. Option Compare Text makes string comparisons ignore case.
Option Compare Text

Module TPF_BackUpCurve

    ''' <summary>
    ''' Loop counter shared by both copy routines; it is held at module level and is left at 2 after
    ''' either loop.
    ''' </summary>
    Dim iBck As Short

    Public Sub TPF_BackUp_Calcul_GraphData_XY()
        'GEN_GraphData_KRPC
        Dim i As Integer, n As Integer, k As Integer
        Dim Y As Double, X As Double, UnitXfactor As Double, UnitYfactor As Double
        Dim YValue As Double
        Dim ErrMsg As String
        Dim j As Integer, nb_points As Integer, nb_courbes As Integer
        Dim tj_adim As Double
        Dim UnitZFactor As Double

        Dim Tx As Double, Ty As Double
        Dim SIr As Double


        ' Any runtime error, such as an index past an array bound, is skipped and execution goes
        ' on with the next statement, so GEN_GraphData_prov can end up only partly filled.
        On Error Resume Next

        ' Because of Option Compare Text this match ignores case. Pore-volume X axes are built
        ' entirely by the adim routine.
        If VAR_InfoGraph_XY(Indice).UnitX = "adim (PoreVol)" Then
            TPF_BackUp_Calcul_GraphData_XY_adim_time()
            Exit Sub
        End If
        SIr = TPF_flow.SatImmobile_SI

        ' With Indice 0 the routine returns before the counts are reset, so GEN_GraphData_prov
        ' keeps what it held.
        If Indice = 0 Then
            Exit Sub
        End If

        i = Indice

        ' Reset GEN_GraphData_prov object
        GEN_GraphData_prov.CurveBackUp_NbCurves = 0
        ' Counts are zeroed first so that each later Exit Sub leaves zero curves and zero points
        ' instead of the previous graph's counts.
        GEN_GraphData_prov.CurveBackUp_NbPoints = 0

        n = TPF_BackUp.Nb_Mailles

        ' X and Y units
        ErrMsg = "error in unit factor - TPF_Calcul_GraphData_XY(Save_Indice)"

        With VAR_InfoGraph_XY(i)
            ' A factor that is zero, negative or below 1e-30 would be used as a divisor, so it
            ' raises a message and falls back to 1.
            If .UnitXFactor > 1.0E-30 Then
                UnitXfactor = .UnitXFactor
            Else
                MsgBox(ErrMsg)
                UnitXfactor = 1
            End If
            If .UnitYFactor > 1.0E-30 Then
                UnitYfactor = .UnitYFactor
            Else
                MsgBox(ErrMsg)
                UnitYfactor = 1
            End If

            ' const 04-08-16
            X = -.UnitXshift : Tx = X * UnitXfactor
            ' The shifts are stored negated. Tx and Ty are those negated shifts times the factor,
            ' and only the time-series branch adds them.
            Y = -.UnitYshift : Ty = Y * UnitYfactor
        End With

        ' define new curves in order to active the edit curves mode

        With GEN_GraphData_prov
            Select Case i
                ' Indices listed here are time series: one curve whose points are the acquired
                ' time steps. Profile indices go to Case Else, and an index in neither list leaves
                ' both counts at zero.
                Case 9 To 27, 60, 65 To 66, 99 To 101, 104 To 108, 112 To 113, 114 To 154, 162 To 177, 190 To 201
                    ' one curve / one set of points
                    '-----------------------------
                    nb_points = TPF_BackUp.Result_NbPoints_Acquis

                    If nb_points = 0 Then
                        Exit Sub
                    End If

                    .CurveBackUp_NbPoints = nb_points
                    ' Arrays are sized with upper bound nb_points, so rows 1 to nb_points are
                    ' filled and row 0 is unused.
                    ReDim .CurveBackUp_Value_X(nb_points, 1)
                    ReDim .CurveBackUp_Value_Y(nb_points, 1)
                    ReDim .CurveBackUp_Value_Code(nb_points, 1)

                    For j = 1 To nb_points
                        ' const 04-08-16
                        .CurveBackUp_Value_X(j, 1) = TPF_BackUp.Result_Time(j) / UnitXfactor + X + Tx
                        ' Result_vs_Time is indexed by graph number, so each listed Indice reads
                        ' its own result row.
                        .CurveBackUp_Value_Y(j, 1) = TPF_BackUp.Result_vs_Time(Indice, j) / UnitYfactor + Y + Ty
                        .CurveBackUp_Value_Code(j, 1) = 1
                    Next j

                Case Else

                    ' Graphes de profils et Sat-I Satprof_Ref
                    Select Case i
                        ' Profile graphs need a Z unit, later used to scale each curve's time. An
                        ' empty unit defaults to "min", and its factor is recomputed and written
                        ' back to the graph settings.
                        Case 33 To 37, 111, 184 To 189
                            With VAR_InfoGraph_XY(i)
                                If .UnitZ = "" Then .UnitZ = "min"
                                .UnitZFactor = Factor_Unit(.UnitZ_Type, .UnitZ)
                            End With
                            tj_adim = VAR_InfoGraph_XY(i).UnitZFactor
                    End Select

                    With GEN_GraphData_prov
                        Select Case i
                            Case 33 To 37, 111, 184 To 189

                                ' Set nb curves and nb points per curves
                                '----------------------------------------
                                ' Set nb points = number of plots [k]
                                ' set nb curves = nb time steps
                                nb_courbes = TPF_BackUp.Result_NbPoints_Acquis
                                If nb_courbes = 0 Then Exit Sub
                                ' Graphs 184 to 189 read Result_CProf, so they stop here when it
                                ' is Nothing.
                                If i >= 184 AndAlso TPF_BackUp.Result_CProf Is Nothing Then Exit Sub
                                ' Each profile has n + 2 points (Nb_Mailles plus two), and there
                                ' is one curve per acquired time step. Indices run from 1 to n + 2
                                ' and 1 to nb_courbes.
                                .CurveBackUp_NbPoints = n + 2
                                .CurveBackUp_NbCurves = nb_courbes

                                ' Initialyse array of coordinates of points
                                '------------------------------------------
                                ReDim .CurveBackUp_Value_X(n + 2, nb_courbes)
                                ReDim .CurveBackUp_Value_Y(n + 2, nb_courbes)
                                ReDim .CurveBackUp_Value_Code(n + 2, nb_courbes)


                                ' Fill in the array of coordinates of points
                                ' NB POINTS PER CURVE
                                ' const 04-08-16
                                For j = 1 To nb_courbes
                                    For k = 1 To n + 2
                                        ' Unlike the time-series branch, this adds the stored
                                        ' shift: space/factor - X equals space/factor +
                                        ' UnitXshift, with no term multiplied by the factor.
                                        .CurveBackUp_Value_X(k, j) = TPF_BackUp.Result_Space(k) / UnitXfactor - X
                                        With TPF_BackUp
                                            Select Case Indice
                                                Case 33
                                                    YValue = .Result_PressProf_Ref(k, j)
                                                Case 34
                                                    YValue = .Result_PressProf_NonRef(k, j)
                                                Case 35
                                                    YValue = .Result_PressProf(k, j)
                                                Case 36
                                                    YValue = .Result_SatProfRef(k, j)
                                                Case 37
                                                    ' Example with reference saturation 0.3 and
                                                    ' SatImmobile_SI 0.2: case 37 gives 1 - 0.3 - 0.2 =
                                                    ' 0.5, and case 111 gives 0.3 + 0.2 = 0.5.
                                                    YValue = 1.0# - .Result_SatProfRef(k, j) - SIr
                                                Case 111
                                                    YValue = .Result_SatProfRef(k, j) + SIr
                                                Case 184 To 189
                                                    ' The first Result_CProf index is the graph's offset
                                                    ' from 184, e.g. graph 186 reads slot 2.
                                                    YValue = .Result_CProf(i - 184, k, j)
                                            End Select
                                        End With
                                        .CurveBackUp_Value_Y(k, j) = YValue / UnitYfactor - Y
                                        .CurveBackUp_Value_Code(k, j) = 1
                                    Next k
                                Next j

                                ' Set Normalization Unit And Factor
                                ' Define double dimension array because number of points varies depending on the curve number
                                ' Update tj_adim (Depending on graph)

                                ReDim .CurveBackUp_Value(3, nb_courbes)

                                ' Row 2 of CurveBackUp_Value holds each curve's time divided by
                                ' tj_adim; e.g. tj_adim 60 and time 1200 give 20. When tj_adim is
                                ' not above 1e-30 the row stays zero.
                                If tj_adim > 1.0E-30 Then
                                    ' i is reused here as the curve counter, so it no longer holds
                                    ' the graph index after this loop.
                                    For i = 1 To nb_courbes
                                        .CurveBackUp_Value(2, i) = TPF_BackUp.Result_Time(i) / tj_adim
                                    Next i
                                End If

                        End Select

                    End With
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Builds the same curves as TPF_BackUp_Calcul_GraphData_XY, but for pore-volume X axes.
    ''' Time-series X values are derived from each acquired time through GEN_Calcul_XAdim and
    ''' Calcul_Analytical; profile graphs are built the same way as in the other routine.
    ''' </summary>
    Public Sub TPF_BackUp_Calcul_GraphData_XY_adim_time()
        'GEN_GraphData_KRPC
        Dim i As Integer, n As Integer, k As Integer
        Dim Y As Double, X As Double, UnitXfactor As Double, UnitYfactor As Double
        Dim YValue As Double
        Dim ErrMsg As String
        Dim j As Integer, nb_points As Integer, nb_courbes As Integer
        Dim tj_adim As Double
        Dim UnitZFactor As Double

        Dim Tx As Double, Ty As Double
        Dim SIr As Double


        On Error Resume Next

        SIr = TPF_flow.SatImmobile_SI

        If Indice = 0 Then
            Exit Sub
        End If

        i = Indice

        ' Reset GEN_GraphData_prov object
        GEN_GraphData_prov.CurveBackUp_NbCurves = 0
        GEN_GraphData_prov.CurveBackUp_NbPoints = 0

        n = TPF_BackUp.Nb_Mailles

        ' X and Y units
        ErrMsg = "error in unit factor - TPF_Calcul_GraphData_XY(Save_Indice)"

        With VAR_InfoGraph_XY(i)
            If .UnitXFactor > 1.0E-30 Then
                UnitXfactor = .UnitXFactor
            Else
                MsgBox(ErrMsg)
                UnitXfactor = 1
            End If
            If .UnitYFactor > 1.0E-30 Then
                UnitYfactor = .UnitYFactor
            Else
                MsgBox(ErrMsg)
                UnitYfactor = 1
            End If

            ' const 04-08-16
            X = -.UnitXshift : Tx = X * UnitXfactor
            Y = -.UnitYshift : Ty = Y * UnitYfactor
        End With

        ' define new curves in order to active the edit curves mode

        With GEN_GraphData_prov
            Select Case i
                Case 9 To 27, 60, 65 To 66, 99 To 101, 104 To 108, 112 To 113, 114 To 154, 162 To 177, 190 To 201
                    ' one curve / one set of points
                    '-----------------------------
                    nb_points = TPF_BackUp.Result_NbPoints_Acquis

                    If nb_points = 0 Then
                        Exit Sub
                    End If

                    Dim iSave As Integer
                    Dim tempPoreVolumes As Double
                    Dim tempTime As Double

                    .CurveBackUp_NbPoints = nb_points
                    ReDim .CurveBackUp_Value_X(nb_points, 1)
                    ReDim .CurveBackUp_Value_Y(nb_points, 1)
                    ReDim .CurveBackUp_Value_Code(nb_points, 1)

                    For j = 1 To nb_points
                        ' const 04-08-16
                        tempTime = TPF_BackUp.Result_Time(j)
                        ' GEN_Calcul_XAdim and Calcul_Analytical run with Indice set to 15. If
                        ' Calcul_Analytical reports failure, the routine exits after the restore,
                        ' with the counts already set.
                        iSave = Indice
                        Indice = 15
                        ' The acquired time is first turned into a pore-volume value.
                        ' Calcul_Analytical then gives back a time in timeFromPoreVolumes and sets
                        ' success.
                        tempPoreVolumes = GEN_Calcul_XAdim(tempTime)
                        Dim timeFromPoreVolumes As Double
                        Dim success As Boolean
                        Calcul_Analytical(tempPoreVolumes, timeFromPoreVolumes, success)
                        ' Indice must be restored before Y is read, because Result_vs_Time is
                        ' indexed by the caller's graph and not by 15.
                        Indice = iSave
                        If Not success Then Exit Sub
                        ' X is that time divided by Sample.PoreVolume_SI. UnitXfactor and the X
                        ' shift are not applied here, while Y uses the same transform as the
                        ' time-series branch.
                        .CurveBackUp_Value_X(j, 1) = timeFromPoreVolumes / Sample.PoreVolume_SI
                        .CurveBackUp_Value_Y(j, 1) = TPF_BackUp.Result_vs_Time(Indice, j) / UnitYfactor + Y + Ty
                        .CurveBackUp_Value_Code(j, 1) = 1
                    Next j

                Case Else

                    ' Graphes de profils et Sat-I Satprof_Ref
                    Select Case i
                        Case 33 To 37, 111, 184 To 189
                            With VAR_InfoGraph_XY(i)
                                If .UnitZ = "" Then .UnitZ = "min"
                                .UnitZFactor = Factor_Unit(.UnitZ_Type, .UnitZ)
                            End With
                            tj_adim = VAR_InfoGraph_XY(i).UnitZFactor
                    End Select

                    With GEN_GraphData_prov
                        Select Case i
                            Case 33 To 37, 111, 184 To 189

                                ' Set nb curves and nb points per curves
                                '----------------------------------------
                                ' Set nb points = number of plots [k]
                                ' set nb curves = nb time steps
                                nb_courbes = TPF_BackUp.Result_NbPoints_Acquis
                                If nb_courbes = 0 Then Exit Sub
                                If i >= 184 AndAlso TPF_BackUp.Result_CProf Is Nothing Then Exit Sub
                                .CurveBackUp_NbPoints = n + 2
                                .CurveBackUp_NbCurves = nb_courbes

                                ' Initialyse array of coordinates of points
                                '------------------------------------------
                                ReDim .CurveBackUp_Value_X(n + 2, nb_courbes)
                                ReDim .CurveBackUp_Value_Y(n + 2, nb_courbes)
                                ReDim .CurveBackUp_Value_Code(n + 2, nb_courbes)


                                ' Fill in the array of coordinates of points
                                ' NB POINTS PER CURVE
                                ' const 04-08-16
                                For j = 1 To nb_courbes
                                    For k = 1 To n + 2
                                        .CurveBackUp_Value_X(k, j) = TPF_BackUp.Result_Space(k) / UnitXfactor - X
                                        With TPF_BackUp
                                            Select Case Indice
                                                Case 33
                                                    YValue = .Result_PressProf_Ref(k, j)
                                                Case 34
                                                    YValue = .Result_PressProf_NonRef(k, j)
                                                Case 35
                                                    YValue = .Result_PressProf(k, j)
                                                Case 36
                                                    YValue = .Result_SatProfRef(k, j)
                                                Case 37
                                                    YValue = 1.0# - .Result_SatProfRef(k, j) - SIr
                                                Case 111
                                                    YValue = .Result_SatProfRef(k, j) + SIr
                                                Case 184 To 189
                                                    YValue = .Result_CProf(i - 184, k, j)
                                            End Select
                                        End With
                                        .CurveBackUp_Value_Y(k, j) = YValue / UnitYfactor - Y
                                        .CurveBackUp_Value_Code(k, j) = 1
                                    Next k
                                Next j

                                ' Set Normalization Unit And Factor
                                ' Define double dimension array because number of points varies depending on the curve number
                                ' Update tj_adim (Depending on graph)

                                ReDim .CurveBackUp_Value(3, nb_courbes)

                                If tj_adim > 1.0E-30 Then
                                    For i = 1 To nb_courbes
                                        .CurveBackUp_Value(2, i) = TPF_BackUp.Result_Time(i) / tj_adim
                                    Next i
                                End If

                        End Select

                    End With
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Restores the live state from the backup, giving each target the result of Clone instead of
    ''' the backup object itself. Backup slots 0 and 1 go to VAR slots 2 and 3, backup slot 2 goes
    ''' to VAR_InfoProperties(1), and LogBeta goes to VAR_LogBetaFit(1). This mapping mirrors
    ''' TPF_SimToBackUp exactly.
    ''' </summary>
    Public Sub TPF_BackUpToSim()

        'Copy backup datas in simulation datas (begin)
        TPF_Simul = TPF_BackUp.Clone

        TPF_Numerical = TPF_Numerical_BackUp.Clone

        With TPF_KrPc_BackUp
            For iBck = 0 To 1
                VAR_InfoProperties(iBck + 2) = .InfoPproperties(iBck).Clone
                VAR_PowerFit(iBck + 2) = .Corey(iBck).Clone
                VAR_ModPowerFit(iBck + 2) = .ModCorey(iBck).Clone
                VAR_LETFit(iBck + 2) = .FctLet(iBck).Clone
            Next iBck
            VAR_InfoProperties(1) = .InfoPproperties(2).Clone
            VAR_LogBetaFit(1) = .LogBeta.Clone
        End With

        'Copy backup datas in simulation datas (end)

    End Sub

    ''' <summary>
    ''' Reverse of TPF_BackUpToSim with the same slot mapping, followed by building and storing
    ''' backup curves for graphs 1 and 51 (Pc) and 4 and 54 (Kr).
    ''' </summary>
    Public Sub TPF_SimToBackUp()
        'Copy simulation datas in backup datas (begin)
        Dim iSave As Integer
        ' Indice is changed below before each curve is built, so the caller's value is saved here
        ' and restored at the end.
        iSave = Indice

        TPF_BackUp = TPF_Simul.Clone

        TPF_Numerical_BackUp = TPF_Numerical.Clone

        With TPF_KrPc_BackUp
            For iBck = 0 To 1
                .InfoPproperties(iBck) = VAR_InfoProperties(iBck + 2).Clone
                .Corey(iBck) = VAR_PowerFit(iBck + 2).Clone
                .ModCorey(iBck) = VAR_ModPowerFit(iBck + 2).Clone
                .FctLet(iBck) = VAR_LETFit(iBck + 2).Clone
            Next iBck
            .InfoPproperties(2) = VAR_InfoProperties(1).Clone
            .LogBeta = VAR_LogBetaFit(1).Clone
        End With

        'Copy simulation datas in backup datas (end)

        Indice = 1
        ' Compiled the graphdata for backup data
        Call TPF_Calcul_GraphData_Pc()
        ' Save graphdata for backup data in  backup data
        Call GEN_BackUp_Curve_SimToBackUp(1)

        ' Each block sets Indice, builds the graph data with the matching Pc or Kr routine, then
        ' stores it under that same index. The value passed to GEN_BackUp_Curve_SimToBackUp must
        ' match Indice.
        Indice = 51
        ' Compiled the graphdata for backup data
        Call TPF_Calcul_GraphData_Pc()
        ' Save graphdata for backup data in  backup data
        Call GEN_BackUp_Curve_SimToBackUp(51)

        Indice = 4
        ' Compiled the graphdata for backup data
        Call TPF_Calcul_GraphData_Kr()
        ' Save graphdata for backup data in  backup data
        Call GEN_BackUp_Curve_SimToBackUp(4)

        Indice = 54
        ' Compiled the graphdata for backup data
        Call TPF_Calcul_GraphData_Kr()
        ' Save graphdata for backup data in  backup data
        Call GEN_BackUp_Curve_SimToBackUp(54)

        Indice = iSave

    End Sub

End Module
