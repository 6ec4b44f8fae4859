' Routes the program's generic menu, file and data-acquisition events to permeability handling,
' working through the shared slot number Indice that the called forms and routines read. Slots 1–6
' serve the plain case and 7–14 the USS sub-category; Select_Initialisation_PERM picks the range,
' refreshes edit points and fits for each slot, then runs frmPERM_Home.PERM_Moteur. When a
' recording ends, each recorded channel's data is copied into slot 15, 16, 17 or 18, chosen from
' its measure type and name, with a two-way link kept in Values_SI(3, 1). When a recording starts,
' slots 7–19 are reset. Option Compare Text makes the = string tests below case-insensitive.
Option Compare Text

Module PERM_Selection
    Sub Select_DisplayGraph_PERM()
        Dim suffix(1) As String
        ' Slot 0 has no display settings, so nothing is changed for it.
        If Indice = 0 Then Exit Sub

        With VAR_DisplayGraph_XY(Indice)

            ' CInt(True) is -1 in VB, so for slots above 6 Var_Nb becomes 2 for slot 9 and 0 for
            ' any other; for example, slot 12 gives -2 * 0 = 0, which the next line raises to 1.
            ' Slots 1–6 keep their stored count.
            If Indice > 6 Then .Var_Nb = -2 * CInt(Indice = 9)
            ' A zero count, whether from the line above or from an unset slot, is raised to 1.
            If .Var_Nb = 0 Then .Var_Nb = 1

            Select Case Indice
                Case Is <= 6
                    .CheckReticule_Visible = False
                    .CheckKnots_Visible = False
                    .CheckBlocTimes_Visible = False

                    .FrameEditPoints_Visible = True
                    .FrameAnalytical_Visible = True
                    .FrameSimulation_Visible = False
                    .FrameCurveBackUp_Visible = False
                    .FrameOptimized_Visible = False
                    .CheckMemory_Visible = False

                    .checkAnalytical_LogScale = False

                    .LabelCurve_1 = "symbol 1"
                    .LabelCurve_2 = "symbol 2"
                    .LabelCurve_3 = ""

                    .LabelTable_1 = " 1"
                    .LabelTable_2 = " 2"
                    .LabelTable_3 = ""

                Case 9
                    .CheckReticule_Visible = False
                    .CheckKnots_Visible = True
                    .CheckBlocTimes_Visible = False

                    .FrameEditPoints_Visible = True
                    .FrameAnalytical_Visible = True
                    .FrameSimulation_Visible = True
                    ' Under USS, the backup and optimized frames keep whatever visibility they
                    ' already had.
                    If Not GEN_Info.SousCategorie = "USS" Then
                        .FrameCurveBackUp_Visible = False
                        .FrameOptimized_Visible = False
                    End If
                    .CheckMemory_Visible = False

                    .checkAnalytical_LogScale = False


                    ' Darcypress labels the two pressures down and up, giving "1: P down"; other
                    ' categories get "1: P1" and "2: P2".
                    If GEN_Info.Categorie = "darcypress" Then
                        suffix(0) = " down"
                        suffix(1) = " up"
                    Else
                        suffix(0) = "1"
                        suffix(1) = "2"
                    End If

                    .LabelCurve_1 = "1: P" & suffix(0)
                    .LabelCurve_2 = "2: P" & suffix(1)
                    .LabelCurve_3 = ""

                    .LabelTable_1 = " P" & suffix(0)
                    .LabelTable_2 = " P" & suffix(1)
                    .LabelTable_3 = ""

                ' Slots 12 and 13 only show the memory check; all their other settings stay as
                ' stored.
                Case 12, 13
                    .CheckMemory_Visible = True

            End Select

            ' This runs after the Select, so every slot follows its analytical frame, including
            ' slots no case touched.
            .FrameAnalyticalCurves_Visible = .FrameAnalytical_Visible

        End With

    End Sub
    Sub Select_Initialisation_PERM()
        Dim limit(1) As Int16
        limit(0) = 1
        limit(1) = GEN_IndexMax

        ' Initialisation menus
        If frmGEN_Main.mnuDataBase.Tag = "On" Then frmGEN_Main.mnuDataBase.Enabled = True

        '1 graphique
        'Numerical
        Dim Indice_Loop As Int16
        Dim Mainindice As Integer
        ' USS works on slots 7–14 and opens on slot 7; otherwise the range is slots 1–6 and it
        ' opens on slot 1.
        If GEN_Info.SousCategorie = "USS" Then
            frmGEN_Main.mnuNumerical.Enabled = True
            Mainindice = 7
            limit(0) = 7
            limit(1) = 14
        Else
            frmGEN_Main.mnuNumerical.Enabled = False
            Mainindice = 1
            limit(0) = 1
            limit(1) = 6
        End If


        frmGEN_Main.mnuDisplayGraph.Enabled = True

        ' String.Equals is case-sensitive and is not affected by Option Compare Text, unlike the =
        ' tests elsewhere; any other category leaves the title "PERM_Home".
        If GEN_Info.Categorie.Equals("darcypress") Then frmGEN_Main.Text = "DarcyPress - " & GEN_Info.NomProjet _
        Else If GEN_Info.Categorie.Equals("Permeability") Then frmGEN_Main.Text = "permeability - " & GEN_Info.NomProjet _
        Else frmGEN_Main.Text = "PERM_Home"

        ' Flag_Initialization is raised only while the home form is shown and activated, and it is
        ' cleared before the frames are refreshed.
        Navigation.Flag_Initialization = True
        frmPERM_Home.Show()
        frmPERM_Home.Activate()
        Navigation.Flag_Initialization = False
        frmPERM_Home.Actualise_Frames()

        For Indice_Loop = limit(0) To limit(1)
            ' Indice is the shared slot number that the called routines read, so it is set before
            ' each call.
            Indice = Indice_Loop
            If VAR_DataPoints(Indice).NbPoints > 0 Then
                Open_Actualisation_EditPoints()
            End If

            ' Indice is set again so the fit test below uses the loop's slot, whatever the
            ' edit-point refresh left in it.
            Indice = Indice_Loop
            ' InStr returns a position, or 0 when the text is absent, and Or combines it bitwise
            ' with the Boolean; any non-zero result runs the fit, so a type containing
            ' "Interpolation" anywhere qualifies.
            If InStr(VAR_InfoProperties(Indice).Analytical_Type, "Interpolation", CompareMethod.Text) Or VAR_InfoProperties(Indice).Analytical_Type = "linear" Then GEN_CalculFit_Fit()
        Next

        If GEN_Info.Categorie = "darcypress" Then
            ' Each channel owns a display slot and a record slot, and both take the channel name
            ' with a " - display" or " - record" suffix.
            For Indice_Loop = 1 To DAQ.Total_NumberChannels
                With Channel(Indice_Loop)
                    VAR_InfoProperties(.I_Data_Display).Name = .Name & " - display"
                    VAR_InfoProperties(.I_Data_Record).Name = .Name & " - record"
                End With
            Next
        End If

        ' The range's main slot is restored before the engine runs.
        Indice = Mainindice
        frmPERM_Home.PERM_Moteur()

    End Sub
    Sub Select_MnuDisplayGraph_PERM()
        Navigation.Flag_Initialization = True
        frmPERM_GraphTable_Selection.Show()
        Navigation.Flag_Initialization = False
        frmPERM_GraphTable_Selection.Actualise_Frames()
        frmPERM_GraphTable_Selection.Activate()
    End Sub
    Sub Select_MnuNumerical_PERM()
        If GEN_Info.SousCategorie = "USS" Then
            Navigation.Flag_Initialization = True
            frmPERM_Parameters_USS.Show()
            Navigation.Flag_Initialization = False
            frmPERM_Parameters_USS.Activate()
            frmPERM_Parameters_USS.Actualise_Frames()
            ' Frames are refreshed both before and after Validate_Renamed, so the form reflects
            ' the validated values.
            frmPERM_Parameters_USS.Validate_Renamed()
            frmPERM_Parameters_USS.Actualise_Frames()
        End If
    End Sub
    Sub Select_Moteur_PERM()
        frmPERM_Home.PERM_Moteur()
    End Sub
    Sub Select_Open_PERM()
        If Navigation.Flag_ASCII_BackUp_File Then
            DAQopen_ASCII_BackUp()
        Else
            PERMOpen_Open()
        End If
    End Sub
    Sub Select_Print_PERM()
    End Sub
    Sub Select_Retour_DAQ_EndRecord_PERM()

        Dim i_Data_Record As Integer, Nb As Integer, IndiceFin As Integer, Counter_Loop_1 As Integer, Counter_Loop_2 As Integer

        Dim ParamValues(2) As Boolean
        Dim i_Channel As Integer
        ' Marks which target slots are already linked. A record slot with points stores its target
        ' in Values_SI(3, 1): 15 sets ParamValues(0), and 17 or 18 set ParamValues(1) or (2)
        ' through target - 16.
        For Counter_Loop_1 = 0 To DAQ.iRecord_Array.Length - 1
            i_Channel = DAQ.iRecord_Array(Counter_Loop_1)
            i_Data_Record = Channel(i_Channel).I_Data_Record
            If VAR_DataPoints(i_Data_Record).NbPoints > 0 Then
                Select Case VAR_DataPoints(i_Data_Record).Values_SI(3, 1)
                    Case 15
                        ParamValues(0) = True
                    Case 17, 18
                        ParamValues(VAR_DataPoints(i_Data_Record).Values_SI(3, 1) - 16) = True
                End Select
            End If
        Next

        Permeability_USS.Manip_Temps_Final_SI = 0
        ' Counter_Loop_1 is reused here as a progress counter that starts at 1.
        Counter_Loop_1 = 1
        For Counter_Loop_2 = 1 To DAQ.Total_NumberChannels
            i_Data_Record = Channel(Counter_Loop_2).I_Data_Record
            Nb = VAR_DataPoints(i_Data_Record).NbPoints
            ' Only channels that are flagged Record and hold at least one point are transferred.
            If Nb >= 1 And Channel(Counter_Loop_2).Record Then
                ' A positive link left by an earlier transfer is reused as the target slot.
                If VAR_DataPoints(i_Data_Record).Values_SI(3, 1) > 0 Then
                    IndiceFin = VAR_DataPoints(i_Data_Record).Values_SI(3, 1)
                Else
                    ' Without a link, temperature goes to slot 16, and pressure goes to 15, 17 or
                    ' 18 by a case-insensitive name match on "atm", "down" or "up", but only when
                    ' that slot is not marked taken. A later match wins, so a name holding both
                    ' "down" and "up" goes to 18 if it is free. A channel matching none keeps 0
                    ' and is skipped.
                    IndiceFin = 0
                    If Channel(Counter_Loop_2).TypeMeasure = "temperature" Then
                        IndiceFin = 16
                    Else
                        If Channel(Counter_Loop_2).TypeMeasure = "pressure" Then
                            ' recherche si applicable (= gestion inferieure)
                            If InStr(Channel(Counter_Loop_2).Name, "atm", CompareMethod.Text) > 0 And ParamValues(0) = False Then IndiceFin = 15
                            If InStr(Channel(Counter_Loop_2).Name, "down", CompareMethod.Text) > 0 And ParamValues(1) = False Then IndiceFin = 17
                            If InStr(Channel(Counter_Loop_2).Name, "up", CompareMethod.Text) > 0 And ParamValues(2) = False Then IndiceFin = 18
                        End If
                    End If
                End If

                If Not (IndiceFin = 0) Then
                    Indice = IndiceFin

                    With VAR_DataPoints(Indice)
                        ' A target that already has points is left untouched, so repeated calls,
                        ' or two channels aimed at one slot, do not overwrite the first copy.
                        If .NbPoints < 1 Then
                            ReDim .Values_SI(3, Nb)
                            .NbPoints = Nb
                            ' The Clone replaces the array just sized by ReDim, so the target
                            ' receives the record slot's whole array.
                            .Values_SI = VAR_DataPoints(i_Data_Record).Values_SI.Clone
                            ' This is the two-way link: the target stores the record slot, and the
                            ' record slot stores the target, which is what the first loop reads on
                            ' a later call.
                            .Values_SI(3, 1) = i_Data_Record      ' transfert lien indiceFin => Indice
                            VAR_DataPoints(i_Data_Record).values_SI(3, 1) = Indice      ' transfert lien indiceFin => Indice

                            Select Case Indice
                                Case 17, 18
                                    ' Manip_Temps_Final_SI becomes the largest row-1 value at
                                    ' column Nb among slots 17 and 18.
                                    If Permeability_USS.Manip_Temps_Final_SI < .Values_SI(1, Nb) Then Permeability_USS.Manip_Temps_Final_SI = .Values_SI(1, Nb)
                            End Select
                        End If
                    End With

                    If Navigation.Feuille_Visible(FORM_DAQ_HOME) Then
                        ' Progress is the counter divided by NumberChannels, as a percentage to
                        ' one decimal; for example, the third transfer of 8 shows 37.5 %. The
                        ' counter only advances while the DAQ form is visible.
                        frmDAQ_home.cmdRecord_End.Text = Math.Round(Counter_Loop_1 / DAQ.NumberChannels * 100, 1) & " %"
                        Counter_Loop_1 = Counter_Loop_1 + 1
                    End If
                End If
            End If
        Next Counter_Loop_2
        frmPERM_Home.PERM_Moteur()
    End Sub
    Sub Select_Retour_DAQ_StartRecord_PERM()
        Dim Name As String
        Dim IndiceOld As Integer
        Dim DataPoints_temp As Datapoints
        DataPoints_temp.Initialize()
        Dim EditPoints_temp As EditPoints
        Dim InfoProperties_temp As InfoProperties
        Dim GraphData_temp As GraphData

        ' The loop below uses the shared Indice as its variable, so its value is saved here and
        ' restored at the end.
        IndiceOld = Indice

        For Indice = 7 To 19
            ' Each of slots 7–19 receives fresh copies of empty structures; only InfoProperties
            ' keeps its Name.
            VAR_DataPoints(Indice) = DataPoints_temp.Clone
            VAR_DataPoints_Added(Indice) = DataPoints_temp.Clone
            VAR_EditPoints(Indice) = EditPoints_temp.Clone
            VAR_EditPoints_Cor(Indice) = EditPoints_temp.Clone
            VAR_EditPoints_NoCor(Indice) = EditPoints_temp.Clone
            Name = VAR_InfoProperties(Indice).Name
            VAR_InfoProperties(Indice) = InfoProperties_temp.Clone
            VAR_InfoProperties(Indice).Name = Name
            VAR_GraphData(Indice) = GraphData_temp.Clone
            VAR_GraphData_Ref(Indice) = GraphData_temp.Clone
            VAR_GraphData_NonRef(Indice) = GraphData_temp.Clone
        Next Indice

        With Permeability_USS
            .Result_NbPoints = 0
            ' The result arrays are shrunk to minimal size, and the backup is cloned after this
            ' reset so it matches the cleared results.
            ReDim .Result_Time(1)
            ReDim .Result_Pressure(2, 1)
            ReDim .Result_Masse_Sample(1)

            Permeability_USS_BckUp = Permeability_USS.Clone
        End With

        Indice = IndiceOld
    End Sub
    Sub Select_Retour_Fluid_PERM()
        PermFluid = Fluid_Gen.Clone
        ' The fluid's name is replaced by its type.
        PermFluid.Name = PermFluid.Type_Fluid

        frmPERM_Home.PERM_Moteur()
    End Sub

    Sub Select_Retour_GraphUnload_PERM()

        ' Any error from the refreshes below is ignored and execution continues.
        On Error Resume Next
        ' Only forms that are currently visible are refreshed.
        If Navigation.Feuille_Visible(FORM_PERM_GRAPHTABLE_SELECTION) Then
            frmPERM_GraphTable_Selection.Actualise_Frames()
        End If

        If Navigation.Feuille_Visible(FORM_PERM_USS_CALCUL) Then frmPERM_Calcul_USS.Actualise_Frames()


    End Sub
    Sub Select_Retour_LEDUnload_PERM()
        If Navigation.Feuille_Visible(FORM_PERM_GRAPHTABLE_SELECTION) Then frmPERM_GraphTable_Selection.Actualise_Frames()

    End Sub


    Sub Select_Save_PERM()
        ' The database values are calculated before the save writes them.
        PERM_CalculDataBase()
        PERMSave_Save()
        ' After a Save As with the DAQ home form open, that form is re-initialised and refreshed.
        If Navigation.Feuille_Visible(FORM_DAQ_HOME) And Navigation.Flag_SaveAs Then
            frmDAQ_home.DAQ_Init_Feuille()
            frmDAQ_home.Actualise_Frames()
        End If
    End Sub
    Sub Select_SaveAscii_PERM()
        PERMSaveAscii()
    End Sub
    Sub Select_ValeursParDefault_PERM()
        ' GEN_IndexMax is set first, so it already holds 37 when the general defaults and then the
        ' permeability defaults run.
        GEN_IndexMax = 37
        GEN_ValeursParDefault()
        ValeursParDefault_PERM()
    End Sub

End Module
