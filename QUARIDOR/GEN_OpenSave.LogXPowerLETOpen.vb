' Loads fit parameter sets and general project data from a store of named keys, then updates the
' recent-projects list. Each fit loader first calls GetFile_Balise with the section name in balise
' and stops if GEN_Defaut.Navigation.SuccesGetData is False. It then builds each key as balise
' plus a dotted suffix and passes it to GetData_Balise with the field it targets. Once the reads
' are done, the loaded _SI values are copied into the matching _Initial_SI fields. Option Compare
' Text makes every = test on strings here case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports NLog

Partial Module GEN_OpenSave
    ''' <summary>
    ''' Holds the key for the current GetData_Balise call. It is module-level, so every loader
    ''' overwrites it, and after a loader returns it holds the last key built, for example balise
    ''' &amp; ".B_Up_F".
    ''' </summary>
    Private NomBalise As String

    '------------------------------------------------------------------
    'Ouverture du fichier Ascii des parametres
    Sub GENOpen_LogXFit(ByRef LOGXFIT As GEN_Definitions.LogXFit_Def, ByRef balise As String)

        ' The section must be selected before any key is read. When SuccesGetData is False the sub
        ' returns before any field read or _Initial_SI copy.
        GetFile_Balise(balise)
        If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub

        '-----------------

        NomBalise = balise & ".Eps_SI"
        ' Each key is balise followed by a suffix, so balise "LogX" gives "LogX.Eps_SI". The
        ' suffix text is the key, not the field name.
        GetData_Balise(NomBalise, LOGXFIT.Eps_SI, Nothing)
        NomBalise = balise & ".Eps_F"
        GetData_Balise(NomBalise, LOGXFIT.Eps_F, Nothing)
        NomBalise = balise & ".Eps_Initial_F"
        GetData_Balise(NomBalise, LOGXFIT.Eps_Initial_F, Nothing)
        NomBalise = balise & ".Eps_Final_F"
        GetData_Balise(NomBalise, LOGXFIT.Eps_Final_F, Nothing)
        NomBalise = balise & ".Eps_Low"
        GetData_Balise(NomBalise, LOGXFIT.Eps_Low, Nothing)
        NomBalise = balise & ".Eps_Low_F"
        GetData_Balise(NomBalise, LOGXFIT.Eps_Low_F, Nothing)
        NomBalise = balise & ".Eps_Up"
        GetData_Balise(NomBalise, LOGXFIT.Eps_Up, Nothing)
        NomBalise = balise & ".Eps_Up_F"
        GetData_Balise(NomBalise, LOGXFIT.Eps_Up_F, Nothing)

        ' These suffixes start with a capital A while several target fields start with a lowercase
        ' a. Only the suffix text matters for the lookup.
        NomBalise = balise & ".A_SI"
        GetData_Balise(NomBalise, LOGXFIT.a_SI, Nothing)
        NomBalise = balise & ".A_F"
        GetData_Balise(NomBalise, LOGXFIT.a_F, Nothing)
        NomBalise = balise & ".A_Initial_F"
        GetData_Balise(NomBalise, LOGXFIT.a_Initial_F, Nothing)
        NomBalise = balise & ".A_Final_F"
        GetData_Balise(NomBalise, LOGXFIT.a_Final_F, Nothing)
        NomBalise = balise & ".A_Low"
        GetData_Balise(NomBalise, LOGXFIT.A_Low, Nothing)
        NomBalise = balise & ".A_Low_F"
        GetData_Balise(NomBalise, LOGXFIT.A_Low_F, Nothing)
        NomBalise = balise & ".A_Up"
        GetData_Balise(NomBalise, LOGXFIT.A_Up, Nothing)
        NomBalise = balise & ".A_Up_F"
        GetData_Balise(NomBalise, LOGXFIT.A_Up_F, Nothing)

        NomBalise = balise & ".B_SI"
        GetData_Balise(NomBalise, LOGXFIT.b_SI, Nothing)
        NomBalise = balise & ".B_F"
        GetData_Balise(NomBalise, LOGXFIT.b_F, Nothing)
        NomBalise = balise & ".B_Initial_F"
        GetData_Balise(NomBalise, LOGXFIT.b_Initial_F, Nothing)
        NomBalise = balise & ".B_Final_F"
        GetData_Balise(NomBalise, LOGXFIT.b_Final_F, Nothing)
        NomBalise = balise & ".B_Low"
        GetData_Balise(NomBalise, LOGXFIT.B_Low, Nothing)
        NomBalise = balise & ".B_Low_F"
        GetData_Balise(NomBalise, LOGXFIT.B_Low_F, Nothing)
        NomBalise = balise & ".B_Up"
        GetData_Balise(NomBalise, LOGXFIT.B_Up, Nothing)
        NomBalise = balise & ".B_Up_F"
        GetData_Balise(NomBalise, LOGXFIT.B_Up_F, Nothing)

        ' The _Initial_SI fields are never read from the store. They are set from the just-loaded
        ' values, so this must stay after the reads, or it would copy stale values.
        LOGXFIT.Eps_Initial_SI = LOGXFIT.Eps_SI
        LOGXFIT.a_Initial_SI = LOGXFIT.a_SI
        LOGXFIT.b_Initial_SI = LOGXFIT.b_SI

    End Sub

    '------------------------------------------------------------------
    'Ouverture du fichier Ascii des parametres
    Sub GENOpen_ModPowerFit(ByRef MODPOWERFIT As GEN_Definitions.MODPOWERFIT, ByRef balise As String)

        ' Uses the same select-then-check pattern as GENOpen_LogXFit. On failure the whole
        ' MODPOWERFIT is left untouched by this sub.
        GetFile_Balise(balise)
        If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub

        '-----------------

        NomBalise = balise & ".Complementary"
        GetData_Balise(NomBalise, MODPOWERFIT.Complementary, Nothing)

        NomBalise = balise & ".Alpha_SI"
        GetData_Balise(NomBalise, MODPOWERFIT.Alpha_SI, Nothing)
        NomBalise = balise & ".YMax_SI"
        GetData_Balise(NomBalise, MODPOWERFIT.YMax_SI, Nothing)
        NomBalise = balise & ".V_SI"
        GetData_Balise(NomBalise, MODPOWERFIT.V_SI, Nothing)
        NomBalise = balise & ".H_SI"
        GetData_Balise(NomBalise, MODPOWERFIT.H_SI, Nothing)

        NomBalise = balise & ".Alpha_F"
        GetData_Balise(NomBalise, MODPOWERFIT.Alpha_F, Nothing)
        NomBalise = balise & ".YMax_F"
        GetData_Balise(NomBalise, MODPOWERFIT.YMax_F, Nothing)
        NomBalise = balise & ".V_F"
        GetData_Balise(NomBalise, MODPOWERFIT.V_F, Nothing)
        NomBalise = balise & ".H_F"
        GetData_Balise(NomBalise, MODPOWERFIT.H_F, Nothing)
        NomBalise = balise & ".Alpha_Initial_F"
        GetData_Balise(NomBalise, MODPOWERFIT.Alpha_Initial_F, Nothing)
        NomBalise = balise & ".YMax_Initial_F"
        GetData_Balise(NomBalise, MODPOWERFIT.YMax_Initial_F, Nothing)
        NomBalise = balise & ".V_Initial_F"
        GetData_Balise(NomBalise, MODPOWERFIT.V_Initial_F, Nothing)
        NomBalise = balise & ".H_Initial_F"
        GetData_Balise(NomBalise, MODPOWERFIT.H_Initial_F, Nothing)

        NomBalise = balise & ".CT_Constraints"
        GetData_Balise(NomBalise, MODPOWERFIT.CT_Constraints, Nothing)
        NomBalise = balise & ".CT_Positif"
        GetData_Balise(NomBalise, MODPOWERFIT.CT_Positif, Nothing)
        NomBalise = balise & ".CT_Increasing"
        GetData_Balise(NomBalise, MODPOWERFIT.CT_Increasing, Nothing)

        ' The initial SI copies are taken here, after the four parameter reads, and cover only
        ' Alpha, YMax, V and H.
        MODPOWERFIT.Alpha_Initial_SI = MODPOWERFIT.Alpha_SI
        MODPOWERFIT.YMax_Initial_SI = MODPOWERFIT.YMax_SI
        MODPOWERFIT.V_Initial_SI = MODPOWERFIT.V_SI
        MODPOWERFIT.H_Initial_SI = MODPOWERFIT.H_SI

        ' The saturation keys are read after the copies above, so they do not change any
        ' _Initial_SI value.
        NomBalise = balise & ".SatMin_SI"
        GetData_Balise(NomBalise, MODPOWERFIT.SatMin_SI, Nothing)
        NomBalise = balise & ".SatMax_SI"
        GetData_Balise(NomBalise, MODPOWERFIT.SatMax_SI, Nothing)
        NomBalise = balise & ".SatMin_F"
        GetData_Balise(NomBalise, MODPOWERFIT.SatMin_F, Nothing)
        NomBalise = balise & ".SatMax_F"
        GetData_Balise(NomBalise, MODPOWERFIT.SatMax_F, Nothing)
        NomBalise = balise & ".SatMin_Initial_F"
        GetData_Balise(NomBalise, MODPOWERFIT.SatMin_Initial_F, Nothing)
        NomBalise = balise & ".SatMax_Initial_F"
        GetData_Balise(NomBalise, MODPOWERFIT.SatMax_Initial_F, Nothing)

    End Sub


    '------------------------------------------------------------------
    'Ouverture du fichier Ascii des parametres
    Sub GENOpen_LETFit(ByRef LETFIT As GEN_Definitions.LETFIT, ByRef balise As String)

        ' Uses the same select-then-check pattern. On failure no LETFIT field is read.
        GetFile_Balise(balise)
        If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub

        '-----------------

        NomBalise = balise & ".Complementary"
        GetData_Balise(NomBalise, LETFIT.Complementary, Nothing)

        NomBalise = balise & ".L_SI"
        GetData_Balise(NomBalise, LETFIT.L_SI, Nothing)
        NomBalise = balise & ".YMax_SI"
        GetData_Balise(NomBalise, LETFIT.YMax_SI, Nothing)
        NomBalise = balise & ".E_SI"
        GetData_Balise(NomBalise, LETFIT.E_SI, Nothing)
        NomBalise = balise & ".T_SI"
        GetData_Balise(NomBalise, LETFIT.T_SI, Nothing)

        ' A stored value of -1 for either saturation bound is replaced with a default at the end
        ' of this sub.
        NomBalise = balise & ".SatMin_SI"
        GetData_Balise(NomBalise, LETFIT.SatMin_SI, Nothing)
        NomBalise = balise & ".SatMax_SI"
        GetData_Balise(NomBalise, LETFIT.SatMax_SI, Nothing)

        NomBalise = balise & ".L_F"
        GetData_Balise(NomBalise, LETFIT.L_F, Nothing)
        NomBalise = balise & ".YMax_F"
        GetData_Balise(NomBalise, LETFIT.YMax_F, Nothing)
        NomBalise = balise & ".E_F"
        GetData_Balise(NomBalise, LETFIT.E_F, Nothing)
        NomBalise = balise & ".T_F"
        GetData_Balise(NomBalise, LETFIT.T_F, Nothing)
        NomBalise = balise & ".SatMin_F"
        GetData_Balise(NomBalise, LETFIT.SatMin_F, Nothing)
        NomBalise = balise & ".SatMax_F"
        GetData_Balise(NomBalise, LETFIT.SatMax_F, Nothing)
        NomBalise = balise & ".L_Initial_F"
        GetData_Balise(NomBalise, LETFIT.L_Initial_F, Nothing)
        NomBalise = balise & ".YMax_Initial_F"
        GetData_Balise(NomBalise, LETFIT.YMax_Initial_F, Nothing)
        NomBalise = balise & ".E_Initial_F"
        GetData_Balise(NomBalise, LETFIT.E_Initial_F, Nothing)
        NomBalise = balise & ".T_Initial_F"
        GetData_Balise(NomBalise, LETFIT.T_Initial_F, Nothing)
        NomBalise = balise & ".SatMin_Initial_F"
        GetData_Balise(NomBalise, LETFIT.SatMin_Initial_F, Nothing)
        NomBalise = balise & ".SatMax_Initial_F"
        GetData_Balise(NomBalise, LETFIT.SatMax_Initial_F, Nothing)

        NomBalise = balise & ".CT_Constraints"
        GetData_Balise(NomBalise, LETFIT.CT_Constraints, Nothing)
        NomBalise = balise & ".CT_Positif"
        GetData_Balise(NomBalise, LETFIT.CT_Positif, Nothing)
        NomBalise = balise & ".CT_Increasing"
        GetData_Balise(NomBalise, LETFIT.CT_Increasing, Nothing)

        ' These copies run before the -1 substitution below. The _Initial_SI fields therefore keep
        ' -1 while the working values receive the defaults.
        LETFIT.L_Initial_SI = LETFIT.L_SI
        LETFIT.YMax_Initial_SI = LETFIT.YMax_SI
        LETFIT.E_Initial_SI = LETFIT.E_SI
        LETFIT.T_Initial_SI = LETFIT.T_SI
        LETFIT.SatMax_Initial_SI = LETFIT.SatMax_SI
        LETFIT.SatMin_Initial_SI = LETFIT.SatMin_SI
        ' Only an exact -1 triggers the default from entry 2 of VAR_InfoProperties. For example,
        ' SatMin_SI = -1 with LowerX_Values_SI = 0.01 ends with SatMin_SI = 0.01 and
        ' SatMin_Initial_SI = -1. Any other value is kept as read.
        If LETFIT.SatMin_SI = -1 Then LETFIT.SatMin_SI = GEN_Defaut.VAR_InfoProperties(2).LowerX_Values_SI
        If LETFIT.SatMax_SI = -1 Then LETFIT.SatMax_SI = GEN_Defaut.VAR_InfoProperties(2).LargerX_Values_SI

    End Sub


    '------------------------------------------------------------------
    'Ouverture du fichier Ascii de donnees generales
    Sub GENOpen_Open()

        ' With On Error Resume Next, a runtime error in any statement below skips that statement
        ' and execution continues. A failed load therefore does not stop the history update.
        On Error Resume Next
        Dim I As Integer
        Dim strI As String
        Dim success As Boolean

        '----------------------
        '-------------------
        GENOpen_Info(GEN_Defaut.GEN_Info, "GEN_Info")
        ' The strings "GEN_Info" and "sample" are the section names handed on as balise.
        GENOpen_Sample(GEN_Defaut.Sample, "sample")

        ' The ASCII parameters are loaded after the info and sample sections.
        Call GENOpen_Ascii_Param()

        ' An empty project name skips the history update entirely.
        If GEN_Defaut.GEN_Info.NomProjet <> vbNullString Then
            success = False
            ' This is a linear search over slots 1 to NHistory. Because of Option Compare Text it
            ' ignores case, so "a.qrd" matches "A.QRD". If NHistory is 0 the loop does not run and
            ' success stays False.
            For I = 1 To GEN_Defaut.GEN_Info.NHistory
                If GEN_Defaut.GEN_Info.NomProjet = GEN_Defaut.GEN_Info.HistoryFile(I) Then success = True
            Next I
            ' A project already in the list is not moved. Only a new name is inserted.
            If Not success Then
                ' Entries shift down one slot, working from the end so no value is overwritten
                ' before it is copied, and the last entry is dropped. With NHistory = 4, the list
                ' [A,B,C,D] plus new P becomes [P,A,B,C].
                For I = GEN_Defaut.GEN_Info.NHistory To 2 Step -1
                    strI = "history" & I
                    GEN_Defaut.GEN_Info.HistoryFile(I) = GEN_Defaut.GEN_Info.HistoryFile(I - 1)
                    ' Each shifted slot is saved under the key "history" plus its index, in
                    ' section "Settings_v8" of the application's title. The next start can then
                    ' rebuild the list.
                    SaveSetting(My.Application.Info.Title, "Settings_v8", strI, GEN_Defaut.GEN_Info.HistoryFile(I))
                Next I
                ' The new project takes slot 1 and is saved as "history1".
                GEN_Defaut.GEN_Info.HistoryFile(1) = GEN_Defaut.GEN_Info.NomProjet
                SaveSetting(My.Application.Info.Title, "Settings_v8", "history1", GEN_Defaut.GEN_Info.HistoryFile(1))
                ' Refreshes the menu captions from the updated array. This expects mnuHistFile
                ' items indexed 1 to NHistory.
                For I = 1 To GEN_Defaut.GEN_Info.NHistory
                    frmGEN_Main.mnuHistFile(I).Text = GEN_Defaut.GEN_Info.HistoryFile(I)
                Next I
            End If
        End If

    End Sub

End Module
