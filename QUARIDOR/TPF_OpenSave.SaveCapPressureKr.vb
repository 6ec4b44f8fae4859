' Writes the default settings held in TPF_Defaut for four sections: capillary pressure, fractional
' flow, JBN relative-permeability calculation and centrifuge relative permeability. Each routine
' sets the module-level variable balise to the section tag and writes a header line with that tag
' alone. It then calls loWriteLine once per field, with level 1, a key of the form tag.field, the
' field value and c. Option Compare Text makes string comparisons in this file case-insensitive,
' which affects the unit checks.
Option Compare Text


Partial Module TPF_OpenSave

    Private Sub TPFSave_CapPressure()

        ' c and balise are shared module-level variables reused by every save routine, so each
        ' routine resets them before writing its own section.
        c = ""
        balise = "CapPressure" 'string that indicates the start of the structure
        Call loWriteLine(1, balise, c, c)

        'Cop et Pc
        With TPF_Defaut.CapPressure
            Call loWriteLine(1, balise & ".Nul", .Nul, c)
            ' This changes the stored default itself, not only the text written, so "frac." is
            ' gone from TPF_Defaut after saving. Under Option Compare Text, "FRAC." or "Frac." are
            ' also replaced by "0.00".
            If .Sat_U = "frac." Then .Sat_U = "0.00"
            Call loWriteLine(1, balise & ".Sat_U", .Sat_U, c)
            Call loWriteLine(1, balise & ".Sat_Min_F", .Sat_Min_F, c)
            Call loWriteLine(1, balise & ".Sat_Max_F", .Sat_Max_F, c)
            Call loWriteLine(1, balise & ".LogS_Pressure_U", .LogS_Pressure_U, c)
            Call loWriteLine(1, balise & ".LogS_A_F", .LogS_A_F, c)
            Call loWriteLine(1, balise & ".LogS_B_F", .LogS_B_F, c)
            Call loWriteLine(1, balise & ".LogS_Eps_F", .LogS_Eps_F, c)
            ' The key is written as "Logbeta", while the field is named LogBeta, so the key text
            ' does not follow the field name's casing. Renaming the field does not change what is
            ' written, and changing this key changes the saved text.
            Call loWriteLine(1, balise & ".Logbeta_Pressure_U", .LogBeta_Pressure_U, c)
            Call loWriteLine(1, balise & ".Logbeta_Po_F", .LogBeta_Po_F, c)
            Call loWriteLine(1, balise & ".Logbeta_Pt_F", .LogBeta_Pt_F, c)
            Call loWriteLine(1, balise & ".Logbeta_beta_F", .LogBeta_beta_F, c)
            ' The key pairs the _SI and _F variants of So as separate entries, written in this
            ' fixed order after Logbeta_beta_F.
            Call loWriteLine(1, balise & ".Logbeta_So_SI", .LogBeta_So_SI, c)
            Call loWriteLine(1, balise & ".Logbeta_So_F", .LogBeta_So_F, c)
            Call loWriteLine(1, balise & ".Logbeta_Amott_F", .LogBeta_Amott_F, c)
            Call loWriteLine(1, balise & ".Int_SI", .Int_SI, c)
            Call loWriteLine(1, balise & ".Int_F", .Int_F, c)
        End With
    End Sub

    Private Sub TPFSave_FracFlow()

        ' This routine clears b and c with Nothing rather than "", and its header line below
        ' passes b as the value, unlike the other routines.
        b = Nothing
        c = Nothing
        balise = "FracFlow" 'string that indicates the start of the structure
        Call loWriteLine(1, balise, b, c)
        ' Each field is read straight from TPF_Defaut.FracFlow instead of through a With block.
        ' The key casing, as in "fracFlow_Welge", is kept as written here.
        Call loWriteLine(1, balise & ".Sat_Welge", TPF_Defaut.FracFlow.Sat_Welge, c)
        Call loWriteLine(1, balise & ".fracFlow_Welge", TPF_Defaut.FracFlow.FracFlow_Welge, c)
        Call loWriteLine(1, balise & ".TgtWelge", TPF_Defaut.FracFlow.TgtWelge, c)
        Call loWriteLine(1, balise & ".NbPoints", TPF_Defaut.FracFlow.NbPoints, c)
        Call loWriteLine(1, balise & ".Analytical_Nb", TPF_Defaut.FracFlow.Analytical_Nb, c)
    End Sub

    Private Sub TPFSave_JBN_CalculKr()
        c = ""
        balise = "JBN_CalculKr" 'string that indicates the start of the structure
        Call loWriteLine(1, balise, c, c)
        Call loWriteLine(1, balise & ".Drainage", TPF_Defaut.JBN_CalculKr.Drainage, c)
        Call loWriteLine(1, balise & ".ExperimentType", TPF_Defaut.JBN_CalculKr.ExperimentType, c)
        Call loWriteLine(1, balise & ".BreakthroughTime_SI", TPF_Defaut.JBN_CalculKr.BreakthroughTime_SI, c)
        Call loWriteLine(1, balise & ".SatInit_SI", TPF_Defaut.JBN_CalculKr.SatInit_SI, c)
        Call loWriteLine(1, balise & ".CstRate_SI", TPF_Defaut.JBN_CalculKr.CstRate_SI, c)
        Call loWriteLine(1, balise & ".CstRate_U", TPF_Defaut.JBN_CalculKr.CstRate_U, c)
        Call loWriteLine(1, balise & ".CstRate_F", TPF_Defaut.JBN_CalculKr.CstRate_F, c)
        Call loWriteLine(1, balise & ".CstPressure_SI", TPF_Defaut.JBN_CalculKr.CstPressure_SI, c)
        Call loWriteLine(1, balise & ".CstPressure_U", TPF_Defaut.JBN_CalculKr.CstPressure_U, c)
        Call loWriteLine(1, balise & ".CstPressure_F", TPF_Defaut.JBN_CalculKr.CstPressure_F, c)
        Call loWriteLine(1, balise & ".NbPointsExport", TPF_Defaut.JBN_CalculKr.NbPointsExport, c)
        Call loWriteLine(1, balise & ".NbPoints_Kr", TPF_Defaut.JBN_CalculKr.NbPoints_Kr, c)
        Call loWriteLine(1, balise & ".LogScale_Kr", TPF_Defaut.JBN_CalculKr.LogScale_Kr, c)
        ' The key spells "Monotonuous" exactly as the field does, so both must stay identical for
        ' the written key to keep matching the field name.
        Call loWriteLine(1, balise & ".Monotonuous", TPF_Defaut.JBN_CalculKr.Monotonuous, c)
        Call loWriteLine(1, balise & ".Positive_Kr", TPF_Defaut.JBN_CalculKr.Positive_Kr, c)
        Call loWriteLine(1, balise & ".Positive_Nul", TPF_Defaut.JBN_CalculKr.Positive_Nul, c)
        Call loWriteLine(1, balise & ".Reticule", TPF_Defaut.JBN_CalculKr.Reticule, c)
        Call loWriteLine(1, balise & ".FirstPoint_Time", TPF_Defaut.JBN_CalculKr.FirstPoint_Time, c)
        Call loWriteLine(1, balise & ".LastPoint_Time", TPF_Defaut.JBN_CalculKr.LastPoint_Time, c)
        Call loWriteLine(1, balise & ".LowerSat_Sat_Value", TPF_Defaut.JBN_CalculKr.LowerSat_Sat_Value, c)
        Call loWriteLine(1, balise & ".LowerSat_Kr_Value", TPF_Defaut.JBN_CalculKr.LowerSat_Kr_Value, c)
        Call loWriteLine(1, balise & ".LargerSat_Sat_Value", TPF_Defaut.JBN_CalculKr.LargerSat_Sat_Value, c)
        Call loWriteLine(1, balise & ".LargerSat_Kr_Value", TPF_Defaut.JBN_CalculKr.LargerSat_Kr_Value, c)

        ' These four keys end in lowercase "_auto" while the fields end in "_Auto". They form the
        ' third group of bound values, after the _Value group and before the _F group.
        Call loWriteLine(1, balise & ".LowerSat_Sat_auto", TPF_Defaut.JBN_CalculKr.LowerSat_Sat_Auto, c)
        Call loWriteLine(1, balise & ".LowerSat_Kr_auto", TPF_Defaut.JBN_CalculKr.LowerSat_Kr_Auto, c)
        Call loWriteLine(1, balise & ".LargerSat_Sat_auto", TPF_Defaut.JBN_CalculKr.LargerSat_Sat_Auto, c)
        Call loWriteLine(1, balise & ".LargerSat_Kr_auto", TPF_Defaut.JBN_CalculKr.LargerSat_Kr_Auto, c)

        Call loWriteLine(1, balise & ".LowerSat_Sat_F", TPF_Defaut.JBN_CalculKr.LowerSat_Sat_F, c)
        Call loWriteLine(1, balise & ".LowerSat_Kr_F", TPF_Defaut.JBN_CalculKr.LowerSat_Kr_F, c)
        Call loWriteLine(1, balise & ".LargerSat_Sat_F", TPF_Defaut.JBN_CalculKr.LargerSat_Sat_F, c)
        Call loWriteLine(1, balise & ".LargerSat_Kr_F", TPF_Defaut.JBN_CalculKr.LargerSat_Kr_F, c)
        ' This works the same as the CapPressure unit check. It rewrites a "frac." unit (in any
        ' letter case) to "0.00" in the stored default before the value is written.
        If TPF_Defaut.JBN_CalculKr.SatUnit = "frac." Then TPF_Defaut.JBN_CalculKr.SatUnit = "0.00"
        Call loWriteLine(1, balise & ".SatUnit", TPF_Defaut.JBN_CalculKr.SatUnit, c)
        Call loWriteLine(1, balise & ".Affich_graph", TPF_Defaut.JBN_CalculKr.Affich_graph, c)
    End Sub

    Private Sub TPFSave_KrCentri()
        c = ""
        balise = "KrCentri" 'du prochain type de structure
        ' save default data 
        Call loWriteLine(1, balise, c, c)
        ' The centrifuge section writes only the speed correction and the Hagoort first-point and
        ' saturation bounds, each in its listed order under the "KrCentri" tag.
        Call loWriteLine(1, balise & ".Speed_Correction", TPF_Defaut.KrCentri.Speed_Correction, c)
        Call loWriteLine(1, balise & ".Hagoort_Kr_FirstPoint", TPF_Defaut.KrCentri.Hagoort_Kr_FirstPoint, c)
        Call loWriteLine(1, balise & ".Hagoort_Kr_FirstPoint_SI", TPF_Defaut.KrCentri.Hagoort_Kr_FirstPoint_SI, c)
        Call loWriteLine(1, balise & ".Hagoort_Kr_FirstPoint_F", TPF_Defaut.KrCentri.Hagoort_Kr_FirstPoint_F, c)
        Call loWriteLine(1, balise & ".Hagoort_Kr_Smin_SI", TPF_Defaut.KrCentri.Hagoort_Kr_Smin_SI, c)
        Call loWriteLine(1, balise & ".Hagoort_Kr_Smin_F", TPF_Defaut.KrCentri.Hagoort_Kr_Smin_F, c)
        Call loWriteLine(1, balise & ".Hagoort_Kr_Smax_SI", TPF_Defaut.KrCentri.Hagoort_Kr_Smax_SI, c)
        Call loWriteLine(1, balise & ".Hagoort_Kr_Smax_F", TPF_Defaut.KrCentri.Hagoort_Kr_Smax_F, c)
    End Sub
End Module
