' Loads a permeability project from the open project file into module-level state: the
' permeability set-up sections, the fluid, the acquisition settings and, for each series index,
' whichever point, graph and fit records GEN_FlagOpenSave marks as present. PERMOpen_Open reads
' everything in a fixed order and closes file number 1 at the end or on error.
' PERMOpen_Load_DarcyPress_Model reads only the set-up sections, then copies the current project's
' data-point fields back by reflection. Arrays of Permeability_USS go through PERMOpen_USS_Array,
' which rebuilds numeric arrays from a bounds string and a value string and fills string arrays
' one element at a time. Option Compare Text makes the category and fit-type string tests below
' case-insensitive.
Option Compare Text

Imports QUARIDOR.QUARIDOR_GEN_GESTION
Imports QUARIDOR.GEN_OpenSave
Imports QUARIDOR.DAQ_OpenSave
Imports QUARIDOR.GEN_Gestion_Fit

Partial Module PERM_OpenSave

    'Adapted 18/01/10
    Dim PERM_Pref As String

    'Modif Saving 29-06-2011:
    'pb closing files in network
    Public Sub PERMOpen_Open()

        'Adapted 18/01/10
        'Modified 13/05/10 Saving adapted 13/04/10
        On Error GoTo err_
        'File Open

        'Modif Saving 29-06-2011:
        'pb closing files in network
        Call PERMOpen_Permeability()
        ' Permeability_USS is read after Permeability and before the correlation. If its section
        ' is missing, the read is skipped without raising an error and the fields keep their
        ' previous values.
        Call PERMOpen_Permeability_USS()
        Call PERMOpen_Klinken_Correl()

        ' The fluid comes from its own section, under the key PermFluid.
        Call GENOpen_Fluid(PermFluid, "PermFluid")

        ' A viscosity below 1e-30 is treated as no usable fluid having been read under PermFluid.
        ' In that case PERMOpen_PermFluid gets a second chance to fill PermFluid.
        If PermFluid.Viscosity_SI < 10 ^ -30 Then
            Call PERMOpen_PermFluid()
        End If

        ' An empty fluid type is filled from the permeability set-up. This is why this step has to
        ' run after PERMOpen_Permeability.
        If PermFluid.Type_Fluid = "" Then
            PermFluid.Type_Fluid = Permeability.Type_Fluid
        End If

        Dim indiceBoucle As Integer

        Call DAQopen_DAQ()
        Call DAQopen_LED()

        Call DAQopen_Channel(Channel, "Channel")
        ' Reset to False before the data points are read, so a value left from an earlier load
        ' does not carry over.
        Navigation.FlagBigFile_Warning = False
        ' Each series index from 1 to GEN_IndexMax is visited. A record is read only when its
        ' GEN_FlagOpenSave flag for that index is True, and its key is the record name with the
        ' index appended: for index 3 the edit points come from PERM_EditPoints_3.
        For indiceBoucle = 1 To GEN_IndexMax

            With GEN_FlagOpenSave

                If .Datapoints(indiceBoucle) = True Then
                    Call GENOpen_DataPoints(VAR_DataPoints(indiceBoucle), "PERM_DataPoints_" & indiceBoucle)
                End If
                If .Datapoints_Added(indiceBoucle) = True Then
                    Call GENOpen_DataPoints(VAR_DataPoints_Added(indiceBoucle), "PERM_DataPoints_Added_" & indiceBoucle)
                End If
                If .EditPoints(indiceBoucle) = True Then
                    Call GENOpen_EditPoints(VAR_EditPoints(indiceBoucle), "PERM_EditPoints_" & indiceBoucle)
                End If

                If .InfoGraph_XY(indiceBoucle) = True Then
                    Call GENOpen_InfoGraph(VAR_InfoGraph_XY(indiceBoucle), "PERM_InfoGraph_XY_" & indiceBoucle)
                End If

                If .InfoGraph_EditPoints(indiceBoucle) = True Then
                    Call GENOpen_InfoGraph(VAR_InfoGraph_EditPoints(indiceBoucle), "PERM_InfoGraph_EditPoints_" & indiceBoucle)
                End If

                If .InfoProperties(indiceBoucle) = True Then
                    Call GENOpen_InfoProperties(VAR_InfoProperties(indiceBoucle), "PERM_InfoProperties_" & indiceBoucle)
                End If

                If .DisplayGraph_EditPoints(indiceBoucle) = True Then
                    Call GENOpen_DisplayGraph(VAR_DisplayGraph_EditPoints(indiceBoucle), "PERM_DisplayGraph_EditPoints_" & indiceBoucle)
                End If

                If .DisplayGraph_XY(indiceBoucle) = True Then
                    Call GENOpen_DisplayGraph(VAR_DisplayGraph_XY(indiceBoucle), "PERM_DisplayGraph_XY_" & indiceBoucle)
                End If

                If .SplinesFit(indiceBoucle) = True Then
                    Call GENOpen_SplinesFit(VAR_splinesfit(indiceBoucle), "PERM_SplinesFit_" & indiceBoucle)
                End If

                ' The linear spline fit has no saved record of its own. It is recomputed from the
                ' loaded data instead, and GEN_CalculFit_Fit works on the global Indice, so Indice
                ' is set to the loop index first.
                If .SplinesFit_Linear(indiceBoucle) = True Then
                    Indice = indiceBoucle

                    ' VAR_InfoProperties for this index has already been read earlier in the same
                    ' pass, which is why this test must stay after the InfoProperties record.
                    ' Under Option Compare Text, "Linear" also matches.
                    If VAR_InfoProperties(Indice).Analytical_Type = "linear" Then
                        Call GEN_CalculFit_Fit()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    End If

                End If

                ' Each fit type has its own flag and key, so several fits can be read back for the
                ' same series index.
                If .POWERFIT(indiceBoucle) = True Then
                    Call GENOpen_PowerFit(VAR_PowerFit(indiceBoucle), "PERM_PowerFit_" & indiceBoucle)
                End If
                If .MODPOWERFIT(indiceBoucle) = True Then
                    Call GENOpen_ModPowerFit(VAR_ModPowerFit(indiceBoucle), "PERM_ModPowerFit_" & indiceBoucle)
                End If
                If .LETFIT(indiceBoucle) = True Then
                    Call GENOpen_LETFit(VAR_LETFit(indiceBoucle), "PERM_LETFit_" & indiceBoucle)
                End If
                If .LOGXFIT(indiceBoucle) = True Then
                    Call GENOpen_LogXFit(VAR_LogXFit(indiceBoucle), "PERM_LogXFit_" & indiceBoucle)
                End If
                If .LogbetaFit(indiceBoucle) = True Then
                    Call GENOpen_LogbetaFit(VAR_LogBetaFit(indiceBoucle), "PERM_LogbetaFit_" & indiceBoucle)
                End If

                If .BIEXPFIT(indiceBoucle) = True Then
                    Call GENOpen_BiExpFit(VAR_BiExpFit(indiceBoucle), "PERM_BiExpFit_" & indiceBoucle)
                End If

                If .Biexp_multi(indiceBoucle) = True Then
                    Call GENOpen_BiExp_Multi(VAR_BiExp_Multi(indiceBoucle), "PERM_BiExp_multi_" & indiceBoucle)
                End If

                If .PARABOLEFIT(indiceBoucle) = True Then
                    Call GENOpen_ParaboleFit(VAR_ParaboleFit(indiceBoucle), "PERM_paraboleFit_" & indiceBoucle)
                End If

                If .HyperbolicFit(indiceBoucle) = True Then
                    Call GENOpen_HyperbolicFit(VAR_HyperbolicFit(indiceBoucle), "PERM_HyperbolicFit_" & indiceBoucle)
                End If

            End With
        Next

        ' Annotations exist only for the darcypress category, matched case-insensitively.
        If GEN_Info.Categorie = "darcypress" Then
            Call GENOpen_GraphAnnotation(Anot, "Anot")
        End If

        ' Runs once every section and every series has been read, so it sees the fully loaded
        ' state.
        Call PERMOpen_Compatibility()

        If GEN_Info.Categorie = "darcypress" Then
            Call PERMOpen_DarcyPress_RawChannel()
        End If

        ' Closes file number 1 on the normal path. The handler below does the same after an error.
        FileClose(1)

        Exit Sub

