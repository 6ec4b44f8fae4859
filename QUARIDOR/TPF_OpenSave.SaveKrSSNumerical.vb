' Writes two sections of the TPF_Defaut settings through loWriteLine, using the shared balise and
' c set at the start of each routine. Each section begins with a header record that holds only the
' section name, followed by one record per field keyed as "section.field". TPFSave_KrSS also
' writes two point tables as unkeyed rows, each preceded by its row count so a reader knows how
' many rows follow. TPFSave_Numerical first copies TPF_Numerical into TPF_Numerical_Customized and
' writes that copy.
Imports System.Data.OleDb
Imports QUARIDOR.GEN_IO

Partial Module TPF_OpenSave

    Private Sub TPFSave_KrSS()

        balise = "KrSS"
        ' c is the empty filler passed for value columns that a record does not use.
        c = ""

        With TPF_Defaut.KrSS

            loWriteLine(1, balise, c, c)

            loWriteLine(1, balise & ".RateRef_U", .RateRef_U, c)
            loWriteLine(1, balise & ".RateRef_F", .RateRef_F, c)
            loWriteLine(1, balise & ".RateRef_CW", .RateRef_CW, c)
            loWriteLine(1, balise & ".RateNonRef_U", .RateNonRef_U, c)
            loWriteLine(1, balise & ".RateNonRef_F", .RateNonRef_F, c)
            loWriteLine(1, balise & ".RateNonRef_CW", .RateNonRef_CW, c)
            loWriteLine(1, balise & ".DP_U", .DP_U, c)

            loWriteLine(1, balise & ".DP_F", .DP_F, c)
            loWriteLine(1, balise & ".DP_CW", .DP_CW, c)
            loWriteLine(1, balise & ".Effluent_U", .Effluent_U, c)
            loWriteLine(1, balise & ".Effluent_F", .Effluent_F, c)
            loWriteLine(1, balise & ".Effluent_CW", .Effluent_CW, c)
            loWriteLine(1, balise & ".Sat_U", .Sat_U, c)
            loWriteLine(1, balise & ".Sat_F", .Sat_F, c)
            loWriteLine(1, balise & ".Sat_CW", .Sat_CW, c)
            loWriteLine(1, balise & ".SatInit_Unit", .SatInit_Unit, c)
            loWriteLine(1, balise & ".SatInit_F", .SatInit_F, c)
            loWriteLine(1, balise & ".CalculSat", .CalculSat, c)
            loWriteLine(1, balise & ".NbPoints_CW", .NbPoints_CW, c)
            loWriteLine(1, balise & ".NbPoints", .NbPoints, c)

            ' Table rows are indexed from 1. Each rate row writes Values_Rate_SI(1, I) in the key
            ' column and (2, I) as its value, so NbPoints = 3 puts three rows after the count.
            If .NbPoints > 0 Then
                For I = 1 To .NbPoints

                    loWriteLine(1, .Values_Rate_SI(1, I), .Values_Rate_SI(2, I), c)

                Next
            End If

            ' The DPV table is always saved with the rate table's row count, whatever NbPoints_2
            ' held, so Values_DPV_SI must have at least NbPoints columns.
            .NbPoints_2 = .NbPoints

            loWriteLine(1, balise & ".NbPoints_2", .NbPoints_2, c)

            If .NbPoints_2 > 0 Then
                For I = 1 To .NbPoints_2

                    ' DPV rows fill all three columns, with no filler.
                    loWriteLine(1, .Values_DPV_SI(1, I), .Values_DPV_SI(2, I), .Values_DPV_SI(3, I))

                Next
            End If

        End With

    End Sub

    Private Sub TPFSave_Numerical()

        balise = "TPF_Numerical"

        ' Whatever TPF_Numerical_Customized held is replaced by a Clone of TPF_Numerical, so the
        ' saved values are those of TPF_Numerical.
        TPF_Defaut.TPF_Numerical_Customized = TPF_Defaut.TPF_Numerical.Clone

        With TPF_Defaut.TPF_Numerical_Customized

            ' Here the filler is Nothing, not the empty string used for KrSS.
            c = Nothing

            loWriteLine(1, balise, c, c)
            loWriteLine(1, balise & ".Dt_Init", .Dt_Init, c)
            loWriteLine(1, balise & ".Dt_Init_F", .Dt_Init_F, c)
            loWriteLine(1, balise & ".Dt_Min", .Dt_Min, c)
            loWriteLine(1, balise & ".Dt_Min_F", .Dt_Min_F, c)
            loWriteLine(1, balise & ".Dt_Max", .Dt_Max, c)
            loWriteLine(1, balise & ".Dt_Max_F", .Dt_Max_F, c)
            loWriteLine(1, balise & ".Theta", .theta, c)
            loWriteLine(1, balise & ".Theta_F", .Theta_F, c)
            loWriteLine(1, balise & ".CutOff_sat", .CutOff_sat, c)
            loWriteLine(1, balise & ".Delta_Sat", .delta_Sat, c)
            loWriteLine(1, balise & ".Delta_Sat_F", .delta_Sat_F, c)
            loWriteLine(1, balise & ".Sat_Moy_F", .Sat_Moy_F, c)
            loWriteLine(1, balise & ".Eps_Zero_Q", .Eps_Zero_Q, c)
            loWriteLine(1, balise & ".Eps_Zero_Q_F", .Eps_Zero_Q_F, c)
            loWriteLine(1, balise & ".Nb_Maille", .Nb_Maille, c)
            loWriteLine(1, balise & ".Solver", .Solver, c)
            loWriteLine(1, balise & ".Non_Uniform_Grid", .Non_Uniform_Grid, c)
            loWriteLine(1, balise & ".GridBase", .GridBase, c)
            loWriteLine(1, balise & ".GridBase_F", .GridBase_F, c)

        End With

    End Sub

End Module
