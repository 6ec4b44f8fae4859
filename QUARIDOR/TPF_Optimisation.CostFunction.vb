' Turns the gap between measured data and simulated results into least-squares error measures,
' once as a single weighted cost and once as a vector of residuals. Both routines read simulated
' results, measured values and their "Codes" flags from TPF_Defaut.TPF_Simul, the fit switches,
' weights and error fields from TPF_Defaut.TPF_Optim, and profile positions from
' GEN_Defaut.VAR_DataPoints, so the simulation results must be filled before either runs. Each
' measured time is matched to a simulated time less than one unit away, then placed in a time
' block by running sums of BlocTime_1_SI, and dropped if that block is not selected. Curves are
' compared point by point, and profiles after linear interpolation between neighbouring cells.
' Both routines scale the series the same way, and only the cost applies a factor 0.5.
Imports System.Math
Partial Module TPF_Optimisation

#Region "Fonction d'erreur"

    ''' <summary>
    ''' Sums squared measured-minus-simulated differences per series over all matched times, then
    ''' scales each sum by its weight, 0.5 and the inverse square of its reference scale. The scaled
    ''' parts are stored in the Error fields of TPF_Optim and their total in Error_Total_Prov, which
    ''' is set from zero, so its incoming value is ignored.
    ''' </summary>
    Public Sub Optim_Calcul_Fonction_Cout(ByRef Error_Total_Prov As Double)

        Dim w As Integer, b As Integer, s As Integer
        Dim bt As Integer
        Dim Temps_Calc As Double, Temps_Exp As Double, Valeur_Calc As Double
        Dim Valeur_Exp As Double, th_SI As Double
        Dim Temps_Manquant As Boolean = False
        Dim th_calc As Double
        Dim x As Integer
        Dim s_bas As Integer
        Dim Nb_BT_Trouves As Integer
        Dim bt_actif As Integer
        Dim bt_fin As Double
        ' Reference scale per data series; each series' summed squared error is divided by the
        ' square of its entry, so the entries must not be zero.
        Dim Optim_Ponderation_Data() As Double '[Volume:OilMacro:OilMicro:WaterMacro:WaterMicro:LiquidStock:OilRate:WaterRate:LiquidRate:PressFond:PressInj]

        Dim Data_PointsPos_Press() As Double
        Dim Data_PointsPos_Ponderation_Press() As Integer
        Dim Interpolation_Press() As Double

        ' A measured time matches a simulated time when they differ by less than 1, in the units
        ' of Optim_Temps_SI and Result_Time; 100 and 100.6 match, while 100 and 101 do not.
        Dim pas_th As Double = 1

        Dim NbTotal_Bloc_Temps As Integer
        Dim NbTotal_Result_Points As Integer

        With TPF_Defaut.TPF_Optim

            NbTotal_Bloc_Temps = TPF_Defaut.TPF_Simul.Temps_Nb_Total
            NbTotal_Result_Points = TPF_Defaut.TPF_Simul.Result_NbPoints_Acquis

            ' Scale for series 0 and for both pressure profiles, which are later divided by its
            ' square, 1e10.
            Dim Ponderation_Volume_liquide_SI As Double = 100000
            Dim Ponderation_Volume As Double = TPF_Defaut.TwoPhaseFlow.ReferenceVolume
            ' Sized from Indice_Data; the assignments below write up to index 12, and the final
            ' loop reads up to Optim_Data_Dim, so both must fit within this bound.
            ReDim Optim_Ponderation_Data(UBound(TPF_Defaut.TPF_Optim.Indice_Data))

            Optim_Ponderation_Data(0) = Ponderation_Volume_liquide_SI '[Volume:Liquide]
            ' Volume d'huile
            For x = 1 To 2
                ' Series 1, 2, 5, 6 and 7 to 10 are scaled by ReferenceVolume, series 3 is left
                ' unscaled (1), and series 4, 11 and 12 are scaled by ReferenceRate.
                Optim_Ponderation_Data(x) = Ponderation_Volume
                Optim_Ponderation_Data(x + 4) = Ponderation_Volume
            Next
            Optim_Ponderation_Data(3) = 1
            Optim_Ponderation_Data(4) = TPF_Defaut.TwoPhaseFlow.ReferenceRate
            ' Volume d'eau
            For x = 7 To 10
                Optim_Ponderation_Data(x) = Ponderation_Volume
            Next
            Optim_Ponderation_Data(11) = TPF_Defaut.TwoPhaseFlow.ReferenceRate
            Optim_Ponderation_Data(12) = TPF_Defaut.TwoPhaseFlow.ReferenceRate
            For x = 0 To TPF_Defaut.TPF_Simul.Optim_Data_Dim
                ' The error fields persist in TPF_Optim between calls and are summed with +=, so
                ' they must start from zero here.
                .Error_Data_SI(x) = 0
            Next
            .Error_RefSaturationProfils_SI = 0
            .Error_NonRefSaturationProfils_SI = 0
            .Error_RefPressureProfils_SI = 0
            .Error_NonRefPressureProfils_SI = 0

            ' Block tracking: bt_actif is the current block and bt_fin its end time, the running
            ' sum of block lengths. With lengths 3600 and 7200, block 1 ends at 3600 and block 2
            ' at 10800.
            Nb_BT_Trouves = 0
            bt_actif = 1
            bt_fin = TPF_Defaut.TPF_flow.BlocTime_1_SI(bt_actif)

            For bt = 1 To NbTotal_Bloc_Temps
                Temps_Exp = TPF_Defaut.TPF_Simul.Optim_Temps_SI(bt)

                ' The first simulated time within tolerance wins; leaving the loop through GoTo
                ' keeps w at that index, and the code below reads results at that w.
                For w = 1 To NbTotal_Result_Points
                    Temps_Calc = TPF_Defaut.TPF_Simul.Result_Time(w)
                    If Abs(Temps_Exp - Temps_Calc) < pas_th Then
                        GoTo Suite_BT
                    End If
                Next w
                ' With no simulated time close enough, this measured time adds nothing to any
                ' error.
                Temps_Manquant = True
                GoTo Suivant_BT

