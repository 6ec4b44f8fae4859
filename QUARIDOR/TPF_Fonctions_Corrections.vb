Option Compare Text
Imports System.Math

Module TPF_Fonctions_Corrections
    ''' <summary>
    ''' Removes a start offset from the first block times, eating it block by block. An offset of 50
    ''' s on blocks of 30, 40 and 60 s gives 0, 20 and 60 s. Results go to BlocTime_1_SI and
    ''' BlocTime_1_Cor_SI, their sum to Duration_Cor_SI and the block boundaries to BlocTimes_T.
    ''' Only BlocTime_1_Cor_SI is resized here, so BlocTime_1_NoCor_SI and BlocTime_1_SI must
    ''' already hold nBT + 1 entries. Mesg is written only when there are no block times.
    ''' </summary>
    Private Sub TPF_Calcul_BT_OffSet(Optional ByRef Mesg As String = "")
        Dim nBT As Integer
        Dim iBT As Integer
        Dim Temps_Offset As Double

        With TPF_Defaut.TPF_flow
            nBT = .BlocTime_Nb
            If nBT = 0 Then
                Mesg = "Error : no Block times defined."
                Exit Sub
            End If

            ReDim .BlocTime_1_Cor_SI(nBT)

            Temps_Offset = .BlocTime_1_Offset_SI
            For iBT = 1 To nBT
                ' The test is strict, so a block exactly as long as the remaining offset is zeroed
                ' and passes an offset of 0 to the next block.
                If Temps_Offset < .BlocTime_1_NoCor_SI(iBT) Then
                    .BlocTime_1_SI(iBT) = .BlocTime_1_NoCor_SI(iBT) - Temps_Offset
                    Temps_Offset = 0.0#
                Else
                    .BlocTime_1_SI(iBT) = 0.0#
                    Temps_Offset = Temps_Offset - .BlocTime_1_NoCor_SI(iBT)
                End If
                .BlocTime_1_Cor_SI(iBT) = .BlocTime_1_SI(iBT)
            Next

            TPF_Defaut.TPF_Simul.Duration_Cor_SI = 0.0#
            For iBT = 1 To nBT
                TPF_Defaut.TPF_Simul.Duration_Cor_SI = TPF_Defaut.TPF_Simul.Duration_Cor_SI + .BlocTime_1_Cor_SI(iBT)
            Next

            ' nBT blocks give nBT + 1 boundaries. BlocTimes_T(1) is 0 and each following entry
            ' adds one corrected block, giving 0, 0, 20 and 80 for the example above.
            GEN_Defaut.GEN_Info.BlocTimes_Nb = nBT + 1
            ReDim GEN_Defaut.GEN_Info.BlocTimes_T(nBT + 1)
            Temps_Offset = 0.0#
            GEN_Defaut.GEN_Info.BlocTimes_T(1) = Temps_Offset
            For iBT = 1 To nBT
                Temps_Offset = Temps_Offset + .BlocTime_1_Cor_SI(iBT)
                GEN_Defaut.GEN_Info.BlocTimes_T(iBT + 1) = Temps_Offset
            Next

        End With

    End Sub
    ''' <summary>
    ''' Builds edit slot 61, which gives for each time on the total effluent curve (slot 12) the
    ''' extra time needed to pass the outlet dead volume. It then stores the lag time for inlet plus
    ''' outlet dead volume. Correction_Erreur is set at entry and cleared only on the full success
    ''' path, so every early exit reports a failure.
    ''' </summary>
    Private Sub TPF_Calcul_LagTime_Outlet()
        'Commentaire  :	Calcule le Volume total de perso injecté pour effectuer correction de volume éffluent		

        Dim DeadVolume_Effluent_SI As Double
        Dim NbPts As Integer
        Dim iPt As Integer
        Dim Lower_t_SI As Double
        Dim Larger_t_SI As Double
        Dim t_SI As Double
        Dim Q_SI As Double
        Dim VTot_m3 As Double
        Dim t_Adim As Double
        Dim InverseOK As Boolean
        Dim Mesg As String = ""

        'Appel d'information
        On Error Resume Next

        'Modifie le gestionnaire d'erreurs
        GEN_Defaut.Navigation.Correction_Erreur = True

        Cursor.Current = Cursors.WaitCursor

        With TPF_Defaut.TPF_flow
            DeadVolume_Effluent_SI = .Cor_Outlet_DeadVolume_SI

            '-----------------------------------------------
            'Recuperation de la courbe de volume total de l'éffluent
            Indice = 12
            If GEN_Defaut.VAR_EditPoints_Cor(12).NbPoints = 0 Then
                'No effluent total volume 
                Mesg = "error, the total effluent volume is not defined: check block times"
                GoTo Sortie_Erreur
            End If

            'Calcul du domaine de définition 
            Lower_t_SI = GEN_Defaut.VAR_EditPoints_Cor(Indice).LowerX_Values_SI
            Larger_t_SI = GEN_Defaut.VAR_EditPoints_Cor(Indice).LargerX_Values_SI
            'Si le volume est nul == impossible de déterminer le lagtime
            If (Larger_t_SI - Lower_t_SI) < 0.0000000001 Then
                'No effluent total volume 
                Mesg = "error, the times for total effluent volume are not defined: check block times"
                GoTo Sortie_Erreur
            End If

            '-----------------------------------------------
            'Calcul de la courbe Volume Total dans l'éffluent en fonction du volume total injecté par la pompe

            'Recuperation de la courbe du volume total injecté
            TPF_EditPoints_Inverse_VAR62_Cor(12)

            'Recuperation de la courbe inversé
            With GEN_Defaut.VAR_EditPoints(61)
                ReDim .Values_SI(3, 1)
                .NbPoints = 0

                NbPts = GEN_Defaut.VAR_EditPoints(62).NbPoints
                ' Exits with an empty message; Correction_Erreur is already set from entry.
                If NbPts < 2 Then GoTo Sortie_Erreur


                For iPt = 1 To NbPts
                    'Calcul du temps 
                    t_SI = GEN_Defaut.VAR_EditPoints(62).Values_SI(1, iPt)
                    ' After the inversion, column 1 of slot 62 holds the second column of slot 12
                    ' (volume) and column 2 holds its first column (time). t_SI took column 1 just
                    ' above and VTot_m3 takes column 2.
                    VTot_m3 = GEN_Defaut.VAR_EditPoints(62).Values_SI(2, iPt)
                    ' Throughout this module, Indice is set to the slot being evaluated before
                    ' every GEN_Calcul_XAdim and Calcul_Analytical call. Keep each pairing when
                    ' moving code.
                    Indice = 62
                    ' Rows are walked in ascending order of column 1. Rows whose value, shifted by
                    ' the dead volume, falls before the curve start are skipped, and the first row
                    ' past its end stops the walk.
                    If t_SI + DeadVolume_Effluent_SI < GEN_Defaut.VAR_EditPoints(62).LowerX_Values_SI Then
                        'Pas de debit dans l'enclo d'eau
                        GoTo continuer
                    ElseIf t_SI + DeadVolume_Effluent_SI > GEN_Defaut.VAR_EditPoints(62).LargerX_Values_SI Then
                        'on est arrive a la fin du segment
                        Exit For
                    End If

                    t_Adim = GEN_Fonctions.GEN_Calcul_XAdim(t_SI + DeadVolume_Effluent_SI)

                    'Recuperation du volume total inverse
                    GEN_Fonctions.Calcul_Analytical(t_Adim, t_SI, InverseOK)
                    ' A failed lookup here aborts the whole lag curve, unlike the other loops in
                    ' this module, which skip the point.
                    If Not InverseOK Then
                        Mesg = "error when calculating total injected volume: check block times"
                        GoTo Sortie_Erreur
                    End If

                    'Ajout du point
                    .NbPoints = .NbPoints + 1
                    ' Each row is stored as (VTot_m3, extra time, shifted time). Take a row read
                    ' as (2e-6, 100), a dead volume of 1e-6 and a lookup at 3e-6 that returns 160.
                    ' It is stored as (100, 60, 160).
                    ReDim Preserve .Values_SI(3, .NbPoints)
                    .Values_SI(1, .NbPoints) = VTot_m3
                    .Values_SI(2, .NbPoints) = t_SI - VTot_m3
                    .Values_SI(3, .NbPoints) = t_SI


continuer:


                Next iPt

                'Mis a jour de la variable 
                Indice = 61
                ' Refreshes slot 61, now that Indice names it.
                Call GEN_Actualise_EditPoints_Sans_datapoints()

                '-----------------------------------------------
                'Detection du LAG TIME 
                'Recuperation de la courbe du volume total injecté
                Indice = 62
                ' Q_SI holds a volume here, the outlet plus inlet dead volume. It is looked up on
                ' slot 62 to get the lag time, and a failed lookup sets the lag time to 0 instead
                ' of raising an error.
                Q_SI = DeadVolume_Effluent_SI + TPF_Defaut.TPF_flow.Cor_Inlet_DeadVolume_SI
                t_Adim = GEN_Fonctions.GEN_Calcul_XAdim(Q_SI)
                GEN_Fonctions.Calcul_Analytical(t_Adim, t_SI, InverseOK)
                If InverseOK Then
                    TPF_Defaut.TPF_flow.Cor_Outlet_LagTime_SI = t_SI
                Else
                    TPF_Defaut.TPF_flow.Cor_Outlet_LagTime_SI = 0.0#
                End If

LagTime_Out_Calculer:

                'Modifie le gestionnaire d'erreurs
                GEN_Defaut.Navigation.Correction_Erreur = False


                Exit Sub
            End With

        End With


Sortie_Erreur:

        'initialise l'indice avec la valeur passé en paramètre
        If DeadVolume_Effluent_SI > 0.0 Then
            ' Correction_Erreur is already True from entry on every path that reaches this label.
            ' The dead-volume test only decides whether the message is stored. With no outlet dead
            ' volume, TPF_Calculate_Correction_QVol tests the dead volume first and ignores the
            ' error.
            GEN_Defaut.Navigation.Correction_Erreur = True
            GEN_Defaut.Navigation.Correction_Erreur_message = Mesg
        End If

LagTime_Out_Pas_Calculer:

    End Sub

    ''' <summary>
    ''' Builds corrected slot 67 as speed against time from the block speeds Cor_BT_Omega, with
    ''' NbPts_BT rows per block. The rows form steps, or ramps limited by the rate Vitesse_Montee_SI
    ''' when Vitesse_Montee_On is set.
    ''' </summary>
    Public Sub TPF_Calcul_Omega_from_bloctimes()
        'rajout des lis noirs dans la variable (Indice 67)

        Dim iBT As Integer
        Dim iPt As Integer
        Dim NbPts_BT As Integer
        Dim t1, t2 As Double
        Dim Omega_BT As Double
        Dim Omega_2 As Double
        Dim NbPts As Integer
        Dim Duration_SI As Double
        Dim VitesseMontee_SI As Double
        Dim Dt_Sec As Double
        Dim t2_Bis As Double
        Dim Omega2_Bis As Double

        Cursor.Current = Cursors.WaitCursor

        With TPF_Defaut.TPF_flow
            'Securite no blocktime
            If .BlocTime_Nb = 0 Then Exit Sub

            'Calcul du nb de points par bloctimes
            NbPts_BT = CInt(.Cor_NbPoints_Pressure / .BlocTime_Nb)
            ' With one row per block the divisor NbPts_BT - 1 would be 0, so anything below 2
            ' becomes 3. CInt rounds, so 100 rows on 3 blocks gives 33 per block.
            If NbPts_BT < 2 Then NbPts_BT = 3

            NbPts = .BlocTime_Nb

            'Initialisation du volume et des temps
            If .Vitesse_Montee_On = False Then
                VitesseMontee_SI = 0
            Else
                ' This 1e-4 s is added to the start of every block after the first, so the first
                ' row of a block does not share its time with the last row of the block before.
                ' The gaps add up from block to block. Without ramps the two rows share the block
                ' end time, which gives a vertical step.
                VitesseMontee_SI = 1 / 10000
            End If

            Indice = 67                                   'Données en vitesse
            With GEN_Defaut.VAR_EditPoints_Cor(Indice)
                ReDim .Values_SI(3, 1)
                .NbPoints = 0

                t2 = 0.0#
                Duration_SI = 0.0#
                For iBT = 1 To NbPts                        'Cycle sur les blocstimes
                    'Init t1
                    If iBT = 1 Then                           'Regulation du temps de montee
                        t1 = 0
                    Else
                        ' Blocks of 100 s and 50 s with 3 rows each give times 0, 50, 100, then
                        ' 100, 125, 150 without ramps. With ramps the second block starts at
                        ' 100.0001.
                        t1 = t1 + TPF_Defaut.TPF_flow.BlocTime_1_SI(iBT - 1) + VitesseMontee_SI
                    End If
                    Duration_SI = Duration_SI + TPF_Defaut.TPF_flow.BlocTime_1_SI(iBT)

                    'Recuperation des debits de regulation du blocktime
                    Omega_BT = TPF_Defaut.TPF_flow.Cor_BT_Omega(iBT)

                    'Création des points edit 
                    If Not TPF_Defaut.TPF_flow.Vitesse_Montee_On Then
                        For iPt = 1 To NbPts_BT
                            'Ajout du point
                            .NbPoints = .NbPoints + 1
                            ReDim Preserve .Values_SI(3, .NbPoints)

                            'Valeur en temps
                            t2 = t1 + (Duration_SI - t1) * (iPt - 1) / (NbPts_BT - 1)
                            .Values_SI(1, .NbPoints) = t2
                            .Values_SI(2, .NbPoints) = Omega_BT
                        Next iPt
                    Else
                        For iPt = 1 To NbPts_BT
                            'Ajout du point
                            .NbPoints = .NbPoints + 1
                            ReDim Preserve .Values_SI(3, .NbPoints)

                            'Valeur en temps
                            t2 = t1 + (Duration_SI - t1) * (iPt - 1) / (NbPts_BT - 1)
                            .Values_SI(1, .NbPoints) = t2

                            'Recuperation du debit cible
                            Dt_Sec = .Values_SI(1, .NbPoints) - t2_Bis 'Securite pour le op fit
                            ' Only rises are ramped; a target at or below the previous speed is
                            ' taken at once.
                            If Omega2_Bis < Omega_BT Then
                                Omega_2 = Omega2_Bis + TPF_Defaut.TPF_flow.Vitesse_Montee_SI * Dt_Sec
                                ' If the ramp overshoots on the first row of a block, that row is
                                ' moved to half the ramp time and given the mean of the two
                                ' speeds. From 100 to 300 rad/s at 10 rad/s2, the row lands 10 s
                                ' after the previous one at 200 rad/s.
                                If Omega_2 > Omega_BT And iPt = 1 Then
                                    'Cas ou le temps de montee est superieur a 50% < final- initial
                                    Dt_Sec = (Omega_BT - Omega2_Bis) / TPF_Defaut.TPF_flow.Vitesse_Montee_SI / 2
                                    .Values_SI(1, .NbPoints) = t2_Bis + Dt_Sec
                                    Omega_2 = (Omega_BT + Omega2_Bis) / 2
                                ElseIf Omega_2 > Omega_BT Then
                                    'Ajout d'un point de regulation pour atteindre la valeur max
                                    If iPt < NbPts_BT Then
                                        ' Otherwise an overshooting row is moved to the time the
                                        ' target is reached. From 100 to 300 at 10 per second, it
                                        ' lands 20 s after the previous row. The last row of a
                                        ' block keeps its time and only takes the target speed.
                                        Dt_Sec = (Omega_BT - Omega2_Bis) / TPF_Defaut.TPF_flow.Vitesse_Montee_SI
                                        .Values_SI(1, .NbPoints) = t2_Bis + Dt_Sec
                                    End If
                                    Omega_2 = Omega_BT
                                End If
                            Else
                                Omega_2 = Omega_BT
                            End If
                            .Values_SI(2, .NbPoints) = Omega_2

                            'Recuperation des valeurs pour les prochains points 
                            t2_Bis = .Values_SI(1, .NbPoints)
                            Omega2_Bis = .Values_SI(2, .NbPoints)

                        Next iPt

                    End If
                Next iBT

                ' The bounds come from the first and last rows, so they rely on times staying
                ' ascending.
                If .NbPoints > 0 Then
                    .LowerX_Values_SI = .Values_SI(1, 1)
                    .LargerX_Values_SI = .Values_SI(1, .NbPoints)
                End If

            End With
        End With

    End Sub

    ''' <summary>
    ''' Fills corrected Pin (65), Pout (66) and deltaP (9) for a centrifuge from speed slot 67.
    ''' Speeds are either looked up on slot 67 at block-time points (Centri_Speed_From_Data) or
    ''' taken from its rows as they stand. Nothing is done if slot 67 has no rows.
    ''' </summary>
    Public Sub TPF_Calcul_Pin_Pout_DP_from_Var67()
        'Cacul des valeurs de pression a partir du débit de regulation  (Indice 67 Lis noirs)
        Dim tabProp_SI(1) As Double
        Dim indiceVar(2) As Short
        Dim i As Short
        Dim iPt As Integer
        Dim NbPts As Integer
        Dim Pressure_ExternalPressure_SI As Double
        Dim Pressure_In_SI As Double
        Dim DensiteFluide As Double
        Dim free_level_SI As Double
        Dim R_Plaque_SI As Double
        Dim t As Double
        Dim Omega As Double
        Dim t_Adim As Double
        Dim InverseOK As Boolean
        Dim ListeParamIndep() As Double
        Dim nRow As Integer


        If GEN_Defaut.VAR_EditPoints_Cor(67).NbPoints = 0 Then
            'no flow rate recorded 
            Exit Sub
        End If

        With TPF_Defaut.TPF_flow
            Pressure_ExternalPressure_SI = .Centri_ExternalPressure_SI
            free_level_SI = .Centri_FreeLevel_SI
            R_Plaque_SI = TPF_Defaut.PcCentri.Sample_Rplaque

            Select Case .DisplacementType
                Case "drainage"
                    ' Drainage uses the nonref density and imbibition the ref density. Any other
                    ' value leaves the density at 0, so Pin and Pout equal the external pressure
                    ' and deltaP is 0.
                    DensiteFluide = GEN_Defaut.NonRefFluid.Density_SI
                Case "imbibition"
                    DensiteFluide = GEN_Defaut.RefFluid.Density_SI
            End Select

            Select Case .CentriType
                Case "top"
                    ' tabProp_SI(0) is the inlet radius and tabProp_SI(1) the outlet radius: Rmin
                    ' then Rmax for "top", the reverse for "bottom". Any other type leaves both at
                    ' 0.
                    tabProp_SI(0) = TPF_Defaut.PcCentri.Sample_Rmin
                    tabProp_SI(1) = TPF_Defaut.PcCentri.Sample_Rmax
                Case "bottom"
                    tabProp_SI(1) = TPF_Defaut.PcCentri.Sample_Rmin
                    tabProp_SI(0) = TPF_Defaut.PcCentri.Sample_Rmax
            End Select

            If .BlocTime_Nb > 0 Then
                ' Rows per block are the larger of Cor_NbPoints_Pressure divided by the block
                ' count (rounded) and Temps_Nb_BT. With 100 rows, 4 blocks and Temps_Nb_BT at 30,
                ' that is 30 per block and 120 in all.
                NbPts = CInt(.Cor_NbPoints_Pressure / .BlocTime_Nb)
                If TPF_Defaut.TPF_Simul.Temps_Nb_BT > NbPts Then
                    NbPts = TPF_Defaut.TPF_Simul.Temps_Nb_BT
                End If
                NbPts = .BlocTime_Nb * NbPts
            End If
            ' The row count of slot 67 is used when speeds are not data-driven, or when the block
            ' count gives fewer rows. With no block times this always applies, since NbPts is
            ' still 0.
            If NbPts < GEN_Defaut.VAR_EditPoints_Cor(67).NbPoints Or Not .Centri_Speed_From_Data Then
                NbPts = GEN_Defaut.VAR_EditPoints_Cor(67).NbPoints
            End If

            ' NbPts is passed ByRef and comes back as the length of ListeParamIndep, that is
            ' points per block times the number of blocks, replacing the count chosen just above.
            ' With no block times the call returns at once and leaves both NbPts and
            ' ListeParamIndep unchanged.
            TPF_Calcul_Time_on_Bloctimes(NbPts, ListeParamIndep)

            indiceVar(0) = 9
            indiceVar(1) = 65
            indiceVar(2) = 66

            Indice = 67
            With GEN_Defaut.VAR_EditPoints_Cor(67)
                For iPt = 1 To NbPts
                    If TPF_Defaut.TPF_flow.Centri_Speed_From_Data Then
                        t_Adim = GEN_Fonctions.GEN_Calcul_XAdim(ListeParamIndep(iPt))
                        ' Scaled times within 1e-10 of 1 are snapped to 1, so rounding at the last
                        ' block end does not push the lookup past 1.
                        If Abs(t_Adim - 1) < 0.0000000001 Then
                            t_Adim = 1
                        End If
                        GEN_Fonctions.Calcul_Analytical(t_Adim, Omega, InverseOK)
                        ' A failed lookup skips the row.
                        If Not InverseOK Then Continue For
                        t = ListeParamIndep(iPt)
                    Else
                        t = .Values_SI(1, iPt)                          'Temps de regulation de pression
                        Omega = .Values_SI(2, iPt)                      'Vitesse de regulation de pression
                    End If

                    nRow = nRow + 1
                    For i = 0 To 2
                        ' Each output is resized to exactly nRow rows, the rows written so far.
                        ' ReDim Preserve cuts any earlier content beyond that, and all three
                        ' outputs get the same time.
                        GEN_Defaut.VAR_EditPoints_Cor(indiceVar(i)).NbPoints = nRow
                        ReDim Preserve GEN_Defaut.VAR_EditPoints_Cor(indiceVar(i)).Values_SI(3, nRow)
                        GEN_Defaut.VAR_EditPoints_Cor(indiceVar(i)).Values_SI(1, nRow) = t
                    Next i

                    ' This is the pressure at the plate radius: the external pressure plus 0.5 rho
                    ' omega^2 (Rplaque^2 - free level^2).
                    Pressure_In_SI = Pressure_ExternalPressure_SI + 0.5 * Omega ^ 2 * DensiteFluide * (R_Plaque_SI * R_Plaque_SI - free_level_SI * free_level_SI)     'P_face_Arr
                    For i = 0 To 1
                        ' The pressure at radius r is the plate pressure less 0.5 rho omega^2
                        ' (Rplaque^2 - r^2). So deltaP = 0.5 rho omega^2 (r_in^2 - r_out^2). With
                        ' rho 1000 kg/m3, omega 100 rad/s, Rmin 0.1 m and Rmax 0.15 m, "top" gives
                        ' -62500 Pa.
                        GEN_Defaut.VAR_EditPoints_Cor(65 + i).Values_SI(2, nRow) = Pressure_In_SI - 0.5 * Omega ^ 2 * DensiteFluide * (R_Plaque_SI ^ 2 - tabProp_SI(i) ^ 2)
                    Next i
                    GEN_Defaut.VAR_EditPoints_Cor(9).Values_SI(2, nRow) = GEN_Defaut.VAR_EditPoints_Cor(65).Values_SI(2, nRow) - GEN_Defaut.VAR_EditPoints_Cor(66).Values_SI(2, nRow)

                Next iPt

                For i = 0 To 2
                    With GEN_Defaut.VAR_EditPoints_Cor(indiceVar(i))
                        If .NbPoints > 0 Then
                            .LowerX_Values_SI = .Values_SI(1, 1)
                            .LargerX_Values_SI = .Values_SI(1, .NbPoints)
                        End If
                    End With
                Next i

            End With

        End With

    End Sub

    ''' <summary>
    ''' Rebuilds corrected slot 66 as the constant ExternalPressure_SI from 0 to Duration_SI, only
    ''' when ExternalPressure_Constant is set. A duration under 1e-10 s leaves slot 66 untouched.
    ''' </summary>
    Private Sub TPF_Calcul_Pressure_Pout_Constant()
        'Calcul du tableau de pression de sortie externe des données editpoints

        Dim iPt As Integer
        Dim NbPts As Integer
        Dim t_Lower_SI As Double
        Dim t_Larger_SI As Double
        Dim t_SI As Double

        On Error Resume Next

        If TPF_Defaut.TPF_flow.ExternalPressure_Constant = False Then Exit Sub

        'Recuperation des bornes 
        t_Lower_SI = 0.0#
        t_Larger_SI = TPF_Defaut.TPF_flow.Duration_SI
        If (t_Larger_SI - t_Lower_SI) < 0.0000000001 Then Exit Sub

        NbPts = TPF_Defaut.TPF_flow.Cor_NbPoints_Pressure
        ' 0 rows defaults to 100, evenly spaced. A 1000 s duration with 100 rows gives steps of
        ' 1000/99, about 10.1 s.
        If NbPts = 0 Then NbPts = 100
        'Calcul du tableau de pression 
        With GEN_Defaut.VAR_EditPoints_Cor(66)
            .NbPoints = NbPts
            ReDim .Values_SI(3, NbPts)
            For iPt = 1 To NbPts
                t_SI = t_Lower_SI + (t_Larger_SI - t_Lower_SI) * (iPt - 1) / (NbPts - 1)
                .Values_SI(1, iPt) = t_SI
                .Values_SI(2, iPt) = TPF_Defaut.TPF_flow.ExternalPressure_SI
            Next iPt

            'Recuperation des bornes 
            If .NbPoints > 0 Then
                .LowerX_Values_SI = .Values_SI(1, 1)
                .LargerX_Values_SI = .Values_SI(1, NbPts)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Fills flow slot iQ with the first derivative of volume slot iVol at the block-time points.
    ''' If iVol spans less than 1e-10 s, iQ is left as it was. Points whose derivative cannot be
    ''' evaluated are left out, so iQ may have fewer rows than the time list.
    ''' </summary>
    Private Sub TPF_Calcul_Q_from_Vol(ByRef iVol As Integer, ByRef iQ As Integer)
        'Recupere le debit d'un volume. Exemple X = Q
        'Commentaire  :	Calcule l'analytique de la derivee du volume au temps t_SI
        'Calcul de la dérivée

        Dim NbPts As Integer
        Dim iPt As Integer
        Dim Deriv As Double
        Dim t_Lower_SI As Double
        Dim t_Larger_SI As Double
        Dim t_SI As Double
        Dim Liste_t_SI() As Double
        Dim Mesg As String = ""
        Dim t_Adim As Double
        Dim InverseOK As Boolean

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'Appel d'information
        On Error Resume Next

        'Recuperation des bornes 
        Indice = iVol
        t_Lower_SI = GEN_Defaut.VAR_EditPoints_Cor(Indice).LowerX_Values_SI
        t_Larger_SI = GEN_Defaut.VAR_EditPoints_Cor(Indice).LargerX_Values_SI
        'Si le volume est nul
        If (t_Larger_SI - t_Lower_SI) < 0.0000000001 Then GoTo Sortie_Erreur

        'Calcul de la liste d'interpolation
        NbPts = TPF_Defaut.TPF_flow.Cor_NbPoints_QVol
        ' NbPts comes back as the number of times actually listed, so the loop runs over that list
        ' and not over Cor_NbPoints_QVol.
        Call TPF_Calcul_Time_on_Bloctimes(NbPts, Liste_t_SI)

        'Calcul du nouveau tableau editpoint 
        With GEN_Defaut.VAR_EditPoints_Cor(iQ)
            ReDim .Values_SI(3, 1)
            .NbPoints = 0
        End With


        'Liaison du numero du give point au type de données
        Call TPF_EditPoints_VAR62_Cor(iVol)

        'Calcul de la première derivée avec les seules valeurs non nulles
        For iPt = 1 To NbPts
            ' The loop relies on Indice being 62, as TPF_EditPoints_VAR62_Cor leaves it.
            t_SI = Liste_t_SI(iPt)
            t_Adim = GEN_Fonctions.GEN_Calcul_XAdim(t_SI)
            'Recuperation de la dérivée première
            Call Calcul_Analytical_Deriv(1, t_Adim, Deriv, InverseOK)
            If Not InverseOK Then Continue For
            'Ajout du point
            With GEN_Defaut.VAR_EditPoints_Cor(iQ)
                .NbPoints = .NbPoints + 1
                ReDim Preserve .Values_SI(3, .NbPoints)
                .Values_SI(1, .NbPoints) = t_SI
                ' The derivative is divided by the time span of iVol, the inverse of the product
                ' in TPF_Calcul_Vol_from_Q. A derivative of 5e-6 over a 500 s span gives 1e-8
                ' m3/s.
                .Values_SI(2, .NbPoints) = Deriv / (t_Larger_SI - t_Lower_SI)
            End With

        Next iPt

        With GEN_Defaut.VAR_EditPoints_Cor(iQ)
            'Recuperation des bornes 
            If .NbPoints > 0 Then
                .LowerX_Values_SI = .Values_SI(1, 1)
                .LargerX_Values_SI = .Values_SI(1, .NbPoints)
            End If
        End With

        Exit Sub

