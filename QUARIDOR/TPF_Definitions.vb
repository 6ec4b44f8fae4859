''' <summary>
''' This module holds data structures only; apart from Clone and Initialize there is no logic here.
''' Every structure except TPF_EOR_Def implements ICloneable with the same reflection-based copy.
''' Plain assignment shares the arrays between the two copies, while Clone gives the copy its own
''' arrays, one level deep.
''' </summary>
Module TPF_Definitions

    'Type definitions

    Structure TwoPhaseFlow_Def
        Implements ICloneable

        'Dimension
        Dim Fonction_Nb As Integer 'Number of different analytical fit
        ''' <summary>
        ''' Fonction_Nb is stored apart from the length of Fonction_Name. Nothing in this structure
        ''' keeps the two in step, and Fonction_Name is Nothing until it is assigned.
        ''' </summary>
        Dim Fonction_Name() As String 'Name of the different analytical fit

        'Reference at length, time, pressure, pc, rate, volume and density
        Dim ReferenceLength As Double 'Total core lenght (m)
        Dim ReferenceTime As Double '1 hour
        Dim ReferencePressure As Double '1 bar (1e5Pa)
        Dim ReferencePc As Double '1 bar (1e5Pa)
        Dim ReferenceRate As Double '1 m3/s
        Dim ReferenceVolume As Double '1 m3
        Dim ReferenceDensity As Double '1 kg/m3

        'Flag for maximum and minimum saturation points on kr
        Dim SatMax_SI As Double
        Dim SatMax_F As String
        Dim SatMin_SI As Double
        Dim SatMin_F As String
        Dim SatMinMax_Type As String

        Dim Kr_FlagNeg As Boolean
        Dim Kr_NonNul As Boolean

        Dim Pc_Flag_NonDecroissant As Boolean

        ' Default routine
        Public Function Clone() As Object Implements ICloneable.Clone
            ' The copy is held as ValueType, so it is one boxed instance, and FieldInfo.SetValue
            ' below writes into that box. If it were held in a variable of the structure type,
            ' each SetValue would act on a temporary boxed copy, and the returned clone would keep
            ' only default values.
            Dim CloneObject As ValueType = CType(Activator.CreateInstance(Me.GetType), ValueType)
            ' GetFields with no binding flags returns only the public instance fields. Every Dim
            ' in a Structure is public, so all fields are visited. A field made Private would be
            ' left at its default in the clone.
            Dim Champs() As Reflection.FieldInfo = Me.GetType.GetFields()
            Dim Champ As Reflection.FieldInfo

            For Each Champ In Champs
                ' A value-type field always boxes to a non-Nothing object, so this test only skips
                ' String and array fields that are Nothing. Those stay Nothing in the clone, which
                ' is already the default set by CreateInstance.
                If Champ.GetValue(Me) IsNot Nothing Then
                    ' Primitive fields (Double, Integer, Int16, Boolean) are copied as values.
                    ' Every other field has Clone called on it by late binding. A String gives
                    ' back the same immutable instance, and an array gives a new array whose
                    ' elements are copied one level deep. A non-primitive field whose type has no
                    ' public Clone member makes this line throw at run time whenever that field is
                    ' not Nothing.
                    CloneObject.GetType.GetField(Champ.Name).SetValue(CloneObject, If(Champ.FieldType.IsPrimitive, Champ.GetValue(Me), Champ.GetValue(Me).Clone))
                End If
            Next

            ' The clone is returned boxed, and callers must convert it back to the structure type
            ' with CType or DirectCast.
            Return (CloneObject)
        End Function

    End Structure

    ''' <summary>
    ''' Describes one flow experiment. Call Initialize before use, because the VBFixedArray fields
    ''' are Nothing on a new instance and indexing them fails until then.
    ''' </summary>
    Structure TPF_Flow_Def
        Implements ICloneable

        'Definition if the Flow Profil has been defined by user
        Dim Validated As Boolean

        'in(Refine_Permeability , pump , rectilinear...)
        Dim ExperimentType As String
        Dim ExperimentType_memory As String 'Used for gas chromato

        'Sub Type of experiment 
        Dim ExperimentSousType_In As String
        Dim ExperimentSousType_Out As String
        'in(none, Frontal, Countercurrent, Cocurrent, Dhulkifly , Ershagi)

        'Displacement type (horizontal, vertical up o, down)
        Dim DisplacementType As String 'Horizontal, vertical-up, vertical-down : sens de l'écoulement

        'Displacement is in the oriented path of gravity
        Dim GravityType As String 'None, in, anti : sens de la gravité

        'Displacement is based on centrifugation 
        Dim CentriType As String ' Fibro , congruent , desaxe : type de centrifugation

        'Specific to the Centrifugation
        'Rotation speed
        Dim Angle_F As String 'Angles d'inclinaison des scripts and cOpperCentri_TubeDiameter 
        Dim Angle_SI As Double
        Dim SinAngle_SI As Double
        Dim Pc_Phi_SI As Double
        Dim Pc_Phi_F As String
        Dim Pc_Phi_U As String
        Dim Pc_Perm_SI As Double
        Dim Pc_Perm_F As String
        Dim Pc_Perm_U As String
        Dim Pc_PermPhi_Type As String 'Permeability , porosity or both given
        Dim Centri_InputRadius As String 'Radius or distance from spindle
        'Core dimensions
        Dim Centri_RadiusMin_F As String 'Min Radius
        Dim Centri_RadiusMin_SI As Double
        Dim Centri_RadiusMax_F As String 'Max Radius
        Dim Centri_RadiusMax_SI As Double
        Dim Centri_Radius_F As String 'Radius at the middle of the core
        Dim Centri_Radius_SI As Double
        Dim Centri_FreeLevel_F As String 'Distance of the free level from the spindle
        Dim Centri_FreeLevel_SI As Double
        Dim Centri_Plaque_F As String 'Position of the porous plate in congruent centrifuge
        Dim Centri_Plaque_SI As Double
        ' Specific to the transient state for each section (Lundell)
        Dim Centri_L_Unit As String 'Liter distance unit
        Dim Centri_ExternalPressure_SI As Double
        Dim Centri_ExternalPressure_F As String 'External pressure at the inlet (store to compute the slope, table with b)
        Dim Centri_ExternalPressure_U As String 'External pressure unit (bar or Kpa)
        Dim Centri_b As Double 'Distance from the limit from the spindle
        Dim Centri_b_F As String
        Dim Centri_TubeDiameter_SI As Double '0.0762 m tube diameter ( on the axis of the centrifugation, at the inlet)
        Dim Centri_TubeDiameter_F As String
        Dim Centri_TubeDiameter_U As String
        Dim Centri_Speed_From_Data As Boolean
        'Pump flowrate
        Dim Vitesse_Montee_SI As Double '1 m.s-1 (m.s-1)
        Dim Vitesse_Montee_F As String '1 m.s-1
        Dim Vitesse_Montee_U As String '1 m.s-1
        Dim Vitesse_Montee_On As Boolean

        'Kr initial (From experimental data or quartic porous plate)
        Dim KrInit As Double
        Dim KrInit_F As String
        ' Contact angle
        Dim Theta_SI As Double 'Theta Contact Angle ( from capillary rise with core tube (°))
        Dim Theta_F As String
        Dim Theta_U As String
        'Interfacial tension between phases ( from capillary rise (N.m-1))
        Dim IFT_SI As Double '72,5x10-3  N.m-1 Delta_Pc = IFT * cos(theta) * SQRT(Porosite/permeability)
        Dim IFT_F As String
        Dim IFT_U As String
        'Capillary Number 
        Dim BondNumber_SI() As Double 'Capillary number (Double Array)
        Dim BondNumber_F As String
        Dim BondNumber_Bool As Boolean
        'Rapoport Number's : capillary number for every flowrate*viscosity
        Dim RapoportNumber_SI() As Double 'Capillary number (Double Array)
        Dim RapoportNumber_F As String
        Dim RapoportNumber_Bool As Boolean
        'Capillary Number calculated from pc initial (valid in 2 phases)
        Dim CapillaryNumber_SI() As Double 'Capillary number (Double Array)
        Dim CapillaryNumber_F As String
        Dim CapillaryNumber_Bool As Boolean
        'Capillary pressure calculated from the capillary number and a specific flowrate ratio (raport caracteristique Qref/Qnonref for capnumber)
        Dim CapillaryPressure_SI() As Double
        Dim CapillaryPressure_F As String
        Dim CapillaryPressure_U As String
        Dim CapillaryPressure_Bool As Boolean
        '-----------------------------------
        'Reinit 02.08.08 
        'Number of Bloctimes
        Dim BlocTime_Nb As Integer
        Dim BlocTime_Incremental As Boolean
        'Bloctime Data itself
        Dim BlocTime_ColT_F As String
        Dim BlocTime_ColS_F As String
        Dim BlocTime_ColR_F As String
        Dim BlocTime_ColP_F As String
        'Bloc Time Raw Data
        Dim BlocTime_1_SI() As Double 'Time
        '-----------------------------
        'Reinit - Remark : We chose to put the corrected values into the original not corrected field, and keep the old ones somewhere else , for backup in the file
        Dim BlocTime_1_NoCor_SI() As Double
        Dim BlocTime_1_Cor_SI() As Double
        'Reinit
        '------------------------------
        Dim BlocTime_2_SI() As Double 'Saturation In
        Dim BlocTime_3_SI() As Double 'Total flowrate
        Dim BlocTime_4_SI() As Double 'Flowrate water
        Dim BlocTime_5_SI() As Double 'Flowrate oil
        Dim BlocTime_6_SI() As Double 'Pressure differential
        '----------------------
        'Reinit
        Dim BlocTime_6_NoCor_SI() As Double
        Dim BlocTime_7() As Integer 'Status of Data
        '-----------------------------------
        Dim BlocTime_8_SI() As Double 'DeltaP Core = (PinNR+PinR)/2 - Pout
        Dim BlocTime_9_SI() As Double 'Pin ref
        Dim BlocTime_10_SI() As Double 'Pin non ref
        Dim BlocTime_11_SI() As Double 'Pout
        Dim BlocTime_12_SI() As Double 'Saturation
        'EOR
        Dim BlocTime_13_SI() As Double 'Pressure drop in the porous plate
        Dim BlocTime_UnitIFT As String 'Interfacial tension unit (N/m or dyne.cm-1)
        Dim BlocTime_UnitViscosity As String 'Interfacial tension unit (N/m or dyne.cm-1)
        Dim BlocTime_ColIFT_F As String
        Dim BlocTime_ColViscosity_F As String
        Dim BlocTime_EOR_Show_Cols As Boolean
        'Chemicals - Surfactant Concentration in EOR (wt% - mg/L-1 - kg.m-3 .....)
        Dim BlocTime_UnitC As String
        Dim BlocTime_ColC_F As String
        Dim EOR_enabled As Boolean

        Dim BlocTime_UnitTime As String 'Time  (s - min - Hour ....)
        Dim BlocTime_UnitPressure As String 'Pressure (bar - Pa - Psi......)
        Dim BlocTime_UnitSpeed As String 'Rotation speed
        Dim BlocTime_UnitRate As String 'Debit

        Dim BlocTime_1_Offset_SI As Double 'Time  Offset ( the time correspond to the injection of the first volume at time = 0, not the plotted value of time)
        Dim BlocTime_1_Offset_F As String

        'Duration of the test (in millilitre (ml), porevolume(PV) 
        Dim Duration_SI As Double 'Duration of the test 
        Dim BT_Time_F As String 'Duration of the test in time
        Dim BT_Time_U As String
        Dim BT_Time_SI As Double
        Dim BT_Vol_SI As Double
        Dim BT_Vol_F As String
        Dim BT_Vol_U As String
        'Outlet fluid composition (Corrected effluents /Consturbated effluents)
        Dim ExitFluid As String
        'Pressure External (Constant, Linear)
        Dim ExternalPressure_Constant As Boolean
        Dim ExternalPressure_F As String
        Dim ExternalPressure_Unit As String
        Dim ExternalPressure_SI As Double
        Dim ExternalPressure_hybrid_Unit As String
        Dim ExternalPressure_hybrid_r_F As String
        Dim ExternalPressure_hybrid_r_SI As Double
        Dim ExternalPressure_hybrid_n_F As String
        Dim ExternalPressure_hybrid_n_SI As Double
        'Atmospheric Pressure
        Dim Patm_F As String
        Dim Patm_Unit As String
        Dim Patm_SI As Double
        'Initial saturation type 
        Dim SatInit_Type As String
        Dim SatInit_Unit As String
        Dim SatInit_F As String
        Dim SatInit_SI As Double
        Dim SatImmobile_SI As Double
        Dim SatImmobile_U As String
        Dim SatImmobile_F As String

        'Injector Resistance
        Dim Resistance_In_SI As Double
        Dim Resistance_out_SI As Double
        Dim Resistance_In_F As String
        Dim Resistance_out_F As String

        'Porous plate data - 26.09.2017 - séparation flux fractionnaire et Modele Dhyaniki entre sections
        Dim PorousPlate_Type As String 'Dimension of the porous plate(s)
        ''' <summary>
        ''' VBFixedArray only sets the bounds that the Visual Basic file functions FileGet and
        ''' FilePut use for this array. It allocates nothing, so the array stays Nothing until
        ''' Initialize runs.
        ''' </summary>
        <VBFixedArray(1)> Dim PorousPlate_Length_SI() As Double
        <VBFixedArray(1)> Dim PorousPlate_Length_F() As String
        Dim PorousPlate_Length_U As String 'Dimension of the porous plate(s)
        <VBFixedArray(1)> Dim PorousPlate_Perm_SI() As Double
        <VBFixedArray(1)> Dim PorousPlate_Perm_F() As String
        Dim PorousPlate_Perm_U As String 'Permeability of the porous plate(s)

        'Porous plate data - 26.09.2017 - séparation flux fractionnaire et Modele Dhyaniki entre sections
        Dim Effluent_Ref As String 'Refine Fluid of the porous plate(s)
        Dim Effluent_NonRef As String 'Refine Fluid of the porous plate(s)

        ' 24.06.2011 - nouveau concept de volume mort de sortie Déjà implementé dans la version 6.0.x.x
        Dim Outlet_DeadVolume_Active As Boolean
        Dim Outlet_DeadVolume_SI As Double 'Dead volume in cm3
        Dim Outlet_DeadVolume_F As String
        Dim Outlet_DeadVolume_U As String

        ' 24.06.2011 - nouveau concept de volume mort d'entrée
        Dim Outlet_InitialFluid As String

        Dim Cor_Indices_Qvol() As Integer 'Flow rate indices  
        Dim Cor_Indices_Pressure() As Integer 'Pressure indices 
        'Correction of Core inlet and Outlet Volume with more than 1 DeadVolume
        Dim Cor_Inlet_Calculated As Boolean
        '---------------------------------------------------------------------
        'Feuille correction de rampe dynamique
        'Inlet
        Dim Cor_Inlet_DeadVolume_Active As Boolean
        Dim Cor_Inlet_DeadVolume_SI As Double
        Dim Cor_Inlet_DeadVolume_F As String
        Dim Cor_Inlet_DeadVolume_U As String

        Dim Cor_Inlet_LagTime_SI As Double
        Dim Cor_Inlet_LagTime_F As String
        Dim Cor_Inlet_LagTime_U As String
        'Outlet
        Dim Cor_Outlet_DeadVolume_Active As Boolean
        Dim Cor_Outlet_DeadVolume_SI As Double
        Dim Cor_Outlet_DeadVolume_F As String
        Dim Cor_Outlet_DeadVolume_U As String

        Dim Cor_Outlet_LagTime_SI As Double
        Dim Cor_Outlet_LagTime_F As String
        Dim Cor_Outlet_LagTime_U As String

        Dim Cor_Inlet_InitalFluid As String
        Dim Cor_Outlet_InitalFluid As String

        Dim Cor_NbPoints_QVol As Integer
        Dim Cor_NbPoints_Pressure As Integer

        Dim Cor_BT_Qref_Connu As Boolean
        Dim Cor_BT_Qref() As Double
        Dim Cor_BT_QnonRef_Connu As Boolean
        Dim Cor_BT_QnonRef() As Double
        Dim Cor_BT_Pin_Connu As Boolean
        Dim Cor_BT_Pin() As Double
        Dim Cor_BT_Pout_Connu As Boolean
        Dim Cor_BT_Pout() As Double
        Dim Cor_BT_DP_Connu As Boolean
        Dim Cor_BT_DP() As Double

        Dim Cor_BT_Omega_Connu As Boolean
        Dim Cor_BT_Omega() As Double

        'Inertial resistance
        Dim beta_Ref_SI As Double
        Dim beta_Ref_U As String
        Dim beta_Ref_F As String
        Dim B_Ref As Double
        Dim B_Ref_F As String
        Dim beta_NonRef_SI As Double
        Dim beta_NonRef_U As String
        Dim beta_NonRef_F As String
        Dim B_NonRef As Double
        Dim B_NonRef_F As String
        Dim B_Or_beta_Input As Integer
        Dim Inertial_Visible As Boolean

        'ElectroResistivity
        Dim Psensor_Max As Integer 'Number of Pressure sensors
        ''' <summary>
        ''' Psensor_x holds Integer values, so any distance stored here is a whole number. The
        ''' attribute gives it two slots, at indices 0 and 1.
        ''' </summary>
        <VBFixedArray(1)> Dim Psensor_x() As Integer 'distancxe of each pressure sensor

        Dim RI_Electrodes_Max As Integer
        Dim RI_Rload_In As Boolean
        ''' <summary>
        ''' Two Boolean slots, at indices 0 and 1, once Initialize has run.
        ''' </summary>
        <VBFixedArray(1)> Dim RI_Rcontact() As Boolean

        Dim RI_Temperature As Boolean
        Dim RI_nlaw As Integer
        Dim RI_nParam As Integer
        ''' <summary>
        ''' RI_Param_F below uses the same 3 x 3 bounds, so an entry here and its entry there share
        ''' indices.
        ''' </summary>
        <VBFixedArray(2, 2)> Dim RI_Param(,) As Double
        <VBFixedArray(2, 2)> Dim RI_Param_F(,) As String
        Dim RI_law As Integer
        Dim RI_Num_Eps As Double
        Dim RI_Num_Nmax As Integer
        Dim RI_CurrentFromData As Boolean
        Dim RI_Current_SI As Double
        Dim RI_Current_F As String
        Dim RI_Current_U As String
        Dim RI_Current_Saturated_SI As Double
        Dim RI_Current_Saturated_F As String
        Dim RI_Current_Saturated_U As String
        Dim RI_RloadFromData As Boolean
        Dim RI_Rload_SI As Double
        Dim RI_Rload_F As String
        Dim RI_Rload_U As String
        Dim RI_Rload_Saturated_SI As Double
        Dim RI_Rload_Saturated_F As String
        Dim RI_Rload_Saturated_U As String
        Dim RI_VpowerFromData As Boolean
        Dim RI_Vpower_SI As Double
        Dim RI_Vpower_F As String
        Dim RI_Vpower_U As String
        Dim RI_Vpower_Saturated_SI As Double
        Dim RI_Vpower_Saturated_F As String
        Dim RI_Vpower_Saturated_U As String

        Dim RI_Tag As String

        ''' <summary>
        ''' Allocates the VBFixedArray fields with the same upper bounds as their attributes, so
        ''' keep each ReDim in step with its attribute when either one changes. ReDim without
        ''' Preserve throws away the old contents, so calling this on a filled structure clears
        ''' these arrays.
        ''' </summary>
        Sub Initialize()
            ' An upper bound of 1 gives two elements, at indices 0 and 1. The same holds for the
            ' next five arrays.
            ReDim PorousPlate_Length_SI(1)
            ReDim PorousPlate_Length_F(1)
            ReDim PorousPlate_Perm_SI(1)
            ReDim PorousPlate_Perm_F(1)
            ReDim Psensor_x(1)
            ReDim RI_Rcontact(1)
            ' Bounds (2, 2) give a 3 x 3 array of nine elements, for both RI_Param and RI_Param_F.
            ReDim RI_Param(2, 2)
            ReDim RI_Param_F(2, 2)

        End Sub

        ' Default routine
        Public Function Clone() As Object Implements ICloneable.Clone
            ' Same copy as TwoPhaseFlow_Def.Clone. If Initialize never ran, the VBFixedArray
            ' fields are Nothing and stay Nothing in the clone. After Initialize they are copied
            ' as new arrays.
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

    ''' <summary>
    ''' Simulation state and results. Only beta is sized by Initialize; every other array here is
    ''' Nothing until it is assigned.
    ''' </summary>
    Structure TPF_Simul_Def
        Implements ICloneable

        'Definition if the Flow Profil has been defined by user
        Dim Validated As Boolean

        Dim Numerical_Type As String ' in (Linear_Explicit, Log Exp , Power_Explicit, Linear_implicit )
        Dim Debug_Window As Boolean
        Dim Debug_F As String

        Dim Modif As Boolean

        Dim VarSat_Max As Double 'Temporary Variable for Saturation and time
        Dim Dt_Min As Double 'Minimum time between 2 iterations

        Dim Dt_Max As Double 'Maximum time step
        Dim SatInit_Adim As Double 'Core initial Saturation
        Dim Delta_Sat_Maille As Double 'Delta Saturation between 2 adjacent cells
        Dim DimTab_Profil As Integer 'Outside Dimension of the profil , either the S or the Sfin
        Dim Tab_Profil(,) As Double 'Saturaton's Profil and Pressure derivate (2xN)
        Dim Vect_Entree() As Double 'Input Saturation , 0 or 1 if Saturation in Saturation out
        Dim Vect_Sortie() As Double 'Output Saturation, 0 or 1 si Saturation out Saturation in
        Dim Flag_Antiblocage_n As Boolean
        Dim Flag_Antiblocage_r As Boolean
        Dim Pc_Nul As Boolean 'Only native Fluid
        'Flag Breakthrough because Simulation is executed before Experimental Procedure
        Dim Breakthrough As Boolean
        Dim SPc0 As Double  'Saturation at which thte capillary pressure is nul
        Dim S_sortie_hybrid As Double 'For flot formulation in the case of biphasèique flow
        Dim Result_NbPoints_Acquis As Integer
        Dim Premier_Passage As Boolean 'True if the first pass
        Dim Code_Debug As Integer

        Dim Volsorti_NonRefFluid_SI As Double 'm3
        Dim Volsorti_RefFluid_SI As Double 'm3
        Dim Volentre_NonRefFluid_SI As Double 'm3
        Dim Volentre_RefFluid_SI As Double 'm3
        Dim Sat_Moy_SI As Double '[m]
        Dim VolSortiTubing_NonRefFluid_SI As Double 'm3
        Dim VolSortiTubing_RefFluid_SI As Double 'm3

        Dim DeadVolume_HistoryMatrix_SI(,) As Double 'Table of dead volume and time flushing 

        'Result Value array 
        Dim Result_Time() As Double
        Dim Result_vs_Time(,) As Double
        'TemporaryFunction to generate
        Dim Result_SatProfRef(,) As Double

        'TemporaryFunction to generate
        Dim Result_SatProfNonRef(,) As Double
        Dim Result_PressProf(,) As Double
        Dim Result_PressProf_Ref(,) As Double
        Dim Result_PressProf_NonRef(,) As Double

        Dim Result_Space() As Double

        Dim Result_CProf(,,) As Double 'Concentration Profil for formulation used in EOR

        Dim Result_NcProf(,) As Double 'Table of Alkalicity Profil in Chemical formulation
        Dim Temps_NbparBT As Integer
        Dim Temps_Nb_BT As Integer
        Dim Temps_Nb_Total As Integer

        Dim Temps_Result_Type As String
        Dim Temps_Result_DataNb As Integer

        'Array to all results
        Dim Optim_Temps_SI() As Double ' Computed Times in s
        Dim Optim_Data_Dim As Int16 'Dimension = 9 :
        'S (1) (adim)
        'Pov (2) (adim)
        'Pc (3) (adim)
        'dP/dPV (4) (adim)
        'dPc/dS (5) (adim)
        'Qsat (6) (adim)
        'Q_Nav (7) (adim)
        'Q_Nun (8) (adim)
        'Q_Pc (9) (adim)
        'Driving Pressure (10) (adim)
        'Chemical tension (11) (adim)
        'Gravity Pressure (12) (adim)
        'Total Pressure (13) (adim)
        'In (adim )
        Dim Optim_Data_SI(,) As Double 'Data available in SI
        Dim Optim_Data_Codes(,) As Boolean

        'Data array Calculated
        Dim Optim_RefSaturationProfils_SI(,) As Double 'Reference Saturation profile for Gas Chromato
        Dim Optim_NonRefSaturationProfils_SI(,) As Double 'NonReferenceSaturation profile for Gas Chromato
        Dim Optim_RefPressureProfils_SI(,) As Double 'Ref Pressure profile for Gas Chromato
        Dim Optim_NonRefPressureProfils_SI(,) As Double 'NonRefPressure profile for Gas Chromato
        Dim Optim_RefSaturationProfils_Codes(,) As Boolean 'Ref Saturation profile code for Gas Chromato
        Dim Optim_NonRefSaturationProfils_Codes(,) As Boolean 'NonRefSaturation profile codes for Gas Chromato
        Dim Optim_RefPressureProfils_Codes(,) As Boolean 'Ref Pressure profil codes for Gas Chromato
        Dim Optim_NonRefPressureProfils_Codes(,) As Boolean 'NonRefPressure profil code for Gas Chromato 

        Dim BT_Courant As Integer
        Dim StepDt As Boolean 'Flag , if false first step of simulation, true if it's going on
        Dim Dt_Courant As Double
        Dim Dt_Target As Double
        Dim Dt_Ajuste_SI As Double
        Dim Dt_Ajuste As Double
        Dim Temps_Courant_Simul As Double
        Dim Temps_Courant_Reel As Double
        Dim Entree_Type As String 'in (fixe , pump , rectilinear...)
        Dim Sortie_Type As String ' out (fixe , pump , ...)
        Dim Maille_Type As String 'Irregular sampling
        Dim Sortie_Pc0 As Boolean
        Dim Pexterne_In_Impose As Double ' Imposed external inlet pressure 
        Dim Pexterne_Out_Impose As Double ' Imposed external outlet pressure
        Dim Pexterne_Out_hybrid_r_Impose As Double
        Dim Pexterne_Out_hybrid_n_Impose As Double

        Dim Pexterne_In_Calcule As Double 'Calculated external inlet pressure
        Dim Pexterne_Out_Calcule As Double 'Calculated external outlet pressure
        Dim Pexterne_Out_hybrid_r_Calcule As Double
        Dim Pexterne_Out_hybrid_n_Calcule As Double

        Dim Resistance_In As Double 'Inlet resistance to subtract from the computed average pressure
        Dim Resistance_Out As Double 'Outlet resistance to add to the computed average pressure

        Dim Nb_Mailles As Integer 'Number of cells 

        Dim Q_Total_t As Double 'Total flowrate
        Dim Q_Total_t_plus As Double 'Total flowrate integrated over time
        Dim DimVect_KrPc As Integer 'Dim Vector Kr a nd Pc
        Dim Vect_S_Pc(,) As Double 'Array (Pc & Saturation & dPc/dS)
        Dim Vect_Pc_S(,) As Double 'Array (Pc, Saturation versus the log(-Pc)
        Dim Vect_dPc_dS(,) As Double 'Array dPc/dS for chromatographic formulation
        Dim Vect_Lambda_S_NonRef() As Double 'analytical mobilty , lambda, for each component , as function of S
        Dim Vect_Lambda_S_Ref() As Double 'Lambda for each referencefluid as function of S
        Dim Vect_dLambda_dS_Ref() As Double 'dLambda/dS for each referencefluid as function of S
        Dim Vect_dLambda_dS_NonRef() As Double 'dLambda/ds for each NonReference as function of S
        Dim Duration_Sim_SI As Double 'Duration of the time step of integration 
        Dim Duration_Cor_SI As Double 'Durations given from the file
        Dim Duration_Cor_F As String
        Dim Duration_Cor_U As String
        Dim Duration_Cor_From_BT As Boolean
        Dim Temperature_Constante As Boolean 'True if the temperature is constant or at 2 values ( first and last)
        Dim Vect_Input_Time_Nb_par_BT As Integer
        Dim Vect_Input_Time_Nb_total As Integer

        '''''''''''''''''''''''''''''''''''''
        'Other Vector as function of time 
        Dim Vect_Input_Time_Temperature() As Double 'Array of temperature
        Dim Vect_Input_Time_Viscosity_Ref() As Double 'Array of viscosity reference
        Dim Vect_Input_Time_Viscosity_NonRef() As Double 'Array of viscosity Non reference
        Dim Vect_Input_Time_Density_Ref() As Double 'Array density reference
        Dim Vect_Input_Time_Density_NonRef() As Double 'Array density Non Reference

        'Time and core inlet and outlet Pressure 

        Dim Vect_Input_Time_Pext_In() As Double 'External Inlet pressure at time 
        Dim Vect_Input_Time_Pext_Out() As Double 'External Outlet pressure at time
        ''' <summary>
        ''' The elements are typed Object, so Clone copies the array but not the objects it holds.
        ''' </summary>
        Dim Vect_input_time_Pext_hybrid_r_out() As Object
        Dim Vect_input_time_Pext_hybrid_n_out() As Object

        Dim Input_Pext_Out_Constant As Boolean 'Flag for constant outlet pressure
        'Timeflowrate (Only in flowrate cases)
        Dim Vect_Input_Time_QRef_In() As Double 'Inlet Reference Rate at time  (m3.s-1)
        Dim Vect_Input_Time_QNonRef_In() As Double 'Inlet Non Reference Rate time  (m3.s-1)
        Dim Vect_Input_Time_VolRef_In() As Double 'Inlet Reference Volume Velocity at name (m.s-1)
        Dim Vect_Input_Time_VolNonRef_In() As Double 'Inlet Non reference volume Velocity at name (m.s-1)
        Dim Vect_Input_Time_Potential_Ref() As Double 'Reference potential Vector
        Dim Vect_Input_Time_Potential_NonRef() As Double 'Non Reference potentailVector
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        'Heterogeneity (Homogeneous,Layers,double Layers,Stratificié) See more iin (mod_Layer)
        Dim Heterogeneity As String

        'Hysteresis phenomena 
        Dim Hysteresis As Boolean

        Dim iDir() As Integer 'Direction (1) for imbibition displacement, (-1) for drainage condition for each block time

        ''' <summary>
        ''' Two slots, at indices 0 and 1, once Initialize has run. Clone copies this array when it
        ''' is not Nothing.
        ''' </summary>
        <VBFixedArray(1)> Dim beta() As Double

        Dim inertial As Boolean 'Non darcy condition (boolean)

        'Variables pour la resistivite
        Dim Psensors_Nb As Integer 'Number of pressureSensor (equal to number of pressure zones)
        Dim Psensors_I() As Integer 'Psensor indice
        Dim RI_Sw_Nb As Integer 'Number of Switch
        Dim RI_Sw_I() As Integer
        Dim RI_Sw_x_SI() As Double 'Abscissa of the location of the pressure switches (m)

        'variable pour EOR
        Dim BlocTime_EOR As Boolean
        Dim BlocTime_EOR_IFT As Boolean 'IFT or Viscosity variation in input
        Dim BlocTime_EOR_Ref As Boolean 'Reference Variation
        Dim BlocTime_EOR_NonRef As Boolean 'NonReference Variation

        Sub Initialize()
            ReDim beta(1)

        End Sub


        Public Function Clone() As Object Implements ICloneable.Clone
            ' Same copy as TwoPhaseFlow_Def.Clone. Every result and profile array that is not
            ' Nothing is duplicated, so cloning a structure that holds simulation output copies
            ' all of that output. Vect_input_time_Pext_hybrid_r_out and
            ' Vect_input_time_Pext_hybrid_n_out are Object arrays, so the clone gets new arrays
            ' that point at the same element objects.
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

    'capillary pressure array
    Structure CapPressure_Def
        'Saturation Points ( on saturation grid)
        Implements ICloneable


        'Definition if the function has been defined by user
        Dim Validated As Boolean

        Dim Nul As Boolean 'True if capillary pressure inputted or calculated is nul
        Dim Sat_U As String
        Dim Sat_Min_F As String
        Dim Sat_Max_F As String

        'Parameters of true capillary pressure fit
        Dim LogS_Pressure_U As String
        Dim LogS_A_F As String
        Dim LogS_B_F As String
        Dim LogS_Eps_F As String

        Dim LogBeta_Pressure_U As String
        Dim LogBeta_Po_F As String
        Dim LogBeta_Pt_F As String
        Dim LogBeta_beta_F As String
        Dim LogBeta_So_SI As Double
        Dim LogBeta_So_F As String
        Dim LogBeta_Amott_SI As Double
        Dim LogBeta_Amott_F As String

        ' IntergranularPressure - July 2021
        Dim Int_SI As Double
        Dim Int_F As String

        'Define default routine error
        Public Function Clone() As Object Implements ICloneable.Clone
            ' Same copy as TwoPhaseFlow_Def.Clone. This structure has only Boolean, Double and
            ' String fields, so the clone shares nothing mutable with the source.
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

    Structure TPF_Optim_Def
        Implements ICloneable

        'Self
        Dim Enabled As Boolean
        Dim Memory_Nb As Integer
        Dim Memory_Length As Integer
        Dim Memory_Index As Integer
        Dim Memory_Name() As String
        Dim Memory_Param(,) As Double

        'ExitType 'This is how the optimization program exit, might be the way you originaly dealt with it
        Dim ExitType As String

        'saturation memory
        Dim KrRef_SatMin_Save As Double
        Dim KrRef_Satmax_Save As Double
        Dim KrNonRef_SatMin_Save As Double
        Dim KrNonRef_Satmax_Save As Double
        Dim Pc_SatMin_Save As Double
        Dim Pc_SatMax_Save As Double

        Dim KrRef_AnalyticalType_Save As String
        Dim KrNonRef_AnalyticalType_Save As String
        Dim Pc_AnalyticalType_Save As String

        Dim Sat_U As String
        Dim SatMin_Fit As Boolean
        Dim SatMin_Initial_SI As Double
        Dim SatMin_Initial_F As String
        Dim SatMin_Final_SI As Double
        Dim SatMin_Final_F As String

        Dim SatMax_Fit As Boolean
        Dim SatMax_Initial_SI As Double
        Dim SatMax_Initial_F As String
        Dim SatMax_Final_SI As Double
        Dim SatMax_Final_F As String

        Dim Ref_KrMax_Fit As Boolean
        Dim Ref_KrMax_Initial_SI As Double
        Dim Ref_KrMax_Initial_F As String
        Dim Ref_KrMax_Final_SI As Double
        Dim Ref_KrMax_Final_F As String

        Dim NonRef_KrMax_Fit As Boolean
        Dim NonRef_KrMax_Initial_SI As Double
        Dim NonRef_KrMax_Initial_F As String
        Dim NonRef_KrMax_Final_SI As Double
        Dim NonRef_KrMax_Final_F As String

        Dim Ref_Power_Alpha_Fit As Boolean
        Dim Ref_Power_Alpha_Initial_SI As Double
        Dim Ref_Power_Alpha_Initial_F As String
        Dim Ref_Power_Alpha_Final_SI As Double
        Dim Ref_Power_Alpha_Final_F As String

        Dim NonRef_Power_Alpha_Fit As Boolean
        Dim NonRef_Power_Alpha_Initial_SI As Double
        Dim NonRef_Power_Alpha_Initial_F As String
        Dim NonRef_Power_Alpha_Final_SI As Double
        Dim NonRef_Power_Alpha_Final_F As String

        Dim Ref_ModPower_Alpha_Fit As Boolean
        Dim Ref_ModPower_Alpha_Initial_SI As Double
        Dim Ref_ModPower_Alpha_Initial_F As String
        Dim Ref_ModPower_Alpha_Final_SI As Double
        Dim Ref_ModPower_Alpha_Final_F As String

        Dim NonRef_ModPower_Alpha_Fit As Boolean
        Dim NonRef_ModPower_Alpha_Initial_SI As Double
        Dim NonRef_ModPower_Alpha_Initial_F As String
        Dim NonRef_ModPower_Alpha_Final_SI As Double
        Dim NonRef_ModPower_Alpha_Final_F As String

        Dim Ref_ModPower_H_Fit As Boolean
        Dim Ref_ModPower_H_Initial_SI As Double
        Dim Ref_ModPower_H_Initial_F As String
        Dim Ref_ModPower_H_Final_SI As Double
        Dim Ref_ModPower_H_Final_F As String

        Dim NonRef_ModPower_H_Fit As Boolean
        Dim NonRef_ModPower_H_Initial_SI As Double
        Dim NonRef_ModPower_H_Initial_F As String
        Dim NonRef_ModPower_H_Final_SI As Double
        Dim NonRef_ModPower_H_Final_F As String

        Dim Ref_ModPower_V_Fit As Boolean
        Dim Ref_ModPower_V_Initial_SI As Double
        Dim Ref_ModPower_V_Initial_F As String
        Dim Ref_ModPower_V_Final_SI As Double
        Dim Ref_ModPower_V_Final_F As String

        Dim NonRef_ModPower_V_Fit As Boolean
        Dim NonRef_ModPower_V_Initial_SI As Double
        Dim NonRef_ModPower_V_Initial_F As String
        Dim NonRef_ModPower_V_Final_SI As Double
        Dim NonRef_ModPower_V_Final_F As String


        Dim Ref_LET_L_Fit As Boolean 'Used for both Corey and Fractional flow analytical type
        Dim Ref_LET_L_Initial_SI As Double
        Dim Ref_LET_L_Initial_F As String
        Dim Ref_LET_L_Final_SI As Double
        Dim Ref_LET_L_Final_F As String

        Dim NonRef_LET_L_Fit As Boolean
        Dim NonRef_LET_L_Initial_SI As Double
        Dim NonRef_LET_L_Initial_F As String
        Dim NonRef_LET_L_Final_SI As Double
        Dim NonRef_LET_L_Final_F As String

        Dim Ref_LET_E_Fit As Boolean
        Dim Ref_LET_E_Initial_SI As Double
        Dim Ref_LET_E_Initial_F As String
        Dim Ref_LET_E_Final_SI As Double
        Dim Ref_LET_E_Final_F As String

        Dim NonRef_LET_E_Fit As Boolean
        Dim NonRef_LET_E_Initial_SI As Double
        Dim NonRef_LET_E_Initial_F As String
        Dim NonRef_LET_E_Final_SI As Double
        Dim NonRef_LET_E_Final_F As String

        Dim Ref_LET_T_Fit As Boolean
        Dim Ref_LET_T_Initial_SI As Double
        Dim Ref_LET_T_Initial_F As String
        Dim Ref_LET_T_Final_SI As Double
        Dim Ref_LET_T_Final_F As String

        Dim NonRef_LET_T_Fit As Boolean
        Dim NonRef_LET_T_Initial_SI As Double
        Dim NonRef_LET_T_Initial_F As String
        Dim NonRef_LET_T_Final_SI As Double
        Dim NonRef_LET_T_Final_F As String

        ''Positive or monotonous relative permeability curves
        Dim Kr_Monotonous As Boolean
        Dim Kr_Positif As Boolean
        'Positive monotonous capillary pressure
        Dim Pc_Monotonous As Boolean
        Dim Pc_U As String

        Dim Pc_LogBeta_Po_Fit As Boolean
        Dim Pc_LogBeta_Po_Initial_SI As Double
        Dim Pc_LogBeta_Po_Initial_F As String
        Dim Pc_LogBeta_Po_Final_SI As Double
        Dim Pc_LogBeta_Po_Final_F As String

        Dim Pc_LogBeta_Pt_Fit As Boolean
        Dim Pc_LogBeta_Pt_Initial_SI As Double
        Dim Pc_LogBeta_Pt_Initial_F As String
        Dim Pc_LogBeta_Pt_Final_SI As Double
        Dim Pc_LogBeta_Pt_Final_F As String

        Dim Pc_LogBeta_Beta_Fit As Boolean
        Dim Pc_LogBeta_Beta_Initial_SI As Double
        Dim Pc_LogBeta_Beta_Initial_F As String
        Dim Pc_LogBeta_Beta_Final_SI As Double
        Dim Pc_LogBeta_Beta_Final_F As String

        Dim Pc_LogBeta_So_Fit As Boolean
        Dim Pc_LogBeta_So_Initial_SI As Double
        Dim Pc_LogBeta_So_Initial_F As String
        Dim Pc_LogBeta_So_Final_SI As Double
        Dim Pc_LogBeta_So_Final_F As String

        Dim PcLET_Forced_L_Fit As Boolean
        Dim PcLET_Forced_L_Initial_SI As Double
        Dim PcLET_Forced_L_Initial_F As String
        Dim PcLET_Forced_L_Final_SI As Double
        Dim PcLET_Forced_L_Final_F As String

        Dim PcLET_Forced_E_Fit As Boolean
        Dim PcLET_Forced_E_Initial_SI As Double
        Dim PcLET_Forced_E_Initial_F As String
        Dim PcLET_Forced_E_Final_SI As Double
        Dim PcLET_Forced_E_Final_F As String

        Dim PcLET_Forced_T_Fit As Boolean
        Dim PcLET_Forced_T_Initial_SI As Double
        Dim PcLET_Forced_T_Initial_F As String
        Dim PcLET_Forced_T_Final_SI As Double
        Dim PcLET_Forced_T_Final_F As String

        Dim PcLET_Spontaneous_L_Fit As Boolean
        Dim PcLET_Spontaneous_L_Initial_SI As Double
        Dim PcLET_Spontaneous_L_Initial_F As String
        Dim PcLET_Spontaneous_L_Final_SI As Double
        Dim PcLET_Spontaneous_L_Final_F As String

        Dim PcLET_Spontaneous_E_Fit As Boolean
        Dim PcLET_Spontaneous_E_Initial_SI As Double
        Dim PcLET_Spontaneous_E_Initial_F As String
        Dim PcLET_Spontaneous_E_Final_SI As Double
        Dim PcLET_Spontaneous_E_Final_F As String

        Dim PcLET_Spontaneous_T_Fit As Boolean
        Dim PcLET_Spontaneous_T_Initial_SI As Double
        Dim PcLET_Spontaneous_T_Initial_F As String
        Dim PcLET_Spontaneous_T_Final_SI As Double
        Dim PcLET_Spontaneous_T_Final_F As String

        Dim PcLET_Pmax_Fit As Boolean
        Dim PcLET_Pmax_Initial_SI As Double
        Dim PcLET_Pmax_Initial_F As String
        Dim PcLET_Pmax_Final_SI As Double
        Dim PcLET_Pmax_Final_F As String

        Dim PcLET_Pmin_Fit As Boolean
        Dim PcLET_Pmin_Initial_SI As Double
        Dim PcLET_Pmin_Initial_F As String
        Dim PcLET_Pmin_Final_SI As Double
        Dim PcLET_Pmin_Final_F As String

        Dim PcLET_Pt_Fit As Boolean
        Dim PcLET_Pt_Initial_SI As Double
        Dim PcLET_Pt_Initial_F As String
        Dim PcLET_Pt_Final_SI As Double
        Dim PcLET_Pt_Final_F As String

        Dim PcLET_Sws_SI As Double
        Dim PcLET_Sws_F As String

        'Optimization points not included in Lundell equation , They can be fitted in empirical functions
        Dim OptimPoints_Initial_SI(,) As Double
        Dim OptimPoints_Initial_F() As String
        Dim OptimPoints_Final_SI(,) As Double
        Dim OptimPoints_Final_F() As String

        Dim Fit_Nb_HM As Integer

        'Used for history matching for coreflood inverse problem 
        Dim Error_Data_SI() As Double
        Dim Error_Data_F() As String

        Dim Error_Total_SI As Double
        Dim Error_Total_F As String

        Dim Error_RefSaturationProfils_SI As Double
        Dim Error_NonRefSaturationProfils_F As String

        Dim Error_NonRefSaturationProfils_SI As Double
        Dim Error_RefSaturationProfils_F As String

        Dim Error_RefPressureProfils_SI As Double
        Dim Error_RefPressureProfils_F As String

        Dim Error_NonRefPressureProfils_SI As Double
        Dim Error_NonRefPressureProfils_F As String

        'To build reference table, match information and array total
        Dim Ref_Table() As Integer 'Information  matching between Ref_Table finale et Norm

        Dim Norm_Default() As Double
        Dim Norm_Customized() As Double  'for normalization of the borns
        Dim Low_Default() As Double
        Dim Low_Customized() As Double 'Borns min and max (0 si variable libre)
        Dim Up_Default() As Double 'Borns min and max (0 si variable libre)
        Dim Up_Customized() As Double 'Borns min and max (0 si variable libre)

        Dim Low_Customized_F() As String 'Borns min and max (0 if no free Variable)
        Dim Up_Customized_F() As String 'Borns min and max (0 if no free Variable)


        'Fit on data
        Dim Fit_Data() As Boolean
        Dim Indice_Data() As Integer
        Dim Weight_Data() As Double
        Dim FitPts_Data() As Boolean ' True if fiting on this datopoint, 
        'Fitting Boolean
        Dim Fit_RefSaturationProfils As Boolean
        Dim Fit_NonRefSaturationProfils As Boolean
        Dim Fit_RefPressureProfils As Boolean
        Dim Fit_NonRefPressureProfils As Boolean

        'Weight for each of the partialerror ( number between 0 and 1)
        Dim Weight_RefSaturationProfils As Double
        Dim Weight_NonRefSaturationProfils As Double
        Dim Weight_RefPressureProfils As Double
        Dim Weight_NonRefPressureProfils As Double

        ' Boolean for no interpolation Error
        Dim FitPoints_RefSaturationProfils As Boolean 'True to compute error on reference Saturation profiles at SectionVirtual_All
        Dim FitPoints_NonRefSaturationProfils As Boolean 'True to compute error on non reference Saturation profiles at SectionsVirtual_all
        Dim FitPoints_RefPressureProfils As Boolean 'True to compute error on reference pressure profiles at SectionVirtual additional
        Dim FitPoints_NonRefPressureProfils As Boolean 'True to compute error on non reference pressure profiles at SetionVirtual_additional

        Dim NbTotal_Fit As Integer

        Dim Gradient As Double
        Dim MaxIter As Integer
        Dim MaxFunction As Integer
        Dim Accuracy As Double
        Dim Temps_NbparBT As Integer
        Dim CT_NbPoints As Integer
        Dim Fit_Scalefactor As Double

        'Parameters default

        Dim Parameters_default As Boolean
        Dim Gradient_def As Double
        Dim MaxIter_def As Integer
        Dim MaxFunction_def As Integer
        Dim Accuracy_def As Double
        Dim CT_NbPoints_def As Integer
        Dim Fit_Scalefactor_def As Double
        Dim Accuracy_F As String
        Dim Fit_Scalefactor_F As String
        Dim Gradient_F As String

        Dim PremierPassage As Boolean
        Dim Optim_On_All_BT As Boolean
        Dim Optim_On_BT() As Boolean
        Dim Solver As String
        Dim Solver_def As String

        Public Function Clone() As Object Implements ICloneable.Clone
            ' Same copy as TwoPhaseFlow_Def.Clone. The array fields here hold Double, Integer,
            ' Boolean or String, so the one-level array copies give a clone whose arrays can be
            ' changed without touching the source.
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

    Structure RelPerm_Def
        Implements ICloneable

        'Definition if the function has been defined by user
        Dim Validated As Boolean

        'Analytic type of relative permeability
        Dim Type As String 'Possible to choose analytic model for flow rate ratio related to saturation

        Dim FlagNeg As Boolean

        'Define Unit, Variable and Smin/Smax in Problem form 
        Dim Sat_U As String

        Public Function Clone() As Object Implements ICloneable.Clone
            ' Same copy as TwoPhaseFlow_Def.Clone. Only Boolean and String fields are present, so
            ' the clone is independent.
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


        'Important: Type de fonction for relative permeabilities needed to name analytical functions
        'stored in module Corefloodstoned
        'Warning Use definition as Type 
    End Structure

    Structure KrSS_Def
        Implements ICloneable

        Dim CalculSat As String 'Fixed Satründ Fixed Q , Qdata, P data

        'Data points Defintion
        Dim NbPoints As Integer 'Nombre de points
        Dim NbPoints_2 As Integer ' Nombre de colonnes en plus

        'Number of columns
        Dim NbPoints_CW As Integer 'Nombre de colonness
        'Arrayof dimension (NbPoints, NbPoints_2)
        Dim Values_Rate_SI(,) As Double

        'Arrayof Value of the Pressure drop (DP in Pa or bar or dP/dV in Pa.m-3...)

        'Definition of array Rates

        'Rate Reference
        Dim Values_DPV_SI(,) As Double
        Dim RateRef_U As String
        Dim RateRef_F As String
        Dim RateRef_CW As Integer
        'Rate Non Reference
        Dim RateNonRef_U As String
        Dim RateNonRef_F As String
        Dim RateNonRef_CW As Integer
        'Pressure drop (DP)
        Dim DP_U As String
        Dim DP_F As String
        Dim DP_CW As Integer
        'Saturation 
        Dim Effluent_U As String
        Dim Effluent_F As String
        Dim Effluent_CW As Integer

        Dim Sat_U As String
        Dim Sat_F As String
        Dim Sat_CW As Integer

        Dim SatInit_Unit As String
        Dim SatInit_F As String

        Public Function Clone() As Object Implements ICloneable.Clone
            ' Same copy as TwoPhaseFlow_Def.Clone. The two Double arrays are duplicated, so the
            ' clone's rates and pressure drops can be edited on their own.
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


    Structure JBN_CalculKr_Def
        Implements ICloneable

        ' Definition of the type of export
        Dim AskedCalculation As Boolean
        Dim Drainage As Boolean
        Dim ExperimentType As String

        Dim BreakthroughTime_SI As Double
        Dim SatInit_SI As Double

        'Interpolation parameters
        Dim NbPointsExport As Integer
        Dim NbPoints_Kr As Integer
        ' Log Scale for export
        Dim LogScale_Kr As Integer

        ' Use monotonuous conditions
        Dim Monotonuous As Integer
        Dim Positive_Kr As Integer
        Dim Positive_Nul As Integer

        'Friction factor distribution
        Dim NbPoints_fluxFrac As Integer
        Dim FluxFrac() As Double

        'Grid adptation
        Dim Reticule As Boolean
        Dim LastPoint_Time As Double
        Dim FirstPoint_Time As Double

        'Fit Limitation
        Dim TestPoints_VolNonRef As Boolean
        Dim TestPoints_QNonRef As Boolean
        Dim TestPoints_VolRef As Boolean
        Dim TestPoints_QRef As Boolean
        Dim TestPoints_DP As Boolean
        Dim TestPoints_Pin As Boolean
        Dim TestPoints_Pout As Boolean

        'Edge condition for kr/ s
        Dim LowerSat_Sat_Value As Double
        Dim LowerSat_Kr_Value As Double
        Dim LargerSat_Sat_Value As Double
        Dim LargerSat_Kr_Value As Double
        Dim LowerSat_Sat_Auto As Boolean
        Dim LowerSat_Kr_Auto As Boolean
        Dim LargerSat_Sat_Auto As Boolean
        Dim LargerSat_Kr_Auto As Boolean
        Dim LowerSat_Sat_F As String
        Dim LowerSat_Kr_F As String
        Dim LargerSat_Sat_F As String
        Dim LargerSat_Kr_F As String

        'Edge conditon for Pc/s
        Dim SatUnit As String

        Dim CstPressure_SI As Double
        Dim CstPressure_U As String
        Dim CstPressure_F As String

        Dim CstRate_SI As Double
        Dim CstRate_U As String
        Dim CstRate_F As String

        Dim Flag_Premier_Passage As Boolean
        Dim Warning_Breakthrough_Fait As Boolean

        'Interpolation method for display 'Choice between Quadrilaralg , Corey, exact
        Dim Affich_graph As Integer

        Public Function Clone() As Object Implements ICloneable.Clone
            ' Same copy as TwoPhaseFlow_Def.Clone. FluxFrac is a Double array, so it is duplicated
            ' rather than shared.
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

    Structure FracFlow_Def
        Implements ICloneable
        Dim NbPoints As Integer
        Dim Points() As Double
        Dim Analytical_Nb As Integer ' (1 or 2 or 3 for fF, Corey or LET 
        ''' <summary>
        ''' Worked example: by the rule on this line, NbPoints = 10 would leave 10 - 4 = 6 entries
        ''' in Analytical.
        ''' </summary>
        Dim Analytical() As Double 'parameters depending of the analytical typeDimension analycial = Nb point -4
        Dim Sat_Welge As Double 'Welge Saturation
        Dim FracFlow_Welge As Double 'Welge Saturation 
        Dim TgtWelge As Boolean '01.10.2009 Flag for showing Tangent to welge (for the reference case only)

        Public Function Clone() As Object Implements ICloneable.Clone
            ' Same copy as TwoPhaseFlow_Def.Clone. Points and Analytical are Double arrays and get
            ' their own copies.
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

    Structure PcCentri_def
        Implements ICloneable

        'Definition of the methode for capillary pressure curve calculation
        Dim Calcul_Type As String 'in/out
        Dim Calcul_NbPoints As Integer
        Dim AskedCalculation As Boolean

        'Contact point of capillary pressure on each side
        Dim FirstPoint_Sat_Auto As Boolean 'Flag to indicate we compute automaticly the sample saturation minimum (Sample_minimum)
        Dim FirstPoint_Sat_Given As Double 'Minimum saturation given when we set Auto is false 
        Dim FirstPoint_Sat_SI As Double
        Dim FirstPoint_Sat_F As String
        Dim FirstPoint_Pc_Auto As Boolean
        Dim FirstPoint_Pc_Given As Double
        Dim FirstPoint_Pc_SI As Double
        Dim FirstPoint_Pc_F As String
        Dim LastPoint_Sat_Auto As Boolean
        Dim LastPoint_Sat_Given As Double
        Dim LastPoint_Sat_SI As Double
        Dim LastPoint_Sat_F As String
        Dim LastPoint_Pc_Auto As Boolean
        Dim LastPoint_Pc_Given As Double
        Dim LastPoint_Pc_SI As Double
        Dim LastPoint_Pc_F As String
        Dim Forbes_Constrains As Boolean 'True to force result as function of Pc when Pc increasing

        'Calculation conditions
        Dim Option_Radial As Boolean '(True: radial / false: linear) 

        Dim N_Radial As Double 'integer power 
        Dim A0_radial As Double
        Dim A0_radial_F As String
        Dim b_radial As Double
        Dim b_radial_F As String

        'Splines
        Dim Splines_Nb_VisibleNoeuds As Integer 'Number of VisibleNoeuds
        Dim Splines_LogScale As Boolean
        Dim Splines_LogScale_Reverse As Boolean
        Dim Splines_Base As Double
        Dim Splines_Curvature As Boolean
        Dim Splines_Nb_FittingCurve As Integer 'Number of TruncatedCapillary Pressure points
        'EndPoints
        Dim EndPoints_Sat_U As String
        Dim EndPoints_Pc_U As String
        Dim P_seuil As Double '1.82 bar
        Dim S_Seuil As Double
        Dim SatInit As Double
        Dim SatInit_Cor As Double
        Dim PcInit As Double
        Dim PcInit_Cor As Double
        Dim SatFinal As Double
        Dim SatFinal_Cor As Double
        Dim PcFinal As Double
        Dim PcFinal_Cor As Double

        'Data points Capillary Pressure
        '6 relationships 
        'Hassler Brunner Local Exportation Drainage (Pinput-Rate or DPV for Pc(s) )
        Dim HB_Local_Nb As Integer 'Number of lines
        Dim HB_Local_Value(,) As Double ' S,Pc, dPIn/dPv, Q , Sat, Pint 
        Dim HB_Local_Cor_Nb As Integer
        ''' <summary>
        ''' The elements are typed Object, so a clone of this structure shares whatever each element
        ''' refers to with the source.
        ''' </summary>
        Dim HB_Local_Cor_Value(,) As Object 'Seuil and corrected values

        'HB Average 
        Dim HB_Average_Nb As Integer 'Number of Hassler Brunner point
        Dim HB_Average_Value(,) As Double ' S,Pc, Pp

        ' From Forbes backward formula drainage
        'Forbes Local drainage (Pinput-rate or DPV  for Pc(Sw))
        Dim Forbes_Local_Nb As Integer
        Dim Forbes_Local_Value(,) As Double
        Dim Forbes_Local_Cor_Nb As Integer
        Dim Forbes_Local_Cor_Value(,) As Double
        'Forbes_Cumul (Pinput or DPV  for Pc(Sjw))
        Dim Forbes_Average_Nb As Integer 'Number of Cumulated Forbes point
        Dim Forbes_Average_Value(,) As Double
        'Smothing with splines
        Dim Forbes_Local_Splines_Nb As Integer
        Dim Forbes_Local_Splines_Value(,) As Double

        ' Radial flow for the Centrifuge
        Dim Korder As Integer
        Dim NPoly As Integer ' Number of periods
        Dim PBreak() As Double
        Dim PCoef() As Double
        Dim Sample_Rmin As Double ' min radius of the core
        Dim Sample_Rmax As Double ' max radius of the core SpinThomasCorey als
        Dim Sample_Rplaque As Double 'Radius of the porous plate ( congruent centrifuge)
        Dim Coeff As Double 'Polynomial constants 
        Dim b As Double 'Coefficients polynomials

        Dim E As Double
        Dim FirstPassage As Boolean
        Dim H As Double
        Dim X0 As Double
        Dim Ampli As Double 'se sliders for correcting the shift

        'Pour modifier les deux parametres(pic , barette e et x0) du Volkoronsky
        Dim Fit_sur_DataPoints As Boolean
        Dim Cout As Double

        'Splines correction method
        Dim Splines_Correction_method As String

        'Este
        Dim Stop_Renamed As Boolean

        Public Function Clone() As Object Implements ICloneable.Clone
            ' Same copy as TwoPhaseFlow_Def.Clone. The Double arrays come out independent, but
            ' HB_Local_Cor_Value is an Object array, and its elements stay shared with the source.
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

    Structure KrCentri_def
        Implements ICloneable

        Dim Speed_Cor_Type As String 'Pression Non reference, Qtotal, Qnon reference, DPV Non reference, Deltap/deltap max
        Dim Speed_Correction As Boolean 'True quand l'on cherche a corriger les parametres de Pc
        Dim Calcul_NbPoints As Integer

        'Drainage Relative Permeability curve
        'Hagoor Kr Local
        Dim Hagoort_Kr_Nb_Points As Integer
        Dim Hagoort_Kr_Smin_SI As Double
        Dim Hagoort_Kr_Smin_F As String
        Dim Hagoort_Kr_Smax_SI As Double
        Dim Hagoort_Kr_Smax_F As String
        Dim Hagoort_Kr_Value(,) As Double
        'First Point De Hagoort pour satisfaire le critere de Forbes
        Dim Hagoort_Kr_FirstPoint As String
        Dim Hagoort_Kr_FirstPoint_SI As Double
        Dim Hagoort_Kr_FirstPoint_F As String
        '------------------------------------------------------------------------




        Dim Corey_Coeff As Double 'Parameters N of Corey's relation
        Dim Kr_0 As Double
        Dim Corey_Coeff_F As String
        Dim Kr_0_F As String


        Public Function Clone() As Object Implements ICloneable.Clone
            ' Same copy as TwoPhaseFlow_Def.Clone. Hagoort_Kr_Value is a Double array and is
            ' duplicated.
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

    Structure TPF_Numerical_def
        Implements ICloneable

        Dim CutOff_sat As Boolean 'Cut of on because of non comprehension of graph
        Dim delta_Sat As Double 'Pas d'impression du profil de sature
        Dim delta_Sat_F As String
        Dim Sat_Moy_F As String 'Moyenne Saturation's avant que le reservoir se vide

        Dim Eps_Zero_Q As Double 'Zero par rapport au debit 
        Dim Eps_Zero_Q_F As String

        Dim Dt_Init As Double 'Pas de temps from Sheet analytic solution
        Dim Dt_Init_F As String
        Dim Dt_Min As Double  'Pas de temps minimum
        Dim Dt_Min_F As String
        Dim Dt_Max As Double  'Pas de temps maximum
        Dim Dt_Max_F As String
        Dim theta As Double 'implicit for Imes caracteristic curves and Theta Madia, unstationnary, Newton
        Dim Theta_F As String
        Dim Nb_Maille As Integer  'Number of volume elements (for finite difference)
        Dim Nb_Iterations As Integer  'Number of iterations for characteristic curves
        Dim Solver As String 'Mode of equation resolution

        'Uniform or non uniform grid
        Dim Non_Uniform_Grid As Boolean
        Dim GridBase As Double
        Dim GridBase_F As String

        Public Function Clone() As Object Implements ICloneable.Clone
            ' Same copy as TwoPhaseFlow_Def.Clone. Only primitive and String fields are present,
            ' so the clone is independent.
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

    ''' <summary>
    ''' Call Initialize before use, because the VBFixedArray fields are Nothing on a new instance.
    ''' </summary>
    Structure TPF_KrPc_BackUp_def
        Implements ICloneable

        'Keep all defined properties to be able to load them in case of new simulation
        <VBFixedArray(2)> Dim InfoPproperties() As GEN_Definitions.InfoProperties
        'Kr_Momoire est stockke
        <VBFixedArray(1)> Dim Corey() As GEN_Definitions.POWERFIT
        ''' <summary>
        ''' Like Corey above, ModCorey and FctLet each get two slots, at indices 0 and 1, after
        ''' Initialize.
        ''' </summary>
        <VBFixedArray(1)> Dim ModCorey() As GEN_Definitions.MODPOWERFIT
        <VBFixedArray(1)> Dim FctLet() As GEN_Definitions.LETFIT

        Dim LogBeta As GEN_Definitions.LogBetaFit_Def

        ''' <summary>
        ''' Sizes the backup arrays to their VBFixedArray bounds: three entries (0 to 2) for
        ''' InfoPproperties, and two (0 to 1) each for Corey, ModCorey and FctLet.
        ''' </summary>
        Sub Initialize()
            ReDim InfoPproperties(2)
            ReDim Corey(1)
            ReDim ModCorey(1)
            ReDim FctLet(1)

        End Sub

        Public Function Clone() As Object Implements ICloneable.Clone
            ' Array.Clone copies InfoPproperties, Corey, ModCorey and FctLet one level deep.
            ' Value-type elements are copied, but reference-type elements, and any arrays held
            ' inside the elements, are shared with the source. LogBeta is not primitive, so Clone
            ' is called on it, and its type must provide a Clone member whenever the field is not
            ' Nothing.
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


    ' Variables structure for EOR
    Structure TPF_EOR_Def

        'Rock Matrix
        'Retention factor
        Dim Rm() As Double

        ''' <summary>
        ''' Unlike the other structures here, TPF_EOR_Def has no Clone. Assigning it copies only the
        ''' array references, so the copy and the source share Rm, Rm_F and every other array field.
        ''' </summary>
        Dim Rm_F() As String

        'Surfactant adsorption parameter
        ' attachement ratio of surfactant to PCharac
        Dim Pc_IFT_SI As Double 'Reference IFT in mN.m-1
        Dim Pc_IFT_F As String
        Dim Pc_IFT_U As String


        'Langmuir parameters ( maximum adsorption () and affinity K for surfactant)
        Dim Cmax() As Double 'Dimension Chemical number dimension SI :  mole.m-2
        Dim b() As Double 'dimension SI : m3.kg-1 to get Concentration in  kg.m-3
        Dim Cmax_SI() As Double 'Same in internal units
        Dim Cmax_F() As String
        Dim Cmax_U() As String

        Dim b_SI() As Double
        Dim b_F() As String
        Dim b_U() As String

        ''' <summary>
        ''' Worked example: following the formula on this line, with Dbulk = 2650 kg.m-3 and Phi =
        ''' 0.2, the value is 2650 * 0.8 / 0.2 = 10600.
        ''' </summary>
        Dim Rho_s As Double 'Density rock minus 1 (dimension m-3) Dbulk *(1-Phi)/Phi with Dbulk rock density(kg.m-3)
        Dim Rho_s_SI As Double
        Dim Rho_s_F As String
        Dim Rho_s_U As String

        'Resistance factor for component i = 1 plus Max adsorption (Cmaxi) times surface site density 
        Dim Fex() As Double 'for each specie
        Dim Fex_F() As String 'bool to show that the data for this variable is calculated


        Dim C_Calcul() As Boolean
        Dim C_initial_SI() As Double
        Dim C_initial_F() As String
        Dim C_initial_U() As String

        'Calculation of the profils ( used in all type of EOR formulation ( chemical, Gas, CO2, polymer )
        Dim Simul_EOR As Boolean
        'reference paramters


        Dim Reference_C As Double 'in(wt %, No Units) more likely to be used in formulation with C as volume fraction
        ''' <summary>
        ''' Worked example: with densities of 1000 kg.m-3 for the reference fluid and 800 kg.m-3 for
        ''' the non-reference fluid, the ratio is 1000 / 800 = 1.25.
        ''' </summary>
        Dim Reference_Density_Ratio As Double ' Rex = Ref_Dens / nonRefDens Non dimensional
        Dim Reference_IFT As Double ' IFT = 30 dynes.cm-1 = 0.03 N.m-1  reference.= kg/s-2 interfacial tension in N.m-1)
        Dim Sum_DeltaC As Double

        Dim DimTab_Profil As Integer 'Outside Dimension of the profil , either the S or the Sfin
        Dim Tab_Profil(,) As Double 'Saturaton's Profil and Pressure derivate (2xN)
        Dim Vect_Entree() As Double 'Input Saturation , 0 or 1 if Saturation in Saturation out
        Dim Vect_Sortie() As Double 'Output Saturation, 0 or 1 si Saturation out Saturation in


        'Calculate the different Vector with the different dimensions
        Dim DimVect_C As Integer
        Dim Vect_IFT_C() As Double 'Array of interfacial tension
        Dim Vect_Viscosity(,) As Double 'Array of Viscosity for each Species
        Dim Vect_S_Nc() As Double
        Dim Vect_Kr_max(,) As Double
        Dim Vect_Rk() As Double
        Dim Vect_Input_Time_C(,) As Double
        Dim N_Species As Integer

        Dim LS_SI As Double ' LS is the lower saturation point for permeability displacement load
        Dim LS_F As String
        Dim LS_U As String
        Dim HS_SI As Double ' HS is the higher saturation point for kr=ks
        Dim HS_F As String
        Dim HS_U As String

        'Extensive variables
        Dim Vect_DKrRef_HS_LS() As Double 'Function variation of Kr reference as function of S 
        Dim Vect_DKrNonRef_HS_LS() As Double 'Idem for non reference 
        Dim Vect_DPc_HS_LS() As Double ' difference of Capillary pressure 

        'Intensive variables
        Dim Vect_dDKrRef_dS() As Double 'Linear approximation on dkx/ds , First derivate of kr/Lambda for reference 
        Dim Vect_dDKrNonRef_dS() As Double 'Idem for Non References 
        Dim Vect_dDPc_dS() As Double ' derivative of Capillary pressure vs Saturation 

        Dim Vect_Weight_KrRef() As Double 'Weight on different vector Dkr
        Dim Vect_Weight_KrNonRef() As Double  'Weight on different vector Dkr
        Dim Vect_Weight_Pc() As Double 'Weight on different vector Pc
        'Bool on to include this point in calculation 
        Dim Weight_KrRef_Enabled As Boolean
        Dim Weight_KrNonRef_Enabled As Boolean
        Dim Weight_Pc_Enabled As Boolean

        'Implicit formulation as function of temperature, salinity and time 

        Dim Vect_vs_Sat(,) As Double

        'Table to change the parameteres from LS/HS/ kr/pc to adjust BT and kr and pc 
        Dim Calculation_from_HS_LS() As Boolean
        Dim Coef_Sal(,) As Double 'Coefficient containning , Ks,Ls,Hs or Lambda and pcharac
        Dim EOR_Type As String


    End Structure

    'Column indices of TPF_Simul.Tab_Profil, Vect_Entree and Vect_Sortie, as the solvers read them
    '(n = non-reference fluid, r = reference fluid)
    Enum TPF_Var
        Position = 1         'cell centre
        Longueur_Maille = 3  'distance from the previous centre
        Pas_Maille = 4       'distance to the next centre
        Pext = 9             'capillary pressure
        Pl = 11              'pressure of the non-reference fluid
        Pg = 12              'pressure of the reference fluid
        Q_Total_NonRef = 16  'IMPES rate of the non-reference fluid
        Sat = 18             'saturation in place (the solvers start column 19, the new one, from it)
        Sigma_F = 24         'scaling factor of the Pc curve (hysteresis alpha)
        Q_Total_Ref = 27     'IMPES rate of the reference fluid
        Sw_Min = 28
        Sw_Max = 29
        Rho_NonRef = 32
        Rho_Ref = 33
        Perm = 34
        Centri_Radius = 36
    End Enum

    'Graph indices used by TPF_Calcul_GraphData_XY_adim_time
    Enum VariablesDistrib
        D_DistribTemp_ini = 7
        D_DistribTemp_vol_dimtau = 9
        D_DistribDimTau = 15
        Pia_DistribTemp = 27
        PresCapVsSatT = 33
        PresCapVsLogT = 34
        PressMultiStep_XI_time = 35
        LogFlowRateVsTime = 36
        MeRelPermImbibition = 37
        D_DistribTau = 39
        RelPermImbibition = 40
        PresCapVsTime = 55
        LogSatVsTime = 60
        VelMultiStep_XI_bloctime = 61
        SatVsTime = 65
        SatVsTime_MePorPlate = 66
        Sta_Kolomog_DistribTau = 85
        SatProfRef_space_time = 96
        SatProfNonRef_space_time = 97
        PressVsTime = 99
        PressVsTime_MePorPlate_Comp = 101
        VelVsTime_Dupuit_6_0 = 104
        B2_VelVsTime_Dupuit_8_11 = 108
        LogFlowRateVsTime_adim = 111
        RelPermDrainage = 112
        RelPermImbibition_adim = 113
        Geometry_x_pressure_sensors = 114
        Sta_Rank_DistribParam = 115
        Sta_denspart_y = 154
        LogSatVsTime_MePorPlate = 162
        LogSatVsTime_MePorPlate_Comp = 177
        ICP_press = 184
        ICP_log_press = 189
        RelPermSum = 190
        wThetaStar_adim = 201
    End Enum

    Enum Nombre_Graphs
        Aucun = 0
    End Enum

End Module
