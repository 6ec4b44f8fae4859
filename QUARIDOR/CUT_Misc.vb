' Holds the shared configuration and results for a cuttings measurement run, and fills every part
' of it with defaults: the run structure, acquisition settings, three input channels, graph,
' data-point, LED and property slots, and the numerical solver parameters. CUT_ValeursParDefault
' runs these setup routines in a fixed order, because later steps read what earlier ones wrote,
' such as channel graph slots, the DAQ control-panel indices and the function names.
' CUTRESOLUTION_VB then passes the run's vectors and matrices to a native library routine, chosen
' by CUT_Numerical.Pressure_Boundary_Exp. It writes the matrices back, turns the returned status
' code into a message and sets Navigation.Flag_Succes.
Option Compare Text

Module CUT_Misc


    ''' <summary>
    ''' Single module-wide instance read and written by the default routines, by CUT_CalculDataBase
    ''' and by the native solver call.
    ''' </summary>
    Public Cuttings As Cuttings_Def

    ''' <summary>
    ''' CUT_Numerical_Default is filled once in CUT_Default_Numerical, and CUT_Numerical_Customized
    ''' and CUT_Numerical start as separate clones of it. CUTRESOLUTION_VB reads CUT_Numerical to
    ''' choose the native routine.
    ''' </summary>
    Public CUT_Numerical, CUT_Numerical_Default, CUT_Numerical_Customized As CUT_Numerical_def

    ''' <summary>
    ''' Most quantities come as a group: an _SI value, an _F numeric format pattern such as "0.000"
    ''' or "0.00E+00", and an _U display unit. A default routine that sets only _F and _U leaves _SI
    ''' at the type default of zero.
    ''' </summary>
    Public Structure Cuttings_Def
        Implements ICloneable
        'Init
        Public Fonction_Nb As Integer
        Public Fonction_Name() As String
        Public Heure As Date
        ''' <summary>
        ''' Set to "default" both in CUT_Default_Cuttings and again in CUT_Default_Numerical.
        ''' </summary>
        Public Numerical_Type As String 'default, custom, tunning, production
        Public Report As Boolean
        '--------
        'Acquisition
        Public Darcylog_Number_Board As Integer
        Public Darcylog_Recorded As Integer
        Public DAQ_Config_Type As String 'default, custom, standard
        Public DAQ_AverageNb As Integer
        '----------
        'Manip
        Public Manip_Type As String ' "experiment", "LabJack", or "import"
        Public Manip_FileName As String

        'manip experimentale
        Public Manip_Camp_Option_Frequency As Boolean
        Public Manip_Camp_Frequency As Double
        Public Manip_Camp_Col_Total As Integer
        Public Manip_Camp_Col_P As Integer
        Public Manip_Camp_Col_Min As Integer
        Public Manip_Camp_Col_S As Integer

        Public Manip_Pc_1_Frequency As Double
        Public Manip_Pc_1_Col_Total As Integer
        Public Manip_Pc_1_Col_P As Integer

        Public Manip_Labjack_Col_Total As Integer
        Public Manip_Labjack_Col_P As Integer
        Public Manip_Labjack_Channel_P As Integer

        ''' <summary>
        ''' When true, an automatic pressure step Manip_Auto_DP_SI applies. Its default of 10000 in
        ''' SI pascals is 0.1 bar in the bar unit set beside it.
        ''' </summary>
        Public Manip_Auto_Interval As Boolean
        Public Manip_Auto_DP_SI As Double
        Public Manip_Auto_DP_F As String
        Public Manip_Auto_DP_U As String
        Public Manip_Temps_Init_SI As Double
        Public Manip_Temps_Init_F As String
        Public Manip_Temps_Final_SI As Double
        Public Manip_Temps_Final_F As String
        Public Manip_Temps_U As String
        Public Manip_P_Comp_SI As Double
        Public Manip_P_Comp_F As String
        Public Manip_P_Comp_U As String
        Public Manip_P_Atm_SI As Double
        Public Manip_P_Atm_F As String
        Public Manip_P_Atm_U As String
        Public Manip_Average As Boolean
        Public Manip_Average_01 As Integer
        Public Manip_Average_0 As Integer
        Public Manip_Average_1 As Integer
        Public Manip_Average_10 As Integer
        Public Manip_Average_100 As Integer
        '--------
        'spring
        Public Ressort_Ref_Data As String
        Public Ressort_a0 As Double
        Public Ressort_a0_F As String
        Public Ressort_a1 As Double
        Public Ressort_a1_F As String
        Public Ressort_a2 As Double
        Public Ressort_a2_F As String
        Public Ressort_a3 As Double
        Public Ressort_a3_F As String
        Public Ressort_a4 As Double
        Public Ressort_a4_F As String
        Public Ressort_a5 As Double
        Public Ressort_a5_F As String
        Public Ressort_Pressure_U As String
        Public Ressort_Limit_Pressure_F As String
        Public Ressort_Limit_Pressure_SI As Double
        Public Ressort_Volume_U As String
        Public Ressort_Limit_Volume_F As String
        Public Ressort_Limit_Volume_SI As Double
        '-------------
        'corerection dissolution
        Public CorDiss_Correction As String
        Public CorDiss_C_SI As Double
        Public CorDiss_C_F As String
        Public CorDiss_T1_SI As Double
        Public CorDiss_T1_F As String
        Public CorDiss_T2_SI As Double
        Public CorDiss_T2_F As String
        Public CorDiss_T_U As String
        ''' <summary>
        ''' Nb_Pression and Bound_P are handed to the native solver as a count and a matrix. Bound_P
        ''' is reordered before the call and restored after it.
        ''' </summary>
        Public Nb_Pression As Integer
        Public Bound_P(,) As Double
        '--------
        'Echantillon
        Public Pyc_GrainDensity_SI As Double
        Public Pyc_GrainDensity_F As String
        Public Pyc_GrainDensity_U As String
        Public Pyc_Porosity_SI As Double
        Public Pyc_Porosity_F As String
        Public Pyc_Porosity_U As String
        Public K_Weight_SI As Double
        Public K_Weight_F As String
        Public K_Weight_U As String
        Public K_VolTotal_SI As Double
        Public K_VolTotal_F As String
        Public K_VolTotal_U As String
        Public K_PoreVolume_SI As Double
        Public K_PoreVolume_F As String
        Public K_PoreVolume_U As String
        '---------
        'Premier passage
        Public NoPerm As Boolean

        Public Radius_SI As Double
        Public Diameter_Min_SI As Double
        Public Diameter_Min_F As String
        Public Diameter_Max_SI As Double
        Public Diameter_Max_F As String
        Public Diameter_U As String
        Public Viscosity_SI As Double
        Public Viscosity_F As String
        Public Viscosity_U As String
        Public Calc_Viscosity As Boolean
        Public Temperature_SI As Double
        Public Temperature_F As String
        Public Temperature_U As String
        Public Duration_SI As Double
        Public Duration_F As String
        Public Duration_U As String
        '---------
        Public NbCuttings As Integer
        Public NbCuttings_F As String
        Public Calc_NbCuttings As String 'density,top
        Public Remove_N As Integer
        '-------
        'Resolution
        'Injected Volume
        Public VG_HorsCuttings_SI As Double
        Public VG_HorsCuttings_Initial_SI As Double
        Public VG_HorsCuttings_Initial_F As String
        Public VG_HorsCuttings_Final_SI As Double
        Public VG_HorsCuttings_Final_F As String
        Public VG_HorsCuttings_U As String
        Public VG_HorsCuttings_Fit As Boolean
        'Permeability
        Public K_SI As Double
        Public K_Initial_SI As Double
        Public K_Initial_F As String
        Public K_Final_SI As Double
        Public K_Final_F As String
        Public K_U As String
        Public K_Fit As Boolean
        'Sg0
        Public Sg0_SI As Double
        Public Sg0_Initial_SI As Double
        Public Sg0_Initial_F As String
        Public Sg0_Final_SI As Double
        Public Sg0_Final_F As String
        Public Sg0_U As String
        Public Sg0_Fit As Boolean

        ''' <summary>
        ''' Passed to the native solver and written back after the call in the same way as Bound_P.
        ''' </summary>
        Public Volume(,) As Double
        ''' <summary>
        ''' Receives the output count the solver returns in Vect_Entier(4), including a count of
        ''' zero.
        ''' </summary>
        Public Result_Nb As Integer
        Public Result_Time() As Double
        Public Result_Volume() As Double

        'Finale
        Public Vect_Entier() As Integer
        Public Vect_Reel() As Double
        Public Vect_Entree() As Double

        'Process
        Public Stop_Renamed As Boolean
        Public Cout As Double
        Public Cout_F As String

        ''' <summary>
        ''' Builds a copy field by field through reflection. The new instance is kept boxed as
        ''' ValueType so that SetValue changes that box; on an unboxed local it would change a
        ''' temporary copy and the result would be lost. Value-type fields are copied as values. Any
        ''' other field that is not Nothing has its own Clone called late-bound, so arrays are
        ''' duplicated instead of shared, and any reference field type added here must have a
        ''' Clone method. Fields that are Nothing stay Nothing in the copy.
        ''' </summary>
        Function Clone() As Object Implements System.ICloneable.Clone
            'Creation d'une instance du Type 
            Dim NouvelleInstance As System.ValueType = Activator.CreateInstance([GetType]())
            ' Recuperation de tous les Public Champs 
            Dim NouveauType As System.Type = Me.GetType()
            ' GetFields() with no flags returns the public fields, and every field of this
            ' structure is Public, so each one is visited.
            Dim fields() As System.Reflection.FieldInfo = NouveauType.GetFields()
            Dim i As Integer
            For i = 0 To (fields.Length - 1)
                'Recuperation du champ 
                Dim Field As System.Reflection.FieldInfo = fields(i)
                'Si le champ est initialise 
                If (Not (Field.GetValue(Me) Is Nothing)) Then
                    'Si le champ a une valeur alors il est copie dans  l'instance du nouveau Type 
                    NouvelleInstance.GetType().GetField(Field.Name).SetValue(NouvelleInstance, If(Field.FieldType.IsValueType, Field.GetValue(Me), Field.GetValue(Me).Clone()))
                End If
            Next i
            'Retour de la Copie lors du Cast 
            Return NouvelleInstance
        End Function

    End Structure

    ''' <summary>
    ''' Per-channel templates sized and filled by CUT_Default_Channel_1. The live Channel array
    ''' starts as clones of the defaults.
    ''' </summary>
    Public CUT_Channel_1_Default() As DAQ_Channel
    Public CUT_Channel_1_Customized() As DAQ_Channel

    ''' <summary>
    ''' The order matters. Cuttings must exist before the graph and property steps read
    ''' Fonction_Name. DAQ must come before channels, which are sized by DAQ.Total_NumberChannels.
    ''' Channels must come before the LED and graph steps, which read their units and slot indices.
    ''' InfoGraph must come before DataPoints, which copies its units.
    ''' </summary>
    Public Sub CUT_ValeursParDefault()
        GEN_Info.DTB_Activated = False 'used for reset of record data only in "reset_totales". used for reset

        GEN_Info.SousCategorie = "PMD"

        ' DAQ is defaulted before channels because CUT_Default_Channel_1 redimensions Channel from
        ' DAQ.Total_NumberChannels. It also appends control-counter channels to the DAQ.iCTR array
        ' that CUT_Default_DAQ resets.
        CUT_Default_Cuttings()
        CUT_Default_DAQ()
        CUT_Default_Channel_1()

        CUT_default_displayLED()

        CUT_Default_Numerical()

        ' Must follow CUT_Default_Channel_1, because it indexes graph slots through
        ' Channel(i).I_Data_Display and I_Data_Record.
        CUT_Default_InfoGraph()
        CUT_Default_DataPoints()
        CUT_Default_DisplayGraph()
        CUT_Default_InfoProperties()
    End Sub
    ''' <summary>
    ''' Names the graph and function slots. Slots 9 to 11 and 13 to 15 match the display and record
    ''' slots that CUT_Default_Channel_1 assigns as i+8 and i+12 to channels 1 to 3. Slots 12 and 16
    ''' have empty names. GEN_IndexMax must be at least 16 for these assignments to stay in range.
    ''' </summary>
    Private Sub CUT_Default_Cuttings()
        With Cuttings
            .Fonction_Nb = GEN_IndexMax
            ReDim .Fonction_Name(GEN_IndexMax)
            .Fonction_Name(1) = "volume"
            .Fonction_Name(2) = "data experiment"
            .Fonction_Name(3) = "data pressure "
            .Fonction_Name(4) = "data volume "
            .Fonction_Name(5) = "temperature "

            .Fonction_Name(6) = "blanck pressure "
            .Fonction_Name(7) = "blanck volume "

            .Fonction_Name(8) = "optimization"
            .Fonction_Name(9) = "pressure - display"
            .Fonction_Name(10) = "temperature - display"
            .Fonction_Name(11) = "USB voltage - display"
            .Fonction_Name(12) = ""

            .Fonction_Name(13) = "pressure - record"
            .Fonction_Name(14) = "temperature - record"
            .Fonction_Name(15) = "USB voltage - record"
            .Fonction_Name(16) = ""

            .Numerical_Type = "default"

            .DAQ_Config_Type = "default"

            .DAQ_AverageNb = 1

            .Manip_Type = "LabJack"

            .Manip_P_Comp_F = "0.000"
            .Manip_P_Atm_F = "0.000"

            .Manip_Temps_Init_F = "0.000"
            .Manip_Temps_Final_F = "0.000"

            .Manip_P_Comp_U = "bar"
            .Manip_P_Atm_U = "bar"

            .Manip_Camp_Option_Frequency = False
            .Manip_Camp_Frequency = 21
            .Manip_Camp_Col_Total = 4
            .Manip_Camp_Col_P = 4
            .Manip_Camp_Col_Min = 2
            .Manip_Camp_Col_S = 3

            .Manip_Pc_1_Frequency = 50
            .Manip_Pc_1_Col_Total = 3
            .Manip_Pc_1_Col_P = 3

            ' 100000 in SI pascals is 1 bar, the unit shown for this field.
            .Manip_P_Atm_SI = 100000

            .Manip_Labjack_Col_Total = 4
            .Manip_Labjack_Col_P = 4
            .Manip_Labjack_Channel_P = 1

            .Manip_Auto_Interval = True
            .Manip_Auto_DP_SI = 10000
            .Manip_Auto_DP_F = "0.000"
            .Manip_Auto_DP_U = "bar"

            .Manip_Average = False
            .Manip_Average_01 = 1
            .Manip_Average_0 = 1
            .Manip_Average_1 = 1
            .Manip_Average_10 = 1
            .Manip_Average_100 = 1

            .Ressort_Ref_Data = "calibration number"
            .Ressort_a0_F = "0.00000E+00"
            .Ressort_a1_F = "0.00000E+00"
            .Ressort_a2_F = "0.00000E+00"
            .Ressort_a3_F = "0.00000E+00"
            .Ressort_a4_F = "0.00000E+00"
            .Ressort_a5_F = "0.00000E+00"
            .Ressort_Pressure_U = "bar"
            .Ressort_Volume_U = "cm3"
            .Ressort_Limit_Pressure_F = "0.000"
            .Ressort_Limit_Volume_F = "0.000"

            .CorDiss_Correction = "NoCorrection"
            .CorDiss_C_SI = 0
            .CorDiss_C_F = "0.00E+00"
            .CorDiss_T1_SI = 0
            .CorDiss_T1_F = "0.000"
            .CorDiss_T2_SI = 0
            .CorDiss_T2_F = "0.000"
            .CorDiss_T_U = "s"
            '------
            .Pyc_GrainDensity_F = "0.000"
            .Pyc_GrainDensity_U = "g/cm3"
            .Pyc_Porosity_F = "0.000"
            .Pyc_Porosity_U = "frac."
            .K_Weight_F = "0.000"
            .K_Weight_U = "g"
            .K_VolTotal_F = "00.00"
            .K_VolTotal_U = "cm3"
            .K_PoreVolume_F = "0.000"
            .K_PoreVolume_U = "cm3"

            ' SI values are in metres here, so 0.002 and 0.003 appear as 2 mm and 3 mm in the
            ' millimetre unit.
            .Diameter_Min_SI = 0.002
            .Diameter_Min_F = "0.0"
            .Diameter_Max_SI = 0.003
            .Diameter_Max_F = "0.0"
            .Diameter_U = "mm"
            .Viscosity_F = "0.0"
            .Viscosity_U = "cP"
            .Calc_Viscosity = False
            .Temperature_SI = 20
            .Temperature_F = "00.0"
            .Temperature_U = "Celsius"
            .Duration_SI = 10
            .Duration_F = "0"
            .Duration_U = "s"
            .NbCuttings_F = "0"
            .Calc_NbCuttings = "density"
            .Remove_N = 0
            '------------
            .VG_HorsCuttings_Initial_F = "0.0"
            .VG_HorsCuttings_Final_F = "0.0"
            .VG_HorsCuttings_U = "mm3"
            '--
            .K_Initial_F = "0.000"
            .K_Final_F = "0.000"
            .K_U = "mdarcy"
            '--
            .Sg0_Initial_F = "0.000"
            .Sg0_Final_F = "0.000"
            .Sg0_U = "frac."

            .Cout_F = "0.00E+00"
        End With
    End Sub
    ''' <summary>
    ''' Fills the first default spline-fit settings slot: log scale with base 1.5, cubic degree, 20
    ''' visible knots, and constraints for a monotonic fit with positive slope, negative curvature
    ''' and a fixed first-point value.
    ''' </summary>
    Private Sub CUT_Default_SplinesFit()
        With VAR_SplinesFit_Default(1)
            .Default_Renamed = True

            .LogScale = True
            .Base = 1.5
            .Degree = 3
            .NbNoeudsVisibles = 20
            .Level_Contraintes = 6
            .nHard = 0
            .TypeContrainte = "monotonuous"
            .TypeSlope = "> 0"
            .Check_Curvature = True
            .TypeCurvature = "< 0"

            .Check_FirstPoint_Value = True
            .Check_FirstPoint_Deriv = False
            .Check_LastPoint_Value = False
            .Check_LastPoint_Deriv = False
        End With
    End Sub
    ''' <summary>
    ''' Sets axis captions, titles and units for the fixed function slots, then for each channel's
    ''' display and record slots, then for the two control-panel slots. A final pass over 1 to
    ''' GEN_IndexMax replaces captions and titles and computes unit factors.
    ''' </summary>
    Private Sub CUT_Default_InfoGraph()

        '-----
        With VAR_InfoGraph_XY(1)
            .CaptionX = "time"
            .CaptionY = "Volume"
            .Title = "injected Volume"
            .UnitX_type = "time"
            .UnitY_type = "volume"
            .UnitX = "s"
            .UnitY = "mm3"
        End With

        With VAR_InfoGraph_XY(2)
            .CaptionX = "time"
            .CaptionY = "pressure"
            .Title = "experimental data pressure"
            .UnitX_type = "time"
            .UnitY_type = "pressure"
            .UnitX = "s"
            .UnitY = "bar"
        End With

        With VAR_InfoGraph_XY(3)
            .CaptionX = "time"
            .CaptionY = "pressure"
            .Title = "edited data pressure"
            .UnitX_type = "time"
            .UnitY_type = "pressure"
            .UnitX = "s"
            .UnitY = "bar"
        End With

        With VAR_InfoGraph_XY(4)
            .CaptionX = "time"
            .CaptionY = "Volume"
            .Title = "injected data Volume"
            .UnitX_type = "time"
            .UnitY_type = "volume"
            .UnitX = "s"
            .UnitY = "mm3"
        End With

        With VAR_InfoGraph_XY(5)
            .CaptionX = "time"
            .CaptionY = "Temperature"
            .Title = "cell temperature"
            .UnitX_type = "time"
            .UnitY_type = "temperature"
            .UnitX = "s"
            .UnitY = "Celsius"
        End With

        With VAR_InfoGraph_XY(8)
            .CaptionX = "steps "
            .CaptionY = "error "
            .Title = "optimization"
            .UnitX_type = ""
            .UnitY_type = ""
            .UnitX = ""
            .UnitY = ""
        End With

        '-----
        Dim i As Integer
        ' Channel slots get units from the channel itself, for example bar for pressure. Their
        ' titles are left to the final loop, which takes them from Fonction_Name.
        For i = 1 To DAQ.Total_NumberChannels
            With VAR_InfoGraph_XY(Channel(i).I_Data_Display)
                .CaptionX = "time"
                .CaptionY = Channel(i).TypeMeasure
                .UnitX_type = "time"
                .UnitY_type = Channel(i).TypeMeasure
                .UnitX = "s"
                .UnitY = Channel(i).Value_U
            End With
            With VAR_InfoGraph_XY(Channel(i).I_Data_Record)
                .CaptionX = "time"
                .CaptionY = Channel(i).TypeMeasure
                .UnitX_type = "time"
                .UnitY_type = Channel(i).TypeMeasure
                .UnitX = "s"
                .UnitY = Channel(i).Value_U
            End With
        Next i
        '-----
        For i = DAQ.iDisplay_CP To DAQ.iRecord_CP
            With VAR_InfoGraph_XY(i)
                If i = DAQ.iDisplay_CP Then
                    .Title = "control panel - display"
                Else
                    .Title = "control panel - record"
                End If
                .CaptionX = "time "
                .CaptionY = "Pressure "
                .UnitX_type = "time"
                .UnitY_type = "pressure"
                .UnitX = "s"
                .UnitY = "bar"
                .UnitX_Save = "s"
                .UnitY_Save = "bar"
                .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)
                .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
            End With
        Next
        '-----
        For i = 1 To GEN_IndexMax
            With VAR_InfoGraph_XY(i)
                .GraphDefault = True
                .CaptionX = .UnitX_type
                .CaptionY = .UnitY_type
                .Title = Cuttings.Fonction_Name(i)
                .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)
                .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
            End With
            VAR_InfoGraph_EditPoints(i) = VAR_InfoGraph_XY(i)
        Next i
    End Sub
    ''' <summary>
    ''' Copies unit types, units, factors and shifts from VAR_InfoGraph_XY into both data-point
    ''' arrays for each slot. It therefore has to run after CUT_Default_InfoGraph has computed the
    ''' factors.
    ''' </summary>
    Private Sub CUT_Default_DataPoints()

        Dim i As Integer
        For i = 1 To GEN_IndexMax
            With VAR_DataPoints(i)
                .UnitX_type = VAR_InfoGraph_XY(i).UnitX_type
                .UnitY_type = VAR_InfoGraph_XY(i).UnitY_type
                .UnitX = VAR_InfoGraph_XY(i).UnitX
                .UnitY = VAR_InfoGraph_XY(i).UnitY
                .UnitXFactor = VAR_InfoGraph_XY(i).UnitXFactor
                .UnitYFactor = VAR_InfoGraph_XY(i).UnitYFactor
                .UnitXshift = VAR_InfoGraph_XY(i).UnitXshift
                .UnitYshift = VAR_InfoGraph_XY(i).UnitYshift
            End With
            With VAR_DataPoints_Added(i)
                .UnitX_type = VAR_InfoGraph_XY(i).UnitX_type
                .UnitY_type = VAR_InfoGraph_XY(i).UnitY_type
                .UnitX = VAR_InfoGraph_XY(i).UnitX
                .UnitY = VAR_InfoGraph_XY(i).UnitY
                .UnitXFactor = VAR_InfoGraph_XY(i).UnitXFactor
                .UnitYFactor = VAR_InfoGraph_XY(i).UnitYFactor
                .UnitXshift = VAR_InfoGraph_XY(i).UnitXshift
                .UnitYshift = VAR_InfoGraph_XY(i).UnitYshift
            End With
        Next i

    End Sub
    ''' <summary>
    ''' Each slot starts from a clone of the saved XY and edit-points display templates, hidden and
    ''' without crosshair. Slot 1, slot 8, the channel record slots and the two control-panel slots
    ''' are then adjusted.
    ''' </summary>
    Private Sub CUT_Default_DisplayGraph()
        Dim i As Integer
        For i = 1 To GEN_IndexMax
            VAR_DisplayGraph_XY(i) = GEN_DisplayGraph_Sauvegarde_XY.Clone()
            VAR_DisplayGraph_EditPoints(i) = GEN_DisplayGraph_Sauvegarde_EditPoints.Clone()
            VAR_DisplayGraph_XY(i).Reticule = False
            VAR_DisplayGraph_EditPoints(i).Reticule = False
            VAR_DisplayGraph_XY(i).Visible = False
            VAR_DisplayGraph_EditPoints(i).Visible = False

        Next


        ' Indice is a variable declared outside this module and reused here as the slot index for
        ' the With blocks.
        Indice = 1
        With VAR_DisplayGraph_XY(Indice)
            .EditPoints_Renamed = False
            .Editpoints_Ref = True
            .Editpoints_NonRef = False
            .Editpoints_CodeLP = 2

            .Analytical = False
            .Analytical_Ref = False
            .Analytical_NonRef = False
            .Analytical_CodeLP = 0

            ' Slot 1 shows the simulation curve and the reference edit points, with axis ranges of
            ' 0 to 200 in X and 0 to 100 in Y in SI values.
            .Simulation = True
            .Simulation_Ref = False
            .Simulation_NonRef = True
            .Simulation_CodeLP = 1

            .MinX_SI = 0
            .MaxX_SI = 200
            .MinY_SI = 0
            .MaxY_SI = 100
            .MinX_F = "0"
            .MaxX_F = "0"
            .MinY_F = "0"
            .MaxY_F = "0"
            .XFormat = "0"
            .YFormat = "0"
        End With


        Indice = 8
        With VAR_DisplayGraph_XY(Indice)
            .IncrementX = 1
            .XFormat = "0"
        End With

        ' With the default channel setup this spans record slots 13 to 15, which are contiguous
        ' because I_Data_Record is i+12.
        For i = Channel(1).I_Data_Record To Channel(DAQ.Total_NumberChannels).I_Data_Record
            VAR_DisplayGraph_XY(i).Gradient = True
        Next i

        ReDim DisplayGraph_MultiAxes(2)

        ' Both control-panel slots get small fonts and no grid. Only the record slot also gets the
        ' gradient and time-block display.
        For i = DAQ.iDisplay_CP To DAQ.iRecord_CP
            With VAR_DisplayGraph_XY(i)
                .YFontSize = 8
                .labelY_size = 8
                .FontSize = 8
                .labelY_size = 19
                .GridMajor_Y = False
                .GridMajor_X = False
                .Origine = False
                If i = DAQ.iRecord_CP Then
                    .Gradient = True
                    .BlocTimes = True
                    .CheckBlocTimes_Visible = True
                End If
            End With
        Next i
    End Sub
    ''' <summary>
    ''' Gives each slot's properties the same name as its function. Run after CUT_Default_Cuttings
    ''' so that Fonction_Name is filled.
    ''' </summary>
    Private Sub CUT_Default_InfoProperties()
        Dim i As Integer
        For i = 1 To GEN_IndexMax
            VAR_InfoProperties(i).Name = Cuttings.Fonction_Name(i)
        Next i
        VAR_InfoProperties(1).Analytical_Type = ""

    End Sub
    ''' <summary>
    ''' Stores the initial permeability of the current run as the data record's permeability in SI
    ''' units.
    ''' </summary>
    Public Sub CUT_CalculDataBase()
        With DTB_Misc.GEN_DataRecord
            .Permeability_SI = Cuttings.K_Initial_SI
        End With
    End Sub

    ''' <summary>
    ''' Fills the default solver settings: initial pressure, Corey exponent, time-step limits,
    ''' minimum gas saturation, mesh count, fit bounds for injected volume, K and Sg0, iteration
    ''' limits, accuracy and fit scale factor. It then derives the customized and active sets from
    ''' them.
    ''' </summary>
    Private Sub CUT_Default_Numerical()

        Cuttings.Numerical_Type = "default" '"custom"

        With CUT_Numerical_Default
            .Pressure_Boundary_Exp = True
            .Pressure_Init_SI = 100000
            .Pressure_Init_F = "0.000"
            .Pressure_Init_U = "bar"

            .Corey_Alpha = 3
            .Corey_Alpha_F = "0.0"

            .Convergence = 0.01
            .Convergence_F = "0.0000"
            .DeltaT_Ini = 0.001
            .DeltaT_Ini_F = "0.00E+00"
            .DeltaT_Min = 0.0000000001
            .DeltaT_Min_F = "0.00E+00"
            .DeltaT_Max = 1
            .DeltaT_Max_F = "0.00E+00"
            .SgMin = 0.00000001
            .SgMin_F = "0.00E+00"
            .NbMaille = 30
            .NbMaille_F = "0"

            .VG_HorsCuttings_Low = 0.1
            .VG_HorsCuttings_Low_F = "0.000"
            .VG_HorsCuttings_Up = 10
            .VG_HorsCuttings_Up_F = "0.000"
            .K_Low = 0.1
            .K_Low_F = "0.000"
            .K_Up = 10
            .K_Up_F = "0.000"
            .Sg0_Low = 0.01
            .Sg0_Low_F = "0.000"
            .Sg0_Up = 0.99
            .Sg0_Up_F = "0.000"
            .MaxIter = 100
            .MaxIter_F = "0"
            .MaxFunction = 10
            .MaxFunction_F = "0"
            .Accuracy = 0.00001
            .Accuracy_F = "0.00E+00"
            .NbFit = 50
            .NbFit_F = "0"
            ' 1E+18 scale factor, displayed with the "0.00E+00" pattern beside it.
            .Fit_Scalefactor = 1000000000000000000
            .Fit_Scalefactor_F = "0.00E+00"
        End With

        ' Clone returns Object, and the assignment converts it back to the structure. Each of the
        ' three variables then holds its own copy, so editing the customized set leaves the
        ' defaults unchanged.
        CUT_Numerical_Customized = CUT_Numerical_Default.Clone

        CUT_Numerical = CUT_Numerical_Default.Clone
    End Sub

    ''' <summary>
    ''' Same reflection copy as Cuttings_Def.Clone, but the test is IsPrimitive rather than
    ''' IsValueType. Double, Integer and Boolean fields are copied directly, and the String fields
    ''' go through their own Clone late-bound.
    ''' </summary>
    Public Structure CUT_Numerical_def : Implements ICloneable
        Public Pressure_Boundary_Exp As Boolean
        Public Pressure_Init_SI As Double
        Public Pressure_Init_F As String
        Public Pressure_Init_U As String
        Public Corey_Alpha As Double
        Public Corey_Alpha_F As String
        Public Convergence As Double
        Public Convergence_F As String
        Public DeltaT_Ini As Double
        Public DeltaT_Ini_F As String
        Public DeltaT_Min As Double
        Public DeltaT_Min_F As String
        Public DeltaT_Max As Double
        Public DeltaT_Max_F As String
        Public SgMin As Double
        Public SgMin_F As String
        Public NbMaille As Integer
        Public NbMaille_F As String

        Public VG_HorsCuttings_Low As Double
        Public VG_HorsCuttings_Low_F As String
        Public VG_HorsCuttings_Up As Double
        Public VG_HorsCuttings_Up_F As String
        Public K_Low As Double
        Public K_Low_F As String
        Public K_Up As Double
        Public K_Up_F As String
        Public Sg0_Low As Double
        Public Sg0_Low_F As String
        Public Sg0_Up As Double
        Public Sg0_Up_F As String

        Public MaxIter As Integer
        Public MaxIter_F As String
        Public MaxFunction As Integer
        Public MaxFunction_F As String
        Public Accuracy As Double
        Public Accuracy_F As String

        Public NbFit As Integer
        Public NbFit_F As String
        Public Fit_Scalefactor As Double
        Public Fit_Scalefactor_F As String

        Function Clone() As Object Implements System.ICloneable.Clone
            'Creation d'une instance du Type 
            Dim NouvelleInstance As System.ValueType = Activator.CreateInstance([GetType]())
            ' Recuperation de tous les Public Champs 
            Dim NouveauType As System.Type = Me.GetType()
            Dim fields() As System.Reflection.FieldInfo = NouveauType.GetFields()
            Dim i As Integer
            ' Fields whose value is Nothing are skipped, so they stay Nothing in the new instance.
            For i = 0 To (fields.Length - 1)
                'Recuperation du champ 
                Dim Field As System.Reflection.FieldInfo = fields(i)
                'Si le champ est initialise 
                If (Not (Field.GetValue(Me) Is Nothing)) Then
                    'Si le champ a une valeur alors il est copie dans  l'instance du nouveau Type 
                    NouvelleInstance.GetType().GetField(Field.Name).SetValue(NouvelleInstance, If(Field.FieldType.IsPrimitive, Field.GetValue(Me), Field.GetValue(Me).Clone()))
                End If
            Next i
            'Retour de la Copie lors du Cast 
            Return NouvelleInstance
        End Function
    End Structure

    ''' <summary>
    ''' Native routine in a DLL path relative to the current directory. Every argument is ByRef. The
    ''' caller passes the first element of each array, which hands the library the storage starting
    ''' at that element.
    ''' </summary>
    Declare Sub CUTRESOLUTION Lib "dll\cuttings_DLL.dll" (ByRef N_maille As Integer, ByRef Nb_Pression As Integer, ByRef Nb_sorties As Integer, ByRef Vect_Reel As Double, ByRef Vect_Entier As Integer, ByRef Vect_Entree As Double, ByRef Bound_P As Double, ByRef Volume As Double)

    ''' <summary>
    ''' Same signature as CUTRESOLUTION. CUTRESOLUTION_VB calls it instead when
    ''' CUT_Numerical.Pressure_Boundary_Exp is false.
    ''' </summary>
    Declare Sub CUTNOP Lib "dll\cuttings_DLL.dll" (ByRef N_maille As Integer, ByRef Nb_Pression As Integer, ByRef Nb_sorties As Integer, ByRef Vect_Reel As Double, ByRef Vect_Entier As Integer, ByRef Vect_Entree As Double, ByRef Bound_P As Double, ByRef Volume As Double)

    ''' <summary>
    ''' Prepares the Cuttings matrices, calls one of the two native routines, restores the matrices
    ''' and reads the status and output count. Vect_Entier, Vect_Reel, Vect_Entree, Bound_P, Volume
    ''' and Nb_Pression must already be filled.
    ''' </summary>
    Public Sub CUTRESOLUTION_VB()

        ' A runtime error while changing to the application folder is skipped. Any later error,
        ' including a failure to load the native library, jumps to fin. Flag_Succes therefore
        ' stays False unless the successful end is reached.
        On Error Resume Next
        Navigation.Flag_Succes = False
        '----------
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)
        On Error GoTo fin
        '---------
        Dim N_cuttings, Nb_Sortie, Pb_Exp, Nb_Pression As Integer

        With Cuttings
            ' Element 1 of the integer vector goes to the argument the declaration names N_maille,
            ' and element 3 goes to Nb_sorties.
            Pb_Exp = .Vect_Entier(1)
            N_cuttings = .Vect_Entier(3)
            Nb_Pression = .Nb_Pression


            ' The arrays returned by TransposeReOrderMatrix_Inv replace the ones allocated here,
            ' and their (0,0) elements are passed to the library. The stored matrices keep their
            ' own layout and are rebuilt from the results with TransposeReOrderMatrix after the
            ' call.
            Dim Bound_P(.Bound_P.GetLength(0) - 2, .Bound_P.GetLength(1) - 2) As Double
            Bound_P = TransposeReOrderMatrix_Inv(.Bound_P)
            Dim Volume(.Volume.GetLength(0) - 2, .Volume.GetLength(1) - 2) As Double
            Volume = TransposeReOrderMatrix_Inv(.Volume)


            'Call to Fortran

            If (CUT_Numerical.Pressure_Boundary_Exp) Then
                ' Passing element 1 of each vector means index 0 is not part of what the library
                ' receives.
                Call CUTRESOLUTION(Pb_Exp, Nb_Pression, N_cuttings, .Vect_Reel(1), .Vect_Entier(1), .Vect_Entree(1), Bound_P(0, 0), Volume(0, 0))
            Else
                Call CUTNOP(Pb_Exp, Nb_Pression, N_cuttings, .Vect_Reel(1), .Vect_Entier(1), .Vect_Entree(1), Bound_P(0, 0), Volume(0, 0))
            End If

            ' Written back before the status is checked, so the matrices reflect the call even
            ' when an error code follows.
            .Bound_P = TransposeReOrderMatrix(Bound_P)
            .Volume = TransposeReOrderMatrix(Volume)

            ' Status from Vect_Entier(5). Codes 1 to 6 show a message and jump to fin with
            ' Flag_Succes still False. Code 0, and any value not listed, go on to the output-count
            ' check.
            Select Case .Vect_Entier(5)
                Case 0
                Case 1
                    MsgBox("error during Fortran simulation")
                    GoTo fin
                Case 2
                    MsgBox("error: no convergence")
                    GoTo fin
                Case 3
                    MsgBox("error: nc=0")
                    GoTo fin
                Case 4
                    MsgBox("error: nc > nb Points")
                    GoTo fin
                Case 5
                    ' Shows Vect_Reel(20) and Vect_Reel(21) with the message for the maximum-time
                    ' case.
                    MsgBox("error: tmax> tbound_max " & .Vect_Reel(20) & .Vect_Reel(21))
                    GoTo fin
                Case 6
                    MsgBox("error: error in spring calibration a1<E-10")
                    GoTo fin
            End Select
            '---
            Nb_Sortie = .Vect_Entier(4)
            .Result_Nb = Nb_Sortie
            If Nb_Sortie = 0 Then
                MsgBox("error : no result in numerical simulation, check numerical parameters")
            Else
                Navigation.Flag_Succes = True
                ' Leaving here skips the cursor reset at fin, which only failure paths reach.
                Exit Sub
            End If
        End With
