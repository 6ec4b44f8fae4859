Option Compare Text
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO

Partial Module GEN_OpenSave

#Region "ParaboleFit"

    '-------------------------------------------------------------
    'GENSave_ParaboleFit()
    'Sauvegarde des parametres d'interpolations parobliques (fiches V1 a V7)
    '
    'Parameters:      ByRef PARABOLEFIT As ParaboleFit_Def
    '                 ByRef balise As String
    '-------------------------------------------------------------
    Public Sub GENSave_ParaboleFit(ByRef PARABOLEFIT As GEN_Definitions.ParaboleFit_Def, ByRef balise As String)

        ' Resetting c makes sure it is Nothing when passed as the trailing argument of every
        ' loWriteLine call below.
        a = Nothing
        b = Nothing
        c = Nothing

        ' The bare tag is written before any field. Each field key is the tag plus a fixed suffix,
        ' so renaming a suffix changes the key written for that value.
        Call loWriteLine(1, balise, c, c)

        'Save parabolefit Coefficients parameters
        Call loWriteLine(1, balise & ".a0_SI", PARABOLEFIT.a0_SI, c)
        Call loWriteLine(1, balise & ".a0_F", PARABOLEFIT.a0_F, c)
        Call loWriteLine(1, balise & ".a0_Initial_F", PARABOLEFIT.a0_Initial_F, c)
        Call loWriteLine(1, balise & ".a0_Final_F", PARABOLEFIT.a0_Final_F, c)
        Call loWriteLine(1, balise & ".a0_Low", PARABOLEFIT.a0_Low, c)
        Call loWriteLine(1, balise & ".a0_Low_F", PARABOLEFIT.a0_Low_F, c)
        Call loWriteLine(1, balise & ".a0_Up", PARABOLEFIT.a0_Up, c)
        Call loWriteLine(1, balise & ".a0_Up_F", PARABOLEFIT.a0_Up_F, c)

        Call loWriteLine(1, balise & ".a1_SI", PARABOLEFIT.a1_SI, c)
        Call loWriteLine(1, balise & ".a1_F", PARABOLEFIT.a1_F, c)
        Call loWriteLine(1, balise & ".a1_Initial_F", PARABOLEFIT.a1_Initial_F, c)
        Call loWriteLine(1, balise & ".a1_Final_F", PARABOLEFIT.a1_Final_F, c)
        Call loWriteLine(1, balise & ".a1_Low", PARABOLEFIT.a1_Low, c)
        Call loWriteLine(1, balise & ".a1_Low_F", PARABOLEFIT.a1_Low_F, c)
        Call loWriteLine(1, balise & ".a1_Up", PARABOLEFIT.a1_Up, c)
        Call loWriteLine(1, balise & ".a1_Up_F", PARABOLEFIT.a1_Up_F, c)

        Call loWriteLine(1, balise & ".a2_SI", PARABOLEFIT.a2_SI, c)
        Call loWriteLine(1, balise & ".a2_F", PARABOLEFIT.a2_F, c)
        Call loWriteLine(1, balise & ".a2_Initial_F", PARABOLEFIT.a2_Initial_F, c)
        Call loWriteLine(1, balise & ".a2_Final_F", PARABOLEFIT.a2_Final_F, c)
        Call loWriteLine(1, balise & ".a2_Low", PARABOLEFIT.a2_Low, c)
        Call loWriteLine(1, balise & ".a2_Low_F", PARABOLEFIT.a2_Low_F, c)
        Call loWriteLine(1, balise & ".a2_Up", PARABOLEFIT.a2_Up, c)
        Call loWriteLine(1, balise & ".a2_Up_F", PARABOLEFIT.a2_Up_F, c)
    End Sub

#End Region