Suite_BT:

                Nb_BT_Trouves = Nb_BT_Trouves + 1
                ' bt_actif and bt_fin carry over between measured times and only move forward, so
                ' times must come in increasing order. Example: bt_fin 3600 and a time of 5000
                ' move to block 2 and a bt_fin of 10800, where the loop stops.
                Do While Temps_Exp > bt_fin
                    bt_actif = bt_actif + 1
                    ' A time after the end of the last block is skipped; bt_fin stops growing
                    ' there, so larger later times are skipped as well.
                    If bt_actif > TPF_Defaut.TPF_flow.BlocTime_Nb Then GoTo Suivant_BT
                    bt_fin += TPF_Defaut.TPF_flow.BlocTime_1_SI(bt_actif)
                Loop

                ' Unless every block is selected, only times in blocks flagged in Optim_On_BT
                ' count.
                If Not .Optim_On_All_BT Then
                    If .Optim_On_BT(bt_actif) = False Then GoTo Suivant_BT
                End If

                'Erreur sur les données
                For b = 0 To TPF_Defaut.TPF_Simul.Optim_Data_Dim
                    ' Only fitted series count; Indice_Data(b) picks the simulated column, and a
                    ' measured value is used only when its flag for this time is set.
                    If .Fit_Data(b) Then
                        Valeur_Calc = TPF_Defaut.TPF_Simul.Result_vs_Time(.Indice_Data(b), w)
                        If TPF_Defaut.TPF_Simul.Optim_Data_Codes(b, bt) Then
                            Valeur_Exp = TPF_Defaut.TPF_Simul.Optim_Data_SI(b, bt)
                            .Error_Data_SI(b) += ((Valeur_Exp - Valeur_Calc) ^ 2)
                        End If
                    End If
                Next b

                'Erreur sur les profils
                Dim nCells As Integer
                ' Cell positions are Result_Space shifted by one (mailles_x(s) = Result_Space(s +
                ' 1)), so Result_Space(1) is not scanned and mailles_x(0) is never used.
                nCells = TPF_Defaut.TPF_Simul.Nb_Mailles
                Dim mailles_x(nCells) As Double
                For s = 1 To nCells
                    mailles_x(s) = TPF_Defaut.TPF_Simul.Result_Space(s + 1)
                Next

                ' Indice selects the measured point set for this profile. The scan below assumes
                ' mailles_x is ascending: s_bas becomes the last cell whose position is not past
                ' the point, and each point has its own cell and fraction.
                If .Fit_RefSaturationProfils = True Then
                    Indice = 36
                    Dim Nbpts_Press As Integer
                    Nbpts_Press = GEN_Defaut.VAR_DataPoints(Indice).NbPoints
                    ReDim Data_PointsPos_Press(Nbpts_Press)
                    ReDim Interpolation_Press(Nbpts_Press)
                    ReDim Data_PointsPos_Ponderation_Press(Nbpts_Press)
                    For s = 1 To Nbpts_Press
                        Data_PointsPos_Press(s) = GEN_Defaut.VAR_DataPoints(Indice).Values_Profils_X(s, 1)
                        s_bas = 0
                        For x = 1 To nCells
                            If mailles_x(x) > Data_PointsPos_Press(s) Then Exit For
                            s_bas = x
                        Next x
                        Data_PointsPos_Ponderation_Press(s) = s_bas
                        ' This is the linear interpolation fraction between Result_Space(s_bas +
                        ' 1) and Result_Space(s_bas + 2). Example: Result_Space(2) = 0.01,
                        ' Result_Space(3) = 0.02 and a point at 0.015 give s_bas = 1 and a
                        ' fraction of 0.5. A point before the first cell gives s_bas = 0. A point
                        ' past the last gives s_bas = nCells, so Result_Space must reach index nCells
                        ' + 2, and the fraction exceeds 1. Equal neighbouring positions make this
                        ' Double division return Infinity or NaN instead of raising an error.
                        Interpolation_Press(s) = (Data_PointsPos_Press(s) - TPF_Defaut.TPF_Simul.Result_Space(s_bas + 1)) / (TPF_Defaut.TPF_Simul.Result_Space(s_bas + 2) - TPF_Defaut.TPF_Simul.Result_Space(s_bas + 1))
                    Next s

                    ' The simulated value is interpolated at the matched time w. Example:
                    ' Result_SatProfRef(2, w) = 0.3, Result_SatProfRef(3, w) = 0.5 and a fraction
                    ' of 0.5 give 0.4; a measured 0.45 adds 0.0025.
                    For s = 1 To Nbpts_Press
                        If TPF_Defaut.TPF_Simul.Optim_RefSaturationProfils_Codes(s, bt) Then
                            s_bas = Data_PointsPos_Ponderation_Press(s)
                            th_SI = TPF_Defaut.TPF_Simul.Optim_RefSaturationProfils_SI(s, bt)
                            th_calc = TPF_Defaut.TPF_Simul.Result_SatProfRef(s_bas + 1, w) + (TPF_Defaut.TPF_Simul.Result_SatProfRef(s_bas + 2, w) - TPF_Defaut.TPF_Simul.Result_SatProfRef(s_bas + 1, w)) * Interpolation_Press(s)
                            .Error_RefSaturationProfils_SI += (th_SI - th_calc) ^ 2
                        End If
                    Next s
                End If
                '-----
                If .Fit_NonRefSaturationProfils = True Then
                    ' Same steps with point set 37 and the non-reference saturation arrays;
                    ' positions are recomputed because each profile has its own points.
                    Indice = 37
                    Dim Nbpts_Press As Integer
                    Nbpts_Press = GEN_Defaut.VAR_DataPoints(Indice).NbPoints
                    ReDim Data_PointsPos_Press(Nbpts_Press)
                    ReDim Interpolation_Press(Nbpts_Press)
                    ReDim Data_PointsPos_Ponderation_Press(Nbpts_Press)
                    For s = 1 To Nbpts_Press
                        Data_PointsPos_Press(s) = GEN_Defaut.VAR_DataPoints(Indice).Values_Profils_X(s, 1)
                        s_bas = 0
                        For x = 1 To nCells
                            If mailles_x(x) > Data_PointsPos_Press(s) Then Exit For
                            s_bas = x
                        Next x
                        Data_PointsPos_Ponderation_Press(s) = s_bas
                        Interpolation_Press(s) = (Data_PointsPos_Press(s) - TPF_Defaut.TPF_Simul.Result_Space(s_bas + 1)) / (TPF_Defaut.TPF_Simul.Result_Space(s_bas + 2) - TPF_Defaut.TPF_Simul.Result_Space(s_bas + 1))
                    Next s

                    For s = 1 To Nbpts_Press
                        If TPF_Defaut.TPF_Simul.Optim_NonRefSaturationProfils_Codes(s, bt) Then
                            s_bas = Data_PointsPos_Ponderation_Press(s)
                            th_SI = TPF_Defaut.TPF_Simul.Optim_NonRefSaturationProfils_SI(s, bt)
                            th_calc = TPF_Defaut.TPF_Simul.Result_SatProfNonRef(s_bas + 1, w) + (TPF_Defaut.TPF_Simul.Result_SatProfNonRef(s_bas + 2, w) - TPF_Defaut.TPF_Simul.Result_SatProfNonRef(s_bas + 1, w)) * Interpolation_Press(s)
                            .Error_NonRefSaturationProfils_SI += (th_SI - th_calc) ^ 2
                        End If
                    Next s
                End If
                '-----
                If .Fit_RefPressureProfils = True Then
                    ' Point set 33 with reference pressures; the squared differences are summed
                    ' unscaled here and divided by 1e10 after the loop.
                    Indice = 33
                    Dim Nbpts_Press As Integer
                    Nbpts_Press = GEN_Defaut.VAR_DataPoints(Indice).NbPoints
                    ReDim Data_PointsPos_Press(Nbpts_Press)
                    ReDim Interpolation_Press(Nbpts_Press)
                    ReDim Data_PointsPos_Ponderation_Press(Nbpts_Press)
                    For s = 1 To Nbpts_Press
                        Data_PointsPos_Press(s) = GEN_Defaut.VAR_DataPoints(Indice).Values_Profils_X(s, 1)
                        s_bas = 0
                        For x = 1 To nCells
                            If mailles_x(x) > Data_PointsPos_Press(s) Then Exit For
                            s_bas = x
                        Next x
                        Data_PointsPos_Ponderation_Press(s) = s_bas
                        Interpolation_Press(s) = (Data_PointsPos_Press(s) - TPF_Defaut.TPF_Simul.Result_Space(s_bas + 1)) / (TPF_Defaut.TPF_Simul.Result_Space(s_bas + 2) - TPF_Defaut.TPF_Simul.Result_Space(s_bas + 1))
                    Next s

                    'Interpolation de pression
                    For s = 1 To Nbpts_Press
                        If TPF_Defaut.TPF_Simul.Optim_RefPressureProfils_Codes(s, bt) Then
                            s_bas = Data_PointsPos_Ponderation_Press(s)
                            th_SI = TPF_Defaut.TPF_Simul.Optim_RefPressureProfils_SI(s, bt)
                            th_calc = TPF_Defaut.TPF_Simul.Result_PressProf_Ref(s_bas + 1, w) + (TPF_Defaut.TPF_Simul.Result_PressProf_Ref(s_bas + 2, w) - TPF_Defaut.TPF_Simul.Result_PressProf_Ref(s_bas + 1, w)) * Interpolation_Press(s)
                            .Error_RefPressureProfils_SI += (th_SI - th_calc) ^ 2
                        End If
                    Next s
                End If
                '-----
                If .Fit_NonRefPressureProfils = True Then
                    ' Point set 34 with non-reference pressures, handled like the reference
                    ' pressure profile.
                    Indice = 34
                    Dim Nbpts_Press As Integer
                    Nbpts_Press = GEN_Defaut.VAR_DataPoints(Indice).NbPoints
                    ReDim Data_PointsPos_Press(Nbpts_Press)
                    ReDim Interpolation_Press(Nbpts_Press)
                    ReDim Data_PointsPos_Ponderation_Press(Nbpts_Press)
                    For s = 1 To Nbpts_Press
                        Data_PointsPos_Press(s) = GEN_Defaut.VAR_DataPoints(Indice).Values_Profils_X(s, 1)
                        s_bas = 0
                        For x = 1 To nCells
                            If mailles_x(x) > Data_PointsPos_Press(s) Then Exit For
                            s_bas = x
                        Next x
                        Data_PointsPos_Ponderation_Press(s) = s_bas
                        Interpolation_Press(s) = (Data_PointsPos_Press(s) - TPF_Defaut.TPF_Simul.Result_Space(s_bas + 1)) / (TPF_Defaut.TPF_Simul.Result_Space(s_bas + 2) - TPF_Defaut.TPF_Simul.Result_Space(s_bas + 1))
                    Next s

                    'Interpolation de pression
                    For s = 1 To Nbpts_Press
                        If TPF_Defaut.TPF_Simul.Optim_NonRefPressureProfils_Codes(s, bt) Then
                            s_bas = Data_PointsPos_Ponderation_Press(s)
                            th_SI = TPF_Defaut.TPF_Simul.Optim_NonRefPressureProfils_SI(s, bt)
                            th_calc = TPF_Defaut.TPF_Simul.Result_PressProf_NonRef(s_bas + 1, w) + (TPF_Defaut.TPF_Simul.Result_PressProf_NonRef(s_bas + 2, w) - TPF_Defaut.TPF_Simul.Result_PressProf_NonRef(s_bas + 1, w)) * Interpolation_Press(s)
                            .Error_NonRefPressureProfils_SI += (th_SI - th_calc) ^ 2
                        End If
                    Next s
                End If

