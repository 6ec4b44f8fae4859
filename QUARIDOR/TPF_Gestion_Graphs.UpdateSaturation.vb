' Derives the curve at the slot given by the shared Indice from other slots of the shared
' VAR_DataPoints, VAR_EditPoints, VAR_InfoProperties and VAR_GraphData arrays, shifting or
' mirroring values by the immobile saturation TPF_flow.SatImmobile_SI. Slots 109 to 113 are
' rebuilt by cloning a source slot (1, 2, 36 or 60) and renaming the copy with
' TPF_Defaut.TwoPhaseFlow.Fonction_Name; for 111 to 113 the copied values are then transformed.
' Slots 37 and 40 are recomputed from slots 36 and 39. Source slots are read directly, so they
' must be filled before this runs, and any other Indice leaves every array unchanged.
Partial Module TPF_Gestion_Graphs

    Sub TPF_UpdateSaturation()
        Dim i, j As Integer
        Dim NbPoints As Integer

        Select Case Indice

            ' Slot 109 only copies, taking points from slot 1 and properties from slot 36, so its
            ' values equal the sources and only the name differs.
            Case 109 'Saturation Force

                VAR_DataPoints(Indice) = CType(VAR_DataPoints(1).Clone, Datapoints)
                VAR_EditPoints(Indice) = CType(VAR_EditPoints(1).Clone, EditPoints)
                VAR_InfoProperties(Indice) = CType(VAR_InfoProperties(36).Clone, InfoProperties) 'propriétés de base
                VAR_InfoProperties(Indice).Name = TPF_Defaut.TwoPhaseFlow.Fonction_Name(Indice) 'on change le nom de la fonction

            ' Slot 110 is a renamed copy of slot 2 with unchanged values; GraphData is not touched
            ' for 109, 110 or 111.
            Case 110 'Rendement

                VAR_DataPoints(Indice) = CType(VAR_DataPoints(2).Clone, Datapoints)
                VAR_EditPoints(Indice) = CType(VAR_EditPoints(2).Clone, EditPoints)
                VAR_InfoProperties(Indice) = CType(VAR_InfoProperties(2).Clone, InfoProperties)
                VAR_InfoProperties(Indice).Name = TPF_Defaut.TwoPhaseFlow.Fonction_Name(Indice) 'on change le nom de la fonction


            Case 111 'Pc

                VAR_DataPoints(Indice) = CType(VAR_DataPoints(36).Clone, Datapoints)
                VAR_EditPoints(Indice) = CType(VAR_EditPoints(36).Clone, EditPoints)
                VAR_InfoProperties(Indice) = CType(VAR_InfoProperties(36).Clone, InfoProperties)
                VAR_InfoProperties(Indice).Name = TPF_Defaut.TwoPhaseFlow.Fonction_Name(Indice) 'on change le nom de la fonction

                ' Adds the immobile saturation to every Y value of every profile, so with
                ' SatImmobile_SI = 0.2 a value of 0.5 becomes 0.7; only the DataPoints clone is
                ' shifted, and the EditPoints clone keeps slot 36's values.
                With VAR_DataPoints(Indice)
                    For i = 1 To .NbProfils
                        For j = 1 To .NbPoints
                            .Values_Profils_Y(j, i) = .Values_Profils_Y(j, i) + TPF_flow.SatImmobile_SI
                        Next
                    Next
                End With

            ' Slot 37 is not cloned: its own NbProfils and NbPoints bound the loops, so slot 36
            ' must hold at least that many profiles and points for the reads from it to succeed.
            Case 37 '1-Sw
                With VAR_DataPoints(Indice)
                    For i = 1 To .NbProfils
                        For j = 1 To .NbPoints
                            ' Mirrors slot 36, so a value of 0.5 with SatImmobile_SI = 0.2 gives 1
                            ' - 0.5 - 0.2 = 0.3.
                            .Values_Profils_Y(j, i) = 1 - VAR_DataPoints(36).Values_Profils_Y(j, i) - TPF_flow.SatImmobile_SI
                        Next
                    Next
                End With

            Case 40 'kri
                ' Called before any read of slot 39 or slot 40 below, so the mirrored values come
                ' from what these slots hold after it returns.
                TPF_Load_Saturations()

                With VAR_DataPoints(Indice)
                    ' When the point counts differ, slot 40's data values are left as they were
                    ' instead of being partly overwritten.
                    If VAR_DataPoints(39).NbPoints = .NbPoints Then
                        For j = 1 To .NbPoints
                            ' Only the second row changes while the first row keeps slot 40's own
                            ' values; for example 0.5 in slot 39 with SatImmobile_SI = 0.2 gives
                            ' 0.3.
                            .Values_SI(2, j) = 1 - VAR_DataPoints(39).Values_SI(2, j) - TPF_flow.SatImmobile_SI
                        Next
                    End If
                End With

                With VAR_EditPoints(Indice)
                    ' This guard compares the data-point count of slot 39 with the edit-point
                    ' count of slot 40, while the loop reads slot 39's edit points.
                    If VAR_DataPoints(39).NbPoints = .NbPoints Then
                        For j = 1 To .NbPoints
                            .Values_SI(2, j) = 1 - VAR_EditPoints(39).Values_SI(2, j) - TPF_flow.SatImmobile_SI
                        Next
                    End If
                End With

                ' Unlike the point sets, slot 40's graph data is replaced outright by a clone of
                ' slot 39 and then mirrored in place, so the data, analytical and edit series all
                ' follow the rule 1 - value - SatImmobile_SI.
                VAR_GraphData(Indice) = CType(VAR_GraphData(39).Clone, GraphData)
                With VAR_GraphData(Indice)
                    NbPoints = .DataPoints_NbPoints
                    If NbPoints > 0 Then
                        For j = 1 To NbPoints
                            .DataPoints_Value(2, j) = 1 - .DataPoints_Value(2, j) - TPF_flow.SatImmobile_SI
                        Next
                    End If

                    NbPoints = .Analytical_NbPoints
                    If NbPoints > 0 Then
                        For j = 1 To NbPoints
                            .Analytical_Value(2, j) = 1 - .Analytical_Value(2, j) - TPF_flow.SatImmobile_SI
                        Next
                    End If

                    NbPoints = .EditPoints_NbPoints
                    If NbPoints > 0 Then
                        For j = 1 To NbPoints
                            .EditPoints_Value(2, j) = 1 - .EditPoints_Value(2, j) - TPF_flow.SatImmobile_SI
                        Next
                    End If
                End With

            Case 112   'kro

                ' Slot 60 is the source for both 112 and 113: here its second row is shifted up by
                ' SatImmobile_SI, while 113 mirrors it.
                VAR_DataPoints(Indice) = CType(VAR_DataPoints(60).Clone, Datapoints) 'on prend le KRW pour récupérer le Swc
                VAR_EditPoints(Indice) = CType(VAR_EditPoints(60).Clone, EditPoints)
                VAR_InfoProperties(Indice) = CType(VAR_InfoProperties(60).Clone, InfoProperties) 'propriétés de base
                VAR_InfoProperties(Indice).Name = TPF_Defaut.TwoPhaseFlow.Fonction_Name(Indice) 'on change le nom de la fonction

                With VAR_DataPoints(Indice)
                    For j = 1 To .NbPoints
                        ' With SatImmobile_SI = 0.2, a value of 0.3 becomes 0.5; the first row is
                        ' copied unchanged from slot 60.
                        .Values_SI(2, j) = .Values_SI(2, j) + TPF_flow.SatImmobile_SI
                    Next
                End With
                With VAR_EditPoints(Indice)
                    For j = 1 To .NbPoints
                        .Values_SI(2, j) = .Values_SI(2, j) + TPF_flow.SatImmobile_SI
                    Next
                End With
                ' The graph data is also cloned from slot 60, and each of its three series gets
                ' the same shift as the point sets.
                VAR_GraphData(Indice) = CType(VAR_GraphData(60).Clone, GraphData)
                With VAR_GraphData(Indice)

                    NbPoints = .DataPoints_NbPoints
                    If NbPoints > 0 Then
                        For j = 1 To NbPoints
                            .DataPoints_Value(2, j) = .DataPoints_Value(2, j) + TPF_flow.SatImmobile_SI
                        Next
                    End If

                    NbPoints = .Analytical_NbPoints
                    If NbPoints > 0 Then
                        For j = 1 To NbPoints
                            .Analytical_Value(2, j) = .Analytical_Value(2, j) + TPF_flow.SatImmobile_SI
                        Next
                    End If

                    NbPoints = .EditPoints_NbPoints
                    If NbPoints > 0 Then
                        For j = 1 To NbPoints
                            .EditPoints_Value(2, j) = .EditPoints_Value(2, j) + TPF_flow.SatImmobile_SI
                        Next
                    End If
                End With

            Case 113    '1-kro

                VAR_DataPoints(Indice) = CType(VAR_DataPoints(60).Clone, Datapoints) 'on prend le KRW pour récupérer le 1-Swm
                VAR_EditPoints(Indice) = CType(VAR_EditPoints(60).Clone, EditPoints)
                VAR_InfoProperties(Indice) = CType(VAR_InfoProperties(60).Clone, InfoProperties) 'propriétés de base
                VAR_InfoProperties(Indice).Name = TPF_Defaut.TwoPhaseFlow.Fonction_Name(Indice) 'on change le nom de la fonction

                With VAR_DataPoints(Indice)
                    For j = 1 To .NbPoints
                        ' With SatImmobile_SI = 0.2, a value of 0.3 becomes 1 - 0.3 - 0.2 = 0.5,
                        ' and applying the mirror twice gives back the original value.
                        .Values_SI(2, j) = 1 - .Values_SI(2, j) - TPF_flow.SatImmobile_SI
                    Next
                End With
                With VAR_EditPoints(Indice)
                    For j = 1 To .NbPoints
                        .Values_SI(2, j) = 1 - .Values_SI(2, j) - TPF_flow.SatImmobile_SI
                    Next
                End With

                ' The graph data follows the same pattern as slot 112, with the mirror in place of
                ' the shift on each of the three series.
                VAR_GraphData(Indice) = CType(VAR_GraphData(60).Clone, GraphData)
                With VAR_GraphData(Indice)
                    NbPoints = .DataPoints_NbPoints
                    If NbPoints > 0 Then
                        For j = 1 To NbPoints
                            .DataPoints_Value(2, j) = 1 - .DataPoints_Value(2, j) - TPF_flow.SatImmobile_SI
                        Next
                    End If

                    NbPoints = .Analytical_NbPoints
                    If NbPoints > 0 Then
                        For j = 1 To NbPoints
                            .Analytical_Value(2, j) = 1 - .Analytical_Value(2, j) - TPF_flow.SatImmobile_SI
                        Next
                    End If

                    NbPoints = .EditPoints_NbPoints
                    If NbPoints > 0 Then
                        For j = 1 To NbPoints
                            .EditPoints_Value(2, j) = 1 - .EditPoints_Value(2, j) - TPF_flow.SatImmobile_SI
                        Next
                    End If
                End With
        End Select

    End Sub

End Module
