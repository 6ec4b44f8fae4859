' Loads the saved optimization settings and fit results of a project into the TPF_Optim structure.
' The section tagged "TPF_Optim" is located first with GetFile_Balise, and the fields are read one
' by one with GetData_Balise only if GEN_Defaut.Navigation.SuccesGetData reports success. Each key
' is the tag, a dot and a field name, built into the shared variable a, so GetFile_Balise must run
' before any GetData_Balise call. Per-data-set values are read in a loop whose bound comes from
' TPF_Simul, so that dimension must be set before this routine runs.
Partial Module TPF_OpenSave

    Private Sub TPFOpen_Optim()

        ' The tag is held in balise, which is not declared here, so it is shared with the other
        ' readers of this module and overwritten on each call; every key below is built from it.
        balise = "TPF_Optim"
        Call GetFile_Balise(balise)

        ' If the section could not be read, the routine leaves without touching TPF_Optim, so its
        ' fields keep their previous values.
        If Not GEN_Defaut.Navigation.SuccesGetData Then Exit Sub
        '------------------------------------------

        With TPF_Optim

            ' Each key is balise plus a dot and the field name, for example "TPF_Optim.Sat_U"; the
            ' field itself is passed so GetData_Balise can fill it from that entry.
            a = balise + ".Sat_U" : Call GetData_Balise(a, .Sat_U, Nothing)
            a = balise + ".Pc_U" : Call GetData_Balise(a, .Pc_U, Nothing)

            a = balise + ".SatMin_Initial_F" : Call GetData_Balise(a, .SatMin_Initial_F, Nothing)
            a = balise + ".SatMin_Final_F" : Call GetData_Balise(a, .SatMin_Final_F, Nothing)
            a = balise + ".SatMax_Initial_F" : Call GetData_Balise(a, .SatMax_Initial_F, Nothing)
            a = balise + ".SatMax_Final_F" : Call GetData_Balise(a, .SatMax_Final_F, Nothing)

            a = balise + ".Error_Total_F" : Call GetData_Balise(a, .Error_Total_F, Nothing)
            ' The bound is inclusive: with Optim_Data_Dim equal to 3, p runs 0 to 3, reading four
            ' entries for each of the four arrays, so every array here needs an upper bound of at
            ' least Optim_Data_Dim or the indexing throws.
            For p = 0 To TPF_Simul.Optim_Data_Dim
                ' The index follows an underscore, so p = 2 gives the key
                ' "TPF_Optim.Error_Data_F_2".
                a = balise + ".Error_Data_F_" + CStr(p) : Call GetData_Balise(a, .Error_Data_F(p), Nothing)
                a = balise + ".Fit_Data_" + CStr(p) : Call GetData_Balise(a, .Fit_Data(p), Nothing)
                a = balise + ".FitPts_Data_" + CStr(p) : Call GetData_Balise(a, .FitPts_Data(p), Nothing)
                a = balise + ".Weight_Data_" + CStr(p) : Call GetData_Balise(a, .Weight_Data(p), Nothing)
            Next
            'separer les deux 
            a = balise + ".Error_RefSaturationProfils_F" : Call GetData_Balise(a, .Error_RefSaturationProfils_F, Nothing)
            ' Error, fit and weight values are kept apart for reference and non-reference
            ' profiles, and for saturation and pressure profiles, giving four keys per kind.
            a = balise + ".Error_NonRefSaturationProfils_F" : Call GetData_Balise(a, .Error_NonRefSaturationProfils_F, Nothing)
            a = balise + ".Error_RefPressureProfils_F" : Call GetData_Balise(a, .Error_RefPressureProfils_F, Nothing)
            a = balise + ".Error_NonRefPressureProfils_F" : Call GetData_Balise(a, .Error_NonRefPressureProfils_F, Nothing)

            a = balise + ".Fit_RefSaturationProfils" : Call GetData_Balise(a, .Fit_RefSaturationProfils, Nothing)
            a = balise + ".Fit_NonRefSaturationProfils" : Call GetData_Balise(a, .Fit_NonRefSaturationProfils, Nothing)
            a = balise + ".Fit_RefPressureProfils" : Call GetData_Balise(a, .Fit_RefPressureProfils, Nothing)
            a = balise + ".Fit_NonRefPressureProfils" : Call GetData_Balise(a, .Fit_NonRefPressureProfils, Nothing)

            a = balise + ".Weight_RefSaturationProfils" : Call GetData_Balise(a, .Weight_RefSaturationProfils, Nothing)
            a = balise + ".Weight_NonRefSaturationProfils" : Call GetData_Balise(a, .Weight_NonRefSaturationProfils, Nothing)
            ' The key text reads "Rofils" while the field is named Profils; only the key string is
            ' looked up, so respelling it would stop these entries from matching values already
            ' stored under it.
            a = balise + ".Weight_RefPressureRofils" : Call GetData_Balise(a, .Weight_RefPressureProfils, Nothing)
            a = balise + ".Weight_NonRefPressureRofils" : Call GetData_Balise(a, .Weight_NonRefPressureProfils, Nothing)

            'Optimization parameters
            a = balise + ".Ref_KrMax_Initial_F" : Call GetData_Balise(a, .Ref_KrMax_Initial_F, Nothing)
            ' Each fitted parameter has an Initial and a Final entry, read as a pair for the
            ' reference side and then the non-reference side.
            a = balise + ".Ref_KrMax_Final_F" : Call GetData_Balise(a, .Ref_KrMax_Final_F, Nothing)
            a = balise + ".NonRef_KrMax_Initial_F" : Call GetData_Balise(a, .NonRef_KrMax_Initial_F, Nothing)
            a = balise + ".NonRef_KrMax_Final_F" : Call GetData_Balise(a, .NonRef_KrMax_Final_F, Nothing)

            a = balise + ".Ref_Power_Alpha_Initial_F" : Call GetData_Balise(a, .Ref_Power_Alpha_Initial_F, Nothing)
            a = balise + ".Ref_Power_Alpha_Final_F" : Call GetData_Balise(a, .Ref_Power_Alpha_Final_F, Nothing)
            a = balise + ".NonRef_Power_Alpha_Initial_F" : Call GetData_Balise(a, .NonRef_Power_Alpha_Initial_F, Nothing)
            a = balise + ".NonRef_Power_Alpha_Final_F" : Call GetData_Balise(a, .NonRef_Power_Alpha_Final_F, Nothing)

            a = balise + ".Ref_ModPower_Alpha_Initial_F" : Call GetData_Balise(a, .Ref_ModPower_Alpha_Initial_F, Nothing)
            a = balise + ".Ref_ModPower_Alpha_Final_F" : Call GetData_Balise(a, .Ref_ModPower_Alpha_Final_F, Nothing)
            a = balise + ".NonRef_ModPower_Alpha_Initial_F" : Call GetData_Balise(a, .NonRef_ModPower_Alpha_Initial_F, Nothing)
            a = balise + ".NonRef_ModPower_Alpha_Final_F" : Call GetData_Balise(a, .NonRef_ModPower_Alpha_Final_F, Nothing)

            a = balise + ".Ref_ModPower_H_Initial_F" : Call GetData_Balise(a, .Ref_ModPower_H_Initial_F, Nothing)
            a = balise + ".Ref_ModPower_H_Final_F" : Call GetData_Balise(a, .Ref_ModPower_H_Final_F, Nothing)
            a = balise + ".NonRef_ModPower_H_Initial_F" : Call GetData_Balise(a, .NonRef_ModPower_H_Initial_F, Nothing)
            a = balise + ".NonRef_ModPower_H_Final_F" : Call GetData_Balise(a, .NonRef_ModPower_H_Final_F, Nothing)

            a = balise + ".Ref_ModPower_V_Initial_F" : Call GetData_Balise(a, .Ref_ModPower_V_Initial_F, Nothing)
            a = balise + ".Ref_ModPower_V_Final_F" : Call GetData_Balise(a, .Ref_ModPower_V_Final_F, Nothing)
            a = balise + ".NonRef_ModPower_V_Initial_F" : Call GetData_Balise(a, .NonRef_ModPower_V_Initial_F, Nothing)
            a = balise + ".NonRef_ModPower_V_Final_F" : Call GetData_Balise(a, .NonRef_ModPower_V_Final_F, Nothing)

            'Saturation functions
            a = balise + ".Pc_LogBeta_Po_Initial_F" : Call GetData_Balise(a, .Pc_LogBeta_Po_Initial_F, Nothing)
            ' The Pc LogBeta parameters Po, Pt, Beta and So are read as Initial and Final pairs,
            ' in the same pattern as above.
            a = balise + ".Pc_LogBeta_Po_Final_F" : Call GetData_Balise(a, .Pc_LogBeta_Po_Final_F, Nothing)
            a = balise + ".Pc_LogBeta_Pt_Initial_F" : Call GetData_Balise(a, .Pc_LogBeta_Pt_Initial_F, Nothing)
            a = balise + ".Pc_LogBeta_Pt_Final_F" : Call GetData_Balise(a, .Pc_LogBeta_Pt_Final_F, Nothing)

            a = balise + ".Pc_LogBeta_Beta_Initial_F" : Call GetData_Balise(a, .Pc_LogBeta_Beta_Initial_F, Nothing)
            a = balise + ".Pc_LogBeta_Beta_Final_F" : Call GetData_Balise(a, .Pc_LogBeta_Beta_Final_F, Nothing)
            a = balise + ".Pc_LogBeta_So_Initial_F" : Call GetData_Balise(a, .Pc_LogBeta_So_Initial_F, Nothing)
            a = balise + ".Pc_LogBeta_So_Final_F" : Call GetData_Balise(a, .Pc_LogBeta_So_Final_F, Nothing)

            ' Solver settings follow; Accuracy, Fit_Scalefactor and Gradient each appear with and
            ' without the _F suffix, and the two forms are read as separate keys.
            a = balise + ".MaxIter" : Call GetData_Balise(a, .MaxIter, Nothing)
            a = balise + ".MaxFunction" : Call GetData_Balise(a, .MaxFunction, Nothing)
            a = balise + ".Accuracy" : Call GetData_Balise(a, .Accuracy, Nothing)
            a = balise + ".CT_NbPoints" : Call GetData_Balise(a, .CT_NbPoints, Nothing)
            a = balise + ".Fit_Scalefactor" : Call GetData_Balise(a, .Fit_Scalefactor, Nothing)
            a = balise + ".Gradient" : Call GetData_Balise(a, .Gradient, Nothing)
            a = balise + ".Accuracy_F" : Call GetData_Balise(a, .Accuracy_F, Nothing)
            a = balise + ".Fit_Scalefactor_F" : Call GetData_Balise(a, .Fit_Scalefactor_F, Nothing)
            a = balise + ".Gradient_F" : Call GetData_Balise(a, .Gradient_F, Nothing)

        End With

    End Sub

End Module