#Region "PC Fit"

    '-------------------------------------------------------------
    'GENSave_PcLETFit
    'Sauvegarde des parametres d'interpolations pc (fiche V3)
    '
    'Parameters:      ByRef PcLETFIT As Pc_LETFit_Def
    '                 ByRef balise As String
    '-------------------------------------------------------------
    Public Sub GENSave_PcLETFit(ByRef PcLETFIT As GEN_Definitions.Pc_LETFit_Def, ByRef balise As String)

        ' Same reset as in GENSave_ParaboleFit, so c is Nothing for all the calls below.
        a = Nothing
        b = Nothing
        c = Nothing

        Call loWriteLine(1, balise, c, c)

        'Save Pc vs LET flows properties and coefficients parameters 

        'Save Pc vs LET flows properties parameters
        Call loWriteLine(1, balise & ".LET_Type", PcLETFIT.LET_Type, c)

        'Save Pc vs LET interpolation parameters. Forced Imbibition
        Call loWriteLine(1, balise & ".Forced_L_SI", PcLETFIT.Forced_L_SI, c)
        Call loWriteLine(1, balise & ".Forced_L_F", PcLETFIT.Forced_L_F, c)
        Call loWriteLine(1, balise & ".Forced_L_Initial_F", PcLETFIT.Forced_L_Initial_F, c)

        'Save Pc vs LET interpolation parameters. Forced Imbibition
        Call loWriteLine(1, balise & ".Forced_E_SI", PcLETFIT.Forced_E_SI, c)
        Call loWriteLine(1, balise & ".Forced_E_F", PcLETFIT.Forced_E_F, c)
        Call loWriteLine(1, balise & ".Forced_E_Initial_F", PcLETFIT.Forced_E_Initial_F, c)

        'Save Pc vs LET interpolation parameters. Forced Imbibition
        Call loWriteLine(1, balise & ".Forced_T_SI", PcLETFIT.Forced_T_SI, c)
        Call loWriteLine(1, balise & ".Forced_T_F", PcLETFIT.Forced_T_F, c)
        Call loWriteLine(1, balise & ".Forced_T_Initial_F", PcLETFIT.Forced_T_Initial_F, c)

        'Save Pc vs LET interpolation parameters. Spontaneous Imbibition
        Call loWriteLine(1, balise & ".Spontaneous_L_SI", PcLETFIT.Spontaneous_L_SI, c)
        Call loWriteLine(1, balise & ".Spontaneous_L_F", PcLETFIT.Spontaneous_L_F, c)
        Call loWriteLine(1, balise & ".Spontaneous_L_Initial_F", PcLETFIT.Spontaneous_L_Initial_F, c)

        'Save Pc vs LET interpolation parameters. Spontaneous Imbibition
        Call loWriteLine(1, balise & ".Spontaneous_E_SI", PcLETFIT.Spontaneous_E_SI, c)
        Call loWriteLine(1, balise & ".Spontaneous_E_F", PcLETFIT.Spontaneous_E_F, c)
        Call loWriteLine(1, balise & ".Spontaneous_E_Initial_F", PcLETFIT.Spontaneous_E_Initial_F, c)

        'Save Pc vs LET interpolation parameters. Spontaneous Imbibition
        Call loWriteLine(1, balise & ".Spontaneous_T_SI", PcLETFIT.Spontaneous_T_SI, c)
        Call loWriteLine(1, balise & ".Spontaneous_T_F", PcLETFIT.Spontaneous_T_F, c)
        Call loWriteLine(1, balise & ".Spontaneous_T_Initial_F", PcLETFIT.Spontaneous_T_Initial_F, c)

        'Save Pc vs LET interpolation parameters. Pc Min and Max
        Call loWriteLine(1, balise & ".PMax_SI", PcLETFIT.Pmax_SI, c)
        Call loWriteLine(1, balise & ".PMax_F", PcLETFIT.Pmax_F, c)
        Call loWriteLine(1, balise & ".PMax_Initial_F", PcLETFIT.Pmax_Initial_F, c)

        Call loWriteLine(1, balise & ".PMin_SI", PcLETFIT.Pmin_SI, c)
        Call loWriteLine(1, balise & ".PMin_F", PcLETFIT.Pmin_F, c)
        Call loWriteLine(1, balise & ".PMin_Initial_F", PcLETFIT.Pmin_Initial_F, c)

        'Save Pc vs LET interpolation parameters. Pc Transition
        Call loWriteLine(1, balise & ".Pt_SI", PcLETFIT.Pt_SI, c)
        Call loWriteLine(1, balise & ".Pt_F", PcLETFIT.Pt_F, c)
        Call loWriteLine(1, balise & ".Pt_Initial_F", PcLETFIT.Pt_Initial_F, c)
    End Sub

#End Region

#Region "Krp Fit"

    '-------------------------------------------------------------
    'GENSave_PowerFit()
    'Sauvegarde des parametres d'interpolations krp (fiche V2)
    '
    'Parameters:      ByRef POWERFIT As POWERFIT
    '                 ByRef balise As String
    '-------------------------------------------------------------
    Public Sub GENSave_PowerFit(ByRef POWERFIT As GEN_Definitions.POWERFIT, ByRef balise As String)

        ' Same reset as in GENSave_ParaboleFit, so c is Nothing for all the calls below.
        a = Nothing
        b = Nothing
        c = Nothing

        Call loWriteLine(1, balise, c, c)

        'Save krp interpolation parameters
        Call loWriteLine(1, balise & ".Complementary", POWERFIT.Complementary, c)

        Call loWriteLine(1, balise & ".Alpha_SI", POWERFIT.Alpha_SI, c)
        Call loWriteLine(1, balise & ".YMax_SI", POWERFIT.YMax_SI, c)

        Call loWriteLine(1, balise & ".Alpha_F", POWERFIT.Alpha_F, c)
        Call loWriteLine(1, balise & ".YMax_F", POWERFIT.YMax_F, c)

        Call loWriteLine(1, balise & ".SatMin_SI", POWERFIT.SatMin_SI, c)
        Call loWriteLine(1, balise & ".SatMax_SI", POWERFIT.SatMax_SI, c)

        Call loWriteLine(1, balise & ".SatMin_F", POWERFIT.SatMin_F, c)
        Call loWriteLine(1, balise & ".SatMax_F", POWERFIT.SatMax_F, c)

        Call loWriteLine(1, balise & ".SatMin_Initial_F", POWERFIT.SatMin_Initial_F, c)
        Call loWriteLine(1, balise & ".SatMax_Initial_F", POWERFIT.SatMax_Initial_F, c)
        Call loWriteLine(1, balise & ".Alpha_Initial_F", POWERFIT.Alpha_Initial_F, c)
        Call loWriteLine(1, balise & ".YMax_Initial_F", POWERFIT.YMax_Initial_F, c)

    End Sub

