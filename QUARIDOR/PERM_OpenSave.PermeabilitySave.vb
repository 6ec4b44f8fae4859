' Writes the permeability settings held in PERM_Misc.Permeability through loWriteLine, one line
' per value, in a fixed order. A header line carrying only the tag comes first, and each named
' line after it uses the key "PERM_Permeability." plus a field name. Variable-length series are
' written as a count line followed by that many unnamed element lines. Any code that reads these
' lines back must consume them in the same order and use each count to know how many element lines
' follow. The routine sets balise, which is not declared in this routine and so keeps the tag
' after it returns.
Partial Module PERM_OpenSave

    '---------------------------------------------------------
    Private Sub PERMsave_Permeability()
        '---------------------------------------------------------
        Dim i As Integer

        ' Section header line. The tag goes in as the key and c fills both remaining
        ' arguments, so no field value is written on this line.
        balise = "PERM_Permeability"
        ' balise is not declared here, so the assignment above changes state outside this routine,
        ' and every key below is built from it.
        Call loWriteLine(1, balise, c, c)

        ' Keys are plain text built as balise plus "." plus a name, so the name in each string,
        ' not the member read, decides the key; several strings differ from their members in case
        ' or wording.
        With PERM_Misc.Permeability
            ' The flags and calculation settings below are single values, one line each, with no
            ' count or element lines.
            Call loWriteLine(1, balise & ".Side_Frame_Visible", .Side_Frame_Visible, c)
            Call loWriteLine(1, balise & ".Type_Experiment", .Type_Experiment, c)
            Call loWriteLine(1, balise & ".Validated", .Validated, c)
            Call loWriteLine(1, balise & ".Calcul_Qmax_Default", .Calcul_Qmax_Default, c)
            Call loWriteLine(1, balise & ".Calcul_Qmax_SI", .Calcul_Qmax_SI, c)
            Call loWriteLine(1, balise & ".Calcul_Qmax_F", .Calcul_Qmax_F, c)
            Call loWriteLine(1, balise & ".Calcul_Qmax_U", .Calcul_Qmax_U, c)
            Call loWriteLine(1, balise & ".Calcul_DisplayTemp_SI", .Calcul_DisplayTemp_SI, c)
            Call loWriteLine(1, balise & ".Calcul_DisplayTemp_F", .Calcul_DisplayTemp_F, c)
            Call loWriteLine(1, balise & ".Calcul_DisplayTemp_U", .Calcul_DisplayTemp_U, c)
            ' The key spells Calcul_rho_Ref with a lowercase r while the member is Calcul_Rho_Ref;
            ' renaming the member does not change what is written.
            Call loWriteLine(1, balise & ".Calcul_rho_Ref", .Calcul_Rho_Ref, c)
            Call loWriteLine(1, balise & ".Calcul_Mu_Ref", .Calcul_Mu_Ref, c)
            Call loWriteLine(1, balise & ".Calcul_Q_Ref", .Calcul_Q_Ref, c)
            Call loWriteLine(1, balise & ".Calcul_P_Ref", .Calcul_P_Ref, c)
            Call loWriteLine(1, balise & ".Calcul_K_Ref", .Calcul_K_Ref, c)
            ' The key stays "Tubing" although the value comes from Tubing_Renamed.
            Call loWriteLine(1, balise & ".Tubing", .Tubing_Renamed, c)
            Call loWriteLine(1, balise & ".Inertia", .Inertia, c)
            Call loWriteLine(1, balise & ".Klinkenberg", .Klinkenberg, c)
            Call loWriteLine(1, balise & ".Temperature", .Temperature, c)
            Call loWriteLine(1, balise & ".Ecart_F", .Ecart_F, c)
            Call loWriteLine(1, balise & ".Ecart", .Ecart, c)
            ' Offset, K, beta and b each follow one pattern: Initial and Final values in SI and F,
            ' then a single U value.
            Call loWriteLine(1, balise & ".Offset_Initial_SI", .Offset_Initial_SI, c)
            Call loWriteLine(1, balise & ".Offset_Initial_F", .Offset_Initial_F, c)
            Call loWriteLine(1, balise & ".Offset_Final_SI", .Offset_Final_SI, c)
            Call loWriteLine(1, balise & ".Offset_Final_F", .Offset_Final_F, c)
            Call loWriteLine(1, balise & ".Offset_U", .Offset_U, c)
            Call loWriteLine(1, balise & ".K_Initial_SI", .K_Initial_SI, c)
            Call loWriteLine(1, balise & ".K_Initial_F", .K_Initial_F, c)
            Call loWriteLine(1, balise & ".K_Final_SI", .K_Final_SI, c)
            Call loWriteLine(1, balise & ".K_Final_F", .K_Final_F, c)
            Call loWriteLine(1, balise & ".K_U", .K_U, c)
            Call loWriteLine(1, balise & ".beta_Initial_SI", .beta_Initial_SI, c)
            Call loWriteLine(1, balise & ".beta_Initial_F", .beta_Initial_F, c)
            Call loWriteLine(1, balise & ".beta_Final_SI", .beta_Final_SI, c)
            Call loWriteLine(1, balise & ".beta_Final_F", .beta_Final_F, c)
            Call loWriteLine(1, balise & ".beta_U", .beta_U, c)
            Call loWriteLine(1, balise & ".Beta_Re_SI", .Beta_Re_SI, c)
            Call loWriteLine(1, balise & ".Beta_Re_F", .Beta_Re_F, c)
            Call loWriteLine(1, balise & ".b_Initial_SI", .b_Initial_SI, c)
            Call loWriteLine(1, balise & ".b_Initial_F", .b_Initial_F, c)
            Call loWriteLine(1, balise & ".b_Final_SI", .b_Final_SI, c)
            Call loWriteLine(1, balise & ".b_Final_F", .b_Final_F, c)
            Call loWriteLine(1, balise & ".b_U", .b_U, c)

            ' The key uses lowercase "data" while the member is Data_FlowRate_Type.
            Call loWriteLine(1, balise & ".data_FlowRate_Type", .Data_FlowRate_Type, c)

            ' Each data channel starts with F, U, ColWidth and Nb lines. The fields written after
            ' its element lines vary from channel to channel, so a reader must follow each
            ' channel's own list.
            Call loWriteLine(1, balise & ".Data_Pin_F", .Data_Pin_F, c)
            Call loWriteLine(1, balise & ".Data_Pin_U", .Data_Pin_U, c)
            Call loWriteLine(1, balise & ".Data_Pin_ColWidth", .Data_Pin_ColWidth, c)
            ' The count is written before its values, so the value lines that follow carry no name
            ' of their own. For example, Data_Pin_Nb = 3 gives the Nb line and then three lines
            ' holding Data_Pin_SI(1), (2) and (3). The values go in the key slot, with c
            ' after them.
            Call loWriteLine(1, balise & ".Data_Pin_Nb", .Data_Pin_Nb, c)
            ' When Data_Pin_Nb is zero or negative, no value lines are written, and the
            ' Data_Pin_Measured line follows the Nb line directly.
            If .Data_Pin_Nb > 0 Then
                For i = 1 To .Data_Pin_Nb
                    ' Elements are read from index 1 upward, so any element at index 0 is not
                    ' written.
                    Call loWriteLine(1, .Data_Pin_SI(i), c, c)
                Next i
            End If
            Call loWriteLine(1, balise & ".Data_Pin_Measured", .Data_Pin_Measured, c)
            Call loWriteLine(1, balise & ".Data_Pin_Constant", .Data_Pin_Constant, c)
            Call loWriteLine(1, balise & ".Data_Pin_Constant_SI", .Data_Pin_Constant_SI, c)
            Call loWriteLine(1, balise & ".Data_Pin_Offset_SI", .Data_Pin_Offset_SI, c)
            Call loWriteLine(1, balise & ".Data_Pin_Offset_F", .Data_Pin_Offset_F, c)

            ' Pout repeats the Pin layout exactly, including Measured, Constant, Constant_SI and
            ' both offsets.
            Call loWriteLine(1, balise & ".Data_Pout_F", .Data_Pout_F, c)
            Call loWriteLine(1, balise & ".Data_Pout_U", .Data_Pout_U, c)
            Call loWriteLine(1, balise & ".Data_Pout_ColWidth", .Data_Pout_ColWidth, c)
            Call loWriteLine(1, balise & ".Data_Pout_Nb", .Data_Pout_Nb, c)
            ' Same count-then-values rule as Pin: for example, Data_Pout_Nb = 2 writes
            ' Data_Pout_SI(1) and Data_Pout_SI(2) as two unnamed lines.
            If .Data_Pout_Nb > 0 Then
                For i = 1 To .Data_Pout_Nb
                    Call loWriteLine(1, .Data_Pout_SI(i), c, c)
                Next i
            End If
            Call loWriteLine(1, balise & ".Data_Pout_Measured", .Data_Pout_Measured, c)
            Call loWriteLine(1, balise & ".Data_Pout_Constant", .Data_Pout_Constant, c)
            Call loWriteLine(1, balise & ".Data_Pout_Constant_SI", .Data_Pout_Constant_SI, c)
            Call loWriteLine(1, balise & ".Data_Pout_Offset_SI", .Data_Pout_Offset_SI, c)
            Call loWriteLine(1, balise & ".Data_Pout_Offset_F", .Data_Pout_Offset_F, c)

            ' DP follows the Pin layout but writes no Constant or Constant_SI lines after its
            ' values.
            Call loWriteLine(1, balise & ".Data_DP_F", .Data_DP_F, c)
            Call loWriteLine(1, balise & ".Data_DP_U", .Data_DP_U, c)
            Call loWriteLine(1, balise & ".Data_DP_ColWidth", .Data_DP_ColWidth, c)
            Call loWriteLine(1, balise & ".Data_DP_Nb", .Data_DP_Nb, c)
            If .Data_DP_Nb > 0 Then
                For i = 1 To .Data_DP_Nb
                    Call loWriteLine(1, .Data_DP_SI(i), c, c)
                Next i
            End If
            ' Only Measured and the two offsets come after the DP values.
            Call loWriteLine(1, balise & ".Data_DP_Measured", .Data_DP_Measured, c)
            Call loWriteLine(1, balise & ".Data_DP_Offset_SI", .Data_DP_Offset_SI, c)
            Call loWriteLine(1, balise & ".Data_DP_Offset_F", .Data_DP_Offset_F, c)

            Call loWriteLine(1, balise & ".Data_PQ_F", .Data_PQ_F, c)
            Call loWriteLine(1, balise & ".Data_PQ_U", .Data_PQ_U, c)
            Call loWriteLine(1, balise & ".Data_PQ_ColWidth", .Data_PQ_ColWidth, c)
            ' The PQ count line comes before its element lines, like the other channels.
            Call loWriteLine(1, balise & ".Data_PQ_Nb", .Data_PQ_Nb, c)
            If .Data_PQ_Nb > 0 Then
                For i = 1 To .Data_PQ_Nb
                    Call loWriteLine(1, .Data_PQ_SI(i), c, c)
                Next i
            End If
            ' PQ writes a Type line where the pressure channels write Measured, followed by
            ' Constant and the offsets.
            Call loWriteLine(1, balise & ".Data_PQ_Type", .Data_PQ_Type, c)
            Call loWriteLine(1, balise & ".Data_PQ_Constant", .Data_PQ_Constant, c)
            Call loWriteLine(1, balise & ".Data_PQ_Constant_SI", .Data_PQ_Constant_SI, c)
            Call loWriteLine(1, balise & ".Data_PQ_Offset_SI", .Data_PQ_Offset_SI, c)
            Call loWriteLine(1, balise & ".Data_PQ_Offset_F", .Data_PQ_Offset_F, c)

            Call loWriteLine(1, balise & ".Data_Patm_F", .Data_Patm_F, c)
            Call loWriteLine(1, balise & ".Data_Patm_U", .Data_Patm_U, c)
            Call loWriteLine(1, balise & ".Data_Patm_ColWidth", .Data_Patm_ColWidth, c)
            Call loWriteLine(1, balise & ".Data_Patm_Nb", .Data_Patm_Nb, c)
            ' With Data_Patm_Nb = 0 the next line written is Data_Patm_Constant.
            If .Data_Patm_Nb > 0 Then
                For i = 1 To .Data_Patm_Nb
                    Call loWriteLine(1, .Data_Patm_SI(i), c, c)
                Next i
            End If
            ' Patm writes neither Measured nor Type, only Constant, Constant_SI and the two
            ' offsets.
            Call loWriteLine(1, balise & ".Data_Patm_Constant", .Data_Patm_Constant, c)
            Call loWriteLine(1, balise & ".Data_Patm_Constant_SI", .Data_Patm_Constant_SI, c)
            Call loWriteLine(1, balise & ".Data_Patm_Offset_SI", .Data_Patm_Offset_SI, c)
            Call loWriteLine(1, balise & ".Data_Patm_Offset_F", .Data_Patm_Offset_F, c)

            Call loWriteLine(1, balise & ".Data_Qmass_F", .Data_Qmass_F, c)
            Call loWriteLine(1, balise & ".Data_Qmass_U", .Data_Qmass_U, c)
            Call loWriteLine(1, balise & ".Data_Qmass_ColWidth", .Data_Qmass_ColWidth, c)
            Call loWriteLine(1, balise & ".Data_Qmass_Nb", .Data_Qmass_Nb, c)
            ' Qmass elements use the same unnamed value-in-key-slot form as the other numeric
            ' series.
            If .Data_Qmass_Nb > 0 Then
                For i = 1 To .Data_Qmass_Nb
                    Call loWriteLine(1, .Data_Qmass_SI(i), c, c)
                Next i
            End If
            ' Qmass and Qvol write only their two offsets after the values.
            Call loWriteLine(1, balise & ".Data_Qmass_Offset_SI", .Data_Qmass_Offset_SI, c)
            Call loWriteLine(1, balise & ".Data_Qmass_Offset_F", .Data_Qmass_Offset_F, c)

            Call loWriteLine(1, balise & ".Data_Qvol_F", .Data_Qvol_F, c)
            Call loWriteLine(1, balise & ".Data_Qvol_U", .Data_Qvol_U, c)
            Call loWriteLine(1, balise & ".Data_Qvol_ColWidth", .Data_Qvol_ColWidth, c)
            Call loWriteLine(1, balise & ".Data_Qvol_Nb", .Data_Qvol_Nb, c)
            If .Data_Qvol_Nb > 0 Then
                For i = 1 To .Data_Qvol_Nb
                    Call loWriteLine(1, .Data_Qvol_SI(i), c, c)
                Next i
            End If
            Call loWriteLine(1, balise & ".Data_Qvol_Offset_SI", .Data_Qvol_Offset_SI, c)
            Call loWriteLine(1, balise & ".Data_Qvol_Offset_F", .Data_Qvol_Offset_F, c)

            Call loWriteLine(1, balise & ".Data_Tin_F", .Data_Tin_F, c)
            Call loWriteLine(1, balise & ".Data_Tin_U", .Data_Tin_U, c)
            Call loWriteLine(1, balise & ".Data_Tin_ColWidth", .Data_Tin_ColWidth, c)
            Call loWriteLine(1, balise & ".Data_Tin_Nb", .Data_Tin_Nb, c)
            ' The Tin series uses the same count guard as the channels above.
            If .Data_Tin_Nb > 0 Then
                For i = 1 To .Data_Tin_Nb
                    Call loWriteLine(1, .Data_Tin_SI(i), c, c)
                Next i
            End If
            ' Tin and Tout write Measured and the Constant pair but no offsets.
            Call loWriteLine(1, balise & ".Data_Tin_Measured", .Data_Tin_Measured, c)
            Call loWriteLine(1, balise & ".Data_Tin_Constant", .Data_Tin_Constant, c)
            Call loWriteLine(1, balise & ".Data_Tin_Constant_SI", .Data_Tin_Constant_SI, c)

            Call loWriteLine(1, balise & ".Data_Tout_F", .Data_Tout_F, c)
            Call loWriteLine(1, balise & ".Data_Tout_U", .Data_Tout_U, c)
            Call loWriteLine(1, balise & ".Data_Tout_ColWidth", .Data_Tout_ColWidth, c)
            Call loWriteLine(1, balise & ".Data_Tout_Nb", .Data_Tout_Nb, c)
            If .Data_Tout_Nb > 0 Then
                For i = 1 To .Data_Tout_Nb
                    Call loWriteLine(1, .Data_Tout_SI(i), c, c)
                Next i
            End If
            Call loWriteLine(1, balise & ".Data_Tout_Measured", .Data_Tout_Measured, c)
            Call loWriteLine(1, balise & ".Data_Tout_Constant", .Data_Tout_Constant, c)
            Call loWriteLine(1, balise & ".Data_Tout_Constant_SI", .Data_Tout_Constant_SI, c)

            ' Number_Of_Points is written on its own line; nothing here checks that it matches any
            ' channel's Nb count.
            Call loWriteLine(1, balise & ".Number_Of_Points", .Number_Of_Points, c)
            Call loWriteLine(1, balise & ".FirstCol_ColWidth", .FirstCol_ColWidth, c)

            ' Day, Hour, Comments and Symbols have ColWidth and Nb lines but no F or U lines.
            Call loWriteLine(1, balise & ".Data_Day_ColWidth", .Data_Day_ColWidth, c)
            Call loWriteLine(1, balise & ".Data_Day_Nb", .Data_Day_Nb, c)
            If .Data_Day_Nb > 0 Then
                For i = 1 To .Data_Day_Nb
                    ' Unlike the numeric series, these element lines put the index in the key slot
                    ' and the value second; for example, Data_Day_Nb = 2 writes (1, Data_Day(1))
                    ' and then (2, Data_Day(2)).
                    Call loWriteLine(1, i, .Data_Day(i), c)
                Next i
            End If

            Call loWriteLine(1, balise & ".Data_Hour_ColWidth", .Data_Hour_ColWidth, c)
            Call loWriteLine(1, balise & ".Data_Hour_Nb", .Data_Hour_Nb, c)
            If .Data_Hour_Nb > 0 Then
                For i = 1 To .Data_Hour_Nb
                    ' Hour entries use the same index-then-value form as Day.
                    Call loWriteLine(1, i, .Data_Hour(i), c)
                Next i
            End If

            Call loWriteLine(1, balise & ".Data_Comments_ColWidth", .Data_Comments_ColWidth, c)
            Call loWriteLine(1, balise & ".Data_Comments_Nb", .Data_Comments_Nb, c)
            If .Data_Comments_Nb > 0 Then
                For i = 1 To .Data_Comments_Nb
                    ' Comments are written with their index in the key slot, one line per entry
                    ' from 1 to Data_Comments_Nb.
                    Call loWriteLine(1, i, .Data_Comments(i), c)
                Next i
            End If

            Call loWriteLine(1, balise & ".Data_Symbols_ColWidth", .Data_Symbols_ColWidth, c)
            Call loWriteLine(1, balise & ".Data_Symbols_Nb", .Data_Symbols_Nb, c)
            If .Data_Symbols_Nb > 0 Then
                For i = 1 To .Data_Symbols_Nb
                    ' Symbols follow the same index-then-value form.
                    Call loWriteLine(1, i, .Data_Symbols(i), c)
                Next i
            End If

            ' Tubing_Nb is written before the format and unit lines, and the indexed pairs come
            ' after them, so the count is already known when the pairs are reached.
            Call loWriteLine(1, balise & ".Tubing_Nb", .Tubing_Nb, c)
            Call loWriteLine(1, balise & ".Tubing_Diameter_F", .Tubing_Diameter_F, c)
            Call loWriteLine(1, balise & ".Tubing_Diameter_U", .Tubing_Diameter_U, c)
            Call loWriteLine(1, balise & ".Tubing_length_F", .Tubing_Length_F, c)
            Call loWriteLine(1, balise & ".Tubing_length_U", .Tubing_Length_U, c)
            ' This loop has no If guard, but For 1 To 0 or a negative count runs zero times, so no
            ' pairs are written in either case. Each pair is named with an index suffix and the
            ' lines are interleaved: Tubing_Nb = 2 writes Diameter_SI_1, length_SI_1,
            ' Diameter_SI_2, length_SI_2.
            For i = 1 To .Tubing_Nb
                Call loWriteLine(1, balise & ".Tubing_Diameter_SI_" & i, .Tubing_Diameter_SI(i), c)
                Call loWriteLine(1, balise & ".Tubing_length_SI_" & i, .Tubing_Length_SI(i), c)
            Next i

            ' Tubing_Poiseuille is a single line after the indexed tubing pairs.
            Call loWriteLine(1, balise & ".Tubing_Poiseuille", .Tubing_Poiseuille, c)

            ' The Curve_Impossible lines end the section; no closing tag line is written after
            ' them.
            Call loWriteLine(1, balise & ".Curve_Impossible", .Curve_Impossible, c)
            Call loWriteLine(1, balise & ".Curve_Impossible_P_in_out", .Curve_Impossible_P_in_out, c)
            Call loWriteLine(1, balise & ".Curve_Impossible_Patm", .Curve_Impossible_Patm, c)
            Call loWriteLine(1, balise & ".Curve_Impossible_Pq", .Curve_Impossible_Pq, c)
            Call loWriteLine(1, balise & ".Curve_Impossible_Temperature", .Curve_Impossible_Temperature, c)
        End With

    End Sub

End Module
