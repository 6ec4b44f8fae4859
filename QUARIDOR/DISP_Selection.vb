Option Compare Text

Module DISP_Selection

    Public Sub Select_Initialisation_DISP()
        Dim Indice_Loop As Integer

        frmGEN_Main.mnuDisplayGraph.Enabled = True
        frmGEN_Main.Text = "Dispersion - " & GEN_Info.NomProjet

        frmDISP_Home.MdiParent = frmGEN_Main
        Navigation.Flag_Initialization = True
        frmDISP_Home.Show()
        Navigation.Flag_Initialization = False
        frmDISP_Home.Activate()
        frmDISP_Home.Actualise_Frames()

        ' Indice is shared state: each pass sets it to the slot being refreshed, and it keeps the
        ' last value (GEN_IndexMax) for DISP_Moteur.
        For Indice_Loop = 1 To GEN_IndexMax
            Indice = Indice_Loop
            If VAR_DataPoints(Indice).NbPoints > 0 Then Open_Actualisation_EditPoints()
            ' Edit points are saved without their values: a linear fit is made once they are rebuilt.
            If VAR_InfoProperties(Indice).Analytical_Type = "linear" Then GEN_CalculFit_Fit()
        Next
        DISP_Moteur()
    End Sub

    Public Sub Select_MnuDisplayGraph_DISP()
        ' Same opening as the buttons of frmDISP_Home: one window, focused when already open.
        If Navigation.Feuille_Visible(75) = False Then
            Dim Form As New frmDISP_GraphTable_Selection
            Form.MdiParent = frmGEN_Main
            Navigation.Flag_Initialization = True
            Form.Show()
            Navigation.Flag_Initialization = False
            Form.Actualise_Frames()
        Else
            For Each frm As Form In Application.OpenForms
                If frm.Name = "frmDISP_GraphTable_Selection" Then
                    frm.Focus()
                    Exit For
                End If
            Next
        End If
    End Sub

    Public Sub Select_Open_DISP()
        DISPOpen_Open()
    End Sub

    Public Sub Select_Retour_Fluid_DISP()
        ' The dispersion fluid is Fluid_Gen itself.
        DISP_Moteur()
    End Sub

    Public Sub Select_Retour_GraphUnload_DISP()
        If Navigation.Feuille_Visible(75) = False Then Exit Sub
        For Each frm As Form In Application.OpenForms
            If TypeOf frm Is frmDISP_GraphTable_Selection Then DirectCast(frm, frmDISP_GraphTable_Selection).Actualise_Frames()
        Next
    End Sub

    Public Sub Select_Save_DISP()
        DISPSave_Save()
    End Sub

    Public Sub Select_ValeursParDefault_DISP()
        ' 17 is the number of dispersion graphs (Disp.Fonction_Name).
        GEN_IndexMax = 17
        GEN_ValeursParDefault()
        ValeursParDefault_DISP()
    End Sub

End Module