Sortie_Erreur:
    End Sub
    ''' <summary>
    ''' Builds corrected Pin (65), Pout (66) and deltaP (9) without dead-volume corrections.
    ''' Correction_Erreur ends False on success and True on every error exit.
    ''' </summary>
    Private Sub TPF_Calcul_SansCorrection_Pressure()

        Dim Mesg As String = ""
        Dim i As Short

        Cursor.Current = Cursors.WaitCursor
        '-----------------------------------
        'Entrer de la pression et deltaP (ici il s'agit de la valeur en bloc time)

        With TPF_Defaut.TPF_flow
            'Securite no bloc time
            If .BlocTime_Nb = 0 Then
                Mesg = "error: no block times"
                GoTo Sortie_Erreur
            End If

            'Recuperation des points bloctimes nécessaire au calcul
            Call TPF_Input_QVol_Pressure_bloctimes()

            'calcul des points editpoints des données de pressionstransitoires
            If .ExperimentType = "centri" And .Centri_Speed_From_Data Then
                'Données en points : (on utilise le tableau editpoint pour calculer les données de pressions)
                'Ajout/Effacement des points de rphi dans l'editpoint copie des données brutes
                'Recopie des données brutes pour Rphi
                GEN_Defaut.VAR_EditPoints_Cor(67) = CType(GEN_Defaut.VAR_EditPoints(67).Clone, GEN_Definitions.EditPoints)

                'Calcul des pressions (BT ?)
                TPF_Calcul_Pin_Pout_DP_from_Var67()
            Else
                'Données en blocktime : (on utilise le tableau blocktime pour calculer les données de pressions)

                'Ajout des données en flow rates
                If .Cor_BT_Omega_Connu Then
                    ' The speed curve must be built before the ramped branch below reads slot 67.
                    Call TPF_Calcul_Omega_from_bloctimes()
                End If

                'Calcul des données de pression quand correction goutte d'eau
                If .ExperimentType = "centri" And .Vitesse_Montee_On Then
                    ' A centrifuge with ramps takes its pressures from the ramped speed curve
                    ' instead of the block steps.
                    TPF_Calcul_Pin_Pout_DP_from_Var67()
                Else
                    If .Cor_BT_Pin_Connu Then
                        'Creation du tableau editpoint d'entree a partir du blocktimes
                        Call TPF_Var_Edit_from_BlocTime_SI( _
                            GEN_Defaut.VAR_EditPoints_Cor(65), .Cor_BT_Pin, .Cor_NbPoints_Pressure)
                    End If
                    If .Cor_BT_Pout_Connu Then
                        'Creation du tableau editpoint de sortie a partir du blocktimes
                        Call TPF_Var_Edit_from_BlocTime_SI( _
                            GEN_Defaut.VAR_EditPoints_Cor(66), .Cor_BT_Pout, .Cor_NbPoints_Pressure)
                    End If
                    If .Cor_BT_DP_Connu Then
                        'Creation du tableau editpoint de deltaP a partir du blocktimes
                        Call TPF_Var_Edit_from_BlocTime_SI( _
                            GEN_Defaut.VAR_EditPoints_Cor(9), .Cor_BT_DP, .Cor_NbPoints_Pressure)
                    End If
                End If
            End If

            'cas de la condition limite de pression de sortie constante
            If .ExternalPressure_Constant Then
                ' This runs after the block curves, so a constant outlet pressure replaces any
                ' slot 66 built from blocks.
                Call TPF_Calcul_Pressure_Pout_Constant()
            End If

            'Calcul si 0 et 1 point seulement
            'Securite si datapoint sans editpoints
            If GEN_Defaut.VAR_DataPoints(65).NbPoints > 1 Then
                ' More than one data point with no edit rows means the data were never edited or
                ' fitted. The check is skipped for 0 or 1 data points.
                If GEN_Defaut.VAR_EditPoints_Cor(65).NbPoints = 0 Then
                    'no editpoints linked to datapoints
                    Mesg = " data points for Pin are not edited or fitted"
                    GoTo Sortie_Erreur
                End If
            End If
            If GEN_Defaut.VAR_DataPoints(66).NbPoints > 1 Then
                If GEN_Defaut.VAR_EditPoints_Cor(66).NbPoints = 0 Then
                    'no editpoints linked to datapoints
                    Mesg = " data points for Pout are not edited or fitted"
                    GoTo Sortie_Erreur
                End If
            End If

            ' After these checks, each missing curve is derived from the other two in turn:
            ' deltaP, then Pin, then Pout. A curve filled by an earlier step can feed a later one.
            ' Pout is not derived under a constant outlet pressure.
            If GEN_Defaut.VAR_DataPoints(9).NbPoints > 1 Then
                If GEN_Defaut.VAR_EditPoints_Cor(9).NbPoints = 0 Then
                    'no editpoints linked to datapoints
                    Mesg = " data points for deltaP are not edited or fitted"
                    GoTo Sortie_Erreur
                End If
            End If

            'Test Si l'edit point du dp n'est pas calculé , calcul a partir de P_In et P_Out
            If GEN_Defaut.VAR_EditPoints_Cor(9).NbPoints = 0 Then
                'Calcul du deltaP
                Call GEN_Calcul_EditPoints_From_Two_EditPoints(TPF_Defaut.TPF_flow.Cor_NbPoints_Pressure, 1, GEN_Defaut.VAR_EditPoints_Cor(9), GEN_Defaut.VAR_EditPoints_Cor(65), GEN_Defaut.VAR_EditPoints_Cor(66))
            End If

            'Test Si l'edit point de la pression d'entree n'est pas calculé , calcul a partir de P_Out et deltaP
            If GEN_Defaut.VAR_EditPoints_Cor(65).NbPoints = 0 Then
                'Calcul de la pression d'entree
                Call GEN_Calcul_EditPoints_From_Two_EditPoints(TPF_Defaut.TPF_flow.Cor_NbPoints_Pressure, 0, GEN_Defaut.VAR_EditPoints_Cor(65), GEN_Defaut.VAR_EditPoints_Cor(9), GEN_Defaut.VAR_EditPoints_Cor(66))
            End If

            'Test si l'edit point de la pression de sortie n'est pas calculé , calcul a partir de P_In et deltaP
            If GEN_Defaut.VAR_EditPoints_Cor(66).NbPoints = 0 And Not .ExternalPressure_Constant Then
                'Calcul de la pression de sortie
                Call GEN_Calcul_EditPoints_From_Two_EditPoints(TPF_Defaut.TPF_flow.Cor_NbPoints_Pressure, 1, GEN_Defaut.VAR_EditPoints_Cor(66), GEN_Defaut.VAR_EditPoints_Cor(65), GEN_Defaut.VAR_EditPoints_Cor(9))
            End If
        End With

        'Modifie le gestionnaire d'erreurs
        GEN_Defaut.Navigation.Correction_Erreur = False
        Exit Sub

