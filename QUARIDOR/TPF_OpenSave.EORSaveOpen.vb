' Saves and restores the TPF_EOR record as keyed entries. TPFSave_EOR writes one line per field
' with loWriteLine. TPFOpen_EOR locates the "TPF_EOR" section with GetFile_Balise and reads each
' field back with GetData_Balise. Each key is the tag, a dot and the field name, with a numeric
' suffix for array elements, so both routines must build the same keys for a saved file to reopen.
Imports System.Reflection
Imports Microsoft.VisualBasic.FileIO
Imports System.Xml.XPath
Partial Module TPF_OpenSave
#Region "Variable globale propre à ce module"
#End Region

    Public Sub TPFSave_EOR()
        ' The bare tag is written first with an empty value, heading the section that TPFOpen_EOR
        ' later looks up by the same tag.
        balise = "TPF_EOR"
        c = Nothing
        loWriteLine(1, balise, c, c)

        With TPF_EOR
            ' Indices 0 and 1 give keys such as "TPF_EOR.Fex_0" and "TPF_EOR.Fex_F_1"; this bound
            ' must match the one in TPFOpen_EOR.
            For I = 0 To 1                 ' = 2
                loWriteLine(1, balise & ".Fex_" & CStr(I), .Fex(I), c)
                loWriteLine(1, balise & ".Fex_F_" & CStr(I), .Fex_F(I), c)
            Next

            loWriteLine(1, balise & ".Pc_IFT_SI", .Pc_IFT_SI, c)
            loWriteLine(1, balise & ".Pc_IFT_F", .Pc_IFT_F, c)
            loWriteLine(1, balise & ".Pc_IFT_U", .Pc_IFT_U, c)

            ' Four passes write nine entries each, 36 in all, ending with keys like
            ' "TPF_EOR.C_initial_U_3" on the last pass.
            For I = 0 To 3                 ' = 4
                loWriteLine(1, balise & ".Cmax_SI_" & CStr(I), .Cmax_SI(I), c)
                loWriteLine(1, balise & ".Cmax_F_" & CStr(I), .Cmax_F(I), c)
                loWriteLine(1, balise & ".Cmax_U_" & CStr(I), .Cmax_U(I), c)

                loWriteLine(1, balise & ".b_SI_" & CStr(I), .b_SI(I), c)
                loWriteLine(1, balise & ".b_F_" & CStr(I), .b_F(I), c)
                loWriteLine(1, balise & ".b_U_" & CStr(I), .b_U(I), c)

                loWriteLine(1, balise & ".C_initial_SI_" & CStr(I), .C_initial_SI(I), c)
                loWriteLine(1, balise & ".C_initial_F_" & CStr(I), .C_initial_F(I), c)
                loWriteLine(1, balise & ".C_initial_U_" & CStr(I), .C_initial_U(I), c)
            Next

            loWriteLine(1, balise & ".Rho_s_SI", .Rho_s_SI, c)
            ' Several keys end with a space, as here; TPFOpen_EOR spells them the same way, and
            ' dropping the space on only one side would stop the value from being found.
            loWriteLine(1, balise & ".Rho_s_F ", .Rho_s_F, c)
            loWriteLine(1, balise & ".Rho_s_U ", .Rho_s_U, c)

            loWriteLine(1, balise & ".LS_SI", .LS_SI, c)
            loWriteLine(1, balise & ".LS_F ", .LS_F, c)
            loWriteLine(1, balise & ".LS_U ", .LS_U, c)

            loWriteLine(1, balise & ".HS_SI", .HS_SI, c)
            loWriteLine(1, balise & ".HS_F ", .HS_F, c)
            loWriteLine(1, balise & ".HS_U ", .HS_U, c)

            loWriteLine(1, balise & ".EOR_Type ", .EOR_Type, c)
            loWriteLine(1, balise & ".Simul_EOR", .Simul_EOR, c)
        End With
    End Sub
    Public Sub TPFOpen_EOR()
        balise = "TPF_EOR"
        ' The section lookup comes before the SuccesGetData test below, and every key read
        ' afterwards starts with this tag.
        GetFile_Balise(balise)

        With TPF_EOR
            ' When Navigation.SuccesGetData is false the routine leaves before any read, so every
            ' TPF_EOR field keeps the value it had.
            If Not Navigation.SuccesGetData Then Exit Sub
            ' Same two indices as the save loop, so the keys line up with those TPFSave_EOR wrote.
            For I = 0 To 1                 ' = 2
                a = balise & ".Fex_" & CStr(I)
                GetData_Balise(a, .Fex(I), Nothing)
                a = balise & ".Fex_F_" & CStr(I)
                GetData_Balise(a, .Fex_F(I), Nothing)
            Next

            a = balise & ".Pc_IFT_SI"
            GetData_Balise(a, .Pc_IFT_SI, Nothing)
            a = balise & ".Pc_IFT_F"
            GetData_Balise(a, .Pc_IFT_F, Nothing)
            a = balise & ".Pc_IFT_U"
            GetData_Balise(a, .Pc_IFT_U, Nothing)

            ' Reads the 36 array entries with the same suffixes 0 to 3 as the save loop.
            For I = 0 To 3                 ' = 4
                a = balise & ".Cmax_SI_" & CStr(I)
                GetData_Balise(a, .Cmax_SI(I), Nothing)
                a = balise & ".Cmax_F_" & CStr(I)
                GetData_Balise(a, .Cmax_F(I), Nothing)
                a = balise & ".Cmax_U_" & CStr(I)
                GetData_Balise(a, .Cmax_U(I), Nothing)

                a = balise & ".b_SI_" & CStr(I)
                GetData_Balise(a, .b_SI(I), Nothing)
                a = balise & ".b_F_" & CStr(I)
                GetData_Balise(a, .b_F(I), Nothing)
                a = balise & ".b_U_" & CStr(I)
                GetData_Balise(a, .b_U(I), Nothing)

                a = balise & ".C_initial_SI_" & CStr(I)
                GetData_Balise(a, .C_initial_SI(I), Nothing)
                a = balise & ".C_initial_F_" & CStr(I)
                GetData_Balise(a, .C_initial_F(I), Nothing)
                a = balise & ".C_initial_U_" & CStr(I)
                GetData_Balise(a, .C_initial_U(I), Nothing)
            Next

            a = balise & ".Rho_s_SI"
            GetData_Balise(a, .Rho_s_SI, Nothing)
            ' The trailing space is kept to match the key written by TPFSave_EOR.
            a = balise & ".Rho_s_F "
            GetData_Balise(a, .Rho_s_F, Nothing)
            a = balise & ".Rho_s_U "
            GetData_Balise(a, .Rho_s_U, Nothing)

            a = balise & ".LS_SI"
            GetData_Balise(a, .LS_SI, Nothing)
            a = balise & ".LS_F "
            GetData_Balise(a, .LS_F, Nothing)
            a = balise & ".LS_U "
            GetData_Balise(a, .LS_U, Nothing)

            a = balise & ".HS_SI"
            GetData_Balise(a, .HS_SI, Nothing)
            a = balise & ".HS_F "
            GetData_Balise(a, .HS_F, Nothing)
            a = balise & ".HS_U "
            GetData_Balise(a, .HS_U, Nothing)

            a = balise & ".EOR_Type "
            GetData_Balise(a, .EOR_Type, Nothing)

            a = balise & ".Simul_EOR"
            ' Simul_EOR is the last entry the save routine writes, so reading ends here too.
            GetData_Balise(a, .Simul_EOR, Nothing)
        End With
    End Sub
End Module
