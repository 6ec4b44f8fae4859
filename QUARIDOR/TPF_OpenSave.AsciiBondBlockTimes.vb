' Writes the block-time results of a two-phase flow simulation into tab-separated text tables,
' each with a header and one row per block time. One routine fills an Ascii_Param with Bond,
' capillary and Rapoport numbers, inlet capillary pressure, surface tension and contact angle.
' Another fills a string array with incremental and cumulative times, the experiment's imposed
' pressures, rates or speed, and eight columns of endpoint pairs for straight lines on graphs.
' That second routine calls TPFSaveAscii_BT_MinMax_for_Line to get the pressure and volume ranges
' from edited, simulated and backed-up curves. Option Compare Text makes the Select Case tests on
' experiment type, sub-type and displacement type ignore letter case.
Option Compare Text

Partial Module TPF_OpenSave

    ''' <summary>
    ''' Builds BlocTime_Nb+3 lines: a tag line, a blank line, a header, then one row per block time
    ''' starting at index 3. An optional column whose flag is off still gets a tab, so the columns
    ''' after it stay under their headers.
    ''' </summary>
    Private Sub TPFSaveAscii_BondCapillaryNumbersPcInlet(ByRef LocalAscii As Ascii_Param)
        'cette fonction ajoute dans LocalAscii les nombres de Bond, capillaire et de Rapoport
        'ainsi que la pression capillaire à l'entrée, la tension de surface et l'angle de contact

        On Error Resume Next
        Dim Factor As Double, Value_SI As Double
        Dim Value_Unit As Double

        With TPF_Defaut.TPF_flow

            ' Sets the count to at least one block time, so the header and data row 3, which
            ' carries surface tension and contact angle, exist even when no block time was
            ' recorded.
            If .BlocTime_Nb = 0 Then .BlocTime_Nb = 1

            ReDim LocalAscii.ligne(.BlocTime_Nb + 2)
            LocalAscii.AsciiNbCols = 6
            LocalAscii.AsciiNbRows = .BlocTime_Nb + 3
            LocalAscii.AsciiSeparator = vbTab

            'ligne 1
            LocalAscii.ligne(0) = "BOND, CAPILLARY, AND RAPOPORT NUMBERS" 'Balise
            LocalAscii.ligne(1) = "" 'un ligne vide

            'ligne 2
            LocalAscii.ligne(2) = "BT #" & vbTab & "Bond Number" & vbTab & "Capillary number" _
                                     & vbTab & "Pc inlet (" & .CapillaryPressure_U & ")" _
                                     & vbTab & "Surface Tension (" & .IFT_U & ")" _
                                     & vbTab & "Contact Angle (" & .Theta_U & ")" _
                                     & vbTab & "Rapoport Number"
            ' Each data row starts with its BT label and a tab, and the columns below are appended
            ' in the same order as the header.
            For I = 1 To .BlocTime_Nb
                LocalAscii.ligne(I + 2) = "BT" & CStr(I) & Chr(9)
            Next I

            'colonne 1 : le numéro BT
            'colonne 2 : le Bond Number
            If .BondNumber_Bool Then
                For I = 1 To .BlocTime_Nb
                    LocalAscii.ligne(I + 2) = LocalAscii.ligne(I + 2) & Format(.BondNumber_SI(I), .BondNumber_F) & Chr(9)
                Next I
            Else
                For I = 1 To .BlocTime_Nb
                    LocalAscii.ligne(I + 2) = LocalAscii.ligne(I + 2) & Chr(9)
                Next I
            End If

            'colonne 3 : le Capillary Number
            If .CapillaryNumber_Bool Then
                For I = 1 To .BlocTime_Nb
                    LocalAscii.ligne(I + 2) = LocalAscii.ligne(I + 2) & Format(.CapillaryNumber_SI(I), .CapillaryNumber_F) & Chr(9)
                Next I
            Else
                For I = 1 To .BlocTime_Nb
                    LocalAscii.ligne(I + 2) = LocalAscii.ligne(I + 2) & Chr(9)
                Next I
            End If

            'colonne 4 : la capillary pression à l'entrée
            If .CapillaryPressure_Bool Then
                For I = 1 To .BlocTime_Nb
                    ' Converts from SI to the display unit by dividing by the unit factor; if
                    ' Factor_Unit returned 1000, an SI value of 5000 would be formatted as 5.
                    Factor = Factor_Unit("Pressure", .CapillaryPressure_U)
                    Value_SI = .CapillaryPressure_SI(I)
                    Value_Unit = Value_SI / Factor
                    LocalAscii.ligne(I + 2) = LocalAscii.ligne(I + 2) & Format(Value_Unit, .CapillaryPressure_F) & Chr(9)
                Next I
            Else
                For I = 1 To .BlocTime_Nb
                    LocalAscii.ligne(I + 2) = LocalAscii.ligne(I + 2) & Chr(9)
                Next I
            End If

            'colonne 5 : la surface tension
            'colonne 6 : l'angle de gouttelette
            Value_SI = .IFT_SI
            ' Surface tension and contact angle are single values rather than one per block time,
            ' so they are written only on the first data row.
            Factor = Factor_Unit("IFT", .IFT_U)
            Value_Unit = Value_SI / Factor
            Value_SI = .Theta_SI
            Factor = Factor_Unit("angle", .Theta_U)
            ' From here on, Factor holds the contact angle in display units, not a conversion
            ' factor.
            Factor = Value_SI / Factor
            LocalAscii.ligne(3) = LocalAscii.ligne(3) & Format(Value_Unit, .IFT_F) & Chr(9) & Format(Factor, .Theta_F) & Chr(9)
            ' The other rows get two empty cells, so the Rapoport column lines up with row 3.
            For I = 2 To .BlocTime_Nb
                LocalAscii.ligne(I + 2) = LocalAscii.ligne(I + 2) & Chr(9) & Chr(9)
            Next I

            'colonne 7 : le Rapoport Number
            If .RapoportNumber_Bool Then
                For I = 1 To .BlocTime_Nb
                    LocalAscii.ligne(I + 2) = LocalAscii.ligne(I + 2) & Format(.RapoportNumber_SI(I), .RapoportNumber_F) & Chr(9)
                Next I
            Else
                For I = 1 To .BlocTime_Nb
                    LocalAscii.ligne(I + 2) = LocalAscii.ligne(I + 2) & Chr(9)
                Next I
            End If

        End With

    End Sub

    ''' <summary>
    ''' Fills balise(0) with the header and balise(1..Nb) with one row per block time. The columns
    ''' are incremental time, cumulative time, the experiment's control values, cumulative time in
    ''' the graph's X unit, and then four pairs of line endpoints.
    ''' </summary>
    Private Sub TPFSaveAscii_BT(ByRef balise() As String)
        Dim cumulVol, Factor As Double
        Dim IncTime As Double
        '
        Dim Tmp_String As String, Unit_String As String
        Dim Line_Min(2), Line_Max(2) As Double
        Dim LineQ_X_Fact(3) As Double

        On Error Resume Next

        With TPF_Defaut.TPF_flow
            'initialisation
            ReDim balise(.BlocTime_Nb)
            balise(0) = Chr(9)
            ' At this point balise(0) holds only the experiment-specific labels, which are folded
            ' into the full header below. One-column cases end in a tab and two-column cases
            ' don't, so the header has the same layout as the data rows, where one-column cases
            ' leave an empty cell before the graph-unit time.
            Select Case .ExperimentType
                Case "customized", "KrSS"
                    Select Case .ExperimentSousType_In
                        Case "QnPr"
                            balise(0) = RefFluid.Name & " pressure (" & .BlocTime_UnitPressure & ")" & Chr(9) & NonRefFluid.Name & " rate (" & .BlocTime_UnitRate & ")"
                        Case "PnQr"
                            balise(0) = NonRefFluid.Name & " pressure (" & .BlocTime_UnitPressure & ")" & Chr(9) & RefFluid.Name & " rate (" & .BlocTime_UnitRate & ")"
                        Case "QnQr"
                            balise(0) = RefFluid.Name & " rate (" & .BlocTime_UnitRate & ")" & Chr(9) & NonRefFluid.Name & " rate (" & .BlocTime_UnitRate & ")"
                    End Select
                Case "KrUSS"
                    Select Case .ExperimentSousType_In
                        Case "QnQr"
                            Select Case .DisplacementType
                                Case "drainage"
                                    balise(0) = NonRefFluid.Name & " rate (" & .BlocTime_UnitRate & ")" & Chr(9)
                                Case "imbibition"
                                    balise(0) = RefFluid.Name & " rate (" & .BlocTime_UnitRate & ")" & Chr(9)
                            End Select
                        Case "PnQr", "QnPr"
                            Select Case .DisplacementType
                                Case "drainage"
                                    balise(0) = NonRefFluid.Name & " pressure (" & .BlocTime_UnitPressure & ")" & Chr(9)
                                Case "imbibition"
                                    balise(0) = RefFluid.Name & " pressure (" & .BlocTime_UnitPressure & ")" & Chr(9)
                            End Select
                    End Select
                Case "SDM_Pos"
                    balise(0) = NonRefFluid.Name & " rate (" & .BlocTime_UnitRate & ")" & Chr(9)
                Case "SDM_Neg"
                    balise(0) = RefFluid.Name & " rate (" & .BlocTime_UnitRate & ")" & Chr(9)
                Case "spontaneous", "gravity"
                    balise(0) = Chr(9)
                Case "centri"
                    balise(0) = " speed (" & .BlocTime_UnitSpeed & ")" & Chr(9)
                Case "PorousPlate"
                    balise(0) = RefFluid.Name & " pressure (" & .BlocTime_UnitPressure & ")" & Chr(9) & NonRefFluid.Name & " pressure (" & .BlocTime_UnitPressure & ")"
                Case Else
                    ' An unrecognised experiment type ends the call with balise(0) holding only a
                    ' tab and every other row empty after the ReDim.
                    Exit Sub
            End Select

            ' The graph-unit time column uses the X unit of the first graph among 60, 9 and 10
            ' that has one, and falls back to the block time unit.
            If VAR_InfoGraph_XY(60).UnitX <> "" Then
                Unit_String = VAR_InfoGraph_XY(60).UnitX
            ElseIf VAR_InfoGraph_XY(9).UnitX <> "" Then
                Unit_String = VAR_InfoGraph_XY(9).UnitX
            ElseIf VAR_InfoGraph_XY(10).UnitX <> "" Then
                Unit_String = VAR_InfoGraph_XY(10).UnitX
            Else
                Unit_String = .BlocTime_UnitTime
            End If
            Tmp_String = vbTab & "incremental t (" & .BlocTime_UnitTime & ")" _
                       & vbTab & "cumulative t (" & .BlocTime_UnitTime & ")" _
                       & vbTab & balise(0) _
                       & vbTab & "cumulative t (" & Unit_String & ")"

            'ajout des colonnes facultatives
            Tmp_String = Tmp_String & vbTab & "For BT line saturation" & vbTab & "For BT line saturation"
            Tmp_String = Tmp_String & vbTab & "For BT line pressure" & vbTab & "For BT line pressure"
            Tmp_String = Tmp_String & vbTab & "For BT line volume" & vbTab & "For BT line volume"
            balise(0) = Tmp_String & vbTab & "For BT line other" & vbTab & "For BT line other"

            For I = 1 To .BlocTime_Nb
                balise(I) = "BT" & CStr(I) & Chr(9)
            Next I

            Factor = Factor_Unit("time", .BlocTime_UnitTime)

            ' Storing the reciprocal lets the loops below multiply times by it instead of
            ' dividing.
            LineQ_X_Fact(1) = 1 / Factor

            ' For example, block times of 60, 120 and 30 s with a time factor of 60 give
            ' incremental values 1, 2 and 0.5.
            For I = 1 To .BlocTime_Nb
                ' Affichage du temps d'un BT
                IncTime = .BlocTime_1_SI(I) * LineQ_X_Fact(1)
                balise(I) = balise(I) & Format(IncTime, .BlocTime_ColT_F) & Chr(9)
            Next I

            ' Affichage du temps cumulé de la simulation
            I = 1
            ' The running sum turns the same example into cumulative values 1, 3 and 3.5. cumulVol
            ' holds a time here; further on it holds pressures, rates or speeds.
            cumulVol = .BlocTime_1_SI(I) * LineQ_X_Fact(1)
            balise(I) = balise(I) & Format(cumulVol, .BlocTime_ColT_F) & Chr(9)
            If .BlocTime_Nb > 1 Then
                For I = 2 To .BlocTime_Nb
                    IncTime = .BlocTime_1_SI(I) * LineQ_X_Fact(1)
                    cumulVol = cumulVol + IncTime
                    balise(I) = balise(I) & Format(cumulVol, .BlocTime_ColT_F) & Chr(9)
                Next I
            End If

            ' For QnQr both columns are rates, while for QnPr and PnQr the first column is a
            ' pressure and the second a rate. Any other sub-type leaves both factors at zero, so
            ' the values print as 0.
            Select Case .ExperimentType
                Case "customized", "KrSS"
                    Select Case .ExperimentSousType_In
                        Case "QnQr"
                            LineQ_X_Fact(2) = 1 / Factor_Unit("flowrate", .BlocTime_UnitRate)
                            LineQ_X_Fact(3) = 1 / Factor_Unit("flowrate", .BlocTime_UnitRate)
                        Case "QnPr", "PnQr"
                            LineQ_X_Fact(2) = 1 / Factor_Unit("pressure", .BlocTime_UnitPressure)
                            LineQ_X_Fact(3) = 1 / Factor_Unit("flowrate", .BlocTime_UnitRate)
                    End Select

                    ' The third column ends without a tab because the graph-unit time written
                    ' later starts with one.
                    For I = 1 To .BlocTime_Nb
                        cumulVol = .BlocTime_2_SI(I) * LineQ_X_Fact(2)
                        balise(I) = balise(I) & Format(cumulVol, .BlocTime_ColP_F) & Chr(9)
                        cumulVol = .BlocTime_3_SI(I) * LineQ_X_Fact(3)
                        balise(I) = balise(I) & Format(cumulVol, .BlocTime_ColR_F)
                    Next I
                ' There is a single control column here, and its factor is chosen only by
                ' sub-type: a pressure factor for PnQr or QnPr, a rate factor for QnQr.
                Case "KrUSS", "SDM_Pos", "SDM_Neg"
                    Select Case .ExperimentSousType_In
                        Case "QnQr" 'pas de double injectio.rate ici, il y a un TAB pour séparer RefFluid et NewRefFluid
                            LineQ_X_Fact(2) = 1 / Factor_Unit("flowrate", .BlocTime_UnitRate)
                        Case "PnQr", "QnPr" 'pas de double injectio.pressure ici, il y un TAB pour séparer RefFluid et NewRefFluid
                            LineQ_X_Fact(2) = 1 / Factor_Unit("pressure", .BlocTime_UnitPressure)
                    End Select
                    For I = 1 To .BlocTime_Nb
                        cumulVol = .BlocTime_2_SI(I) * LineQ_X_Fact(2)
                        balise(I) = balise(I) & Format(cumulVol, .BlocTime_ColP_F) & Chr(9)
                    Next I
                ' There is no control value, so a single empty cell keeps the graph-unit time
                ' under its header.
                Case "spontaneous", "gravity"
                    For I = 1 To .BlocTime_Nb
                        balise(I) = balise(I) & Chr(9)
                    Next I
                Case "PorousPlate"
                    For I = 1 To .BlocTime_Nb
                        ' Both columns are pressures converted with BlocTime_UnitPressure and
                        ' written with the pressure format.
                        cumulVol = .BlocTime_2_SI(I) / Factor_Unit("pressure", .BlocTime_UnitPressure)
                        balise(I) = balise(I) & Format(cumulVol, .BlocTime_ColP_F) & Chr(9)
                        cumulVol = .BlocTime_3_SI(I) / Factor_Unit("pressure", .BlocTime_UnitPressure)
                        balise(I) = balise(I) & Format(cumulVol, .BlocTime_ColP_F)
                    Next I
                Case "centri"
                    For I = 1 To .BlocTime_Nb
                        ' The rotation speed is read from BlocTime_6_SI and converted with
                        ' BlocTime_UnitSpeed.
                        cumulVol = .BlocTime_6_SI(I) / Factor_Unit("speed", .BlocTime_UnitSpeed)
                        balise(I) = balise(I) & Format(cumulVol, .BlocTime_ColS_F) & Chr(9)
                    Next I
            End Select

            ' Recomputes the cumulative time with the graph unit's factor; each value is prefixed
            ' by a tab so it follows the control columns.
            LineQ_X_Fact(1) = 1 / Factor_Unit("time", Unit_String)
            I = 1
            ' Affichage du temps cumulé dans l'unité du graphe
            cumulVol = .BlocTime_1_SI(I) * LineQ_X_Fact(1)
            balise(I) = balise(I) & Chr(9) & Format(cumulVol, .BlocTime_ColT_F)
            If .BlocTime_Nb > 1 Then
                For I = 2 To .BlocTime_Nb
                    IncTime = .BlocTime_1_SI(I) * LineQ_X_Fact(1)
                    cumulVol = cumulVol + IncTime
                    balise(I) = balise(I) & Chr(9) & Format(cumulVol, .BlocTime_ColT_F)
                Next I
            End If


            ' Calcul des lignes droites des colonnes ajoutées "For BT line ..."

            TPFSaveAscii_BT_MinMax_for_Line(Line_Min, Line_Max)

            ' Every row gets the same four endpoint pairs: saturation from 0 to 1/UnitYFactor of
            ' graph 60, pressure and volume from the ranges returned above, and other from 0 to 1.
            ' An empty format string writes each number in general form.
            For I = 1 To .BlocTime_Nb
                Tmp_String = ""

                'ajout des valeurs pour les colonnes "For BT line saturation"
                Tmp_String = Tmp_String & Chr(9) & Format(0, "")
                Tmp_String = Tmp_String _
                           & Chr(9) & Format(1 / VAR_InfoGraph_XY(60).UnitYFactor, "")

                'ajout des valeurs pour les colonnes "For BT line pressure"
                Tmp_String = Tmp_String _
                           & Chr(9) & Format(Line_Min(1), "") & Chr(9) & Format(Line_Max(1), "")

                'ajout des valeurs pour les colonnes "For BT line volume"
                Tmp_String = Tmp_String _
                           & Chr(9) & Format(Line_Min(2), "") & Chr(9) & Format(Line_Max(2), "")

                'ajout des valeurs pour les colonnes "For BT line other"
                Tmp_String = Tmp_String _
                          & vbTab & Format(0, "") & vbTab & Format(1, "")


                balise(I) = balise(I) & Tmp_String

            Next I
        End With

    End Sub

    ''' <summary>
    ''' Returns in index 1 the display-unit range of graph 9, and in index 2 the combined range of
    ''' graphs 10 and 11. Index 0 is scratch space for the curve being scanned, so both arrays need
    ''' an upper bound of at least 2.
    ''' </summary>
    Private Sub TPFSaveAscii_BT_MinMax_for_Line(ByRef Min() As Double, ByRef Max() As Double)
        'Cette fonction calcule la valeur min et la valeur max de 3 graph (Saturation, pression et volume)
        'Le graph saturation va de 0 à 1 (ou 0 à 1/unité Y)
        'Les autres graphes dépendent étroitement de leurs points mesurés

        Dim NbPts(2) As Integer
        Dim J As Integer, Nb As Integer, K As Integer

        ' Zero bounds mean that no range was found, which is tested after the loop.
        Min(1) = 0
        Max(1) = 0
        Min(2) = 0
        Max(2) = 0

        For K = 9 To 11 'boucle sur toutes les courbes

            Max(0) = 0
            NbPts(0) = VAR_EditPoints(K).NbPoints
            ' A curve with no edited points is skipped entirely, even if simulated or backup
            ' results exist.
            If NbPts(0) <= 0 Then
                ' Il n'y a pas de courbe éditée donc, pas d'intérêt d'afficher les lignes droites
            Else
                NbPts(1) = TPF_Simul.Result_NbPoints_Acquis
                NbPts(2) = TPF_BackUp.Result_NbPoints_Acquis

                ' recherche du max entre les différent graph
                Nb = NbPts(0)
                For J = 1 To 2
                    If NbPts(J) > Nb Then Nb = NbPts(J)
                Next J

                ' Commencer la boucle sur les valeurs du graphe
                Min(0) = VAR_EditPoints(K).Values_SI(2, 1)
                Max(0) = VAR_EditPoints(K).Values_SI(2, 1)

                For J = 1 To Nb
                    ' A series with only one point adds nothing inside the loop, although the
                    ' first edited point has already seeded the range.
                    If NbPts(0) > 1 And J <= NbPts(0) Then
                        With VAR_EditPoints(K)
                            If .Values_SI(2, J) < Min(0) Then
                                Min(0) = .Values_SI(2, J)
                            ElseIf .Values_SI(2, J) > Max(0) Then
                                Max(0) = .Values_SI(2, J)
                            End If
                        End With
                    End If
                    If NbPts(1) > 1 And J <= NbPts(1) Then
                        With TPF_Simul
                            ' Simulated and backup results are read from row Indice of
                            ' Result_vs_Time, and the same row is used for each K.
                            If .Result_vs_Time(Indice, J) < Min(0) Then
                                Min(0) = .Result_vs_Time(Indice, J)
                            ElseIf .Result_vs_Time(Indice, J) > Max(0) Then
                                Max(0) = .Result_vs_Time(Indice, J)
                            End If
                        End With
                    End If
                    If NbPts(2) > 1 And J <= NbPts(2) Then
                        With TPF_BackUp
                            If .Result_vs_Time(Indice, J) < Min(0) Then
                                Min(0) = .Result_vs_Time(Indice, J)
                            ElseIf .Result_vs_Time(Indice, J) > Max(0) Then
                                Max(0) = .Result_vs_Time(Indice, J)
                            End If
                        End With
                    End If
                Next J

                ' stocker les valeurs min et max de chaque courbe
                With VAR_InfoGraph_XY(K)
                    ' Graph 10 replaces index 2 and graph 11 can only widen it, so graph 10
                    ' spanning 2..8 and graph 11 spanning 0..5 give 0..8.
                    If K = 9 Then
                        Min(1) = Min(0)
                        Max(1) = Max(0)
                    ElseIf K = 10 Then
                        Min(2) = Min(0)
                        Max(2) = Max(0)
                    Else
                        If Min(2) > Min(0) Then Min(2) = Min(0)
                        If Max(2) < Max(0) Then Max(2) = Max(0)
                    End If

                End With

            End If

        Next K

        ' stockage des valeurs pour la courbe CPS
        If Math.Abs(Min(1)) + Math.Abs(Max(1)) = 0 Then
            ' When both bounds are zero, graph 9 gets a default range from 0 to 1000000 SI,
            ' converted to its display unit.
            With VAR_InfoGraph_XY(9)
                Min(1) = 0
                Max(1) = 1000000 / .UnitYFactor - .UnitYshift
            End With
        Else
            With VAR_InfoGraph_XY(9)
                ' Converts SI to display units by dividing by UnitYFactor and then subtracting
                ' UnitYshift; a factor of 1000 with shift 0 turns 250000 into 250.
                Min(1) = Min(1) / .UnitYFactor - .UnitYshift
                Max(1) = Max(1) / .UnitYFactor - .UnitYshift
            End With
        End If

        ' stockage des valeurs pour la seconde courbe (sauf la curve CPS)
        If Math.Abs(Min(2)) + Math.Abs(Max(2)) = 0 Then
            ' When no volume range was found, the range runs from 0 to the sample's pore volume.
            With VAR_InfoGraph_XY(10)
                Min(2) = 0
                Max(2) = Sample.PoreVolume_SI / .UnitYFactor - .UnitYshift
            End With
        Else
            With VAR_InfoGraph_XY(10)
                ' Graph 11's values are converted with graph 10's unit settings because both share
                ' index 2.
                Min(2) = Min(2) / .UnitYFactor - .UnitYshift
                Max(2) = Max(2) / .UnitYFactor - .UnitYshift
            End With
        End If
    End Sub

End Module
