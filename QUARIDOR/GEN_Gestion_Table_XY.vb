' Copies the point arrays that the DISP_Calcul_Graph_XY_* builders leave in VAR_GraphData(Indice)
' into the table records VAR_TableData(Indice, INFO_*), one routine per slot: edit points,
' analytical, simulation, optimized and backup curve. Each table stores X and Y in paired columns,
' plus a code per row or per curve. Every routine reads the global Indice, which must hold the
' graph index when it is called, and DISP_Lance_Graph_XY calls them in sequence after building the
' graph.
Partial Module GEN_Gestion_Table
    '***********************************
    '   GESTION TABLES POUR GRAPH XY 
    '***********************************
    Public Sub GEN_Calcul_TableData_XY_EditPoints()

        '-----------------------------------------------------------------
        '   XY Edition Points
        '-----------------------------------------------------------------
        Dim j As Integer
        ' Column indices for X and Y; the three indices below read them swapped, so the first
        ' table column shows row 2 of the edit-point array.
        Dim iX As Integer = 1
        Dim iY As Integer = 2

        With VAR_TableData(Indice, INFO_SI)

            ' Param Index
            Select Case Indice
                Case GRAPH_Profiles_from_G_K, GRAPH_T_em_Analytical, GRAPH_CA_sort_Analytical
                    iX = 2
                    iY = 1
                Case Else

            End Select

            With VAR_GraphData(Indice)

                '
                ' Edit points assignation
                '
                For j = 1 To .EditPoints_NbPoints
                    .Value(j, 1) = .EditPoints_Value(iX, j)
                    .Value(j, 2) = .EditPoints_Value(iY, j)
                    .Code(j, 1) = 1
                Next j

                '
                '   EditPoints non affichés dans le tableau 
                '   si le Flag Code = Celui qui masque
                '
                Dim Masked_Code As Double

                ' A second pass clears the code of each point whose stored code equals the masked
                ' code of the data set, while keeping its values.
                For j = 1 To (.EditPoints_NbPoints)
                    Masked_Code = .EditPoints_Value(3, j)

                    If Masked_Code = VAR_DataPoints(Indice).Masked_Code Then
                        .Code(j, 1) = 0
                    End If
                Next j

            End With

        End With

    End Sub

    Public Sub GEN_Calcul_TableData_XY_Analytical()

        With VAR_TableData(Indice, INFO_Analytical)

            ' Analytical Curve Datas
            With VAR_GraphData(Indice)

                ' Nothing is written when no analytical points were kept, so earlier content stays
                ' as it was.
                If .Analytical_NbPoints > 0 Then
                    .NbPoints = .Analytical_NbPoints

                    For j = 1 To .NbPoints
                        .Value(j, 1) = .Analytical_Value(1, j)
                        .Value(j, 2) = .Analytical_Value(2, j)
                        .Code(j, 1) = 1

                    Next j
                End If

            End With
        End With

    End Sub

    Public Sub GEN_Calcul_TableData_XY_Simulation()
        '
        'temporary patch for profiles if Zo = L => Cao 
        '
        With VAR_TableData(Indice, INFO_Simulation)
            With VAR_GraphData(Indice)

                ' Simulation Curve Datas
                .NbPoints = .Simulation_NbPoints
                ' Single-curve layout first: columns 1 and 2 hold the X and Y of curve 1, and the
                ' arrays are rebuilt even when there are no points.
                ReDim .Value(.NbPoints, 2)
                ReDim .Code(.NbPoints, 2)

                If .NbPoints > 0 Then

                    For j = 1 To .NbPoints
                        .Value(j, 1) = .Simulation_Value_X(j, 1)
                        .Value(j, 2) = .Simulation_Value_Y(j, 1)
                        .Code(j, 1) = .Simulation_Value_Code(j, 1)
                    Next j

                End If

                Select Case Indice

                    ' For these indices the arrays are rebuilt with two columns per curve, curve k
                    ' in columns 2k - 1 and 2k, so curve 3 uses columns 5 and 6. Codes are stored
                    ' per curve, in column k.
                    Case GRAPH_Cte_Saturation_XY, GRAPH_T_sor_Analytical, _
                         GRAPH_CA_sort_Analytical, GRAPH_CA_sort_vs_Zo_XY, GRAPH_CA_sort_Derivative

                        .NbCurves = .Simulation_NbCurves

                        If .NbPoints > 0 Then

                            .NbPoints = .Simulation_NbPoints
                            ReDim .Value(.NbPoints, 2 * .NbCurves)
                            ReDim .Code(.NbPoints, 2 * .NbCurves)

                            For k = 1 To (.NbCurves)

                                iX = 2 * (k - 1) + 1
                                iY = 2 * k

                                For j = 1 To .NbPoints
                                    .Value(j, iX) = .Simulation_Value_X(j, k)
                                    .Value(j, iY) = .Simulation_Value_Y(j, k)
                                    .Code(j, k) = .Simulation_Value_Code(j, k)
                                Next j

                            Next

                        End If


                End Select

            End With

        End With

    End Sub

    Public Sub GEN_Calcul_TableData_XY_Optimized()

        With VAR_TableData(Indice, INFO_Optimized)
            With VAR_GraphData(Indice)

                Select Case Indice
                    '
                    ' first .Values f(t, Cs exp,Cs fit,Cs)
                    '

                    Case GRAPH_CA_sort_Analytical

                        ' Several curves get three columns each (X, Y and a third value), with
                        ' curve k starting at column 3k - 2. Every block receives the same
                        ' Optimized_Value rows, so curve 2 fills columns 4 to 6 with the same data
                        ' as curve 1.
                        If (.Simulation_NbCurves > 1) Then
                            ReDim .Value(.Optimized_NbPoints, 3 * .Simulation_NbCurves)
                            ReDim .Code(.Optimized_NbPoints, 3 * .Simulation_NbCurves)

                            For k = 1 To .Simulation_NbCurves
                                iX = 3 * (k - 1) + 1
                                iY = 3 * k - 1

                                For j = 1 To .Optimized_NbPoints

                                    .Value(j, iX) = .Optimized_Value(1, j)
                                    .Value(j, iY) = .Optimized_Value(2, j)
                                    .Value(j, iY + 1) = .Optimized_Value(3, j)
                                    .Code(j, k) = 1

                                Next j
                            Next
                        Else
                            If (.Optimized_NbPoints > 0) Then
                                .NbPoints = .Optimized_NbPoints
                                ReDim .Value(.NbPoints, 3)
                                ReDim .Code(.NbPoints, 1)

                                iX = 1
                                iY = 2

                                For j = 1 To .NbPoints

                                    .Value(j, iX) = .Optimized_Value(1, j)
                                    .Value(j, iY) = .Optimized_Value(2, j)
                                    .Value(j, iY + 1) = .Optimized_Value(3, j)
                                    .Code(j, 1) = 1

                                Next j
                            End If
                        End If

                End Select
            End With
        End With

    End Sub

    Public Sub GEN_Calcul_TableData_XY_CurveBackUp()

        With VAR_TableData(Indice, INFO_CurveBackup)
            With VAR_GraphData(Indice)

                .NbCurves = .CurveBackUp_NbCurves
                '
                ' Vbcorrection assignation RETOUR
                '
                If .NbCurves > 1 Then
                    ReDim .Value(.CurveBackUp_NbPoints, 2 * .NbCurves)
                    ReDim .Code(.CurveBackUp_NbPoints, 2 * .NbCurves)

                    For k = 1 To .NbCurves
                        iX = 2 * (k - 1) + 1
                        iY = 2 * k

                        For j = 1 To .CurveBackUp_NbPoints
                            .Value(j, iX) = .CurveBackUp_Value_X(j, k)
                            .Value(j, iY) = .CurveBackUp_Value_Y(j, k)
                            .Code(j, k) = .CurveBackUp_Value_Code(j, k)
                        Next j
                    Next k
                Else
                    .NbPoints = .CurveBackUp_NbPoints
                    ReDim .Value(.NbPoints, 2)
                    ReDim .Code(.NbPoints, 2)

                    For j = 1 To .NbPoints
                        .Value(j, 1) = .CurveBackUp_Value_X(j, 1)
                        .Value(j, 2) = .CurveBackUp_Value_Y(j, 1)
                        .Code(j, 1) = .CurveBackUp_Value_Code(j, 1)
                    Next j

                End If

            End With
        End With

    End Sub

End Module
