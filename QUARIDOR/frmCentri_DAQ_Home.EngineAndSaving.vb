' Runs the centrifuge acquisition side of the form. It polls six holders and one speed through the
' native LitGodet call, appends each reading as a time series, autosaves the project to the temp
' folder, and exports one .cydx file per active holder with derived volume and saturation series.
' Every method shares the global Indice as the "current series" that the graph and edit routines
' act on, so each one sets Indice before those calls and restores it afterwards. The reading
' routine must run once with DAQ.Display_PremierPassage set before later readings can be timed
' against the stored time zero. Option Compare Text makes every string comparison here
' case-insensitive, such as "drainage", "date" and "CentriVinci".
Option Compare Text

Partial Friend Class frmCentri_DAQ_Home
    Inherits System.Windows.Forms.Form

    'Information temps et autres
    ''' <summary>
    ''' Every argument except NumGodet is ByRef and filled by the driver. TNow is in days, altitude
    ''' in mm and vitesse in rpm.
    ''' </summary>
    Private Declare Sub LitGodet Lib "CentriSharedDLL.dll" (ByVal NumGodet As Integer, ByRef TNow As Double, ByRef Jour As Integer, ByRef Mois As Integer, ByRef Annee As Integer, ByRef Heure As Integer, ByRef Minute_Renamed As Integer, ByRef Seconde As Integer, ByRef MilliSeconde As Integer, ByRef vitesse As Double, ByRef altitude As Double)

    ''' <summary>
    ''' Refreshes the form after "next" or "previous". It stores the working records into the
    ''' current holder's slot, cleans the holder series if the user is returning from data points,
    ''' and redraws the graph series. It then reloads the working records from the holder slot. With
    ''' On Error Resume Next, any failing statement is skipped silently and the routine carries on.
    ''' </summary>
    Public Sub CentriDAQ_Moteur()
        'Called when clicking on "next" / "previous"
        '------------------------------------------
        On Error Resume Next

        ' Stays True for the whole refresh and is cleared just before the normal exit.
        Navigation.Moteur = True

        Dim Indice_Save As Integer
        Dim Indice_loc As Integer
        ' Indice is overwritten by the redraw loops and by the edit-point calls below, so its
        ' entry value is kept here and restored several times.
        Indice_Save = Indice

        'Cas d'un retour depuis la fenetre General_Info / Sample / Fluids
        'On retransfere toutes les infos sauvees -----------------
        If Navigation.Retour_Gen_Info Or Navigation.Retour_SampleFluids Or Navigation.Retour_centriExperiment Then
            ' The working records are copied into the selected holder's slots only when Godet_Nb
            ' is not negative.
            Indice_loc = CentriDAQ_Data.Godet_Nb
            If Indice_loc > -1 Then
                GEN_Info_CentriDAQ(Indice_loc) = GEN_Info
                Sample_CentriDAQ(Indice_loc) = Sample
                RefFluid_CentriDAQ(Indice_loc) = RefFluid
                NonRefFluid_CentriDAQ(Indice_loc) = NonRefFluid
                TPF_Flow_CentriDAQ(Indice_loc) = TPF_flow
            End If
        End If
        'Cas d'un retour 
        'On retransfere toutes les points -----------------
        If Navigation.Retour_DataPoints Then

            Indice_Save = Indice
            ' Only the holder series 68 to 73 are filtered. Each one is tied to series 67, which
            ' holds the X values and the Tsav values, and to series Indice-36 (32 to 37). For
            ' example, Indice 70 pairs with 34.
            If Indice > 67 And Indice < 74 Then
                'Suppression des nombres negatifs
                If VAR_DataPoints(Indice).NbPoints > 0 Then
                    Dim NbPoints_Initial As Integer
                    Dim Xsav() As Double
                    Dim Ysav() As Double
                    Dim Tsav() As Double
                    Dim NbPoints As Integer

                    NbPoints_Initial = VAR_DataPoints(Indice).NbPoints
                    For Indice_loc = 1 To NbPoints_Initial
                        ' A point is kept only when its Y is above -0.99, and kept points are
                        ' renumbered from 1 so slot 0 stays unused. For example, Y values 0.2, -1,
                        ' 0.5, -1, 0.7 keep three points. NbPoints starts at 0, so if nothing
                        ' survives both series end empty.
                        If VAR_DataPoints(Indice).Values_SI(2, Indice_loc) > -0.99 Then
                            NbPoints = NbPoints + 1
                            ReDim Preserve Xsav(NbPoints)
                            ReDim Preserve Ysav(NbPoints)
                            ReDim Preserve Tsav(NbPoints)
                            Xsav(NbPoints) = VAR_DataPoints(Indice).Values_SI(1, Indice_loc)
                            Ysav(NbPoints) = VAR_DataPoints(Indice).Values_SI(2, Indice_loc)
                            ' Series 67 is read at the same index as the holder series, so it is
                            ' truncated to exactly the kept indices and stays aligned with this
                            ' holder.
                            Tsav(NbPoints) = VAR_DataPoints(67).Values_SI(2, Indice_loc)
                        End If
                    Next
                    VAR_DataPoints(Indice).NbPoints = NbPoints
                    VAR_DataPoints(67).NbPoints = NbPoints
                    ' ReDim without Preserve discards the old values. This is why the kept points
                    ' and their speeds in series 67 were copied to Xsav/Ysav/Tsav first.
                    ReDim VAR_DataPoints(Indice).Values_SI(3, NbPoints)
                    ReDim VAR_DataPoints(67).Values_SI(3, NbPoints)
                    For Indice_loc = 1 To NbPoints
                        VAR_DataPoints(Indice).Values_SI(1, Indice_loc) = Xsav(Indice_loc)
                        VAR_DataPoints(Indice).Values_SI(2, Indice_loc) = Ysav(Indice_loc)
                        VAR_DataPoints(67).Values_SI(1, Indice_loc) = Xsav(Indice_loc)
                        VAR_DataPoints(67).Values_SI(2, Indice_loc) = Tsav(Indice_loc)
                    Next

                    ' GEN_DataPoints_to_EditPoints and Actualisation_EditPoints work on the series
                    ' named by Indice. That is why Indice is switched to 67 and then to Indice-36
                    ' between the three rebuilds, each of which is marked "linear".
                    Call GEN_DataPoints_to_EditPoints()
                    Call Actualisation_EditPoints()
                    VAR_InfoProperties(Indice).Analytical_Type = "linear"

                    Indice = 67
                    Call GEN_DataPoints_to_EditPoints()
                    Call Actualisation_EditPoints()
                    VAR_InfoProperties(Indice).Analytical_Type = "linear"

                    Indice = Indice_Save
                    ' The partner series gets the same X values with every Y set to 0, so it ends
                    ' with as many points as the filtered series. ReDim Preserve can only resize
                    ' the last dimension, so the first stays 3.
                    With VAR_DataPoints(Indice - 36)
                        .NbPoints = VAR_DataPoints(Indice).NbPoints
                        ReDim Preserve .Values_SI(3, .NbPoints)
                        For Indice_loc = 1 To .NbPoints
                            .Values_SI(1, Indice_loc) = VAR_DataPoints(Indice).Values_SI(1, Indice_loc)
                            .Values_SI(2, Indice_loc) = 0
                        Next
                    End With
                    Indice = Indice - 36
                    Call GEN_DataPoints_to_EditPoints()
                    Call Actualisation_EditPoints()
                    VAR_InfoProperties(Indice).Analytical_Type = "linear"
                End If
            End If

            Navigation.Retour_DataPoints = False
            Indice = Indice_Save
        End If

        ' Frames are refreshed first. Then every graph series in the ranges 67 to 91, 102 to 103
        ' and 32 to 37 is redrawn with Indice pointing at it.
        Actualise_Frames()
        Indice = Indice_Save

        For Indice_loc = 67 To 91
            Indice = Indice_loc
            Call TPF_Lance_Graph_XY()
        Next
        For Indice_loc = 102 To 103
            Indice = Indice_loc
            Call TPF_Lance_Graph_XY()
        Next
        For Indice_loc = 32 To 37
            Indice = Indice_loc
            Call TPF_Lance_Graph_XY()
        Next

        'Cas d'un retour depuis la fenetre General_Info
        'On retransfere toutes les infos sauvees -----------------
        If Navigation.Retour_Gen_Info Or Navigation.Retour_SampleFluids Or Navigation.Retour_centriExperiment Then
            ' The working records are reloaded from the holder slot only when Godet_Nb is above 0.
            Indice_loc = CentriDAQ_Data.Godet_Nb
            If Indice_loc > 0 Then
                GEN_Info = GEN_Info_CentriDAQ(Indice_loc)
                Sample = Sample_CentriDAQ(Indice_loc)
                RefFluid = RefFluid_CentriDAQ(Indice_loc)
                NonRefFluid = NonRefFluid_CentriDAQ(Indice_loc)
                TPF_flow = TPF_Flow_CentriDAQ(Indice_loc)
            End If

            Navigation.Retour_SampleFluids = False
            Navigation.Retour_centriExperiment = False
        End If

        Indice = Indice_Save
        ' When its window is visible, the graph of the series that was current on entry is brought
        ' back to the front.
        If Indice > 0 Then
            If VAR_DisplayGraph_XY(Indice).Visible Then
                frmVAR_Graph_XY(Indice).Activate()
            End If
        End If

        Cursor.Current = System.Windows.Forms.Cursors.Default
        Navigation.Moteur = False
        Exit Sub