Suivant_BT:
            Next bt

            'Calcul de l'erreur totale
            Error_Total_Prov = 0
            ' Each series becomes Weight * 0.5 * sum / scale squared. Example: ReferenceVolume 2
            ' and a sum of 8 give 0.5 * 8 / 4 = 1 times the weight. Series that are not fitted end
            ' at zero.
            For b = 0 To TPF_Defaut.TPF_Simul.Optim_Data_Dim
                .Error_Data_SI(b) = .Weight_Data(b) * 0.5 * .Error_Data_SI(b) / (Optim_Ponderation_Data(b) ^ 2)
                Error_Total_Prov += .Error_Data_SI(b)
            Next b
            ' Saturation profile sums are weighted but not scaled.
            .Error_RefSaturationProfils_SI = .Weight_RefSaturationProfils * 0.5 * .Error_RefSaturationProfils_SI
            .Error_NonRefSaturationProfils_SI = .Weight_NonRefSaturationProfils * 0.5 * .Error_NonRefSaturationProfils_SI
            ' Pressure sums are divided by 1e10; a single difference of 1e5 therefore adds 0.5
            ' times the weight.
            .Error_RefPressureProfils_SI = .Weight_RefPressureProfils * 0.5 * .Error_RefPressureProfils_SI / (Ponderation_Volume_liquide_SI * Ponderation_Volume_liquide_SI)
            .Error_NonRefPressureProfils_SI = .Weight_NonRefPressureProfils * 0.5 * .Error_NonRefPressureProfils_SI / (Ponderation_Volume_liquide_SI * Ponderation_Volume_liquide_SI)
            Error_Total_Prov += .Error_RefSaturationProfils_SI + .Error_NonRefSaturationProfils_SI + .Error_RefPressureProfils_SI + .Error_NonRefPressureProfils_SI
        End With

    End Sub