#End Region

#Region "Preferences"

    ''' <summary>
    ''' Writes the preferences to quaridor.conf while Navigation.Preferences is cleared. It does
    ''' nothing when Indice is 0.
    ''' </summary>
    Public Sub GENSave_RestorePreferences()

        Dim hFile As Integer
        Dim s As String

        If Indice = 0 Then  'no data loaded in memory
            Exit Sub
        End If


        'Saving Preferences
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        'Set GEN_Defaut Default
        GEN_Defaut.GEN_Info.SaveStringFile = New System.Text.StringBuilder
        GEN_Defaut.GEN_Info.SaveStringFile.Clear()

        ' The file goes under the user's ApplicationData folder. CreateDirectory also creates any
        ' missing parent folders, so TALRIVIK and QUARIDOR are both made in one call.
        s = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        s = System.IO.Path.Combine(s, "TALRIVIK", "QUARIDOR")
        If (Not System.IO.Directory.Exists(s)) Then
            System.IO.Directory.CreateDirectory(s)
        End If

        Dim folder As String = Nothing
        ' Comparing a String with = Nothing is also true for an empty string. Only a non-empty
        ' path is stashed and cleared here.
        If GEN_Defaut.Navigation.Preferences = Nothing Then
        Else
            folder = GEN_Defaut.Navigation.Preferences
            GEN_Defaut.Navigation.Preferences = Nothing  'because preferences file is written elsewhere (see below without registry and quaridor.conf)
        End If

        'Set GEN_DisplayGraph_Preferences default
        GEN_Defaut.Default_GEN_DisplayGraph_Default()

        ' The file number is handed to the section writers. The text itself reaches disk through
        ' the path f.
        hFile = FreeFile()
        Dim f As String = IO.Path.Combine(s, "quaridor.conf")

        ' SaveStringFile is reset above and written out only after these three calls, so all of
        ' them must run before the save call.
        Call GENSave_Info_Preferences(hFile)
        Call GENSave_DisplayGraph_Preferences(hFile, GEN_Defaut.GEN_DisplayGraph_Sauvegarde_XY)
        Call GENSave_DisplayGraph_Preferences(hFile, GEN_Defaut.GEN_DisplayGraph_Sauvegarde_EditPoints)
        Call GEN_Fonctions.SavingGEN_Info_SaveStringFile(f, GEN_Defaut.GEN_Info.SaveStringFile.ToString, "")
        FileClose(hFile)

        ' This check mirrors the stash above, so a path cleared for the write is always put back.
        ' An empty value is left unchanged.
        If String.IsNullOrEmpty(folder) Then
        Else
            GEN_Defaut.Navigation.Preferences = folder
        End If

    End Sub


    ''' <summary>
    ''' Same write as GENSave_RestorePreferences, but it does not stash Navigation.Preferences or
    ''' reset the display-graph defaults. Errors go to L1.
    ''' </summary>
    Public Sub GENSave_Preferences()
        Dim hFile As Integer
        Dim s As String

        ' Any runtime error from here on jumps to L1, which closes the file number.
        On Error GoTo L1

        If Indice = 0 Then  'no data loaded in memory
            Exit Sub
        End If

        'Saving Preferences
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        'Set GEN_Defaut Default
        GEN_Defaut.GEN_Info.SaveStringFile = New System.Text.StringBuilder
        GEN_Defaut.GEN_Info.SaveStringFile.Clear()

        s = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        s = IO.Path.Combine(s, "TALRIVIK", "QUARIDOR")
        If (Not System.IO.Directory.Exists(s)) Then
            System.IO.Directory.CreateDirectory(s)
        End If

        hFile = FreeFile()
        Dim f As String = IO.Path.Combine(s, "quaridor.conf")

        Call GENSave_Info_Preferences(hFile)
        Call GENSave_DisplayGraph_Preferences(hFile, GEN_Defaut.GEN_DisplayGraph_Sauvegarde_XY)
        Call GENSave_DisplayGraph_Preferences(hFile, GEN_Defaut.GEN_DisplayGraph_Sauvegarde_EditPoints)

        Select Case GEN_Defaut.GEN_Info.Categorie
            'To be added afterwards if required
            Case "Two Phase Flow", "Curve Fitting", "Purcell", "Cuttings", "DAQ", "Permeability", "darcypress", "PDOS"
        End Select

        Call GEN_Fonctions.SavingGEN_Info_SaveStringFile(f, GEN_Defaut.GEN_Info.SaveStringFile.ToString, "")

        ' Keeps the normal path from falling through into the L1 handler.
        Exit Sub


L1:
        FileClose(hFile)


    End Sub


#End Region

End Module
