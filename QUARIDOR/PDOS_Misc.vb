''' <summary>
''' Holds the parameter record for one pressure-cell measurement and model fit (PDOS_Def), the
''' numerical settings and working arrays of the simulation and optimiser (PDOS_Numerical_def), and
''' the routines that reset module-wide state to defaults. Most quantities are kept as a triplet: a
''' number in _SI, a numeric format pattern in _F and a display unit in _U. PDOS_ValeursParDefault
''' runs the default routines in a fixed order because later ones read what earlier ones wrote: DAQ
''' indices and counts, channel names and units, function names and unit factors. Both structures
''' copy themselves through a reflection-based Clone, so each global gets its own arrays.
''' </summary>
Module PDOS_Misc
Structure PDOS_Def : Implements ICloneable
    Dim Fonction_Nb As Integer
    ''' <summary>
    ''' Filled by PDOS_Default from index 1; entry k names data function k and becomes the title of
    ''' graph k and the name of property set k.
    ''' </summary>
    Dim Fonction_Name() As String
    Dim Remove_N As Integer
    ''' <summary>
    ''' Each quantity uses the same pattern: the _SI number, the _F format pattern used to show it,
    ''' and the _U display unit.
    ''' </summary>
    Dim cell_vol_SI As Double
    Dim Cell_Vol_F As String
    Dim Cell_Vol_U As String
    Dim Cell_Vol_Calcul_SI As Double
    Dim cell_vol_piston_SI As Double
    Dim Cell_Vol_Piston_Calcul_SI As Double
    Dim Cell_Vol_Piston_F As String
    Dim Cell_Vol_Piston_U As String
    Dim Cell_Mass_Filling_SI As Double
    Dim Cell_Mass_Filling_F As String
    Dim Cell_Mass_Filling_U As String
    Dim Cell_Mass_Filling_Calcul_SI As Double
    Dim Cell_Density_Filling_SI As Double
    Dim Cell_Density_Filling_F As String
    Dim Cell_Density_Filling_U As String
    Dim Manip_Type As String
    Dim Manip_FileName As String
    Dim Manip_Calibration As Boolean
    Dim Manip_Col_Total As Integer
    Dim Manip_Col_P As Integer
    Dim Manip_Col_Min As Integer
    Dim Manip_Col_S As Integer
    Dim Manip_Press_Init_SI As Double
    Dim Manip_Press_Init_F As String
    Dim Manip_Press_Final_SI As Double
    Dim Manip_Press_Final_F As String
    Dim Manip_Press_U As String
    Dim Manip_Auto_Interval As Boolean
    Dim Manip_Auto_DP_SI As Double
    Dim Manip_Auto_DP_F As String
    Dim Manip_Auto_DP_U As String
    Dim Manip_Temps_Init_SI As Double
    Dim Manip_Temps_Init_F As String
    Dim Manip_Temps_Final_SI As Double
    Dim Manip_Temps_Final_F As String
    Dim Manip_Temps_U As String
    Dim Manip_P_Comp_SI As Double
    Dim Manip_P_Comp_F As String
    Dim Manip_P_Comp_U As String
    Dim Manip_P_Atm_SI As Double
    Dim Manip_P_Atm_F As String
    Dim Manip_P_Atm_U As String
    Dim Manip_P_OffSet_SI As Double
    Dim Manip_P_OffSet_F As String
    Dim Manip_P_OffSet_U As String
    Dim Manip_Atm_Corr As Boolean
    Dim Manip_CellComp_Corr As Boolean
    Dim Manip_Average As Boolean
    ''' <summary>
    ''' VBFixedArray only records the bounds 0..4 and allocates nothing; the array stays Nothing
    ''' until Initialize runs its ReDim.
    ''' </summary>
    <VBFixedArray(4)> Dim Manip_Average_Nb() As Integer
    ''' <summary>
    ''' Index-paired with Manip_Average_Nb; PDOS_Default fills both with five entries whose time
    ''' limits rise in seconds.
    ''' </summary>
    <VBFixedArray(4)> Dim Manip_Average_Tmax() As Double
    Dim Manip_Average_Tmax_U As String
    <VBFixedArray(4)> Dim Manip_Average_F() As String
    Dim Manip_Type_Pulse As String ' pulse, period...
    Dim Manip_Time_Shift_SI As Double
    Dim Manip_Time_Shift_F As String
    Dim Manip_Time_Shift_U As String
    Dim Temperature_SI As Double
    Dim Temperature_F As String
    Dim Temperature_U As String
    Dim Duration_SI As Double
    Dim Duration_F As String
    Dim Duration_U As String
    Dim Pressure_Init_SI As Double
    Dim Pressure_Init_F As String
    Dim Pressure_Init_U As String
    Dim Pressure_Sat_SI As Double
    Dim Pressure_Sat_F As String
    Dim Pressure_Sat_U As String
    Dim P_Eq_Theo_SI As Double
    Dim P_Eq_Theo_F As String
    Dim P_Eq_Theo_U As String
    Dim P_Init_Theo_SI As Double
    Dim P_Init_Theo_F As String
    Dim P_Init_Theo_U As String
    Dim Milieu_Model As String
    Dim Klinkenberg As Boolean
    Dim KH_SI As Double
    Dim KH_Initial_SI As Double
    Dim KH_Initial_F As String
    Dim KH_Final_SI As Double
    Dim KH_Final_F As String
    Dim KH_U As String
    Dim KH_Fit As Boolean
    Dim BH_SI As Double
    Dim BH_Initial_SI As Double
    Dim BH_Initial_F As String
    Dim BH_Final_SI As Double
    Dim BH_Final_F As String
    Dim BH_U As String
    Dim BH_Fit As Boolean
    Dim CH_SI As Double
    Dim CH_Initial_SI As Double
    Dim CH_Initial_F As String
    Dim CH_Final_SI As Double
    Dim CH_Final_F As String
    Dim CH_U As String
    Dim CH_Fit As Boolean
    Dim KL_SI As Double
    Dim KL_Initial_SI As Double
    Dim KL_Initial_F As String
    Dim KL_Final_SI As Double
    Dim KL_Final_F As String
    Dim KL_U As String
    Dim KL_Fit As Boolean
    Dim BL_SI As Double
    Dim BL_Initial_SI As Double
    Dim BL_Initial_F As String
    Dim BL_Final_SI As Double
    Dim BL_Final_F As String
    Dim BL_U As String
    Dim BL_Fit As Boolean
    Dim CL_SI As Double
    Dim CL_Initial_SI As Double
    Dim CL_Initial_F As String
    Dim CL_Final_SI As Double
    Dim CL_Final_F As String
    Dim CL_U As String
    Dim CL_Fit As Boolean
    Dim Echange_SI As Double
    Dim Echange_Initial_SI As Double
    Dim Echange_Initial_F As String
    Dim Echange_Final_SI As Double
    Dim Echange_Final_F As String
    Dim Echange_U As String
    Dim Echange_Fit As Boolean
    Dim Fraction_SI As Double
    Dim Fraction_Initial_SI As Double
    Dim Fraction_Initial_F As String
    Dim Fraction_Final_SI As Double
    Dim Fraction_Final_F As String
    Dim Fraction_U As String
    Dim Fraction_Fit As Boolean
    Dim Phi_SI As Double
    Dim Phi_Initial_SI As Double
    Dim Phi_Initial_F As String
    Dim Phi_Final_SI As Double
    Dim Phi_Final_F As String
    Dim Phi_U As String
    Dim Phi_Fit As Boolean
    Dim Adim_Vol_Ext As Double
    Dim Adim_KH As Double
    Dim Adim_KL As Double
    Dim Adim_BH As Double
    Dim Adim_CH As Double
    Dim Adim_BL As Double
    Dim Adim_CL As Double
    Dim Adim_Echange As Double
    Dim Adim_Rayon As Double
    Dim Length_Ref As Double
    Dim P_ref As Double
    Dim Tps_Ref As Double
    Dim Density_Ref As Double
    Dim Mean_Pressure() As Double
    Dim Result_Nb As Integer
    Dim Result_Time() As Double
    Dim Result_Pressure() As Double
    Dim Analytical_PDOS_Nb As Integer
    Dim Analytical_PDOS_Pext(,) As Double
    Dim Stop_Renamed As Boolean
    Dim Cout As Double
    Dim Cout_F As String
    ''' <summary>
    ''' Bounds 0..2 are allocated only by Initialize; PDOS_Default sets format entries 1 and 2.
    ''' </summary>
    <VBFixedArray(2)> Dim Borne_Cout_SI() As Double
    <VBFixedArray(2)> Dim Borne_Cout_Indice() As Integer
    <VBFixedArray(2)> Dim Borne_Cout_F() As String
    Dim Borne_Cout_U As String
    Dim Borne_Cout_Active As Boolean
    Dim Param_Limit As Double
    Dim Param_Limit_F As String
    Dim Opt_Gradient As Double
    Dim X_Init() As Double
    Dim Error_Pext As Double
    Dim PremierPassage As Boolean

    ''' <summary>
    ''' Must run on any new PDOS_Def before the fixed arrays are indexed. Calling it again replaces
    ''' them with zeroed or Nothing arrays, which PDOS_Default relies on to reset the averaging
    ''' tables.
    ''' </summary>
    Public Sub Initialize()
        ReDim Manip_Average_Nb(4) : ReDim Manip_Average_Tmax(4) : ReDim Manip_Average_F(4)
        ReDim Borne_Cout_SI(2) : ReDim Borne_Cout_Indice(2) : ReDim Borne_Cout_F(2)
    End Sub

    ''' <summary>
    ''' Copies every public field into a new instance so the copy shares no array with the original;
    ''' callers unbox the result with CType.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        'Initialisation
        Dim NewStructure As ValueType = Activator.CreateInstance(Me.[GetType]())
        'on récupère la liste de tous les champs
        Dim fields As System.Reflection.FieldInfo() = Me.[GetType]().GetFields()

        ' GetFields() with no flags returns the public fields, which covers every Dim field of the
        ' structure.
        For Each field As System.Reflection.FieldInfo In fields
            'on vérifie si l'objet est par défaut
            If field.GetValue(Me) IsNot Nothing Then
                'si le champ est primitive, il est copié de maniété basique
                'sinon il est maj
                NewStructure.[GetType]().GetField(field.Name).SetValue(NewStructure, If(field.FieldType.IsPrimitive, field.GetValue(Me), field.GetValue(Me).Clone()))
            End If
        Next
        ' The boxed copy holding every transferred field.
        Return NewStructure
    End Function