#End Region

#Region ""

    ''' <summary>
    ''' Fills the residual vector F with one entry per matched measured time and fitted series, in
    ''' blocks of Temps_Nb_Total entries starting at index 1. Profile cells and interpolation
    ''' fractions are computed once, before the time loop. When CalculErr is True, the sums of
    ''' squared entries per series are copied into the Error fields and Error_Total_SI of TPF_Optim.
    ''' </summary>
    Public Sub Optim_Calcul_Vecteur_F(ByRef F() As Double, ByRef CalculErr As Boolean)

        Dim Num_Profil As Integer
        Dim w As Integer, b As Integer, s As Integer
        Dim bt As Integer, Indice_Maille As Integer
        Dim Temps_Calc As Double, Temps_Exp As Double, Valeur_Calc As Double, Position_X As Double
        Dim Valeur_Exp As Double, Ponderation_Press As Double
        Dim Ponderation_Data() As Double
        Dim y As Integer
        Dim Pas_Th As Double = 1
        Dim Nbpts_Profil() As Integer
        Dim mailles_x() As Double
        Dim Optim_Ponderation_Data() As Double

        ' Cell index and interpolation fraction per (profile, point); the profile is the first
        ' dimension because ReDim Preserve can only resize the last one.
        Dim Data_PointsPos_Maille(,) As Integer
        Dim Data_PointsPos_Pression(,) As Double
        Dim bt_fin As Double, bt_actif As Integer

        With TPF_Defaut.TPF_Simul

            ReDim mailles_x(.Nb_Mailles)
            For s = 1 To .Nb_Mailles
                mailles_x(s) = .Result_Space(s + 1)
            Next
            ReDim Data_PointsPos_Pression(4, 1)
            ReDim Data_PointsPos_Maille(4, 1)
            ReDim Nbpts_Profil(4)
            ' Profiles 1 to 4 map to point sets 36, 37, 33 and 34, and the profile branches below
            ' read them through u with the same numbers.
            For Num_Profil = 1 To 4
                If Num_Profil = 1 Then Indice = 36
                If Num_Profil = 2 Then Indice = 37
                If Num_Profil = 3 Then Indice = 33
                If Num_Profil = 4 Then Indice = 34
                Nbpts_Profil(Num_Profil) = GEN_Defaut.VAR_DataPoints(Indice).NbPoints
                ' The second dimension grows to the largest point count among the four profiles,
                ' starting from a bound of 1.
                If Nbpts_Profil(Num_Profil) > UBound(Data_PointsPos_Pression, 2) Then
                    ReDim Preserve Data_PointsPos_Pression(4, Nbpts_Profil(Num_Profil))
                    ReDim Preserve Data_PointsPos_Maille(4, Nbpts_Profil(Num_Profil))
                End If
                For y = 1 To Nbpts_Profil(Num_Profil)
                    Position_X = GEN_Defaut.VAR_DataPoints(Indice).Values_Profils_X(y, 1)
                    Indice_Maille = 0
                    For s = 1 To .Nb_Mailles
                        If mailles_x(s) > Position_X Then Exit For
                        Indice_Maille = s
                    Next s
                    Data_PointsPos_Maille(Num_Profil, y) = Indice_Maille
                    ' Same interpolation fraction as in Optim_Calcul_Fonction_Cout, with the same
                    ' behaviour for points before the first or past the last cell.
                    Data_PointsPos_Pression(Num_Profil, y) = (Position_X - .Result_Space(Indice_Maille + 1)) / (.Result_Space(Indice_Maille + 2) - .Result_Space(Indice_Maille + 1))
                Next y
            Next Num_Profil

            ' u first counts the fitted data series plus one per fitted profile, which is the
            ' number of blocks in F, so F needs at least u * Temps_Nb_Total entries from index 1.
            Dim iSeries, u As Integer
            With TPF_Defaut.TPF_Optim
                u = 0
                For b = 0 To TPF_Defaut.TPF_Simul.Optim_Data_Dim
                    If .Fit_Data(b) Then u += 1
                Next b
                If .Fit_RefSaturationProfils Then u += 1
                If .Fit_NonRefSaturationProfils Then u += 1
                If .Fit_RefPressureProfils Then u += 1
                If .Fit_NonRefPressureProfils Then u += 1

                Dim NbTotal_Bloc_Temps As Integer
                Dim NbTotal_Result_Points As Integer

                NbTotal_Bloc_Temps = TPF_Defaut.TPF_Simul.Temps_Nb_Total
                NbTotal_Result_Points = TPF_Defaut.TPF_Simul.Result_NbPoints_Acquis

                Dim Ponderation_Volume_liquide_SI As Double = 100000
                ' Ponderation_Data holds the scales, while Optim_Ponderation_Data sums squared
                ' residuals per series. Its four extra slots, Optim_Data_Dim + 1 to + 4, hold the
                ' four profiles.
                Dim Nb_Data As Integer = UBound(TPF_Defaut.TPF_Optim.Indice_Data)

                ReDim Ponderation_Data(Nb_Data)
                ReDim Optim_Ponderation_Data(Nb_Data + 4)

                ' Same scales as in Optim_Calcul_Fonction_Cout.
                Ponderation_Press = Ponderation_Volume_liquide_SI
                Ponderation_Data(0) = Ponderation_Press

                ' Volume d'huile
                For b = 1 To 2
                    Ponderation_Data(b) = TPF_Defaut.TwoPhaseFlow.ReferenceVolume
                    Ponderation_Data(b + 4) = TPF_Defaut.TwoPhaseFlow.ReferenceVolume
                Next b
                Ponderation_Data(3) = 1
                Ponderation_Data(4) = TPF_Defaut.TwoPhaseFlow.ReferenceRate

                ' Volume d'eau
                For b = 7 To 10
                    Ponderation_Data(b) = TPF_Defaut.TwoPhaseFlow.ReferenceVolume
                Next b
                Ponderation_Data(11) = TPF_Defaut.TwoPhaseFlow.ReferenceRate
                Ponderation_Data(12) = TPF_Defaut.TwoPhaseFlow.ReferenceRate

                ' Block tracking works as in Optim_Calcul_Fonction_Cout and likewise needs
                ' increasing measured times.
                bt_actif = 1
                bt_fin = TPF_Defaut.TPF_flow.BlocTime_1_SI(bt_actif)

                For bt = 1 To NbTotal_Bloc_Temps
                    Temps_Exp = TPF_Defaut.TPF_Simul.Optim_Temps_SI(bt)
                    For w = 1 To NbTotal_Result_Points
                        Temps_Calc = TPF_Defaut.TPF_Simul.Result_Time(w)
                        If Math.Abs(Temps_Exp - Temps_Calc) < Pas_Th Then GoTo Suite_BT
                    Next w
                    ' For an unmatched time no entry of F is written, so those entries keep the
                    ' caller's values.
                    GoTo Suivant_BT

