Partial Module PERM_OpenSave

    '---------------------------------------------------------
    Private Sub PERMsave_Permeability()
        '---------------------------------------------------------
        Dim i As Integer

        ' Section header line. The tag goes in as the key and contenu fills both remaining
        ' arguments, so no field value is written on this line.
        balise = "PERM_Permeability"
        Call loWriteLine(1, balise, contenu, contenu)

        ' Every field below is written in a fixed order, one line each. The file layout is exactly
        ' this sequence, so adding, removing or reordering a line changes the saved format.
        With PERM_Misc.Permeability
            Call loWriteLine(1, balise & ".Side_Frame_Visible", .Side_Frame_Visible, contenu)
            Call loWriteLine(1, balise & ".Type_Experiment", .Type_Experiment, contenu)
            Call loWriteLine(1, balise & ".Validated", .Validated, contenu)
            Call loWriteLine(1, balise & ".Calcul_Qmax_Default", .Calcul_Qmax_Default, contenu)
            Call loWriteLine(1, balise & ".Calcul_Qmax_SI", .Calcul_Qmax_SI, contenu)
            Call loWriteLine(1, balise & ".Calcul_Qmax_F", .Calcul_Qmax_F, contenu)
            Call loWriteLine(1, balise & ".Calcul_Qmax_U", .Calcul_Qmax_U, contenu)
            Call loWriteLine(1, balise & ".Calcul_DisplayTemp_SI", .Calcul_DisplayTemp_SI, contenu)
            Call loWriteLine(1, balise & ".Calcul_DisplayTemp_F", .Calcul_DisplayTemp_F, contenu)
            Call loWriteLine(1, balise & ".Calcul_DisplayTemp_U", .Calcul_DisplayTemp_U, contenu)
            ' The key text here is Calcul_rho_Ref while the field is Calcul_Rho_Ref. The file
            ' carries the key text, so leave it as written to match files already saved.
            Call loWriteLine(1, balise & ".Calcul_rho_Ref", .Calcul_Rho_Ref, contenu)
            Call loWriteLine(1, balise & ".Calcul_Mu_Ref", .Calcul_Mu_Ref, contenu)
            Call loWriteLine(1, balise & ".Calcul_Q_Ref", .Calcul_Q_Ref, contenu)
            Call loWriteLine(1, balise & ".Calcul_P_Ref", .Calcul_P_Ref, contenu)
            Call loWriteLine(1, balise & ".Calcul_K_Ref", .Calcul_K_Ref, contenu)
            ' The key is ".Tubing" but the value comes from Tubing_Renamed. The key string, not
            ' the field name, is what appears in the file.
            Call loWriteLine(1, balise & ".Tubing", .Tubing_Renamed, contenu)
            Call loWriteLine(1, balise & ".Inertia", .Inertia, contenu)
            Call loWriteLine(1, balise & ".Klinkenberg", .Klinkenberg, contenu)
            Call loWriteLine(1, balise & ".Temperature", .Temperature, contenu)
            Call loWriteLine(1, balise & ".Ecart_F", .Ecart_F, contenu)
            Call loWriteLine(1, balise & ".Ecart", .Ecart, contenu)
            Call loWriteLine(1, balise & ".Offset_Initial_SI", .Offset_Initial_SI, contenu)
            Call loWriteLine(1, balise & ".Offset_Initial_F", .Offset_Initial_F, contenu)
            Call loWriteLine(1, balise & ".Offset_Final_SI", .Offset_Final_SI, contenu)
            Call loWriteLine(1, balise & ".Offset_Final_F", .Offset_Final_F, contenu)
            Call loWriteLine(1, balise & ".Offset_U", .Offset_U, contenu)
            Call loWriteLine(1, balise & ".K_Initial_SI", .K_Initial_SI, contenu)
            Call loWriteLine(1, balise & ".K_Initial_F", .K_Initial_F, contenu)
            Call loWriteLine(1, balise & ".K_Final_SI", .K_Final_SI, contenu)
            Call loWriteLine(1, balise & ".K_Final_F", .K_Final_F, contenu)
            Call loWriteLine(1, balise & ".K_U", .K_U, contenu)
            Call loWriteLine(1, balise & ".beta_Initial_SI", .beta_Initial_SI, contenu)
            Call loWriteLine(1, balise & ".beta_Initial_F", .beta_Initial_F, contenu)
            Call loWriteLine(1, balise & ".beta_Final_SI", .beta_Final_SI, contenu)
            Call loWriteLine(1, balise & ".beta_Final_F", .beta_Final_F, contenu)
            Call loWriteLine(1, balise & ".beta_U", .beta_U, contenu)
            Call loWriteLine(1, balise & ".Beta_Re_SI", .Beta_Re_SI, contenu)
            Call loWriteLine(1, balise & ".Beta_Re_F", .Beta_Re_F, contenu)
            Call loWriteLine(1, balise & ".b_Initial_SI", .b_Initial_SI, contenu)
            Call loWriteLine(1, balise & ".b_Initial_F", .b_Initial_F, contenu)
            Call loWriteLine(1, balise & ".b_Final_SI", .b_Final_SI, contenu)
            Call loWriteLine(1, balise & ".b_Final_F", .b_Final_F, contenu)
            Call loWriteLine(1, balise & ".b_U", .b_U, contenu)

            ' The key starts with a lowercase "data_", unlike the other keys. Keep that casing to
            ' match the saved format.
            Call loWriteLine(1, balise & ".data_FlowRate_Type", .Data_FlowRate_Type, contenu)

            Call loWriteLine(1, balise & ".Data_Pin_F", .Data_Pin_F, contenu)
            Call loWriteLine(1, balise & ".Data_Pin_U", .Data_Pin_U, contenu)
            Call loWriteLine(1, balise & ".Data_Pin_ColWidth", .Data_Pin_ColWidth, contenu)
            ' The count is written before its values, so the value lines that follow carry no name
            ' of their own. For example, Data_Pin_Nb = 3 gives the Nb line and then three lines
            ' holding Data_Pin_SI(1), (2) and (3). The values go in the key slot, with contenu
            ' after them.
            Call loWriteLine(1, balise & ".Data_Pin_Nb", .Data_Pin_Nb, contenu)
            ' With a count of 0 or less, only the count line is written. The arrays are read from
            ' index 1, so element 0 is never saved.
            If .Data_Pin_Nb > 0 Then
                For i = 1 To .Data_Pin_Nb
                    Call loWriteLine(1, .Data_Pin_SI(i), contenu, contenu)
                Next i
            End If
            Call loWriteLine(1, balise & ".Data_Pin_Measured", .Data_Pin_Measured, contenu)
            Call loWriteLine(1, balise & ".Data_Pin_Constant", .Data_Pin_Constant, contenu)
            Call loWriteLine(1, balise & ".Data_Pin_Constant_SI", .Data_Pin_Constant_SI, contenu)
            Call loWriteLine(1, balise & ".Data_Pin_Offset_SI", .Data_Pin_Offset_SI, contenu)
            ' The key reads "Data_Pin_OffsetF" with no underscore before F, although the field is
            ' Data_Pin_Offset_F. The other groups' OffsetF keys follow the same pattern.
            Call loWriteLine(1, balise & ".Data_Pin_OffsetF", .Data_Pin_Offset_F, contenu)

            ' Same count-then-values layout as the inlet pressure group. The values come from the
            ' _SI array, while the _F and _U entries are saved beside them and are not applied to
            ' the values.
            Call loWriteLine(1, balise & ".Data_Pout_F", .Data_Pout_F, contenu)
            Call loWriteLine(1, balise & ".Data_Pout_U", .Data_Pout_U, contenu)
            Call loWriteLine(1, balise & ".Data_Pout_ColWidth", .Data_Pout_ColWidth, contenu)
            Call loWriteLine(1, balise & ".Data_Pout_Nb", .Data_Pout_Nb, contenu)
            If .Data_Pout_Nb > 0 Then
                For i = 1 To .Data_Pout_Nb
                    Call loWriteLine(1, .Data_Pout_SI(i), contenu, contenu)
                Next i
            End If
            Call loWriteLine(1, balise & ".Data_Pout_Measured", .Data_Pout_Measured, contenu)
            Call loWriteLine(1, balise & ".Data_Pout_Constant", .Data_Pout_Constant, contenu)
            Call loWriteLine(1, balise & ".Data_Pout_Constant_SI", .Data_Pout_Constant_SI, contenu)
            Call loWriteLine(1, balise & ".Data_Pout_Offset_SI", .Data_Pout_Offset_SI, contenu)
            Call loWriteLine(1, balise & ".Data_Pout_OffsetF", .Data_Pout_Offset_F, contenu)

            Call loWriteLine(1, balise & ".Data_DP_F", .Data_DP_F, contenu)
            Call loWriteLine(1, balise & ".Data_DP_U", .Data_DP_U, contenu)
            Call loWriteLine(1, balise & ".Data_DP_ColWidth", .Data_DP_ColWidth, contenu)
            Call loWriteLine(1, balise & ".Data_DP_Nb", .Data_DP_Nb, contenu)
            If .Data_DP_Nb > 0 Then
                For i = 1 To .Data_DP_Nb
                    Call loWriteLine(1, .Data_DP_SI(i), contenu, contenu)
                Next i
            End If
            ' This group writes Measured and offsets but no Constant entries. Each group has its
            ' own set of trailing fields, so keep each set as it stands.
            Call loWriteLine(1, balise & ".Data_DP_Measured", .Data_DP_Measured, contenu)
            Call loWriteLine(1, balise & ".Data_DP_Offset_SI", .Data_DP_Offset_SI, contenu)
            Call loWriteLine(1, balise & ".Data_DP_OffsetF", .Data_DP_Offset_F, contenu)

            Call loWriteLine(1, balise & ".Data_PQ_F", .Data_PQ_F, contenu)
            Call loWriteLine(1, balise & ".Data_PQ_U", .Data_PQ_U, contenu)
            Call loWriteLine(1, balise & ".Data_PQ_ColWidth", .Data_PQ_ColWidth, contenu)
            Call loWriteLine(1, balise & ".Data_PQ_Nb", .Data_PQ_Nb, contenu)
            If .Data_PQ_Nb > 0 Then
                For i = 1 To .Data_PQ_Nb
                    Call loWriteLine(1, .Data_PQ_SI(i), contenu, contenu)
                Next i
            End If
            ' PQ writes a Type entry where other groups write Measured.
            Call loWriteLine(1, balise & ".Data_PQ_Type", .Data_PQ_Type, contenu)
            Call loWriteLine(1, balise & ".Data_PQ_Constant", .Data_PQ_Constant, contenu)
            Call loWriteLine(1, balise & ".Data_PQ_Constant_SI", .Data_PQ_Constant_SI, contenu)
            Call loWriteLine(1, balise & ".Data_PQ_Offset_SI", .Data_PQ_Offset_SI, contenu)
            Call loWriteLine(1, balise & ".Data_PQ_OffsetF", .Data_PQ_Offset_F, contenu)

            Call loWriteLine(1, balise & ".Data_Patm_F", .Data_Patm_F, contenu)
            Call loWriteLine(1, balise & ".Data_Patm_U", .Data_Patm_U, contenu)
            Call loWriteLine(1, balise & ".Data_Patm_ColWidth", .Data_Patm_ColWidth, contenu)
            Call loWriteLine(1, balise & ".Data_Patm_Nb", .Data_Patm_Nb, contenu)
            If .Data_Patm_Nb > 0 Then
                For i = 1 To .Data_Patm_Nb
                    Call loWriteLine(1, .Data_Patm_SI(i), contenu, contenu)
                Next i
            End If
            ' Patm writes Constant and offsets but no Measured entry.
            Call loWriteLine(1, balise & ".Data_Patm_Constant", .Data_Patm_Constant, contenu)
            Call loWriteLine(1, balise & ".Data_Patm_Constant_SI", .Data_Patm_Constant_SI, contenu)
            Call loWriteLine(1, balise & ".Data_Patm_Offset_SI", .Data_Patm_Offset_SI, contenu)
            Call loWriteLine(1, balise & ".Data_Patm_OffsetF", .Data_Patm_Offset_F, contenu)

            Call loWriteLine(1, balise & ".Data_Qmass_F", .Data_Qmass_F, contenu)
            Call loWriteLine(1, balise & ".Data_Qmass_U", .Data_Qmass_U, contenu)
            Call loWriteLine(1, balise & ".Data_Qmass_ColWidth", .Data_Qmass_ColWidth, contenu)
            Call loWriteLine(1, balise & ".Data_Qmass_Nb", .Data_Qmass_Nb, contenu)
            If .Data_Qmass_Nb > 0 Then
                For i = 1 To .Data_Qmass_Nb
                    Call loWriteLine(1, .Data_Qmass_SI(i), contenu, contenu)
                Next i
            End If
            ' The flow groups write only offsets after their values.
            Call loWriteLine(1, balise & ".Data_Qmass_Offset_SI", .Data_Qmass_Offset_SI, contenu)
            Call loWriteLine(1, balise & ".Data_Qmass_OffsetF", .Data_Qmass_Offset_F, contenu)

            Call loWriteLine(1, balise & ".Data_Qvol_F", .Data_Qvol_F, contenu)
            Call loWriteLine(1, balise & ".Data_Qvol_U", .Data_Qvol_U, contenu)
            Call loWriteLine(1, balise & ".Data_Qvol_ColWidth", .Data_Qvol_ColWidth, contenu)
            Call loWriteLine(1, balise & ".Data_Qvol_Nb", .Data_Qvol_Nb, contenu)
            If .Data_Qvol_Nb > 0 Then
                For i = 1 To .Data_Qvol_Nb
                    Call loWriteLine(1, .Data_Qvol_SI(i), contenu, contenu)
                Next i
            End If
            Call loWriteLine(1, balise & ".Data_Qvol_Offset_SI", .Data_Qvol_Offset_SI, contenu)
            Call loWriteLine(1, balise & ".Data_Qvol_OffsetF", .Data_Qvol_Offset_F, contenu)

            Call loWriteLine(1, balise & ".Data_Tin_F", .Data_Tin_F, contenu)
            Call loWriteLine(1, balise & ".Data_Tin_U", .Data_Tin_U, contenu)
            Call loWriteLine(1, balise & ".Data_Tin_ColWidth", .Data_Tin_ColWidth, contenu)
            Call loWriteLine(1, balise & ".Data_Tin_Nb", .Data_Tin_Nb, contenu)
            If .Data_Tin_Nb > 0 Then
                For i = 1 To .Data_Tin_Nb
                    Call loWriteLine(1, .Data_Tin_SI(i), contenu, contenu)
                Next i
            End If
            ' The temperature groups write Measured and Constant entries but no offsets.
            Call loWriteLine(1, balise & ".Data_Tin_Measured", .Data_Tin_Measured, contenu)
            Call loWriteLine(1, balise & ".Data_Tin_Constant", .Data_Tin_Constant, contenu)
            Call loWriteLine(1, balise & ".Data_Tin_Constant_SI", .Data_Tin_Constant_SI, contenu)

            Call loWriteLine(1, balise & ".Data_Tout_F", .Data_Tout_F, contenu)
            Call loWriteLine(1, balise & ".Data_Tout_U", .Data_Tout_U, contenu)
            Call loWriteLine(1, balise & ".Data_Tout_ColWidth", .Data_Tout_ColWidth, contenu)
            Call loWriteLine(1, balise & ".Data_Tout_Nb", .Data_Tout_Nb, contenu)
            If .Data_Tout_Nb > 0 Then
                For i = 1 To .Data_Tout_Nb
                    Call loWriteLine(1, .Data_Tout_SI(i), contenu, contenu)
                Next i
            End If
            Call loWriteLine(1, balise & ".Data_Tout_Measured", .Data_Tout_Measured, contenu)
            Call loWriteLine(1, balise & ".Data_Tout_Constant", .Data_Tout_Constant, contenu)
            Call loWriteLine(1, balise & ".Data_Tout_Constant_SI", .Data_Tout_Constant_SI, contenu)

            ' Saved apart from the per-series counts above.
            Call loWriteLine(1, balise & ".Number_Of_Points", .Number_Of_Points, contenu)
            Call loWriteLine(1, balise & ".FirstCol_ColWidth", .FirstCol_ColWidth, contenu)

            Call loWriteLine(1, balise & ".Data_Day_ColWidth", .Data_Day_ColWidth, contenu)
            Call loWriteLine(1, balise & ".Data_Day_Nb", .Data_Day_Nb, contenu)
            If .Data_Day_Nb > 0 Then
                For i = 1 To .Data_Day_Nb
                    ' Unlike the numeric series, these lines put the index i in the key slot and
                    ' the stored entry as the value. Day, Hour, Comments and Symbols all use this
                    ' layout.
                    Call loWriteLine(1, i, .Data_Day(i), contenu)
                Next i
            End If

            Call loWriteLine(1, balise & ".Data_Hour_ColWidth", .Data_Hour_ColWidth, contenu)
            Call loWriteLine(1, balise & ".Data_Hour_Nb", .Data_Hour_Nb, contenu)
            If .Data_Hour_Nb > 0 Then
                For i = 1 To .Data_Hour_Nb
                    Call loWriteLine(1, i, .Data_Hour(i), contenu)
                Next i
            End If

            Call loWriteLine(1, balise & ".Data_Comments_ColWidth", .Data_Comments_ColWidth, contenu)
            Call loWriteLine(1, balise & ".Data_Comments_Nb", .Data_Comments_Nb, contenu)
            If .Data_Comments_Nb > 0 Then
                For i = 1 To .Data_Comments_Nb
                    Call loWriteLine(1, i, .Data_Comments(i), contenu)
                Next i
            End If

            Call loWriteLine(1, balise & ".Data_Symbols_ColWidth", .Data_Symbols_ColWidth, contenu)
            Call loWriteLine(1, balise & ".Data_Symbols_Nb", .Data_Symbols_Nb, contenu)
            If .Data_Symbols_Nb > 0 Then
                For i = 1 To .Data_Symbols_Nb
                    Call loWriteLine(1, i, .Data_Symbols(i), contenu)
                Next i
            End If

            ' Tubing_Nb is written before the entries it counts, together with the shared format
            ' and unit fields.
            Call loWriteLine(1, balise & ".Tubing_Nb", .Tubing_Nb, contenu)
            Call loWriteLine(1, balise & ".Tubing_Diameter_F", .Tubing_Diameter_F, contenu)
            Call loWriteLine(1, balise & ".Tubing_Diameter_U", .Tubing_Diameter_U, contenu)
            ' The key uses a lowercase "length" while the field is Tubing_Length_F. The same holds
            ' for the _U key and the per-entry keys below.
            Call loWriteLine(1, balise & ".Tubing_length_F", .Tubing_Length_F, contenu)
            Call loWriteLine(1, balise & ".Tubing_length_U", .Tubing_Length_U, contenu)
            ' There is no guard here, but For 1 To 0 runs zero times, so a zero count writes no
            ' entries. Each entry is named by its index: Tubing_Nb = 2 writes
            ' Tubing_Diameter_SI_1, Tubing_length_SI_1, Tubing_Diameter_SI_2 and
            ' Tubing_length_SI_2, in that order.
            For i = 1 To .Tubing_Nb
                Call loWriteLine(1, balise & ".Tubing_Diameter_SI_" & i, .Tubing_Diameter_SI(i), contenu)
                Call loWriteLine(1, balise & ".Tubing_length_SI_" & i, .Tubing_Length_SI(i), contenu)
            Next i

            Call loWriteLine(1, balise & ".Tubing_Poiseuille", .Tubing_Poiseuille, contenu)

            ' Chart flags come last in the section, after all series and tubing data.
            Call loWriteLine(1, balise & ".Curve_Impossible", .Curve_Impossible, contenu)
            Call loWriteLine(1, balise & ".Curve_Impossible_P_in_out", .Curve_Impossible_P_in_out, contenu)
            Call loWriteLine(1, balise & ".Curve_Impossible_Patm", .Curve_Impossible_Patm, contenu)
            Call loWriteLine(1, balise & ".Curve_Impossible_Pq", .Curve_Impossible_Pq, contenu)
            Call loWriteLine(1, balise & ".Curve_Impossible_Temperature", .Curve_Impossible_Temperature, contenu)
        End With

    End Sub

End Module
