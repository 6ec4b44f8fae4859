' Holds the global DarcyCap selection routines. After a recording, each recorded channel's data is
' copied into a graph slot, chosen by a stored link or by measure type, and then fitted. The other
' routines handle save, graph-menu and default-value requests by refreshing forms and running the
' defaults in order.
Option Compare Text
Option Strict Off
Option Explicit On

Module DarcyCap_Selection
    'interface graphique Darcy Cap 
    'toutes les routine de selection globales

    Public Sub Select_Retour_DAQ_EndRecord_DarcyCap()

        ' On Error Resume Next skips any failing statement and carries on, so one bad channel does
        ' not stop the loop.
        On Error Resume Next
        Dim i_Data As Integer
        Dim NbData As Integer

        Dim ch As Integer
        Dim s_Measure As String
        Dim ind As Integer

        For ch = 1 To DAQ.Total_NumberChannels
            i_Data = Channel(ch).I_Data_Record
            NbData = VAR_DataPoints(i_Data).NbPoints
            If NbData < 1 Or Not Channel(ch).Record Then Continue For '*ICodeMesure

            ' Row 3, column 1 of the recorded data holds the link to a target slot. Without one,
            ' temperature maps to 102, mass to 32 and pressure to 9, compared ignoring case; any
            ' other type gives 0 and is skipped.
            If VAR_DataPoints(i_Data).Values_SI(3, 1) > 0 Then
                ind = CInt(VAR_DataPoints(i_Data).Values_SI(3, 1))
            Else
                '*ICodeMesure
                s_Measure = Channel(ch).TypeMeasure

                ind = 0
                If s_Measure = "temperature" Then ind = 102
                If s_Measure = "mass" Then ind = 32
                If s_Measure = "pressure" Then ind = 9

            End If

            If ind <> 0 Then
                Indice = ind
                With VAR_DataPoints(Indice)
                    ' The target is filled only when empty, and the link is then stored both ways.
                    ' For example, recorded slot 150 copied to slot 32 leaves 150 in the target
                    ' and 32 in the source, so a later call reuses slot 32.
                    If .NbPoints < 1 Then
                        ReDim .Values_SI(3, NbData)
                        .NbPoints = NbData
                        .Values_SI = CType(VAR_DataPoints(i_Data).Values_SI.Clone, Double(,))
                        .Values_SI(3, 1) = i_Data
                        VAR_DataPoints(i_Data).Values_SI(3, 1) = Indice
                    End If
                End With

                GEN_DataPoints_to_EditPoints()
                Actualisation_EditPoints()
                ' Indice stays set to this target, and the fit type is forced to linear before
                ' fitting.
                VAR_InfoProperties(Indice).Analytical_Type = "linear"

                GEN_CalculFit_Fit()

            End If
        Next

        'Affichage des variables calculées
        frmDarcyCap_Home.DarcyCap_Moteur()
    End Sub

    Public Sub Select_Save_DarcyCap()
        'sauver dans frmSave ..._SaveAs ..._EditName 

        If DAQ.Record_Record Then Select_Retour_DAQ_EndRecord_DarcyCap()

        ' The forms are refreshed only when form 107 is visible and Flag_SaveAs is set.
        If Navigation.Feuille_Visible(107) And Navigation.Flag_SaveAs Then
            frmDarcyCap_DAQhome.DAQ_Init_Feuille()
            frmDarcyCap_DAQhome.Actualise_Frames()
        End If

    End Sub

    Public Sub Select_Retour_LEDUnload_DarcyCap()
        If Navigation.Feuille_Visible(56) Then
            frmDarcyCap_GraphTable_Selection.Actualise_Frames()
        End If
    End Sub

    Public Sub Select_MnuDisplayGraph_DarcyCap()
        'Form Menu --> GRAPHES

        'Ouverture de la feuille de sélection
        Navigation.Flag_Initialization = True
        frmDarcyCap_GraphTable_Selection.Show()
        Navigation.Flag_Initialization = False

        'Initialisation des images de graphes
        frmDarcyCap_GraphTable_Selection.Actualise_Frames()
        frmDarcyCap_GraphTable_Selection.Activate()
    End Sub

    Public Sub Select_ValeursParDefault_DarcyCap()

        ' The index limit is set before the general defaults run; TPF_Fonction_Name fills slots up to 271.
        GEN_IndexMax = 271
        GEN_ValeursParDefault()
        ValeursParDefault_TPF()

        ValeursParDefault_DAQ()

        DarcyCap_ValeursParDefaut()


    End Sub

End Module