End Structure

''' <summary>
''' Grid, time-step, iteration and tolerance settings plus simulation working arrays; it has no
''' Initialize, so its arrays start as Nothing.
''' </summary>
Structure PDOS_Numerical_def : Implements ICloneable
    Dim Convergence As Double
    Dim Convergence_F As String
    Dim DeltaT_Ini As Double
    Dim DeltaT_Ini_F As String
    Dim DeltaT_Min As Double
    Dim DeltaT_Min_F As String
    Dim DeltaT_Max As Double
    Dim DeltaT_Max_F As String
    Dim NbMaille_r As Integer
    Dim NbMaille_i As Integer
    Dim NbMaille_r_F As String
    Dim NbMaille_y As Integer
    Dim NbMaille_j As Integer
    Dim NbMaille_y_F As String
    Dim NbMaille_z As Integer
    Dim NbMaille_k As Integer
    Dim NbMaille_z_F As String
    Dim MaxIter As Integer
    Dim MaxIter_F As String
    Dim MaxFunction As Integer
    Dim MaxFunction_F As String
    Dim Accuracy As Double
    Dim Accuracy_F As String
    Dim Precision As Double
    Dim Precision_F As String
    Dim DurationFromData As Boolean
    Dim Pressure_InitFrom As String
    Dim NbPoints_Sim As Integer
    Dim NbPoints_Sim_F As String
    Dim Ndiag As Integer
    Dim Temps_Courant_Simul As Double
    Dim Itime As Integer
    Dim PDOS_Dr() As Double
    Dim PDOS_Dy() As Double
    Dim PDOS_Dz() As Double
    Dim PDOS_Dt As Double
    Dim Vect_PDOS(,) As Double
    Dim PremierSimPassage As Boolean
    Dim Flag_ShowSimCurve As Boolean
    Dim PDOS_R() As Double
    Dim P_Prem_Passage_Prof() As Double
    Dim P_Prof() As Double
    Dim P_ProfOld() As Double
    Dim P_Nb As Integer
    Dim Error_Totale As Double

    ''' <summary>
    ''' Same reflection copy as PDOS_Def.Clone: primitives are copied, strings and arrays are
    ''' cloned, and Nothing fields are left as Nothing.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        'Initialisation
        Dim NewStructure As ValueType = Activator.CreateInstance(Me.[GetType]())
        'on récupère la liste de tous les champs
        Dim fields As System.Reflection.FieldInfo() = Me.[GetType]().GetFields()

        For Each field As System.Reflection.FieldInfo In fields
            'on vérifie si l'objet est par défaut
            If field.GetValue(Me) IsNot Nothing Then
                'si le champ est primitive, il est copié de maniété basique
                'sinon il est maj
                NewStructure.[GetType]().GetField(field.Name).SetValue(NewStructure, If(field.FieldType.IsPrimitive, field.GetValue(Me), field.GetValue(Me).Clone()))
            End If
        Next
        Return NewStructure
    End Function
End Structure

''' <summary>
''' Module-wide working copy that the default routines and PDOS_Default_InfoGraph read from and
''' write to.
''' </summary>
Public PDOS As PDOS_Def
Public PDOS_Numerical As PDOS_Numerical_def

''' <summary>
''' A second PDOS_Def of the same shape; PDOS_CleanUp gives it arrays separate from PDOS.
''' </summary>
Public PDOS_BckUp As PDOS_Def

