Option Compare Text

Module PUR_OpenSave

    Dim I, J As Integer
    ':string of balises
    Private balise, c, a As String

    ''' <summary>
    ''' Writes the whole project state to file number 1, which must already be open for output. The
    ''' file is not closed here. The order is: the two fluid groups, then the Purcell record, then
    ''' the indexed blocks. PUROpen_Open reads in the same order, so the two lists must change
    ''' together.
    ''' </summary>
    Public Sub PURSave_Save()

        ' Errors from any step, including the helpers, jump to Err_vbac. Once that happens, the
        ' rest of the save is skipped, so the file can end part-way through the blocks.
        On Error GoTo Err_vbac

        ' Each of these three calls writes its own header line before its fields: "RefFluid",
        ' "NonRefFluid" and "PUR_Purcell". The open routines look up those same header tags.
        PURSave_RefFluid()
        PURSave_NonRefFluid()
        PURsave_Purcell()

        ' Clears every flag for every index before the data-driven passes below. Without this, a
        ' block that held data at an earlier save but is now empty would stay flagged, and
        ' PUROpen_Open would look for a tag that was never written.
        With GEN_FlagOpenSave
            For I = 1 To GEN_IndexMax
                .Datapoints(I) = False
                .Datapoints_Added(I) = False
                .EditPoints(I) = False
                .DisplayGraph_EditPoints(I) = False
                .DisplayGraph_XY(I) = False
                .InfoGraph_EditPoints(I) = False
                .InfoProperties(I) = False
                .InfoGraph_XY(I) = False
                .SplinesFit(I) = False
                .SplinesFit_Linear(I) = False
                .POWERFIT(I) = False
                .MODPOWERFIT(I) = False
                .LETFIT(I) = False
                .LOGXFIT(I) = False
                .LogbetaFit(I) = False
                .BIEXPFIT(I) = False
                .Biexp_multi(I) = False
                .PARABOLEFIT(I) = False
                .HyperbolicFit(I) = False
            Next
        End With

        ' First pass: raw data points, the XY graph settings and analytical properties. Each tag
        ' is a fixed prefix plus the index. For example, I = 3 gives "PUR_DataPoints_3".
        ' PUROpen_Open rebuilds exactly the same string, so any prefix change must be made in both
        ' places.
        For I = 1 To GEN_IndexMax
            ' An empty point set (NbPoints 0 or less) is neither written nor flagged. On open, the
            ' matching VAR_DataPoints entry is then left as it already was in memory.
            If VAR_DataPoints(I).NbPoints > 0 Then
                ' balise is module-level. It is reassigned before every write because
                ' PURsave_Purcell, called just above, left it set to "PUR_Purcell".
                balise = "PUR_DataPoints_" & CStr(I)
                GEN_FlagOpenSave.Datapoints(I) = True
                GENSave_DataPoints(VAR_DataPoints(I), balise)
            End If
            ' Only graphs whose settings were changed away from their defaults are saved. Both the
            ' display data and the info record go out, under two separate tags with two separate
            ' flags. PUROpen_Open reads them independently.
            If VAR_InfoGraph_XY(I).GraphDefault = False Then
                balise = "PUR_DisplayGraph_XY_" & CStr(I)
                GEN_FlagOpenSave.DisplayGraph_XY(I) = True
                GENSave_DisplayGraph(VAR_DisplayGraph_XY(I), balise)
                balise = "PUR_InfoGraph_XY_" & CStr(I)
                GEN_FlagOpenSave.InfoGraph_XY(I) = True
                GENSave_InfoGraph(VAR_InfoGraph_XY(I), balise)
            End If
            ' Analytical properties are saved only once an analytical type has been set for the
            ' index.
            If VAR_InfoProperties(I).Analytical_Type <> "" Then
                balise = "PUR_InfoProperties_" & CStr(I)
                GEN_FlagOpenSave.InfoProperties(I) = True
                GENSave_InfoProperties(VAR_InfoProperties(I), balise)
            End If
        Next

        ' Second pass: added points, edit points with their graph settings, the two spline fits
        ' and the hyperbolic fit. These use the same tag-plus-index scheme as the first pass.
        For I = 1 To GEN_IndexMax
            If VAR_DataPoints_Added(I).NbPoints > 0 Then
                balise = "PUR_DataPoints_Added_" & CStr(I)
                GEN_FlagOpenSave.Datapoints_Added(I) = True
                GENSave_DataPoints(VAR_DataPoints_Added(I), balise)
            End If

            If VAR_EditPoints(I).NbPoints > 0 Then
                balise = "PUR_EditPoints_" & CStr(I)
                GEN_FlagOpenSave.EditPoints(I) = True
                ' Edit points are written by GENSave_EditPoints rather than GENSave_DataPoints.
                ' They are read back by GENOpen_EditPoints under the same tag.
                GENSave_EditPoints(VAR_EditPoints(I), balise, True)
            End If
            If VAR_InfoGraph_EditPoints(I).GraphDefault = False Then
                balise = "PUR_DisplayGraph_EditPoints_" & CStr(I)
                GEN_FlagOpenSave.DisplayGraph_EditPoints(I) = True
                GENSave_DisplayGraph(VAR_DisplayGraph_EditPoints(I), balise)
                balise = "PUR_InfoGraph_EditPoints_" & CStr(I)
                GEN_FlagOpenSave.InfoGraph_EditPoints(I) = True
                GENSave_InfoGraph(VAR_InfoGraph_EditPoints(I), balise)
            End If

            ' A spline is saved only when it has at least two coefficients. A fit with 0 or 1
            ' coefficient is treated as absent and is not flagged.
            If VAR_splinesfit(I).NbCoef >= 2 Then
                balise = "PUR_SplinesFit_" & CStr(I)
                GEN_FlagOpenSave.SplinesFit(I) = True
                GENSave_SplinesFit(VAR_splinesfit(I), balise)
            End If

            If VAR_SplinesFit_Linear(I).NbCoef >= 2 Then
                balise = "PUR_SplinesFit_Linear_" & CStr(I)
                GEN_FlagOpenSave.SplinesFit_Linear(I) = True
                GENSave_SplinesFit(VAR_SplinesFit_Linear(I), balise)
            End If

            ' The fit counts as present when the sum of its three coefficient magnitudes exceeds
            ' 1e-30. For example, a = 0, b = 0, c = 2e-31 sums to 2e-31, which does not pass, so
            ' nothing is written and the flag stays False. A single coefficient of 0.5 passes.
            If Math.Abs(VAR_HyperbolicFit(I).a_SI) + Math.Abs(VAR_HyperbolicFit(I).b_SI) + Math.Abs(VAR_HyperbolicFit(I).c_SI) > 1.0E-30 Then
                balise = "PUR_HyperbolicFit_" & CStr(I)
                GEN_FlagOpenSave.HyperbolicFit(I) = True
                GENSave_HyperbolicFit(VAR_HyperbolicFit(I), balise)
            End If
        Next
        ' Leaves before the handler on success. The file stays open for the caller.
        Exit Sub

