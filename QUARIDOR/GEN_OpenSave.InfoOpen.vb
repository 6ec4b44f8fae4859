' Reads saved description records back into two in-memory structures: general sample and
' experiment information, and graph axis settings. Each routine first calls GetFile_Balise with
' the tag prefix and returns at once if GEN_Defaut.Navigation.SuccesGetData reports failure. It
' then builds each tag name as prefix plus field in the shared variable a and passes the matching
' structure field ByRef to GetData_Balise, so the value read lands directly in that field. A few
' values are adjusted after reading: line-break markers in comments, array sizing for bloc times,
' and legacy unit labels. Option Compare Text makes string comparisons such as the unit checks
' case-insensitive.
Option Compare Text
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports Newtonsoft.Json.JsonConvert
Partial Module GEN_OpenSave

   'SERIALISATION, DESERIALISATION


#Region "Anciennes fonctions pour OPEN SAVE"

   'Méthode appelée pour lire le fichier 'Info' des données
   ''' <summary>
   ''' Fills GEN_Info from tags named balise &amp; ".Field". Fields whose tags are not found are not
   ''' read from the file.
   ''' </summary>
   Public Sub GENOpen_Info(ByRef GEN_Info As GEN_Definitions.GEN_Info_Def, ByRef balise As String)
      ' With error resumption, a failure while reading one field moves on to the next statement,
      ' so the later fields are still attempted and the routine finishes normally instead of
      ' raising to the caller.
      On Error Resume Next
      ' If this lookup fails, the routine exits here and leaves every field of GEN_Info exactly as
      ' the caller passed it.
      GetFile_Balise(balise)
      If GEN_Defaut.Navigation.SuccesGetData = False Then
         Exit Sub
      End If

      'Lecture et affectation des différentes informations
      '----------------------------------------------------

      a = "Categorie"
      ' The bare "Categorie" tag is read before the prefixed one, so when both exist the prefixed
      ' value at the next read is applied last and replaces it.
      GetData_Balise(a, GEN_Info.Categorie, Nothing)

      a = balise & ".Categorie"
      GetData_Balise(a, GEN_Info.Categorie, Nothing)

      a = balise & ".SousCategorie"
      GetData_Balise(a, GEN_Info.SousCategorie, Nothing)

      a = balise & ".Version"
      GetData_Balise(a, GEN_Info.Version, Nothing)

      a = balise & ".SousVersion"
      GetData_Balise(a, GEN_Info.SousVersion, Nothing)

      a = balise & ".Build"
      GetData_Balise(a, GEN_Info.Build, Nothing)

      a = balise & ".Revision"
      GetData_Balise(a, GEN_Info.Revision, Nothing)

      a = balise & ".Client"
      GetData_Balise(a, GEN_Info.Client, Nothing)


         ' The reference-series and unconsolidated reads follow the same prefix.field pattern as
         ' the rest, despite their deeper indentation.
         a = balise & ".Series_Reference"
         GetData_Balise(a, GEN_Info.Series_Reference, Nothing)

         a = balise & ".Unconsolidated"
         GetData_Balise(a, GEN_Info.Unconsolidated, Nothing)


      a = balise & ".DoublePorosity"
      GetData_Balise(a, GEN_Info.DoublePorosity, Nothing)

      'lecture type de rock
      a = balise & ".TypeOfRock"
      GetData_Balise(a, GEN_Info.TypeOfRock, Nothing)

      'Lecture du rock type
      a = balise & ".RockType"
      GetData_Balise(a, GEN_Info.RockType, Nothing)

      'Lecture de la date d'experience
      a = balise & ".Date_Experiment"
      GetData_Balise(a, GEN_Info.Date_Experiment, Nothing)

      'Lecture du DateTemps_Zero
      a = balise & ".Date_Temps_Zero"
      GetData_Balise(a, GEN_Info.Date_Temps_Zero, Nothing)

      'Lecture du DateRaw_Zero
      a = balise & ".Date_Zero_Raw_data"
      GetData_Balise(a, GEN_Info.Date_Zero_Raw_Data, Nothing)

      'lecture de l'experimentator
      a = balise & ".Experimentator"
      GetData_Balise(a, GEN_Info.Experimentator, Nothing)

      'Lecture de la date_interpretation
      a = balise & ".Date_Interpretation"
      GetData_Balise(a, GEN_Info.Date_Interpretation, Nothing)

      'lecture du SampleName
      a = balise & ".SampleName"
      GetData_Balise(a, GEN_Info.SampleName, Nothing)

      'lecture du SampleNb
      a = balise & ".SampleNb"
      GetData_Balise(a, GEN_Info.SampleNb, Nothing)

         'lecture du AppliedStress     *** OBSOLETE ***
         a = balise & ".AppliedStress_F"
      ' Each quantity comes as a triplet of tags ending in _F, _SI and _U, each read into its own
      ' field; they are not checked against one another here.
      GetData_Balise(a, GEN_Info.AppliedStress_F, Nothing)
      a = balise & ".AppliedStress_SI"
      GetData_Balise(a, GEN_Info.AppliedStress_SI, Nothing)
      a = balise & ".AppliedStress_U"
      GetData_Balise(a, GEN_Info.AppliedStress_U, Nothing)

      'lecture du ExperimentalTemp  *** OBSOLETE ***
      a = balise & ".ExperimentalTemp_F"
      GetData_Balise(a, GEN_Info.ExperimentalTemp_F, Nothing)
      a = balise & ".ExperimentalTemp_SI"
      GetData_Balise(a, GEN_Info.ExperimentalTemp_SI, Nothing)
      a = balise & ".ExperimentalTemp_U"
      GetData_Balise(a, GEN_Info.ExperimentalTemp_U, Nothing)

      'lecture du Depth_from
      a = balise & ".Depth_from_SI"
      ' Depth bounds are read as separate SI and _F values, with the shared unit in Depth_U; the
      ' two forms are not reconciled here.
      GetData_Balise(a, GEN_Info.Depth_from_SI, Nothing)
      a = balise & ".Depth_from_F"
      GetData_Balise(a, GEN_Info.Depth_from_F, Nothing)

      'lecture du Depth_to
      a = balise & ".Depth_to_SI"
      GetData_Balise(a, GEN_Info.Depth_to_SI, Nothing)
      a = balise & ".Depth_to_F"
      GetData_Balise(a, GEN_Info.Depth_to_F, Nothing)

      'lecture du Depth_U
      a = balise & ".Depth_U"
      GetData_Balise(a, GEN_Info.Depth_U, Nothing)

      'lecture du Depth_Type
      a = balise & ".Depth_Type"
      GetData_Balise(a, GEN_Info.Depth_Type, Nothing)

      'lecture du Well
      a = balise & ".Well"
      GetData_Balise(a, GEN_Info.Well, Nothing)

      'lecture du Comments
      a = balise & ".Comments"
      GetData_Balise(a, GEN_Info.comments, Nothing)
      ' Line breaks in comments are stored as the marker text "*vbNewLine*"; they are turned back
      ' into real newlines here, and the text compare matches the marker whatever its letter case.
      GEN_Info.comments = VB.Replace(GEN_Info.comments, "*vbNewLine*", vbNewLine, Compare:=VB.vbTextCompare)

      'lecture du Location
      a = balise & ".Location"
      GetData_Balise(a, GEN_Info.Location, Nothing)

      'lecture du Formation
      a = balise & ".Formation"
      GetData_Balise(a, GEN_Info.Formation, Nothing)

      'lecture du Drilling_Fluid
      a = balise & ".Drilling_Fluid"
      GetData_Balise(a, GEN_Info.Drilling_Fluid, Nothing)

      'lecture de DTB_Activated
      a = balise & ".DTB_Activated"
      GetData_Balise(a, GEN_Info.DTB_Activated, Nothing)

      'lecture de DTB_FileType
      a = balise & ".DTB_FileType"
      GetData_Balise(a, GEN_Info.DTB_FileType, Nothing)

      'lecture de GraphExport_Clip_Type
      a = balise & ".GraphExport_Clip_Type"
      GetData_Balise(a, GEN_Info.GraphExport_Clip_Type, Nothing)

      'lecture de GraphExport_File_Type
      a = balise & ".GraphExport_File_Type"
      GetData_Balise(a, GEN_Info.GraphExport_File_Type, Nothing)

      'lecture de GraphExport_JPEG_Quality
      a = balise & ".GraphExport_JPEG_Quality"
      ' The graph export settings (clipboard and file type, JPEG quality, speed, gray, size and
      ' proportional flag) are read here into GEN_Info like any other field.
      GetData_Balise(a, GEN_Info.GraphExport_JPEG_Quality, Nothing)

      'lecture de GraphExport_JPEG_Speed
      a = balise & ".GraphExport_JPEG_Speed"
      GetData_Balise(a, GEN_Info.GraphExport_JPEG_Speed, Nothing)

      'lecture de GraphExport_JPEG_Gray
      a = balise & ".GraphExport_JPEG_Gray"
      GetData_Balise(a, GEN_Info.GraphExport_JPEG_Gray, Nothing)

      'lecture de GraphExport_JPEG_Size
      a = balise & ".GraphExport_JPEG_SizeH"
      GetData_Balise(a, GEN_Info.GraphExport_JPEG_SizeH, Nothing)

      a = balise & ".GraphExport_JPEG_SizeV"
      GetData_Balise(a, GEN_Info.GraphExport_JPEG_SizeV, Nothing)

      'lecture de GraphExport_JPEG_Proportional
      a = balise & ".GraphExport_JPEG_Proportional"
      GetData_Balise(a, GEN_Info.GraphExport_JPEG_Proportional, Nothing)

      'lecture de Time_VP_validated
      a = balise & ".Time_VP_validated"
      GetData_Balise(a, GEN_Info.Time_VP_validated, Nothing)

      'lecture de Time_VP_Rate
      a = balise & ".Time_VP_Rate"
      GetData_Balise(a, GEN_Info.Time_VP_Rate, Nothing)

      'lecture de Ref Length
      a = balise & ".RefLength_SI"
      GetData_Balise(a, GEN_Info.RefLength_SI, Nothing)

      'lecture de Reynolds reference du parametre Qw pour v=0.282 ou 1 cSt
      a = balise & ".Ref_Reynolds_SI"
      GetData_Balise(a, GEN_Info.Ref_Reynolds_SI, Nothing)

      'lecture des temps de BlocTimes
      a = balise & ".BlocTimes_Nb"
      ' The count must be read before the times, because it sets the size of the array that
      ' receives them.
      GetData_Balise(a, GEN_Info.BlocTimes_Nb, Nothing)
      ' A zero count skips the array entirely, leaving BlocTimes_T as it was.
      If GEN_Info.BlocTimes_Nb <> 0 Then
         ' ReDim takes an upper bound, so a count of 3 gives indices 0 to 3, and GetNum_balise is
         ' then told to start filling at index 1, using indices 1 to 3 and leaving index 0 unused.
         ReDim GEN_Info.BlocTimes_T(GEN_Info.BlocTimes_Nb)
         GetNum_balise(balise & ".BlocTimes_Nb", GEN_Info.BlocTimes_T, 1)
      End If
      ' Once every field is read, balise_Get is reset to a 2-by-2 array whose earlier contents are
      ' discarded.
      ReDim GEN_Info.balise_Get(1, 1)

   End Sub

   ''' <summary>
   ''' Follows the same lookup-then-read pattern for graph captions, units, scale factors and
   ''' shifts, but without error resumption, so an exception in any read skips the remaining fields
   ''' and passes to the caller.
   ''' </summary>
   Public Sub GENOpen_InfoGraph(ByRef InfoGraph As GEN_Definitions.InfoGraph, ByRef balise As String)

      GetFile_Balise(balise)
      If GEN_Defaut.Navigation.SuccesGetData = False Then
         Exit Sub
      End If

      'Lecture et affectation des différentes informations
      '----------------------------------------------------
      a = balise & ".Name"
      GetData_Balise(a, InfoGraph.Name, Nothing)

      a = balise & ".CaptionX"
      GetData_Balise(a, InfoGraph.CaptionX, Nothing)

      a = balise & ".CaptionY"
      GetData_Balise(a, InfoGraph.CaptionY, Nothing)

      a = balise & ".CaptionX_Modif_XY"
      GetData_Balise(a, InfoGraph.CaptionX_Modif_XY, Nothing)

      a = balise & ".CaptionY_Modif_XY"
      GetData_Balise(a, InfoGraph.CaptionY_Modif_XY, Nothing)

      a = balise & ".Title_Modif_XY"
      GetData_Balise(a, InfoGraph.Title_Modif_XY, Nothing)


         ' The EditPoints captions and title are read the same way as the Modif_XY captions and
         ' title just above.
         a = balise & ".CaptionX_Modif_EditPoints"
         GetData_Balise(a, InfoGraph.CaptionX_Modif_EditPoints, Nothing)

         a = balise & ".CaptionY_Modif_EditPoints"
         GetData_Balise(a, InfoGraph.CaptionY_Modif_EditPoints, Nothing)

         a = balise & ".Title_Modif_EditPoints"
         GetData_Balise(a, InfoGraph.Title_Modif_EditPoints, Nothing)

      'lecture des infos suivantes *** OBSOLETE ***
      a = balise & ".Title"
      GetData_Balise(a, InfoGraph.Title, Nothing)

      a = balise & ".UnitX"
      GetData_Balise(a, InfoGraph.UnitX, Nothing)

      a = balise & ".UnitY"
      GetData_Balise(a, InfoGraph.UnitY, Nothing)

      a = balise & ".UnitZ"
      GetData_Balise(a, InfoGraph.UnitZ, Nothing)

      a = balise & ".UnitX_type"
      GetData_Balise(a, InfoGraph.UnitX_type, Nothing)

      a = balise & ".UnitY_type"
      GetData_Balise(a, InfoGraph.UnitY_type, Nothing)

      a = balise & ".UnitZ_type"
      GetData_Balise(a, InfoGraph.UnitZ_Type, Nothing)

      ' A stored X-axis unit type of "1/pressure" is renamed to "inverse_pressure"; under text
      ' comparison "1/Pressure" also matches, and the Y and Z types are not checked.
      If (InfoGraph.UnitX_type = "1/pressure") Then
         InfoGraph.UnitX_type = "inverse_pressure"
      End If

      a = balise & ".UnitX_Save"
      GetData_Balise(a, InfoGraph.UnitX_Save, Nothing)

      a = balise & ".UnitY_Save"
      GetData_Balise(a, InfoGraph.UnitY_Save, Nothing)

      a = balise & ".UnitZ_Save"
      GetData_Balise(a, InfoGraph.UnitZ_Save, Nothing)

      a = balise & ".UnitXFactor"
      GetData_Balise(a, InfoGraph.UnitXFactor, Nothing)

      a = balise & ".UnitYFactor"
      GetData_Balise(a, InfoGraph.UnitYFactor, Nothing)

      a = balise & ".UnitZFactor"
      GetData_Balise(a, InfoGraph.UnitZFactor, Nothing)

      a = balise & ".UnitXShift"
      GetData_Balise(a, InfoGraph.UnitXshift, Nothing)

      a = balise & ".UnitYShift"
      GetData_Balise(a, InfoGraph.UnitYshift, Nothing)

      a = balise & ".UnitZShift"
      GetData_Balise(a, InfoGraph.UnitZshift, Nothing)

      ' GraphDefault is cleared on every load that gets past the lookup, whichever tags were
      ' actually found.
      InfoGraph.GraphDefault = False


      ' A displayed unit that reads as "0.00" is replaced by "frac.", for example an X unit of
      ' "0.00" becomes "frac."; only X and Y are handled, and Z keeps its value.
      If InfoGraph.UnitX = "0.00" Then InfoGraph.UnitX = "frac."
      If InfoGraph.UnitY = "0.00" Then InfoGraph.UnitY = "frac."

      ' The saved-unit copies get the same "0.00" to "frac." substitution, so they stay consistent
      ' with the displayed units just corrected.
      If InfoGraph.UnitX_Save = "0.00" Then InfoGraph.UnitX_Save = "frac."
      If InfoGraph.UnitY_Save = "0.00" Then InfoGraph.UnitY_Save = "frac."


   End Sub



#End Region


End Module
