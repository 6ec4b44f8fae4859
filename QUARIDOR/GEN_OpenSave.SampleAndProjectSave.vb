' Writes the project's state out as key and value lines through loWriteLine, and keeps the
' recent-projects menu up to date. GENSave_Save is the entry point: it resizes the open/save flag
' arrays, then calls GENSave_Info, GENSave_Sample and GENSave_Ascii_Param in that order. Finally
' it pushes a new project name onto the history list, which is stored in application settings and
' shown in the main form's menu. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text


Partial Module GEN_OpenSave

    Public Sub GENSave_Sample(ByRef Sample As GEN_Definitions.Sample_def, ByRef balise As String)

        ' Clears the shared a, b and c before any line is written, so c is Nothing when the first
        ' loWriteLine call receives it.
        a = Nothing
        b = Nothing
        c = Nothing

        '-----------------------------------------------
        'Variables related to Sample in GEN
        '-----------------------------------------------

        loWriteLine(1, balise, c, c)
        ' Each key is balise followed by a fixed literal, and the literal, not the field name,
        ' sets the key text. Some keys therefore differ in case from their fields
        ' (Length_other_SI, granular), and editing a literal changes the key that gets written.
        loWriteLine(1, balise & ".Name", Sample.Name, c)
        loWriteLine(1, balise & ".Option_Section", Sample.Option_Section, c)
        loWriteLine(1, balise & ".Geometrie", Sample.Geometrie, c)
        loWriteLine(1, balise & ".Heterogeneity", Sample.Heterogeneity, c)
        loWriteLine(1, balise & ".Heterogeneity_Pc", Sample.Heterogeneity_Pc, c)
        loWriteLine(1, balise & ".Sample_Spherical_from_Diameter", Sample.Sample_Spherical_from_Diameter, c)
        loWriteLine(1, balise & ".Sample_Other_from_Diameter", Sample.Sample_Other_from_Diameter, c)
        loWriteLine(1, balise & ".Total_Volume_SI", Sample.Total_Volume_SI, c)
        loWriteLine(1, balise & ".Sample_Vol_SI", Sample.Sample_Vol_SI, c)
        loWriteLine(1, balise & ".Sample_Vol_rectangular_F", Sample.Sample_Vol_rectangular_F, c)
        loWriteLine(1, balise & ".Sample_Vol_rectangular_U", Sample.Sample_Vol_rectangular_U, c)
        loWriteLine(1, balise & ".Sample_Vol_spherical_F", Sample.Sample_Vol_spherical_F, c)
        loWriteLine(1, balise & ".Sample_Vol_spherical_U", Sample.Sample_Vol_spherical_U, c)
        loWriteLine(1, balise & ".Sample_Vol_other_F", Sample.Sample_Vol_other_F, c)
        loWriteLine(1, balise & ".Sample_Vol_other_U", Sample.Sample_Vol_other_U, c)
        loWriteLine(1, balise & ".Length_SI", Sample.Length_SI, c)
        loWriteLine(1, balise & ".Length_F", Sample.Length_F, c)
        loWriteLine(1, balise & ".UnitLength", Sample.UnitLength, c)
        loWriteLine(1, balise & ".Length_x_SI", Sample.Length_x_SI, c)
        loWriteLine(1, balise & ".Length_y_SI", Sample.Length_y_SI, c)
        loWriteLine(1, balise & ".Length_z_SI", Sample.Length_z_SI, c)
        loWriteLine(1, balise & ".Length_x_F", Sample.Length_x_F, c)
        loWriteLine(1, balise & ".Length_y_F", Sample.Length_y_F, c)
        loWriteLine(1, balise & ".Length_z_F", Sample.Length_z_F, c)
        loWriteLine(1, balise & ".UnitLength_Rect", Sample.UnitLength_Rect, c)
        loWriteLine(1, balise & ".Length_other_SI", Sample.Length_Other_SI, c)
        loWriteLine(1, balise & ".Length_other_F", Sample.Length_Other_F, c)
        loWriteLine(1, balise & ".UnitLength_other", Sample.UnitLength_Other, c)
        loWriteLine(1, balise & ".Diameter_SI", Sample.Diameter_SI, c)
        loWriteLine(1, balise & ".Diameter_F", Sample.Diameter_F, c)
        loWriteLine(1, balise & ".UnitDiameter", Sample.UnitDiameter, c)
        loWriteLine(1, balise & ".Diameter_Spherical_SI", Sample.Diameter_Spherical_SI, c)
        loWriteLine(1, balise & ".Diameter_Spherical_F", Sample.Diameter_Spherical_F, c)
        loWriteLine(1, balise & ".UnitDiameter_Spherical", Sample.UnitDiameter_Spherical, c)
        loWriteLine(1, balise & ".Diameter_other_SI", Sample.Diameter_Other_SI, c)
        loWriteLine(1, balise & ".Diameter_other_F", Sample.Diameter_Other_F, c)
        loWriteLine(1, balise & ".UnitDiameter_other", Sample.UnitDiameter_Other, c)

        ' The section, porosity, permeability, pore volume, mass, grain density and grain diameter
        ' fields follow the same pattern of SI value, F value and unit.
        loWriteLine(1, balise & ".Section_SI", Sample.Section_SI, c)
        loWriteLine(1, balise & ".Section_F", Sample.Section_F, c)
        loWriteLine(1, balise & ".UnitSection", Sample.UnitSection, c)
        loWriteLine(1, balise & ".Porosity_SI", Sample.Porosity_SI, c)
        loWriteLine(1, balise & ".Porosity_F", Sample.Porosity_F, c)
        ' Because Option Compare Text is on, any casing of frac. matches here. Sample is passed
        ' ByRef, so the replacement with 0.00 stays in the caller's Sample after saving, not only
        ' in the written line. From GENSave_Save that caller's Sample is GEN_Defaut.Sample.
        If Sample.UnitPorosity = "frac." Then
            Sample.UnitPorosity = "0.00"
        End If
        loWriteLine(1, balise & ".UnitPorosity", Sample.UnitPorosity, c)
        loWriteLine(1, balise & ".Permeability_Abs_SI", Sample.Permeability_Abs_SI, c)
        loWriteLine(1, balise & ".Permeability_Abs_F", Sample.Permeability_Abs_F, c)
        loWriteLine(1, balise & ".Permeability_Abs_U", Sample.Permeability_Abs_U, c)
        loWriteLine(1, balise & ".Permeability_SI", Sample.Permeability_SI, c)
        loWriteLine(1, balise & ".Permeability_F", Sample.Permeability_F, c)
        loWriteLine(1, balise & ".UnitPermeability", Sample.UnitPermeability, c)
        loWriteLine(1, balise & ".PoreVolume_SI", Sample.PoreVolume_SI, c)
        loWriteLine(1, balise & ".PoreVolume_F", Sample.PoreVolume_F, c)
        loWriteLine(1, balise & ".UnitPoreVolume", Sample.UnitPoreVolume, c)
        loWriteLine(1, balise & ".Permeability_Average_SI", Sample.Permeability_Average_SI, c)
        loWriteLine(1, balise & ".Permeability_Average_F", Sample.Permeability_Average_F, c)
        loWriteLine(1, balise & ".Permeability_Average_U", Sample.Permeability_Average_U, c)
        loWriteLine(1, balise & ".Porosity_Average_SI", Sample.Porosity_Average_SI, c)
        loWriteLine(1, balise & ".Porosity_Average_F", Sample.Porosity_Average_F, c)
        loWriteLine(1, balise & ".Porosity_Average_U", Sample.Porosity_Average_U, c)
        loWriteLine(1, balise & ".granular", Sample.Granular, c)
        loWriteLine(1, balise & ".Mass_SI", Sample.Mass_SI, c)
        loWriteLine(1, balise & ".Mass_F", Sample.Mass_F, c)
        loWriteLine(1, balise & ".Mass_U", Sample.Mass_U, c)
        loWriteLine(1, balise & ".Grain_Density_SI", Sample.Grain_Density_SI, c)
        loWriteLine(1, balise & ".Grain_Density_F", Sample.Grain_Density_F, c)
        loWriteLine(1, balise & ".Grain_Density_U", Sample.Grain_Density_U, c)
        loWriteLine(1, balise & ".Mean_Diameter_SI", Sample.Mean_Diameter_SI, c)
        loWriteLine(1, balise & ".Mean_Diameter_F", Sample.Mean_Diameter_F, c)
        loWriteLine(1, balise & ".Mean_Diameter_U", Sample.Mean_Diameter_U, c)
        loWriteLine(1, balise & ".Number_grains", Sample.Number_grains, c)

    End Sub

    Public Sub GENSave_Save()

        ' Any run-time error jumps to Sortie. Balise records the last step that finished, so the
        ' message names the point where saving stopped.
        On Error GoTo Sortie
        Dim Balise As String
        a = Nothing
        b = Nothing
        c = Nothing

        ' ReDim without Preserve gives each flag array GEN_IndexMax + 1 elements (indexes 0 to
        ' GEN_IndexMax). It resets every element to its default and discards any flags left from
        ' an earlier open or save.
        ReDim GEN_Defaut.GEN_FlagOpenSave.Datapoints(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.Datapoints_Added(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.EditPoints(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.InfoGraph_EditPoints(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.DisplayGraph_EditPoints(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.InfoGraph_XY(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.InfoProperties(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.DisplayGraph_XY(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.SplinesFit(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.SplinesFit_Linear(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.SplinesInterpol(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.POWERFIT(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.MODPOWERFIT(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.LETFIT(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.LOGXFIT(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.LogbetaFit(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.BIEXPFIT(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.Biexp_multi(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.PARABOLEFIT(GEN_Definitions.GEN_IndexMax)
        ReDim GEN_Defaut.GEN_FlagOpenSave.HyperbolicFit(GEN_Definitions.GEN_IndexMax)
        Balise = "redim OK"
        ' The three writers run in this fixed order. Each Balise update comes after its call, so
        ' an error inside a call reports the step before it.
        GENSave_Info(GEN_Defaut.GEN_Info, "GEN_Info")
        Balise = "gensave_info OK"
        GENSave_Sample(GEN_Defaut.Sample, "sample")
        Balise = "GenSave_sample OK"

        GENSave_Ascii_Param()
        Balise = "GENSave_Ascii_Param OK"

        Dim iNpoints, i As Integer
        Dim ifound As Boolean
        Dim key As String


        '-----------------------------------------------------------------------------
        'menu history

        If GEN_Defaut.GEN_Info.NomProjet <> Nothing Then
            ifound = False
            ' Searches slots 1 to NHistory. The match is case-insensitive, so a name that differs
            ' only in case counts as already listed. In that case the list is left as it is and
            ' the entry is not moved to the top.
            For iNpoints = 1 To GEN_Defaut.GEN_Info.NHistory
                If GEN_Defaut.GEN_Info.NomProjet = GEN_Defaut.GEN_Info.HistoryFile(iNpoints) Then
                    ifound = True
                End If
            Next
            If ifound = False Then
                ' Shifts entries down one slot, working from the bottom up, and saves each moved
                ' entry under historyN in Settings_v8. The entry in slot NHistory is overwritten
                ' and lost. For example, with NHistory = 3 and A, B, C, saving D gives D, A, B.
                ' When NHistory is 0 or 1 this loop does not run.
                For i = GEN_Defaut.GEN_Info.NHistory To 2 Step -1
                    key = "history" & i
                    GEN_Defaut.GEN_Info.HistoryFile(i) = GEN_Defaut.GEN_Info.HistoryFile(i - 1)
                    SaveSetting(My.Application.Info.Title, "Settings_v8", key, GEN_Defaut.GEN_Info.HistoryFile(i))
                Next
                ' Slot 1 is written whatever NHistory is. Then menu items 1 to NHistory are
                ' refreshed from the array so the menu matches the saved settings.
                GEN_Defaut.GEN_Info.HistoryFile(1) = GEN_Defaut.GEN_Info.NomProjet
                SaveSetting(My.Application.Info.Title, "Settings_v8", "history1", GEN_Defaut.GEN_Info.HistoryFile(1))
                For i = 1 To GEN_Defaut.GEN_Info.NHistory
                    frmGEN_Main.mnuHistFile(i).Text = GEN_Defaut.GEN_Info.HistoryFile(i)
                Next
            End If
        End If
        Balise = "Mnu_history OK"
        ' Exit Sub keeps a successful save from falling through into the error message.
        Exit Sub
Sortie:
        MsgBox("problem during saving - " & Balise)
    End Sub

End Module