Suite_BT:
                    Do While Temps_Exp > bt_fin
                        bt_actif = bt_actif + 1
                        If bt_actif > TPF_Defaut.TPF_flow.BlocTime_Nb Then GoTo Suivant_BT
                        bt_fin += TPF_Defaut.TPF_flow.BlocTime_1_SI(bt_actif)
                    Loop

                    If Not .Optim_On_All_BT Then
                        If .Optim_On_BT(bt_actif) = False Then GoTo Suivant_BT
                    End If

                    ' iSeries restarts for each time and picks the block of F. Example: three
                    ' times with series 0 and 4 fitted put series 0 in F(1..3), series 4 in
                    ' F(4..6) and a fitted profile in F(7..9).
                    iSeries = 0
                    For b = 0 To TPF_Defaut.TPF_Simul.Optim_Data_Dim
                        If .Fit_Data(b) Then
                            Valeur_Calc = TPF_Defaut.TPF_Simul.Result_vs_Time(.Indice_Data(b), w) / Ponderation_Data(b)
                            If TPF_Defaut.TPF_Simul.Optim_Data_Codes(b, bt) Then
                                Valeur_Exp = TPF_Defaut.TPF_Simul.Optim_Data_SI(b, bt) / Ponderation_Data(b)
                                ' The square of this residual is Weight * (difference / scale)
                                ' squared, the cost's term without 0.5. Example: weight 4,
                                ' difference 3 and scale 1 give F = 6 and F squared = 36, against
                                ' 18 in the cost.
                                F(bt + iSeries * NbTotal_Bloc_Temps) = Sqrt(.Weight_Data(b)) * (Valeur_Exp - Valeur_Calc)
                                Optim_Ponderation_Data(b) += F(bt + iSeries * NbTotal_Bloc_Temps) ^ 2
                            End If
                            ' iSeries advances for every fitted series even when nothing was measured
                            ' at this time, so each series keeps its fixed block in F. Entries not
                            ' written here keep whatever value the caller left in F.
                            iSeries += 1
                        End If
                    Next b

                    If .Fit_RefSaturationProfils Then
                        Indice = 36
                        u = 1
                        For y = 1 To Nbpts_Profil(u)
                            If TPF_Defaut.TPF_Simul.Optim_RefSaturationProfils_Codes(y, bt) Then
                                Indice_Maille = Data_PointsPos_Maille(u, y)
                                Valeur_Exp = TPF_Defaut.TPF_Simul.Optim_RefSaturationProfils_SI(y, bt)
                                Valeur_Calc = TPF_Defaut.TPF_Simul.Result_SatProfRef(Indice_Maille + 1, w) + (TPF_Defaut.TPF_Simul.Result_SatProfRef(Indice_Maille + 2, w) - TPF_Defaut.TPF_Simul.Result_SatProfRef(Indice_Maille + 1, w)) * Data_PointsPos_Pression(u, y)
                                ' A profile gives a single entry per time: the root of the sum of
                                ' the weighted squared differences of all its points, so its square
                                ' is the profile's squared error. F is not cleared here, so the sum
                                ' starts from the value already in that entry.
                                F(bt + iSeries * NbTotal_Bloc_Temps) += .Weight_RefSaturationProfils * (Valeur_Exp - Valeur_Calc) ^ 2
                            End If
                        Next y
                        ' If no point is flagged, the entry becomes the square root of its
                        ' starting value.
                        F(bt + iSeries * NbTotal_Bloc_Temps) = Sqrt(F(bt + iSeries * NbTotal_Bloc_Temps))
                        ' Profile sums go to slots Optim_Data_Dim + 1 to + 4, in the order
                        ' reference saturation, non-reference saturation, reference pressure,
                        ' non-reference pressure.
                        Optim_Ponderation_Data(TPF_Defaut.TPF_Simul.Optim_Data_Dim + 1) += F(bt + iSeries * NbTotal_Bloc_Temps) ^ 2
                        iSeries += 1
                    End If

                    If .Fit_NonRefSaturationProfils Then
                        Indice = 37
                        u = 2
                        For y = 1 To Nbpts_Profil(u)
                            If TPF_Defaut.TPF_Simul.Optim_NonRefSaturationProfils_Codes(y, bt) Then
                                Indice_Maille = Data_PointsPos_Maille(u, y)
                                Valeur_Exp = TPF_Defaut.TPF_Simul.Optim_NonRefSaturationProfils_SI(y, bt)
                                Valeur_Calc = TPF_Defaut.TPF_Simul.Result_SatProfNonRef(Indice_Maille + 1, w) + (TPF_Defaut.TPF_Simul.Result_SatProfNonRef(Indice_Maille + 2, w) - TPF_Defaut.TPF_Simul.Result_SatProfNonRef(Indice_Maille + 1, w)) * Data_PointsPos_Pression(u, y)
                                F(bt + iSeries * NbTotal_Bloc_Temps) += .Weight_NonRefSaturationProfils * (Valeur_Exp - Valeur_Calc) ^ 2
                            End If
                        Next y
                        F(bt + iSeries * NbTotal_Bloc_Temps) = Sqrt(F(bt + iSeries * NbTotal_Bloc_Temps))
                        Optim_Ponderation_Data(TPF_Defaut.TPF_Simul.Optim_Data_Dim + 2) += F(bt + iSeries * NbTotal_Bloc_Temps) ^ 2
                        iSeries += 1
                    End If

                    If .Fit_RefPressureProfils Then
                        Indice = 33
                        u = 3
                        For y = 1 To Nbpts_Profil(u)
                            If TPF_Defaut.TPF_Simul.Optim_RefPressureProfils_Codes(y, bt) Then
                                Indice_Maille = Data_PointsPos_Maille(u, y)
                                Valeur_Exp = TPF_Defaut.TPF_Simul.Optim_RefPressureProfils_SI(y, bt)
                                Valeur_Calc = TPF_Defaut.TPF_Simul.Result_PressProf_Ref(Indice_Maille + 1, w) + (TPF_Defaut.TPF_Simul.Result_PressProf_Ref(Indice_Maille + 2, w) - TPF_Defaut.TPF_Simul.Result_PressProf_Ref(Indice_Maille + 1, w)) * Data_PointsPos_Pression(u, y)
                                ' Pressure differences are divided by 1e5 before squaring; a
                                ' difference of 5e4 adds 0.25 times the weight.
                                F(bt + iSeries * NbTotal_Bloc_Temps) += .Weight_RefPressureProfils * ((Valeur_Exp - Valeur_Calc) / Ponderation_Press) ^ 2
                            End If
                        Next y
                        F(bt + iSeries * NbTotal_Bloc_Temps) = Sqrt(F(bt + iSeries * NbTotal_Bloc_Temps))
                        Optim_Ponderation_Data(TPF_Defaut.TPF_Simul.Optim_Data_Dim + 3) += F(bt + iSeries * NbTotal_Bloc_Temps) ^ 2
                        iSeries += 1
                    End If

                    If .Fit_NonRefPressureProfils Then
                        Indice = 34
                        u = 4
                        For y = 1 To Nbpts_Profil(u)
                            If TPF_Defaut.TPF_Simul.Optim_NonRefPressureProfils_Codes(y, bt) Then
                                Indice_Maille = Data_PointsPos_Maille(u, y)
                                Valeur_Exp = TPF_Defaut.TPF_Simul.Optim_NonRefPressureProfils_SI(y, bt)
                                Valeur_Calc = TPF_Defaut.TPF_Simul.Result_PressProf_NonRef(Indice_Maille + 1, w) + (TPF_Defaut.TPF_Simul.Result_PressProf_NonRef(Indice_Maille + 2, w) - TPF_Defaut.TPF_Simul.Result_PressProf_NonRef(Indice_Maille + 1, w)) * Data_PointsPos_Pression(u, y)
                                F(bt + iSeries * NbTotal_Bloc_Temps) += .Weight_NonRefPressureProfils * ((Valeur_Exp - Valeur_Calc) / Ponderation_Press) ^ 2
                            End If
                        Next y
                        F(bt + iSeries * NbTotal_Bloc_Temps) = Sqrt(F(bt + iSeries * NbTotal_Bloc_Temps))
                        Optim_Ponderation_Data(TPF_Defaut.TPF_Simul.Optim_Data_Dim + 4) += F(bt + iSeries * NbTotal_Bloc_Temps) ^ 2
                        iSeries += 1
                    End If
