''' <summary>
''' Data structures of the dispersion study; apart from Clone and Initialize there is no logic here.
''' DISP is the module-wide instance that DISP_Default fills and DISP_CleanUp resets.
''' </summary>
Module DISP_Definitions

    'Graph slots (indices of Disp.Fonction_Name)
    Public Const GRAPH_Cai_em_Raw_XY_re As Integer = 1 'effluent (experimental data)
    Public Const GRAPH_Flux_or_C_Raw_XY_re As Integer = 2 'profiles (experimental data)
    Public Const GRAPH_Time_vs_X_By_Profile_XY As Integer = 3 'times for profiles
    Public Const GRAPH_Profiles_from_G_K As Integer = 14 'calculated profiles from G(K*)
    Public Const GRAPH_CA_sort_Derivative As Integer = 17 'time derivatives of effluents

    Public DISP As DISP_Def

    ''' <summary>
    ''' One parameter of a model: initial guess, fitted value and the value in use (SI), with its
    ''' formats, unit and unit type, and whether it is fitted.
    ''' </summary>
    Structure Parameter_To_Optimzed
        Implements ICloneable

        Dim Initial_SI As Double
        Dim Initial_F As String
        Dim Final_SI As Double
        Dim Final_F As String
        Dim SI As Double 'value used by the models
        Dim U As String
        Dim U_Type As String
        Dim Fit As Boolean

        Sub Initialize()
            Initial_SI = 0 : Final_SI = 0 : SI = 0
            Initial_F = "0.00e+0" : Final_F = "0.00e+0"
            U_Type = "none" : U = "none"
            Fit = False
        End Sub

        ' Default routine
        Public Function Clone() As Object Implements ICloneable.Clone
            Return Me 'only primitive and string fields: the boxed copy is a full copy
        End Function

    End Structure

    Structure DISP_Def
        Implements ICloneable

        Dim Fonction_Name() As String 'Name of the graphs, 0 to GEN_IndexMax
        Dim Effluent_Type As String 'Flux or Concentration
        Dim Profiles_Type As String

        'Molecular diffusion
        Dim Dm_SI As Double
        Dim Dm_F As String
        Dim Dm_U As String

        'Peclet and Reynolds numbers
        Dim Pe_F As String
        Dim Re_F As String

        'Y = Yo + Yfactor * C
        Dim Cin_Superior_To_Co As Boolean
        Dim Yo As Double
        Dim Yfactor As Double

        'Temperature correction
        Dim Tcor_enabled As Boolean
        Dim Tcor_To_SI As Double
        Dim Tcor_To_F As String
        Dim Tcor_To_U As String
        Dim Tcor_a As Double
        Dim Tcor_a_F As String
        Dim Tcor_b As Double
        Dim Tcor_b_F As String
        Dim A_tcor_SI As Double
        Dim B_tcor_SI As Double

        'Normalisation (effluent, then profiles)
        Dim Norm_enabled As Boolean
        Dim Norm_Ymax_SI As Double
        Dim Norm_Ymax_F As String
        Dim Norm_Ymax_U As String
        Dim Norm_Ymin_SI As Double
        Dim Norm_Ymin_F As String
        Dim Norm_Ymin_U As String
        Dim Norm_enabled_Prof As Boolean
        Dim Norm_Ymax_SI_Prof As Double
        Dim Norm_Ymax_F_Prof As String
        Dim Norm_Ymax_U_Prof As String
        Dim Norm_Ymin_SI_Prof As Double
        Dim Norm_Ymin_F_Prof As String
        Dim Norm_Ymin_U_Prof As String

        'Profile time correction
        Dim Measure_Duration_SI_Prof As Double
        Dim Measure_Duration_F_Prof As String
        Dim Measure_Duration_U_Prof As String
        Dim Corr_Time_Prof_Enabled As Boolean
        Dim tExp_is As String

        'Flow rate and references (length, pore volume time)
        Dim Q_SI As Double
        Dim Q_F As String
        Dim Q_U As String
        Dim L_ref As Double
        Dim t_ref As Double

        'Models: classic, Koval, Coats and Smith, stratified
        Dim Dispersivity As Parameter_To_Optimzed
        Dim H_Koval As Parameter_To_Optimzed
        Dim Disp_CS As Parameter_To_Optimzed
        Dim K_CS As Parameter_To_Optimzed
        Dim frac_CS As Parameter_To_Optimzed
        Dim beta_Strati As Double
        Dim beta_Strati_F As String

        'Coats and Smith numerical parameters
        Dim nMesh As Integer
        Dim nMesh_F As String
        Dim dt As Double
        Dim dt_F As String
        Dim tMax_SI As Double
        Dim tMax_F As String
        Dim tMax_U As String
        Dim nPoints_Asked As Integer
        Dim Error_F As String

        'Coats and Smith results
        Dim Result_NbPoints As Integer
        Dim Result_Time() As Double
        Dim Result_vs_Time(,) As Double '0: C, 1: flux, 2: dC/dt, 3: dflux/dt
        Dim Result_Space() As Double
        Dim Result_C_Prof(,) As Double
        Dim Result_F_Prof(,) As Double
        Dim Result_Time_Index_for_Prof() As Integer

        ' Default routine (same copy as TPF_Definitions)
        Public Function Clone() As Object Implements ICloneable.Clone
            Dim CloneObject As ValueType = CType(Activator.CreateInstance(Me.GetType), ValueType)
            Dim Champs() As Reflection.FieldInfo = Me.GetType.GetFields()
            Dim Champ As Reflection.FieldInfo

            For Each Champ In Champs
                If Champ.GetValue(Me) IsNot Nothing Then
                    CloneObject.GetType.GetField(Champ.Name).SetValue(CloneObject, If(Champ.FieldType.IsPrimitive, Champ.GetValue(Me), Champ.GetValue(Me).Clone))
                End If
            Next

            Return (CloneObject)
        End Function

    End Structure

End Module