Sortie_Erreur:
        'Modifie le gestionnaire d'erreurs
        GEN_Defaut.Navigation.Correction_Erreur = True

    End Sub

    ''' <summary>
    ''' Builds uncorrected injected flows (16 to 18) and volumes (13 to 15), effluent flows (25 to
    ''' 27) and volumes (10 to 12) and balances (100, 101). Derived effluent curves are filled only
    ''' where a slot has no data points.
    ''' </summary>
    Private Sub TPF_Calcul_SansCorrection_QVol()
        'Calcul des carectéristique volumetrique (Inject_volume data points) sans correction
        'Input : datapoints droit/gauche en debits
        'Output : edit point injected volume + volume balance 

        Dim iniIndice As Integer
        Dim iFluid As Integer
        Dim iBT As Integer
        Dim Mesg As String = ""
        Dim DonneeReorg_SI() As Double

        Cursor.Current = Cursors.WaitCursor

        'Securite no blocktime
        If TPF_Defaut.TPF_flow.BlocTime_Nb = 0 Then
            Mesg = "error: no block times"
            GoTo Sortie_Erreur
        End If

        'sauvegarde l'indice
        iniIndice = GEN_Definitions.Indice

        ' A Cor_NbPoints_QVol below 10 is raised to 100 and kept in the settings.
        With TPF_Defaut.TPF_flow
            'Securite No points 
            If .Cor_NbPoints_QVol < 10 Then .Cor_NbPoints_QVol = 100

            'Recuperation des valeurs physique des bloctimes
            Call TPF_Input_QVol_Pressure_bloctimes()

            'Calcul du volume injecté ref
            If .Cor_BT_Qref_Connu Then
                Call TPF_Var_Edit_from_BlocTime_SI(GEN_Defaut.VAR_EditPoints_Cor(16), .Cor_BT_Qref, .Cor_NbPoints_QVol)

                ' Injected volume 13 is the integral of ref flow 16; likewise 14 comes from 17 and
                ' 15 from 18.
                Call TPF_Calcul_Vol_from_Q(13, 16)
            End If

            'Calcul du volume injecté non ref
            If .Cor_BT_QnonRef_Connu Then
                Call TPF_Var_Edit_from_BlocTime_SI(GEN_Defaut.VAR_EditPoints_Cor(17), .Cor_BT_QnonRef, .Cor_NbPoints_QVol)

                Call TPF_Calcul_Vol_from_Q(14, 17)
            End If

            'Calcul du volume injecté total 
            If .Cor_BT_QnonRef_Connu And .Cor_BT_Qref_Connu Then
                'Cas ou le premier fluide est correctement defini
                ReDim DonneeReorg_SI(.BlocTime_Nb)
                For iBT = 1 To .BlocTime_Nb
                    DonneeReorg_SI(iBT) = .Cor_BT_Qref(iBT) + .Cor_BT_QnonRef(iBT)
                Next iBT
                Call TPF_Var_Edit_from_BlocTime_SI(GEN_Defaut.VAR_EditPoints_Cor(18), DonneeReorg_SI, .Cor_NbPoints_QVol)
                Call TPF_Calcul_Vol_from_Q(15, 18)

                ' Without data, total effluent flow 27 and total volume 12 start as copies of the
                ' injected totals 18 and 15.
                If GEN_Defaut.VAR_DataPoints(27).NbPoints <= 0 Then
                    GEN_Defaut.VAR_EditPoints_Cor(27) = CType(GEN_Defaut.VAR_EditPoints_Cor(18).Clone, GEN_Definitions.EditPoints)
                End If
                If GEN_Defaut.VAR_DataPoints(12).NbPoints <= 0 Then
                    GEN_Defaut.VAR_EditPoints_Cor(12) = CType(GEN_Defaut.VAR_EditPoints_Cor(15).Clone, GEN_Definitions.EditPoints)
                End If
            End If

            'Calcul du Edit Point important
            'Calcul de la premiere derivee de vol_red et vol_nonred, pour obtenir debit_red et debit_nonred non corriges
            '----------------------------------
            'Calcul de Qref et Qref, et du volume balance
            For iFluid = 1 To 2
                'Recopie des editpoints dans des dataponts indice 9,10
                If GEN_Defaut.VAR_DataPoints(iFluid + 24).NbPoints > 1 Then

                    'Debit X (X=REF ou NON) est il connu ? oui , calcul du vol (X)
                    If GEN_Defaut.VAR_EditPoints_Cor(iFluid + 24).NbPoints = 0 Then
                        Mesg = " are not edited or fitted"
                    End If
                    ' A curve whose first time is past 1e-10 s is refused, and this message
                    ' replaces the previous one when both apply.
                    If GEN_Defaut.VAR_EditPoints_Cor(iFluid + 24).Values_SI(1, 1) > 0.0000000001 Then
                        Mesg = " must start at t=0"
                    End If
                    If Mesg <> "" Then
                        If iFluid = 1 Then
                            'data point non edited for Qref"
                            Mesg = "Data points for Q ref" + Mesg
                        Else
                            'data point non edited for Qnonref"
                            Mesg = "Data points for Q nonref" + Mesg
                        End If
                        GoTo Sortie_Erreur
                    End If


                    'Calcul du volume injecte (X)
                    If GEN_Defaut.VAR_DataPoints(iFluid + 9).NbPoints = 0 Then
                        ' The volume is derived from the flow only when the volume has no data
                        ' points; the balance follows the same rule.
                        Call TPF_Calcul_Vol_from_Q(iFluid + 9, iFluid + 24)
                    End If

                    'Calcul de la balance
                    If GEN_Defaut.VAR_DataPoints(iFluid + 99).NbPoints = 0 Then
                        Call TPF_Calcul_VolBalance_from_Vol(99 + iFluid, iFluid + 9)
                    End If
                End If
            Next iFluid

            'Calcul Vol(X) et Q(X) avec Q(X), puis calcul de Q(X) avec Q(X) - Q(balance)
            For iFluid = 1 To 2
                'Recopie des editpoints dans des dataponts indice 19,20
                If GEN_Defaut.VAR_DataPoints(iFluid + 9).NbPoints > 1 Then
                    'Debit X (X=REF ou NON) est il connu ? oui , calcul du vol (X)
                    If GEN_Defaut.VAR_EditPoints_Cor(iFluid + 9).NbPoints = 0 Then
                        Mesg = " are not edited or fitted"
                    End If
                    If GEN_Defaut.VAR_EditPoints_Cor(iFluid + 9).Values_SI(1, 1) > 0.0000000001 Then
                        Mesg = " must start at t=0"
                    End If
                    If Mesg <> "" Then
                        If iFluid = 1 Then
                            'data point non edited for Vref"
                            Mesg = "Data points for Vol ref" + Mesg
                        Else
                            'data point non edited for Vnonref"
                            Mesg = "Data points for Vol nonref" + Mesg
                        End If
                        GoTo Sortie_Erreur
                    End If

                    'Calcul du debit injecte X
                    If GEN_Defaut.VAR_DataPoints(iFluid + 24).NbPoints = 0 Then
                        ' With volume data, the flow is derived from the volume. With balance
                        ' data, the volume is rebuilt from the balance and the flow derived from
                        ' that.
                        Call TPF_Calcul_Q_from_Vol(iFluid + 9, iFluid + 24)
                    End If


                End If
                If GEN_Defaut.VAR_DataPoints(iFluid + 99).NbPoints > 1 Then
                    'Debit X (X=REF ou NON) est il connu ? oui , calcul du vol (X)
                    If GEN_Defaut.VAR_EditPoints_Cor(iFluid + 99).NbPoints = 0 Then
                        Mesg = " are not edited or fitted"
                    End If
                    If GEN_Defaut.VAR_EditPoints_Cor(iFluid + 99).Values_SI(1, 1) > 0.0000000001 Then
                        Mesg = " must start at t=0"
                    End If
                    If Mesg <> "" Then
                        If iFluid = 1 Then
                            'data point non edited for Vref"
                            Mesg = "Data points for Vol balance ref" + Mesg
                        Else
                            'data point non edited for Vnonref"
                            Mesg = "Data points for Vol balance nonref" + Mesg
                        End If
                        GoTo Sortie_Erreur
                    End If


                    'Calcul du débit injecte X
                    If GEN_Defaut.VAR_DataPoints(iFluid + 24).NbPoints = 0 Then

                        'Calcul du volume total 
                        Call TPF_Calcul_Vol_from_VolBalance(9 + iFluid, 99 + iFluid)

                        'Calcul du débit 
                        Call TPF_Calcul_Q_from_Vol(iFluid + 9, iFluid + 24)

                    End If
                End If
            Next iFluid

            'Calcul de la balance matiere
            If .Cor_BT_QnonRef_Connu And .Cor_BT_Qref_Connu Then
                'Calcul de du flux total 
                '--------------------------------
                'Calcul du volume total non corrige effeectif
                If GEN_Defaut.VAR_DataPoints(10).NbPoints <= 0 Then
                    ' In this routine, mode 1 is passed wherever a part is built from a total and
                    ' the other part. Mode 0 is passed wherever a total is built from its two
                    ' parts.
                    If GEN_Defaut.VAR_EditPoints_Cor(10).NbPoints <= 0 Then
                        'Calcul du  vol total refini
                        Call GEN_Calcul_EditPoints_From_Two_EditPoints(.Cor_NbPoints_QVol, 1, GEN_Defaut.VAR_EditPoints_Cor(10), _
                                                                   GEN_Defaut.VAR_EditPoints_Cor(12), GEN_Defaut.VAR_EditPoints_Cor(11))
                    End If
                End If
                If GEN_Defaut.VAR_DataPoints(11).NbPoints <= 0 Then
                    If GEN_Defaut.VAR_EditPoints_Cor(11).NbPoints <= 0 Then
                        'Calcul du  vol total refini
                        Call GEN_Calcul_EditPoints_From_Two_EditPoints(.Cor_NbPoints_QVol, 1, GEN_Defaut.VAR_EditPoints_Cor(11), _
                                                                   GEN_Defaut.VAR_EditPoints_Cor(12), GEN_Defaut.VAR_EditPoints_Cor(10))
                    End If
                End If


                'Calcul du debit total effectif courrigé
                If GEN_Defaut.VAR_DataPoints(26).NbPoints <= 0 Then
                    If GEN_Defaut.VAR_EditPoints_Cor(26).NbPoints <= 0 Then

                        'Calcul du flux total refini
                        Call TPF_Calcul_Q_from_Vol(11, 26)
                        ' If the derivative gives no rows, flow 26 is built from total 27 and flow
                        ' 25 instead.
                        If GEN_Defaut.VAR_EditPoints_Cor(26).NbPoints = 0 Then
                            'Calcul du  flux total refini
                            Call GEN_Calcul_EditPoints_From_Two_EditPoints(.Cor_NbPoints_QVol, 1, GEN_Defaut.VAR_EditPoints_Cor(26), _
                                                                       GEN_Defaut.VAR_EditPoints_Cor(27), GEN_Defaut.VAR_EditPoints_Cor(25))
                        End If
                    End If
                End If
                If GEN_Defaut.VAR_DataPoints(25).NbPoints <= 0 Then
                    If GEN_Defaut.VAR_EditPoints_Cor(25).NbPoints <= 0 Then
                        'Calcul du flux total refini
                        Call TPF_Calcul_Q_from_Vol(10, 25)
                        If GEN_Defaut.VAR_EditPoints_Cor(25).NbPoints = 0 Then
                            'Calcul du  flux total refini
                            Call GEN_Calcul_EditPoints_From_Two_EditPoints(.Cor_NbPoints_QVol, 1, GEN_Defaut.VAR_EditPoints_Cor(25), _
                                                                       GEN_Defaut.VAR_EditPoints_Cor(27), GEN_Defaut.VAR_EditPoints_Cor(26))
                        End If
                    End If
                End If

                'recopie des données balance matière et avec correction de fluid
                If GEN_Defaut.VAR_DataPoints(100).NbPoints <= 0 Then
                    If GEN_Defaut.VAR_EditPoints_Cor(100).NbPoints <= 0 Then
                        Call TPF_Calcul_VolBalance_from_Vol(100, 10)
                    End If
                End If
                If GEN_Defaut.VAR_DataPoints(101).NbPoints <= 0 Then
                    If GEN_Defaut.VAR_EditPoints_Cor(101).NbPoints <= 0 Then
                        Call TPF_Calcul_VolBalance_from_Vol(101, 11)
                    End If
                End If
            Else
                'Recopie du debit total mesuré dans le tableau debit final
                If GEN_Defaut.VAR_DataPoints(27).NbPoints <= 0 Then
                    If GEN_Defaut.VAR_EditPoints_Cor(27).NbPoints <= 0 Then
                        Call GEN_Calcul_EditPoints_From_Two_EditPoints(.Cor_NbPoints_QVol, 0, GEN_Defaut.VAR_EditPoints_Cor(27), _
                                                                       GEN_Defaut.VAR_EditPoints_Cor(25), GEN_Defaut.VAR_EditPoints_Cor(26))
                    End If
                End If

                'recopie du volume total mesuré dans le tableau volume final
                If GEN_Defaut.VAR_DataPoints(12).NbPoints <= 0 Then
                    If GEN_Defaut.VAR_EditPoints_Cor(12).NbPoints <= 0 Then
                        Call GEN_Calcul_EditPoints_From_Two_EditPoints(.Cor_NbPoints_QVol, 0, GEN_Defaut.VAR_EditPoints_Cor(12), _
                                                                       GEN_Defaut.VAR_EditPoints_Cor(10), GEN_Defaut.VAR_EditPoints_Cor(11))
                    End If
                End If

                'recopie des point calcule (variables 78,79,18,19 dans data pointspour avoir un debit non corrigé indice 25,26,3,4)
                If GEN_Defaut.VAR_DataPoints(18).NbPoints <= 0 Then
                    ' Without data, 18 and 15 copy the measured totals 27 and 12, so the split
                    ' into ref and nonref below can read them.
                    GEN_Defaut.VAR_EditPoints_Cor(18) = CType(GEN_Defaut.VAR_EditPoints_Cor(27).Clone, GEN_Definitions.EditPoints)
                End If
                If GEN_Defaut.VAR_DataPoints(15).NbPoints <= 0 Then
                    GEN_Defaut.VAR_EditPoints_Cor(15) = CType(GEN_Defaut.VAR_EditPoints_Cor(12).Clone, GEN_Definitions.EditPoints)
                End If

                'Calcul du débit non ref et ref 
                '------------------------------------------
                If GEN_Defaut.VAR_EditPoints_Cor(16).NbPoints = 0 Then
                    'Calcul du flux ref
                    Call GEN_Calcul_EditPoints_From_Two_EditPoints(.Cor_NbPoints_QVol, 1, GEN_Defaut.VAR_EditPoints_Cor(16), _
                                                                       GEN_Defaut.VAR_EditPoints_Cor(18), GEN_Defaut.VAR_EditPoints_Cor(17))
                End If
                If GEN_Defaut.VAR_EditPoints_Cor(17).NbPoints = 0 Then
                    'Calcul du flux non ref
                    Call GEN_Calcul_EditPoints_From_Two_EditPoints(.Cor_NbPoints_QVol, 1, GEN_Defaut.VAR_EditPoints_Cor(17), _
                                                                       GEN_Defaut.VAR_EditPoints_Cor(18), GEN_Defaut.VAR_EditPoints_Cor(16))
                End If

                'Calcul des volumes ref et nonref 
                '------------------------------------------
                If GEN_Defaut.VAR_EditPoints_Cor(13).NbPoints = 0 Then
                    'Calcul du volume ref
                    Call GEN_Calcul_EditPoints_From_Two_EditPoints(.Cor_NbPoints_QVol, 1, GEN_Defaut.VAR_EditPoints_Cor(13), _
                                                                       GEN_Defaut.VAR_EditPoints_Cor(15), GEN_Defaut.VAR_EditPoints_Cor(14))
                End If
                If GEN_Defaut.VAR_EditPoints_Cor(14).NbPoints = 0 Then
                    'Calcul du volume non ref
                    Call GEN_Calcul_EditPoints_From_Two_EditPoints(.Cor_NbPoints_QVol, 1, GEN_Defaut.VAR_EditPoints_Cor(14), _
                                                                       GEN_Defaut.VAR_EditPoints_Cor(15), GEN_Defaut.VAR_EditPoints_Cor(13))
                End If

                'recopie des données balance matière et avec correction de fluid et les traitements de dérive 
                If GEN_Defaut.VAR_DataPoints(100).NbPoints <= 0 Then
                    If GEN_Defaut.VAR_EditPoints_Cor(100).NbPoints <= 0 Then
                        Call TPF_Calcul_VolBalance_from_Vol(100, 10)
                    End If
                End If
                If GEN_Defaut.VAR_DataPoints(101).NbPoints <= 0 Then
                    If GEN_Defaut.VAR_EditPoints_Cor(101).NbPoints <= 0 Then
                        Call TPF_Calcul_VolBalance_from_Vol(101, 11)
                    End If
                End If
            End If

        End With

        'Rétablis l'indice initiale
        GEN_Defaut.Navigation.Correction_Erreur_message = ""
        GEN_Defaut.Navigation.Correction_Erreur = False
        ' Indice is restored on both exits.
        Indice = iniIndice
        Exit Sub


Sortie_Erreur:

        'Rétablis l'indice initiale
        Indice = iniIndice
        'Modifie le gestionnaire d'erreurs
        GEN_Defaut.Navigation.Correction_Erreur = True
        GEN_Defaut.Navigation.Correction_Erreur_message = Mesg

    End Sub
    ''' <summary>
    ''' Lists times evenly spread in each block and returns the actual count in NbPts. Arrays are
    ''' 1-based.
    ''' </summary>
    Private Sub TPF_Calcul_Time_on_Bloctimes(ByRef NbPts As Integer, ByRef tps() As Double)
        'Calcul la liste des points d'interpolation en temps NbPts points regulierement ecartés par bloctimes
        Dim NbPoints_BT As Short
        Dim iBT As Short
        Dim iPt As Short
        Dim t1 As Double
        Dim t2 As Double
        Dim DureeTot As Double

        ' With no block times, NbPts and tps are returned unchanged.
        If TPF_Defaut.TPF_flow.BlocTime_Nb = 0 Then
            Exit Sub
        End If

        ' Int truncates, so 100 points over 3 blocks gives 33 per block. A result above 32767
        ' overflows in CShort, and fewer than 2 becomes 3.
        NbPoints_BT = CShort(Int(NbPts / TPF_Defaut.TPF_flow.BlocTime_Nb))

        If NbPoints_BT < 2 Then
            NbPoints_BT = 3
        End If
        ReDim tps(1)
        NbPts = 0
        t1 = 0.0#
        DureeTot = 0.0#
        For iBT = 1 To TPF_Defaut.TPF_flow.BlocTime_Nb
            If iBT > 1 Then
                ' Each block after the first starts 1e-6 s later, and the gaps add up. Blocks of
                ' 60 s and 40 s with 3 points each give 0, 30, 60, 60.000001, 80.0000005 and 100.
                t1 = t1 + TPF_Defaut.TPF_flow.BlocTime_1_SI(iBT - 1) + 0.000001
            End If
            DureeTot = DureeTot + TPF_Defaut.TPF_flow.BlocTime_1_SI(iBT)
            For iPt = 1 To NbPoints_BT
                NbPts = NbPts + 1
                ReDim Preserve tps(NbPts)
                t2 = t1 + (DureeTot - t1) * (iPt - 1) / (NbPoints_BT - 1)
                tps(NbPts) = t2
            Next
        Next

    End Sub

    ''' <summary>
    ''' Fills volume slot iVol with the integral of flow slot iQ at the block-time points. A span
    ''' under 1e-10 s leaves iVol as it was, and points that fail are left out.
    ''' </summary>
    Private Sub TPF_Calcul_Vol_from_Q(ByRef iVol As Integer, ByRef iQ As Integer)
        'Calcule le volume (iVol) par integration du debit (iQ)

        Dim NbPts As Integer
        Dim iPt As Integer
        Dim Integration As Double
        Dim t_Lower_SI As Double
        Dim t_Larger_SI As Double
        Dim t_SI As Double
        Dim Liste_t_SI() As Double
        Dim Mesg As String = ""
        Dim t_Adim As Double
        Dim QVolAdim As Double
        Dim InverseOK As Boolean


        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'Appel d'information
        On Error Resume Next

        'Recuperation des bornes 
        Indice = iQ
        t_Lower_SI = GEN_Defaut.VAR_EditPoints_Cor(Indice).LowerX_Values_SI
        t_Larger_SI = GEN_Defaut.VAR_EditPoints_Cor(Indice).LargerX_Values_SI
        'Si le volume est nul
        If (t_Larger_SI - t_Lower_SI) < 0.0000000001 Then Exit Sub

        'Calcul de la liste d'interpolation
        NbPts = TPF_Defaut.TPF_flow.Cor_NbPoints_QVol
        ' NbPts comes back as the number of times actually listed; with no block times it stays at
        ' Cor_NbPoints_QVol.
        Call TPF_Calcul_Time_on_Bloctimes(NbPts, Liste_t_SI)


        'Calcul du nouveau tableau editpoint 
        With GEN_Defaut.VAR_EditPoints_Cor(iVol)
            ReDim .Values_SI(3, 1)
            .NbPoints = 0
        End With


        'Liaison du numero du give point au type de données
        Call TPF_EditPoints_VAR62_Cor(iQ)

        'Calcul de l'integral avec les valeurs minimum = tmin
        Indice = 62
        For iPt = 1 To NbPts
            t_SI = Liste_t_SI(iPt)
            t_Adim = GEN_Fonctions.GEN_Calcul_XAdim(t_SI)
            'Recuperation de l'integral
            Integration = 0.0#
            ' Integration is reset to 0 before each call, so no value from the previous point is
            ' passed in.
            Call Calcul_Analytical_Integration(Integration, t_Adim, QVolAdim, Mesg)
            If Mesg <> "" Then
                Continue For
            End If

            'Ajout du point integrale 
            With GEN_Defaut.VAR_EditPoints_Cor(iVol)
                .NbPoints = .NbPoints + 1
                ReDim Preserve .Values_SI(3, .NbPoints)
                .Values_SI(1, .NbPoints) = t_SI
                ' The result is multiplied by the time span of iQ. An integral of 2e-8 over a 500
                ' s span gives 1e-5 m3.
                .Values_SI(2, .NbPoints) = QVolAdim * (t_Larger_SI - t_Lower_SI) '(m3)
            End With


        Next iPt

        With GEN_Defaut.VAR_EditPoints_Cor(iVol)
            'Recuperation des bornes 
            If .NbPoints > 0 Then
                .LowerX_Values_SI = .Values_SI(1, 1)
                .LargerX_Values_SI = .Values_SI(1, .NbPoints)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Fills balance slot iVolBal with volume iVol minus the curve three slots up (13 for 10, 14
    ''' for 11) at the same times. A span under 1e-10 s leaves iVolBal as it was, and nothing is
    ''' written if either source is empty.
    ''' </summary>
    Private Sub TPF_Calcul_VolBalance_from_Vol(ByRef iVolBal As Integer, ByRef iVol As Integer)
        'Calcule la balance (iVolBal) en fonction du volume (iVol) upstream different de l'adim
        Dim NbPts As Integer
        Dim iPt As Integer
        Dim Lower_SI As Double
        Dim Larger_SI As Double
        Dim VolAnaly_SI As Double
        Dim InverseOK As Boolean

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'Appel d'information
        On Error Resume Next

        'Recuperation des bornes 
        Indice = iVol
        Lower_SI = GEN_Defaut.VAR_EditPoints_Cor(Indice).LowerX_Values_SI
        Larger_SI = GEN_Defaut.VAR_EditPoints_Cor(Indice).LargerX_Values_SI
        'Si le volume est nul
        If (Larger_SI - Lower_SI) < 0.0000000001 Then Exit Sub

        With TPF_Defaut.TPF_flow
            'recuperation de la courbe du volume injecte d'entree 
            If GEN_Defaut.VAR_EditPoints_Cor(iVol + 3).NbPoints = 0 Or GEN_Defaut.VAR_EditPoints_Cor(iVol).NbPoints = 0 Then
                'pas de volume d'entree calcule
                GoTo Sortie_Erreur
            End If

            'Calcul du nouveau tableau editpoint 
            With GEN_Defaut.VAR_EditPoints_Cor(iVolBal)
                ReDim .Values_SI(3, 1)
                .NbPoints = 0

                'Calcul du volume (iVolBal)
                NbPts = GEN_Defaut.VAR_EditPoints_Cor(iVol).NbPoints
                For iPt = 1 To NbPts
                    ' Indice switches to iVol + 3 inside the loop; the bounds above were read with
                    ' Indice at iVol.
                    Indice = iVol + 3
                    Call Calcul_Analytical(GEN_Calcul_XAdim(GEN_Defaut.VAR_EditPoints_Cor(iVol).Values_SI(1, iPt)), VolAnaly_SI, InverseOK)
                    If Not InverseOK Then Continue For
                    'Ajout du point du volume (iVolBal)
                    .NbPoints = .NbPoints + 1
                    ReDim Preserve .Values_SI(3, .NbPoints)
                    .Values_SI(1, .NbPoints) = GEN_Defaut.VAR_EditPoints_Cor(iVol).Values_SI(1, iPt)    'temps identique
                    .Values_SI(2, .NbPoints) = GEN_Defaut.VAR_EditPoints_Cor(iVol).Values_SI(2, iPt) - VolAnaly_SI
                Next

                'Recuperation des bornes 
                If .NbPoints > 0 Then
                    .LowerX_Values_SI = .Values_SI(1, 1)
                    .LargerX_Values_SI = .Values_SI(1, .NbPoints)
                End If

            End With
        End With

        Exit Sub


