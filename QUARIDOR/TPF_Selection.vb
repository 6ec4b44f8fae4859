' Holds the TPF program's entry points, called for initialisation, menu actions, file open and
' save, and returns from the edit, fluid and graph windows. They share global state: the current
' index Indice, the per-index arrays VAR_DataPoints, VAR_EditPoints, VAR_InfoProperties and
' VAR_DisplayGraph_XY, and the Navigation flags. Forms are opened the same way each time:
' Navigation.Flag_Initialization is True only while Show runs, then the form's refresh or engine
' routine and Activate are called. Option Compare Text makes every string Select Case and the
' InStr test here case-insensitive, so "Composite" matches "composite".
Option Compare Text

Module TPF_Selection
    '-------------------------------------------------------------------------------------------------------------
    '                                     Selection SUB for TPF Program
    '                        functions used when saving or openning data files
    '-------------------------------------------------------------------------------------------------------------
    Public Sub Select_DisplayGraph_TPF()
        ' Indice 0 means no curve is selected, so no graph settings are changed.
        If Indice = 0 Then Exit Sub
        With VAR_DisplayGraph_XY(Indice)
            Select Case Indice
                ' These indices plot one curve per fluid, so the labels come from the current
                ' fluid names set in Select_Retour_Fluid_TPF.
                Case 4, 54, 79, 110
                    .LabelCurve_1 = "1: " & RefFluid.Name
                    .LabelCurve_2 = "2: " & NonRefFluid.Name
                    .LabelTable_1 = RefFluid.Name
                    .LabelTable_2 = NonRefFluid.Name
                Case 29, 59 'Pc
                    Select Case TPF_Defaut.PcCentri.Calcul_Type
                        Case "Pc(<S>) from Pc(S)"
                            ' With the "Pc(<S>) from Pc(S)" calculation one variable is shown and
                            ' every simulation, backup and optimized curve is switched off; any
                            ' other calculation type shows three variables and hides the backup
                            ' frame without touching those curve flags.
                            .Var_Nb = 1 ' possibilite to modify SwDrainage(i) and PcDrainage(i)
                            .FrameCurveBackUp_Visible = True
                            .FrameSimulation_Caption = "edited points S"
                            .Simulation_NonRef = False
                            .Simulation_Ref = False
                            .CurveBackUp_NonRef = False
                            .CurveBackUp_Ref = False
                            .Optimized_NonRef = False
                            .Optimized_Ref = False
                        Case Else
                            .Var_Nb = 3
                            .FrameCurveBackUp_Visible = False
                            .FrameSimulation_Caption = "calculated S"
                    End Select
                Case 96, 97 'For composite plate-pipe, display checkBoxTime block periods
                    ' The block-times checkbox follows TPF_Simul.Heterogeneity; any value other
                    ' than the two listed hides it.
                    Select Case TPF_Simul.Heterogeneity
                        Case "composite", "PorousPlate"
                            .CheckBlocTimes_Visible = True
                        Case Else
                            .CheckBlocTimes_Visible = False
                    End Select
                ' Every other index keeps its graph settings unchanged.
                Case Else
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Sets up the main window after a file is loaded; the centrifuge and DarcyCap subcategories
    ''' open their own home forms and leave early, while the regular case rebuilds edit points for
    ''' every index and then runs the TPF engine.
    ''' </summary>
    Public Sub Select_Initialisation_TPF()
        Dim ValLoc As Short

        'Type of experience: data file or user defined properties
        If GEN_Info.SousCategorie = vbNullString Then GEN_Info.SousCategorie = "Two Phase Flow"

        ' An empty subcategory was set to "Two Phase Flow" above, so it always takes the regular
        ' TPF branch.
        Select Case GEN_Info.SousCategorie
            ' Centri acquisition disables database, numerical and graph menus and reads its
            ' correction directory from the saved settings, with an empty default.
            Case "CentriVinci", "CentriDAQ"
                frmGEN_Main.Text = "Centri acquisition - " & GEN_Info.NomProjet
                frmGEN_Main.mnuDataBase.Enabled = False
                frmGEN_Main.mnuDataBase.Visible = False
                frmGEN_Main.mnuNumerical.Enabled = False
                frmGEN_Main.mnuDisplayGraph.Enabled = False
                frmGEN_Main.mnuOptimization.Visible = False
                TPF_flow.ExperimentType = "centri"
                CentriDAQ_Data.Dir_Cor = GetSetting(My.Application.Info.Title, "Settings_v8", "Centri_DAQ_Cor_Directory", "")
                Navigation.Flag_Initialization = True
                frmCentri_DAQ_Home.Show()
                Navigation.Flag_Initialization = False
                frmCentri_DAQ_Home.CentriDAQ_Moteur()

                frmCentri_DAQ_Home.Activate()
                ' Leaving here skips the per-index edit-point rebuild and TPF_Moteur, which only
                ' the regular case runs.
                Exit Sub

            Case "DarcyCap"
                frmGEN_Main.Text = "DarcyCap - " & GEN_Info.NomProjet
                frmGEN_Main.mnuDataBase.Enabled = False
                frmGEN_Main.mnuDataBase.Visible = False
                frmGEN_Main.mnuNumerical.Enabled = False
                frmGEN_Main.mnuDisplayGraph.Enabled = True
                frmGEN_Main.mnuOptimization.Visible = True
                TPF_flow.ExperimentType = "DarcyCap"

                Navigation.Flag_Initialization = True
                frmDarcyCap_Home.Show()
                Navigation.Flag_Initialization = False
                frmDarcyCap_Home.DarcyCap_Moteur()

                frmDarcyCap_Home.Activate()
                Exit Sub

            Case Else
                'regular TPF case
                frmGEN_Main.Text = GEN_Info.SousCategorie & " - " & GEN_Info.NomProjet
                ' The database menu is switched back on only when its Tag is "On"; otherwise it
                ' keeps its current state.
                If frmGEN_Main.mnuDataBase.Tag = "On" Then
                    frmGEN_Main.mnuDataBase.Enabled = True
                    frmGEN_Main.mnuDataBase.Visible = True
                End If
                frmGEN_Main.mnuNumerical.Enabled = False
                frmGEN_Main.mnuDisplayGraph.Enabled = True
                frmGEN_Main.mnuOptimization.Visible = False

                Navigation.Flag_Initialization = True
                ' A new frmTPF_Home instance is created here instead of the default form instance
                ' used for the other home forms.
                Dim frmLocalTPF_Home As New frmTPF_Home
                frmLocalTPF_Home.Show()
                Navigation.Flag_Initialization = False
                frmLocalTPF_Home.Actualise_Frames()

                frmLocalTPF_Home.Activate()
                Call TPF_Correction_Ouverture_P_QVol()
                '------------------------------------------------------------------------------------------------------------------
                '                A partir du fichier raw data, il faut :
                '                    - Creer les sections EditPoints, DisplayGraph, InfoProperties, Data base file
                '                    - Actualiser les feuilles: graph / BDD / optimization + le reste
                '------------------------------------------------------------------------------------------------------------------

                'les feuilles chargeant les VAR_EditPoints depuis Var_DataPoints

                For ValLoc = 1 To GEN_IndexMax
                    ' Indice is set before the dispatch because the case selection and the
                    ' argument-less routines below are driven by it.
                    Indice = ValLoc
                    Select Case Indice
                        Case 28, 30
                            ' For 28 and 30 edit points are rebuilt from data when speed
                            ' correction is off or there are no edit points yet; with correction
                            ' on and edit points present, the existing ones are kept.
                            If Not KrCentri.Speed_Correction Or VAR_EditPoints(Indice).NbPoints <= 0 Then
                                If VAR_DataPoints(Indice).NbPoints > 0 Then
                                    Open_Actualisation_EditPoints()
                                End If
                            End If
                        ' Select Case takes the first matching Case, so an index listed here is
                        ' never reached by the sensor range further down.
                        Case 39 To 40, 1 To 3, 60, 92 To 95, 99 To 101, 104 To 108, 109, 112 To 114, 102, 155, 156, 158, 159, 184 To 201, 202 To 271
                            If VAR_DataPoints(Indice).NbPoints > 0 Then
                                Open_Actualisation_EditPoints()
                            End If
                        Case 32, 38, 49, 50, 160, 178 To 183
                            If VAR_DataPoints(Indice).NbPoints > 0 Then
                                Call GEN_DataPoints_to_EditPoints()
                            End If
                        Case 96, 97
                            If VAR_DataPoints(Indice).NbPoints > 0 Then
                                Select Case Sample.Heterogeneity
                                    Case "composite", "PorousPlate"
                                        Call TPF_Calcul_EditPts_KPhi()
                                    Case Else
                                        Open_Actualisation_EditPoints()
                                End Select
                            End If
                        ' The range grows with Psensor_Max: for example 3 gives 115 To 120, and 0
                        ' gives 115 To 114, which matches nothing; this case runs without checking
                        ' NbPoints.
                        Case 115 To 114 + 2 * TPF_flow.Psensor_Max
                            Call TPF_Calcul_EditPts_Psensors()
                        ' Both indices get their Y unit type from UnitY, but only 157 rebuilds
                        ' edit points.
                        Case 157, 161
                            With VAR_DataPoints(Indice)
                                If .NbPoints > 0 Then
                                    .UnitY_type = Get_UnitType(.UnitY)
                                    If Indice <> 161 Then
                                        Call Open_Actualisation_EditPoints()
                                    End If
                                End If
                            End With
                        ' Runs on every pass through 162, whether or not data points exist.
                        Case 162    'SensorP diffPc
                            Call TPF_Calcul_EditPts_Sw_from_RI()
                        Case 68 To 91
                            If VAR_DataPoints(Indice).NbPoints > 0 Then
                                Call Open_Actualisation_EditPoints()
                            End If
                            If GEN_Info.SousCategorie = "Two Phase Flow EOR" Then
                                ' The loop runs upward, so when 79 and 82 are reached their source
                                ' indices 75 to 78 and 80 to 81 have already been refreshed before
                                ' the ranges are merged.
                                If Indice = 79 Or Indice = 82 Then Call Select_Retour_EditPoints_TPF(Indice)
                            End If
                    End Select

                    'delete the usual display
                    VAR_DisplayGraph_EditPoints(ValLoc).Visible = False
                    ' Indice is set again so the fit test and GEN_CalculFit_Fit use the current
                    ' index even if a routine above changed it.
                    Indice = ValLoc
                    ' Interpolation types are found by substring, case-insensitively; only those
                    ' and "linear" get their fit recomputed.
                    If InStr(VAR_InfoProperties(Indice).Analytical_Type, "Interpolation") > 0 _
                        Or VAR_InfoProperties(Indice).Analytical_Type = "linear" Then

                        GEN_CalculFit_Fit()
                    End If
                Next ValLoc

                ' After all indices are refreshed, the sample and fluids are flagged as changed
                ' and the engine runs once.
                Navigation.Modif_SampleFluids = True
                Call TPF_Moteur()
        End Select

    End Sub


    Public Sub Select_MnuDisplayGraph_TPF()
        ' DarcyCap projects use their own graph selection form; every other subcategory uses the
        ' TPF form.
        If GEN_Info.SousCategorie = "DarcyCap" Then

            Navigation.Flag_Initialization = True
            frmDarcyCap_GraphTable_Selection.Show()
            Navigation.Flag_Initialization = False
            frmDarcyCap_GraphTable_Selection.Actualise_Frames()

            frmDarcyCap_GraphTable_Selection.Activate()
            Exit Sub
        End If

        Navigation.Flag_Initialization = True
        frmTPF_GraphTable_Selection.Show()
        Navigation.Flag_Initialization = False
        frmTPF_GraphTable_Selection.Actualise_Frames()

        frmTPF_GraphTable_Selection.Activate()
    End Sub


    ''' <summary>
    ''' Does nothing; every initialisation branch disables the numerical menu.
    ''' </summary>
    Public Sub Select_MnuNumerical_TPF()

    End Sub


    ''' <summary>
    ''' The form is hidden, shown and activated, and only then are its frames refreshed.
    ''' </summary>
    Public Sub Select_MnuOptimization_TPF()
        frmTPF_Optim_Param.Visible = False
        frmTPF_Optim_Param.Show()
        frmTPF_Optim_Param.Activate()
        Call frmTPF_Optim_Param.Actualise_Frames()
    End Sub

    Public Sub Select_Open_TPF()
        Call TPFOpen_Open()

    End Sub

    ''' <summary>
    ''' Handles the return from the edit-points window for loIndice; Mesg is cleared on entry and
    ''' carries any error text back, and Indice is saved and restored on every exit, including
    ''' errors.
    ''' </summary>
    Public Sub Select_Retour_EditPoints_TPF(ByRef loIndice As Integer, Optional ByRef Mesg As String = "")
        Dim OldIndice As Integer
        Dim rep As MsgBoxResult, IndiceTitre As String

        On Error GoTo lbl_error

        Mesg = ""
        IndiceTitre = "QUARIDOR"
        ' An index of 0 exits before Indice is saved, so nothing is changed.
        If loIndice = 0 Then Exit Sub
        OldIndice = Indice

        Select Case loIndice
            Case 28     'PcCentri
                Call PcCentri_Points_Pc_sat_moyen("editpoints")

            Case 67     'Vp imposes
                ' Speed data must start at 0 and reach the run duration within 0.001: with
                ' Duration_SI 3600, a last point at 3599.9995 passes, while 3599 (difference -1)
                ' or a first point above 0 shows the message.
                If TPF_flow.ExperimentType = "centri" And TPF_flow.Centri_Speed_From_Data Then
                    If VAR_InfoProperties(67).LowerX_Values_SI > 0 _
                    Or VAR_InfoProperties(67).LargerX_Values_SI - TPF_flow.Duration_SI < -0.001 Then
                        IndiceTitre = IndiceTitre & ": Speed from data is selected"
                        Mesg = "Speed data must exist at t=0 and at the end of the last block times."
                        Mesg = Mesg & vbCrLf & vbCrLf & Space(15) & "Check first and last point in the Edit window."
                        GoTo LBL_erreur
                    Else
                        ' Mesg is passed on to the pressure correction, but on this path no
                        ' message box is shown.
                        Call TPF_Modif_Corrections_RawData_Pressure(Mesg)
                    End If

                End If

            ' In EOR mode 79 takes the envelope of 75 to 78: ranges [0,10], [2,15], [-1,5] and
            ' [0,8] give 79 the range [-1,15].
            Case 75 To 79   'Sw init from Ec
                If GEN_Info.SousCategorie = "Two Phase Flow EOR" Then
                    VAR_InfoProperties(79).LowerX_Values_SI = VAR_InfoProperties(75).LowerX_Values_SI
                    VAR_InfoProperties(79).LargerX_Values_SI = VAR_InfoProperties(75).LargerX_Values_SI
                    For ValLoc As Integer = 76 To 78
                        If VAR_InfoProperties(ValLoc).LargerX_Values_SI > VAR_InfoProperties(79).LargerX_Values_SI Then
                            VAR_InfoProperties(79).LargerX_Values_SI = VAR_InfoProperties(ValLoc).LargerX_Values_SI
                        End If
                        If VAR_InfoProperties(ValLoc).LowerX_Values_SI < VAR_InfoProperties(79).LowerX_Values_SI Then
                            VAR_InfoProperties(79).LowerX_Values_SI = VAR_InfoProperties(ValLoc).LowerX_Values_SI
                        End If
                    Next ValLoc
                End If
            ' Same envelope rule as above: 82 covers the X range of both 80 and 81.
            Case 80 To 82   'Sw init from Dc
                If GEN_Info.SousCategorie = "Two Phase Flow EOR" Then
                    VAR_InfoProperties(82).LowerX_Values_SI = VAR_InfoProperties(80).LowerX_Values_SI
                    VAR_InfoProperties(82).LargerX_Values_SI = VAR_InfoProperties(80).LargerX_Values_SI
                    If VAR_InfoProperties(81).LargerX_Values_SI > VAR_InfoProperties(82).LargerX_Values_SI Then
                        VAR_InfoProperties(82).LargerX_Values_SI = VAR_InfoProperties(81).LargerX_Values_SI
                    End If
                    If VAR_InfoProperties(81).LowerX_Values_SI < VAR_InfoProperties(82).LowerX_Values_SI Then
                        VAR_InfoProperties(82).LowerX_Values_SI = VAR_InfoProperties(81).LowerX_Values_SI
                    End If
                End If
            Case 96 To 97   'SensorP Psi phi(S)
                Call TPF_Calcul_EditPts_KPhi()
        End Select

        Indice = OldIndice
        Exit Sub

