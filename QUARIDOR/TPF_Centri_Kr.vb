' Derives relative-permeability points from centrifuge production data by the Hagoort method, and
' corrects block-time rotation speeds from an averaged capillary-pressure curve. The Hagoort path
' runs Kr_Hagoort_S_Ref_Mobile, then Kr_Hagoort_Verif, then Kr_Hagoort_Calculation.
' Kr_Hagoort_Moteur copies the result into edit points and a fit, while Kr_Hagoort_To_DataPoints
' copies it into data points. KrCentri_Cor_Moteur loads the average curve, interpolates it onto
' edit slot 29, transposes that into slot 28, turns slot 28 into speeds in slot 30 and writes
' those speeds over TPF_flow.BlocTime_6_SI. Both paths point the shared global Indice at the curve
' the fit helpers should read, and the public entry points save and restore it.
Option Compare Text
Option Strict Off
Option Explicit On

Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.TPF_Fonctions

Module TPF_Centri_Kr


    '**********************
    '*** Variables PRIVEES ***
    '**********************

    Private I_Pts() As Integer      'point Smoy courante
    ''' <summary>
    ''' Edit-point count of slot 29, set by KrCentri_Cor_Moteur; slots 28 and 30 are rebuilt to this
    ''' size.
    ''' </summary>
    Private N_Edit As Integer 'nb de points Sat(Pc)
    ''' <summary>
    ''' Number of points in Curve_Avg; KrCentri_Cor_P_de_S starts its bracket search from this last
    ''' index.
    ''' </summary>
    Private Curve_Avg_Nb As Integer
    ''' <summary>
    ''' Count of fit samples kept in Curve_Local; samples whose fit evaluation fails are dropped, so
    ''' it can be below Calcul_NbPoints.
    ''' </summary>
    Private Curve_Local_Nb As Integer
    ''' <summary>
    ''' Per edit point, coordinate 1 is slot 29's x and coordinate 2 is the value interpolated on
    ''' Curve_Avg that is written back as slot 29's y.
    ''' </summary>
    Private EditPts_Coord(,) As Double
    ''' <summary>
    ''' First index is the coordinate (1 to 3), second the point; KrCentri_Cor_GlobalVar_To_LocalVar
    ''' leaves coordinate 1 descending, which the bracket search in KrCentri_Cor_P_de_S depends on.
    ''' </summary>
    Private Curve_Avg(,) As Double         'courbe moyenne
    ''' <summary>
    ''' Samples of the slot 31 fit: coordinate 1 the fitted value, 2 the abscissa, 3 a weight of 1;
    ''' only coordinate 2 is carried on into Curve_Avg.
    ''' </summary>
    Private Curve_Local(,) As Double
    ''' <summary>
    ''' True when slot 29's y is zero at its first or last point; KrCentri_Cor_BlocTime then expects
    ''' one block fewer than slot 30 has points.
    ''' </summary>
    Private Flag_Pt_A_Vitesse_Nulle As Boolean
    ''' <summary>
    ''' The block-time array KrCentri_Cor_BlocTime last wrote corrected speeds into. While
    ''' TPF_flow.BlocTime_6_SI is still that array, its speeds are not backed up again.
    ''' </summary>
    Private BlocTime_6_Corrected() As Double

    '**********************
    '*** selon Hagoort ***
    '**********************
    Private Hagoort_Indice As Integer
    ''' <summary>
    ''' Width of the mobile saturation range. Production and its slope are divided by pore volume
    ''' times this, giving fractions of the mobile pore volume, and normalized saturations map back
    ''' as value × S_Ref_Mobile + Smin_Modile.
    ''' </summary>
    Private S_Ref_Mobile As Double
    ''' <summary>
    ''' Drainage spans 0 to the initial saturation; imbibition spans the initial saturation to 1
    ''' minus the immobile saturation.
    ''' </summary>
    Private Smin_Modile As Double
    Private Smax_Modile As Double
    ''' <summary>
    ''' RefFluid for drainage, NonRefFluid for imbibition; its viscosity scales the kr and its name
    ''' appears in the missing-data message.
    ''' </summary>
    Private Hagoort_Fluid As Fluid_Def


    '*********************************
    '*** Krcentri_Hagoort_Calculation ***
    '*********************************
    Private Sub Kr_Hagoort_Calculation()

        ' Runtime errors skip to the next statement instead of leaving the sub, so a failed step
        ' leaves its variables at their prior values and the loop goes on.
        On Error Resume Next

        Dim Indice_Save As Integer
        Dim I As Integer
        Dim J As Integer
        Dim DeltaRho As Double
        Dim RhoOmega2 As Double
        Dim Density_Integral As Double
        Dim Constant As Double
        Dim Pressure_Delta As Double
        Dim V As Double, V1 As Double
        Dim Production As Double
        Dim DVdR As Double
        Dim flag_error As Boolean
        Dim Perte_charge As Boolean
        Dim R As Double
        Dim RPhi As Double
        Dim Phi As Double
        Dim X0 As Double
        Dim L_eff As Double
        Dim X As Double
        Dim Z() As Double
        Dim BOOL_OK As Boolean

        Perte_charge = False

        ' Indice is pointed at the production slot for the fit calls below and put back at the
        ' end.
        Indice_Save = Indice

        'viscosimetre
        DeltaRho = RefFluid.Density_SI - NonRefFluid.Density_SI
        'rotation
        R = TPF_flow.Centri_RadiusMin_SI + Sample.Length_SI / 2
        'debit
        Pressure_Delta = Sample.Porosity_SI * S_Ref_Mobile
        Indice = Hagoort_Indice

        'distance effective parcourue par le fluide
        X0 = VAR_InfoProperties(Indice).LowerX_Values_SI
        ' Slopes from Calcul_Analytical_Deriv are divided by the absolute span of this slot's x
        ' range before being normalized.
        L_eff = VAR_InfoProperties(Indice).LargerX_Values_SI - X0
        ' Caps the grid: the loop stops at the first Z above 1.
        Constant = 1


        ' Only the last angular speed in TPF_flow.Cor_BT_Omega is used; a value below 1e-30 aborts
        ' with a message.
        RhoOmega2 = TPF_flow.Cor_BT_Omega(UBound(TPF_flow.Cor_BT_Omega))
        If RhoOmega2 < 0.000000000000000000000000000001 Then
            MsgBox("Please check the rotation speed.")
            Exit Sub
        End If

        ' Becomes ω²·R, the centrifugal acceleration at the sample centre, where R is the minimum
        ' radius plus half the sample length.
        RhoOmega2 = RhoOmega2 ^ 2 * R

        ' le fluide a permeabilite unite
        Density_Integral = DeltaRho * RhoOmega2 * Sample.Permeability_SI
        ' Density_Integral = Δρ·ω²R·k / (μ·φ·S_mob·L) is the flux scale, and each kr is V /
        ' Density_Integral, so V equal to it gives kr = 1.
        Density_Integral = Density_Integral / (Hagoort_Fluid.Viscosity_SI * Pressure_Delta * Sample.Length_SI)

        '*** kr hagoort (initialisation) ***
        Indice = Hagoort_Indice
        ' Calcul_NbPoints defaults to 100 when unset. The result table is reset; its coordinates
        ' will be normalized saturation, kr and a weight of 1.
        With KrCentri
            If .Calcul_NbPoints = 0 Then .Calcul_NbPoints = 100
            .Hagoort_Kr_Nb_Points = 0
            ReDim .Hagoort_Kr_Value(3, 1)
            '   no corresponding Rphi values for Kr
        End With

        ' Z holds the sample abscissas: Z(1) is the origin and the later ones come from a
        ' geometric grid.
        ReDim Z(KrCentri.Calcul_NbPoints)
        ' X is the x of the slot's second edit point passed through GEN_Calcul_XAdim, and the
        ' geometric grid starts from it.
        X = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, 2)) 'adim pointEdit 2
        I = 1
        Z(I) = 0

        With KrCentri
            ' Decides the first table entry, placed at normalized saturation 1. "none" adds no
            ' entry. "auto" uses the fit's slope at Z(1) = 0 and stores the resulting kr back.
            ' "user defined" uses the stored kr, or kr 1 when that value is not positive.
            Select Case .Hagoort_Kr_FirstPoint

                Case "none"
                    GoTo Hagoort_Loop

                Case "auto"
                    Z(2) = X * (1 / X) ^ (1 / (.Calcul_NbPoints - 1))
                    J = 1
                    Call Calcul_Analytical_Deriv(J, Z(I), V, BOOL_OK)
                    V = V / System.Math.Abs(L_eff)
                    V = V / Sample.PoreVolume_SI / S_Ref_Mobile
                    RPhi = GEN_Calcul_XReal(Z(1))
                    .Hagoort_Kr_FirstPoint_SI = V / Density_Integral

                Case "user defined"
                    V = Density_Integral
                    If .Hagoort_Kr_FirstPoint_SI > 0 Then V = V * .Hagoort_Kr_FirstPoint_SI

            End Select

            If I = 1 And V > Density_Integral Then V = Density_Integral

            .Hagoort_Kr_Nb_Points = .Hagoort_Kr_Nb_Points + 1
            ReDim Preserve .Hagoort_Kr_Value(3, .Hagoort_Kr_Nb_Points)

            .Hagoort_Kr_Value(1, .Hagoort_Kr_Nb_Points) = 1
            .Hagoort_Kr_Value(2, .Hagoort_Kr_Nb_Points) = V / Density_Integral
            .Hagoort_Kr_Value(3, .Hagoort_Kr_Nb_Points) = 1

Hagoort_Loop:
            ' Geometric grid Z(I) = X·(1/X)^((I−1)/(N−1)) runs from X at I = 1 to 1 at I = N; for
            ' example X = 0.01 and N = 3 give Z(2) = 0.1 and Z(3) = 1.
            For I = 2 To .Calcul_NbPoints
                Z(I) = X * (1 / X) ^ ((I - 1) / (.Calcul_NbPoints - 1))
                If Z(I) > Constant Then Exit For

                '*** calcul du debit ***
                V1 = Production
                ' A failed fit evaluation ends the sub at once, leaving the table with the points
                ' already stored.
                Call Calcul_Analytical(Z(I), Production, BOOL_OK)
                If Not BOOL_OK Then Exit Sub

                ' Cumulative production as a fraction of the mobile pore volume.
                Production = Production / Sample.PoreVolume_SI / S_Ref_Mobile

                J = 1
                Call Calcul_Analytical_Deriv(J, Z(I), V, BOOL_OK)
                If Not BOOL_OK Then Exit Sub
                V = V / System.Math.Abs(L_eff)
                V = V / Sample.PoreVolume_SI / S_Ref_Mobile
                RPhi = GEN_Calcul_XReal(Z(I))

                ' Outlet normalized saturation is S = 1 − Np + x·dNp/dx, with x the real abscissa
                ' RPhi; points with kr above 1 or S above 1 are skipped. For example, Np 0.4,
                ' slope 0.5 and x 0.6 give S = 0.9.
                If V > Density_Integral Or 1 - Production + V * RPhi > 1 Then
                    Continue For
                End If

                If .Hagoort_Kr_Nb_Points > 0 Then
                    ' Keeps saturations strictly decreasing: a point not at least 1e-10 below the
                    ' previous one is skipped.
                    If .Hagoort_Kr_Value(1, .Hagoort_Kr_Nb_Points) - (1 - Production + V * RPhi) < 0.0000000001 Then Continue For
                End If

                .Hagoort_Kr_Nb_Points = .Hagoort_Kr_Nb_Points + 1
                ReDim Preserve .Hagoort_Kr_Value(3, .Hagoort_Kr_Nb_Points)

                .Hagoort_Kr_Value(1, .Hagoort_Kr_Nb_Points) = 1 - Production + V * RPhi
                .Hagoort_Kr_Value(2, .Hagoort_Kr_Nb_Points) = V / Density_Integral
                .Hagoort_Kr_Value(3, .Hagoort_Kr_Nb_Points) = 1

                If .Hagoort_Kr_Value(2, .Hagoort_Kr_Nb_Points) > 1 Then flag_error = True

            Next I

        End With

        ' Needs two or more points. Coordinate 1 decreases along the table, so in drainage the
        ' last point gives Smin, while in imbibition 1 minus the value flips the order. For
        ' example, drainage with initial saturation 0.8 maps 1 to 0.8 and 0.25 to 0.2.
        If KrCentri.Hagoort_Kr_Nb_Points > 1 Then
            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    KrCentri.Hagoort_Kr_Smin_SI = KrCentri.Hagoort_Kr_Value(1, KrCentri.Hagoort_Kr_Nb_Points) * S_Ref_Mobile + Smin_Modile
                    KrCentri.Hagoort_Kr_Smax_SI = KrCentri.Hagoort_Kr_Value(1, 1) * S_Ref_Mobile + Smin_Modile
                Case "imbibition"
                    KrCentri.Hagoort_Kr_Smax_SI = (1 - KrCentri.Hagoort_Kr_Value(1, KrCentri.Hagoort_Kr_Nb_Points)) * S_Ref_Mobile + Smin_Modile
                    KrCentri.Hagoort_Kr_Smin_SI = (1 - KrCentri.Hagoort_Kr_Value(1, 1)) * S_Ref_Mobile + Smin_Modile
            End Select
        End If
        If flag_error Then MsgBox("Kr>1")

        Indice = Indice_Save

    End Sub

    '*********************************
    '*** Krcentri_Hagoort Moteur     ***
    '*********************************
    Public Sub Kr_Hagoort_Moteur()

        Dim I As Integer
        Dim j As Integer
        Dim Nb As Integer
        Dim Indice_Save As Integer
        Dim Message As String = ""

        ' Indice is saved because the sub points it at slot 62 and then 4 while working.
        Indice_Save = Indice

        ' Order matters: Kr_Hagoort_S_Ref_Mobile sets Hagoort_Indice, Hagoort_Fluid and the mobile
        ' range that Kr_Hagoort_Verif reads. Any text other than "Pass" is shown and stops the
        ' run.
        Call Kr_Hagoort_S_Ref_Mobile()
        Call Kr_Hagoort_Verif(Message)

        If Message <> "Pass" Then
            MsgBox(Message)
            Exit Sub
        Else
            Call Kr_Hagoort_Calculation()
        End If

        With KrCentri

            Nb = .Hagoort_Kr_Nb_Points
            ' With no kr points nothing is copied, and slot 62 keeps its previous content.
            If Nb = 0 Then Exit Sub

            Indice = 62
            With VAR_EditPoints(Indice)
                .NbPoints = Nb
                ReDim .Values_SI(3, Nb)
                ' Both branches write saturations in ascending order: imbibition keeps the table
                ' order because 1 − value rises, and drainage reads the table backwards.
                If Hagoort_Indice = 11 Then
                    For I = 1 To Nb
                        .Values_SI(1, I) = (1 - KrCentri.Hagoort_Kr_Value(1, I)) * S_Ref_Mobile + Smin_Modile
                        .Values_SI(2, I) = KrCentri.Hagoort_Kr_Value(2, I)
                        .Values_SI(3, I) = KrCentri.Hagoort_Kr_Value(3, I)
                    Next I
                Else

                    j = Nb
                    For I = 1 To Nb
                        .Values_SI(1, I) = KrCentri.Hagoort_Kr_Value(1, j) * S_Ref_Mobile + Smin_Modile
                        .Values_SI(2, I) = KrCentri.Hagoort_Kr_Value(2, j)
                        .Values_SI(3, I) = KrCentri.Hagoort_Kr_Value(3, j)
                        j = j - 1
                    Next I

                End If
                ' Taking the bounds from the first and last points relies on that ascending order.
                .LowerX_Values_SI = .Values_SI(1, 1)
                .LargerX_Values_SI = .Values_SI(1, Nb)

                VAR_InfoProperties(Indice).Analytical_Type = "linear"

                VAR_InfoProperties(Indice).LowerX_Values_SI = .LowerX_Values_SI
                VAR_InfoProperties(Indice).LargerX_Values_SI = .LargerX_Values_SI

                ' Slot 62 is fitted as linear. Its spline fit and properties are then copied to
                ' slot Hagoort_Indice − 8, which is 2 for drainage and 3 for imbibition.
                Call GEN_CalculFit_Fit()

                VAR_SplinesFit_Linear(Hagoort_Indice - 8) = VAR_SplinesFit_Linear(Indice)
                VAR_InfoProperties(Hagoort_Indice - 8) = VAR_InfoProperties(Indice)

                ' Marks the simulation modified, shows graph 4 and reruns TPF_Moteur with Indice
                ' at 4.
                TPF_Simul.Modif = True

                Indice = 4
                VAR_DisplayGraph_XY(Indice).Visible = True

                Call TPF_Moteur()
            End With

        End With

        Indice = Indice_Save

    End Sub

    '*********************************
    '*** Kr_Hagoort_S_Ref_Mobile ***
    '*********************************
    Private Sub Kr_Hagoort_S_Ref_Mobile()

        ' Any other displacement type leaves all Hagoort fields, S_Ref_Mobile included, with their
        ' previous values.
        Select Case TPF_flow.DisplacementType
            Case "drainage"
                Hagoort_Fluid = RefFluid
                Hagoort_Indice = 10
                Smin_Modile = 0
                Smax_Modile = TPF_flow.SatInit_SI
            Case "imbibition"
                Hagoort_Fluid = NonRefFluid
                Hagoort_Indice = 11
                Smin_Modile = TPF_flow.SatInit_SI
                Smax_Modile = 1 - TPF_flow.SatImmobile_SI
            Case Else
                Exit Sub
        End Select
        ' For example, imbibition with initial saturation 0.2 and immobile saturation 0.3 gives
        ' Smin 0.2, Smax 0.7 and width 0.5. Kr_Hagoort_Verif rejects a width of zero or less.
        S_Ref_Mobile = Smax_Modile - Smin_Modile
    End Sub

    '*********************************
    '*** Krcentri_To_datapoints       ***
    '*********************************
    Public Sub Kr_Hagoort_To_DataPoints()

        Dim I As Integer
        Dim j As Integer
        Dim Nb As Integer
        Dim Indice_Save As Integer

        ' Reuses the last computed Hagoort table without recomputing. The mobile range is
        ' refreshed because the saturation mapping below needs the current values.
        Indice_Save = Indice
        Call Kr_Hagoort_S_Ref_Mobile()

        If KrCentri.Hagoort_Kr_Nb_Points = 0 Then Exit Sub

        Nb = KrCentri.Hagoort_Kr_Nb_Points

        Indice = Hagoort_Indice - 8
        'pas de datapoints sur cette saturation
        VAR_DataPoints_Added(Indice).NbPoints = 0
        ' The target slot's added data points are cleared down to a one-point array.
        ReDim VAR_DataPoints_Added(Indice).Values_SI(3, 1)
        With VAR_DataPoints(Indice)
            .NbPoints = Nb
            ReDim .Values_SI(3, Nb)
            ' Same ascending-saturation mapping as in Kr_Hagoort_Moteur.
            If Hagoort_Indice = 11 Then
                For I = 1 To Nb
                    .Values_SI(1, I) = (1 - KrCentri.Hagoort_Kr_Value(1, I)) * S_Ref_Mobile + Smin_Modile

                    .Values_SI(2, I) = KrCentri.Hagoort_Kr_Value(2, I)
                    .Values_SI(3, I) = KrCentri.Hagoort_Kr_Value(3, I)
                Next I
            Else

                j = Nb
                For I = 1 To Nb
                    .Values_SI(1, I) = KrCentri.Hagoort_Kr_Value(1, j) * S_Ref_Mobile + Smin_Modile

                    .Values_SI(2, I) = KrCentri.Hagoort_Kr_Value(2, j)
                    .Values_SI(3, I) = KrCentri.Hagoort_Kr_Value(3, j)
                    j = j - 1
                Next I

            End If

            ' Copies data points into edit points and refreshes them. The slot gets a linear fit
            ' type if it has none, and a refit is requested before TPF_Moteur reruns.
            Call GEN_DataPoints_to_EditPoints()
            Call Actualisation_EditPoints()

            If VAR_InfoProperties(Indice).Analytical_Type = "" Then
                VAR_InfoProperties(Indice).Analytical_Type = "linear"
            End If
            Navigation.Fit_Asked = True

            VAR_DisplayGraph_XY(4).Visible = True

            Call TPF_Moteur()

            Indice = Indice_Save

        End With

    End Sub

    '*********************************************
    '*** Krcentri_Verif                  ***
    '*********************************************
    Private Sub Kr_Hagoort_Verif(ByRef Message As String)

        Dim i_nb As Integer
        Dim flag_NoBloctimes As Boolean
        Dim X_Adim As Double
        Dim X_Real As Double
        Dim derivee As Double
        Dim flag_ok As Boolean
        Dim Indice_Save As Integer

        ' Checks run in order, and the first failure sets Message and returns; "Pass" means every
        ' check held.
        Message = "Pass"

        ' Relies on Kr_Hagoort_S_Ref_Mobile having run first, since it sets the range, the fluid
        ' and the Hagoort_Indice data slot checked below.
        If S_Ref_Mobile <= 0 Then
            Message = "check initiale saturation and/or immobile saturation."
            Exit Sub
        End If

        If System.Math.Abs(RefFluid.Density_SI - NonRefFluid.Density_SI) < 0.000000000000000000000000000001 Then
            Message = "Density difference is zero."
            Exit Sub
        End If
        If Sample.Porosity_SI < 0.000000000000000000000000000001 Then
            Message = "Porosity is zero."
            Exit Sub
        End If
        'radius
        If TPF_flow.Centri_RadiusMin_SI + Sample.Length_SI / 2 < 0.000000000000000000000000000001 Then
            Message = "Please check the radius and the sample length."
            Exit Sub
        End If
        ' Saturation
        If VAR_DataPoints(Hagoort_Indice).NbPoints < 1 Then
            Message = "Please load data points for the volume production of " + Hagoort_Fluid.Name + "."
            Exit Sub
        End If
        'viscosity
        If Hagoort_Fluid.Viscosity_SI < 0.000000000000000000000000000001 Then
            Message = "Viscosity is zero."
            Exit Sub
        End If

        With KrCentri
            If .Calcul_NbPoints = 0 Then .Calcul_NbPoints = 100

            i_nb = 1

            'rosaire utilise pour connaitre le monotonisme de la courbe
            ' The slope is that of the production fit, read as a fraction of the mobile pore volume.
            Indice_Save = Indice
            Indice = Hagoort_Indice
            ' Samples the slope at N evenly spaced points from 0 to 1 (a step of 1/99 for N =
            ' 100). A normalized slope below −0.001 fails the check, so small negative noise
            ' passes, and points where the derivative is unavailable are skipped.
            For i_nb = 1 To .Calcul_NbPoints
                X_Adim = (i_nb - 1) / (.Calcul_NbPoints - 1)
                Call Calcul_Analytical_Deriv(1, X_Adim, derivee, flag_ok)

                If flag_ok Then
                    'le fit est monotone
                    If derivee / Sample.PoreVolume_SI / S_Ref_Mobile < -0.001 Then
                        Message = "The fit of the production curve is non monotonic and not increasing. Nothing to be done"
                        Exit For
                    End If
                End If

            Next i_nb
            Indice = Indice_Save

        End With
    End Sub

    '*********************************************
    '*** KrCentri_Cor_BlocTime                  ***
    '*********************************************
    Private Sub KrCentri_Cor_BlocTime(Optional ByRef Message_Sortie As String = "")

        Dim i_b As Integer
        Dim i_E As Integer
        Dim i_E_First As Integer
        Dim i_E_Last As Integer
        Dim i_Inc As Integer
        Dim i_offset As Integer

        With TPF_flow 'aller chercher les valeurs dans la colonne t(s)

            ' Without block times nothing is done and Message_Sortie stays empty, which
            ' KrCentri_Cor_Moteur treats as success.
            If .BlocTime_Nb = 0 Then GoTo End_Krcentri_Cor_BlocTime								'Marche si et seulement si le nombre de bloctime <>0

            'gestion du 0
            If Flag_Pt_A_Vitesse_Nulle Then
                ' With the zero-y edit point present, slot 30 has one more point than there are
                ' blocks.
                i_offset = 1
            Else
                i_offset = 0
            End If

            If .BlocTime_Nb <> (VAR_EditPoints(30).NbPoints - i_offset) Then
                Message_Sortie = "Number of bloctime and number of edit points for S(speed) must be the same" & vbCrLf & "may be due to consecutive steps with identical saturation or speed."
                GoTo End_Krcentri_Cor_BlocTime
            End If

            ' idem le nombre de blocktime et le nombre de points edit
            ' This unchanged copy is what Krcentri_Cor_Desactivate restores. Speeds that an earlier
            ' run already corrected are not copied over it.
            If .BlocTime_6_SI IsNot BlocTime_6_Corrected Then
                ' IsNot compares array references, so the backup is taken whenever BlocTime_6_SI
                ' is a different array from the one last corrected, for example after
                ' Krcentri_Cor_Desactivate put a clone in place.
                ReDim .BlocTime_6_NoCor_SI(.BlocTime_Nb)
                .BlocTime_6_NoCor_SI = .BlocTime_6_SI.Clone		'Sauvegarde du bloc time sans correction,cree car on ecrase avec i_E
            End If

            ' Edit speeds and block speeds are paired in the same direction: if one runs ascending
            ' and the other descending, the edit points are read backwards.
            If VAR_EditPoints(30).Values_SI(1, 1) <= VAR_EditPoints(30).Values_SI(1, VAR_EditPoints(30).NbPoints) Then

                If .BlocTime_6_SI(1) <= .BlocTime_6_SI(.BlocTime_Nb) Then
                    i_E_First = 1
                    i_E_Last = .BlocTime_Nb
                    i_Inc = 1
                Else
                    i_E_First = .BlocTime_Nb
                    i_E_Last = 1
                    i_Inc = -1
                End If
                ' With edit speeds ascending, offset 1 leaves the first edit point unused. With
                ' them descending, offset 0 and the range up to BlocTime_Nb leave the last one
                ' unused.
                i_offset = i_offset
            Else
                If .BlocTime_6_SI(1) > .BlocTime_6_SI(.BlocTime_Nb) Then
                    i_E_First = 1
                    i_E_Last = .BlocTime_Nb
                    i_Inc = 1
                Else
                    i_E_First = .BlocTime_Nb
                    i_E_Last = 1
                    i_Inc = -1
                End If
                i_offset = 0
            End If

            ' For example, edit speeds 0, 100, 200, 300 with offset 1 and descending blocks give
            ' i_E values 4, 3, 2, so the blocks receive 300, 200, 100.
            i_E = i_E_First + i_offset ' gestion de l'offset
            For i_b = 1 To .BlocTime_Nb
                .BlocTime_6_SI(i_b) = VAR_EditPoints(30).Values_SI(1, i_E)
                i_E = i_E + i_Inc
            Next i_b
            ' Stores the reference, not a copy, so the next run recognises this array as already
            ' corrected.
            BlocTime_6_Corrected = .BlocTime_6_SI

        End With

End_Krcentri_Cor_BlocTime:

    End Sub

    '*****************************************************************************
    '**** Krcentri_Cor_Desactivate                                            ****
    '*****************************************************************************
    Private Sub Krcentri_Cor_Desactivate()

        Dim I As Integer
        ' Refreshes edit slots 28 to 30 and leaves Indice at 30; KrCentri_Cor_Moteur restores it
        ' afterwards.
        For I = 28 To 30
            Indice = I
            GEN_Fonctions.Open_Actualisation_EditPoints()
        Next I

        With TPF_flow
            If .BlocTime_Nb = 0 Then
                MsgBox("you must define the block time first")
                Exit Sub
            End If
            ' ReDim Preserve fits the backup to the current block count and pads with zeros. A
            ' missing or short backup therefore ends in 0, fails the test below and leaves the
            ' speeds unchanged.
            ReDim Preserve .BlocTime_6_NoCor_SI(.BlocTime_Nb)
            If .BlocTime_6_NoCor_SI(.BlocTime_Nb) > 0.000000000000000000000000000001 Then
                ' A clone is restored, so later corrections write into a new array without
                ' touching the backup. Being a new reference, it is backed up again on the next
                ' correction.
                .BlocTime_6_SI = .BlocTime_6_NoCor_SI.Clone
            End If
        End With

    End Sub

    '********************************************************************************
    '*** KrCentri_Cor_GlobalVar_To_LocalVar                           ******
    '********************************************************************************
    Private Sub KrCentri_Cor_GlobalVar_To_LocalVar()

        ' Errors skip to the next statement. A case that finds no curve jumps to the end and
        ' leaves Curve_Avg as the previous run left it.
        On Error Resume Next

        Dim I As Integer
        Dim xmin As Double
        Dim xmax As Double
        Dim Delta_X As Double
        Dim y As Double
        Dim X As Double
        Dim X_Adim As Double
        Dim flag_ok As Boolean
        Dim Smin_100PcC As Double
        Dim Smin_100PcC_adim As Double
        Dim Sn_100PcC As Double
        Dim Sn_100PcC_adim As Double
        Dim Coord(,) As Double

        With TPF_flow

            ' * Select Case TypeOf Pc(Sat) ?
            With PcCentri
                ' HB and Forbes copy a prepared average curve from PcCentri, "Forbes + Splines"
                ' builds one from the slot 31 fit, and any other type keeps the previous curve.
                Select Case KrCentri.Speed_Cor_Type

                    Case "HB"
                        If .HB_Average_Nb = 0 Then GoTo end_getPcSat

                        Curve_Avg_Nb = .HB_Average_Nb
                        ReDim Curve_Avg(3, Curve_Avg_Nb)
                        Curve_Avg = .HB_Average_Value.Clone

                    Case "Forbes"
                        If .Forbes_Average_Nb = 0 Then GoTo end_getPcSat

                        Curve_Avg_Nb = .Forbes_Average_Nb
                        ReDim Curve_Avg(3, Curve_Avg_Nb)
                        Curve_Avg = .Forbes_Average_Value.Clone

                    Case "Forbes + Splines"

                        '***************
                        '*** calcul avec Forbes + Splines ***
                        '***************
                        'cacul de la courbe moyenne sans Edit point avec Forbes + Splines
                        Indice = 31
                        ' Indice stays at 31 after this sub; KrCentri_Cor_Moteur restores it.
                        xmin = VAR_InfoProperties(Indice).LowerX_Values_SI
                        xmax = VAR_InfoProperties(Indice).LargerX_Values_SI
                        Delta_X = xmax - xmin
                        Curve_Local_Nb = 0
                        ReDim Curve_Local(3, .Calcul_NbPoints)
                        For I = 1 To .Calcul_NbPoints
                            ' Evenly spaced x over slot 31's range, using
                            ' PcCentri.Calcul_NbPoints; for example, 0 to 1000 with 11 points
                            ' gives 0, 100, …, 1000.
                            X = xmin + (I - 1) * Delta_X / (.Calcul_NbPoints - 1)

                            X_Adim = GEN_Calcul_XAdim(X)
                            Call Calcul_Analytical(X_Adim, y, flag_ok)
                            If flag_ok Then
                                Curve_Local_Nb = Curve_Local_Nb + 1
                                Curve_Local(1, Curve_Local_Nb) = y
                                Curve_Local(2, Curve_Local_Nb) = X
                                Curve_Local(3, Curve_Local_Nb) = 1
                            End If
                        Next I
                        'donne {_Coeff_a() , _Coeff_b() , Kp , Lmda} + flag_Kp_lmda_in_KrType
                        Call PcCentri_Splines_to_Polynome(Indice)

                        ' Each kept x becomes coordinate 2. Coordinate 1 comes from
                        ' PcCentri_Splines_Courbe_Moyenne_Point, called after
                        ' PcCentri_Splines_to_Polynome has processed slot 31.
                        Curve_Avg_Nb = Curve_Local_Nb
                        ReDim Curve_Avg(3, Curve_Avg_Nb)

                        For I = 1 To Curve_Avg_Nb
                            Curve_Avg(2, I) = Curve_Local(2, I)
                            'passage d'un point de Pc a sat moy
                            Call PcCentri_Splines_Courbe_Moyenne_Point(Curve_Avg(2, I), Curve_Avg(1, I))
                        Next I
                    Case Else
                        GoTo end_getPcSat
                End Select

            End With
        End With

        ' mettre les points du moins mouille au plus mouille
        If Curve_Avg(1, 1) < Curve_Avg(1, Curve_Avg_Nb) Then
            ' When coordinate 1 ascends, coordinates 1 and 2 are reversed so that coordinate 1
            ' descends, as KrCentri_Cor_P_de_S requires; coordinate 3 is not reordered.
            ReDim Coord(2, Curve_Avg_Nb)
            Coord = Curve_Avg.Clone
            For I = Curve_Avg_Nb To 1 Step -1
                Curve_Avg(1, Curve_Avg_Nb + 1 - I) = Coord(1, I)
                Curve_Avg(2, Curve_Avg_Nb + 1 - I) = Coord(2, I)
            Next I
        End If

end_getPcSat:
    End Sub

    '*********************************************
    '*** KrCentri_Cor_Moteur                  ***
    '*********************************************
    Public Sub KrCentri_Cor_Moteur()

        Dim Indice_Save As Integer
        Dim Msg As String

        Indice_Save = Indice

        With KrCentri

            If .Speed_Correction Then

                Flag_Pt_A_Vitesse_Nulle = False
                ' These Speed_Cor_Type values mean no usable average curve exists; each one
                ' switches correction off and stops.
                Select Case .Speed_Cor_Type
                    Case "No available P(<S>)"
                        MsgBox("you must calculate the curves Pc (local sat).")
                        .Speed_Correction = False
                        Exit Sub
                    Case "No available Sat(P) data"
                        MsgBox("you must load Sat(Pc) first.")
                        .Speed_Correction = False
                        Exit Sub
                    Case ""
                        MsgBox("Please, select a P(<S>).")
                        .Speed_Correction = False
                        Exit Sub
                End Select
                'recuperation des points edit saturation Pc
                If VAR_EditPoints(29).NbPoints = 0 Or VAR_EditPoints(28).NbPoints = 0 Then
                    MsgBox("Please, load Sat(Pc) first.")
                    .Speed_Correction = False
                    Exit Sub
                End If

                ' Slots 28 and 30 are rebuilt to this slot 29 count.
                N_Edit = VAR_EditPoints(29).NbPoints 'nombre de points edit de pression capillaire
                If N_Edit = 0 Then
                    MsgBox("Please, load Sat(Pc) first.")
                    .Speed_Correction = False
                    Exit Sub
                End If
                'gestion du point a vitesse nulle
                If VAR_EditPoints(29).Values_SI(2, 1) = 0 Or VAR_EditPoints(29).Values_SI(2, N_Edit) = 0 Then
                    ' Tested before KrCentri_Cor_P_de_S overwrites slot 29's y values.
                    Flag_Pt_A_Vitesse_Nulle = True
                End If

                ' Scratch arrays sized to the edit points, used from index 1.
                ReDim I_Pts(N_Edit)
                ReDim EditPts_Coord(2, N_Edit)
                'recuperation de la courbe moyenne
                Call KrCentri_Cor_GlobalVar_To_LocalVar()

                'moyenne sur les points edit/lissage la courbe Moyenne
                Call KrCentri_Cor_P_de_S()
                ' Order matters: KrCentri_Cor_P_de_S rewrites slot 29's y from Curve_Avg, this
                ' call builds slot 28 from slot 29, KrCentri_Cor_Pc_to_Speed builds slot 30 from
                ' slot 28, and KrCentri_Cor_BlocTime copies the slot 30 speeds into the blocks.
                Call KrCentri_Cor_Smoy_de_P()
                'calcul de la vitesse Vitesse sur chacun des points edit
                Call KrCentri_Cor_Pc_to_Speed()

                'ramener a la bonne longueur les bloctime et temps integres
                Msg = vbNullString
                ' An empty message means success, including when there are no block times. On
                ' failure correction is turned off and the speeds are restored; on success slots
                ' 28 to 30 are cloned into VAR_EditPoints_Cor.
                Call KrCentri_Cor_BlocTime(Msg)

                If Msg <> vbNullString Then
                    MsgBox(Msg)
                    .Speed_Correction = False
                    Call Krcentri_Cor_Desactivate()
                Else
                    ' ReNrmz les editpoints originaux
                    For Indice = 28 To 30
                        VAR_EditPoints_Cor(Indice).NbPoints = VAR_EditPoints(Indice).NbPoints
                        VAR_EditPoints_Cor(Indice).Values_SI = VAR_EditPoints(Indice).Values_SI.Clone
                    Next Indice
                End If
            Else
                ' Correction switched off: the uncorrected block speeds are restored from the
                ' backup.
                Call Krcentri_Cor_Desactivate()
            End If

        End With

        ' Slots 28 to 30 are refreshed whichever branch ran, and the loop variable sets Indice for
        ' each call.
        For Indice = 28 To 30
            Call GEN_Actualise_EditPoints_Sans_datapoints()
        Next Indice

        TPF_Simul.Modif = True
        Navigation.Modif_bloctimes = True

        Indice = Indice_Save

    End Sub

    '*** KrCentri_Cor_P_de_S ********
    Private Sub KrCentri_Cor_P_de_S()

        ' For each slot 29 edit point, finds the Curve_Avg pair whose coordinate 1 brackets the
        ' edit x and replaces the edit y by linear interpolation of coordinate 2. J only moves
        ' downward from one edit point to the next, so a smaller x than before reuses the current
        ' bracket and extrapolates from it.
        Dim I As Integer
        Dim J As Integer
        Dim Pc As Double
        Dim s As Double

        ' le nombre de points mesures est previlegie
        J = Curve_Avg_Nb 'nombre de points de la courbe moyenne

        For I = 1 To N_Edit       'boucle sur les differents points edit

            Pc = VAR_EditPoints(29).Values_SI(1, I)
            s = VAR_EditPoints(29).Values_SI(2, I)
            If J = 0 Then
                ' cas exceptionnel !   aucun point sur la courbe moyenne pour bas Pc ...
            Else
                ' Walks from the smallest average value toward larger ones and stops at the first
                ' J above Pc, so that Curve_Avg(1, J+1) ≤ Pc < Curve_Avg(1, J).
                While Curve_Avg(1, J) <= Pc ' recherche premier point moyen inferieur au point edit
                    J = J - 1
                    If J = 0 Then Exit While
                End While
            End If

            ' si Pc tres superieur a tous les pts moyens ou tres inferieur ?
            If J = Curve_Avg_Nb Then 'cas ou Pc est superieur a Pc moy pt1
                ' Pc is below every average value, so the last two points are used for linear
                ' extrapolation, and J steps back so the next edit point starts one point higher.
                I_Pts(I) = J
                J = J - 1
            Else
                ' Pc is above every average value and not equal to the largest, so the loop stops;
                ' the remaining edit points get the extrapolation after it.
                If J = 0 And Curve_Avg(1, J + 1) <> Pc Then 'tres inferieur
                    ' cas exceptionnel !
                    Exit For ' on quitte avec I = I_Edit
                End If
                I_Pts(I) = J + 1    ' pt moy inferieur OU egal au pt Edit (J)
            End If

            ' effectuer la moyenne proprement dite
            If Curve_Avg(1, I_Pts(I)) = Pc Then         ' si le pt edit tombe pile sur un pt moyen
                EditPts_Coord(1, I) = Pc                       ' copier directement ses coordonnees
                EditPts_Coord(2, I) = Curve_Avg(2, I_Pts(I))
            Else                                        ' sinon faire l'interpolation lineaire
                EditPts_Coord(1, I) = Pc
                ' For example, averages 300, 200, 100 with coordinate 2 values 0.2, 0.5, 0.8 and
                ' Pc 150: J stops at 2, I_Pts is 3, and y = 0.8 + (0.5 − 0.8)/(200 − 100)·(150 −
                ' 100) = 0.65.
                EditPts_Coord(2, I) = Curve_Avg(2, I_Pts(I)) + (Curve_Avg(2, I_Pts(I) - 1) - Curve_Avg(2, I_Pts(I))) / (Curve_Avg(1, I_Pts(I) - 1) - Curve_Avg(1, I_Pts(I))) * (Pc - Curve_Avg(1, I_Pts(I)))
            End If

            ' remettre a jour le tableau des points editables Edit
            VAR_EditPoints(29).Values_SI(2, I) = EditPts_Coord(2, I)

        Next I
        'extrapolation constante par morceau
        If I <= N_Edit Then

            For J = I To N_Edit
                EditPts_Coord(1, J) = VAR_EditPoints(29).Values_SI(1, J)            ' copier directement
                EditPts_Coord(2, J) = Curve_Avg(2, 2) + (Curve_Avg(2, 1) - Curve_Avg(2, 2)) / (Curve_Avg(1, 1) - Curve_Avg(1, 2)) * (VAR_EditPoints(29).Values_SI(1, J) - Curve_Avg(1, 2))

                ' Coeff here is whatever value it held before this call; within
                ' KrCentri_Cor_Moteur, KrCentri_Cor_Pc_to_Speed updates it only afterwards. A
                ' result whose sign is opposite to Coeff becomes 0, which later gives speed 0.
                If (PcCentri.Coeff * (EditPts_Coord(2, J))) < 0 Then EditPts_Coord(2, J) = 0

                VAR_EditPoints(29).Values_SI(2, J) = EditPts_Coord(2, J)
            Next J
        End If
    End Sub

    '******************
    '*** KrCentri_Cor_Pc_to_Speed ***
    '******************
    Private Sub KrCentri_Cor_Pc_to_Speed()

        Dim J As Integer
        Dim Delta_Rho As Double        'difference de densite (transforme unites)

        ' Coeff is 0.5·Δρ·(Rplaque² − Rmin²) for "top" and −0.5·Δρ·(Rmax² − Rplaque²) for
        ' "bottom". Each speed is sqrt(|value / Coeff|), inverting value = Coeff·ω²; for example,
        ' Coeff 500 and value 2000 give 2.
        Delta_Rho = RefFluid.Density_SI - NonRefFluid.Density_SI
        With PcCentri
            Select Case TPF_flow.CentriType
                Case "top"
                    .Coeff = 0.5 * Delta_Rho * (.Sample_Rplaque * .Sample_Rplaque - .Sample_Rmin * .Sample_Rmin)
                Case "bottom"
                    .Coeff = -0.5 * Delta_Rho * (.Sample_Rmax * .Sample_Rmax - .Sample_Rplaque * .Sample_Rplaque)
            End Select

            ' Any other centrifuge type leaves Coeff as it was, and with Coeff 0 the speeds are
            ' not rebuilt.
            VAR_EditPoints(30).NbPoints = N_Edit
            If N_Edit = 0 Or PcCentri.Coeff = 0 Then
                Exit Sub
            End If

            ReDim VAR_EditPoints(30).Values_SI(3, N_Edit)
            For J = 1 To N_Edit
                ' Speeds come from slot 28's x. Its y and weight are copied unchanged, so slot 30
                ' keeps slot 28's point order.
                VAR_EditPoints(30).Values_SI(1, J) = Math.Sqrt(Math.Abs(VAR_EditPoints(28).Values_SI(1, J) / PcCentri.Coeff))
                VAR_EditPoints(30).Values_SI(2, J) = VAR_EditPoints(28).Values_SI(2, J)
                VAR_EditPoints(30).Values_SI(3, J) = VAR_EditPoints(28).Values_SI(3, J)
            Next J
        End With
    End Sub

    '******************
    '*** KrCentri_Cor_Smoy_de_P ***
    '******************
    Private Sub KrCentri_Cor_Smoy_de_P()

        Dim I As Integer
        With PcCentri

            ' Slot 28 is slot 29 with x and y swapped, ordered so its x ascends; for example, slot
            ' 29 y values 0.65, 0.5, 0.3 become slot 28 x values 0.3, 0.5, 0.65.
            VAR_EditPoints(28).NbPoints = N_Edit
            If N_Edit = 0 Then Exit Sub
            ReDim VAR_EditPoints(28).Values_SI(3, N_Edit)
            If VAR_EditPoints(29).Values_SI(2, 1) > VAR_EditPoints(29).Values_SI(2, N_Edit) Then
                For I = N_Edit To 1 Step -1
                    VAR_EditPoints(28).Values_SI(1, N_Edit + 1 - I) = VAR_EditPoints(29).Values_SI(2, I)
                    VAR_EditPoints(28).Values_SI(2, N_Edit + 1 - I) = VAR_EditPoints(29).Values_SI(1, I)
                    VAR_EditPoints(28).Values_SI(3, N_Edit + 1 - I) = VAR_EditPoints(29).Values_SI(3, I)

                Next I
            Else
                For I = 1 To N_Edit
                    VAR_EditPoints(28).Values_SI(1, I) = VAR_EditPoints(29).Values_SI(2, I)
                    VAR_EditPoints(28).Values_SI(2, I) = VAR_EditPoints(29).Values_SI(1, I)
                    VAR_EditPoints(28).Values_SI(3, I) = VAR_EditPoints(29).Values_SI(3, I)
                Next I
            End If
        End With
    End Sub

End Module
