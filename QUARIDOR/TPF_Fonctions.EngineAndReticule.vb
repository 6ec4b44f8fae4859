' Holds the TPF recalculation engine, a reticle handler and a helper that builds cumulative-volume
' optimisation points. TPF_Moteur reads the change flags in GEN_Defaut.Navigation in a fixed
' order: TeeChart edits, rock properties, fit requests, moved points, sample and fluids,
' experiment type and bloc times, then returned data points. Each block recomputes only what
' depends on that change and clears its flag. It then refreshes forms, tables and graphs and
' restores focus. All routines share the global GEN_Definitions.Indice as the implicit "current
' variable" for the routines they call, so they set it before each call and restore it afterwards.
' Option Compare Text makes the string tests and string Select Case branches case-insensitive.
Option Compare Text
Imports System.Math
Partial Public Module TPF_Fonctions

    '----------------------------------------------------------------------------------
    '       TPF_Moteur
    '-------------------------------------------------------------------------------------
    Public Sub TPF_Moteur()


        ' Keeps the Indice found on entry. Many called routines and For loops below rewrite the
        ' global GEN_Definitions.Indice, so the engine puts this value back after each such block.
        Dim LocalI As Integer
        Dim I As Integer                ' indice
        Dim J As Integer                ' indice
        ' In this routine it only holds the upper bound of the sensor-pressure index loop,
        ' computed from Psensor_Max.
        Dim Nb_Ech As Integer           ' Nb d'echantillons pour le lissage
        ' Each block writes a context prefix here before calling the correction routines, which
        ' receive it as their message argument.
        Dim Warning_Message As String = ""

        ' Every Exit Sub in this routine resets the cursor to Default and clears Navigation.Moteur
        ' before leaving, as the normal end of the routine does.
        Cursor.Current = Cursors.WaitCursor
        LocalI = GEN_Definitions.Indice

        '-----------------------------------------------------------------------------------------------
        ' on est dans le moteur
        '-----------------------------------------------------------------------------------------------
        GEN_Defaut.Navigation.Moteur = True
        '---------------------------------------------------------------------------------------------------------
        ' --- definition des noms des variables
        '---------------------------------------------------------------------------------------------------------
        TPF_Fonction_Name()               ' definition des noms des variables
        ' Names and captions are refreshed on every run, before any early exit, so even the
        ' TeeChart-only path sees current labels.
        TPF_Fonction_GraphCaptions()      ' definition des captions des diagrammes

        '-----------------------------------------------------------------------------------------------
        ' --- calcul des flags: on verifie si certaines variables ne sont pas modifiees
        '-----------------------------------------------------------------------------------------------

        '  modification avec TeeChart: comme les variables ne dependent pas d'autres variables, il faut uniquement reactualiser la feuille et les graphes
        If GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = True Then
            ' A TeeChart edit only needs the edit-points graphs relaunched, so the whole
            ' recalculation and form refresh is skipped.
            GEN_Gestion_Graphs.GEN_Lance_Graph_EditPoints()
            GEN_Defaut.Navigation.Moteur = False
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        '  Modification des proprietes de la roche
        If GEN_Definitions.Indice = 96 Or GEN_Definitions.Indice = 97 Then

            ' For indices 96 and 97, returned data points first rebuild the KPhi edit points. The
            ' flag is then assigned, not just raised: it ends up False when neither
            ' Retour_DataPoints nor Modif is set, even if an earlier step had set it.
            If GEN_Defaut.Navigation.Retour_DataPoints = True Then
                TPF_Calcul_EditPts_KPhi()
            End If
            GEN_Defaut.Navigation.Modif_SampleFluids = GEN_Defaut.Navigation.Retour_DataPoints Or GEN_Defaut.Navigation.Modif

        End If

        '  on a lance un Fit
        If GEN_Defaut.Navigation.Fit_Asked = True Then
            ' The fit runs once per request because the flag is cleared right after it.
            GEN_Gestion_Fit.GEN_CalculFit_Fit()
            GEN_Defaut.Navigation.Fit_Asked = False
        End If

        '  on a deplace un point (gravity)
        If GEN_Defaut.Navigation.Flag_Move_Pts = True Then
            ' Moving a point on the gravity graph reruns the optimisation refresh before the
            ' property blocks below.
            TPF_Actualisation_TPF_Optim()
        End If

        '-----------------------------------------------------------------------------------------------
        ' --- Calcul des variables liées au fluide si les proprietes ont ete modifiees
        ' On recalcule toujours bulk density sec donc si les parametres de la roche changent il faut recalculer la table
        '-----------------------------------------------------------------------------------------------
        If GEN_Defaut.Navigation.Modif_SampleFluids = True Then

            Warning_Message = "sample or fluids properties have been modified: "

            'calcul des proprietes des fluides, corrections de volume, de debit et de pression
            TPF_Calcul_Sample_Properties()                  ' calcul des proprietes de la roche
            ' Sample properties are computed before the top/bottom values and before the
            ' Sw-from-RI curves, which are rebuilt with the new properties.
            TPF_Calcul_TopBottom()

            ' The Sw curves from RI are only recomputed when variable 155 holds data points.
            ' Otherwise there is nothing to rebuild.
            If GEN_Defaut.VAR_DataPoints(155).NbPoints > 0 Then
                TPF_Calcul_EditPts_Sw_from_RI()   ' on recalcule avec les nouvelles proprietes (porosite a la fin)
            End If

            ' corrections de pression (on ne calcule pas cette variable pour l'instant, car elle depend du type d'experience)
            Select Case TPF_flow.ExperimentType
                ' Only gravity and centri experiments get pressure corrections here. Any other
                ' ExperimentType leaves the pressure data untouched in this block.
                Case "gravity"
                    TPF_Modif_Corrections_RawData_Pressure(Warning_Message)
                Case "centri"
                    ' For the centrifuge the order is: parameters, then pressure corrections, then
                    ' conversion of speed points to Pc, then averaged Pc versus saturation.
                    PcCentri_Calcul_Parameters(Warning_Message)
                    TPF_Modif_Corrections_RawData_Pressure(Warning_Message)
                    Call PcCentri_Points_Speed_to_Pc(Warning_Message, False)
                    If PcCentri.AskedCalculation = True Then
                        If Warning_Message <> "" Then
                            MsgBox(Warning_Message)
                            GEN_Defaut.Navigation.Moteur = False
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If
                    End If
                    ' A separate local receives the Pc_sat_moyen message, so nothing it writes
                    ' reaches Warning_Message or is shown.
                    Dim Warning As String = ""
                    PcCentri_Points_Pc_sat_moyen(Warning)
            End Select
            ' Cleared only after the whole block succeeds, so the recalculation does not repeat on
            ' the next engine call.
            GEN_Defaut.Navigation.Modif_SampleFluids = False
        End If

        ' Restores the entry index after the routines above, which may have changed it.
        GEN_Definitions.Indice = LocalI   ' node des graphes et les feuilles entrees seront traites
        '-----------------------------------------------------------------------------------------------
        ' --- Simulation: calcule toutes les donnees et les proprietes et les données pour lancer dans centriweb ou trucchose
        '-----------------------------------------------------------------------------------------------
        If GEN_Defaut.Navigation.Modif_ExperimentType = True Or GEN_Defaut.Navigation.Modif_bloctimes = True Then

            Warning_Message = "experiment type, parameters or bloctimes have been modified: "

            'calcul des corrections (qvol et pression)
            TPF_Modif_Corrections_RawData_QVol(Warning_Message)
            ' Flow-rate corrections come before pressure corrections whenever the experiment type
            ' or bloc times change.
            TPF_Modif_Corrections_RawData_Pressure(Warning_Message)

            ' Any stored "PorousPlate" heterogeneity is first reset to homogeneous. Only the
            ' PorousPlate experiment branch below can set it back.
            If GEN_Defaut.Sample.Heterogeneity = "PorousPlate" Then     ' n'existe plus
                GEN_Defaut.Sample.Heterogeneity = "homogeneous"
            End If

            Select Case TPF_flow.ExperimentType
                Case "centri"
                    ' With speed correction on, the speed-to-Pc conversion and the averaged Pc are
                    ' skipped for the centrifuge.
                    If TPF_Defaut.KrCentri.Speed_Correction = False Then
                        Call PcCentri_Points_Speed_to_Pc(Warning_Message, False)
                        If PcCentri.AskedCalculation = True Then
                            If Warning_Message <> "" Then
                                MsgBox(Warning_Message)
                                GEN_Defaut.Navigation.Moteur = False
                                Cursor.Current = Cursors.Default
                                Exit Sub
                            End If
                        End If

                        Dim Warning As String = ""
                        PcCentri_Points_Pc_sat_moyen(Warning)
                    End If
                Case "PorousPlate"                                      ' n'existe plus
                    ' The "one plate" and "two plates" types zero both resistances and mark the
                    ' sample PorousPlate. Any other type also zeroes them, keeps the sample
                    ' homogeneous and empties the data points of variables 96 and 97.
                    Select Case TPF_Defaut.TPF_flow.PorousPlate_Type
                        Case "one plate", "two plates"
                            TPF_Defaut.TPF_flow.Resistance_In_SI = 0
                            TPF_Defaut.TPF_flow.Resistance_Out_SI = 0
                            GEN_Defaut.Sample.Heterogeneity = "PorousPlate"
                        Case Else
                            GEN_Defaut.Sample.Heterogeneity = "homogeneous"

                            ' on efface le nombre de points et les valeurs
                            TPF_Defaut.TPF_flow.Resistance_In_SI = 0
                            TPF_Defaut.TPF_flow.Resistance_Out_SI = 0
                            ' The loop drives the global Indice because
                            ' GEN_DataPoints_to_EditPoints takes no index argument and works on
                            ' the current one.
                            GEN_Definitions.Indice = 96
                            While GEN_Definitions.Indice <= 97
                                GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints = 0
                                GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_SI = Nothing
                                GEN_Fonctions.GEN_DataPoints_to_EditPoints()
                                GEN_Definitions.Indice = GEN_Definitions.Indice + 1
                            End While
                    End Select

                    For GEN_Definitions.Indice = 96 To 97
                        TPF_Calcul_EditPts_KPhi()
                    Next

                    Call TPF_Calcul_Sample_Properties()

                    ' Copies the heterogeneity decided above into the simulation settings after
                    ' the sample properties have been recomputed.
                    TPF_Defaut.TPF_Simul.Heterogeneity = GEN_Defaut.Sample.Heterogeneity  ' on met à jour
            End Select

            ' Both flags are cleared together, whichever of them triggered the block.
            GEN_Defaut.Navigation.Modif_ExperimentType = False
            GEN_Defaut.Navigation.Modif_bloctimes = False
        End If

        GEN_Definitions.Indice = LocalI

        '-----------------------------------------------------------------------------------------------
        ' --- Calcul des variables de sortie
        '-----------------------------------------------------------------------------------------------
        If GEN_Defaut.Navigation.Retour_DataPoints = True Then

            Select Case GEN_Definitions.Indice
                ' Once variable 66 has points, the external pressure is no longer treated as
                ' constant.
                Case 66     ' pression de sortie nulle
                    If GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints > 0 Then
                        TPF_Defaut.TPF_flow.ExternalPressure_Constant = False
                    End If
            End Select


            I = GetNumberComposite()

            Select Case GEN_Definitions.Indice
                Case 1, 109, 202 To 271    ' pression de capillarité
                    ' For a heterogeneous Pc sample, CapPressure.Nul is cleared only when each
                    ' composite curve 202 to 202+I-1 has points. Example: I = 3 with points in 202
                    ' and 203 only gives J1 = 2, which is not 3, so Nul is left as it is.
                    If GEN_Defaut.Sample.Heterogeneity_Pc = True And I > 0 Then    ' echantillon heterogene de Pc
                        Dim J1 As Integer = 0
                        For J = 0 To I - 1
                            If GEN_Defaut.VAR_DataPoints(202 + J).NbPoints > 0 Then J1 = J1 + 1
                        Next J
                        If J1 = I Then
                            TPF_Defaut.CapPressure.Nul = False
                        End If
                    Else
                        If GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints > 0 Then
                            TPF_Defaut.CapPressure.Nul = False
                        End If
                    End If
                Case 10 To 18, 25 To 27     ' production d'effluent, volume d'effluent, saturation globale
                    ' Values_SI(1,1) is the first abscissa. A first point after about t = 0, while
                    ' the ASCII form is visible, triggers only an advisory message, and the
                    ' correction still runs.
                    If GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_SI(1, 1) > 0.0000000001 And GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_ASCII) Then
                        Warning_Message = "warning: it is recommended to have a first point at t=0 to display all the effluent properties"
                        MsgBox(Warning_Message)
                    End If
                    ' Effluent, volume or saturation edits only redo the flow-rate corrections.
                    ' Pressure corrections are left for the pressure cases.
                    Warning_Message = "flow rate or volume experimental data have been modified: "
                    TPF_Modif_Corrections_RawData_QVol(Warning_Message)

                Case 9, 65, 66          ' pression
                    ' Same first-point check as for production, followed by pressure corrections
                    ' only.
                    If GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_SI(1, 1) > 0.0000000001 And GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_ASCII) Then
                        Warning_Message = "warning: it is recommended to have a first point at t=0 to display all the effluent properties"
                        MsgBox(Warning_Message)
                    End If
                    Warning_Message = "experimental pressure data have been modified: "
                    TPF_Modif_Corrections_RawData_Pressure(Warning_Message)

                Case 28, 30                      ' pression en fonction de la vitesse / courbe de capillarité
                    ' Index 28 always enters this block, and index 30 only when it has points. The
                    ' inner test then separates the optimisation path (points present) from the
                    ' case "28 without points", which only empties variable 29.
                    If GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints > 0 Or GEN_Definitions.Indice = 28 Then
                        If GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints > 0 Then    ' on est dans un optim
                            If GEN_Definitions.Indice = 30 Then
                                ' For index 30, variable 28's analytical type is forced to
                                ' "linear" before the speed points are converted to Pc with the
                                ' second argument True.
                                GEN_Defaut.VAR_InfoProperties(28).Analytical_Type = "linear"
                                PcCentri_Points_Speed_to_Pc(Warning_Message, True)
                            End If

                            ' calcul de pc moyen
                            Dim Warning As String = ""
                            PcCentri_Points_Pc_sat_moyen(Warning)

                            ' The centrifuge Pc home form is refreshed only when the current
                            ' variable has edit points and that form is visible.
                            If GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice).NbPoints > 0 Then ' on recalcule dans optim et dans home
                                If GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_CENTRI_PC_HOME) Then
                                    frmCentri_Pc_Home.Actualise_Frames()     ' centri points
                                End If
                            End If

                            ' capillary pressure : efface les données si on revient sur un optimisation, mais on ne modifie pas la coube de pc
                            GEN_Definitions.Indice = 1           ' Capillary pressure
                            GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints = 0
                            GEN_Fonctions.GEN_DataPoints_to_EditPoints()

                        Else                                  ' pression de capillarité sans le mode optim
                            GEN_Definitions.Indice = 29
                            GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints = 0
                            GEN_Fonctions.GEN_DataPoints_to_EditPoints()
                            GEN_Definitions.Indice = LocalI   ' generalite
                        End If

                        ' Resets the averaged and local correction tables. Each ReDim (3,1) gives
                        ' a fresh 4-by-2 array of zeros (indices 0..3 and 0..1).
                        With TPF_Defaut.PcCentri
                            .HB_Average_Nb = 0
                            ReDim .HB_Average_Value(3, 1)
                            .HB_Local_Cor_Nb = 0
                            ReDim .Forbes_Local_Cor_Value(3, 1)
                            .Forbes_Local_Cor_Nb = 0
                            ReDim .Forbes_Local_Value(3, 1)
                            .Forbes_Average_Nb = 0
                            ReDim .Forbes_Average_Value(3, 1)

                        End With
                        ' Setting NbCoef to 0 discards the spline fit held for curve 31.
                        GEN_Defaut.VAR_SplinesFit(31).NbCoef = 0              ' on efface l'ajustement sur la courbe d'effet Holes Bank

                        ' Leaving the optimisation turns speed correction off and restores the
                        ' uncorrected bloc times.
                        If TPF_Defaut.KrCentri.Speed_Correction = True Then
                            TPF_Defaut.KrCentri.Speed_Correction = False
                            With TPF_Defaut.TPF_flow
                                If .BlocTime_Nb > 0 Then
                                    ' ReDim Preserve makes sure index BlocTime_Nb exists before it
                                    ' is read. The restore happens only when that last uncorrected
                                    ' time is above 1e-30, i.e. the uncorrected copy was filled.
                                    ' Clone gives BlocTime_6_SI its own array, separate from the
                                    ' NoCor one.
                                    ReDim Preserve .BlocTime_6_NoCor_SI(.BlocTime_Nb)
                                    If .BlocTime_6_NoCor_SI(.BlocTime_Nb) > 0.000000000000000000000000000001 Then
                                        .BlocTime_6_SI = .BlocTime_6_NoCor_SI.Clone
                                    End If

                                End If

                            End With

                        End If
                        GEN_Definitions.Indice = LocalI
                    End If

                Case 32, 36 To 40, 111       ' saturation
                    TPF_Load_Saturations()

                Case 67
                    Call TPF_Selection.Select_Retour_EditPoints_TPF(GEN_Definitions.Indice, Warning_Message)

                Case 33, 34, 49, 50, 114
                    ' courbes de pressions des sensors
                    TPF_Defaut.TPF_flow.Psensor_x(0) = 0
                    TPF_Defaut.TPF_flow.Psensor_x(1) = 0

                    ' Two indices per sensor starting at 115. Example: Psensor_Max = 3 gives
                    ' Nb_Ech = 115 + 6 - 1 = 120, so curves 115 to 120 are rebuilt.
                    Nb_Ech = 115 + 2 * TPF_Defaut.TPF_flow.Psensor_Max - 1

                    For GEN_Definitions.Indice = 115 To Nb_Ech
                        TPF_Calcul_EditPts_Psensors()
                    Next
                    GEN_Definitions.Indice = LocalI   ' generalite

                Case 75 To 82                             ' fit sur les courbes kr(SW)
                    Dim Warning As String = ""
                    ' A throwaway local receives the message, so warnings from the kr fit
                    ' selection are not kept.
                    Call TPF_Selection.Select_Retour_EditPoints_TPF(GEN_Definitions.Indice, Warning)

                Case 155 To 161                           ' recalcul des courbes de Sw pour les components pour tous les cas d'experience
                    TPF_Calcul_EditPts_Sw_from_RI()
            End Select

        Else
            ' Even with no returned data, the EditPoints and DataOffset windows still get their
            ' selection handler, unless forms are being unloaded or there is no active MDI child.
            If GEN_Defaut.Navigation.Flag_Unload_Feuilles = False Then
                If IsNothing(frmGEN_Main.ActiveMdiChild) Then
                Else
                    Select Case frmGEN_Main.ActiveMdiChild.Name
                        Case "frmGEN_EditPoints", "frmGEN_DataOffset"
                            Call TPF_Selection.Select_Retour_EditPoints_TPF(GEN_Definitions.Indice, Warning_Message)
                    End Select
                End If
            End If
        End If
        ' Cleared here so that returned data points are handled only once per engine run.
        GEN_Defaut.Navigation.Retour_DataPoints = False
        GEN_Definitions.Indice = LocalI
        '-----------------------------------------------------------------------------------------------
        ' Focus sur une feuille: on actualise les valeurs des editboxs avec LOAD et pas SHOW
        '-----------------------------------------------------------------------------------------------
        Call GEN_Actualisation_Feuilles()
        ' Forms are refreshed in this order (general, TPF, RelPerm, centrifuge), and then the
        ' tables.
        Call TPF_Actualisation_Feuilles()
        Call RelPerm_Actualisation_Feuilles()
        Call Centri_Actualisation_Feuilles()
        '--------------------------------------------------------------------------------------------
        'appel des tables
        '--------------------------------------------------------------------------------------------
        Call TPF_Actualisation_Tables()
        GEN_Definitions.Indice = LocalI

        ' When the DAQ form is visible, its own engine replaces the loop that relaunches every XY
        ' graph.
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_CENTRI_DAQ) = True Then
            Call frmCentri_DAQ_Home.CentriDAQ_Moteur()
        Else
            For GEN_Definitions.Indice = 1 To GEN_Definitions.GEN_IndexMax
                Call TPF_Lance_Graph_XY()
            Next
        End If

        GEN_Definitions.Indice = LocalI                              ' node des graphes et les feuilles entrees seront traites
        '---------------------------------------------------------------------------------------------------------
        ' --- actualiser les graphes et l'indice:
        ' - le graphe doit rester visible
        ' - les points de controle ne peuvent pas etre plus grands que le nombre de points de controles
        '---------------------------------------------------------------------------------------------------------
        If GEN_Definitions.Indice > 0 Then
            ' A visible edit-points graph for the current index needs nothing more. Otherwise, a
            ' visible XY graph for that index gets the focus.
            If GEN_Defaut.VAR_DisplayGraph_EditPoints(GEN_Definitions.Indice).Visible = True Then
            ElseIf GEN_Defaut.VAR_DisplayGraph_XY(GEN_Definitions.Indice).Visible = True Then
                GEN_Defaut.frmVAR_Graph_XY(GEN_Definitions.Indice).Focus()
            End If

        End If

        '--------------------------------------------------------------------------------------------
        'sauvegarde du graphe affiche (seulement si on a une feuille de donnees)
        '--------------------------------------------------------------------------------------------
        J = 0

        ' J ends as the lowest index whose edit-points graph is visible, or 0 when none is.
        For I = 1 To GEN_Definitions.GEN_IndexMax
            If GEN_Defaut.VAR_DisplayGraph_EditPoints(I).Visible = True Then
                J = I
                Exit For
            End If
        Next

        ' After the erase, the graph kept visible is the one named by the open EditPoints form, or
        ' else the one found in J. When neither exists, none is forced visible.
        Call GEN_Gestion_Graphs.GEN_Efface_GraphEditPoints()     ' efface tous les graphes sauf le dernier selectionne
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True Then
            GEN_Definitions.Indice = frmGEN_EditPoints.frmIndex
            GEN_Defaut.VAR_DisplayGraph_EditPoints(GEN_Definitions.Indice).Visible = True
        ElseIf J > 0 Then
            GEN_Definitions.Indice = J
            GEN_Defaut.VAR_DisplayGraph_EditPoints(GEN_Definitions.Indice).Visible = True
        End If
        '-----------------------------------------------------------------------------------------------
        ' --- actualisation des graphes: Data_Points et Edit_Points
        '-----------------------------------------------------------------------------------------------
        GEN_Gestion_Graphs.GEN_Lance_Graph_EditPoints()
        ' Restores the entry index before the focus routines, which run after the graphs are
        ' redrawn.
        GEN_Definitions.Indice = LocalI
        '-----------------------------------------------------------------------------------------------
        ' --- focus sur la feuille precedente
        '-----------------------------------------------------------------------------------------------
        Call GEN_Focus()
        Call TPF_Focus()
        Call TPF_RelPerm_Focus()
        Call TPF_Centri_Focus()

        Cursor.Current = Cursors.Default
        ' Cleared last, after focus has been restored, so the called refresh routines all run with
        ' Moteur still True.
        GEN_Defaut.Navigation.Moteur = False

    End Sub
    '----------------------------------------------------------------------------------
    '       TPF_RelPerm_Focus
    '-------------------------------------------------------------------------------------
    Private Sub TPF_RelPerm_Focus()

        ' Only focus codes 7 and 71 are handled here, and only when the matching form is visible.
        ' Flag_Initialization is raised just around Show and is back to False before Activate.
        Dim FormID As Integer = GEN_Defaut.Navigation.Feuille_Focus

        Select Case FormID
            Case 7    ' Relperm Calcul USS, calcul JBN
                If GEN_Defaut.Navigation.Feuille_Visible(FORM_RELPERM_KRUSS_JBN) = True Then
                    GEN_Defaut.Navigation.Flag_Initialization = True
                    Call frmRELPERM_KrUSS_JBN.Show()
                    GEN_Defaut.Navigation.Flag_Initialization = False
                    Call frmRELPERM_KrUSS_JBN.Activate()
                End If
            Case 71   ' Relperm Analytical
                If GEN_Defaut.Navigation.Feuille_Visible(FORM_RELPERM_KRSS_ANALYTICAL) = True Then
                    GEN_Defaut.Navigation.Flag_Initialization = True
                    Call frmRELPERM_KrSS_Analytical.Show()
                    GEN_Defaut.Navigation.Flag_Initialization = False
                    Call frmRELPERM_KrSS_Analytical.Activate()
                End If
        End Select

    End Sub
    '==========================================================================================
    ' reticule
    '==========================================================================================
    Public Sub TPF_Reticule_Boucle()

        Dim LocalIndice As Integer
        Dim KrOil As Double             ' kr d'huile
        Dim Cor_Huile As Double
        Dim Cor_Eau As Double
        Dim XSI As Double               ' reticule choisi sur le graphe
        Dim Kr_calcule As Boolean
        Dim Duree_Choc As Double

        '----------------------------------------------------------------------------------
        ' valeur du reticule
        '----------------------------------------------------------------------------------
        LocalIndice = GEN_Defaut.Navigation.Reticule_Focus

        ' Converts the clicked reticle position from display units to SI as (value + UnitXshift) *
        ' UnitXFactor, taken from the graph type that was clicked. Example: value 10, shift 0,
        ' factor 60 gives XSI = 600. Index 4 only shows a hint, and any other index is ignored.
        Select Case LocalIndice
            Case 9 To 11, 25, 26, 42 To 46         ' pressions, production, saturations
                If GEN_Defaut.Navigation.Reticule_GraphType = "EditPoints" Then
                    XSI = (GEN_Defaut.Navigation.Reticule_Value + GEN_Defaut.VAR_InfoGraph_EditPoints(LocalIndice).UnitXshift) * GEN_Defaut.VAR_InfoGraph_EditPoints(LocalIndice).UnitXFactor
                Else
                    XSI = (GEN_Defaut.Navigation.Reticule_Value + GEN_Defaut.VAR_InfoGraph_XY(LocalIndice).UnitXshift) * GEN_Defaut.VAR_InfoGraph_XY(LocalIndice).UnitXFactor
                End If
            Case 4
                MsgBox("to use the reticle, click on a curve of pressure or production as function of time")
                Exit Sub
            Case Else
                Exit Sub
        End Select

        ' The shock duration is last minus first JBN point time. A span below 1e-30 (zero or
        ' negative) leaves every reticle untouched.
        Duree_Choc = TPF_Defaut.JBN_CalculKr.LastPoint_Time - TPF_Defaut.JBN_CalculKr.FirstPoint_Time
        If Duree_Choc < 0.000000000000000000000000000001 Then
            Exit Sub
        End If

        ' The call is handed XSI and the duration. KrOil and Kr_calcule are read back afterwards;
        ' when Kr_calcule comes back False, KrOil is forced to 0 below.
        Call JBN_Calcul_Point_Kr_t(XSI, KrOil, Cor_Huile, Cor_Eau, Duree_Choc, Kr_calcule)

        If Kr_calcule = False Then
            KrOil = 0
        End If

        '  reticule de calcul: points Kr dans EditPoints
        Call TPF_Actualise_Reticule_EditPoints(2, KrOil)      ' Ko
        Call TPF_Actualise_Reticule_EditPoints(3, KrOil)      ' Kw
        Call TPF_Actualise_Reticule_EditPoints(9, XSI)        ' out
        Call TPF_Actualise_Reticule_EditPoints(10, XSI)       ' Wet
        Call TPF_Actualise_Reticule_EditPoints(11, XSI)       ' Net
        Call TPF_Actualise_Reticule_EditPoints(25, XSI)       ' Q_oil
        Call TPF_Actualise_Reticule_EditPoints(26, XSI)       ' Q_Wat
        Call TPF_Actualise_Reticule_EditPoints(42, XSI)       ' Sg
        Call TPF_Actualise_Reticule_EditPoints(43, XSI)       ' So
        Call TPF_Actualise_Reticule_EditPoints(44, XSI)       ' Sw
        Call TPF_Actualise_Reticule_EditPoints(45, XSI)       ' Swt
        Call TPF_Actualise_Reticule_EditPoints(46, XSI)       ' Swn

        '  reticule de calcul: points Kr dans XY PhaseRelperm
        Call TPF_Actualise_Reticule_XY(2, KrOil)              ' jbn
        Call TPF_Actualise_Reticule_XY(3, KrOil)              ' uss
        Call TPF_Actualise_Reticule_XY(4, KrOil)              ' exp
        Call TPF_Actualise_Reticule_XY(6, KrOil)              ' corrigee
        Call TPF_Actualise_Reticule_XY(9, XSI)                ' OUT
        Call TPF_Actualise_Reticule_XY(10, XSI)               ' Wet
        Call TPF_Actualise_Reticule_XY(11, XSI)               ' Net
        Call TPF_Actualise_Reticule_XY(25, XSI)               ' Qo jbn
        Call TPF_Actualise_Reticule_XY(26, XSI)               ' Qw jbn
        Call TPF_Actualise_Reticule_XY(42, XSI)               ' Sg
        Call TPF_Actualise_Reticule_XY(43, XSI)               ' So
        Call TPF_Actualise_Reticule_XY(44, XSI)               ' Sw
        Call TPF_Actualise_Reticule_XY(45, XSI)               ' Swt
        Call TPF_Actualise_Reticule_XY(46, XSI)               ' Swn

        Call TPF_Actualise_Reticule_XY(47, KrOil)             ' corrigee jbn
        Call TPF_Actualise_Reticule_XY(48, KrOil)             ' corrigee uss

        ' The curves with immobile saturation receive 1 - SatImmobile_SI - KrOil. Example: 0.2 and
        ' 0.3 give 0.5. LocalIndice is reused as the loop variable for 56 to 58.
        Call TPF_Actualise_Reticule_XY(54, 1 - TPF_Defaut.TPF_flow.SatImmobile_SI - KrOil) ' JBN avec SHI
        For LocalIndice = 56 To 58    ' uss et jbn avec SHI baseline
            Call TPF_Actualise_Reticule_XY(LocalIndice, 1 - TPF_Defaut.TPF_flow.SatImmobile_SI - KrOil)
        Next

        ' Focus goes back to the graph whose reticle was clicked, on its edit-points or XY form
        ' depending on the graph type.
        GEN_Definitions.Indice = GEN_Defaut.Navigation.Reticule_Focus

        If GEN_Defaut.Navigation.Reticule_GraphType = "EditPoints" Then
            GEN_Defaut.frmVAR_Graph_EditPoints(GEN_Definitions.Indice).Visible = True
            GEN_Defaut.frmVAR_Graph_EditPoints(GEN_Definitions.Indice).Activate()
        Else
            GEN_Defaut.frmVAR_Graph_XY(GEN_Definitions.Indice).Visible = True
            GEN_Defaut.frmVAR_Graph_XY(GEN_Definitions.Indice).Activate()
        End If

    End Sub
    '=======================================================================================================
    '
    '               OPTIMISATION graph Nh
    '
    '=======================================================================================================
    Private Sub TPF_Sw_Calcul_VolOut_from_Q(ByRef LocalI As Integer)

        ' Builds the optimisation curve at index LocalI - 15 from the points of LocalI, which is
        ' read but never changed.
        Dim I As Integer                           ' en indice
        Dim Q_value As Double                      ' valeur du debit
        Dim t_xAdim As Double                      ' temps adimensionne
        Dim t_SI As Double
        Dim Qvol_Min_SI As Double
        Dim Qvol_Max_SI As Double
        Dim Phi_cumule As Double
        Dim Warning_Message As String              ' message d'erreur si integration analytique ou n'est pas possible
        Dim Integration_NotOK As Boolean


        Warning_Message = ""

        ' From here on, any runtime error skips the failing statement and execution continues with
        ' the next one.
        On Error Resume Next
        '------------------------------------------------------------------------------------------
        ' preparation des donnees
        '------------------------------------------------------------------------------------------
        GEN_Definitions.Indice = LocalI

        ' Uses the X span of the source curve. A span below 1e-10 leaves the target curve
        ' untouched and exits.
        Qvol_Min_SI = GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice).LowerX_Values_SI
        Qvol_Max_SI = GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice).LargerX_Values_SI

        If Qvol_Max_SI - Qvol_Min_SI < 0.0000000001 Then
            Exit Sub
        End If

        ' The target is emptied to zero points, with a (3,0) array, before refilling. Points are
        ' stored from column 1 upward.
        With GEN_Defaut.VAR_EditPoints(LocalI - 15)                             ' points d'optimisation
            .NbPoints = 0
            ReDim .Values_SI(3, 0)
            For I = 1 To GEN_Defaut.VAR_EditPoints(LocalI).NbPoints
                Q_value = GEN_Defaut.VAR_EditPoints(LocalI).Values_SI(1, I)        ' volume injecte cumule Q
                ' Each source X (cumulated injected volume) is turned into a dimensionless time
                ' before integration.
                t_xAdim = GEN_Calcul_XAdim(Q_value)

                Phi_cumule = 0
                Warning_Message = ""
                ' Analytical integration is tried first. If it reports a warning, the result is
                ' reset and numerical integration runs instead, with Integration_NotOK passed as
                ' True.
                Call GEN_Fonctions.Calcul_Analytical_Integration(Phi_cumule, t_xAdim, t_SI, Warning_Message)
                If Warning_Message <> "" Then
                    Phi_cumule = 0
                    Integration_NotOK = True
                    Call GEN_Fonctions.Calcul_Numerical_Integration(Phi_cumule, t_xAdim, t_SI, Integration_NotOK)
                End If
                .NbPoints = .NbPoints + 1
                ' ReDim Preserve can only grow the last dimension, which is why points are columns
                ' of Values_SI.
                ReDim Preserve .Values_SI(3, .NbPoints)
                .Values_SI(1, .NbPoints) = Q_value
                ' Y is scaled by the source X span. Example: t_SI = 0.4 over a span of 2e-6 gives
                ' 8e-7.
                .Values_SI(2, .NbPoints) = t_SI * (Qvol_Max_SI - Qvol_Min_SI)             ' la courbe est Q * dt pour avoir le volume cumule
            Next I              ' data_points
        End With                ' editpoints optim

        ' The curve is displayed only when points were produced. In that case the global Indice is
        ' left set to LocalI - 15 when the routine returns.
        If GEN_Defaut.VAR_EditPoints(LocalI - 15).NbPoints > 0 Then     ' on affiche le cumule de la courbe doptimisation
            GEN_Definitions.Indice = LocalI - 15
            Call GEN_Fonctions.GEN_Actualise_EditPoints_Sans_datapoints()
        End If

    End Sub


End Module
