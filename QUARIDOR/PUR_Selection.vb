Option Compare Text

Module PUR_Selection

    Sub Select_DisplayGraph_PUR()
        ' Slot 0 leaves every display setting unchanged.
        If Indice = 0 Then Exit Sub

        ' The Pc, height and Leverett graphs come in pairs: odd slots on the reference fluid
        ' saturation, even slots on the non-reference one (see PUR_Fonction_GraphCaptions).
        With VAR_DisplayGraph_XY(Indice)
            Select Case Indice
                Case 17, 19, 21, 29
                    .LabelCurve_1 = "1: " & RefFluid.Name
                    .LabelTable_1 = RefFluid.Name
                Case 18, 20, 22, 30
                    .LabelCurve_1 = "1: " & NonRefFluid.Name
                    .LabelTable_1 = NonRefFluid.Name
            End Select
            .FrameAnalyticalCurves_Visible = .FrameAnalytical_Visible
        End With
    End Sub

    Sub Select_Initialisation_PUR()
        Dim Indice_Loop As Integer

        If frmGEN_Main.mnuDataBase.Tag = "On" Then frmGEN_Main.mnuDataBase.Enabled = True
        frmGEN_Main.mnuDisplayGraph.Enabled = True
        frmGEN_Main.Text = "Purcell - " & GEN_Info.NomProjet

        Navigation.Flag_Initialization = True
        frmPUR_Home.Show()
        Navigation.Flag_Initialization = False
        frmPUR_Home.Activate()
        frmPUR_Home.Actualise_Frames()

        ' Indice is shared state: each pass sets it to the slot being refreshed.
        For Indice_Loop = 1 To GEN_IndexMax
            Indice = Indice_Loop
            If VAR_DataPoints(Indice).NbPoints > 0 Then Open_Actualisation_EditPoints()
        Next
        ' Slot 2 holds the measured pressure-volume curve.
        Indice = 2
        frmPUR_Home.PUR_Moteur()
    End Sub

    Sub Select_MnuDisplayGraph_PUR()
        Navigation.Flag_Initialization = True
        frmPUR_GraphTable_Selection.Show()
        Navigation.Flag_Initialization = False
        frmPUR_GraphTable_Selection.Actualise_Frames()
        frmPUR_GraphTable_Selection.Activate()
    End Sub

    Sub Select_Moteur_PUR()
        frmPUR_Home.PUR_Moteur()
    End Sub

    Sub Select_Open_PUR()
        PUROpen_Open()
    End Sub

    Sub Select_Retour_GraphUnload_PUR()
        On Error Resume Next
        frmPUR_Home.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_PUR_GRAPHTABLE_SELECTION) Then frmPUR_GraphTable_Selection.Actualise_Frames()
        If Navigation.Feuille_Visible(FORM_PUR_PERMEABILITY) Then frmPUR_Permeability.Actualise_Frames()
    End Sub

    Sub Select_Retour_Reticule_PUR()
        frmPUR_Home.PUR_Reticule_Boucle()
    End Sub

    Sub Select_Save_PUR()
        PUR_CalculDataBase()
        PURSave_Save()
    End Sub

    Sub Select_SaveAscii_PUR()
        PURSaveAscii()
    End Sub

    Sub Select_ValeursParDefault_PUR()
        ' 34 is the highest slot the Purcell graphs use.
        GEN_IndexMax = 34
        GEN_ValeursParDefault()
        ValeursParDefault_PUR()
    End Sub

End Module