''' <summary>
''' Resets the three globals to empty records. PDOS and PDOS_BckUp are each cloned from one
''' initialised instance, so they get separate fixed arrays and changing one never alters the other.
''' </summary>
Public Sub PDOS_CleanUp()
    Dim Resultat = New PDOS_Def()
    Resultat.Initialize()
    PDOS = CType(Resultat.Clone(), PDOS_Def)
    ' A fresh PDOS_Numerical_def has all arrays Nothing, so its Clone copies only the zeroed
    ' primitives.
    PDOS_Numerical = CType(New PDOS_Numerical_def().Clone(), PDOS_Numerical_def)
    PDOS_BckUp = CType(Resultat.Clone(), PDOS_Def)
End Sub

''' <summary>
''' Fills PDOS and PDOS_Numerical with default values and display formats. It is called before
''' PDOS_Default_InfoGraph and PDOS_Default_InfoProperties, which read Fonction_Name.
''' </summary>
Public Sub PDOS_Default()
    Dim k As Integer
    With PDOS
        ' Reallocates the fixed arrays before the averaging tables and cost-bound formats below
        ' are written into them.
        .Initialize()
        .Fonction_Nb = GEN_IndexMax
        .Remove_N = 1
        ' Index 0 stays unused. Entries 1 to 16 are assigned next, so GEN_IndexMax must be at
        ' least 16; entries 6 and 7 and any above 16 stay Nothing.
        ReDim .Fonction_Name(GEN_IndexMax)
        .Fonction_Name(1) = "cell pressure - corrected"
        .Fonction_Name(2) = "cell pressure - raw data"
        .Fonction_Name(3) = "bottom pressure"
        .Fonction_Name(4) = "atmospheric pressure"
        .Fonction_Name(5) = "temperature"
        .Fonction_Name(8) = "Convergence"
        ' Entries 9 to 12 and 13 to 16 line up with the I_Data_Display (Nr + 8) and I_Data_Record
        ' (Nr + 12) indices that PDOS_Default_Channel gives channels 1 to 4.
        .Fonction_Name(9) = "cell pressure - display"
        .Fonction_Name(10) = "temperature - display"
        .Fonction_Name(11) = "bottom pressure - display"
        .Fonction_Name(12) = "atmospheric pressure - display"
        .Fonction_Name(13) = "cell pressure - record "
        .Fonction_Name(14) = "temperature - record"
        .Fonction_Name(15) = "bottom pressure - record"
        .Fonction_Name(16) = "atmospheric pressure - record"
        .Manip_Calibration = False
        .Manip_Type = "simple"
        .Manip_Temps_Init_F = "0.000"
        .Manip_Temps_Final_F = "0.000"
        .Manip_Press_Final_F = "0.000"
        .Manip_Press_Init_F = "0.000"
        .Manip_Press_U = "bar"
        .Manip_P_Comp_F = "0.000"
        ' Pressures use the scale shown by channel 1's bar factor of 100000, so 101300 is shown as
        ' 1.013 bar.
        .Manip_P_Atm_SI = 101300
        .Manip_P_Atm_F = "0.000"
        .Manip_Temps_Init_F = "0.000"
        .Manip_Temps_Final_F = "0.000"
        .Manip_P_Comp_U = "bar"
        .Manip_P_Atm_U = "bar"
        .Manip_P_OffSet_SI = 0
        .Manip_P_OffSet_F = "0.000"
        .Manip_P_OffSet_U = "mbar"
        .Manip_Atm_Corr = False
        .Manip_CellComp_Corr = False
        .Manip_Auto_Interval = True
        ' At the same scale, 10000 is shown as 100 mbar.
        .Manip_Auto_DP_SI = 10000
        .Manip_Auto_DP_F = "0.000"
        .Manip_Auto_DP_U = "mbar"
        .Manip_Average = True
        ' Five index-paired entries: averaging counts 1, 1, 4, 10 and 50 against time limits of
        ' 0.1, 1, 10, 100 and 1e10 s.
        .Manip_Average_Nb(0) = 1
        .Manip_Average_Nb(1) = 1
        .Manip_Average_Nb(2) = 4
        .Manip_Average_Nb(3) = 10
        .Manip_Average_Nb(4) = 50
        .Manip_Average_Tmax(0) = 0.1
        .Manip_Average_Tmax(1) = 1
        .Manip_Average_Tmax(2) = 10
        .Manip_Average_Tmax(3) = 100
        .Manip_Average_Tmax(4) = 10000000000
        .Manip_Average_Tmax_U = "s"
        For k = 0 To 4
            .Manip_Average_F(k) = "0.0"
        Next
        .Manip_Type_Pulse = "negative"
        .Manip_Time_Shift_SI = 0
        .Manip_Time_Shift_F = "0.000"
        .Manip_Time_Shift_U = "s"
        .Cell_Vol_Calcul_SI = 0
        .Cell_Vol_F = "0.000"
        .Cell_Vol_U = "cm3"
        .Cell_Vol_Piston_Calcul_SI = 0
        .Cell_Vol_Piston_F = "0.000"
        .Cell_Vol_Piston_U = "cm3"
        .Cell_Mass_Filling_Calcul_SI = 0
        .Cell_Mass_Filling_SI = 0
        .Cell_Mass_Filling_F = "0.000"
        .Cell_Mass_Filling_U = "g"
        .Cell_Density_Filling_SI = 2500
        .Cell_Density_Filling_F = "0.000" : .Cell_Density_Filling_U = "g/cm3"
        .Temperature_SI = 20
        .Temperature_F = "00.0"
        .Temperature_U = "Celsius"
        .Duration_SI = 100
        .Duration_F = "0.000"
        .Duration_U = "s"
        ' 100000 is shown as 1 bar, the same value as Pressure_Sat_SI.
        .Pressure_Init_SI = 100000
        .Pressure_Init_F = "0.000"
        .Pressure_Init_U = "bar"
        .Pressure_Sat_SI = 100000
        .Pressure_Sat_F = "0.000"
        .Pressure_Sat_U = "bar"
        .P_Eq_Theo_SI = 0
        .P_Eq_Theo_F = "0.000" : .P_Eq_Theo_U = "bar"
        .P_Init_Theo_SI = 0
        .P_Init_Theo_F = "0.000" : .P_Init_Theo_U = "bar"
        .Milieu_Model = "simple" : .Klinkenberg = False
        .KH_Initial_F = "0.000"
        .KH_Final_F = "0.000"
        .KH_U = "mdarcy"
        .BH_Initial_F = "0.000"
        .BH_Final_F = "0.000"
        .BH_U = "bar"
        .CH_Initial_F = "0.000"
        .CH_Final_F = "0.000"
        .CH_U = "bar2"
        .KL_Initial_F = "0.000"
        .KL_Final_F = "0.000"
        .KL_U = "mdarcy"
        .BL_Initial_F = "0.000"
        .BL_Final_F = "0.000"
        .BL_U = "bar"
        .CL_Initial_F = "0.000"
        .CL_Final_F = "0.000"
        .CL_U = "bar2"
        .Echange_Initial_F = "0.000"
        .Echange_Final_F = "0.000"
        .Echange_U = "1/m2"
        .Fraction_Initial_F = "0.000"
        .Fraction_Final_F = "0.000"
        .Fraction_U = "frac."
        .Phi_Initial_F = "0.000"
        .Phi_Final_F = "0.000"
        .Phi_U = "frac."
        .Cout_F = "0.00E+00"
        ' Only entries 1 and 2 of the bounds 0..2 get a format; entry 0 keeps Nothing.
        .Borne_Cout_F(1) = "0.00"
        .Borne_Cout_F(2) = "0.00"
        .Borne_Cout_U = "s"
        .Param_Limit = 10
        .Param_Limit_F = "0.00"
        .Result_Nb = 0
    End With
    ' Solver defaults: convergence 0.01, and an initial time step of 1e-4 that lies between the
    ' minimum of 1e-15 and the maximum of 1e-3.
    With PDOS_Numerical
        .Convergence = 0.01
        .Convergence_F = "0.0000"
        .DeltaT_Ini = 0.0001
        .DeltaT_Ini_F = "0.0E+0"
        .DeltaT_Min = 0.000000000000001
        .DeltaT_Min_F = "0.0E+00"
        .DeltaT_Max = 0.001
        .DeltaT_Max_F = "0.0E+00"
        ' Six cells in each direction. NbMaille_i, _j and _k are not set here and keep their
        ' earlier values.
        .NbMaille_r = 6
        .NbMaille_r_F = "0"
        .NbMaille_y = 6
        .NbMaille_y_F = "0"
        .NbMaille_z = 6
        .NbMaille_z_F = "0"
        .Precision = 0.001
        .Precision_F = "0.0e+00"
        .MaxIter = 100
        .MaxIter_F = "0"
        .MaxFunction = 10
        .MaxFunction_F = "0"
        .Accuracy = 0.01
        .Accuracy_F = "0.0E+00"
        .DurationFromData = False
        .Pressure_InitFrom = ""
        .Flag_ShowSimCurve = False
        .NbPoints_Sim = 100
    End With
