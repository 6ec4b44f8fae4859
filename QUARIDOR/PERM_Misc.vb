' Holds the permeability module's shared state, and the routines that reset it and compute
' pressure drops from it. Permeability carries the steady-state settings, data columns and fit
' parameters. Permeability_USS and its backup carry the unsteady-state settings. Each of these
' structures copies itself field by field through reflection in Clone. The three PERM_Calcul_K_*
' routines read offset, K, beta and b from Permeability, plus the sample length and section, then
' compute the pressure drop Y for a flow rate and solve for the unknown end pressure;
' PERM_Correlation_YvsY_XY runs the mean-pressure variant over stored points to score the fit.
' ValeursParDefault_PERM resets the acquisition, channel, graph, permeability, sample and fluid
' globals in a fixed order, because later steps read slot numbers and names set by earlier ones.
' Option Compare Text makes string comparisons with = and Select Case ignore case, so "Gas"
' matches the "gas" branches.
Option Compare Text

Module PERM_Misc

    ''' <summary>
    ''' Steady-state record read by the PERM_Calcul_K_* routines at every call, so changing
    ''' Offset_SI, K_SI, beta_SI or b_SI changes every Y computed afterwards.
    ''' </summary>
    Public Permeability As Permeability_Def
    ''' <summary>
    ''' Unsteady-state record; its fixed-size arrays exist only after Initialize has run on it, as
    ''' PERM_Default_permeability_USS and PERM_CleanUp do.
    ''' </summary>
    Public Permeability_USS As Permeability_USS_def
    ''' <summary>
    ''' Type_Fluid selects the liquid or gas branch in the calculation routines; any other value
    ''' leaves the unknown pressure as it was passed in.
    ''' </summary>
    Public PermFluid As Fluid_Def
    ''' <summary>
    ''' Second unsteady-state record; PERM_CleanUp fills it from its own Clone of the defaults, so
    ''' its arrays are separate objects from those of Permeability_USS.
    ''' </summary>
    Public Permeability_USS_BckUp As Permeability_USS_def
    ''' <summary>
    ''' Pair of SI fluid properties, copied by the same reflection Clone as the larger structures
    ''' below.
    ''' </summary>
    Public Structure PERM_PermFluid
        Implements ICloneable

        Public Viscosity_SI As Double    ' /!\ Don't forget to change also the default value /!\
        Public Density_SI As Double     ' /!\ Don't forget to change also the default value /!\

        Public Function Clone() As Object Implements ICloneable.Clone

            ' The copy is kept boxed as ValueType so every FieldInfo.SetValue call writes into
            ' that one box; on an unboxed structure variable each call would change a temporary
            ' boxed copy and the returned value would keep its defaults.
            Dim Copy As ValueType = CType(Activator.CreateInstance(Me.GetType()), ValueType)
            ' GetFields with no arguments returns the public fields, and every field of this
            ' structure is public, so every field is visited.
            Dim Fields() As Reflection.FieldInfo = Me.GetType().GetFields()

            For Each Field As Reflection.FieldInfo In Fields
                ' Fields holding Nothing are skipped and therefore stay Nothing in the copy.
                If Field.GetValue(Me) IsNot Nothing Then
                    ' Primitive fields are copied by value; any other field goes through a
                    ' late-bound Clone call, which for an array yields a new array holding the
                    ' same elements and for a String returns the same string.
                    Copy.GetType().GetField(Field.Name).SetValue(Copy, If(Field.FieldType.IsPrimitive, Field.GetValue(Me), Field.GetValue(Me).Clone()))
                End If
            Next

            ' Returned boxed; callers unbox it with CType to the structure type, as PERM_CleanUp
            ' does.
            Return Copy

        End Function

    End Structure

    ' /!\ When you add a new variable, don't forget to change to the default value /!\
    Public Structure Permeability_Def
        Implements ICloneable

        Public Side_Frame_Visible As Boolean
        Public Validated As Boolean
        ''' <summary>
        ''' Number of graph slots; PERM_Default_Permeability sets it to GEN_IndexMax.
        ''' </summary>
        Public Fonction_Nb As Integer
        ''' <summary>
        ''' Names indexed by graph slot from 1; index 0 stays empty, and the slots from 20 upward
        ''' are named after the acquisition channels.
        ''' </summary>
        Public Fonction_Name() As String
        Public Type_Experiment As String
        Public Type_Fluid As String
        Public Tubing_Renamed As Boolean
        Public Inertia As Boolean
        Public Klinkenberg As Boolean
        Public Temperature As Boolean
        ''' <summary>
        ''' Dimensionless fit score written by PERM_Correlation_YvsY_XY.
        ''' </summary>
        Public Ecart As Double
        Public Ecart_F As String
        ''' <summary>
        ''' Pressure in pascals added unchanged to every computed Y, whatever the flow rate.
        ''' </summary>
        Public Offset_SI As Double
        Public Offset_Initial_SI As Double
        Public Offset_Initial_F As String
        Public Offset_Final_SI As Double
        Public Offset_Final_F As String
        Public Offset_U As String
        Public Offset_Fit As Boolean
        ''' <summary>
        ''' Permeability in the viscous term L·Mu·Q/(K·S); when |K·S| is below 1e-30, each
        ''' calculation routine sets Y to 0 and reports failure.
        ''' </summary>
        Public K_SI As Double
        Public K_Initial_SI As Double
        Public K_Initial_F As String
        Public K_Final_SI As Double
        Public K_Final_F As String
        Public K_U As String
        Public K_Fit As Boolean
        ''' <summary>
        ''' Inertial coefficient; its term L·beta·Rho·Q²/S² grows with the square of the flow rate,
        ''' so doubling Q quadruples it.
        ''' </summary>
        Public beta_SI As Double
        Public beta_Initial_SI As Double
        Public beta_Initial_F As String
        Public beta_Final_SI As Double
        Public beta_Final_F As String
        Public beta_U As String
        Public beta_Fit As Boolean
        Public Beta_Re_SI As Double
        Public Beta_Re_F As String
        ''' <summary>
        ''' Klinkenberg pressure. A value of 1e-30 or less skips the correction loop in
        ''' PERM_Calcul_K_Pin and PERM_Calcul_K_Pout. PERM_Calcul_K_Pm always applies the factor 1 +
        ''' b/Pm, which is 1 when b is 0.
        ''' </summary>
        Public b_SI As Double
        Public b_Initial_SI As Double
        Public b_Initial_F As String
        Public b_Final_SI As Double
        Public b_Final_F As String
        Public b_U As String
        Public b_Fit As Boolean
        Public Data_FlowRate_Type As String
        Public Data_Pin_Nb As Integer
        ''' <summary>
        ''' Inlet pressure per data point, read from index 1, with Data_Pin_Offset_SI subtracted
        ''' before use; the Pout, PQ and Patm columns follow the same layout and offset rule.
        ''' </summary>
        Public Data_Pin_SI() As Double
        Public Data_Pin_F As String
        Public Data_Pin_U As String
        Public Data_Pin_Offset_SI As Double
        Public Data_Pin_Offset_F As String
        Public Data_Pin_ColWidth As Integer
        Public Data_Pin_Measured As Boolean
        Public Data_Pin_Constant As Boolean
        Public Data_Pin_Constant_SI As Double
        Public Data_Pin_Col As Boolean
        Public Data_Pout_Nb As Integer
        Public Data_Pout_SI() As Double
        Public Data_Pout_F As String
        Public Data_Pout_U As String
        Public Data_Pout_Offset_SI As Double
        Public Data_Pout_Offset_F As String
        Public Data_Pout_ColWidth As Integer
        Public Data_Pout_Measured As Boolean
        Public Data_Pout_Constant As Boolean
        Public Data_Pout_Constant_SI As Double
        Public Data_Pout_Col As Boolean
        Public Data_DP_Nb As Integer
        Public Data_DP_SI() As Double
        Public Data_DP_F As String
        Public Data_DP_U As String
        Public Data_DP_Offset_SI As Double
        Public Data_DP_Offset_F As String
        Public Data_DP_ColWidth As Integer
        Public Data_DP_Measured As Boolean
        Public Data_DP_Col As Boolean
        Public Data_PQ_Nb As Integer
        ''' <summary>
        ''' Passed as the supply pressure Pq to the calculation routines once Data_PQ_Offset_SI is
        ''' subtracted.
        ''' </summary>
        Public Data_PQ_SI() As Double
        Public Data_PQ_F As String
        Public Data_PQ_U As String
        Public Data_PQ_Offset_SI As Double
        Public Data_PQ_Offset_F As String
        Public Data_PQ_ColWidth As Integer
        Public Data_PQ_Type As String
        Public Data_PQ_Constant As Boolean
        Public Data_PQ_Constant_SI As Double
        Public Data_PQ_Col As Boolean
        Public Data_Patm_Nb As Integer
        ''' <summary>
        ''' Atmospheric pressure per point; the calculation routines add it to gauge pressures to
        ''' get absolute ones.
        ''' </summary>
        Public Data_Patm_SI() As Double
        Public Data_Patm_F As String
        Public Data_Patm_U As String
        Public Data_Patm_Offset_SI As Double
        Public Data_Patm_Offset_F As String
        Public Data_Patm_ColWidth As Integer
        Public Data_Patm_Constant As Boolean
        Public Data_Patm_Constant_SI As Double
        Public Data_Patm_Col As Boolean
        Public Data_Qmass_Nb As Integer
        Public Data_Qmass_SI() As Double
        Public Data_Qmass_F As String
        Public Data_Qmass_U As String
        Public Data_Qmass_ColWidth As Integer
        Public Data_Qmass_Col As Boolean
        Public Data_Qmass_Offset_SI As Double
        Public Data_Qmass_Offset_F As String
        Public Data_Qvol_Nb As Integer
        Public Data_Qvol_SI() As Double
        Public Data_Qvol_F As String
        Public Data_Qvol_U As String
        Public Data_Qvol_ColWidth As Integer
        Public Data_Qvol_SI_Max As Double
        Public Data_Qvol_Col As Boolean
        Public Data_Qvol_Offset_SI As Double
        Public Data_Qvol_Offset_F As String
        Public Data_Tin_Nb As Integer
        Public Data_Tin_SI() As Double
        Public Data_Tin_F As String
        Public Data_Tin_U As String
        Public Data_Tin_ColWidth As Integer
        Public Data_Tin_Measured As Boolean
        Public Data_Tin_Constant As Boolean
        Public Data_Tin_Constant_SI As Double
        Public Data_Tin_Col As Boolean
        Public Data_Tout_Nb As Integer
        Public Data_Tout_SI() As Double
        Public Data_Tout_F As String
        Public Data_Tout_U As String
        Public Data_Tout_ColWidth As Integer
        Public Data_Tout_Measured As Boolean
        Public Data_Tout_Constant As Boolean
        Public Data_Tout_Constant_SI As Double
        Public Data_Tout_Col As Boolean
        Public Number_Of_Points As Integer
        Public Data_Day() As String
        Public Data_Day_Nb As Integer
        Public Data_Day_ColWidth As Integer
        Public Data_Hour() As String
        Public Data_Hour_Nb As Integer
        Public Data_Hour_ColWidth As Integer
        Public Data_Comments() As String
        Public Data_Comments_Nb As Integer
        Public Data_Comments_ColWidth As Integer
        Public Data_Symbols() As Integer
        Public Data_Symbols_Nb As Integer
        Public Data_Symbols_ColWidth As Integer
        Public FirstCol_ColWidth As Integer
        Public Display_Warning_Absolu As Boolean
        Public Calcul_Qmax_Default As Boolean
        Public Calcul_Qmax_SI As Double
        Public Calcul_Qmax_F As String
        Public Calcul_Qmax_U As String
        Public Calcul_DisplayTemp_SI As Double
        Public Calcul_DisplayTemp_F As String
        Public Calcul_DisplayTemp_U As String
        ''' <summary>
        ''' Reference viscosity and density, used for every point when Temperature is False.
        ''' </summary>
        Public Calcul_Mu_Ref As Double
        Public Calcul_Rho_Ref As Double
        Public Calcul_Q_Ref As Double
        Public Calcul_P_Ref As Double
        Public Calcul_K_Ref As Double
        ''' <summary>
        ''' Per-point viscosity, read at the same index as the data columns when Temperature is
        ''' True.
        ''' </summary>
        Public Calcul_Mu() As Double
        Public Calcul_Rho() As Double
        Public Calcul_Y_Adim() As Double
        Public Calcul_MuQ_Adim() As Double
        Public Calcul_Reynolds() As Double
        Public Calcul_Pm_Adim() As Double
        Public Calcul_Patm_Adim() As Double
        ''' <summary>
        ''' Tubing count; the default 4 gives diameter and length arrays indexed 0 to 4, of which 1
        ''' to 4 are set.
        ''' </summary>
        Public Tubing_Nb As Integer
        Public Tubing_Poiseuille As Double
        Public Tubing_Diameter_SI() As Double
        Public Tubing_Diameter_F As String
        Public Tubing_Diameter_U As String
        Public Tubing_Length_SI() As Double
        Public Tubing_Length_F As String
        Public Tubing_Length_U As String
        Public Curve_Impossible As Boolean
        Public Curve_Impossible_P_in_out As Boolean
        Public Curve_Impossible_Patm As Boolean
        Public Curve_Impossible_Pq As Boolean
        Public Curve_Impossible_Temperature As Boolean

        Public Function Clone() As Object Implements ICloneable.Clone

            Dim Copy As ValueType = CType(Activator.CreateInstance(Me.GetType()), ValueType)
            Dim Fields() As Reflection.FieldInfo = Me.GetType().GetFields()

            For Each Field As Reflection.FieldInfo In Fields
                If Field.GetValue(Me) IsNot Nothing Then
                    Copy.GetType().GetField(Field.Name).SetValue(Copy, If(Field.FieldType.IsPrimitive, Field.GetValue(Me), Field.GetValue(Me).Clone()))
                End If
            Next

            Return Copy

        End Function

    End Structure

    ' /!\ When you add a new variable, don't forget to change to the default value /!\
    Public Structure Permeability_USS_def
        Implements ICloneable

        ''' <summary>
        ''' Allocates every fixed-size array so the default routine can index them; ReDim without
        ''' Preserve discards earlier contents, so calling it again resets those arrays to zero,
        ''' False or Nothing.
        ''' </summary>
        Sub Initialize()

            ReDim Type_Pressure(4)
            ReDim Pressure_SI(4)
            ReDim Pressure_F(4)
            ReDim Pressure_U(4)
            ReDim P_Impose(2)
            ReDim P_Fit(3)
            ReDim Dead_Volume_SI(2)
            ReDim Dead_Volume_U(2)
            ReDim Dead_Volume_F(2)
            ReDim Dead_Volume_Auto(2)
            ' Two-dimensional: rows 0 to 2 and columns 0 to 4; the defaults fill rows 1 and 2,
            ' columns 1 to 4.
            ReDim Vol_Saved_SI(2, 4)
            ReDim Vol_Saved_F(2, 4)
            ReDim Vol_Saved_U(2, 4)
            ReDim Vol_Index(2)
            ReDim Vol_USS_SI(2)
            ReDim Vol_USS_U(2)
            ReDim Vol_USS_F(2)
            ReDim Adim_Vol(2)
            ReDim Borne_Cout_SI(2)
            ReDim Borne_Cout_F(2)
            ' Bound slots 0 to 3, each filled by PERM_Default_permeability_USS.
            ReDim BoundsActivated(3)
            ReDim LowerBounds_SI(3)
            ReDim LowerBounds_F(3)
            ReDim UpperBounds_SI(3)
            ReDim UpperBounds_F(3)
            ReDim ComprV_SI(2)
            ReDim ComprV_U(2)
            ReDim ComprV_F(2)
            ReDim Adim_ComprV(2)
            ' Two entries, 0 and 1, whose units default to mbar and bar respectively.
            ReDim Manip_P_OffSet_SI(1)
            ReDim Manip_P_OffSet_F(1)
            ReDim Manip_P_OffSet_U(1)
            ReDim Manip_P_OffSet_Auto(1)
            ReDim Manip_P_Moy_SI(1)
            ReDim Manip_P_Moy_F(1)
            ReDim Manip_P_Moy_U(1)
            ' Five averaging levels, indexed 0 to 4.
            ReDim Manip_Average_Nb(4)
            ReDim Manip_Average_Tmax(4)
            ReDim Manip_Average_F(4)

        End Sub

        ''' <summary>
        ''' VBFixedArray only tells the VB file routines such as FileGet and FilePut what size to
        ''' read or write; it allocates nothing, so these arrays stay Nothing until Initialize runs.
        ''' </summary>
        <VBFixedArray(2)> Public Type_Pressure() As String
        <VBFixedArray(4)> Public Pressure_SI() As Double        ' Pin = pressure(P1), Pout = pressure(p2), Pm = in Adim 
        <VBFixedArray(4)> Public Pressure_F() As String
        <VBFixedArray(4)> Public Pressure_U() As String

        Public Duration_From_Files As Boolean
        Public Duration_SI As Double
        Public Duration_F As String
        Public Duration_U As String

        ''' <summary>
        ''' Indices 1 and 2 are set per experiment type in PERM_Default_permeability_USS.
        ''' </summary>
        <VBFixedArray(2)> Public P_Impose() As Boolean
        Public Pinit_In_Adim As Double
        Public Pinit_Out_Adim As Double

        ''' <summary>
        ''' By default only index 1 is True.
        ''' </summary>
        <VBFixedArray(3)> Public P_Fit() As Boolean
        Public P_input As Boolean
        Public P_Init_Sample As String  ' either P1P2, P1 or P2
        Public K_In As Integer          ' position of K_In input data
        Public K_Out As Integer          ' position of K_Out input data

        <VBFixedArray(2)> Public Dead_Volume_SI() As Double
        <VBFixedArray(2)> Public Dead_Volume_U() As String
        <VBFixedArray(2)> Public Dead_Volume_F() As String
        <VBFixedArray(2)> Public Dead_Volume_Auto() As Boolean

        ''' <summary>
        ''' Row 2 defaults to 5, 50, 500 and 5 cm³, stored in m³; row 1 defaults to zero.
        ''' </summary>
        <VBFixedArray(2, 3)> Public Vol_Saved_SI(,) As Double
        <VBFixedArray(2, 3)> Public Vol_Saved_F(,) As String
        <VBFixedArray(2, 3)> Public Vol_Saved_U(,) As String

        <VBFixedArray(2)> Public Vol_Index() As Integer
        <VBFixedArray(2)> Public Vol_USS_SI() As Double
        <VBFixedArray(2)> Public Vol_USS_U() As String
        <VBFixedArray(2)> Public Vol_USS_F() As String

        Public Result_NbPoints As Integer
        Public Result_Pressure(,) As Double
        Public Result_Masse_Sample() As Double

        Public Fritte_Diameter_SI As Double
        Public Fritte_Diameter_F As String
        Public Fritte_Diameter_U As String
        Public Fritte_Length_SI As Double
        Public Fritte_Length_F As String
        Public Fritte_Length_U As String
        Public Fritte_Perm_SI As Double
        Public Fritte_Perm_F As String
        Public Fritte_Perm_U As String
        Public Fritte_Perm_Corr_SI As Double

        Public Result_Time() As Double
        Public Result_vs_Time(,) As Double   ' mdarcy
        Public Result_PressProf(,) As Double
        Public Result_Length() As Double

        Public Analytical_USS_Npts As Integer
        Public Analytical_USS_P(,,) As Double

        Public Optimized_NbPoints() As Integer
        Public Optimized_Pressure(,) As Double
        Public Optimized_Time(,) As Double
        Public NbPoints_Opt_Tot As Integer

        <VBFixedArray(2)> Public Adim_Vol() As Double
        Public Adim_Visco As Double
        Public Adim_Perm As Double
        Public Adim_Perm_Sim() As Double
        Public Adim_Beta As Double
        Public Adim_b As Double
        Public Adim_c As Double
        Public Adim_Density() As Double
        Public Adim_Compr() As Double

        Public Phi() As Double
        Public Length_Ref As Double
        Public P_ref As Double
        Public Tps_Ref As Double
        Public Density_Ref As Double

        Public P_Prem_Passage_Prof() As Double
        Public P_Prof() As Double
        Public P_ProfOld() As Double
        Public P_Prof_NbPts As Integer
        Public NbPoints_Sim As Integer
        Public Nb_Maille As Integer
        Public Temps_Courant_Simul As Double
        Public Itime As Integer
        Public MaxIter As Integer
        Public Opt_Gradient As Double
        Public X_Init() As Double
        Public Det_min As Double
        Public I_Det_min As Integer
        Public USS_Dx() As Double
        Public USS_Dt As Double
        Public Accuracy As Double
        Public Accuracy_F As String
        Public Error_Pin As Double
        Public Error_Pout As Double
        Public Error_Pin_Pout As Double
        Public Error_Totale As Double
        Public Error_Totale_F As String
        Public Precision As Double
        Public Precision_F As String
        Public PremierPassage As Boolean
        Public PremierSimPassage As Boolean
        Public Flag_USS_contraintes As Boolean
        Public FitOnData As Boolean
        <VBFixedArray(2)> Public Borne_Cout_SI() As Double
        <VBFixedArray(2)> Public Borne_Cout_F() As String
        Public Borne_Cout_U As String
        Public Borne_Cout_Active As Boolean
        Public Param_Limit As Double
        Public Param_Limit_F As String
        <VBFixedArray(3)> Public BoundsActivated() As Boolean
        <VBFixedArray(3)> Public LowerBounds_SI() As Double
        <VBFixedArray(3)> Public LowerBounds_F() As String
        <VBFixedArray(3)> Public UpperBounds_SI() As Double
        <VBFixedArray(3)> Public UpperBounds_F() As String
        Public NbPoints_Sim_Tot As Integer
        Public Estimated_Reynolds As Double
        Public Estimated_Reynolds_F As String
        Public UniformGrid As Boolean
        Public GridBase As Double
        Public GridBase_F As String
        <VBFixedArray(2)> Public ComprV_SI() As Double
        <VBFixedArray(2)> Public ComprV_U() As String
        <VBFixedArray(2)> Public ComprV_F() As String
        <VBFixedArray(2)> Public Adim_ComprV() As Double
        Public ComprCell_SI As Double
        Public ComprCell_U As String
        Public ComprCell_F As String
        Public Adim_ComprCell As Double
        Public Phi_SI As Double
        Public Phi_Initial_SI As Double
        Public Phi_Initial_F As String
        Public Phi_Final_SI As Double
        Public Phi_Final_F As String
        Public Phi_U As String
        Public Phi_Fit As Boolean
        Public Manip_Temps_Init_SI As Double
        Public Manip_Temps_Init_F As String
        Public Manip_Temps_Final_SI As Double
        Public Manip_Temps_Final_F As String
        Public Manip_Temps_U As String
        <VBFixedArray(1)> Public Manip_P_OffSet_SI() As Double
        <VBFixedArray(1)> Public Manip_P_OffSet_F() As String
        <VBFixedArray(1)> Public Manip_P_OffSet_U() As String
        <VBFixedArray(1)> Public Manip_P_OffSet_Auto() As Boolean
        <VBFixedArray(1)> Public Manip_P_Moy_SI() As Double
        <VBFixedArray(1)> Public Manip_P_Moy_F() As String
        <VBFixedArray(1)> Public Manip_P_Moy_U() As String
        Public Manip_P_Moy_NbPts As Integer
        Public Manip_Atm_Corr As Boolean
        Public Manip_Auto_Interval As Boolean
        Public Manip_Auto_DP_index As Short
        Public Manip_Auto_DP_SI As Double
        Public Manip_Auto_DP_F As String
        Public Manip_Auto_DP_U As String
        Public Manip_Average As Boolean
        Public Manip_Average_Tmax_U As String
        <VBFixedArray(4)> Public Manip_Average_Nb() As Integer
        <VBFixedArray(4)> Public Manip_Average_Tmax() As Double
        <VBFixedArray(4)> Public Manip_Average_F() As String
        Public Manip_Time_Shift_SI As Double
        Public Manip_Time_Shift_F As String
        Public Manip_Time_Shift_U As String
        Public Manip_Coeff_Atm_F As String
        Public Manip_Coeff_Atm_SI As Double

        Public Function Clone() As Object Implements ICloneable.Clone

            Dim Copy As ValueType = CType(Activator.CreateInstance(Me.GetType()), ValueType)
            Dim Fields() As Reflection.FieldInfo = Me.GetType().GetFields()

            For Each Field As Reflection.FieldInfo In Fields
                If Field.GetValue(Me) IsNot Nothing Then
                    Copy.GetType().GetField(Field.Name).SetValue(Copy, If(Field.FieldType.IsPrimitive, Field.GetValue(Me), Field.GetValue(Me).Clone()))
                End If
            Next

            Return Copy

        End Function

    End Structure


    ''' <summary>
    ''' Takes the inlet gauge pressure Pin and flow rate Q, computes the pressure drop Y and writes
    ''' the outlet gauge pressure into Pout, both by reference. succes turns False when K·S is zero,
    ''' when the gas square root would be of a negative number, or when the absolute mean pressure
    ''' is not positive. The result uses Permeability and Sample as they stand at the call.
    ''' </summary>
    Public Sub PERM_Calcul_K_Pin(ByRef Y As Double, ByRef Pin As Double, ByRef Q As Double, ByRef Pout As Double, ByRef Pq As Double, ByRef Patm As Double, ByRef Rho As Double, ByRef Mu As Double, ByRef succes As Boolean)

        ' entrees : 
        ' Pin, Pout, em Pa (rel.), Q : debit en m3/s
        ' Pq : pression d'alimentation en Pa (rel.)
        ' Patm : pression Atm en Pa (absolu)
        ' Rho : masse volumique en Kg/m3
        ' Mu : viscosite dynamique en Pa.s
        ' retourne Y en pascal

        Dim Ordonnee As Double
        ' Holds each new estimate of Y during the Klinkenberg loop; as a local Double it hides the
        ' VB Err object inside this routine.
        Dim Err As Double

        Dim K As Double
        Dim Offset As Double
        Dim L As Double
        Dim S As Double
        Dim beta As Double
        Dim b As Double
        Dim Ycarre As Double
        Dim Pm As Double
        Dim i As Integer

        ' Set first, so every path that does not jump to Erreur reports success.
        succes = True

        With Permeability

            Offset = .Offset_SI
            K = .K_SI
            beta = .beta_SI
            L = Sample.Length_SI
            S = Sample.Section_SI
            b = .b_SI

        End With

        ' Guards the division in the viscous term; Y becomes 0 and Pout keeps the value passed in.
        If Math.Abs(K * S) < 0.000000000000000000000000000001 Then

            Y = 0
            GoTo Erreur

        End If

        ' Inertial part, fixed for the whole call because it depends only on Q, not on the
        ' pressures.
        Ordonnee = L * beta * Rho * Q * Q / (S * S)

        ' First estimate, without gas-slip correction. Example with Offset 0, beta 0, L = 0.05 m,
        ' Mu = 1e-3 Pa·s, Q = 1e-6 m³/s, K = 1e-13 m² and S = 1e-3 m²: Y = 5e-11 / 1e-16 = 5e5 Pa.
        Y = Offset + Ordonnee + L * Mu * Q / (K * S)

        Select Case PermFluid.Type_Fluid

            Case "liquid"

                ' Incompressible flow gives a linear drop, so Pin = 6e5 Pa with the example Y
                ' gives Pout = 1e5 Pa.
                Pout = Pin - Y

            Case "gas"

                ' For gas, absolute pressures satisfy Pin² − Pout² = 2·(Pq+Patm)·Y. Example: Pin =
                ' 1e5 Pa gauge, Patm = 1e5 Pa, Pq = 0 and Y = 5e4 Pa give 4e10 − 1e10 = 3e10, so
                ' Pout = 173205 − 100000 = 73205 Pa gauge.
                Ycarre = (Pin + Patm) * (Pin + Patm) - 2 * (Pq + Patm) * Y
                ' Negative when the drop is larger than the inlet pressure can supply; no outlet
                ' pressure exists then.
                If Ycarre < 0 Then GoTo Erreur
                Pout = Math.Sqrt(Ycarre) - Patm

        End Select

        ' Without a Klinkenberg pressure the first estimate is final and the loop is skipped.
        If b <= 0.000000000000000000000000000001 Then Exit Sub

        ' Fixed-point iteration. The corrected Y changes the outlet pressure, that changes the
        ' mean pressure, and the mean pressure changes the correction; at most 100 passes.
        For i = 1 To 100

            ' Absolute mean pressure from the current Pin and Pout.
            Pm = 0.5 * (Pin + Pout) + Patm
            If Pm < 0.000000000000000000000000000001 Then GoTo Erreur
            ' Viscous term with apparent permeability K·(1 + b/Pm). With b = 1e5 Pa and Pm = 1.5e5
            ' Pa the factor is 1.667, so the viscous part drops to 60 percent.
            Err = Offset + Ordonnee + L * Mu * Q / (K * (1 + b / Pm) * S)

            ' Stops when successive estimates differ by less than 1 Pa; Pout then still
            ' corresponds to the previous estimate, within that 1 Pa.
            If Math.Abs(Y - Err) < 1 Then Exit For

            Y = Err

            Select Case PermFluid.Type_Fluid

                Case "liquid"

                    Pout = Pin - Y

                Case "gas"

                    Ycarre = (Pin + Patm) * (Pin + Patm) - 2 * (Pq + Patm) * Y
                    If Ycarre < 0 Then GoTo Erreur
                    Pout = Math.Sqrt(Ycarre) - Patm

            End Select

        Next i

        ' Returns the last estimate, whether the loop converged or ran all 100 passes.
        Y = Err

        Exit Sub

' Shared failure exit; Y and Pout keep whatever values they held when the failure was found.
Erreur:

        succes = False
        Exit Sub

    End Sub
    ''' <summary>
    ''' Takes the mean gauge pressure of the two ends and computes Y, then rebuilds Pin and Pout
    ''' around that mean. No iteration is needed, because the Klinkenberg factor uses the known
    ''' absolute mean Pm + Patm directly. PERM_Correlation_YvsY_XY calls it with measured pressures,
    ''' which this routine overwrites.
    ''' </summary>
    Public Sub PERM_Calcul_K_Pm(ByRef Y As Double, ByRef Pin As Double, ByRef Q As Double, ByRef Pout As Double, ByRef Pq As Double, ByRef Patm As Double, ByRef Rho As Double, ByRef Mu As Double, ByRef succes As Boolean)

        ' entrees : 
        ' Pin, Pout, em Pa (rel.), Q : debit en m3/s
        ' Pq : pression d'alimentation en Pa (rel.)
        ' Patm : pression Atm en Pa (absolu)
        ' Rho : masse volumique en Kg/m3
        ' Mu : viscosite dynamique en Pa.s
        ' retourne Y en pascal

        Dim Ordonnee As Double
        Dim K As Double
        Dim Offset As Double
        Dim L As Double
        Dim S As Double
        Dim beta As Double
        Dim b As Double
        Dim Ycarre As Double
        Dim Pm As Double

        succes = True

        ' Mean of the two gauge pressures. Zero is rejected.
        Pm = 0.5 * (Pin + Pout)

        If Math.Abs(Pm) < 0.000000000000000000000000000001 Then GoTo Erreur

        With Permeability

            Offset = .Offset_SI
            K = .K_SI
            beta = .beta_SI
            L = Sample.Length_SI
            S = Sample.Section_SI
            b = .b_SI

        End With

        ' Same guard as in PERM_Calcul_K_Pin; Pin and Pout are left untouched on this path.
        If Math.Abs(K * S) < 0.000000000000000000000000000001 Then

            Y = 0
            GoTo Erreur

        End If

        Ordonnee = L * beta * Rho * Q * Q / (S * S)

        ' With b = 0 the factor is 1, and this equals the first estimate in PERM_Calcul_K_Pin for
        ' the same Q.
        Y = Offset + Ordonnee + L * Mu * Q / (K * (1 + b / (Pm + Patm)) * S)
        Select Case PermFluid.Type_Fluid

            Case "liquid"

                ' The liquid drop is split evenly: Pm = 2e5 Pa and Y = 1e5 Pa give Pin = 2.5e5 Pa
                ' and Pout = 1.5e5 Pa.
                Pin = Pm + 0.5 * Y
                Pout = Pm - 0.5 * Y

            Case "gas"

                ' In absolute pressures Pin² − Pout² = 2·Pm·(Pin − Pout), so the gas pressure
                ' difference is Y·Pq/Pm with Pq and Pm absolute, placed half above and half below Pm.
                Pin = Pm + 0.5 * Y * (Pq + Patm) / (Pm + Patm)
                Pout = Pm - 0.5 * Y * (Pq + Patm) / (Pm + Patm)

        End Select

        Exit Sub

Erreur:

        succes = False
        Exit Sub

    End Sub
    ''' <summary>
    ''' Takes the outlet gauge pressure Pout as known and writes the inlet pressure into Pin, the
    ''' opposite direction to PERM_Calcul_K_Pin, with the same failure rules and the same correction
    ''' loop when b is set.
    ''' </summary>
    Public Sub PERM_Calcul_K_Pout(ByRef Y As Double, ByRef Pin As Double, ByRef Q As Double, ByRef Pout As Double, ByRef Pq As Double, ByRef Patm As Double, ByRef Rho As Double, ByRef Mu As Double, ByRef succes As Boolean)

        ' entrees : 
        ' Pin, Pout, em Pa (rel.), Q : debit en m3/s
        ' Pq : pression d'alimentation en Pa (rel.)
        ' Patm : pression Atm en Pa (absolu)
        ' Rho : masse volumique en Kg/m3
        ' Mu : viscosite dynamique en Pa.s
        ' retourne Y en pascal

        Dim Ordonnee As Double
        Dim Err As Double

        Dim K As Double
        Dim Offset As Double
        Dim L As Double
        Dim S As Double
        Dim beta As Double
        Dim b As Double
        Dim Ycarre As Double
        Dim Pm As Double
        Dim i As Integer

        succes = True

        With Permeability

            Offset = .Offset_SI
            K = .K_SI
            beta = .beta_SI
            L = Sample.Length_SI
            S = Sample.Section_SI
            b = .b_SI

        End With

        If Math.Abs(K * S) < 0.000000000000000000000000000001 Then

            Y = 0
            GoTo Erreur

        End If

        Ordonnee = L * beta * Rho * Q * Q / (S * S)

        Y = Offset + Ordonnee + L * Mu * Q / (K * S)

        Select Case PermFluid.Type_Fluid

            Case "liquid"

                ' Liquid: the inlet is the outlet plus the drop.
                Pin = Pout + Y

            Case "gas"

                ' Gas: the absolute Pin is the root of (Pout+Patm)² + 2·(Pq+Patm)·Y. Example: Pout
                ' = 0 gauge, Patm = 1e5 Pa, Pq = 0 and Y = 5e4 Pa give 1e10 + 1e10 = 2e10, so Pin
                ' = 141421 − 100000 = 41421 Pa gauge.
                Ycarre = (Pout + Patm) * (Pout + Patm) + 2 * (Pq + Patm) * Y
                ' Can be negative only when Y or the absolute supply pressure Pq + Patm is
                ' negative, since the squared term is never negative.
                If Ycarre < 0 Then GoTo Erreur
                Pin = Math.Sqrt(Ycarre) - Patm

        End Select

        ' As in PERM_Calcul_K_Pin, the correction loop runs only for a positive Klinkenberg
        ' pressure.
        If b <= 0.000000000000000000000000000001 Then Exit Sub

        For i = 1 To 100

            Pm = 0.5 * (Pin + Pout) + Patm
            If Pm < 0.000000000000000000000000000001 Then GoTo Erreur
            Err = Offset + Ordonnee + L * Mu * Q / (K * (1 + b / Pm) * S)

            ' Same 1 Pa stopping rule; at exit Pin corresponds to the previous estimate.
            If Math.Abs(Y - Err) < 1 Then Exit For

            Y = Err

            Select Case PermFluid.Type_Fluid

                Case "liquid"

                    Pin = Pout + Y

                Case "gas"

                    Ycarre = (Pout + Patm) * (Pout + Patm) + 2 * (Pq + Patm) * Y
                    If Ycarre < 0 Then GoTo Erreur
                    Pin = Math.Sqrt(Ycarre) - Patm

            End Select

        Next i

        Y = Err

        Exit Sub

