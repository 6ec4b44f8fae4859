''' <summary>
''' Routes the LISS (Curve Fitting) and MAP menu actions to their forms and routines. To open a
''' tool, it shows the tool's home form with Navigation.Flag_Initialization raised only while Show
''' runs, then activates the form and refreshes its frames. The LISS path also refreshes edit points
''' for each graph slot that holds data and runs LISS_Moteur.
''' </summary>
Module TOOLS_Selection

    Public Sub Select_Initialisation_LISS()

        frmGEN_Main.mnuDisplayGraph.Enabled = True
        frmGEN_Main.Text = "Curve Fitting - " & GEN_Info.NomProjet

        ' The flag is set only for the call to Show, so the form's code knows it is being shown
        ' for setup; Activate and Actualise_Frames run after it is cleared.
        Navigation.Flag_Initialization = True
        frmTOOLS_LISS_Home.Show()
        Navigation.Flag_Initialization = False
        frmTOOLS_LISS_Home.Activate()

        frmTOOLS_LISS_Home.Actualise_Frames()
        Dim iGraph As Integer
        ' The global Indice is stepped through every slot because Open_Actualisation_EditPoints
        ' works on the current Indice. Slots with no points are skipped, and Indice is left at
        ' GEN_IndexMax afterwards.
        For iGraph = 1 To GEN_IndexMax
            Indice = iGraph
            If VAR_DataPoints(Indice).NbPoints > 0 Then
                Open_Actualisation_EditPoints()
            End If
        Next iGraph
        frmTOOLS_LISS_Home.LISS_Moteur()

    End Sub

    Public Sub Select_Initialisation_MAP()
        Navigation.Flag_Initialization = True
        frmTOOLS_MAP_Home.Show()
        Navigation.Flag_Initialization = False
        frmTOOLS_MAP_Home.Activate()

        frmTOOLS_MAP_Home.Actualise_Frames()
    End Sub
    Public Sub Select_MnuDisplayGraph_LISS()

        frmTOOLS_LISS_GraphTable_Selection.Actualise_Frames()

        Navigation.Flag_Initialization = True
        frmTOOLS_LISS_GraphTable_Selection.Show()
        Navigation.Flag_Initialization = False
        frmTOOLS_LISS_GraphTable_Selection.Activate()

    End Sub
    Public Sub Select_Moteur_LISS()
        frmTOOLS_LISS_Home.LISS_Moteur()
    End Sub
    Public Sub Select_Open_LISS()
        LISSOpen_Open()
    End Sub
    Public Sub Select_Print_LISS()
        ' Printing is not offered for LISS; the user only gets this message.
        MsgBox(" not available")
    End Sub

    Public Sub Select_Retour_GraphUnload_LISS()
        ' The graph-table form is refreshed only if it is still visible.
        If Navigation.Feuille_Visible(FORM_TOOLS_LISS_GRAPHTABLE_SELECTION) Then frmTOOLS_LISS_GraphTable_Selection.Actualise_Frames()
    End Sub
    Public Sub Select_Retour_Reticule_LISS()
        frmTOOLS_LISS_Home.LISS_Reticule_Boucle()
    End Sub
    Public Sub Select_Save_LISS()
        LISSSave_Save()
    End Sub
    Public Sub Select_ValeursParDefault_LISS()
        ' Curve fitting uses ten graph slots, set before the general and LISS defaults are reset.
        GEN_IndexMax = 10
        GEN_ValeursParDefault()
        ValeursParDefault_LISS()
    End Sub
    Public Sub Select_ValeursParDefault_MAP()
        ' The map tool uses a single slot, set before the general and MAP defaults are reset.
        GEN_IndexMax = 1
        GEN_ValeursParDefault()
        ValeursParDefault_MAP()
    End Sub
End Module