End Sub
''' <summary>
''' Leaves one empty entry at index 0 and points Indice at DAQ.iRecord_CP, so it must run after
''' PDOS_Default_DAQ has set that index.
''' </summary>
Private Sub PDOS_Default_Anot()
    With Anot
        .Nb = 0
        ReDim .Text(.Nb)
        .Text(.Nb) = ""
        ReDim .X_SI(.Nb)
        .X_SI(.Nb) = 0
        .Indice = DAQ.iRecord_CP
    End With
End Sub
''' <summary>
''' Builds four default acquisition channels, maps each to its display and record data slots, and
''' counts the active ones into DAQ.NumberChannels. It needs DAQ.Total_NumberChannels and DAQ.iCTR
''' from PDOS_Default_DAQ.
''' </summary>
Public Sub PDOS_Default_Channel()
    ' Slots 1 to 4 are used; slot 0 is left untouched.
    ReDim Channel(4)
    ' All three variables are Short.
    Dim Nr, I, Indice_CTR As Short
    With Channel(1)
        .Initialize()
        .Actif = True
        .ConfigIndex = 0
        .Gain = 0
        .Record = True
        .Name = "pressure" : .TypeMeasure = "pressure" : .Value_U = "bar" : .Value_F = "0.000"
        .Value_UnitFactor = 100000 : .Value_Unit_Shift = 0
        .Cal_Unit = "bar" : .Cal_a = 1 : .Cal_a_F = "0.000" : .Cal_b = 0 : .Cal_b_F = "0.000"
        ' Calibration is converted into SI with the bar factor: a = 1 gives Cal_a_SI = 100000, and
        ' b = 0 gives 0.
        .Cal_a_SI = .Cal_a * 100000 : .Cal_b_SI = .Cal_b * 100000
    End With
    With Channel(2)
        .Initialize()
        .Actif = True
        .ConfigIndex = 1
        .Gain = 0
        .Record = True
        .Name = "temperature" : .TypeMeasure = "temperature" : .Value_U = "Celsius" : .Value_F = "0.0"
        .Value_UnitFactor = 1 : .Value_Unit_Shift = 0
        .Cal_Unit = "Celsius" : .Cal_a = 31.25 : .Cal_a_F = "0.000" : .Cal_b = -25 : .Cal_b_F = "0.000"
        ' The temperature unit factor is 1, so the SI calibration equals the entered one.
        .Cal_a_SI = .Cal_a : .Cal_b_SI = .Cal_b
    End With
    ' Channels 3 and 4 start as independent copies of the pressure channel, with their own strings
    ' and arrays.
    Channel(3) = CType(Channel(1).Clone(), DAQ_Channel)
    Channel(4) = CType(Channel(1).Clone(), DAQ_Channel)
    For Nr = 1 To 4
        With Channel(Nr)
            .BoardNb = 0
            ' Channel 1 gets display slot 9 and record slot 13, and channel 4 gets slots 12 and
            ' 16, matching the names in PDOS.Fonction_Name.
            .I_Data_Display = Nr + 8
            .I_Data_Record = Nr + 12
        End With
    Next
    DAQ.NumberChannels = 0
    Indice_CTR = 0
    ' Runs to DAQ.Total_NumberChannels, which PDOS_Default_DAQ sets to 4. A larger value would
    ' index past Channel(4).
    For I = 1 To DAQ.Total_NumberChannels
        With Channel(I)
            ' Recomputes the unit factor and shift from the measure type and unit, replacing the
            ' literal factors set above.
            .Value_UnitFactor = Factor_Unit(.TypeMeasure, .Value_U)
            .Value_Unit_Shift = Shift_Unit(.TypeMeasure, .Value_U, 0)
            If .Actif Then
                DAQ.NumberChannels += 1
                ' With these defaults every ConfigIndex is 0 or 1, so this branch is not taken and
                ' DAQ.iCTR keeps its single slot.
                If .ConfigIndex = 8 Then
                    Indice_CTR = UBound(DAQ.iCTR)
                    ReDim DAQ.iCTR(Indice_CTR + 1)
                    DAQ.iCTR(Indice_CTR + 1) = I
                End If
            End If
        End With
    Next I
End Sub
''' <summary>
''' Resets acquisition state. It runs first in PDOS_ValeursParDefault because the channel,
''' annotation and graph routines read its counts and control-panel indices.
''' </summary>
Private Sub PDOS_Default_DAQ()
    Dim k As Integer
    With DAQ
        .Demo = 0
        .DAQ_AverageNb = 1
        ReDim .DAQ_indice_Forms(0)
        ReDim .DAQ_indice_Graph(0)
        ReDim .DAQ_indice_LED(0)
        ReDim .INT_indice_Forms(0)
        ReDim .INT_indice_Graph(0)
        ReDim .INT_indice_LED(0)
        ReDim .OFF_indice_Forms(0)
        ReDim .OFF_indice_Graph(0)
        ReDim .OFF_indice_LED(0)
        .NumberChannels = 4
        .Total_NumberChannels = 4
        .Display_Nb_Total = 100000
        .Display_Nb_Total_F = "0"
        .Record_Nb_Total = 10000
        .Record_Nb_Total_F = "0"
        .Period_Average_U = "s"
        .Period_Average_SI = 1
        .Period_Average_F = "0.000"
        .Period_CTR_DAQ = True
        .Period_Display_U = "s"
        .Period_Display_SI = 1
        .Period_Display_F = "0.000"
        .Period_actual_SI = 9999
        .Period_actual_F = "0.000"
        .Period_Record_U = "s"
        .Period_Record_SI = 0.01
        .Period_Record_F = "0.000"
        .RecordTime_F = "0.000"
        .TimeWindow = False
        .TimeWindow_SI = 60
        .TimeWindow_F = "0.000"
        .Record_Period_Auto = False
        .Record_Period_Loop = False
        ReDim .Record_Period_SI(2)
        ReDim .Record_Period_U(2)
        ReDim .Record_Period_F(2)
        ReDim .Record_Period_Time_SI(2)
        ReDim .Record_Period_Time_U(2)
        ReDim .Record_Period_Time_F(2)
        For k = 0 To 2
            ' A true comparison converts to -1, so each term contributes only for its own k: k = 0
            ' gives 1, k = 1 gives 10, and k = 2 gives 30 seconds.
            .Record_Period_SI(k) = -(k = 0) * 1 - (k = 1) * 10 - (k = 2) * 30
            .Record_Period_U(k) = "s"
            .Record_Period_F(k) = "0.00"
            ' Same selection trick: k = 0 gives 10 s, k = 1 gives 600 s (10 min) and k = 2 gives
            ' 3600 s (1 hour), matching the units set just below.
            .Record_Period_Time_SI(k) = -(k = 0) * 1 * 10 - (k = 1) * 60 * 10 - (k = 2) * 60 * 60
            .Record_Period_Time_F(k) = "0.00"
        Next
        .Record_Period_Time_U(0) = "s"
        .Record_Period_Time_U(1) = "min"
        .Record_Period_Time_U(2) = "hour"
        .Display_Run = False
        .Display_Pause = False
        .Display_Reset = False
        .Record_Record = False
        .Record_Pause = False
        .Display_PremierPassage = True
        .Record_PremierPassage = True
        .Filename = ""
        .FileNameShort = ""
        ' The control-panel display and record graphs use slots 17 and 18, just past the sixteen
        ' named functions.
        .iDisplay_CP = 17
        .iRecord_CP = .iDisplay_CP + 1
        ' A one-slot array, so UBound(DAQ.iCTR) in PDOS_Default_Channel returns 0 instead of
        ' failing on Nothing.
        ReDim .iCTR(0)
    End With
End Sub
''' <summary>
''' Copies unit types, factors and shifts from VAR_InfoGraph_XY, so it must run after
''' PDOS_Default_InfoGraph has computed them.
''' </summary>
Private Sub PDOS_Default_DataPoints()
    Dim k As Integer
    For k = 1 To GEN_IndexMax
        With VAR_DataPoints(k)
            .UnitX_type = VAR_InfoGraph_XY(k).UnitX_type
            .UnitY_type = VAR_InfoGraph_XY(k).UnitY_type
            .UnitX = VAR_InfoGraph_XY(k).UnitX
            .UnitY = VAR_InfoGraph_XY(k).UnitY
            .UnitXFactor = VAR_InfoGraph_XY(k).UnitXFactor
            .UnitYFactor = VAR_InfoGraph_XY(k).UnitYFactor
            .UnitXshift = VAR_InfoGraph_XY(k).UnitXshift
            .UnitYshift = VAR_InfoGraph_XY(k).UnitYshift
            .Remove_Interval_SI = 0
            .Remove_Interval_F = "0.000"
            .Remove_NbLoops = 0
        End With
        With VAR_DataPoints_Added(k)
            .UnitX_type = VAR_InfoGraph_XY(k).UnitX_type
            .UnitY_type = VAR_InfoGraph_XY(k).UnitY_type
            .UnitX = VAR_InfoGraph_XY(k).UnitX
            .UnitY = VAR_InfoGraph_XY(k).UnitY
            .UnitXFactor = VAR_InfoGraph_XY(k).UnitXFactor
            .UnitYFactor = VAR_InfoGraph_XY(k).UnitYFactor
            .UnitXshift = VAR_InfoGraph_XY(k).UnitXshift
            .UnitYshift = VAR_InfoGraph_XY(k).UnitYshift
        End With
    Next
End Sub
''' <summary>
''' Gives every graph slot its own clone of the saved templates, hides them, and then customises the
''' convergence graph, the channel graphs and the two control-panel graphs.
''' </summary>
Private Sub PDOS_Default_DisplayGraph()
    Dim k As Integer
    Dim Nr As Integer
    For k = 1 To GEN_IndexMax
        VAR_DisplayGraph_XY(k) = CType(GEN_DisplayGraph_Sauvegarde_XY.Clone(), displaygraph)
        VAR_DisplayGraph_EditPoints(k) = CType(GEN_DisplayGraph_Sauvegarde_EditPoints.Clone(), displaygraph)
        VAR_DisplayGraph_EditPoints(k).Var_Nb = 0
        VAR_DisplayGraph_XY(k).Reticule = False
        VAR_DisplayGraph_EditPoints(k).Reticule = False
        VAR_DisplayGraph_XY(k).Visible = False
        VAR_DisplayGraph_EditPoints(k).Visible = False
    Next k
    ' Indice is not declared in this routine and is set to 8, the convergence slot whose graph
    ' plots error against steps.
    Indice = 8 : With VAR_DisplayGraph_XY(Indice)
        .IncrementX = 1
        .XFormat = "0"
        .CheckReticule_Visible = False
        .CheckKnots_Visible = False
        .CheckBlocTimes_Visible = False
        .FrameEditPoints_Visible = True
        .FrameAnalytical_Visible = False
        .FrameSimulation_Visible = False
        .CheckMemory_Visible = False
        .Origine = False
        .FrameEditPoints_Caption = "Root mean square error"
        .FrameCurveBackUp_Caption = "Saved curve" : End With
    ' Slots 9 to 16 are the channel display and record graphs; only the record ones (13 to 16)
    ' show a gradient.
    For Nr = 9 To 16
        With VAR_DisplayGraph_XY(Nr)
            If Nr >= 13 Then
                .Gradient = True
            End If
            .CheckReticule_Visible = False
            .CheckKnots_Visible = False
            .CheckBlocTimes_Visible = False
            .FrameEditPoints_Visible = True : .FrameAnalytical_Visible = False : .FrameSimulation_Visible = False : .CheckMemory_Visible = False
        End With
    Next Nr
    ReDim DisplayGraph_MultiAxes(2)
    ' Covers DAQ.iDisplay_CP to DAQ.iRecord_CP, which are slots 17 and 18 with the DAQ defaults.
    For k = DAQ.iDisplay_CP To DAQ.iRecord_CP

        With VAR_DisplayGraph_XY(k)

            .Origine = False
            .CheckReticule_Visible = False
            .CheckKnots_Visible = False
            .CheckBlocTimes_Visible = False
            .CheckMemory_Visible = False
            .FrameEditPoints_Visible = True
            .FrameAnalytical_Visible = False
            .FrameSimulation_Visible = False
            .YFontSize = 8
            .labelY_size = 8
            .FontSize = 8
            .labelY_size = 19
            .GridMajor_Y = False
            .GridMajor_X = False
            .Origine = False
            .CheckKnots_Visible = False
            ' Only the record panel gets gradient and block-time display, and the block-time
            ' checkbox is turned back on for it.
            If k = DAQ.iRecord_CP Then
                .Gradient = True
                .BlocTimes = True
                .CheckBlocTimes_Visible = True
            End If
        End With
    Next
End Sub
''' <summary>
''' Lays out four readouts from channel data, so it must run after PDOS_Default_Channel.
''' </summary>
Private Sub PDOS_default_displayLED()
    Dim k As Integer
    For k = 1 To 4
        With VAR_DisplayLED(k)
            ' The step is 2200/15, about 146.7, close to FrmHeight 147, so readouts stack
            ' vertically: k = 1 is at 0 and k = 2 at about 146.7.
            .FrmTop = 2200 * (k - 1) / 15
            .FrmLeft = 733
            .FrmHeight = 147
            .FrmWidth = 225
            .FrmAspect_Ratio = 0.5 ' Width / Height
            .Value_U = Channel(k).Value_U
            .Value_F = "0.0"
            .unit_type = Channel(k).TypeMeasure
            .Caption = Channel(k).Name
            .Title = Channel(k).Name
            .Visible = True
        End With
    Next
    ' These lines override the loop: only readout 1 stays visible, and the titles replace the
    ' channel names with letters.
    VAR_DisplayLED(1).Visible = True
    VAR_DisplayLED(2).Visible = False
    VAR_DisplayLED(3).Visible = False
    VAR_DisplayLED(4).Visible = False
    VAR_DisplayLED(1).Title = "channel A"
    VAR_DisplayLED(2).Title = "channel B"
    VAR_DisplayLED(3).Title = "channel C"
    VAR_DisplayLED(4).Title = "channel D"