Erreur:
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
    End Sub

    ''' <summary>
    ''' Asks once for a base .cydx path. Then, for each active holder 0 to 5, it loads that holder's
    ''' records into the working globals and serializes them through the GENSave and TPFSave
    ''' routines into GEN_Info.SaveStringFile. It adds series 67 plus computed volume and saturation
    ''' series, and writes the holder's own file. Any save failure text collects in Error_SaveFile
    ''' and is shown in one message at the end.
    ''' </summary>
    Private Sub CentriDAQ_Save_QUARIDOR()
        'Called once the record is done in automatic mode (to save Temp file) and in manual mode (user request)
        'Called once a godet is not needed anymore (cf "Isolate_Godet")
        '------------------------------------------
        Dim SavePath
        Dim PathShort As String
        Dim message
        Dim Titre
        Dim Reponse
        Dim Dir_Save_Report As String
        Dim Dir_Save As String
        Dim i As Integer
        Dim j As Integer
        Dim Section_Tube As Double
        Dim Volume As Double
        Dim dl_Cum As Double
        Dim Sw As Double
        Dim Delta_Sw As Double
        Dim NomDataPoints As String
        Dim Error_SaveFile As String = ""

        On Error Resume Next

        'Dir_Save_Report
        If GEN_Info.Dir_Report = "" Then GEN_Info.Dir_Report = GEN_Info.Dir_Ascii
        ' When Dir_Report is empty the dialog opens in Dir_Ascii. The chosen folder is then stored
        ' in the application settings under "Settings_v8" so it is offered next time.
        With frmGEN_Main.dlgCommonDialogSave
            .InitialDirectory = GEN_Info.Dir_Report
            .FileName = ""
            .Title = "QUARIDOR File - CoreHolder_1 to 6 will be added automatically"
            .Filter = "QUARIDOR files (*.cydx)|*.cydx"
            .FilterIndex = 1

            If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                ' A name shorter than 5 characters, which is shorter than ".cydx" alone, ends the
                ' save without writing anything.
                If Len(.FileName) < 5 Then
                    Exit Sub
                End If
                SavePath = .FileName

                'ajout
                Dim directoryInfo As New System.IO.DirectoryInfo(.FileName)
                ' Built on a file path, DirectoryInfo gives the file name through Name and the
                ' containing folder through Parent, and that folder becomes the new Dir_Report.
                PathShort = directoryInfo.Name
                GEN_Info.Dir_Report = directoryInfo.Parent.FullName
                Call SaveSetting(My.Application.Info.Title, "Settings_v8", "Dir_Report", GEN_Info.Dir_Report)
                Dir_Save_Report = GEN_Info.Dir_Report
            End If
        End With
        ' Every ".cydx" is removed so a per-holder suffix can be appended. For example, "run.cydx"
        ' for an unnamed second holder gives "run_Sample_2.cydx".
        SavePath = Replace(SavePath, ".cydx", "")

        ' Inactive holders jump to OtherGodet, which only clears the text buffer.
        For i = 0 To 5
            'On sauvegarde si le HolderBase existe, qqun soit sont nom
            If Not CentriDAQ_Data.Godet_Active(i) Then GoTo OtherGodet

            'ajout fichier cydx -----------------------------------
            If GEN_Info_CentriDAQ(i).SampleName = "" Then
                GEN_Info_CentriDAQ(i).FileReport = SavePath & "_" & "Sample_" & CStr(i + 1) & ".cydx"
            Else
                Dim GEN_RadioButton_Core_Variable_Short As String
                GEN_RadioButton_Core_Variable_Short = GEN_Info_CentriDAQ(i).SampleName
                ' The sample name is passed through CleanNameFileNameForForbiddenChar before it
                ' becomes part of the file name.
                Call CleanNameFileNameForForbiddenChar(GEN_RadioButton_Core_Variable_Short)
                GEN_Info_CentriDAQ(i).FileReport = SavePath & "_" & GEN_RadioButton_Core_Variable_Short & ".cydx"
            End If
            ' When the file exists, No skips only this holder and Cancel stops the remaining
            ' holders, while files already written stay on disk.
            If System.IO.File.Exists(GEN_Info_CentriDAQ(i).FileReport) Then
                message = "the file " & GEN_Info_CentriDAQ(i).FileReport & " already exists, do you want to replace it?"
                Titre = 291
                Reponse = "report file "
                'message, Title, Reponse
                Dim Response As Object
                Response = MsgBox(message, Titre, Reponse)
                Select Case Response
                    Case MsgBoxResult.No
                        GoTo OtherGodet
                    Case MsgBoxResult.Yes
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select
            End If

            ' Dir_Save holds the working SousCategorie from before the holder record replaces
            ' GEN_Info. The file header is written with "TPF_Centri", and then Dir_Save is put
            ' back at 252, so the tube-section choice below tests that restored value.
            Dir_Save = GEN_Info.SousCategorie
            GEN_Info = GEN_Info_CentriDAQ(i)
            GEN_Info.Categorie = "Two Phase Flow"
            GEN_Info.SousCategorie = "TPF_Centri"
            Sample = Sample_CentriDAQ(i)
            RefFluid = RefFluid_CentriDAQ(i)
            NonRefFluid = NonRefFluid_CentriDAQ(i)

            TPF_flow = TPF_Flow_CentriDAQ(i)
            TPF_flow.Centri_Speed_From_Data = True

            'Save file Start
            GEN_Info.SaveStringFile = New System.Text.StringBuilder()
            GEN_Info.SaveStringFile.Clear()
            Call GENSave_Save()
            Call TPFSave_TwoPhaseFlow()
            Call GENSave_Fluid(NonRefFluid, "NonRefFluid")
            Call GENSave_Fluid(RefFluid, "RefFluid")
            Call TPFSave_TPF_flow(TPF_flow, "TPF_flow")
            GEN_Info.Categorie = "Two Phase Flow"
            GEN_Info.SousCategorie = Dir_Save
            GEN_Info.Dir_Report = Dir_Save_Report

            ' Series 67 goes into every holder file whenever it has points.
            If VAR_DataPoints(67).NbPoints > 0 Then
                NomDataPoints = "TPF_DataPoints_" & CStr(67)
                GEN_FlagOpenSave.Datapoints(67) = True
                Call GENSave_DataPoints(VAR_DataPoints(67), NomDataPoints)
            End If

            With CentriDAQ_Data
                ' Holder i owns series 68+i. An active holder whose series is empty jumps past the
                ' write call, so no file is produced for it.
                Indice_DAQ = 68 + i
                If VAR_DataPoints(Indice_DAQ).NbPoints = 0 Then GoTo OtherGodet

                ' Series 62 serves as scratch space: it is cloned from the holder series and its Y
                ' values are overwritten twice, first as volume and then as saturation.
                VAR_DataPoints(62) = CType(VAR_DataPoints(Indice_DAQ).Clone(), GEN_Definitions.Datapoints)

                Select Case GEN_Info.SousCategorie
                    Case "CentriVinci"
                        ' For the CentriVinci subcategory the section is πd²/4; for example, d =
                        ' 0.02 gives about 3.14e-4. Any other subcategory uses a section of 1, so
                        ' the volume equals the displacement.
                        Section_Tube = 3.14159265358979 * TPF_Flow_CentriDAQ(i).Centri_TubeDiameter_SI ^ 2 / 4
                    Case Else
                        Section_Tube = 1
                End Select

                'volume
                VAR_DataPoints(62).UnitY_type = "volume"
                VAR_DataPoints(62).UnitY = "cm3"
                For j = 1 To VAR_DataPoints(62).NbPoints
                    ' The displacement is the holder Y minus the Y of edit series Indice_DAQ-36 at
                    ' the same index, minus Xinit_SI(i). For example, 0.050 - 0.002 - 0.010 =
                    ' 0.038, which times a section of 1 gives 0.038.
                    dl_Cum = VAR_DataPoints(Indice_DAQ).Values_SI(2, j) - VAR_EditPoints(Indice_DAQ - 36).Values_SI(2, j)
                    Volume = (dl_Cum - .Xinit_SI(i)) * Section_Tube
                    VAR_DataPoints(62).Values_SI(2, j) = Volume
                Next

                ' The volume series is saved as series 10 for drainage or 11 for imbibition. Any
                ' other displacement type saves no volume series.
                Select Case TPF_Flow_CentriDAQ(i).DisplacementType
                    Case "drainage"
                        NomDataPoints = "TPF_DataPoints_" & CStr(10)
                        GEN_FlagOpenSave.Datapoints(10) = True
                        Call GENSave_DataPoints(VAR_DataPoints(62), NomDataPoints)
                    Case "imbibition"
                        NomDataPoints = "TPF_DataPoints_" & CStr(11)
                        GEN_FlagOpenSave.Datapoints(11) = True
                        Call GENSave_DataPoints(VAR_DataPoints(62), NomDataPoints)
                End Select

                'saturation
                VAR_DataPoints(62).UnitY_type = "saturation"
                VAR_DataPoints(62).UnitY = "frac."
                For j = 1 To VAR_DataPoints(62).NbPoints
                    dl_Cum = VAR_DataPoints(Indice_DAQ).Values_SI(2, j) - VAR_EditPoints(Indice_DAQ - 36).Values_SI(2, j)
                    Volume = (dl_Cum - .Xinit_SI(i)) * Section_Tube
                    ' Drainage gives Sw = SatInit - V/PV and imbibition gives SatInit + V/PV. For
                    ' example, SatInit 1, PV 2e-5 and V 5e-6 give 0.75 for drainage. The
                    ' pore-volume guard avoids dividing by zero.
                    If Sample_CentriDAQ(i).PoreVolume_SI > 1.0E-30 Then
                        Delta_Sw = Volume / Sample_CentriDAQ(i).PoreVolume_SI
                        Select Case TPF_Flow_CentriDAQ(i).DisplacementType
                            Case "drainage"
                                Sw = TPF_Flow_CentriDAQ(i).SatInit_SI - Delta_Sw
                            Case "imbibition"
                                Sw = TPF_Flow_CentriDAQ(i).SatInit_SI + Delta_Sw
                        End Select
                    End If
                    VAR_DataPoints(62).Values_SI(2, j) = Sw
                Next

                ' The saturation series is saved as series 60 and flagged for a linear fit before
                ' the flags section is written.
                NomDataPoints = "TPF_DataPoints_" & CStr(60)
                GEN_FlagOpenSave.Datapoints(60) = True
                Call GENSave_DataPoints(VAR_DataPoints(62), NomDataPoints)
                GEN_FlagOpenSave.SplinesFit_Linear(60) = True
                Call GENSave_FlagOpenSave()
            End With

            'gestion d'erreur sauvegarde  --------------------------------
            Call SavingGEN_Info_SaveStringFile(GEN_Info.FileReport, GEN_Info.SaveStringFile.ToString(), Error_SaveFile)
            'gestion d'erreur sauvegarde ----------------------------------
OtherGodet:
            GEN_Info.SaveStringFile.Clear()
        Next
        If Error_SaveFile = "" Then
            MsgBox("Quaridor file(s) saved")
        Else
            MsgBox("Error while saving QUARIDOR file(s)" + vbCrLf + Error_SaveFile)
        End If
        ' The status bar is cleared and DoEvents lets the form repaint before returning.
        CType(frmGEN_Main.sbStatusBar.Items.Item(0), System.Windows.Forms.ToolStripStatusLabel).Text = ""
        Application.DoEvents()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Queries LitGodet for holders 1 to 6 and stores each altitude in channels 1 to 6. It keeps
    ''' the time fields and speed from the reply with the largest TNow and stores that speed in
    ''' channel 7. On later passes it records only after DAQ.Period_Display_SI has elapsed, and
    ''' Var_loop(0).Flag_End tells the caller whether a point was added.
    ''' </summary>
    Private Sub CentriDAQ_Lecture_Vinci_dll()
        On Error Resume Next

        Dim Jour_Old As Integer
        Dim Mois_Old As Integer
        Dim Annee_Old As Integer
        Dim Heure_Old As Integer
        Dim Minute_Old As Integer
        Dim Seconde_Old As Integer
        Dim MilliSeconde_Old As Integer
        Dim vitesse_Old As Double
        Dim TNow_Old As Double
        Dim Indice_questionDAQ As Integer
        Dim TNow_save As Double = 0
        'Lecture des data sur les 6 godets
        For Indice_questionDAQ = 1 To 6 'nb of holders !!
            'Appel de la dll
            Call LitGodet(Indice_questionDAQ, TNow, Jour, Mois, Annee, Heure, Minute_Renamed, Seconde, MilliSeconde, vitesse, altitude)
            ' Each altitude is stored whatever its timestamp, converted from mm to m; for example,
            ' 12 mm becomes 0.012.
            Channel(Indice_questionDAQ).Value_SI = altitude / 1000 'm

            'on recupere la valeur la plus recente
            If TNow > TNow_save Then
                TNow_save = TNow
                TNow_Old = TNow
                Jour_Old = Jour
                Mois_Old = Mois
                Annee_Old = Annee
                Heure_Old = Heure
                Minute_Old = Minute_Renamed
                Seconde_Old = Seconde
                MilliSeconde_Old = MilliSeconde
                vitesse_Old = vitesse
            End If
        Next Indice_questionDAQ

        TNow = TNow_Old
        Jour = Jour_Old
        Mois = Mois_Old
        Annee = Annee_Old
        Heure = Heure_Old
        Minute_Renamed = Minute_Old
        Seconde = Seconde_Old
        MilliSeconde = MilliSeconde_Old
        vitesse = vitesse_Old

        'on met la vitesse la plus a jour
        Channel(7).Value_SI = vitesse * Factor_Unit("speed", "rpm")

        If Jour = 0 Then
            lblDisplay_Memory.Visible = True
            lblDisplay_Memory.Text = "no data sent by centri"
            'aucun jour n'existe
            Var_loop(0).Flag_End = True
            Exit Sub
        End If
        With Var_loop(0)
            .T_SI = SystemTime_SI()
            ' On the first pass, time zero becomes the latest TNow, which is in OLE Automation
            ' days (the Date.FromOADate format). It is copied into all six holder records.
            If DAQ.Display_PremierPassage Then 'si que premier passage
                Temps_Zero_Jour = TNow
                DAQ.Display_Temps_Zero = Temps_Zero_Jour
                GEN_Info.Date_Temps_Zero = Date.FromOADate(Temps_Zero_Jour)

                'sauvegarde temps_zero pour les godets actifs
                Dim numero_godet As Integer
                For numero_godet = 0 To 5
                    GEN_Info_CentriDAQ(numero_godet).Date_Temps_Zero = GEN_Info.Date_Temps_Zero
                Next numero_godet

                ' Graphs of series 68 to 73, 32 to 37, 74 to 79, 80 to 85 and 67 that show X as
                ' "date" are switched to "hour" and redrawn.
                For numero_godet = 0 To 5
                    Indice = 68 + numero_godet
                    With VAR_InfoGraph_XY(Indice)
                        If .UnitX = "date" Then
                            .UnitX = "hour"
                            Call TPF_Lance_Graph_XY()
                        End If
                    End With
                    Indice = 32 + numero_godet
                    With VAR_InfoGraph_XY(Indice)
                        If .UnitX = "date" Then
                            .UnitX = "hour"
                            Call TPF_Lance_Graph_XY()
                        End If
                    End With
                    Indice = 74 + numero_godet
                    With VAR_InfoGraph_XY(Indice)
                        If .UnitX = "date" Then
                            .UnitX = "hour"
                            Call TPF_Lance_Graph_XY()
                        End If
                    End With
                    Indice = 80 + numero_godet
                    With VAR_InfoGraph_XY(Indice)
                        If .UnitX = "date" Then
                            .UnitX = "hour"
                            Call TPF_Lance_Graph_XY()
                        End If
                    End With
                Next numero_godet


                Indice = 67
                With VAR_InfoGraph_XY(Indice)
                    If .UnitX = "date" Then
                        .UnitX = "hour"
                        Call TPF_Lance_Graph_XY()
                    End If
                End With
                .T_start = DAQ.Display_Temps_Zero
                DAQ.Display_PremierPassage = False
                Var_loop(0).Flag_End = False
            Else
                'on verifie si ok
                If .T_SI - .T_start < DAQ.Period_Display_SI Then
                    Var_loop(0).Flag_End = True
                    Exit Sub

                Else  'c'est ok
                    .T_start = .T_SI
                    Var_loop(0).Flag_End = False
                End If
            End If
        End With
        'temps actuel RElatif
        DAQ.RecordTime_SI = DateDiff(DateInterval.Second, Date.FromOADate(Temps_Zero_Jour), Date.FromOADate(TNow))
        ' Display_Nb is the single point count for all seven channels, so their series always grow
        ' to the same length.
        DAQ.Display_Nb = DAQ.Display_Nb + 1
        For Indice_questionDAQ = 1 To 7
            ' Each channel writes into the series given by its I_Data_Display.
            With VAR_DataPoints(Channel(Indice_questionDAQ).I_Data_Display)
                .NbPoints = DAQ.Display_Nb
                ReDim Preserve .Values_SI(3, .NbPoints)
                .Values_SI(1, .NbPoints) = DAQ.RecordTime_SI
                .Values_SI(2, .NbPoints) = Channel(Indice_questionDAQ).Value_SI
            End With
        Next
    End Sub

    ''' <summary>
    ''' Pauses scanning, writes the whole project twice to the temp folder (once under the project
    ''' name and once with a "Save_Copy_" prefix), and then resumes. On any error, a message is
    ''' shown unless the error number is 32755, and the pause, timer, cursor and frame colour are
    ''' restored.
    ''' </summary>
    Private Sub CentriDAQ_Sauvegarde()
        'sauvegarde du travail dans le repertoire temp
        'On sauvegarde les save files et save CC

        On Error GoTo Erreur

        'reset 
        GEN_Info.SaveStringFile = New System.Text.StringBuilder()
        GEN_Info.SaveStringFile.Clear()

        Dim CurrentDirectory As String
        Dim PathDirTemp As String
        Dim TempPathFile As String
        Dim BackgroundColor_save As System.Drawing.Color

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        BackgroundColor_save = FrameFile_recording.BackColor
        FrameFile_recording.BackColor = System.Drawing.Color.Lime
        Me.Refresh()

        ' The timer is stopped and the pause flag set so that no scan runs while the buffer is
        ' being built.
        DAQ.Display_Run = True
        DAQ.Display_Pause = True
        DAQ.Display_Reset = False
        tmrScan.Enabled = False
        CurrentDirectory = IO.Directory.GetCurrentDirectory
        PathDirTemp = GetTemporyFolderPath()

        ToolTip1.SetToolTip(lbl_Temp, PathDirTemp)

        'save du projet
        If GEN_Info.NomProjetShort = "" Or GEN_Info.NomProjetShort = Nothing Then
            GEN_Info.NomProjetShort = "AutoSave_NewProject"
        End If
        TempPathFile = System.IO.Path.Combine(PathDirTemp, GEN_Info.NomProjetShort)
        Call GENSave_Save()
        ' Both copies are serialized with the same call order. The buffer is cleared between them
        ' so the second file does not repeat the first file's text.
        Call Select_Save_TPF()
        Call GENSave_FlagOpenSave()
        frmGEN_Main.Text = GEN_Info.NomProjet
        Navigation.Modif = False


        Call SavingGEN_Info_SaveStringFile(TempPathFile, GEN_Info.SaveStringFile.ToString(), "")
        'gestion d'erreur sauvegarde ----------------------------------

        GEN_Info.SaveStringFile.Clear()

        'gestion d'erreur sauvegarde  --------------------------------
        TempPathFile = System.IO.Path.Combine(PathDirTemp, "Save_Copy_" & GEN_Info.NomProjetShort)
        Call GENSave_Save()
        Call Select_Save_TPF()
        Call GENSave_FlagOpenSave()
        Call SavingGEN_Info_SaveStringFile(TempPathFile, GEN_Info.SaveStringFile.ToString(), "")
        GEN_Info.SaveStringFile.Clear()

        DAQ.Display_Run = True
        DAQ.Display_Pause = False
        DAQ.Display_Reset = False
        tmrScan.Enabled = True
        ' Restores the working directory captured before the save.
        ChDir(CurrentDirectory)

        Cursor.Current = System.Windows.Forms.Cursors.Default
        FrameFile_recording.BackColor = BackgroundColor_save
        Me.Refresh()

        Exit Sub
Erreur:
        If Err.Number <> 32755 Then
            MsgBox("impossible to open the Temp file for automatic recording")
        End If
        FileClose(1)
        DAQ.Display_Pause = False
        tmrScan.Enabled = True
        Cursor.Current = System.Windows.Forms.Cursors.Default
        FrameFile_recording.BackColor = BackgroundColor_save
        Exit Sub
    End Sub


End Class
