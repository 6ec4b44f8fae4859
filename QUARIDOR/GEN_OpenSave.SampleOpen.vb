' Loads one sample record from the saved file. GetFile_Balise is called first with the section
' name in balise, and it must run before anything else because the shared flag
' GEN_Defaut.Navigation.SuccesGetData is read right after it. Only when that flag is True does the
' sub go on. It then reads each field of Sample through GetData_Balise, using a key made from
' balise, a dot and a tag name. The module variable a holds each key just before its call, and
' Sample and balise are both passed ByRef by the caller.
Partial Module GEN_OpenSave

#Region "OpenSaveSample"


    'TCorrespondance entre un Type Class et les balises pour l'enregistrement dans le fichier XML
    Public Sub GENOpen_Sample(ByRef Sample As GEN_Definitions.Sample_def, ByRef balise As String)
        ' Only the flag tested next decides whether any field is read.
        Call GetFile_Balise(balise)
        ' When the flag is False the sub returns before any read, leaving every field of Sample as
        ' the caller passed it.
        If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub
        ' The key is the prefix, a dot and the tag name, so if balise is "S1" this line builds
        ' "S1.Name". The prefix is whatever balise holds once GetFile_Balise has returned. Because
        ' a is overwritten before every read, each call uses only the key built on the line above
        ' it. A read added without first assigning a would reuse the previous key.
        a = balise & ".Name"
        GetData_Balise(a, Sample.Name, Nothing)
        a = balise & ".Geometrie"
        GetData_Balise(a, Sample.Geometrie, Nothing)
        a = balise & ".Option_Section"
        GetData_Balise(a, Sample.Option_Section, Nothing)
        a = balise & ".Heterogeneity"
        GetData_Balise(a, Sample.Heterogeneity, Nothing)
        a = balise & ".Heterogeneity_Pc"
        GetData_Balise(a, Sample.Heterogeneity_Pc, Nothing)
        ' Values are copied as stored and nothing here is computed from another field.
        ' Total_Volume_SI and Sample_Vol_SI therefore come back exactly as the file holds them,
        ' even if they disagree.
        a = balise & ".Sample_Spherical_from_Diameter"
        GetData_Balise(a, Sample.Sample_Spherical_from_Diameter, Nothing)
        a = balise & ".Sample_Other_from_Diameter"
        GetData_Balise(a, Sample.Sample_Other_from_Diameter, Nothing)
        a = balise & ".Total_Volume_SI"
        GetData_Balise(a, Sample.Total_Volume_SI, Nothing)
        a = balise & ".Sample_Vol_SI"
        GetData_Balise(a, Sample.Sample_Vol_SI, Nothing)
        a = balise & ".Sample_Vol_rectangular_F"
        GetData_Balise(a, Sample.Sample_Vol_rectangular_F, Nothing)
        a = balise & ".Sample_Vol_rectangular_U"
        GetData_Balise(a, Sample.Sample_Vol_rectangular_U, Nothing)
        a = balise & ".Sample_Vol_spherical_F"
        GetData_Balise(a, Sample.Sample_Vol_spherical_F, Nothing)
        a = balise & ".Sample_Vol_spherical_U"
        GetData_Balise(a, Sample.Sample_Vol_spherical_U, Nothing)
        a = balise & ".Sample_Vol_other_F"
        GetData_Balise(a, Sample.Sample_Vol_other_F, Nothing)
        a = balise & ".Sample_Vol_other_U"
        GetData_Balise(a, Sample.Sample_Vol_other_U, Nothing)
        ' Each measured quantity is read as three independent keys: an _SI value, an _F value and
        ' a unit. A new quantity needs all three reads; any field with no read here keeps the
        ' value Sample had when it was passed in.
        a = balise & ".Length_SI"
        GetData_Balise(a, Sample.Length_SI, Nothing)
        a = balise & ".Length_F"
        GetData_Balise(a, Sample.Length_F, Nothing)
        a = balise & ".UnitLength"
        GetData_Balise(a, Sample.UnitLength, Nothing)
        ' The three axis lengths are read as separate SI keys and then separate F keys, with no
        ' unit tag per axis. The single UnitLength_rect read further down follows them.
        a = balise & ".Length_x_SI"
        GetData_Balise(a, Sample.Length_x_SI, Nothing)
        a = balise & ".Length_y_SI"
        GetData_Balise(a, Sample.Length_y_SI, Nothing)
        a = balise & ".Length_z_SI"
        GetData_Balise(a, Sample.Length_z_SI, Nothing)
        a = balise & ".Length_x_F"
        GetData_Balise(a, Sample.Length_x_F, Nothing)
        a = balise & ".Length_y_F"
        GetData_Balise(a, Sample.Length_y_F, Nothing)
        a = balise & ".Length_z_F"
        GetData_Balise(a, Sample.Length_z_F, Nothing)
        ' The tag text, not the property name, is the lookup key. Here, and in the
        ' porosity_Average, Number_Grains and granular tags, the case differs from the property,
        ' so renaming a property must leave its tag as written.
        a = balise & ".UnitLength_rect"
        GetData_Balise(a, Sample.UnitLength_Rect, Nothing)
        a = balise & ".Length_other_SI"
        GetData_Balise(a, Sample.Length_Other_SI, Nothing)
        a = balise & ".Length_other_F"
        GetData_Balise(a, Sample.Length_Other_F, Nothing)
        a = balise & ".UnitLength_other"
        GetData_Balise(a, Sample.UnitLength_Other, Nothing)
        ' Diameters come in three parallel groups: plain, spherical and other. Each group has its
        ' own SI, F and unit tag, and no group is filled from another.
        a = balise & ".Diameter_SI"
        GetData_Balise(a, Sample.Diameter_SI, Nothing)
        a = balise & ".Diameter_F"
        GetData_Balise(a, Sample.Diameter_F, Nothing)
        a = balise & ".UnitDiameter"
        GetData_Balise(a, Sample.UnitDiameter, Nothing)
        a = balise & ".Diameter_spherical_SI"
        GetData_Balise(a, Sample.Diameter_Spherical_SI, Nothing)
        a = balise & ".Diameter_spherical_F"
        GetData_Balise(a, Sample.Diameter_Spherical_F, Nothing)
        a = balise & ".UnitDiameter_spherical"
        GetData_Balise(a, Sample.UnitDiameter_Spherical, Nothing)
        a = balise & ".Diameter_other_SI"
        GetData_Balise(a, Sample.Diameter_Other_SI, Nothing)
        a = balise & ".Diameter_other_F"
        GetData_Balise(a, Sample.Diameter_Other_F, Nothing)
        a = balise & ".UnitDiameter_other"
        GetData_Balise(a, Sample.UnitDiameter_Other, Nothing)
        ' Section and porosity use the Unit-prefix spelling for their unit tag, as UnitSection and
        ' UnitPorosity. The key text must match that spelling exactly.
        a = balise & ".Section_SI"
        GetData_Balise(a, Sample.Section_SI, Nothing)
        a = balise & ".Section_F"
        GetData_Balise(a, Sample.Section_F, Nothing)
        a = balise & ".UnitSection"
        GetData_Balise(a, Sample.UnitSection, Nothing)
        a = balise & ".Porosity_SI"
        GetData_Balise(a, Sample.Porosity_SI, Nothing)
        a = balise & ".Porosity_F"
        GetData_Balise(a, Sample.Porosity_F, Nothing)
        a = balise & ".UnitPorosity"
        GetData_Balise(a, Sample.UnitPorosity, Nothing)
        ' The absolute permeability group names its unit with a _U suffix, unlike the
        ' UnitPermeability key a few lines below. Both spellings have to be kept as written.
        a = balise & ".Permeability_Abs_SI"
        GetData_Balise(a, Sample.Permeability_Abs_SI, Nothing)

        a = balise & ".Permeability_Abs_F"
        GetData_Balise(a, Sample.Permeability_Abs_F, Nothing)
        a = balise & ".Permeability_Abs_U"
        GetData_Balise(a, Sample.Permeability_Abs_U, Nothing)
        a = balise & ".Permeability_SI"
        GetData_Balise(a, Sample.Permeability_SI, Nothing)
        a = balise & ".Permeability_F"
        GetData_Balise(a, Sample.Permeability_F, Nothing)
        a = balise & ".UnitPermeability"
        GetData_Balise(a, Sample.UnitPermeability, Nothing)
        a = balise & ".PoreVolume_SI"
        GetData_Balise(a, Sample.PoreVolume_SI, Nothing)
        a = balise & ".PoreVolume_F"
        GetData_Balise(a, Sample.PoreVolume_F, Nothing)
        a = balise & ".UnitPoreVolume"
        GetData_Balise(a, Sample.UnitPoreVolume, Nothing)
        ' The average, mass, density and mean-diameter groups all use the _U suffix for their
        ' unit. The porosity average keys also begin in lower case, as the earlier comment notes.
        a = balise & ".Permeability_Average_SI"
        GetData_Balise(a, Sample.Permeability_Average_SI, Nothing)
        a = balise & ".Permeability_Average_F"
        GetData_Balise(a, Sample.Permeability_Average_F, Nothing)
        a = balise & ".Permeability_Average_U"
        GetData_Balise(a, Sample.Permeability_Average_U, Nothing)
        a = balise & ".porosity_Average_SI"
        GetData_Balise(a, Sample.Porosity_Average_SI, Nothing)
        a = balise & ".porosity_Average_F"
        GetData_Balise(a, Sample.Porosity_Average_F, Nothing)
        a = balise & ".porosity_Average_U"
        GetData_Balise(a, Sample.Porosity_Average_U, Nothing)
        a = balise & ".Mass_SI"
        GetData_Balise(a, Sample.Mass_SI, Nothing)
        a = balise & ".Mass_F"
        GetData_Balise(a, Sample.Mass_F, Nothing)
        a = balise & ".Mass_U"
        GetData_Balise(a, Sample.Mass_U, Nothing)
        a = balise & ".Grain_Density_SI"
        GetData_Balise(a, Sample.Grain_Density_SI, Nothing)
        a = balise & ".Grain_Density_F"
        GetData_Balise(a, Sample.Grain_Density_F, Nothing)
        a = balise & ".Grain_Density_U"
        GetData_Balise(a, Sample.Grain_Density_U, Nothing)
        a = balise & ".Mean_Diameter_SI"
        GetData_Balise(a, Sample.Mean_Diameter_SI, Nothing)
        a = balise & ".Mean_Diameter_F"
        GetData_Balise(a, Sample.Mean_Diameter_F, Nothing)
        a = balise & ".Mean_Diameter_U"
        GetData_Balise(a, Sample.Mean_Diameter_U, Nothing)
        ' Number_Grains and granular are single keys with no SI, F or unit split.
        a = balise & ".Number_Grains"
        GetData_Balise(a, Sample.Number_grains, Nothing)
        a = balise & ".granular"
        ' This is the last read. The sub returns no value and checks no flag after the reads, so
        ' callers see the results only through the ByRef Sample.
        GetData_Balise(a, Sample.Granular, Nothing)
    End Sub



#End Region


End Module
