' Restores two-phase-flow settings from a saved file into the TPF_Defaut structures, and a few
' output options into GEN_Defaut. Each routine first selects its section with GetFile_Balise and
' stops when GEN_Defaut.Navigation.SuccesGetData is False. It then builds each key from the
' section name, a dot and the field name, and passes it with the target field to GetData_Balise.
' The shared module variables balise and a carry the section and the current key between these
' calls, so a section must be selected before its keys are read. TPFOpen_PcCentri adapts key names
' to the file's version, and TPFOpen_TPF_flow walks a flow structure by reflection, rebuilding its
' arrays from stored bounds.
Imports QUARIDOR.GEN_Constantes
Imports QUARIDOR.TPF_Constantes
Partial Module TPF_OpenSave
    '========================================================================================================================================================
    '   DECLARATION OF VARIABLES
    '========================================================================================================================================================

    '***************************************************************************************************************************************************
    '***************************************************************************************************************************************************
    '***************************************************************************************************************************************************
    '   UPDATES OF FILES
    '***************************************************************************************************************************************************
    '***************************************************************************************************************************************************
    '***************************************************************************************************************************************************

    '********************************************************************************************
    '   OPEN
    '********************************************************************************************

    Private Sub TPFOpen_PcCentri()
        ' The section name stays in balise so every key below can be built from it; when the
        ' section cannot be found, no field of TPF_Defaut.PcCentri is touched.
        balise = "PcCentri" : Call GetFile_Balise(balise) : If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub

        With TPF_Defaut.PcCentri
            a = balise & ".Calcul_Type" : Call GetData_Balise(a, .Calcul_Type)
            a = balise & ".Calcul_NbPoints" : Call GetData_Balise(a, .Calcul_NbPoints)

            ' Picks a key suffix by file version as reported by GEN_Smaller_Version: files below
            ' 2.6.3 and files from 5.4.42 on use bare keys, while files in between carry a
            ' trailing "0", so in that range the first key below becomes
            ' "PcCentri.FirstPoint_Sat_Auto0". Concatenating Nothing with & adds no characters.
            If GEN_Smaller_Version(2, 6, 3) Then
                c = Nothing
            ElseIf GEN_Smaller_Version(5, 4, 42) Then
                c = "0"
            Else : c = Nothing
            End If
            ' The suffix applies to every key from here down to Splines_Nb_FittingCurve.
            a = balise & ".FirstPoint_Sat_Auto" & c : Call GetData_Balise(a, .FirstPoint_Sat_Auto)
            a = balise & ".FirstPoint_Sat_Given" & c : Call GetData_Balise(a, .FirstPoint_Sat_Given)
            a = balise & ".FirstPoint_Sat_F" & c : Call GetData_Balise(a, .FirstPoint_Sat_F)
            a = balise & ".FirstPoint_Sat_SI" & c : Call GetData_Balise(a, .FirstPoint_Sat_SI)
            a = balise & ".FirstPoint_Pc_Auto" & c : Call GetData_Balise(a, .FirstPoint_Pc_Auto)
            a = balise & ".FirstPoint_Pc_Given" & c : Call GetData_Balise(a, .FirstPoint_Pc_Given)
            a = balise & ".FirstPoint_Pc_F" & c : Call GetData_Balise(a, .FirstPoint_Pc_F)
            a = balise & ".FirstPoint_Pc_SI" & c : Call GetData_Balise(a, .FirstPoint_Pc_SI)
            a = balise & ".LastPoint_Sat_Auto" & c : Call GetData_Balise(a, .LastPoint_Sat_Auto)
            a = balise & ".LastPoint_Sat_Given" & c : Call GetData_Balise(a, .LastPoint_Sat_Given)
            a = balise & ".LastPoint_Sat_F" & c : Call GetData_Balise(a, .LastPoint_Sat_F)
            a = balise & ".LastPoint_Sat_SI" & c : Call GetData_Balise(a, .LastPoint_Sat_SI)
            a = balise & ".LastPoint_Pc_Auto" & c : Call GetData_Balise(a, .LastPoint_Pc_Auto)
            a = balise & ".LastPoint_Pc_Given" & c : Call GetData_Balise(a, .LastPoint_Pc_Given)
            a = balise & ".LastPoint_Pc_F" & c : Call GetData_Balise(a, .LastPoint_Pc_F)
            a = balise & ".LastPoint_Pc_SI" & c : Call GetData_Balise(a, .LastPoint_Pc_SI)
            a = balise & ".Forbes_Constrains" & c : Call GetData_Balise(a, .Forbes_Constrains)

            a = balise & ".Option_Radial" & c : Call GetData_Balise(a, .Option_Radial)
            a = balise & ".A0_radial" & c : Call GetData_Balise(a, .A0_radial)
            a = balise & ".A0_radial_F" & c : Call GetData_Balise(a, .A0_radial_F)
            a = balise & ".b_radial" & c : Call GetData_Balise(a, .b_radial)
            a = balise & ".b_radial_F" & c : Call GetData_Balise(a, .b_radial_F)
            a = balise & ".Splines_Nb_VisibleNoeuds" & c : Call GetData_Balise(a, .Splines_Nb_VisibleNoeuds)
            a = balise & ".Splines_LogScale" & c : Call GetData_Balise(a, .Splines_LogScale)
            a = balise & ".Splines_LogScale_Reverse" & c : Call GetData_Balise(a, .Splines_LogScale_Reverse)
            a = balise & ".Splines_Base" & c : Call GetData_Balise(a, .Splines_Base)
            a = balise & ".Splines_Curvature" & c : Call GetData_Balise(a, .Splines_Curvature)
            a = balise & ".Splines_Nb_FittingCurve" & c : Call GetData_Balise(a, .Splines_Nb_FittingCurve)

            ' Must run after the Given values are loaded: an end point not set to Auto takes its
            ' Given value as its SI value, replacing any stored SI value. For example,
            ' FirstPoint_Pc_Auto False with FirstPoint_Pc_Given 2 yields FirstPoint_Pc_SI 2.
            If .FirstPoint_Sat_Auto = False Then .FirstPoint_Sat_SI = .FirstPoint_Sat_Given
            If .FirstPoint_Pc_Auto = False Then .FirstPoint_Pc_SI = .FirstPoint_Pc_Given
            If .LastPoint_Sat_Auto = False Then .LastPoint_Sat_SI = .LastPoint_Sat_Given
            If .LastPoint_Pc_Auto = False Then .LastPoint_Pc_SI = .LastPoint_Pc_Given

            ' These last three keys never take the version suffix, whatever the file version.
            a = balise & ".EndPoints_Sat_U" : Call GetData_Balise(a, .EndPoints_Sat_U)
            a = balise & ".EndPoints_Pc_U" : Call GetData_Balise(a, .EndPoints_Pc_U)
            a = balise & ".Fit_sur_DataPoints" : Call GetData_Balise(a, .Fit_sur_DataPoints)
        End With

    End Sub

    Private Sub TPFOpen_RelPerm()
        balise = "RelPerm" : Call GetFile_Balise(balise) : If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub

        With TPF_Defaut.RelPerm
            a = balise & ".Type" : Call GetData_Balise(a, .Type)
            a = balise & ".Sat_U" : Call GetData_Balise(a, .Sat_U)
        End With

    End Sub

    ''' <summary>
    ''' Reads the simulation options; like the other section readers it leaves every field untouched
    ''' when the TPF_Simul section is absent.
    ''' </summary>
    Private Sub TPFOpen_Simul()
        balise = "TPF_Simul" : Call GetFile_Balise(balise) : If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub

        With TPF_Defaut.TPF_Simul
            a = balise & ".Numerical_Type" : Call GetData_Balise(a, .Numerical_Type)
            a = balise & ".Temps_NbparBT" : Call GetData_Balise(a, .Temps_NbparBT)
            a = balise & ".Temps_Result_Type" : Call GetData_Balise(a, .Temps_Result_Type)
            a = balise & ".Temps_Result_DataNb" : Call GetData_Balise(a, .Temps_Result_DataNb)
            a = balise & ".Debug_F" : Call GetData_Balise(a, .Debug_F)
            a = balise & ".Pc_Nul" : Call GetData_Balise(a, .Pc_Nul)

            a = balise & ".Heterogeneity" : Call GetData_Balise(a, .Heterogeneity)
            a = balise & ".Temperature_Constante" : Call GetData_Balise(a, .Temperature_Constante)
            a = balise & ".Input_Pext_Out_Constant" : Call GetData_Balise(a, .Input_Pext_Out_Constant)

            a = balise & ".Duration_Cor_SI" : Call GetData_Balise(a, .Duration_Cor_SI)
            a = balise & ".Duration_Cor_SI" : Call GetData_Balise(a, .Duration_Cor_SI)
            a = balise & ".Duration_Cor_F" : Call GetData_Balise(a, .Duration_Cor_F)
            a = balise & ".Duration_Cor_U" : Call GetData_Balise(a, .Duration_Cor_U)

            a = balise & ".Hysteresis" : Call GetData_Balise(a, .Hysteresis)
            a = balise & ".inertial" : Call GetData_Balise(a, .inertial)
            a = balise & ".BlocTime_EOR" : Call GetData_Balise(a, .BlocTime_EOR)

            ' These three keys keep the TPF_Simul prefix, but their values land in
            ' GEN_Defaut.Simul_Output, because the inner With takes over the dotted names.
            With GEN_Defaut.Simul_Output
                a = balise & ".Base" : Call GetData_Balise(a, .Base)
                a = balise & ".LogScale" : Call GetData_Balise(a, .LogScale)
                a = balise & ".Logscale_Reverse" : Call GetData_Balise(a, .Logscale_Reverse)
            End With
        End With

    End Sub

    ''' <summary>
    ''' Public, unlike the three readers above, so it can be called from outside this module.
    ''' </summary>
    Public Sub TPFOpen_TwoPhaseFlow()
        balise = "TwoPhaseFlow" : Call GetFile_Balise(balise) : If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub

        With TPF_Defaut.TwoPhaseFlow
            a = balise & ".SatMax_SI" : Call GetData_Balise(a, .SatMax_SI)
            a = balise & ".SatMax_F" : Call GetData_Balise(a, .SatMax_F)
            a = balise & ".SatMin_SI" : Call GetData_Balise(a, .SatMin_SI)
            a = balise & ".SatMin_F" : Call GetData_Balise(a, .SatMin_F)
            a = balise & ".SatMinMax_Type" : Call GetData_Balise(a, .SatMinMax_Type)

            a = balise & ".ReferenceLength" : Call GetData_Balise(a, .ReferenceLength)
            a = balise & ".ReferencePressure" : Call GetData_Balise(a, .ReferencePressure)
            a = balise & ".ReferenceRate" : Call GetData_Balise(a, .ReferenceRate)
            a = balise & ".ReferenceTime" : Call GetData_Balise(a, .ReferenceTime)
            a = balise & ".ReferenceVolume" : Call GetData_Balise(a, .ReferenceVolume)
            a = balise & ".ReferenceDensity" : Call GetData_Balise(a, .ReferenceDensity)
        End With
    End Sub

    ''' <summary>
    ''' Reads back the keys written by TPFSave_TPF_flow. A field whose key is absent keeps its
    ''' value; an array whose bound is absent keeps its array.
    ''' </summary>
    Public Sub TPFOpen_TPF_flow(ByRef loFlow As TPF_Definitions.TPF_Flow_Def, balise As String)
        ' Assigning the structure to a ValueType boxes it once, so FieldInfo.SetValue writes into
        ' that single boxed copy; calling SetValue on loFlow itself would change a temporary copy
        ' and lose every value.
        Dim Boite As ValueType = loFlow, Valeur As Object, Tableau As Array, Bornes() As String
        Dim Elem As Type, i, j As Integer
        Call GetFile_Balise(balise) : If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub

        ' Each field is looked up by its own name, so the order in which GetFields returns the
        ' public fields does not matter.
        For Each Champ As Reflection.FieldInfo In GetType(TPF_Definitions.TPF_Flow_Def).GetFields()
            a = balise & "." & Champ.Name
            If Not Champ.FieldType.IsArray Then
                ' The current value is passed in so it can serve as the fallback, and CTypeDynamic
                ' converts whatever GetData_Balise returns to the field's declared type before it
                ' is stored.
                Valeur = Champ.GetValue(Boite) : Call GetData_Balise(a, Valeur)
                Champ.SetValue(Boite, CTypeDynamic(Valeur, Champ.FieldType))
                Continue For
            End If
            ' For an array field, the main key holds the upper bounds separated by a space; an
            ' empty or absent entry leaves the field as it is.
            Valeur = Nothing : Call GetData_Balise(a, Valeur)
            If Valeur Is Nothing OrElse Valeur = "" Then Continue For
            Bornes = Split(Trim(Valeur), " ")
            Elem = Champ.FieldType.GetElementType()
            ' A single bound gives a one-dimensional array: "4" yields five elements, read from
            ' keys Name_0 to Name_4.
            If Bornes.Length = 1 Then
                ' The new array replaces the old one, so an element whose key is missing gets the
                ' element type's default value taken from the fresh array, not the earlier
                ' content.
                Tableau = Array.CreateInstance(Elem, CInt(Bornes(0)) + 1)
                For i = 0 To Tableau.GetUpperBound(0)
                    a = balise & "." & Champ.Name & "_" & i
                    Valeur = Tableau.GetValue(i) : Call GetData_Balise(a, Valeur)
                    Tableau.SetValue(CTypeDynamic(Valeur, Elem), i)
                Next
            Else
                ' Two bounds give a two-dimensional array: "3 2" yields 4 by 3 elements under keys
                ' Name_0_0 up to Name_3_2; any bound after the second is not used.
                Tableau = Array.CreateInstance(Elem, CInt(Bornes(0)) + 1, CInt(Bornes(1)) + 1)
                For i = 0 To Tableau.GetUpperBound(0)
                    For j = 0 To Tableau.GetUpperBound(1)
                        a = balise & "." & Champ.Name & "_" & i & "_" & j
                        Valeur = Tableau.GetValue(i, j) : Call GetData_Balise(a, Valeur)
                        Tableau.SetValue(CTypeDynamic(Valeur, Elem), i, j)
                    Next
                Next
            End If
            ' Stores the rebuilt array in the boxed copy, not yet in the caller's variable.
            Champ.SetValue(Boite, Tableau)
        Next
        ' Unboxes the updated copy back into the caller's ByRef variable; when the section is
        ' missing, the early exit leaves loFlow unchanged.
        loFlow = CType(Boite, TPF_Definitions.TPF_Flow_Def)
    End Sub

End Module
