' Writes settings as key/value lines through GEN_OpenSave.loWriteLine and writes an ASCII export
' table through PrintLine, both using file number 1. The three TPFSave_ routines each write a
' header line named by a prefix, then one line per setting keyed prefix.field. TPFSave_TPF_flow
' finds its fields by reflection instead of listing them. TPFSaveAscii builds eleven text blocks,
' pads them and hands them to the GEN_ block routines. It then builds a second table by joining
' each new column block onto the blocks gathered so far, and prints that table in one call. The
' variables balise, c, I, J and Indice are declared outside these routines, and each routine sets
' them before use.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Module TPF_OpenSave

    Private Sub TPFSave_Simul()
        ' The prefix is set before the header line, so every key written below starts with
        ' "TPF_Simul.".
        balise = "TPF_Simul"

        ' c is Nothing here and is passed both as the header's value and as the last argument of
        ' every call.
        c = Nothing
        GEN_OpenSave.loWriteLine(1, balise, c, c)
        With TPF_Defaut.TPF_Simul
            GEN_OpenSave.loWriteLine(1, balise & ".Numerical_Type", .Numerical_Type, c)
            'tG3.0-18
            GEN_OpenSave.loWriteLine(1, balise & ".Temps_NbparBT", .Temps_NbparBT, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Temps_Result_Type", .Temps_Result_Type, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Temps_Result_DataNb", .Temps_Result_DataNb, c)

            GEN_OpenSave.loWriteLine(1, balise & ".Debug_F", .Debug_F, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Pc_Nul", .Pc_Nul, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Heterogeneity", .Heterogeneity, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Temperature_Constante", .Temperature_Constante, c)

            'Constant extrusion pressure
            GEN_OpenSave.loWriteLine(1, balise & ".Input_Pext_Out_Constant", .Input_Pext_Out_Constant, c)

            GEN_OpenSave.loWriteLine(1, balise & ".Duration_Cor_SI", .Duration_Cor_SI, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Duration_Cor_F", .Duration_Cor_F, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Duration_Cor_U", .Duration_Cor_U, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Hysteresis", .Hysteresis, c)
            GEN_OpenSave.loWriteLine(1, balise & ".inertial", .inertial, c)
            GEN_OpenSave.loWriteLine(1, balise & ".BlocTime_EOR", .BlocTime_EOR, c)
        End With
        ' The output settings are written under the same TPF_Simul prefix, so the reader finds
        ' TPF_Simul.Base beside the simulation keys.
        With GEN_Defaut.Simul_Output
            GEN_OpenSave.loWriteLine(1, balise & ".Base", .Base, c)
            GEN_OpenSave.loWriteLine(1, balise & ".LogScale", .LogScale, c)
            GEN_OpenSave.loWriteLine(1, balise & ".Logscale_Reverse", .Logscale_Reverse, c)

        End With
    End Sub

    Public Sub TPFSave_TwoPhaseFlow()
        ' Same layout as TPFSave_Simul, with every key under the "TwoPhaseFlow." prefix.
        balise = "TwoPhaseFlow"
        c = Nothing
        GEN_OpenSave.loWriteLine(1, balise, c, c)
        With TPF_Defaut.TwoPhaseFlow
            GEN_OpenSave.loWriteLine(1, balise & ".SatMax_SI", .SatMax_SI, c)
            GEN_OpenSave.loWriteLine(1, balise & ".SatMax_F", .SatMax_F, c)
            GEN_OpenSave.loWriteLine(1, balise & ".SatMin_SI", .SatMin_SI, c)
            GEN_OpenSave.loWriteLine(1, balise & ".SatMin_F", .SatMin_F, c)
            GEN_OpenSave.loWriteLine(1, balise & ".SatMinMax_Type", .SatMinMax_Type, c)
            GEN_OpenSave.loWriteLine(1, balise & ".ReferenceLength", .ReferenceLength, c)
            GEN_OpenSave.loWriteLine(1, balise & ".ReferencePressure", .ReferencePressure, c)
            GEN_OpenSave.loWriteLine(1, balise & ".ReferenceRate", .ReferenceRate, c)
            GEN_OpenSave.loWriteLine(1, balise & ".ReferenceTime", .ReferenceTime, c)
            GEN_OpenSave.loWriteLine(1, balise & ".ReferenceVolume", .ReferenceVolume, c)
            GEN_OpenSave.loWriteLine(1, balise & ".ReferenceDensity", .ReferenceDensity, c)
        End With
    End Sub

    ''' <summary>
    ''' Writes every TPF_Flow_Def field under balise & "." & its name. An array gets its upper
    ''' bound(s) under its name and each entry under its name plus the indices, e.g. ".Psensor_x_2"
    ''' or ".RI_Param_1_2". TPFOpen_TPF_flow reads the same keys.
    ''' </summary>
    Public Sub TPFSave_TPF_flow(ByRef loFlow As TPF_Definitions.TPF_Flow_Def, balise As String)
        Dim Tableau As Array, i, j As Integer
        c = Nothing
        loWriteLine(1, balise, c, c)
        ' GetFields with no flags returns public fields in an order that is not guaranteed, so the
        ' reader must match values by key, not by position.
        For Each Champ As Reflection.FieldInfo In GetType(TPF_Definitions.TPF_Flow_Def).GetFields()
            If Not Champ.FieldType.IsArray Then
                loWriteLine(1, balise & "." & Champ.Name, Champ.GetValue(loFlow), c)
                Continue For
            End If
            Tableau = Champ.GetValue(loFlow)
            ' A field holding Nothing writes no key at all, not even its bound.
            If Tableau Is Nothing Then Continue For
            If Tableau.Rank = 1 Then
                ' Example: an array with entries 0 to 2 writes Name = 2, then Name_0, Name_1 and
                ' Name_2.
                loWriteLine(1, balise & "." & Champ.Name, Tableau.GetUpperBound(0), c)
                For i = 0 To Tableau.GetUpperBound(0)
                    loWriteLine(1, balise & "." & Champ.Name & "_" & i, Tableau.GetValue(i), c)
                Next
            Else
                ' Any other rank writes both upper bounds joined by a space, for example "3 1",
                ' then the entries row by row with both indices in the key.
                loWriteLine(1, balise & "." & Champ.Name, Tableau.GetUpperBound(0) & " " & Tableau.GetUpperBound(1), c)
                For i = 0 To Tableau.GetUpperBound(0)
                    For j = 0 To Tableau.GetUpperBound(1)
                        loWriteLine(1, balise & "." & Champ.Name & "_" & i & "_" & j, Tableau.GetValue(i, j), c)
                    Next
                Next
            End If
        Next
    End Sub

    Public Sub TPFSaveAscii()
        ' Slots 1 to 11 each hold one block; slot 0 exists after the ReDim but is not filled here.
        Dim VAR_SAV_Ascii() As Ascii_Param
        ' A failing step raises its error to the caller, and the export stops.
        On Error GoTo 0

        Dim ligne As String = " "

        J = 1
        Do
            ' Preserve keeps the blocks already built while the array grows by one slot each pass.
            ReDim Preserve VAR_SAV_Ascii(J)
            With VAR_SAV_Ascii(J)
                ' Every block starts as two empty rows, 0 and 1, before its routine fills it.
                ReDim .ligne(1)
                Select Case J
                    Case 1
                        GEN_OpenSave.GENSaveAscii_Info(.ligne)
                    Case 2
                        GEN_OpenSave.GENSaveAscii_Sample(.ligne, True)
                        TPFSaveAscii_Sample(.ligne)
                    Case 3
                        TPFSaveAscii_Experiment(.ligne)
                    Case 4
                        TPFSaveAscii_Simulation(.ligne)
                    Case 5
                        GEN_OpenSave.GENSaveAscii_Fluid(GEN_Defaut.RefFluid, .ligne)
                    Case 6
                        GEN_OpenSave.GENSaveAscii_Fluid(GEN_Defaut.NonRefFluid, .ligne)
                    Case 7
                        TPFSaveAscii_DeadVolume(.ligne)
                    Case 8
                        TPFSaveAscii_PcLogBeta(.ligne, GEN_Defaut.VAR_InfoProperties(1), GEN_Defaut.VAR_LogBetaFit(1))
                    Case 9
                        ' The Kr block gets its title in row 0 before the routine runs, and the
                        ' backup block gets its title the same way in line_bis.
                        .ligne(0) = "Kr SIMULATION" & vbTab & vbTab
                        TPFSaveAscii_KrCorey(.ligne, GEN_Defaut.VAR_InfoProperties(2), GEN_Defaut.VAR_PowerFit(2), GEN_Defaut.VAR_ModPowerFit(2), GEN_Defaut.VAR_LETFit(2), GEN_Defaut.VAR_InfoProperties(3), GEN_Defaut.VAR_PowerFit(3), GEN_Defaut.VAR_ModPowerFit(3), GEN_Defaut.VAR_LETFit(3))
                        Dim line_bis(1) As String
                        line_bis(0) = "Kr BACKUP CURVE"
                        TPFSaveAscii_KrCorey(line_bis, TPF_Defaut.TPF_KrPc_BackUp.InfoPproperties(0), TPF_Defaut.TPF_KrPc_BackUp.Corey(0), TPF_Defaut.TPF_KrPc_BackUp.ModCorey(0), TPF_Defaut.TPF_KrPc_BackUp.FctLet(0), TPF_Defaut.TPF_KrPc_BackUp.InfoPproperties(1), TPF_Defaut.TPF_KrPc_BackUp.Corey(1), TPF_Defaut.TPF_KrPc_BackUp.ModCorey(1), TPF_Defaut.TPF_KrPc_BackUp.FctLet(1))
                        ' Each simulation row is extended by two tabs and the matching backup row,
                        ' so the two Kr curves sit side by side.
                        For I = 0 To UBound(.ligne)
                            .ligne(I) = .ligne(I) & vbTab & vbTab & line_bis(I)
                        Next
                    Case 10
                        TPFSaveAscii_JBN(.ligne)
                    Case 11
                        TPFSaveAscii_BT(.ligne)
                End Select
                ' Pads to fixed heights: 12 rows for blocks 2–4 and 8–10, and 10 rows for blocks
                ' 5–7. ReDim Preserve adds empty rows and drops any row past the new bound. Blocks
                ' 1 and 11 keep their own length.
                Select Case J
                    Case 2, 3, 4, 8 To 10
                        I = 11
                        ReDim Preserve .ligne(I)
                    Case 5 To 7
                        I = 9
                        ReDim Preserve .ligne(I)
                End Select
            End With
            J = J + 1
        Loop Until J > 11

        GENAscii_Bloc_Size(VAR_SAV_Ascii)

        ' ligne is passed here and later fills the empty cells of the final table.
        GENSaveAscii_Blocs_Infos(VAR_SAV_Ascii, 2, 10, 3, 1, ligne)

        'Block 11: blocs times
        Dim VAR_SAV_Ascii_SimulCol(1) As Ascii_Param
        ' Graphs 96 and 97 are built in turn, so the loop runs exactly twice.
        Indice = 96

        Do
            With VAR_SAV_Ascii_SimulCol(1)
                'simulation blocs times
                ReDim .ligne(1)
                TPF_Calcul_GraphData_XY()
                VAR_GraphData(Indice) = GEN_GraphData_prov.Clone()

                GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, "simulation" & vbTab, VAR_GraphData(Indice))
                ' On the second pass, each row of the 96 block gets field 1 of the matching 97
                ' row. Example: "x<tab>a<tab>" and "x<tab>b" give "x<tab>a<tab>b<tab>".
                If (Indice = 97) Then
                    'col simul
                    For I = 0 To VAR_SAV_Ascii_SimulCol(0).AsciiNbRows - 1
                        Dim Chaine_Bis() As String = Split(.ligne(I), vbTab, , CompareMethod.Text)
                        .ligne(I) = VAR_SAV_Ascii_SimulCol(0).ligne(I) & Chaine_Bis(1) & vbTab
                    Next
                    ' The column count is taken as the number of tabs in row 2 of the merged rows.
                    .AsciiNbCols = UBound(Split(.ligne(2), vbTab, , CompareMethod.Text))
                End If
            End With

            ' Slot 0 keeps the block just built, which is the one the merge on the next pass
            ' reads.
            VAR_SAV_Ascii_SimulCol(0) = VAR_SAV_Ascii_SimulCol(1)

            Indice += 1
        Loop Until Indice > 97

        ' Slot 1 is rebuilt from block 11 with two header rows added, giving two more rows and one
        ' more column than block 11.
        With VAR_SAV_Ascii_SimulCol(1)

            Dim ind_linebis As Integer

            ind_linebis = 11
            .AsciiNbRows = VAR_SAV_Ascii(ind_linebis).AsciiNbRows + 2
            .AsciiNbCols = VAR_SAV_Ascii(ind_linebis).AsciiNbCols + 1
            ReDim .ligne(.AsciiNbRows - 1)

            .ligne(0) = UCase("Bloc times") & New String(vbTab, .AsciiNbCols)

            ' Under Option Compare Text this test also matches "Centri" or "CENTRI".
            If (TPF_Defaut.TPF_flow.ExperimentType = "centri") Then
                If (TPF_Defaut.TPF_flow.Vitesse_Montee_On) Then
                    ' The speed is divided by Factor_Speed("rpm") and formatted with
                    ' Vitesse_Montee_F. One fewer trailing tab is added because this row already
                    ' holds a value cell.
                    .ligne(1) = "ramp (rpm/s)" & vbTab & Format(TPF_Defaut.TPF_flow.Vitesse_Montee_SI / Factor_Speed("rpm"), TPF_Defaut.TPF_flow.Vitesse_Montee_F) & New String(vbTab, .AsciiNbCols - 1)
                Else
                    If (TPF_Defaut.TPF_flow.Centri_Speed_From_Data) Then
                        .ligne(1) = "speed from data" & New String(vbTab, .AsciiNbCols)
                    Else
                        .ligne(1) = New String(vbTab, .AsciiNbCols)
                    End If

                End If
            Else
                .ligne(1) = New String(vbTab, .AsciiNbCols)
            End If

            ' Block 11's rows move down by two, and each gets a trailing tab for the added column.
            For I = 0 To UBound(VAR_SAV_Ascii(ind_linebis).ligne)
                .ligne(I + 2) = VAR_SAV_Ascii(ind_linebis).ligne(I) & vbTab
            Next
        End With

        'avec les blocs times
        GEN_Contat_Ascii_Param(VAR_SAV_Ascii_SimulCol)
        ' From here, each block is built in slot 1, both slots go to GEN_Contat_Ascii_Param, and
        ' slot 1 is then copied into slot 0. The next block is therefore joined onto everything so
        ' far.
        VAR_SAV_Ascii_SimulCol(0) = VAR_SAV_Ascii_SimulCol(1)

        '---------------------------------------------------------------------------------------------
        'Blocs de data : 
        'data = refsimulation  + nonrefSimulation + backUpSimulation + eddit
        Dim posCol(18) As Integer

        ' posCol lists graph indices in output order; entry 0 stays 0 and is skipped. The loops
        ' give 1, 2, 3, 9, 10, 11, 60, 100, 101, 104, 105, 107, 108, 51, 109, 110, 112 and 113.
        For I = 1 To 3
            posCol(I) = I
        Next

        For I = 4 To 6
            posCol(I) = I + 5
        Next

        '--- ref
        I = 7
        posCol(I) = 60
        For I = 8 To 9
            posCol(I) = I + 92
        Next
        For I = 10 To 11
            posCol(I) = I + 94
        Next
        For I = 12 To 13
            posCol(I) = I + 95
        Next

        '--- nonref
        posCol(14) = 51

        For I = 15 To 16
            posCol(I) = I + 94
        Next

        For I = 17 To 18
            posCol(I) = I + 95
        Next

        ' Every data block shares this header of five labels, each ending in a tab.
        Dim colonne As String = "data" & vbTab & "edit" & vbTab & _
        "analytical" & vbTab & _
        "simulation" & vbTab & _
        "BackUp" & vbTab

        For Each col As Integer In posCol
            If col <> 0 Then
                Indice = col
                ' A local balise, reset to "ref" for each column, hides the outer one; only column
                ' 110 reads it.
                Dim balise As String = "ref"

                Do
                    With VAR_SAV_Ascii_SimulCol(1)
                        ReDim .ligne(1)
                        Select Case Indice
                            Case 1, 51, 109, 202 To 271
                                ' After the Pc calculation, each Pc_Nul flag blanks the simulation
                                ' or backup curve by setting its point count to 0.
                                TPF_Calcul_GraphData_Pc()

                                If (TPF_Defaut.TPF_Simul.Pc_Nul) Then
                                    VAR_GraphData(Indice).Simulation_NbPoints = 0
                                End If

                                If (TPF_Defaut.TPF_BackUp.Pc_Nul) Then
                                    VAR_GraphData(Indice).CurveBackUp_NbPoints = 0
                                End If


                            Case 2
                                ' Column 2 is computed through graph 4: Indice switches to 4 for
                                ' the Kr calculation, then graph 2 takes the info and reference
                                ' data of graph 4.
                                Indice = 4
                                TPF_Calcul_GraphData_Kr()
                                VAR_InfoGraph_XY(2) = VAR_InfoGraph_XY(Indice)
                                VAR_GraphData(2) = VAR_GraphData_Ref(4)

                            Case 3
                                ' Column 3 reuses graph 4 without recalculating it, so it depends
                                ' on column 2 running first, as posCol orders them.
                                VAR_InfoGraph_XY(3) = VAR_InfoGraph_XY(4)
                                VAR_GraphData(3) = VAR_GraphData_NonRef(4)

                            Case 110
                                ' Column 110 is handled twice: first with reference data after a
                                ' fresh Kr calculation, then with non-reference data.
                                If (balise = "ref") Then
                                    TPF_Calcul_GraphData_Kr()
                                    VAR_InfoGraph_XY(110) = VAR_InfoGraph_XY(4)
                                    VAR_GraphData(110) = VAR_GraphData_Ref(110)
                                ElseIf (balise = "nonref") Then
                                    VAR_InfoGraph_XY(110) = VAR_InfoGraph_XY(4)
                                    VAR_GraphData(110) = VAR_GraphData_NonRef(110)
                                End If
                            Case Else
                                TPF_Calcul_GraphData_XY()
                                TPF_BackUp_Calcul_GraphData_XY()
                                VAR_GraphData(Indice) = GEN_GraphData_prov.Clone()
                        End Select

                        ' Restores Indice, which case 2 changed to 4, before the block is
                        ' converted.
                        Indice = col
                        GEN_Calcul_GraphData_RawData(VAR_InfoGraph_XY(Indice))

                        GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, colonne, VAR_GraphData(Indice))
                        With VAR_InfoGraph_XY(Indice)
                            ' Edit points get their raw data recomputed when their X or Y unit
                            ' differs from the graph's.
                            If (.UnitX <> VAR_InfoGraph_EditPoints(Indice).UnitX) Or (.UnitY <> VAR_InfoGraph_EditPoints(Indice).UnitY) Then
                                GEN_Calcul_GraphData_RawData(VAR_InfoGraph_EditPoints(Indice))
                            End If
                        End With


                    End With
                    GEN_Contat_Ascii_Param(VAR_SAV_Ascii_SimulCol)
                    VAR_SAV_Ascii_SimulCol(0) = VAR_SAV_Ascii_SimulCol(1)

                    ' Only column 110 loops again, switching balise to "nonref"; every other
                    ' column leaves after one block.
                    If col = 110 Then
                        If (balise = "ref") Then
                            balise = "nonref"
                        Else
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                Loop
            End If
        Next

        With VAR_SAV_Ascii_SimulCol(1)
            ReDim .ligne(1)
            ' A final "edit" block is taken from graph 67.
            Indice = 67
            'calcule tout
            TPF_Calcul_GraphData_XY()
            VAR_GraphData(Indice) = GEN_GraphData_prov.Clone()

            GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, "edit" & vbTab, VAR_GraphData(Indice))
        End With
        GEN_Contat_Ascii_Param(VAR_SAV_Ascii_SimulCol)
        VAR_SAV_Ascii_SimulCol(0) = VAR_SAV_Ascii_SimulCol(1)

        ' The centrifuge Pc block and the Bond and capillary number block are joined in the same
        ' way.
        TPFSaveAscii_PcCentri(VAR_SAV_Ascii_SimulCol(1))
        GEN_Contat_Ascii_Param(VAR_SAV_Ascii_SimulCol)
        VAR_SAV_Ascii_SimulCol(0) = VAR_SAV_Ascii_SimulCol(1)

        TPFSaveAscii_BondCapillaryNumbersPcInlet(VAR_SAV_Ascii_SimulCol(1))
        GEN_Contat_Ascii_Param(VAR_SAV_Ascii_SimulCol)
        VAR_SAV_Ascii_SimulCol(0) = VAR_SAV_Ascii_SimulCol(1)

        Dim Chaine As String
        With VAR_SAV_Ascii_SimulCol(1)

            ' Fills empty cells in row 2 by turning each pair of adjacent tabs into tab, ligne,
            ' tab. Replace scans without overlap, so with ligne a space, "a<tab><tab><tab>b"
            ' becomes "a<tab> <tab><tab>b".
            .ligne(2) = Replace(.ligne(2), vbTab & vbTab, vbTab & ligne & vbTab, 1, , CompareMethod.Text)
            Chaine = Join(.ligne, vbCrLf)
            ' After joining, any row that starts with a tab gets ligne in its first cell; the
            ' first row has no CRLF before it and keeps its leading tab.
            Chaine = Replace(Chaine, vbCrLf & vbTab, vbCrLf & ligne & vbTab, 1, , CompareMethod.Text)
            ' The whole table is written in one PrintLine to file number 1, which must already be
            ' open.
            PrintLine(1, Chaine)
        End With

    End Sub

End Module
