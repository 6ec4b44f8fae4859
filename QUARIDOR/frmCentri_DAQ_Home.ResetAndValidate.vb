' Resets a centrifuge acquisition run, copies the form's settings into the DAQ and CentriDAQ_Data
' records, and loads a speed series from a file. The GEN_ helpers are called with no argument
' after GEN_Definitions.Indice is set, so that shared index selects which data series they work
' on. Both public routines end by calling CentriDAQ_Moteur once all their fields are set. Option
' Compare Text makes every string comparison here case-insensitive, including the unit checks and
' the "CentriDAQ" case.
Option Compare Text

Partial Class frmCentri_DAQ_Home
    Inherits System.Windows.Forms.Form

    Public Sub DAQ_RAZTemps()
        ' Indice is a shared global that the loops below overwrite. It is saved here and restored
        ' before CentriDAQ_Moteur, so the caller's index comes back unchanged.
        Dim Indice_Save As Integer = GEN_Definitions.Indice

        DAQ.Demo = 0
        ' The previous zero time and point count are kept in the _Save fields before Display_Nb is
        ' cleared.
        DAQ.Display_Temps_Zero_Save = DAQ.Display_Temps_Zero
        DAQ.Display_Nb_Save = DAQ.Display_Nb
        DAQ.Display_Nb = 0
        CentriDAQ_Data.Last_Recording_SI = 0
        CentriDAQ_Data.New_Step_Nb = 1
        CentriDAQ_Data.New_Step_Time(1) = 0

        ' Series 32 to 37 (six series) are emptied and set back to a linear analytical type.
        GEN_Definitions.Indice = 32
        Do While GEN_Definitions.Indice <= 37
            GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints = 0
            GEN_Efface_GraphData()
            GEN_DataPoints_to_EditPoints()
            GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type = "linear"
            GEN_Definitions.Indice = GEN_Definitions.Indice + 1
        Loop

        ' The range 67 to 91 (25 series) includes series 67, which cmd_Load_speed fills, and
        ' series 68 to 73, which Validate_Renamed reads for the six cups.
        GEN_Definitions.Indice = 67
        Do While GEN_Definitions.Indice <= 91
            GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints = 0
            GEN_Efface_GraphData()
            GEN_DataPoints_to_EditPoints()
            GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type = "linear"
            GEN_Definitions.Indice = GEN_Definitions.Indice + 1
        Loop

        GEN_Definitions.Indice = 102
        GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints = 0
        GEN_Efface_GraphData()
        GEN_DataPoints_to_EditPoints()
        GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type = "linear"

        Anot.Nb = 0
        ' ReDim without Preserve drops all annotations. Each array keeps upper bound 1, which
        ' matches Nb = 0.
        ReDim Anot.Ipt(1)
        ReDim Anot.X_SI(1)
        ReDim Anot.Text(1)

        ' Upper bound 5 gives one slot for each cup index 0 to 5 used in Validate_Renamed.
        ReDim CentriDAQ_Data.Index_Cor(5)

        GEN_Definitions.Indice = Indice_Save
        CentriDAQ_Moteur()
        ' This flag is set only after CentriDAQ_Moteur has run on the cleared data.
        DAQ.Display_PremierPassage = True
    End Sub

    Public Sub Validate_Renamed()
        Dim Value_SI As Double
        Dim I As Integer
        Dim Error2 As String
        Dim SaveFileFlag As Boolean = False

        '******* Entrées erronées ************************
        On Error Resume Next
        ' Showing the form (Flag_Initialization) activates it, and Mono then validates its first box before
        ' Actualise_Frames has filled the boxes: nothing is read back from them then.
        If Navigation.Flag_Initialization Then Exit Sub

        ' Under On Error Resume Next, a failing statement such as CInt on empty text is skipped,
        ' and that field keeps its previous value.
        Navigation.Modif = True
        If Navigation.Feuille_Visible(FORM_GEN_EDITINFO) Then
            frmGEN_Infos.Close()
        End If
        If Navigation.Feuille_Visible(FORM_TPF_SAMPLE_PROPERTIES) Then
            frmTPF_SampleFluids.Close()
        End If
        If Navigation.Feuille_Visible(FORM_TPF_Exper_Type) Then
            frmTPF_Exper_Type.Close()
        End If

        With DAQ
            .Period_Display_U = cboUnit_Period.Text
            If .Period_Display_U = "" Then .Period_Display_U = "s"
            ' TryParse leaves the stored period unchanged when the text is not a number. A valid
            ' entry is multiplied by the factor for the chosen unit.
            If Double.TryParse(txtPeriod_asked.Text, Value_SI) Then .Period_Display_SI = Value_SI * Factor_Unit("time", .Period_Display_U)
            If FrameAveraging.Visible Then
                .DAQ_AverageNb = CInt(txtDAQAverage.Text)
                .Period_Average_On = CBool(CheckPeriod_Average.CheckState)
                .Period_Average_U = cboUnit_Period_Average.Text
                .Period_CTR_DAQ = CBool(CheckPeriod_Avgerage_CTR.CheckState)
                If .Period_Average_U = "" Then .Period_Average_U = "s"
                If Double.TryParse(txtPeriod_Average.Text, Value_SI) Then .Period_Average_SI = Value_SI * Factor_Unit("time", .Period_Average_U)
            End If
            ' The timer takes milliseconds and is capped at one minute. For example, 0.5 s gives
            ' 500 ms, and 120 s gives 60000 ms.
            If DAQ.Period_Display_SI < 60 Then
                tmrScan.Interval = CInt(1000 * DAQ.Period_Display_SI)
            Else
                tmrScan.Interval = CInt(1000 * 60)
            End If

            .TimeWindow = CBool(checkTimeWindow.CheckState)
            ' The window is converted with the display period's unit, because it has no unit box
            ' of its own.
            If Double.TryParse(txtTimeWindow.Text, Value_SI) Then .TimeWindow_SI = Value_SI * Factor_Unit("time", .Period_Display_U)

            .RecordTime_U = cboUnit_Duration.Text
            If .RecordTime_U = "" Then .RecordTime_U = "s"
            ' CInt rounds the parsed value: "12.6" becomes 13.
            .Display_Nb_Total = CInt(Double.Parse(txtMaxPoints_Display.Text))

        End With

        With CentriDAQ_Data

            '**** Partie Entrées-Sortie ***************************
            .X_U = cboX_U.Text
            If .X_U = "" Then .X_U = "cm"
            .Vol_U = cboVol_U.Text
            If .Vol_U = "" Then .Vol_U = "cm3"
            .Sat_U = cboSat_U.Text
            If .Sat_U = "" Then .Sat_U = "frac."
            .Pc_U = cboPc_U.Text
            If .Pc_U = "" Then .Pc_U = "mbar"
            For I = 0 To 5
                Indice_DAQ = 68 + I
                .Godet_Active(I) = CBool(CheckSample_Active(I).CheckState)
                Select Case GEN_Info.SousCategorie
                    Case "CentriDAQ"
                        Channel(I + 1).Actif = .Godet_Active(I)
                End Select

                .Xinit_Auto(I) = CBool(CheckDAQ_xInit_auto(I).CheckState)
                If (.Xinit_Auto(I) = True) Then
                    ' If the cup is inactive or its series is empty, Xinit_SI keeps its previous
                    ' value.
                    If VAR_EditPoints(Indice_DAQ).NbPoints > 0 And .Godet_Active(I) = True Then
                        .Xinit_SI(I) = VAR_EditPoints(Indice_DAQ).Values_SI(2, 1)
                    End If

                Else
                    If Double.TryParse(txtDAQ_xInit(I).Text, Value_SI) Then .Xinit_SI(I) = Value_SI * Factor_Unit(X_Unit_Type, .X_U)
                End If
            Next

            ' Pc is recomputed only when Flag_Speed_DAQ is False, and only while acquisition is
            ' stopped or paused.
            If Flag_Speed_DAQ = False Then
                .Speed_SI = Double.Parse(txtspeed.Text) * Factor_Unit("speed", .Speed_U)
                If DAQ.Display_Run = 0 Or DAQ.Display_Pause = True Then
                    For I = 0 To 5
                        If .Godet_Active(I) Then
                            ' Each cup's objects are copied into the shared globals that
                            ' PcCentri_Calcul_Parameters uses.
                            TPF_flow = TPF_Flow_CentriDAQ(I)
                            Sample = Sample_CentriDAQ(I)
                            RefFluid = RefFluid_CentriDAQ(I)
                            NonRefFluid = NonRefFluid_CentriDAQ(I)

                            ' Error2 is cleared for each cup, so an earlier cup's message does not
                            ' block this one.
                            Error2 = Nothing
                            PcCentri_Calcul_Parameters(Error2)
                            TPF_Flow_CentriDAQ(I) = TPF_flow ' the cup keeps the radii its Pc uses
                            If Error2 = vbNullString Then
                                ' If an error message was returned, Pc_SI(I) keeps its old value.
                                DAQ_Centri_calcul_Pc(.Speed_SI, .Pc_SI(I))
                            End If
                        End If
                    Next
                End If
            End If

            If Double.TryParse(TxtStabilization.Text, Value_SI) Then .Stabilization_SI = Value_SI * Factor_Unit("saturation", .Sat_U)

            ' Stab_Duree_U is not read from the form here; its stored unit is used as it is.
            If Double.TryParse(txtStab_Duree.Text, Value_SI) Then .Stab_Duree_SI = Value_SI * Factor_Unit("time", .Stab_Duree_U)

            .Recording_Auto_U = cboUnit_Autorecord.Text
            If .Recording_Auto_U = "" Then .Recording_Auto_U = "min"
            If Double.TryParse(TxtAutoRecord.Text, Value_SI) Then .Recording_Auto_SI = Value_SI * Factor_Unit("time", .Recording_Auto_U)

        End With

        Actualise_Format()

        CentriDAQ_Moteur()
        ' Activating an MDI child validates its active box again (Mono): the flag keeps that
        ' validation from coming back here.
        Navigation.Flag_ActualiseFrames = True
        Activate()
        Navigation.Flag_ActualiseFrames = False
    End Sub

    Private Sub cmd_Load_speed_Click(sender As Object, e As EventArgs) Handles cmd_Load_speed.Click
        ' This exit stops the handler from running during the Activate call at the end of
        ' Validate_Renamed.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        GEN_Definitions.Indice = 67
        VAR_DisplayGraph_EditPoints(GEN_Definitions.Indice).Visible = True
        GEN_Lance_LoadData()

        ' Indice is set again after the load, so the following calls act on series 67 whatever
        ' value the load left in it.
        GEN_Definitions.Indice = 67
        If VAR_DataPoints(GEN_Definitions.Indice).NbPoints > 0 Then
            GEN_DataPoints_to_EditPoints()
            Actualisation_EditPoints()
            VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type = "linear"
        End If
    End Sub

End Class
