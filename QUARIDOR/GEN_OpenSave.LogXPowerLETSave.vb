' Writes three sets of curve-fit parameters through loWriteLine, one call per field: a LogX fit, a
' modified power fit and an LET fit. Each Sub takes a fit structure and a prefix string, balise.
' It clears the shared variables a, b and c, writes the bare prefix, then writes each field under
' the prefix plus a dotted suffix. Every call passes 1 as the first argument and c as the last.
' Only the LogX routine also writes a fixed Var_LogXFit(1) entry before its prefix.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient


Partial Module GEN_OpenSave



    ''' <summary>
    ''' Sauvegarde de Logx fit ====================================================================================================
    ''' </summary>
    Public Sub GENSave_LogXFit(ByRef LOGXFIT As GEN_Definitions.LogXFit_Def, ByRef balise As String)
        'Sauvegarde de LogXFit ---------------------------------------------------
        a = Nothing
        ' a, b and c are not declared in these Subs, so they are shared. They are cleared first so
        ' that c, passed as the trailing argument of every write below, is Nothing rather than a
        ' value left over from an earlier call.
        b = Nothing
        c = Nothing

        ' This fixed entry is written before the prefix and only by this routine, with c in both
        ' value positions.
        loWriteLine(1, "Var_LogXFit(1)", c, c)

        ' The bare prefix goes out first, ahead of its dotted fields; for balise = "LX" the next
        ' key is "LX.Eps_SI".
        loWriteLine(1, balise, c, c)

        'Sauvegarde des valeurs de Logx Fit
        loWriteLine(1, balise & ".Eps_SI", LOGXFIT.Eps_SI, c)
        loWriteLine(1, balise & ".Eps_F", LOGXFIT.Eps_F, c)


        loWriteLine(1, balise & ".Eps_Initial_F", LOGXFIT.Eps_Initial_F, c)
        loWriteLine(1, balise & ".Eps_Final_F", LOGXFIT.Eps_Final_F, c)

        ' Bounds come in pairs, each Low or Up value followed by its _F counterpart; A and B below
        ' repeat the Eps pattern group for group.
        loWriteLine(1, balise & ".Eps_Low", LOGXFIT.Eps_Low, c)
        loWriteLine(1, balise & ".Eps_Low_F", LOGXFIT.Eps_Low_F, c)

        loWriteLine(1, balise & ".Eps_Up", LOGXFIT.Eps_Up, c)
        loWriteLine(1, balise & ".Eps_Up_F", LOGXFIT.Eps_Up_F, c)


        ' The key uses the suffix text, not the field name: field a_SI is written under .A_SI, so
        ' anything matching keys must use these capitalised spellings.
        loWriteLine(1, balise & ".A_SI", LOGXFIT.a_SI, c)
        loWriteLine(1, balise & ".A_F", LOGXFIT.a_F, c)

        loWriteLine(1, balise & ".A_Initial_F", LOGXFIT.a_Initial_F, c)
        loWriteLine(1, balise & ".A_Final_F", LOGXFIT.a_Final_F, c)

        loWriteLine(1, balise & ".A_Low", LOGXFIT.A_Low, c)
        loWriteLine(1, balise & ".A_Low_F", LOGXFIT.A_Low_F, c)

        loWriteLine(1, balise & ".A_Up", LOGXFIT.A_Up, c)
        loWriteLine(1, balise & ".A_Up_F", LOGXFIT.A_Up_F, c)


        ' As with A, lower-case fields b_SI, b_F and so on are written under upper-case .B_ keys.
        loWriteLine(1, balise & ".B_SI", LOGXFIT.b_SI, c)
        loWriteLine(1, balise & ".B_F", LOGXFIT.b_F, c)

        loWriteLine(1, balise & ".B_Initial_F", LOGXFIT.b_Initial_F, c)
        loWriteLine(1, balise & ".B_Final_F", LOGXFIT.b_Final_F, c)

        loWriteLine(1, balise & ".B_Low", LOGXFIT.B_Low, c)
        loWriteLine(1, balise & ".B_Low_F", LOGXFIT.B_Low_F, c)

        loWriteLine(1, balise & ".B_Up", LOGXFIT.B_Up, c)
        loWriteLine(1, balise & ".B_Up_F", LOGXFIT.B_Up_F, c)

    End Sub

    ''' <summary>
    ''' Sauvegarde de modPowderFit ------------------------------------------------------------------------------------------------
    ''' </summary>
    Public Sub GENSave_ModPowerFit(ByRef MODPOWERFIT As GEN_Definitions.MODPOWERFIT, ByRef balise As String)
        'Sauvegarde de PowderFit ---------------------------------------------------
        a = Nothing
        b = Nothing
        c = Nothing


        loWriteLine(1, balise, c, c)

        ' Complementary is written before the parameter values here and in the LET routine; the
        ' LogX routine writes no such entry.
        loWriteLine(1, balise & ".Complementary", MODPOWERFIT.Complementary, c)

        'Sauvegarde des valeurs de ModPowerFit
        loWriteLine(1, balise & ".Alpha_SI", MODPOWERFIT.Alpha_SI, c)
        loWriteLine(1, balise & ".YMax_SI", MODPOWERFIT.YMax_SI, c)
        loWriteLine(1, balise & ".V_SI", MODPOWERFIT.V_SI, c)
        loWriteLine(1, balise & ".H_SI", MODPOWERFIT.H_SI, c)

        loWriteLine(1, balise & ".Alpha_F", MODPOWERFIT.Alpha_F, c)
        loWriteLine(1, balise & ".YMax_F", MODPOWERFIT.YMax_F, c)
        loWriteLine(1, balise & ".V_F", MODPOWERFIT.V_F, c)
        loWriteLine(1, balise & ".H_F", MODPOWERFIT.H_F, c)


        loWriteLine(1, balise & ".Alpha_Initial_F", MODPOWERFIT.Alpha_Initial_F, c)
        loWriteLine(1, balise & ".YMax_Initial_F", MODPOWERFIT.YMax_Initial_F, c)
        ' H_Initial_F is written before V_Initial_F, the reverse of the SI and F groups above;
        ' only the key text ties each value to its field.
        loWriteLine(1, balise & ".H_Initial_F", MODPOWERFIT.H_Initial_F, c)
        loWriteLine(1, balise & ".V_Initial_F", MODPOWERFIT.V_Initial_F, c)


        'Sauvegarde des ModPowerFit constraintes ---------------------------------
        loWriteLine(1, balise & ".CT_Constraints", MODPOWERFIT.CT_Constraints, c)
        loWriteLine(1, balise & ".CT_Positif", MODPOWERFIT.CT_Positif, c)
        loWriteLine(1, balise & ".CT_Increasing", MODPOWERFIT.CT_Increasing, c)

        ' The saturation bounds repeat the SI, F and Initial_F grouping used for the fit
        ' parameters.
        loWriteLine(1, balise & ".SatMin_SI", MODPOWERFIT.SatMin_SI, c)
        loWriteLine(1, balise & ".SatMax_SI", MODPOWERFIT.SatMax_SI, c)

        loWriteLine(1, balise & ".SatMin_F", MODPOWERFIT.SatMin_F, c)
        loWriteLine(1, balise & ".SatMax_F", MODPOWERFIT.SatMax_F, c)

        loWriteLine(1, balise & ".SatMin_Initial_F", MODPOWERFIT.SatMin_Initial_F, c)
        loWriteLine(1, balise & ".SatMax_Initial_F", MODPOWERFIT.SatMax_Initial_F, c)


    End Sub

    ''' <summary>
    '''  Sauvegarde de LETFit ------------------------------------------------------------------------------------------------
    ''' </summary>
    Public Sub GENSave_LETFit(ByRef LETFIT As GEN_Definitions.LETFIT, ByRef balise As String)
        'Sauvegarde de LETFit ---------------------------------------------------
        a = Nothing
        b = Nothing
        c = Nothing

        loWriteLine(1, balise, c, c)

        loWriteLine(1, balise & ".Complementary", LETFIT.Complementary, c)

        'Sauvegarde des valeurs de LetFit
        loWriteLine(1, balise & ".L_SI", LETFIT.L_SI, c)
        loWriteLine(1, balise & ".YMax_SI", LETFIT.YMax_SI, c)
        loWriteLine(1, balise & ".E_SI", LETFIT.E_SI, c)
        loWriteLine(1, balise & ".T_SI", LETFIT.T_SI, c)
        ' Unlike the modified power fit, LET writes SatMin and SatMax inside each value group
        ' rather than after its constraint flags.
        loWriteLine(1, balise & ".SatMin_SI", LETFIT.SatMin_SI, c)
        loWriteLine(1, balise & ".SatMax_SI", LETFIT.SatMax_SI, c)

        loWriteLine(1, balise & ".L_F", LETFIT.L_F, c)
        loWriteLine(1, balise & ".YMax_F", LETFIT.YMax_F, c)
        loWriteLine(1, balise & ".E_F", LETFIT.E_F, c)
        loWriteLine(1, balise & ".T_F", LETFIT.T_F, c)
        loWriteLine(1, balise & ".SatMin_F", LETFIT.SatMin_F, c)
        loWriteLine(1, balise & ".SatMax_F", LETFIT.SatMax_F, c)

        loWriteLine(1, balise & ".L_Initial_F", LETFIT.L_Initial_F, c)
        loWriteLine(1, balise & ".YMax_Initial_F", LETFIT.YMax_Initial_F, c)
        loWriteLine(1, balise & ".E_Initial_F", LETFIT.E_Initial_F, c)
        loWriteLine(1, balise & ".T_Initial_F", LETFIT.T_Initial_F, c)
        loWriteLine(1, balise & ".SatMin_Initial_F", LETFIT.SatMin_Initial_F, c)
        loWriteLine(1, balise & ".SatMax_Initial_F", LETFIT.SatMax_Initial_F, c)


        'Sauvegarde des LEtfit constraintes ---------------------------------
        loWriteLine(1, balise & ".CT_Constraints", LETFIT.CT_Constraints, c)
        loWriteLine(1, balise & ".CT_Positif", LETFIT.CT_Positif, c)
        loWriteLine(1, balise & ".CT_Increasing", LETFIT.CT_Increasing, c)

    End Sub


End Module