Sortie_Erreur:

    End Sub

    ''' <summary>
    ''' This is the reverse of TPF_Calcul_VolBalance_from_Vol. iVol is rebuilt as curve iVol + 3
    ''' plus balance iVolBal at the balance times.
    ''' </summary>
    Private Sub TPF_Calcul_Vol_from_VolBalance(ByRef iVol As Integer, ByRef iVolBal As Integer)
        'Calcule le volume (iVol) à partir du volume de balance (iVolBal)
        Dim NbPts As Integer
        Dim iPt As Integer
        Dim Lower_SI As Double
        Dim Larger_SI As Double
        Dim VolAnaly_SI As Double
        Dim InverseOK As Boolean

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'Appel d'information
        On Error Resume Next

        'Recuperation des bornes 
        Indice = iVolBal
        Lower_SI = GEN_Defaut.VAR_EditPoints_Cor(Indice).LowerX_Values_SI
        Larger_SI = GEN_Defaut.VAR_EditPoints_Cor(Indice).LargerX_Values_SI
        'Si le volume est nul
        If (Larger_SI - Lower_SI) < 0.0000000001 Then Exit Sub

        With TPF_Defaut.TPF_flow
            'recuperation volume de la courbe du volume injecte d'entree 
            If GEN_Defaut.VAR_EditPoints_Cor(iVol + 3).NbPoints = 0 Or GEN_Defaut.VAR_EditPoints_Cor(iVolBal).NbPoints = 0 Then
                'pas de volume d'entree calcule
                GoTo Sortie_Erreur
            Else
                'Calcul du nouveau tableau editpoint 
                With GEN_Defaut.VAR_EditPoints_Cor(iVol)
                    ReDim .Values_SI(3, 1)
                    .NbPoints = 0

                    'Calcul du volume (iVol)
                    NbPts = GEN_Defaut.VAR_EditPoints_Cor(iVolBal).NbPoints
                    For iPt = 1 To NbPts
                        Indice = iVol + 3
                        Call Calcul_Analytical(GEN_Calcul_XAdim(GEN_Defaut.VAR_EditPoints_Cor(iVolBal).Values_SI(1, iPt)), VolAnaly_SI, InverseOK)
                        If Not InverseOK Then Continue For
                        'Ajout du point du volume (iVol)
                        .NbPoints = .NbPoints + 1
                        ReDim Preserve .Values_SI(3, .NbPoints)
                        .Values_SI(1, .NbPoints) = GEN_Defaut.VAR_EditPoints_Cor(iVolBal).Values_SI(1, iPt)    'temps identique
                        .Values_SI(2, .NbPoints) = VolAnaly_SI + GEN_Defaut.VAR_EditPoints_Cor(iVolBal).Values_SI(2, iPt)
                    Next

                    'Recuperation des bornes 
                    If .NbPoints > 0 Then
                        .LowerX_Values_SI = .Values_SI(1, 1)
                        .LargerX_Values_SI = .Values_SI(1, .NbPoints)
                    End If

                End With
            End If
        End With

        Exit Sub


