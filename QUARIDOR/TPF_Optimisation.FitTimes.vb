' Builds the ordered list of fit times and the matrices that mark which observed, analytical or
' profile value belongs to each time, then counts constraints and runs a direct simulation.
' Optim_CalculTemps_Fit gathers the candidate times, removes duplicates and stores them in
' TPF_Simul.Optim_Temps_SI. It then matches every source back to those times with a 1E-10
' tolerance, filling VAR_DataPoints(55) and the Optim_*_SI / *_Codes arrays. Everything passes
' through shared module state: the TPF_Defaut and GEN_Defaut structures and the global
' GEN_Definitions.Indice, which each block overwrites before reading its table. Optim_Simul_Direct
' runs the checks and initialisations in a fixed order before choosing a solver, and always
' restores the cursor on exit.
Option Compare Text

Partial Module TPF_Optimisation

#Region "utilisés pour la conversion code VBA --> .net"
    'Calcul des points (temps) du fit en fonction des différentes contraintes.
    'Les temps des données expérimentales et des profils sélectionnés sont rangés les uns a la suite des autres,
    'puis les doublons sont supprimés avec Div_Remove_Doubles_OneDim.
    'S'il manque des points expérimentaux, on sort de la subroutine avec un message.
    'Ensuite les tableaux de données et de codes du fit sont remplis.
    Public Sub Optim_CalculTemps_Fit(ByRef succes As Boolean)
        ' Receives the value computed by Calcul_Analytical for one fit time in the analytical
        ' branch further down.
        Dim Val_Time As Double
        ' Stays False on every early Exit Sub, so the caller only sees success once all matrices
        ' have been built.
        succes = False

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim kPos As Integer
        Dim kref As Integer
        Dim nref_table As Integer

        Dim nbpoints_data As Integer
        Dim nbptstotal As Integer
        Dim pasTemps As Double

        ' Number of time points generated inside each bloc time; it defaults to 5 when
        ' Temps_NbparBT is zero.
        Dim Paspxy As Integer

        ' Flat list of generated times, 1-based: block i occupies indices (i-1)*Paspxy+1 to
        ' i*Paspxy.
        Dim Temps_SI() As Double
        Dim temps_abscisse() As Double
        ' Running start time of the current bloc time, found by summing the durations of the
        ' earlier blocks.
        Dim Num_Base As Double

        'Remise a zéro des vecteurs
        With GEN_Defaut.VAR_DataPoints(55)
            ' Clears the fit-point display table first, so an early exit never leaves stale
            ' profiles from a previous run.
            .NbPoints = 0
            .NbProfils = 0
            ReDim .Values_Profils_X(1, 1)
            ReDim .Values_Profils_Y(1, 1)
            ReDim .Values_Profils_Code(1, 1)
        End With
        ' Temps_Nb_Total stays 0 unless the routine reaches the final count; Optim_Simul_Direct
        ' refuses to simulate while it is 0.
        TPF_Defaut.TPF_Simul.Temps_Nb_Total = 0

        'Le pas de temps est calculé bloc time par bloc time afin d'avoir une
        'résolution optimale
        TPF_Defaut.TPF_Simul.Temps_Nb_BT = TPF_Defaut.TPF_flow.BlocTime_Nb
        nbpoints_data = TPF_Defaut.TPF_Simul.Temps_Nb_BT
        Paspxy = TPF_Defaut.TPF_Simul.Temps_NbparBT
        If (Paspxy = 0) Then
            Paspxy = 5
        End If
        ' Example: 2 bloc times with the default Paspxy of 5 give nbptstotal = 10.
        nbptstotal = Paspxy * nbpoints_data

        ' Execution continues after this message; with no blocks the loop below does nothing and
        ' Temps_SI holds only zeros.
        If nbpoints_data = 0 Then
            MsgBox("error: no bloc time defined")
        End If
        ' Index 0 is never filled; the code uses indices 1..nbptstotal throughout.
        ReDim Temps_SI(nbptstotal)
        Num_Base = 0.0R
        ' Reused for every block; GEN_Calcul_Abscisse fills entries 1..Paspxy, which are read back
        ' just below.
        ReDim temps_abscisse(Paspxy)
        'Bouclage sur les differents blocs times.
        For i = 1 To nbpoints_data
            ' Step for this block, used only to offset the start. With durations 10 and 20 and
            ' Paspxy 5, block 1 spans 0.02..10 and block 2 spans 10.04..30.
            pasTemps = TPF_Defaut.TPF_flow.BlocTime_1_SI(i) / Paspxy
            If i > 1 Then
                ' Adds the previous block's duration, so Num_Base is the end time of block i-1. In
                ' the example it is 10 when block 2 starts.
                Num_Base = Num_Base + TPF_Defaut.TPF_flow.BlocTime_1_SI(i - 1)
            End If
            'Calcul du temps dans le bloc time
            GEN_Fonctions.GEN_Calcul_Abscisse(Paspxy, Num_Base + pasTemps / 100.0R, Num_Base + TPF_Defaut.TPF_flow.BlocTime_1_SI(i), temps_abscisse, GEN_Defaut.Simul_Output.Base,
                    GEN_Defaut.Simul_Output.LogScale, GEN_Defaut.Simul_Output.Logscale_Reverse)
            ' The start offset of pasTemps/100 keeps the first point just past the block boundary,
            ' so it does not fall exactly on the previous block's last time.
            For j = 1 To Paspxy
                ' Copies the block's times into their slot. In the example, block 2's first time
                ' lands at index 1 + 1*5 = 6.
                Temps_SI(j + (i - 1) * Paspxy) = temps_abscisse(j)
            Next
        Next

        ' Count of times appended to tableau so far. Each source below appends after index
        ' Ntot_Point_Fit and then advances it.
        Dim Ntot_Point_Fit As Integer = 0
        Dim indice_courant As Integer
        Dim tableau() As Double

        'il y a des données sans points expérimentaux: on ajoute les temps des blocs time
        Dim data_highpoint As Boolean
        ' Loop variable for the data entries; after the loop it holds Optim_Data_Dim + 1 and is
        ' reused as an array size further down.
        Dim nb_elem As Integer
        Dim startnum As Integer

        ' Set when a fitted data entry has no experimental points (analytical form); the bloc-time
        ' grid must then be added to the candidate times.
        data_highpoint = False
        ' Index 0 is unused; ReDim Preserve below grows the array while keeping the times already
        ' appended.
        ReDim tableau(1)
        Dim resultat As Double
        Dim CandidateTime As Double

        'Comptage et ajout des temps des données expérimentales
        For nb_elem = 0 To TPF_Defaut.TPF_Simul.Optim_Data_Dim
            If TPF_Defaut.TPF_Optim.Fit_Data(nb_elem) Then
                ' FitPts_Data selects between fitting measured points and fitting the analytical
                ' formulation for this entry.
                If (TPF_Defaut.TPF_Optim.FitPts_Data(nb_elem)) Then
                    'Il faut déterminer la donnee de reference
                    GEN_Definitions.Indice = TPF_Defaut.TPF_Optim.Indice_Data(nb_elem)

                    ' The shared global Indice selects the EditPoints table that holds this
                    ' entry's measured curve. Row 1 of Values_SI is read as time.
                    nbpoints_data = GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice).NbPoints
                    If nbpoints_data = 0 Then
                        MsgBox("error: missing data points")
                        Exit Sub
                    Else
                        ' Example: with 4 times already stored and 6 new points, startnum = 4 and
                        ' the new times occupy tableau(5..10).
                        startnum = Ntot_Point_Fit
                        Ntot_Point_Fit = Ntot_Point_Fit + nbpoints_data
                        ReDim Preserve tableau(Ntot_Point_Fit)

                        For i = 1 To nbpoints_data
                            tableau(startnum + i) = GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice).Values_SI(1, i)
                        Next
                    End If
                Else
                    ' Analytical entries contribute no times of their own; their times come from
                    ' the bloc-time grid added after the profiles.
                    data_highpoint = True
                End If
            End If
        Next

        'On compte tous les elements des profils sélectionnés.
        If (TPF_Defaut.TPF_Optim.Fit_RefSaturationProfils) Then
            'Il faut déterminer la donnee de reference
            GEN_Definitions.Indice = 32

            ' For profile tables the time is read from row 2 of Values_SI, not row 1 as for the
            ' edit points.
            nbpoints_data = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints
            ' An empty table contributes nothing and is not treated as an error, unlike missing
            ' experimental points above.
            If nbpoints_data = 0 Then
            Else
                startnum = Ntot_Point_Fit
                Ntot_Point_Fit = Ntot_Point_Fit + nbpoints_data
                ReDim Preserve tableau(Ntot_Point_Fit)

                For i = 1 To nbpoints_data
                    tableau(startnum + i) = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_SI(2, i)
                Next
            End If
        End If

        ' Same appending pattern as above, with table 38 as the source of times.
        If (TPF_Defaut.TPF_Optim.Fit_NonRefSaturationProfils) Then
            'Il faut déterminer la donnee de reference
            GEN_Definitions.Indice = 38

            nbpoints_data = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints
            If nbpoints_data = 0 Then
            Else
                startnum = Ntot_Point_Fit
                Ntot_Point_Fit = Ntot_Point_Fit + nbpoints_data
                ReDim Preserve tableau(Ntot_Point_Fit)

                For i = 1 To nbpoints_data
                    tableau(startnum + i) = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_SI(2, i)
                Next
            End If
        End If
        ' Same appending pattern, with table 49 as the source of times.
        If (TPF_Defaut.TPF_Optim.Fit_RefPressureProfils) Then
            'Il faut déterminer la donnee de reference
            GEN_Definitions.Indice = 49

            nbpoints_data = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints
            If nbpoints_data = 0 Then
            Else
                startnum = Ntot_Point_Fit
                Ntot_Point_Fit = Ntot_Point_Fit + nbpoints_data
                ReDim Preserve tableau(Ntot_Point_Fit)

                For i = 1 To nbpoints_data
                    tableau(startnum + i) = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_SI(2, i)
                Next
            End If
        End If
        ' Same appending pattern, with table 50 as the source of times.
        If (TPF_Defaut.TPF_Optim.Fit_NonRefPressureProfils) Then
            'Il faut déterminer la donnee de reference
            GEN_Definitions.Indice = 50

            nbpoints_data = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints
            If nbpoints_data = 0 Then
            Else
                startnum = Ntot_Point_Fit
                Ntot_Point_Fit = Ntot_Point_Fit + nbpoints_data
                ReDim Preserve tableau(Ntot_Point_Fit)

                For i = 1 To nbpoints_data
                    tableau(startnum + i) = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_SI(2, i)
                Next
            End If
        End If

        'Ajout des temps des blocs time
        If (data_highpoint Or Ntot_Point_Fit = 0) Then
            ' The grid is added when an analytical entry needs it, or as a fallback when no source
            ' supplied any time.
            nbpoints_data = nbptstotal
            startnum = Ntot_Point_Fit
            Ntot_Point_Fit = Ntot_Point_Fit + nbpoints_data
            ReDim Preserve tableau(Ntot_Point_Fit)

            For i = 1 To nbpoints_data
                tableau(startnum + i) = Temps_SI(i)
            Next
        End If
        ' Reached only when the bloc-time grid is itself empty, which happens when no bloc time is
        ' defined.
        If Ntot_Point_Fit = 0 Then
            MsgBox("error: no points to fit")
            Exit Sub
        End If

        'enlevement des points identiques (doublons).
        GEN_Fonctions.Div_Remove_Doubles_OneDim(tableau, 1, Ntot_Point_Fit, nbpoints_data)

        ' nbpoints_data is read back as the number of distinct times left at the front of tableau
        ' after duplicates are removed.
        If nbpoints_data = 0 Then
            MsgBox("error: no points after remove_double")
            Exit Sub
        End If
        ' From here Ntot_Point_Fit is the number of distinct fit times. The entries of tableau
        ' after that count are never read again.
        Ntot_Point_Fit = nbpoints_data

        ' Publishes the distinct times. Column j in every matrix below refers to the time
        ' tableau(j) = Optim_Temps_SI(j).
        ReDim TPF_Defaut.TPF_Simul.Optim_Temps_SI(Ntot_Point_Fit)
        TPF_Defaut.TPF_Simul.Temps_Nb_Total = Ntot_Point_Fit
        For i = 1 To Ntot_Point_Fit
            TPF_Defaut.TPF_Simul.Optim_Temps_SI(i) = tableau(i)
        Next

        'Enregistrement dans datapoint 55 et creation de la matrice
        With GEN_Defaut.VAR_DataPoints(55)
            ' Rows are fit times and columns are fitted series: columns 1..Optim_Data_Dim+1 for
            ' data entries, and 8 to 11 for the four profile families.
            .NbPoints = Ntot_Point_Fit
            ' NbTotal_Fit must cover column 11 whenever a profile family is fitted, since those
            ' columns are written by fixed number below.
            .NbProfils = TPF_Defaut.TPF_Optim.NbTotal_Fit
            ReDim .Values_Profils_X(.NbPoints, .NbProfils)
            ReDim .Values_Profils_Y(.NbPoints, .NbProfils)
            ReDim .Values_Profils_Code(.NbPoints, .NbProfils)
            'preparation du tableau reprenant la localisation des points du fit, par la suite cette matrice sera remplie.
            For k = 1 To .NbProfils
                For i = 1 To .NbPoints
                    ' -1 marks time/series pairs that are not fit points. Each match below
                    ' overwrites the cell with 1.
                    GEN_Defaut.VAR_DataPoints(55).Values_Profils_Code(i, k) = -1.0R
                Next
            Next
        End With

        ' nb_elem equals Optim_Data_Dim + 1 here, so rows 0..Optim_Data_Dim are all addressable.
        ' Newly dimensioned codes are False.
        ReDim TPF_Defaut.TPF_Simul.Optim_Data_SI(nb_elem, Ntot_Point_Fit)
        ReDim TPF_Defaut.TPF_Simul.Optim_Data_Codes(nb_elem, Ntot_Point_Fit)
        'NB les codes sont mis a des valeurs par defaut .i.e False

        For k = 0 To TPF_Defaut.TPF_Simul.Optim_Data_Dim
            ' Data entry k is drawn in column k+1 of table 55, because column 0 is never used
            ' there.
            indice_courant = k + 1
            ' Indice is set for every k, even for entries that are not fitted. It then stays at
            ' the last entry's value until the profile blocks reassign it.
            GEN_Definitions.Indice = TPF_Defaut.TPF_Optim.Indice_Data(k)
            If TPF_Defaut.TPF_Optim.Fit_Data(k) Then
                If (TPF_Defaut.TPF_Optim.FitPts_Data(k)) Then 'rangement des données experimentales.
                    'NB comparaison a 1E-10 pres.
                    For j = 1 To Ntot_Point_Fit
                        ' For each fit time, scans the measured points for one within 1E-10. Only
                        ' the first match is used, because of the Exit For.
                        For i = 1 To GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice).NbPoints
                            CandidateTime = GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice).Values_SI(1, i)
                            ' The tolerance absorbs rounding, because duplicate removal may keep a
                            ' time that differs slightly from the source value.
                            If (Math.Abs(CandidateTime - tableau(j)) < 0.0000000001) Then
                                GEN_Defaut.VAR_DataPoints(55).Values_Profils_X(j, indice_courant) = CandidateTime
                                GEN_Defaut.VAR_DataPoints(55).Values_Profils_Y(j, indice_courant) = indice_courant
                                'la valeur code du vecteur stockage des points du fit.
                                GEN_Defaut.VAR_DataPoints(55).Values_Profils_Code(j, indice_courant) = 1.0R
                                ' Row 2 of the edit table is the measured value at that time. It
                                ' is stored for the error calculation together with a True code.
                                TPF_Defaut.TPF_Simul.Optim_Data_SI(k, j) = GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice).Values_SI(2, i)
                                TPF_Defaut.TPF_Simul.Optim_Data_Codes(k, j) = True  'utilisé par le calcul de l'erreur
                                Exit For
                            End If
                        Next
                    Next
                Else
                    'Formulation analytique
                    For j = 1 To Ntot_Point_Fit
                        ' Analytical entries are matched against the bloc-time grid, so only fit
                        ' times coming from that grid receive a value.
                        For i = 1 To nbptstotal
                            CandidateTime = Temps_SI(i)
                            If (Math.Abs(CandidateTime - tableau(j)) < 0.0000000001) Then
                                GEN_Defaut.VAR_DataPoints(55).Values_Profils_X(j, indice_courant) = CandidateTime
                                ' The time is first converted by GEN_Calcul_XAdim, and the
                                ' analytical value is then computed from that converted abscissa.
                                resultat = GEN_Fonctions.GEN_Calcul_XAdim(CandidateTime)
                                ' The method's own succes flag receives the analytical call's
                                ' status. It is set to True again at the end of the method.
                                GEN_Fonctions.Calcul_Analytical(resultat, Val_Time, succes)

                                ' When the analytical calculation fails, the table 55 column keeps
                                ' its X value but its code stays -1, and the error code stays
                                ' False.
                                If (succes) Then
                                    GEN_Defaut.VAR_DataPoints(55).Values_Profils_Y(j, indice_courant) = indice_courant
                                    GEN_Defaut.VAR_DataPoints(55).Values_Profils_Code(j, indice_courant) = 1.0# 'la valeur code du vecteur stockage des points du fit.
                                    TPF_Defaut.TPF_Simul.Optim_Data_SI(k, j) = Val_Time
                                    TPF_Defaut.TPF_Simul.Optim_Data_Codes(k, j) = True  'utilisé par le calcul de l'erreur
                                End If
                                ' Stops at the first matching grid time, whether or not the
                                ' analytical value could be computed.
                                Exit For
                            End If
                        Next
                    Next
                End If
            End If
        Next

        '--------------------------------------------------
        'profils de saturation de référence
        indice_courant = 8

        'Determine the reference type to fit
        kref = 32

        ' Table 36 supplies the profile values (Values_Profils_Y and Values_Profils_Code), while
        ' table kref = 32 supplies the times of those profiles.
        GEN_Definitions.Indice = 36

        ' NbPoints of the value table gives the row count, that is the number of positions along
        ' each profile.
        nref_table = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints
        If nref_table = 0 Then
        Else
            ' These matrices are only dimensioned when the value table has rows. Otherwise they
            ' keep whatever size they had before.
            ReDim TPF_Defaut.TPF_Simul.Optim_RefSaturationProfils_SI(nref_table, Ntot_Point_Fit)
            ReDim TPF_Defaut.TPF_Simul.Optim_RefSaturationProfils_Codes(nref_table, Ntot_Point_Fit)
            For j = 1 To Ntot_Point_Fit
                ' Explicit reset to False, so times that match no profile are ignored by the error
                ' calculation.
                For i = 1 To nref_table
                    TPF_Defaut.TPF_Simul.Optim_RefSaturationProfils_Codes(i, j) = False
                Next
            Next

            'Debut ajout references profils.
            If (TPF_Defaut.TPF_Optim.Fit_RefSaturationProfils) Then
                For j = 1 To Ntot_Point_Fit
                    For i = 1 To GEN_Defaut.VAR_DataPoints(kref).NbPoints
                        ' The time of profile i is read from row 2 of table 32, the same row used
                        ' when those times were appended to tableau.
                        CandidateTime = GEN_Defaut.VAR_DataPoints(kref).Values_SI(2, i)
                        If (Math.Abs(CandidateTime - tableau(j)) < 0.0000000001) Then
                            GEN_Defaut.VAR_DataPoints(55).Values_Profils_X(j, indice_courant) = CandidateTime
                            GEN_Defaut.VAR_DataPoints(55).Values_Profils_Y(j, indice_courant) = indice_courant
                            'la valeur code du vecteur stockage des points du fit.
                            GEN_Defaut.VAR_DataPoints(55).Values_Profils_Code(j, indice_courant) = 1.0R
                            ' The whole column of profile i is copied into fit-time column j. Any
                            ' nonzero source code counts as a valid point.
                            For kPos = 1 To nref_table
                                ' Row kPos is a position in the profile and column j is the fit
                                ' time. nref_table comes from table 36, so every profile is
                                ' expected to have that many rows.
                                TPF_Defaut.TPF_Simul.Optim_RefSaturationProfils_SI(kPos, j) = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_Profils_Y(kPos, i)
                                'Codes
                                TPF_Defaut.TPF_Simul.Optim_RefSaturationProfils_Codes(kPos, j) = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_Profils_Code(kPos, i) <> 0
                            Next
                            ' Only the first profile within the tolerance is taken for each fit
                            ' time.
                            Exit For
                        End If
                    Next
                Next
            End If
        End If
        'Fin ajout references profils.
        '--------------------------------------------------
        'profils de saturation non référence
        indice_courant = 9

        'Determine the reference type to fit
        kref = 38

        ' Non-reference saturation: values come from table 37 and times from table 38, written to
        ' column 9 of table 55.
        GEN_Definitions.Indice = 37

        nref_table = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints
        If nref_table = 0 Then
        Else
            ReDim TPF_Defaut.TPF_Simul.Optim_NonRefSaturationProfils_SI(nref_table, Ntot_Point_Fit)
            ReDim TPF_Defaut.TPF_Simul.Optim_NonRefSaturationProfils_Codes(nref_table, Ntot_Point_Fit)
            For j = 1 To Ntot_Point_Fit
                For i = 1 To nref_table
                    TPF_Defaut.TPF_Simul.Optim_NonRefSaturationProfils_Codes(i, j) = False
                Next
            Next

            'Debut ajout references profils.
            If (TPF_Defaut.TPF_Optim.Fit_NonRefSaturationProfils) Then
                For j = 1 To Ntot_Point_Fit
                    For i = 1 To GEN_Defaut.VAR_DataPoints(kref).NbPoints
                        ' Uses the same row of table 38 (row 2) that supplied these times to
                        ' tableau.
                        CandidateTime = GEN_Defaut.VAR_DataPoints(kref).Values_SI(2, i)
                        If (Math.Abs(CandidateTime - tableau(j)) < 0.0000000001) Then
                            GEN_Defaut.VAR_DataPoints(55).Values_Profils_X(j, indice_courant) = CandidateTime
                            GEN_Defaut.VAR_DataPoints(55).Values_Profils_Y(j, indice_courant) = indice_courant
                            'la valeur code du vecteur stockage des points du fit.
                            GEN_Defaut.VAR_DataPoints(55).Values_Profils_Code(j, indice_courant) = 1.0R
                            For kPos = 1 To nref_table
                                ' Copies position kPos of the matched profile i into the column of
                                ' fit time j.
                                TPF_Defaut.TPF_Simul.Optim_NonRefSaturationProfils_SI(kPos, j) = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_Profils_Y(kPos, i)
                                'Codes
                                TPF_Defaut.TPF_Simul.Optim_NonRefSaturationProfils_Codes(kPos, j) = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_Profils_Code(kPos, i) <> 0
                            Next
                            Exit For
                        End If
                    Next
                Next
            End If
        End If
        '--------------------------------------------------
        'profils de pression de référence
        indice_courant = 10

        'Determine the reference type to fit
        kref = 49

        ' Reference pressure: values come from table 33 and times from table 49, written to column
        ' 10.
        GEN_Definitions.Indice = 33

        nref_table = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints
        If nref_table = 0 Then
        Else
            ReDim TPF_Defaut.TPF_Simul.Optim_RefPressureProfils_SI(nref_table, Ntot_Point_Fit)
            ReDim TPF_Defaut.TPF_Simul.Optim_RefPressureProfils_Codes(nref_table, Ntot_Point_Fit)
            For j = 1 To Ntot_Point_Fit
                For i = 1 To nref_table
                    TPF_Defaut.TPF_Simul.Optim_RefPressureProfils_Codes(i, j) = False
                Next
            Next

            'Debut ajout references profils.
            If (TPF_Defaut.TPF_Optim.Fit_RefPressureProfils) Then
                For j = 1 To Ntot_Point_Fit
                    For i = 1 To GEN_Defaut.VAR_DataPoints(kref).NbPoints
                        CandidateTime = GEN_Defaut.VAR_DataPoints(kref).Values_SI(2, i)
                        If (Math.Abs(CandidateTime - tableau(j)) < 0.0000000001) Then
                            GEN_Defaut.VAR_DataPoints(55).Values_Profils_X(j, indice_courant) = CandidateTime
                            GEN_Defaut.VAR_DataPoints(55).Values_Profils_Y(j, indice_courant) = indice_courant
                            'la valeur code du vecteur stockage des points du fit.
                            GEN_Defaut.VAR_DataPoints(55).Values_Profils_Code(j, indice_courant) = 1.0R
                            For kPos = 1 To nref_table
                                TPF_Defaut.TPF_Simul.Optim_RefPressureProfils_SI(kPos, j) = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_Profils_Y(kPos, i)
                                'Codes
                                TPF_Defaut.TPF_Simul.Optim_RefPressureProfils_Codes(kPos, j) = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_Profils_Code(kPos, i) <> 0
                            Next
                            Exit For
                        End If
                    Next
                Next
            End If
        End If
        'Fin ajout references profils.
        '--------------------------------------------------
        'profils de pression non référence
        indice_courant = 11

        'Determine the reference type to fit
        kref = 50

        ' Non-reference pressure: values come from table 34 and times from table 50, written to
        ' column 11.
        GEN_Definitions.Indice = 34

        nref_table = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints
        If nref_table = 0 Then
        Else
            ReDim TPF_Defaut.TPF_Simul.Optim_NonRefPressureProfils_SI(nref_table, Ntot_Point_Fit)
            ReDim TPF_Defaut.TPF_Simul.Optim_NonRefPressureProfils_Codes(nref_table, Ntot_Point_Fit)
            For j = 1 To Ntot_Point_Fit
                For i = 1 To nref_table
                    TPF_Defaut.TPF_Simul.Optim_NonRefPressureProfils_Codes(i, j) = False
                Next
            Next

            'Debut ajout references profils.
            If (TPF_Defaut.TPF_Optim.Fit_NonRefPressureProfils) Then
                For j = 1 To Ntot_Point_Fit
                    For i = 1 To GEN_Defaut.VAR_DataPoints(kref).NbPoints
                        CandidateTime = GEN_Defaut.VAR_DataPoints(kref).Values_SI(2, i)
                        If (Math.Abs(CandidateTime - tableau(j)) < 0.0000000001) Then
                            GEN_Defaut.VAR_DataPoints(55).Values_Profils_X(j, indice_courant) = CandidateTime
                            GEN_Defaut.VAR_DataPoints(55).Values_Profils_Y(j, indice_courant) = indice_courant
                            'la valeur code du vecteur stockage des points du fit.
                            GEN_Defaut.VAR_DataPoints(55).Values_Profils_Code(j, indice_courant) = 1.0R
                            'on rajoute les elements dans les matrices donnees simulées.
                            For kPos = 1 To nref_table
                                ' A nonzero Values_Profils_Code in the source becomes True, which
                                ' marks the point for the error calculation.
                                TPF_Defaut.TPF_Simul.Optim_NonRefPressureProfils_SI(kPos, j) = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_Profils_Y(kPos, i)
                                'Codes
                                TPF_Defaut.TPF_Simul.Optim_NonRefPressureProfils_Codes(kPos, j) = GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).Values_Profils_Code(kPos, i) <> 0
                            Next
                            Exit For
                        End If
                    Next
                Next
            End If
        End If
        'Fin ajout references profils.
        '--------------------------------------------------
        succes = True
    End Sub

    'calcul du nombre de contraintes (points) pour BCNLS
    Private Sub Optim_Nb_Contraintes_BCNLS(ByRef n As Integer, ByRef MCON As Integer)
        ' MCON is ByRef and reset here. The loop adds to it for each reference found among
        ' Ref_Table(1..n).
        MCON = 0
        'calcul le nombre de contraintes a partir des references données
        Dim i As Integer 'i index des données de references
        Dim j As Integer 'j index des points

        ' The loop counter is advanced inside some cases, so one pass can consume a whole block of
        ' consecutive Ref_Table entries.
        For i = 1 To n
            Select Case TPF_Defaut.TPF_Optim.Ref_Table(i)
                Case 1, 2
                    MCON = MCON + 1

                Case 13 To 22
                    With GEN_Defaut.VAR_OptimPoints(2)
                        If .NbPoints > 1 Then
                            For j = 1 To .NbPoints - 1
                                ' Counts one constraint for each pair of neighbours whose row 3
                                ' values differ by exactly 1. Example: 4, 5, 7 gives one
                                ' constraint (4 to 5).
                                If .Values_SI(3, j) + 1.0R = .Values_SI(3, j + 1) Then
                                    MCON = MCON + 1
                                End If
                            Next
                            ' Skips the remaining entries of this block, assuming the block takes
                            ' NbPoints consecutive slots in Ref_Table. With NbPoints 1 or 0,
                            ' nothing is skipped.
                            i = i + .NbPoints - 1
                        End If
                    End With

                Case 23 To 32
                    With GEN_Defaut.VAR_OptimPoints(3)
                        If .NbPoints > 1 Then
                            For j = 1 To .NbPoints - 1
                                If .Values_SI(3, j) + 1.0R = .Values_SI(3, j + 1) Then
                                    MCON = MCON + 1
                                End If
                            Next
                            i = i + .NbPoints - 1
                        End If
                    End With

                Case 36
                    ' Entry 36 adds a constraint that depends on which references sit in the first
                    ' one or two slots. At position 1 it adds none.
                    If i = 2 Then
                        If TPF_Defaut.TPF_Optim.Ref_Table(1) = 1 Then
                            MCON = MCON + 1
                        ElseIf TPF_Defaut.TPF_Optim.Ref_Table(1) = 2 Then
                            MCON = MCON + 1
                        End If
                    ElseIf i > 2 Then
                        If TPF_Defaut.TPF_Optim.Ref_Table(1) = 1 Then
                            MCON = MCON + 1
                        End If
                        ' At positions beyond 2, slots 1 and 2 are tested separately, so this case
                        ' can add up to two constraints.
                        If TPF_Defaut.TPF_Optim.Ref_Table(2) = 2 Then
                            MCON = MCON + 1
                        End If
                    End If

                ' Same adjacent-value count as above, but based on VAR_OptimPoints(1).
                Case 37 To 47
                    With GEN_Defaut.VAR_OptimPoints(1)
                        If .NbPoints > 1 Then
                            For j = 1 To .NbPoints - 1
                                If .Values_SI(3, j) + 1.0R = .Values_SI(3, j + 1) Then
                                    MCON = MCON + 1
                                End If
                            Next
                            i = i + .NbPoints - 1
                        End If
                    End With

            End Select
        Next i
        'au moins une contrainte
        If MCON = 0 Then
            ' A minimum of 1 is kept so that the constraint count passed on is never zero.
            MCON = 1
        End If

    End Sub

    'Cette procedure teste les données puis lance la simulation directe.
    Public Sub Optim_Simul_Direct(ByRef succes As Boolean)
        ' Holds the status of each preparation step. The caller's succes is only set after the
        ' simulation has run.
        Dim loSucces As Boolean
        succes = False

        'vérification de la validité des paramètres avant simulation
        TPF_Simul_prepro.Verif_Simul(loSucces)
        ' A failed check skips all preparation and simulation, and jumps straight to the cursor
        ' reset.
        If (loSucces = False) Then
        Else
            ' With Option Compare Text these solver names match regardless of letter case. Any
            ' other solver name skips the Kr/Pc initialisation and the simulation run.
            Select Case TPF_Defaut.TPF_Numerical.Solver
                Case "impes_incomp"
                    TPF_Simul_prepro.Initialise_Vecteurs_KrPc_Impes()
                Case "semiimpl_incomp", "fully_implicit_incomp", "fully_implicit"
                    TPF_Simul_prepro.Initialise_Vecteurs_KrPc()
            End Select
            ' Called after the Kr/Pc vectors for the chosen solver have been prepared.
            TPF_Simul_prepro.Initialise_Vecteurs(loSucces)
            If (loSucces = False) Then
                GoTo SortiePropre
            End If
            ' Prepares the input times. Temps_Nb_Total, also set by Optim_CalculTemps_Fit, is
            ' checked right after this call.
            TPF_Simul_prepro.Initialise_Vect_Input_temps()
            If (TPF_Defaut.TPF_Simul.Temps_Nb_Total = 0) Then
                MsgBox("error: number of time calculation for objective function is not defined")
            Else
                'Redimensionnement de la matrice des réponses globales et initialisation
                ReDim TPF_Defaut.TPF_Simul.Result_Time(1)
                ' Resets the result storage to a minimal size with no acquired points, so each run
                ' starts empty.
                ReDim TPF_Defaut.TPF_Simul.Result_vs_Time(GEN_Definitions.GEN_IndexMax, 1)
                TPF_Defaut.TPF_Simul.Result_NbPoints_Acquis = 0
                ' The wait cursor is set just before the long simulation and is cleared at
                ' SortiePropre on every path.
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
                ' Starts as True, so the run counts as successful unless the simulation routine
                ' clears this flag.
                GEN_Defaut.Navigation.Flag_Succes = True

                Select Case TPF_Defaut.TPF_Numerical.Solver
                    Case "impes_incomp"
                        TPF_Simul_prepro.TPF_Simulation_Direct_IMPES()
                    Case "semiimpl_incomp", "fully_implicit_incomp", "fully_implicit"
                        TPF_Simul_prepro.TPF_Simulation_Direct()
                End Select
                ' The caller's succes comes from the shared navigation flag, not from a return
                ' value.
                succes = GEN_Defaut.Navigation.Flag_Succes
            End If

        End If

' Shared exit point: normal completion and the GoTo taken after a failed Initialise_Vecteurs both
' end here.
SortiePropre:
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub

#End Region
End Module