End Sub
''' <summary>
''' Default fluid: an ideal gas (air), with viscosity and density at 0 and compressibility 1 shown
''' per bar.
''' </summary>
Private Sub PDOS_Default_Fluid()
    With Fluid
        .Viscosity_SI = 0
        .Viscosity_F = "0.000"
        .Viscosity_U = "cP"
        .CalcViscosity = False
        .Density_SI = 0
        .Density_F = "0.000"
        .Density_U = "Kg/m3"
        .CalcDensity = False
        .Compressibility_SI = 1
        .Compressibility_F = "0.00E+00"
        .Compressibility_U = "1/bar"
        .CalcCompressibility = False
        .Pressure_SI = 100000
        .Pressure_F = "0.0"
        .Pressure_U = "bar"
        .Temperature_SI = 20
        .Temperature_F = "0.0"
        .Temperature_U = "Celsius"
        .Compressibility_Factor = 1
        .Compressibility_Factor_F = "0.000"
        .Type_Fluid = "gas"
        .Type_Liquid = "pure water"
        .Type_Gas = "air"
        .Gas_PVT = "ideal gas"
    End With
End Sub
''' <summary>
''' Sets captions and unit types for each graph, then derives every unit factor and shift. It needs
''' Channel and PDOS.Fonction_Name to be filled first.
''' </summary>
Private Sub PDOS_Default_InfoGraph()
    Dim k As Integer
    With VAR_InfoGraph_XY(1)
        .CaptionX = "time"
        .CaptionY = "Pressure" : .UnitX_type = "time" : .UnitY_type = "pressure" : .UnitX = "s" : .UnitY = "bar"
    End With
    ' Graphs 2 to 4 become independent copies of graph 1's time-against-pressure setup.
    VAR_InfoGraph_XY(2) = CType(VAR_InfoGraph_XY(1).Clone(), InfoGraph)
    VAR_InfoGraph_XY(3) = CType(VAR_InfoGraph_XY(1).Clone(), InfoGraph)
    VAR_InfoGraph_XY(4) = CType(VAR_InfoGraph_XY(1).Clone(), InfoGraph)
    With VAR_InfoGraph_XY(5)
        .CaptionX = "time"
        .CaptionY = "Temperature"
        .UnitX_type = "time" : .UnitY_type = "temperature" : .UnitX = "s" : .UnitY = "Celsius"
    End With
    With VAR_InfoGraph_XY(8)
        .CaptionX = "steps "
        .CaptionY = "error "
        .UnitX_type = "" : .UnitY_type = "" : .UnitX = "" : .UnitY = ""
    End With
    ' Graph k + 8 (display) and k + 12 (record) take channel k's measure type and unit.
    For k = 1 To 4
        With VAR_InfoGraph_XY(k + 8)
            .CaptionX = "time"
            .CaptionY = Channel(k).TypeMeasure
            .UnitX_type = "time" : .UnitY_type = Channel(k).TypeMeasure : .UnitX = "s" : .UnitY = Channel(k).Value_U
        End With
        With VAR_InfoGraph_XY(k + 12)
            .CaptionX = "time"
            .CaptionY = Channel(k).TypeMeasure
            .UnitX_type = "time" : .UnitY_type = Channel(k).TypeMeasure : .UnitX = "s" : .UnitY = Channel(k).Value_U
        End With
    Next k
    For k = DAQ.iDisplay_CP To DAQ.iRecord_CP
        With VAR_InfoGraph_XY(k)
            If k = DAQ.iDisplay_CP Then
                .Title = "control panel - display"
            Else
                .Title = "control panel - record"
            End If
            .CaptionX = "time " : .CaptionY = "Pressure "
            .UnitX_type = "time" : .UnitY_type = "pressure" : .UnitX = "s" : .UnitY = "bar" : .UnitX_Save = "s" : .UnitY_Save = "bar"
        End With

    Next

    ' This loop runs last, so for each k up to GEN_IndexMax the title from PDOS.Fonction_Name(k)
    ' replaces any title set above, including the control-panel titles.
    For k = 1 To GEN_IndexMax
        With VAR_InfoGraph_XY(k)
            .GraphDefault = True
            .Title = PDOS.Fonction_Name(k)
            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
            .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)
            .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
        End With
        ' The edit-points graph gets its own copy, taken after the factors have been computed.
        VAR_InfoGraph_EditPoints(k) = CType(VAR_InfoGraph_XY(k).Clone(), InfoGraph)
    Next