fin:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets the acquisition defaults: empty index lists, three channels, display and record buffer
    ''' sizes, periods in seconds, three timed recording periods, stopped run flags, and the two
    ''' control-panel slot indices.
    ''' </summary>
    Private Sub CUT_Default_DAQ()

        With DAQ
            .Demo = 0

            ReDim .DAQ_indice_Forms(0)
            ReDim .DAQ_indice_Graph(0)
            ReDim .DAQ_indice_LED(0)
            ReDim .INT_indice_Forms(0)
            ReDim .INT_indice_Graph(0)
            ReDim .INT_indice_LED(0)
            ReDim .OFF_indice_Forms(0)
            ReDim .OFF_indice_Graph(0)
            ReDim .OFF_indice_LED(0)

            .NumberChannels = 3

            ' NumberChannels is recounted later in CUT_Default_Channel_1 as the number of active
            ' channels.
            .Total_NumberChannels = 3
            '------------------------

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

            ReDim .Record_Period_SI(2)
            ReDim .Record_Period_U(2)
            ReDim .Record_Period_F(2)

            ReDim .Record_Period_Time_SI(2)
            ReDim .Record_Period_Time_U(2)
            ReDim .Record_Period_Time_F(2)

            'recording period
            .Record_Period_Auto = False
            .Record_Period_Loop = False

            Dim i As Integer
            For i = 0 To 2
                ' CInt of a True comparison is -1 in VB, so Math.Abs turns each test into 1 or 0
                ' and only one term survives. Record periods are 1, 10 and 30 s. Durations below
                ' are 10, 600 and 3600 s, shown as s, min and hour.
                .Record_Period_SI(i) = (1 * Math.Abs(CInt(i = 0)) + 10 * Math.Abs(CInt(i = 1)) + 30 * Math.Abs(CInt(i = 2)))
                .Record_Period_U(i) = "s"
                .Record_Period_F(i) = "0.00"

                .Record_Period_Time_SI(i) = (10 * Math.Abs(CInt(i = 0)) + 600 * Math.Abs(CInt(i = 1)) + 3600 * Math.Abs(CInt(i = 2)))
                .Record_Period_Time_F(i) = "0.00"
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

            ' The control-panel graph slots are 17 and 18, just after the sixteen named function
            ' slots.
            .iDisplay_CP = 17
            .iRecord_CP = .iDisplay_CP + 1

            ' Starts the counter-channel list with a single unused element 0, so
            ' CUT_Default_Channel_1 can add entries above UBound.
            ReDim .iCTR(0)
        End With
    End Sub

    ''' <summary>
    ''' Builds default templates for pressure, temperature and USB voltage channels, then clones
    ''' them into the customized and live arrays. It gives live channels their graph slots and
    ''' recomputes unit factors and the active-channel count.
    ''' </summary>
    Public Sub CUT_Default_Channel_1()

        ' All three arrays are sized to DAQ.Total_NumberChannels and filled from index 1; element
        ' 0 is left unset.
        ReDim Channel(DAQ.Total_NumberChannels)
        ReDim CUT_Channel_1_Default(DAQ.Total_NumberChannels)
        ReDim CUT_Channel_1_Customized(DAQ.Total_NumberChannels)

        With CUT_Channel_1_Default(1)
            .Initialize()
            .Actif = True
            .ConfigIndex = 0
            .Gain = 0
            .Record = True
            .Name = "pressure"
            .TypeMeasure = "pressure"
            .Value_U = "bar"
            .Value_F = "0.000"
            ' Temporary value; the final loop replaces it with Factor_Unit of the measure type and
            ' unit.
            .Value_UnitFactor = 100000
            .Value_Unit_Shift = 0

            .Cal_Unit = "bar"

            ' Calibration values in bar are converted to SI by multiplying by 100000, for example
            ' 2.5 gives 250000 and -1.25 gives -125000. One login value substitutes 6.25 and -2.5
            ' before that conversion, giving 625000 and -250000.
            .Cal_a = 2.5
            .Cal_a_F = "0.000"
            .Cal_b = -1.25
            Select Case Company.Login
                Case "JALRERIA"
                    .Cal_a = 6.25
                    .Cal_b = -2.5
            End Select

            .Cal_b_F = "0.000"

            .Cal_a_SI = .Cal_a * 100000
            .Cal_b_SI = .Cal_b * 100000

        End With
        With CUT_Channel_1_Default(2)
            .Initialize()
            .Actif = True
            .ConfigIndex = 1
            .Gain = 0
            .Record = True
            .Name = "temperature"
            .TypeMeasure = "temperature"
            .Value_U = "Celsius"
            .Value_F = "0.0"
            .Value_UnitFactor = 1
            .Value_Unit_Shift = 0
            .Cal_Unit = "Celsius"
            .Cal_a = 100
            .Cal_a_F = "0.000"
            .Cal_b = 0
            .Cal_b_F = "0.000"
            .Cal_a_SI = .Cal_a
            .Cal_b_SI = .Cal_b
        End With

        With CUT_Channel_1_Default(3)
            .Initialize()
            .Actif = True
            .ConfigIndex = 2
            .Gain = 0
            .Record = False
            .Name = "USB voltage"
            .TypeMeasure = "voltage"
            .Value_U = "volt"
            .Value_F = "0.0"
            .Value_UnitFactor = 1
            .Value_Unit_Shift = 0
            .Cal_Unit = "volt"
            .Cal_a = 1
            .Cal_a_F = "0.000"
            .Cal_b = 0
            .Cal_b_F = "0.000"
            .Cal_a_SI = 1
            .Cal_b_SI = 0
        End With

        Dim i As Integer
        For i = 1 To DAQ.Total_NumberChannels
            ' Channels 1 to 3 get display slots 9 to 11 and record slots 13 to 15, which line up
            ' with the names set in CUT_Default_Cuttings. Only the live Channel copies receive
            ' these slot indices and the board number.
            CUT_Channel_1_Customized(i) = CUT_Channel_1_Default(i).Clone
            Channel(i) = CUT_Channel_1_Default(i).Clone
            With Channel(i)
                .BoardNb = 0
                .I_Data_Display = i + 8
                .I_Data_Record = i + 12
            End With
        Next i

        Dim UBound_1 As Integer

        ' Counts active channels and records the indices of channels with ConfigIndex 8 in
        ' DAQ.iCTR. With the defaults (indices 0, 1 and 2, all active) NumberChannels becomes 3
        ' and no counter entry is added.
        DAQ.NumberChannels = 0
        UBound_1 = 0
        For i = 1 To DAQ.Total_NumberChannels
            With Channel(i)
                .Value_UnitFactor = Factor_Unit(.TypeMeasure, .Value_U)
                .Value_Unit_Shift = Shift_Unit(.TypeMeasure, .Value_U, 0)
                If .Actif Then
                    DAQ.NumberChannels += 1
                    If .ConfigIndex = 8 Then
                        UBound_1 = UBound(DAQ.iCTR, 1)
                        ReDim DAQ.iCTR(UBound_1 + 1)
                        DAQ.iCTR(UBound_1 + 1) = i
                    End If
                End If
            End With
        Next i
    End Sub
    ''' <summary>
    ''' Sets up one LED display for each of the first three channels, with units, captions and
    ''' titles taken from Channel. It therefore needs Channel to hold at least three entries.
    ''' </summary>
    Private Sub CUT_default_displayLED()
        Dim i As Integer
        For i = 1 To 3
            With VAR_DisplayLED(i)
                ' Stacks the displays vertically: for i = 1, 2, 3 the top is 0, CInt(146.67) = 147
                ' and CInt(293.33) = 293. The spacing equals FrmHeight 147.
                .FrmTop = CInt(2200 * (i - 1) / 15)
                .FrmLeft = 733
                .FrmHeight = 147
                .FrmWidth = 225
                .FrmAspect_Ratio = 0.5
                .Value_U = Channel(i).Value_U
                .unit_type = Channel(i).TypeMeasure
                .Caption = Channel(i).Name
                .Title = Channel(i).Name
                .Visible = True

            End With
        Next i

        VAR_DisplayLED(1).Visible = True
        ' The number formats for the LEDs are set here, separately from the channel Value_F
        ' values.
        VAR_DisplayLED(1).Value_F = "0.000"

        VAR_DisplayLED(2).Value_F = "0.0"

        VAR_DisplayLED(3).Value_F = "0.000"

    End Sub

End Module