Erreur:

        succes = False
        Exit Sub

    End Sub


    ''' <summary>
    ''' Resets the permeability globals by cloning default-initialized structures.
    ''' </summary>
    Public Sub PERM_CleanUp()

        ' A structure local starts with numbers at zero, Booleans False, and strings and arrays
        ' Nothing; Clone skips the Nothing fields, so Permeability ends up with no allocated
        ' arrays.
        Dim Default_Permeability As Permeability_Def
        Dim Default_USS As Permeability_USS_def
        ' Allocates the USS arrays first, so both USS records receive arrays of the sizes set in
        ' Initialize.
        Default_USS.Initialize()
        Dim Default_Fluid As Fluid_Def

        Permeability = CType(Default_Permeability.Clone(), Permeability_Def)
        Permeability_USS = CType(Default_USS.Clone(), Permeability_USS_def)
        PermFluid = CType(Default_Fluid.Clone(), Fluid_Def)
        ' Cloned a second time, so the backup and the live record do not share array objects.
        Permeability_USS_BckUp = CType(Default_USS.Clone(), Permeability_USS_def)

    End Sub
    ''' <summary>
    ''' Scores the current Permeability parameters against the stored points of the liquid slot (1)
    ''' or gas slot (2). It recomputes Y at each point with PERM_Calcul_K_Pm and writes the result
    ''' to Permeability.Ecart.
    ''' </summary>
    Public Sub PERM_Correlation_YvsY_XY()

        ' This routine calculates the deviation between the experimental and the calculated values of Y

        Dim i As Integer
        Dim NbPtsAVerifier As Integer
        Dim ecart_PinExp As Double
        Dim ecart_PoutExp As Double
        Dim ecart_QExp As Double
        Dim ecart_P As Double
        Dim ecart_Patm As Double
        Dim ecart_T As Double
        Dim Q_SI As Double
        Dim Mu_SI As Double
        Dim Rho_SI As Double
        Dim Y_SI As Double        ' Y in Pascal
        Dim Yexp_SI() As Double        ' Yexp in Pascal
        Dim Ycal_SI() As Double        ' Ycal in Pascal
        Dim Ymoy_SI As Double        ' mean of Ycal
        Dim Succes As Boolean
        Dim Xmoy_SI As Double       ' mean of Yexp
        Dim SommeEcart2Y As Double
        Dim SommeEcart2X As Double    ' (Yexp-Xmoy)^2
        Dim SommeEcart2XY As Double   ' (Yexp-Xmoy)*(Ycal-Ymoy)
        Dim SommeEcart2YX As Double   ' (Yexp-Ycal)^2
        Dim Err_UI As String = ""
        Dim sauvegarde_indice As Integer

        ' A failing statement is skipped and the next one runs, so run-time errors inside the
        ' loops do not leave this routine, and Indice is still restored at Fin.
        On Error Resume Next

        ' Indice is a global slot index used by other code; it is switched here only for the
        ' duration of the routine.
        sauvegarde_indice = Indice

        ' A fluid type other than liquid or gas leaves Indice at its saved value.
        Select Case PermFluid.Type_Fluid

            Case "liquid"

                Indice = 1

            Case "gas"

                Indice = 2

        End Select

        With Permeability

            ' The loops below pair each stored point i with entry i of the Data_* columns, so
            ' those columns must hold at least this many entries from index 1, in the same order.
            NbPtsAVerifier = VAR_DataPoints(Indice).NbPoints

            ' Empty slot: nothing is computed, and Ecart keeps its previous value.
            If NbPtsAVerifier = 0 Then GoTo Fin

            ReDim Yexp_SI(NbPtsAVerifier)
            ReDim Ycal_SI(NbPtsAVerifier)

            For i = 1 To NbPtsAVerifier

                ' Row 2 of the slot values is the experimental Y in pascals and row 1 the flow
                ' rate passed as Q.
                Yexp_SI(i) = VAR_DataPoints(Indice).Values_SI(2, i)
                Q_SI = VAR_DataPoints(Indice).Values_SI(1, i)
                ' Offsets are removed from each measured pressure before it is passed to
                ' PERM_Calcul_K_Pm.
                ecart_QExp = .Data_PQ_SI(i) - .Data_PQ_Offset_SI
                ecart_PoutExp = .Data_Pout_SI(i) - .Data_Pout_Offset_SI
                ecart_PinExp = .Data_Pin_SI(i) - .Data_Pin_Offset_SI
                ecart_Patm = .Data_Patm_SI(i) - .Data_Patm_Offset_SI
                ' Per-point fluid properties when temperature is tracked, otherwise the reference
                ' values.
                If .Temperature = True Then
                    Rho_SI = .Calcul_Rho(i)
                    Mu_SI = .Calcul_Mu(i)
                Else
                    Rho_SI = .Calcul_Rho_Ref
                    Mu_SI = .Calcul_Mu_Ref
                End If
                ' The pressure locals are overwritten by the call but reloaded on the next pass; a
                ' point on which the call fails keeps Ycal 0, the value ReDim gave it.
                Call PERM_Calcul_K_Pm(Ycal_SI(i), ecart_PinExp, Q_SI, ecart_PoutExp, ecart_QExp, ecart_Patm, Rho_SI, Mu_SI, Succes)

            Next i

            Xmoy_SI = 0
            Ymoy_SI = 0

            SommeEcart2Y = 0
            SommeEcart2X = 0
            SommeEcart2XY = 0
            SommeEcart2YX = 0

            For i = 1 To NbPtsAVerifier

                Xmoy_SI = Xmoy_SI + Yexp_SI(i)
                Ymoy_SI = Ymoy_SI + Ycal_SI(i)

            Next i

            ' Means of experimental Y (Xmoy) and computed Y (Ymoy) over all points.
            Xmoy_SI = Xmoy_SI / NbPtsAVerifier
            Ymoy_SI = Ymoy_SI / NbPtsAVerifier

            For i = 1 To NbPtsAVerifier

                SommeEcart2X = SommeEcart2X + (Yexp_SI(i) - Xmoy_SI) * (Yexp_SI(i) - Xmoy_SI)
                SommeEcart2Y = SommeEcart2Y + (Ycal_SI(i) - Xmoy_SI) * (Ycal_SI(i) - Ymoy_SI)
                SommeEcart2XY = SommeEcart2XY + (Yexp_SI(i) - Xmoy_SI) * (Ycal_SI(i) - Ymoy_SI)
                SommeEcart2YX = SommeEcart2YX + (Yexp_SI(i) - Ycal_SI(i)) * (Yexp_SI(i) - Ycal_SI(i))

            Next i

            ' Each sum becomes a mean by dividing by the point count.
            SommeEcart2X = SommeEcart2X / NbPtsAVerifier
            SommeEcart2Y = SommeEcart2Y / NbPtsAVerifier
            SommeEcart2XY = SommeEcart2XY / NbPtsAVerifier
            SommeEcart2YX = SommeEcart2YX / NbPtsAVerifier
            ' Dividing the mean squared deviation by the product of the means makes Ecart
            ' dimensionless. Example: means of 1e5 Pa and a 1e3 Pa miss at every point give 1e6 /
            ' 1e10 = 1e-4. A product at or below 1e-30, including means of opposite sign, sets
            ' Ecart to 1e99.
            If (Xmoy_SI * Ymoy_SI) < 0.000000000000000000000000000001 Then
                .Ecart = 10 ^ 99
            Else
                .Ecart = SommeEcart2YX / (Xmoy_SI * Ymoy_SI)
            End If

        End With

