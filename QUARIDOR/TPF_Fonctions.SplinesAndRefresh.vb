' Turns a real pressure value into an averaged saturation by integrating a piecewise polynomial
' weighted by 1/Sqrt(1 - E*x); it also builds that polynomial from a B-spline fit, computes fluid
' densities, rescales saturations and refreshes open forms. PcCentri_Splines_to_Polynome must fill
' PcCentri (NPoly, Korder, PBreak, PCoef) before PcCentri_Splines_Courbe_Moyenne_Point reads it,
' and the integration gets each term from Pinter. Many routines read or overwrite the module-wide
' Indice, so the refresh routines save it on entry and put it back. Option Compare Text makes
' every string comparison here case-insensitive, including the Select Case tests on "drainage",
' "gas" or "from Kr".
Option Compare Text

Imports System
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Object
Imports QUARIDOR.Interpolation
Imports QUARIDOR.GestionFichiers


Partial Public Module TPF_Fonctions

    'Definition de la pression capillaire pour les méthodes splines
    'Entree : Pc reelle, sortie : degre de saturation
    Public Sub PcCentri_Splines_Courbe_Moyenne_Point(ByRef Preal As Double, ByRef Sat_Moy As Double)

        ' Any run-time error, such as an out-of-range PBreak or PCoef index, is skipped and
        ' execution goes on, so Sat_Moy may be built from partial sums.
        On Error Resume Next

        ' Sets the shared Indice to 31 so that VAR_InfoProperties(Indice) reads entry 31. The
        ' value stays 31 for the caller after return.
        Indice = 31

        Dim Ip As Integer
        Dim Ihigh As Integer
        Dim K As Integer
        Dim Ic As Integer
        Dim H As Double
        Dim X As Double
        Dim PU As Double
        Dim X_0 As Double
        Dim PSIG As Double
        Dim PD As Double
        Dim Xsat As Double
        Dim Predim As Double
        Dim Psibar As Double
        Dim Xinit As Double
        Dim Plow As Double
        Dim Phigh As Double
        Dim Xplow As Double
        Dim Xphigh As Double
        Dim Xp As Double
        Dim Xph As Double
        Dim E As Double

        ' When Preal equals the first point's value within 1e-30, the integral has no length, so
        ' the first point's saturation X_0 is returned directly.
        Plow = PcCentri.FirstPoint_Pc_SI
        X_0 = PcCentri.FirstPoint_Sat_SI


        'Si pression capillaire reelle egale borne inferieure
        'On force a la borne 
        If Abs(Preal - Plow) < 1.0E-30 Then
            Sat_Moy = X_0
            Exit Sub
        End If


        'Calcul de la pression capillaire adimensionnee
        'On utilise alors la definition de la pression d'entree
        'Pc AD = Pc Reelle / Pc Halfsat Equivalente
        Xinit = VAR_InfoProperties(Indice).LowerX_Values_SI
        ' Psibar = X - Xinit is the span of entry 31's X values. It scales both E and PU below.
        X = VAR_InfoProperties(Indice).LargerX_Values_SI
        ' Predim is the value compared against PBreak to locate the polynomial piece. If Preal is
        ' zero the routine leaves right after this, and Sat_Moy keeps the caller's value.
        Predim = GEN_Calcul_XAdim(Preal)

        'Traitement particulier si Pc reelle nulle
        If Abs(Preal) < 1.0E-30 Then Exit Sub

        'Traitement particulier au drainage (limites plus faciles)
        Select Case TPF_flow.DisplacementType
            Case "drainage"

                Psibar = X - Xinit
                ' PD must stay positive because its square root divides PU. Otherwise the sub
                ' exits and leaves Sat_Moy unchanged.
                PD = 1 - PcCentri.B * Plow / Preal
                ' E becomes the eps given to Pinter, so every term integrates against 1/Sqrt(1 -
                ' E*x).
                E = PcCentri.B * Psibar / (Preal - PcCentri.B * Plow)

                If PD < 1.0E-10 Then Exit Sub

                PU = PcCentri.E * Psibar / (Preal * Sqrt(PD))
                ' With Plow at zero, the constant part PSIG is taken as 0 instead of evaluating
                ' the closed form with B.
                If Abs(Plow) < 1.0E-30 Then
                    PSIG = 0
                Else
                    PSIG = 2 * PcCentri.E * X_0 * (1 - Sqrt(1 - PcCentri.B * Plow / Preal)) / PcCentri.B
                End If

                'Recherche du Tronçon Adequat
                Ihigh = 0
                ' Ihigh ends as the last piece whose start break is at or below Predim, or 0 if
                ' Predim lies below PBreak(1). Example: PBreak = 0.1, 0.5, 1.0, 2.0 and Predim =
                ' 0.7 give Ihigh = 2.
                For Ic = 1 To PcCentri.NPoly
                    If (Predim >= PcCentri.PBreak(Ic)) Then Ihigh = Ic
                Next

                Xphigh = 0
                If Ihigh > 0 Then
                    For Ip = 0 To PcCentri.Korder - 1
                        ' PCoef holds Korder coefficients per piece, stored piece after piece.
                        ' With Korder = 4 and Ihigh = 2, K runs 5 to 8.
                        K = Ip + 1 + (Ihigh - 1) * PcCentri.Korder
                        ' Xp - Xph is the integral of (x - PBreak(Ihigh))^Ip / Sqrt(1 - E*x) from
                        ' the piece's start up to Predim.
                        Xp = Pinter(Ip, Predim, PcCentri.PBreak(Ihigh), E)
                        Xph = Pinter(Ip, PcCentri.PBreak(Ihigh), PcCentri.PBreak(Ihigh), E)
                        ' Xphigh gathers the partial integral of the piece holding Predim, each
                        ' coefficient divided by Fact(Ip).
                        Xphigh = Xphigh + PcCentri.PCoef(K) * (Xp - Xph) / Fact(Ip)
                    Next
                End If

                'Definition de la pente des spline cubiques
                Xsat = 0

                'Traitement special s'il n'y a qu'un seul polynome
                If Ihigh = 1 Then GoTo Evaluation_H

                ' Adds the full integrals of every piece before Ihigh, each from its own break to
                ' the next. Ihigh = 3 adds pieces 1 and 2. With Ihigh = 0 the loop does not run,
                ' so Sat_Moy ends up as PSIG.
                For Ic = 1 To Ihigh - 1
                    Phigh = 0
                    For Ip = 0 To PcCentri.Korder - 1
                        K = Ip + 1 + (Ic - 1) * PcCentri.Korder
                        Xp = Pinter(Ip, PcCentri.PBreak(Ic + 1), PcCentri.PBreak(Ic), E)
                        Xph = Pinter(Ip, PcCentri.PBreak(Ic), PcCentri.PBreak(Ic), E)
                        H = PcCentri.PCoef(K) * (Xp - Xph) / Fact(Ip)
                        Phigh = Phigh + H
                    Next
                    Xsat = Xsat + Phigh
                Next