Sortie_Erreur:

    End Sub
    ''' <summary>
    ''' Recomputes the uncorrected volumes and flows, then the outlet lag time, then the outlet
    ''' dead-volume correction, in that order. The correction needs lag slot 61, which needs the
    ''' total effluent curve from the first step. Indice is restored on every exit.
    ''' </summary>
    Public Sub TPF_Calculate_Correction_QVol(Optional ByRef Message As String = "")
        Dim Indice_Dum As Integer
        Dim loutlet As Boolean

        'Appel d'information 
        On Error GoTo Erreur

        TPF_Defaut.TPF_Simul.Modif = True                             'Recalcul de la simulation necessaire

        Indice_Dum = GEN_Definitions.Indice                           'Sauvegarde par sécurité

        'Dans le cas ou l'on recalculer les volumes
        loutlet = False
        With TPF_Defaut.TPF_flow
            .Cor_Inlet_DeadVolume_Active = False
            .Cor_Inlet_LagTime_SI = 0.0#                            'Raz du temps de retard detecte
        End With

        'Calcul des volumes et des debits d'entree 
        'Raz des correction de volume mort
        GEN_Defaut.Navigation.Correction_Erreur = True
        ' A failure is assumed here unless the uncorrected pass clears the flag.
        GEN_Defaut.Navigation.Correction_Erreur_message = ""
        ' The outlet flag is cleared before TPF_Modif_Corrections_RawData_QVol runs, because that
        ' routine shows its "must be reactualized" message box whenever the flag is set.
        TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_Active = False
        Call TPF_Modif_Corrections_RawData_QVol(Message)
        If GEN_Defaut.Navigation.Correction_Erreur Then
            'Correction impossible
            Message = "Error in calculation of volumes and flow rates without correction." + vbCrLf + _
                GEN_Defaut.Navigation.Correction_Erreur_message
            GoTo Erreur
        End If

        'Calcul du lagtime de sortie 
        Call TPF_Calcul_LagTime_Outlet()
        ' Below 1e-10 m3 of outlet dead volume there is nothing to correct. Control falls through
        ' to Erreur, which on this path is the normal exit, and any lag-time error is ignored.
        ' Message is left as it was.
        If TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_SI < 0.0000000001 Then
            'No correction to do
            TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_Active = False
            TPF_Defaut.TPF_flow.Cor_Outlet_LagTime_SI = 0.0#
        Else
            ' At this point Correction_Erreur holds the result of the lag-time step.
            If GEN_Defaut.Navigation.Correction_Erreur Then
                'Un probleme lors du calcul du lagtime est detecté
                Message = "error in calculation outlet lag times." + vbCrLf + _
                    GEN_Defaut.Navigation.Correction_Erreur_message
                GoTo Erreur
            End If

            '----------------------------------------------
            'Creation de la correction de volume mort sortie
            Call TPF_Correction_QVol_Outlet()
            If GEN_Defaut.Navigation.Correction_Erreur Then
                'La correction du volume mort est impossible  a fure
                Message = "error in calculation effluent corrections." + vbCrLf + _
                    GEN_Defaut.Navigation.Correction_Erreur_message
                GoTo Erreur
            End If
            ' The outlet correction is marked active only after it has cleared Correction_Erreur.
            TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_Active = True
            'Rétablis l'indice initiale
            GEN_Definitions.Indice = Indice_Dum
            Exit Sub
        End If

Erreur:
        'Rétablis l'indice initiale
        GEN_Definitions.Indice = Indice_Dum

        Exit Sub
    End Sub

    ''' <summary>
    ''' Fills in offsets, rebuilds and refits the volume and flow curves, then does the same for the
    ''' pressure curves.
    ''' </summary>
    Public Sub TPF_Correction_Ouverture_P_QVol()
        'Objectif : rajouter automatiquement les portions de debits ref et debits non ref manquants 
        Dim iFluid As Integer

        'Calcul des data offset 
        For iFluid = 1 To 14
            Indice = TPF_Defaut.TPF_flow.Cor_Indices_Qvol(iFluid)
            With GEN_Defaut.VAR_DataPoints(Indice)
                ' Offsets are computed here only when all three are exactly 0. The raw-data
                ' routines recompute them only when one of them is non-zero.
                If (Math.Abs(.Offset_SI(0)) + Math.Abs(.Offset_SI(1)) + Math.Abs(.Offset_SI(2))) = 0 Then
                    'Offset non calculer
                    Call GEN_Data_Offsets_Calculation(Indice)           'Calcul de l'offset
                End If
            End With
        Next iFluid

        'Calcul des données brutes corrigées
        Dim Message_Dum As String = ""
        ' The message is dropped; errors surface only through Correction_Erreur.
        Call TPF_Calculate_Correction_QVol(Message_Dum)

        'les points fitted deviennent des points non fitte (on les efface du datapoints)
        For iFluid = 1 To 14
            Indice = TPF_Defaut.TPF_flow.Cor_Indices_Qvol(iFluid)
            'Recopie en datapoints
            If GEN_Defaut.VAR_DataPoints(Indice).NbPoints = 0 Then
                'No datapoints
                'Redefinit les points non ajustés
                GEN_Defaut.VAR_EditPoints(Indice) = CType(GEN_Defaut.VAR_EditPoints_Cor(Indice).Clone, GEN_Definitions.EditPoints)
                ' Slots without data points take the corrected curve as their edit curve; slots
                ' with data points are refitted.
                Call GEN_Actualise_EditPoints_Sans_datapoints()

            Else
                'ajustement    (Datapoints pour revenir Editpoint au depart)
                Call Actualisation_EditPoints()
                Call GEN_CalculFit_Fit()

            End If
        Next iFluid
        'gestion de la pression de sortie nulle
        TPF_Defaut.TPF_flow.ExternalPressure_Constant = GEN_Defaut.VAR_DataPoints(66).NbPoints <= 0

        'Calcul des data offset 
        For iFluid = 1 To 4
            Indice = TPF_Defaut.TPF_flow.Cor_Indices_Pressure(iFluid)
            With GEN_Defaut.VAR_DataPoints(Indice)
                If (Math.Abs(.Offset_SI(0)) + Math.Abs(.Offset_SI(1)) + Math.Abs(.Offset_SI(2))) = 0 Then
                    'Offset non calculer
                    Call GEN_Data_Offsets_Calculation(Indice)           'Calcul de l'offset
                End If
            End With
        Next iFluid

        'Calcul des données brutes corrigées
        Message_Dum = ""
        ' This call reads ExternalPressure_Constant, set just above to True exactly when slot 66
        ' has no data points. Centrifuge and porous-plate tests force it back to False before it
        ' is read.
        Call TPF_Modif_Corrections_RawData_Pressure(Message_Dum)

    End Sub

    Private Sub TPF_Correction_QVol_Outlet_250712()
        'Correction de volume mort pour les degit matiere
        Dim indice_Max As Integer
        Dim indice_Min As Integer
        Dim indice_result As Integer
        Dim Mesg As String = ""

        'Appel d'information
        On Error Resume Next

        'Modifie le gestionnaire d'erreurs
        GEN_Defaut.Navigation.Correction_Erreur = True

        Cursor.Current = Cursors.WaitCursor
        'Modifie le gestionnaire d'erreurs
        Mesg = ""

        If GEN_Defaut.VAR_EditPoints(61).NbPoints = 0 Then
            'pas de lagtime
            Mesg = _
                "Outlet lagtimes are not calculated." + _
                vbCrLf + "Check block times and experimental data."
            GoTo Sortie_Erreur
        End If

        Dim Dif_VInjected_SI As Double
        Dim VectAddOutlet As Double
        Dim CoefPondRef As Double
        Dim nptLagtime As Integer
        Dim Integration_Analytical As Double
        Dim Integration_Numeric As Double
        Dim Derive_Numeric As Double
        Dim X_Adim As Double
        Dim X_SI As Double
        Dim EditPoint_Dum As GEN_Definitions.EditPoints
        Dim InverseOK As Boolean
        Dim iPoint As Integer
        Dim iIndice As Integer
        Dim DeadVolume_Ref_SI As Double
        Dim DeadVolume_NonRef_SI As Double

        'Repartition du volume mort selon le fluide initial
        Select Case TPF_Defaut.TPF_flow.Cor_Outlet_InitalFluid
            Case "ref fluid"
                DeadVolume_Ref_SI = TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_SI
                DeadVolume_NonRef_SI = 0.0#
            Case "nonref fluid"
                DeadVolume_Ref_SI = 0.0#
                DeadVolume_NonRef_SI = TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_SI
        End Select

        'Calcul des flux et des volumes 
        iIndice = 27
        If GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints = 0 Then
            'pas de lagtime
            Mesg = "Inlet total flow rate is not calculated."
            GoTo Sortie_Erreur
        End If
        'Calcul des flux 
        For iIndice = 25 To 26
            'recuperation des time outlet decale
            nptLagtime = GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints
            If GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints = 0 Then
                'No lagtimes 
                If iIndice = 25 Then
                    Mesg = "outlet ref flow rate is not calculated."
                Else
                    Mesg = "outlet nonref flow rate is not calculated."
                End If
                Mesg = Mesg + vbCrLf + "Check block times and experimental data"
                GoTo Sortie_Erreur
            End If
            'Recuperation de la lame de fluide 
            Indice = 62
            GEN_Defaut.VAR_InfoProperties(62).Analytical_Type = ""              'Securite pour le calcule des data offset
            ReDim EditPoint_Dum.Values_SI(3, 1)
            EditPoint_Dum.NbPoints = 0

            For iPoint = 1 To nptLagtime
                X_SI = GEN_Defaut.VAR_EditPoints_Cor(iIndice).Values_SI(1, iPoint)
                Dif_VInjected_SI = X_SI - TPF_Defaut.TPF_flow.Cor_Inlet_LagTime_SI
                'protection
                If Dif_VInjected_SI < 0 Then
                    'at time zero , no out flow corrected 
                    Continue For
                End If

                'correction de l'outlet flow rate 
                'recuperation des flux effluent et enclos 
                Indice = 61
                X_Adim = GEN_Fonctions.GEN_Calcul_XAdim(X_SI)
                Call GEN_Fonctions.Calcul_Analytical(X_Adim, VectAddOutlet, InverseOK)
                If Not InverseOK Then Continue For
                'recuperation du volume de la lame de fluide ref
                indice_Min = 25
                Call TPF_EditPoints_VAR62_Cor(indice_Min)
                X_Adim = GEN_Fonctions.GEN_Calcul_XAdim(X_SI + VectAddOutlet)
                Call GEN_Fonctions.Calcul_Analytical(X_Adim, Integration_Analytical, InverseOK)
                If Not InverseOK Then Continue For

                'recuperation du volume de la lame de fluide nonref
                indice_Min = 26
                Call TPF_EditPoints_VAR62_Cor(indice_Min)
                X_Adim = GEN_Fonctions.GEN_Calcul_XAdim(X_SI + VectAddOutlet)
                Call GEN_Fonctions.Calcul_Analytical(X_Adim, Derive_Numeric, InverseOK)
                If Not InverseOK Then Continue For


                'recuperation du debit total 
                indice_Min = 27
                Call TPF_EditPoints_VAR62_Cor(indice_Min)
                X_Adim = GEN_Fonctions.GEN_Calcul_XAdim(X_SI)
                Call GEN_Fonctions.Calcul_Analytical(X_Adim, Integration_Numeric, InverseOK)
                If Not InverseOK Then Continue For

                'Securite pour ne pas diviser par 0
                If Integration_Analytical + Derive_Numeric < 1.0E-30 Then Continue For

                'Recuperation de la balance matiere ref et non ref
                CoefPondRef = Integration_Analytical / (Integration_Analytical + Derive_Numeric)
                'ajout du point 
                EditPoint_Dum.NbPoints = EditPoint_Dum.NbPoints + 1
                ReDim Preserve EditPoint_Dum.Values_SI(3, EditPoint_Dum.NbPoints)
                EditPoint_Dum.Values_SI(1, EditPoint_Dum.NbPoints) = Dif_VInjected_SI
                EditPoint_Dum.Values_SI(2, EditPoint_Dum.NbPoints) = Integration_Numeric * _
                    (-CDbl(iIndice = 26) + Math.Pow(-1, (iIndice - 1)) * CoefPondRef)
            Next iPoint
            'Modif de la donnees
            GEN_Defaut.VAR_EditPoints_Cor(iIndice).Values_SI = CType(EditPoint_Dum.Values_SI.Clone, Double(,))
            GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints = EditPoint_Dum.NbPoints

        Next iIndice

        For iIndice = 10 To 12
            Indice = iIndice
            If GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints = 0 Then
                'lagtime non calcules 
            Else

                'Calcul des volumes 
                ReDim EditPoint_Dum.Values_SI(3, 1)
                EditPoint_Dum.NbPoints = 0
                'recuperation des time outlet decale
                nptLagtime = GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints
                If GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints = 0 Then
                    'No lagtimes 
                    Select Case iIndice
                        Case 10
                            Mesg = "Ref injected volume is not calculated."
                        Case 11
                            Mesg = "Nonref injected volume is not calculated."
                        Case 12
                            Mesg = "Total injected volume is not calculated."
                    End Select
                    Mesg = Mesg + vbCrLf + "Check block times and experimental data."
                    GoTo Sortie_Erreur
                End If
                Dim Dif_VInjected As Double = 0.0#
                Select Case iIndice
                    Case 10
                        Dif_VInjected = DeadVolume_Ref_SI
                    Case 11
                        Dif_VInjected = DeadVolume_NonRef_SI
                    Case 12
                        Dif_VInjected = TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_SI
                End Select
                For iPoint = 1 To nptLagtime
                    X_SI = GEN_Defaut.VAR_EditPoints_Cor(iIndice).Values_SI(1, iPoint)

                    'correction de l'outlet flow rate 
                    'recuperation des flux effluent et enclos 
                    Indice = 61
                    X_Adim = GEN_Fonctions.GEN_Calcul_XAdim(X_SI)
                    Call GEN_Fonctions.Calcul_Analytical(X_Adim, VectAddOutlet, InverseOK)
                    If Not InverseOK Then Continue For
                    'recuperation du volume de la lame de fluide 
                    Call TPF_EditPoints_VAR62_Cor(iIndice)
                    X_Adim = GEN_Fonctions.GEN_Calcul_XAdim(X_SI + VectAddOutlet)
                    Call GEN_Fonctions.Calcul_Analytical(X_Adim, Integration_Analytical, InverseOK)
                    If Not InverseOK Then Continue For

                    'ajout du point 
                    EditPoint_Dum.NbPoints = EditPoint_Dum.NbPoints + 1
                    ReDim Preserve EditPoint_Dum.Values_SI(3, EditPoint_Dum.NbPoints)
                    EditPoint_Dum.Values_SI(1, EditPoint_Dum.NbPoints) = X_SI
                    EditPoint_Dum.Values_SI(2, EditPoint_Dum.NbPoints) = Integration_Analytical - Dif_VInjected
                    Dim IndexDP As Integer
                    If GEN_Defaut.VAR_DataPoints(iIndice).NbPoints > 0 Then
                        'Warning conservation pour le message
                        IndexDP = CInt(Int(Math.Abs(GEN_Defaut.VAR_EditPoints_NoCor(iIndice).Values_SI(3, iPoint))))
                        If IndexDP > 0 Then
                            EditPoint_Dum.Values_SI(3, EditPoint_Dum.NbPoints) = GEN_Defaut.VAR_DataPoints(iIndice).Values_SI(3, IndexDP)
                        End If
                    Else
                        If GEN_Defaut.VAR_EditPoints_Cor(iIndice).Values_SI(3, iPoint) < 0.0 Then
                            'pas de flag ajout du flag de doute sur la courbe
                            EditPoint_Dum.Values_SI(3, EditPoint_Dum.NbPoints) = -1
                        End If
                    End If
                Next iPoint
                'Modif de la donnees
                ReDim GEN_Defaut.VAR_EditPoints_Cor(iIndice).Values_SI(EditPoint_Dum.Values_SI.GetLength(0) - 1, _
                                                                        CInt(EditPoint_Dum.Values_SI.Length / EditPoint_Dum.Values_SI.GetLength(0) - 1))
                Array.Copy(EditPoint_Dum.Values_SI, GEN_Defaut.VAR_EditPoints_Cor(iIndice).Values_SI, EditPoint_Dum.Values_SI.Length)
                GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints = EditPoint_Dum.NbPoints
            End If
        Next

        'Terminé sans erreur
        GEN_Defaut.Navigation.Correction_Erreur = False
        TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_Active = True
        Exit Sub

Sortie_Erreur:
        'Modifie le gestionnaire d'erreurs
        GEN_Definitions.Indice = iIndice
        GEN_Defaut.Navigation.Correction_Erreur = True
        GEN_Defaut.Navigation.Correction_Erreur_message = Mesg

    End Sub

    ''' <summary>
    ''' Shifts outlet flows (25, 26) and volumes (10, 11, 12) of the corrected curves by the lag in
    ''' edit slot 61 and removes the dead volume. It then recomputes balances 100 and 101. It needs
    ''' slot 61 and rows in 25, 26 and 27, and Correction_Erreur stays set until the very end.
    ''' </summary>
    Private Sub TPF_Correction_QVol_Outlet()
        'Correction de volume mort pour les degit matiere
        Dim Mesg As String = ""

        'Appel d'information
        On Error Resume Next

        'Modifie le gestionnaire d'erreurs
        GEN_Defaut.Navigation.Correction_Erreur = True

        Cursor.Current = Cursors.WaitCursor
        'Modifie le gestionnaire d'erreurs
        Mesg = ""

        If GEN_Defaut.VAR_EditPoints(61).NbPoints = 0 Then
            'pas de lagtime
            Mesg = _
                "Outlet lagtimes are not calculated." + _
                vbCrLf + "Check block times and experimental data."
            GoTo Sortie_Erreur
        End If

        Dim VectAddOutlet As Double
        Dim CoefPondRef As Double
        Dim nptLagtime As Integer
        Dim Integration_Analytical As Double
        Dim Integration_Numeric As Double
        Dim Derive_Numeric As Double
        Dim X_Adim As Double
        Dim X_SI As Double
        Dim InverseOK As Boolean
        Dim iPoint As Integer
        Dim iIndice As Integer
        Dim IndexMatch As Integer
        Dim DeadVolume_Ref_SI As Double
        Dim DeadVolume_NonRef_SI As Double

        ' Entries 0 to 2 back up edit slots 25 to 27, and entry 3 is the scratch buffer for each
        ' rebuilt curve. The scratch index must stay outside the backups' range.
        Dim LesEditPoints(3) As GEN_Definitions.EditPoints 'Pour renregistrer les trois curves en cours de traitement
        Dim LesInfoProperties(2) As GEN_Definitions.InfoProperties

        'Repartition du volume mort selon le fluide initial
        Select Case TPF_Defaut.TPF_flow.Cor_Outlet_InitalFluid
            ' The whole dead volume goes to the initial fluid. Any other value leaves both shares
            ' at 0, and only the total (slot 12) is reduced.
            Case "ref fluid"
                DeadVolume_Ref_SI = TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_SI
                DeadVolume_NonRef_SI = 0.0#
            Case "nonref fluid"
                DeadVolume_Ref_SI = 0.0#
                DeadVolume_NonRef_SI = TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_SI
        End Select

        'Calcul des flux et des volumes 
        iIndice = 27
        If GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints = 0 Then
            'pas de lagtime
            Mesg = "Inlet total flow rate is not calculated."
            GoTo Sortie_Erreur
        End If

        'On enregistre les autres points ( vol_effluent et flux_effluent)
        For iIndice = 25 To 26
            'recuperation des time outlet decale
            nptLagtime = GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints
            If GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints = 0 Then
                'No lagtimes 
                If iIndice = 25 Then
                    Mesg = "outlet ref flow rate is not calculated."
                Else
                    Mesg = "outlet nonref flow rate is not calculated."
                End If
                Mesg = Mesg + vbCrLf + "Check block times and experimental data"
                GoTo Sortie_Erreur
            End If
        Next iIndice


        Dim iCounter As Integer
        For iCounter = 0 To 2
            GEN_Definitions.Indice = iCounter + 25
            ' While the flows are rebuilt, edit slots 25 to 27 are swapped for copies of the
            ' corrected rows with a linear analytical type. They are put back from LesEditPoints
            ' and LesInfoProperties after the flux loop.
            LesEditPoints(iCounter) = CType(GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice).Clone, GEN_Definitions.EditPoints)
            LesInfoProperties(iCounter) = CType(GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).Clone, GEN_Definitions.InfoProperties)

            'Creation directe des editPoints a partir des corrections
            GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice) = CType(GEN_Defaut.VAR_EditPoints_Cor(GEN_Definitions.Indice).Clone, GEN_Definitions.EditPoints)
            'Modifie le type de correction a linear
            GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type = "linear"
            Call GEN_Actualise_EditPoints_Sans_datapoints()

        Next iCounter
        'Calcul des flux 
        For iIndice = 25 To 26
            With LesEditPoints(3)
                nptLagtime = GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints
                ReDim .Values_SI(3, 1)
                .NbPoints = 0

                ' For each time X: the lag comes from slot 61, ref and nonref are read at X plus
                ' the lag, and the total at X.
                For iPoint = 1 To nptLagtime
                    X_SI = GEN_Defaut.VAR_EditPoints_Cor(iIndice).Values_SI(1, iPoint)
                    'Recuperation des volumes a X_SI
                    GEN_Definitions.Indice = 61
                    X_Adim = GEN_Fonctions.GEN_Calcul_XAdim(X_SI)
                    Call GEN_Fonctions.Calcul_Analytical(X_Adim, VectAddOutlet, InverseOK)
                    If Not InverseOK Then Continue For

                    'recuperation du volume de la lame de fluide 
                    GEN_Definitions.Indice = 25
                    X_Adim = GEN_Fonctions.GEN_Calcul_XAdim(X_SI + VectAddOutlet)
                    Call GEN_Fonctions.Calcul_Analytical(X_Adim, Integration_Analytical, InverseOK)
                    If Not InverseOK Then Continue For

                    GEN_Definitions.Indice = 26
                    X_Adim = GEN_Fonctions.GEN_Calcul_XAdim(X_SI + VectAddOutlet)
                    Call GEN_Fonctions.Calcul_Analytical(X_Adim, Derive_Numeric, InverseOK)
                    If Not InverseOK Then Continue For

                    'recuperation du debit total a X_Adim
                    GEN_Definitions.Indice = 27
                    X_Adim = GEN_Fonctions.GEN_Calcul_XAdim(X_SI)
                    Call GEN_Fonctions.Calcul_Analytical(X_Adim, Integration_Numeric, InverseOK)
                    If Not InverseOK Then Continue For

                    'Securite pour ne pas diviser par 0
                    If Integration_Analytical + Derive_Numeric < 1.0E-30 Then Continue For

                    'Recuperation de la balance matiere ref et non ref
                    CoefPondRef = Integration_Analytical / (Integration_Analytical + Derive_Numeric)
                    'ajout du point 
                    .NbPoints = .NbPoints + 1
                    ReDim Preserve .Values_SI(3, .NbPoints)
                    .Values_SI(1, .NbPoints) = X_SI
                    ' For slot 25 the factor is CoefPondRef, since CDbl(False) is 0 and (-1)^24 is
                    ' 1. For slot 26 it is 1 - CoefPondRef, since CDbl(True) is -1 in VB and
                    ' (-1)^25 is -1. The two flows therefore always add up to the total flow read
                    ' from slot 27. A total of 2e-8 m3/s with ref 3 and nonref 1 gives 1.5e-8 to
                    ' slot 25 and 0.5e-8 to slot 26.
                    .Values_SI(2, .NbPoints) = Integration_Numeric * _
                        (-CDbl(iIndice = 26) + Math.Pow(-1, (iIndice - 1)) * CoefPondRef)
                    ' With data points, column 3 of the uncorrected row holds a row number (sign
                    ' dropped, truncated) whose column 3 in the data is copied. Without data, a
                    ' negative column 3 becomes -1 to mark the row as doubtful.
                    If GEN_Defaut.VAR_DataPoints(iIndice).NbPoints > 0 Then
                        'Warning conservation pour le message
                        IndexMatch = CInt(Int(Math.Abs(GEN_Defaut.VAR_EditPoints_NoCor(iIndice).Values_SI(3, iPoint))))
                        .Values_SI(3, .NbPoints) = GEN_Defaut.VAR_DataPoints(iIndice).Values_SI(3, IndexMatch)
                    Else
                        If GEN_Defaut.VAR_EditPoints_Cor(iIndice).Values_SI(3, iPoint) < 0.0 Then
                            'pas de flag ajout du flag de doute sur la courbe
                            .Values_SI(3, .NbPoints) = -1
                        End If
                    End If
                Next iPoint
            End With
            'affectation 
            GEN_Defaut.VAR_EditPoints_Cor(iIndice).Values_SI = CType(LesEditPoints(3).Values_SI.Clone, Double(,))
            GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints = LesEditPoints(3).NbPoints
        Next iIndice

        'restoration des courbes de debit effluent
        For iCounter = 0 To 2
            GEN_Definitions.Indice = iCounter + 25
            GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice) = CType(LesEditPoints(iCounter).Clone, GEN_Definitions.EditPoints)
            GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice) = CType(LesInfoProperties(iCounter).Clone, GEN_Definitions.InfoProperties)
            Call GEN_Actualise_EditPoints_Sans_datapoints()
        Next iCounter

        'Calcul des volumes 
        For iIndice = 10 To 12
            'SECURITE PAS DE DEBIT
            Indice = iIndice
            With LesEditPoints(3)
                If GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints = 0 Then
                    'lagtime non calcules 
                Else
                    ReDim .Values_SI(3, 1)
                    .NbPoints = 0

                    'recuperation des time outlet decale
                    nptLagtime = GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints
                    Dim Dif_VInjected As Double = 0.0#
                    Select Case iIndice
                        Case 10
                            Dif_VInjected = DeadVolume_Ref_SI
                        Case 11
                            Dif_VInjected = DeadVolume_NonRef_SI
                        Case 12
                            Dif_VInjected = TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_SI
                    End Select

                    'Calcul des volumes avec la lame de petrole (ou de gaz)

                    GEN_Definitions.Indice = 62
                    ' The analytical type of slot 62 is cleared before each volume curve is copied
                    ' into it.
                    GEN_Defaut.VAR_InfoProperties(62).Analytical_Type = ""

                    ' Slot 62 is loaded with this volume curve before the loop. The curve's rows
                    ' are replaced only after the loop, so every lookup inside it sees
                    ' pre-correction volumes.
                    Call TPF_EditPoints_VAR62_Cor(iIndice)

                    For iPoint = 1 To nptLagtime
                        X_SI = GEN_Defaut.VAR_EditPoints_Cor(iIndice).Values_SI(1, iPoint)

                        'correction de l'outlet flow rate 
                        'recuperation des flux effluent et enclos 
                        GEN_Definitions.Indice = 61
                        X_Adim = GEN_Fonctions.GEN_Calcul_XAdim(X_SI)
                        Call GEN_Fonctions.Calcul_Analytical(X_Adim, VectAddOutlet, InverseOK)
                        If Not InverseOK Then Continue For
                        'recuperation du volume de la lame de fluide 
                        GEN_Definitions.Indice = 62
                        X_Adim = GEN_Fonctions.GEN_Calcul_XAdim(X_SI + VectAddOutlet)
                        Call GEN_Fonctions.Calcul_Analytical(X_Adim, Integration_Analytical, InverseOK)
                        If Not InverseOK Then Continue For

                        'ajout du point 
                        .NbPoints = .NbPoints + 1
                        ReDim Preserve .Values_SI(3, .NbPoints)
                        .Values_SI(1, .NbPoints) = X_SI
                        ' This is the volume at X plus the lag, less this curve's dead-volume
                        ' share. With 5e-6 m3 read and a total dead volume of 1e-6 m3, slot 12
                        ' gets 4e-6.
                        .Values_SI(2, .NbPoints) = Integration_Analytical - Dif_VInjected
                        Dim IndexDP As Integer
                        If GEN_Defaut.VAR_DataPoints(iIndice).NbPoints > 0 Then
                            'Warning conservation pour le message
                            IndexDP = CInt(Int(Math.Abs(GEN_Defaut.VAR_EditPoints_NoCor(iIndice).Values_SI(3, iPoint))))
                            .Values_SI(3, .NbPoints) = GEN_Defaut.VAR_DataPoints(iIndice).Values_SI(3, IndexDP)
                        Else
                            If GEN_Defaut.VAR_EditPoints_Cor(iIndice).Values_SI(3, iPoint) < 0.0 Then
                                'pas de flag ajout du flag de doute sur la courbe
                                .Values_SI(3, .NbPoints) = -1
                            End If
                        End If
                    Next iPoint
                    'Modif de la donnees
                    ReDim GEN_Defaut.VAR_EditPoints_Cor(iIndice).Values_SI(LesEditPoints(3).Values_SI.GetLength(0) - 1, _
                                                                            CInt(LesEditPoints(3).Values_SI.Length / LesEditPoints(3).Values_SI.GetLength(0) - 1))
                    ' The target was just given the scratch buffer's shape, 4 by NbPoints + 1. For
                    ' example, 44 elements give Values_SI(3, 10). Array.Copy then copies the
                    ' flattened elements one to one.
                    Array.Copy(LesEditPoints(3).Values_SI, GEN_Defaut.VAR_EditPoints_Cor(iIndice).Values_SI, LesEditPoints(3).Values_SI.Length)
                    GEN_Defaut.VAR_EditPoints_Cor(iIndice).NbPoints = LesEditPoints(3).NbPoints
                End If
            End With
        Next iIndice


        'Equilibre de la balance matiere 
        For iIndice = 100 To 101
            GEN_Definitions.Indice = iIndice
            ' The balances use the corrected volumes 10 and 11 against the injected volumes 13 and
            ' 14.
            Call TPF_Calcul_VolBalance_from_Vol(iIndice, iIndice - 90)
        Next iIndice

        'Terminé sans erreur
        GEN_Defaut.Navigation.Correction_Erreur = False
        TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_Active = True
        Exit Sub

