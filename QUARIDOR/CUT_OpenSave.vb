' Moves a project between memory and a tagged text file on file number 1, and writes a
' tab-separated summary report to the same file number. On save, each block is written as a line
' holding its tag name, followed by "tag.field" lines. On open, GetFile_Balise finds each block
' and GetData_Balise pulls fields back by full tag name, so tag spelling on the two sides must
' stay in step. CUTSave_Save and CUTOpen_Open walk the same sequence: the CUT block, the active
' and customized numerical sets, DAQ, LEDs, channels and fluid, then indexed data and chart blocks
' whose presence is marked in GEN_FlagOpenSave. The module fields balise, I, J, a and c are shared
' scratch state used across the routines. CUTOpen_Open ends with FileClose(1), while the save and
' report routines leave the file open.
Option Compare Text
Option Strict Off
Option Explicit On
Module CUT_OpenSave

    ''' <summary>
    ''' Module-wide. CUTOpen_Open and CUTSave_Save reassign it for every block they handle.
    ''' </summary>
    Public balise As String ' balise read in file

    Dim I, J As Integer
    '--For Open/Close
    Dim c, a

    ''''''''''''''''''''''''
    'Open Data from File
    ''''''''''''''''''''''''
    Private Sub CUTOpen_Cuttings()
        balise = "CUT"
        ' The block search returns nothing directly. The next line reads its outcome from
        ' Navigation.SuccesGetData.
        GetFile_Balise(balise)
        ' If the block is not found, every field keeps its earlier value.
        If Not Navigation.SuccesGetData Then Exit Sub

        ' Each line below first stores "CUT.<field>" in the shared a, then passes a and the
        ' matching field of CUT_Misc.Cuttings to GetData_Balise. The third argument is always
        ' Nothing in this block.
        With CUT_Misc.Cuttings
            '----------
            a = balise & ".Numerical_Type" : GetData_Balise(a, .Numerical_Type, Nothing)
            a = balise & ".Darcylog_Recorded" : GetData_Balise(a, .Darcylog_Recorded, Nothing)
            '----------
            a = balise & ".DAQ_Config_Type" : GetData_Balise(a, .DAQ_Config_Type, Nothing)
            ' DAQ_AverageNb and Heure travel as single values, with no separate format or unit
            ' tag.
            a = balise & ".DAQ_AverageNb" : GetData_Balise(a, .DAQ_AverageNb, Nothing)
            a = balise & ".Heure" : GetData_Balise(a, .Heure, Nothing)
            '----------
            a = balise & ".Manip_Type" : GetData_Balise(a, .Manip_Type, Nothing)
            ' Many fields come as a trio: a value in SI (_SI), a format string (_F, used with
            ' Format in the text report) and a unit (_U). The column, frequency and average
            ' settings have no such trio.
            a = balise & ".Manip_FileName" : GetData_Balise(a, .Manip_FileName, Nothing)
            a = balise & ".Manip_Camp_Option_Frequency" : GetData_Balise(a, .Manip_Camp_Option_Frequency, Nothing)
            a = balise & ".Manip_Camp_Frequency" : GetData_Balise(a, .Manip_Camp_Frequency, Nothing)
            a = balise & ".Manip_Camp_Col_Total" : GetData_Balise(a, .Manip_Camp_Col_Total, Nothing)
            a = balise & ".Manip_Camp_Col_P" : GetData_Balise(a, .Manip_Camp_Col_P, Nothing)
            a = balise & ".Manip_Camp_Col_Min" : GetData_Balise(a, .Manip_Camp_Col_Min, Nothing)
            a = balise & ".Manip_Camp_Col_S" : GetData_Balise(a, .Manip_Camp_Col_S, Nothing)
            a = balise & ".Manip_Pc_1_Frequency" : GetData_Balise(a, .Manip_Pc_1_Frequency, Nothing)
            a = balise & ".Manip_Pc_1_Col_Total" : GetData_Balise(a, .Manip_Pc_1_Col_Total, Nothing)
            a = balise & ".Manip_Pc_1_Col_P" : GetData_Balise(a, .Manip_Pc_1_Col_P, Nothing)
            a = balise & ".Manip_LabJack_Col_Total" : GetData_Balise(a, .Manip_Labjack_Col_Total, Nothing)
            a = balise & ".Manip_LabJack_Col_P" : GetData_Balise(a, .Manip_Labjack_Col_P, Nothing)
            a = balise & ".Manip_LabJack_Channel_P" : GetData_Balise(a, .Manip_Labjack_Channel_P, Nothing)
            a = balise & ".Manip_Auto_Interval" : GetData_Balise(a, .Manip_Auto_Interval, Nothing)
            a = balise & ".Manip_Auto_DP_SI" : GetData_Balise(a, .Manip_Auto_DP_SI, Nothing)
            a = balise & ".Manip_Auto_DP_F" : GetData_Balise(a, .Manip_Auto_DP_F, Nothing)
            a = balise & ".Manip_Auto_DP_U" : GetData_Balise(a, .Manip_Auto_DP_U, Nothing)
            a = balise & ".Manip_Temps_Init_SI" : GetData_Balise(a, .Manip_Temps_Init_SI, Nothing)
            a = balise & ".Manip_Temps_Init_F" : GetData_Balise(a, .Manip_Temps_Init_F, Nothing)
            a = balise & ".Manip_Temps_Final_SI" : GetData_Balise(a, .Manip_Temps_Final_SI, Nothing)
            a = balise & ".Manip_Temps_Final_F" : GetData_Balise(a, .Manip_Temps_Final_F, Nothing)
            a = balise & ".Manip_Temps_U" : GetData_Balise(a, .Manip_Temps_U, Nothing)
            a = balise & ".Manip_P_Comp_SI" : GetData_Balise(a, .Manip_P_Comp_SI, Nothing)
            a = balise & ".Manip_P_Comp_F" : GetData_Balise(a, .Manip_P_Comp_F, Nothing)
            a = balise & ".Manip_P_Comp_U" : GetData_Balise(a, .Manip_P_Comp_U, Nothing)
            a = balise & ".Manip_P_Atm_SI" : GetData_Balise(a, .Manip_P_Atm_SI, Nothing)
            a = balise & ".Manip_P_Atm_F" : GetData_Balise(a, .Manip_P_Atm_F, Nothing)
            a = balise & ".Manip_P_Atm_U" : GetData_Balise(a, .Manip_P_Atm_U, Nothing)
            a = balise & ".Manip_Average" : GetData_Balise(a, .Manip_Average, Nothing)
            a = balise & ".Manip_Average_01" : GetData_Balise(a, .Manip_Average_01, Nothing)
            a = balise & ".Manip_Average_0" : GetData_Balise(a, .Manip_Average_0, Nothing)
            a = balise & ".Manip_Average_1" : GetData_Balise(a, .Manip_Average_1, Nothing)
            a = balise & ".Manip_Average_10" : GetData_Balise(a, .Manip_Average_10, Nothing)
            a = balise & ".Manip_Average_100" : GetData_Balise(a, .Manip_Average_100, Nothing)
            '----------
            a = balise & ".ressort_Ref_Data" : GetData_Balise(a, .Ressort_Ref_Data, Nothing)
            '----------
            a = balise & ".Ressort_a0" : GetData_Balise(a, .Ressort_a0, Nothing)
            ' Each spring coefficient a0 to a5 is followed by its own _F format tag, so a
            ' coefficient and its format sit on separate lines in the file.
            a = balise & ".Ressort_a0_F" : GetData_Balise(a, .Ressort_a0_F, Nothing)
            a = balise & ".Ressort_a1" : GetData_Balise(a, .Ressort_a1, Nothing)
            a = balise & ".Ressort_a1_F" : GetData_Balise(a, .Ressort_a1_F, Nothing)
            a = balise & ".Ressort_a2" : GetData_Balise(a, .Ressort_a2, Nothing)
            a = balise & ".Ressort_a2_F" : GetData_Balise(a, .Ressort_a2_F, Nothing)
            a = balise & ".Ressort_a3" : GetData_Balise(a, .Ressort_a3, Nothing)
            a = balise & ".Ressort_a3_F" : GetData_Balise(a, .Ressort_a3_F, Nothing)
            a = balise & ".Ressort_a4" : GetData_Balise(a, .Ressort_a4, Nothing)
            a = balise & ".Ressort_a4_F" : GetData_Balise(a, .Ressort_a4_F, Nothing)
            a = balise & ".Ressort_a5" : GetData_Balise(a, .Ressort_a5, Nothing)
            a = balise & ".Ressort_a5_F" : GetData_Balise(a, .Ressort_a5_F, Nothing)
            a = balise & ".Ressort_Pressure_U" : GetData_Balise(a, .Ressort_Pressure_U, Nothing)
            a = balise & ".Ressort_Limit_Pressure_F" : GetData_Balise(a, .Ressort_Limit_Pressure_F, Nothing)
            a = balise & ".Ressort_Limit_Pressure_SI" : GetData_Balise(a, .Ressort_Limit_Pressure_SI, Nothing)
            a = balise & ".Ressort_Volume_U" : GetData_Balise(a, .Ressort_Volume_U, Nothing)
            a = balise & ".Ressort_Limit_Volume_F" : GetData_Balise(a, .Ressort_Limit_Volume_F, Nothing)
            '----------
            a = balise & ".CorDiss_Correction" : GetData_Balise(a, .CorDiss_Correction, Nothing)
            ' The temperatures T1 and T2 each have an SI value and a format, but they share one
            ' unit tag, CorDiss_T_U.
            a = balise & ".CorDiss_C_SI" : GetData_Balise(a, .CorDiss_C_SI, Nothing)
            a = balise & ".CorDiss_C_F" : GetData_Balise(a, .CorDiss_C_F, Nothing)
            a = balise & ".CorDiss_T1_SI" : GetData_Balise(a, .CorDiss_T1_SI, Nothing)
            a = balise & ".CorDiss_T1_F" : GetData_Balise(a, .CorDiss_T1_F, Nothing)
            a = balise & ".CorDiss_T2_SI" : GetData_Balise(a, .CorDiss_T2_SI, Nothing)
            a = balise & ".CorDiss_T2_F" : GetData_Balise(a, .CorDiss_T2_F, Nothing)
            a = balise & ".CorDiss_T_U" : GetData_Balise(a, .CorDiss_T_U, Nothing)
            '----------
            a = balise & ".Pyc_GrainDensity_SI" : GetData_Balise(a, .Pyc_GrainDensity_SI, Nothing)
            a = balise & ".Pyc_GrainDensity_F" : GetData_Balise(a, .Pyc_GrainDensity_F, Nothing)
            a = balise & ".Pyc_GrainDensity_U" : GetData_Balise(a, .Pyc_GrainDensity_U, Nothing)
            ' Two tags feed Pyc_Porosity_SI. Save only writes the Pyc_Porosity_SI tag, and that
            ' tag is read second.
            a = balise & ".Porosity_SI" : GetData_Balise(a, .Pyc_Porosity_SI, Nothing)
            a = balise & ".Pyc_Porosity_SI" : GetData_Balise(a, .Pyc_Porosity_SI, Nothing)
            a = balise & ".Pyc_Porosity_F" : GetData_Balise(a, .Pyc_Porosity_F, Nothing)
            a = balise & ".Pyc_Porosity_U" : GetData_Balise(a, .Pyc_Porosity_U, Nothing)
            '----------
            a = balise & ".noperm" : GetData_Balise(a, .NoPerm, Nothing)
            a = balise & ".K_Weight_SI" : GetData_Balise(a, .K_Weight_SI, Nothing)
            a = balise & ".K_Weight_F" : GetData_Balise(a, .K_Weight_F, Nothing)
            a = balise & ".K_Weight_U" : GetData_Balise(a, .K_Weight_U, Nothing)
            a = balise & ".K_VolTotal_SI" : GetData_Balise(a, .K_VolTotal_SI, Nothing)
            a = balise & ".K_VolTotal_F" : GetData_Balise(a, .K_VolTotal_F, Nothing)
            a = balise & ".K_VolTotal_U" : GetData_Balise(a, .K_VolTotal_U, Nothing)
            a = balise & ".K_PoreVolume_SI" : GetData_Balise(a, .K_PoreVolume_SI, Nothing)
            a = balise & ".K_PoreVolume_F" : GetData_Balise(a, .K_PoreVolume_F, Nothing)
            a = balise & ".K_PoreVolume_U" : GetData_Balise(a, .K_PoreVolume_U, Nothing)
            ' Radius_SI is read and written with no format or unit tag, and none of the report
            ' builders print it.
            a = balise & ".Radius_SI" : GetData_Balise(a, .Radius_SI, Nothing)
            a = balise & ".Diameter_Min_SI" : GetData_Balise(a, .Diameter_Min_SI, Nothing)
            a = balise & ".Diameter_Min_F" : GetData_Balise(a, .Diameter_Min_F, Nothing)
            a = balise & ".Diameter_Max_SI" : GetData_Balise(a, .Diameter_Max_SI, Nothing)
            a = balise & ".Diameter_Max_F" : GetData_Balise(a, .Diameter_Max_F, Nothing)
            a = balise & ".Diameter_U" : GetData_Balise(a, .Diameter_U, Nothing)
            a = balise & ".Viscosity_SI" : GetData_Balise(a, .Viscosity_SI, Nothing)
            a = balise & ".Viscosity_F" : GetData_Balise(a, .Viscosity_F, Nothing)
            a = balise & ".Viscosity_U" : GetData_Balise(a, .Viscosity_U, Nothing)
            ' Calc_Viscosity is stored as read. Unlike Calc_NbCuttings, it is not tested anywhere
            ' in this module.
            a = balise & ".Calc_Viscosity" : GetData_Balise(a, .Calc_Viscosity, Nothing)
            a = balise & ".Temperature_SI" : GetData_Balise(a, .Temperature_SI, Nothing)
            a = balise & ".Temperature_F" : GetData_Balise(a, .Temperature_F, Nothing)
            a = balise & ".Temperature_U" : GetData_Balise(a, .Temperature_U, Nothing)
            a = balise & ".Duration_SI" : GetData_Balise(a, .Duration_SI, Nothing)
            a = balise & ".Duration_F" : GetData_Balise(a, .Duration_F, Nothing)
            a = balise & ".Duration_U" : GetData_Balise(a, .Duration_U, Nothing)
            ' Nb_Cuttings and NbCuttings both feed NbCuttings. Save writes only the NbCuttings
            ' tag, which is read second.
            a = balise & ".Nb_Cuttings" : GetData_Balise(a, .NbCuttings, Nothing)
            a = balise & ".NbCuttings" : GetData_Balise(a, .NbCuttings, Nothing)
            a = balise & ".NbCuttings_F" : GetData_Balise(a, .NbCuttings_F, Nothing)
            a = balise & ".Calc_NbCuttings" : GetData_Balise(a, .Calc_NbCuttings, Nothing)
            a = balise & ".Remove_N" : GetData_Balise(a, .Remove_N, Nothing)
            a = balise & ".VG_HorsCuttings_Initial_SI" : GetData_Balise(a, .VG_HorsCuttings_Initial_SI, Nothing)
            a = balise & ".VG_HorsCuttings_Initial_F" : GetData_Balise(a, .VG_HorsCuttings_Initial_F, Nothing)
            a = balise & ".VG_HorsCuttings_Final_SI" : GetData_Balise(a, .VG_HorsCuttings_Final_SI, Nothing)
            a = balise & ".VG_HorsCuttings_Final_F" : GetData_Balise(a, .VG_HorsCuttings_Final_F, Nothing)
            a = balise & ".VG_HorsCuttings_U" : GetData_Balise(a, .VG_HorsCuttings_U, Nothing)
            a = balise & ".K_Initial_SI" : GetData_Balise(a, .K_Initial_SI, Nothing)
            a = balise & ".K_Initial_F" : GetData_Balise(a, .K_Initial_F, Nothing)
            a = balise & ".K_Final_SI" : GetData_Balise(a, .K_Final_SI, Nothing)
            a = balise & ".K_Final_F" : GetData_Balise(a, .K_Final_F, Nothing)
            a = balise & ".K_U" : GetData_Balise(a, .K_U, Nothing)
            ' K_SI is never written to the file. It is rebuilt from K_Initial_SI on every open,
            ' and the text report prints K_SI, so this line must stay after the K_Initial_SI read.
            .K_SI = .K_Initial_SI
            ' Sg0 has the same initial/final pairs as K, but no working SI value is rebuilt for it
            ' here. The report prints Sg0_SI, which this sub does not set.
            a = balise & ".Sg0_Initial_SI" : GetData_Balise(a, .Sg0_Initial_SI, Nothing)
            a = balise & ".Sg0_Initial_F" : GetData_Balise(a, .Sg0_Initial_F, Nothing)
            a = balise & ".Sg0_Final_SI" : GetData_Balise(a, .Sg0_Final_SI, Nothing)
            a = balise & ".Sg0_Final_F" : GetData_Balise(a, .Sg0_Final_F, Nothing)
            a = balise & ".Sg0_U" : GetData_Balise(a, .Sg0_U, Nothing)
            ' Cout_F is the last scalar tag. The result arrays follow it, matching the layout
            ' CUTsave_Cuttings writes.
            a = balise & ".Cout_F" : GetData_Balise(a, .Cout_F, Nothing)


            '----------read Time
            a = balise & ".Result_Time_Nb" : GetData_Balise(a, .Result_Nb, Nothing)
            ' A count of zero skips the ReDim, so Result_Time keeps its earlier size and contents.
            If .Result_Nb <> 0 Then
                ' Arrays are 1-based and element 0 stays unused. A count of 3 gives indexes 0 to
                ' 3, filled from 1 to 3.
                ReDim .Result_Time(.Result_Nb)
                ' The values follow the count tag line, one per line, in the layout
                ' CUTsave_Cuttings writes.
                GetNum_balise(balise & ".Result_Time_Nb", .Result_Time, 1)
            End If

            '----------read Volume
            a = balise & ".Result_Volume_Nb" : GetData_Balise(a, .Result_Nb, Nothing)
            ' Reading the volume count overwrites Result_Nb, so after an open Result_Nb equals the
            ' volume count. CUTsave_Cuttings writes that same Result_Nb under both count tags.
            If .Result_Nb <> 0 Then
                ReDim .Result_Volume(.Result_Nb)
                ' As with the times, the volumes are the untagged lines that follow their count
                ' tag.
                GetNum_balise(balise & ".Result_Volume_Nb", .Result_Volume, 1)
            End If
        End With

    End Sub

    ''''''''''''''''''''''''
    Private Sub CutOpen_Numerical(ByRef CUT_Numerical As CUT_Numerical_def, ByRef balise As String)
        ''''''''''''''''''''''''
        GetFile_Balise(balise)
        ' If the block is not found, the passed set keeps its earlier values.
        If Not Navigation.SuccesGetData Then Exit Sub

        ' The balise parameter shadows the module field, so tags are built from the caller's name.
        ' With "CUT_Numerical_Customized", the first tag read is
        ' "CUT_Numerical_Customized.Pressure_Boundary_Exp". Most settings have a value tag and an
        ' _F format tag.
        With CUT_Numerical
            a = balise & ".Pressure_Boundary_Exp" : GetData_Balise(a, .Pressure_Boundary_Exp, Nothing)
            a = balise & ".Pressure_Init_SI" : GetData_Balise(a, .Pressure_Init_SI, Nothing)
            a = balise & ".Pressure_Init_F" : GetData_Balise(a, .Pressure_Init_F, Nothing)
            a = balise & ".Pressure_Init_U" : GetData_Balise(a, .Pressure_Init_U, Nothing)
            a = balise & ".Corey_Alpha" : GetData_Balise(a, .Corey_Alpha, Nothing)
            a = balise & ".Corey_Alpha_F" : GetData_Balise(a, .Corey_Alpha_F, Nothing)
            a = balise & ".Convergence" : GetData_Balise(a, .Convergence, Nothing)
            a = balise & ".Convergence_F" : GetData_Balise(a, .Convergence_F, Nothing)
            a = balise & ".DeltaT_Ini" : GetData_Balise(a, .DeltaT_Ini, Nothing)
            a = balise & ".DeltaT_Ini_F" : GetData_Balise(a, .DeltaT_Ini_F, Nothing)
            a = balise & ".DeltaT_Min" : GetData_Balise(a, .DeltaT_Min, Nothing)
            a = balise & ".DeltaT_Min_F" : GetData_Balise(a, .DeltaT_Min_F, Nothing)
            a = balise & ".DeltaT_Max" : GetData_Balise(a, .DeltaT_Max, Nothing)
            a = balise & ".DeltaT_Max_F" : GetData_Balise(a, .DeltaT_Max_F, Nothing)
            a = balise & ".SgMin" : GetData_Balise(a, .SgMin, Nothing)
            a = balise & ".SgMin_F" : GetData_Balise(a, .SgMin_F, Nothing)
            a = balise & ".NbMaille" : GetData_Balise(a, .NbMaille, Nothing)
            a = balise & ".NbMaille_F" : GetData_Balise(a, .NbMaille_F, Nothing)
            'limit Cuttings Volume
            a = balise & ".VG_HorsCuttings_Low" : GetData_Balise(a, .VG_HorsCuttings_Low, Nothing)
            a = balise & ".VG_HorsCuttings_Low_F" : GetData_Balise(a, .VG_HorsCuttings_Low_F, Nothing)
            a = balise & ".VG_HorsCuttings_Up" : GetData_Balise(a, .VG_HorsCuttings_Up, Nothing)
            a = balise & ".VG_HorsCuttings_Up_F" : GetData_Balise(a, .VG_HorsCuttings_Up_F, Nothing)
            'limit Permeability
            a = balise & ".K_Low" : GetData_Balise(a, .K_Low, Nothing)
            a = balise & ".K_Low_F" : GetData_Balise(a, .K_Low_F, Nothing)
            a = balise & ".K_Up" : GetData_Balise(a, .K_Up, Nothing)
            a = balise & ".K_Up_F" : GetData_Balise(a, .K_Up_F, Nothing)

            a = balise & ".Sg0_Low" : GetData_Balise(a, .Sg0_Low, Nothing)
            a = balise & ".Sg0_Low_F" : GetData_Balise(a, .Sg0_Low_F, Nothing)
            a = balise & ".Sg0_Up" : GetData_Balise(a, .Sg0_Up, Nothing)
            a = balise & ".Sg0_Up_F" : GetData_Balise(a, .Sg0_Up_F, Nothing)
            '----
            a = balise & ".MaxIter" : GetData_Balise(a, .MaxIter, Nothing)
            a = balise & ".MaxIter_F" : GetData_Balise(a, .MaxIter_F, Nothing)
            a = balise & ".MaxFunction" : GetData_Balise(a, .MaxFunction, Nothing)
            a = balise & ".MaxFunction_F" : GetData_Balise(a, .MaxFunction_F, Nothing)
            a = balise & ".Accuracy" : GetData_Balise(a, .Accuracy, Nothing)
            a = balise & ".Accuracy_F" : GetData_Balise(a, .Accuracy_F, Nothing)

            a = balise & ".NbFit" : GetData_Balise(a, .NbFit, Nothing)
            a = balise & ".NbFit_F" : GetData_Balise(a, .NbFit_F, Nothing)
            ' Here the format tag comes before its value tag, the reverse of the other pairs.
            ' CUTSave_Numerical writes them in the same order.
            a = balise & ".Fit_Scalefactor_F" : GetData_Balise(a, .Fit_Scalefactor_F, Nothing)
            a = balise & ".Fit_Scalefactor" : GetData_Balise(a, .Fit_Scalefactor, Nothing)
        End With
    End Sub

    '''''''''''''''''''''''
    Public Sub CUTOpen_Open()
        '''''''''''''''''''''''
        Dim I As Integer

        ' Any failing read is skipped and the open goes on with the next block. FileClose(1) below
        ' therefore runs even after errors.
        On Error Resume Next
        ' CUTOpen_Cuttings has no handler of its own, so an error inside it ends that sub at the
        ' failing statement. Execution resumes on the next line here, and the fields not yet
        ' reached keep their earlier values.
        CUTOpen_Cuttings()

        'win open/close cuttings
        balise = "CUT_Numerical"
        ' Both numerical sets are read every time, whatever Numerical_Type holds. The module-level
        ' balise is passed by reference as the block name.
        CutOpen_Numerical(CUT_Numerical, balise)
        balise = "CUT_Numerical_Customized"
        CutOpen_Numerical(CUT_Numerical_Customized, balise)
        ' Select Case follows Option Compare Text, so "Default" or "CUSTOMIZED" also match. For an
        ' empty or default type, and for customized, the values just read under the CUT_Numerical
        ' tag are replaced. Any other type keeps them as read. Numerical_Type comes from
        ' CUTOpen_Cuttings, so that call must stay first.
        Select Case CUT_Misc.Cuttings.Numerical_Type
            Case "", "default"
                CUT_Numerical = CType(CUT_Numerical_Default.Clone, CUT_Numerical_def)
            Case "customized"
                CUT_Numerical = CType(CUT_Numerical_Customized.Clone, CUT_Numerical_def)
        End Select

        DAQopen_DAQ()
        DAQopen_LED()

        balise = "Channel"
        ' Channel is read under "Channel", and the customized copy under
        ' "CUT_Channel_1_Customized". Both names must match what CUTSave_Save passes to
        ' DAQSave_Channel.
        DAQopen_Channel(Channel, balise)
        balise = "CUT_Channel_1_Customized"
        DAQopen_Channel(CUT_Channel_1_Customized, balise)

        ' The fluid block name is passed as a literal rather than through balise, so balise still
        ' holds "CUT_Channel_1_Customized" after this call.
        GENOpen_Fluid(Fluid, "Fluid")

        ' Cleared before any data-point block is read, so a value left by an earlier open does not
        ' carry into this one.
        Navigation.FlagBigFile_Warning = False

        'open data
        For I = 1 To 5

            ' With I = 3, the tags read are "CUT_DataPoints_3", "CUT_DataPoints_Added_3" and so
            ' on. A block whose flag is False is not read, and its VAR_ entry keeps what it held
            ' before the open.
            If GEN_FlagOpenSave.Datapoints(I) Then
                balise = "CUT_DataPoints_" & I
                GENOpen_DataPoints(VAR_DataPoints(I), balise)
            End If
            If GEN_FlagOpenSave.Datapoints_Added(I) Then
                balise = "CUT_DataPoints_Added_" & I
                GENOpen_DataPoints(VAR_DataPoints_Added(I), balise)
            End If

            ' Chart info is read before chart layout here, while CUTSave_Save writes the layout
            ' first. Each read is gated by its own flag, even though the save sets both flags
            ' together.
            If GEN_FlagOpenSave.InfoGraph_XY(I) Then
                balise = "CUT_InfoGraph_XY_" & I
                GENOpen_InfoGraph(VAR_InfoGraph_XY(I), balise)
            End If
            If GEN_FlagOpenSave.InfoGraph_EditPoints(I) Then
                balise = "CUT_InfoGraph_EditPoints_" & I
                GENOpen_InfoGraph(VAR_InfoGraph_EditPoints(I), balise)
            End If

            If GEN_FlagOpenSave.InfoProperties(I) Then
                balise = "CUT_InfoProperties_" & I
                GENOpen_InfoProperties(VAR_InfoProperties(I), balise)
            End If

            If GEN_FlagOpenSave.DisplayGraph_EditPoints(I) Then
                balise = "CUT_DisplayGraph_EditPoints_" & I
                GENOpen_DisplayGraph(VAR_DisplayGraph_EditPoints(I), balise)
            End If
            If GEN_FlagOpenSave.DisplayGraph_XY(I) Then
                balise = "CUT_DisplayGraph_XY_" & I
                GENOpen_DisplayGraph(VAR_DisplayGraph_XY(I), balise)
            End If

        Next I

        ' For J up to Total_NumberChannels, the display index of channel J is used. Above that,
        ' the record index of channel J minus the total is used. With 4 channels, J = 6 uses
        ' Channel(2).I_Data_Record. DAQ and Channel must therefore be loaded before this loop.
        For J = 1 To 2 * DAQ.Total_NumberChannels
            If J <= DAQ.Total_NumberChannels Then
                I = Channel(J).I_Data_Display
            Else
                I = Channel(J - DAQ.Total_NumberChannels).I_Data_Record
            End If
            ' If two channels map to the same index, that index's DAQ_ blocks are read twice into
            ' the same VAR_ entries.
            If GEN_FlagOpenSave.InfoGraph_XY(I) Then
                balise = "DAQ_InfoGraph_XY_" & I
                GENOpen_InfoGraph(VAR_InfoGraph_XY(I), balise)
            End If
            If GEN_FlagOpenSave.DisplayGraph_XY(I) Then
                balise = "DAQ_DisplayGraph_XY_" & I
                GENOpen_DisplayGraph(VAR_DisplayGraph_XY(I), balise)
            End If

        Next J

        ' CUTSave_Save and CUTSaveAscii contain no FileClose, so this is the only place in the
        ' module that closes file 1.
        FileClose(1)

    End Sub

    ''''''''''''''''''
    'SAVE Data to File
    '''''''''''''''''''

    Private Sub CUTsave_Cuttings()
        ' Local on purpose: it shadows the module-level balise, which this sub leaves untouched.
        Dim balise As String = "CUT"
        ' CUTOpen_Cuttings searches for this header line through GetFile_Balise. Both c arguments
        ' go out as Nothing.
        loWriteLine(1, balise, c, c)

        With CUT_Misc.Cuttings
            ' On open, Numerical_Type decides whether the active numerical set is replaced by the
            ' default set, replaced by the customized set, or kept as read.
            loWriteLine(1, balise & ".Numerical_Type", .Numerical_Type, c)
            loWriteLine(1, balise & ".Darcylog_Recorded", .Darcylog_Recorded, c)
            '----------
            loWriteLine(1, balise & ".DAQ_Config_Type", .DAQ_Config_Type, c)
            loWriteLine(1, balise & ".DAQ_AverageNb", .DAQ_AverageNb, c)
            loWriteLine(1, balise & ".Heure", .Heure, c)
            '----------
            loWriteLine(1, balise & ".Manip_Type", .Manip_Type, c)
            loWriteLine(1, balise & ".Manip_FileName", .Manip_FileName, c)
            loWriteLine(1, balise & ".Manip_Camp_Option_Frequency", .Manip_Camp_Option_Frequency, c)
            loWriteLine(1, balise & ".Manip_Camp_Frequency", .Manip_Camp_Frequency, c)
            loWriteLine(1, balise & ".Manip_Camp_Col_Total", .Manip_Camp_Col_Total, c)
            loWriteLine(1, balise & ".Manip_Camp_Col_P", .Manip_Camp_Col_P, c)
            loWriteLine(1, balise & ".Manip_Camp_Col_Min", .Manip_Camp_Col_Min, c)
            loWriteLine(1, balise & ".Manip_Camp_Col_S", .Manip_Camp_Col_S, c)
            loWriteLine(1, balise & ".Manip_Pc_1_Frequency", .Manip_Pc_1_Frequency, c)
            loWriteLine(1, balise & ".Manip_Pc_1_Col_Total", .Manip_Pc_1_Col_Total, c)
            loWriteLine(1, balise & ".Manip_Pc_1_Col_P", .Manip_Pc_1_Col_P, c)
            loWriteLine(1, balise & ".Manip_Labjack_Col_Total", .Manip_Labjack_Col_Total, c)
            loWriteLine(1, balise & ".Manip_Labjack_Col_P", .Manip_Labjack_Col_P, c)
            loWriteLine(1, balise & ".Manip_Labjack_Channel_P", .Manip_Labjack_Channel_P, c)
            loWriteLine(1, balise & ".Manip_Auto_Interval", .Manip_Auto_Interval, c)
            loWriteLine(1, balise & ".Manip_Auto_DP_SI", .Manip_Auto_DP_SI, c)
            loWriteLine(1, balise & ".Manip_Auto_DP_F", .Manip_Auto_DP_F, c)
            loWriteLine(1, balise & ".Manip_Auto_DP_U", .Manip_Auto_DP_U, c)
            loWriteLine(1, balise & ".Manip_Temps_Init_SI", .Manip_Temps_Init_SI, c)
            loWriteLine(1, balise & ".Manip_Temps_Init_F", .Manip_Temps_Init_F, c)
            loWriteLine(1, balise & ".Manip_Temps_Final_SI", .Manip_Temps_Final_SI, c)
            loWriteLine(1, balise & ".Manip_Temps_Final_F", .Manip_Temps_Final_F, c)
            loWriteLine(1, balise & ".Manip_Temps_U", .Manip_Temps_U, c)
            loWriteLine(1, balise & ".Manip_P_Comp_SI", .Manip_P_Comp_SI, c)
            loWriteLine(1, balise & ".Manip_P_Comp_F", .Manip_P_Comp_F, c)
            loWriteLine(1, balise & ".Manip_P_Comp_U", .Manip_P_Comp_U, c)
            loWriteLine(1, balise & ".Manip_P_Atm_SI", .Manip_P_Atm_SI, c)
            loWriteLine(1, balise & ".Manip_P_Atm_F", .Manip_P_Atm_F, c)
            loWriteLine(1, balise & ".Manip_P_Atm_U", .Manip_P_Atm_U, c)
            loWriteLine(1, balise & ".Manip_Average", .Manip_Average, c)
            loWriteLine(1, balise & ".Manip_Average_01", .Manip_Average_01, c)
            loWriteLine(1, balise & ".Manip_Average_0", .Manip_Average_0, c)
            loWriteLine(1, balise & ".Manip_Average_1", .Manip_Average_1, c)
            loWriteLine(1, balise & ".Manip_Average_10", .Manip_Average_10, c)
            loWriteLine(1, balise & ".Manip_Average_100", .Manip_Average_100, c)
            '-------
            loWriteLine(1, balise & ".ressort_Ref_Data", .Ressort_Ref_Data, c)
            '-------
            loWriteLine(1, balise & ".Ressort_a0", .Ressort_a0, c)
            loWriteLine(1, balise & ".Ressort_a0_F", .Ressort_a0_F, c)
            loWriteLine(1, balise & ".Ressort_a1", .Ressort_a1, c)
            loWriteLine(1, balise & ".Ressort_a1_F", .Ressort_a1_F, c)
            loWriteLine(1, balise & ".Ressort_a2", .Ressort_a2, c)
            loWriteLine(1, balise & ".Ressort_a2_F", .Ressort_a2_F, c)
            loWriteLine(1, balise & ".Ressort_a3", .Ressort_a3, c)
            loWriteLine(1, balise & ".Ressort_a3_F", .Ressort_a3_F, c)
            loWriteLine(1, balise & ".Ressort_a4", .Ressort_a4, c)
            loWriteLine(1, balise & ".Ressort_a4_F", .Ressort_a4_F, c)
            loWriteLine(1, balise & ".Ressort_a5", .Ressort_a5, c)
            loWriteLine(1, balise & ".Ressort_a5_F", .Ressort_a5_F, c)
            loWriteLine(1, balise & ".Ressort_Pressure_U", .Ressort_Pressure_U, c)
            loWriteLine(1, balise & ".Ressort_Limit_Pressure_F", .Ressort_Limit_Pressure_F, c)
            loWriteLine(1, balise & ".Ressort_Limit_Pressure_SI", .Ressort_Limit_Pressure_SI, c)
            loWriteLine(1, balise & ".Ressort_Volume_U", .Ressort_Volume_U, c)
            loWriteLine(1, balise & ".Ressort_Limit_Volume_F", .Ressort_Limit_Volume_F, c)
            '----------
            loWriteLine(1, balise & ".CorDiss_Correction", .CorDiss_Correction, c)
            loWriteLine(1, balise & ".CorDiss_C_SI", .CorDiss_C_SI, c)
            loWriteLine(1, balise & ".CorDiss_C_F", .CorDiss_C_F, c)
            loWriteLine(1, balise & ".CorDiss_T1_SI", .CorDiss_T1_SI, c)
            loWriteLine(1, balise & ".CorDiss_T1_F", .CorDiss_T1_F, c)
            loWriteLine(1, balise & ".CorDiss_T2_SI", .CorDiss_T2_SI, c)
            loWriteLine(1, balise & ".CorDiss_T2_F", .CorDiss_T2_F, c)
            loWriteLine(1, balise & ".CorDiss_T_U", .CorDiss_T_U, c)
            '----------
            loWriteLine(1, balise & ".Pyc_GrainDensity_SI", .Pyc_GrainDensity_SI, c)
            loWriteLine(1, balise & ".Pyc_GrainDensity_F", .Pyc_GrainDensity_F, c)
            loWriteLine(1, balise & ".Pyc_GrainDensity_U", .Pyc_GrainDensity_U, c)
            loWriteLine(1, balise & ".Pyc_Porosity_SI", .Pyc_Porosity_SI, c)
            loWriteLine(1, balise & ".Pyc_Porosity_F", .Pyc_Porosity_F, c)
            '--correct bug read extern file (frac.)
            If .Pyc_Porosity_U = "frac." Then .Pyc_Porosity_U = "0.00"
            ' The test above changes the unit in the record itself, not just in the file. Under
            ' Option Compare Text it also matches "FRAC.". CUTSaveAscii_Grains maps "0.00" back to
            ' "frac." when it builds the report.
            loWriteLine(1, balise & ".Pyc_Porosity_U", .Pyc_Porosity_U, c)
            '----------
            loWriteLine(1, balise & ".NoPerm", .NoPerm, c)
            loWriteLine(1, balise & ".K_Weight_SI", .K_Weight_SI, c)
            loWriteLine(1, balise & ".K_Weight_F", .K_Weight_F, c)
            loWriteLine(1, balise & ".K_Weight_U", .K_Weight_U, c)
            loWriteLine(1, balise & ".K_VolTotal_SI", .K_VolTotal_SI, c)
            loWriteLine(1, balise & ".K_VolTotal_F", .K_VolTotal_F, c)
            loWriteLine(1, balise & ".K_VolTotal_U", .K_VolTotal_U, c)
            loWriteLine(1, balise & ".K_PoreVolume_SI", .K_PoreVolume_SI, c)
            loWriteLine(1, balise & ".K_PoreVolume_F", .K_PoreVolume_F, c)
            loWriteLine(1, balise & ".K_PoreVolume_U", .K_PoreVolume_U, c)
            loWriteLine(1, balise & ".Radius_SI", .Radius_SI, c)
            loWriteLine(1, balise & ".Diameter_Min_SI", .Diameter_Min_SI, c)
            loWriteLine(1, balise & ".Diameter_Min_F", .Diameter_Min_F, c)
            loWriteLine(1, balise & ".Diameter_Max_SI", .Diameter_Max_SI, c)
            loWriteLine(1, balise & ".Diameter_Max_F", .Diameter_Max_F, c)
            loWriteLine(1, balise & ".Diameter_U", .Diameter_U, c)
            loWriteLine(1, balise & ".Viscosity_SI", .Viscosity_SI, c)
            loWriteLine(1, balise & ".Viscosity_F", .Viscosity_F, c)
            loWriteLine(1, balise & ".Viscosity_U", .Viscosity_U, c)
            loWriteLine(1, balise & ".Calc_Viscosity", .Calc_Viscosity, c)
            loWriteLine(1, balise & ".Temperature_SI", .Temperature_SI, c)
            loWriteLine(1, balise & ".Temperature_F", .Temperature_F, c)
            loWriteLine(1, balise & ".Temperature_U", .Temperature_U, c)
            loWriteLine(1, balise & ".Duration_SI", .Duration_SI, c)
            loWriteLine(1, balise & ".Duration_F", .Duration_F, c)
            loWriteLine(1, balise & ".Duration_U", .Duration_U, c)
            loWriteLine(1, balise & ".NbCuttings", .NbCuttings, c)
            loWriteLine(1, balise & ".NbCuttings_F", .NbCuttings_F, c)
            loWriteLine(1, balise & ".Calc_NbCuttings", .Calc_NbCuttings, c)
            '----------
            loWriteLine(1, balise & ".Remove_N", .Remove_N, c)
            loWriteLine(1, balise & ".VG_HorsCuttings_Initial_SI", .VG_HorsCuttings_Initial_SI, c)
            loWriteLine(1, balise & ".VG_HorsCuttings_Initial_F", .VG_HorsCuttings_Initial_F, c)
            loWriteLine(1, balise & ".VG_HorsCuttings_Final_SI", .VG_HorsCuttings_Final_SI, c)
            loWriteLine(1, balise & ".VG_HorsCuttings_Final_F", .VG_HorsCuttings_Final_F, c)
            loWriteLine(1, balise & ".VG_HorsCuttings_U", .VG_HorsCuttings_U, c)
            loWriteLine(1, balise & ".K_Initial_SI", .K_Initial_SI, c)
            loWriteLine(1, balise & ".K_Initial_F", .K_Initial_F, c)
            loWriteLine(1, balise & ".K_Final_SI", .K_Final_SI, c)
            loWriteLine(1, balise & ".K_Final_F", .K_Final_F, c)
            loWriteLine(1, balise & ".K_U", .K_U, c)
            loWriteLine(1, balise & ".Sg0_Initial_SI", .Sg0_Initial_SI, c)
            loWriteLine(1, balise & ".Sg0_Initial_F", .Sg0_Initial_F, c)
            loWriteLine(1, balise & ".Sg0_Final_SI", .Sg0_Final_SI, c)
            loWriteLine(1, balise & ".Sg0_Final_F", .Sg0_Final_F, c)
            '--correct bug read extern file (frac.)
            If .Sg0_U = "frac." Then .Sg0_U = "0.00"
            ' Sg0_U gets the same rewrite as Pyc_Porosity_U before it is written.
            loWriteLine(1, balise & ".Sg0_U", .Sg0_U, c)
            loWriteLine(1, balise & ".Cout_F", .Cout_F, c)

            '----------save Time
            loWriteLine(1, balise & ".Result_Time_Nb", .Result_Nb, c)
            ' Values are written only when the count is positive, one per line after the count
            ' tag.
            If .Result_Nb > 0 Then
                ' This loop uses the module-level I. With Result_Nb = 3, it writes Result_Time(1),
                ' (2) and (3) as three bare lines. Each value is passed where a tag name normally
                ' goes, so the lines carry no tag of their own.
                For I = 1 To .Result_Nb
                    loWriteLine(1, .Result_Time(I), c, c)
                Next I
            End If
            '----------save Volume
            loWriteLine(1, balise & ".Result_Volume_Nb", .Result_Nb, c)
            ' Both loops index up to Result_Nb, so each array needs an upper bound of at least
            ' Result_Nb. An out-of-range index raises an error, which ends the whole save through
            ' CUTSave_Save's handler.
            If .Result_Nb > 0 Then
                For I = 1 To .Result_Nb
                    loWriteLine(1, .Result_Volume(I), c, c)
                Next I
            End If
        End With

    End Sub

    ''' <summary>
    ''' Writes one numerical settings set under the given block name, field for field in the order
    ''' CutOpen_Numerical reads them. The balise parameter shadows the module field, which keeps its
    ''' value.
    ''' </summary>
    Private Sub CUTSave_Numerical(ByRef CUT_Numerical As CUT_Numerical_def, ByRef balise As String)
        ' Each block starts with a line holding only its tag name, which is what GetFile_Balise
        ' looks for on open.
        loWriteLine(1, balise, c, c)

        ' Every setting is written as its value line followed by its _F format line.
        ' Fit_Scalefactor is the exception, with its format line first.
        With CUT_Numerical
            loWriteLine(1, balise & ".Pressure_Boundary_Exp", .Pressure_Boundary_Exp, c)
            loWriteLine(1, balise & ".Pressure_Init_SI", .Pressure_Init_SI, c)
            loWriteLine(1, balise & ".Pressure_Init_F", .Pressure_Init_F, c)
            loWriteLine(1, balise & ".Pressure_Init_U", .Pressure_Init_U, c)
            loWriteLine(1, balise & ".Corey_Alpha", .Corey_Alpha, c)
            loWriteLine(1, balise & ".Corey_Alpha_F", .Corey_Alpha_F, c)
            loWriteLine(1, balise & ".Convergence", .Convergence, c)
            loWriteLine(1, balise & ".Convergence_F", .Convergence_F, c)
            loWriteLine(1, balise & ".DeltaT_Ini", .DeltaT_Ini, c)
            loWriteLine(1, balise & ".DeltaT_Ini_F", .DeltaT_Ini_F, c)
            loWriteLine(1, balise & ".DeltaT_Min", .DeltaT_Min, c)
            loWriteLine(1, balise & ".DeltaT_Min_F", .DeltaT_Min_F, c)
            loWriteLine(1, balise & ".DeltaT_Max", .DeltaT_Max, c)
            loWriteLine(1, balise & ".DeltaT_Max_F", .DeltaT_Max_F, c)
            loWriteLine(1, balise & ".SgMin", .SgMin, c)
            loWriteLine(1, balise & ".SgMin_F", .SgMin_F, c)
            loWriteLine(1, balise & ".NbMaille", .NbMaille, c)
            loWriteLine(1, balise & ".NbMaille_F", .NbMaille_F, c)
            'limit Cuttings Volume
            loWriteLine(1, balise & ".VG_HorsCuttings_Low", .VG_HorsCuttings_Low, c)
            loWriteLine(1, balise & ".VG_HorsCuttings_Low_F", .VG_HorsCuttings_Low_F, c)
            loWriteLine(1, balise & ".VG_HorsCuttings_Up", .VG_HorsCuttings_Up, c)
            loWriteLine(1, balise & ".VG_HorsCuttings_Up_F", .VG_HorsCuttings_Up_F, c)
            'limit Permeability
            loWriteLine(1, balise & ".K_Low", .K_Low, c)
            loWriteLine(1, balise & ".K_Low_F", .K_Low_F, c)
            loWriteLine(1, balise & ".K_Up", .K_Up, c)
            loWriteLine(1, balise & ".K_Up_F", .K_Up_F, c)
            'limit Sg0

            loWriteLine(1, balise & ".Sg0_Low", .Sg0_Low, c)
            loWriteLine(1, balise & ".Sg0_Low_F", .Sg0_Low_F, c)
            loWriteLine(1, balise & ".Sg0_Up", .Sg0_Up, c)
            loWriteLine(1, balise & ".Sg0_Up_F", .Sg0_Up_F, c)
            '-----'

            loWriteLine(1, balise & ".MaxIter", .MaxIter, c)
            loWriteLine(1, balise & ".MaxIter_F", .MaxIter_F, c)
            loWriteLine(1, balise & ".MaxFunction", .MaxFunction, c)
            loWriteLine(1, balise & ".MaxFunction_F", .MaxFunction_F, c)
            loWriteLine(1, balise & ".Accuracy", .Accuracy, c)
            loWriteLine(1, balise & ".Accuracy_F", .Accuracy_F, c)


            loWriteLine(1, balise & ".NbFit", .NbFit, c)
            loWriteLine(1, balise & ".NbFit_F", .NbFit_F, c)
            loWriteLine(1, balise & ".Fit_Scalefactor_F", .Fit_Scalefactor_F, c)
            loWriteLine(1, balise & ".Fit_Scalefactor", .Fit_Scalefactor, c)
        End With

    End Sub

    '''''''''''''''''
    Public Sub CUTSave_Save()
        '''''''''''''''''
        On Error GoTo PasDeFile

        ' Any error raised in these calls, or in the called subs, jumps to PasDeFile, which sits
        ' after Exit Sub.
        CUTsave_Cuttings()

        ' Only the active and customized sets are written. On open, the active set is replaced
        ' from the default or customized set according to Numerical_Type.
        CUTSave_Numerical(CUT_Numerical, "CUT_Numerical")
        CUTSave_Numerical(CUT_Numerical_Customized, "CUT_Numerical_Customized")

        DAQSave_DAQ()
        DAQSave_LED()

        DAQSave_Channel(Channel, "Channel")
        DAQSave_Channel(CUT_Channel_1_Customized, "CUT_Channel_1_Customized")

        GENSave_Fluid(Fluid, "Fluid")

        ' All flags up to GEN_IndexMax are cleared before any block is written. This way the flags
        ' name only the blocks written by this save.
        With GEN_FlagOpenSave
            ' Clearing runs from 1 to GEN_IndexMax, while the write loops below reach only indexes
            ' 1 to 5 and the channel indexes. Every other index therefore ends the save with all
            ' its flags False.
            For I = 1 To GEN_IndexMax
                .Datapoints(I) = False
                .Datapoints_Added(I) = False
                .EditPoints(I) = False
                .DisplayGraph_EditPoints(I) = False
                .DisplayGraph_XY(I) = False
                .InfoGraph_EditPoints(I) = False
                .InfoProperties(I) = False
                .InfoGraph_XY(I) = False
                ' The fit flags from SplinesFit to PARABOLEFIT are cleared here. Of these, only
                ' SplinesFit_Linear is set again further down.
                .SplinesFit(I) = False
                .SplinesFit_Linear(I) = False
                .POWERFIT(I) = False
                .MODPOWERFIT(I) = False
                .LOGXFIT(I) = False
                .LogbetaFit(I) = False
                .BIEXPFIT(I) = False
                .PARABOLEFIT(I) = False
            Next I

            For I = 1 To 5
                ' An empty data set, with NbPoints of 0, writes no block and leaves its flag
                ' False, so CUTOpen_Open skips that tag.
                If VAR_DataPoints(I).NbPoints > 0 Then
                    ' balise here is the module field, so after the save it holds the last tag
                    ' name assigned in this sub.
                    balise = "CUT_DataPoints_" & I
                    .Datapoints(I) = True
                    GENSave_DataPoints(VAR_DataPoints(I), balise)
                End If
                If VAR_DataPoints_Added(I).NbPoints > 0 Then
                    balise = "CUT_DataPoints_Added_" & I
                    .Datapoints_Added(I) = True
                    GENSave_DataPoints(VAR_DataPoints_Added(I), balise)
                End If
                ' Graph layout and graph info are written as a pair, and only for a chart that is
                ' not at its default.
                If Not VAR_InfoGraph_XY(I).GraphDefault Then
                    balise = "CUT_DisplayGraph_XY_" & I
                    .DisplayGraph_XY(I) = True
                    GENSave_DisplayGraph(VAR_DisplayGraph_XY(I), balise)
                    balise = "CUT_InfoGraph_XY_" & I
                    .InfoGraph_XY(I) = True
                    GENSave_InfoGraph(VAR_InfoGraph_XY(I), balise)
                End If
                ' A properties block is written only when an analytical type is set. An empty
                ' Analytical_Type leaves the flag False, so CUTOpen_Open does not read that tag.
                If VAR_InfoProperties(I).Analytical_Type <> "" Then
                    balise = "CUT_InfoProperties_" & I
                    .InfoProperties(I) = True
                    GENSave_InfoProperties(VAR_InfoProperties(I), balise)
                End If

                If VAR_SplinesFit_Linear(I).NbCoef >= 2 Then
                    balise = "CUT_SplinesFit_Linear_" & I
                    .SplinesFit_Linear(I) = True
                End If

            Next I

            ' Uses the same display/record index mapping as CUTOpen_Open, so the DAQ_ tags written
            ' here are the ones it reads back.
            For J = 1 To 2 * DAQ.Total_NumberChannels
                If J <= DAQ.Total_NumberChannels Then
                    I = Channel(J).I_Data_Display
                Else
                    I = Channel(J - DAQ.Total_NumberChannels).I_Data_Record
                End If

                ' CUT_ and DAQ_ blocks share the same VAR_ arrays and flags. If a channel displays
                ' into index 2, index 2 is saved twice: once as "CUT_DisplayGraph_XY_2" in the
                ' loop above and once as "DAQ_DisplayGraph_XY_2" here.
                If Not VAR_InfoGraph_XY(I).GraphDefault Then
                    balise = "DAQ_DisplayGraph_XY_" & I
                    .DisplayGraph_XY(I) = True
                    GENSave_DisplayGraph(VAR_DisplayGraph_XY(I), balise)
                    balise = "DAQ_InfoGraph_XY_" & I
                    .InfoGraph_XY(I) = True
                    GENSave_InfoGraph(VAR_InfoGraph_XY(I), balise)
                End If
            Next J

        End With
        ' Exit Sub keeps a successful save from falling through into the error handler below.
        Exit Sub