Evaluation_H:
                ' The drainage result is the constant part plus PU times the integral from
                ' PBreak(1) to Predim.
                Sat_Moy = PSIG + PU * (Xsat + Xphigh)

            Case "imbibition"
                Psibar = X - Xinit
                Xplow = Xinit
                ' In imbibition, Xinit takes the place of Plow in PD and E.
                PD = 1 - PcCentri.B * Xplow / Preal
                E = PcCentri.B * Psibar / (Preal - PcCentri.B * Xplow)

                If PD < 1.0E-10 Then Exit Sub

                PU = PcCentri.E * Psibar / (Preal * Sqrt(PD))
                ' The check on B guards the division by B in PSIG just below. With B at zero the
                ' sub exits and leaves Sat_Moy unchanged.
                If Abs(PcCentri.B) < 1.0E-30 Then Exit Sub
                PSIG = 2 * PcCentri.E * X_0 * (1 - Sqrt(1 - PcCentri.B * Plow / Preal)) / PcCentri.B

                'Recherche du Tronçon Adequat
                Ic = 1
                ' Ic keeps 1 when Predim is below every break point. Otherwise it is the last
                ' piece starting at or below Predim.
                For K = 1 To PcCentri.NPoly
                    If Predim >= PcCentri.PBreak(K) Then Ic = K
                Next

                Xsat = 0
                ' Xsat is the integral of piece Ic from its start break up to Predim.
                For Ip = 0 To PcCentri.Korder - 1
                    K = Ip + 1 + (Ic - 1) * PcCentri.Korder
                    Xp = Pinter(Ip, Predim, PcCentri.PBreak(Ic), E)
                    Xph = Pinter(Ip, PcCentri.PBreak(Ic), PcCentri.PBreak(Ic), E)
                    Xsat = Xsat + PcCentri.PCoef(K) * (Xp - Xph) / Fact(Ip)
                Next

                Xphigh = 0
                ' Adds the full integrals of pieces Ic to NPoly. PBreak(K + 1) reaches
                ' PBreak(NPoly + 1), the last allocated break point.
                For K = Ic To PcCentri.NPoly
                    Phigh = 0
                    For Ip = 0 To PcCentri.Korder - 1
                        ' Ihigh is reused here as the PCoef index, not as a piece number.
                        Ihigh = Ip + 1 + (K - 1) * PcCentri.Korder
                        Xp = Pinter(Ip, PcCentri.PBreak(K + 1), PcCentri.PBreak(K), E)
                        Xph = Pinter(Ip, PcCentri.PBreak(K), PcCentri.PBreak(K), E)
                        H = PcCentri.PCoef(Ihigh) * (Xp - Xph) / Fact(Ip)
                        Phigh = Phigh + H
                    Next
                    Xphigh = Xphigh + Phigh
                Next

                ' Xphigh - Xsat is the integral from Predim to the last break point, since both
                ' sums start at PBreak(Ic). Example: Xphigh = 0.9 and Xsat = 0.3 leave 0.6, which
                ' is scaled by PU and subtracted from PSIG.
                Sat_Moy = PSIG - PU * (Xphigh - Xsat)

        End Select

    End Sub

    'Routine de passage des valeurs aux noeuds aux jeux de polynomes
    'Traitement de tous les cas
    Public Sub PcCentri_Splines_to_Polynome(ByRef Local_Indice As Integer)

        ' Routine_Requested is never assigned, so SPLINESPOLY always receives 0.
        Dim Routine_Requested As Integer
        Dim Longeur As Integer

        'Initialisation du nombre de polynomes
        With VAR_splinesfit(Local_Indice)

            ' A spline with NbCoef coefficients of order Korder gives NbCoef - Korder + 1 pieces.
            ' Example: 7 coefficients of order 4 give 4 pieces and 5 break points, stored in
            ' PBreak(1) to PBreak(5).
            PcCentri.NPoly = .NbCoef - .Korder + 1
            Longeur = PcCentri.NPoly + 1

            'Reallocation de la memoire pour les points
            ReDim PcCentri.PBreak(0 To Longeur)

            'Reallocation de la memoire pour les coefficients
            Longeur = .Korder * PcCentri.NPoly
            ' PCoef needs Korder coefficients per piece, filled from index 1. With 4 pieces of
            ' order 4 it runs to index 16.
            ReDim PcCentri.PCoef(0 To Longeur)

            ' Korder is copied so the evaluation routine can index PCoef without access to
            ' VAR_splinesfit.
            PcCentri.Korder = .Korder

        End With

        'Appel de la fonction de transposition
        Call SPLINESPOLY(VAR_splinesfit(Local_Indice).Korder, VAR_splinesfit(Local_Indice).XNoeuds(1), VAR_splinesfit(Local_Indice).NbCoef, VAR_splinesfit(Local_Indice).Coef(1), PcCentri.NPoly, PcCentri.PBreak(1), PcCentri.PCoef(1), Routine_Requested)

    End Sub

    'Fonction retournant le terme d'ordre M
    Public Function Pinter(ByRef M As Integer, ByRef X As Double, ByRef Xinit As Double, ByRef eps As Double) As Double

        ' Errors are ignored. A non-positive Y gives NaN from Sqrt rather than an error, and a
        ' zero eps gives infinities.
        On Error Resume Next

        Dim Res As Double
        Dim Yinit As Double
        Dim Y As Double
        Dim H As Double

        ' Each case is an antiderivative in X of (X - Xinit)^M / Sqrt(1 - eps*X), written in Y = 1
        ' - eps*X. A difference of two calls with the same Xinit gives a definite integral.
        Yinit = 1 - eps * Xinit
        Y = 1 - eps * X
        H = 0

        ' Only orders 0 to 3 are handled. Any other M leaves Res at 0, so terms above cubic add
        ' nothing.
        Select Case M
            Case 0
                Res = -2 * Sqrt(Y) / eps
            Case 1
                Res = Sqrt(Y) * (2 * Y / 3 - 2 * Yinit) / eps ^ 2
            Case 2
                Res = -Sqrt(Y) * (2 * Y * Y / 5 - 4 * Y * Yinit / 3 + 2 * Yinit * Yinit) / eps ^ 3
            Case 3
                H = 2 * Y * Y * Y / 7 - 6 * Yinit * Y * Y / 5
                H = H + 2 * Yinit * Yinit * Y - 2 * Yinit * Yinit * Yinit
                Res = Sqrt(Y) * H / eps ^ 4
        End Select

        Pinter = Res

    End Function

    'Sous Routine d'actualisation des feuilles
    Private Sub RelPerm_Actualisation_Feuilles()

        Dim Indice1 As Integer
        ' Indice is saved so it can be put back after each form. The next form and the caller then
        ' see the value held on entry.
        Indice1 = Indice

        With Navigation

            'Actualisation de la feuille
            If .Feuille_Visible(FORM_RELPERM_KRUSS_JBN) Then
                ' Flag_Initialization is raised only around Show. Unlike the TPF refresh below,
                ' Actualise_Frames here runs after the flag is cleared.
                Navigation.Flag_Initialization = True
                frmRELPERM_KrUSS_JBN.Show()
                Navigation.Flag_Initialization = False
                frmRELPERM_KrUSS_JBN.Actualise_Frames()
                Indice = Indice1
            End If

            'Actualisation de la feuille
            If .Feuille_Visible(FORM_RELPERM_KRSS_ANALYTICAL) Then
                Navigation.Flag_Initialization = True
                frmRELPERM_KrSS_Analytical.Show()
                Navigation.Flag_Initialization = False
                frmRELPERM_KrSS_Analytical.Actualise_Frames()
                Indice = Indice1
            End If

        End With

    End Sub

    'Sous Routine d'affichage de surimpressions des formulaires de Kr
    'Cette fonction n'affiche que les formulaires Kr
    Public Sub RelPerm_Efface_Feuilles()

        ' Only the two Kr forms are closed, and only when Navigation reports them visible.
        With Navigation

            'Efface la feuille
            If .Feuille_Visible(FORM_RELPERM_KRUSS_JBN) Then frmRELPERM_KrUSS_JBN.Close()
            If .Feuille_Visible(FORM_RELPERM_KRSS_ANALYTICAL) Then frmRELPERM_KrSS_Analytical.Close()

        End With

    End Sub

    'Solver de la masse volumique non-referenciee
    Public Function RhoNR(ByRef Press As Double) As Double

        Dim Rho As Double
        Dim RhoB As Double
        Dim PressB As Double
        Dim RhoP As Double

        'Partie verifiee pour la valeur de base
        'Reinitialisation
        With NonRefFluid
            ' Density and pressure are made dimensionless with the reference values. PressB is
            ' atmospheric pressure in reference units.
            RhoB = .Density_SI / TwoPhaseFlow.ReferenceDensity
            PressB = TPF_flow.Patm_SI / TPF_Defaut.TwoPhaseFlow.ReferencePressure

            ' Only "gas" uses the linear law. Any other fluid type, including an empty one, uses
            ' the exponential compressibility law.
            Select Case (.Type_Fluid)
                Case "gas"
                    ' Gas density grows linearly with pressure and equals RhoB at Press = 0.
                    ' Example: RhoB = 1.2 and PressB = 1 give 2.4 at Press = 1.
                    Rho = RhoB / PressB * (Press + PressB)
                    RhoNR = Rho
                Case Else
                    ' RhoP is the compressibility in reference-pressure units, so Rho = RhoB *
                    ' Exp(RhoP * Press) equals RhoB at Press = 0.
                    RhoP = .Compressibility_SI * TwoPhaseFlow.ReferencePressure
                    Rho = RhoB * Exp(RhoP * Press)
                    RhoNR = Rho
            End Select
        End With

    End Function

    'Solver de la masse volumique referenciee
    Public Function RhoR(ByRef Press As Double) As Double

        Dim Rho As Double
        Dim RhoB As Double
        Dim PressB As Double
        Dim RhoP As Double

        'Partie verifiee pour la valeur de base
        'Reinitialisation
        With RefFluid
            ' Same laws as RhoNR, but read from RefFluid.
            RhoB = .Density_SI / TwoPhaseFlow.ReferenceDensity
            PressB = TPF_flow.Patm_SI / TwoPhaseFlow.ReferencePressure

            Select Case (.Type_Fluid)
                Case "gas"
                    Rho = RhoB / PressB * (Press + PressB)
                    RhoR = Rho
                Case Else
                    ' This reads ReferencePressure through TPF_Defaut.TwoPhaseFlow, while RhoNR
                    ' reads it through TwoPhaseFlow.
                    RhoP = .Compressibility_SI * TPF_Defaut.TwoPhaseFlow.ReferencePressure
                    Rho = RhoB * Exp(RhoP * Press)
                    RhoR = Rho
            End Select
        End With

    End Function

    'Fonction de calcul de la saturation adimensionnée lors de la simulation
    Public Function Sat_Adim_simul(ByRef SatReal As Double) As Double

        Dim SatAdim As Double

        ' A saturation range below 1e-6 would make the division blow up. In that case SatAdim is
        ' never assigned and the function returns 0.
        If TwoPhaseFlow.SatMax_SI - TwoPhaseFlow.SatMin_SI < 0.000001 Then
            Sat_Adim_simul = SatAdim
        Else
            ' Linear rescaling onto 0 to 1. Example: SatMin 0.2, SatMax 0.8 and SatReal 0.5 give
            ' 0.5.
            SatAdim = (SatReal - TwoPhaseFlow.SatMin_SI) / (TwoPhaseFlow.SatMax_SI - TwoPhaseFlow.SatMin_SI)
            Sat_Adim_simul = SatAdim
        End If

    End Function

    'Fonction de calcul de la saturation réelle à partir d'une valeur adimensionnée
    Public Function Sat_Real_simul(ByRef SatAdim As Double) As Double

        Dim SatReal As Double

        ' As in Sat_Adim_simul, a range below 1e-6 returns 0, the default of the unassigned
        ' SatReal.
        If TPF_Defaut.TwoPhaseFlow.SatMax_SI - TPF_Defaut.TwoPhaseFlow.SatMin_SI < 0.000001 Then
            Sat_Real_simul = SatReal
        Else
            ' Inverse of Sat_Adim_simul. With SatMin 0.2 and SatMax 0.8, an adimensional 0.5 gives
            ' 0.2 + 0.5 * 0.6 = 0.5.
            SatReal = TwoPhaseFlow.SatMin_SI + SatAdim * (TwoPhaseFlow.SatMax_SI - TwoPhaseFlow.SatMin_SI)
            Sat_Real_simul = SatReal
        End If

    End Function

    'Sous Routine d'actualisation des feuilles
    Private Sub TPF_Actualisation_Feuilles()

        ' Each visible form is shown and refreshed with Flag_Initialization set for both calls,
        ' then Indice is put back to its entry value.
        Dim Indice1 As Integer
        Indice1 = Indice

        With Navigation

            'Actualisation de la feuille
            If .Feuille_Visible(FORM_TPF_SAMPLE_PROPERTIES) Then
                Navigation.Flag_Initialization = True
                frmTPF_SampleFluids.Show()
                frmTPF_SampleFluids.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            'Actualisation de la feuille
            If .Feuille_Visible(FORM_TPF_PC_HOME) Then
                Navigation.Flag_Initialization = True
                frmTPF_Pc_Home.Show()
                frmTPF_Pc_Home.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            'Actualisation de la feuille
            If .Feuille_Visible(FORM_TPF_KR_HOME) Then
                Navigation.Flag_Initialization = True
                frmTPF_Kr_Home.Show()
                frmTPF_Kr_Home.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            'PC_Home ou DarcyCap_DAtapoints
            If .Feuille_Visible(6) Then
                ' Slot 6 serves two forms, and SousCategorie (compared case-insensitively) picks
                ' which one to refresh.
                If GEN_Info.SousCategorie = "DarcyCap" Then
                    Navigation.Flag_Initialization = True
                    frmDarcyCap_DataPoints.Show()
                    frmDarcyCap_DataPoints.Actualise_Frames()
                    Navigation.Flag_Initialization = False
                    Indice = Indice1
                Else
                    'Actualisation de la feuille
                    Navigation.Flag_Initialization = True
                    frmTPF_DataPoints.Show()
                    frmTPF_DataPoints.Actualise_Frames()
                    Navigation.Flag_Initialization = False
                    Indice = Indice1
                End If
            End If

            'Actualisation de la feuille
            If .Feuille_Visible(FORM_TPF_OPTIM_HOME) Then
                Navigation.Flag_Initialization = True
                frmTPF_Optim_Home.Show()
                frmTPF_Optim_Home.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            'Actualisation de la feuille
            If .Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then
                Navigation.Flag_Initialization = True
                frmTPF_Numerical_Expert.Show()
                frmTPF_Numerical_Expert.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            'Actualisation de la feuille
            If .Feuille_Visible(FORM_TPF_DEBUG) Then
                Navigation.Flag_Initialization = True
                frmTPF_Debug.Show()
                frmTPF_Debug.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            'Actualisation du choix des données et post-traitements
            If .Feuille_Visible(FORM_TPF_GRAPHTABLE_SELECTION) Then
                Navigation.Flag_Initialization = True
                frmTPF_GraphTable_Selection.Show()
                frmTPF_GraphTable_Selection.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            If .Feuille_Visible(FORM_TPF_OPTIM_OBJECTIVE) Then
                Navigation.Flag_Initialization = True
                frmTPF_Optim_Objective.Show()
                frmTPF_Optim_Objective.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            If .Feuille_Visible(FORM_TPF_OPTIM_KR) Then
                Navigation.Flag_Initialization = True
                frmTPF_Optim_Kr.Show()
                frmTPF_Optim_Kr.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            If .Feuille_Visible(FORM_TPF_OPTIM_PC) Then
                Navigation.Flag_Initialization = True
                frmTPF_Optim_Pc.Show()
                frmTPF_Optim_Pc.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            If .Feuille_Visible(FORM_TPF_OPTIM_PARAM) Then
                Navigation.Flag_Initialization = True
                frmTPF_Optim_Param.Show()
                frmTPF_Optim_Param.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            If .Feuille_Visible(28) Then
                Navigation.Flag_Initialization = True
                frmGEN_Fit_BiExp.Show()
                frmGEN_Fit_BiExp.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            If .Feuille_Visible(FORM_TPF_Exper_Type) Then
                Navigation.Flag_Initialization = True
                frmTPF_Exper_Type.Show()
                frmTPF_Exper_Type.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            If .Feuille_Visible(FORM_TPF_Exper_BlocTimes) Then
                Navigation.Flag_Initialization = True
                frmTPF_Exper_BlocTimes.Show()
                frmTPF_Exper_BlocTimes.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            If .Feuille_Visible(FORM_TPF_CORRECTION_QVOLUME) Then
                Navigation.Flag_Initialization = True
                frmTPF_Correction_QVol.Show()
                frmTPF_Correction_QVol.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            If .Feuille_Visible(FORM_TPF_SIMULATIONS) Then
                Navigation.Flag_Initialization = True
                frmTPF_Simulation.Show()
                frmTPF_Simulation.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            If .Feuille_Visible(73) Then
                Navigation.Flag_Initialization = True
                frmTPF_Electrical_Config.Show()
                frmTPF_Electrical_Config.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

            If .Feuille_Visible(63) Then
                Navigation.Flag_Initialization = True
                frmTPF_Parameters_EOR.Show()
                frmTPF_Parameters_EOR.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Indice1
            End If

        End With

        ' Indice is restored once more, so it holds its entry value even when no form was visible.
        Indice = Indice1

    End Sub

    'Actualisation des tables d'interpolation des données de lissage
    Public Sub TPF_Actualisation_Tables()

        Dim Indice1 As Integer
        ' The loop below uses the shared Indice as its counter and leaves it at 3, so the entry
        ' value is saved here first.
        Indice1 = Indice

        'Actualisation de l'optimisation de Pc
        For Indice = 1 To 2
            ' Each visible interpolation table for entries 1 and 2 is refreshed while Indice holds
            ' its own number.
            If Navigation.Table_OptimInterpol_Visible(Indice) Then
                frmVAR_Interpol_Optim(Indice).Actualise_Frames()
            End If
        Next

        'On remet l'indice à l'origine
        Indice = Indice1

    End Sub

    'Fonction d'actualisation du formulaire de l'optimisation
    Public Sub TPF_Actualisation_TPF_Optim()

        ' Nothing happens unless the optimisation form is visible and point moving for the current
        ' Indice is "enable" or "active".
        If Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) Then
            Select Case (Navigation.Flag_Move_Pts_Graph_XY(Indice))
                Case "enable", "active"
                    With TwoPhaseFlow
                        ' "value" keeps the saturation bounds as they are, while "from Pc" and
                        ' "from Kr" copy them from the edit data.
                        Select Case (.SatMinMax_Type)
                            Case "value"
                                'Rien ne doit se passer
                            Case "from Pc"
                                ' "from Pc" copies the bounds of entry 1.
                                .SatMin_SI = VAR_InfoProperties(1).LowerX_Values_SI
                                .SatMax_SI = VAR_InfoProperties(1).LargerX_Values_SI
                            Case "from Kr"
                                ' "from Kr" takes the smaller lower X and the larger upper X of
                                ' edit sets 2 and 3. Example: lower values 0.15 and 0.1 give
                                ' SatMin 0.1.
                                .SatMin_SI = VAR_EditPoints(2).LowerX_Values_SI
                                If VAR_EditPoints(3).LowerX_Values_SI < VAR_EditPoints(2).LowerX_Values_SI Then
                                    .SatMin_SI = VAR_EditPoints(3).LowerX_Values_SI
                                End If
                                .SatMax_SI = VAR_EditPoints(2).LargerX_Values_SI
                                If VAR_EditPoints(3).LargerX_Values_SI > VAR_EditPoints(2).LargerX_Values_SI Then
                                    .SatMax_SI = VAR_EditPoints(3).LargerX_Values_SI
                                End If

                                'On intervient des methodes analytiques unificatrices si elles existent
                                If VAR_InfoProperties(2).Analytical_Type = "power" Then
                                    ' An analytical fit on entry 2 ("power", "modified Power" or
                                    ' "LET") overrides the bounds just taken from the edit points.
                                    .SatMin_SI = VAR_PowerFit(2).SatMin_SI
                                    .SatMax_SI = VAR_PowerFit(2).SatMax_SI
                                End If

                                If VAR_InfoProperties(2).Analytical_Type = "modified Power" Then
                                    .SatMin_SI = VAR_ModPowerFit(2).SatMin_SI
                                    .SatMax_SI = VAR_ModPowerFit(2).SatMax_SI
                                End If

                                If VAR_InfoProperties(2).Analytical_Type = "LET" Then
                                    .SatMin_SI = VAR_LETFit(2).SatMin_SI
                                    .SatMax_SI = VAR_LETFit(2).SatMax_SI
                                End If
                        End Select
                    End With
                    'On actualise l'optimisation
                    With TPF_Optim
                        ' The optimisation is refitted only after the saturation bounds are
                        ' updated, so it uses the new range.
                        Call TPF_Optimisation.TPF_Fit_to_Initial_Final()
                    End With
            End Select
        End If

    End Sub

    'Actualisation du réticule pour un graphique
    Private Sub TPF_Actualise_Reticule_EditPoints(ByRef Indice As Integer, ByRef X_SI As Double)

        ' The parameter Indice hides the module's Indice, so only the given graph is touched.
        If VAR_DisplayGraph_EditPoints(Indice).Visible Then
            'Actualisation du réticule
            Navigation.Flag_Initialization = True
            frmVAR_Graph_EditPoints(Indice).Show()
            Navigation.Flag_Initialization = False

            'Application de la valeur
            VAR_GraphData(Indice).Reticule_Value = X_SI / VAR_InfoGraph_EditPoints(Indice).UnitXFactor - VAR_InfoGraph_EditPoints(Indice).UnitXshift
            ' The reticule position is the SI value converted to display units, X_SI / UnitXFactor
            ' - UnitXshift. Example: 0.35 with factor 0.01 and shift 0 shows 35.
            frmVAR_Graph_EditPoints(Indice).Actualise_Reticule()
        End If

    End Sub

    'Actualisation du réticule pour un graphique
    Private Sub TPF_Actualise_Reticule_XY(ByRef Indice As Integer, ByRef X_SI As Double)

        ' Same as the edit-points version, but uses the XY graph's unit factor and shift.
        If VAR_DisplayGraph_XY(Indice).Visible Then
            'Actualisation du réticule
            Navigation.Flag_Initialization = True
            frmVAR_Graph_XY(Indice).Show()
            Navigation.Flag_Initialization = False

            'Application de la valeur
            VAR_GraphData(Indice).Reticule_Value = X_SI / VAR_InfoGraph_XY(Indice).UnitXFactor - VAR_InfoGraph_XY(Indice).UnitXshift
            frmVAR_Graph_XY(Indice).Actualise_Reticule()
        End If

    End Sub

End Module