err_:
        ' Error 32755 passes without any message. Error 53 is the runtime's file-not-found error,
        ' and 13 is its type-mismatch error, which here is reported as a file of the wrong kind.
        If Err.Number <> 32755 Then  '= ERR_USER_CANCELLED
            Select Case Err.Number
                Case 53
                    MsgBox("impossible to open file: " & GEN_Info.NomProjetShort)

                Case 13
                    MsgBox("file is not a QUARIDOR file ")

                Case Else
                    MsgBox("cannot open file: " & GEN_Info.NomProjetShort)

            End Select
        End If
        ' Reached for every error, including the silent 32755, so file number 1 is closed whatever
        ' went wrong.
        FileClose(1)

    End Sub

    ''' <summary>
    ''' Reads back every field of Permeability_USS written by PERMsave_Permeability_USS. If the
    ''' section is not found, Permeability_USS keeps its values.
    ''' </summary>
    Private Sub PERMOpen_Permeability_USS()

        ' balise is shared module state. GetFile_Balise looks up the section it names and reports
        ' the result through Navigation.SuccesGetData.
        balise = "PERM_Permeability_USS"
        Call GetFile_Balise(balise)
        ' With no such section the method returns before touching any field.
        If Navigation.SuccesGetData = False Then Exit Sub

        ' Scalars go through GetData_Balise with Nothing as the third argument, and arrays go
        ' through PERMOpen_USS_Array with their element type. Each key is the section name, a dot
        ' and the field name, such as PERM_Permeability_USS.Pressure_SI.
        With Permeability_USS
            ' String arrays such as Type_Pressure must already be allocated before this call.
            ' PERMOpen_USS_Array fills them in place and skips a Nothing array.
            PERMOpen_USS_Array(balise & ".Type_Pressure", .Type_Pressure, GetType(String))
            PERMOpen_USS_Array(balise & ".Pressure_SI", .Pressure_SI, GetType(Double))
            PERMOpen_USS_Array(balise & ".Pressure_F", .Pressure_F, GetType(String))
            PERMOpen_USS_Array(balise & ".Pressure_U", .Pressure_U, GetType(String))
            Call GetData_Balise(balise & ".Duration_From_Files", .Duration_From_Files, Nothing)
            Call GetData_Balise(balise & ".Duration_SI", .Duration_SI, Nothing)
            Call GetData_Balise(balise & ".Duration_F", .Duration_F, Nothing)
            Call GetData_Balise(balise & ".Duration_U", .Duration_U, Nothing)
            PERMOpen_USS_Array(balise & ".P_Impose", .P_Impose, GetType(Boolean))
            Call GetData_Balise(balise & ".Pinit_In_Adim", .Pinit_In_Adim, Nothing)
            Call GetData_Balise(balise & ".Pinit_Out_Adim", .Pinit_Out_Adim, Nothing)
            PERMOpen_USS_Array(balise & ".P_Fit", .P_Fit, GetType(Boolean))
            Call GetData_Balise(balise & ".P_input", .P_input, Nothing)
            Call GetData_Balise(balise & ".P_Init_Sample", .P_Init_Sample, Nothing)
            Call GetData_Balise(balise & ".K_In", .K_In, Nothing)
            Call GetData_Balise(balise & ".K_Out", .K_Out, Nothing)
            PERMOpen_USS_Array(balise & ".Dead_Volume_SI", .Dead_Volume_SI, GetType(Double))
            PERMOpen_USS_Array(balise & ".Dead_Volume_U", .Dead_Volume_U, GetType(String))
            PERMOpen_USS_Array(balise & ".Dead_Volume_F", .Dead_Volume_F, GetType(String))
            PERMOpen_USS_Array(balise & ".Dead_Volume_Auto", .Dead_Volume_Auto, GetType(Boolean))
            PERMOpen_USS_Array(balise & ".Vol_Saved_SI", .Vol_Saved_SI, GetType(Double))
            PERMOpen_USS_Array(balise & ".Vol_Saved_F", .Vol_Saved_F, GetType(String))
            PERMOpen_USS_Array(balise & ".Vol_Saved_U", .Vol_Saved_U, GetType(String))
            PERMOpen_USS_Array(balise & ".Vol_Index", .Vol_Index, GetType(Integer))
            PERMOpen_USS_Array(balise & ".Vol_USS_SI", .Vol_USS_SI, GetType(Double))
            PERMOpen_USS_Array(balise & ".Vol_USS_U", .Vol_USS_U, GetType(String))
            PERMOpen_USS_Array(balise & ".Vol_USS_F", .Vol_USS_F, GetType(String))
            Call GetData_Balise(balise & ".Result_NbPoints", .Result_NbPoints, Nothing)
            PERMOpen_USS_Array(balise & ".Result_Pressure", .Result_Pressure, GetType(Double))
            PERMOpen_USS_Array(balise & ".Result_Masse_Sample", .Result_Masse_Sample, GetType(Double))
            Call GetData_Balise(balise & ".Fritte_Diameter_SI", .Fritte_Diameter_SI, Nothing)
            Call GetData_Balise(balise & ".Fritte_Diameter_F", .Fritte_Diameter_F, Nothing)
            Call GetData_Balise(balise & ".Fritte_Diameter_U", .Fritte_Diameter_U, Nothing)
            Call GetData_Balise(balise & ".Fritte_Length_SI", .Fritte_Length_SI, Nothing)
            Call GetData_Balise(balise & ".Fritte_Length_F", .Fritte_Length_F, Nothing)
            Call GetData_Balise(balise & ".Fritte_Length_U", .Fritte_Length_U, Nothing)
            Call GetData_Balise(balise & ".Fritte_Perm_SI", .Fritte_Perm_SI, Nothing)
            Call GetData_Balise(balise & ".Fritte_Perm_F", .Fritte_Perm_F, Nothing)
            Call GetData_Balise(balise & ".Fritte_Perm_U", .Fritte_Perm_U, Nothing)
            Call GetData_Balise(balise & ".Fritte_Perm_Corr_SI", .Fritte_Perm_Corr_SI, Nothing)
            PERMOpen_USS_Array(balise & ".Result_Time", .Result_Time, GetType(Double))
            PERMOpen_USS_Array(balise & ".Result_vs_Time", .Result_vs_Time, GetType(Double))
            PERMOpen_USS_Array(balise & ".Result_PressProf", .Result_PressProf, GetType(Double))
            PERMOpen_USS_Array(balise & ".Result_Length", .Result_Length, GetType(Double))
            Call GetData_Balise(balise & ".Analytical_USS_Npts", .Analytical_USS_Npts, Nothing)
            PERMOpen_USS_Array(balise & ".Analytical_USS_P", .Analytical_USS_P, GetType(Double))
            PERMOpen_USS_Array(balise & ".Optimized_NbPoints", .Optimized_NbPoints, GetType(Integer))
            PERMOpen_USS_Array(balise & ".Optimized_Pressure", .Optimized_Pressure, GetType(Double))
            PERMOpen_USS_Array(balise & ".Optimized_Time", .Optimized_Time, GetType(Double))
            Call GetData_Balise(balise & ".NbPoints_Opt_Tot", .NbPoints_Opt_Tot, Nothing)
            PERMOpen_USS_Array(balise & ".Adim_Vol", .Adim_Vol, GetType(Double))
            Call GetData_Balise(balise & ".Adim_Visco", .Adim_Visco, Nothing)
            Call GetData_Balise(balise & ".Adim_Perm", .Adim_Perm, Nothing)
            PERMOpen_USS_Array(balise & ".Adim_Perm_Sim", .Adim_Perm_Sim, GetType(Double))
            Call GetData_Balise(balise & ".Adim_Beta", .Adim_Beta, Nothing)
            Call GetData_Balise(balise & ".Adim_b", .Adim_b, Nothing)
            Call GetData_Balise(balise & ".Adim_c", .Adim_c, Nothing)
            PERMOpen_USS_Array(balise & ".Adim_Density", .Adim_Density, GetType(Double))
            PERMOpen_USS_Array(balise & ".Adim_Compr", .Adim_Compr, GetType(Double))
            PERMOpen_USS_Array(balise & ".Phi", .Phi, GetType(Double))
            Call GetData_Balise(balise & ".Length_Ref", .Length_Ref, Nothing)
            Call GetData_Balise(balise & ".P_ref", .P_ref, Nothing)
            Call GetData_Balise(balise & ".Tps_Ref", .Tps_Ref, Nothing)
            Call GetData_Balise(balise & ".Density_Ref", .Density_Ref, Nothing)
            PERMOpen_USS_Array(balise & ".P_Prem_Passage_Prof", .P_Prem_Passage_Prof, GetType(Double))
            PERMOpen_USS_Array(balise & ".P_Prof", .P_Prof, GetType(Double))
            PERMOpen_USS_Array(balise & ".P_ProfOld", .P_ProfOld, GetType(Double))
            Call GetData_Balise(balise & ".P_Prof_NbPts", .P_Prof_NbPts, Nothing)
            Call GetData_Balise(balise & ".NbPoints_Sim", .NbPoints_Sim, Nothing)
            Call GetData_Balise(balise & ".Nb_Maille", .Nb_Maille, Nothing)
            Call GetData_Balise(balise & ".Temps_Courant_Simul", .Temps_Courant_Simul, Nothing)
            Call GetData_Balise(balise & ".Itime", .Itime, Nothing)
            Call GetData_Balise(balise & ".MaxIter", .MaxIter, Nothing)
            Call GetData_Balise(balise & ".Opt_Gradient", .Opt_Gradient, Nothing)
            PERMOpen_USS_Array(balise & ".X_Init", .X_Init, GetType(Double))
            Call GetData_Balise(balise & ".Det_min", .Det_min, Nothing)
            Call GetData_Balise(balise & ".I_Det_min", .I_Det_min, Nothing)
            PERMOpen_USS_Array(balise & ".USS_Dx", .USS_Dx, GetType(Double))
            Call GetData_Balise(balise & ".USS_Dt", .USS_Dt, Nothing)
            Call GetData_Balise(balise & ".Accuracy", .Accuracy, Nothing)
            Call GetData_Balise(balise & ".Accuracy_F", .Accuracy_F, Nothing)
            Call GetData_Balise(balise & ".Error_Pin", .Error_Pin, Nothing)
            Call GetData_Balise(balise & ".Error_Pout", .Error_Pout, Nothing)
            Call GetData_Balise(balise & ".Error_Pin_Pout", .Error_Pin_Pout, Nothing)
            Call GetData_Balise(balise & ".Error_Totale", .Error_Totale, Nothing)
            Call GetData_Balise(balise & ".Error_Totale_F", .Error_Totale_F, Nothing)
            Call GetData_Balise(balise & ".Precision", .Precision, Nothing)
            Call GetData_Balise(balise & ".Precision_F", .Precision_F, Nothing)
            Call GetData_Balise(balise & ".PremierPassage", .PremierPassage, Nothing)
            Call GetData_Balise(balise & ".PremierSimPassage", .PremierSimPassage, Nothing)
            Call GetData_Balise(balise & ".Flag_USS_contraintes", .Flag_USS_contraintes, Nothing)
            Call GetData_Balise(balise & ".FitOnData", .FitOnData, Nothing)
            PERMOpen_USS_Array(balise & ".Borne_Cout_SI", .Borne_Cout_SI, GetType(Double))
            PERMOpen_USS_Array(balise & ".Borne_Cout_F", .Borne_Cout_F, GetType(String))
            ' Borne_Cout_F is a string array while Borne_Cout_U is a scalar, so the two use
            ' different readers.
            Call GetData_Balise(balise & ".Borne_Cout_U", .Borne_Cout_U, Nothing)
            Call GetData_Balise(balise & ".Borne_Cout_Active", .Borne_Cout_Active, Nothing)
            Call GetData_Balise(balise & ".Param_Limit", .Param_Limit, Nothing)
            Call GetData_Balise(balise & ".Param_Limit_F", .Param_Limit_F, Nothing)
            PERMOpen_USS_Array(balise & ".BoundsActivated", .BoundsActivated, GetType(Boolean))
            PERMOpen_USS_Array(balise & ".LowerBounds_SI", .LowerBounds_SI, GetType(Double))
            PERMOpen_USS_Array(balise & ".LowerBounds_F", .LowerBounds_F, GetType(String))
            PERMOpen_USS_Array(balise & ".UpperBounds_SI", .UpperBounds_SI, GetType(Double))
            PERMOpen_USS_Array(balise & ".UpperBounds_F", .UpperBounds_F, GetType(String))
            Call GetData_Balise(balise & ".NbPoints_Sim_Tot", .NbPoints_Sim_Tot, Nothing)
            Call GetData_Balise(balise & ".Estimated_Reynolds", .Estimated_Reynolds, Nothing)
            Call GetData_Balise(balise & ".Estimated_Reynolds_F", .Estimated_Reynolds_F, Nothing)
            Call GetData_Balise(balise & ".UniformGrid", .UniformGrid, Nothing)
            Call GetData_Balise(balise & ".GridBase", .GridBase, Nothing)
            Call GetData_Balise(balise & ".GridBase_F", .GridBase_F, Nothing)
            PERMOpen_USS_Array(balise & ".ComprV_SI", .ComprV_SI, GetType(Double))
            PERMOpen_USS_Array(balise & ".ComprV_U", .ComprV_U, GetType(String))
            PERMOpen_USS_Array(balise & ".ComprV_F", .ComprV_F, GetType(String))
            PERMOpen_USS_Array(balise & ".Adim_ComprV", .Adim_ComprV, GetType(Double))
            Call GetData_Balise(balise & ".ComprCell_SI", .ComprCell_SI, Nothing)
            Call GetData_Balise(balise & ".ComprCell_U", .ComprCell_U, Nothing)
            Call GetData_Balise(balise & ".ComprCell_F", .ComprCell_F, Nothing)
            Call GetData_Balise(balise & ".Adim_ComprCell", .Adim_ComprCell, Nothing)
            Call GetData_Balise(balise & ".Phi_SI", .Phi_SI, Nothing)
            Call GetData_Balise(balise & ".Phi_Initial_SI", .Phi_Initial_SI, Nothing)
            Call GetData_Balise(balise & ".Phi_Initial_F", .Phi_Initial_F, Nothing)
            Call GetData_Balise(balise & ".Phi_Final_SI", .Phi_Final_SI, Nothing)
            Call GetData_Balise(balise & ".Phi_Final_F", .Phi_Final_F, Nothing)
            Call GetData_Balise(balise & ".Phi_U", .Phi_U, Nothing)
            Call GetData_Balise(balise & ".Phi_Fit", .Phi_Fit, Nothing)
            Call GetData_Balise(balise & ".Manip_Temps_Init_SI", .Manip_Temps_Init_SI, Nothing)
            Call GetData_Balise(balise & ".Manip_Temps_Init_F", .Manip_Temps_Init_F, Nothing)
            Call GetData_Balise(balise & ".Manip_Temps_Final_SI", .Manip_Temps_Final_SI, Nothing)
            Call GetData_Balise(balise & ".Manip_Temps_Final_F", .Manip_Temps_Final_F, Nothing)
            Call GetData_Balise(balise & ".Manip_Temps_U", .Manip_Temps_U, Nothing)
            PERMOpen_USS_Array(balise & ".Manip_P_OffSet_SI", .Manip_P_OffSet_SI, GetType(Double))
            PERMOpen_USS_Array(balise & ".Manip_P_OffSet_F", .Manip_P_OffSet_F, GetType(String))
            PERMOpen_USS_Array(balise & ".Manip_P_OffSet_U", .Manip_P_OffSet_U, GetType(String))
            PERMOpen_USS_Array(balise & ".Manip_P_OffSet_Auto", .Manip_P_OffSet_Auto, GetType(Boolean))
            PERMOpen_USS_Array(balise & ".Manip_P_Moy_SI", .Manip_P_Moy_SI, GetType(Double))
            PERMOpen_USS_Array(balise & ".Manip_P_Moy_F", .Manip_P_Moy_F, GetType(String))
            PERMOpen_USS_Array(balise & ".Manip_P_Moy_U", .Manip_P_Moy_U, GetType(String))
            Call GetData_Balise(balise & ".Manip_P_Moy_NbPts", .Manip_P_Moy_NbPts, Nothing)
            Call GetData_Balise(balise & ".Manip_Atm_Corr", .Manip_Atm_Corr, Nothing)
            Call GetData_Balise(balise & ".Manip_Auto_Interval", .Manip_Auto_Interval, Nothing)
            Call GetData_Balise(balise & ".Manip_Auto_DP_index", .Manip_Auto_DP_index, Nothing)
            Call GetData_Balise(balise & ".Manip_Auto_DP_SI", .Manip_Auto_DP_SI, Nothing)
            Call GetData_Balise(balise & ".Manip_Auto_DP_F", .Manip_Auto_DP_F, Nothing)
            Call GetData_Balise(balise & ".Manip_Auto_DP_U", .Manip_Auto_DP_U, Nothing)
            Call GetData_Balise(balise & ".Manip_Average", .Manip_Average, Nothing)
            Call GetData_Balise(balise & ".Manip_Average_Tmax_U", .Manip_Average_Tmax_U, Nothing)
            PERMOpen_USS_Array(balise & ".Manip_Average_Nb", .Manip_Average_Nb, GetType(Integer))
            PERMOpen_USS_Array(balise & ".Manip_Average_Tmax", .Manip_Average_Tmax, GetType(Double))
            PERMOpen_USS_Array(balise & ".Manip_Average_F", .Manip_Average_F, GetType(String))
            Call GetData_Balise(balise & ".Manip_Time_Shift_SI", .Manip_Time_Shift_SI, Nothing)
            Call GetData_Balise(balise & ".Manip_Time_Shift_F", .Manip_Time_Shift_F, Nothing)
            Call GetData_Balise(balise & ".Manip_Time_Shift_U", .Manip_Time_Shift_U, Nothing)
            Call GetData_Balise(balise & ".Manip_Coeff_Atm_F", .Manip_Coeff_Atm_F, Nothing)
            Call GetData_Balise(balise & ".Manip_Coeff_Atm_SI", .Manip_Coeff_Atm_SI, Nothing)
        End With

    End Sub

    ''' <summary>
    ''' Reads back an array written by PERMsave_USS_Array; T is its element type. A string array
    ''' keeps its size and takes each element found; any other array takes the saved bounds and
    ''' values. With no key in the file the array is left as it is.
    ''' </summary>
    Private Sub PERMOpen_USS_Array(ByVal Key As String, ByRef X As Array, ByVal T As Type)
        Dim i, j As Integer
        Dim V As Object = Nothing, U As Object = Nothing

        ' Strings are handled apart because their arrays cannot go through Buffer.BlockCopy below,
        ' which accepts only arrays of primitive types.
        If T Is GetType(String) Then
            ' The shape of a string array is not read from the file, so a Nothing array has
            ' nothing to fill.
            If X Is Nothing Then Exit Sub
            For i = 0 To X.GetUpperBound(0)
                ' For one dimension the key is Key_i, such as Pressure_F_2. V starts as the
                ' current element and is written back, so the element keeps whatever
                ' GetData_Balise leaves in V.
                If X.Rank = 1 Then V = X.GetValue(i) : GetData_Balise(Key & "_" & i, V) : X.SetValue(V, i)
                ' For two dimensions the key is Key_i_j. For one dimension the bound is -1, so
                ' this loop does not run, and the If operator never asks for dimension 1 of a
                ' one-dimensional array. Arrays of three or more dimensions match neither case and
                ' stay unchanged.
                For j = 0 To If(X.Rank = 2, X.GetUpperBound(1), -1)
                    V = X.GetValue(i, j) : GetData_Balise(Key & "_" & i & "_" & j, V) : X.SetValue(V, i, j)
                Next j
            Next i
            Exit Sub
        End If

        ' Here a single key holds the whole array: V receives the values separated by spaces, and
        ' U receives the upper bound of each dimension separated by spaces.
        GetData_Balise(Key, V, U)
        ' An empty or missing bounds string means no saved array, and X keeps its current
        ' contents.
        If IsNothing(U) OrElse CStr(U) = "" Then Exit Sub
        ' Upper bounds become lengths: U = "1 2" gives N = {2, 3}.
        Dim N() As Integer = Array.ConvertAll(Split(CStr(U), " "), Function(s) CInt(s) + 1)
        Dim W() As String = Split(CStr(V), " ")
        ' The element count is the product of the lengths, 2 * 3 = 6 in that example. A
        ' one-dimensional array simply uses its single length.
        Dim Flat As Array = Array.CreateInstance(T, N.Aggregate(Function(p, q) p * q))
        For i = 0 To Flat.Length - 1
            ' InvariantCulture parses a dot as the decimal separator whatever the regional
            ' settings, so "0.5" stays 0.5. Boolean arrays convert from "True" and "False".
            Flat.SetValue(Convert.ChangeType(W(i), T, Globalization.CultureInfo.InvariantCulture), i)
        Next i
        ' Flat holds the values in the order For Each gave them, so a plain copy rebuilds the shape.
        X = Array.CreateInstance(T, N)
        ' The raw bytes fill X in row-major order. With V = "1 2 3 4 5 6" and N = {2, 3}, X(0, 2)
        ' = 3 and X(1, 0) = 4. X is replaced by a new zero-based array, and the caller's old array
        ' is not reused.
        Buffer.BlockCopy(Flat, 0, X, 0, Buffer.ByteLength(Flat))
    End Sub

    ''' <summary>
    ''' "Load model" of the DarcyPress panel: reads the set-up of the project GEN_Info.File_Model (the
    ''' caller puts it in FileGetData) as PERMOpen_Open does, but none of its data points: the series,
    ''' the channels and the steady-state table of the current project stay as they are.
    ''' Navigation.SuccesGetData is False when the file holds no permeability set-up or cannot be
    ''' read.
    ''' </summary>
    Public Sub PERMOpen_Load_DarcyPress_Model()
        Dim Ok As Boolean
        ' Snapshot of the current set-up, taken before any read overwrites Permeability. Its
        ' data-point fields are copied back at the end.
        Dim Own As Object = Permeability.Clone()
        Dim Box As Object
        On Error GoTo err_

        ' Each section is read only if the one before it was found, and Ok keeps the outcome of
        ' the first two reads.
        Call PERMOpen_Permeability()
        Ok = Navigation.SuccesGetData
        If Ok Then Call PERMOpen_Permeability_USS() : Ok = Navigation.SuccesGetData
        ' The correlation and fluid reads do not change Ok. Only an error they raise affects the
        ' result below.
        If Ok Then Call PERMOpen_Klinken_Correl() : Call GENOpen_Fluid(PermFluid, "PermFluid")

' Both the normal path and any error arrive here, so the current project's data fields are
' restored even when the model could not be read.
err_:
        ' The model's steady-state table (Data_*_SI, Data_*_Nb, Day, Hour, ...) gives way to the
        ' current project's.
        Box = Permeability
        ' GetFields without arguments returns public fields only, so non-public fields keep
        ' whatever the model load left in them.
        For Each F As Reflection.FieldInfo In GetType(Permeability_Def).GetFields()
            ' Copied back from the snapshot: Number_Of_Points, every Data_ field that is an array,
            ' and every Data_ field ending in _Nb. A scalar Data_ field without that suffix keeps
            ' the model's value.
            If F.Name = "Number_Of_Points" OrElse (F.Name.StartsWith("Data_") AndAlso (F.FieldType.IsArray OrElse F.Name.EndsWith("_Nb"))) Then F.SetValue(Box, F.GetValue(Own))
        Next
        Permeability = CType(Box, Permeability_Def)
        ' = binds tighter than And, so this reads as Ok And (Err.Number = 0). It is False when a
        ' section was missing or when any read raised an error.
        Navigation.SuccesGetData = Ok And Err.Number = 0
    End Sub

End Module
