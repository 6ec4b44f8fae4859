' Writes the general info structure, a preference header and a graph description as tagged records
' through loWriteline, one field per call, each keyed as the section tag plus "." plus the field
' name. Each routine first clears the shared module state. It then writes a header record holding
' the bare tag with an empty value, followed by the fields in a fixed order. GENSave_Info and
' GENSave_InfoGraph pass 1 as the first loWriteline argument, while GENSave_Info_Preferences
' passes the caller's loFic. GENSave_Info also changes the caller's structure and tag variable, so
' callers see altered values after it returns.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Data.OleDb
Imports System.Runtime.Serialization.Formatters.Binary
Partial Module GEN_OpenSave

    ''' <summary>
    ''' Shared by the save routines in this module. Each routine resets it to empty and passes it as
    ''' the last loWriteline argument, and also as the empty value of header records.
    ''' </summary>
    Dim lignecommande As String
    ''' <summary>
    ''' Cleared at the start of GENSave_Info and GENSave_InfoGraph, together with Texte.
    ''' </summary>
    Dim Balise_gen As String

    ''' <summary>
    ''' Writes the fields of GEN_Info under the prefix balise, so a tag of "GEN_Info" gives keys
    ''' like "GEN_Info.Categorie". Both parameters are ByRef and both are modified here. Because of
    ''' On Error Resume Next, a failing write is skipped and the later fields are still written.
    ''' </summary>
    Public Sub GENSave_Info(ByRef GEN_Info As GEN_Definitions.GEN_Info_Def, ByRef balise As String)
        ' Sauvegarde de la structure d'info standard

        ' Début de la procedure
        On Error Resume Next

        'Initialisation
        Texte = vbNullString
        Balise_gen = vbNullString
        lignecommande = vbNullString
        ' The version fields are overwritten from the running application's assembly version
        ' before writing. The saved version is therefore that of the program doing the save, and
        ' the caller's structure keeps these new values.
        GEN_Info.Version = My.Application.Info.Version.Major
        GEN_Info.SousVersion = My.Application.Info.Version.Minor
        GEN_Info.Build = My.Application.Info.Version.Build
        GEN_Info.Revision = My.Application.Info.Version.Revision

        'INFOS GENERALES DE LA PROBE
        loWriteline(1, balise, lignecommande, lignecommande)
        ' The short project name is written only when it is non-empty, so an empty name leaves no
        ' record at all.
        If GEN_Info.NomProjetShort <> "" Then
            loWriteline(1, balise + ".NomProjetShort", GEN_Info.NomProjetShort, lignecommande)
        End If
        'Categorie
        loWriteline(1, balise + ".Categorie", GEN_Info.Categorie, lignecommande)
        loWriteline(1, balise + ".SousCategorie", GEN_Info.SousCategorie, lignecommande)

        'VERSION DU LOGICIEL
        loWriteline(1, balise + ".Version", GEN_Info.Version, lignecommande)
        loWriteline(1, balise + ".SousVersion", GEN_Info.SousVersion, lignecommande)
        loWriteline(1, balise + ".Build", GEN_Info.Build, lignecommande)
        loWriteline(1, balise + ".Revision", GEN_Info.Revision, lignecommande)

        'CLIENT
        loWriteline(1, balise + ".Client", GEN_Info.Client, lignecommande)
        loWriteline(1, balise + ".Series_Reference", GEN_Info.Series_Reference, lignecommande)
        loWriteline(1, balise + ".Unconsolidated", GEN_Info.Unconsolidated, lignecommande)
        loWriteline(1, balise + ".DoublePorosity", GEN_Info.DoublePorosity, lignecommande)

        ' TypeOfRock
        loWriteline(1, balise + ".TypeOfRock", GEN_Info.TypeOfRock, lignecommande)
        loWriteline(1, balise + ".RockType", GEN_Info.RockType, lignecommande)

        'BASES
        loWriteline(1, balise + ".Date_Experiment", GEN_Info.Date_Experiment, lignecommande)
        ' Only dates after the OLE Automation zero date are written. An unset Date holds the .NET
        ' default of year 1, which is earlier, so it is skipped.
        If GEN_Info.Date_Temps_Zero > Date.FromOADate(0) Then
            loWriteline(1, balise + ".Date_Temps_Zero", GEN_Info.Date_Temps_Zero, lignecommande)
        End If

        loWriteline(1, balise + ".Date_Interpretation", GEN_Info.Date_Interpretation, lignecommande)
        loWriteline(1, balise + ".Date_Zero_Raw_Data", GEN_Info.Date_Zero_Raw_Data, lignecommande)
        loWriteline(1, balise + ".Experimentator", GEN_Info.Experimentator, lignecommande)
        loWriteline(1, balise + ".SampleName", GEN_Info.SampleName, lignecommande)
        loWriteline(1, balise + ".SampleNb", GEN_Info.SampleNb, lignecommande)

        'STRESS IMPOSE
        loWriteline(1, balise + ".AppliedStress_F", GEN_Info.AppliedStress_F, lignecommande)
        loWriteline(1, balise + ".AppliedStress_SI", GEN_Info.AppliedStress_SI, lignecommande)
        loWriteline(1, balise + ".AppliedStress_U", GEN_Info.AppliedStress_U, lignecommande)

        'TEMPERATURE DE EXPERIENCE (TEMP. XRD)
        loWriteline(1, balise + ".ExperimentalTemp_F", GEN_Info.ExperimentalTemp_F, lignecommande)
        loWriteline(1, balise + ".ExperimentalTemp_SI", GEN_Info.ExperimentalTemp_SI, lignecommande)
        loWriteline(1, balise + ".ExperimentalTemp_U", GEN_Info.ExperimentalTemp_U, lignecommande)

        'PROFONDEUR
        loWriteline(1, balise + ".Depth_from_SI", GEN_Info.Depth_from_SI, lignecommande)
        loWriteline(1, balise + ".Depth_from_F", GEN_Info.Depth_from_F, lignecommande)
        loWriteline(1, balise + ".Depth_to_SI", GEN_Info.Depth_to_SI, lignecommande)
        loWriteline(1, balise + ".Depth_to_F", GEN_Info.Depth_to_F, lignecommande)
        loWriteline(1, balise + ".Depth_U", GEN_Info.Depth_U, lignecommande)
        loWriteline(1, balise + ".Depth_Type", GEN_Info.Depth_Type, lignecommande)

        'Variables de commentaires
        GEN_Info.comments = Replace(GEN_Info.comments, vbNewLine, "*vbNewLine*", , , CompareMethod.Text)
        loWriteline(1, balise + ".Comments", GEN_Info.comments, lignecommande)

        loWriteline(1, balise + ".Well", GEN_Info.Well, lignecommande)
        loWriteline(1, balise + ".Location", GEN_Info.Location, lignecommande)

        'CONDITIONS DE FORAGE
        loWriteline(1, balise + ".Formation", GEN_Info.Formation, lignecommande)
        loWriteline(1, balise + ".Drilling_Fluid", GEN_Info.Drilling_Fluid, lignecommande)

        'Informations sur le retour de dommage
        loWriteline(1, balise + ".DTB_Activated", GEN_Info.DTB_Activated, lignecommande)
        loWriteline(1, balise + ".DTB_FileType", GEN_Info.DTB_FileType, lignecommande)

        'GRAPHIQUE
        balise = "GEN_Info"
        'Info d'affichage
        loWriteline(1, balise + ".GraphExport_Clip_Type", GEN_Info.GraphExport_Clip_Type, lignecommande)
        loWriteline(1, balise + ".GraphExport_File_Type", GEN_Info.GraphExport_File_Type, lignecommande)
        loWriteline(1, balise + ".GraphExport_JPEG_Quality", GEN_Info.GraphExport_JPEG_Quality, lignecommande)
        loWriteline(1, balise + ".GraphExport_JPEG_Speed", GEN_Info.GraphExport_JPEG_Speed, lignecommande)
        loWriteline(1, balise + ".GraphExport_JPEG_Gray", GEN_Info.GraphExport_JPEG_Gray, lignecommande)
        loWriteline(1, balise + ".GraphExport_JPEG_SizeH", GEN_Info.GraphExport_JPEG_SizeH, lignecommande)
        loWriteline(1, balise + ".GraphExport_JPEG_SizeV", GEN_Info.GraphExport_JPEG_SizeV, lignecommande)
        loWriteline(1, balise + ".GraphExport_JPEG_Proportional", GEN_Info.GraphExport_JPEG_Proportional, lignecommande)

        'VP temps
        loWriteline(1, balise + ".Time_VP_validated", GEN_Info.Time_VP_validated, lignecommande)
        loWriteline(1, balise + ".Time_VP_Rate", GEN_Info.Time_VP_Rate, lignecommande)

        'LONGUEUR DE REFERENCE
        loWriteline(1, balise + ".RefLength_SI", GEN_Info.RefLength_SI, lignecommande)
        loWriteline(1, balise + ".Ref_Reynolds_SI", GEN_Info.Ref_Reynolds_SI, lignecommande)

        ' Temps charge
        loWriteline(1, balise + ".BlocTimes_Nb", GEN_Info.BlocTimes_Nb, lignecommande)

        ' The count is written before the items. Each BlocTimes_T entry, from index 1 to
        ' BlocTimes_Nb, is then written in the key position with no prefix and an empty value. A
        ' count of zero or less writes no items.
        If GEN_Info.BlocTimes_Nb > 0 Then
            For i As Short = 1 To GEN_Info.BlocTimes_Nb
                loWriteline(1, GEN_Info.BlocTimes_T(i), lignecommande, lignecommande)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Writes a preference block to loFic: the bare GEN_Info tag, a version line, then a record of
    ''' empty values. balise is not a parameter here, so this assigns a variable shared outside the
    ''' routine.
    ''' </summary>
    Public Sub GENSave_Info_Preferences(ByRef loFic As Short)
        ' Sauvegarde de la structure des préférences

        On Error Resume Next
        balise = "GEN_Info"
        lignecommande = vbNullString
        loWriteline(loFic, balise, lignecommande, lignecommande)
        loWriteline(loFic, balise + ".Version_Date", Str(My.Application.Info.Version.Major) + "." + Str(My.Application.Info.Version.Minor) + "." + Str(My.Application.Info.Version.Build) + "." +
            Str(My.Application.Info.Version.Revision), Today)

        ' All three arguments are the empty lignecommande, so the block ends with a record of
        ' empty values.
        loWriteline(loFic, lignecommande, lignecommande, lignecommande)
    End Sub

    ''' <summary>
    ''' Writes graph captions, titles and unit settings under the prefix balise, in the same key
    ''' form as GENSave_Info. Unlike the other routines it has no On Error handler, so an error from
    ''' any write leaves the routine and the remaining fields are not written. It does not modify
    ''' balise or InfoGraph.
    ''' </summary>
    Public Sub GENSave_InfoGraph(ByRef InfoGraph As GEN_Definitions.InfoGraph, ByRef balise As String)
        Texte = vbNullString
        Balise_gen = vbNullString
        lignecommande = vbNullString
        ' Header record: the bare tag with an empty value, written before the fields.
        loWriteline(1, balise, lignecommande, lignecommande)
        loWriteline(1, balise + ".Name", InfoGraph.Name, lignecommande)
        loWriteline(1, balise + ".CaptionX", InfoGraph.CaptionX, lignecommande)
        loWriteline(1, balise + ".CaptionY", InfoGraph.CaptionY, lignecommande)
        loWriteline(1, balise + ".CaptionX_Modif_XY", InfoGraph.CaptionX_Modif_XY, lignecommande)
        loWriteline(1, balise + ".CaptionY_Modif_XY", InfoGraph.CaptionY_Modif_XY, lignecommande)
        loWriteline(1, balise + ".Title_Modif_XY", InfoGraph.Title_Modif_XY, lignecommande)
        loWriteline(1, balise + ".CaptionX_Modif_EditPoints", InfoGraph.CaptionX_Modif_EditPoints, lignecommande)
        loWriteline(1, balise + ".CaptionY_Modif_EditPoints", InfoGraph.CaptionY_Modif_EditPoints, lignecommande)
        loWriteline(1, balise + ".Title_Modif_EditPoints", InfoGraph.Title_Modif_EditPoints, lignecommande)
        loWriteline(1, balise + ".Title", InfoGraph.Title, lignecommande)

        'UNITES
        'Valeurs actuelles
        loWriteline(1, balise + ".UnitX", InfoGraph.UnitX, lignecommande)
        loWriteline(1, balise + ".UnitY", InfoGraph.UnitY, lignecommande)
        loWriteline(1, balise + ".UnitZ", InfoGraph.UnitZ, lignecommande)
        'Pas utilisé
        loWriteline(1, balise + ".UnitX_type", InfoGraph.UnitX_type, lignecommande)
        loWriteline(1, balise + ".UnitY_type", InfoGraph.UnitY_type, lignecommande)
        loWriteline(1, balise + ".UnitZ_type", InfoGraph.UnitZ_Type, lignecommande)

        'Informations en SI pour changement d'unites
        loWriteline(1, balise + ".UnitX_Save", InfoGraph.UnitX_Save, lignecommande)
        loWriteline(1, balise + ".UnitY_Save", InfoGraph.UnitY_Save, lignecommande)
        loWriteline(1, balise + ".UnitZ_Save", InfoGraph.UnitZ_Save, lignecommande)
        loWriteline(1, balise + ".UnitXFactor", InfoGraph.UnitXFactor, lignecommande)
        loWriteline(1, balise + ".UnitYFactor", InfoGraph.UnitYFactor, lignecommande)
        loWriteline(1, balise + ".UnitZFactor", InfoGraph.UnitZFactor, lignecommande)
        loWriteline(1, balise + ".UnitXShift", InfoGraph.UnitXshift, lignecommande)
        loWriteline(1, balise + ".UnitYShift", InfoGraph.UnitYshift, lignecommande)
        loWriteline(1, balise + ".UnitZShift", InfoGraph.UnitZshift, lignecommande)

    End Sub

End Module