Err_vbac:
        ' Error 32755 leaves silently with no message, whatever was already written.
        If Err.Number = 32755 Then
            Exit Sub  'Cancel was clicked.
        Else
            ' Error 53 is the runtime's file-not-found code and 13 is its type-mismatch code. Each
            ' is mapped to a user message naming the project. Every other code gets the generic
            ' save message.
            Select Case Err.Number
                Case 53 'File not found
                    MsgBox("impossible to save file: " & GEN_Info.NomProjetShort)
                Case 13
                    MsgBox("file is not a QUARIDOR file")
                Case Else
                    MsgBox("cannot save file: " & GEN_Info.NomProjetShort)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Loads a project from file number 1, which must already be open for reading. GEN_FlagOpenSave
    ''' must already hold the flags for this file, because it is read here and never filled. File 1
    ''' is closed on success and after any reported error.
    ''' </summary>
    Public Sub PUROpen_Open()
        Dim I As Integer

        On Error GoTo Err_vbac

        ' Same order as PURSave_Save. If a section tag is not found, each of these routines
        ' returns early and leaves its record unchanged.
        PUROpen_RefFluid()
        PUROpen_NonRefFluid()
        PUROpen_Purcell()

        ' Reset once per open, before any indexed block is read.
        Navigation.FlagBigFile_Warning = False
        For I = 1 To GEN_IndexMax
            ' A False flag skips the block entirely, so the VAR_ entry for that index keeps
            ' whatever it held before the open. Nothing here clears it.
            If GEN_FlagOpenSave.Datapoints(I) = True Then
                balise = "PUR_DataPoints_" & CStr(I)
                GENOpen_DataPoints(VAR_DataPoints(I), balise)
            End If

            If GEN_FlagOpenSave.Datapoints_Added(I) = True Then
                balise = "PUR_DataPoints_Added_" & CStr(I)
                GENOpen_DataPoints(VAR_DataPoints_Added(I), balise)
            End If

            If GEN_FlagOpenSave.EditPoints(I) = True Then
                balise = "PUR_EditPoints_" & CStr(I)
                GENOpen_EditPoints(VAR_EditPoints(I), balise)
            End If
            ' Info and display blocks are read in a different order from the one they were written
            ' in. Each block is found by its own tag.
            If GEN_FlagOpenSave.InfoGraph_XY(I) = True Then
                balise = "PUR_InfoGraph_XY_" & CStr(I)
                GENOpen_InfoGraph(VAR_InfoGraph_XY(I), balise)
            End If
            If GEN_FlagOpenSave.InfoGraph_EditPoints(I) = True Then
                balise = "PUR_InfoGraph_EditPoints_" & CStr(I)
                GENOpen_InfoGraph(VAR_InfoGraph_EditPoints(I), balise)
            End If
            If GEN_FlagOpenSave.InfoProperties(I) = True Then
                balise = "PUR_InfoProperties_" & CStr(I)
                GENOpen_InfoProperties(VAR_InfoProperties(I), balise)
            End If
            If GEN_FlagOpenSave.DisplayGraph_EditPoints(I) = True Then
                balise = "PUR_DisplayGraph_EditPoints_" & CStr(I)
                GENOpen_DisplayGraph(VAR_DisplayGraph_EditPoints(I), balise)
            End If
            If GEN_FlagOpenSave.DisplayGraph_XY(I) = True Then
                balise = "PUR_DisplayGraph_XY_" & CStr(I)
                GENOpen_DisplayGraph(VAR_DisplayGraph_XY(I), balise)
            End If
            If GEN_FlagOpenSave.SplinesFit(I) = True Then
                balise = "PUR_SplinesFit_" & CStr(I)
                GENOpen_SplinesFit(VAR_splinesfit(I), balise)
            End If
            If GEN_FlagOpenSave.SplinesFit_Linear(I) = True Then
                balise = "PUR_SplinesFit_Linear_" & CStr(I)
                GENOpen_SplinesFit(VAR_SplinesFit_Linear(I), balise)
            End If

            ' The fit flags from POWERFIT through Biexp_multi are cleared by PURSave_Save and set
            ' by no method in this module. Their blocks are read only when the flag was already
            ' True at open time.
            If GEN_FlagOpenSave.POWERFIT(I) = True Then
                balise = "PUR_PowerFit_" & CStr(I)
                GENOpen_PowerFit(VAR_PowerFit(I), balise)
            End If
            If GEN_FlagOpenSave.MODPOWERFIT(I) = True Then
                balise = "PUR_ModPowerFit_" & CStr(I)
                GENOpen_ModPowerFit(VAR_ModPowerFit(I), balise)
            End If
            If GEN_FlagOpenSave.LETFIT(I) = True Then
                balise = "PUR_LETFit_" & CStr(I)
                GENOpen_LETFit(VAR_LETFit(I), balise)
            End If
            If GEN_FlagOpenSave.LOGXFIT(I) = True Then
                balise = "PUR_LogXFit_" & CStr(I)
                GENOpen_LogXFit(VAR_LogXFit(I), balise)
            End If
            If GEN_FlagOpenSave.LogbetaFit(I) = True Then
                balise = "PUR_LogbetaFit_" & CStr(I)
                GENOpen_LogbetaFit(VAR_LogBetaFit(I), balise)
            End If
            If GEN_FlagOpenSave.BIEXPFIT(I) = True Then
                balise = "PUR_BiExpFit_" & CStr(I)
                GENOpen_BiExpFit(VAR_BiExpFit(I), balise)
            End If
            If GEN_FlagOpenSave.Biexp_multi(I) = True Then
                balise = "PUR_BiExp_multi_" & CStr(I)
                GENOpen_BiExp_Multi(VAR_BiExp_Multi(I), balise)
            End If
            If GEN_FlagOpenSave.HyperbolicFit(I) = True Then
                balise = "PUR_HyperbolicFit_" & CStr(I)
                GENOpen_HyperbolicFit(VAR_HyperbolicFit(I), balise)
            End If
        Next

        ' Closes file 1 on the success path, so callers must not expect it open afterwards.
        FileClose(1)
        Exit Sub

Err_vbac:
        ' Cancel (32755) returns here without reaching the FileClose(1) at the end of the handler.
        If Err.Number = 32755 Then
            Exit Sub  'Cancel was clicked.
        Else
            Select Case Err.Number
                Case 53 'File not found
                    MsgBox("impossible to open file: " & GEN_Info.NomProjetShort)
                Case 13
                    MsgBox("file is not a QUARIDOR file")
                Case Else
                    ' The generic message appends Err.Description, which the save handler does not
                    ' do.
                    MsgBox("cannot open file: " & GEN_Info.NomProjetShort & vbCrLf & Err.Description)
            End Select
        End If

        ' Reached after any reported error, so file 1 is closed on every error except cancel.
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Writes the Purcell record as one "PUR_Purcell" header line followed by one
    ''' "PUR_Purcell.&lt;field&gt;" line per field, all on file 1. PUROpen_Purcell reads these keys
    ''' back by name, so a new field needs a write here and a read there.
    ''' </summary>
    Private Sub PURsave_Purcell()
        balise = "PUR_Purcell"
        loWriteLine(1, balise, c, c)

        ' Keys are the section tag, a dot and the field name, for example
        ' "PUR_Purcell.Type_RawData".
        loWriteLine(1, balise & "." & "Type_RawData", Purcell.Type_RawData, c)

        ' Most quantities are stored as an _SI, _F and _U triple under three keys. PUROpen_Purcell
        ' restores all three separately.
        loWriteLine(1, balise & "." & "Theta_SI", Purcell.Theta_SI, c)
        loWriteLine(1, balise & "." & "Theta_F", Purcell.Theta_F, c)
        loWriteLine(1, balise & "." & "Theta_U", Purcell.Theta_U, c)

        loWriteLine(1, balise & "." & "IFT_SI", Purcell.IFT_SI, c)
        loWriteLine(1, balise & "." & "IFT_F", Purcell.IFT_F, c)
        loWriteLine(1, balise & "." & "IFT_U", Purcell.IFT_U, c)

        loWriteLine(1, balise & "." & "TotalVolume_SI", Purcell.TotalVolume_SI, c)
        loWriteLine(1, balise & "." & "TotalVolume_F", Purcell.TotalVolume_F, c)
        loWriteLine(1, balise & "." & "TotalVolume_U", Purcell.TotalVolume_U, c)

        loWriteLine(1, balise & "." & "BulkDensity_SI", Purcell.BulkDensity_SI, c)
        loWriteLine(1, balise & "." & "BulkDensity_F", Purcell.BulkDensity_F, c)
        loWriteLine(1, balise & "." & "BulkDensity_U", Purcell.BulkDensity_U, c)

        loWriteLine(1, balise & "." & "SampleMass_SI", Purcell.SampleMass_SI, c)
        loWriteLine(1, balise & "." & "SampleMass_F", Purcell.SampleMass_F, c)
        loWriteLine(1, balise & "." & "SampleMass_U", Purcell.SampleMass_U, c)

        loWriteLine(1, balise & "." & "Leverett_Theta_Pc_SI", Purcell.Leverett_Theta_Pc_SI, c)
        loWriteLine(1, balise & "." & "Leverett_Theta_Pc_F", Purcell.Leverett_Theta_Pc_F, c)
        loWriteLine(1, balise & "." & "Leverett_Theta_Pc_U", Purcell.Leverett_Theta_Pc_U, c)

        loWriteLine(1, balise & "." & "Leverett_IFT_Pc_SI", Purcell.Leverett_IFT_Pc_SI, c)
        loWriteLine(1, balise & "." & "Leverett_IFT_Pc_F", Purcell.Leverett_IFT_Pc_F, c)
        loWriteLine(1, balise & "." & "Leverett_IFT_Pc_U", Purcell.Leverett_IFT_Pc_U, c)

        loWriteLine(1, balise & "." & "Leverett_Sat_Pc_SI", Purcell.Leverett_Sat_Pc_SI, c)
        loWriteLine(1, balise & "." & "Leverett_Sat_Pc_F", Purcell.Leverett_Sat_Pc_F, c)
        loWriteLine(1, balise & "." & "Leverett_Sat_Pc_U", Purcell.Leverett_Sat_Pc_U, c)

        loWriteLine(1, balise & "." & "Porosity_SI", Purcell.Porosity_SI, c)
        loWriteLine(1, balise & "." & "Porosity_F", Purcell.Porosity_F, c)
        ' A porosity unit of "frac." is rewritten to "0.00" in the record itself before writing.
        ' The in-memory record keeps "0.00" after the save. PURSaveAscii_Sample turns "0.00" back
        ' into "frac." when exporting. Option Compare Text makes this test case-insensitive.
        If Purcell.Porosity_U = "frac." Then Purcell.Porosity_U = "0.00"
        loWriteLine(1, balise & "." & "Porosity_U", Purcell.Porosity_U, c)

        ' A single permeability unit is stored here. The ASCII export reuses it for every
        ' permeability value: tube, Katz-Thompson, Swanson and Thomeer.
        loWriteLine(1, balise & "." & "PUR_Perm_Permeability_U", Purcell.PUR_Perm_Permeability_U, c)
        loWriteLine(1, balise & "." & "PUR_Perm_Porosity_SI", Purcell.PUR_Perm_Porosity_SI, c)
        loWriteLine(1, balise & "." & "PUR_Perm_Porosity_F", Purcell.PUR_Perm_Porosity_F, c)
        loWriteLine(1, balise & "." & "PUR_Perm_Porosity_U", Purcell.PUR_Perm_Porosity_U, c)

        ' The key is written with this letter case. PUROpen_Purcell builds it as
        ' "PUR_Perm_ff_default", so any change to either spelling must be mirrored in the other.
        loWriteLine(1, balise & "." & "Pur_Perm_ff_Default", Purcell.PUR_Perm_ff_Default, c)
        loWriteLine(1, balise & "." & "Pur_Perm_ff_SI", Purcell.PUR_Perm_ff_SI, c)
        loWriteLine(1, balise & "." & "Pur_Perm_ff_F", Purcell.PUR_Perm_ff_F, c)

        loWriteLine(1, balise & "." & "PUR_Perm_Tube_SI", Purcell.PUR_Perm_Tube_SI, c)
        loWriteLine(1, balise & "." & "PUR_Perm_Tube_F", Purcell.PUR_Perm_Tube_F, c)

        loWriteLine(1, balise & "." & "PUR_Perm_PcInterval_U", Purcell.PUR_Perm_PcInterval_U, c)
        loWriteLine(1, balise & "." & "PUR_Perm_PcIntervalMin_SI", Purcell.PUR_Perm_PcIntervalMin_SI, c)
        loWriteLine(1, balise & "." & "PUR_Perm_PcIntervalMin_F", Purcell.PUR_Perm_PcIntervalMin_F, c)
        loWriteLine(1, balise & "." & "PUR_Perm_PcIntervalMax_SI", Purcell.PUR_Perm_PcIntervalMax_SI, c)
        loWriteLine(1, balise & "." & "PUR_Perm_PcIntervalMax_F", Purcell.PUR_Perm_PcIntervalMax_F, c)

        loWriteLine(1, balise & "." & "PUR_Swanson_All_SI", Purcell.PUR_Swanson_All_SI, c)
        loWriteLine(1, balise & "." & "PUR_Swanson_All_F", Purcell.PUR_Swanson_All_F, c)

        loWriteLine(1, balise & "." & "PUR_Swanson_Carbonate_SI", Purcell.PUR_Swanson_Carbonate_SI, c)
        loWriteLine(1, balise & "." & "PUR_Swanson_Carbonate_F", Purcell.PUR_Swanson_Carbonate_F, c)

        loWriteLine(1, balise & "." & "PUR_Swanson_Sandstone_SI", Purcell.PUR_Swanson_Sandstone_SI, c)
        loWriteLine(1, balise & "." & "PUR_Swanson_Sandstone_F", Purcell.PUR_Swanson_Sandstone_F, c)

        loWriteLine(1, balise & "." & "PUR_Swanson_GasPerm_SI", Purcell.PUR_Swanson_GasPerm_SI, c)
        loWriteLine(1, balise & "." & "PUR_Swanson_GasPerm_F", Purcell.PUR_Swanson_GasPerm_F, c)

        loWriteLine(1, balise & "." & "PUR_Swanson_sat_SI", Purcell.PUR_Swanson_Sat_SI, c)
        loWriteLine(1, balise & "." & "PUR_Swanson_sat_F", Purcell.PUR_Swanson_Sat_F, c)
        loWriteLine(1, balise & "." & "PUR_Swanson_sat_U", Purcell.PUR_Swanson_Sat_U, c)

        loWriteLine(1, balise & "." & "PUR_Swanson_Sb_SI", Purcell.PUR_Swanson_Sb_SI, c)
        loWriteLine(1, balise & "." & "PUR_Swanson_Sb_F", Purcell.PUR_Swanson_Sb_F, c)
        loWriteLine(1, balise & "." & "PUR_Swanson_Sb_U", Purcell.PUR_Swanson_Sb_U, c)

        loWriteLine(1, balise & "." & "PUR_Swanson_Pc_SI", Purcell.PUR_Swanson_Pc_SI, c)
        loWriteLine(1, balise & "." & "PUR_Swanson_Pc_F", Purcell.PUR_Swanson_Pc_F, c)
        loWriteLine(1, balise & "." & "PUR_Swanson_Pc_U", Purcell.PUR_Swanson_Pc_U, c)

        loWriteLine(1, balise & "." & "PUR_Swanson_Radius_SI", Purcell.PUR_Swanson_Radius_SI, c)
        loWriteLine(1, balise & "." & "PUR_Swanson_Radius_F", Purcell.PUR_Swanson_Radius_F, c)
        loWriteLine(1, balise & "." & "PUR_Swanson_Radius_U", Purcell.PUR_Swanson_Radius_U, c)


        loWriteLine(1, balise & "." & "PUR_Perm_Purcell_SI", Purcell.PUR_Perm_Purcell_SI, c)
        loWriteLine(1, balise & "." & "PUR_Perm_Purcell_F", Purcell.PUR_Perm_Purcell_F, c)

        loWriteLine(1, balise & "." & "PUR_Perm_KT_SI", Purcell.PUR_Perm_KT_SI, c)
        loWriteLine(1, balise & "." & "PUR_Perm_KT_F", Purcell.PUR_Perm_KT_F, c)

        loWriteLine(1, balise & "." & "PUR_Thomeer_Perm_SI", Purcell.PUR_Thomeer_Perm_SI, c)
        loWriteLine(1, balise & "." & "PUR_Thomeer_Perm_F", Purcell.PUR_Thomeer_Perm_F, c)

        loWriteLine(1, balise & "." & "PUR_Thomeer_G", Purcell.PUR_Thomeer_G, c)
        loWriteLine(1, balise & "." & "PUR_Thomeer_G_F", Purcell.PUR_Thomeer_G_F, c)

        loWriteLine(1, balise & "." & "PUR_Thomeer_Pd_SI", Purcell.PUR_Thomeer_Pd_SI, c)
        loWriteLine(1, balise & "." & "PUR_Thomeer_Pd_F", Purcell.PUR_Thomeer_Pd_F, c)
        loWriteLine(1, balise & "." & "PUR_Thomeer_Pd_U", Purcell.PUR_Thomeer_Pd_U, c)

        loWriteLine(1, balise & "." & "PUR_Thomeer_Vol_SI", Purcell.PUR_Thomeer_Vol_SI, c)
        loWriteLine(1, balise & "." & "PUR_Thomeer_Vol_F", Purcell.PUR_Thomeer_Vol_F, c)
        loWriteLine(1, balise & "." & "PUR_Thomeer_Vol_U", Purcell.PUR_Thomeer_Vol_U, c)

        loWriteLine(1, balise & "." & "PUR_Fractal_D2", Purcell.PUR_Fractal_D2, c)
        loWriteLine(1, balise & "." & "PUR_Fractal_D2_F", Purcell.PUR_Fractal_D2_F, c)

        loWriteLine(1, balise & "." & "PUR_Fractal_a2", Purcell.PUR_Fractal_a2, c)
        loWriteLine(1, balise & "." & "PUR_Fractal_a2_F", Purcell.PUR_Fractal_a2_F, c)

        loWriteLine(1, balise & "." & "PUR_Fractal_D3", Purcell.PUR_Fractal_D3, c)
        loWriteLine(1, balise & "." & "PUR_Fractal_D3_F", Purcell.PUR_Fractal_D3_F, c)
        loWriteLine(1, balise & "." & "PUR_Fractal_a3", Purcell.PUR_Fractal_a3, c)
        loWriteLine(1, balise & "." & "PUR_Fractal_a3_F", Purcell.PUR_Fractal_a3_F, c)

        loWriteLine(1, balise & "." & "PUR_Perm_Kamath_Low_SI", Purcell.PUR_Perm_Kamath_Low_SI, c)
        loWriteLine(1, balise & "." & "PUR_Perm_Kamath_Low_F", Purcell.PUR_Perm_Kamath_Low_F, c)

        ' This key is written after the Kamath values but read much earlier in PUROpen_Purcell.
        ' Reads are by key, not by position.
        loWriteLine(1, balise & "." & "FirstLastFromIntrusion", Purcell.FirstLastFromIntrusion, c)

        loWriteLine(1, balise & "." & "Leverett_Porosity_Pc_Hg_SI", Purcell.Leverett_Porosity_Pc_Hg_SI, c)
        loWriteLine(1, balise & "." & "Leverett_Porosity_Pc_Hg_F", Purcell.Leverett_Porosity_Pc_Hg_F, c)
        ' Same "frac." to "0.00" rewrite as for Porosity_U, applied to the mercury Leverett
        ' porosity. PURSaveAscii_Mercury reverses it.
        If Purcell.Leverett_Porosity_Pc_Hg_U = "frac." Then Purcell.Leverett_Porosity_Pc_Hg_U = "0.00"
        loWriteLine(1, balise & "." & "Leverett_Porosity_Pc_Hg_U", Purcell.Leverett_Porosity_Pc_Hg_U, c)

        loWriteLine(1, balise & "." & "Leverett_Perm_Pc_Hg_SI", Purcell.Leverett_Perm_Pc_Hg_SI, c)
        loWriteLine(1, balise & "." & "Leverett_Perm_Pc_Hg_F", Purcell.Leverett_Perm_Pc_Hg_F, c)
        loWriteLine(1, balise & "." & "Leverett_Perm_Pc_Hg_U", Purcell.Leverett_Perm_Pc_Hg_U, c)

        loWriteLine(1, balise & "." & "Leverett_Porosity_Pc_Res_SI", Purcell.Leverett_Porosity_Pc_Res_SI, c)
        loWriteLine(1, balise & "." & "Leverett_Porosity_Pc_Res_F", Purcell.Leverett_Porosity_Pc_Res_F, c)
        ' Same rewrite for the reservoir Leverett porosity. PURSaveAscii_Reservoir reverses it.
        If Purcell.Leverett_Porosity_Pc_Res_U = "frac." Then Purcell.Leverett_Porosity_Pc_Res_U = "0.00"
        loWriteLine(1, balise & "." & "Leverett_Porosity_Pc_Res_U", Purcell.Leverett_Porosity_Pc_Res_U, c)

        loWriteLine(1, balise & "." & "Leverett_Perm_Pc_Res_SI", Purcell.Leverett_Perm_Pc_Res_SI, c)
        loWriteLine(1, balise & "." & "Leverett_Perm_Pc_Res_F", Purcell.Leverett_Perm_Pc_Res_F, c)
        loWriteLine(1, balise & "." & "Leverett_Perm_Pc_Res_U", Purcell.Leverett_Perm_Pc_Res_U, c)

        loWriteLine(1, balise & "." & "Mass", Purcell.Mass, c)

        loWriteLine(1, balise & "." & "PoreVolume_U", Purcell.PoreVolume_U, c)

        loWriteLine(1, balise & "." & "MinPoreVolume_SI", Purcell.MinPoreVolume_SI, c)
        loWriteLine(1, balise & "." & "MinPoreVolume_F", Purcell.MinPoreVolume_F, c)

        loWriteLine(1, balise & "." & "MaxPoreVolume_SI", Purcell.MaxPoreVolume_SI, c)
        loWriteLine(1, balise & "." & "MaxPoreVolume_F", Purcell.MaxPoreVolume_F, c)

        ' Three mean radii are stored in SI, one per curve, and they share a single _F and _U
        ' pair.
        loWriteLine(1, balise & "." & "MeanRadius_Intrusion_SI", Purcell.MeanRadius_Intrusion_SI, c)
        loWriteLine(1, balise & "." & "MeanRadius_Extrusion_SI", Purcell.MeanRadius_Extrusion_SI, c)
        loWriteLine(1, balise & "." & "MeanRadius_2ndIntrusion_SI", Purcell.MeanRadius_2ndIntrusion_SI, c)
        loWriteLine(1, balise & "." & "MeanRadius_F", Purcell.MeanRadius_F, c)
        loWriteLine(1, balise & "." & "MeanRadius_U", Purcell.MeanRadius_U, c)

        loWriteLine(1, balise & "." & "DoublePorosity", Purcell.DoublePorosity, c)

        loWriteLine(1, balise & "." & "Reticule_rMin", Purcell.Reticule_rMin, c)
        loWriteLine(1, balise & "." & "Reticule_rMax", Purcell.Reticule_rMax, c)
        loWriteLine(1, balise & "." & "Reticule", Purcell.Reticule, c)

        ' Curve-type selection and the first/last point settings for intrusion, extrusion and
        ' second intrusion follow. Their _F companions are written afterwards under keys whose
        ' first letter is sometimes lower case.
        loWriteLine(1, balise & "." & "Display_CurveType", Purcell.Display_CurveType, c)
        loWriteLine(1, balise & "." & "FirstPoint_Intrusion", Purcell.FirstPoint_Intrusion, c)
        loWriteLine(1, balise & "." & "LastPoint_Intrusion", Purcell.LastPoint_Intrusion, c)
        loWriteLine(1, balise & "." & "FirstPoint_Extrusion", Purcell.FirstPoint_Extrusion, c)
        loWriteLine(1, balise & "." & "LastPoint_Extrusion", Purcell.LastPoint_Extrusion, c)
        loWriteLine(1, balise & "." & "FirstPoint_2ndIntrusion", Purcell.FirstPoint_2ndIntrusion, c)
        loWriteLine(1, balise & "." & "LastPoint_2ndIntrusion", Purcell.LastPoint_2ndIntrusion, c)

        loWriteLine(1, balise & "." & "firstPoint_Intrusion_F", Purcell.FirstPoint_Intrusion_F, c)
        loWriteLine(1, balise & "." & "LastPoint_Intrusion_F", Purcell.LastPoint_Intrusion_F, c)
        loWriteLine(1, balise & "." & "FirstPoint_Extrusion_F", Purcell.FirstPoint_Extrusion_F, c)
        loWriteLine(1, balise & "." & "lastPoint_Extrusion_F", Purcell.LastPoint_Extrusion_F, c)
        loWriteLine(1, balise & "." & "FirstPoint_2ndIntrusion_F", Purcell.FirstPoint_2ndIntrusion_F, c)
        loWriteLine(1, balise & "." & "LastPoint_2ndIntrusion_F", Purcell.LastPoint_2ndIntrusion_F, c)

        loWriteLine(1, balise & "." & "CurveType_Intrusion", Purcell.CurveType_Intrusion, c)
        loWriteLine(1, balise & "." & "CurveType_Extrusion", Purcell.CurveType_Extrusion, c)
        loWriteLine(1, balise & "." & "CurveType_2ndIntrusion", Purcell.CurveType_2ndIntrusion, c)

        ' These four Report_ flags decide in PURSaveAscii which tables are computed and which
        ' parameter blocks get values or only labels.
        loWriteLine(1, balise & "." & "Report_Pc_Res", Purcell.Report_Pc_Res, c)
        loWriteLine(1, balise & "." & "Report_Intrusion", Purcell.Report_Intrusion, c)
        loWriteLine(1, balise & "." & "Report_Perm", Purcell.Report_Perm, c)
        loWriteLine(1, balise & "." & "Report_Extrusion", Purcell.Report_Extrusion, c)
    End Sub


    ''' <summary>
    ''' Restores the Purcell record from the "PUR_Purcell" section, then recomputes CoefIFT from the
    ''' restored values. Fields whose key GetData_Balise does not find are handled by that routine.
    ''' </summary>
    Private Sub PUROpen_Purcell()

        'procedure gerant l'ouverture des donne PURcells
        '!!!!!!!!!pas charg" dans l'ordre alphabetique

        balise = "PUR_Purcell"
        ' GetFile_Balise positions on the section tag. If it reports failure through
        ' Navigation.SuccesGetData, the whole record is left untouched, including CoefIFT.
        GetFile_Balise(balise)

        If Navigation.SuccesGetData = False Then Exit Sub

        ' The target is PUR_Misc.Purcell, and each field is filled by reference through
        ' GetData_Balise.
        With PUR_Misc.Purcell

            ' a holds the full key, for example "PUR_Purcell.Theta_SI". It must spell the same key
            ' PURsave_Purcell wrote.
            a = balise & "." & "Type_RawData"
            GetData_Balise(a, .Type_RawData)

            a = balise & "." & "Theta_SI"
            GetData_Balise(a, .Theta_SI)
            a = balise & "." & "Theta_F"
            GetData_Balise(a, .Theta_F)
            a = balise & "." & "Theta_U"
            GetData_Balise(a, .Theta_U)

            a = balise & "." & "IFT_SI"
            GetData_Balise(a, .IFT_SI)
            a = balise & "." & "IFT_F"
            GetData_Balise(a, .IFT_F)
            a = balise & "." & "IFT_U"
            GetData_Balise(a, .IFT_U)

            a = balise & "." & "TotalVolume_SI"
            GetData_Balise(a, .TotalVolume_SI)
            a = balise & "." & "TotalVolume_F"
            GetData_Balise(a, .TotalVolume_F)
            a = balise & "." & "TotalVolume_U"
            GetData_Balise(a, .TotalVolume_U)

            a = balise & "." & "BulkDensity_SI"
            GetData_Balise(a, .BulkDensity_SI)
            a = balise & "." & "BulkDensity_F"
            GetData_Balise(a, .BulkDensity_F)
            a = balise & "." & "BulkDensity_U"
            GetData_Balise(a, .BulkDensity_U)

            a = balise & "." & "SampleMass_SI"
            GetData_Balise(a, .SampleMass_SI)
            a = balise & "." & "SampleMass_F"
            GetData_Balise(a, .SampleMass_F)
            a = balise & "." & "SampleMass_U"
            GetData_Balise(a, .SampleMass_U)

            a = balise & "." & "Leverett_Theta_Pc_SI"
            GetData_Balise(a, .Leverett_Theta_Pc_SI)
            a = balise & "." & "Leverett_Theta_Pc_F"
            GetData_Balise(a, .Leverett_Theta_Pc_F)
            a = balise & "." & "Leverett_Theta_Pc_U"
            GetData_Balise(a, .Leverett_Theta_Pc_U)

            a = balise & "." & "Leverett_IFT_Pc_SI"
            GetData_Balise(a, .Leverett_IFT_Pc_SI)
            a = balise & "." & "Leverett_IFT_Pc_F"
            GetData_Balise(a, .Leverett_IFT_Pc_F)
            a = balise & "." & "Leverett_IFT_Pc_U"
            GetData_Balise(a, .Leverett_IFT_Pc_U)

            a = balise & "." & "Leverett_Sat_Pc_SI"
            GetData_Balise(a, .Leverett_Sat_Pc_SI)
            a = balise & "." & "Leverett_Sat_Pc_F"
            GetData_Balise(a, .Leverett_Sat_Pc_F)
            a = balise & "." & "Leverett_Sat_Pc_U"
            GetData_Balise(a, .Leverett_Sat_Pc_U)

            ' These porosity keys start with a lower-case p, while the writer uses "Porosity_".
            ' The same holds for the Swanson carbonate keys below.
            a = balise & "." & "porosity_SI"
            GetData_Balise(a, .Porosity_SI)
            a = balise & "." & "porosity_F"
            GetData_Balise(a, .Porosity_F)
            a = balise & "." & "porosity_U"
            GetData_Balise(a, .Porosity_U)

            ' Read here, ahead of the permeability fields, although it is written near the end of
            ' the section.
            a = balise & "." & "FirstLastFromIntrusion"
            GetData_Balise(a, .FirstLastFromIntrusion)

            a = balise & "." & "PUR_Perm_Permeability_U"
            GetData_Balise(a, .PUR_Perm_Permeability_U)
            a = balise & "." & "PUR_Perm_Porosity_SI"
            GetData_Balise(a, .PUR_Perm_Porosity_SI)
            a = balise & "." & "PUR_Perm_Porosity_F"
            GetData_Balise(a, .PUR_Perm_Porosity_F)
            a = balise & "." & "PUR_Perm_Porosity_U"
            GetData_Balise(a, .PUR_Perm_Porosity_U)

            a = balise & "." & "PUR_Perm_ff_default"
            GetData_Balise(a, .PUR_Perm_ff_Default)
            a = balise & "." & "PUR_Perm_ff_SI"
            GetData_Balise(a, .PUR_Perm_ff_SI)
            a = balise & "." & "PUR_Perm_ff_F"
            GetData_Balise(a, .PUR_Perm_ff_F)

            a = balise & "." & "PUR_Perm_Tube_SI"
            GetData_Balise(a, .PUR_Perm_Tube_SI)
            a = balise & "." & "PUR_Perm_Tube_F"
            GetData_Balise(a, .PUR_Perm_Tube_F)

            a = balise & "." & "PUR_Perm_PcInterval_U"
            GetData_Balise(a, .PUR_Perm_PcInterval_U)
            a = balise & "." & "PUR_Perm_PcIntervalMin_SI"
            GetData_Balise(a, .PUR_Perm_PcIntervalMin_SI)
            a = balise & "." & "PUR_Perm_PcIntervalMin_F"
            GetData_Balise(a, .PUR_Perm_PcIntervalMin_F)
            a = balise & "." & "PUR_Perm_PcIntervalMax_SI"
            GetData_Balise(a, .PUR_Perm_PcIntervalMax_SI)
            a = balise & "." & "PUR_Perm_PcIntervalMax_F"
            GetData_Balise(a, .PUR_Perm_PcIntervalMax_F)

            a = balise & "." & "PUR_Swanson_All_SI"
            GetData_Balise(a, .PUR_Swanson_All_SI)
            a = balise & "." & "PUR_Swanson_All_F"
            GetData_Balise(a, .PUR_Swanson_All_F)

            a = balise & "." & "PUR_Swanson_carbonate_SI"
            GetData_Balise(a, .PUR_Swanson_Carbonate_SI)
            a = balise & "." & "PUR_Swanson_carbonate_F"
            GetData_Balise(a, .PUR_Swanson_Carbonate_F)

            a = balise & "." & "PUR_Swanson_Sandstone_SI"
            GetData_Balise(a, .PUR_Swanson_Sandstone_SI)
            a = balise & "." & "PUR_Swanson_Sandstone_F"
            GetData_Balise(a, .PUR_Swanson_Sandstone_F)

            a = balise & "." & "PUR_Swanson_GasPerm_SI"
            GetData_Balise(a, .PUR_Swanson_GasPerm_SI)
            a = balise & "." & "PUR_Swanson_GasPerm_F"
            GetData_Balise(a, .PUR_Swanson_GasPerm_F)

            a = balise & "." & "PUR_Swanson_sat_SI"
            GetData_Balise(a, .PUR_Swanson_Sat_SI)
            a = balise & "." & "PUR_Swanson_sat_F"
            GetData_Balise(a, .PUR_Swanson_Sat_F)
            a = balise & "." & "PUR_Swanson_sat_U"
            GetData_Balise(a, .PUR_Swanson_Sat_U)

            a = balise & "." & "PUR_Swanson_Sb_SI"
            GetData_Balise(a, .PUR_Swanson_Sb_SI)
            a = balise & "." & "PUR_Swanson_Sb_F"
            GetData_Balise(a, .PUR_Swanson_Sb_F)
            a = balise & "." & "PUR_Swanson_Sb_U"
            GetData_Balise(a, .PUR_Swanson_Sb_U)

            a = balise & "." & "PUR_Swanson_Pc_SI"
            GetData_Balise(a, .PUR_Swanson_Pc_SI)
            a = balise & "." & "PUR_Swanson_Pc_F"
            GetData_Balise(a, .PUR_Swanson_Pc_F)
            a = balise & "." & "PUR_Swanson_Pc_U"
            GetData_Balise(a, .PUR_Swanson_Pc_U)

            a = balise & "." & "PUR_Swanson_Radius_SI"
            GetData_Balise(a, .PUR_Swanson_Radius_SI)
            a = balise & "." & "PUR_Swanson_Radius_F"
            GetData_Balise(a, .PUR_Swanson_Radius_F)
            a = balise & "." & "PUR_Swanson_Radius_U"
            GetData_Balise(a, .PUR_Swanson_Radius_U)

            a = balise & "." & "PUR_Perm_Purcell_SI"
            GetData_Balise(a, .PUR_Perm_Purcell_SI)
            a = balise & "." & "PUR_Perm_Purcell_F"
            GetData_Balise(a, .PUR_Perm_Purcell_F)

            a = balise & "." & "PUR_Perm_KT_SI"
            GetData_Balise(a, .PUR_Perm_KT_SI)
            a = balise & "." & "PUR_Perm_KT_F"
            GetData_Balise(a, .PUR_Perm_KT_F)

            a = balise & "." & "PUR_Thomeer_Perm_SI"
            GetData_Balise(a, .PUR_Thomeer_Perm_SI)
            a = balise & "." & "PUR_Thomeer_Perm_F"
            GetData_Balise(a, .PUR_Thomeer_Perm_F)

            a = balise & "." & "PUR_Thomeer_G"
            GetData_Balise(a, .PUR_Thomeer_G)
            a = balise & "." & "PUR_Thomeer_G_F"
            GetData_Balise(a, .PUR_Thomeer_G_F)

            a = balise & "." & "PUR_Thomeer_Pd_SI"
            GetData_Balise(a, .PUR_Thomeer_Pd_SI)
            a = balise & "." & "PUR_Thomeer_Pd_F"
            GetData_Balise(a, .PUR_Thomeer_Pd_F)
            a = balise & "." & "PUR_Thomeer_Pd_U"
            GetData_Balise(a, .PUR_Thomeer_Pd_U)

            a = balise & "." & "PUR_Thomeer_Vol_SI"
            GetData_Balise(a, .PUR_Thomeer_Vol_SI)
            a = balise & "." & "PUR_Thomeer_Vol_F"
            GetData_Balise(a, .PUR_Thomeer_Vol_F)
            a = balise & "." & "PUR_Thomeer_Vol_U"
            GetData_Balise(a, .PUR_Thomeer_Vol_U)

            a = balise & "." & "PUR_Fractal_D2"
            GetData_Balise(a, .PUR_Fractal_D2)
            a = balise & "." & "PUR_Fractal_D2_F"
            GetData_Balise(a, .PUR_Fractal_D2_F)

            a = balise & "." & "PUR_Fractal_a2"
            GetData_Balise(a, .PUR_Fractal_a2)
            a = balise & "." & "PUR_Fractal_a2_F"
            GetData_Balise(a, .PUR_Fractal_a2_F)

            a = balise & "." & "PUR_Fractal_D3"
            GetData_Balise(a, .PUR_Fractal_D3)
            a = balise & "." & "PUR_Fractal_D3_F"
            GetData_Balise(a, .PUR_Fractal_D3_F)

            a = balise & "." & "PUR_Fractal_a3"
            GetData_Balise(a, .PUR_Fractal_a3)
            a = balise & "." & "PUR_Fractal_a3_F"
            GetData_Balise(a, .PUR_Fractal_a3_F)

            a = balise & "." & "PUR_Perm_Kamath_Low_SI"
            GetData_Balise(a, .PUR_Perm_Kamath_Low_SI)
            a = balise & "." & "PUR_Perm_Kamath_Low_F"
            GetData_Balise(a, .PUR_Perm_Kamath_Low_F)

            a = balise & "." & "Leverett_Porosity_Pc_Hg_SI"
            GetData_Balise(a, .Leverett_Porosity_Pc_Hg_SI)
            a = balise & "." & "Leverett_Porosity_Pc_Hg_F"
            GetData_Balise(a, .Leverett_Porosity_Pc_Hg_F)
            a = balise & "." & "Leverett_Porosity_Pc_Hg_U"
            GetData_Balise(a, .Leverett_Porosity_Pc_Hg_U)

            a = balise & "." & "Leverett_Perm_Pc_Hg_SI"
            GetData_Balise(a, .Leverett_Perm_Pc_Hg_SI)
            a = balise & "." & "Leverett_Perm_Pc_Hg_F"
            GetData_Balise(a, .Leverett_Perm_Pc_Hg_F)
            a = balise & "." & "Leverett_Perm_Pc_Hg_U"
            GetData_Balise(a, .Leverett_Perm_Pc_Hg_U)

            a = balise & "." & "Leverett_Porosity_Pc_Res_SI"
            GetData_Balise(a, .Leverett_Porosity_Pc_Res_SI)
            a = balise & "." & "Leverett_Porosity_Pc_Res_F"
            GetData_Balise(a, .Leverett_Porosity_Pc_Res_F)
            a = balise & "." & "Leverett_Porosity_Pc_Res_U"
            GetData_Balise(a, .Leverett_Porosity_Pc_Res_U)

            a = balise & "." & "Leverett_Perm_Pc_Res_SI"
            GetData_Balise(a, .Leverett_Perm_Pc_Res_SI)
            a = balise & "." & "Leverett_Perm_Pc_Res_F"
            GetData_Balise(a, .Leverett_Perm_Pc_Res_F)
            a = balise & "." & "Leverett_Perm_Pc_Res_U"
            GetData_Balise(a, .Leverett_Perm_Pc_Res_U)

            a = balise & "." & "Mass"
            GetData_Balise(a, .Mass)

            a = balise & "." & "PoreVolume_U"
            GetData_Balise(a, .PoreVolume_U)

            a = balise & "." & "MinPoreVolume_SI"
            GetData_Balise(a, .MinPoreVolume_SI)
            a = balise & "." & "MinPoreVolume_F"
            GetData_Balise(a, .MinPoreVolume_F)

            a = balise & "." & "MaxPoreVolume_SI"
            GetData_Balise(a, .MaxPoreVolume_SI)
            a = balise & "." & "MaxPoreVolume_F"
            GetData_Balise(a, .MaxPoreVolume_F)

            a = balise & "." & "MeanRadius_Intrusion_SI"
            GetData_Balise(a, .MeanRadius_Intrusion_SI)
            a = balise & "." & "MeanRadius_Extrusion_SI"
            GetData_Balise(a, .MeanRadius_Extrusion_SI)
            a = balise & "." & "MeanRadius_2ndIntrusion_SI"
            GetData_Balise(a, .MeanRadius_2ndIntrusion_SI)
            a = balise & "." & "MeanRadius_F"
            GetData_Balise(a, .MeanRadius_F)
            a = balise & "." & "MeanRadius_U"
            GetData_Balise(a, .MeanRadius_U)

            a = balise & "." & "DoublePorosity"
            GetData_Balise(a, .DoublePorosity)

            a = balise & "." & "Reticule_rMin"
            GetData_Balise(a, .Reticule_rMin)
            a = balise & "." & "Reticule_rMax"
            GetData_Balise(a, .Reticule_rMax)
            a = balise & "." & "Reticule"
            GetData_Balise(a, .Reticule)

            a = balise & "." & "Display_CurveType"
            GetData_Balise(a, .Display_CurveType)

            a = balise & "." & "FirstPoint_Intrusion"
            GetData_Balise(a, .FirstPoint_Intrusion)
            a = balise & "." & "LastPoint_Intrusion"
            GetData_Balise(a, .LastPoint_Intrusion)
            a = balise & "." & "FirstPoint_Extrusion"
            GetData_Balise(a, .FirstPoint_Extrusion)
            a = balise & "." & "LastPoint_Extrusion"
            GetData_Balise(a, .LastPoint_Extrusion)
            a = balise & "." & "FirstPoint_2ndIntrusion"
            GetData_Balise(a, .FirstPoint_2ndIntrusion)
            a = balise & "." & "LastPoint_2ndIntrusion"
            GetData_Balise(a, .LastPoint_2ndIntrusion)

            a = balise & "." & "firstPoint_Intrusion_F"
            GetData_Balise(a, .FirstPoint_Intrusion_F)
            a = balise & "." & "LastPoint_Intrusion_F"
            GetData_Balise(a, .LastPoint_Intrusion_F)
            a = balise & "." & "FirstPoint_Extrusion_F"
            GetData_Balise(a, .FirstPoint_Extrusion_F)
            a = balise & "." & "lastPoint_Extrusion_F"
            GetData_Balise(a, .LastPoint_Extrusion_F)
            a = balise & "." & "FirstPoint_2ndIntrusion_F"
            GetData_Balise(a, .FirstPoint_2ndIntrusion_F)
            a = balise & "." & "LastPoint_2ndIntrusion_F"
            GetData_Balise(a, .LastPoint_2ndIntrusion_F)

            a = balise & "." & "CurveType_Intrusion"
            GetData_Balise(a, .CurveType_Intrusion)
            a = balise & "." & "CurveType_Extrusion"
            GetData_Balise(a, .CurveType_Extrusion)
            a = balise & "." & "CurveType_2ndIntrusion"
            GetData_Balise(a, .CurveType_2ndIntrusion)

            a = balise & "." & "Report_Pc_Res"
            GetData_Balise(a, .Report_Pc_Res)
            a = balise & "." & "Report_Intrusion"
            GetData_Balise(a, .Report_Intrusion)
            a = balise & "." & "Report_Perm"
            GetData_Balise(a, .Report_Perm)
            a = balise & "." & "Report_Extrusion"
            GetData_Balise(a, .Report_Extrusion)

            ' Derived after loading because the file does not store it: |2 × IFT_SI ×
            ' cos(Theta_SI)|, with Math.Cos taking radians. For example, IFT_SI = 0.5 and Theta_SI
            ' = π gives |2 × 0.5 × (−1)| = 1. A Theta_SI of π/2 gives 0.
            .CoefIFT = Math.Abs(2 * .IFT_SI * Math.Cos(.Theta_SI))

        End With
    End Sub

    ''' <summary>
    ''' Writes the reference fluid as a "RefFluid" header plus one "RefFluid.&lt;field&gt;" line per
    ''' name, viscosity, density and compressibility triple. PUROpen_RefFluid reads the same keys.
    ''' </summary>
    Public Sub PURSave_RefFluid()
        'save RefFluid group
        With GEN_Defaut.RefFluid
            ' The header line is what GetFile_Balise("RefFluid") searches for when opening.
            loWriteLine(1, "RefFluid", c, c)

            loWriteLine(1, "RefFluid.name", .Name, c)

            loWriteLine(1, "RefFluid.Viscosity_F", .Viscosity_F, c)

            loWriteLine(1, "RefFluid.Density_F", .Density_F, c)

            loWriteLine(1, "RefFluid.Compressibility_F", .Compressibility_F, c)

            loWriteLine(1, "RefFluid.Viscosity_SI", .Viscosity_SI, c)

            loWriteLine(1, "RefFluid.Density_SI", .Density_SI, c)

            loWriteLine(1, "RefFluid.Compressibility_SI", .Compressibility_SI, c)

            loWriteLine(1, "RefFluid.Viscosity_U", .Viscosity_U, c)
            loWriteLine(1, "RefFluid.Density_U", .Density_U, c)
            loWriteLine(1, "RefFluid.Compressibility_U", .Compressibility_U, c)
        End With
    End Sub

    ''' <summary>
    ''' Same layout as PURSave_RefFluid under the "NonRefFluid" tag, with the SI values written
    ''' before the F values. Order does not matter to PUROpen_NonRefFluid, which reads by key.
    ''' </summary>
    Public Sub PURSave_NonRefFluid()
        'save NonRefFluid group
        With GEN_Defaut.NonRefFluid
            loWriteLine(1, "NonRefFluid", c, c)

            loWriteLine(1, "NonRefFluid.name", .Name, c)

            loWriteLine(1, "NonRefFluid.Viscosity_SI", .Viscosity_SI, c)

            loWriteLine(1, "NonRefFluid.Density_SI", .Density_SI, c)

            loWriteLine(1, "NonRefFluid.Compressibility_SI", .Compressibility_SI, c)

            loWriteLine(1, "NonRefFluid.Viscosity_F", .Viscosity_F, c)

            loWriteLine(1, "NonRefFluid.Density_F", .Density_F, c)

            loWriteLine(1, "NonRefFluid.Compressibility_F", .Compressibility_F, c)
            loWriteLine(1, "NonRefFluid.Viscosity_U", .Viscosity_U, c)

            loWriteLine(1, "NonRefFluid.Density_U", .Density_U, c)

            loWriteLine(1, "NonRefFluid.Compressibility_U", .Compressibility_U, c)
        End With
    End Sub
    ''' <summary>
    ''' Restores GEN_Defaut.RefFluid. Keys are literal strings rather than built from balise, so
    ''' renaming the tag means editing every key.
    ''' </summary>
    Public Sub PUROpen_RefFluid()

        'procedure gerant l'ouverture des donne PURcells
        '!!!!!!!!!pas charg" dans l'ordre alphabetique

        balise = "RefFluid"
        GetFile_Balise(balise)

        ' If the section is missing, the fluid keeps its current values and the caller continues
        ' with the next section.
        If Navigation.SuccesGetData = False Then Exit Sub

        With GEN_Defaut.RefFluid

            a = "RefFluid.name"
            GetData_Balise(a, .Name)

            a = "RefFluid.Viscosity_SI"
            GetData_Balise(a, .Viscosity_SI)

            a = "RefFluid.Density_SI"
            GetData_Balise(a, .Density_SI)

            a = "RefFluid.Compressibility_SI"
            GetData_Balise(a, .Compressibility_SI)

            a = "RefFluid.Viscosity_F"
            GetData_Balise(a, .Viscosity_F)

            a = "RefFluid.Density_F"
            GetData_Balise(a, .Density_F)

            a = "RefFluid.Compressibility_F"
            GetData_Balise(a, .Compressibility_F)

            a = "RefFluid.Viscosity_U"
            GetData_Balise(a, .Viscosity_U)

            a = "RefFluid.Density_U"
            GetData_Balise(a, .Density_U)

            a = "RefFluid.Compressibility_U"
            GetData_Balise(a, .Compressibility_U)

        End With

    End Sub
    ''' <summary>
    ''' Restores GEN_Defaut.NonRefFluid from its section. It exits early, leaving the fluid
    ''' unchanged, when the tag is not found.
    ''' </summary>
    Public Sub PUROpen_NonRefFluid()

        'procedure gerant l'ouverture des donne PURcells
        '!!!!!!!!!pas charg" dans l'ordre alphabetique

        balise = "NonRefFluid"
        GetFile_Balise(balise)

        If Navigation.SuccesGetData = False Then Exit Sub

        With GEN_Defaut.NonRefFluid

            a = "NonRefFluid.name"
            GetData_Balise(a, .Name)

            a = "NonRefFluid.Viscosity_F"
            GetData_Balise(a, .Viscosity_F)

            a = "NonRefFluid.Density_F"
            GetData_Balise(a, .Density_F)

            a = "NonRefFluid.Compressibility_F"
            GetData_Balise(a, .Compressibility_F)

            a = "NonRefFluid.Viscosity_SI"
            GetData_Balise(a, .Viscosity_SI)

            a = "NonRefFluid.Density_SI"
            GetData_Balise(a, .Density_SI)

            a = "NonRefFluid.Compressibility_SI"
            GetData_Balise(a, .Compressibility_SI)

            a = "NonRefFluid.Viscosity_U"
            GetData_Balise(a, .Viscosity_U)

            a = "NonRefFluid.Density_U"
            GetData_Balise(a, .Density_U)

            a = "NonRefFluid.Compressibility_U"
            GetData_Balise(a, .Compressibility_U)

        End With

    End Sub

    ''' <summary>
    ''' Writes the text export to file 1, which must be open for output. First it lays out thirteen
    ''' parameter blocks, then it recomputes and appends one table per entry in Bloc. On Error
    ''' Resume Next makes any failing statement be skipped, so a partial report can be written
    ''' without any message. Leverett_Display_CurveType is changed during the tables and restored at
    ''' the end.
    ''' </summary>
    Public Sub PURSaveAscii()

        'EXPORT: file structure
        'd"termine le nombre de ligne necessaire

        On Error Resume Next

        ' A single space, used at the end to fill empty cells, both in the column-name line and at
        ' the start of lines that begin with a tab. It is also passed to GENSaveAscii_Blocs_Infos.
        Dim loLigne As String = " "
        Dim OneBloc As String
        Dim AnalyticalType As String
        Dim K, L, NbPoints As Integer
        ' Element K (1 to 13) holds one parameter block as an array of text lines in .ligne.
        ' Element 0 is never filled in this first stage.
        Dim Ascii_Param() As GEN_Definitions.Ascii_Param
        Dim Bloc() As Integer
        Dim LeverettSave As String
        Dim OneEditPoint As EditPoints

        'remplit Ascii_Param
        For K = 1 To 13
            ' Grows the array by one each pass. Preserve keeps the blocks already built.
            ReDim Preserve Ascii_Param(K)
            With Ascii_Param(K)
                ' Each block starts as two empty lines. The helper then resizes it with ReDim
                ' Preserve as it adds rows, starting at index 0 with the block title.
                ReDim .ligne(1)
                Select Case K
                    Case 1 'test info
                        GENSaveAscii_Info(.ligne)
                    Case 2
                        PURSaveAscii_Mercury(.ligne)
                    Case 3
                        PURSaveAscii_Sample(.ligne)
                    Case 4
                        PURSaveAscii_MicroMesoMacro(.ligne)
                    Case 5
                        ' Blocks 5 and 9 stay empty. After the padding below, they become blank
                        ' blocks of the same height as their group.
                        ReDim .ligne(1)
                    Case 6
                        PURSaveAscii_Reservoir(.ligne)
                    Case 7
                        PURSaveAscii_Fluids(.ligne)
                    Case 8
                        PURSaveAscii_Kr_Corey(.ligne)
                    Case 9
                        ReDim .ligne(1)
                    Case 10 'permeability
                        PURSaveAscii_Perm_Parameter(.ligne)
                    Case 11 'ff models
                        PURSaveAscii_Perm_FF(.ligne)
                    Case 12 'swanson
                        PURSaveAscii_Perm_Swanson(.ligne)
                    Case 13 'thomeer
                        PURSaveAscii_Perm_Thomeer(.ligne)
                End Select

                ' Blocks are padded in groups of four to a common last index: 10 for 2-5, 8 for
                ' 6-9 and 11 for 10-13. For example, PURSaveAscii_Mercury reaches index 9 when
                ' Type_RawData is "cumulative volume/gram" and index 7 otherwise, so padding adds
                ' 1 or 3 empty rows. Block 1 is not padded. A helper that grows past its group
                ' limit would lose rows here.
                Select Case K
                    Case 2 To 5
                        I = 10
                        ReDim Preserve .ligne(I)
                    Case 6 To 9
                        I = 8
                        ReDim Preserve .ligne(I)
                    Case 10 To 13
                        I = 11
                        ReDim Preserve .ligne(I)
                End Select
            End With
        Next

        ' The arguments 2, 13 and 4 line up with the block range and the four-block grouping used
        ' in the padding above. Keep them in step if blocks are added or regrouped.
        GENAscii_Bloc_Size(Ascii_Param)
        GENSaveAscii_Blocs_Infos(Ascii_Param, 2, 13, 4, 1, loLigne)

        ' Without Preserve, all header blocks are discarded, leaving elements 0 and 1 empty for
        ' the table loop that follows.
        ReDim Ascii_Param(1)

        ' Each entry is a graph index to export, in output order. 29 reaches Case Else and is
        ' skipped. 17 appears twice: after 14 it exports the intrusion reservoir curves, and after
        ' 15 the extrusion ones, because the 14/15 case sets Leverett_Display_CurveType before
        ' each. Element 0 is not used.
        ReDim Bloc(8)
        Bloc(1) = 2
        Bloc(2) = 14 'Pc(Intrusion), DS/dlogPD(Pc), J(Pc)
        Bloc(3) = 29
        Bloc(4) = 17 'Pc_Residuals, porosity
        Bloc(5) = 23 'Swanson parameter
        Bloc(6) = 25 'Thomeer
        Bloc(7) = 15 'pc(extrusion), DS/dlogPD(Pc), J(Pc)
        Bloc(8) = 17 'Reservoir


        'save tables
        'detie la table des donne et des param
        '------------------------------
        LeverettSave = PUR_Misc.Purcell.Leverett_Display_CurveType
        ' The current Leverett curve type is saved before the loop because cases 14 and 15
        ' overwrite it. It is restored after the loop.
        For L = 1 To Bloc.Length - 1
            ' Default column-group label. Every handled case replaces it, and the result is passed
            ' to GEN_Data_To_AsciiVar.
            AnalyticalType = "analytical" & vbTab

            Select Case Bloc(L)
                Case 2
                    ' Indice is the graph index whose GraphData is exported below. Most cases set
                    ' it to Bloc(L). The 14/15 and 17 cases, and 23/25 when no permeability report
                    ' is wanted, use 33 as a work area instead.
                    Indice = Bloc(L)
                    AnalyticalType = "edit" & vbTab
                    With OneEditPoint
                        ' Temporarily loads the raw data points of graph 2 into its edit points so
                        ' the experimental graph data is recomputed from them. The edit points
                        ' held before are kept in OneEditPoint and assigned back afterwards.
                        OneEditPoint = GEN_Defaut.VAR_EditPoints(2)
                        ' Clone produces a new array. Changes made through the edit points during
                        ' the recomputation therefore do not reach DataPoints(2).Values_SI.
                        GEN_Defaut.VAR_EditPoints(2).Values_SI = CType(GEN_Defaut.VAR_DataPoints(2).Values_SI.Clone(), Double(,))
                        GEN_Defaut.VAR_EditPoints(2).NbPoints = GEN_Defaut.VAR_DataPoints(2).NbPoints
                        GEN_Actualise_EditPoints_Sans_datapoints()
                        frmPUR_Home.PUR_Calcul_Graphdata_XY_Experimental()
                        ' Puts back the edit points saved before the swap. The graph data computed
                        ' from the raw points remains for the export.
                        GEN_Defaut.VAR_EditPoints(2) = OneEditPoint
                    End With
                Case 14, 15
                    AnalyticalType = "data" & vbTab & "edit" & vbTab & "analytical" & vbTab & "optimized" & vbTab
                    ' Uses the larger analytical point count of the curve graph and its companion
                    ' (9 for intrusion, 5 for extrusion). For example, 40 points on graph 14 and
                    ' 60 on graph 9 gives 60.
                    NbPoints = GEN_Defaut.VAR_DisplayGraph_XY(Bloc(L)).Analytical_NbPoints
                    If Bloc(L) = 14 Then
                        PUR_Misc.Purcell.Leverett_Display_CurveType = "intrusion"
                        If GEN_Defaut.VAR_DisplayGraph_XY(9).Analytical_NbPoints > NbPoints Then NbPoints = GEN_Defaut.VAR_DisplayGraph_XY(9).Analytical_NbPoints
                        ' If the intrusion report is off, the count is forced to 0. Graph 33 then
                        ' keeps only its title, "intrusion curves", and no PSD data is computed
                        ' into it.
                        If PUR_Misc.Purcell.Report_Intrusion = False Then NbPoints = 0
                    Else
                        PUR_Misc.Purcell.Leverett_Display_CurveType = "extrusion"
                        If GEN_Defaut.VAR_DisplayGraph_XY(5).Analytical_NbPoints > NbPoints Then NbPoints = GEN_Defaut.VAR_DisplayGraph_XY(5).Analytical_NbPoints
                        If PUR_Misc.Purcell.Report_Extrusion = False Then NbPoints = 0
                    End If
                    ' Graph 33 is filled after GEN_Efface_GraphData runs. Its point count and
                    ' title are set here, and PUR_Calcul_Graphdata_XY_PSD computes into it only
                    ' when NbPoints > 0.
                    Indice = 33
                    GEN_Efface_GraphData()
                    GEN_Defaut.VAR_InfoGraph_XY(Indice).Title = PUR_Misc.Purcell.Leverett_Display_CurveType & " curves"
                    If NbPoints > 0 Then
                        'copy info
                        GEN_Defaut.VAR_DisplayGraph_XY(Indice).Analytical_NbPoints = NbPoints
                        'no update of InfoGraph beacuse same name and format
                        frmPUR_Home.PUR_Calcul_Graphdata_XY_PSD()
                    End If

                ' Reservoir table. Its title and point source depend on the curve type left by the
                ' most recent 14/15 pass.
                Case 17
                    AnalyticalType = "edit" & vbTab & "analytical" & vbTab & "optimized" & vbTab
                    Indice = 33
                    GEN_Efface_GraphData()
                    With PUR_Misc.Purcell
                        GEN_Defaut.VAR_InfoGraph_XY(Indice).Title = "Pc reservoir curves (" & PUR_Misc.Purcell.Leverett_Display_CurveType & ")"
                        ' Any of three conditions gives 0 points: reservoir reporting off, or the
                        ' current curve type's report off. For example, with "extrusion" and
                        ' Report_Extrusion False, graph 33 keeps only the title "Pc reservoir
                        ' curves (extrusion)".
                        If .Report_Pc_Res = False Then
                            NbPoints = 0
                        ElseIf (.Leverett_Display_CurveType = "intrusion" And .Report_Intrusion = False) Then
                            NbPoints = 0
                        ElseIf (.Leverett_Display_CurveType = "extrusion" And .Report_Extrusion = False) Then
                            NbPoints = 0
                        Else
                            ' Otherwise the count is the largest of the analytical point counts of
                            ' graphs 17, 21 and 31. For example, 30, 45 and 20 gives 45.
                            NbPoints = GEN_Defaut.VAR_DisplayGraph_XY(17).Analytical_NbPoints
                            If GEN_Defaut.VAR_DisplayGraph_XY(21).Analytical_NbPoints > NbPoints Then NbPoints = GEN_Defaut.VAR_DisplayGraph_XY(21).Analytical_NbPoints
                            If GEN_Defaut.VAR_DisplayGraph_XY(31).Analytical_NbPoints > NbPoints Then NbPoints = GEN_Defaut.VAR_DisplayGraph_XY(31).Analytical_NbPoints
                        End If
                    End With
                    If NbPoints > 0 Then
                        'copy info
                        GEN_Defaut.VAR_DisplayGraph_XY(Indice).Analytical_NbPoints = NbPoints
                        'no update of InfoGraph beacuse same name and format
                        frmPUR_Home.PUR_Calcul_GraphData_XY_Pc_h()
                    End If
                ' Swanson table. With permeability reporting on, it is computed at its own index
                ' 23. Otherwise graph 33 takes 23's title, so the report still shows a titled
                ' table.
                Case 23
                    Indice = Bloc(L)
                    AnalyticalType = "edit" & vbTab & "analytical" & vbTab & "simulation" & vbTab
                    If PUR_Misc.Purcell.Report_Perm = True Then
                        frmPUR_Home.PUR_Calcul_GraphData_XY_Swanson()
                    Else
                        Indice = 33
                        GEN_Efface_GraphData()
                        GEN_Defaut.VAR_InfoGraph_XY(Indice).Title = GEN_Defaut.VAR_InfoGraph_XY(Bloc(L)).Title
                    End If
                ' Thomeer table. Same rule as Swanson, using index 25.
                Case 25
                    Indice = Bloc(L)
                    AnalyticalType = "edit" & vbTab & "analytical" & vbTab
                    If PUR_Misc.Purcell.Report_Perm = True Then
                        frmPUR_Home.PUR_Calcul_Graphdata_XY_Thomeer()
                    Else
                        Indice = 33
                        GEN_Efface_GraphData()
                        GEN_Defaut.VAR_InfoGraph_XY(Indice).Title = GEN_Defaut.VAR_InfoGraph_XY(Bloc(L)).Title
                    End If
                Case Else
                    ' Skips index 29 and any other value not handled above. No table is built, and
                    ' Ascii_Param(0) is not updated for that pass.
                    Continue For 'rien "a calculer
            End Select

            ' Element 1 is rebuilt from scratch on every pass.
            With Ascii_Param(1)
                ReDim .ligne(1)

                ' Converts the graph data at Indice, possibly 33, into text rows. The row and
                ' column counts are written into the block.
                GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, AnalyticalType, GEN_Defaut.VAR_GraphData(Indice))

                'ecriture bloc
                .ligne(1) = "" '!mise en forme pas utile
                PURSaveAscii_Col_Name(Bloc(L), .ligne(2))
                'concatene info -----------
                GEN_Contat_Ascii_Param(Ascii_Param)
            End With

            ' Element 0 receives element 1 at the end of each handled pass, so the next call to
            ' GEN_Contat_Ascii_Param sees the previous pass's result in element 0.
            Ascii_Param(0) = Ascii_Param(1)
        Next
        ' Restores the user's curve type, which cases 14 and 15 changed while building tables.
        PUR_Misc.Purcell.Leverett_Display_CurveType = LeverettSave

        'ecrit Ascii_Param
        '-----------------
        With Ascii_Param(1)
            ' Inserts loLigne between adjacent tabs in the column-name line so empty header cells
            ' are not blank. For example, with loLigne = " ", "a<tab><tab>b" becomes "a<tab>
            ' <tab>b".
            .ligne(2) = Replace(.ligne(2), vbTab & vbTab, vbTab & loLigne & vbTab, , , vbTextCompare)
            OneBloc = Join(.ligne, vbCrLf)
            ' Inserts loLigne at the start of every line after the first that begins with a tab,
            ' so the first column is never empty.
            OneBloc = Replace(OneBloc, vbCrLf & vbTab, vbCrLf & loLigne & vbTab, , , vbTextCompare)
            ' A single PrintLine writes the whole concatenated result, rows separated by CRLF, to
            ' file 1.
            PrintLine(1, OneBloc) 'ecrit le bloc
        End With
    End Sub

    ''' <summary>
    ''' Builds the tab-separated column-name line for a table's graph index into loLigne, with each
    ''' name ending in a tab. Any other index leaves loLigne unchanged. The header comment asks that
    ''' PURAsciiImport_Blocs_Lecture be kept in step.
    ''' </summary>
    Private Sub PURSaveAscii_Col_Name(ByRef Index As Integer, ByRef loLigne As String)
        'si changement: mettre a jour sub PURAsciiImport_Blocs_Lecture

        Select Case Index
            ' Eight columns. The first four take their units from the curve graph itself. The
            ' radius and dS/dLog(P) columns take units from graph 9, and S ref and J from graph
            ' 29.
            Case 14, 15 'edit & optimized data for intrusion/extrusion
                With VAR_InfoGraph_XY(Index)
                    loLigne = "S Hg (" & .UnitY & ")" & vbTab & "P (" & .UnitX & ")" & vbTab & _
                        "Log(S Hg) (" & .UnitY & ")" & vbTab & "Log(P) (" & .UnitX & ")" & vbTab & _
                        "r (" & VAR_InfoGraph_XY(9).UnitX & ")" & vbTab & "dS/dLog(P) (" & VAR_InfoGraph_XY(9).UnitY & ")" & vbTab & _
                        "S ref (" & VAR_InfoGraph_XY(29).UnitX & ")" & vbTab & "J (" & VAR_InfoGraph_XY(29).UnitY & ")" & vbTab
                End With
            ' Six columns. H takes its unit from graph 21 and Watercut from graph 31.
            Case 17 'edit & optimized data
                With VAR_InfoGraph_XY(Index)
                    loLigne = "S ref(" & .UnitX & ")" & vbTab & "Pc res. (" & .UnitY & ")" & vbTab & _
                        "Log(S) (" & .UnitX & ")" & vbTab & "Log(Pc res.) (" & .UnitY & ")" & vbTab & _
                        "H (" & VAR_InfoGraph_XY(21).UnitX & ")" & vbTab & "Watercut (" & VAR_InfoGraph_XY(31).UnitY & ")" & vbTab
                End With
            ' Six columns in three saturation/value pairs: the Swanson point, the Pc curve and the
            ' tangent, all in graph 23's units.
            Case 23 'swanson
                With VAR_InfoGraph_XY(Index)
                    loLigne = "S Hg(" & .UnitX & ")" & vbTab & "Swanson point (" & .UnitY & ")" & vbTab & _
                        "S Hg (" & .UnitX & ")" & vbTab & "Pc (" & .UnitY & ")" & vbTab & _
                        "S Hag (" & .UnitX & ")" & vbTab & "Swanson tangent (" & .UnitY & ")" & vbTab
                End With
            ' Four columns in two saturation/pressure pairs, in graph 25's units.
            Case 25
                With VAR_InfoGraph_XY(Index)
                    loLigne = "S vacuum(" & .UnitX & ")" & vbTab & "Pc (" & .UnitY & ")" & vbTab & _
                        "S vacuum (" & .UnitX & ")" & vbTab & "Thomeer Pc(sat) (" & .UnitY & ")" & vbTab
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Fills the "SAMPLE PROPERTIES FROM Hg" block: title, sample name and number, mean radius,
    ''' porosity and maximum volume. This gives rows 0 to 4, later padded to index 10.
    ''' </summary>
    Private Sub PURSaveAscii_Sample(ByRef balise() As String)
        I = 0
        ReDim Preserve balise(I)
        balise(I) = "SAMPLE PROPERTIES FROM Hg"

        With GEN_Info
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "name:" & vbTab & .SampleName & vbTab & .SampleNb
        End With

        With PUR_Misc.Purcell
            I = I + 1
            ReDim Preserve balise(I)
            ' The mean radius row shows the intrusion SI value with the shared MeanRadius unit and
            ' format.
            balise(I) = Balise_Title_Val_Unit(vbTab, "mean radius:", .MeanRadius_U, .MeanRadius_F, .MeanRadius_Intrusion_SI)

            I = I + 1
            ReDim Preserve balise(I)
            ' Undoes the "0.00" unit written by PURsave_Purcell, so the report shows "frac." and
            ' the record holds "frac." again afterwards.
            If .Porosity_U = "0.00" Then .Porosity_U = "frac."
            balise(I) = Balise_Title_Val_Unit(vbTab, "porosity:", .Porosity_U, .Porosity_F, .Porosity_SI)

            I = I + 1
            ReDim Preserve balise(I)
            ' Maximum volume pairs PoreVolume_U with the MaxPoreVolume values.
            balise(I) = Balise_Title_Val_Unit(vbTab, "maximum volume:", .PoreVolume_U, .MaxPoreVolume_F, .MaxPoreVolume_SI)
        End With
    End Sub

    ''' <summary>
    ''' Fills the "Kr COREY" block. Index 0 of the Corey arrays belongs to the reference fluid and
    ''' index 1 to the non-reference fluid, each labelled with that fluid's name. The unit argument
    ''' is "".
    ''' </summary>
    Private Sub PURSaveAscii_Kr_Corey(ByRef balise() As String)
        I = 0
        ReDim Preserve balise(I)
        balise(0) = "Kr COREY"

        With Purcell
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = Balise_Title_Val_Unit(vbTab, "K max " & GEN_Defaut.RefFluid.Name & " :", "", .Corey_Kmax_F(0), .Corey_Kmax(0))

            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = Balise_Title_Val_Unit(vbTab, "n " & GEN_Defaut.RefFluid.Name & " :", "", .Corey_Alpha_F(0), .Corey_Alpha(0))

            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = Balise_Title_Val_Unit(vbTab, "K max " & GEN_Defaut.NonRefFluid.Name & " :", "", .Corey_Kmax_F(1), .Corey_Kmax(1))
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = Balise_Title_Val_Unit(vbTab, "n " & GEN_Defaut.NonRefFluid.Name & " :", "", .Corey_Alpha_F(1), .Corey_Alpha(1))

        End With

    End Sub

    ''' <summary>
    ''' Fills the "MERCURY" block. Rows for IFT, contact angle and total volume come first, then
    ''' optional mass and density rows, a blank row, and the Leverett K/Phi porosity and
    ''' permeability rows.
    ''' </summary>
    Private Sub PURSaveAscii_Mercury(ByRef balise() As String)
        I = 0
        ReDim Preserve balise(I)
        balise(I) = "MERCURY"

        With PUR_Misc.Purcell

            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = Balise_Title_Val_Unit(vbTab, "interfacial tension:", .IFT_U, .IFT_F, .IFT_SI)

            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = Balise_Title_Val_Unit(vbTab, "contact angle:", .Theta_U, .Theta_F, .Theta_SI)

            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = Balise_Title_Val_Unit(vbTab, "total volume:", .TotalVolume_U, .TotalVolume_F, .TotalVolume_SI)

            ' Mass and bulk density rows are added only for this raw-data type, compared
            ' case-insensitively. They shift the later rows down by two, from a last index of 7 to
            ' 9.
            If PUR_Misc.Purcell.Type_RawData = "cumulative volume/gram" Then
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "sample mass:", .SampleMass_U, .SampleMass_F, .SampleMass_SI)
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "bulk density:", .BulkDensity_U, .BulkDensity_F, .BulkDensity_SI)
            End If
            I = I + 1
            ReDim Preserve balise(I)
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "LEVERETT FUNCTION K/Phi"
            I = I + 1
            ReDim Preserve balise(I)
            ' Maps the saved "0.00" unit back to "frac." in the record before writing the row.
            If .Leverett_Porosity_Pc_Hg_U = "0.00" Then .Leverett_Porosity_Pc_Hg_U = "frac."
            balise(I) = Balise_Title_Val_Unit(vbTab, "porosity:", .Leverett_Porosity_Pc_Hg_U, .Leverett_Porosity_Pc_Hg_F, .Leverett_Porosity_Pc_Hg_SI)

            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = Balise_Title_Val_Unit(vbTab, "permeability:", .Leverett_Perm_Pc_Hg_U, .Leverett_Perm_Pc_Hg_F, .Leverett_Perm_Pc_Hg_SI)
        End With
    End Sub

    ''' <summary>
    ''' Fills the "MICRO-MESO-MACRO BOUNDARIES" block with a header row and two data rows. Each data
    ''' row gives a saturation and the two boundary radii, converted to the units of graphs 14 and
    ''' 9.
    ''' </summary>
    Private Sub PURSaveAscii_MicroMesoMacro(ByRef balise() As String)
        I = 0
        ReDim Preserve balise(I)
        balise(I) = "MICRO-MESO-MACRO BOUNDARIES"

        Dim UnitS, UnitL As String
        ' Uses the graph's saturation unit only when Factor_Unit returns a positive factor for it,
        ' and otherwise falls back to "frac.". The length unit falls back to "micron" the same
        ' way.
        If Factor_Unit("saturation", VAR_InfoGraph_XY(14).UnitX) > 0 Then
            UnitS = VAR_InfoGraph_XY(14).UnitX
        Else
            UnitS = "frac."
        End If
        If Factor_Unit("length", VAR_InfoGraph_XY(9).UnitX) > 0 Then
            UnitL = VAR_InfoGraph_XY(9).UnitX
        Else
            UnitL = "micron"
        End If

        With PUR_Misc.Purcell
            'writes laboratory unit because results are in laboratoryunit
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "Saturation (" & UnitS & ")" & vbTab & "Micro-Meso (" & UnitL & ")" & vbTab & "Meso-Macro (" & UnitL & ")" & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            ' Both boundary constants are divided by Factor_Length(UnitL), so they are written in
            ' UnitL. Numbers joined with & are turned into text in the current culture's format.
            balise(I) = 0 & vbTab & 0.0000005 / Factor_Length(UnitL) & vbTab & 0.0000015 / Factor_Length(UnitL)
            I = I + 1
            ReDim Preserve balise(I)
            ' The second row repeats the same boundaries at the full-scale saturation
            ' 1/Factor_Saturation(UnitS), giving two points per boundary line. For example, a
            ' factor of 0.01 would give 100.
            balise(I) = (1 / Factor_Saturation(UnitS)) & vbTab & 0.0000005 / Factor_Length(UnitL) & vbTab & 0.0000015 / Factor_Length(UnitL)
        End With
    End Sub

    ''' <summary>
    ''' Fills the "PERMEABILITY PARAMETERS" block with porosity, formation factor and the Pc
    ''' interval bounds. The rows carry values only when Report_Perm is True.
    ''' </summary>
    Private Sub PURSaveAscii_Perm_Parameter(ByRef balise() As String)
        I = 0
        ReDim Preserve balise(I)
        balise(I) = "PERMEABILITY PARAMETERS"

        If PUR_Misc.Purcell.Report_Perm = True Then
            With PUR_Misc.Purcell
                I = I + 1
                ReDim Preserve balise(I)
                ' Maps the stored "0.00" porosity unit back to "frac." before writing.
                If .PUR_Perm_Porosity_U = "0.00" Then .PUR_Perm_Porosity_U = "frac."
                balise(I) = Balise_Title_Val_Unit(vbTab, "porosity:", .PUR_Perm_Porosity_U, .PUR_Perm_Porosity_F, .PUR_Perm_Porosity_SI)
                I = I + 1
                ReDim Preserve balise(I)
                ' The formation factor is written with the unit text "none".
                balise(I) = Balise_Title_Val_Unit(vbTab, "formation factor:", "none", .PUR_Perm_ff_F, .PUR_Perm_ff_SI)
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "Pc min:", .PUR_Perm_PcInterval_U, .PUR_Perm_PcIntervalMin_F, .PUR_Perm_PcIntervalMin_SI)
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "Pc max:", .PUR_Perm_PcInterval_U, .PUR_Perm_PcIntervalMax_F, .PUR_Perm_PcIntervalMax_SI)
            End With
        Else
            ' With reporting off, the same four labels are written followed by two tabs, so the
            ' block keeps its rows and columns with empty value and unit cells.
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "porosity:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "formation factor:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "Pc min:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "Pc max:" & vbTab & vbTab
        End If
    End Sub

    ''' <summary>
    ''' Fills the "MODELS BASED ON FORMATION FACTOR" block with the tube and Katz-Thompson
    ''' permeabilities, or just their labels when Report_Perm is False.
    ''' </summary>
    Private Sub PURSaveAscii_Perm_FF(ByRef balise() As String)
        I = 0
        ReDim Preserve balise(I)
        balise(I) = "MODELS BASED ON FORMATION FACTOR"

        If PUR_Misc.Purcell.Report_Perm = True Then
            With PUR_Misc.Purcell
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "tube model:", .PUR_Perm_Permeability_U, .PUR_Perm_Tube_F, .PUR_Perm_Tube_SI)
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "katz and thompson:", .PUR_Perm_Permeability_U, .PUR_Perm_KT_F, .PUR_Perm_KT_SI)
            End With
        Else
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "tube model:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "katz and thompson:" & vbTab & vbTab
        End If
    End Sub

    ''' <summary>
    ''' Fills the "SWANSON" block with eight rows: saturations, Pc, radius and four permeabilities.
    ''' That is rows 0 to 8, later padded to index 11. When Report_Perm is False, the same labels
    ''' are written with empty cells.
    ''' </summary>
    Private Sub PURSaveAscii_Perm_Swanson(ByRef balise() As String)
        I = 0
        ReDim Preserve balise(I)
        balise(I) = "SWANSON"

        If PUR_Misc.Purcell.Report_Perm = True Then
            With PUR_Misc.Purcell
                I = I + 1
                ReDim Preserve balise(I)
                ' Both saturation units are mapped from "0.00" back to "frac." in the record
                ' before they are written.
                If .PUR_Swanson_Sat_U = "0.00" Then .PUR_Swanson_Sat_U = "frac."
                balise(I) = Balise_Title_Val_Unit(vbTab, "Sat Hg:", .PUR_Swanson_Sat_U, .PUR_Swanson_Sat_F, .PUR_Swanson_Sat_SI)
                I = I + 1
                ReDim Preserve balise(I)
                If .PUR_Swanson_Sb_U = "0.00" Then .PUR_Swanson_Sb_U = "frac."
                balise(I) = Balise_Title_Val_Unit(vbTab, "Sat bulk:", .PUR_Swanson_Sb_U, .PUR_Swanson_Sb_F, .PUR_Swanson_Sb_SI)

                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "Pc:", .PUR_Swanson_Pc_U, .PUR_Swanson_Pc_F, .PUR_Swanson_Pc_SI)
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "radius:", .PUR_Swanson_Radius_U, .PUR_Swanson_Radius_F, .PUR_Swanson_Radius_SI)

                I = I + 1
                ReDim Preserve balise(I)
                ' All four Swanson permeabilities use the shared PUR_Perm_Permeability_U unit.
                balise(I) = Balise_Title_Val_Unit(vbTab, "K all:", .PUR_Perm_Permeability_U, .PUR_Swanson_All_F, .PUR_Swanson_All_SI)
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "K carbonate:", .PUR_Perm_Permeability_U, .PUR_Swanson_Carbonate_F, .PUR_Swanson_Carbonate_SI)
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "K sandstone:", .PUR_Perm_Permeability_U, .PUR_Swanson_Sandstone_F, .PUR_Swanson_Sandstone_SI)
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "K gasperm:", .PUR_Perm_Permeability_U, .PUR_Swanson_GasPerm_F, .PUR_Swanson_GasPerm_SI)
            End With
        Else
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "Sat Hg:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "Sat bulk:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "Pc:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "radius:" & vbTab & vbTab

            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "K all:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "K carbonate:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "K sandstone:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "K gasperm:" & vbTab & vbTab
        End If
    End Sub

    ''' <summary>
    ''' Fills the "THOMEER" block with volume fraction, entry Pc, G and permeability, or only labels
    ''' when Report_Perm is False.
    ''' </summary>
    Private Sub PURSaveAscii_Perm_Thomeer(ByRef balise() As String)
        I = 0
        ReDim Preserve balise(I)
        balise(I) = "THOMEER"

        If PUR_Misc.Purcell.Report_Perm = True Then
            With PUR_Misc.Purcell
                I = I + 1
                ReDim Preserve balise(I)
                If .PUR_Thomeer_Vol_U = "0.00" Then .PUR_Thomeer_Vol_U = "frac."
                ' Maps "0.00" back to "frac." for the volume unit.
                balise(I) = Balise_Title_Val_Unit(vbTab, "frac Vol Hg at P_inf:", .PUR_Thomeer_Vol_U, .PUR_Thomeer_Vol_F, .PUR_Thomeer_Vol_SI)
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "entry Pc:", .PUR_Thomeer_Pd_U, .PUR_Thomeer_Pd_F, .PUR_Thomeer_Pd_SI)
                I = I + 1
                ReDim Preserve balise(I)
                ' G is written with the unit text "none".
                balise(I) = Balise_Title_Val_Unit(vbTab, "G:", "none", .PUR_Thomeer_G_F, .PUR_Thomeer_G)
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "permeability:", .PUR_Perm_Permeability_U, .PUR_Thomeer_Perm_F, .PUR_Thomeer_Perm_SI)
            End With
        Else
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "frac Vol Hg at P_inf:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "entry Pc:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "G:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "permeability:" & vbTab & vbTab
        End If
    End Sub

    ''' <summary>
    ''' Fills the "FLUIDS" block with two rows for each fluid, using text built by
    ''' GENSaveAscii_Fluid. With Report_Pc_Res False, only the lower-cased fluid name and a label
    ''' are written.
    ''' </summary>
    Private Sub PURSaveAscii_Fluids(ByRef balise() As String)
        I = 0
        ReDim Preserve balise(I)
        balise(I) = "FLUIDS"

        ' The block is sized to rows 0 to 4 up front, and rows 1 to 4 are assigned by position.
        ReDim Preserve balise(4)
        Dim OneFluid() As String
        ' From the array built by GENSaveAscii_Fluid, only elements 0, 2 and 3 are used. Element 0
        ' is lower-cased and placed before each of elements 2 and 3.
        GENSaveAscii_Fluid(GEN_Defaut.RefFluid, OneFluid)
        OneFluid(0) = LCase(OneFluid(0))
        If PUR_Misc.Purcell.Report_Pc_Res = True Then
            balise(1) = OneFluid(0) & " " & OneFluid(2)
            balise(2) = OneFluid(0) & " " & OneFluid(3)
        Else
            balise(1) = OneFluid(0) & " viscosity:"
            balise(2) = OneFluid(0) & " density"
        End If

        ' OneFluid is reused for the second fluid, and its rows go to positions 3 and 4.
        GENSaveAscii_Fluid(GEN_Defaut.NonRefFluid, OneFluid)
        OneFluid(0) = LCase(OneFluid(0))
        If PUR_Misc.Purcell.Report_Pc_Res = True Then
            balise(3) = OneFluid(0) & " " & OneFluid(2)
            balise(4) = OneFluid(0) & " " & OneFluid(3)
        Else
            balise(3) = OneFluid(0) & " viscosity:"
            balise(4) = OneFluid(0) & " density"
        End If
    End Sub

    ''' <summary>
    ''' Fills the "RESERVOIR PARAMETERS" block with five rows: IFT, contact angle, Swi, porosity and
    ''' permeability. That is rows 0 to 5, later padded to index 8. With Report_Pc_Res False, only
    ''' the labels are written.
    ''' </summary>
    Private Sub PURSaveAscii_Reservoir(ByRef balise() As String)
        I = 0
        ReDim Preserve balise(I)
        balise(I) = "RESERVOIR PARAMETERS"

        If PUR_Misc.Purcell.Report_Pc_Res = True Then
            With PUR_Misc.Purcell
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "interfacial tension:", .Leverett_IFT_Pc_U, .Leverett_IFT_Pc_F, .Leverett_IFT_Pc_SI)
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "contact angle:", .Leverett_Theta_Pc_U, .Leverett_Theta_Pc_F, .Leverett_Theta_Pc_SI)
                I = I + 1
                ReDim Preserve balise(I)
                ' Swi and, below, porosity have their stored "0.00" unit mapped back to "frac." in
                ' the record before writing.
                If .Leverett_Sat_Pc_U = "0.00" Then .Leverett_Sat_Pc_U = "frac."
                balise(I) = Balise_Title_Val_Unit(vbTab, "Swi:", .Leverett_Sat_Pc_U, .Leverett_Sat_Pc_F, .Leverett_Sat_Pc_SI)
                I = I + 1
                ReDim Preserve balise(I)
                If .Leverett_Porosity_Pc_Res_U = "0.00" Then .Leverett_Porosity_Pc_Res_U = "frac."
                balise(I) = Balise_Title_Val_Unit(vbTab, "porosity:", .Leverett_Porosity_Pc_Res_U, .Leverett_Porosity_Pc_Res_F, .Leverett_Porosity_Pc_Res_SI)
                I = I + 1
                ReDim Preserve balise(I)
                balise(I) = Balise_Title_Val_Unit(vbTab, "permeability:", .Leverett_Perm_Pc_Res_U, .Leverett_Perm_Pc_Res_F, .Leverett_Perm_Pc_Res_SI)
            End With
        Else
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "interfacial tension:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "contact angle:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "Swi:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "porosity:" & vbTab & vbTab
            I = I + 1
            ReDim Preserve balise(I)
            balise(I) = "permeability:" & vbTab & vbTab
        End If


    End Sub

End Module
