' Restores the permeability state from a saved file into the shared Permeability structure,
' reading each value by a key made of the "PERM_Permeability" prefix and a field name.
' GetFile_Balise runs first, and the routine stops if Navigation.SuccesGetData is False. After
' that, single values go through GetData_Balise, numeric columns through GetNum_balise and text
' columns through GetString_balise, and each column is sized from a count read just before it.
' Once everything is read, it copies the initial results into the current ones, sets the GEN_Info
' subcategory from the experiment type and rescales column widths for files below version 7.
' Option Compare Text makes the string comparison in this module ignore case.
Option Compare Text

Partial Module PERM_OpenSave

    ''' <summary>
    ''' Takes no arguments and returns nothing: its input is the file chosen through GetFile_Balise,
    ''' and its output is the Permeability structure plus GEN_Info.SousCategorie, both shared beyond
    ''' this routine.
    ''' </summary>
    Public Sub PERMOpen_Permeability()

        ' balise is assigned here rather than declared, and its value is the prefix of every key
        ' built below, so changing it changes which stored entries are found.
        balise = "PERM_Permeability"
        Call GetFile_Balise(balise)
        ' The file step must succeed before any field is read; on failure the sub returns at once
        ' and Permeability keeps whatever it held before.
        If Navigation.SuccesGetData = False Then Exit Sub


        '-----Navigation
        With Permeability
            ' Each GetData_Balise call pairs a key with the field it fills. The key text is what
            ' is matched, so keys must stay spelled as the stored entries are, even where they
            ' differ in case from the field, as .Calcul_rho_Ref does.
            Call GetData_Balise(balise & ".Side_Frame_Visible", .Side_Frame_Visible, Nothing)
            Call GetData_Balise(balise & ".Type_Experiment", .Type_Experiment, Nothing)
            Call GetData_Balise(balise & ".Validated", .Validated, Nothing)

            '-----Definition
            Call GetData_Balise(balise & ".Type_Fluid", .Type_Fluid, Nothing)

            'autoriser recalcul
            Call GetData_Balise(balise & ".Calcul_Qmax_Default", .Calcul_Qmax_Default, Nothing)
            Call GetData_Balise(balise & ".Calcul_Qmax_SI", .Calcul_Qmax_SI, Nothing)
            Call GetData_Balise(balise & ".Calcul_Qmax_F", .Calcul_Qmax_F, Nothing)
            Call GetData_Balise(balise & ".Calcul_Qmax_U", .Calcul_Qmax_U, Nothing)

            Call GetData_Balise(balise & ".Calcul_DisplayTemp_SI", .Calcul_DisplayTemp_SI, Nothing)
            Call GetData_Balise(balise & ".Calcul_DisplayTemp_F", .Calcul_DisplayTemp_F, Nothing)
            Call GetData_Balise(balise & ".Calcul_DisplayTemp_U", .Calcul_DisplayTemp_U, Nothing)

            Call GetData_Balise(balise & ".Calcul_rho_Ref", .Calcul_Rho_Ref, Nothing)
            Call GetData_Balise(balise & ".Calcul_Mu_Ref", .Calcul_Mu_Ref, Nothing)
            Call GetData_Balise(balise & ".Calcul_Q_Ref", .Calcul_Q_Ref, Nothing)
            Call GetData_Balise(balise & ".Calcul_P_Ref", .Calcul_P_Ref, Nothing)
            Call GetData_Balise(balise & ".Calcul_K_Ref", .Calcul_K_Ref, Nothing)

            ' The stored key is .Tubing while the field is Tubing_Renamed; only the key text is
            ' used in the lookup.
            Call GetData_Balise(balise & ".Tubing", .Tubing_Renamed, Nothing)
            Call GetData_Balise(balise & ".Inertia", .Inertia, Nothing)
            Call GetData_Balise(balise & ".Klinkenberg", .Klinkenberg, Nothing)
            Call GetData_Balise(balise & ".Temperature", .Temperature, Nothing)
            Call GetData_Balise(balise & ".Ecart_F", .Ecart_F, Nothing)
            Call GetData_Balise(balise & ".Ecart", .Ecart, Nothing)

            '-----Results
            '   Regression lineaire
            Call GetData_Balise(balise & ".Offset_Initial_SI", .Offset_Initial_SI, Nothing)
            Call GetData_Balise(balise & ".Offset_Initial_F", .Offset_Initial_F, Nothing)
            Call GetData_Balise(balise & ".Offset_Final_SI", .Offset_Final_SI, Nothing)
            Call GetData_Balise(balise & ".Offset_Final_F", .Offset_Final_F, Nothing)
            Call GetData_Balise(balise & ".Offset_U", .Offset_U, Nothing)
            Call GetData_Balise(balise & ".K_Initial_SI", .K_Initial_SI, Nothing)
            Call GetData_Balise(balise & ".K_Initial_F", .K_Initial_F, Nothing)
            Call GetData_Balise(balise & ".K_Final_SI", .K_Final_SI, Nothing)
            Call GetData_Balise(balise & ".K_Final_F", .K_Final_F, Nothing)
            Call GetData_Balise(balise & ".K_U", .K_U, Nothing)
            Call GetData_Balise(balise & ".beta_Initial_SI", .beta_Initial_SI, Nothing)
            Call GetData_Balise(balise & ".beta_Initial_F", .beta_Initial_F, Nothing)
            Call GetData_Balise(balise & ".beta_Final_SI", .beta_Final_SI, Nothing)
            Call GetData_Balise(balise & ".beta_Final_F", .beta_Final_F, Nothing)
            Call GetData_Balise(balise & ".beta_U", .beta_U, Nothing)
            Call GetData_Balise(balise & ".Beta_Re_SI", .Beta_Re_SI, Nothing)
            Call GetData_Balise(balise & ".Beta_Re_F", .Beta_Re_F, Nothing)
            Call GetData_Balise(balise & ".b_Initial_SI", .b_Initial_SI, Nothing)
            Call GetData_Balise(balise & ".b_Initial_F", .b_Initial_F, Nothing)
            Call GetData_Balise(balise & ".b_Final_SI", .b_Final_SI, Nothing)
            Call GetData_Balise(balise & ".b_Final_F", .b_Final_F, Nothing)
            Call GetData_Balise(balise & ".b_U", .b_U, Nothing)

            ' The current SI offset, K, beta and b are set from the initial values just read, not
            ' from the final ones, so after opening the working values equal the initial ones.
            ' These lines must stay after the reads of the *_Initial_SI values, or they would copy
            ' stale numbers.
            .Offset_SI = .Offset_Initial_SI
            .K_SI = .K_Initial_SI
            .beta_SI = .beta_Initial_SI
            .b_SI = .b_Initial_SI

            '-----Data Flow
            Call GetData_Balise(balise & ".data_FlowRate_Type", .Data_FlowRate_Type, Nothing)

            'Pin
            Call GetData_Balise(balise & ".Data_Pin_F", .Data_Pin_F, Nothing)
            Call GetData_Balise(balise & ".Data_Pin_U", .Data_Pin_U, Nothing)
            Call GetData_Balise(balise & ".Data_Pin_ColWidth", .Data_Pin_ColWidth, Nothing)
            Call GetData_Balise(balise & ".Data_Pin_Nb", .Data_Pin_Nb, Nothing)
            ' The count is read first because it sets the array size: a count of 5 gives ReDim
            ' .Data_Pin_SI(5), indices 0 to 5, six slots. The values are then read under the same
            ' _Nb key, with 1 passed to GetNum_balise. When the count is 0 the array is not
            ' resized, so it keeps any contents from before; otherwise ReDim without Preserve
            ' drops the old contents.
            If .Data_Pin_Nb <> 0 Then
                ReDim .Data_Pin_SI(.Data_Pin_Nb)
                Call GetNum_balise(balise & ".Data_Pin_Nb", .Data_Pin_SI, 1)
            End If

            ' The Measured flag, constant and offsets are read whatever the count, so they are
            ' restored even when the column array is left as it was.
            Call GetData_Balise(balise & ".Data_Pin_Measured", .Data_Pin_Measured, Nothing)
            Call GetData_Balise(balise & ".Data_Pin_Constant", .Data_Pin_Constant, Nothing)
            Call GetData_Balise(balise & ".Data_Pin_Constant_SI", .Data_Pin_Constant_SI, Nothing)
            Call GetData_Balise(balise & ".Data_Pin_Offset_F", .Data_Pin_Offset_F, Nothing)
            Call GetData_Balise(balise & ".Data_Pin_Offset_SI", .Data_Pin_Offset_SI, Nothing)

            'Pout
            Call GetData_Balise(balise & ".Data_Pout_F", .Data_Pout_F, Nothing)
            Call GetData_Balise(balise & ".Data_Pout_U", .Data_Pout_U, Nothing)
            Call GetData_Balise(balise & ".Data_Pout_ColWidth", .Data_Pout_ColWidth, Nothing)
            Call GetData_Balise(balise & ".Data_Pout_Nb", .Data_Pout_Nb, Nothing)
            If .Data_Pout_Nb <> 0 Then
                ReDim .Data_Pout_SI(.Data_Pout_Nb)
                ' Pout follows the same pattern as Pin: count, resize to count + 1 slots, then
                ' values under the .Data_Pout_Nb key.
                Call GetNum_balise(balise & ".Data_Pout_Nb", .Data_Pout_SI, 1)
            End If

            Call GetData_Balise(balise & ".Data_Pout_Measured", .Data_Pout_Measured, Nothing)
            Call GetData_Balise(balise & ".Data_Pout_Constant", .Data_Pout_Constant, Nothing)
            Call GetData_Balise(balise & ".Data_Pout_Constant_SI", .Data_Pout_Constant_SI, Nothing)
            Call GetData_Balise(balise & ".Data_Pout_Offset_F", .Data_Pout_Offset_F, Nothing)
            Call GetData_Balise(balise & ".Data_Pout_Offset_SI", .Data_Pout_Offset_SI, Nothing)

            'DP
            Call GetData_Balise(balise & ".Data_DP_F", .Data_DP_F, Nothing)
            Call GetData_Balise(balise & ".Data_DP_U", .Data_DP_U, Nothing)
            Call GetData_Balise(balise & ".Data_DP_ColWidth", .Data_DP_ColWidth, Nothing)
            Call GetData_Balise(balise & ".Data_DP_Nb", .Data_DP_Nb, Nothing)
            If .Data_DP_Nb <> 0 Then
                ReDim .Data_DP_SI(.Data_DP_Nb)
                Call GetNum_balise(balise & ".Data_DP_Nb", .Data_DP_SI, 1)
            End If

            ' Unlike Pin and Pout, the DP group stores no constant value, only the Measured flag
            ' and the offsets.
            Call GetData_Balise(balise & ".Data_DP_Measured", .Data_DP_Measured, Nothing)
            Call GetData_Balise(balise & ".Data_DP_Offset_F", .Data_DP_Offset_F, Nothing)
            Call GetData_Balise(balise & ".Data_DP_Offset_SI", .Data_DP_Offset_SI, Nothing)

            'PQ
            Call GetData_Balise(balise & ".Data_PQ_F", .Data_PQ_F, Nothing)
            Call GetData_Balise(balise & ".Data_PQ_U", .Data_PQ_U, Nothing)
            Call GetData_Balise(balise & ".Data_PQ_ColWidth", .Data_PQ_ColWidth, Nothing)
            Call GetData_Balise(balise & ".Data_PQ_Nb", .Data_PQ_Nb, Nothing)
            If .Data_PQ_Nb <> 0 Then
                ReDim .Data_PQ_SI(.Data_PQ_Nb)
                Call GetNum_balise(balise & ".Data_PQ_Nb", .Data_PQ_SI, 1)
            End If

            ' PQ reads a type where the pressure groups read a Measured flag.
            Call GetData_Balise(balise & ".Data_PQ_Type", .Data_PQ_Type, Nothing)
            Call GetData_Balise(balise & ".Data_PQ_Constant", .Data_PQ_Constant, Nothing)
            Call GetData_Balise(balise & ".Data_PQ_Constant_SI", .Data_PQ_Constant_SI, Nothing)
            Call GetData_Balise(balise & ".Data_PQ_Offset_F", .Data_PQ_Offset_F, Nothing)
            Call GetData_Balise(balise & ".Data_PQ_Offset_SI", .Data_PQ_Offset_SI, Nothing)

            'Patm
            Call GetData_Balise(balise & ".Data_Patm_F", .Data_Patm_F, Nothing)
            Call GetData_Balise(balise & ".Data_Patm_U", .Data_Patm_U, Nothing)
            Call GetData_Balise(balise & ".Data_Patm_ColWidth", .Data_Patm_ColWidth, Nothing)
            Call GetData_Balise(balise & ".Data_Patm_Nb", .Data_Patm_Nb, Nothing)
            If .Data_Patm_Nb <> 0 Then
                ReDim .Data_Patm_SI(.Data_Patm_Nb)
                Call GetNum_balise(balise & ".Data_Patm_Nb", .Data_Patm_SI, 1)
            End If

            ' Patm has neither a Measured flag nor a type; only the constant and the offsets
            ' follow its column.
            Call GetData_Balise(balise & ".Data_Patm_Constant", .Data_Patm_Constant, Nothing)
            Call GetData_Balise(balise & ".Data_Patm_Constant_SI", .Data_Patm_Constant_SI, Nothing)
            Call GetData_Balise(balise & ".Data_Patm_Offset_F", .Data_Patm_Offset_F, Nothing)
            Call GetData_Balise(balise & ".Data_Patm_Offset_SI", .Data_Patm_Offset_SI, Nothing)

            'Qmass
            Call GetData_Balise(balise & ".Data_Qmass_F", .Data_Qmass_F, Nothing)
            Call GetData_Balise(balise & ".Data_Qmass_U", .Data_Qmass_U, Nothing)
            Call GetData_Balise(balise & ".Data_Qmass_ColWidth", .Data_Qmass_ColWidth, Nothing)
            Call GetData_Balise(balise & ".Data_Qmass_Nb", .Data_Qmass_Nb, Nothing)
            If .Data_Qmass_Nb <> 0 Then
                ReDim .Data_Qmass_SI(.Data_Qmass_Nb)
                Call GetNum_balise(balise & ".Data_Qmass_Nb", .Data_Qmass_SI, 1)
            End If

            ' Both flow-rate columns keep only offsets beyond their column data.
            Call GetData_Balise(balise & ".Data_Qmass_Offset_F", .Data_Qmass_Offset_F, Nothing)
            Call GetData_Balise(balise & ".Data_Qmass_Offset_SI", .Data_Qmass_Offset_SI, Nothing)

            'Qvol
            Call GetData_Balise(balise & ".Data_Qvol_F", .Data_Qvol_F, Nothing)
            Call GetData_Balise(balise & ".Data_Qvol_U", .Data_Qvol_U, Nothing)
            Call GetData_Balise(balise & ".Data_Qvol_ColWidth", .Data_Qvol_ColWidth, Nothing)
            Call GetData_Balise(balise & ".Data_Qvol_Nb", .Data_Qvol_Nb, Nothing)
            If .Data_Qvol_Nb <> 0 Then
                ReDim .Data_Qvol_SI(.Data_Qvol_Nb)
                Call GetNum_balise(balise & ".Data_Qvol_Nb", .Data_Qvol_SI, 1)
            End If

            Call GetData_Balise(balise & ".Data_Qvol_Offset_F", .Data_Qvol_Offset_F, Nothing)
            Call GetData_Balise(balise & ".Data_Qvol_Offset_SI", .Data_Qvol_Offset_SI, Nothing)

            'Tin
            Call GetData_Balise(balise & ".Data_Tin_F", .Data_Tin_F, Nothing)
            Call GetData_Balise(balise & ".Data_Tin_U", .Data_Tin_U, Nothing)
            Call GetData_Balise(balise & ".Data_Tin_ColWidth", .Data_Tin_ColWidth, Nothing)
            Call GetData_Balise(balise & ".Data_Tin_Nb", .Data_Tin_Nb, Nothing)
            If .Data_Tin_Nb <> 0 Then
                ReDim .Data_Tin_SI(.Data_Tin_Nb)
                Call GetNum_balise(balise & ".Data_Tin_Nb", .Data_Tin_SI, 1)
            End If

            ' The temperature groups store Measured and constant values but no offset.
            Call GetData_Balise(balise & ".Data_Tin_Measured", .Data_Tin_Measured, Nothing)
            Call GetData_Balise(balise & ".Data_Tin_Constant", .Data_Tin_Constant, Nothing)
            Call GetData_Balise(balise & ".Data_Tin_Constant_SI", .Data_Tin_Constant_SI, Nothing)

            'Tout
            Call GetData_Balise(balise & ".Data_Tout_F", .Data_Tout_F, Nothing)
            Call GetData_Balise(balise & ".Data_Tout_U", .Data_Tout_U, Nothing)
            Call GetData_Balise(balise & ".Data_Tout_ColWidth", .Data_Tout_ColWidth, Nothing)
            Call GetData_Balise(balise & ".Data_Tout_Nb", .Data_Tout_Nb, Nothing)
            If .Data_Tout_Nb <> 0 Then
                ReDim .Data_Tout_SI(.Data_Tout_Nb)
                Call GetNum_balise(balise & ".Data_Tout_Nb", .Data_Tout_SI, 1)
            End If

            Call GetData_Balise(balise & ".Data_Tout_Measured", .Data_Tout_Measured, Nothing)
            Call GetData_Balise(balise & ".Data_Tout_Constant", .Data_Tout_Constant, Nothing)
            Call GetData_Balise(balise & ".Data_Tout_Constant_SI", .Data_Tout_Constant_SI, Nothing)


            ' Number_Of_Points is read as a value of its own; nothing here compares it with the
            ' per-column counts.
            Call GetData_Balise(balise & ".Number_Of_Points", .Number_Of_Points, Nothing)

            ' FirstCol_ColWidth has no column data of its own; it is one of the widths rescaled at
            ' the end.
            Call GetData_Balise(balise & ".FirstCol_ColWidth", .FirstCol_ColWidth, Nothing)

            'Day
            Call GetData_Balise(balise & ".Data_Day_ColWidth", .Data_Day_ColWidth, Nothing)
            Call GetData_Balise(balise & ".Data_Day_Nb", .Data_Day_Nb, Nothing)
            ' Text columns are sized the same way from their count and read with GetString_balise,
            ' which takes no start argument; a count of 0 leaves the array unchanged here too.
            If .Data_Day_Nb <> 0 Then
                ReDim .Data_Day(.Data_Day_Nb)
                Call GetString_balise(balise & ".Data_Day_Nb", .Data_Day)
            End If

            'Hour
            Call GetData_Balise(balise & ".Data_Hour_ColWidth", .Data_Hour_ColWidth, Nothing)
            Call GetData_Balise(balise & ".Data_Hour_Nb", .Data_Hour_Nb, Nothing)
            If .Data_Hour_Nb <> 0 Then
                ReDim .Data_Hour(.Data_Hour_Nb)
                Call GetString_balise(balise & ".Data_Hour_Nb", .Data_Hour)
            End If

            'comments
            Call GetData_Balise(balise & ".Data_Comments_ColWidth", .Data_Comments_ColWidth, Nothing)
            Call GetData_Balise(balise & ".Data_Comments_Nb", .Data_Comments_Nb, Nothing)
            If .Data_Comments_Nb <> 0 Then
                ReDim .Data_Comments(.Data_Comments_Nb)
                Call GetString_balise(balise & ".Data_Comments_Nb", .Data_Comments)
            End If


            ' Symbols is read like the other text columns, and its width is also rescaled below.
            Call GetData_Balise(balise & ".Data_Symbols_ColWidth", .Data_Symbols_ColWidth, Nothing)
            Call GetData_Balise(balise & ".Data_Symbols_Nb", .Data_Symbols_Nb, Nothing)
            If .Data_Symbols_Nb <> 0 Then
                ReDim .Data_Symbols(.Data_Symbols_Nb)
                Call GetString_balise(balise & ".Data_Symbols_Nb", .Data_Symbols)
            End If

            'Tubing
            Call GetData_Balise(balise & ".Tubing_Nb", .Tubing_Nb, Nothing)
            ' The arrays are sized, and the _F and _U values for diameter and length are read,
            ' only when the count is non-zero. With no tubing, those four fields keep their
            ' earlier values.
            If .Tubing_Nb <> 0 Then
                ReDim .Tubing_Diameter_SI(.Tubing_Nb)
                ReDim .Tubing_Length_SI(.Tubing_Nb)
                Call GetData_Balise(balise & ".Tubing_Diameter_F", .Tubing_Diameter_F, Nothing)
                Call GetData_Balise(balise & ".Tubing_Diameter_U", .Tubing_Diameter_U, Nothing)
                Call GetData_Balise(balise & ".Tubing_length_F", .Tubing_Length_F, Nothing)
                Call GetData_Balise(balise & ".Tubing_length_U", .Tubing_Length_U, Nothing)
                ' Each segment has numbered keys. With Tubing_Nb = 2, the keys read are
                ' .Tubing_Diameter_SI_1, .Tubing_length_SI_1, .Tubing_Diameter_SI_2 and
                ' .Tubing_length_SI_2; slot 0 of each array is not filled by this loop.
                For I = 1 To .Tubing_Nb
                    Call GetData_Balise(balise & ".Tubing_Diameter_SI_" & I, .Tubing_Diameter_SI(I), Nothing)
                    Call GetData_Balise(balise & ".Tubing_length_SI_" & I, .Tubing_Length_SI(I), Nothing)
                Next
            End If

            ' Tubing_Poiseuille is read whatever the tubing count.
            Call GetData_Balise(balise & ".Tubing_Poiseuille", .Tubing_Poiseuille, Nothing)

            '-----Graphs
            Call GetData_Balise(balise & ".Curve_Impossible", .Curve_Impossible, Nothing)
            Call GetData_Balise(balise & ".Curve_Impossible_P_in_out", .Curve_Impossible_P_in_out, Nothing)
            Call GetData_Balise(balise & ".Curve_Impossible_Patm", .Curve_Impossible_Patm, Nothing)
            Call GetData_Balise(balise & ".Curve_Impossible_Pq", .Curve_Impossible_Pq, Nothing)
            Call GetData_Balise(balise & ".Curve_Impossible_Temperature", .Curve_Impossible_Temperature, Nothing)

            ' Under Option Compare Text this test ignores case, so "SteadyState" also gives "SS".
            ' Any other value, an empty one included, gives "USS".
            If .Type_Experiment = "steadystate" Then
                GEN_Info.SousCategorie = "SS"
            Else
                GEN_Info.SousCategorie = "USS"
            End If

            ' Widths from files below version 7 are divided by 15 and rounded with CInt; for
            ' example, 1440 becomes 96 and 1500 becomes 100. This sub does not set
            ' GEN_Info.Version, so the test uses whatever value is present when it runs. The block
            ' must stay after all the reads, and it lists each of the 14 ColWidth fields read
            ' above, so a new width field needs a line here as well.
            If GEN_Info.Version < 7 Then
                .Data_Comments_ColWidth = CInt(.Data_Comments_ColWidth / 15)
                .Data_Day_ColWidth = CInt(.Data_Day_ColWidth / 15)
                .Data_DP_ColWidth = CInt(.Data_DP_ColWidth / 15)
                .Data_Hour_ColWidth = CInt(.Data_Hour_ColWidth / 15)
                .Data_Patm_ColWidth = CInt(.Data_Patm_ColWidth / 15)
                .Data_Pin_ColWidth = CInt(.Data_Pin_ColWidth / 15)
                .Data_Pout_ColWidth = CInt(.Data_Pout_ColWidth / 15)
                .Data_PQ_ColWidth = CInt(.Data_PQ_ColWidth / 15)
                .Data_Qmass_ColWidth = CInt(.Data_Qmass_ColWidth / 15)
                .Data_Qvol_ColWidth = CInt(.Data_Qvol_ColWidth / 15)
                .Data_Symbols_ColWidth = CInt(.Data_Symbols_ColWidth / 15)
                .Data_Tin_ColWidth = CInt(.Data_Tin_ColWidth / 15)
                .Data_Tout_ColWidth = CInt(.Data_Tout_ColWidth / 15)
                .FirstCol_ColWidth = CInt(.FirstCol_ColWidth / 15)
            End If
        End With
    End Sub
End Module