' Any error stops the rest of the save. Lines already written stay in the file.
PasDeFile:
        'error file
        If Err.Number = 32755 Then Exit Sub

        ' 53 (file not found) and 13 (type mismatch) get their own messages. Any other error gets
        ' the general one.
        Select Case Err.Number
            ' The message boxes only inform the user. After any of them the sub ends, and it does
            ' not close file 1.
            Case 53
                Call MsgBox("impossible to save file: " & GEN_Info.NomProjetShort)
            Case 13
                Call MsgBox("file is not a QUARIDOR file ")
            Case Else

                Call MsgBox("cannot save file:  " & GEN_Info.NomProjetShort)
        End Select

    End Sub

    '''''''''''''''''
    Public Sub CUTSaveAscii()
        '''''''''''''''''

        On Error Resume Next

        ' NextSheet holds a row count, either for a single block or for the taller block of a
        ' printed pair.
        Dim NextSheet As Integer
        Dim data_string As String ' string which contains the data of the selected modules

        ' Element 0 is created by the first ReDim Preserve but never filled. The blocks use
        ' indexes 1 to 5.
        Dim AsciiParams() As Ascii_Param
        ' In Visual Basic .NET, each name in this Dim gets the Integer type, not only the last
        ' one.
        Dim EndNullCol, NbCols, DebutPage, PadLine As Integer
        ' A PagePrintNb of 1 means each printed group is block J plus the one block after it.
        Const PagePrintNb As Integer = 1

        ' A single space stands in for blank lines and for empty leading cells in the printed
        ' text.
        Dim NullValue As String : NullValue = " "

        ' Block order is fixed: 1 info, 2 sample, 3 grains, 4 fluid, 5 results. The printing below
        ' relies on blocks 2 and 3, and 4 and 5, sitting next to each other.
        For J = 1 To 5
            ReDim Preserve AsciiParams(J)
            With AsciiParams(J)
                ' Each builder receives a two-row array and grows it one row at a time with ReDim
                ' Preserve.
                ReDim .ligne(1)
                Select Case J
                    Case 1 'info data
                        GENSaveAscii_Info(.ligne)
                    Case 2 'sample
                        CUTSaveAscii_Sample(.ligne)
                        ' The sample block is padded to 7 rows (indexes 0 to 6). Rows 3 to 6 have
                        ' no text.
                        ReDim Preserve .ligne(6)
                    Case 3 'grains
                        CUTSaveAscii_Grains(.ligne)
                    Case 4 'fluid
                        CUTSaveAscii_Fluid(.ligne)
                    Case 5 'results
                        CUTSaveAscii_Results(.ligne)
                End Select
                ' With the sample block padded to indexes 0 to 6, this gives 7 rows.
                .AsciiNbRows = UBound(.ligne) + 1
                ' Split returns one more item than there are tabs, so UBound counts the tabs:
                ' "a<tab>b<tab>c" gives 2. The loop below raises this to the widest row.
                .AsciiNbCols = UBound(Split(.ligne(1), vbTab))

                For I = 0 To .AsciiNbRows - 1
                    NbCols = UBound(Split(.ligne(I), vbTab))
                    ' A row with no text still counts as zero tabs, so it cannot lower the block
                    ' width.
                    If NbCols < 0 Then NbCols = 0
                    If NbCols > .AsciiNbCols Then .AsciiNbCols = NbCols
                Next I

            End With 'with

        Next J 'table

        ' The For loop leaves J at 6, so this is 5, the number of blocks built.
        EndNullCol = J - 1
        ' Every row is padded to its block's widest tab count, so each block becomes a rectangle
        ' of cells.
        For J = 1 To EndNullCol
            With AsciiParams(J)
                For I = 0 To .AsciiNbRows - 1
                    NbCols = UBound(Split(.ligne(I), vbTab))
                    If NbCols < 0 Then NbCols = 0
                    ' Tabs are added so every row in a block has the same width. With a widest row
                    ' of 3 tabs, a 1-tab row gets 2 more.
                    If NbCols < .AsciiNbCols Then .ligne(I) = .ligne(I) & New String(vbTab, .AsciiNbCols - NbCols)
                Next I
            End With 'with
        Next J


        J = 1
        With AsciiParams(J)
            NextSheet = UBound(.ligne) + 1
            ' The info block is printed alone, before the paired blocks. Its rows are joined by
            ' line breaks, and a final break closes the block.
            data_string = data_string & Join(.ligne, vbCrLf) & vbCrLf

            'Information Data Block
            If NextSheet < 15 Then
                ' If the info block has 9 rows, 6 lines holding a single space are added, bringing
                ' it to 15 lines.
                For PadLine = 1 To 15 - NextSheet
                    data_string = data_string & NullValue & vbCrLf
                Next PadLine
            End If
        End With


        ' Print adds no line break. data_string already ends with one.
        Print(1, data_string)

        'Core Data Block = average all point
        For J = 2 To 5 Step 2
            ' The string is reset for each pair, because the info text has already been printed.
            data_string = Nothing
            ' The pair is printed over as many rows as the longer block has.
            NextSheet = UBound(AsciiParams(J).ligne) + 1

            ' Since PagePrintNb is 1, this checks only block J + 1. If that block has more rows
            ' than block J, NextSheet takes its row count.
            For DebutPage = 1 To PagePrintNb
                If UBound(AsciiParams(J + DebutPage).ligne) > NextSheet - 1 Then
                    NextSheet = UBound(AsciiParams(J + DebutPage).ligne) + 1
                End If
            Next DebutPage

            For I = 0 To NextSheet - 1
                For DebutPage = 0 To PagePrintNb
                    If I <= UBound(AsciiParams(J + DebutPage).ligne) Then
                        data_string = data_string & AsciiParams(J + DebutPage).ligne(I) & vbTab & vbTab
                    Else
                        ' A missing row is filled with the same tab count as a padded row. This
                        ' keeps the right-hand block in its columns.
                        data_string = data_string & New String(vbTab, AsciiParams(J + DebutPage).AsciiNbCols) & vbTab & vbTab
                    End If
                Next DebutPage
                data_string = data_string & vbCrLf
            Next I

            ' Sample and grains are padded to 10 lines, fluid and results to 7.
            If J = 2 And NextSheet <= 10 Then
                ' When NextSheet is exactly 10 this loop runs zero times. A pair taller than its
                ' target gets no padding and is printed at its own height.
                For PadLine = 1 To 10 - NextSheet
                    data_string = data_string & NullValue & vbCrLf
                Next PadLine
            ElseIf J = 4 And NextSheet <= 7 Then
                For PadLine = 1 To 7 - NextSheet
                    data_string = data_string & NullValue & vbCrLf
                Next PadLine
            End If

            ' Any line that starts with an empty cell gets a single space in front. The first line
            ' of the string has no preceding line break, so it is not touched.
            data_string = Replace(data_string, vbCrLf & vbTab, vbCrLf & NullValue & vbTab)

            ' Like the info text, this text already ends with a line break, so the next pair
            ' starts on a fresh line.
            Print(1, data_string)
        Next J

        ' Slot 1 receives each chart's rows, and slot 0 carries what has been built so far.
        Dim AsciiParams_Chart(1) As Ascii_Param

        ' The table gives export order 2, 3, 4, 1, 5. Element 0 stays 0 and is skipped.
        Dim GraphData_Table(5) As Integer

        For I = 2 To 4
            ' This fills elements 1 to 3 with 2, 3 and 4.
            GraphData_Table(I - 1) = I
        Next I
        GraphData_Table(4) = 1
        GraphData_Table(5) = 5

        ' For Each over the Integer array yields boxed values, which CInt turns back into the
        ' chart index.
        Dim TableItem As Object
        For Each TableItem In GraphData_Table
            Indice = CInt(TableItem)
            ' Element 0 still holds 0, so it is skipped.
            If Indice = 0 Then GoTo NextTable
            With AsciiParams_Chart(1)
                ' Slot 1 is cut back to two rows before each chart is built.
                ReDim .ligne(1)
                Dim DisplayData As String
                Select Case Indice
                    Case 1
                        ' Chart 1 exports edit, analytical and simulation columns. All other
                        ' charts export only the edit column.
                        DisplayData = "edit" & vbTab & "analytical" & vbTab & "simulation" & vbTab
                    Case Else
                        DisplayData = "edit" & vbTab
                End Select

                ' The chart data are recalculated once per chart, before that chart's rows are
                ' built.
                frmDarcyLog_Home.CUT_Calcul_GraphData_XY()
                ' Indice is taken from the table again, so the export uses the table's index
                ' whatever the recalculation left in Indice.
                Indice = CInt(TableItem)
                ' The chart's rows are built from VAR_GraphData(Indice), with DisplayData naming
                ' the columns to export.
                GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, DisplayData, VAR_GraphData(Indice))
                'Nom of project became nom of the curve
                If Replace(AsciiParams_Chart(1).ligne(0), vbTab, "") = GEN_Info.SampleName Then
                    AsciiParams_Chart(1).ligne(0) = Replace(AsciiParams_Chart(1).ligne(0), GEN_Info.SampleName, UCase(VAR_InfoProperties(Indice).Name))
                End If

                GEN_Contat_Ascii_Param(AsciiParams_Chart)

                ' After each pass, slot 1 is copied into slot 0. Slot 1 is then reset at the top
                ' of the next pass, so slot 0 carries the earlier charts into
                ' GEN_Contat_Ascii_Param.
                AsciiParams_Chart(0) = AsciiParams_Chart(1).Clone()
            End With
