' Reads and writes one measurement project as a tagged text file on file number 1, where every
' value sits under a tag made of a section name, a dot and a field name. PDOSSave_Save writes the
' PDOS record, numerical settings, fluid, acquisition, channel and correlation sections, then one
' block per index for data points, edit points, graphs, properties and the active fit. As it
' writes each per-index block it raises the matching GEN_FlagOpenSave flag. PDOSOpen_Open reads
' those same sections in the same order, and the flags decide which per-index blocks it reads. It
' then rebuilds the data records from the raw channel records, normalises a few settings and
' closes file 1. Option Compare Text makes the string comparisons in this module ignore case,
' including the Select Case on fit type names.
Option Compare Text
Option Strict Off
Option Explicit On
Module PDOS_OpenSave
    '****************************************************
    'fonctions sauvegardant dans un fichier texte toutes les variables servant aux différents calculs
    'fonctions sauvegardant dans un fichier texte les données graphiques (X,Y) des courbes tracées
    '****************************************************

    Public balise As String
    ''' <summary>
    ''' Module-level loop counter used by the For loops below that don't declare their own counter
    ''' (For I = 1 To 2, For I = 1 To 6, For I = 1 To GEN_IndexMax), so those loops share and
    ''' overwrite this one value.
    ''' </summary>
    Private I As Integer
    Private J As Integer
    ''' <summary>
    ''' Never assigned in this module, so it goes to loWriteLine as whatever it holds by default. It
    ''' fills the value argument on section header lines and the third argument on every line.
    ''' </summary>
    Private dataBrut As Object

    ''' <summary>
    ''' Keeps the data records and the raw acquisition records in step, in one direction or the
    ''' other. If every raw channel record is empty, records 2 to 5 are copied into the raw records;
    ''' otherwise each non-empty raw record is copied back into its data record. Each copy is tagged
    ''' in Values_SI(3,1) with the index it came from or went to. It uses the shared Indice as its
    ''' working index and puts it back at the end.
    ''' </summary>
    Sub PDOSOpen_DarcyPress_RawChannel()
        ' Any failing statement, such as an index outside VAR_DataPoints or Channel, is skipped
        ' and the loop goes on, so a bad channel mapping quietly leaves some records uncopied.
        On Error Resume Next

        ' Indice is shared with the rest of the program. Its value is kept here because both
        ' branches below use it as scratch.
        Dim Index_old As Integer
        Dim NB As Integer = 0
        ' This local J hides the module-level J inside this method. Short matches the CShort
        ' conversions of the record numbers.
        Dim Irec, J As Short

        Index_old = Indice
        ' Adds up the point counts of every record from channel 1's record to the last channel's
        ' record, including any records lying between them. NB stays 0 only when all of them are
        ' empty.
        For Irec = CShort(Channel(1).I_Data_Record) To CShort(Channel(DAQ.Total_NumberChannels).I_Data_Record)
            NB = NB + VAR_DataPoints(Irec).NbPoints
        Next Irec

        ' No raw channel data is loaded, so the four data records are pushed into the raw channel
        ' records instead.
        If NB = 0 Then
            For J = 1 To 4
                Irec = CShort(Channel(J).I_Data_Record)
                ' Maps channel number J to a data record: J=1 gives Indice 2, J=2 gives 5, and J=3
                ' and J=4 keep 3 and 4. For example, if channel 2 uses record 14, record 5 is
                ' copied into record 14.
                Select Case J
                    Case 1
                        Indice = J + 1
                    Case 2
                        Indice = J + 3
                    Case 3, 4
                        Indice = J
                End Select
                If VAR_DataPoints(Indice).NbPoints > 0 Then
                    ' Clone gives the raw record its own copy, so later edits to one record don't
                    ' reach the other through a shared reference.
                    VAR_DataPoints(Irec) = VAR_DataPoints(Indice).Clone
                    ' Each record of the pair stores the other's index in Values_SI(3,1): the data
                    ' record points to the raw record and the raw record back to the data record.
                    VAR_DataPoints(Indice).Values_SI(3, 1) = Irec
                    VAR_DataPoints(Irec).Values_SI(3, 1) = Indice
                End If
            Next J

        Else
            ' Raw data is present, so each channel's non-empty raw record becomes the source for
            ' its data record.
            For J = 1 To CShort(DAQ.Total_NumberChannels)
                Irec = CShort(Channel(J).I_Data_Record)
                If VAR_DataPoints(Irec).NbPoints > 0 Then
                    ' Record 13 goes to 2, record 14 to 5, and any other record r goes to r-12.
                    ' For example, 15 gives 3 and 16 gives 4, the inverse of the mapping in the
                    ' first branch when channels 1 to 4 use records 13 to 16. A record below 13
                    ' gives an index of 0 or less, and On Error Resume Next skips that copy.
                    Select Case Irec
                        Case 13
                            Indice = 2
                        Case 14
                            Indice = 5
                        Case Else
                            Indice = Irec - 12
                    End Select
                    ' Overwrites the whole data record with a copy of the raw one, so edits the
                    ' data record had in memory are replaced.
                    VAR_DataPoints(Indice) = VAR_DataPoints(Irec).Clone
                    VAR_DataPoints(Indice).Values_SI(3, 1) = Irec
                End If
            Next J
        End If
        ' Puts back the caller's Indice, so running this reordering doesn't change which index
        ' later code works on.
        Indice = Index_old
    End Sub

    ''' <summary>
    ''' Reads the numerical settings section. Each field's tag is the section name plus "." plus the
    ''' field name, the same tags PDOSSave_Numerical writes. The record is passed ByRef so the
    ''' values read land in the caller's variable.
    ''' </summary>
    Private Sub PDOSOpen_Numerical(ByRef PDOS_Numerical As PDOS_Misc.PDOS_Numerical_def, ByRef balise As String)
        ' Moves the reader to the section header line that PDOSSave_Numerical writes before its
        ' fields.
        GetFile_Balise(balise)
        ' If the section header isn't found, the whole record keeps its current values instead of
        ' being read.
        If Navigation.SuccesGetData = False Then Exit Sub

        ' Each setting is stored as a value and an _F companion, read as a pair. A tag missing
        ' from the file leaves its field as GetData_Balise leaves it.
        GetData_Balise(balise & ".Convergence", PDOS_Numerical.Convergence)
        GetData_Balise(balise & ".Convergence_F", PDOS_Numerical.Convergence_F)

        GetData_Balise(balise & ".DeltaT_Ini", PDOS_Numerical.DeltaT_Ini)
        GetData_Balise(balise & ".DeltaT_Ini_F", PDOS_Numerical.DeltaT_Ini_F)
        GetData_Balise(balise & ".DeltaT_Min", PDOS_Numerical.DeltaT_Min)
        GetData_Balise(balise & ".DeltaT_Min_F", PDOS_Numerical.DeltaT_Min_F)
        GetData_Balise(balise & ".DeltaT_Max", PDOS_Numerical.DeltaT_Max)
        GetData_Balise(balise & ".DeltaT_Max_F", PDOS_Numerical.DeltaT_Max_F)

        GetData_Balise(balise & ".NbMaille_r", PDOS_Numerical.NbMaille_r)
        GetData_Balise(balise & ".NbMaille_r_F", PDOS_Numerical.NbMaille_r_F)
        GetData_Balise(balise & ".NbMaille_y", PDOS_Numerical.NbMaille_y)
        GetData_Balise(balise & ".NbMaille_y_F", PDOS_Numerical.NbMaille_y_F)
        GetData_Balise(balise & ".NbMaille_z", PDOS_Numerical.NbMaille_z)
        GetData_Balise(balise & ".NbMaille_z_F", PDOS_Numerical.NbMaille_z_F)

        GetData_Balise(balise & ".Precision", PDOS_Numerical.Precision)
        GetData_Balise(balise & ".Precision_F", PDOS_Numerical.Precision_F)

        GetData_Balise(balise & ".Pressure_InitFrom", PDOS_Numerical.Pressure_InitFrom)

    End Sub

    ''' <summary>
    ''' Loads a whole project in the same section order PDOSSave_Save writes. Fixed sections come
    ''' first, then the per-index blocks chosen by GEN_FlagOpenSave. After that come the
    ''' annotations, the rebuilding of data records from raw channels, and the settings fixed after
    ''' loading. File 1 must already be open, and it is closed at the end.
    ''' </summary>
    Public Sub PDOSOpen_Open()
        ' With Resume Next, a failure in any section reader doesn't stop the load: later sections
        ' are still read and file 1 is still closed.
        On Error Resume Next

        ' PDOSOpen_PDOS sets the module-level balise itself. Every other section gets its tag
        ' through balise just before its call.
        PDOSOpen_PDOS()

        ' balise is module-level and passed ByRef. If the reader changes it, the module variable
        ' changes too, and the next assignment resets it before the next use.
        balise = "PDOS_Numerical"
        PDOSOpen_Numerical(PDOS_Numerical, balise)

        GENOpen_Fluid(Fluid, "Fluid")

        DAQopen_DAQ()
        DAQopen_LED()

        balise = "Channel"
        DAQopen_Channel(Channel, balise)

        ' The correlation section is read only for files whose GEN_Info.Version is 7 or higher,
        ' while PDOSSave_Save always writes it.
        If GEN_Info.Version >= 7 Then PERMOpen_Klinken_Correl()

        ' Loops over every index up to GEN_IndexMax, while PDOSSave_Save writes the data,
        ' edit-point and fit blocks only for indexes 1 to 6. Flags are read for all indexes.
        For I As Integer = 1 To GEN_IndexMax
            ' Only blocks whose flag is True are looked for, so the flags must match the blocks
            ' actually in the file. PDOSSave_Save sets each flag at the moment it writes the
            ' block.
            If GEN_FlagOpenSave.Datapoints(I) = True Then
                balise = "PDOS_DataPoints_" & I
                GENOpen_DataPoints(VAR_DataPoints(I), balise)
            End If

            If GEN_FlagOpenSave.Datapoints_Added(I) = True Then
                balise = "PDOS_DataPoints_Added_" & I
                GENOpen_DataPoints(VAR_DataPoints_Added(I), balise)
            End If

            If GEN_FlagOpenSave.EditPoints(I) = True Then
                balise = "PDOS_EditPoints_" & I
                GENOpen_EditPoints(VAR_EditPoints(I), balise)
            End If

            If GEN_FlagOpenSave.InfoGraph_XY(I) = True Then
                balise = "PDOS_InfoGraph_XY_" & I
                GENOpen_InfoGraph(VAR_InfoGraph_XY(I), balise)
            End If

            If GEN_FlagOpenSave.InfoGraph_EditPoints(I) = True Then
                balise = "PDOS_InfoGraph_EditPoints_" & I
                GENOpen_InfoGraph(VAR_InfoGraph_EditPoints(I), balise)
            End If

            ' InfoProperties is read before the fit blocks further down the loop, so the linear
            ' test below sees this index's loaded Analytical_Type.
            If GEN_FlagOpenSave.InfoProperties(I) = True Then
                balise = "PDOS_InfoProperties_" & I
                GENOpen_InfoProperties(VAR_InfoProperties(I), balise)
            End If

            If GEN_FlagOpenSave.DisplayGraph_EditPoints(I) = True Then
                balise = "PDOS_DisplayGraph_EditPoints_" & I
                GENOpen_DisplayGraph(VAR_DisplayGraph_EditPoints(I), balise)
            End If

            If GEN_FlagOpenSave.DisplayGraph_XY(I) = True Then
                balise = "PDOS_DisplayGraph_XY_" & I
                GENOpen_DisplayGraph(VAR_DisplayGraph_XY(I), balise)
            End If

            ' Splines
            If GEN_FlagOpenSave.SplinesFit(I) = True Then
                balise = "PDOS_SplinesFit_" & I
                GENOpen_SplinesFit(VAR_splinesfit(I), balise)
            End If

            ' The linear spline block that PDOSSave_Save writes under PDOS_SplinesFit_Linear_ is
            ' not read here. The linear fit is recomputed from the data points and properties
            ' already loaded for this index.
            If GEN_FlagOpenSave.SplinesFit_Linear(I) = True Then
                Indice = I
                ' Under Option Compare Text this test also matches "Linear" or "LINEAR".
                If VAR_InfoProperties(Indice).Analytical_Type = "linear" Then
                    GEN_CalculFit_Fit()
                End If
            End If

            'Power
            If GEN_FlagOpenSave.POWERFIT(I) = True Then
                balise = "PDOS_PowerFit_" & I
                GENOpen_PowerFit(VAR_PowerFit(I), balise)
            End If

            ' ModPower
            If GEN_FlagOpenSave.MODPOWERFIT(I) = True Then
                balise = "PDOS_ModPowerFit_" & I
                GENOpen_ModPowerFit(VAR_ModPowerFit(I), balise)
            End If

            'LET
            If GEN_FlagOpenSave.LETFIT(I) = True Then
                balise = "PDOS_LETFit_" & I
                GENOpen_LETFit(VAR_LETFit(I), balise)
            End If

            'LOGX
            If GEN_FlagOpenSave.LOGXFIT(I) = True Then
                balise = "PDOS_LogXFit_" & I
                GENOpen_LogXFit(VAR_LogXFit(I), balise)
            End If

            ' Logbeta
            If GEN_FlagOpenSave.LogbetaFit(I) = True Then
                balise = "PDOS_LogbetaFit_" & I
                GENOpen_LogbetaFit(VAR_LogBetaFit(I), balise)
            End If

            'BIEXP
            If GEN_FlagOpenSave.BIEXPFIT(I) = True Then
                balise = "PDOS_BiExpFit_" & I
                GENOpen_BiExpFit(VAR_BiExpFit(I), balise)
            End If

            ' BIEXP_MULTI
            If GEN_FlagOpenSave.Biexp_multi(I) = True Then
                balise = "PDOS_BiExp_multi_" & I
                GENOpen_BiExp_Multi(VAR_BiExp_Multi(I), balise)
            End If

            'PArabole
            If GEN_FlagOpenSave.PARABOLEFIT(I) = True Then
                balise = "PDOS_paraboleFit_" & I
                GENOpen_ParaboleFit(VAR_ParaboleFit(I), balise)
            End If

            ' HyperbolicFit
            If GEN_FlagOpenSave.HyperbolicFit(I) = True Then
                balise = "PDOS_HyperbolicFit_" & I
                GENOpen_HyperbolicFit(VAR_HyperbolicFit(I), balise)
            End If
        Next

        ' Annotations are read only after every per-index block. A missing section is left to
        ' GENOpen_GraphAnnotation to handle.
        balise = "Anot"
        GENOpen_GraphAnnotation(Anot, balise)

        ' ordonner le flow, la P_amont , la P_aval etc...
        PDOSOpen_DarcyPress_RawChannel()

        ' ====================================================================
        ' modify unit type to match due to previous mistake on Graph unit type
        ' that does not correspond to the Data Variable Type
        VAR_InfoGraph_XY(1).UnitY_type = "pressure"
        ' These run after every InfoGraph block is read, so they override whatever unit types the
        ' file held for graphs 1 to 5.
        VAR_InfoGraph_XY(2).UnitY_type = "pressure"
        VAR_InfoGraph_XY(3).UnitY_type = "pressure"
        VAR_InfoGraph_XY(4).UnitY_type = "pressure"
        VAR_InfoGraph_XY(5).UnitY_type = "temperature"

        ' When only the main length or diameter is set, its value is copied into the _Other_
        ' field. For example, Length_SI = 0.05 with Length_Other_SI = 0 gives Length_Other_SI =
        ' 0.05, and a non-zero _Other_ value is kept.
        If Sample.Length_SI <> 0 And Sample.Length_Other_SI = 0 Then
            Sample.Length_Other_SI = Sample.Length_SI
        End If
        If Sample.Diameter_SI <> 0 And Sample.Diameter_Other_SI = 0 Then
            Sample.Diameter_Other_SI = Sample.Diameter_SI
        End If
        ' ====================================================================
        FileSystem.FileClose(1)
    End Sub

    ''' <summary>
    ''' Reads the main PDOS record, field by field, under the same tags PDOSsave_PDOS writes. It
    ''' then seeds the working parameter values from the initial ones and rebuilds the time and
    ''' pressure result arrays from their counts.
    ''' </summary>
    Private Sub PDOSOpen_PDOS()

        ' Sets the module-level balise, which stays "PDOS" after this method returns, before
        ' PDOSOpen_Open assigns the next tag.
        balise = "PDOS"
        GetFile_Balise(balise)
        If Navigation.SuccesGetData = False Then Exit Sub

        GetData_Balise(balise & ".Manip_Type", PDOS.Manip_Type)
        GetData_Balise(balise & ".Manip_FileName", PDOS.Manip_FileName)
        GetData_Balise(balise & ".Manip_Calibration", PDOS.Manip_Calibration)

        GetData_Balise(balise & ".Remove_N", PDOS.Remove_N)

        GetData_Balise(balise & ".Manip_Press_Init_SI", PDOS.Manip_Press_Init_SI)
        GetData_Balise(balise & ".Manip_Press_Init_F", PDOS.Manip_Press_Init_F)
        GetData_Balise(balise & ".Manip_Press_Final_SI", PDOS.Manip_Press_Final_SI)
        GetData_Balise(balise & ".Manip_Press_Final_F", PDOS.Manip_Press_Final_F)
        GetData_Balise(balise & ".Manip_Press_U", PDOS.Manip_Press_U)

        GetData_Balise(balise & ".Manip_Auto_Interval", PDOS.Manip_Auto_Interval)
        GetData_Balise(balise & ".Manip_Auto_DP_SI", PDOS.Manip_Auto_DP_SI)
        GetData_Balise(balise & ".Manip_Auto_DP_F", PDOS.Manip_Auto_DP_F)
        GetData_Balise(balise & ".Manip_Auto_DP_U", PDOS.Manip_Auto_DP_U)

        GetData_Balise(balise & ".Manip_Temps_Init_SI", PDOS.Manip_Temps_Init_SI)
        GetData_Balise(balise & ".Manip_Temps_Init_F", PDOS.Manip_Temps_Init_F)
        GetData_Balise(balise & ".Manip_Temps_Final_SI", PDOS.Manip_Temps_Final_SI)
        GetData_Balise(balise & ".Manip_Temps_Final_F", PDOS.Manip_Temps_Final_F)
        GetData_Balise(balise & ".Manip_Temps_U", PDOS.Manip_Temps_U)

        GetData_Balise(balise & ".Manip_P_Comp_SI", PDOS.Manip_P_Comp_SI)
        GetData_Balise(balise & ".Manip_P_Comp_F", PDOS.Manip_P_Comp_F)
        GetData_Balise(balise & ".Manip_P_Comp_U", PDOS.Manip_P_Comp_U)

        GetData_Balise(balise & ".Manip_P_Atm_SI", PDOS.Manip_P_Atm_SI)
        GetData_Balise(balise & ".Manip_P_Atm_F", PDOS.Manip_P_Atm_F)
        GetData_Balise(balise & ".Manip_P_Atm_U", PDOS.Manip_P_Atm_U)

        GetData_Balise(balise & ".Manip_P_OffSet_SI", PDOS.Manip_P_OffSet_SI)
        GetData_Balise(balise & ".Manip_P_OffSet_F", PDOS.Manip_P_OffSet_F)
        GetData_Balise(balise & ".Manip_P_OffSet_U", PDOS.Manip_P_OffSet_U)

        GetData_Balise(balise & ".Manip_Atm_Corr", PDOS.Manip_Atm_Corr)
        GetData_Balise(balise & ".Manip_CellComp_Corr", PDOS.Manip_CellComp_Corr)

        GetData_Balise(balise & ".Manip_Average", PDOS.Manip_Average)
        GetData_Balise(balise & ".Manip_Average_Tmax_U", PDOS.Manip_Average_Tmax_U)
        ' The averaging arrays are indexed 0 to 4, with one tag per element, such as
        ' PDOS.Manip_Average_Nb_3 for element 3.
        For I As Integer = 0 To 4
            GetData_Balise(balise & ".Manip_Average_Nb_" & I, PDOS.Manip_Average_Nb(I))
            GetData_Balise(balise & ".Manip_Average_Tmax_" & I, PDOS.Manip_Average_Tmax(I))
            GetData_Balise(balise & ".Manip_Average_F_" & I, PDOS.Manip_Average_F(I))
        Next

        GetData_Balise(balise & ".Manip_type_pulse", PDOS.Manip_Type_Pulse)
        GetData_Balise(balise & ".Manip_Time_Shift_SI", PDOS.Manip_Time_Shift_SI)
        GetData_Balise(balise & ".Manip_Time_Shift_F", PDOS.Manip_Time_Shift_F)
        GetData_Balise(balise & ".Manip_Time_Shift_U", PDOS.Manip_Time_Shift_U)

        GetData_Balise(balise & ".Cell_Vol_SI", PDOS.cell_vol_SI)
        GetData_Balise(balise & ".Cell_Vol_F", PDOS.Cell_Vol_F)
        GetData_Balise(balise & ".Cell_Vol_U", PDOS.Cell_Vol_U)

        GetData_Balise(balise & ".Cell_Vol_piston_SI", PDOS.cell_vol_piston_SI)
        GetData_Balise(balise & ".Cell_Vol_piston_F", PDOS.Cell_Vol_Piston_F)
        GetData_Balise(balise & ".Cell_Vol_piston_U", PDOS.Cell_Vol_Piston_U)

        GetData_Balise(balise & ".Cell_density_Filling_SI", PDOS.Cell_Density_Filling_SI)
        GetData_Balise(balise & ".Cell_density_Filling_F", PDOS.Cell_Density_Filling_F)
        GetData_Balise(balise & ".Cell_density_Filling_U", PDOS.Cell_Density_Filling_U)

        GetData_Balise(balise & ".Cell_Mass_Filling_SI", PDOS.Cell_Mass_Filling_SI)
        GetData_Balise(balise & ".Cell_Mass_Filling_F", PDOS.Cell_Mass_Filling_F)
        GetData_Balise(balise & ".Cell_Mass_Filling_U", PDOS.Cell_Mass_Filling_U)

        GetData_Balise(balise & ".Temperature_SI", PDOS.Temperature_SI)
        GetData_Balise(balise & ".Temperature_F", PDOS.Temperature_F)
        GetData_Balise(balise & ".Temperature_U", PDOS.Temperature_U)

        GetData_Balise(balise & ".Duration_SI", PDOS.Duration_SI)
        GetData_Balise(balise & ".Duration_F", PDOS.Duration_F)
        GetData_Balise(balise & ".Duration_U", PDOS.Duration_U)

        GetData_Balise(balise & ".Pressure_Init_SI", PDOS.Pressure_Init_SI)
        GetData_Balise(balise & ".Pressure_Init_F", PDOS.Pressure_Init_F)
        GetData_Balise(balise & ".Pressure_Init_U", PDOS.Pressure_Init_U)

        GetData_Balise(balise & ".Pressure_Sat_SI", PDOS.Pressure_Sat_SI)
        GetData_Balise(balise & ".Pressure_Sat_F", PDOS.Pressure_Sat_F)
        GetData_Balise(balise & ".Pressure_Sat_U", PDOS.Pressure_Sat_U)


        GetData_Balise(balise & ".Milieu_Model", PDOS.Milieu_Model)
        GetData_Balise(balise & ".Klinkenberg", PDOS.Klinkenberg)

        GetData_Balise(balise & ".KH_Initial_SI", PDOS.KH_Initial_SI)
        GetData_Balise(balise & ".KH_Initial_F", PDOS.KH_Initial_F)
        GetData_Balise(balise & ".KH_Final_SI", PDOS.KH_Final_SI)
        GetData_Balise(balise & ".KH_Final_F", PDOS.KH_Final_F)
        GetData_Balise(balise & ".KH_U", PDOS.KH_U)

        GetData_Balise(balise & ".BH_Initial_SI", PDOS.BH_Initial_SI)
        GetData_Balise(balise & ".BH_Initial_F", PDOS.BH_Initial_F)
        GetData_Balise(balise & ".BH_Final_SI", PDOS.BH_Final_SI)
        GetData_Balise(balise & ".BH_Final_F", PDOS.BH_Final_F)
        GetData_Balise(balise & ".BH_U", PDOS.BH_U)

        GetData_Balise(balise & ".CH_Initial_SI", PDOS.CH_Initial_SI)
        GetData_Balise(balise & ".CH_Initial_F", PDOS.CH_Initial_F)
        GetData_Balise(balise & ".CH_Final_SI", PDOS.CH_Final_SI)
        GetData_Balise(balise & ".CH_Final_F", PDOS.CH_Final_F)
        GetData_Balise(balise & ".CH_U", PDOS.CH_U)

        GetData_Balise(balise & ".KL_Initial_SI", PDOS.KL_Initial_SI)
        GetData_Balise(balise & ".KL_Initial_F", PDOS.KL_Initial_F)
        GetData_Balise(balise & ".KL_Final_SI", PDOS.KL_Final_SI)
        GetData_Balise(balise & ".KL_Final_F", PDOS.KL_Final_F)
        GetData_Balise(balise & ".KL_U", PDOS.KL_U)

        GetData_Balise(balise & ".BL_Initial_SI", PDOS.BL_Initial_SI)
        GetData_Balise(balise & ".BL_Initial_F", PDOS.BL_Initial_F)
        GetData_Balise(balise & ".BL_Final_SI", PDOS.BL_Final_SI)
        GetData_Balise(balise & ".BL_Final_F", PDOS.BL_Final_F)
        GetData_Balise(balise & ".BL_U", PDOS.BL_U)

        GetData_Balise(balise & ".CL_Initial_SI", PDOS.CL_Initial_SI)
        GetData_Balise(balise & ".CL_Initial_F", PDOS.CL_Initial_F)
        GetData_Balise(balise & ".CL_Final_SI", PDOS.CL_Final_SI)
        GetData_Balise(balise & ".CL_Final_F", PDOS.CL_Final_F)
        GetData_Balise(balise & ".CL_U", PDOS.CL_U)

        GetData_Balise(balise & ".Fraction_Initial_SI", PDOS.Fraction_Initial_SI)
        GetData_Balise(balise & ".Fraction_Initial_F", PDOS.Fraction_Initial_F)
        GetData_Balise(balise & ".Fraction_Final_SI", PDOS.Fraction_Final_SI)
        GetData_Balise(balise & ".Fraction_Final_F", PDOS.Fraction_Final_F)
        GetData_Balise(balise & ".Fraction_U", PDOS.Fraction_U)

        GetData_Balise(balise & ".Echange_Initial_SI", PDOS.Echange_Initial_SI)
        GetData_Balise(balise & ".Echange_Initial_F", PDOS.Echange_Initial_F)
        GetData_Balise(balise & ".Echange_Final_SI", PDOS.Echange_Final_SI)
        GetData_Balise(balise & ".Echange_Final_F", PDOS.Echange_Final_F)
        GetData_Balise(balise & ".Echange_U", PDOS.Echange_U)

        GetData_Balise(balise & ".Phi_Initial_SI", PDOS.Phi_Initial_SI)
        GetData_Balise(balise & ".Phi_Initial_F", PDOS.Phi_Initial_F)
        GetData_Balise(balise & ".Phi_Final_SI", PDOS.Phi_Final_SI)
        GetData_Balise(balise & ".Phi_Final_F", PDOS.Phi_Final_F)
        GetData_Balise(balise & ".Phi_U", PDOS.Phi_U)

        ' pour test iterations 
        PDOS.KH_SI = PDOS.KH_Initial_SI
        ' These copies have to come after the _Initial_SI values are read. Earlier, they would
        ' seed the working values with whatever the record held before the load.
        PDOS.BH_SI = PDOS.BH_Initial_SI
        PDOS.CH_SI = PDOS.CH_Initial_SI
        PDOS.KL_SI = PDOS.KL_Initial_SI
        PDOS.BL_SI = PDOS.BL_Initial_SI
        PDOS.CL_SI = PDOS.CL_Initial_SI
        PDOS.Fraction_SI = PDOS.Fraction_Initial_SI
        PDOS.Echange_SI = PDOS.Echange_Initial_SI
        PDOS.Phi_SI = PDOS.Phi_Initial_SI

        GetData_Balise(balise & ".Cout_F", PDOS.Cout_F)
        ' This loop has no As clause, so it uses the module-level I. The earlier For I As Integer
        ' loop is scoped to itself.
        For I = 1 To 2
            GetData_Balise(balise & ".Borne_Cout_SI_" & I, PDOS.Borne_Cout_SI(I))
            GetData_Balise(balise & ".Borne_Cout_F_" & I, PDOS.Borne_Cout_F(I))
        Next
        GetData_Balise(balise & ".Borne_Cout_U", PDOS.Borne_Cout_U)
        GetData_Balise(balise & ".Borne_Cout_Active", PDOS.Borne_Cout_Active)

        GetData_Balise(balise & ".Param_Limit", PDOS.Param_Limit)
        GetData_Balise(balise & ".Param_Limit_F", PDOS.Param_Limit_F)

        GetData_Balise(balise & ".P_Eq_Theo_SI", PDOS.P_Eq_Theo_SI)
        GetData_Balise(balise & ".P_Eq_Theo_F", PDOS.P_Eq_Theo_F)
        GetData_Balise(balise & ".P_Eq_Theo_U", PDOS.P_Eq_Theo_U)

        GetData_Balise(balise & ".P_Init_Theo_SI", PDOS.P_Init_Theo_SI)
        GetData_Balise(balise & ".P_Init_Theo_F", PDOS.P_Init_Theo_F)
        GetData_Balise(balise & ".P_Init_Theo_U", PDOS.P_Init_Theo_U)

        ' Result_Nb holds the count for both result arrays. After this read it is the time count,
        ' and the pressure read below overwrites it.
        GetData_Balise(balise & ".Result_Time_Nb", PDOS.Result_Nb)
        If PDOS.Result_Nb <> 0 Then
            ' ReDim to Result_Nb gives indexes 0 to Result_Nb, and PDOSsave_PDOS writes elements 1
            ' to Result_Nb. ReDim without Preserve discards old contents.
            ReDim PDOS.Result_Time(PDOS.Result_Nb)
            ' The values follow the count line one per line, as PDOSsave_PDOS writes them. The
            ' last argument 1 is passed to GetNum_balise with the tag and the array.
            GetNum_balise(balise & ".Result_Time_Nb", PDOS.Result_Time, 1)
        End If

        ' Reuses Result_Nb for the pressure count, so after loading it holds the pressure count,
        ' and the time array is sized by the earlier value.
        GetData_Balise(balise & ".Result_Pressure_Nb", PDOS.Result_Nb)
        If PDOS.Result_Nb <> 0 Then
            ReDim PDOS.Result_Pressure(PDOS.Result_Nb)
            GetNum_balise(balise & ".Result_Pressure_Nb", PDOS.Result_Pressure, 1)
        End If

    End Sub
    '############# #############
    '############# #############
    '############# #############
    '############# #############
    '############# #############
    '############# #############
    '############# #############
    '############# #############
    'SAVE
    '############# #############
    '############# #############
    '############# #############
    '############# #############
    '############# #############
    '############# #############
    '############# #############
    '############# #############

    Private Sub PDOSSave_Numerical(ByRef PDOS_Numerical As PDOS_Misc.PDOS_Numerical_def, ByRef balise As String)

        ' Writes the bare section name as a header line, which GetFile_Balise looks for when
        ' reading.
        loWriteLine(1, balise, dataBrut, dataBrut)

        ' Each field goes on its own line, tagged section.field, in the same order
        ' PDOSOpen_Numerical reads them.
        loWriteLine(1, balise & ".Convergence", PDOS_Numerical.Convergence, dataBrut)
        loWriteLine(1, balise & ".Convergence_F", PDOS_Numerical.Convergence_F, dataBrut)

        loWriteLine(1, balise & ".DeltaT_Ini", PDOS_Numerical.DeltaT_Ini, dataBrut)
        loWriteLine(1, balise & ".DeltaT_Ini_F", PDOS_Numerical.DeltaT_Ini_F, dataBrut)
        loWriteLine(1, balise & ".DeltaT_Min", PDOS_Numerical.DeltaT_Min, dataBrut)
        loWriteLine(1, balise & ".DeltaT_Min_F", PDOS_Numerical.DeltaT_Min_F, dataBrut)
        loWriteLine(1, balise & ".DeltaT_Max", PDOS_Numerical.DeltaT_Max, dataBrut)
        loWriteLine(1, balise & ".DeltaT_Max_F", PDOS_Numerical.DeltaT_Max_F, dataBrut)

        loWriteLine(1, balise & ".NbMaille_r", PDOS_Numerical.NbMaille_r, dataBrut)
        loWriteLine(1, balise & ".NbMaille_r_F", PDOS_Numerical.NbMaille_r_F, dataBrut)
        loWriteLine(1, balise & ".NbMaille_y", PDOS_Numerical.NbMaille_y, dataBrut)
        loWriteLine(1, balise & ".NbMaille_y_F", PDOS_Numerical.NbMaille_y_F, dataBrut)
        loWriteLine(1, balise & ".NbMaille_z", PDOS_Numerical.NbMaille_z, dataBrut)
        loWriteLine(1, balise & ".NbMaille_z_F", PDOS_Numerical.NbMaille_z_F, dataBrut)

        loWriteLine(1, balise & ".Precision", PDOS_Numerical.Precision, dataBrut)
        loWriteLine(1, balise & ".Precision_F", PDOS_Numerical.Precision_F, dataBrut)

        loWriteLine(1, balise & ".Pressure_InitFrom", PDOS_Numerical.Pressure_InitFrom, dataBrut)

    End Sub

    ''' <summary>
    ''' Writes the PDOS record under the header "PDOS" and the same field tags that PDOSOpen_PDOS
    ''' reads. It also resets the record's working parameter values to their initial values.
    ''' </summary>
    Private Sub PDOSsave_PDOS()

        ' A local tag name, so saving doesn't change the module-level balise that the open path
        ' uses.
        Dim balise_PDOS As String = "PDOS"

        loWriteLine(1, balise_PDOS, dataBrut, dataBrut)

        With PDOS
            loWriteLine(1, balise_PDOS & ".Manip_Type", .Manip_Type, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_FileName", .Manip_FileName, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_calibration", .Manip_Calibration, dataBrut)

            loWriteLine(1, balise_PDOS & ".Remove_N", .Remove_N, dataBrut)

            loWriteLine(1, balise_PDOS & ".Manip_Press_Init_SI", .Manip_Press_Init_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Press_Init_F", .Manip_Press_Init_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Press_Final_SI", .Manip_Press_Final_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Press_Final_F", .Manip_Press_Final_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Press_U", .Manip_Press_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Manip_Auto_Interval", .Manip_Auto_Interval, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Auto_DP_SI", .Manip_Auto_DP_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Auto_DP_F", .Manip_Auto_DP_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Auto_DP_U", .Manip_Auto_DP_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Manip_Temps_Init_SI", .Manip_Temps_Init_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Temps_Init_F", .Manip_Temps_Init_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Temps_Final_SI", .Manip_Temps_Final_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Temps_Final_F", .Manip_Temps_Final_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Temps_U", .Manip_Temps_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Manip_P_Comp_SI", .Manip_P_Comp_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_P_Comp_F", .Manip_P_Comp_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_P_Comp_U", .Manip_P_Comp_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Manip_P_Atm_SI", .Manip_P_Atm_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_P_Atm_F", .Manip_P_Atm_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_P_Atm_U", .Manip_P_Atm_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Manip_P_OffSet_SI", .Manip_P_OffSet_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_P_OffSet_F", .Manip_P_OffSet_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_P_OffSet_U", .Manip_P_OffSet_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Manip_Atm_Corr", .Manip_Atm_Corr, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_CellComp_Corr", .Manip_CellComp_Corr, dataBrut)

            loWriteLine(1, balise_PDOS & ".Manip_Average", .Manip_Average, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Average_Tmax_U", .Manip_Average_Tmax_U, dataBrut)
            ' The averaging arrays are written for elements 0 to 4, matching the read loop in
            ' PDOSOpen_PDOS.
            For I As Integer = 0 To 4
                loWriteLine(1, balise_PDOS & ".Manip_Average_Nb_" & I, .Manip_Average_Nb(I), dataBrut)
                loWriteLine(1, balise_PDOS & ".Manip_Average_Tmax_" & I, .Manip_Average_Tmax(I), dataBrut)
                loWriteLine(1, balise_PDOS & ".Manip_Average_F_" & I, .Manip_Average_F(I), dataBrut)
            Next

            loWriteLine(1, balise_PDOS & ".Manip_Type_pulse", .Manip_Type_Pulse, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Time_Shift_SI", .Manip_Time_Shift_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Time_Shift_F", .Manip_Time_Shift_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Manip_Time_Shift_U", .Manip_Time_Shift_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Cell_Vol_SI", .cell_vol_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Cell_Vol_F", .Cell_Vol_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Cell_Vol_U", .Cell_Vol_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Cell_Vol_piston_SI", .cell_vol_piston_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Cell_Vol_piston_F", .Cell_Vol_Piston_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Cell_Vol_piston_U", .Cell_Vol_Piston_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Cell_Mass_Filling_SI", .Cell_Mass_Filling_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Cell_Mass_Filling_F", .Cell_Mass_Filling_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Cell_Mass_Filling_U", .Cell_Mass_Filling_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Cell_density_Filling_SI", .Cell_Density_Filling_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Cell_density_Filling_F", .Cell_Density_Filling_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Cell_density_Filling_U", .Cell_Density_Filling_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Temperature_SI", .Temperature_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Temperature_F", .Temperature_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Temperature_U", .Temperature_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Duration_SI", .Duration_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Duration_F", .Duration_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Duration_U", .Duration_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Pressure_Init_SI", .Pressure_Init_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Pressure_Init_F", .Pressure_Init_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Pressure_Init_U", .Pressure_Init_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Pressure_Sat_SI", .Pressure_Sat_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Pressure_Sat_F", .Pressure_Sat_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Pressure_Sat_U", .Pressure_Sat_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Milieu_Model", .Milieu_Model, dataBrut)
            loWriteLine(1, balise_PDOS & ".Klinkenberg", .Klinkenberg, dataBrut)

            loWriteLine(1, balise_PDOS & ".KH_Initial_SI", .KH_Initial_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".KH_Initial_F", .KH_Initial_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".KH_Final_SI", .KH_Final_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".KH_Final_F", .KH_Final_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".KH_U", .KH_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".BH_Initial_SI", .BH_Initial_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".BH_Initial_F", .BH_Initial_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".BH_Final_SI", .BH_Final_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".BH_Final_F", .BH_Final_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".BH_U", .BH_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".CH_Initial_SI", .CH_Initial_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".CH_Initial_F", .CH_Initial_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".CH_Final_SI", .CH_Final_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".CH_Final_F", .CH_Final_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".CH_U", .CH_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".KL_Initial_SI", .KL_Initial_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".KL_Initial_F", .KL_Initial_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".KL_Final_SI", .KL_Final_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".KL_Final_F", .KL_Final_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".KL_U", .KL_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".BL_Initial_SI", .BL_Initial_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".BL_Initial_F", .BL_Initial_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".BL_Final_SI", .BL_Final_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".BL_Final_F", .BL_Final_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".BL_U", .BL_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".CL_Initial_SI", .CL_Initial_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".CL_Initial_F", .CL_Initial_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".CL_Final_SI", .CL_Final_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".CL_Final_F", .CL_Final_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".CL_U", .CL_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Fraction_Initial_SI", .Fraction_Initial_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Fraction_Initial_F", .Fraction_Initial_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Fraction_Final_SI", .Fraction_Final_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Fraction_Final_F", .Fraction_Final_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Fraction_U", .Fraction_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Echange_Initial_SI", .Echange_Initial_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Echange_Initial_F", .Echange_Initial_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Echange_Final_SI", .Echange_Final_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Echange_Final_F", .Echange_Final_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Echange_U", .Echange_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".Phi_Initial_SI", .Phi_Initial_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Phi_Initial_F", .Phi_Initial_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Phi_Final_SI", .Phi_Final_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".Phi_Final_F", .Phi_Final_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".Phi_U", .Phi_U, dataBrut)


            ' pour test iterations 

            .KH_SI = .KH_Initial_SI
            ' Saving also changes memory: the working values are reset to their initial values, so
            ' after a save they match what a reload of this file would give.
            .BH_SI = .BH_Initial_SI
            .CH_SI = .CH_Initial_SI
            .KL_SI = .KL_Initial_SI
            .BL_SI = .BL_Initial_SI
            .CL_SI = .CL_Initial_SI
            .Fraction_SI = .Fraction_Initial_SI
            .Echange_SI = .Echange_Initial_SI
            .Phi_SI = .Phi_Initial_SI


            loWriteLine(1, balise_PDOS & ".Cout_F", .Cout_F, dataBrut)
            For I = 1 To 2
                loWriteLine(1, balise_PDOS & ".Borne_Cout_SI_" & I, .Borne_Cout_SI(I), dataBrut)
                loWriteLine(1, balise_PDOS & ".Borne_Cout_F_" & I, .Borne_Cout_F(I), dataBrut)
            Next
            loWriteLine(1, balise_PDOS & ".Borne_Cout_U", .Borne_Cout_U, dataBrut)
            loWriteLine(1, balise_PDOS & ".Borne_Cout_Active", .Borne_Cout_Active, dataBrut)

            loWriteLine(1, balise_PDOS & ".Param_Limit", .Param_Limit, dataBrut)
            loWriteLine(1, balise_PDOS & ".Param_Limit_F", .Param_Limit_F, dataBrut)

            loWriteLine(1, balise_PDOS & ".P_Eq_Theo_SI", .P_Eq_Theo_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".P_Eq_Theo_F", .P_Eq_Theo_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".P_Eq_Theo_U", .P_Eq_Theo_U, dataBrut)

            loWriteLine(1, balise_PDOS & ".P_Init_Theo_SI", .P_Init_Theo_SI, dataBrut)
            loWriteLine(1, balise_PDOS & ".P_Init_Theo_F", .P_Init_Theo_F, dataBrut)
            loWriteLine(1, balise_PDOS & ".P_Init_Theo_U", .P_Init_Theo_U, dataBrut)

            ' The count line is followed by one line per value, elements 1 to Result_Nb, with the
            ' value itself in the tag position of loWriteLine. With a count of 0, only the count
            ' line is written.
            loWriteLine(1, balise_PDOS & ".Result_Time_Nb", .Result_Nb, dataBrut)
            If .Result_Nb > 0 Then
                For I = 1 To .Result_Nb
                    loWriteLine(1, .Result_Time(I), dataBrut, dataBrut)
                Next
            End If

            ' The pressure block reuses the same count, so both arrays are written with Result_Nb
            ' elements each.
            loWriteLine(1, balise_PDOS & ".Result_Pressure_Nb", .Result_Nb, dataBrut)
            If .Result_Nb > 0 Then
                For I = 1 To .Result_Nb
                    loWriteLine(1, .Result_Pressure(I), dataBrut, dataBrut)
                Next
            End If

        End With

    End Sub
    ''' <summary>
    ''' Writes the whole project to file 1, which the caller must already have opened; this method
    ''' doesn't close it. Fixed sections come first, then per-index blocks. Each per-index flag in
    ''' GEN_FlagOpenSave is cleared and then raised only when its block is written, so the flags
    ''' describe the file's contents.
    ''' </summary>
    Public Sub PDOSSave_Save()
        ' This local balise hides the module-level one, so saving leaves the open path's tag
        ' untouched.
        Dim balise As String

        ' Any runtime error jumps to L0 and ends the save at that point. Sections already written
        ' stay in the file and the rest are skipped.
        On Error GoTo L0

        PDOSsave_PDOS()

        balise = "PDOS_Numerical"
        PDOSSave_Numerical(PDOS_Numerical, balise)

        GENSave_Fluid(Fluid, "Fluid")

        DAQSave_DAQ()
        DAQSave_LED()

        balise = "Channel"
        DAQSave_Channel(Channel, balise)

        ' Always written, while PDOSOpen_Open reads it back only when the file version is 7 or
        ' higher.
        PERMsave_Klinken_Correl()

        With GEN_FlagOpenSave
            ' Only indexes 1 to 6 get their flags reset and their data, edit-point and fit blocks
            ' written. This loop uses the module-level I.
            For I = 1 To 6

                ' Clearing every flag first means a flag left True by an earlier load or save
                ' can't claim a block this save doesn't write.
                .Datapoints(I) = False
                .Datapoints_Added(I) = False

                .EditPoints(I) = False
                .DisplayGraph_EditPoints(I) = False
                .DisplayGraph_XY(I) = False
                .InfoGraph_EditPoints(I) = False
                .InfoProperties(I) = False
                .InfoGraph_XY(I) = False

                .SplinesFit(I) = False
                .SplinesFit_Linear(I) = False
                .POWERFIT(I) = False
                .MODPOWERFIT(I) = False
                .LETFIT(I) = False
                .LOGXFIT(I) = False
                .LogbetaFit(I) = False
                .BIEXPFIT(I) = False
                .Biexp_multi(I) = False
                .PARABOLEFIT(I) = False
                .HyperbolicFit(I) = False

                ' Only non-empty records are written. For example, an index with NbPoints = 0 gets
                ' no block and its flag stays False.
                If VAR_DataPoints(I).NbPoints > 0 Then
                    balise = "PDOS_DataPoints_" & I
                    .Datapoints(I) = True
                    GENSave_DataPoints(VAR_DataPoints(I), balise)
                End If

                If VAR_DataPoints_Added(I).NbPoints > 0 Then
                    balise = "PDOS_DataPoints_Added_" & I
                    .Datapoints_Added(I) = True
                    GENSave_DataPoints(VAR_DataPoints_Added(I), balise)
                End If

                ' The third argument False is passed to GENSave_EditPoints for every edit-point
                ' block here.
                If VAR_EditPoints(I).NbPoints > 0 Then
                    balise = "PDOS_EditPoints_" & I
                    .EditPoints(I) = True
                    GENSave_EditPoints(VAR_EditPoints(I), balise, False)
                End If

                ' Only the fit named by this index's Analytical_Type is saved, and each fit is
                ' written only when its test shows it holds a result. Matching ignores case
                ' because of Option Compare Text.
                Select Case VAR_InfoProperties(I).Analytical_Type
                    Case "linear"
                        ' A linear spline block is written only with at least 2 coefficients.
                        ' PDOSOpen_Open recomputes this fit instead of reading the block.
                        If VAR_SplinesFit_Linear(I).NbCoef >= 2 Then
                            balise = "PDOS_SplinesFit_Linear_" & I
                            .SplinesFit_Linear(I) = True
                            GENSave_SplinesFit(VAR_SplinesFit_Linear(I), balise)
                        End If

                    Case "splines"
                        If VAR_splinesfit(I).NbCoef >= 2 Then
                            balise = "PDOS_SplinesFit_" & I
                            .SplinesFit(I) = True
                            GENSave_SplinesFit(VAR_splinesfit(I), balise)
                        End If

                    Case "power"
                        ' A YMax_SI at or below 1.0E-30, including 0 and any negative value, is
                        ' treated as no fit, so no block and no flag are written.
                        If VAR_PowerFit(I).YMax_SI > 1.0E-30 Then
                            balise = "PDOS_PowerFit_" & I
                            .POWERFIT(I) = True
                            GENSave_PowerFit(VAR_PowerFit(I), balise)
                        End If

                    Case "modified Power"
                        If VAR_ModPowerFit(I).YMax_SI > 1.0E-30 Then
                            balise = "PDOS_ModPowerFit_" & I
                            .MODPOWERFIT(I) = True
                            GENSave_ModPowerFit(VAR_ModPowerFit(I), balise)
                        End If

                    ' Both type names save into the same LET block and flag.
                    Case "LET", "Kr LET"
                        If VAR_LETFit(I).YMax_SI > 1.0E-30 Then
                            balise = "PDOS_LETFit_" & I
                            .LETFIT(I) = True
                            GENSave_LETFit(VAR_LETFit(I), balise)
                        End If

                    Case "log(1-X/X)"
                        If VAR_LogXFit(I).a_SI > 1.0E-30 Then
                            balise = "PDOS_LogXFit_" & I
                            .LOGXFIT(I) = True
                            GENSave_LogXFit(VAR_LogXFit(I), balise)
                        End If

                    Case "bi-exponential"
                        ' The bi-exponential fit is saved only when its end value and start value
                        ' differ. For example, Yo_SI = Yinf_SI = 2 gives a difference of 0 and
                        ' nothing is written.
                        If Math.Abs(VAR_BiExpFit(I).Yinf_SI - VAR_BiExpFit(I).Yo_SI) > 1.0E-30 Then
                            balise = "PDOS_BiExpFit_" & I
                            .BIEXPFIT(I) = True
                            GENSave_BiExpFit(VAR_BiExpFit(I), balise)
                        End If

                    Case "biExp multi-step"
                        If VAR_BiExp_Multi(I).Nb_Steps > 0 Then
                            balise = "PDOS_BiExp_Multi_" & I
                            .Biexp_multi(I) = True
                            GENSave_BiExp_Multi(VAR_BiExp_Multi(I), balise)
                        End If

                    Case "parabolic"
                        If Math.Abs(VAR_ParaboleFit(I).a1_SI) > 1.0E-30 Then
                            balise = "PDOS_ParaboleFit_" & I
                            .PARABOLEFIT(I) = True
                            GENSave_ParaboleFit(VAR_ParaboleFit(I), balise)
                        End If

                    Case "log(X^Beta)"
                        ' The test uses the sum of the three values, so values that cancel out,
                        ' such as 1, -1 and 0, count as no fit.
                        If (VAR_LogBetaFit(I).Po_SI + VAR_LogBetaFit(I).PoSmax_SI + VAR_LogBetaFit(I).PoSmin_SI) > 1.0E-30 Then
                            balise = "PDOS_LogbetaFit_" & I
                            .LogbetaFit(I) = True
                            GENSave_LogBetaFit(VAR_LogBetaFit(I), balise)
                        End If
                    Case "modified hyperbolic"
                        ' As above, the four coefficients are summed, and a sum at or below
                        ' 1.0E-30 skips the block.
                        If (VAR_HyperbolicFit(I).a_SI + VAR_HyperbolicFit(I).b_SI + VAR_HyperbolicFit(I).c_SI + VAR_HyperbolicFit(I).Alpha_SI) > 1.0E-30 Then
                            balise = "PDOS_HyperbolicFit_" & I
                            .HyperbolicFit(I) = True
                            GENSave_HyperbolicFit(VAR_HyperbolicFit(I), balise)
                        End If

                End Select
            Next

            ' Graph and property blocks are written for every index up to GEN_IndexMax. Their
            ' flags were cleared above only for indexes 1 to 6.
            For I = 1 To GEN_IndexMax
                ' Only graphs whose settings were changed from the default (GraphDefault False)
                ' are saved, each as a DisplayGraph and InfoGraph pair with both flags raised.
                If VAR_InfoGraph_EditPoints(I).GraphDefault = False Then
                    balise = "PDOS_DisplayGraph_EditPoints_" & I
                    .DisplayGraph_EditPoints(I) = True
                    GENSave_DisplayGraph(VAR_DisplayGraph_EditPoints(I), balise)

                    balise = "PDOS_InfoGraph_EditPoints_" & I
                    .InfoGraph_EditPoints(I) = True
                    GENSave_InfoGraph(VAR_InfoGraph_EditPoints(I), balise)

                End If

                If VAR_InfoGraph_XY(I).GraphDefault = False Then
                    balise = "PDOS_DisplayGraph_XY_" & I
                    .DisplayGraph_XY(I) = True
                    GENSave_DisplayGraph(VAR_DisplayGraph_XY(I), balise)

                    balise = "PDOS_InfoGraph_XY_" & I
                    .InfoGraph_XY(I) = True
                    GENSave_InfoGraph(VAR_InfoGraph_XY(I), balise)

                End If
                ' Properties are saved for any index with a non-empty Analytical_Type, including
                ' indexes above 6 whose fit blocks aren't written.
                If VAR_InfoProperties(I).Analytical_Type <> "" Then
                    balise = "PDOS_InfoProperties_" & I
                    .InfoProperties(I) = True
                    GENSave_InfoProperties(VAR_InfoProperties(I), balise)
                End If
            Next
        End With

        ' The annotation section is written only when there is at least one annotation.
        If Anot.Nb > 0 Then
            balise = "Anot"
            GENSave_GraphAnnotation(Anot, balise)
        End If

        ' Stops here on success, so the error messages below run only when an error was raised.
        Exit Sub

' Err.Number picks the message: 53 and 13 each have their own text, 32755 shows nothing, and any
' other number shows the generic "cannot save file" message.
L0:     Select Case Err.Number
            Case 53
                MsgBox("impossible to save file: " & GEN_Info.NomProjetShort)
            Case 13
                MsgBox("file is not a QUARIDOR file ")
            ' Reached only after 53 and 13 have been tested, so this case covers every remaining
            ' number except 32755.
            Case Is <> 32755
                MsgBox("cannot save file: " & GEN_Info.NomProjetShort)
        End Select

    End Sub

End Module
