' Reads the fluid viscosity and density from a tagged section, and writes the Klinken_Correl
' correlation as tagged lines whose keys are the section tag plus a field suffix. Both routines
' build their keys from the shared balise variable, so the tag must be set before any key is
' formed.
Imports QUARIDOR.GEN_Graphique
Imports QUARIDOR.GEN_Constantes
Imports QUARIDOR.GEN_Declaration
Imports TEECHART
Partial Module PERM_OpenSave

#Region "Préférences"

    Private Sub PERMOpen_PermFluid()


        balise = "PERM_PermFluid"
        GetFile_Balise(balise)
        ' When the section is not found, the method returns before reading anything, so PermFluid
        ' keeps its current values.
        If Not GEN_Defaut.Navigation.SuccesGetData Then Exit Sub

        With PermFluid
            a = balise + ".Viscosity_SI"
            GetData_Balise(a, .Viscosity_SI)

            a = balise + ".density_SI"
            GetData_Balise(a, .Density_SI)

        End With
    End Sub
#End Region


#Region "Corrélation de Klinken"

    Public Sub PERMsave_Klinken_Correl()
        Dim b As Integer

        balise = "PERM_Klinken_correl"
        ' The bare tag line opens the section ahead of its keyed values.
        loWriteLine(1, balise, c, c)
        With Klinken_Correl

            loWriteLine(1, balise + ".NbCorr", .NbCorr, c)

            loWriteLine(1, balise + ".Kg_SI", .Kg_SI, c)
            loWriteLine(1, balise + ".Kg_F", .Kg_F, c)
            loWriteLine(1, balise + ".Kg_U", .Kg_U, c)

            loWriteLine(1, balise + ".Phi_SI", .Phi_SI, c)
            loWriteLine(1, balise + ".Phi_F", .Phi_F, c)
            loWriteLine(1, balise + ".Phi_U", .Phi_U, c)

            loWriteLine(1, balise + ".P_SI", .P_SI, c)
            loWriteLine(1, balise + ".P_F", .P_F, c)
            loWriteLine(1, balise + ".P_U", .P_U, c)

            ' The index runs from 0 to NbCorr inclusive, so NbCorr = 2 writes b_SI_0 through
            ' b_SI_2, and each array needs NbCorr + 1 elements.
            For b = 0 To .NbCorr
                loWriteLine(1, balise + ".b_SI_" & CStr(b), .b_SI(b), c)
                loWriteLine(1, balise + ".b_F_" & CStr(b), .b_F(b), c)
                loWriteLine(1, balise + ".b_U_" & CStr(b), .b_U(b), c)
            Next


            For b = 0 To .NbCorr
                loWriteLine(1, balise + ".Kinf_SI_" & CStr(b), .KInf_SI(b), c)
                loWriteLine(1, balise + ".Kinf_F_" & CStr(b), .KInf_F(b), c)
                loWriteLine(1, balise + ".Kinf_U_" & CStr(b), .KInf_U(b), c)
            Next
        End With
    End Sub

#End Region


End Module