End Sub
''' <summary>
''' Reads PDOS.Fonction_Name, so it must run after PDOS_Default.
''' </summary>
Private Sub PDOS_Default_InfoProperties()
    Dim k As Integer
    For k = 1 To GEN_IndexMax
        VAR_InfoProperties(k).Name = PDOS.Fonction_Name(k)
    Next
    VAR_InfoProperties(1).Analytical_Type = ""
End Sub
''' <summary>
''' Default cylindrical sample sized by diameter; lengths, volumes and mass start at 0.
''' </summary>
Private Sub PDOS_Default_Sample()
    With Sample
        .Geometrie = "cylindrical"
        .Option_Section = "diameter"
        .Name = ""
        .Length_SI = 0
        .Length_F = "0.000"
        .UnitLength = "mm"
        .Length_x_SI = 0
        .Length_y_SI = 0
        .Length_z_SI = 0
        .Length_x_F = "0.000"
        .Length_y_F = "0.000"
        .Length_z_F = "0.000"
        .UnitLength_Rect = "mm"
        .Length_Other_SI = 0
        .Length_Other_F = "0.000"
        .UnitLength_Other = "mm"
        .Diameter_SI = 0
        .Diameter_F = "0.000"
        .UnitDiameter = "mm"
        .Diameter_Spherical_SI = 0
        .Diameter_Spherical_F = "0.000"
        .UnitDiameter_Spherical = "mm"
        .Diameter_Other_SI = 0
        .Diameter_Other_F = "0.000"
        .UnitDiameter_Other = "mm"
        .Sample_Vol_SI = 0
        .Sample_Vol_rectangular_F = "0.000"
        .Sample_Vol_rectangular_U = "cm3"
        .Sample_Vol_spherical_F = "0.000"
        .Sample_Vol_spherical_U = "cm3"
        .Sample_Vol_other_F = "0.000"
        .Sample_Vol_other_U = "cm3"
        .Porosity_SI = 0
        .Porosity_F = "0.000"
        .UnitPorosity = "frac."
        .Permeability_SI = 0.000000000000001
        .Permeability_F = "0.000"
        .UnitPermeability = "mdarcy"
        .Section_SI = 0
        .UnitSection = "cm2"
        .Section_F = "0.000"
        .PoreVolume_SI = 0
        .UnitPoreVolume = "cm3"
        .PoreVolume_F = "0.000"
        .Granular = False
        .Mass_SI = 0
        .Mass_F = "0.000"
        .Mass_U = "g"
        .Grain_Density_SI = 0
        .Grain_Density_F = "0.00"
        .Grain_Density_U = "g/cm3"
        .Mean_Diameter_SI = 0
        .Mean_Diameter_F = "0.000"
        .Mean_Diameter_U = "mm"
        .Number_grains = 1
    End With
