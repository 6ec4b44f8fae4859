' Writes the optimisation settings and results held in TPF_Optim as tagged lines to output channel
' 1, each key being "TPF_Optim." plus a field name, preceded by a bare "TPF_Optim" header line. A
' second routine saves or restores the edit-point sets of the three optimisation interpolation
' tables around a save. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Partial Module TPF_OpenSave

    Private Sub TPFSave_Optim()
        Dim I As Integer
        c = Nothing 'end section caracter
        'signal
        balise = "TPF_Optim"
        ' Section header: the tag alone, with c passed as both the value and the last argument.
        loWriteLine(1, balise, c, c)

        'Optimisation
        With TPF_Optim
            'valeurs par défaut si erreur à l'ouverture
            If .Sat_U = "frac." Then .Sat_U = "0.00"
            ' Sat_U has just been replaced by "0.00" if it held "frac." in any letter case, so the
            ' replacement is what gets written.
            loWriteLine(1, balise & ".Sat_U", .Sat_U, c)
            loWriteLine(1, balise & ".Pc_U", .Pc_U, c)
            loWriteLine(1, balise & ".SatMin_Initial_F", .SatMin_Initial_F, c)
            loWriteLine(1, balise & ".SatMin_Final_F", .SatMin_Final_F, c)
            loWriteLine(1, balise & ".SatMax_Initial_F", .SatMax_Initial_F, c)
            loWriteLine(1, balise & ".SatMax_Final_F", .SatMax_Final_F, c)
            loWriteLine(1, balise & ".Error_Total_F", .Error_Total_F, c)

            ' The upper bound is inclusive, so Optim_Data_Dim + 1 groups are written; with
            ' Optim_Data_Dim = 2, indices 0, 1 and 2 are written. All four arrays must reach at
            ' least that index.
            For I = 0 To TPF_Simul.Optim_Data_Dim 'data_dim = nb de points experimentaux
                ' The index is appended straight to the key, giving keys such as
                ' "TPF_Optim.Error_Data_F_0" and "TPF_Optim.Fit_Data_2".
                loWriteLine(1, balise & ".Error_Data_F_" & I, .Error_Data_F(I), c)
                loWriteLine(1, balise & ".Fit_Data_" & I, .Fit_Data(I), c)
                loWriteLine(1, balise & ".FitPts_Data_" & I, .FitPts_Data(I), c)
                loWriteLine(1, balise & ".Weight_Data_" & I, .Weight_Data(I), c)
            Next I

            loWriteLine(1, balise & ".Error_RefSaturationProfils_F", .Error_RefSaturationProfils_F, c)
            loWriteLine(1, balise & ".Error_NonRefSaturationProfils_F", .Error_NonRefSaturationProfils_F, c)
            loWriteLine(1, balise & ".Error_RefPressureProfils_F", .Error_RefPressureProfils_F, c)
            loWriteLine(1, balise & ".Error_NonRefPressureProfils_F", .Error_NonRefPressureProfils_F, c)

            loWriteLine(1, balise & ".Fit_RefSaturationProfils", .Fit_RefSaturationProfils, c)
            loWriteLine(1, balise & ".Fit_NonRefSaturationProfils", .Fit_NonRefSaturationProfils, c)
            loWriteLine(1, balise & ".Fit_RefPressureProfils", .Fit_RefPressureProfils, c)
            loWriteLine(1, balise & ".Fit_NonRefPressureProfils", .Fit_NonRefPressureProfils, c)

            loWriteLine(1, balise & ".Weight_RefSaturationProfils", .Weight_RefSaturationProfils, c)
            loWriteLine(1, balise & ".Weight_NonRefSaturationProfils", .Weight_NonRefSaturationProfils, c)
            ' These two keys use a different letter case from the field names; the key text is
            ' written exactly as it stands, so editing it changes the stored format.
            loWriteLine(1, balise & ".Weight_refPressureprofils", .Weight_RefPressureProfils, c)
            loWriteLine(1, balise & ".Weight_nonrefPressureprofils", .Weight_NonRefPressureProfils, c)

            loWriteLine(1, balise & ".Ref_KrMax_Initial_F", .Ref_KrMax_Initial_F, c)
            loWriteLine(1, balise & ".Ref_KrMax_Final_F", .Ref_KrMax_Final_F, c)
            loWriteLine(1, balise & ".NonRef_KrMax_Initial_F", .NonRef_KrMax_Initial_F, c)
            loWriteLine(1, balise & ".NonRef_KrMax_Final_F", .NonRef_KrMax_Final_F, c)

            loWriteLine(1, balise & ".Ref_Power_Alpha_Initial_F", .Ref_Power_Alpha_Initial_F, c)
            loWriteLine(1, balise & ".Ref_Power_Alpha_Final_F", .Ref_Power_Alpha_Final_F, c)
            loWriteLine(1, balise & ".NonRef_Power_Alpha_Initial_F", .NonRef_Power_Alpha_Initial_F, c)
            loWriteLine(1, balise & ".NonRef_Power_Alpha_Final_F", .NonRef_Power_Alpha_Final_F, c)

            loWriteLine(1, balise & ".Ref_ModPower_Alpha_Initial_F", .Ref_ModPower_Alpha_Initial_F, c)
            loWriteLine(1, balise & ".Ref_ModPower_Alpha_Final_F", .Ref_ModPower_Alpha_Final_F, c)
            loWriteLine(1, balise & ".NonRef_ModPower_Alpha_Initial_F", .NonRef_ModPower_Alpha_Initial_F, c)
            loWriteLine(1, balise & ".NonRef_ModPower_Alpha_Final_F", .NonRef_ModPower_Alpha_Final_F, c)

            loWriteLine(1, balise & ".Ref_ModPower_H_Initial_F", .Ref_ModPower_H_Initial_F, c)
            loWriteLine(1, balise & ".Ref_ModPower_H_Final_F", .Ref_ModPower_H_Final_F, c)
            loWriteLine(1, balise & ".NonRef_ModPower_H_Initial_F", .NonRef_ModPower_H_Initial_F, c)
            loWriteLine(1, balise & ".NonRef_ModPower_H_Final_F", .NonRef_ModPower_H_Final_F, c)

            loWriteLine(1, balise & ".Ref_ModPower_V_Initial_F", .Ref_ModPower_V_Initial_F, c)
            loWriteLine(1, balise & ".Ref_ModPower_V_Final_F", .Ref_ModPower_V_Final_F, c)
            loWriteLine(1, balise & ".NonRef_ModPower_V_Initial_F", .NonRef_ModPower_V_Initial_F, c)
            loWriteLine(1, balise & ".NonRef_ModPower_V_Final_F", .NonRef_ModPower_V_Final_F, c)

            loWriteLine(1, balise & ".Pc_LogBeta_Po_Initial_F", .Pc_LogBeta_Po_Initial_F, c)
            loWriteLine(1, balise & ".Pc_LogBeta_Po_Final_F", .Pc_LogBeta_Po_Final_F, c)
            loWriteLine(1, balise & ".Pc_LogBeta_Pt_Initial_F", .Pc_LogBeta_Pt_Initial_F, c)
            loWriteLine(1, balise & ".Pc_LogBeta_Pt_Final_F", .Pc_LogBeta_Pt_Final_F, c)
            loWriteLine(1, balise & ".Pc_LogBeta_Beta_Initial_F", .Pc_LogBeta_Beta_Initial_F, c)
            loWriteLine(1, balise & ".Pc_LogBeta_Beta_Final_F", .Pc_LogBeta_Beta_Final_F, c)
            loWriteLine(1, balise & ".Pc_LogBeta_So_Initial_F", .Pc_LogBeta_So_Initial_F, c)
            loWriteLine(1, balise & ".Pc_LogBeta_So_Final_F", .Pc_LogBeta_So_Final_F, c)

            ' The optimiser limits and options come after all the fitted parameters; the order of
            ' writes here is the order of lines in the output.
            loWriteLine(1, balise & ".MaxIter", .MaxIter, c)
            loWriteLine(1, balise & ".MaxFunction", .MaxFunction, c)
            loWriteLine(1, balise & ".Accuracy", .Accuracy, c)

            loWriteLine(1, balise & ".CT_NbPoints", .CT_NbPoints, c)
            loWriteLine(1, balise & ".Fit_Scalefactor", .Fit_Scalefactor, c)
            loWriteLine(1, balise & ".Gradient", .Gradient, c)

            loWriteLine(1, balise & ".Accuracy_F", .Accuracy_F, c)
            loWriteLine(1, balise & ".Fit_Scalefactor_F", .Fit_Scalefactor_F, c)
            loWriteLine(1, balise & ".Gradient_F", .Gradient_F, c)
        End With
    End Sub

    '!! Sauvegarde MODE Optimisation
    Private Sub TPFSave_Optim_Table_Si_Ouverte(ByRef Action As String, ByRef loEdit() As EditPoints)
        '## Gestion EDITPOINTS
        Select Case Action
            ' Action is matched case-insensitively, so "Save" or "SAVE" also select this branch.
            Case "save"

                'sauvegarde
                ReDim loEdit(3)

                For I = 1 To 3
                    ' Tables that are not visible are skipped, so their loEdit slot stays Nothing.
                    If Navigation.Table_OptimInterpol_Visible(I) Then
                        ' The clone is taken before MovePoints_Edit_To_Added runs, so loEdit keeps
                        ' the edit points as they were before that call.
                        loEdit(I) = VAR_EditPoints(I).Clone
                        MovePoints_Edit_To_Added(I)
                    End If
                Next I

            ' Expects loEdit to come from an earlier "save" call made with the same table
            ' visibility; a slot left Nothing then would make .Clone fail.
            Case "restore"

                'restoration
                For I = 1 To 3
                    If Navigation.Table_OptimInterpol_Visible(I) Then
                        ' The copy from Var_EditPoints_Save is put into VAR_EditPoints first, so
                        ' that MovePoints_Edit_To_Added works on that set.
                        VAR_EditPoints(I) = Var_EditPoints_Save(I).Clone
                        MovePoints_Edit_To_Added(I)

                        ' Afterwards the working set is replaced by the clone taken during "save",
                        ' returning it to its state before the save.
                        VAR_EditPoints(I) = loEdit(I).Clone
                    End If
                Next I
        End Select

    End Sub

End Module
