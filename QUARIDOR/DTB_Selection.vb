''' <summary>
''' Switches the main window into database mode and resets general and database defaults, general
''' first.
''' </summary>
Module DTB_Selection
    Public Sub Select_Initialisation_DTB()

        frmGEN_Main.mnuDataBase.Enabled = True
        With frmGEN_Main
            .mnuFilePageSetup.Enabled = True
            .mnuFilePrint.Enabled = True
        End With
        frmGEN_Main.Text = "DataBase - " & GEN_Info.NomProjet

        '+++ affichage de la page DTB_Home ++++
        Navigation.Flag_Initialization = True
        ' Show runs with Flag_Initialization raised, which is lowered before Activate and
        ' Actualise_Frames run.
        frmDTB_Home.Show()
        Navigation.Flag_Initialization = False
        frmDTB_Home.Activate()
        frmDTB_Home.Actualise_Frames()

    End Sub

    Public Sub Select_ValeursParDefault_DTB()
        GEN_IndexMax = 1

        '+++ reinitialisation ++++
        GEN_ValeursParDefault()
        DTB_ValeursParDefault()

    End Sub

End Module
