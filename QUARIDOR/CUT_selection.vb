''' <summary>
''' Public entry points for the cuttings mode, each sending a menu, navigation or save event on to
''' forms and data routines. Initialisation checks that the DLL file exists, then copies each data
''' series into its edit buffer, sets the X and Y bounds and fits a linear model. It then shows the
''' home form and names each channel's display and record entries. Forms are shown with
''' Navigation.Flag_Initialization set only while Show runs. Ending a record copies the recorded
''' series of channels 1 and 2 into slots 2 and 5 and empties slots 1, 3 and 4, and saving runs that
''' step first while a recording is active.
''' </summary>
Module CUT_Selection

    Public Sub Select_Initialisation_CUT()

        Dim i2 As Integer
        Dim i1 As Integer
        Dim NbPoints As Integer

        ' Any runtime error jumps to Hell. Only error 53 (file not found) shows a message; other
        ' errors end the routine silently.
        On Error GoTo Hell
        frmGEN_Main.mnuNumerical.Enabled = True
        frmGEN_Main.mnuDisplayGraph.Enabled = True
        frmGEN_Main.mnuFormat.Enabled = True

        ' The working directory is set to the application folder so the relative DLL path
        ' resolves. Opening the file for input raises error 53 when it is missing, so it serves as
        ' an existence check.
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)
        FileOpen(1, "dll\cuttings_DLL.dll", OpenMode.Input)

        '(ouvert si existe uniquement)
        FileClose(1)

        ' Series with no points skip the copy but still get the linear type and a fit.
        For i2 = 1 To GEN_IndexMax

            ' Indice is shared state, so it keeps the value GEN_IndexMax once the loop ends.
            Indice = i2

            If VAR_DataPoints(Indice).NbPoints > 0 Then
                With VAR_DataPoints(Indice)
                    NbPoints = .NbPoints
                    ' ReDim creates a new zeroed array indexed from 0. Only rows 1 and 2 (X and Y)
                    ' and columns 1 to NbPoints are filled, and row 3 stays zero.
                    ReDim VAR_EditPoints(Indice).Values_SI(3, NbPoints)

                    For i1 = 1 To .NbPoints

                        VAR_EditPoints(Indice).Values_SI(1, i1) = .Values_SI(1, i1)
                        VAR_EditPoints(Indice).Values_SI(2, i1) = .Values_SI(2, i1)

                    Next
                End With

                With VAR_EditPoints(Indice)

                    .NbPoints = NbPoints
                    .FirstPoint_Nb = 1
                    .LastPoint_Nb = NbPoints
                    ' The bounds come from the first and last points, not from a min or max
                    ' search. For example, X values 2, 5, 9 give LowerX 2 and LargerX 9.
                    .LowerX_Values_SI = .Values_SI(1, 1)
                    .LargerX_Values_SI = .Values_SI(1, NbPoints)
                    .LowerY_Values_SI = .Values_SI(2, 1)
                    .LargerY_Values_SI = .Values_SI(2, NbPoints)

                    VAR_InfoProperties(Indice).LowerX_Values_SI = .LowerX_Values_SI
                    VAR_InfoProperties(Indice).LargerX_Values_SI = .LargerX_Values_SI

                End With

            End If

            VAR_InfoProperties(Indice).Analytical_Type = "linear"
            GEN_CalculFit_Fit()

        Next i2


        frmGEN_Main.Text = "DARCYLOG - " & GEN_Info.NomProjet
        ' The flag is True only during Show and is False again before Activate and
        ' Actualise_Frames.
        Navigation.Flag_Initialization = True
        frmDarcyLog_Home.Show()
        Navigation.Flag_Initialization = False
        frmDarcyLog_Home.Activate()
        frmDarcyLog_Home.Actualise_Frames()

        For i2 = 1 To DAQ.Total_NumberChannels
            With Channel(i2)
                ' Each channel owns two info entries. A channel named P1 yields "P1 - display" and
                ' "P1 - record".
                VAR_InfoProperties(.I_Data_Display).Name = .Name & " - display"
                VAR_InfoProperties(.I_Data_Record).Name = .Name & " - record"
            End With
        Next i2

        frmDarcyLog_Home.CUT_Moteur()

        ' This line is reached only when no error occurred.
        Cursor.Current = Cursors.Default
        Exit Sub

Hell:
        If Err.Number = 53 Then MsgBox("Program cannot run: the board driver is not installed or file cuttings_dll.dll is not present in the folder dll")

    End Sub

    Public Sub Select_MnuDisplayGraph_CUT()

        Navigation.Flag_Initialization = True
        frmDarcyLog_GraphTable_selection.Show()
        Navigation.Flag_Initialization = False
        frmDarcyLog_GraphTable_selection.Actualise_Frames()
        frmDarcyLog_GraphTable_selection.Activate()

    End Sub

    Public Sub Select_MnuNumerical_CUT()

        Navigation.Flag_Initialization = True
        frmDarcyLog_Parameters.Show()
        Navigation.Flag_Initialization = False
        frmDarcyLog_Parameters.Activate()
        frmDarcyLog_Parameters.Actualise_Frames()

    End Sub

    Public Sub Select_Moteur_Cut()

        frmDarcyLog_Home.CUT_Moteur()

    End Sub

    Public Sub Select_Open_CUT()

        If Navigation.Flag_ASCII_BackUp_File Then
            DAQopen_ASCII_BackUp()
        Else
            CUTOpen_Open()
        End If


    End Sub

    Public Sub Select_Retour_DAQ_EndRecord_CUT()

        Dim Index As Integer
        Dim NbPoints As Integer

        ' Errors are ignored, and execution continues with the next line.
        On Error Resume Next

        ' Does nothing while frames are being refreshed.
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        Navigation.Modif = True

        Index = Channel(1).I_Data_Record
        NbPoints = VAR_DataPoints(Index).NbPoints

        ' With an empty record the routine leaves Modif True but changes no slot.
        If NbPoints = 0 Then Exit Sub

        ReDim VAR_DataPoints(2).Values_SI(3, NbPoints)
        VAR_DataPoints(2).NbPoints = NbPoints

        ' Length covers the whole source array. The target was just given the shape (3, NbPoints),
        ' so elements line up when the source has that shape too.
        Array.Copy(VAR_DataPoints(Index).Values_SI, VAR_DataPoints(2).Values_SI, VAR_DataPoints(Index).Values_SI.Length)

        'export du X2
        Index = Channel(2).I_Data_Record
        NbPoints = VAR_DataPoints(Index).NbPoints

        ' When channel 2 recorded nothing, slot 5 keeps its previous contents.
        If NbPoints > 0 Then
            ReDim VAR_DataPoints(5).Values_SI(3, NbPoints)
            VAR_DataPoints(5).NbPoints = NbPoints

            Array.Copy(VAR_DataPoints(Index).Values_SI, VAR_DataPoints(5).Values_SI, VAR_DataPoints(Index).Values_SI.Length)

        End If

        ' Slots 1, 3 and 4 are emptied and their fit type cleared before CUT_Moteur runs on the
        ' new state.
        VAR_DataPoints(3).NbPoints = 0
        VAR_InfoProperties(3).Analytical_Type = ""

        VAR_DataPoints(1).NbPoints = 0
        VAR_InfoProperties(1).Analytical_Type = ""

        VAR_DataPoints(4).NbPoints = 0
        VAR_InfoProperties(4).Analytical_Type = ""

        frmDarcyLog_Home.CUT_Moteur()

    End Sub

    Public Sub Select_Retour_DataPoints_CUT()

        frmDarcyLog_Home.CUT_Retour_DataPoints()

    End Sub

    Public Sub Select_Retour_GraphUnload_CUT()


            frmDarcyLog_Home.Actualise_Frames()

            If Navigation.Feuille_Visible(FORM_DARCY_LOG_GRAPHTABLE) Then frmDarcyLog_GraphTable_selection.Actualise_Frames()
            If Navigation.Feuille_Visible(61) Then frmDAQ_home.Actualise_Frames()

    End Sub

    Public Sub Select_Retour_LEDUnload_CUT()

        If Navigation.Feuille_Visible(FORM_DARCY_LOG_GRAPHTABLE) Then frmDarcyLog_GraphTable_selection.Actualise_Frames()

    End Sub
    '** selection - routine procedure *************************************************
    '* RETOUR Reticule 
    '**********************************************************************************
    Public Sub Select_Retour_Reticule_CUT()

        frmDarcyLog_Home.CUT_Reticule_Boucle()
        Exit Sub

    End Sub
    '** selection - routine procedure *************************************************
    '* SAVE
    '**********************************************************************************

    Public Sub Select_Save_CUT()

        ' The database calculation runs first. If a recording is active, the end-record step then
        ' puts the recorded series into slots 2 and 5 before CUTSave_Save writes.
        CUT_CalculDataBase()

        'Sauvegarde

        If DAQ.Record_Record Then
            Select_Retour_DAQ_EndRecord_CUT()
        End If

        CUTSave_Save()

        ' These steps apply only after a Save As. The DAQ home form is reinitialised, and form 61
        ' is closed and shown again under the initialisation flag.
        If Navigation.Feuille_Visible(FORM_DAQ_HOME) And Navigation.Flag_SaveAs Then
            frmDAQ_home.DAQ_Init_Feuille()
            frmDAQ_home.Actualise_Frames()
        End If

        If Navigation.Flag_SaveAs Then
            If Navigation.Feuille_Visible(61) Then
                frmDAQ_home.Close()
                Navigation.Flag_Initialization = True
                frmDAQ_home.Show()
                Navigation.Flag_Initialization = False
                frmDAQ_home.Actualise_Frames()
            End If

            ' Graph entries 13 and 1 are hidden before CUT_Moteur runs.
            VAR_DisplayGraph_XY(13).Visible = False
            VAR_DisplayGraph_XY(1).Visible = False
            frmDarcyLog_Home.CUT_Moteur()
        End If

    End Sub
    '** selection - routine procedure *************************************************
    '* SAVE
    '**********************************************************************************

    Public Sub Select_SaveAscii_CUT()

        CUTSaveAscii()

    End Sub
    '** selection - routine procedure *************************************************
    '* VALEURS PAR DEFAUT
    '**********************************************************************************

    Public Sub Select_ValeursParDefault_CUT()

        ' This sets the loop bound later used by Select_Initialisation_CUT. The general defaults
        ' run before the cuttings-specific ones.
        GEN_IndexMax = 18

        GEN_ValeursParDefault()
        CUT_Misc.CUT_ValeursParDefault()

    End Sub

End Module