Sortie_Erreur:
        'Modifie le gestionnaire d'erreurs
        GEN_Definitions.Indice = iIndice
        GEN_Defaut.Navigation.Correction_Erreur = True
        GEN_Defaut.Navigation.Correction_Erreur_message = Mesg

    End Sub

    ''' <summary>
    ''' Writes edit slot 62 as curve Index with x and y swapped and repeated values removed; column
    ''' 3 stays 0. Index 0, or fewer than two rows, leaves slot 62 as it was.
    ''' </summary>
    Private Sub TPF_EditPoints_Inverse_VAR62_Cor(ByRef Index As Integer)
        'Recupere les points de l'indice variable et renvoi les coordonnées en inversées
        Dim i_Var As Double(,)
        Dim nPoints As Integer
        Dim iPoint As Integer
        Dim nPointsFinal As Integer

        If Index = 0 Then
            Exit Sub
        End If

        nPoints = GEN_Defaut.VAR_EditPoints_Cor(Index).NbPoints
        'Securiter 
        If nPoints < 2 Then
            Exit Sub
        End If
        ReDim i_Var(2, nPoints)

        For iPoint = 1 To nPoints
            i_Var(1, iPoint) = GEN_Defaut.VAR_EditPoints_Cor(Index).Values_SI(2, iPoint)
            i_Var(2, iPoint) = GEN_Defaut.VAR_EditPoints_Cor(Index).Values_SI(1, iPoint)
        Next

        'Remove the double values
        Call GEN_Fonctions.Div_Remove_Doubles_TwoDim(i_Var, 2, nPoints, nPointsFinal)

        'Creation du fichier inverse
        With GEN_Defaut.VAR_EditPoints(62)
            .NbPoints = nPointsFinal
            ReDim .Values_SI(3, .NbPoints)
            For iPoint = 1 To nPointsFinal
                .Values_SI(1, iPoint) = i_Var(1, iPoint)
                .Values_SI(2, iPoint) = i_Var(2, iPoint)
            Next
        End With

        Indice = 62
        Call GEN_Actualise_EditPoints_Sans_datapoints()

    End Sub

    ''' <summary>
    ''' Copies corrected curve Index into edit slot 62 and refreshes it. Indice is 62 on every
    ''' return, including Index 0, which leaves slot 62 unchanged. Callers evaluate slot 62 right
    ''' after this call without setting Indice again.
    ''' </summary>
    Private Sub TPF_EditPoints_VAR62_Cor(ByRef Index As Integer)
        'addtional correction to add_new_point_on_editPoints which is a default one

        Indice = 62
        If Index = 0 Then
            'No Index specified
            Exit Sub
        End If
        GEN_Defaut.VAR_EditPoints(62) = GEN_Defaut.VAR_EditPoints_Cor(Index)
        Indice = 62
        Call GEN_Actualise_EditPoints_Sans_datapoints()

    End Sub

    ''' <summary>
    ''' Turns block-time columns into Cor_BT_* values for each experiment type. With blocks present,
    ''' every flag is cleared and every array is reallocated on each call. With no blocks it exits
    ''' before the reset, so the previous flags stay. An unknown experiment type leaves every flag
    ''' off.
    ''' </summary>
    Private Sub TPF_Input_QVol_Pressure_bloctimes()
        'Ecriture des données en entree dans le format SI de debit et de pression en entree
        Dim nBT As Integer
        Dim iBT As Integer
        Dim Deltap_hydrostat As Double
        Dim Pressure_In As Double
        Dim Pressure_Out As Double
        Dim Dp_Out As Double
        Dim free_level_SI As Double
        Dim RefDensity As Double
        Dim NonRefDensity As Double
        Dim Pressure_ExternalPressure_SI As Double
        Dim Omega As Double
        Dim Mesg As String = ""

        Cursor.Current = Cursors.WaitCursor

        'Securite no blocktime
        nBT = TPF_Defaut.TPF_flow.BlocTime_Nb : If nBT = 0 Then Mesg = "error: no block times" : GoTo Sortie_Erreur

        'Recuperation des valeurs physique des bloctimes
        With TPF_Defaut.TPF_flow
            'Desctivation de toutes les variables
            .Cor_BT_Qref_Connu = False
            .Cor_BT_QnonRef_Connu = False
            .Cor_BT_Pin_Connu = False
            .Cor_BT_Pout_Connu = False
            .Cor_BT_DP_Connu = False
            .Cor_BT_Omega_Connu = False

            ReDim .Cor_BT_Qref(nBT), .Cor_BT_QnonRef(nBT), .Cor_BT_Pin(nBT), .Cor_BT_Pout(nBT), .Cor_BT_DP(nBT), .Cor_BT_Omega(nBT)

            Select Case .ExperimentType
                Case "customized", "KrSS"
                    Select Case .ExperimentSousType_In
                        ' QnPr takes QnonRef from column 3 and Pin from column 2; PnQr takes Qref
                        ' from column 3; QnQr takes Qref from column 2 and QnonRef from column 3.
                        Case "QnPr"                             'Valeur Imposee : QnonRef et Pin
                            'Recuperation de la valeur enregistree des bloctimes
                            .Cor_BT_QnonRef_Connu = True
                            .Cor_BT_Pin_Connu = True
                            For iBT = 1 To nBT
                                .Cor_BT_QnonRef(iBT) = .BlocTime_3_SI(iBT)
                                .Cor_BT_Pin(iBT) = .BlocTime_2_SI(iBT)
                            Next
                        Case "PnQr"                               'Valeur Imposee : Qref et Pin
                            'Recuperation de la valeur enregistree des bloctimes
                            .Cor_BT_Qref_Connu = True
                            .Cor_BT_Pin_Connu = True
                            For iBT = 1 To nBT
                                .Cor_BT_Qref(iBT) = .BlocTime_3_SI(iBT)
                                .Cor_BT_Pin(iBT) = .BlocTime_2_SI(iBT)
                            Next
                        Case "QnQr"                             'Valeur Imposee : QnonRef et Qref
                            'Recuperation de la valeur enregistree des bloctimes
                            .Cor_BT_Qref_Connu = True
                            .Cor_BT_QnonRef_Connu = True
                            For iBT = 1 To nBT
                                .Cor_BT_Qref(iBT) = .BlocTime_2_SI(iBT)
                                .Cor_BT_QnonRef(iBT) = .BlocTime_3_SI(iBT)
                            Next
                    End Select
                Case "KrUSS"
                    Select Case .ExperimentSousType_In
                        ' For KrUSS, the injected fluid takes column 2 and the other fluid is set
                        ' to 0.
                        Case "QnQr"                              'Valeur Imposee : Qnonref
                            Select Case .DisplacementType
                                Case "drainage"
                                    'Recuperation de la valeur enregistree des bloctimes
                                    .Cor_BT_Qref_Connu = True
                                    .Cor_BT_QnonRef_Connu = True
                                    For iBT = 1 To nBT
                                        .Cor_BT_Qref(iBT) = 0.0#
                                        .Cor_BT_QnonRef(iBT) = .BlocTime_2_SI(iBT)
                                    Next
                                Case "imbibition"
                                    'Recuperation de la valeur enregistree des bloctimes
                                    .Cor_BT_Qref_Connu = True
                                    .Cor_BT_QnonRef_Connu = True
                                    For iBT = 1 To nBT
                                        .Cor_BT_Qref(iBT) = .BlocTime_2_SI(iBT)
                                        .Cor_BT_QnonRef(iBT) = 0.0#
                                    Next
                            End Select
                        Case "PnQr", "QnPr"                       'Valeur Imposee : Pin
                            Select Case .DisplacementType
                                Case "drainage"
                                    'Recuperation de la valeur enregistree des bloctimes
                                    .Cor_BT_Qref_Connu = True
                                    .Cor_BT_Pin_Connu = True
                                    For iBT = 1 To nBT
                                        .Cor_BT_Qref(iBT) = 0.0#
                                        .Cor_BT_Pin(iBT) = .BlocTime_2_SI(iBT)
                                    Next
                                Case "imbibition"
                                    'Recuperation de la valeur enregistree des bloctimes
                                    .Cor_BT_QnonRef_Connu = True
                                    .Cor_BT_Pin_Connu = True
                                    For iBT = 1 To nBT
                                        .Cor_BT_QnonRef(iBT) = 0.0#
                                        .Cor_BT_Pin(iBT) = .BlocTime_2_SI(iBT)
                                    Next
                            End Select

                    End Select
                Case "SDM_Pos"                                 'Correction identique dans le cas 
                    'Recuperation de la valeur enregistree des bloctimes
                    .Cor_BT_Qref_Connu = True
                    .Cor_BT_QnonRef_Connu = True
                    For iBT = 1 To nBT
                        .Cor_BT_QnonRef(iBT) = .BlocTime_2_SI(iBT)
                        .Cor_BT_Qref(iBT) = 0.0#
                    Next

                Case "SDM_Neg"                                 'Correction identique dans le cas 
                    'Recuperation de la valeur enregistree des bloctimes
                    .Cor_BT_Qref_Connu = True
                    .Cor_BT_QnonRef_Connu = True
                    For iBT = 1 To nBT
                        .Cor_BT_Qref(iBT) = .BlocTime_2_SI(iBT)
                        .Cor_BT_QnonRef(iBT) = 0.0#
                    Next

                Case "spontaneous"
                    'Recuperation de la valeur enregistree des bloctimes = 0
                    .Cor_BT_Qref_Connu = True
                    .Cor_BT_QnonRef_Connu = True
                    For iBT = 1 To nBT
                        .Cor_BT_Qref(iBT) = 0.0#
                        .Cor_BT_QnonRef(iBT) = 0.0#
                    Next

                Case "gravity"
                    ' The hydrostatic head is 9.81 x SinAngle_SI x density x length, so 1000 kg/m3
                    ' over 0.05 m at sin 1 gives 490.5 Pa. Drainage uses the nonref density and
                    ' imbibition the ref density.
                    Deltap_hydrostat = 9.81 * TPF_Defaut.TPF_flow.SinAngle_SI * GEN_Defaut.RefFluid.Density_SI * GEN_Defaut.Sample.Length_SI
                    Dp_Out = 9.81 * TPF_Defaut.TPF_flow.SinAngle_SI * GEN_Defaut.NonRefFluid.Density_SI * GEN_Defaut.Sample.Length_SI
                    Select Case TPF_Defaut.TPF_flow.DisplacementType
                        Case "drainage"
                            'Recuperation de la valeur enregistree des bloctimes   Qref = 0
                            .Cor_BT_Qref_Connu = True
                            For iBT = 1 To nBT
                                .Cor_BT_Qref(iBT) = 0.0#
                            Next iBT
                            .Cor_BT_DP_Connu = True
                            Select Case TPF_Defaut.TPF_flow.GravityType
                                ' "top" stores the negative head, "bottom" the positive one.
                                Case "top"
                                    For iBT = 1 To nBT
                                        .Cor_BT_DP(iBT) = -Dp_Out
                                    Next iBT
                                Case "bottom"
                                    For iBT = 1 To nBT
                                        .Cor_BT_DP(iBT) = Dp_Out
                                    Next iBT
                            End Select
                        Case "imbibition"
                            'Recuperation de la valeur enregistree des bloctimes   Qnonref = 0
                            .Cor_BT_QnonRef_Connu = True
                            For iBT = 1 To nBT
                                .Cor_BT_QnonRef(iBT) = 0.0#
                            Next iBT
                            .Cor_BT_DP_Connu = True
                            Select Case TPF_Defaut.TPF_flow.GravityType
                                Case "top"
                                    For iBT = 1 To nBT
                                        .Cor_BT_DP(iBT) = -Deltap_hydrostat
                                    Next iBT
                                Case "bottom"
                                    For iBT = 1 To nBT
                                        .Cor_BT_DP(iBT) = Deltap_hydrostat
                                    Next iBT
                            End Select
                    End Select

                Case "centri"
                    'Recuperation des donnees phys
                    Call TPF_Fonctions.PcCentri_Calcul_Parameters(Mesg)
                    RefDensity = GEN_Defaut.RefFluid.Density_SI
                    NonRefDensity = GEN_Defaut.NonRefFluid.Density_SI
                    Pressure_ExternalPressure_SI = TPF_Defaut.TPF_flow.Centri_ExternalPressure_SI
                    free_level_SI = TPF_Defaut.TPF_flow.Centri_FreeLevel_SI
                    Dim R_Plaque_SI As Double = TPF_Defaut.PcCentri.Sample_Rplaque
                    Dim R_Min_SI As Double = TPF_Defaut.PcCentri.Sample_Rmin
                    Dim R_Max_SI As Double = TPF_Defaut.PcCentri.Sample_Rmax
                    Dim Pressure_Plaque_SI As Double

                    'Recuperation de la valeur enregistrée des bloctimes Pin, Pout, Dp
                    .Cor_BT_Pin_Connu = True
                    .Cor_BT_Pout_Connu = True
                    .Cor_BT_DP_Connu = True
                    .Cor_BT_Omega_Connu = True
                    ' Centrifuge tests, like porous-plate tests, turn off the constant outlet
                    ' pressure here, before TPF_Calcul_SansCorrection_Pressure reads it.
                    .ExternalPressure_Constant = False
                    For iBT = 1 To nBT
                        .Cor_BT_Omega(iBT) = TPF_Defaut.TPF_flow.BlocTime_6_SI(iBT)
                    Next iBT


                    Select Case TPF_Defaut.TPF_flow.DisplacementType
                        Case "drainage"
                            'Recuperation de la valeur enregistree des bloctimes    Qref = 0
                            .Cor_BT_Qref_Connu = True
                            Select Case TPF_Defaut.TPF_flow.CentriType
                                Case "top"
                                    For iBT = 1 To nBT
                                        .Cor_BT_Qref(iBT) = 0.0#
                                        ' Omega holds the square of the block speed here, not the
                                        ' speed itself.
                                        Omega = .Cor_BT_Omega(iBT) * .Cor_BT_Omega(iBT)
                                        ' This is the same plate pressure as in
                                        ' TPF_Calcul_Pin_Pout_DP_from_Var67. "top" puts the inlet
                                        ' at Rmin and the outlet at Rmax, "bottom" the reverse.
                                        ' Both forms reduce to the plate pressure less 0.5 rho
                                        ' omega^2 (Rplaque^2 - r^2).
                                        Pressure_Plaque_SI = Pressure_ExternalPressure_SI + 0.5 * NonRefDensity * Omega * (R_Plaque_SI * R_Plaque_SI - free_level_SI * free_level_SI) 'pression au niveau de la plaque
                                        Pressure_In = Pressure_Plaque_SI - 0.5 * NonRefDensity * Omega * (R_Plaque_SI * R_Plaque_SI - R_Min_SI * R_Min_SI)
                                        Pressure_Out = Pressure_Plaque_SI - 0.5 * NonRefDensity * Omega * (R_Plaque_SI * R_Plaque_SI - R_Max_SI * R_Max_SI)
                                        .Cor_BT_Pin(iBT) = Pressure_In
                                        .Cor_BT_Pout(iBT) = Pressure_Out
                                        .Cor_BT_DP(iBT) = Pressure_In - Pressure_Out
                                    Next iBT
                                Case "bottom"
                                    For iBT = 1 To nBT
                                        .Cor_BT_Qref(iBT) = 0.0#
                                        Omega = .Cor_BT_Omega(iBT) * .Cor_BT_Omega(iBT)
                                        Pressure_Plaque_SI = Pressure_ExternalPressure_SI + 0.5 * NonRefDensity * Omega * (R_Plaque_SI * R_Plaque_SI - free_level_SI * free_level_SI) 'pression au niveau de la plaque
                                        Pressure_In = Pressure_Plaque_SI + 0.5 * NonRefDensity * Omega * (R_Max_SI * R_Max_SI - R_Plaque_SI * R_Plaque_SI)
                                        Pressure_Out = Pressure_Plaque_SI + 0.5 * NonRefDensity * Omega * (R_Min_SI * R_Min_SI - R_Plaque_SI * R_Plaque_SI)
                                        .Cor_BT_Pin(iBT) = Pressure_In
                                        .Cor_BT_Pout(iBT) = Pressure_Out
                                        .Cor_BT_DP(iBT) = Pressure_In - Pressure_Out
                                    Next iBT
                            End Select
                        Case "imbibition"
                            'Recuperation de la valeur enregistree des bloctimes    Qnonref = 0
                            .Cor_BT_QnonRef_Connu = True
                            Select Case TPF_Defaut.TPF_flow.CentriType
                                Case "top"
                                    For iBT = 1 To nBT
                                        .Cor_BT_Qref(iBT) = 0.0#
                                        Omega = .Cor_BT_Omega(iBT) * .Cor_BT_Omega(iBT)
                                        Pressure_Plaque_SI = Pressure_ExternalPressure_SI + 0.5 * RefDensity * Omega * (R_Plaque_SI * R_Plaque_SI - free_level_SI * free_level_SI) 'pression au niveau de la plaque
                                        Pressure_In = Pressure_Plaque_SI - 0.5 * RefDensity * Omega * (R_Plaque_SI * R_Plaque_SI - R_Min_SI * R_Min_SI)
                                        Pressure_Out = Pressure_Plaque_SI - 0.5 * RefDensity * Omega * (R_Plaque_SI * R_Plaque_SI - R_Max_SI * R_Max_SI)
                                        .Cor_BT_Pin(iBT) = Pressure_In
                                        .Cor_BT_Pout(iBT) = Pressure_Out
                                        .Cor_BT_DP(iBT) = Pressure_In - Pressure_Out
                                    Next iBT
                                Case "bottom"
                                    For iBT = 1 To nBT
                                        .Cor_BT_Qref(iBT) = 0.0#
                                        Omega = .Cor_BT_Omega(iBT) * .Cor_BT_Omega(iBT)
                                        Pressure_Plaque_SI = Pressure_ExternalPressure_SI + 0.5 * RefDensity * Omega * (R_Plaque_SI * R_Plaque_SI - free_level_SI * free_level_SI) 'pression au niveau de la plaque
                                        Pressure_In = Pressure_Plaque_SI + 0.5 * RefDensity * Omega * (R_Max_SI * R_Max_SI - R_Plaque_SI * R_Plaque_SI)
                                        Pressure_Out = Pressure_Plaque_SI + 0.5 * RefDensity * Omega * (R_Min_SI * R_Min_SI - R_Plaque_SI * R_Plaque_SI)
                                        .Cor_BT_Pin(iBT) = Pressure_In
                                        .Cor_BT_Pout(iBT) = Pressure_Out
                                        .Cor_BT_DP(iBT) = Pressure_In - Pressure_Out
                                    Next iBT
                            End Select
                    End Select

                Case "PorousPlate"
                    TPF_Defaut.TPF_flow.ExternalPressure_Constant = False
                    'Recuperation des donnees phys
                    Select Case .DisplacementType
                        Case "drainage"
                            .Cor_BT_Pin_Connu = True
                            .Cor_BT_Pout_Connu = True
                            For iBT = 1 To nBT
                                ' Porous-plate drainage takes Pin from column 3 and Pout from
                                ' column 2; imbibition takes the reverse.
                                .Cor_BT_Pin(iBT) = .BlocTime_3_SI(iBT)
                                .Cor_BT_Pout(iBT) = .BlocTime_2_SI(iBT)
                            Next iBT
                        Case "imbibition"
                            .Cor_BT_Pin_Connu = True
                            .Cor_BT_Pout_Connu = True
                            For iBT = 1 To nBT
                                .Cor_BT_Pin(iBT) = .BlocTime_2_SI(iBT)
                                .Cor_BT_Pout(iBT) = .BlocTime_3_SI(iBT)
                            Next iBT
                    End Select
                Case Else
            End Select
        End With


Sortie_Erreur:
    End Sub


    Public Sub TPF_Modif_Corrections_RawData_Pressure(Optional ByRef Message As String = "")
        'Modifie la correctiondes données brutes:

        Dim iCorIndices As Integer
        Dim iniIndice As Integer
        ' EditPoint_Vide is never filled, so its clones blank a slot. In the test in the first
        ' loop, And binds tighter than Or. A slot is blanked when it has no data points, and slot
        ' 67 is also blanked whenever speeds are not taken from data, even if it has data points.
        Dim EditPoint_Vide As GEN_Definitions.EditPoints

        'Sauvegarde l'indice de donnee brute
        iniIndice = GEN_Definitions.Indice

        'Determine les nouveaux editpoints  pour cormodif et les affecte 
        For iCorIndices = 1 To 4

            'Preparation des editpoints (Si pas de données brute ou indice = 67 et que les données en vitesses sont utilisates, 
            'on préserve les editpoints noncor pressions vide pour ne pas avoir de connexion avec les valeurs simples 
            'car dans ce cas , les points représenteront ce qui est affichés en pression et non en vitesse)
            'Indice de données corrigees
            Indice = TPF_Defaut.TPF_flow.Cor_Indices_Pressure(iCorIndices)
            'Recopie en datapoints
            If GEN_Defaut.VAR_DataPoints(Indice).NbPoints = 0 Or Indice = 67 And Not TPF_Defaut.TPF_flow.Centri_Speed_From_Data Then
                'Supprime toute reference sur les editpoints non correcte, et detruit donc le lien avec l'edior non corrige
                GEN_Defaut.VAR_EditPoints_NoCor(Indice) = CType(EditPoint_Vide.Clone, GEN_Definitions.EditPoints)
                GEN_Defaut.VAR_EditPoints_Cor(Indice) = CType(EditPoint_Vide.Clone, GEN_Definitions.EditPoints)

            Else
                'Calcul des offsets 
                With GEN_Defaut.VAR_DataPoints(Indice)
                    ' Offsets are recomputed only when one of the three is non-zero.
                    If (Math.Abs(.Offset_SI(0)) + Math.Abs(.Offset_SI(1)) + Math.Abs(.Offset_SI(2))) > 0 Then
                        Call GEN_Data_Offsets_Calculation(Indice)           'Calcul de l'offset
                    End If
                End With
            End If
        Next iCorIndices

        'Creation des données editpoints brutes pour cormodif
        Call TPF_Calcul_SansCorrection_Pressure()

        'Ajustement pour chaque courbes
        For iCorIndices = 1 To 4
            'Indice de données corrigees
            Indice = TPF_Defaut.TPF_flow.Cor_Indices_Pressure(iCorIndices)

            'Recopie en datapoints si points non fitte (on les efface du datapoints)
            If GEN_Defaut.VAR_DataPoints(Indice).NbPoints = 0 Then
                'Redefinit les points non ajustés
                GEN_Defaut.VAR_EditPoints(Indice) = CType(GEN_Defaut.VAR_EditPoints_Cor(Indice).Clone, GEN_Definitions.EditPoints)
                GEN_Defaut.VAR_EditPoints_NoCor(Indice) = CType(GEN_Defaut.VAR_EditPoints_Cor(Indice).Clone, GEN_Definitions.EditPoints)
                Call GEN_Actualise_EditPoints_Sans_datapoints()
            Else
                'ajustement    (Datapoints pour revenir Editpoint au depart)
                If Indice = 67 Then
                    ' Slot 67 with data points is refitted through Open_Actualisation_EditPoints.
                    Call Open_Actualisation_EditPoints()
                Else
                    Call Actualisation_EditPoints()
                End If

            End If
        Next iCorIndices
        'Redefinir l'indice
        GEN_Definitions.Indice = iniIndice
    End Sub

    Public Sub TPF_Modif_Corrections_RawData_QVol(Optional ByRef Message As String = "")
        'Modifie la correctiondes données brutes:
        'Commentaire  :	Calcul directe des donnes editpoint pre-calculées
        Dim MesgOutlet As String
        Dim iCorIndices As Integer
        Dim iniIndice As Integer

        'Sauvegarde l'indice de donnee brute
        iniIndice = GEN_Definitions.Indice

        MesgOutlet = "outlet dead volume corrections must be reactualized"
        ' If an outlet correction is active, the user is told it must be redone, with Message in
        ' front of the text, and the flag is cleared.
        If TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_Active Then
            MsgBox(Message + MesgOutlet)
            TPF_Defaut.TPF_flow.Cor_Outlet_DeadVolume_Active = False
        End If

        Dim EditPoint_Vide As GEN_Definitions.EditPoints

        'Securite pour le calcul de la correction de volume mort
        Dim Mesg As String = ""
        ' Block times are shifted by the offset first, because the time lists and block curves
        ' built below read BlocTime_1_SI. Its message is dropped.
        Call TPF_Calcul_BT_OffSet(Mesg)


        'Determine les nouveaux editpoint affecte par cormodif 
        'Et les affecte 
        For iCorIndices = 1 To 14
            'Indice de données corrigees
            Indice = TPF_Defaut.TPF_flow.Cor_Indices_Qvol(iCorIndices)

            'Preparation des editpoint
            If GEN_Defaut.VAR_DataPoints(Indice).NbPoints = 0 Then
                'Supprime toute reference sur les editpoints non correcte, et detruit donc le lien avec l'edior non corrige
                GEN_Defaut.VAR_EditPoints_NoCor(Indice) = CType(EditPoint_Vide.Clone, GEN_Definitions.EditPoints)
                ' Slots without data points lose both their uncorrected and corrected edit rows,
                ' so the next pass rebuilds them.
                GEN_Defaut.VAR_EditPoints_Cor(Indice) = CType(EditPoint_Vide.Clone, GEN_Definitions.EditPoints)

            Else
                'Calcul des offsets 
                With GEN_Defaut.VAR_DataPoints(Indice)
                    If (Math.Abs(.Offset_SI(0)) + Math.Abs(.Offset_SI(1)) + Math.Abs(.Offset_SI(2))) > 0 Then
                        Call GEN_Data_Offsets_Calculation(Indice)           'Calcul de l'offset
                    End If
                End With
            End If
        Next iCorIndices

        'Creation des données editpoints brutes pour cormodif
        Call TPF_Calcul_SansCorrection_QVol()

        'Ajustement pour chaque courbes
        For iCorIndices = 1 To 14
            'Indice de données corrigees
            Indice = TPF_Defaut.TPF_flow.Cor_Indices_Qvol(iCorIndices)

            'Recopie en datapoints si points non fitte (on les efface du datapoints)
            If GEN_Defaut.VAR_DataPoints(Indice).NbPoints = 0 Then

                'Redefinit les points non ajustés
                GEN_Defaut.VAR_EditPoints(Indice) = CType(GEN_Defaut.VAR_EditPoints_Cor(Indice).Clone, GEN_Definitions.EditPoints)
                GEN_Defaut.VAR_EditPoints_NoCor(Indice) = CType(GEN_Defaut.VAR_EditPoints_Cor(Indice).Clone, GEN_Definitions.EditPoints)
                Call GEN_Actualise_EditPoints_Sans_datapoints()

            Else
                'ajustement    (Datapoints pour revenir Editpoint au depart)
                Call Actualisation_EditPoints()

            End If
        Next iCorIndices
        'Redefinir l'indice
        GEN_Definitions.Indice = iniIndice
    End Sub
End Module