End Sub
''' <summary>
''' Four correlation slots, 1 to 4; index 0 of each array is allocated but not filled.
''' </summary>
Public Sub PDOS_Default_Klinken_correl()
    Dim k As Integer
    With Klinken_Correl
        .NbCorr = 4
        ReDim .b_SI(.NbCorr)
        ReDim .b_F(.NbCorr)
        ReDim .b_U(.NbCorr)
        ReDim .KInf_SI(.NbCorr)
        ReDim .KInf_F(.NbCorr)
        ReDim .KInf_U(.NbCorr)
        .Kg_F = "0.000"
        .Kg_U = "mdarcy"
        .Kg_SI = 0
        .Phi_F = "0.00"
        .Phi_U = "frac."
        .Phi_SI = 0
        .P_F = "0.00"
        .P_U = "bar"
        .P_SI = 0
        For k = 1 To .NbCorr
            .b_F(k) = "0.000"
            .b_U(k) = "bar"
            .b_SI(k) = 0
            .KInf_F(k) = "0.000"
            .KInf_U(k) = "mdarcy"
            .KInf_SI(k) = 0
        Next
    End With
End Sub
''' <summary>
''' The order matters: DAQ before Channel and Anot, Channel before the LEDs and InfoGraph,
''' PDOS_Default before InfoGraph and InfoProperties, and InfoGraph before DataPoints.
''' </summary>
Public Sub PDOS_ValeursParDefault()
    GEN_Defaut.GEN_Info.SousCategorie = "PMD"
    PDOS_Default_DAQ()
    PDOS_Default_Channel()
    PDOS_Default_Anot()
    PDOS_default_displayLED()
    PDOS_Default()
    PDOS_Default_InfoGraph()
    PDOS_Default_DataPoints()
    PDOS_Default_DisplayGraph()
    PDOS_Default_InfoProperties()
    PDOS_Default_Sample()
    PDOS_Default_Fluid()
    PDOS_Default_Klinken_correl()
End Sub
End Module
