' Reads saved structures back from a tagged data source. Each GENOpen_ routine that takes a balise
' calls GetFile_Balise with that prefix and returns if GEN_Defaut.Navigation.SuccesGetData is
' False. Otherwise it builds keys of the form prefix.field in the shared variable a and passes
' each key, with a target field ByRef, to GetData_Balise. GENOpen_GetSetting instead loads
' autosave preferences from the registry into GEN_Defaut.GEN_Info, then calls GENOpen_Preferences.
' Option Compare Text makes string equality tests such as = "" and = "True" case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Partial Module GEN_OpenSave

    ''' <summary>
    ''' Keys are the caller's prefix plus a field name, so a balise of "Fluid1" reads "Fluid1.name",
    ''' "Fluid1.Type_Fluid" and so on. The key text does not always match the field's
    ''' capitalisation, as in ".density_Average_SI".
    ''' </summary>
    Public Sub GENOpen_Fluid(ByRef Fluid As GEN_Definitions.Fluid_Def, ByRef balise As String)

        GetFile_Balise(balise)

        ' On failure the routine returns before reading any field, so Fluid keeps the caller's
        ' values and the unit defaults below are not applied.
        If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub

        a = balise & ".name"
        GetData_Balise(a, Fluid.Name)

        a = balise & ".Type_Fluid"
        GetData_Balise(a, Fluid.Type_Fluid)

        a = balise & ".type_Liquid"
        GetData_Balise(a, Fluid.Type_Liquid)

        a = balise & ".type_Gas"
        GetData_Balise(a, Fluid.Type_Gas)

        a = balise & ".Gas_PVT"
        GetData_Balise(a, Fluid.Gas_PVT)

        a = balise & ".CalcViscosity"
        GetData_Balise(a, Fluid.CalcViscosity)


        a = balise & ".CalcDensity"
        GetData_Balise(a, Fluid.CalcDensity)


        a = balise & ".CalcCompressibility"
        GetData_Balise(a, Fluid.CalcCompressibility)


        a = balise & ".Viscosity_F"
        GetData_Balise(a, Fluid.Viscosity_F)

        a = balise & ".Density_F"
        GetData_Balise(a, Fluid.Density_F)


        a = balise & ".Compressibility_F"
        GetData_Balise(a, Fluid.Compressibility_F)

        a = balise & ".Compressibility_Factor"
        GetData_Balise(a, Fluid.Compressibility_Factor)

        a = balise & ".Compressibility_Factor_F"
        GetData_Balise(a, Fluid.Compressibility_Factor_F)


        a = balise & ".Viscosity_SI"
        GetData_Balise(a, Fluid.Viscosity_SI)

        a = balise & ".Density_SI"
        GetData_Balise(a, Fluid.Density_SI)

        a = balise & ".Compressibility_SI"
        GetData_Balise(a, Fluid.Compressibility_SI)


        a = balise & ".Viscosity_U"
        GetData_Balise(a, Fluid.Viscosity_U)

        a = balise & ".Density_U"
        GetData_Balise(a, Fluid.Density_U)

        a = balise & ".Compressibility_U"
        GetData_Balise(a, Fluid.Compressibility_U)

        '*****************PVT Unit

        a = balise & ".Viscosity_Average_SI"
        GetData_Balise(a, Fluid.Viscosity_Average_SI)

        a = balise & ".Viscosity_Average_F"
        GetData_Balise(a, Fluid.Viscosity_Average_F)

        a = balise & ".Viscosity_Average_U"
        GetData_Balise(a, Fluid.Viscosity_Average_U)

        a = balise & ".density_Average_SI"
        GetData_Balise(a, Fluid.Density_Average_SI)

        a = balise & ".density_Average_F"
        GetData_Balise(a, Fluid.Density_Average_F)

        a = balise & ".density_Average_U"
        GetData_Balise(a, Fluid.Density_Average_U)

        a = balise & ".temperature_SI"
        GetData_Balise(a, Fluid.Temperature_SI)

        a = balise & ".temperature_F"
        GetData_Balise(a, Fluid.Temperature_F)

        a = balise & ".temperature_U"
        GetData_Balise(a, Fluid.Temperature_U)

        a = balise & ".Pressure_SI"
        GetData_Balise(a, Fluid.Pressure_SI)

        a = balise & ".Pressure_F"
        GetData_Balise(a, Fluid.Pressure_F)

        a = balise & ".Pressure_U"
        GetData_Balise(a, Fluid.Pressure_U)

        ' Only these three unit strings get a fallback when empty after reading: "cp", "g/m3" and
        ' "1/bar". The average, temperature and pressure units keep whatever was read.
        If Fluid.Viscosity_U = "" Then
            Fluid.Viscosity_U = "cp"
        End If

        If Fluid.Density_U = "" Then
            Fluid.Density_U = "g/m3"
        End If

        If Fluid.Compressibility_U = "" Then
            Fluid.Compressibility_U = "1/bar"
        End If

    End Sub

    ''' <summary>
    ''' Every GetSetting call uses the application title and the "Autosave" section. When a key is
    ''' absent, its default applies: flag "True", keep-file "True", interval 600 and unit "min".
    ''' </summary>
    Public Sub GENOpen_GetSetting()

        'Lecture de la base de registre
        'Sauvegarde Auto
        On Error Resume Next

        Dim Save_String As String
        Dim SaveKeep_String As String
        With GEN_Defaut.GEN_Info
            Save_String = GetSetting(My.Application.Info.Title, "Autosave", "AutoSaveFlag_string", "True")
            SaveKeep_String = GetSetting(My.Application.Info.Title, "Autosave", "AutosaveKeepFile_string", "True")

            .AutoSaveInterval_SI = Double.Parse(GetSetting(My.Application.Info.Title, "Autosave", "AutoSaveInterval_SI", CStr(600)))
            .AutoSaveInterval_U = GetSetting(My.Application.Info.Title, "Autosave", "AutoSaveInterval_U", "min")
            ' InStr returns the match position, or 0 when the stored unit is not found in the
            ' list. "hour" gives 5 and is kept, while "week" gives 0. In that case both the unit
            ' and the interval are reset together, so the pair stays consistent.
            If InStr("min hour day", .AutoSaveInterval_U, CompareMethod.Text) = 0 Then
                .AutoSaveInterval_U = "min"
                .AutoSaveInterval_SI = 600
            End If

            ' The flag defaults to False and becomes True only on a text match with "True", so a
            ' stored value such as "1" turns autosave off.
            .AutoSaveFlag = False
            If Save_String = "True" Then
                .AutoSaveFlag = True
            End If

            .AutosaveKeepFile = False
            If SaveKeep_String = "True" Then
                .AutosaveKeepFile = True
            End If
        End With
        GENOpen_Preferences()

    End Sub

    ''' <summary>
    ''' Reads the count Nb first. Indice and the per-entry values are read only when Nb is positive;
    ''' otherwise the arrays are not resized.
    ''' </summary>
    Public Sub GENOpen_GraphAnnotation(ByRef Anot As GEN_Definitions.Graph_Anot_def, ByRef balise As String)
        GetFile_Balise(balise)

        If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub


        a = balise & ".Nb"
        GetData_Balise(a, Anot.Nb)

        If Anot.Nb > 0 Then

            a = balise & ".Indice"
            GetData_Balise(a, Anot.Indice)

            ' ReDim without Preserve discards earlier contents. Bounds 0..Nb leave element 0
            ' unused because the loop is 1-based; Nb = 3 gives arrays of four elements filled at 1
            ' to 3.
            ReDim Anot.Ipt(Anot.Nb), Anot.X_SI(Anot.Nb), Anot.Text(Anot.Nb)

            Dim i As Short
            For i = 1 To Anot.Nb

                ' CStr adds no separator or leading space, so entry 12 reads the key ".Ipt12".
                a = balise & ".Ipt" & CStr(i)
                GetData_Balise(a, Anot.Ipt(i))

                a = balise & ".X_SI" & CStr(i)
                GetData_Balise(a, Anot.X_SI(i))


                a = balise & ".Text" & CStr(i)
                GetData_Balise(a, Anot.Text(i))

            Next i

        End If

    End Sub

    ''' <summary>
    ''' Reads the parameters a, b, c and Alpha, each in four variants (_SI, _F, _Initial_F,
    ''' _Final_F), which makes sixteen keys under the same prefix.
    ''' </summary>
    Public Sub GENOpen_HyperbolicFit(ByRef HyperbolicFit As GEN_Definitions.HyperbolicFit_Def, ByRef balise As String)
        GetFile_Balise(balise)

        If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub


        a = balise & ".a_SI"
        GetData_Balise(a, HyperbolicFit.a_SI)
        a = balise & ".a_F"
        GetData_Balise(a, HyperbolicFit.a_F)
        a = balise & ".a_Initial_F"
        GetData_Balise(a, HyperbolicFit.a_Initial_F)
        a = balise & ".a_Final_F"
        GetData_Balise(a, HyperbolicFit.a_Final_F)

        a = balise & ".b_SI"
        GetData_Balise(a, HyperbolicFit.b_SI)
        a = balise & ".b_F"
        GetData_Balise(a, HyperbolicFit.b_F)
        a = balise & ".b_Initial_F"
        GetData_Balise(a, HyperbolicFit.b_Initial_F)
        a = balise & ".b_Final_F"
        GetData_Balise(a, HyperbolicFit.b_Final_F)


        a = balise & ".c_SI"
        GetData_Balise(a, HyperbolicFit.c_SI)
        a = balise & ".c_F"
        GetData_Balise(a, HyperbolicFit.c_F)
        a = balise & ".c_Initial_F"
        GetData_Balise(a, HyperbolicFit.c_Initial_F)
        a = balise & ".c_Final_F"
        GetData_Balise(a, HyperbolicFit.c_Final_F)

        a = balise & ".Alpha_SI"
        GetData_Balise(a, HyperbolicFit.Alpha_SI)
        a = balise & ".Alpha_F"
        GetData_Balise(a, HyperbolicFit.Alpha_F)
        a = balise & ".Alpha_Initial_F"
        GetData_Balise(a, HyperbolicFit.Alpha_Initial_F)
        a = balise & ".Alpha_Final_F"
        GetData_Balise(a, HyperbolicFit.Alpha_Final_F)

    End Sub

    ''' <summary>
    ''' Fills the nested Datapoints_Renamed record and four fields on Var itself. All keys sit
    ''' directly under balise, with no sub-prefix for the nested record.
    ''' </summary>
    Public Sub GENOpen_Import_File(ByRef Var As GEN_Definitions.Import_File_def, ByRef balise As String)

        GetFile_Balise(balise)

        If GEN_Defaut.Navigation.SuccesGetData = False Then Exit Sub

        With Var.Datapoints_Renamed

            a = balise & ".FirstRow"
            GetData_Balise(a, .FirstRow)

            a = balise & ".LastRow"
            GetData_Balise(a, .LastRow)

            a = balise & ".UnitX"
            GetData_Balise(a, .UnitX)

            a = balise & ".Format_X"
            GetData_Balise(a, .Format_X)

            a = balise & ".ColX"
            GetData_Balise(a, .ColX)

            a = balise & ".UnitX_type"
            GetData_Balise(a, .UnitX_type)

            ' These targets are named through Var, so they are fields of the outer record even
            ' though the With block is still open.
            a = balise & ".NumColAnot"
            GetData_Balise(a, Var.NumColAnot)

            a = balise & ".NumRowName"
            GetData_Balise(a, Var.NumRowName)

            a = balise & ".NumRowUnit"
            GetData_Balise(a, Var.NumRowUnit)

            ' Only the count YColSelNb is read here; no per-column keys are read in this routine.
            a = balise & ".YColSelNb"
            GetData_Balise(a, Var.YColSelNb)

        End With

    End Sub


End Module
