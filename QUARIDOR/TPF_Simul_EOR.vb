' Advances and post-processes the concentrations of several species carried by a one-dimensional
' two-phase flow simulation held in TPF_Simul. The initialisation routines scale the SI inputs,
' build property tables on a uniform grid, and fill the inlet (Vect_Entree), cell (Tab_Profil) and
' outlet (Vect_Sortie) states of TPF_EOR. TPF_EOR_Initialise_Vect_Input_temps has to run before
' them, because it sizes C_Calcul and Vect_Input_Time_C and sets Reference_C. For a step of length
' Dt_Courant, TPF_EOR_Resolution applies the Langmuir floor and then solves a tridiagonal system
' built from a residual and its Jacobian for each active species. The Kr and Pc routines then
' rescale TPF_Simul's permeability and capillary rows from the new concentrations, while
' TPF_EOR_Update_Vect and TPF_EOR_Retour_InputTemps_Vect save and restore the concentration and
' adsorption rows.
Option Compare Text
Module TPF_Simul_EOR

    Dim I As Short
    Dim J As Short

    '======================================== Variables Locales pour le calcul de instant suivant ===========================================
    Dim Jacobian(,) As Double
    ''' <summary>
    ''' Jacobian holds, for cells 1 to Nb_Mailles, the coefficient of the left cell in column 1, of
    ''' the cell itself in column 2 and of the right cell in column 3. Mat_LU receives the output of
    ''' LU_Band_Decomp. Both arrays are sized only in TPF_EOR_Resolution, so every solver in this
    ''' module needs that routine to have run first.
    ''' </summary>
    Dim Mat_LU(,) As Double
    ''' <summary>
    ''' VectF is the right-hand side (minus the residual) per cell and is consumed in place by the
    ''' forward substitution. VectX receives the correction from the back substitution, and each
    ''' cell of row 3+iC then has its VectX entry added to it.
    ''' </summary>
    Dim VectX() As Double
    Dim VectF() As Double

    ''' <summary>
    ''' Copies of the arrays passed to TPF_EOR_Resolution. loBackR(I) is the weight of the left cell
    ''' (I−1, or the inlet) at interface I, for interfaces 1 to Nb_Mailles+1. A weight of 1 takes
    ''' only the left value, and 0 takes only cell I.
    ''' </summary>
    Dim loBackN() As Double
    Dim loBackR() As Double
    Dim loDn() As Double
    Dim loDR() As Double
    Dim loError As Double

    '======================================== Variables Locales pour le calcul de lois de proprietes ========================================
    ' Variable PM
    Dim Cp_min As Double
    ''' <summary>
    ''' Concentration bounds of the viscosity (Cp), IFT (Cs) and Rk (Crp) tables, in the same scaled
    ''' units as Tab_Profil. When no points are edited they default to 0 and 1, so the table then
    ''' spans the unit range of scaled concentration.
    ''' </summary>
    Dim Cp_max As Double
    Dim Cs_min As Double
    Dim Cs_max As Double
    Dim Crp_min As Double
    Dim Crp_max As Double

    ''' <summary>
    ''' Scaled bounds of the curves at indices 83 to 87 in the HS_LS case. Element 4 is the one
    ''' passed as the range of the viscosity table in that case.
    ''' </summary>
    Dim Csal_min() As Double
    Dim Csal_max() As Double

    ' Variable BCtSP
    Dim C_LS As Double
    ''' <summary>
    ''' Low- and high-salinity concentrations in scaled units. Every linear salinity law here is
    ''' evaluated as value + (C − C_LS) × slope, with slopes divided by (C_HS − C_LS), so equal
    ''' values make those divisions by zero.
    ''' </summary>
    Dim C_HS As Double

    ' Variable KrPc
    Dim Nc_min() As Double
    ''' <summary>
    ''' Bounds of the capillary-number tables. They are compared with log10 of the capillary number,
    ''' not the number itself: element 0 serves the desaturation curve and element 1 the Kr_max
    ''' curve.
    ''' </summary>
    Dim Nc_max() As Double

    ''' <summary>
    ''' First and last entries of TPF_Simul.Vect_Lambda_S_Ref. The Kr rescaling in TPF_EOR_Kr_Pc
    ''' maps Kr_max onto the looked-up value and divides by Kr_max − Kr_min.
    ''' </summary>
    Dim Kr_min As Double
    Dim Kr_max As Double
    ''' <summary>
    ''' Viscosity factors per phase. Element 0 is the viscosity ratio of the non-reference fluid to
    ''' the reference fluid. Element 1 is set to 1 and multiplies rows 8 and 14 of TPF_Simul in the
    ''' Kr routines.
    ''' </summary>
    Dim Mu_0() As Double

    ''' <summary>
    ''' Reference density, or 1 when TwoPhaseFlow.ReferenceDensity is not positive. It converts SI
    ''' densities and concentrations into the scaled values stored in the arrays.
    ''' </summary>
    Dim loReferenceDensity As Double

    ''' <summary>
    ''' Scaled IFT that TPF_EOR_Kr_Pc divides by: Pc is multiplied by the local IFT over this value.
    ''' A cell whose IFT equals loPc_IFT therefore keeps its Pc unchanged.
    ''' </summary>
    Dim loPc_IFT As Double

    ''' <summary>
    ''' Average sample porosity. The adsorbed-amount storage term weights each cell by (1/Phi_eq −
    ''' row 35 of TPF_Simul.Tab_Profil).
    ''' </summary>
    Dim Phi_eq As Double

    '============================================== Verification de l'état du simulateur ====================================================
    Dim Flag_Restart As Boolean

    '============================================== Adsorption de Langmuir ==========================================================
    ' indice premiere maille de calcul I = 1 ou 0 selon si C = Co ou pas
    Private Sub TPF_EOR_Adsorption(ByRef iC As Short)

        ' Enforces the Langmuir value Cmax·b·C/(1+b·C) as a floor on the adsorbed amount (row
        ' 5+2·N_Species+iC) at the inlet, at every cell and at the outlet. The stored value is
        ' raised when below the floor and never lowered. Example: Cmax 2, b 1 and C 1 give a floor
        ' of 1, so a stored 0.4 becomes 1 while a stored 1.3 stays.
        Dim loVal As Double

        ' Condition d'entree
        loVal = TPF_EOR.Cmax(iC) * TPF_EOR.b(iC) * TPF_EOR.Vect_Entree(3 + iC) / (1 + TPF_EOR.b(iC) * TPF_EOR.Vect_Entree(3 + iC))
        If TPF_EOR.Vect_Entree(5 + 2 * TPF_EOR.N_Species + iC) < loVal Then
            TPF_EOR.Vect_Entree(5 + 2 * TPF_EOR.N_Species + iC) = loVal
        End If

        ' Calcul de Cs
        For I = 1 To TPF_Simul.Nb_Mailles
            ' Each cell is compared with the floor from its own concentration. A cell with C = 0
            ' gets a floor of 0 and keeps whatever it held.
            loVal = TPF_EOR.Cmax(iC) * TPF_EOR.b(iC) * TPF_EOR.Tab_Profil(3 + iC, I) / (1 + TPF_EOR.b(iC) * TPF_EOR.Tab_Profil(3 + iC, I))
            If TPF_EOR.Tab_Profil(5 + 2 * TPF_EOR.N_Species + iC, I) < loVal Then
                TPF_EOR.Tab_Profil(5 + 2 * TPF_EOR.N_Species + iC, I) = loVal
            End If
        Next

        ' Condition de sortie
        loVal = TPF_EOR.Cmax(iC) * TPF_EOR.b(iC) * TPF_EOR.Vect_Sortie(3 + iC) / (1 + TPF_EOR.b(iC) * TPF_EOR.Vect_Sortie(3 + iC))
        ' TPF_EOR_Resolution calls this routine before the solve and only then extrapolates
        ' Vect_Sortie. The outlet concentration used here is therefore the one from the previous
        ' solve.
        If TPF_EOR.Vect_Sortie(5 + 2 * TPF_EOR.N_Species + iC) < loVal Then
            TPF_EOR.Vect_Sortie(5 + 2 * TPF_EOR.N_Species + iC) = loVal
        End If

    End Sub

    ' Calcul de la prochaine valeur de C dans le reservoir selon Epuisement (EOR = Enhanced Oil recovery)
    Public Sub TPF_EOR_Calcul_C()

        ' Runs the same solve-and-update loop as TPF_EOR_Resolution, but without the adsorption
        ' floor and without resetting Sum_DeltaC, so Float_VectX values from repeated calls keep
        ' accumulating. It reuses the work arrays and loBackR that TPF_EOR_Resolution allocates
        ' and copies.
        With TPF_EOR


            ' Calcul d'une nouvelle valeur de C pour chaque nucleotide
            For J = 0 To .N_Species
                ' Species whose C_Calcul flag is False keep their rows untouched.
                ' TPF_EOR_Initialise_Vect_Input_temps sets these flags.
                If .C_Calcul(J) = True Then

                    '==== Calcul du deltaN
                    TPF_EOR_Calcul_DC(J)

                    '=====  Mise à jour du profil du Nucleotide suivant le flux convectif
                    For I = 1 To TPF_Simul.Nb_Mailles
                        ' VectX holds the correction for the species just solved and is
                        ' overwritten by the next species. The profile update must therefore
                        ' follow the solve directly.
                        .Tab_Profil(3 + J, I) = .Tab_Profil(3 + J, I) + VectX(I)
                    Next

                    ' calcul de la valeur à l'infini downwind
                    I = TPF_Simul.Nb_Mailles
                    ' Linear extrapolation from the last two cells, scaled by the ratio of
                    ' TPF_Simul rows 4 and 3 at the last cell. For example, cells 0.8 and 0.6 with
                    ' a ratio of 0.5 give 0.6 + (−0.2)·0.5 = 0.5. Nb_Mailles must be at least 2
                    ' for cell I−1 to exist.
                    .Vect_Sortie(3 + J) = .Tab_Profil(3 + J, I) + (.Tab_Profil(3 + J, I) - .Tab_Profil(3 + J, I - 1)) * TPF_Simul.Tab_Profil(4, I) / TPF_Simul.Tab_Profil(3, I)

                End If
            Next J
        End With

    End Sub

    ' Calcul du lendemain d'un nucleotide
    Private Sub TPF_EOR_Calcul_DC(ByRef iC As Short)
        'Variable Locale pour determiner le jacobien
        Dim Float_C_gauche As Double
        ' Builds the residual of the species balance on every cell and its tridiagonal Jacobian,
        ' then solves Jacobian·VectX = VectF with the banded LU routines. Interface values mix
        ' neighbouring cells with the loBackR weight. The storage terms over Dt_Courant compare
        ' the current concentration (times loDR and TPF_Simul row 19) with the saved one (times
        ' rows 33 and 18), and the adsorbed amount with its saved copy. The scalar that LU_Ux_Eq_y
        ' returns in Float_VectX is added to Sum_DeltaC.
        Dim Float_C_droite, Float_dCsdC As Double

        ' Variable Locale pour la resolution
        Dim Float_VectX As Double


        ' TPF_Simul supplies the flow rows (2, 18, 19, 21, 33, 35), Dt_Courant and Nb_Mailles,
        ' while concentrations are read from TPF_EOR through explicit qualification.
        With TPF_Simul
            '-------------------------------------------------------------------------------------------------------------------------------
            '                                               CALCUL DE DELTAN(i)
            '-------------------------------------------------------------------------------------------------------------------------------
            ' Calcul la premiere maille
            ' calcul du terme droit de l'equation
            I = 1
            ' At the first cell the left neighbour is the inlet concentration. With loBackR(1) = 1
            ' the incoming interface value is Vect_Entree alone; with 0 it is cell 1 alone.
            Float_C_gauche = loBackR(I) * TPF_EOR.Vect_Entree(3 + iC) + (1 - loBackR(I)) * TPF_EOR.Tab_Profil(3 + iC, I)
            Float_C_droite = loBackR(I + 1) * TPF_EOR.Tab_Profil(3 + iC, I) + (1 - loBackR(I + 1)) * TPF_EOR.Tab_Profil(3 + iC, I + 1)
            ' VectF is minus the sum of four parts: mobile storage (row 35 × Fex × row 2 /
            ' Dt_Courant), adsorbed-amount storage, the outgoing flux at interface I+1, and, with
            ' a minus sign, the incoming flux at interface I. Only at this first cell does the
            ' incoming flux use TPF_Simul.Vect_Entree(21).
            VectF(I) = -((.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * .Tab_Profil(2, I) / .Dt_Courant * (loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) * TPF_EOR.Tab_Profil(3 + iC, I) - .Tab_Profil(33, I) * .Tab_Profil(18, I) * TPF_EOR.Tab_Profil(4 + TPF_EOR.N_Species + iC, I)) _
                                         + (1 / Phi_eq - .Tab_Profil(35, I)) * .Tab_Profil(2, I) / .Dt_Courant * TPF_EOR.Rho_s * (TPF_EOR.Tab_Profil(5 + 2 * TPF_EOR.N_Species + iC, I) - TPF_EOR.Tab_Profil(6 + 3 * TPF_EOR.N_Species + iC, I)) _
                                         + loDR(I + 1) * .Tab_Profil(21, I + 1) * Float_C_droite) _
                          - loDR(I) * .Vect_Entree(21) * Float_C_gauche)

            ' Calcul de la maille 2 jusqu'a= Nb_Maille-1
            For I = 2 To (.Nb_Mailles - 1)
                ' Interior cells take both neighbours from Tab_Profil. This loop runs only when
                ' Nb_Mailles ≥ 3, and the first and last cells are handled by the separate blocks
                ' around it.
                Float_C_gauche = loBackR(I) * TPF_EOR.Tab_Profil(3 + iC, I - 1) + (1 - loBackR(I)) * TPF_EOR.Tab_Profil(3 + iC, I)
                Float_C_droite = loBackR(I + 1) * TPF_EOR.Tab_Profil(3 + iC, I) + (1 - loBackR(I + 1)) * TPF_EOR.Tab_Profil(3 + iC, I + 1)
                VectF(I) = -((.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * .Tab_Profil(2, I) / .Dt_Courant * (loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) * TPF_EOR.Tab_Profil(3 + iC, I) - .Tab_Profil(33, I) * .Tab_Profil(18, I) * TPF_EOR.Tab_Profil(4 + TPF_EOR.N_Species + iC, I)) _
                                             + (1 / Phi_eq - .Tab_Profil(35, I)) * .Tab_Profil(2, I) / .Dt_Courant * TPF_EOR.Rho_s * (TPF_EOR.Tab_Profil(5 + 2 * TPF_EOR.N_Species + iC, I) - TPF_EOR.Tab_Profil(6 + 3 * TPF_EOR.N_Species + iC, I)) _
                                             + loDR(I + 1) * .Tab_Profil(21, I + 1) * Float_C_droite) _
                              - loDR(I) * .Tab_Profil(21, I) * Float_C_gauche)
            Next I

            ' Calcul de la derniere maille Nb_Mailles
            I = .Nb_Mailles
            ' Last cell: the right neighbour is the outlet value Vect_Sortie, held fixed during
            ' the solve, and the outgoing flux factor comes from TPF_Simul.Vect_Sortie(21).
            Float_C_gauche = loBackR(I) * TPF_EOR.Tab_Profil(3 + iC, I - 1) + (1 - loBackR(I)) * TPF_EOR.Tab_Profil(3 + iC, I)
            Float_C_droite = loBackR(I + 1) * TPF_EOR.Tab_Profil(3 + iC, I) + (1 - loBackR(I + 1)) * TPF_EOR.Vect_Sortie(3 + iC)
            VectF(I) = -((.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * .Tab_Profil(2, I) / .Dt_Courant * (loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) * TPF_EOR.Tab_Profil(3 + iC, I) - .Tab_Profil(33, I) * .Tab_Profil(18, I) * TPF_EOR.Tab_Profil(4 + TPF_EOR.N_Species + iC, I)) _
                                         + (1 / Phi_eq - .Tab_Profil(35, I)) * .Tab_Profil(2, I) / .Dt_Courant * TPF_EOR.Rho_s * (TPF_EOR.Tab_Profil(5 + 2 * TPF_EOR.N_Species + iC, I) - TPF_EOR.Tab_Profil(6 + 3 * TPF_EOR.N_Species + iC, I)) _
                                         + loDR(I + 1) * .Vect_Sortie(21) * Float_C_droite) _
                          - loDR(I) * .Tab_Profil(21, I) * Float_C_gauche)

            '-------------------------------------------------------------------------------------------------------------------------------
            '                               CALCUL DE LA MATRICE JACOBIENNE
            '-------------------------------------------------------------------------------------------------------------------------------
            ' Calcul de la maille 1 jusqu'a= Nb_Maille-1
            For I = 1 To (.Nb_Mailles - 1)
                ' Sub-diagonal: derivative of the incoming flux with respect to the left cell. It
                ' vanishes when loBackR(I) is 0, because the left cell then carries no weight at
                ' interface I.
                Jacobian(I, 1) = -loDR(I) * .Tab_Profil(21, I) * loBackR(I)
                ' Derivative of the Langmuir isotherm Cmax·b·C/(1+b·C), which is Cmax·b/(1+b·C)².
                ' With Cmax 2, b 1 and C 1 it is 2/4 = 0.5, so the adsorbed storage term shrinks
                ' as C grows.
                Float_dCsdC = TPF_EOR.Cmax(iC) * TPF_EOR.b(iC) / (1 + TPF_EOR.b(iC) * TPF_EOR.Tab_Profil(3 + iC, I)) ^ 2
                Jacobian(I, 2) = .Tab_Profil(2, I) / .Dt_Courant * (.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) + (1 / Phi_eq - .Tab_Profil(35, I)) * TPF_EOR.Rho_s * Float_dCsdC) + loDR(I + 1) * .Tab_Profil(21, I + 1) * loBackR(I + 1) - loDR(I) * .Tab_Profil(21, I) * (1 - loBackR(I))
                ' Super-diagonal: derivative of the outgoing flux with respect to cell I+1. It is
                ' zero when loBackR(I+1) = 1.
                Jacobian(I, 3) = loDR(I + 1) * .Tab_Profil(21, I + 1) * (1 - loBackR(I + 1))

            Next I

            ' Calcul de la derniere maille Nb_Mailles
            I = .Nb_Mailles
            Jacobian(I, 1) = -loDR(I) * .Tab_Profil(21, I) * loBackR(I)
            Float_dCsdC = TPF_EOR.Cmax(iC) * TPF_EOR.b(iC) / (1 + TPF_EOR.b(iC) * TPF_EOR.Tab_Profil(3 + iC, I)) ^ 2
            ' The outlet value is not an unknown, yet its weight 1 − loBackR(I+1) is still written
            ' to column 3 of the last row, which has no cell to its right.
            Jacobian(I, 2) = .Tab_Profil(2, I) / .Dt_Courant * (.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) + (1 / Phi_eq - .Tab_Profil(35, I)) * TPF_EOR.Rho_s * Float_dCsdC) + loDR(I + 1) * .Vect_Sortie(21) * loBackR(I + 1) - loDR(I) * .Tab_Profil(21, I) * (1 - loBackR(I))
            Jacobian(I, 3) = loDR(I + 1) * .Vect_Sortie(21) * (1 - loBackR(I + 1))

            '-------------------------------------------------------------------------------------------------------------------------------
            '                                               RESOLUTION DU SYSTEME LINEAIRE
            '-------------------------------------------------------------------------------------------------------------------------------
            LU_Band_Decomp(Jacobian, Mat_LU, .Nb_Mailles, 1)
            LU_Ly_eq_b(Mat_LU, VectF, .Nb_Mailles, 1)
            LU_Ux_Eq_y(Mat_LU, VectX, VectF, Float_VectX, .Nb_Mailles, 1)

            ' Sum_DeltaC gathers the Float_VectX of every species solved since TPF_EOR_Resolution
            ' last set it to 0.
            TPF_EOR.Sum_DeltaC = TPF_EOR.Sum_DeltaC + Float_VectX
        End With

    End Sub

    ' Calcul du lendemain d'un nucleotide
    Private Sub TPF_EOR_Calcul_DC_upwind(ByRef iC As Short)
        'Variable Locale pour determiner le jacobien
        Dim Float_C_gauche As Double
        ' Variant of TPF_EOR_Calcul_DC in which each interface takes the left value only, as if
        ' every loBackR were 1. The sub-diagonal is then minus the full incoming flux factor, and
        ' the diagonal carries the full outgoing factor. Only columns 1 and 2 of the shared
        ' Jacobian are written here; column 3 is left as it stands.
        Dim Float_C_droite, Float_dCsdC As Double

        ' Variable Locale pour la resolution
        Dim Float_VectX As Double


        With TPF_Simul
            '-------------------------------------------------------------------------------------------------------------------------------
            '                                               CALCUL DE DELTAN(i)
            '-------------------------------------------------------------------------------------------------------------------------------
            ' Calcul la premiere maille
            ' calcul du terme droit de l'equation
            I = 1
            ' At the first cell the inlet concentration is the left value and the cell's own
            ' concentration is the right one.
            Float_C_gauche = TPF_EOR.Vect_Entree(3 + iC)
            Float_C_droite = TPF_EOR.Tab_Profil(3 + iC, I)
            ' upstream
            VectF(I) = -((.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * .Tab_Profil(2, I) / .Dt_Courant * (loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) * TPF_EOR.Tab_Profil(3 + iC, I) - .Tab_Profil(33, I) * .Tab_Profil(18, I) * TPF_EOR.Tab_Profil(4 + TPF_EOR.N_Species + iC, I)) _
                                         + (1 / Phi_eq - .Tab_Profil(35, I)) * .Tab_Profil(2, I) / .Dt_Courant * TPF_EOR.Rho_s * (TPF_EOR.Tab_Profil(5 + 2 * TPF_EOR.N_Species + iC, I) - TPF_EOR.Tab_Profil(6 + 3 * TPF_EOR.N_Species + iC, I)) _
                                         + loDR(I) * .Tab_Profil(21, I + 1) * Float_C_droite) _
                          - loDR(I) * .Vect_Entree(21) * Float_C_gauche)

            ' Calcul de la maille 2 jusqu'a= Nb_Maille-1
            For I = 2 To (.Nb_Mailles - 1)
                Float_C_gauche = TPF_EOR.Tab_Profil(3 + iC, I - 1)
                Float_C_droite = TPF_EOR.Tab_Profil(3 + iC, I)
                ' Upstream
                VectF(I) = -((.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * .Tab_Profil(2, I) / .Dt_Courant * (loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) * TPF_EOR.Tab_Profil(3 + iC, I) - .Tab_Profil(33, I) * .Tab_Profil(18, I) * TPF_EOR.Tab_Profil(4 + TPF_EOR.N_Species + iC, I)) _
                                             + (1 / Phi_eq - .Tab_Profil(35, I)) * .Tab_Profil(2, I) / .Dt_Courant * TPF_EOR.Rho_s * (TPF_EOR.Tab_Profil(5 + 2 * TPF_EOR.N_Species + iC, I) - TPF_EOR.Tab_Profil(6 + 3 * TPF_EOR.N_Species + iC, I)) _
                                             + loDR(I + 1) * .Tab_Profil(21, I + 1) * Float_C_droite) _
                              - loDR(I) * .Tab_Profil(21, I) * Float_C_gauche)
            Next I

            ' Calcul de la derniere maille Nb_Mailles
            I = .Nb_Mailles
            Float_C_gauche = TPF_EOR.Tab_Profil(3 + iC, I - 1)
            Float_C_droite = TPF_EOR.Tab_Profil(3 + iC, I)
            ' upstream
            VectF(I) = -((.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * .Tab_Profil(2, I) / .Dt_Courant * (loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) * TPF_EOR.Tab_Profil(3 + iC, I) - .Tab_Profil(33, I) * .Tab_Profil(18, I) * TPF_EOR.Tab_Profil(4 + TPF_EOR.N_Species + iC, I)) _
                                         + (1 / Phi_eq - .Tab_Profil(35, I)) * .Tab_Profil(2, I) / .Dt_Courant * TPF_EOR.Rho_s * (TPF_EOR.Tab_Profil(5 + 2 * TPF_EOR.N_Species + iC, I) - TPF_EOR.Tab_Profil(6 + 3 * TPF_EOR.N_Species + iC, I)) _
                                         + loDR(I + 1) * .Vect_Sortie(21) * Float_C_droite) _
                          - loDR(I) * .Tab_Profil(21, I) * Float_C_gauche)

            '-------------------------------------------------------------------------------------------------------------------------------
            '                               CALCUL DE LA MATRICE JACOBIENNE
            '-------------------------------------------------------------------------------------------------------------------------------
            ' Calcul de la maille 1 jusqu'a= Nb_Maille-1
            ' Upstream
            For I = 1 To (.Nb_Mailles - 1)
                Jacobian(I, 1) = -loDR(I) * .Tab_Profil(21, I)
                Float_dCsdC = TPF_EOR.Cmax(iC) * TPF_EOR.b(iC) / (1 + TPF_EOR.b(iC) * TPF_EOR.Tab_Profil(3 + iC, I)) ^ 2
                ' Diagonal without loBackR shares: the cell's own value carries the whole outgoing
                ' flux.
                Jacobian(I, 2) = .Tab_Profil(2, I) / .Dt_Courant * (.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) + (1 / Phi_eq - .Tab_Profil(35, I)) * TPF_EOR.Rho_s * Float_dCsdC) + loDR(I + 1) * .Tab_Profil(21, I + 1)
            Next I

            ' Calcul de la derniere maille Nb_Mailles
            I = .Nb_Mailles
            Jacobian(I, 1) = -loDR(I) * .Tab_Profil(21, I)
            Float_dCsdC = TPF_EOR.Cmax(iC) * TPF_EOR.b(iC) / (1 + TPF_EOR.b(iC) * TPF_EOR.Tab_Profil(3 + iC, I)) ^ 2
            Jacobian(I, 2) = .Tab_Profil(2, I) / .Dt_Courant * (.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) + (1 / Phi_eq - .Tab_Profil(35, I)) * TPF_EOR.Rho_s * Float_dCsdC) + loDR(I + 1) * .Vect_Sortie(21)

            '-------------------------------------------------------------------------------------------------------------------------------
            '                                               RESOLUTION DU SYSTEME LINEAIRE
            '-------------------------------------------------------------------------------------------------------------------------------
            LU_Band_Decomp(Jacobian, Mat_LU, .Nb_Mailles, 1)
            ' The same factor-and-solve sequence as in TPF_EOR_Calcul_DC, using the shared Mat_LU,
            ' VectF and VectX.
            LU_Ly_eq_b(Mat_LU, VectF, .Nb_Mailles, 1)
            LU_Ux_Eq_y(Mat_LU, VectX, VectF, Float_VectX, .Nb_Mailles, 1)

            TPF_EOR.Sum_DeltaC = TPF_EOR.Sum_DeltaC + Float_VectX
        End With

    End Sub

    ' Calcul du lendemain d'un nucleotide
    Private Sub TPF_EOR_Calcul_DC_Test_Caverage(ByRef iC As Short)
        'Variable Locale pour determiner le jacobien
        Dim Float_C_gauche As Double
        ' Variant in which each interface value is the average of the two neighbours, weighted by
        ' their row 2 entries in TPF_Simul.Tab_Profil, instead of by loBackR. Example: values 2
        ' and 4 with weights 1 and 3 give (2·1 + 4·3)/4 = 3.5. The Jacobian entries are the
        ' matching weight fractions.
        Dim Float_C_droite, Float_dCsdC As Double

        ' Variable Locale pour la resolution
        Dim Float_VectX As Double


        With TPF_Simul
            '-------------------------------------------------------------------------------------------------------------------------------
            '                                               CALCUL DE DELTAN(i)
            '-------------------------------------------------------------------------------------------------------------------------------
            ' Calcul la premiere maille
            ' calcul du terme droit de l'equation
            I = 1
            Float_C_gauche = TPF_EOR.Vect_Entree(3 + iC)
            ' Right-interface average: each cell counts in proportion to its own row 2 entry.
            Float_C_droite = (TPF_EOR.Tab_Profil(3 + iC, I + 1) * .Tab_Profil(2, I + 1) + TPF_EOR.Tab_Profil(3 + iC, I) * .Tab_Profil(2, I)) / (.Tab_Profil(2, I + 1) + .Tab_Profil(2, I))
            VectF(I) = -(.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * .Tab_Profil(2, I) / .Dt_Courant * (loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) * TPF_EOR.Tab_Profil(3 + iC, I) - .Tab_Profil(33, I) * .Tab_Profil(18, I) * TPF_EOR.Tab_Profil(4 + TPF_EOR.N_Species + iC, I)) _
                         + (1 / Phi_eq - .Tab_Profil(35, I)) * .Tab_Profil(2, I) / .Dt_Courant * TPF_EOR.Rho_s * (TPF_EOR.Tab_Profil(5 + 2 * TPF_EOR.N_Species + iC, I) - TPF_EOR.Tab_Profil(6 + 3 * TPF_EOR.N_Species + iC, I)) _
                         + loDR(I + 1) * .Tab_Profil(21, I + 1) * Float_C_droite _
                         - loDR(I) * .Vect_Entree(21) * Float_C_gauche)

            ' Calcul de la maille 2 jusqu'a= Nb_Maille-1
            For I = 2 To (.Nb_Mailles - 1)
                Float_C_gauche = (TPF_EOR.Tab_Profil(3 + iC, I - 1) * .Tab_Profil(2, I - 1) + TPF_EOR.Tab_Profil(3 + iC, I) * .Tab_Profil(2, I)) / (.Tab_Profil(2, I - 1) + .Tab_Profil(2, I))
                Float_C_droite = (TPF_EOR.Tab_Profil(3 + iC, I + 1) * .Tab_Profil(2, I + 1) + TPF_EOR.Tab_Profil(3 + iC, I) * .Tab_Profil(2, I)) / (.Tab_Profil(2, I + 1) + .Tab_Profil(2, I))
                VectF(I) = -(.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * .Tab_Profil(2, I) / .Dt_Courant * (loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) * TPF_EOR.Tab_Profil(3 + iC, I) - .Tab_Profil(33, I) * .Tab_Profil(18, I) * TPF_EOR.Tab_Profil(4 + TPF_EOR.N_Species + iC, I)) _
                                + (1 / Phi_eq - .Tab_Profil(35, I)) * .Tab_Profil(2, I) / .Dt_Courant * TPF_EOR.Rho_s * (TPF_EOR.Tab_Profil(5 + 2 * TPF_EOR.N_Species + iC, I) - TPF_EOR.Tab_Profil(6 + 3 * TPF_EOR.N_Species + iC, I)) _
                                + loDR(I + 1) * .Tab_Profil(21, I + 1) * Float_C_droite _
                                - loDR(I) * .Tab_Profil(21, I) * Float_C_gauche)
            Next I

            ' Calcul de la derniere maille Nb_Mailles
            I = .Nb_Mailles
            Float_C_gauche = (TPF_EOR.Tab_Profil(3 + iC, I - 1) * .Tab_Profil(2, I - 1) + TPF_EOR.Tab_Profil(3 + iC, I) * .Tab_Profil(2, I)) / (.Tab_Profil(2, I - 1) + .Tab_Profil(2, I))
            Float_C_droite = .Vect_Sortie(3 + iC)
            VectF(I) = -(.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * .Tab_Profil(2, I) / .Dt_Courant * (loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) * TPF_EOR.Tab_Profil(3 + iC, I) - .Tab_Profil(33, I) * .Tab_Profil(18, I) * TPF_EOR.Tab_Profil(4 + TPF_EOR.N_Species + iC, I)) _
                         + (1 / Phi_eq - .Tab_Profil(35, I)) * .Tab_Profil(2, I) / .Dt_Courant * TPF_EOR.Rho_s * (TPF_EOR.Tab_Profil(5 + 2 * TPF_EOR.N_Species + iC, I) - TPF_EOR.Tab_Profil(6 + 3 * TPF_EOR.N_Species + iC, I)) _
                         + loDR(I + 1) * .Vect_Sortie(21) * Float_C_droite _
                         - loDR(I) * .Tab_Profil(21, I) * Float_C_gauche)


            '-------------------------------------------------------------------------------------------------------------------------------
            '                               CALCUL DE LA MATRICE JACOBIENNE
            '-------------------------------------------------------------------------------------------------------------------------------
            ' Calcul de la premiere maille
            I = 1
            Jacobian(I, 1) = 0
            Float_dCsdC = TPF_EOR.Cmax(iC) * TPF_EOR.b(iC) / (1 + TPF_EOR.b(iC) * TPF_EOR.Tab_Profil(3 + iC, I)) ^ 2
            ' Cell 1's share of its outgoing interface average is its own weight over the sum of
            ' the two weights, and that share enters the diagonal.
            Jacobian(I, 2) = .Tab_Profil(2, I) / .Dt_Courant * (.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) + (1 / Phi_eq - .Tab_Profil(35, I)) * TPF_EOR.Rho_s * Float_dCsdC) _
                             + loDR(I + 1) * .Tab_Profil(21, I + 1) * .Tab_Profil(2, I) / (.Tab_Profil(2, I + 1) + .Tab_Profil(2, I))
            ' The right cell's share is its weight over the same sum, and it is the super-diagonal
            ' entry.
            Jacobian(I, 3) = loDR(I + 1) * .Tab_Profil(21, I + 1) * .Tab_Profil(2, I + 1) / (.Tab_Profil(2, I + 1) + .Tab_Profil(2, I))


            For I = 1 To (.Nb_Mailles - 1)
                Jacobian(I, 1) = -loDR(I) * .Tab_Profil(21, I) * .Tab_Profil(2, I - 1) / (.Tab_Profil(2, I - 1) + .Tab_Profil(2, I))
                Float_dCsdC = TPF_EOR.Cmax(iC) * TPF_EOR.b(iC) / (1 + TPF_EOR.b(iC) * TPF_EOR.Tab_Profil(3 + iC, I)) ^ 2
                Jacobian(I, 2) = .Tab_Profil(2, I) / .Dt_Courant * (.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) + (1 / Phi_eq - .Tab_Profil(35, I)) * TPF_EOR.Rho_s * Float_dCsdC) _
                                + loDR(I + 1) * .Tab_Profil(21, I + 1) * .Tab_Profil(2, I) / (.Tab_Profil(2, I + 1) + .Tab_Profil(2, I)) _
                                - loDR(I) * .Tab_Profil(21, I) * .Tab_Profil(2, I) / (.Tab_Profil(2, I - 1) + .Tab_Profil(2, I))
                Jacobian(I, 3) = loDR(I + 1) * .Tab_Profil(21, I + 1) * .Tab_Profil(2, I + 1) / (.Tab_Profil(2, I + 1) + .Tab_Profil(2, I))
            Next I

            ' Calcul de la derniere maille Nb_Mailles
            I = .Nb_Mailles
            Jacobian(I, 1) = -loDR(I) * .Tab_Profil(21, I) * .Tab_Profil(2, I - 1) / (.Tab_Profil(2, I - 1) + .Tab_Profil(2, I)) - .Tab_Profil(4, I) / .Tab_Profil(3, I)
            Float_dCsdC = TPF_EOR.Cmax(iC) * TPF_EOR.b(iC) / (1 + TPF_EOR.b(iC) * TPF_EOR.Tab_Profil(3 + iC, I)) ^ 2
            Jacobian(I, 2) = .Tab_Profil(2, I) / .Dt_Courant * (.Tab_Profil(35, I) * TPF_EOR.Fex(iC) * loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I) + (1 / Phi_eq - .Tab_Profil(35, I)) * TPF_EOR.Rho_s * Float_dCsdC) _
                           - loDR(I) * .Tab_Profil(21, I) * .Tab_Profil(2, I) / (.Tab_Profil(2, I - 1) + .Tab_Profil(2, I))
            Jacobian(I, 3) = 0

            '-------------------------------------------------------------------------------------------------------------------------------
            '                                               RESOLUTION DU SYSTEME LINEAIRE
            '-------------------------------------------------------------------------------------------------------------------------------
            LU_Band_Decomp(Jacobian, Mat_LU, .Nb_Mailles, 1)
            LU_Ly_eq_b(Mat_LU, VectF, .Nb_Mailles, 1)
            LU_Ux_Eq_y(Mat_LU, VectX, VectF, Float_VectX, .Nb_Mailles, 1)

            TPF_EOR.Sum_DeltaC = TPF_EOR.Sum_DeltaC + Float_VectX
        End With

    End Sub

    Public Sub TPF_EOR_Calcul_C_explicit_upwind(ByRef iC As Short)

        Dim Dénominateur As Double

        With TPF_Simul
            ' Calcul la premiere maille
            ' calcul du terme droit de l'equation
            I = 1
            ' A zero denominator gives Infinity or NaN in Double arithmetic rather than an
            ' exception, and that value then flows into every later cell.
            Dénominateur = loDR(I + .Nb_Mailles + 1) * .Tab_Profil(21, I) + .Tab_Profil(35, I) * TPF_EOR.Fex(iC) * .Tab_Profil(2, I) / .Dt_Courant * loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I)
            TPF_EOR.Tab_Profil(3 + iC, I) = (loDR(I) * .Vect_Entree(21) * TPF_EOR.Vect_Entree(3 + iC) _
                                             + .Tab_Profil(35, I) * TPF_EOR.Fex(iC) * .Tab_Profil(2, I) / .Dt_Courant * .Tab_Profil(33, I) * .Tab_Profil(18, I) * TPF_EOR.Tab_Profil(4 + TPF_EOR.N_Species + iC, I) _
                                             - (1 / Phi_eq - .Tab_Profil(35, I)) * .Tab_Profil(2, I) / .Dt_Courant * TPF_EOR.Rho_s * (TPF_EOR.Tab_Profil(5 + 2 * TPF_EOR.N_Species + iC, I) - TPF_EOR.Tab_Profil(6 + 3 * TPF_EOR.N_Species + iC, I))) _
                                             / Dénominateur

            ' Calcul de la maille 2 jusqu'a= Nb_Mailles
            For I = 2 To (.Nb_Mailles)
                Dénominateur = loDR(I + .Nb_Mailles + 1) * .Tab_Profil(21, I) + .Tab_Profil(35, I) * TPF_EOR.Fex(iC) * .Tab_Profil(2, I) / .Dt_Courant * loDR(I + .Nb_Mailles + 1) * .Tab_Profil(19, I)
                ' For cells after the first, the incoming term uses loDR at index I+Nb_Mailles
                ' together with row 21 and the new concentration of the left cell.
                TPF_EOR.Tab_Profil(3 + iC, I) = (loDR(I + .Nb_Mailles) * .Tab_Profil(21, I - 1) * TPF_EOR.Tab_Profil(3 + iC, I - 1) _
                                                 + .Tab_Profil(35, I) * TPF_EOR.Fex(iC) * .Tab_Profil(2, I) / .Dt_Courant * .Tab_Profil(33, I) * .Tab_Profil(18, I) * TPF_EOR.Tab_Profil(4 + TPF_EOR.N_Species + iC, I) _
                                                 - (1 / Phi_eq - .Tab_Profil(35, I)) * .Tab_Profil(2, I) / .Dt_Courant * TPF_EOR.Rho_s * (TPF_EOR.Tab_Profil(5 + 2 * TPF_EOR.N_Species + iC, I) - TPF_EOR.Tab_Profil(6 + 3 * TPF_EOR.N_Species + iC, I))) _
                                                 / Dénominateur
            Next I
        End With

    End Sub

    ' Deuxieme version
    Public Sub TPF_EOR_Initialise_BackUp_2019_10_25()

        ' Alternative initialisation. It shares most steps with TPF_EOR_Initialise, but it also
        ' sets Flag_Restart, sizes Coef_Sal to (5,1) and normalises each HS_LS curve between two
        ' end values. It also initialises every species, whatever its C_Calcul flag.
        Dim S As Double
        Dim Sat(0 To 1) As Integer


        Dim Vect_S() As Double


        Dim A As Double
        Dim B As Double
        Dim C As Double
        Dim D As Double
        Dim Float_Delta As Double

        Dim F1 As Double
        Dim F2 As Double


        ' Calcul de Kr_min, Kr_max et Pc_IFT
        Kr_min = TPF_Simul.Vect_Lambda_S_Ref(1)
        Kr_max = TPF_Simul.Vect_Lambda_S_Ref(TPF_Simul.DimVect_KrPc)

        ' Verification de l'etat du simulateur
        If TPF_OpenSave.succes = True Then
            Flag_Restart = True
        Else
            Flag_Restart = False
        End If

        With TPF_EOR

            ReDim loDn(2 * TPF_Simul.Nb_Mailles + 1)
            ReDim loDR(2 * TPF_Simul.Nb_Mailles + 1)

            If TwoPhaseFlow.ReferenceDensity > 0 Then
                loReferenceDensity = TwoPhaseFlow.ReferenceDensity
            Else
                loReferenceDensity = 1
            End If


            ' F1 and F2 fall back to 1 for non-positive densities, so the later divisions by them
            ' stay finite.
            If RefFluid.Density_SI <= 0 Then F1 = 1 Else F1 = RefFluid.Density_SI
            If NonRefFluid.Density_SI <= 0 Then F2 = 1 Else F2 = NonRefFluid.Density_SI
            Phi_eq = Sample.Porosity_Average_SI

            For I = 0 To 2 * TPF_Simul.Nb_Mailles + 1
                loDn(I) = F2 / loReferenceDensity
                loDR(I) = F1 / loReferenceDensity
            Next I

            .DimVect_C = TPF_Simul.DimVect_KrPc
            ReDim .Vect_IFT_C(.DimVect_C)
            ReDim .Vect_Viscosity(1, .DimVect_C)
            ReDim .Vect_S_Nc(.DimVect_C)
            ReDim .Vect_Kr_max(1, .DimVect_C)
            ReDim .Vect_Rk(.DimVect_C)
            '
            ReDim Nc_min(1)
            ReDim Nc_max(1)
            ReDim Mu_0(1)

            ' Calcul de Kr_min, Kr_max et Pc_IFT
            .Reference_IFT = TwoPhaseFlow.ReferenceRate / Sample.Section_SI * RefFluid.Viscosity_Average_SI

            .Rho_s = .Rho_s_SI / loReferenceDensity

            For I = 0 To .N_Species
                .Cmax(I) = .Cmax_SI(I) / (TPF_EOR.Reference_C / loReferenceDensity)
                .b(I) = .b_SI(I) * .Reference_C
            Next I

            ReDim Vect_S(.DimVect_C)
            ' Dans le tableau vect_S, les valeurs Sw sont rangées dans l'ordre décroissantes
            For I = 1 To .DimVect_C
                ' Uniform grid running from 0 at I = 1 to 1 at I = DimVect_C; with DimVect_C = 5
                ' it is 0, 0.25, 0.5, 0.75 and 1. A DimVect_C of 1 would divide by zero.
                Vect_S(I) = (I - 1) / (.DimVect_C - 1)
            Next I

            ' Ajout d'un nouveau cas NaCL + NaOH + Mtc
            If .EOR_Type <> "HS_LS" Then

                ' Reconstruction de la table des proprietes

                ' Determine Cp_min, Cp_max, Cs_min, Cs_max, Nc_min et ´Nc_max
                If VAR_EditPoints(69).NbPoints > 0 Then
                    ' The scaling is SI value / F1 / (Reference_C / loReferenceDensity), the same
                    ' one applied to C_initial_SI. Table bounds and cell concentrations therefore
                    ' compare in the same units.
                    Cp_min = VAR_InfoProperties(69).LowerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                    Cp_max = VAR_InfoProperties(69).LargerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                Else
                    Cp_min = 0
                    Cp_max = 1
                End If

                If VAR_EditPoints(70).NbPoints > 0 Then
                    Cs_min = VAR_InfoProperties(70).LowerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                    Cs_max = VAR_InfoProperties(70).LargerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                Else
                    Cs_min = 0
                    Cs_max = 1
                End If

                If VAR_EditPoints(71).NbPoints > 0 Then
                    Nc_min(0) = VAR_InfoProperties(71).LowerX_Values_SI
                    Nc_max(0) = VAR_InfoProperties(71).LargerX_Values_SI
                Else
                    Nc_min(0) = 0
                    Nc_max(0) = 1
                End If

                If VAR_EditPoints(73).NbPoints > 0 Then
                    Nc_min(1) = VAR_InfoProperties(73).LowerX_Values_SI
                    Nc_max(1) = VAR_InfoProperties(73).LargerX_Values_SI
                Else
                    Nc_min(1) = 0
                    Nc_max(1) = 1
                End If

                If VAR_EditPoints(74).NbPoints > 0 Then
                    Crp_min = VAR_InfoProperties(74).LowerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                    Crp_max = VAR_InfoProperties(74).LargerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                Else
                    Crp_min = 0
                    Crp_max = 1
                End If

                J = 0
                ' Viscosity of the non-reference fluid relative to the reference fluid. It is the
                ' constant used for row 0 of Vect_Viscosity when its curve has no points.
                Mu_0(J) = NonRefFluid.Viscosity_Average_SI / RefFluid.Viscosity_Average_SI
                Indice = 68 + J
                ' Determination de la loi de viscosite
                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Viscosity(J, I) = A / RefFluid.Viscosity_Average_SI
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        .Vect_Viscosity(J, I) = Mu_0(J)
                    Next I
                End If

                J = 1
                Indice = 68 + J
                Mu_0(J) = 1
                ' Determination de la loi de viscosite
                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Viscosity(J, I) = A / RefFluid.Viscosity_Average_SI
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        .Vect_Viscosity(J, I) = Mu_0(J)
                    Next I
                End If

                ' Calcul de Pc_IFT_C
                Indice = 70
                If .Pc_IFT_SI > 0 Then
                    ' A positive Pc_IFT_SI takes precedence. Otherwise the value comes from the
                    ' curve's first grid point, and without points it is 1.
                    loPc_IFT = .Pc_IFT_SI / .Reference_IFT
                Else
                    If VAR_EditPoints(Indice).NbPoints > 0 Then
                        Calcul_Analytical(Vect_S(1), A, TPF_OpenSave.succes)
                        loPc_IFT = A / .Reference_IFT
                    Else
                        loPc_IFT = 1
                    End If
                End If

                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_IFT_C(I) = A / .Reference_IFT
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        .Vect_IFT_C(I) = loPc_IFT
                    Next I
                End If

                ' Pour le calcul de la capillary desaturation curve
                ' le cas Flag_Restart n'est pas prise en compte

                ' Calcul de S_Nc
                Indice = 71
                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_S_Nc(I) = A
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        .Vect_S_Nc(I) = 1 - (TwoPhaseFlow.SatMax_SI)
                    Next I
                End If


                ' Calcule de Kr_max
                J = 1

                Indice = 72 + J
                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Kr_max(J, I) = A
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        .Vect_Kr_max(J, I) = Kr_max
                    Next I
                End If

                Indice = 74
                ' Calcule de Rk
                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        ' Rk values that are not above zero are replaced by 0.001, because
                        ' TPF_EOR_Kr_Pc divides the Kr rows by Rk.
                        If A <= 0 Then A = 0.001
                        .Vect_Rk(I) = A
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        .Vect_Rk(I) = 1
                    Next I
                End If

            Else

                '=======================================================================================================================================
                ' Calcul de S_vs_Sat à rajouter
                '
                '=======================================================================================================================================

                ' Reconstruction de la table des proprietes

                ' Calcul des variables
                C_LS = .LS_SI / .Reference_C * loReferenceDensity / F1
                C_HS = .HS_SI / .Reference_C * loReferenceDensity / F1

                Dim DimVect As Integer = TPF_Simul.DimVect_KrPc
                ReDim .Vect_vs_Sat(11, DimVect)
                ReDim .Coef_Sal(5, 1)

                ReDim Vect_S(DimVect)
                For I = 1 To DimVect
                    Vect_S(I) = (I - 1) / (DimVect - 1)
                Next I
                Float_Delta = 1 / (DimVect - 1)
                C = 0

                ReDim .Calculation_from_HS_LS(3)
                J = 0
                Do
                    Select Case J
                        Case 0
                            B = 1
                            Indice = 75
                            Calcul_Analytical(Vect_S(DimVect), A, TPF_OpenSave.succes)
                            .Coef_Sal(1, 0) = A
                            Indice = 76
                            Calcul_Analytical(Vect_S(DimVect), A, TPF_OpenSave.succes)
                            ' Slope between the two curves' values at the last grid point, per
                            ' unit of scaled salinity.
                            .Coef_Sal(1, 1) = (A - .Coef_Sal(1, 0)) / (C_HS - C_LS)
                            Indice = 75
                            C = 0
                            D = .Coef_Sal(1, 0)
                        Case 1
                            B = NonRefFluid.Viscosity_Average_SI / RefFluid.Viscosity_Average_SI
                            Indice = 77
                            Calcul_Analytical(Vect_S(1), A, TPF_OpenSave.succes)
                            .Coef_Sal(2, 0) = A / B
                            Indice = 78
                            Calcul_Analytical(Vect_S(1), A, TPF_OpenSave.succes)
                            .Coef_Sal(2, 1) = (A / B - .Coef_Sal(2, 0)) / (C_HS - C_LS)
                            Indice = 77
                            C = 0
                            D = .Coef_Sal(2, 0)
                        Case Else
                            Indice = 80
                            B = TPF_Defaut.TwoPhaseFlow.ReferencePressure
                            ' Recherche de la saturation d'entree pour Pc
                            Calcul_Analytical(Vect_S(DimVect), A, TPF_OpenSave.succes)
                            .Coef_Sal(3, 0) = A / B
                            Calcul_Analytical(Vect_S(1), A, TPF_OpenSave.succes)
                            .Coef_Sal(4, 0) = A / B

                            Indice = 81
                            Calcul_Analytical(Vect_S(DimVect), A, TPF_OpenSave.succes)
                            .Coef_Sal(3, 1) = (A / B - .Coef_Sal(3, 0)) / (C_HS - C_LS)
                            .Coef_Sal(4, 1) = 0

                            Indice = 80
                            Calcul_Analytical(Vect_S(1), A, TPF_OpenSave.succes)
                            C = .Coef_Sal(3, 0)
                            D = .Coef_Sal(4, 0)
                            Sat(0) = 0
                            Sat(1) = 0
                    End Select

                    ' Ici NaCl pris comme reference si NaCl HS et 100% Mtc si NaCl LS

                    If (VAR_EditPoints(Indice).NbPoints * VAR_EditPoints(Indice + 1).NbPoints) > 0 Then
                        ' Definition de vs Sat
                        .Calculation_from_HS_LS(J) = True

                        For I = 1 To .DimVect_C
                            Calcul_Analytical(Vect_S(I), S, TPF_OpenSave.succes)
                            If Indice = 80 Then
                                If S >= 0 Then
                                    Sat(0) = I
                                End If
                            End If
                            ' Each value is normalised as (S/B − C)/(D − C), so C maps to 0 and D
                            ' maps to 1. With C = 0 and D = 2, a value of 1 maps to 0.5.
                            .Vect_vs_Sat(4 * J, I) = (S / B - C) / (D - C)
                        Next I

                        '''''''''''Derivation
                        ' premiere maille i = 1
                        I = 1
                        .Vect_vs_Sat(4 * J + 1, I) = (.Vect_vs_Sat(4 * J, I + 1) - .Vect_vs_Sat(4 * J, I)) / (Float_Delta)
                        'maillage uniforme
                        For I = 2 To DimVect - 1
                            ' Central difference on the uniform grid. For example, with a spacing
                            ' of 0.1, neighbours 0.2 and 0.6 give 0.5·0.4/0.1 = 2.
                            .Vect_vs_Sat(4 * J + 1, I) = 0.5 * (.Vect_vs_Sat(4 * J, I + 1) - .Vect_vs_Sat(4 * J, I - 1)) / Float_Delta
                        Next I
                        ' derniere maille I=Nb_mailles
                        I = DimVect
                        .Vect_vs_Sat(4 * J + 1, I) = (.Vect_vs_Sat(4 * J, I) - .Vect_vs_Sat(4 * J, I - 1)) / Float_Delta

                        Indice = Indice + 1

                        ' Calcule de vd de BCtSP
                        Select Case J
                            Case 0
                                Calcul_Analytical(Vect_S(DimVect), A, TPF_OpenSave.succes)
                                D = A
                            Case 1
                                Calcul_Analytical(Vect_S(1), A, TPF_OpenSave.succes)
                                D = A
                            Case Else
                                B = TPF_Defaut.TwoPhaseFlow.ReferencePressure

                                ' Calcul de la saturation d'entree pour Pc
                                Calcul_Analytical(Vect_S(DimVect), A, TPF_OpenSave.succes)
                                C = A / B
                                Calcul_Analytical(Vect_S(1), A, TPF_OpenSave.succes)
                                D = A / B
                        End Select

                        For I = 1 To DimVect
                            Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                            If Indice = 81 Then
                                If (A >= 0) Then Sat(1) = I
                            End If

                            ' This row stores, per unit of salinity, the normalised second curve
                            ' minus the first curve's normalised row.
                            .Vect_vs_Sat(4 * J + 2, I) = ((A / B - C) / (D - C) - .Vect_vs_Sat(4 * J, I)) / (C_HS - C_LS)
                        Next I

                        ' Derivation des Vect_vs_Sat
                        ' premiere maille i = 1
                        I = 1
                        .Vect_vs_Sat(4 * J + 3, I) = (.Vect_vs_Sat(4 * J + 2, I + 1) - .Vect_vs_Sat(4 * J + 2, I)) / Float_Delta
                        'maillage uniforme
                        For I = 2 To DimVect - 1
                            .Vect_vs_Sat(4 * J + 3, I) = 0.5 * (.Vect_vs_Sat(4 * J + 2, I + 1) - .Vect_vs_Sat(4 * J + 2, I - 1)) / Float_Delta
                        Next I
                        ' derniere maille I=Nb_mailles
                        I = DimVect
                        .Vect_vs_Sat(4 * J + 3, I) = 0.5 * (.Vect_vs_Sat(4 * J + 2, I) - .Vect_vs_Sat(4 * J + 2, I - 1)) / Float_Delta

                        ' Calcul de Finaux
                        .Coef_Sal(0, 0) = VAR_InfoProperties(75).LargerX_Values_SI
                        .Coef_Sal(0, 1) = (VAR_InfoProperties(76).LargerX_Values_SI - VAR_InfoProperties(75).LargerX_Values_SI) / (C_HS - C_LS)
                        If .Coef_Sal(0, 0) = 0 Then
                            .Coef_Sal(0, 0) = TwoPhaseFlow.SatMax_SI
                        End If
                        ' Calcul de Res_Sat

                        ' Determination de la saturation alors de l'entree de la capilaire

                        Indice = 80
                        ' GEN_Calcul_XReal is evaluated at Sat(0), the last grid point where the
                        ' Indice 80 curve was not negative.
                        .Coef_Sal(5, 0) = GEN_Calcul_XReal(Vect_S(Sat(0)))

                        Indice = 81
                        A = GEN_Calcul_XReal(Vect_S(Sat(1)))
                        .Coef_Sal(5, 1) = (A - .Coef_Sal(5, 0)) / (C_HS - C_LS)

                    Else

                        Select Case J
                            Case 0
                                For I = 1 To DimVect
                                    .Vect_vs_Sat(4 * J, I) = TPF_Defaut.TPF_Simul.Vect_Lambda_S_Ref(I)
                                    .Vect_vs_Sat(4 * J + 1, I) = TPF_Defaut.TPF_Simul.Vect_dLambda_dS_Ref(I)
                                Next I
                            Case 1
                                For I = 1 To DimVect
                                    .Vect_vs_Sat(4 * J, I) = TPF_Defaut.TPF_Simul.Vect_Lambda_S_NonRef(I)
                                    .Vect_vs_Sat(4 * J + 1, I) = TPF_Defaut.TPF_Simul.Vect_dLambda_dS_NonRef(I)
                                Next I
                            Case Else
                                For I = 1 To DimVect
                                    .Vect_vs_Sat(4 * J, I) = TPF_Defaut.TPF_Simul.Vect_Pc_S(0, I)
                                    .Vect_vs_Sat(4 * J + 1, I) = TPF_Defaut.TPF_Simul.Vect_dPc_dS(0, I)
                                Next I
                        End Select

                        .Coef_Sal(0, 0) = TwoPhaseFlow.SatMax_SI
                        .Coef_Sal(0, 1) = 0
                        .Coef_Sal(1, 0) = 1
                        .Coef_Sal(1, 1) = 0
                        .Coef_Sal(2, 0) = 1
                        .Coef_Sal(2, 1) = 0
                        .Coef_Sal(3, 0) = 1
                        .Coef_Sal(3, 1) = 0
                        .Coef_Sal(1, 0) = TPF_Defaut.TPF_Simul.SPc0
                        .Coef_Sal(1, 1) = 0

                    End If

                    J = J + 1
                Loop While J <= 2

                ReDim .Vect_Weight_KrRef(.DimVect_C)
                ReDim .Vect_Weight_KrNonRef(.DimVect_C)
                ReDim .Vect_Weight_Pc(.DimVect_C)

                Indice = 83
                If Convert.ToInt32(.Weight_KrRef_Enabled) * VAR_EditPoints(Indice).NbPoints <= 0 Then
                    For I = 1 To .DimVect_C
                        .Vect_Weight_KrRef(I) = 1
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Weight_KrRef(I) = A
                    Next I
                End If

                Indice = 84
                If Convert.ToInt32(.Weight_KrNonRef_Enabled) * VAR_EditPoints(Indice).NbPoints <= 0 Then
                    For I = 1 To .DimVect_C
                        .Vect_Weight_KrNonRef(I) = 1
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Weight_KrNonRef(I) = A
                    Next I
                End If

                Indice = 85
                If Convert.ToInt32(.Weight_Pc_Enabled) * VAR_EditPoints(Indice).NbPoints <= 0 Then
                    For I = 1 To .DimVect_C
                        .Vect_Weight_Pc(I) = 1
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Weight_Pc(I) = A
                    Next I
                End If


                J = 1
                Indice = 87
                Mu_0(J) = 1
                ' Determination de la loi de viscosite
                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Viscosity(J, I) = A / RefFluid.Viscosity_Average_SI
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        .Vect_Viscosity(J, I) = Mu_0(J)
                    Next I
                End If

                ReDim Csal_min(4)
                ReDim Csal_max(4)

                For I = 0 To 4
                    If VAR_EditPoints(83 + I).NbPoints > 0 Then
                        Csal_min(I) = VAR_InfoProperties(83 + I).LowerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                        Csal_max(I) = VAR_InfoProperties(83 + I).LargerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                    Else
                        Csal_min(I) = 0
                        Csal_max(I) = 1
                    End If
                Next I
            End If

            ' Allocation des blocs principaux
            ReDim .Tab_Profil(.DimTab_Profil, TPF_Simul.Nb_Mailles)
            ReDim .Vect_Entree(.DimTab_Profil)
            ReDim .Vect_Sortie(.DimTab_Profil)

            '======================================== Initialisation des varaibles d'etat ======================================================
            ' Dans cette version les quantites de Tab_Profil 5*n_C à 6+2*n_C ne sont plus pris en compte
            For J = 0 To .N_Species
                .Vect_Entree(3 + J) = .Vect_Input_Time_C(J, 1)
                ' Condition d'entree
                .Vect_Entree(4 + .N_Species + J) = .Vect_Entree(3 + J)

                ' Condition de sortie
                For I = 1 To TPF_Simul.Nb_Mailles
                    .Tab_Profil(3 + J, I) = .C_initial_SI(J) / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                    .Tab_Profil(4 + .N_Species + J, I) = .Tab_Profil(3 + J, I)
                Next I

                .Vect_Sortie(3 + J) = .Tab_Profil(3 + J, TPF_Simul.Nb_Mailles)
                .Vect_Sortie(4 + .N_Species + J) = .Vect_Sortie(3 + J)
            Next J


            ' Calcul des variables d'etats Kr et Pc
            Select Case .EOR_Type

                Case "APS" ' Cas 1

                    ' Definition de la loi de viscosite en fonction de Cp 
                    TPF_EOR_Table_Viscosity(.Vect_Entree(5), .Vect_Entree(1), Cp_min, Cp_max)
                    For I = 1 To TPF_Simul.Nb_Mailles
                        TPF_EOR_Table_Viscosity(.Tab_Profil(5, I), .Tab_Profil(1, I), Cp_min, Cp_max)
                    Next I
                    TPF_EOR_Table_Viscosity(.Vect_Sortie(5), .Vect_Sortie(1), Cp_min, Cp_max)

                    ' Definition de la loi de IFT en fonction de Cs
                    TPF_EOR_Table_IFT(.Vect_Entree(4), .Vect_Entree(2), Cs_min, Cs_max)
                    For I = 1 To TPF_Simul.Nb_Mailles
                        TPF_EOR_Table_IFT(.Tab_Profil(4, I), .Tab_Profil(2, I), Cs_min, Cs_max)
                    Next I
                    TPF_EOR_Table_IFT(.Vect_Sortie(4), .Vect_Sortie(2), Cs_min, Cs_max)

                Case "HS_LS" ' Cas 2

                    ' Definition de la loi de viscosite en fonction de Cs
                    TPF_EOR_Table_Viscosity(.Vect_Entree(6), .Vect_Entree(1), Csal_min(4), Csal_max(4))
                    For I = 1 To TPF_Simul.Nb_Mailles
                        TPF_EOR_Table_Viscosity(.Tab_Profil(6, I), .Tab_Profil(1, I), Csal_min(4), Csal_max(4))
                    Next I
                    TPF_EOR_Table_Viscosity(.Vect_Sortie(6), .Vect_Sortie(1), Csal_min(4), Csal_max(4))


            End Select

        End With

    End Sub

    ' Deuxieme version
    Public Sub TPF_EOR_Initialise()

        ' Scales densities, IFT, adsorption constants and concentration bounds, then builds the
        ' property tables on the uniform grid, either for HS_LS or for any other EOR_Type. It then
        ' allocates Tab_Profil, Vect_Entree and Vect_Sortie, sets the state of the species flagged
        ' in C_Calcul, and fills the viscosity and IFT rows. It needs Reference_C, C_Calcul and
        ' Vect_Input_Time_C from TPF_EOR_Initialise_Vect_Input_temps, plus Nb_Mailles and the KrPc
        ' tables of TPF_Simul.
        Dim S As Double
        Dim Sat(0 To 1) As Integer


        Dim Vect_S() As Double


        Dim A As Double
        Dim B As Double
        Dim Float_Delta As Double

        Dim F1 As Double
        Dim F2 As Double


        ' Calcul de Kr_min, Kr_max et Pc_IFT
        Kr_min = TPF_Simul.Vect_Lambda_S_Ref(1)
        ' Taken from the reference lambda table at its first and last grid points, so that table
        ' must already be built.
        Kr_max = TPF_Simul.Vect_Lambda_S_Ref(TPF_Simul.DimVect_KrPc)

        With TPF_EOR

            ReDim loDn(2 * TPF_Simul.Nb_Mailles + 1)
            ' This ReDim discards any arrays that TPF_EOR_Rho_from_Compr installed earlier; the
            ' loop below refills both arrays with constants.
            ReDim loDR(2 * TPF_Simul.Nb_Mailles + 1)

            If TwoPhaseFlow.ReferenceDensity > 0 Then
                loReferenceDensity = TwoPhaseFlow.ReferenceDensity
            Else
                loReferenceDensity = 1
            End If


            If RefFluid.Density_SI <= 0 Then F1 = 1 Else F1 = RefFluid.Density_SI
            If NonRefFluid.Density_SI <= 0 Then F2 = 1 Else F2 = NonRefFluid.Density_SI
            Phi_eq = Sample.Porosity_Average_SI

            ' Every interface index and cell index gets the same ratio. For example, a fluid
            ' density of 1000 against a reference of 1000 gives 1.
            For I = 0 To 2 * TPF_Simul.Nb_Mailles + 1
                loDn(I) = F2 / loReferenceDensity
                loDR(I) = F1 / loReferenceDensity
            Next I

            ' All concentration tables share the length of the KrPc tables, so one index grid
            ' serves every lookup.
            .DimVect_C = TPF_Simul.DimVect_KrPc
            ReDim .Vect_IFT_C(.DimVect_C)
            ReDim .Vect_Viscosity(1, .DimVect_C)
            ReDim .Vect_S_Nc(.DimVect_C)
            ReDim .Vect_Kr_max(1, .DimVect_C)
            ReDim .Vect_Rk(.DimVect_C)
            '
            ReDim Nc_min(1)
            ReDim Nc_max(1)
            ReDim Mu_0(1)

            ' Calcul de Kr_min, Kr_max et Pc_IFT
            .Reference_IFT = TwoPhaseFlow.ReferenceRate / Sample.Section_SI * RefFluid.Viscosity_Average_SI

            ' The solid density is scaled like the fluid densities, by loReferenceDensity.
            .Rho_s = .Rho_s_SI / loReferenceDensity

            For I = 0 To .N_Species
                ' Cmax is divided by Reference_C / loReferenceDensity and b is multiplied by
                ' Reference_C. With Reference_C 2 and loReferenceDensity 1000, a Cmax_SI of 0.004
                ' becomes 2.
                .Cmax(I) = .Cmax_SI(I) / (TPF_EOR.Reference_C / loReferenceDensity)
                .b(I) = .b_SI(I) * .Reference_C
            Next I

            ReDim Vect_S(.DimVect_C)
            ' Dans le tableau vect_S, les valeurs Sw sont rangées dans l'ordre décroissantes
            For I = 1 To .DimVect_C
                ' Grid of scaled abscissae from 0 to 1 at which every analytical curve below is
                ' sampled.
                Vect_S(I) = (I - 1) / (.DimVect_C - 1)
            Next I

            ' Ajout d'un nouveau cas NaCL + NaOH + Mtc
            If .EOR_Type <> "HS_LS" Then

                ' Reconstruction de la table des proprietes

                ' Determine Cp_min, Cp_max, Cs_min, Cs_max, Nc_min et ´Nc_max
                If VAR_EditPoints(69).NbPoints > 0 Then
                    ' Bounds of the viscosity table in the same scaled concentration units as the
                    ' cells; without points, 0 and 1.
                    Cp_min = VAR_InfoProperties(69).LowerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                    Cp_max = VAR_InfoProperties(69).LargerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                Else
                    Cp_min = 0
                    Cp_max = 1
                End If

                If VAR_EditPoints(70).NbPoints > 0 Then
                    Cs_min = VAR_InfoProperties(70).LowerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                    Cs_max = VAR_InfoProperties(70).LargerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                Else
                    Cs_min = 0
                    Cs_max = 1
                End If

                If VAR_EditPoints(71).NbPoints > 0 Then
                    Nc_min(0) = VAR_InfoProperties(71).LowerX_Values_SI
                    Nc_max(0) = VAR_InfoProperties(71).LargerX_Values_SI
                Else
                    Nc_min(0) = 0
                    Nc_max(0) = 1
                End If

                If VAR_EditPoints(73).NbPoints > 0 Then
                    Nc_min(1) = VAR_InfoProperties(73).LowerX_Values_SI
                    Nc_max(1) = VAR_InfoProperties(73).LargerX_Values_SI
                Else
                    Nc_min(1) = 0
                    Nc_max(1) = 1
                End If

                If VAR_EditPoints(74).NbPoints > 0 Then
                    Crp_min = VAR_InfoProperties(74).LowerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                    Crp_max = VAR_InfoProperties(74).LargerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                Else
                    Crp_min = 0
                    Crp_max = 1
                End If

                J = 0
                ' Viscosity ratio of the non-reference to the reference fluid; it fills row 0 when
                ' the curve has no points.
                Mu_0(J) = NonRefFluid.Viscosity_Average_SI / RefFluid.Viscosity_Average_SI
                Indice = 68 + J
                ' Determination de la loi de viscosite
                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Viscosity(J, I) = A / RefFluid.Viscosity_Average_SI
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        .Vect_Viscosity(J, I) = Mu_0(J)
                    Next I
                End If

                J = 1
                Indice = 68 + J
                ' Mu_0(1) is fixed at 1, so the Kr routines divide by the cell viscosity alone.
                Mu_0(J) = 1
                ' Determination de la loi de viscosite
                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Viscosity(J, I) = A / RefFluid.Viscosity_Average_SI
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        .Vect_Viscosity(J, I) = Mu_0(J)
                    Next I
                End If

                ' Calcul de Pc_IFT_C
                Indice = 70
                ' A positive Pc_IFT_SI takes precedence over the curve's first point, and 1 is the
                ' last fallback.
                If .Pc_IFT_SI > 0 Then
                    loPc_IFT = .Pc_IFT_SI / .Reference_IFT
                Else
                    If VAR_EditPoints(Indice).NbPoints > 0 Then
                        Calcul_Analytical(Vect_S(1), A, TPF_OpenSave.succes)
                        loPc_IFT = A / .Reference_IFT
                    Else
                        loPc_IFT = 1
                    End If
                End If

                ' IFT table relative to Reference_IFT. Without points every entry equals loPc_IFT,
                ' so the IFT is constant and the Pc rescaling in TPF_EOR_Kr_Pc becomes a factor of
                ' 1.
                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_IFT_C(I) = A / .Reference_IFT
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        .Vect_IFT_C(I) = loPc_IFT
                    Next I
                End If

                ' Pour le calcul de la capillary desaturation curve
                ' le cas Flag_Restart n'est pas prise en compte

                ' Calcul de S_Nc
                Indice = 71
                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_S_Nc(I) = A
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        ' The default desaturation curve is flat at 1 − SatMax_SI, so
                        ' TPF_EOR_Sat_EndPoints then gives the same end point in every cell.
                        .Vect_S_Nc(I) = 1 - (TwoPhaseFlow.SatMax_SI)
                    Next I
                End If


                ' Calcule de Kr_max
                J = 1

                Indice = 72 + J
                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Kr_max(J, I) = A
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        ' With the default constant Kr_max, the rescaling factor (A −
                        ' Kr_min)/(Kr_max − Kr_min) in TPF_EOR_Kr_Pc equals 1 and Kr is unchanged.
                        .Vect_Kr_max(J, I) = Kr_max
                    Next I
                End If

                Indice = 74
                ' Calcule de Rk
                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        ' Rk values that are not above zero are clamped to 0.001, because the Kr
                        ' rows are later divided by Rk.
                        If A <= 0 Then A = 0.001
                        .Vect_Rk(I) = A
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        .Vect_Rk(I) = 1
                    Next I
                End If

            Else

                '=======================================================================================================================================
                ' Calcul de S_vs_Sat à rajouter
                '
                '=======================================================================================================================================

                ' Reconstruction de la table des proprietes

                ' Calcul des variables
                C_LS = .LS_SI / .Reference_C * loReferenceDensity / F1
                ' Salinity bounds scaled like cell concentrations: SI / Reference_C ×
                ' loReferenceDensity / F1.
                C_HS = .HS_SI / .Reference_C * loReferenceDensity / F1

                Dim DimVect As Integer = TPF_Simul.DimVect_KrPc
                ' Rows 4J to 4J+3, for groups J = 0, 1 and 2, hold the first curve, its
                ' derivative, the second curve and its derivative, which makes 12 rows numbered 0
                ' to 11. TPF_EOR_Table_Vect_vs_Sat interpolates all 12 at once.
                ReDim .Vect_vs_Sat(11, DimVect)
                ReDim .Coef_Sal(1, 1)

                ReDim Vect_S(DimVect)
                For I = 1 To DimVect
                    Vect_S(I) = (I - 1) / (DimVect - 1)
                Next I
                ' Grid spacing of Vect_S, for example 0.1 with 11 points, used by the finite
                ' differences below.
                Float_Delta = 1 / (DimVect - 1)

                ' An entry is set True only for groups whose two curves both have points; the
                ' other entries stay False.
                ReDim .Calculation_from_HS_LS(3)
                J = 0
                Do
                    Select Case J
                        Case 0
                            ' Group 0: curves 75 and 76, unscaled (divisor 1).
                            B = 1
                            Indice = 75
                        Case 1
                            ' Group 1: curves 77 and 78, divided by the viscosity ratio of the
                            ' non-reference to the reference fluid.
                            B = NonRefFluid.Viscosity_Average_SI / RefFluid.Viscosity_Average_SI
                            Indice = 77
                        Case Else
                            Indice = 80
                            ' Group 2: curves 80 and 81, divided by the reference pressure. Sat(0)
                            ' and Sat(1) restart at 0 so the search below finds the last
                            ' non-negative point afresh.
                            B = TPF_Defaut.TwoPhaseFlow.ReferencePressure
                            ' Recherche de la saturation d'entree pour Pc
                            Sat(0) = 0
                            Sat(1) = 0
                    End Select

                    ' Ici NaCl pris comme reference si NaCl HS et 100% Mtc si NaCl LS

                    If (VAR_EditPoints(Indice).NbPoints * VAR_EditPoints(Indice + 1).NbPoints) > 0 Then
                        ' Definition de vs Sat
                        .Calculation_from_HS_LS(J) = True

                        For I = 1 To .DimVect_C
                            Calcul_Analytical(Vect_S(I), S, TPF_OpenSave.succes)
                            If Indice = 80 Then
                                If S >= 0 Then
                                    Sat(0) = I
                                End If
                            End If
                            ' First curve of the group, sampled at each grid point and divided by
                            ' B.
                            .Vect_vs_Sat(4 * J, I) = S / B
                        Next I

                        '''''''''''Derivation
                        ' premiere maille i = 1
                        I = 1
                        ' A one-sided difference at the first point, central differences inside
                        ' and a one-sided difference at the last point give a derivative row as
                        ' long as the value row.
                        .Vect_vs_Sat(4 * J + 1, I) = (.Vect_vs_Sat(4 * J, I + 1) - .Vect_vs_Sat(4 * J, I)) / (Float_Delta)
                        'maillage uniforme
                        For I = 2 To DimVect - 1
                            .Vect_vs_Sat(4 * J + 1, I) = 0.5 * (.Vect_vs_Sat(4 * J, I + 1) - .Vect_vs_Sat(4 * J, I - 1)) / Float_Delta
                        Next I
                        ' derniere maille I=Nb_mailles
                        I = DimVect
                        .Vect_vs_Sat(4 * J + 1, I) = (.Vect_vs_Sat(4 * J, I) - .Vect_vs_Sat(4 * J, I - 1)) / Float_Delta

                        ' Indice moves to the group's second curve before it is sampled.
                        Indice = Indice + 1


                        ' Definition de vd Sat
                        For I = 1 To DimVect
                            Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                            If Indice = 81 Then
                                If (A >= 0) Then Sat(1) = I
                            End If

                            ' Second curve of the group, divided by the same B so both rows share
                            ' units and can be blended linearly in TPF_EOR_Kr_HS_LS.
                            .Vect_vs_Sat(4 * J + 2, I) = A / B
                        Next I

                        ' Derivation des Vect_vs_Sat
                        ' premiere maille i = 1
                        I = 1
                        .Vect_vs_Sat(4 * J + 3, I) = (.Vect_vs_Sat(4 * J + 2, I + 1) - .Vect_vs_Sat(4 * J + 2, I)) / Float_Delta
                        'maillage uniforme
                        For I = 2 To DimVect - 1
                            .Vect_vs_Sat(4 * J + 3, I) = 0.5 * (.Vect_vs_Sat(4 * J + 2, I + 1) - .Vect_vs_Sat(4 * J + 2, I - 1)) / Float_Delta
                        Next I
                        ' derniere maille I=Nb_mailles
                        I = DimVect
                        .Vect_vs_Sat(4 * J + 3, I) = 0.5 * (.Vect_vs_Sat(4 * J + 2, I) - .Vect_vs_Sat(4 * J + 2, I - 1)) / Float_Delta

                        ' Calcul de Finaux

                        ' Calcul de Res_Sat

                        ' Determination de la saturation alors de l'entree de la capilaire
                        Select Case J
                            ' The residual law in Coef_Sal(0,*) comes from group 0 when it has
                            ' points. Groups 1 and 2 fill only entries that are still zero, so the
                            ' first group with points wins.
                            Case 0 ' Res_Sat de NaCl
                                .Coef_Sal(0, 0) = VAR_InfoProperties(75).LargerX_Values_SI
                                .Coef_Sal(0, 1) = (VAR_InfoProperties(76).LargerX_Values_SI - VAR_InfoProperties(75).LargerX_Values_SI) / (C_HS - C_LS)
                            Case 1 ' Res_Sat de C+O
                                If .Coef_Sal(0, 0) = 0 Then
                                    .Coef_Sal(0, 0) = VAR_InfoProperties(77).LargerX_Values_SI
                                End If
                                If .Coef_Sal(0, 1) = 0 Then
                                    .Coef_Sal(0, 1) = (VAR_InfoProperties(78).LargerX_Values_SI - VAR_InfoProperties(77).LargerX_Values_SI) / (C_HS - C_LS)
                                End If
                            Case 2 'Res_Sat de Mtc
                                If .Coef_Sal(0, 0) = 0 Then
                                    .Coef_Sal(0, 0) = VAR_InfoProperties(80).LargerX_Values_SI
                                End If
                                If .Coef_Sal(0, 1) = 0 Then
                                    .Coef_Sal(0, 1) = (VAR_InfoProperties(81).LargerX_Values_SI - VAR_InfoProperties(80).LargerX_Values_SI) / (C_HS - C_LS)
                                End If
                        End Select

                        Indice = 80
                        ' Coef_Sal(1,*) gives SPc0 as a linear function of outlet salinity in
                        ' TPF_EOR_Kr_HS_LS: the value at Sat(0) on curve 80 plus a slope towards
                        ' curve 81.
                        .Coef_Sal(1, 0) = GEN_Calcul_XReal(Vect_S(Sat(0)))
                        Indice = 81
                        A = GEN_Calcul_XReal(Vect_S(Sat(1)))
                        .Coef_Sal(1, 1) = (A - .Coef_Sal(1, 0)) / (C_HS - C_LS)

                    Else

                        Select Case J
                            Case 0
                                For I = 1 To DimVect
                                    ' Fallback: both curves of the group are copied from the same
                                    ' default table, so the blend (1−d)·x + d·x in
                                    ' TPF_EOR_Kr_HS_LS returns x and salinity has no effect on
                                    ' this group.
                                    .Vect_vs_Sat(4 * J, I) = TPF_Defaut.TPF_Simul.Vect_Lambda_S_Ref(I)
                                    .Vect_vs_Sat(4 * J + 1, I) = TPF_Defaut.TPF_Simul.Vect_dLambda_dS_Ref(I)
                                    .Vect_vs_Sat(4 * J + 2, I) = TPF_Defaut.TPF_Simul.Vect_Lambda_S_Ref(I)
                                    .Vect_vs_Sat(4 * J + 3, I) = TPF_Defaut.TPF_Simul.Vect_dLambda_dS_Ref(I)
                                Next I
                            Case 1
                                For I = 1 To DimVect
                                    .Vect_vs_Sat(4 * J, I) = TPF_Defaut.TPF_Simul.Vect_Lambda_S_NonRef(I)
                                    .Vect_vs_Sat(4 * J + 1, I) = TPF_Defaut.TPF_Simul.Vect_dLambda_dS_NonRef(I)
                                    .Vect_vs_Sat(4 * J + 2, I) = TPF_Defaut.TPF_Simul.Vect_Lambda_S_NonRef(I)
                                    .Vect_vs_Sat(4 * J + 3, I) = TPF_Defaut.TPF_Simul.Vect_dLambda_dS_NonRef(I)
                                Next I
                            Case Else
                                For I = 1 To DimVect
                                    .Vect_vs_Sat(4 * J, I) = TPF_Defaut.TPF_Simul.Vect_Pc_S(0, I)
                                    .Vect_vs_Sat(4 * J + 1, I) = TPF_Defaut.TPF_Simul.Vect_dPc_dS(0, I)
                                    .Vect_vs_Sat(4 * J + 2, I) = TPF_Defaut.TPF_Simul.Vect_Pc_S(0, I)
                                    .Vect_vs_Sat(4 * J + 3, I) = TPF_Defaut.TPF_Simul.Vect_dPc_dS(0, I)
                                Next I
                        End Select

                        ' Without curves, SPc0 stays at the default simulator value for every
                        ' salinity, because the slope is 0.
                        .Coef_Sal(1, 0) = TPF_Defaut.TPF_Simul.SPc0
                        .Coef_Sal(1, 1) = 0

                    End If

                    J = J + 1
                Loop While J <= 2

                ' If no group supplied a residual law, SatMax_SI serves as a constant end point.
                If .Coef_Sal(0, 0) = 0 Then .Coef_Sal(0, 0) = TwoPhaseFlow.SatMax_SI

                ReDim .Vect_Weight_KrRef(.DimVect_C)
                ReDim .Vect_Weight_KrNonRef(.DimVect_C)
                ReDim .Vect_Weight_Pc(.DimVect_C)

                Indice = 83
                ' Convert.ToInt32 maps True to 1 (unlike CInt, which gives −1). The product is
                ' therefore positive only when the weight is enabled and the curve has points;
                ' otherwise every weight is 1.
                If Convert.ToInt32(.Weight_KrRef_Enabled) * VAR_EditPoints(Indice).NbPoints <= 0 Then
                    For I = 1 To .DimVect_C
                        .Vect_Weight_KrRef(I) = 1
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Weight_KrRef(I) = A
                    Next I
                End If

                Indice = 84
                If Convert.ToInt32(.Weight_KrNonRef_Enabled) * VAR_EditPoints(Indice).NbPoints <= 0 Then
                    For I = 1 To .DimVect_C
                        .Vect_Weight_KrNonRef(I) = 1
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Weight_KrNonRef(I) = A
                    Next I
                End If

                Indice = 85
                If Convert.ToInt32(.Weight_Pc_Enabled) * VAR_EditPoints(Indice).NbPoints <= 0 Then
                    For I = 1 To .DimVect_C
                        .Vect_Weight_Pc(I) = 1
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Weight_Pc(I) = A
                    Next I
                End If


                J = 1
                Indice = 87
                ' In the HS_LS case, row 1 of Vect_Viscosity, the row TPF_EOR_Table_Viscosity
                ' reads, comes from curve 87.
                Mu_0(J) = 1
                ' Determination de la loi de viscosite
                If VAR_EditPoints(Indice).NbPoints > 0 Then
                    For I = 1 To .DimVect_C
                        Calcul_Analytical(Vect_S(I), A, TPF_OpenSave.succes)
                        .Vect_Viscosity(J, I) = A / RefFluid.Viscosity_Average_SI
                    Next I
                Else
                    For I = 1 To .DimVect_C
                        .Vect_Viscosity(J, I) = Mu_0(J)
                    Next I
                End If

                ReDim Csal_min(4)
                ReDim Csal_max(4)

                For I = 0 To 4
                    If VAR_EditPoints(83 + I).NbPoints > 0 Then
                        ' Bounds scaled as cell concentrations; element 4 later serves as the
                        ' viscosity table range.
                        Csal_min(I) = VAR_InfoProperties(83 + I).LowerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                        Csal_max(I) = VAR_InfoProperties(83 + I).LargerX_Values_SI / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                    Else
                        Csal_min(I) = 0
                        Csal_max(I) = 1
                    End If
                Next I
            End If

            ' Allocation des blocs principaux
            ReDim .Tab_Profil(.DimTab_Profil, TPF_Simul.Nb_Mailles)
            ' ReDim zeroes the arrays, so adsorbed amounts and inactive species start at 0.
            ReDim .Vect_Entree(.DimTab_Profil)
            ReDim .Vect_Sortie(.DimTab_Profil)

            '======================================== Initialisation des varaibles d'etat ======================================================
            ' Dans cette version les quantites de Tab_Profil 5*n_C à 6+2*n_C ne sont plus pris en compte
            For J = 0 To .N_Species
                ' Only flagged species get inlet, cell and outlet values; the others keep the
                ' zeros from the ReDim.
                If .C_Calcul(J) = True Then
                    .Vect_Entree(3 + J) = .Vect_Input_Time_C(J, 1)
                    ' Condition d'entree
                    .Vect_Entree(4 + .N_Species + J) = .Vect_Entree(3 + J)

                    ' Condition de sortie
                    For I = 1 To TPF_Simul.Nb_Mailles
                        ' Example: C_initial_SI 10, F1 1000, Reference_C 2 and loReferenceDensity
                        ' 1000 give 10/1000/0.002 = 5 in every cell. The saved copy in row
                        ' 4+N_Species+J starts equal to it.
                        .Tab_Profil(3 + J, I) = .C_initial_SI(J) / F1 / (TPF_EOR.Reference_C / loReferenceDensity)
                        .Tab_Profil(4 + .N_Species + J, I) = .Tab_Profil(3 + J, I)
                    Next I

                    .Vect_Sortie(3 + J) = .Tab_Profil(3 + J, TPF_Simul.Nb_Mailles)
                    .Vect_Sortie(4 + .N_Species + J) = .Vect_Sortie(3 + J)
                End If
            Next J


            ' Calcul des variables d'etats Kr et Pc
            Select Case .EOR_Type

                ' In this case viscosity is read from the concentration in row 5 over
                ' Cp_min–Cp_max and IFT from row 4 over Cs_min–Cs_max. Rows 1 and 2 receive the
                ' results.
                Case "APS" ' Cas 1

                    ' Definition de la loi de viscosite en fonction de Cp 
                    TPF_EOR_Table_Viscosity(.Vect_Entree(5), .Vect_Entree(1), Cp_min, Cp_max)
                    For I = 1 To TPF_Simul.Nb_Mailles
                        TPF_EOR_Table_Viscosity(.Tab_Profil(5, I), .Tab_Profil(1, I), Cp_min, Cp_max)
                    Next I
                    TPF_EOR_Table_Viscosity(.Vect_Sortie(5), .Vect_Sortie(1), Cp_min, Cp_max)

                    ' Definition de la loi de IFT en fonction de Cs
                    TPF_EOR_Table_IFT(.Vect_Entree(4), .Vect_Entree(2), Cs_min, Cs_max)
                    For I = 1 To TPF_Simul.Nb_Mailles
                        TPF_EOR_Table_IFT(.Tab_Profil(4, I), .Tab_Profil(2, I), Cs_min, Cs_max)
                    Next I
                    TPF_EOR_Table_IFT(.Vect_Sortie(4), .Vect_Sortie(2), Cs_min, Cs_max)

                Case "HS_LS" ' Cas 2

                    ' Definition de la loi de viscosite en fonction de Cs
                    TPF_EOR_Table_Viscosity(.Vect_Entree(6), .Vect_Entree(1), Csal_min(4), Csal_max(4))
                    For I = 1 To TPF_Simul.Nb_Mailles
                        ' In the HS_LS case viscosity follows the concentration in row 6, over the
                        ' range Csal_min(4)–Csal_max(4).
                        TPF_EOR_Table_Viscosity(.Tab_Profil(6, I), .Tab_Profil(1, I), Csal_min(4), Csal_max(4))
                    Next I
                    TPF_EOR_Table_Viscosity(.Vect_Sortie(6), .Vect_Sortie(1), Csal_min(4), Csal_max(4))

            End Select

        End With

    End Sub

    ''' <summary>
    ''' Refreshes viscosity and IFT from the current concentrations, then rescales TPF_Simul's rows
    ''' 8 and 14 by the Kr_max found from the capillary number, and divides them by Rk times
    ''' viscosity. It also multiplies the Pc rows 9 and 30 by IFT/loPc_IFT and recomputes Pc
    ''' differences in row 10. All rescaling is applied in place, so each call expects those rows to
    ''' hold freshly computed base values; a second call on the same values applies the factors
    ''' again.
    ''' </summary>
    Public Sub TPF_EOR_Kr_Pc()

        ' S:Saturation, Kr:Permeability Reduction, Nc: Capillary number, Rk:Resistance Factor

        ' Variable locale
        Dim Vect_Nc(TPF_Simul.Nb_Mailles + 1) As Double
        Dim A As Double
        Dim Nc As Double
        Dim iCOE As Short

        ' TPF_EOR_Sat_EndPoints reads viscosity and IFT before they are refreshed below, so it
        ' uses the values from the previous call or from initialisation.
        TPF_EOR_Sat_EndPoints()

        '======================================== Restitution d'ancienne lois de proprietes ================================================
        With TPF_EOR

            ' Definition de la loi de viscosite en fonction de Cp 
            TPF_EOR_Table_Viscosity(.Vect_Entree(5), .Vect_Entree(1), Cp_min, Cp_max)
            ' Viscosity is refreshed first, because the capillary number below divides viscosity
            ' by IFT.
            For I = 1 To TPF_Simul.Nb_Mailles
                TPF_EOR_Table_Viscosity(.Tab_Profil(5, I), .Tab_Profil(1, I), Cp_min, Cp_max)
            Next I
            TPF_EOR_Table_Viscosity(.Vect_Sortie(5), .Vect_Sortie(1), Cp_min, Cp_max)

            ' Definition de la loi de IFT en fonction de Cs
            TPF_EOR_Table_IFT(.Vect_Entree(4), .Vect_Entree(2), Cs_min, Cs_max)
            For I = 1 To TPF_Simul.Nb_Mailles
                TPF_EOR_Table_IFT(.Tab_Profil(4, I), .Tab_Profil(2, I), Cs_min, Cs_max)
            Next I
            TPF_EOR_Table_IFT(.Vect_Sortie(4), .Vect_Sortie(2), Cs_min, Cs_max)


            For J = 0 To 1
                J = 1
                ' Equation du Capilary desaturateion curve
                Nc = TPF_Simul.Vect_Entree(20 + J) / (Sample.Section_SI / TPF_Defaut.TwoPhaseFlow.ReferenceLength ^ 2) * .Vect_Entree(J) / .Vect_Entree(2)
                ' Nc is TPF_Simul row 21, divided by Section_SI / ReferenceLength², times
                ' viscosity over IFT. TPF_EOR_Table_KrMax then maps log10(Nc) onto row 1 of
                ' Vect_Kr_max.
                iCOE = 1
                TPF_EOR_Table_KrMax(iCOE, Nc, A, Nc_min(1), Nc_max(1))
                ' Linear map that keeps Kr_min fixed and sends Kr_max to A. For example, Kr_min 0,
                ' Kr_max 0.8, A 0.4 and Kr 0.6 give 0.6·0.4/0.8 = 0.3.
                TPF_Simul.Vect_Entree(7 + J) = Kr_min + (TPF_Simul.Vect_Entree(7 + J) - Kr_min) * (A - Kr_min) / (Kr_max - Kr_min)
                ' Row 14 is only scaled by the same ratio, without the Kr_min offset.
                TPF_Simul.Vect_Entree(13 + J) = TPF_Simul.Vect_Entree(13 + J) * (A - Kr_min) / (Kr_max - Kr_min)

                For I = 1 To TPF_Simul.Nb_Mailles
                    Nc = TPF_Simul.Tab_Profil(20 + J, I) / (Sample.Section_SI / TPF_Defaut.TwoPhaseFlow.ReferenceLength ^ 2) * .Tab_Profil(J, I) / .Tab_Profil(2, I)
                    iCOE = 1
                    TPF_EOR_Table_KrMax(iCOE, Nc, A, Nc_min(1), Nc_max(1))
                    ' Calcul de Kr_max
                    TPF_Simul.Tab_Profil(7 + J, I) = Kr_min + (TPF_Simul.Tab_Profil(7 + J, I) - Kr_min) * (A - Kr_min) / (Kr_max - Kr_min)

                    ' Calcul de Rk_1
                    TPF_Simul.Tab_Profil(13 + J, I) = TPF_Simul.Tab_Profil(13 + J, I) * (A - Kr_min) / (Kr_max - Kr_min)
                Next I

                Nc = TPF_Simul.Vect_Sortie(20 + J) / (Sample.Section_SI / TPF_Defaut.TwoPhaseFlow.ReferenceLength ^ 2) * .Vect_Sortie(J) / .Vect_Sortie(2)
                iCOE = 1
                TPF_EOR_Table_KrMax(iCOE, Nc, A, Nc_min(1), Nc_max(1))
                ' Calcul de Kr_max
                TPF_Simul.Vect_Sortie(7 + J) = Kr_min + (TPF_Simul.Vect_Sortie(7 + J) - Kr_min) * (A - Kr_min) / (Kr_max - Kr_min)

                ' Calcul de Rk_1
                TPF_Simul.Vect_Sortie(13 + J) = TPF_Simul.Vect_Sortie(13 + J) * (A - Kr_min) / (Kr_max - Kr_min)

            Next
            ' Calcul de Rk2
            TPF_EOR_Table_Rk(.Vect_Entree(11), Vect_Nc(0), Crp_min, Crp_max)
            ' Vect_Nc receives the Rk values looked up from row 11, with index 0 for the inlet and
            ' Nb_Mailles+1 for the outlet.
            For I = 1 To TPF_Simul.Nb_Mailles
                TPF_EOR_Table_Rk(.Tab_Profil(11, I), Vect_Nc(I), Crp_min, Crp_max)
            Next I
            TPF_EOR_Table_Rk(.Vect_Sortie(11), Vect_Nc(TPF_Simul.Nb_Mailles + 1), Crp_min, Crp_max)

            With TPF_Simul
                ' Calcul de Rk1
                J = 1
                ' Kr is divided by Rk times viscosity and multiplied by Mu_0(1), which is 1. A
                ' zero Rk or viscosity would divide by zero.
                .Vect_Entree(7 + J) = .Vect_Entree(7 + J) * Mu_0(J) / (Vect_Nc(0) * TPF_EOR.Vect_Entree(J))
                For I = 1 To .Nb_Mailles
                    .Tab_Profil(7 + J, I) = .Tab_Profil(7 + J, I) * Mu_0(J) / (Vect_Nc(I) * TPF_EOR.Tab_Profil(J, I))
                Next I
                .Vect_Sortie(7 + J) = .Vect_Sortie(7 + J) * Mu_0(J) / (Vect_Nc(.Nb_Mailles + 1) * TPF_EOR.Vect_Sortie(J))

                .Vect_Entree(13 + J) = .Vect_Entree(13 + J) * Mu_0(J) / (Vect_Nc(0) * TPF_EOR.Vect_Entree(J))
                For I = 1 To .Nb_Mailles
                    .Tab_Profil(13 + J, I) = .Tab_Profil(13 + J, I) * Mu_0(J) / (Vect_Nc(I) * TPF_EOR.Tab_Profil(J, I))
                Next I
                .Vect_Sortie(13 + J) = .Vect_Sortie(13 + J) * Mu_0(J) / (Vect_Nc(.Nb_Mailles + 1) * TPF_EOR.Vect_Sortie(J))

                ' Recalcul de Pc
                .Vect_Entree(9) = .Vect_Entree(9) * TPF_EOR.Vect_Entree(2) / loPc_IFT

                For I = 1 To TPF_Simul.Nb_Mailles
                    ' Pc scales with local IFT over the reference: an IFT half of loPc_IFT halves
                    ' Pc.
                    .Tab_Profil(9, I) = .Tab_Profil(9, I) * TPF_EOR.Tab_Profil(2, I) / loPc_IFT
                Next I
                .Vect_Sortie(9) = .Vect_Sortie(9) * TPF_EOR.Vect_Sortie(2) / loPc_IFT

                .Vect_Entree(30) = .Vect_Entree(30) * TPF_EOR.Vect_Entree(2) / loPc_IFT
                For I = 1 To TPF_Simul.Nb_Mailles
                    .Tab_Profil(30, I) = .Tab_Profil(30, I) * TPF_EOR.Tab_Profil(2, I) / loPc_IFT
                Next I
                .Vect_Sortie(30) = .Vect_Sortie(30) * TPF_EOR.Vect_Sortie(2) / loPc_IFT

                ' Calcul de Pc'
                If .Pc_Nul = False Then
                    I = 1
                    ' Row 10 holds Pc differences divided by TPF_Simul row 3; the inlet copies the
                    ' first cell's value.
                    .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Vect_Entree(9)) / .Tab_Profil(3, I)
                    .Vect_Entree(10) = .Tab_Profil(10, I)
                    For I = 2 To TPF_Simul.Nb_Mailles
                        .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Tab_Profil(9, I - 1)) / .Tab_Profil(3, I)
                    Next I
                    I = TPF_Simul.Nb_Mailles
                    ' The outlet difference is divided by row 4 of the last cell instead of row 3.
                    .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, I)) / .Tab_Profil(4, I)
                End If

            End With

        End With

    End Sub

    ' 2eme version
    Public Sub TPF_EOR_Kr_HS_LS_BackUp_2019_10_25()
        ' Alternative HS_LS Kr and Pc update. It interpolates with weights from
        ' TPF_EOR_Table_Weight and multiplies by the linear salinity laws in Coef_Sal rows 1 to 3,
        ' and it uses Coef_Sal(4,0) and Coef_Sal(5,*), which only the alternative initialisation
        ' sizes.
        Dim iSal As Short = 2 * 3 + 0


        ' Calcul d'une nouvelle valeur de Kr_r=kr_r(s_r) pour la phase de reference
        Dim Vect_S() As Double
        Dim Delta_C As Double
        Dim Sat_EP(,) As Double
        Dim Vect_Coef_Sal(,) As Double

        With TPF_EOR
            ' definition de loi de viscosite en fonction de C
            TPF_EOR_Table_Viscosity(.Vect_Entree(iSal), .Vect_Entree(1), Csal_min(4), Csal_max(4))
            For I = 1 To TPF_Simul.Nb_Mailles
                TPF_EOR_Table_Viscosity(.Tab_Profil(iSal, I), .Tab_Profil(1, I), Csal_min(4), Csal_max(4))
            Next I
            TPF_EOR_Table_Viscosity(.Vect_Sortie(iSal), .Vect_Sortie(1), Csal_min(4), Csal_max(4))
        End With

        ' definição de vs_sat
        With TPF_Simul
            ReDim Vect_S(.Nb_Mailles + 1)
            ReDim Vect_Coef_Sal(.Nb_Mailles + 1, 2)
            ReDim Sat_EP(.Nb_Mailles + 1, 11)


            'Variation due a l'adsorption
            J = 0
            Do
                ' Vect_Coef_Sal(I, J) = Coef_Sal(J+1,0) + (C − C_LS)·Coef_Sal(J+1,1) per position,
                ' with 0 for the inlet and Nb_Mailles+1 for the outlet.
                Vect_Coef_Sal(0, J) = TPF_EOR.Coef_Sal(J + 1, 0) + (TPF_EOR.Vect_Entree(iSal) - C_LS) * TPF_EOR.Coef_Sal(J + 1, 1)
                For I = 1 To .Nb_Mailles
                    Vect_Coef_Sal(I, J) = TPF_EOR.Coef_Sal(J + 1, 0) + (TPF_EOR.Tab_Profil(iSal, I) - C_LS) * TPF_EOR.Coef_Sal(J + 1, 1)
                Next I
                Vect_Coef_Sal(.Nb_Mailles + 1, J) = TPF_EOR.Coef_Sal(J + 1, 0) + (TPF_EOR.Vect_Sortie(iSal) - C_LS) * TPF_EOR.Coef_Sal(J + 1, 1)
                J = J + 1
            Loop While J <= 2


            ' definition de vs_sat
            .Vect_Entree(29) = TPF_EOR.Coef_Sal(0, 0) + (TPF_EOR.Vect_Entree(iSal) - C_LS) * TPF_EOR.Coef_Sal(0, 1)
            Vect_S(0) = (.Vect_Entree(19) - .Vect_Entree(28)) / (.Vect_Entree(29) - .Vect_Entree(28))

            TPF_EOR_Table_Vect_vs_Sat(.DimVect_KrPc, 0, Vect_S(0), Sat_EP)

            For I = 1 To .Nb_Mailles
                ' definition de vs_sat
                .Tab_Profil(29, I) = TPF_EOR.Coef_Sal(0, 0) + (TPF_EOR.Tab_Profil(iSal, I) - C_LS) * TPF_EOR.Coef_Sal(0, 1)
                Vect_S(I) = (.Tab_Profil(19, I) - .Tab_Profil(28, I)) / (.Tab_Profil(29, I) - .Tab_Profil(28, I))

                TPF_EOR_Table_Vect_vs_Sat(.DimVect_KrPc, I, Vect_S(I), Sat_EP)
            Next I

            .Vect_Sortie(29) = TPF_EOR.Coef_Sal(0, 0) + (TPF_EOR.Vect_Sortie(iSal) - C_LS) * TPF_EOR.Coef_Sal(0, 1)
            Vect_S(.Nb_Mailles + 1) = (.Vect_Sortie(19) - .Vect_Sortie(28)) / (.Vect_Sortie(29) - .Vect_Sortie(28))

            TPF_EOR_Table_Vect_vs_Sat(.DimVect_KrPc, .Nb_Mailles + 1, Vect_S(.Nb_Mailles + 1), Sat_EP)

            ' Definition de Kr avec les poids
            TPF_EOR_Table_Weight(TPF_EOR.Vect_Weight_KrRef, TPF_EOR.Vect_Entree(iSal), Delta_C, C_LS, C_HS)
            ' The value at C_LS, plus the salinity offset times the interpolated weight times the
            ' slope row, all multiplied by the group's salinity factor.
            .Vect_Entree(8) = (Sat_EP(0, 0) + (TPF_EOR.Vect_Entree(iSal) - C_LS) * Delta_C * Sat_EP(0, 2)) * Vect_Coef_Sal(0, 0)
            .Vect_Entree(14) = (Sat_EP(0, 1) + (TPF_EOR.Vect_Entree(iSal) - C_LS) * Delta_C * Sat_EP(0, 3)) * Vect_Coef_Sal(0, 0)
            TPF_EOR_Table_Weight(TPF_EOR.Vect_Weight_KrNonRef, TPF_EOR.Vect_Entree(iSal), Delta_C, C_LS, C_HS)
            .Vect_Entree(7) = (Sat_EP(0, 4) + (TPF_EOR.Vect_Entree(iSal) - C_LS) * Delta_C * Sat_EP(0, 6)) * Vect_Coef_Sal(0, 1)
            .Vect_Entree(13) = (Sat_EP(0, 5) + (TPF_EOR.Vect_Entree(iSal) - C_LS) * Delta_C * Sat_EP(0, 7)) * Vect_Coef_Sal(0, 1)

            For I = 1 To .Nb_Mailles
                TPF_EOR_Table_Weight(TPF_EOR.Vect_Weight_KrRef, TPF_EOR.Tab_Profil(iSal, I), Delta_C, C_LS, C_HS)
                .Tab_Profil(8, I) = (Sat_EP(I, 0) + (TPF_EOR.Tab_Profil(iSal, I) - C_LS) * Delta_C * Sat_EP(I, 2)) * Vect_Coef_Sal(I, 0)
                .Tab_Profil(14, I) = (Sat_EP(I, 1) + (TPF_EOR.Tab_Profil(iSal, I) - C_LS) * Delta_C * Sat_EP(I, 3)) * Vect_Coef_Sal(I, 0)
                TPF_EOR_Table_Weight(TPF_EOR.Vect_Weight_KrNonRef, TPF_EOR.Tab_Profil(iSal, I), Delta_C, C_LS, C_HS)
                .Tab_Profil(7, I) = (Sat_EP(I, 4) + (TPF_EOR.Tab_Profil(iSal, I) - C_LS) * Delta_C * Sat_EP(I, 6)) * Vect_Coef_Sal(I, 1)
                .Tab_Profil(13, I) = (Sat_EP(I, 5) + (TPF_EOR.Tab_Profil(iSal, I) - C_LS) * Delta_C * Sat_EP(I, 7)) * Vect_Coef_Sal(I, 1)
            Next I

            TPF_EOR_Table_Weight(TPF_EOR.Vect_Weight_KrRef, TPF_EOR.Vect_Sortie(iSal), Delta_C, C_LS, C_HS)
            .Vect_Sortie(8) = (Sat_EP(.Nb_Mailles + 1, 0) + (TPF_EOR.Vect_Sortie(iSal) - C_LS) * Delta_C * Sat_EP(.Nb_Mailles + 1, 2)) * Vect_Coef_Sal(.Nb_Mailles + 1, 0)
            .Vect_Sortie(14) = (Sat_EP(.Nb_Mailles + 1, 1) + (TPF_EOR.Vect_Sortie(iSal) - C_LS) * Delta_C * Sat_EP(.Nb_Mailles + 1, 3)) * Vect_Coef_Sal(.Nb_Mailles + 1, 0)
            TPF_EOR_Table_Weight(TPF_EOR.Vect_Weight_KrNonRef, TPF_EOR.Vect_Sortie(iSal), Delta_C, C_LS, C_HS)
            .Vect_Sortie(7) = (Sat_EP(.Nb_Mailles + 1, 4) + (TPF_EOR.Vect_Sortie(iSal) - C_LS) * Delta_C * Sat_EP(.Nb_Mailles + 1, 6)) * Vect_Coef_Sal(.Nb_Mailles + 1, 1)
            .Vect_Sortie(13) = (Sat_EP(.Nb_Mailles + 1, 5) + (TPF_EOR.Vect_Sortie(iSal) - C_LS) * Delta_C * Sat_EP(.Nb_Mailles + 1, 7)) * Vect_Coef_Sal(.Nb_Mailles + 1, 1)

            ' definição de kr
            J = 1
            .Vect_Entree(7 + J) = .Vect_Entree(7 + J) * Mu_0(J) / TPF_EOR.Vect_Entree(J)
            For I = 1 To .Nb_Mailles
                .Tab_Profil(7 + J, I) = .Tab_Profil(7 + J, I) * Mu_0(J) / TPF_EOR.Tab_Profil(J, I)
            Next I
            .Vect_Sortie(7 + J) = .Vect_Sortie(7 + J) * Mu_0(J) / TPF_EOR.Vect_Sortie(J)

            .Vect_Entree(13 + J) = .Vect_Entree(13 + J) * Mu_0(J) / TPF_EOR.Vect_Entree(J)
            For I = 1 To .Nb_Mailles
                .Tab_Profil(13 + J, I) = .Tab_Profil(13 + J, I) * Mu_0(J) / TPF_EOR.Tab_Profil(J, I)
            Next I
            .Vect_Sortie(13 + J) = .Vect_Sortie(13 + J) * Mu_0(J) / TPF_EOR.Vect_Sortie(J)

            ' definição de pc
            If .Pc_Nul = False Then
                ' Definition de vs(Sat_Le)
                TPF_EOR_Table_Weight(TPF_EOR.Vect_Weight_Pc, TPF_EOR.Vect_Entree(iSal), Delta_C, C_LS, C_HS)

                ' Pc is blended between Vect_Coef_Sal(·,2) and Coef_Sal(4,0) by the interpolated
                ' normalised value.
                .Vect_Entree(9) = (Sat_EP(0, 8) + (TPF_EOR.Vect_Entree(iSal) - C_LS) * Delta_C * Sat_EP(0, 10)) * (TPF_EOR.Coef_Sal(4, 0) - Vect_Coef_Sal(0, 2)) + Vect_Coef_Sal(0, 2)
                .Vect_Entree(30) = (Sat_EP(0, 9) + (TPF_EOR.Vect_Entree(iSal) - C_LS) * Delta_C * Sat_EP(0, 11)) * (TPF_EOR.Coef_Sal(4, 0) - Vect_Coef_Sal(0, 2)) + Vect_Coef_Sal(0, 2)
                For I = 1 To .Nb_Mailles
                    ' Defintion de Vect_ws(Sat_Le)
                    TPF_EOR_Table_Weight(TPF_EOR.Vect_Weight_Pc, TPF_EOR.Tab_Profil(iSal, I), Delta_C, C_LS, C_HS)

                    .Tab_Profil(9, I) = (Sat_EP(I, 8) + (TPF_EOR.Tab_Profil(iSal, I) - C_LS) * Delta_C * Sat_EP(I, 10)) * (TPF_EOR.Coef_Sal(4, 0) - Vect_Coef_Sal(I, 2)) + Vect_Coef_Sal(I, 2)
                    .Tab_Profil(30, I) = (Sat_EP(I, 9) + (TPF_EOR.Tab_Profil(iSal, I) - C_LS) * Delta_C * Sat_EP(I, 11)) * (TPF_EOR.Coef_Sal(4, 0) - Vect_Coef_Sal(I, 2)) + Vect_Coef_Sal(I, 2)
                Next I

                TPF_EOR_Table_Weight(TPF_EOR.Vect_Weight_Pc, TPF_EOR.Vect_Sortie(iSal), Delta_C, C_LS, C_HS)

                .Vect_Sortie(9) = (Sat_EP(.Nb_Mailles + 1, 8) + (TPF_EOR.Vect_Sortie(iSal) - C_LS) * Delta_C * Sat_EP(.Nb_Mailles + 1, 10)) * (TPF_EOR.Coef_Sal(4, 0) - Vect_Coef_Sal(.Nb_Mailles + 1, 2)) + Vect_Coef_Sal(.Nb_Mailles + 1, 2)
                .Vect_Sortie(30) = (Sat_EP(.Nb_Mailles + 1, 9) + (TPF_EOR.Vect_Sortie(iSal) - C_LS) * Delta_C * Sat_EP(.Nb_Mailles + 1, 11)) * (TPF_EOR.Coef_Sal(4, 0) - Vect_Coef_Sal(.Nb_Mailles + 1, 2)) + Vect_Coef_Sal(.Nb_Mailles + 1, 2)

                .SPc0 = TPF_EOR.Coef_Sal(5, 0) + (TPF_EOR.Vect_Sortie(iSal) - C_LS) * TPF_EOR.Coef_Sal(5, 1)

                I = 1
                .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Vect_Entree(9)) / .Tab_Profil(3, I)
                .Vect_Entree(10) = .Tab_Profil(10, I)
                For I = 2 To .Nb_Mailles
                    .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Tab_Profil(9, I - 1)) / .Tab_Profil(3, I)
                Next I
                I = .Nb_Mailles
                .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, I)) / .Tab_Profil(4, I)
            End If
        End With
    End Sub

    ' 2eme version
    Public Sub TPF_EOR_Kr_HS_LS()
        ' HS_LS update of Kr and Pc. For each position the end-point saturation in TPF_Simul row
        ' 29 follows the salinity law Coef_Sal(0,*), and the saturation is normalised between rows
        ' 28 and 29. All 12 Vect_vs_Sat rows are interpolated at it, and the low- and
        ' high-salinity values are blended by Delta_C. Rows 8 and 14 are divided by viscosity, and
        ' the Pc rows and SPc0 are set only when Pc_Nul is False.
        Dim iSal As Short = 2 * 3 + 0


        ' Calcul d'une nouvelle valeur de Kr_r=kr_r(s_r) pour la phase de reference
        Dim Vect_S() As Double
        Dim Delta_C() As Double
        Dim Sat_EP(,) As Double

        With TPF_EOR
            ' definition de loi de viscosite en fonction de C
            TPF_EOR_Table_Viscosity(.Vect_Entree(iSal), .Vect_Entree(1), Csal_min(4), Csal_max(4))
            For I = 1 To TPF_Simul.Nb_Mailles
                TPF_EOR_Table_Viscosity(.Tab_Profil(iSal, I), .Tab_Profil(1, I), Csal_min(4), Csal_max(4))
            Next I
            TPF_EOR_Table_Viscosity(.Vect_Sortie(iSal), .Vect_Sortie(1), Csal_min(4), Csal_max(4))
        End With

        ' definição de vs_sat
        With TPF_Simul
            ' Index 0 is the inlet, 1 to Nb_Mailles are the cells and Nb_Mailles+1 is the outlet.
            ReDim Vect_S(.Nb_Mailles + 1)
            ReDim Sat_EP(.Nb_Mailles + 1, 11)
            ReDim Delta_C(.Nb_Mailles + 1)

            I = 0
            'Variation due a l'adsorption
            ' definition de vs_sat
            .Vect_Entree(29) = TPF_EOR.Coef_Sal(0, 0) + (TPF_EOR.Vect_Entree(iSal) - C_LS) * TPF_EOR.Coef_Sal(0, 1)
            ' Normalised saturation (row 19 − row 28)/(row 29 − row 28). For example, 0.5, 0.2 and
            ' 0.8 give 0.3/0.6 = 0.5. Equal rows 28 and 29 divide by zero.
            Vect_S(I) = (.Vect_Entree(19) - .Vect_Entree(28)) / (.Vect_Entree(29) - .Vect_Entree(28))

            ' Delta_C is 0 at C_LS and 1 at C_HS and is not clamped, so salinities outside that
            ' range extrapolate the blend linearly.
            Delta_C(I) = (TPF_EOR.Vect_Entree(6) - C_LS) / (C_HS - C_LS)
            TPF_EOR_Table_Vect_vs_Sat(.DimVect_KrPc, I, Vect_S(I), Sat_EP)

            ' Blend of the two curves of a group: for d = 0.25, 0.4 and 0.8 give 0.75·0.4 +
            ' 0.25·0.8 = 0.5. Columns 4 and 6 feed row 7, columns 0 and 2 row 8, and their
            ' derivative columns rows 13 and 14.
            .Vect_Entree(7) = (1 - Delta_C(I)) * Sat_EP(I, 4) + Delta_C(I) * Sat_EP(I, 6)
            .Vect_Entree(8) = (1 - Delta_C(I)) * Sat_EP(I, 0) + Delta_C(I) * Sat_EP(I, 2)
            .Vect_Entree(13) = (1 - Delta_C(I)) * Sat_EP(I, 5) + Delta_C(I) * Sat_EP(I, 7)
            .Vect_Entree(14) = (1 - Delta_C(I)) * Sat_EP(I, 1) + Delta_C(I) * Sat_EP(I, 3)


            For I = 1 To .Nb_Mailles
                ' definition de vs_sat
                .Tab_Profil(29, I) = TPF_EOR.Coef_Sal(0, 0) + (TPF_EOR.Tab_Profil(iSal, I) - C_LS) * TPF_EOR.Coef_Sal(0, 1)
                ' Each cell uses its own end point from row 29, computed just above from its own
                ' salinity.
                Vect_S(I) = (.Tab_Profil(19, I) - .Tab_Profil(28, I)) / (.Tab_Profil(29, I) - .Tab_Profil(28, I))

                ' Variation due a l'adsorption
                Delta_C(I) = (TPF_EOR.Tab_Profil(6, I) - C_LS) / (C_HS - C_LS)
                TPF_EOR_Table_Vect_vs_Sat(.DimVect_KrPc, I, Vect_S(I), Sat_EP)

                .Tab_Profil(7, I) = (1 - Delta_C(I)) * Sat_EP(I, 4) + Delta_C(I) * Sat_EP(I, 6)
                .Tab_Profil(8, I) = (1 - Delta_C(I)) * Sat_EP(I, 0) + Delta_C(I) * Sat_EP(I, 2)
                .Tab_Profil(13, I) = (1 - Delta_C(I)) * Sat_EP(I, 5) + Delta_C(I) * Sat_EP(I, 7)
                .Tab_Profil(14, I) = (1 - Delta_C(I)) * Sat_EP(I, 1) + Delta_C(I) * Sat_EP(I, 3)
            Next I

            I = .Nb_Mailles + 1
            .Vect_Sortie(29) = TPF_EOR.Coef_Sal(0, 0) + (TPF_EOR.Vect_Sortie(iSal) - C_LS) * TPF_EOR.Coef_Sal(0, 1)
            Vect_S(.Nb_Mailles + 1) = (.Vect_Sortie(19) - .Vect_Sortie(28)) / (.Vect_Sortie(29) - .Vect_Sortie(28))

            TPF_EOR_Table_Vect_vs_Sat(.DimVect_KrPc, .Nb_Mailles + 1, Vect_S(.Nb_Mailles + 1), Sat_EP)

            Delta_C(I) = (TPF_EOR.Vect_Sortie(iSal) - C_LS) / (C_HS - C_LS)

            .Vect_Sortie(7) = (1 - Delta_C(I)) * Sat_EP(I, 4) + Delta_C(I) * Sat_EP(I, 6)
            .Vect_Sortie(8) = (1 - Delta_C(I)) * Sat_EP(I, 0) + Delta_C(I) * Sat_EP(I, 2)
            .Vect_Sortie(13) = (1 - Delta_C(I)) * Sat_EP(I, 5) + Delta_C(I) * Sat_EP(I, 7)
            .Vect_Sortie(14) = (1 - Delta_C(I)) * Sat_EP(I, 1) + Delta_C(I) * Sat_EP(I, 3)

            ' definição de kr
            J = 1
            ' Row 8 and its companion row 14 are divided by the viscosity refreshed at the top of
            ' this routine.
            .Vect_Entree(7 + J) = .Vect_Entree(7 + J) * Mu_0(J) / TPF_EOR.Vect_Entree(J)
            For I = 1 To .Nb_Mailles
                .Tab_Profil(7 + J, I) = .Tab_Profil(7 + J, I) * Mu_0(J) / TPF_EOR.Tab_Profil(J, I)
            Next I
            .Vect_Sortie(7 + J) = .Vect_Sortie(7 + J) * Mu_0(J) / TPF_EOR.Vect_Sortie(J)

            .Vect_Entree(13 + J) = .Vect_Entree(13 + J) * Mu_0(J) / TPF_EOR.Vect_Entree(J)
            For I = 1 To .Nb_Mailles
                .Tab_Profil(13 + J, I) = .Tab_Profil(13 + J, I) * Mu_0(J) / TPF_EOR.Tab_Profil(J, I)
            Next I
            .Vect_Sortie(13 + J) = .Vect_Sortie(13 + J) * Mu_0(J) / TPF_EOR.Vect_Sortie(J)

            ' definição de pc
            If .Pc_Nul = False Then
                I = 0
                ' Pc and its derivative blend columns 8/10 and 9/11 of group 2 in the same way.
                .Vect_Entree(9) = (1 - Delta_C(I)) * Sat_EP(I, 8) + Delta_C(I) * Sat_EP(I, 10)
                .Vect_Entree(30) = (1 - Delta_C(I)) * Sat_EP(I, 9) + Delta_C(I) * Sat_EP(I, 11)
                For I = 1 To .Nb_Mailles
                    ' Definition de consNorm_pcd(i)
                    .Tab_Profil(9, I) = (1 - Delta_C(I)) * Sat_EP(I, 8) + Delta_C(I) * Sat_EP(I, 10)
                    .Tab_Profil(30, I) = (1 - Delta_C(I)) * Sat_EP(I, 9) + Delta_C(I) * Sat_EP(I, 11)
                Next I

                I = .Nb_Mailles + 1
                .Vect_Sortie(9) = (1 - Delta_C(I)) * Sat_EP(I, 8) + Delta_C(I) * Sat_EP(I, 10)
                .Vect_Sortie(30) = (1 - Delta_C(I)) * Sat_EP(I, 9) + Delta_C(I) * Sat_EP(I, 11)

                ' SPc0 depends only on the outlet salinity.
                .SPc0 = TPF_EOR.Coef_Sal(1, 0) + (TPF_EOR.Vect_Sortie(iSal) - C_LS) * TPF_EOR.Coef_Sal(1, 1)

                I = 1
                ' Pc differences over TPF_Simul row 3, with row 4 at the outlet, as in
                ' TPF_EOR_Kr_Pc.
                .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Vect_Entree(9)) / .Tab_Profil(3, I)
                .Vect_Entree(10) = .Tab_Profil(10, I)
                For I = 2 To .Nb_Mailles
                    .Tab_Profil(10, I) = (.Tab_Profil(9, I) - .Tab_Profil(9, I - 1)) / .Tab_Profil(3, I)
                Next I
                I = .Nb_Mailles
                .Vect_Sortie(10) = (.Vect_Sortie(9) - .Tab_Profil(9, I)) / .Tab_Profil(4, I)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs one step for all active species. It sizes the shared work arrays and copies the
    ''' caller's weight arrays, then for each species applies the Langmuir floor, solves for the
    ''' correction, adds it to the profile and extrapolates the outlet. Sum_DeltaC starts at 0, so
    ''' afterwards it holds the Float_VectX totals of this call only.
    ''' </summary>
    Public Sub TPF_EOR_Resolution(ByRef BackN() As Double, ByRef BackR() As Double)


        With TPF_Simul
            ' Allocation des variables locales
            ReDim Jacobian(.Nb_Mailles, 3)
            ' Jacobian and Mat_LU have three columns (left, diagonal, right); index 0 of the row
            ' dimension is not written by the solvers here.
            ReDim Mat_LU(.Nb_Mailles, 3)
            ReDim VectX(.Nb_Mailles)
            ReDim VectF(.Nb_Mailles)

            ' Clones, so later changes to the caller's arrays do not alter the weights used during
            ' this step.
            loBackN = CType(BackN.Clone, Double())
            loBackR = CType(BackR.Clone, Double())

        End With

        TPF_EOR.Sum_DeltaC = 0

        '       Calcul du flux diffusif
        '-----------------------------------
        '******** Calcul de C à l'instant n+1 *******
        ' Calcul d'une nouvelle valeur de C pour chaque nucleotide
        For J = 0 To TPF_EOR.N_Species
            If TPF_EOR.C_Calcul(J) = True Then

                '==== Calcul du deltaN
                TPF_EOR_Adsorption(J)
                ' The floor runs before the solve, so the raised adsorbed amounts enter the
                ' residual.
                TPF_EOR_Calcul_DC(J)

                '=====  Mise à jour du profil du Nucleotide suivant le flux convectif
                For I = 1 To TPF_Simul.Nb_Mailles
                    ' The correction is added once per step; for a correction of −0.1 a cell at
                    ' 0.5 becomes 0.4.
                    TPF_EOR.Tab_Profil(3 + J, I) = TPF_EOR.Tab_Profil(3 + J, I) + VectX(I)
                Next I
                ' calcul de la valeur à l'infini downwind
                I = TPF_Simul.Nb_Mailles
                ' Same two-cell extrapolation as in TPF_EOR_Calcul_C; it needs Nb_Mailles ≥ 2.
                TPF_EOR.Vect_Sortie(3 + J) = TPF_EOR.Tab_Profil(3 + J, I) + (TPF_EOR.Tab_Profil(3 + J, I) - TPF_EOR.Tab_Profil(3 + J, I - 1)) * TPF_Simul.Tab_Profil(4, I) / TPF_Simul.Tab_Profil(3, I)

            End If
        Next J

    End Sub

    ''' <summary>
    ''' Linear lookup of IFT in Vect_IFT_C on a uniform grid over [cmin, Cmax]. The result is
    ''' written to the ByRef Ift, and values past either end take the end entry.
    ''' </summary>
    Public Sub TPF_EOR_Table_IFT(ByRef c As Double, ByRef Ift As Double, ByRef cmin As Double, ByRef Cmax As Double)


        Dim iC As Integer
        Dim reste As Double


        Dim delta_C As Double

        With TPF_EOR

            ' Position in the range: 0 at cmin and 1 at Cmax. Equal bounds divide by zero.
            delta_C = (c - cmin) / (Cmax - cmin)


            ' CInt rounds to nearest, and to even on halves, so the base index can sit half a step
            ' above the position and reste then lies between −0.5 and 0.5.
            iC = 1 + CInt((.DimVect_C - 1) * delta_C)

            Select Case iC
                ' Positions that round to the last grid point or beyond return the last entry, so
                ' iC+1 never passes DimVect_C.
                Case Is >= .DimVect_C
                    Ift = .Vect_IFT_C(.DimVect_C)
                Case Is < 1
                    Ift = .Vect_IFT_C(1)
                Case Else
                    ' Example: DimVect_C 11 and delta 0.37 give 3.7, iC 5 and reste −0.3, so Ift =
                    ' V(5) − 0.3·(V(6) − V(5)).
                    reste = (.DimVect_C - 1) * delta_C - (iC - 1)
                    Ift = .Vect_IFT_C(iC) + reste * (.Vect_IFT_C(iC + 1) - .Vect_IFT_C(iC))
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Lookup of the residual saturation in Vect_S_Nc from the capillary number, on a log10 scale
    ''' between Ncmin and Ncmax.
    ''' </summary>
    Public Sub TPF_EOR_Table_Capillary_Dasaturation(ByRef Nc As Double, ByRef S As Double, ByRef Ncmin As Double, ByRef Ncmax As Double)
        Dim iNc As Integer
        Dim reste As Double


        Dim delta_Nc As Double

        With TPF_EOR

            ' log10(|Nc| + 1e−100), normalised between the bounds. An Nc of 0 gives −100, which
            ' lands below 0 and selects the first entry.
            delta_Nc = (Math.Log(Math.Abs(Nc) + 1.0E-100) / Math.Log(10) - Ncmin) / (Ncmax - Ncmin)


            Select Case delta_Nc
                ' With DimVect_C 11 the threshold is about 0.909; anything below it rounds to a
                ' base index of at most 10, so index+1 stays within the table.
                Case Is >= (1 - 1 / .DimVect_C)
                    S = .Vect_S_Nc(.DimVect_C)
                Case Is < 0
                    S = .Vect_S_Nc(1)
                Case Else
                    ' Same rounded base index as in TPF_EOR_Table_IFT, so reste can be negative.
                    iNc = 1 + CInt((.DimVect_C - 1) * delta_Nc)
                    reste = (.DimVect_C - 1) * delta_Nc - (iNc - 1)
                    S = .Vect_S_Nc(iNc) + reste * (.Vect_S_Nc(iNc + 1) - .Vect_S_Nc(iNc))
            End Select

        End With

    End Sub

    ''' <summary>
    ''' Interpolates all 12 Vect_vs_Sat rows at the normalised saturation Sat and writes them into
    ''' row i_Grid of loVect. Values outside 0 to 1 take the end columns.
    ''' </summary>
    Public Sub TPF_EOR_Table_Vect_vs_Sat(ByRef N As Integer, ByRef i_Grid As Integer, ByRef Sat As Double, ByRef loVect(,) As Double)
        Dim iSat As Integer
        Dim reste As Double
        Dim i_phase As Integer

        With TPF_EOR

            ' Int truncates toward minus infinity, so reste lies in [0, 1) here. For example, N 11
            ' and Sat 0.37 give iSat 4 and reste 0.7.
            iSat = 1 + CInt(Int((N - 1) * Sat))

            Select Case iSat
                ' Sat at or above 1 returns column N.
                Case Is >= N
                    For i_phase = 0 To 11
                        loVect(i_Grid, i_phase) = .Vect_vs_Sat(i_phase, N)
                    Next i_phase
                Case Is < 1
                    For i_phase = 0 To 11
                        loVect(i_Grid, i_phase) = .Vect_vs_Sat(i_phase, 1)
                    Next i_phase
                Case Else
                    ' With iSat 4 and reste 0.7, each row gives V(4) + 0.7·(V(5) − V(4)).
                    reste = (N - 1) * Sat - (iSat - 1)
                    For i_phase = 0 To 11
                        loVect(i_Grid, i_phase) = .Vect_vs_Sat(i_phase, iSat) + reste * (.Vect_vs_Sat(i_phase, iSat + 1) - .Vect_vs_Sat(i_phase, iSat))
                    Next i_phase
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Looks up Kr_max from row J of Vect_Kr_max using log10 of the capillary number, with the same
    ''' thresholds and rounding as the desaturation lookup.
    ''' </summary>
    Public Sub TPF_EOR_Table_KrMax(ByRef J As Short, ByRef Nc As Double, ByRef Kr As Double, ByRef Ncmin As Double, ByRef Ncmax As Double)

        Dim iNc As Integer
        Dim reste As Double

        Dim delta_Nc As Double

        With TPF_EOR

            ' Ncmin and Ncmax are compared with log10(|Nc|), so they are decades. For example,
            ' bounds −6 and −2 put Nc 1e−4 at 0.5.
            delta_Nc = (Math.Log(Math.Abs(Nc) + 1.0E-100) / Math.Log(10) - Ncmin) / (Ncmax - Ncmin)


            Select Case delta_Nc
                Case Is >= (1 - 1 / .DimVect_C)
                    Kr = .Vect_Kr_max(J, .DimVect_C)
                Case Is < 0.0
                    Kr = .Vect_Kr_max(J, 1)
                Case Else
                    ' CInt rounding lets reste range from −0.5 to 0.5.
                    iNc = 1 + CInt((.DimVect_C - 1) * delta_Nc)
                    reste = (.DimVect_C - 1) * delta_Nc - (iNc - 1)
                    Kr = .Vect_Kr_max(J, iNc) + reste * (.Vect_Kr_max(J, iNc + 1) - .Vect_Kr_max(J, iNc))
            End Select

        End With

    End Sub

    ''' <summary>
    ''' Looks up Rk in Vect_Rk from a concentration normalised between Crpmin and Crpmax, clamped to
    ''' the end entries.
    ''' </summary>
    Public Sub TPF_EOR_Table_Rk(ByRef Crp As Double, ByRef Rk As Double, ByRef Crpmin As Double, ByRef Crpmax As Double)

        Dim iCrp As Integer
        Dim reste As Double

        Dim delta_Crp As Double

        With TPF_EOR

            ' Linear, not logarithmic, unlike the capillary-number lookups; equal bounds divide by
            ' zero.
            delta_Crp = (Crp - Crpmin) / (Crpmax - Crpmin)


            Select Case delta_Crp
                Case Is >= (1 - 1 / .DimVect_C)
                    Rk = .Vect_Rk(.DimVect_C)
                Case Is < 0.0
                    Rk = .Vect_Rk(1)
                Case Else
                    iCrp = 1 + CInt((.DimVect_C - 1) * delta_Crp)
                    reste = (.DimVect_C - 1) * delta_Crp - (iCrp - 1)
                    Rk = .Vect_Rk(iCrp) + reste * (.Vect_Rk(iCrp + 1) - .Vect_Rk(iCrp))
            End Select

        End With

    End Sub

    ''' <summary>
    ''' Linear lookup in any weight table Vect on [cmin, Cmax], written to W, with the same rounding
    ''' and end clamping as TPF_EOR_Table_IFT.
    ''' </summary>
    Public Sub TPF_EOR_Table_Weight(ByRef Vect() As Double, ByRef c As Double, ByRef W As Double, ByRef cmin As Double, ByRef Cmax As Double)


        Dim iC As Integer
        Dim reste As Double


        Dim delta_C As Double

        With TPF_EOR

            delta_C = (c - cmin) / (Cmax - cmin)


            ' Positions that round to DimVect_C or beyond return the last entry.
            iC = 1 + CInt((.DimVect_C - 1) * delta_C)

            Select Case iC
                Case Is >= .DimVect_C
                    W = Vect(.DimVect_C)
                Case Is < 1
                    W = Vect(1)
                Case Else
                    reste = (.DimVect_C - 1) * delta_C - (iC - 1)
                    W = Vect(iC) + reste * (Vect(iC + 1) - Vect(iC))
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Looks up viscosity from a concentration normalised between cmin and Cmax. It reads row 1 of
    ''' Vect_Viscosity only, whatever case built the table.
    ''' </summary>
    Public Sub TPF_EOR_Table_Viscosity(ByRef c As Double, ByRef Visc As Double, ByRef cmin As Double, ByRef Cmax As Double)


        Dim iC As Integer
        Dim reste As Double


        Dim delta_C As Double

        With TPF_EOR

            delta_C = (c - cmin) / (Cmax - cmin)


            iC = 1 + CInt((.DimVect_C - 1) * delta_C)

            Select Case iC
                Case Is >= .DimVect_C
                    ' Positions that round to DimVect_C or beyond return the last viscosity entry.
                    Visc = .Vect_Viscosity(1, .DimVect_C)
                Case Is < 1
                    Visc = .Vect_Viscosity(1, 1)
                Case Else
                    reste = (.DimVect_C - 1) * delta_C - (iC - 1)
                    Visc = .Vect_Viscosity(1, iC) + reste * (.Vect_Viscosity(1, iC + 1) - .Vect_Viscosity(1, iC))
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Saves the current concentrations (rows 3+J) into rows 4+N_Species+J and the adsorbed amounts
    ''' (rows 5+2N+J) into rows 6+3N+J, at inlet, cells and outlet. For N_Species 5 that maps rows
    ''' 3–8 to 9–14 and rows 15–20 to 21–26.
    ''' </summary>
    Public Sub TPF_EOR_Update_Vect()

        With TPF_EOR

            For J = 0 To .N_Species
                .Vect_Entree(4 + .N_Species + J) = .Vect_Entree(3 + J)

                For I = 1 To TPF_Simul.Nb_Mailles
                    .Tab_Profil(4 + .N_Species + J, I) = .Tab_Profil(3 + J, I)
                Next I

                .Vect_Sortie(4 + .N_Species + J) = .Vect_Sortie(3 + J)

                ' The saved adsorbed amount is what the storage term of the solvers subtracts from
                ' the current one.
                .Vect_Entree(6 + 3 * .N_Species + J) = .Vect_Entree(5 + 2 * .N_Species + J)

                For I = 1 To TPF_Simul.Nb_Mailles
                    .Tab_Profil(6 + 3 * .N_Species + J, I) = .Tab_Profil(5 + 2 * .N_Species + J, I)
                Next I

                .Vect_Sortie(6 + 3 * .N_Species + J) = .Vect_Sortie(5 + 2 * .N_Species + J)

            Next J

        End With

    End Sub

    ''' <summary>
    ''' Copies in the opposite direction to TPF_EOR_Update_Vect, so concentrations and adsorbed
    ''' amounts return to their values at the last save.
    ''' </summary>
    Public Sub TPF_EOR_Retour_InputTemps_Vect()

        With TPF_EOR

            For J = 0 To .N_Species
                .Vect_Entree(3 + J) = .Vect_Entree(4 + .N_Species + J)

                For I = 1 To TPF_Simul.Nb_Mailles
                    .Tab_Profil(3 + J, I) = .Tab_Profil(4 + .N_Species + J, I)
                Next I

                .Vect_Sortie(3 + J) = .Vect_Sortie(4 + .N_Species + J)

                .Vect_Entree(5 + 2 * .N_Species + J) = .Vect_Entree(6 + 3 * .N_Species + J)

                For I = 1 To TPF_Simul.Nb_Mailles
                    .Tab_Profil(5 + 2 * .N_Species + J, I) = .Tab_Profil(6 + 3 * .N_Species + J, I)
                Next I

                .Vect_Sortie(5 + 2 * .N_Species + J) = .Vect_Sortie(6 + 3 * .N_Species + J)

            Next J

        End With

    End Sub

    ''' <summary>
    ''' Installs clones of the caller's density arrays, laid out with interfaces at 1 to
    ''' Nb_Mailles+1 and cells at I+Nb_Mailles+1. The solvers read them until the next
    ''' initialisation resets them.
    ''' </summary>
    Public Sub TPF_EOR_Rho_from_Compr(ByRef Dn() As Double, ByRef DR() As Double)

        loDn = CType(Dn.Clone, Double())
        loDR = CType(DR.Clone, Double())

    End Sub


    ''' <summary>
    ''' Decides which species are computed and sets Reference_C, the largest absolute value across
    ''' all time-block inputs, or 1 if all are zero. It then fills Vect_Input_Time_C for every
    ''' active species by scaling the curve values by Reference_C and the density ratio. Indice is
    ''' shared module state, so it is saved on entry and restored on exit.
    ''' </summary>
    Public Sub TPF_EOR_Initialise_Vect_Input_temps()


        ' The module-level Indice is saved because this routine sets it to 62 and the callers
        ' expect their own value back.
        Dim CIndice As Integer = Indice


        Dim This_BC_Array() As Double
        Dim A As Double
        Dim Calculation_Enabled_From_Vect As Boolean
        With TPF_EOR

            ' Fresh arrays: all flags start False and every input time entry starts at 0.
            ReDim .C_Calcul(.N_Species)

            ReDim .Vect_Input_Time_C(.N_Species, TPF_Simul.Vect_Input_Time_Nb_total)
            .Reference_C = 0
            For J = 0 To .N_Species
                A = 0
                ' Dans cette version, les quantites de Vect_input_temps ne sont plus intialises par "Process Temperature" in page "Temperature"
                Select Case J
                    Case 0
                        This_BC_Array = CType(TPF_flow.BlocTime_8_SI.Clone, Double())
                    Case 1
                        This_BC_Array = CType(TPF_flow.BlocTime_9_SI.Clone, Double())
                    Case 2
                        This_BC_Array = CType(TPF_flow.BlocTime_10_SI.Clone, Double())
                    Case 3
                        This_BC_Array = CType(TPF_flow.BlocTime_11_SI.Clone, Double())
                    Case 4
                        This_BC_Array = CType(TPF_flow.BlocTime_12_SI.Clone, Double())
                    Case 5
                        This_BC_Array = CType(TPF_flow.BlocTime_13_SI.Clone, Double())
                End Select

                For I = 1 To TPF_flow.BlocTime_Nb
                    A = A + This_BC_Array(I)
                    ' Reference_C ends as the largest magnitude over all species and all blocks.
                    ' For example, blocks 0.5, −2 and 1 give 2.
                    If .Reference_C < Math.Abs(This_BC_Array(I)) Then
                        .Reference_C = Math.Abs(This_BC_Array(I))
                    End If
                Next I

                ' Cette condition a ete change pour ajouter le cas ou les quantites dans le vect_input temps sont contantes
                TPF_Defaut.TPF_EOR.C_Calcul(J) = A <> 0 Or TPF_Defaut.TPF_EOR.C_initial_SI(J) <> 0
                ' A species counts as active if its blocks sum to non-zero or it has an initial
                ' concentration, so blocks 1 and −1 sum to 0. HS_LS then keeps only species 3 and
                ' up, and other types keep only species 0 to 2.
                If .EOR_Type = "HS_LS" Then
                    If J < 3 Then
                        .C_Calcul(J) = False
                    End If
                Else
                    If J > 2 Then
                        .C_Calcul(J) = False
                    End If
                End If
            Next J

            ' When every input is zero, Reference_C becomes 1 and Vect_Input_Time_C stays at the
            ' zeros from the ReDim.
            If TPF_Defaut.TPF_EOR.Reference_C = 0 Then
                TPF_Defaut.TPF_EOR.Reference_C = 1
            Else
                ' definition de la densite de reference
                If TwoPhaseFlow.ReferenceDensity > 0 Then
                    loReferenceDensity = TwoPhaseFlow.ReferenceDensity
                Else
                    loReferenceDensity = 1
                End If


                ' Calcul de Reference_C

                With TPF_Defaut.TPF_flow
                    Dim A3 As Double
                    If RefFluid.Density_SI <= 0 Then
                        A3 = 1
                    Else
                        A3 = RefFluid.Density_SI
                    End If

                    ' A devrai pas etre definit ici -> mais dans le fichier Data
                    TPF_Defaut.TPF_EOR.Reference_Density_Ratio = loReferenceDensity / A3

                    ' Builds each active species' input time curve from its own time blocks.
                    For J = 0 To TPF_EOR.N_Species

                        ' Temperature a l'ntree
                        Indice = 62
                        ' Definition de Input Temps
                        A = 0
                        If TPF_Defaut.TPF_EOR.C_Calcul(J) = True Then
                            Select Case J
                                Case 0
                                    ' The species' time blocks are loaded into edit point 62
                                    ' before the curve is recomputed.
                                    TPF_Fonctions.TPF_Var_Edit_from_BlocTime_SI(VAR_EditPoints(62), .BlocTime_8_SI, .BlocTime_Nb)
                                Case 1
                                    TPF_Fonctions.TPF_Var_Edit_from_BlocTime_SI(VAR_EditPoints(62), .BlocTime_9_SI, .BlocTime_Nb)
                                Case 2
                                    TPF_Fonctions.TPF_Var_Edit_from_BlocTime_SI(VAR_EditPoints(62), .BlocTime_10_SI, .BlocTime_Nb)
                                Case 3
                                    TPF_Fonctions.TPF_Var_Edit_from_BlocTime_SI(VAR_EditPoints(62), .BlocTime_11_SI, .BlocTime_Nb)
                                Case 4
                                    TPF_Fonctions.TPF_Var_Edit_from_BlocTime_SI(VAR_EditPoints(62), .BlocTime_12_SI, .BlocTime_Nb)
                                Case 5
                                    TPF_Fonctions.TPF_Var_Edit_from_BlocTime_SI(VAR_EditPoints(62), .BlocTime_13_SI, .BlocTime_Nb)
                            End Select

                            ' The curve values are read from edit point 64 and stored only where
                            ' Calcul_Analytical reports success.
                            GEN_Actualise_EditPoints_Sans_datapoints()
                            For I = 1 To TPF_Simul.Vect_Input_Time_Nb_total
                                Calcul_Analytical(VAR_EditPoints(64).Values_SI(1, I), A, Calculation_Enabled_From_Vect)
                                ' Scaled by Reference_C and the density ratio. For example, A 4,
                                ' Reference_C 2 and ratio 1 store 2.
                                A = A / TPF_Defaut.TPF_EOR.Reference_C * TPF_Defaut.TPF_EOR.Reference_Density_Ratio ' probleme de dimensionalisation de Input_tmep_1
                                If Calculation_Enabled_From_Vect = True Then
                                    TPF_Defaut.TPF_EOR.Vect_Input_Time_C(J, I) = A
                                End If
                            Next I
                        End If
                    Next J
                End With
            End If
        End With

        ' Restores the Indice value saved on entry.
        Indice = CIndice

    End Sub
    ''' <summary>
    ''' Computes the end-point saturation in TPF_Simul row 29 at inlet, cells and outlet as 1 − S_Nc
    ''' − SatImmobile_SI. S_Nc comes from the desaturation table at each position's capillary
    ''' number, for phase J = 1.
    ''' </summary>
    Public Sub TPF_EOR_Sat_EndPoints()

        ' Calcul de la saturation critique a l'entree
        J = 1
        Dim A As Double
        With TPF_Simul
            ' Capillary number: TPF_Simul row 21 divided by Section_SI / ReferenceLength², times
            ' viscosity over IFT from TPF_EOR rows 1 and 2.
            Dim B As Double = .Vect_Entree(20 + J) / (Sample.Section_SI / TPF_Defaut.TwoPhaseFlow.ReferenceLength ^ 2) * TPF_EOR.Vect_Entree(J) / TPF_EOR.Vect_Entree(2)
            TPF_EOR_Table_Capillary_Dasaturation(B, A, Nc_min(0), Nc_max(0))
            ' Example: S_Nc 0.2 and SatImmobile_SI 0.1 give an end point of 0.7.
            .Vect_Entree(29) = 1 - A - TPF_Defaut.TPF_flow.SatImmobile_SI
            For I = 1 To .Nb_Mailles
                B = .Tab_Profil(20 + J, I) / (Sample.Section_SI / TPF_Defaut.TwoPhaseFlow.ReferenceLength ^ 2) * TPF_EOR.Tab_Profil(J, I) / TPF_EOR.Tab_Profil(2, I)
                TPF_EOR_Table_Capillary_Dasaturation(B, A, Nc_min(0), Nc_max(0))
                .Tab_Profil(29, I) = 1 - A - TPF_Defaut.TPF_flow.SatImmobile_SI
            Next I
            B = .Vect_Sortie(20 + J) / (Sample.Section_SI / TPF_Defaut.TwoPhaseFlow.ReferenceLength ^ 2) * TPF_EOR.Vect_Sortie(J) / TPF_EOR.Vect_Sortie(2)
            TPF_EOR_Table_Capillary_Dasaturation(B, A, Nc_min(0), Nc_max(0))
            .Vect_Sortie(29) = 1 - A - TPF_Defaut.TPF_flow.SatImmobile_SI
        End With

    End Sub

End Module
