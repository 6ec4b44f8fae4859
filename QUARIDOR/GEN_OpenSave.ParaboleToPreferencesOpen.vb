' The module's Open routines rebuild saved fit settings by reading each field of a structure
' passed ByRef from a tag-keyed store, and they load chart preferences from a per-user config
' file. Each fit routine first calls GetFile_Balise with the tag. It then checks
' GEN_Defaut.Navigation.SuccesGetData and returns early, leaving the structure untouched, when
' that flag is False. Otherwise it calls GetData_Balise once per field with a key built as tag
' plus "." plus field name. After loading, the *_Initial_SI fields are copied from the *_SI values
' just read rather than read from the store.
#Region "Imports"

Imports System.IO
Imports System.Reflection
Imports QUARIDOR.SharedClass_Quaridor
Imports System.Runtime.Serialization.Formatters.Binary
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

#End Region ' Imports

Partial Module GEN_OpenSave

#Region "Variable"
    ''' <summary>
    ''' Scratch key shared by the routines of this module; each read overwrites it just before the
    ''' GetData_Balise call, so its value is only meaningful for that one call.
    ''' </summary>
    Dim Generic_var As String
#End Region 'Variable

#Region "Fonctions"

#Region "Open"

    ''' <summary>
    ''' Reads 24 values, eight per coefficient a0, a1 and a2 (SI, F, Initial_F, Final_F, Low, Low_F,
    ''' Up, Up_F), then derives the three Initial_SI fields.
    ''' </summary>
    Public Sub GENOpen_ParaboleFit(ByRef PARABOLEFIT As GEN_Definitions.ParaboleFit_Def, ByRef balise As String)
        ' Must run before any GetData_Balise call, because it sets the success flag tested on the
        ' next line.
        GetFile_Balise(balise)
        'vérification de succès
        If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub

        ' Key example: with balise = "Fit1" this becomes "Fit1.a0_SI", and that stored value is
        ' written into PARABOLEFIT.a0_SI.
        Generic_var = balise & ".a0_SI"
        GetData_Balise(Generic_var, PARABOLEFIT.a0_SI, Nothing)
        Generic_var = balise & ".a0_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a0_F, Nothing)
        Generic_var = balise & ".a0_Initial_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a0_Initial_F, Nothing)
        Generic_var = balise & ".a0_Final_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a0_Final_F, Nothing)
        Generic_var = balise & ".a0_Low"
        GetData_Balise(Generic_var, PARABOLEFIT.a0_Low, Nothing)
        Generic_var = balise & ".a0_Low_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a0_Low_F, Nothing)
        Generic_var = balise & ".a0_Up"
        GetData_Balise(Generic_var, PARABOLEFIT.a0_Up, Nothing)
        Generic_var = balise & ".a0_Up_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a0_Up_F, Nothing)
        Generic_var = balise & ".a1_SI"
        GetData_Balise(Generic_var, PARABOLEFIT.a1_SI, Nothing)
        Generic_var = balise & ".a1_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a1_F, Nothing)
        Generic_var = balise & ".a1_Initial_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a1_Initial_F, Nothing)
        Generic_var = balise & ".a1_Final_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a1_Final_F, Nothing)
        Generic_var = balise & ".a1_Low"
        GetData_Balise(Generic_var, PARABOLEFIT.a1_Low, Nothing)
        Generic_var = balise & ".a1_Low_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a1_Low_F, Nothing)
        Generic_var = balise & ".a1_Up"
        GetData_Balise(Generic_var, PARABOLEFIT.a1_Up, Nothing)
        Generic_var = balise & ".a1_Up_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a1_Up_F, Nothing)
        Generic_var = balise & ".a2_SI"
        GetData_Balise(Generic_var, PARABOLEFIT.a2_SI, Nothing)
        Generic_var = balise & ".a2_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a2_F, Nothing)
        Generic_var = balise & ".a2_Initial_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a2_Initial_F, Nothing)
        Generic_var = balise & ".a2_Final_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a2_Final_F, Nothing)
        Generic_var = balise & ".a2_Low"
        GetData_Balise(Generic_var, PARABOLEFIT.a2_Low, Nothing)
        Generic_var = balise & ".a2_Low_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a2_Low_F, Nothing)
        Generic_var = balise & ".a2_Up"
        GetData_Balise(Generic_var, PARABOLEFIT.a2_Up, Nothing)
        Generic_var = balise & ".a2_Up_F"
        GetData_Balise(Generic_var, PARABOLEFIT.a2_Up_F, Nothing)

        ' Add the last version
        PARABOLEFIT.a0_Initial_SI = PARABOLEFIT.a0_SI
        ' No Initial_SI key is read from the store; after opening, each coefficient's Initial_SI
        ' equals the SI value loaded above, e.g. a0_SI = 2.5 gives a0_Initial_SI = 2.5.
        PARABOLEFIT.a1_Initial_SI = PARABOLEFIT.a1_SI
        PARABOLEFIT.a2_Initial_SI = PARABOLEFIT.a2_SI
    End Sub

    ''' <summary>
    ''' Reads LET_Type, then SI, F and Initial_F for the Forced and Spontaneous L, E and T values
    ''' and for PMax, PMin and Pt, then derives nine Initial_SI fields from the SI values.
    ''' </summary>
    Public Sub GENOpen_PcLETFit(ByRef PcLETFIT As GEN_Definitions.Pc_LETFit_Def, ByRef balise As String)
        GetFile_Balise(balise)
        'vérification de succès
        If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub

        Generic_var = balise & ".LET_Type"
        ' The type is read first; the numeric groups below are read whatever its value.
        GetData_Balise(Generic_var, PcLETFIT.LET_Type, Nothing)
        Generic_var = balise & ".Forced_L_SI"
        GetData_Balise(Generic_var, PcLETFIT.Forced_L_SI, Nothing)
        Generic_var = balise & ".Forced_L_F"
        GetData_Balise(Generic_var, PcLETFIT.Forced_L_F, Nothing)
        Generic_var = balise & ".Forced_L_Initial_F"
        GetData_Balise(Generic_var, PcLETFIT.Forced_L_Initial_F, Nothing)
        Generic_var = balise & ".Forced_E_SI"
        GetData_Balise(Generic_var, PcLETFIT.Forced_E_SI, Nothing)
        Generic_var = balise & ".Forced_E_F"
        GetData_Balise(Generic_var, PcLETFIT.Forced_E_F, Nothing)
        Generic_var = balise & ".Forced_E_Initial_F"
        GetData_Balise(Generic_var, PcLETFIT.Forced_E_Initial_F, Nothing)
        Generic_var = balise & ".Forced_T_SI"
        GetData_Balise(Generic_var, PcLETFIT.Forced_T_SI, Nothing)
        Generic_var = balise & ".Forced_T_F"
        GetData_Balise(Generic_var, PcLETFIT.Forced_T_F, Nothing)
        Generic_var = balise & ".Forced_T_Initial_F"
        GetData_Balise(Generic_var, PcLETFIT.Forced_T_Initial_F, Nothing)

        ' The Spontaneous group repeats the Forced key pattern, so a saver must write both groups
        ' with identical suffixes.
        Generic_var = balise & ".Spontaneous_L_SI"
        GetData_Balise(Generic_var, PcLETFIT.Spontaneous_L_SI, Nothing)
        Generic_var = balise & ".Spontaneous_L_F"
        GetData_Balise(Generic_var, PcLETFIT.Spontaneous_L_F, Nothing)
        Generic_var = balise & ".Spontaneous_L_Initial_F"
        GetData_Balise(Generic_var, PcLETFIT.Spontaneous_L_Initial_F, Nothing)
        Generic_var = balise & ".Spontaneous_E_SI"
        GetData_Balise(Generic_var, PcLETFIT.Spontaneous_E_SI, Nothing)
        Generic_var = balise & ".Spontaneous_E_F"
        GetData_Balise(Generic_var, PcLETFIT.Spontaneous_E_F, Nothing)
        Generic_var = balise & ".Spontaneous_E_Initial_F"
        GetData_Balise(Generic_var, PcLETFIT.Spontaneous_E_Initial_F, Nothing)
        Generic_var = balise & ".Spontaneous_T_SI"
        GetData_Balise(Generic_var, PcLETFIT.Spontaneous_T_SI, Nothing)
        Generic_var = balise & ".Spontaneous_T_F"
        GetData_Balise(Generic_var, PcLETFIT.Spontaneous_T_F, Nothing)
        Generic_var = balise & ".Spontaneous_T_Initial_F"
        GetData_Balise(Generic_var, PcLETFIT.Spontaneous_T_Initial_F, Nothing)

        ' The key text "PMax" differs in case from the field name Pmax; only the key string is
        ' looked up, so the stored name must match this spelling.
        Generic_var = balise & ".PMax_SI"
        GetData_Balise(Generic_var, PcLETFIT.Pmax_SI, Nothing)
        Generic_var = balise & ".PMax_F"
        GetData_Balise(Generic_var, PcLETFIT.Pmax_F, Nothing)
        Generic_var = balise & ".PMax_Initial_F"
        GetData_Balise(Generic_var, PcLETFIT.Pmax_Initial_F, Nothing)

        Generic_var = balise & ".PMin_SI"
        GetData_Balise(Generic_var, PcLETFIT.Pmin_SI, Nothing)
        Generic_var = balise & ".PMin_F"
        GetData_Balise(Generic_var, PcLETFIT.Pmin_F, Nothing)
        Generic_var = balise & ".PMin_Initial_F"
        GetData_Balise(Generic_var, PcLETFIT.Pmin_Initial_F, Nothing)

        Generic_var = balise & ".Pt_SI"
        GetData_Balise(Generic_var, PcLETFIT.Pt_SI, Nothing)
        Generic_var = balise & ".Pt_F"
        GetData_Balise(Generic_var, PcLETFIT.Pt_F, Nothing)
        Generic_var = balise & ".Pt_Initial_F"
        GetData_Balise(Generic_var, PcLETFIT.Pt_Initial_F, Nothing)

        ' Added the last version
        PcLETFIT.Forced_L_Initial_SI = PcLETFIT.Forced_L_SI
        ' Each of the nine Initial_SI fields takes the SI value just loaded; none is read from the
        ' store.
        PcLETFIT.Forced_E_Initial_SI = PcLETFIT.Forced_E_SI
        PcLETFIT.Forced_T_Initial_SI = PcLETFIT.Forced_T_SI
        PcLETFIT.Spontaneous_L_Initial_SI = PcLETFIT.Spontaneous_L_SI
        PcLETFIT.Spontaneous_E_Initial_SI = PcLETFIT.Spontaneous_E_SI
        PcLETFIT.Spontaneous_T_Initial_SI = PcLETFIT.Spontaneous_T_SI
        PcLETFIT.Pmax_Initial_SI = PcLETFIT.Pmax_SI
        PcLETFIT.Pmin_Initial_SI = PcLETFIT.Pmin_SI
        PcLETFIT.Pt_Initial_SI = PcLETFIT.Pt_SI
    End Sub

    ''' <summary>
    ''' Reads the Complementary setting and the Alpha/YMax values, derives their Initial_SI fields,
    ''' then reads the SatMin/SatMax bounds.
    ''' </summary>
    Public Sub GENOpen_PowerFit(ByRef POWERFIT As GEN_Definitions.POWERFIT, ByRef balise As String)
        GetFile_Balise(balise)
        'vérification de succès
        If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub

        ' Read first among this structure's fields, ahead of the numeric values.
        Generic_var = balise & ".Complementary"
        GetData_Balise(Generic_var, POWERFIT.Complementary, Nothing)
        Generic_var = balise & ".Alpha_SI"
        GetData_Balise(Generic_var, POWERFIT.Alpha_SI, Nothing)
        Generic_var = balise & ".YMax_SI"
        GetData_Balise(Generic_var, POWERFIT.YMax_SI, Nothing)
        Generic_var = balise & ".Alpha_F"
        GetData_Balise(Generic_var, POWERFIT.Alpha_F, Nothing)
        Generic_var = balise & ".YMax_F"
        GetData_Balise(Generic_var, POWERFIT.YMax_F, Nothing)
        Generic_var = balise & ".Alpha_Initial_F"
        GetData_Balise(Generic_var, POWERFIT.Alpha_Initial_F, Nothing)
        Generic_var = balise & ".YMax_Initial_F"
        GetData_Balise(Generic_var, POWERFIT.YMax_Initial_F, Nothing)

        ' Added the last version
        POWERFIT.Alpha_Initial_SI = POWERFIT.Alpha_SI
        ' The copy happens mid-routine; only Alpha and YMax get Initial_SI values here, and the
        ' saturation bounds read next have none set by this routine.
        POWERFIT.YMax_Initial_SI = POWERFIT.YMax_SI

        ' These reads do not depend on the copies above, so their position after them does not
        ' change the result.
        Generic_var = balise & ".SatMin_SI"
        GetData_Balise(Generic_var, POWERFIT.SatMin_SI, Nothing)
        Generic_var = balise & ".SatMax_SI"
        GetData_Balise(Generic_var, POWERFIT.SatMax_SI, Nothing)
        Generic_var = balise & ".SatMin_F"
        GetData_Balise(Generic_var, POWERFIT.SatMin_F, Nothing)
        Generic_var = balise & ".SatMax_F"
        GetData_Balise(Generic_var, POWERFIT.SatMax_F, Nothing)
        Generic_var = balise & ".SatMin_Initial_F"
        GetData_Balise(Generic_var, POWERFIT.SatMin_Initial_F, Nothing)
        Generic_var = balise & ".SatMax_Initial_F"
        GetData_Balise(Generic_var, POWERFIT.SatMax_Initial_F, Nothing)
    End Sub

#Region "Preferences"
    ''' <summary>
    ''' Loads chart preferences from quaridor.conf under the user's application data folder. If the
    ''' file is missing, nothing changes except FileGetData, which still gets the path.
    ''' </summary>
    Public Sub GENOpen_Preferences()
        ' VB file number handed to GENOpen_DisplayGraph_Preferences for both graph structures;
        ' this routine only reserves the number.
        Dim NumFichier As Integer
        ' Per-user roaming application data folder; the config path is built under it with three
        ' fixed path parts.
        Dim AppDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        GEN_Defaut.GEN_Info.FileGetData = Path.Combine(AppDataPath, "TALRIVIK", "QUARIDOR", "quaridor.conf")
        If Not File.Exists(GEN_Defaut.GEN_Info.FileGetData) Then Exit Sub
        ' Reserved only after the existence check, so nothing is allocated when the config file is
        ' absent.
        NumFichier = FreeFile()
        Try
            ' Covers two cases: an allocated colour table whose first entry is Nothing triggers
            ' the If, while an unallocated table throws on indexing and reaches the Catch; both
            ' call Initialize before preferences are loaded into it.
            If GEN_Defaut.GEN_DisplayGraph_Sauvegarde_XY.LineColor(0, 0) = Nothing Then GEN_Defaut.GEN_DisplayGraph_Sauvegarde_XY.Initialize()
        Catch ex As Exception
            GEN_Defaut.GEN_DisplayGraph_Sauvegarde_XY.Initialize()
        End Try
        Try
            ' Same guard for the EditPoints structure, so both structures are initialized before
            ' either load.
            If GEN_Defaut.GEN_DisplayGraph_Sauvegarde_EditPoints.LineColor(0, 0) = Nothing Then GEN_Defaut.GEN_DisplayGraph_Sauvegarde_EditPoints.Initialize()
        Catch ex As Exception
            GEN_Defaut.GEN_DisplayGraph_Sauvegarde_EditPoints.Initialize()
        End Try

        ' Preferences DisplayGraph_XY
        GENOpen_DisplayGraph_Preferences(NumFichier, GEN_Defaut.GEN_DisplayGraph_Sauvegarde_XY)

        ' Preferences DisplayGraph_EditPoints
        GEN_Defaut.GEN_DisplayGraph_Sauvegarde_EditPoints.FrameEditPoints_Caption = "DisplayGraph_EditPoints"
        ' The caption is assigned just before this call so GENOpen_DisplayGraph_Preferences sees
        ' it; the XY structure gets no such assignment here and is loaded first with the same file
        ' number.
        GENOpen_DisplayGraph_Preferences(NumFichier, GEN_Defaut.GEN_DisplayGraph_Sauvegarde_EditPoints)
        ' Cleared once both graph structures have been loaded.
        GEN_Defaut.GEN_Info.balise_all = Nothing
    End Sub
#End Region 'Preferences

#End Region 'Open

#End Region 'Fonctions

End Module