' Restores the caller's Indice on both the empty path and the normal path.
Fin:
        Indice = sauvegarde_indice

    End Sub

    ''' <summary>
    ''' Resets annotations to a single empty entry at index 0 tied to the record control-panel slot;
    ''' needs DAQ.iRecord_CP from PERM_Default_DAQ.
    ''' </summary>
    Public Sub PERM_Default_Anot()

        With Anot

            .Nb = 0
            ' Nb = 0, so ReDim gives one-element arrays holding only index 0.
            ReDim .Text(.Nb)
            .Text(.Nb) = ""
            ReDim .X_SI(.Nb)
            .X_SI(.Nb) = 0
            .Indice = DAQ.iRecord_CP

        End With

    End Sub
    ''' <summary>
    ''' Creates one record per acquisition channel, with index 0 unused, and assigns each channel a
    ''' display slot and a record slot.
    ''' </summary>
    Private Sub PERM_Default_Channel()

        Dim i As Short, j As Short

        ' Total_NumberChannels must already be set, which PERM_Default_DAQ does (8).
        ReDim Channel(DAQ.Total_NumberChannels)

        For i = 1 To DAQ.Total_NumberChannels

            With Channel(i)

                .Initialize()

                .Actif = False
                .ConfigIndex = 0
                .Gain = 0
                .BoardNb = 0
                ' Display slots start at 20 and record slots follow them: with 8 channels, channel
                ' 1 gets slots 20 and 28 and channel 8 gets 27 and 35, just below the
                ' control-panel slots 36 and 37.
                .I_Data_Display = i + 19
                .I_Data_Record = i + 19 + DAQ.Total_NumberChannels
                .Display = False
                .Record = False
                ' Chr(64 + i) gives A for channel 1, B for channel 2, and so on.
                .Name = "Pressure " & Chr(64 + i)
                .TypeMeasure = "pressure"
                .Value_U = "mbar"
                .Value_F = "0.000"
                ' One mbar is 100 Pa, so readings in mbar are scaled by 100 to pascals; the SI
                ' calibration terms below use the same factor.
                .Value_UnitFactor = 100
                .Value_Unit_Shift = 0
                .Cal_Unit = "mbar"
                .Cal_a = 1
                .Cal_a_F = "0.000"
                .Cal_b = 0
                .Cal_b_F = "0.000"
                .Cal_a_SI = .Cal_a * 100
                .Cal_b_SI = .Cal_b * 100

            End With

        Next i

        ' Only channel 1 starts active and displayed.
        With Channel(1)

            .Actif = True
            .Display = True

        End With

        ' Recounts active channels, so with these defaults NumberChannels ends at 1, replacing the
        ' 8 set in PERM_Default_DAQ.
        DAQ.NumberChannels = 0
        j = 0

        For i = 1 To DAQ.Total_NumberChannels
            With Channel(i)
                If .Actif = True Then
                    DAQ.NumberChannels = DAQ.NumberChannels + 1
                    ' A channel with ConfigIndex 8 has its number stored in a newly added last
                    ' slot of DAQ.iCTR, which needs iCTR already allocated, as PERM_Default_DAQ
                    ' ensures; with every ConfigIndex 0 here, no channel qualifies.
                    If .ConfigIndex = 8 Then
                        j = UBound(DAQ.iCTR)
                        ReDim DAQ.iCTR(j + 1)
                        DAQ.iCTR(j + 1) = i
                    End If
                End If
            End With
        Next i

    End Sub

    ''' <summary>
    ''' Resets acquisition settings: 8 channels, display and record periods, record-period presets,
    ''' and the control-panel slot numbers that later steps read.
    ''' </summary>
    Private Sub PERM_Default_DAQ()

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
            .NumberChannels = 8
            .Total_NumberChannels = 8
            .Display_Nb_Total = 100000
            .Display_Nb_Total_F = "0"
            .Record_Nb_Total = 10000
            .Record_Nb_Total_F = "0"
            .Period_Display_U = "s"
            .Period_Display_SI = 1
            .Period_Display_F = "0.000"
            .Period_Average_U = "s"
            .Period_Average_SI = 1
            .Period_Average_F = "0.000"
            .Period_CTR_DAQ = True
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
            .Record_Period_Auto = True
            .Record_Period_Loop = True
            Dim i As Integer
            For i = 0 To 2
                ' A True comparison is −1 in VB, so the negated terms pick one value per index:
                ' periods of 1, 10 and 30 s.
                .Record_Period_SI(i) = -(i = 0) * 1 - (i = 1) * 10 - (i = 2) * 30
                .Record_Period_U(i) = "s"
                .Record_Period_F(i) = "0.00"
                ' Durations of 10, 600 and 3600 s, shown in s, min and hour below, that is 10 s,
                ' 10 min and 1 hour.
                .Record_Period_Time_SI(i) = -(i = 0) * 10 - (i = 1) * 600 - (i = 2) * 3600
                .Record_Period_Time_F(i) = "0.00"
            Next i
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
            ' Control-panel slots come after the channel slots: 20 + 2 × 8 = 36 for display and 37
            ' for record.
            .iDisplay_CP = 20 + 2 * .Total_NumberChannels ' la position des donnees fonction de la configuration
            .iRecord_CP = .iDisplay_CP + 1
            ' Starts iCTR with the single index 0, so PERM_Default_Channel can take its UBound and
            ' grow it.
            ReDim .iCTR(0)

        End With

    End Sub


    ''' <summary>
    ''' Copies unit settings from each slot's graph info to its data points, so it must run after
    ''' PERM_Default_InfoGraph, as ValeursParDefault_PERM orders it.
    ''' </summary>
    Private Sub PERM_Default_DataPoints()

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

        Next i

    End Sub

    ''' <summary>
    ''' Rebuilds the display settings of every slot from the saved templates, tailors them by slot
    ''' group, then sets the two control-panel slots.
    ''' </summary>
    Private Sub PERM_Default_DisplayGraph()

        Dim i As Integer

        For i = 1 To GEN_IndexMax

            ' Each slot starts from the template's Clone, then is hidden and has its edit-point
            ' variable count cleared.
            VAR_DisplayGraph_XY(i) = GEN_DisplayGraph_Sauvegarde_XY.Clone()
            VAR_DisplayGraph_XY(i).Visible = False

            VAR_DisplayGraph_EditPoints(i) = GEN_DisplayGraph_Sauvegarde_EditPoints.Clone()
            VAR_DisplayGraph_EditPoints(i).Var_Nb = 0

            VAR_DisplayGraph_XY(i).Reticule = False

            VAR_DisplayGraph_EditPoints(i).Reticule = False

        Next i

        For i = 1 To GEN_IndexMax

            With VAR_DisplayGraph_XY(i)

                ' Select Case takes the first matching case. With 8 channels the groups are slot
                ' 9; slots 12 and 13; slots 10 and 15 to 27; slots 28 to 35; and everything else,
                ' including 36 and 37, which are set again after this loop. The ranges need
                ' Channel and DAQ set first.
                Select Case i

                    Case 9

                        .Datapoints_Renamed = False
                        .DataPoints_CodeLP = 1
                        .EditPoints_Renamed = False
                        .Editpoints_Ref = True
                        .Editpoints_NonRef = True
                        .Editpoints_CodeLP = 1
                        .Analytical = False
                        .Analytical_Ref = True
                        .Analytical_NonRef = True
                        .Analytical_CodeLP = 2
                        .Var_Nb = 2

                    Case 12, 13

                        .Datapoints_Renamed = False
                        .DataPoints_CodeLP = 1
                        .Analytical = False
                        .Analytical_Ref = False
                        .Analytical_NonRef = False
                        .Analytical_CodeLP = 2
                        .Simulation = True
                        .Simulation_Ref = False
                        .Simulation_NonRef = False
                        .Simulation_CodeLP = 2
                        .CheckReticule_Visible = False
                        .CheckKnots_Visible = False
                        .CheckBlocTimes_Visible = False
                        .FrameEditPoints_Visible = False
                        .FrameAnalytical_Visible = False
                        .FrameSimulation_Visible = True
                        .Simulation = True


                    Case 10, 15 To DAQ_Misc.Channel(DAQ_Misc.DAQ.Total_NumberChannels).I_Data_Display

                        .Origine = False
                        .CheckReticule_Visible = False
                        .CheckKnots_Visible = False
                        .CheckBlocTimes_Visible = False
                        .CheckMemory_Visible = False
                        .FrameEditPoints_Visible = True
                        .FrameAnalytical_Visible = False
                        .FrameSimulation_Visible = False

                    Case DAQ_Misc.Channel(1).I_Data_Record To DAQ.iDisplay_CP - 1

                        .Gradient = True
                        .Origine = False
                        .CheckReticule_Visible = False
                        .CheckKnots_Visible = False
                        .CheckBlocTimes_Visible = False
                        .CheckMemory_Visible = False
                        .FrameEditPoints_Visible = True
                        .FrameAnalytical_Visible = False
                        .FrameSimulation_Visible = False

                    Case Else

                        .Datapoints_Renamed = True
                        .DataPoints_CodeLP = 1
                        .Analytical = True
                        .Analytical_Ref = False
                        .Analytical_NonRef = False
                        .Analytical_CodeLP = 2
                        .Origine = False

                End Select

                ' A SousCategorie of SS overrides, for every slot, the frame visibility chosen
                ' above.
                If GEN_Info.SousCategorie = "SS" Then

                    .FrameAnalytical_Visible = True
                    .FrameEditPoints_Visible = True
                    .FrameSimulation_Visible = False
                    .FrameOptimized_Visible = False
                    .FrameCurveBackUp_Visible = False

                End If

            End With

        Next i
        Dim j As Integer

        ' Three multi-axis entries, indices 0 to 2.
        ReDim DisplayGraph_MultiAxes(2)

        ' With the defaults, these are the display slot 36 and the record slot 37.
        For j = DAQ.iDisplay_CP To DAQ.iRecord_CP

            With VAR_DisplayGraph_XY(j)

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

                ' Only the record slot shows the gradient and time blocks.
                If j = DAQ.iRecord_CP Then

                    .Gradient = True
                    .BlocTimes = True
                    .CheckBlocTimes_Visible = True

                End If

            End With

        Next j

    End Sub
    ''' <summary>
    ''' Lays out one hidden LED display per channel, labelled from the channel records set by
    ''' PERM_Default_Channel.
    ''' </summary>
    Private Sub PERM_default_displayLED()

        Dim i As Integer

        For i = 1 To DAQ.Total_NumberChannels
            With VAR_DisplayLED(i)
                ' Stacks the LEDs vertically in steps of 2200/15 ≈ 146.7, close to the height of
                ' 147, so channel 1 sits at 0 and channel 2 at about 147.
                .FrmTop = 2200 * (i - 1) / 15
                .FrmLeft = 733
                .FrmHeight = 147
                .FrmWidth = 225
                .FrmAspect_Ratio = 0.5
                .Value_U = Channel(i).Value_U
                .Value_F = "0.0"
                .unit_type = Channel(i).TypeMeasure
                .Caption = Channel(i).Name
                .Title = "channel " & Chr(64 + i)
                .Visible = False
            End With
        Next

    End Sub

    ''' <summary>
    ''' Sets titles, axis captions and units for every slot. Titles come from
    ''' Permeability.Fonction_Name, so PERM_Default_Permeability must run first; unit factors come
    ''' from Factor_Unit for the chosen unit names.
    ''' </summary>
    Private Sub PERM_Default_InfoGraph()

        Dim i As Integer

        For i = 1 To GEN_IndexMax
            With VAR_InfoGraph_XY(i)
                .GraphDefault = True
                .CaptionX_Modif_XY = False
                .CaptionY_Modif_XY = False
                .Title_Modif_XY = False
            End With
            ' Each slot's edit-point info is first taken here, just after the flags are set; some
            ' slots take it again further down, once their units are chosen.
            VAR_InfoGraph_EditPoints(i) = VAR_InfoGraph_XY(i)
        Next i

        ' Slots 1 to 4 plot pressure against flow rate.
        For i = 1 To 4
            With VAR_InfoGraph_XY(i)
                .Title = Permeability.Fonction_Name(i)
                .CaptionX = "flow rate "
                .UnitX_type = "flowrate"
                .UnitY_type = "pressure"
                .UnitX = "cm3/hour"
                .UnitY = "bar"
                .UnitX_Save = "cm3/hour"
                .UnitY_Save = "bar"
                .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
            End With
        Next i

        VAR_InfoGraph_XY(1).CaptionY = "pressure difference "
        VAR_InfoGraph_XY(1).Title = "liquid permeability"

        VAR_InfoGraph_XY(2).CaptionY = "(Pin^2-Pout^2)/2P "
        VAR_InfoGraph_XY(2).Title = "gas permeability"

        VAR_InfoGraph_XY(3).CaptionY = "inlet pressure "
        VAR_InfoGraph_XY(3).Title = "inlet pressure"

        VAR_InfoGraph_XY(4).CaptionY = "outlet pressure "
        VAR_InfoGraph_XY(4).Title = "outlet pressure"

        With VAR_InfoGraph_XY(5)
            .Title = "Calculated  Y vs. Experimental Y"
            .CaptionX = "Y experimental "
            .CaptionY = "Y calculated "
            .UnitX_type = "pressure"
            .UnitY_type = "pressure"
            .UnitX = "bar"
            .UnitY = "bar"
            .UnitX_Save = "bar"
            .UnitY_Save = "bar"
            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
        End With


        With VAR_InfoGraph_XY(6)
            .Title = "Klinkenberg correction"
            .CaptionX = "1/Pm "
            .CaptionY = "Permeability K"
            .UnitX_type = "inverse_pressure"
            .UnitY_type = "permeability"
            .UnitX = "1/bar"
            .UnitY = "mdarcy"
            .UnitX_Save = "1/bar"
            .UnitY_Save = "mdarcy"
            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
        End With

        ' Slots 7 to 9 plot pressure against time in minutes.
        For i = 7 To 9

            With VAR_InfoGraph_XY(i)

                .Title = Permeability.Fonction_Name(i)
                .CaptionX = "time "
                .CaptionY = "Pressure "
                .UnitX_type = "time"
                .UnitY_type = "pressure"
                .UnitX = "min"
                .UnitY = "bar"
                .UnitX_Save = "min"
                .UnitY_Save = "bar"
                .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)

            End With

        Next i

        ' Only slots 7 and 8 take their edit-point info from the finished settings here; slot 9
        ' keeps what it received in the first loop.
        For i = 7 To 8
            VAR_InfoGraph_EditPoints(i) = VAR_InfoGraph_XY(i)
        Next i

        ' Slot 10 is a unitless error curve, so its factors are fixed at 1.
        i = 10
        With VAR_InfoGraph_XY(i)

            .Title = Permeability.Fonction_Name(i)
            .CaptionX = ""
            .CaptionY = "error"
            .UnitX_type = "none"
            .UnitY_type = "none"
            .UnitX = ""
            .UnitY = ""
            .UnitX_Save = ""
            .UnitY_Save = ""
            .UnitXFactor = 1
            .UnitYFactor = 1

        End With

        i = 11
        With VAR_InfoGraph_XY(i)

            .Title = Permeability.Fonction_Name(i)
            .CaptionX = "distance "
            .CaptionY = "porosity"
            .UnitX_type = "length"
            .UnitY_type = "porosity"
            .UnitX = "cm"
            .UnitY = "frac."
            .UnitX_Save = "cm"
            .UnitY_Save = "frac."
            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)

        End With

        i = 12
        With VAR_InfoGraph_XY(i)

            .Title = Permeability.Fonction_Name(i)
            .CaptionX = "distance "
            .CaptionY = "pressure"
            .UnitX_type = "length"
            .UnitY_type = "pressure"
            .UnitX = "cm"
            .UnitY = "bar"
            .UnitX_Save = "cm"
            .UnitY_Save = "bar"
            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
            ' Slot 12 also has a third axis, time in minutes.
            .UnitZ_Type = "time"
            .UnitZ = "min"
            .UnitZ_Save = "min"
            .UnitZFactor = Factor_Unit(.UnitZ_Type, .UnitZ)

        End With

        i = 13
        With VAR_InfoGraph_XY(i)

            .Title = Permeability.Fonction_Name(i)
            .CaptionX = "time "
            .CaptionY = "mass"
            .UnitX_type = "time"
            .UnitY_type = "mass"
            .UnitX = "min"
            .UnitY = "mg"
            .UnitX_Save = .UnitX
            .UnitY_Save = .UnitY
            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)

        End With

        i = 14
        With VAR_InfoGraph_XY(i)

            .Title = Permeability.Fonction_Name(i)
            .CaptionX = "time "
            .CaptionY = "Pressure "
            .UnitX_type = "time"
            .UnitY_type = "pressure"
            .UnitX = "min"
            .UnitY = "bar"
            .UnitX_Save = "min"
            .UnitY_Save = "bar"
            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)

        End With
        ' Slot 14 takes its edit-point info now that its units are set.
        VAR_InfoGraph_EditPoints(i) = VAR_InfoGraph_XY(i)

        i = 15
        With VAR_InfoGraph_XY(i)

            .Title = Permeability.Fonction_Name(i)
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

        End With

        i = 16
        With VAR_InfoGraph_XY(i)

            .Title = Permeability.Fonction_Name(i)
            .CaptionX = "time"
            .CaptionY = "Temperature"
            .UnitX_type = "time"
            .UnitY_type = "temperature"
            .UnitX = "s"
            .UnitY = "Celsius"
            .UnitX_Save = "s"
            .UnitY_Save = "Celsius"
            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)

        End With

        For i = 17 To 19

            With VAR_InfoGraph_XY(i)

                .Title = Permeability.Fonction_Name(i)
                .CaptionX = "time "
                .CaptionY = "Pressure "
                .UnitX_type = "time"
                .UnitY_type = "pressure"
                .UnitX = "min"
                .UnitY = "bar"
                .UnitX_Save = "min"
                .UnitY_Save = "bar"
                .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)

            End With

        Next i

        ' Channel slots: display i + 19 and record i + 19 + Total_NumberChannels, matching
        ' I_Data_Display and I_Data_Record; each takes its unit from its channel, mbar by default.
        For i = 1 To DAQ.Total_NumberChannels

            With VAR_InfoGraph_XY(i + 19)

                .CaptionX = "time"
                .CaptionY = Channel(i).TypeMeasure
                .UnitX_type = "time"
                .UnitY_type = Channel(i).TypeMeasure
                .UnitX = "s"
                .UnitY = Channel(i).Value_U
                .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)

            End With

            With VAR_InfoGraph_XY(i + 19 + DAQ.Total_NumberChannels)

                .CaptionX = "time"
                .CaptionY = Channel(i).TypeMeasure
                .UnitX_type = "time"
                .UnitY_type = Channel(i).TypeMeasure
                .UnitX = "s"
                .UnitY = Channel(i).Value_U
                .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)

            End With
        Next


        ' Only the two control-panel slots also get a unit shift from Shift_Unit and have
        ' Title_Modif_XY set to True.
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
                .Title_Modif_XY = True

            End With

        Next i

        ' Slots 15 to 19 take their edit-point info after their final units are set.
        For i = 15 To 16

            VAR_InfoGraph_EditPoints(i) = VAR_InfoGraph_XY(i)

        Next i

        For i = 17 To 19

            VAR_InfoGraph_EditPoints(i) = VAR_InfoGraph_XY(i)

        Next i

    End Sub

    ''' <summary>
    ''' Names each slot's properties from Fonction_Name; a slot that was never named gets Nothing,
    ''' the value ReDim left there.
    ''' </summary>
    Private Sub PERM_Default_InfoProperties()

        Dim i As Integer

        For i = 1 To GEN_IndexMax
            VAR_InfoProperties(i).Name = Permeability.Fonction_Name(i)
        Next i

    End Sub

    ''' <summary>
    ''' Resets the Klinkenberg correlation table to four entries at indices 1 to 4, all zero, in
    ''' mdarcy and bar; index 0 of each array keeps what ReDim gave it.
    ''' </summary>
    Public Sub PERM_Default_Klinken_correl()

        Dim i As Integer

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

            For i = 1 To .NbCorr

                .b_F(i) = "0.000"
                .b_U(i) = "bar"
                .b_SI(i) = 0
                .KInf_F(i) = "0.000"
                .KInf_U(i) = "mdarcy"
                .KInf_SI(i) = 0

            Next i

        End With

    End Sub

    ''' <summary>
    ''' Resets the steady-state settings, names every graph slot and sizes the tubing arrays; naming
    ''' the channel slots needs DAQ and Channel set first.
    ''' </summary>
    Public Sub PERM_Default_Permeability()

        Dim i As Integer
        ' A failing statement, such as a name assigned to a slot beyond GEN_IndexMax, is skipped
        ' and the remaining settings are still applied.
        On Error Resume Next

        With Permeability

            .Validated = False

            .Fonction_Nb = GEN_IndexMax

            ReDim .Fonction_Name(GEN_IndexMax)

            .Fonction_Name(1) = "liquid permeability"
            .Fonction_Name(2) = "gas permeability"
            .Fonction_Name(3) = "inlet pressure"
            .Fonction_Name(4) = "outlet pressure"
            .Fonction_Name(5) = "Ycalculated vs. Yexperimental"
            .Fonction_Name(6) = "Klinkenberg correction"
            ' The darcypress category selects the Pup-Vdown experiment with P down / P up names
            ' for slots 7 to 9, 17 and 18; any other category gives steadystate with P1 / P2
            ' names.
            If GEN_Defaut.GEN_Info.Categorie = "darcypress" Then
                .Type_Experiment = "Pup-Vdown"
                .Fonction_Name(7) = "P down"
                .Fonction_Name(8) = "P up"
                .Fonction_Name(9) = "P down and P up"
                .Fonction_Name(17) = "P down - raw data"
                .Fonction_Name(18) = "P up - raw data"
            Else
                .Type_Experiment = "steadystate"
                .Fonction_Name(7) = "P1"
                .Fonction_Name(8) = "P2"
                .Fonction_Name(9) = "P1 and P2"
                .Fonction_Name(17) = "P1 - raw data"
                .Fonction_Name(18) = "P2 - raw data"
            End If
            ' Slot 19 is named only when GEN_IndexMax reaches it.
            If GEN_IndexMax > 18 Then  'temporaire
                .Fonction_Name(19) = "Dp - raw data"
            End If
            .Fonction_Name(10) = "convergence" 'temporaire
            .Fonction_Name(11) = "porosity profile"
            .Fonction_Name(12) = "pressure profile"
            .Fonction_Name(13) = "mass"
            .Fonction_Name(14) = "Dp"
            .Fonction_Name(15) = "pressure correction - raw data"
            .Fonction_Name(16) = "temperature - raw data"

            ' Names the channel slots; with 8 channels slot 20 becomes Pressure A - display and
            ' slot 28 Pressure A - record.
            For i = 1 To DAQ_Misc.DAQ.Total_NumberChannels
                .Fonction_Name(DAQ_Misc.Channel(i).I_Data_Display) = DAQ_Misc.Channel(i).Name & " - display"
                .Fonction_Name(DAQ_Misc.Channel(i).I_Data_Record) = DAQ_Misc.Channel(i).Name & " - record"
            Next i

            .Display_Warning_Absolu = True
            .Calcul_Qmax_Default = True
            .Calcul_Qmax_SI = 0
            .Calcul_Qmax_F = "0.000"
            .Calcul_Qmax_U = "liter/hour"
            .Calcul_DisplayTemp_SI = 20
            .Calcul_DisplayTemp_F = "0.000"
            .Calcul_DisplayTemp_U = "celsius"
            .K_Fit = True
            .Tubing_Renamed = False
            .Inertia = False
            .Klinkenberg = False
            .Temperature = False
            .Ecart_F = "0.00E+00"
            .Offset_Initial_F = "0.000"
            .Offset_Final_F = "0.000"
            .Offset_U = "bar"
            .K_Initial_F = "0.000"
            .K_Final_F = "0.000"
            .K_U = "mdarcy"
            .beta_Initial_F = "0.000"
            .beta_Final_F = "0.000"
            .beta_U = "1/m"
            .Beta_Re_F = "0.000"
            .b_Initial_F = "0.000"
            .b_Final_F = "0.000"
            .b_U = "bar"
            ' Fit parameters start at zero, so until K_SI is set, every calculation routine fails
            ' its |K·S| check.
            .K_SI = 0
            .beta_SI = 0
            .Beta_Re_SI = 0
            .b_SI = 0
            .K_Initial_SI = 0
            .beta_Initial_SI = 0
            .b_Initial_SI = 0
            .K_Final_SI = 0
            .beta_Final_SI = 0
            .b_Final_SI = 0

            .Data_FlowRate_Type = "volume"

            .Data_Pin_F = "0.000"
            .Data_Pin_U = "bar"
            .Data_Pin_Offset_SI = 0
            .Data_Pin_Offset_F = "0.000"
            .Data_Pin_ColWidth = 67
            .Data_Pin_Nb = 0
            .Data_Pin_Measured = False
            .Data_Pin_Constant = False
            .Data_Pin_Constant_SI = 0

            .Data_Pout_F = "0.000"
            .Data_Pout_U = "bar"
            .Data_Pout_Offset_SI = 0
            .Data_Pout_Offset_F = "0.000"
            .Data_Pout_ColWidth = 67
            .Data_Pout_Nb = 0
            ' By default the outlet pressure is a constant gauge value of 0.
            .Data_Pout_Measured = True
            .Data_Pout_Constant = True
            .Data_Pout_Constant_SI = 0

            .Data_DP_F = "0.000"
            .Data_DP_U = "bar"
            .Data_DP_Offset_SI = 0
            .Data_DP_Offset_F = "0.000"
            .Data_DP_ColWidth = 67
            .Data_DP_Nb = 0
            .Data_DP_Measured = True

            .Data_PQ_F = "0.000"
            .Data_PQ_U = "bar"
            .Data_PQ_Offset_SI = 0
            .Data_PQ_Offset_F = "0.000"
            .Data_PQ_ColWidth = 67
            .Data_PQ_Nb = 0
            .Data_PQ_Type = "P atmospheric"
            .Data_PQ_Constant = False
            .Data_PQ_Constant_SI = 0

            .Data_Patm_F = "0.000"
            .Data_Patm_U = "bar"
            .Data_Patm_Offset_SI = 0
            .Data_Patm_Offset_F = "0.000"
            .Data_Patm_ColWidth = 67
            .Data_Patm_Nb = 0
            .Data_Patm_Constant = True
            ' Constant atmospheric pressure of 1e5 Pa, that is 1 bar.
            .Data_Patm_Constant_SI = 100000

            .Data_Qmass_F = "0.000"
            .Data_Qmass_U = "Kg/s"
            .Data_Qmass_ColWidth = 67
            .Data_Qmass_Nb = 0
            .Data_Qmass_Offset_SI = 0
            .Data_Qmass_Offset_F = "0.000"

            .Data_Qvol_F = "0.000"
            .Data_Qvol_U = "cm3/s"
            .Data_Qvol_ColWidth = 67
            .Data_Qvol_Nb = 0
            .Data_Qvol_Offset_SI = 0
            .Data_Qvol_Offset_F = "0.000"

            .Data_Tin_F = "0.0"
            .Data_Tin_U = "Celsius"
            .Data_Tin_ColWidth = 67
            .Data_Tin_Nb = 0
            .Data_Tin_Measured = False
            .Data_Tin_Constant = True
            .Data_Tin_Constant_SI = 20

            .Data_Tout_F = "0.0"
            .Data_Tout_U = "Celsius"
            .Data_Tout_ColWidth = 72
            .Data_Tout_Nb = 0
            .Data_Tout_Measured = False
            .Data_Tout_Constant = True
            .Data_Tout_Constant_SI = 20

            .Number_Of_Points = 0
            .Data_Day_Nb = 0
            .Data_Day_ColWidth = 72

            .Data_Hour_Nb = 0
            .Data_Hour_ColWidth = 72

            .Data_Comments_Nb = 0
            .Data_Comments_ColWidth = 317

            .Data_Symbols_Nb = 0
            .Data_Symbols_ColWidth = 117

            .FirstCol_ColWidth = 25

            .Tubing_Nb = 4
            .Tubing_Diameter_F = "0.000"
            .Tubing_Diameter_U = "mm"
            .Tubing_Length_F = "0.000"
            .Tubing_Length_U = "cm"

            ' Tubing arrays run 0 to 4; only entries 1 to 4 are used.
            ReDim .Tubing_Diameter_SI(.Tubing_Nb)
            ReDim .Tubing_Length_SI(.Tubing_Nb)

            For i = 1 To .Tubing_Nb

                .Tubing_Diameter_SI(i) = 0
                .Tubing_Length_SI(i) = 0

            Next i

        End With

    End Sub


    ''' <summary>
    ''' Resets the unsteady-state settings. Initialize runs first, so every array indexed below
    ''' exists. The experiment type read from Permeability must already be set by
    ''' PERM_Default_Permeability.
    ''' </summary>
    Private Sub PERM_Default_permeability_USS()

        Dim Ind As Integer, i As Integer
        With Permeability_USS
            .Initialize()
            .Duration_From_Files = True
            .Duration_SI = 0
            .Duration_F = "0.000"
            .Duration_U = "s"
            .Nb_Maille = 30
            .Precision = 10 ^ -3
            .Precision_F = "0.0e+0"
            .Accuracy = 10 ^ -8
            .Accuracy_F = "0.0E+00"
            .MaxIter = 100
            ' Ind is still 0 here, so this sets pressure slot 0 to 1e5 Pa; the later loop resets
            ' only slots 1 to 4.
            .Pressure_SI(Ind) = 10 ^ 5
            .Pressure_F(Ind) = "0.000"
            .Pressure_U(Ind) = "bar"

            For Ind = 1 To 2

                .Type_Pressure(Ind) = "initial"
                .Pinit_In_Adim = 0
                .Pinit_Out_Adim = 0
                .Vol_Index(Ind) = 0
                .Vol_USS_F(Ind) = "0.000"
                .Vol_USS_U(Ind) = "cm3"
                .Vol_USS_SI(Ind) = 0
                .Dead_Volume_SI(Ind) = 0
                .Dead_Volume_F(Ind) = "0.000"
                .Dead_Volume_U(Ind) = "cm3"
                .ComprV_SI(Ind) = 0
                .ComprV_F(Ind) = "0.00E+00"
                .ComprV_U(Ind) = "1/bar"

                For i = 1 To 4
                    If Ind = 2 Then
                        ' Row 2 presets: 10^i × 0.5e-6 m³ gives 5, 50 and 500 cm³ for i = 1 to 3,
                        ' and i = 4 is replaced by 5 cm³; row 1 stays zero.
                        .Vol_Saved_SI(Ind, i) = 10 ^ i * 0.5 * 10 ^ -6
                        If i = 4 Then .Vol_Saved_SI(Ind, i) = 5 * 10 ^ -6
                    Else
                        .Vol_Saved_SI(Ind, i) = 0
                    End If
                    .Vol_Saved_U(Ind, i) = "cm3"
                    .Vol_Saved_F(Ind, i) = "0.000"
                Next i
            Next Ind

            For Ind = 1 To 4
                .Pressure_SI(Ind) = 0
                .Pressure_F(Ind) = "0.000"
                .Pressure_U(Ind) = "bar"
            Next Ind

            .Fritte_Diameter_SI = 0
            .Fritte_Diameter_F = "0.000"
            .Fritte_Diameter_U = "cm"
            .Fritte_Length_SI = 0
            .Fritte_Length_F = "0.000"
            .Fritte_Length_U = "cm"
            .Fritte_Perm_SI = 0
            .Fritte_Perm_F = "0.000"
            .Fritte_Perm_U = "mdarcy"
            .Fritte_Perm_Corr_SI = 0
            .P_Fit(1) = True
            .P_Fit(2) = False
            .P_Fit(3) = False

            ' Chooses the imposed ends by experiment type. Pup-Vdown and deflating start from
            ' P1P2; Vup-Pdown starts from P1. Any other type, steadystate included, imposes
            ' neither end and turns P_input off.
            Select Case Permeability.Type_Experiment

                Case "Pup-Vdown", "deflating"

                    .P_Init_Sample = "P1P2"
                    .P_Impose(1) = False
                    .P_Impose(2) = True
                    .P_input = True

                Case "Vup-Pdown"

                    .P_Init_Sample = "P1"
                    .P_Impose(1) = False
                    .P_Impose(2) = True
                    .P_input = True

                Case Else

                    .P_Init_Sample = "P1"
                    .P_Impose(1) = False
                    .P_Impose(2) = False
                    .P_input = False

            End Select

            .Borne_Cout_F(1) = "0.00"
            .Borne_Cout_F(2) = "0.00"
            .Borne_Cout_U = "s"
            .Param_Limit = 10
            .Param_Limit_F = "0.00"
            .NbPoints_Sim_Tot = 100
            .NbPoints_Opt_Tot = 100
            .Estimated_Reynolds = 0
            .Estimated_Reynolds_F = "0.00e+00"
            .ComprCell_SI = 0
            .ComprCell_F = "0.00E+00"
            .ComprCell_U = "1/bar"
            .GridBase = 1.3
            .GridBase_F = "0.0"
            .UniformGrid = True
            .Error_Totale_F = "0.00e+0"
            .Opt_Gradient = 0.01
            .FitOnData = False
            .Borne_Cout_Active = False

            ReDim .Optimized_NbPoints(2)

            For Ind = 1 To 2
                .Optimized_NbPoints(Ind) = 0
            Next Ind

            ' Parameter bounds 0 to 2 span 0 to 1e30; bound 3, set next, is capped at 1; all start
            ' inactive.
            For Ind = 0 To 2
                .BoundsActivated(Ind) = False
                .LowerBounds_SI(Ind) = 0
                .LowerBounds_F(Ind) = ""
                .UpperBounds_SI(Ind) = 10 ^ 30
                .UpperBounds_F(Ind) = ""
            Next Ind

            Ind = 3
            .BoundsActivated(Ind) = False
            .LowerBounds_SI(Ind) = 0
            .LowerBounds_F(Ind) = ""
            .UpperBounds_SI(Ind) = 1
            .UpperBounds_F(Ind) = ""
            .Phi_Initial_F = "0.000"
            .Phi_Final_F = "0.000"
            .Phi_U = "frac."
            .Manip_Temps_Init_SI = 0
            .Manip_Temps_Init_F = "0.00"
            .Manip_Temps_Final_SI = 0
            .Manip_Temps_Final_F = "0.00"
            .Manip_Temps_U = "s"

            For Ind = 0 To 1
                .Manip_P_OffSet_SI(Ind) = 0
                .Manip_P_OffSet_F(Ind) = "0.00"
                .Manip_P_Moy_SI(Ind) = 0
                .Manip_P_Moy_F(Ind) = "0.00"
            Next Ind

            .Manip_P_Moy_NbPts = 0
            .Manip_P_OffSet_U(0) = "mbar"
            .Manip_P_OffSet_U(1) = "bar"
            .Manip_P_Moy_U(0) = "mbar"
            .Manip_P_Moy_U(1) = "bar"
            .Manip_Atm_Corr = False
            .Manip_Auto_Interval = False
            .Manip_Average = False
            .Manip_Average_Tmax(0) = 0.1
            .Manip_Average_Tmax_U = "s"

            ' Each level's Tmax is ten times the one before, giving 0.1, 1, 10, 100 and 1000 s;
            ' the Ind > 0 test keeps index 0 at 0.1.
            For Ind = 0 To 4
                .Manip_Average_Nb(Ind) = 1
                .Manip_Average_F(Ind) = "0.0"
                If Ind > 0 Then .Manip_Average_Tmax(Ind) = 10 * .Manip_Average_Tmax(Ind - 1)
            Next Ind

            .Manip_Time_Shift_SI = 0
            .Manip_Time_Shift_F = "0.0"
            .Manip_Time_Shift_U = "s"
            .Result_NbPoints = 0

            .Manip_Coeff_Atm_F = "0.000"
            .Manip_Coeff_Atm_SI = 1

        End With
    End Sub

    ''' <summary>
    ''' Resets the sample geometry to zero and the fluid to an ideal gas with zero viscosity and
    ''' density at 1e5 Pa.
    ''' </summary>
    Private Sub PERM_Default_SampleFluids()

        With Sample

            .Option_Section = "diameter"
            .Name = ""
            .Length_SI = 0
            .Diameter_SI = 0
            .Porosity_SI = 0
            ' 1e-15 m², about 1 millidarcy, since 1 darcy is about 9.87e-13 m².
            .Permeability_SI = 10 ^ -15
            .Length_F = "0.000"
            .Diameter_F = "0.000"
            .Porosity_F = "0.000"
            .Permeability_F = "0.000"
            .Section_F = "0.000"
            .PoreVolume_F = "0.000"
            .UnitLength = "cm"
            .UnitPorosity = "frac."
            .UnitDiameter = "cm"
            .UnitPermeability = "darcy"
            .UnitSection = "cm2"
            .UnitPoreVolume = "cm3"

        End With

        With PermFluid

            .Name = "gas"
            .Type_Fluid = "gas"
            .Type_Liquid = "brine"
            .Type_Gas = "air"
            .Gas_PVT = "ideal gas"
            .Viscosity_SI = 0
            .Density_SI = 0
            .Compressibility_SI = 10 ^ -10
            .Compressibility_Factor = 1
            .Compressibility_Factor_F = "0.000"
            .Viscosity_U = "cP"
            .Density_U = "Kg/m3"
            .Compressibility_U = "1/bar"
            .Viscosity_F = "0.000"
            .Density_F = "0.000"
            .Compressibility_F = "0.00E+00"
            .Temperature_SI = 20
            .Temperature_F = "0.0"
            .Temperature_U = "Celsius"
            .Pressure_SI = 10 ^ 5
            .Pressure_F = "0.000"
            .Pressure_U = "bar"
            .CalcViscosity = False
            .CalcDensity = False
            .CalcCompressibility = False

        End With
    End Sub

    ''' <summary>
    ''' Runs every reset in the order the steps depend on. DAQ sets the channel count and
    ''' control-panel slots; Channel needs that count and assigns slot numbers, which Anot and the
    ''' LED layout read. Permeability names slots from the channels; the USS reset reads its
    ''' experiment type. InfoGraph reads the names, DataPoints copies InfoGraph units, and
    ''' DisplayGraph uses the channel and DAQ slot ranges.
    ''' </summary>
    Public Sub ValeursParDefault_PERM()

        Call PERM_Default_DAQ()

        Call PERM_Default_Channel()

        Call PERM_Default_Anot()

        Call PERM_default_displayLED()

        Call PERM_Default_Permeability()

        Call PERM_Default_permeability_USS()

        Call PERM_Default_InfoGraph()

        Call PERM_Default_DataPoints()

        Call PERM_Default_DisplayGraph()

        Call PERM_Default_InfoProperties()

        Call PERM_Default_SampleFluids()

        Call PERM_Default_Klinken_correl()

    End Sub

End Module