Suivant_BT:
                Next bt

            End With

            ' When profile entries of F start at zero, each stored part here is twice the part
            ' Optim_Calcul_Fonction_Cout stores for the same data, since no 0.5 is applied. The
            ' total goes to Error_Total_SI, not to a parameter.
            If CalculErr Then
                With TPF_Defaut.TPF_Optim

                    .Error_Total_SI = 0
                    For b = 0 To TPF_Defaut.TPF_Simul.Optim_Data_Dim
                        .Error_Data_SI(b) = Optim_Ponderation_Data(b)
                        .Error_Total_SI += .Error_Data_SI(b)
                    Next b
                    .Error_RefSaturationProfils_SI = Optim_Ponderation_Data(TPF_Defaut.TPF_Simul.Optim_Data_Dim + 1)
                    .Error_NonRefSaturationProfils_SI = Optim_Ponderation_Data(TPF_Defaut.TPF_Simul.Optim_Data_Dim + 2)
                    .Error_RefPressureProfils_SI = Optim_Ponderation_Data(TPF_Defaut.TPF_Simul.Optim_Data_Dim + 3)
                    .Error_NonRefPressureProfils_SI = Optim_Ponderation_Data(TPF_Defaut.TPF_Simul.Optim_Data_Dim + 4)
                    .Error_Total_SI += .Error_RefSaturationProfils_SI + .Error_NonRefSaturationProfils_SI + .Error_RefPressureProfils_SI + .Error_NonRefPressureProfils_SI

                End With
            End If


        End With
    End Sub

#End Region

End Module
