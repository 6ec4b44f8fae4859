Option Compare Text

Imports System.Math

Module TPF_OpenSave
    ''' <summary>
    ''' Holds the section name of the reader now running and serves as the prefix of every key it
    ''' builds.
    ''' </summary>
    Public balise As String
    ''' <summary>
    ''' Loop counter shared by the module's loops instead of a local variable.
    ''' </summary>
    Dim I As integer
    dim J As integer
    ''' <summary>
    ''' a holds the key most recently built, for example "CapPressure.Nul".
    ''' </summary>
    Public a, c, b As String
    Public succes As Boolean
    '********************************************************************************
    Private Sub TPFOpen_CapPressure()
        '********************************************************************************

        '01/04/2007
        '24/09/2007 uniformyzation

        balise = "CapPressure"
        ' The result of the lookup is read from Navigation.SuccesGetData right after this call. If
        ' it is false, the routine returns before any CapPressure field is assigned, so all of
        ' them keep their prior values.
        GetFile_Balise(balise)
        If Not (Navigation.SuccesGetData) Then Exit Sub

        With CapPressure

            a = balise & ".Nul"
            GetData_Balise(a, .Nul)
            a = balise & ".Sat_U"
            GetData_Balise(a, .Sat_U)
            a = balise & ".Sat_Min_F"
            GetData_Balise(a, .Sat_Min_F)
            a = balise & ".Sat_Max_F"
            GetData_Balise(a, .Sat_Max_F)
            a = balise & ".LogS_Pressure_U"
            GetData_Balise(a, .LogS_Pressure_U)
            a = balise & ".LogS_A_F"
            GetData_Balise(a, .LogS_A_F)
            a = balise & ".LogS_B_F"
            GetData_Balise(a, .LogS_B_F)
            a = balise & ".LogS_Eps_F"
            GetData_Balise(a, .LogS_Eps_F)
            ' The key spells "Logbeta" while the member is LogBeta; the key string is what must
            ' match the saved text, so it stays as written.
            a = balise & ".Logbeta_Pressure_U"
            GetData_Balise(a, .LogBeta_Pressure_U)
            a = balise & ".Logbeta_Po_F"
            GetData_Balise(a, .LogBeta_Po_F)
            a = balise & ".Logbeta_Pt_F"
            GetData_Balise(a, .LogBeta_Pt_F)
            a = balise & ".Logbeta_beta_F"
            GetData_Balise(a, .LogBeta_beta_F)
            a = balise & ".Logbeta_So_SI"
            GetData_Balise(a, .LogBeta_So_SI)
            a = balise & ".Logbeta_So_F"
            GetData_Balise(a, .LogBeta_So_F)
            a = balise & ".Logbeta_Amott_F"
            GetData_Balise(a, .LogBeta_Amott_F)
            a = balise & ".Int_SI"
            GetData_Balise(a, .Int_SI)
            a = balise & ".Int_F"
            GetData_Balise(a, .Int_F)

        End With


    End Sub
    '********************************************************************************
    Private Sub TPFOpen_Compatibility()
        '********************************************************************************

        '01/04/2007
        '20/10/2007

        Select Case GEN_Info.SousCategorie

            ' Applies only to the CentriVinci subcategory, and only when GEN_Smaller_Version(5, 5,
            ' 0) returns True.
            Case "CentriVinci"
                If GEN_Smaller_Version(5, 5, 0) Then
                    With VAR_DataPoints(67)
                        If .NbPoints > 0 Then
                            For I = 1 To .NbPoints
                                ' Shifts the first row by DAQ.Display_Temps_Zero and multiplies by
                                ' 24*3600 = 86400. A value of Display_Temps_Zero + 0.5 therefore
                                ' becomes 43200. Running this twice on the same data would shift
                                ' the values again.
                                .Values_SI(1, I) = (.Values_SI(1, I) - DAQ.Display_Temps_Zero) * 24 * 3600
                            Next
                        End If
                    End With
                    ' The same conversion is applied to the edited copy of set 67, so both copies
                    ' hold the same time base. Indexing from 1 to NbPoints means the point columns
                    ' are 1-based, and the NbPoints > 0 guard skips empty sets.
                    With VAR_EditPoints(67)
                        If .NbPoints > 0 Then
                            For I = 1 To .NbPoints
                                .Values_SI(1, I) = (.Values_SI(1, I) - DAQ.Display_Temps_Zero) * 24 * 3600
                            Next
                        End If
                    End With
                End If

            Case Else

                ' Because of Option Compare Text, this equality test ignores case.
                If TPF_flow.ExperimentType = "PorousPlate" Then
                    If InStr(TPF_flow.PorousPlate_Type, "resistance", CompareMethod.Text) > 0 Then
                        ' Replace starts at position 1 with no count, so every occurrence is
                        ' replaced regardless of case. For example, "Core Resistance" becomes
                        ' "Core plate". The Modif_ExperimentType flag records that the type text
                        ' was changed.
                        TPF_flow.PorousPlate_Type = Replace(TPF_flow.PorousPlate_Type, "resistance", "plate", 1, , CompareMethod.Text)
                        Navigation.Modif_ExperimentType = True
                    End If
                End If

                Select Case Sample.Heterogeneity
                    Case "composite", "profiles"
                        With TPF_flow
                            ' A stored zero is treated as unset and replaced by the default sample
                            ' value. This fill-in happens only for "composite" or "profiles"
                            ' heterogeneity, matched without regard to case.
                            If .Pc_Perm_SI = 0 Then .Pc_Perm_SI = GEN_Defaut.Sample.Permeability_SI
                            If .Pc_Phi_SI = 0 Then .Pc_Phi_SI = GEN_Defaut.Sample.Porosity_SI
                        End With
                End Select

                ' Renames the old "LET" label for entries 2 and 3. Repeated runs leave "Kr LET"
                ' unchanged, since it does not equal "LET".
                If VAR_InfoProperties(2).Analytical_Type = "LET" Then VAR_InfoProperties(2).Analytical_Type = "Kr LET"
                If VAR_InfoProperties(3).Analytical_Type = "LET" Then VAR_InfoProperties(3).Analytical_Type = "Kr LET"

        End Select


    End Sub
    '********************************************************************************
    Private Sub TPFOpen_FracFlow()
        '********************************************************************************

        '19/06/2008
        '01/04/2007

        balise = "FracFlow"
        ' Same lookup-then-check pattern as the other readers; on failure no FracFlow field
        ' changes.
        GetFile_Balise(balise)
        If Not (Navigation.SuccesGetData) Then Exit Sub

        With FracFlow

            a = balise & ".Sat_Welge" : GetData_Balise(a, .Sat_Welge)
            a = balise & ".fracFlow_Welge" : GetData_Balise(a, .FracFlow_Welge)
            a = balise & ".TgtWelge" : GetData_Balise(a, .TgtWelge)
            ' Only the count is read here; no per-point values are loaded in this routine.
            a = balise & ".NbPoints" : GetData_Balise(a, .NbPoints)
            a = balise & ".Analytical_Nb" : GetData_Balise(a, .Analytical_Nb)

        End With

    End Sub
    '********************************************************************************
    Private Sub TPFOpen_JBN_CalculKr()
        '********************************************************************************

        '10/12/2007

        balise = "JBN_CalculKr"
        GetFile_Balise(balise)
        If Not (Navigation.SuccesGetData) Then Exit Sub

        ' Each key is written as "JBN_CalculKr.<name>", and its text must match the saved file
        ' exactly as spelled, including "Monotonuous".
        With JBN_CalculKr
            a = balise & ".Drainage" : GetData_Balise(a, .Drainage)
            a = balise & ".ExperimentType" : GetData_Balise(a, .ExperimentType)
            a = balise & ".BreakthroughTime_SI" : GetData_Balise(a, .BreakthroughTime_SI)
            a = balise & ".SatInit_SI" : GetData_Balise(a, .SatInit_SI)
            a = balise & ".CstRate_SI" : GetData_Balise(a, .CstRate_SI)
            a = balise & ".CstRate_U" : GetData_Balise(a, .CstRate_U)
            a = balise & ".CstRate_F" : GetData_Balise(a, .CstRate_F)
            a = balise & ".CstPressure_SI" : GetData_Balise(a, .CstPressure_SI)
            a = balise & ".CstPressure_U" : GetData_Balise(a, .CstPressure_U)
            a = balise & ".CstPressure_F" : GetData_Balise(a, .CstPressure_F)
            a = balise & ".NbPointsExport" : GetData_Balise(a, .NbPointsExport)
            a = balise & ".NbPoints_Kr" : GetData_Balise(a, .NbPoints_Kr)
            a = balise & ".LogScale_Kr" : GetData_Balise(a, .LogScale_Kr)
            a = balise & ".Monotonuous" : GetData_Balise(a, .Monotonuous)
            a = balise & ".Positive_Kr" : GetData_Balise(a, .Positive_Kr)
            a = balise & ".Positive_Nul" : GetData_Balise(a, .Positive_Nul)
            a = balise & ".Reticule" : GetData_Balise(a, .Reticule)
            a = balise & ".LastPoint_Time" : GetData_Balise(a, .LastPoint_Time)
            a = balise & ".FirstPoint_Time" : GetData_Balise(a, .FirstPoint_Time)
            a = balise & ".LowerSat_Sat_Value" : GetData_Balise(a, .LowerSat_Sat_Value)
            a = balise & ".LowerSat_Kr_Value" : GetData_Balise(a, .LowerSat_Kr_Value)
            a = balise & ".LargerSat_Sat_Value" : GetData_Balise(a, .LargerSat_Sat_Value)
            a = balise & ".LargerSat_Kr_Value" : GetData_Balise(a, .LargerSat_Kr_Value)
            ' These keys use lowercase "auto" while the members use "Auto"; as with the other
            ' keys, the quoted text is what identifies the saved entry.
            a = balise & ".LowerSat_Sat_auto" : GetData_Balise(a, .LowerSat_Sat_Auto)
            a = balise & ".LowerSat_Kr_auto" : GetData_Balise(a, .LowerSat_Kr_Auto)
            a = balise & ".LargerSat_Sat_auto" : GetData_Balise(a, .LargerSat_Sat_Auto)
            a = balise & ".LargerSat_Kr_auto" : GetData_Balise(a, .LargerSat_Kr_Auto)
            a = balise & ".LowerSat_Sat_F" : GetData_Balise(a, .LowerSat_Sat_F)
            a = balise & ".LowerSat_Kr_F" : GetData_Balise(a, .LowerSat_Kr_F)
            a = balise & ".LargerSat_Sat_F" : GetData_Balise(a, .LargerSat_Sat_F)
            a = balise & ".LargerSat_Kr_F" : GetData_Balise(a, .LargerSat_Kr_F)
            a = balise & ".SatUnit" : GetData_Balise(a, .SatUnit)
            a = balise & ".Affich_graph" : GetData_Balise(a, .Affich_graph)

        End With


    End Sub
    '********************************************************************************
    Private Sub TPFOpen_KrCentri()
        '********************************************************************************

        '01/04/2007

        balise = "KrCentri"
        GetFile_Balise(balise)
        If Not (Navigation.SuccesGetData) Then Exit Sub

        ' Reads the Hagoort first-point option and its Smin/Smax limits, each as an _SI and an _F
        ' pair with its own key.
        With KrCentri
            a = balise & ".Speed_Correction" : GetData_Balise(a, .Speed_Correction)
            a = balise & ".Hagoort_Kr_FirstPoint" : GetData_Balise(a, .Hagoort_Kr_FirstPoint)
            a = balise & ".Hagoort_Kr_FirstPoint_SI" : GetData_Balise(a, .Hagoort_Kr_FirstPoint_SI)
            a = balise & ".Hagoort_Kr_FirstPoint_F" : GetData_Balise(a, .Hagoort_Kr_FirstPoint_F)
            a = balise & ".Hagoort_Kr_Smin_SI" : GetData_Balise(a, .Hagoort_Kr_Smin_SI)
            a = balise & ".Hagoort_Kr_Smin_F" : GetData_Balise(a, .Hagoort_Kr_Smin_F)
            a = balise & ".Hagoort_Kr_Smax_SI" : GetData_Balise(a, .Hagoort_Kr_Smax_SI)
            a = balise & ".Hagoort_Kr_Smax_F" : GetData_Balise(a, .Hagoort_Kr_Smax_F)
        End With


    End Sub

End Module
