' Runs a dimensionless, time-stepped pressure simulation of a porous sample inside a cell of
' finite external volume, for spherical, cylindrical, infinite-cylinder, one-dimensional or
' rectangular samples and a simple or two-continuum medium. PDOS_NbMailles_Proportion and
' PDOS_Adim set mesh counts and reference scales. PDOS_Array_Dim and PDOS_Gestion_DrDyDz then size
' the unknowns and cell widths, and PDOS_Simul depends on all of them. Each step assembles a
' banded system, solves it by banded LU or Gauss_Seidel, adds the increment and refreshes
' properties via PDOS_Vect_Trav. PDOS_Gestion_du_Temps resizes the step and PDOS_Output samples
' results, all sharing the PDOS and PDOS_Numerical structures.
Option Compare Text

Module PDOS_Calcul

    ''' <summary>
    ''' One relaxed Gauss-Seidel sweep over rows 1..Ni of a band-stored matrix: column M+1 is the
    ''' diagonal and column M+1+d multiplies Vec_X(i+d), so column 1 is offset -M, M-1 is -2, M is
    ''' -1, M+2 is +1, M+3 is +2 and 2M+1 is +M. With M = 4, row 6 reads X(2), X(5), X(7) and X(10)
    ''' from columns 1, 4, 6 and 9. Rows run in ascending order, so each row already uses the values
    ''' updated earlier in the same sweep.
    ''' </summary>
    Private Sub Gauss_Seidel(ByRef Vec_X() As Double, ByRef Vec_b() As Double, _
                             ByRef Mat_A(,) As Double, _
                             ByRef Delta As Double, ByRef Norme_Vec As Double, ByRef Omega As Double, ByRef Ni As Integer, ByRef M As Integer, Optional ByRef term_non_diag As Double = 0)
        Dim i As Integer
        Dim Ancien_Xi As Double
        Norme_Vec = 0

        ' Each branch below drops the neighbour terms whose index would fall before 1 or after
        ' P_Nb, so the first and last M rows use fewer off-diagonal columns than interior rows.
        For i = 1 To Ni
            Ancien_Xi = Vec_X(i)
            If PDOS.Milieu_Model = "simple" Then

                'matrice tri-diagonale
                'milieu simple
                If i = 1 Then
                    ' Row 1 always goes through a branch that zeroes Delta, so after the sweep
                    ' Delta holds only this sweep's summed absolute change.
                    Delta = 0
                    Norme_Vec = 0
                    term_non_diag = 0
                    Vec_X(i) = (Vec_b(i) - Mat_A(i, M + 2) * Vec_X(i + 1) - Mat_A(i, 2 * M + 1) * Vec_X(i + M)) / Mat_A(i, M + 1)
                ElseIf i > 1 And i <= M Then 'i=1 must not select
                    Vec_X(i) = (Vec_b(i) - Mat_A(i, M) * Vec_X(i - 1) - Mat_A(i, M + 2) * Vec_X(i + 1) - Mat_A(i, 2 * M + 1) * Vec_X(i + M)) / Mat_A(i, M + 1)
                ElseIf i >= M + 1 And i <= (PDOS_Numerical.P_Nb - M) Then
                    Vec_X(i) = (Vec_b(i) - Mat_A(i, 1) * Vec_X(i - M) - Mat_A(i, M) * Vec_X(i - 1) - Mat_A(i, M + 2) * Vec_X(i + 1) - Mat_A(i, 2 * M + 1) * Vec_X(i + M)) / Mat_A(i, M + 1)
                ElseIf i > (PDOS_Numerical.P_Nb - M) And i <= (PDOS_Numerical.P_Nb - 1) Then
                    Vec_X(i) = (Vec_b(i) - Mat_A(i, 1) * Vec_X(i - M) - Mat_A(i, M) * Vec_X(i - 1) - Mat_A(i, M + 2) * Vec_X(i + 1)) / Mat_A(i, M + 1)
                ElseIf i = PDOS_Numerical.P_Nb Then  'avec condition à inf
                    Vec_X(i) = (Vec_b(i) - Mat_A(i, 1) * Vec_X(i - M) - Mat_A(i, M) * Vec_X(i - 1)) / Mat_A(i, M + 1)  'sans condition à inf
                End If
            Else ' else of decission: milieu double
                'matrice penta-diagonale
                'milieu double
                If (i / 2) <> (Int(i / 2)) Then   'i impede
                    If i = 1 Then
                        Delta = 0
                        Vec_X(i) = (Vec_b(i) - Mat_A(i, M + 2) * Vec_X(i + 1) - Mat_A(i, M + 3) * Vec_X(i + 2) - Mat_A(i, 2 * M + 1) * Vec_X(i + M)) / Mat_A(i, M + 1)
                    ElseIf i > 1 And i <= M Then 'i=1 must not select
                        Vec_X(i) = (Vec_b(i) - Mat_A(i, M - 1) * Vec_X(i - 2) - Mat_A(i, M + 2) * Vec_X(i + 1) - Mat_A(i, M + 3) * Vec_X(i + 2) - Mat_A(i, 2 * M + 1) * Vec_X(i + M)) / Mat_A(i, M + 1)
                    ElseIf i >= M + 1 And i <= (PDOS_Numerical.P_Nb - M) Then
                        Vec_X(i) = (Vec_b(i) - Mat_A(i, 1) * Vec_X(i - M) - Mat_A(i, M - 1) * Vec_X(i - 2) - Mat_A(i, M + 2) * Vec_X(i + 1) - Mat_A(i, M + 3) * Vec_X(i + 2) - Mat_A(i, 2 * M + 1) * Vec_X(i + M)) / Mat_A(i, M + 1)
                    ElseIf i > (PDOS_Numerical.P_Nb - M) And i <= (PDOS_Numerical.P_Nb - 2) Then
                        Vec_X(i) = (Vec_b(i) - Mat_A(i, 1) * Vec_X(i - M) - Mat_A(i, M - 1) * Vec_X(i - 2) - Mat_A(i, M + 2) * Vec_X(i + 1) - Mat_A(i, M + 3) * Vec_X(i + 2)) / Mat_A(i, M + 1)
                    ElseIf i = PDOS_Numerical.P_Nb - 1 Then
                        Vec_X(i) = (Vec_b(i) - Mat_A(i, 1) * Vec_X(i - M) - Mat_A(i, M - 1) * Vec_X(i - 2) - Mat_A(i, M + 2) * Vec_X(i + 1)) / Mat_A(i, M + 1)
                    ElseIf i = PDOS_Numerical.P_Nb Then  'avec condition à inf
                        Vec_X(i) = (Vec_b(i) - Mat_A(i, 1) * Vec_X(i - M) - Mat_A(i, M - 1) * Vec_X(i - 2)) / Mat_A(i, M + 1)  'sans condition à inf
                    End If
                Else ' else correspondant à i pair
                    ' Even rows in the connected model couple to the previous odd row through
                    ' column M; in the other double model an even row couples only to row i-1 and
                    ' needs no neighbours above it.
                    If PDOS.Milieu_Model = "double_connecte" Then
                        'inferieur
                        If i = 1 Then
                            Delta = 0
                            Vec_X(i) = (Vec_b(i) - Mat_A(i, M + 3) * Vec_X(i + 2) - Mat_A(i, 2 * M + 1) * Vec_X(i + M)) / Mat_A(i, M + 1)
                        ElseIf i = 2 Then
                            Vec_X(i) = (Vec_b(i) - Mat_A(i, M) * Vec_X(i - 1) - Mat_A(i, M + 3) * Vec_X(i + 2) - Mat_A(i, 2 * M + 1) * Vec_X(i + M)) / Mat_A(i, M + 1)
                        ElseIf i > 1 And i <= M Then 'i=1 must not select
                            Vec_X(i) = (Vec_b(i) - Mat_A(i, M - 1) * Vec_X(i - 2) - Mat_A(i, M) * Vec_X(i - 1) - Mat_A(i, M + 3) * Vec_X(i + 2) - Mat_A(i, 2 * M + 1) * Vec_X(i + M)) / Mat_A(i, M + 1)
                        ElseIf i >= M + 1 And i <= (PDOS_Numerical.P_Nb - M) Then
                            Vec_X(i) = (Vec_b(i) - Mat_A(i, 1) * Vec_X(i - M) - Mat_A(i, M - 1) * Vec_X(i - 2) - Mat_A(i, M) * Vec_X(i - 1) - Mat_A(i, M + 3) * Vec_X(i + 2) - Mat_A(i, 2 * M + 1) * Vec_X(i + M)) / Mat_A(i, M + 1)
                        ElseIf i > (PDOS_Numerical.P_Nb - M) And i <= (PDOS_Numerical.P_Nb - 2) Then
                            Vec_X(i) = (Vec_b(i) - Mat_A(i, 1) * Vec_X(i - M) - Mat_A(i, M - 1) * Vec_X(i - 2) - Mat_A(i, M) * Vec_X(i - 1) - Mat_A(i, M + 3) * Vec_X(i + 2)) / Mat_A(i, M + 1)
                        Else
                            Vec_X(i) = (Vec_b(i) - Mat_A(i, 1) * Vec_X(i - M) - Mat_A(i, M - 1) * Vec_X(i - 2) - Mat_A(i, M) * Vec_X(i - 1)) / Mat_A(i, M + 1)
                        End If
                    Else
                        'milieu double DNC
                        If i = 1 Then
                            Delta = 0
                            Vec_X(i) = (Vec_b(i)) / Mat_A(i, M + 1)
                        Else
                            Vec_X(i) = (Vec_b(i) - Mat_A(i, M) * Vec_X(i - 1)) / Mat_A(i, M + 1)
                        End If
                    End If
                End If
            End If 'End cas milieu simple/double
            ' Blends the new value with the value from before the sweep; the only call in this
            ' module passes Omega = 1, which keeps the plain Gauss-Seidel value.
            Vec_X(i) = Omega * Vec_X(i) + (1 - Omega) * Ancien_Xi
            ' Delta and Norme_Vec are the caller's convergence measures: the summed absolute
            ' change in this sweep and the summed absolute value of the solution.
            Delta = Delta + Math.Abs(Vec_X(i) - Ancien_Xi)
            Norme_Vec = Norme_Vec + Math.Abs(Vec_X(i))
        Next i
    End Sub
    'QUARIDOR ++++ 8.0.3.1
    Public Sub PDOS_Adim(ByRef Message As String)
        Dim PDOS_Volume_Filling_SI As Double
        With PDOS
        Message = ""  'no message
        'QUARIDOR ++++ 7.2.1.1
        'QUARIDOR ++++ 5.0.0.5 16 08 2006

        Select Case GEN_Defaut.Sample.Geometrie
            Case "spherical"
                .Length_Ref = GEN_Defaut.Sample.Diameter_SI / 2

                'QUARIDOR ++++ 7.1.1.5
            Case "rectangular"
                .Length_Ref = GEN_Defaut.Sample.Length_x_SI
                ' For sides of 0.02, 0.05 and 0.03 m the two comparisons leave Length_Ref at 0.05
                ' m.
                If GEN_Defaut.Sample.Length_y_SI > .Length_Ref Then
                    .Length_Ref = GEN_Defaut.Sample.Length_y_SI
                End If
                If GEN_Defaut.Sample.Length_z_SI > .Length_Ref Then
                    .Length_Ref = GEN_Defaut.Sample.Length_z_SI
                End If

                'QUARIDOR ++++ 7.0.1.3
            Case "cylindrical"
                .Length_Ref = GEN_Defaut.Sample.Diameter_SI / 2

            Case "OneDimentional"
                .Length_Ref = GEN_Defaut.Sample.Length_SI

                'QUARIDOR ++++ 7.0.1.8
            Case "cylindrical_inf"
                .Length_Ref = GEN_Defaut.Sample.Diameter_SI / 2

        End Select

        ' A zero or tiny reference length would make every later division by Length_Ref blow up,
        ' so the routine stops here with both a message box and Message set.
        If .Length_Ref < 0.0000000001 Then
            'QUARIDOR ++++ 5.0.1.1 26 04 2007
            Message = "error: length is not defined"
            MsgBox("error: the dimensionless length is zero. check the data")
            Exit Sub
        End If

        ' The pressure scale is the size of the pressure jump: with saturation at 2e5 Pa and
        ' initial pressure at 1e5 Pa, P_ref is 1e5, so the dimensionless jump has magnitude 1.
        .P_ref = .Pressure_Sat_SI - .Pressure_Init_SI
        .P_ref = Math.Abs(.P_ref)
        .Tps_Ref = .Duration_SI
        .Density_Ref = GEN_Defaut.Fluid.Density_SI

        'QUARIDOR +++8.0.1.1
        If GEN_Defaut.Sample.Geometrie <> "rectangular" Then
            ' For the radial geometries Length_Ref is already the radius, so Adim_Rayon comes out
            ' as 1; for the one-dimensional case it is the radius divided by the length.
            PDOS.Adim_Rayon = GEN_Defaut.Sample.Diameter_SI / 2 / .Length_Ref
        End If


        ' Permeabilities are divided by the squared reference length and the exchange coefficient
        ' is multiplied by it. The low-permeability and exchange terms are scaled only for
        ' non-simple media, which are the only models that use them.
        .Adim_KH = .KH_Initial_SI / (.Length_Ref ^ 2)
        If PDOS.Milieu_Model <> "simple" Then
            .Adim_KL = .KL_Initial_SI / (.Length_Ref ^ 2)
            .Adim_Echange = .Echange_Initial_SI * (.Length_Ref ^ 2)
        End If

        ' The Klinkenberg B terms scale with P_ref and the C terms with P_ref squared. When
        ' Klinkenberg is off, all four are zeroed so the permeability functions see no pressure
        ' dependence.
        If PDOS.Klinkenberg = True Then
            .Adim_BH = .BH_Initial_SI / .P_ref
            .Adim_CH = .CH_Initial_SI / (.P_ref ^ 2)
            If PDOS.Manip_Type <> "simple" Then
                .Adim_BL = .BL_Initial_SI / .P_ref
                .Adim_CL = .CL_Initial_SI / (.P_ref ^ 2)
            End If
        Else

            .Adim_BH = 0
            .Adim_CH = 0
            .Adim_BL = 0
            .Adim_CL = 0
        End If
        'QUARIDOR 5.0.0.4 28 07 2006 gestion de masse de remplissage et de sa densité
        If .Cell_Mass_Filling_SI > 1.0E-30 Then
            If .Cell_Density_Filling_SI < 1.0E-30 Then
                Message = "error: define the density of filling material in the parameter window"
                Exit Sub
            End If
            PDOS_Volume_Filling_SI = .Cell_Mass_Filling_Calcul_SI / .Cell_Density_Filling_SI
        End If

        'QUARIDOR 5.0.0.4 6 12 2010 PDOS nouveau bloc seringues
        Select Case PDOS.Manip_Type_Pulse
            Case "positive"
                ' The gas volume outside the sample is the cell volume minus the filling, the
                ' sample and the piston for a positive pulse. For a negative pulse the piston
                ' volume is added instead. The result is scaled by the cube of the reference
                ' length.
                .Adim_Vol_Ext = (.Cell_Vol_Calcul_SI - PDOS_Volume_Filling_SI - .Cell_Vol_Piston_Calcul_SI - GEN_Defaut.Sample.Sample_Vol_SI) / (.Length_Ref ^ 3)
            Case "negative"
                .Adim_Vol_Ext = (.Cell_Vol_Calcul_SI - PDOS_Volume_Filling_SI + .Cell_Vol_Piston_Calcul_SI - GEN_Defaut.Sample.Sample_Vol_SI) / (.Length_Ref ^ 3)
        End Select

        ' A non-positive external volume is only reported in Message; the routine does not exit,
        ' so the caller has to check Message.
        If .Adim_Vol_Ext <= 0 Then
            Message = "error: the remaining external volume is 0 or <0; check glass beads and piston volumes"
        End If
    End With
    End Sub
    'fonction calculant la pression exterieure
    Public Function PDOS_Anal_Pext(ByRef XOld As Double) As Double
        'exemple pour un creneau en entree
        'le programme donne des parametres du type 2 X=0 duree fixee
        'ou du type 1 porportion par rapport au temps simule
        'QUARIDOR ++++ 5.0.0.7 6 12 2006
        'le programme calcule la relation pfluid(pext,x)
        'ainsi pour le calcul analytique, je me rapporte à mon vecteur
        'note qu'en entree on a creneau ou parabole extension du creneau

        Dim A As Double
        Dim X, X1 As Double
        Dim P2 As Double
        Dim Flag_Succes As Boolean
        With PDOS
            If VAR_EditPoints(1).NbPoints = 0 Then Exit Function
            Indice = 1
            'problème reduction puis adimensionnalisation
            X = VAR_EditPoints(1).Values_SI(1, 1)
            X1 = X + XOld * .Tps_Ref
            X1 = GEN_Calcul_XAdim(X1)
            Call Calcul_Analytical(X1, P2, Flag_Succes)
            A = P2 / .P_ref
        End With
        Return A

    End Function

    'sous-programme permettant de recuperer la longueur de chaque maille
    Public Sub PDOS_Array_Dim()

        With PDOS_Numerical
            Call PDOS_Gestion_DrDyDz()
            'QUARIDOR +++ 7.2.1.1
            If GEN_Defaut.Sample.Geometrie = "rectangular" Then
                If PDOS.Milieu_Model = "simple" Then
                    ' The unknowns are numbered with k fastest, then j, then i, so the neighbour
                    ' in the slowest direction is Ndiag rows away. For 3 x 3 x 3 cells, P_Nb = 27
                    ' and Ndiag = 9.
                    .P_Nb = .NbMaille_i * .NbMaille_j * .NbMaille_k
                    .Ndiag = .NbMaille_j * .NbMaille_k
                Else
                    ' A two-continuum medium stores two interleaved unknowns per cell, so both the
                    ' count and the neighbour offset double.
                    .P_Nb = 2 * .NbMaille_i * .NbMaille_j * .NbMaille_k
                    .Ndiag = 2 * .NbMaille_j * .NbMaille_k
                End If

            ElseIf GEN_Defaut.Sample.Geometrie <> "OneDimentional" Then
                If PDOS.Milieu_Model = "simple" Then
                    ' For spherical and infinite-cylinder samples NbMaille_k is 1, so P_Nb reduces
                    ' to the number of radial cells and Ndiag to 1.
                    .P_Nb = .NbMaille_i * .NbMaille_k
                    .Ndiag = .NbMaille_k
                Else
                    .P_Nb = .NbMaille_i * 2 * .NbMaille_k
                    .Ndiag = 2 * .NbMaille_k
                End If
            Else
                If PDOS.Milieu_Model = "simple" Then
                    .P_Nb = .NbMaille_k
                    .Ndiag = 1
                Else
                    .P_Nb = 2 * .NbMaille_k
                    .Ndiag = 2
                End If
            End If

            'This is maille + 1
            ReDim .P_Prof(.P_Nb)
            ReDim .P_ProfOld(.P_Nb)


            ' The two extra rows hold the properties evaluated at the external pressure.
            ' PDOS_Vect_Trav writes them when it processes the last unknown.
            ReDim .Vect_PDOS(.P_Nb + 2, 8)

            ' Result storage is reset to a single slot. PDOS_Simul later resets it again to count
            ' from 0.
            PDOS.Result_Nb = 1

            ReDim PDOS.Result_Time(PDOS.Result_Nb)
            ReDim PDOS.Result_Pressure(PDOS.Result_Nb)

        End With
    End Sub

    'calcul du deltat critique
    Public Sub PDOS_Calcul_Dt_Critique(ByRef Critic As Double)
        'note: le dt fourni ne respecte pas 100% la condition
        ' la condition est dt < DtCritic
        Dim dr_min, Rho1, Eta1, Eta2, K1 As Double


        'QUARIDOR +++ 7.2.1.1
        With PDOS_Numerical

            Select Case GEN_Defaut.Sample.Geometrie
                Case "cylindrical"    ' QUARIDOR ++++ 5.0.1.5
                    'regarder le critère de la fin des mailles de H
                    If .PDOS_Dr(.NbMaille_i) < .PDOS_Dz(1) Then
                        dr_min = .PDOS_Dr(.NbMaille_i) 'plus petit dr à la fin
                    Else
                        dr_min = .PDOS_Dz(1)
                    End If
                    'QUARIDOR +++ 7.2.1.1
                Case "cylindrical_inf", "spherical"
                    dr_min = .PDOS_Dr(.NbMaille_i)

                Case "OneDimentional"
                    dr_min = .PDOS_Dz(1)

                Case "rectangular"
                    ' Rectangular meshes are finest at the first cell in each direction. When two
                    ' widths tie, the test falls through to the next comparison, which still
                    ' returns one of the smallest.
                    If .PDOS_Dr(1) < .PDOS_Dy(1) And .PDOS_Dr(1) < .PDOS_Dz(1) Then
                        dr_min = .PDOS_Dr(1)
                    ElseIf .PDOS_Dy(1) < .PDOS_Dz(1) Then
                        dr_min = .PDOS_Dy(1)
                    Else
                        dr_min = .PDOS_Dz(1)
                    End If

            End Select
        End With

        With PDOS
            K1 = .Adim_KH

            Select Case PDOS.Manip_Type_Pulse
                'QUARIDOR +++ 7.4.0.2 solution provisoire
                Case "positive"
                    Rho1 = Fct_Rho(PDOS.Pressure_Init_SI / PDOS.P_ref)
                Case "negative"
                    Rho1 = Fct_Rho(PDOS.Pressure_Sat_SI / PDOS.P_ref)
            End Select

            Eta1 = Fct_Mu(PDOS.Pressure_Sat_SI / PDOS.P_ref)
            Eta2 = .Phi_SI
            Critic = Rho1 * K1 / (Eta1 * Eta2 * (dr_min) ^ 2)
            Critic = 1 / Critic
        End With

    End Sub

    ''' <summary>
    ''' Derives the half-mesh counts and fills the dimensionless cell widths and radial cell
    ''' centres. The mesh is graded so that the last two cells at the outer radius, or the first two
    ''' cells along z, x and y, are a quarter and a half of 1/NbMailleMax of the extent. Those
    ''' finest cells set the time-step limit in PDOS_Calcul_Dt_Critique.
    ''' </summary>
    Public Sub PDOS_Gestion_DrDyDz()
        'QUARIDOR +++ 7.2.1.1
        Dim I, NbMailleMax As Integer

        With PDOS_Numerical
            'directe
            If GEN_Defaut.Sample.Geometrie <> "spherical" And GEN_Defaut.Sample.Geometrie <> "cylindrical_inf" Then
                ' Except for spherical and infinite-cylinder samples, only half of NbMaille_z is
                ' meshed along z; the z widths below add up to half the dimensionless length.
                ' PDOS_NbMailles_Proportion keeps NbMaille_z even for the cylinder and the box.
                .NbMaille_k = .NbMaille_z / 2
            Else
                .NbMaille_k = .NbMaille_z
            End If

            'QUARIDOR +++ 7.2.1.1
            If GEN_Defaut.Sample.Geometrie <> "rectangular" Then
                .NbMaille_i = .NbMaille_r
                .NbMaille_j = .NbMaille_y
            Else
                ' Only the rectangular case also halves the x and y counts.
                .NbMaille_i = .NbMaille_r / 2
                .NbMaille_j = .NbMaille_y / 2
            End If

            ' QUARIDOR ++++ 5.0.1.6
            If .NbMaille_z >= .NbMaille_r And .NbMaille_z >= .NbMaille_y Then
                NbMailleMax = .NbMaille_z
            ElseIf .NbMaille_r >= .NbMaille_y And .NbMaille_r >= .NbMaille_z Then
                NbMailleMax = .NbMaille_r
            Else
                NbMailleMax = .NbMaille_y
            End If

            ReDim .PDOS_Dr(.NbMaille_i)
            ReDim .PDOS_Dy(.NbMaille_j)
            ReDim .PDOS_Dz(.NbMaille_k)
            ReDim .PDOS_R(.NbMaille_i)

            If GEN_Defaut.Sample.Geometrie = "cylindrical" Or GEN_Defaut.Sample.Geometrie = "spherical" Or GEN_Defaut.Sample.Geometrie = "cylindrical_inf" Then
                ' With Adim_Rayon = 1, NbMaille_r = 4 and NbMaille_z = 8, Dr(4) = 1/32, Dr(3) =
                ' 1/16, and Dr(1) = Dr(2) = 29/64, so the widths add up to the full radius.
                .PDOS_Dr(.NbMaille_i) = PDOS.Adim_Rayon / (4 * NbMailleMax)
                .PDOS_Dr(.NbMaille_i - 1) = PDOS.Adim_Rayon / (2 * NbMailleMax)

                ' The remaining radius is split equally over NbMaille_r - 2 cells. NbMaille_i
                ' equals NbMaille_r here, so the loop fills exactly those cells.
                For I = 1 To .NbMaille_i - 2
                    .PDOS_Dr(I) = (PDOS.Adim_Rayon - .PDOS_Dr(.NbMaille_i) - .PDOS_Dr(.NbMaille_i - 1)) / (.NbMaille_r - 2)
                Next

                'remplissage de Ri la distance des centres du volume de controle des mailles
                .PDOS_R(1) = 0.5 * .PDOS_Dr(1)
                For I = 2 To .NbMaille_i
                    .PDOS_R(I) = .PDOS_R(I - 1) + 0.5 * (.PDOS_Dr(I - 1) + .PDOS_Dr(I))
                Next
            End If

            If GEN_Defaut.Sample.Geometrie = "cylindrical" Or GEN_Defaut.Sample.Geometrie = "OneDimentional" Then
                .PDOS_Dz(1) = GEN_Defaut.Sample.Length_SI / PDOS.Length_Ref / (4 * NbMailleMax)
                .PDOS_Dz(2) = GEN_Defaut.Sample.Length_SI / PDOS.Length_Ref / (2 * NbMailleMax)

                'QUARIDOR+++8.1.4.1 
                For I = 3 To .NbMaille_k
                    ' Cells 3..NbMaille_k share what is left of the half length after the two fine
                    ' cells. This needs NbMaille_k > 2, which the minimum of 6 from
                    ' PDOS_NbMailles_Proportion gives for the geometries that set it.
                    .PDOS_Dz(I) = ((GEN_Defaut.Sample.Length_SI / PDOS.Length_Ref) / 2 - .PDOS_Dz(1) - .PDOS_Dz(2)) / (.NbMaille_k - 2)
                Next I

            End If

            If GEN_Defaut.Sample.Geometrie = "rectangular" Then
                ' Each box direction is graded the same way, with the fine cells at index 1 and
                ' the widths adding up to half of that side over Length_Ref.
                .PDOS_Dr(1) = GEN_Defaut.Sample.Length_x_SI / PDOS.Length_Ref / (4 * NbMailleMax)
                .PDOS_Dr(2) = GEN_Defaut.Sample.Length_x_SI / PDOS.Length_Ref / (2 * NbMailleMax)
                For I = 3 To .NbMaille_i
                    .PDOS_Dr(I) = ((GEN_Defaut.Sample.Length_x_SI / PDOS.Length_Ref) / 2 - .PDOS_Dr(1) - .PDOS_Dr(2)) / (.NbMaille_i - 2)
                Next

                .PDOS_Dy(1) = GEN_Defaut.Sample.Length_y_SI / PDOS.Length_Ref / (4 * NbMailleMax)
                .PDOS_Dy(2) = GEN_Defaut.Sample.Length_y_SI / PDOS.Length_Ref / (2 * NbMailleMax)
                For I = 3 To .NbMaille_j
                    .PDOS_Dy(I) = (GEN_Defaut.Sample.Length_y_SI / PDOS.Length_Ref / 2 - .PDOS_Dy(1) - .PDOS_Dy(2)) / (.NbMaille_j - 2)
                Next

                .PDOS_Dz(1) = GEN_Defaut.Sample.Length_z_SI / PDOS.Length_Ref / (4 * NbMailleMax)
                .PDOS_Dz(2) = GEN_Defaut.Sample.Length_z_SI / PDOS.Length_Ref / (2 * NbMailleMax)
                For I = 3 To .NbMaille_k
                    .PDOS_Dz(I) = (GEN_Defaut.Sample.Length_z_SI / PDOS.Length_Ref / 2 - .PDOS_Dz(1) - .PDOS_Dz(2)) / (.NbMaille_k - 2)
                Next

            End If
        End With

    End Sub

    'QUARIDOR +++ 7.0.1.3
    Public Sub PDOS_Gestion_du_Temps(ByRef Max_Delta_P As Double, ByRef P_Variation As Double, ByRef Pext As Double, _
                                     ByRef PextOld As Double, ByRef Flag_Tps_Max_atteint As Boolean, _
                                     ByRef Flag_Convergence As Boolean)
        '-----------------v:verification--------------------
        'condition de convergence atteinteverifier suivant le deltat calcule
        Dim NewDt As Double
        Dim DeltaT As Double, I As Integer

        Flag_Tps_Max_atteint = False
        With PDOS_Numerical
            'la variation max de pression devrait etre en relation avec la condition de convergence
            DeltaT = .PDOS_Dt
            ' A step that changed nothing lets the step jump straight to DeltaT_Max.
            If Max_Delta_P = 0 Then
                .PDOS_Dt = .DeltaT_Max
                NewDt = .PDOS_Dt

            ElseIf Max_Delta_P < P_Variation Or Max_Delta_P > P_Variation Then
                ' The step is scaled by target over measured change. With dt = 0.01, Precision =
                ' 0.001 and a measured change of 0.004, NewDt = 0.0025. The result is capped at
                ' DeltaT_Max and shortened so the clock lands exactly on 1.
                If P_Variation * .PDOS_Dt / Max_Delta_P <= .DeltaT_Max Then
                    If .Temps_Courant_Simul + P_Variation * .PDOS_Dt / Max_Delta_P < 1 Then
                        NewDt = P_Variation * .PDOS_Dt / Max_Delta_P
                    ElseIf .Temps_Courant_Simul <> 1 Then
                        NewDt = 1 - .Temps_Courant_Simul
                    Else
                        ' When the clock already sits at 1, NewDt keeps its initial 0 and is then
                        ' raised to DeltaT_Min by the floor below.
                        Flag_Tps_Max_atteint = True
                    End If
                Else
                    NewDt = .DeltaT_Max
                End If
            Else
                NewDt = .PDOS_Dt
            End If

            ' The floor applies after every branch, so no step is ever shorter than DeltaT_Min.
            If NewDt < .DeltaT_Min Then
                NewDt = .DeltaT_Min
            End If

            
            ' The change over the old step is assumed linear in time: P = Pold + (P - Pold) *
            ' NewDt / dt, which shrinks or extends the just-computed state to the new step length.
            If DeltaT <> NewDt And NewDt <> 0 Then
                Select Case PDOS.Manip_Type_Pulse
                    'maj vecteur pression

                    Case "positive"
                        For I = 1 To .P_Nb
                            .P_Prof(I) = (.P_Prof(I) - .P_ProfOld(I)) / .PDOS_Dt * NewDt + .P_ProfOld(I)
                        Next
                        Pext = (Pext - PextOld) / .PDOS_Dt * NewDt + PextOld
                    Case "negative"
                        For I = 1 To .P_Nb
                            .P_Prof(I) = (.P_Prof(I) - .P_ProfOld(I)) / .PDOS_Dt * NewDt + .P_ProfOld(I)
                            ' For a negative pulse, rescaled pressures may not rise more than
                            ' Precision above the old value or go negative; such entries fall back
                            ' to the old value, and the external pressure gets a similar guard.
                            If .P_Prof(I) > .P_ProfOld(I) + PDOS_Numerical.Precision Or .P_Prof(I) < 0 Then
                                .P_Prof(I) = .P_ProfOld(I)
                            End If
                        Next
                        Pext = (Pext - PextOld) / .PDOS_Dt * NewDt + PextOld
                        If Pext < PextOld - PDOS_Numerical.Precision Or Pext < 0 Then
                            Pext = PextOld
                        End If

                End Select
                .PDOS_Dt = NewDt
            End If

            ' The clock advances by the step just chosen, which matches the rescaled profile. A
            ' step that would overshoot 1 is clipped so the last step ends exactly at 1, and the
            ' call after that raises Flag_Tps_Max_atteint.
            If .Temps_Courant_Simul + .PDOS_Dt > 1 And .Temps_Courant_Simul <> 1 Then
                .PDOS_Dt = 1 - .Temps_Courant_Simul
                .Temps_Courant_Simul = 1
            ElseIf .Temps_Courant_Simul <> 1 Then
                .Temps_Courant_Simul = .Temps_Courant_Simul + .PDOS_Dt
            Else
                Flag_Tps_Max_atteint = True
            End If

        End With

    End Sub

    ''' <summary>
    ''' Enforces minimum and consistent mesh counts per geometry before the mesh is built. Counts of
    ''' 0 or less are derived from the sample's aspect ratio, and counts that PDOS_Gestion_DrDyDz
    ''' will halve are made even.
    ''' </summary>
    Public Sub PDOS_NbMailles_Proportion()
        'QUARIDOR +++ 7.2.1.1
        With PDOS_Numerical
            If GEN_Defaut.Sample.Geometrie = "spherical" Or _
               GEN_Defaut.Sample.Geometrie = "cylindrical_inf" Then
                ' Radial geometries need at least 4 radial cells, because PDOS_Gestion_DrDyDz
                ' fixes the last two widths and spreads the rest over NbMaille_r - 2. Their z and
                ' y counts are forced to 1.
                If .NbMaille_r < 4 Then
                    .NbMaille_r = 4
                End If
                .NbMaille_z = 1
                .NbMaille_y = 1
            ElseIf GEN_Defaut.Sample.Geometrie = "OneDimentional" Then
                If .NbMaille_z < 6 Then
                    .NbMaille_z = 6
                End If
                .NbMaille_r = 1
                .NbMaille_y = 1
                'QUARIDOR +++ 6.4.0.4 29 08 2008
            ElseIf GEN_Defaut.Sample.Geometrie = "cylindrical" Then
                'QUARIDOR +++ 6.4.0.4 29 08 2008
                If .NbMaille_r < 4 Then
                    .NbMaille_r = 4
                End If

                If GEN_Defaut.Sample.Diameter_SI <> 0 And .NbMaille_z <= 0 Then
                    '## ReadOnlyProp.Longueur/Diameter = constant
                    .NbMaille_z = Int(GEN_Defaut.Sample.Length_SI / (GEN_Defaut.Sample.Diameter_SI / 2) * .NbMaille_r)
                End If

                ' Odd counts are bumped up by one so that halving z in PDOS_Gestion_DrDyDz gives a
                ' whole number; then a floor of 6 is applied.
                If (.NbMaille_z / 2) <> Int(.NbMaille_z / 2) Then
                    .NbMaille_z = .NbMaille_z + 1
                End If
                'QUARIDOR +++ 7.0.1.7
                If .NbMaille_z < 6 Then
                    .NbMaille_z = 6
                End If
                'QUARIDOR +++ 7.2.1.1
                .NbMaille_y = 1
            ElseIf GEN_Defaut.Sample.Geometrie = "rectangular" Then
                'QUARIDOR +++ 5.0.1.6 24 04 2007
                'QUARIDOR +++ 7.4.0.2
                If .NbMaille_r < 6 Then
                    .NbMaille_r = 6
                End If
                ' Without an x length the aspect ratios cannot be formed, so z and y keep whatever
                ' values they already had.
                If GEN_Defaut.Sample.Length_x_SI > 1.0E-30 Then


                    If .NbMaille_z <= 0 Then
                        ' With x = 0.05 m, z = 0.02 m and 6 x-cells, Int(0.4 * 6) = 2, which is
                        ' already even and is then raised to the minimum of 6.
                        .NbMaille_z = Int(GEN_Defaut.Sample.Length_z_SI / GEN_Defaut.Sample.Length_x_SI * .NbMaille_r)
                    End If
                    If (.NbMaille_z / 2) <> Int(.NbMaille_z / 2) Then
                        .NbMaille_z = .NbMaille_z + 1
                    End If

                    'QUARIDOR +++ 7.4.0.2
                    If .NbMaille_z < 6 Then
                        .NbMaille_z = 6
                    End If
                    'QUARIDOR +++ 8.1.4.1
                    If .NbMaille_y <= 0 Then
                        .NbMaille_y = Int(GEN_Defaut.Sample.Length_y_SI / GEN_Defaut.Sample.Length_x_SI * .NbMaille_r)
                    End If
                    If (.NbMaille_y / 2) <> Int(.NbMaille_y / 2) Then
                        .NbMaille_y = .NbMaille_y + 1
                    End If

                    'QUARIDOR +++ 7.4.0.2
                    If .NbMaille_y < 6 Then
                        .NbMaille_y = 6
                    End If

                End If
            End If

        End With

    End Sub
    ''' <summary>
    ''' Records at most one output point per call, and only once the clock has reached the next
    ''' requested abscissa. A step that skips several abscissae therefore fills them on later calls.
    ''' Pext is the dimensionless external pressure; it is stored in SI units relative to
    ''' Manip_P_Atm_SI, alongside the analytical value at the same time.
    ''' </summary>
    Public Sub PDOS_Output(ByRef Pext As Double, ByRef Absc_Simul() As Double, ByRef Flag_Borne_Optm() As Boolean)
        ' Store simulation curve at constant delta t function

        If PDOS.Result_Nb + 1 > PDOS_Numerical.NbPoints_Sim Then

            'QUARIDOR ++++ 5.0.0.3 16 08 2006
            Exit Sub
        End If

        ' Result_Nb starts at 0 in PDOS_Simul, so the first comparison is against Absc_Simul(1),
        ' and the counter always points at the last filled slot.
        If PDOS_Numerical.Temps_Courant_Simul >= Absc_Simul(PDOS.Result_Nb + 1) Then

            PDOS.Result_Nb = PDOS.Result_Nb + 1
            ' Both counters rise together, so Result_* and Analytical_PDOS_Pext hold the same
            ' number of points.
            PDOS.Analytical_PDOS_Nb = PDOS.Analytical_PDOS_Nb + 1

            ReDim Preserve PDOS.Result_Time(PDOS.Result_Nb)
            ReDim Preserve PDOS.Result_Pressure(PDOS.Result_Nb)
            ReDim Preserve PDOS.Analytical_PDOS_Pext(3, PDOS.Analytical_PDOS_Nb)
            ' Row 1 of Analytical_PDOS_Pext holds time in seconds and row 2 the analytical
            ' pressure in Pa. Row 3 is sized but not written here.
            PDOS.Analytical_PDOS_Pext(2, PDOS.Analytical_PDOS_Nb) = PDOS_Anal_Pext(PDOS_Numerical.Temps_Courant_Simul) * PDOS.P_ref
            PDOS.Analytical_PDOS_Pext(1, PDOS.Analytical_PDOS_Nb) = PDOS_Numerical.Temps_Courant_Simul * PDOS.Tps_Ref
            PDOS.Result_Pressure(PDOS.Result_Nb) = Pext * PDOS.P_ref - PDOS.Manip_P_Atm_SI
            PDOS.Result_Time(PDOS.Result_Nb) = PDOS_Numerical.Temps_Courant_Simul * PDOS.Tps_Ref

            If PDOS_Numerical.Flag_ShowSimCurve = True Then
                'send one point
                If VAR_DisplayGraph_XY(1).Visible = True Then

                    ' The live curve plots the new point in the graph's display units by dividing
                    ' by its unit factors.
                    frmVAR_Graph_XY(1).Add_simul(PDOS.Result_Time(PDOS.Result_Nb) / VAR_InfoGraph_XY(1).UnitXFactor, _
                                                 PDOS.Result_Pressure(PDOS.Result_Nb) / VAR_InfoGraph_XY(1).UnitYFactor, 0)

                End If
            End If


        End If
    End Sub

    'prepare absc_result pour le calcul simulation
    '------------------------------------------------------------------------------

    'Procedure used by pdosuser
    Public Sub PDOS_Output_Abscisse(ByRef NbPts As Integer, ByRef X1 As Double, ByRef X2 As Double, ByRef X_Output() As Double)
        Dim Ni As Integer
        'we can make an adaptation to the analytique variation

        With Simul_Output
            If .LogScale = True Then
                ' A base at or below about 1 would make all the log points collapse onto one end,
                ' so it is reset to 2. The reset is written back into Simul_Output.
                If .Base < 1.0001 Then
                    .Base = 2
                End If
                If .Logscale_Reverse = False Then
                    X_Output(1) = X1
                    For Ni = 2 To NbPts
                        ' Points crowd toward X1 and the last one is X2. With base 2, four points
                        ' on [0, 1] give 0, 0.25, 0.5 and 1.
                        X_Output(Ni) = X1 + Math.Abs(X2 - X1) * ((1 / .Base) ^ (NbPts - Ni))
                    Next
                Else
                    X_Output(NbPts) = X2
                    For Ni = 2 To NbPts
                        ' This is the mirror image, crowding toward X2. The same example gives 0,
                        ' 0.5, 0.75 and 1.
                        X_Output(NbPts - Ni + 1) = X2 - Math.Abs(X2 - X1) * ((1 / .Base) ^ (NbPts - Ni))
                    Next
                End If
            Else
                X_Output(1) = X1
                For Ni = 2 To NbPts
                    ' Linear spacing: five points on [0, 1] give 0, 0.25, 0.5, 0.75 and 1.
                    X_Output(Ni) = X1 + Math.Abs(X2 - X1) * ((Ni - 1) / (NbPts - 1))
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Drives the whole simulation from dimensionless time 0 to 1. Each step repeatedly applies
    ''' boundary conditions, assembles the system, solves for a pressure increment and checks that
    ''' the summed residual keeps falling. If the step goes unstable it is retried with a tenth of
    ''' the time step. After convergence the step size is adapted and results are sampled. Errors
    ''' show a message, raise the stop flag and close file 10.
    ''' </summary>
    Public Sub PDOS_Simul()

        'procedure de simulation PDOS

        Dim DeltaTCourant As Double
        Dim Compteur As Double  'compteur de iteration necessaire desormais
        'pour la liberte de sous relaxation ou surrelaxaton

        Dim i, Iter, j As Integer


        'QUARIDOR +++ 5.1.1.3 7 11 2007
        Dim Temps0, Temps4 As Double
        'Debut chronometre allocation memoire
        Temps0 = DateAndTime.Timer


        Dim Flag_Milieu_Double_DNC As Boolean 'si flag_spd fixe à t / précision depart on a un vrai 
        'milieu double donc on résoud le système tri-diagonal sans le term non diogonal

        'declaration de variables
        ' les variables ont ete ajoutees pour le parcours eventuel dans un
        'schéma de gauche à droit
        Dim DeltaT As Double
        Dim DeltaTOrig As Double
        Dim PextOld As Double
        Dim Pext As Double
        Dim Test_Convergence As Double
        Dim Precision As Double


        Dim Flag_Unstable As Boolean
        Dim Flag_Borne_Optm(2) As Boolean
        Dim Flag_Tps_Max_atteint As Boolean
        Dim Flag_Convergence As Boolean

        ' Clearing the stop flag at the start keeps a stop request from an earlier run from ending
        ' this one at its first check.
        GEN_Defaut.Navigation.Flag_OptimStop = False

        Flag_Convergence = False
        Flag_Unstable = False



        Flag_Borne_Optm(1) = False
        Flag_Borne_Optm(2) = False

        Flag_Milieu_Double_DNC = False

        Dim Coeff_F(,) As Double

        Dim StrErreur As String   'chaine à renvoyer par une fonction en cas de prob.

        'remplissage vecteur Pii
        'cette etape deja faite lors de la prise en compte des donnees
        'initialisation deltat et deltat'

         
        Dim P_Moy_1D_Prec As Double
        Dim P_Moy_1D_Actual As Double


        Dim Delta_PJ As Double

        'Programme de simulation


        Dim P_ActualOld(), T_Travail(), X_Sol_S(), Spd_Matrix(,) As Double
        Dim Spd_Matrix_LU(,) As Double, Delta_Pj_Array() As Double

        'QUARIDOR +++ 8.1.4.1
        Dim NbPts_Absc() As Double

        Dim Methode_Resolution As String

        'sauvegarde valeur K et KL
        Dim SavK, SavKL As Double

        With PDOS_Numerical
            'dimmension vecteurs soluitons
            Precision = .Precision


            ' The band layout, 2 * Ndiag + 1 columns with the diagonal at column Ndiag + 1, is the
            ' same one Gauss_Seidel expects.
            ReDim Spd_Matrix(.P_Nb, 2 * .Ndiag + 1)
            ReDim Spd_Matrix_LU(.P_Nb, 2 * .Ndiag + 1)

            ReDim X_Sol_S(6)
            ReDim Delta_Pj_Array(PDOS_Numerical.P_Nb)
            ReDim T_Travail(.P_Nb)
            ReDim P_ActualOld(.P_Nb)

            ' Itime = 1 makes PDOS_Vect_Trav write the constant permeabilities. Without
            ' Klinkenberg, later steps keep those values and only refresh the fluid properties.
            .Itime = 1
            PDOS.Analytical_PDOS_Nb = 0
            PDOS.Result_Nb = 0
            ReDim PDOS.Result_Time(1)
            ReDim PDOS.Result_Pressure(1)

            ReDim PDOS.Analytical_PDOS_Pext(3, 1)

            'QUARIDOR +++ 5.1.1.3 7 11 2007            
            ReDim NbPts_Absc(.NbPoints_Sim)

            ' When a cost window is active, output times span that window converted to
            ' dimensionless time; otherwise they span the whole run, [0, 1].
            If PDOS.Borne_Cout_Active Then
                PDOS.Borne_Cout_Indice(1) = 1
                PDOS.Borne_Cout_Indice(2) = .NbPoints_Sim
                Call PDOS_Output_Abscisse(.NbPoints_Sim, PDOS.Borne_Cout_SI(1) / PDOS.Tps_Ref, PDOS.Borne_Cout_SI(2) / PDOS.Tps_Ref, NbPts_Absc)
            Else
                Call PDOS_Output_Abscisse(.NbPoints_Sim, 0, 1, NbPts_Absc)
            End If

            'QUARIDOR +++ 7.2.1.1
            Select Case GEN_Defaut.Sample.Geometrie
                Case "cylindrical"
                    ReDim Coeff_F(12, .P_Nb)
                    Call Calcul_Coeff_F_cylindric(Coeff_F)
                    Methode_Resolution = "Gauss_Seidel"
                    'QUARIDOR +++ 7.2.1.1
                Case "cylindrical_inf"
                    ReDim Coeff_F(6, .P_Nb)
                    Call Calcul_Coeff_F_Cylindre_Infini(Coeff_F)
                    Methode_Resolution = "direct_LU"
                    'QUARIDOR +++ 7.2.1.1
                Case "spherical"
                    ReDim Coeff_F(6, .P_Nb)
                    Call Calcul_Coeff_F_Spheric(Coeff_F)
                    Methode_Resolution = "direct_LU"
                Case "OneDimentional"
                    'QUARIDOR +++ 7.1.1.1
                    ReDim Coeff_F(6, .P_Nb)
                    Call Calcul_Coeff_F_1D(Coeff_F)

                    Methode_Resolution = "direct_LU"

                Case "rectangular"
                    ReDim Coeff_F(18, .P_Nb)
                    Call Calcul_Coeff_F_cartesien(Coeff_F)
                    Methode_Resolution = "Gauss_Seidel"
                    
            End Select

            'debut calcul du deltatpdos et deltat'

            .DeltaT_Ini = .DeltaT_Min   'valeur de depart: deltatdepart = deltatmin
            .PDOS_Dt = .DeltaT_Ini

            ' P_ref is a divisor in the starting values below, so the run stops if PDOS_Adim left
            ' it at zero.
            If PDOS.P_ref < 0.0000000001 Then
                MsgBox("reference pressure is not defined")
                Exit Sub
            End If
            ' The external pressure starts at the initial pressure while every cell starts at the
            ' saturation pressure. With 1e5 and 2e5 Pa and P_ref = 1e5, the outside starts at 1
            ' and the sample at 2.
            P_Moy_1D_Actual = PDOS.Pressure_Init_SI / PDOS.P_ref  'P_Moy_1D_Prec = 0
            P_Moy_1D_Prec = PDOS.Pressure_Init_SI / PDOS.P_ref   'P_Moy_1D_Prec = 0
            Pext = PDOS.Pressure_Sat_SI / PDOS.P_ref   'QUARIDOR ++++

            .Temps_Courant_Simul = 0

            ' Calling PDOS_Vect_Trav for each cell also fills the two boundary rows on the last
            ' cell, so the property table is complete before the first assembly.
            For j = 1 To .P_Nb
                'remplissage vecteur Pij
                .P_Prof(j) = Pext
                .P_ProfOld(j) = Pext

                'remplissage vec travail t_travail
                Call PDOS_Vect_Trav(j, P_Moy_1D_Actual)
            Next j

            ' The double-connected model scales both permeabilities by the fraction for the run.
            ' The saved values are put back after the normal end and after the error labels.
            SavK = PDOS.Adim_KH
            SavKL = PDOS.Adim_KL

            'calcul fraction
            If PDOS.Milieu_Model = "double_connecte" Then
                PDOS.Adim_KH = SavK * (1 - PDOS.Fraction_SI)
                PDOS.Adim_KL = SavKL * PDOS.Fraction_SI
            End If

            'calcul densité moyenne
            'phi* frac+(1-frac)*phi
            'note la formule pour le DNC est phi(frac+1-frac*C0)

            'QUARIDOR +++ 7.1.1.3 Enhance
            Dim PhiL, PhiH As Double

            ' PhiL and PhiH split the porosity between the two continua by Fraction_SI; the
            ' assembly routines receive both.
            PhiL = PDOS.Phi_SI * (1 - PDOS.Fraction_SI)
            PhiH = PDOS.Phi_SI * PDOS.Fraction_SI

            'calul partie externe 11/11/2005
            Dim Q_tot As Double
            ' Q_tot is the external volume times the density at the external pressure, plus
            ' Sample_Vol_SI * Phi_SI / Length_Ref^3; the Density_Ref factors cancel. It goes to
            ' the routines that update the external pressure.
            Q_tot = (PDOS.Adim_Vol_Ext * Fct_Rho(P_Moy_1D_Actual)) + _
                    (GEN_Defaut.Sample.Sample_Vol_SI * (PDOS.Phi_SI * PDOS.Density_Ref) / (PDOS.Length_Ref ^ 3 * PDOS.Density_Ref))

            'note si la geometrie est une sphere
            'alors adim_1D et different de la solution analytique on affiche directement 
            'les rho car on suppose que dans un milieu compresseible

            'initialisation du temps

            Call PDOS_Calcul_Dt_Critique(DeltaT)

            .Temps_Courant_Simul = 0
            Compteur = 0
            ' Each pass of this loop is one accepted time step. The loop ends through Exit While
            ' once PDOS_Gestion_du_Temps reports that time 1 has been reached.
            While .Temps_Courant_Simul <= 1

                Flag_Convergence = False

' Restart point for a step retried with a smaller time step. Iter goes back to 1, so the LU path
' factors the matrix again.
Debut_Iteration:
                Iter = 1
                ' 100 is only a value above any precision, so the inner loop runs at least once.
                Test_Convergence = 100
                Flag_Unstable = False
                While Test_Convergence > Precision

                    'program calcul de pext
                    'Adim_Vol_Ext anciennement Ecarttest
                    'fin----QUARIDOR 5.0.0.1 21 09 2006

                    'QUARIDOR +++ 7.0.1.8
                    'QUARIDOR +++ 8.1.4.1
                    Select Case GEN_Defaut.Sample.Geometrie
                        Case "cylindrical"
                            Call PDOS_CondLim_Cylindric(P_Moy_1D_Actual, P_Moy_1D_Prec)
                        Case "cylindrical_inf"
                            Call PDOS_Actual_Pext_Cylindric_infini(P_Moy_1D_Actual, Q_tot, PextOld)
                        Case "spherical"
                            Call PDOS_Actual_Pext_Spheric(P_Moy_1D_Actual, Q_tot, PextOld)
                        Case "OneDimentional"
                            Call PDOS_Actual_Pext_1D(P_Moy_1D_Actual, Q_tot, PextOld)
                        Case "rectangular"
                            Call PDOS_CondLim_Cartesien(X_Sol_S, P_Moy_1D_Actual, P_Moy_1D_Prec)
                    End Select

                    '--------------------testforspheric------------------------------
                    'variation du deltax en deltax carre pour le crnaktnicholson
                    Select Case PDOS.Milieu_Model
                        'QUARIDOR +++ 7.2.1.1
                        Case "simple"
                            Select Case GEN_Defaut.Sample.Geometrie
                                Case "cylindrical"
                                    Call J_F_simple_cylindric(Iter, T_Travail, .P_Prof, .P_ProfOld, Spd_Matrix, P_Moy_1D_Actual, PhiL, PhiH, PDOS.Milieu_Model, Coeff_F)
                                Case "cylindrical_inf"
                                    'pdos_move plus
                                    Call J_F_simple_cylindric_infini(Iter, T_Travail, .P_Prof, .P_ProfOld, Spd_Matrix, P_Moy_1D_Actual, PhiL, PhiH, PDOS.Milieu_Model, Coeff_F, False, False, 0, 0, 0)
                                Case "spherical"
                                    Call J_F_simple_spheric(Iter, T_Travail, .P_Prof, .P_ProfOld, Spd_Matrix, P_Moy_1D_Actual, PhiL, Coeff_F)
                                    'QUARIDOR +++ 7.1.1.3 27 04 2010
                                Case "OneDimentional"
                                    Call J_F_simple_1D(Iter, T_Travail, .P_Prof, .P_ProfOld, Spd_Matrix, P_Moy_1D_Actual, PhiL, PhiH, PDOS.Milieu_Model, Coeff_F, False, False, 0, 0, 0)
                                    'QUARIDOR +++ 7.2.1.1
                                Case "rectangular"
                                    Call J_F_simple_cartesien(Iter, T_Travail, .P_Prof, .P_ProfOld, Spd_Matrix, _
                                                            X_Sol_S, P_Moy_1D_Actual, PhiL, PhiH, PDOS.Milieu_Model, Coeff_F)

                            End Select
                        Case Else

                            Select Case GEN_Defaut.Sample.Geometrie
                                '7.0.1.4(QUARIDOR)
                                Case "cylindrical"
                                    Call J_F_dble_cylindric(Iter, T_Travail, .P_Prof, .P_ProfOld, Spd_Matrix, _
                                                             PDOS.Adim_Echange, P_Moy_1D_Actual, PhiL, PhiH, PDOS.Milieu_Model, Coeff_F)
                                    'très important car permet correctement la simulation en fonction de 
                                    'de milieu finie, infinie, et D.N.C
                                Case "cylindrical_inf"
                                    Call J_F_dble_cylindric_infini(Iter, T_Travail, .P_Prof, .P_ProfOld, Spd_Matrix, _
                                                                 PDOS.Adim_Echange, P_Moy_1D_Actual, PhiL, PhiH, PDOS.Milieu_Model, Coeff_F)
                                Case "spherical"
                                    Call J_F_dble_spheric(Iter, T_Travail, .P_Prof, .P_ProfOld, Spd_Matrix, _
                                                          PDOS.Adim_Echange, P_Moy_1D_Actual, PhiL, PhiH, PDOS.Milieu_Model, Coeff_F)
                                Case "OneDimentional"
                                    'QUARIDOR +++ 7.2.1.1
                                    Call J_F_dble_1D(Iter, T_Travail, .P_Prof, .P_ProfOld, Spd_Matrix, _
                                                         PDOS.Adim_Echange, P_Moy_1D_Actual, PhiL, PhiH, PDOS.Milieu_Model, Coeff_F)

                                Case "rectangular"
                                    Call J_F_dble_cartesien(Iter, T_Travail, .P_Prof, .P_ProfOld, Spd_Matrix, X_Sol_S, _
                                                          PDOS.Adim_Echange, P_Moy_1D_Actual, PhiL, PhiH, PDOS.Milieu_Model, Coeff_F)


                            End Select
                    End Select

                    If Methode_Resolution = "direct_LU" Then
                        ' The matrix is factored only on the first pass of the inner loop; later
                        ' passes reuse that factorization while T_Travail is rebuilt each time.
                        If Iter = 1 Then Call LU_Band_Decomp(Spd_Matrix, Spd_Matrix_LU, .P_Nb, .Ndiag)
                        Call LU_Ly_eq_b(Spd_Matrix_LU, T_Travail, .P_Nb, .Ndiag)

                        Call LU_Ux_Eq_y(Spd_Matrix_LU, Delta_Pj_Array, T_Travail, Test_Convergence, _
                                        .P_Nb, .Ndiag)

                    ElseIf Methode_Resolution = "Gauss_Seidel" Then
                        ' The inner sweeps start from the increment left in Delta_Pj_Array by the
                        ' previous solve. They continue until the summed change per sweep falls to
                        ' Precision and stop with an error after 100 sweeps.
                        Dim Iter_1 As Integer
                        Dim Test_Convergence_2 As Double
                        Iter_1 = 0
                        Test_Convergence_2 = 1
                        While Test_Convergence_2 > Precision
                            Iter_1 = Iter_1 + 1
                            Test_Convergence = 0
                            ' The argument order places the summed change in Test_Convergence_2,
                            ' which the While tests, and the summed magnitude in Test_Convergence.
                            Gauss_Seidel(Delta_Pj_Array, T_Travail, Spd_Matrix, Test_Convergence_2, Test_Convergence, 1, .P_Nb, .Ndiag, 0)

                            If Iter_1 > 100 Then
                                StrErreur = "Gauss Seidel: iteration > 100, No convergence"
                                GoTo PRINT_ERROR
                            End If
                        End While
                    End If
                    DeltaTCourant = 0
                    For j = 1 To .P_Nb
                        ' A negative pressure anywhere ends the pass as unstable at once.
                        ' Otherwise DeltaTCourant accumulates the absolute entries of T_Travail as
                        ' the pass's residual size.
                        .P_Prof(j) = Delta_Pj_Array(j) + .P_Prof(j)

                        If .P_Prof(j) < 0 Then
                            Flag_Unstable = True
                            GoTo Fin_Test_Stabilite
                        Else
                            DeltaTCourant = DeltaTCourant + Math.Abs(T_Travail(j))

                        End If

                    Next j
                    'Stability test
                    If Iter = 1 Or DeltaTCourant < Delta_PJ Then 'Note: DeltaPj is defined in the previous loop of DO
                        For j = 1 To .P_Nb
                            Call PDOS_Vect_Trav(j, P_Moy_1D_Actual)
                        Next j
                    Else
                        Flag_Unstable = True
                    End If

Fin_Test_Stabilite:
                    ' More than 10 passes or an unstable pass divides the time step by 10 and
                    ' restarts the step from the stored profile. With DeltaT_Ini = 1e-5 the step
                    ' is abandoned once the divided dt falls below 1e-8.
                    If Iter > 10 Or Flag_Unstable Then
                        If Iter < 100 Then
                            'Divide DeltaT by 10
                            Flag_Convergence = True
                            .PDOS_Dt = .PDOS_Dt / 10
                            If .PDOS_Dt < .DeltaT_Ini / 1000 Then
                                StrErreur = "No convergence"
                                GoTo PRINT_ERROR
                            Else
                                'Reload ProfOld
                                ReDim .P_Prof(UBound(.P_ProfOld))
                                Array.Copy(.P_ProfOld, .P_Prof, UBound(.P_ProfOld) + 1)
                                P_Moy_1D_Actual = P_Moy_1D_Prec

                                For j = 1 To .P_Nb
                                    'remplissage vec travail t_travail
                                    Call PDOS_Vect_Trav(j, P_Moy_1D_Actual)
                                Next j
                                GoTo Debut_Iteration
                            End If
                        ElseIf Iter > 100 Then
                            If GEN_Defaut.Navigation.Flag_Optim = False Then
                                StrErreur = "No convergence"
                                GoTo PRINT_ERROR
                            End If

                            Exit Sub
                        End If
                    End If
                    ' This pass's residual becomes the reference for the next pass's decrease
                    ' test.
                    Delta_PJ = DeltaTCourant
                    Iter = Iter + 1
                End While 'fin do while
                'iteration #2.2
                'test de convergence du cycle
                'calcul pext(actual) par rapport au profil
                'QUARIDOR +++ 7.1.1.3 
                Select Case GEN_Defaut.Sample.Geometrie
                    Case "cylindrical"
                        Call PDOS_Actual_Pext_Cylindric(P_Moy_1D_Actual, Q_tot, PextOld)

                    Case "rectangular"
                        Call PDOS_Actual_Pext_Cartesien(P_Moy_1D_Actual, Q_tot)

                End Select

                'calcul DeltaP
                'test de convergence avec la precision
                'si < prec alors stop

                'calcul de la variation de pression
                'QUARIDOR '+++ 7.1.1.1

                Test_Convergence = 0

                ' The step's change is the largest absolute cell change or the change in external
                ' pressure, whichever is bigger. PDOS_Gestion_du_Temps measures it against
                ' Precision.
                For i = 1 To .P_Nb
                    P_ActualOld(i) = Math.Abs(.P_Prof(i) - .P_ProfOld(i))
                    If P_ActualOld(i) > Test_Convergence Then
                        Test_Convergence = P_ActualOld(i)
                    End If
                Next i

                If Math.Abs(P_Moy_1D_Actual - P_Moy_1D_Prec) > Test_Convergence Then
                    Test_Convergence = Math.Abs(P_Moy_1D_Actual - P_Moy_1D_Prec)
                End If



                ' The first-pass profile is captured once, on the step where PremierSimPassage is
                ' set, and the flag is then cleared.
                ReDim Preserve .P_Prem_Passage_Prof(UBound(.P_Prof))
                'QUARIDOR +++ 7.0.1.3

                'QUARIDOR +++ 7.4.0.2           
                'cette instruction initialise le premier passage
                If .PremierSimPassage = True Then
                    Array.Copy(.P_Prof, .P_Prem_Passage_Prof, UBound(.P_Prof) + 1)
                    .PremierSimPassage = False
                End If

                'QUARIDOR +++ 7.1.1.3
                'mise à jour de la pression

                'QUARIDOR '+++ 7.1.1.1
                DeltaTOrig = .PDOS_Dt
                'QUARIDOR +++ 7.4.0.2
                Call PDOS_Gestion_du_Temps(Test_Convergence, PDOS_Numerical.Precision, _
                                 P_Moy_1D_Actual, P_Moy_1D_Prec, Flag_Tps_Max_atteint, _
                                 Flag_Convergence)
                Array.Copy(.P_Prof, .P_ProfOld, UBound(.P_Prof) + 1)
                P_Moy_1D_Prec = P_Moy_1D_Actual
                'si flag_tps_max alors test convergence normal suivant .prcision et pas ok
                'trop de maille donc table volumineuse
                'ou deltat min trop petit donc tps de calcul long    

                'attention si deltat inferieur à abs en fin de simulation alors
                'la convergence n'ets pas assuree
                If Flag_Tps_Max_atteint Then
                    'QUARIDOR ++++ 5.1.1.3 14 11 2007
                    Call PDOS_Output(P_Moy_1D_Actual, NbPts_Absc, Flag_Borne_Optm)

                    ' The final point is written before leaving the time loop.
                    Exit While

                Else
                    'en cas de cependant de forcage de la convergence bloquer
                    frmPDOS_Home.txtTime.Text = Format(.Temps_Courant_Simul * PDOS.Tps_Ref, "0.00")

                    'QUARIDOR ++++ 5.1.1.3 7 11 2007
                    System.Windows.Forms.Application.DoEvents()
                    If GEN_Defaut.Navigation.Flag_OptimStop = True Then
                        GoTo Err_Kill
                    End If

                    Call PDOS_Output(P_Moy_1D_Actual, NbPts_Absc, Flag_Borne_Optm)

                    'QUARIDOR ++++ 5.1.1.3 14 11 2007
                End If
                ' Itime counts accepted steps; PDOS_Vect_Trav only writes constant permeabilities
                ' while it equals 1.
                .Itime = .Itime + 1 'increment du temps PDOS

            End While   'fin grand While

        End With

        'end of the entire computes
        'chronometrage du temps de calcul VB Timer en seconde
        'QUARIDOR ++++ 5.1.1.3 7 11 2007 efficacite memoire

        Temps4 = DateAndTime.Timer

        'QUARIDOR +++ 5.0.1.3 9 05 2007
        PDOS.Adim_KH = SavK
        PDOS.Adim_KL = SavKL

        ' The normal end returns here so the error labels below are reached only by GoTo.
        Exit Sub

' Raising the stop flag shows a failed run to callers and makes the cleanup below close file 10.
PRINT_ERROR:

        'QUARIDOR +++ 7.1.1.1
        MsgBox(StrErreur)
        GEN_Defaut.Navigation.Flag_OptimStop = True


        'sauvegarde derniere valeur du tps avec P Exterieure non arbitraire
        'QUARIDOR +++ 7.1.1.1
        If PDOS.Result_Nb > 1 Then
            ' The last stored point is overwritten with the one before it. Time is indexed by the
            ' analytical counter, which always equals Result_Nb.
            PDOS.Result_Pressure(PDOS.Result_Nb) = PDOS.Result_Pressure(PDOS.Result_Nb - 1)
            PDOS.Result_Time(PDOS.Analytical_PDOS_Nb) = PDOS.Result_Time(PDOS.Analytical_PDOS_Nb - 1)
        End If


Err_Kill:
        'Close simulation file ' QUARIDOR 5.0.0.4 13 11 2006
        If GEN_Defaut.Navigation.Flag_OptimStop = True Then
            FileClose(10)
        End If


        'QUARIDOR ++++ 5.1.1.3 7 11 2007
        Temps4 = DateAndTime.Timer

        ' The cost window is reset to cover every point recorded so far.
        PDOS.Borne_Cout_Indice(1) = 1
        PDOS.Borne_Cout_Indice(2) = PDOS.Analytical_PDOS_Nb


        'reinit temps
        ' QUARIDOR +++ 5.0.1.3 9 05 2007
        PDOS.Adim_KH = SavK
        PDOS.Adim_KL = SavKL

    End Sub

    ''' <summary>
    ''' Fills row J of Vect_PDOS with the properties at cell pressure P_Prof(J): K, dK/dP, rho,
    ''' drho/dP, mu and dmu/dP in columns 1 to 6. Column 7 holds K*rho/mu and column 8 its pressure
    ''' derivative. When J is the last unknown, it also fills rows P_Nb+1 and P_Nb+2 at the external
    ''' pressure passed as Pext, using the high-permeability set for row P_Nb+1 and the low one for
    ''' row P_Nb+2.
    ''' </summary>
    Public Sub PDOS_Vect_Trav(ByRef J As Integer, ByRef Pext As Double)

        'Sub procedure adaptee pour passer d'un shcema bas centre à
        'pour le calcul analytique nous avons Pext definie ^ chaque
        'nstant un aurte vecteur associe

        With PDOS_Numerical

            If PDOS.Klinkenberg = True Then
                'kliikenberg
                'KL et p0 sont deja adimentionalises
                'il reste à dimensionnaliser Pii
                If PDOS.Milieu_Model = "double_connecte" Then
                    'milieu double connecte DC
                    If Int(J / 2) = J / 2 Then
                        'J pair  donc inf
                        .Vect_PDOS(J, 1) = Fct_K(.P_Prof(J), PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)
                        .Vect_PDOS(J, 2) = Fct_dKdP(.P_Prof(J), PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)
                    Else
                        'j impair donc sup
                        .Vect_PDOS(J, 1) = Fct_K(.P_Prof(J), PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                        .Vect_PDOS(J, 2) = Fct_dKdP(.P_Prof(J), PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                    End If
                ElseIf PDOS.Milieu_Model = "double_non_connecte" Then
                    'milieu double DNC
                    If Int(J / 2) = J / 2 Then
                        'J pair  donc inf
                        .Vect_PDOS(J, 1) = PDOS.Adim_KL
                        .Vect_PDOS(J, 2) = 0
                    Else
                        'j impair donc sup
                        .Vect_PDOS(J, 1) = Fct_K(.P_Prof(J), PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                        .Vect_PDOS(J, 2) = Fct_dKdP(.P_Prof(J), PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                    End If
                Else
                    'milieu simple
                    .Vect_PDOS(J, 1) = Fct_K(.P_Prof(J), PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                    .Vect_PDOS(J, 2) = Fct_dKdP(.P_Prof(J), PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)

                End If

            Else
                'pas de klinkenberg
                If .Itime = 1 Then  'first time
                    If PDOS.Milieu_Model <> "simple" Then
                        If Int(J / 2) = J / 2 Then
                            'J pair  donc inf
                            .Vect_PDOS(J, 1) = PDOS.Adim_KL
                            .Vect_PDOS(J, 2) = 0
                        Else
                            'j impair donc sup
                            .Vect_PDOS(J, 1) = PDOS.Adim_KH
                            .Vect_PDOS(J, 2) = 0
                        End If
                    Else
                        'milieu simple
                        .Vect_PDOS(J, 1) = PDOS.Adim_KH
                        .Vect_PDOS(J, 2) = 0
                    End If
                End If

            End If
            .Vect_PDOS(J, 3) = Fct_Rho(.P_Prof(J))
            .Vect_PDOS(J, 4) = Fct_dRhodP(.P_Prof(J))
            .Vect_PDOS(J, 5) = Fct_Mu(.P_Prof(J))
            .Vect_PDOS(J, 6) = Fct_dMudP(.P_Prof(J))
            ' With K = 1, rho = 2 and mu = 0.5, column 7 is 4. Column 8 applies the quotient rule:
            ' with K' = 0, rho' = 1 and mu' = 0 it gives 0.5 * 1 / 0.25 = 2.
            .Vect_PDOS(J, 7) = .Vect_PDOS(J, 1) * .Vect_PDOS(J, 3) / .Vect_PDOS(J, 5)
            .Vect_PDOS(J, 8) = (.Vect_PDOS(J, 5) * (.Vect_PDOS(J, 2) * .Vect_PDOS(J, 3) _
                            + .Vect_PDOS(J, 1) * .Vect_PDOS(J, 4)) _
                            - .Vect_PDOS(J, 1) * .Vect_PDOS(J, 3) * .Vect_PDOS(J, 6)) _
                            / (.Vect_PDOS(J, 5) ^ 2)

            'occupe le couple maille+1


            ' pour J max+1 on calcule également KL, Pext  sa valeur 


            If J = .P_Nb Then
                If PDOS.Klinkenberg = True Then
                    'kliikenberg
                    'KL et p0 sont deja adimentionalises
                    'il reste à dimensionnaliser Pii
                    If PDOS.Milieu_Model = "double_connecte" Then
                        .Vect_PDOS(J + 2, 1) = Fct_K(Pext, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)
                        .Vect_PDOS(J + 2, 2) = Fct_dKdP(Pext, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)
                        .Vect_PDOS(J + 1, 1) = Fct_K(Pext, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                        .Vect_PDOS(J + 1, 2) = Fct_dKdP(Pext, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                    Else
                        .Vect_PDOS(J + 1, 1) = Fct_K(Pext, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                        .Vect_PDOS(J + 1, 2) = Fct_dKdP(Pext, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                    End If

                Else
                    'pas klinkenberg
                    If .Itime = 1 Then  'Dernier element Pext
                        If PDOS.Milieu_Model <> "simple" Then
                            .Vect_PDOS(J + 2, 1) = PDOS.Adim_KL
                            .Vect_PDOS(J + 2, 2) = 0

                            .Vect_PDOS(J + 1, 1) = PDOS.Adim_KH
                            .Vect_PDOS(J + 1, 2) = 0
                        Else
                            .Vect_PDOS(J + 1, 1) = PDOS.Adim_KH
                            .Vect_PDOS(J + 1, 2) = 0
                        End If

                    End If
                    'QUARIDOR +++ 5.0.1.4 9 05 2007
                End If

                .Vect_PDOS(J + 1, 3) = Fct_Rho(Pext)
                .Vect_PDOS(J + 1, 4) = Fct_dRhodP(Pext)
                .Vect_PDOS(J + 1, 5) = Fct_Mu(Pext)
                .Vect_PDOS(J + 1, 6) = Fct_dMudP(Pext)
                .Vect_PDOS(J + 1, 7) = .Vect_PDOS(J + 1, 1) * .Vect_PDOS(J + 1, 3) / .Vect_PDOS(J + 1, 5)

                .Vect_PDOS(J + 1, 8) = (.Vect_PDOS(J + 1, 5) * (.Vect_PDOS(J + 1, 2) * .Vect_PDOS(J + 1, 3) _
                                + .Vect_PDOS(J + 1, 1) * .Vect_PDOS(J + 1, 4)) _
                                - .Vect_PDOS(J + 1, 1) * .Vect_PDOS(J + 1, 3) * .Vect_PDOS(J + 1, 6)) _
                                / (.Vect_PDOS(J + 1, 5) ^ 2)

                ' Row P_Nb+2 exists only for two-continuum media; the simple model leaves it
                ' untouched.
                If PDOS.Milieu_Model <> "simple" Then
                    .Vect_PDOS(J + 2, 3) = Fct_Rho(Pext)
                    .Vect_PDOS(J + 2, 4) = Fct_dRhodP(Pext)
                    .Vect_PDOS(J + 2, 5) = Fct_Mu(Pext)
                    .Vect_PDOS(J + 2, 6) = Fct_dMudP(Pext)
                    .Vect_PDOS(J + 2, 7) = .Vect_PDOS(J + 2, 1) * .Vect_PDOS(J + 2, 3) / .Vect_PDOS(J + 2, 5)

                    .Vect_PDOS(J + 2, 8) = (.Vect_PDOS(J + 2, 5) * (.Vect_PDOS(J + 2, 2) * .Vect_PDOS(J + 2, 3) _
                                    + .Vect_PDOS(J + 2, 1) * .Vect_PDOS(J + 2, 4)) _
                                    - .Vect_PDOS(J + 2, 1) * .Vect_PDOS(J + 2, 3) * .Vect_PDOS(J + 2, 6)) _
                                    / (.Vect_PDOS(J + 2, 5) ^ 2)
                End If


            End If
        End With

    End Sub
End Module