NextTable:
        Next
        ' After the last chart, slot 1 holds the combined rows of every exported chart.
        With AsciiParams_Chart(1)
            ' On row 2, each pair of adjacent tabs gets a space between them.
            .ligne(2) = Replace(.ligne(2), vbTab & vbTab, vbTab & NullValue & vbTab)
            ' The rows are joined without a trailing line break.
            data_string = Join(.ligne, vbCrLf)
        End With
        data_string = Replace(data_string, vbCrLf & vbTab, vbCrLf & NullValue & vbTab)
        ' PrintLine ends the report with a line break, unlike the Print calls above.
        PrintLine(1, data_string)

    End Sub


    '''''''''''''''''''''
    Private Sub CUTSaveAscii_Fluid(ByRef balise() As String)
        '''''''''''''''''''''
        Dim i As Short
        ' VAR holds the value converted to the display unit, and div holds the unit factor.
        Dim VAR As Double
        Dim div As Double

        With Fluid
            ' The array parameter balise shadows the module field. Row 0 is the block title, and
            ' each later row is a tab-separated label, value and unit, added by growing the array
            ' one element at a time.
            i = 0 : ReDim Preserve balise(i) : balise(i) = "FLUID"

            'liquid
            i = i + 1 : ReDim Preserve balise(i) : balise(i) = "liquid type:" & vbTab & .Type_Liquid

            ' liquid_Viscosity
            With CUT_Misc.Cuttings
                ' This inner With hides Fluid's members, so only Type_Liquid above comes from
                ' Fluid. Viscosity and temperature come from the cuttings record.
                i = i + 1 : ReDim Preserve balise(i)
                ' A unit factor below 1e-30 is taken as 1. The value then prints in SI rather than
                ' failing on a division by zero.
                div = Factor_Unit("viscosity", .Viscosity_U) : If div < 1.0E-30 Then div = 1
                ' For example, an SI viscosity of 0.001 with a unit factor of 0.001 gives 1, which
                ' is then formatted with Viscosity_F.
                VAR = .Viscosity_SI / div
                balise(i) = "viscosity:" & vbTab & Format(VAR, .Viscosity_F) & vbTab & .Viscosity_U

                'Temperature
                i = i + 1 : ReDim Preserve balise(i)
                div = Factor_Unit("temperature", .Temperature_U) : If div < 1.0E-30 Then div = 1
                ' The value is divided by the unit factor and then the unit shift is subtracted.
                ' For a factor of 1 and a shift of 273.15, 300 prints as 26.85.
                VAR = .Temperature_SI / div - Shift_Unit("temperature", .Temperature_U, 0)
                balise(i) = "temperature:" & vbTab & Format(VAR, .Temperature_F) & vbTab & .Temperature_U

            End With
        End With

    End Sub

    '''''''''''''''''''''''
    Private Sub CUTSaveAscii_Grains(ByRef balise() As String)
        '''''''''''''''''''''''
        Dim VAR As Double
        Dim div As Double
        ' Row 0 is "GRAINS". Each later row is a label, value and unit separated by tabs.
        Dim i As Short = 0 : ReDim Preserve balise(i) : balise(i) = "GRAINS"

        'Cuttings_Density
        With CUT_Misc.Cuttings
            i = i + 1 : ReDim Preserve balise(i)
            div = Factor_Unit("density", .Pyc_GrainDensity_U) : If div < 1.0E-30 Then div = 1
            VAR = .Pyc_GrainDensity_SI / div
            balise(i) = "density:" & vbTab & Format(VAR, .Pyc_GrainDensity_F) & vbTab & .Pyc_GrainDensity_U

            'Cuttings_Pyc_Porosity
            i = i + 1 : ReDim Preserve balise(i)
            ' This also changes the stored unit, so the next save writes "0.00" again.
            If .Pyc_Porosity_U = "0.00" Then .Pyc_Porosity_U = "frac."
            ' An empty unit is also shown as "frac." and stored that way in the record.
            If .Pyc_Porosity_U = "" Then .Pyc_Porosity_U = "frac."
            div = Factor_Unit("porosity", .Pyc_Porosity_U)
            VAR = .Pyc_Porosity_SI / div
            balise(i) = "porosity:" & vbTab & Format(VAR, .Pyc_Porosity_F) & vbTab & .Pyc_Porosity_U

            'Cuttings_Weight
            i = i + 1 : ReDim Preserve balise(i)
            div = Factor_Unit("mass", .K_Weight_U) : If div < 1.0E-30 Then div = 1
            VAR = .K_Weight_SI / div
            balise(i) = "weight:" & vbTab & Format(VAR, .K_Weight_F) & vbTab & .K_Weight_U

            'Cuttings_K_PoreVolume
            i = i + 1 : ReDim Preserve balise(i)
            div = Factor_Unit("volume", .K_PoreVolume_U) : If div < 1.0E-30 Then div = 1
            VAR = .K_PoreVolume_SI / div
            balise(i) = "pore volume:" & vbTab & Format(VAR, .K_PoreVolume_F) & vbTab & .K_PoreVolume_U

            'Cuttings_Diameter
            i = i + 1 : ReDim Preserve balise(i)
            div = Factor_Unit("length", .Diameter_U) : If div < 1.0E-30 Then div = 1
            ' With Diameter_Min_SI of 0.0005, Diameter_Max_SI of 0.002 and a factor of 0.001, the
            ' row shows 0.5 to 2 in the chosen unit, each bound in its own format.
            VAR = .Diameter_Min_SI / div
            ' Both bounds use one unit. The row reads min, "to", max, unit.
            balise(i) = "diameter:" & vbTab & Format(VAR, .Diameter_Min_F)
            VAR = .Diameter_Max_SI / div
            balise(i) = balise(i) & vbTab & "to" & vbTab & Format(VAR, .Diameter_Max_F) & vbTab & .Diameter_U

            'Cuttings_NbCuttings
            i = i + 1 : ReDim Preserve balise(i)
            ' The cuttings number is printed with its format but has no unit column.
            balise(i) = "cuttings number:" & vbTab & Format(.NbCuttings, .NbCuttings_F)
            ' Under Option Compare Text this test ignores case.
            If .Calc_NbCuttings = "density" Then balise(i) = balise(i) & vbTab & "from density"
        End With
    End Sub

    '''''''''''''''''''''
    Private Sub CUTSaveAscii_Results(ByRef balise() As String)
        '''''''''''''''''''''
        Dim VAR As Double
        Dim div As Double
        ' Row 0 is "RESULTS". The rows below use the working SI values, not the initial or final
        ' ones.
        Dim i As Short = 0 : ReDim Preserve balise(i) : balise(i) = "RESULTS"

        With CUT_Misc.Cuttings
            'Cuttings_VG_HorsCuttings
            i = i + 1 : ReDim Preserve balise(i)
            div = Factor_Unit("volume", .VG_HorsCuttings_U) : If div < 1.0E-30 Then div = 1
            VAR = .VG_HorsCuttings_SI / div
            ' The SI value is used here, formatted with the initial-volume format.
            balise(i) = "outside gas volume:" & vbTab & Format(VAR, .VG_HorsCuttings_Initial_F) & vbTab & .VG_HorsCuttings_U

            'Cuttings_k
            i = i + 1 : ReDim Preserve balise(i)
            ' A NoPerm sample prints fixed text in place of a value.
            If .NoPerm Then
                ' The two text cells keep this row as wide as the numeric version, which has a
                ' value and a unit after the label.
                balise(i) = "permeability:" & vbTab & "below limit" & vbTab & "K <0.05 md"
            Else
                div = Factor_Unit("permeability", .K_U) : If div < 1.0E-30 Then div = 1
                ' K_SI is set from K_Initial_SI when a file is opened.
                VAR = .K_SI / div
                balise(i) = "permeability:" & vbTab & Format(VAR, .K_Initial_F) & vbTab & .K_U
            End If

            i = i + 1 : ReDim Preserve balise(i)
            ' An empty unit is taken as "frac." before the factor lookup.
            If .Sg0_U = "" Then .Sg0_U = "frac."
            ' As in the grains block, the porosity factor lookup is used for the saturation unit.
            div = Factor_Unit("porosity", .Sg0_U)
            VAR = .Sg0_SI / div
            balise(i) = "initial gas saturation:" & vbTab & Format(VAR, .Sg0_Initial_F) & vbTab & .Sg0_U
        End With
    End Sub

    '''''''''''''''''''''
    Private Sub CUTSaveAscii_Sample(ByRef balise() As String)
        '''''''''''''''''''''
        Dim i As Short = 0 : ReDim Preserve balise(i) : balise(i) = "SAMPLE"

        ' Row 2 ends with a tab, so it counts one more tab than row 1 when the block width is
        ' measured.
        With GEN_Info
            'SampleName
            i = i + 1 : ReDim Preserve balise(i) : balise(i) = "name:" & vbTab & .SampleName
            'SampleNb
            i = i + 1 : ReDim Preserve balise(i) : balise(i) = "number:" & vbTab & .SampleNb & vbTab
        End With
    End Sub

End Module