' Runtime errors and the speed-data check end here; after a runtime error Mesg may be empty and
' the title stays "QUARIDOR", and the error is not raised again after Indice is restored.
lbl_error:
LBL_erreur:
        rep = MsgBox(Mesg, vbOKOnly, IndiceTitre)
        Indice = OldIndice
    End Sub

    ''' <summary>
    ''' Copies the edited fluid into the reference or non-reference slot named by Ref_NonRef; any
    ''' other value assigns neither slot, but the refresh below still runs.
    ''' </summary>
    Public Sub Select_Retour_Fluid_TPF()
        Select Case Fluid_Gen.Ref_NonRef
            Case "reffluid"
                RefFluid = Fluid_Gen
                With RefFluid
                    ' Names are normalised to "gas", "water" or "oil" for known types; any other
                    ' liquid keeps its own name unless it is still "gas", which becomes "ref" so a
                    ' liquid is not labelled as gas.
                    Select Case .Type_Fluid
                        Case "gas"
                            .Name = "gas"
                        Case Else
                            Select Case .Type_Liquid
                                Case "pure water", "brine"
                                    .Name = "water"
                                Case "Glycerol", "finavestan", "synfluid", "durasyn"
                                    .Name = "oil"
                                Case Else
                                    If .Name = "gas" Then .Name = "ref"
                            End Select
                    End Select
                End With

            Case "nonreffluid"
                NonRefFluid = Fluid_Gen
                With NonRefFluid
                    Select Case .Type_Fluid
                        Case "gas"
                            .Name = "gas"
                        Case Else
                            Select Case .Type_Liquid
                                Case "pure water", "brine"
                                    .Name = "water"
                                Case "Glycerol", "finavestan", "synfluid", "durasyn"
                                    .Name = "oil"
                                Case Else
                                    ' Same rule for the non-reference fluid: a leftover "gas" name
                                    ' on a liquid becomes "nonref".
                                    If .Name = "gas" Then .Name = "nonref"
                            End Select
                    End Select
                End With

        End Select

        ' If the sample properties form is closed, the engine runs with Retour_SampleFluids True
        ' only for that call; if it is open, only the form is refreshed and validated.
        If Not Navigation.Feuille_Visible(FORM_TPF_SAMPLE_PROPERTIES) Then
            Navigation.Modif_SampleFluids = True
            Navigation.Retour_SampleFluids = True
            Call Select_Moteur()
            Navigation.Retour_SampleFluids = False
        Else
            Call frmTPF_SampleFluids.Actualise_Frames()
            Call frmTPF_SampleFluids.Validate_Renamed()
        End If
    End Sub

    ''' <summary>
    ''' Only forms that are currently visible are refreshed after a graph closes, so hidden forms
    ''' keep their contents until they are shown again.
    ''' </summary>
    Public Sub Select_Retour_GraphUnload_TPF()
        If Navigation.Feuille_Visible(FORM_TPF_PC_HOME) Then Call frmTPF_Pc_Home.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_TPF_KR_HOME) Then Call frmTPF_Kr_Home.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_TPF_GRAPHTABLE_SELECTION) Then Call frmTPF_GraphTable_Selection.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) Then Call frmTPF_Optim_Home.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_TPF_CORRECTION_QVOLUME) Then Call frmTPF_Correction_QVol.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_PERM_CENTRI_PC_HOME) Then Call frmCentri_Pc_Home.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_TPF_OPTIM_OBJECTIVE) Then Call frmTPF_Optim_Objective.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_TPF_OPTIM_PC) Then Call frmTPF_Optim_Pc.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_TPF_OPTIM_KR) Then Call frmTPF_Optim_Kr.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_PERM_CENTRI_DAQ) Then Call frmCentri_DAQ_Home.Actualise_Frames()
        If Navigation.Feuille_Visible(105) Then Call frmDarcyCap_GraphTable_Selection.Actualise_Frames()
    End Sub

    Public Sub Select_Retour_Reticule_TPF()
        Call TPF_Reticule_Boucle()
    End Sub

    ''' <summary>
    ''' The database values are calculated before TPFSave_Save runs, so the save comes after that
    ''' calculation.
    ''' </summary>
    Public Sub Select_Save_TPF()
        'Sauvegarde des données TPF
        Call TPF_CalculDataBase()
        Call TPFSave_Save()

    End Sub

    Public Sub Select_SaveAscii_TPF()
        Call TPFSaveAscii()

    End Sub

    ''' <summary>
    ''' Sets the index count before the general and TPF defaults; 271 matches the top of the 202 To
    ''' 271 range in the initialisation loop, which runs from 1 to GEN_IndexMax.
    ''' </summary>
    Public Sub Select_ValeursParDefault_TPF()

        'Initialisation de IndexMax
        GEN_IndexMax = 271

        'Initialisation des variables generales
        Call GEN_ValeursParDefault()

        Call ValeursParDefault_TPF()
    End Sub


End Module
