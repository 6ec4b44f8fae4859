' Restores a two-phase-flow project from a saved file by reading tagged sections into shared
' module variables. TPFOpen_Open is the entry point. It loads the fixed sections in a set order,
' then walks every data index and reads only the per-index sections whose GEN_FlagOpenSave flag is
' set. The two section readers shown locate their tag with GetFile_Balise, return early when
' Navigation.SuccesGetData is False, and read each field under the key "tag.Field". Option Compare
' Text makes every string comparison and Select Case below case-insensitive, so "Linear" matches
' "linear". A run-time error that is not handled deeper ends in one handler that restores the
' cursor, shows at most one message and closes file 1.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.IO

Partial Module TPF_OpenSave

#Region "Sub : OPEN"
    ''' <summary>
    ''' Reads the KrSS section field by field, then sizes and fills its two point tables. For files
    ''' older than version 7 it also rescales the six _CW fields.
    ''' </summary>
    Private Sub TPFOpen_KrSS()

        ' balise and a are shared variables declared outside this procedure, so each reader must
        ' set balise before it builds keys from it.
        balise = "KrSS"
        GetFile_Balise(balise)
        ' When the tag is absent, KrSS keeps whatever values it held before the call, including
        ' its arrays.
        If Not Navigation.SuccesGetData Then Exit Sub

        With KrSS

            a = balise & ".RateRef_U"
            GetData_Balise(a, .RateRef_U)
            a = balise & ".RateRef_F"
            GetData_Balise(a, .RateRef_F)
            a = balise & ".RateRef_CW"
            GetData_Balise(a, .RateRef_CW)

            a = balise & ".RateNonRef_U"
            GetData_Balise(a, .RateNonRef_U)
            a = balise & ".RateNonRef_F"
            GetData_Balise(a, .RateNonRef_F)
            a = balise & ".RateNonRef_CW"
            GetData_Balise(a, .RateNonRef_CW)

            a = balise & ".DP_U"
            GetData_Balise(a, .DP_U)
            a = balise & ".DP_F"
            GetData_Balise(a, .DP_F)
            a = balise & ".DP_CW"
            GetData_Balise(a, .DP_CW)

            a = balise & ".Effluent_U"
            GetData_Balise(a, .Effluent_U)
            a = balise & ".Effluent_F"
            GetData_Balise(a, .Effluent_F)
            a = balise & ".Effluent_CW"
            GetData_Balise(a, .Effluent_CW)

            a = balise & ".Sat_U"
            GetData_Balise(a, .Sat_U)
            a = balise & ".Sat_F"
            GetData_Balise(a, .Sat_F)
            a = balise & ".Sat_CW"
            GetData_Balise(a, .Sat_CW)

            a = balise & ".SatInit_Unit"
            GetData_Balise(a, .SatInit_Unit)
            a = balise & ".SatInit_F"
            GetData_Balise(a, .SatInit_F)
            a = balise & ".CalculSat"
            GetData_Balise(a, .CalculSat)

            a = balise & ".NbPoints_CW"
            GetData_Balise(a, .NbPoints_CW)
            a = balise & ".NbPoints"
            GetData_Balise(a, .NbPoints)
            ' The arrays are resized and read only for a positive count. With 0 or a negative
            ' count, Values_Rate_SI keeps its previous contents.
            If .NbPoints > 0 Then
                ReDim .Values_Rate_SI(2, .NbPoints)
                ' The table is read under the same key as its count. The third argument equals the
                ' first bound given to ReDim (2 here, 3 for the DPV table).
                GetNum_balise(balise & ".NbPoints", .Values_Rate_SI, 2)
            End If

            a = balise & ".NbPoints_2"
            GetData_Balise(a, .NbPoints_2)
            If .NbPoints_2 > 0 Then
                ReDim .Values_DPV_SI(3, .NbPoints_2)
                GetNum_balise(balise & ".NbPoints_2", .Values_DPV_SI, 3)
            End If

            ' Not binds more loosely than >=, so this is Not (Version >= 7). For example, a
            ' version 6 file with NbPoints_CW = 30 ends with 2, while version 7 files keep the
            ' stored values.
            If Not GEN_Info.Version >= 7 Then
                .NbPoints_CW /= 15
                .Sat_CW /= 15
                .Effluent_CW /= 15
                .DP_CW /= 15
                .RateNonRef_CW /= 15
                .RateRef_CW /= 15
            End If
        End With

    End Sub
    ''' <summary>
    ''' Reads the numerical settings into the customized set, then makes them the active
    ''' TPF_Numerical set.
    ''' </summary>
    Private Sub TPFOpen_Numerical()

        balise = "TPF_Numerical"
        GetFile_Balise(balise)
        If Not Navigation.SuccesGetData Then Exit Sub

        With TPF_Numerical_Customized
            a = balise & ".Dt_Init"
            GetData_Balise(a, .Dt_Init)
            a = balise & ".Dt_Init_F"
            GetData_Balise(a, .Dt_Init_F)

            a = balise & ".Dt_Min"
            GetData_Balise(a, .Dt_Min)
            a = balise & ".Dt_Min_F"
            GetData_Balise(a, .Dt_Min_F)

            a = balise & ".Dt_Max"
            GetData_Balise(a, .Dt_Max)
            a = balise & ".Dt_Max_F"
            GetData_Balise(a, .Dt_Max_F)

            a = balise & ".Theta"
            GetData_Balise(a, .theta)
            a = balise & ".Theta_F"
            GetData_Balise(a, .Theta_F)

            a = balise & ".CutOff_sat"
            GetData_Balise(a, .CutOff_sat)
            a = balise & ".Delta_Sat"
            GetData_Balise(a, .delta_Sat)
            a = balise & ".Delta_Sat_F"
            GetData_Balise(a, .delta_Sat_F)
            a = balise & ".Sat_Moy_F"
            GetData_Balise(a, .Sat_Moy_F)

            a = balise & ".Eps_Zero_Q"
            GetData_Balise(a, .Eps_Zero_Q)
            a = balise & ".Eps_Zero_Q_F"
            GetData_Balise(a, .Eps_Zero_Q_F)

            a = balise & ".Nb_Maille"
            GetData_Balise(a, .Nb_Maille)
            a = balise & ".Solver"
            GetData_Balise(a, .Solver)
            a = balise & ".Non_Uniform_Grid"
            GetData_Balise(a, .Non_Uniform_Grid)
            a = balise & ".GridBase"
            GetData_Balise(a, .GridBase)
            a = balise & ".GridBase_F"
            GetData_Balise(a, .GridBase_F)

            ' CutOff_sat is forced to True after reading, so the value stored in the file never
            ' takes effect.
            .CutOff_sat = True
            ' This line runs only when the section was found. Otherwise TPF_Numerical is left as
            ' it was.
            TPF_Numerical = TPF_Numerical_Customized
        End With

    End Sub
    Public Sub TPFOpen_Open()
        ' Errors raised here, or in called routines that have no handler of their own, jump to Err
        ' below.
        On Error GoTo Err

        ' Shared sections load before the per-index loop. Later steps such as the DarcyCap branch
        ' and the InfoGraph conversion read GEN_Info.SousCategorie, which must already be set by
        ' then.
        TPFOpen_TwoPhaseFlow()

        GENOpen_Fluid(RefFluid, "RefFluid")
        GENOpen_Fluid(NonRefFluid, "NonRefFluid")
        TPFOpen_TPF_flow(TPF_flow, "TPF_Flow")

        TPFOpen_RelPerm()
        TPFOpen_CapPressure()
        TPFOpen_Simul()
        TPFOpen_Numerical()
        TPFOpen_JBN_CalculKr()
        TPFOpen_KrSS()
        TPFOpen_Optim()
        TPFOpen_FracFlow()
        TPFOpen_PcCentri()
        TPFOpen_KrCentri()
        TPFOpen_EOR()

        Navigation.FlagBigFile_Warning = False

        For I = 1 To GEN_IndexMax
            Indice = I
            ' Index 62 is never read from the file, whatever its flags say.
            If I = 62 Then
                Continue For
            End If
            ' ---------------------------- COMPATIBILITE -------------------------------
            If GEN_Smaller_Version(5, 5, 0) AndAlso (I = 92 Or I = 93) Then Continue For

            ' The tag is the prefix followed by the index, so index 12 reads "TPF_DataPoints_12".
            ' The same pattern holds for every flag below.
            If GEN_FlagOpenSave.Datapoints(I) Then
                balise = "TPF_DataPoints_" & I
                GENOpen_DataPoints(VAR_DataPoints(I), balise)
            End If
            If GEN_FlagOpenSave.Datapoints_Added(I) Then
                balise = "TPF_DataPoints_Added_" & I
                GENOpen_DataPoints(VAR_DataPoints_Added(I), balise)
            End If
            If GEN_FlagOpenSave.EditPoints(I) Then
                balise = "TPF_EditPoints_" & I
                GENOpen_EditPoints(VAR_EditPoints(I), balise)
            End If

            If GEN_FlagOpenSave.InfoGraph_XY(I) Then
                balise = "TPF_InfoGraph_XY_" & I
                GENOpen_InfoGraph(VAR_InfoGraph_XY(I), balise)


                ' Outside DarcyCap projects, graphs 86 to 91 whose x axis was stored as "time" are
                ' switched to a saturation axis in fractions. Any other x unit type is left
                ' unchanged.
                If GEN_Info.SousCategorie <> "DarcyCap" Then
                    Select Case I
                        Case 86 To 91
                            If VAR_InfoGraph_XY(I).UnitX_type = "time" Then
                                VAR_InfoGraph_XY(I).UnitX_type = "saturation"
                                VAR_InfoGraph_XY(I).UnitX = "frac."
                            End If
                    End Select
                End If
            End If

            If GEN_FlagOpenSave.InfoGraph_EditPoints(I) Then
                balise = "TPF_InfoGraph_EditPoints_" & I
                GENOpen_InfoGraph(VAR_InfoGraph_EditPoints(I), balise)
            End If
            If GEN_FlagOpenSave.InfoProperties(I) Then
                balise = "TPF_InfoProperties_" & I
                GENOpen_InfoProperties(VAR_InfoProperties(I), balise)
            End If
            If GEN_FlagOpenSave.DisplayGraph_EditPoints(I) Then
                balise = "TPF_DisplayGraph_EditPoints_" & I
                GENOpen_DisplayGraph(VAR_DisplayGraph_EditPoints(I), balise)
            End If
            If GEN_FlagOpenSave.DisplayGraph_XY(I) Then
                balise = "TPF_DisplayGraph_XY_" & I
                GENOpen_DisplayGraph(VAR_DisplayGraph_XY(I), balise)
            End If

            If GEN_FlagOpenSave.SplinesFit(I) Then
                balise = "TPF_SplinesFit_" & I
                GENOpen_SplinesFit(VAR_splinesfit(I), balise)
            End If
            ' Linear fits are recomputed from the loaded data rather than read from a tag, so the
            ' data points and properties for this index must already be loaded.
            If GEN_FlagOpenSave.SplinesFit_Linear(I) Then
                Indice = I
                If VAR_InfoProperties(Indice).Analytical_Type = "linear" Then
                    GEN_CalculFit_Fit()
                    Cursor.Current = Cursors.WaitCursor
                End If
            End If
            If GEN_FlagOpenSave.POWERFIT(I) Then
                balise = "TPF_PowerFit_" & I
                GENOpen_PowerFit(VAR_PowerFit(I), balise)
            End If
            If GEN_FlagOpenSave.MODPOWERFIT(I) Then
                balise = "TPF_ModPowerFit_" & I
                GENOpen_ModPowerFit(VAR_ModPowerFit(I), balise)
            End If
            If GEN_FlagOpenSave.LETFIT(I) Then
                balise = "TPF_LETFit_" & I
                GENOpen_LETFit(VAR_LETFit(I), balise)
            End If
            If GEN_FlagOpenSave.PcLETFIT(I) Then
                balise = "TPF_PcLETFit_" & I
                GENOpen_PcLETFit(VAR_Pc_LETFit(I), balise)
            End If
            If GEN_FlagOpenSave.LOGXFIT(I) Then
                balise = "TPF_LogXFit_" & I
                GENOpen_LogXFit(VAR_LogXFit(I), balise)
            End If
            If GEN_FlagOpenSave.LogbetaFit(I) Then
                balise = "TPF_LogbetaFit_" & I
                GENOpen_LogbetaFit(VAR_LogBetaFit(I), balise)
            End If
            If GEN_FlagOpenSave.BIEXPFIT(I) Then
                balise = "TPF_BiExpFit_" & I
                GENOpen_BiExpFit(VAR_BiExpFit(I), balise)
            End If
            If GEN_FlagOpenSave.Biexp_multi(I) Then
                balise = "TPF_BiExp_multi_" & I
                GENOpen_BiExp_Multi(VAR_BiExp_Multi(I), balise)
                ' After the multi bi-exponential fit is read, a compatibility step is applied to
                ' it for this index.
                GENOpen_Compatibility_Fit("BiExp_multi", I)
            End If
            If GEN_FlagOpenSave.PARABOLEFIT(I) Then
                balise = "TPF_paraboleFit_" & I
                GENOpen_ParaboleFit(VAR_ParaboleFit(I), balise)
            End If
            If GEN_FlagOpenSave.Splines_Multi(I) Then
                ' Only projects with at least two time blocks have multi-splines. For example,
                ' BlocTimes_Nb = 4 with I = 5 reads "TPF_Splines_Multi_1_5" through
                ' "TPF_Splines_Multi_3_5".
                If GEN_Info.BlocTimes_Nb - 1 > 0 Then
                    ReDim Preserve VAR_splines_Multi(GEN_IndexMax, GEN_Info.BlocTimes_Nb - 1)
                    For J = 1 To GEN_Info.BlocTimes_Nb - 1
                        balise = "TPF_Splines_Multi_" & J & "_" & I
                        GENOpen_SplinesFit(VAR_splines_Multi(I, J), balise)
                        ' Files saved before the separator hold the step and index joined.
                        If Not Navigation.SuccesGetData Then GENOpen_SplinesFit(VAR_splines_Multi(I, J), "TPF_Splines_Multi_" & J & I)
                    Next
                End If
            End If

            If GEN_FlagOpenSave.HyperbolicFit(I) Then
                balise = "TPF_HyperbolicFit_" & I
                GENOpen_HyperbolicFit(VAR_HyperbolicFit(I), balise)
            End If

        Next I

        '------------------------------------------
        TPF_Fonction_Name()


        ' Sub-categories that have their own extra data load it after all the per-index sections.
        Select Case GEN_Info.SousCategorie
            Case "CentriVinci", "CentriDAQ"
                CentriDAQ_Open_Open()
            Case "DarcyCap"
                DarcyCap_Open_Open()
        End Select

        TPFOpen_Compatibility()

        ' The experiment type just loaded is copied into ExperimentType_memory, so later code
        ' starts from the value read from the file.
        TPF_flow.ExperimentType_memory = TPF_flow.ExperimentType

        ' On success the handler is skipped by Exit Sub, so the file is closed once on either
        ' path.
        FileClose(1)
        Cursor.Current = Cursors.Default
        Exit Sub
Err:
        Cursor.Current = Cursors.Default
        ' No message is shown if one has already been given. Error 53 (file not found) reports
        ' that the file cannot be opened, and error 13 (type mismatch) is reported as a non-QUARIDOR
        ' file.
        If Err.Number <> 32755 And Not Navigation.Flag_ErrMessageDone Then
            Select Case Err.Number
                Case 53
                    MsgBox("impossible to open file: " & GEN_Info.NomProjetShort)
                Case 13
                    MsgBox("file is not a QUARIDOR file ")
                Case Else
                    MsgBox("cannot open file: " & GEN_Info.NomProjetShort)
            End Select
            ' Setting the flag suppresses any further error messages until something clears it.
            Navigation.Flag_ErrMessageDone = True
        End If
        FileClose(1)
    End Sub

#End Region

End Module
