' Builds the cylindrical (r, z) finite-difference pieces of a pressure solver on a grid of
' NbMaille_i radial by NbMaille_k axial cells. Grid spacings, radii and the per-node table
' Vect_PDOS come from the shared PDOS_Numerical, and the model choice comes from PDOS.
' Calcul_Coeff_F_cylindric must run first: it fills the per-cell stencil weights that
' J_F_simple_cylindric and J_F_dble_cylindric combine with current pressures into a negated
' residual and a banded Jacobian. The double routine interleaves two unknowns per cell, while the
' simple one has one. PDOS_CondLim_Cylindric (through the two surface-sum helpers) and
' PDOS_Actual_Pext_Cylindric each take one Newton step on the exterior pressure Pext, and Option
' Compare Text makes every Milieu_Model string test case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Module PDOS_Cylindric
	
	''' <summary>
	''' Fills twelve weights per cell in coeff_f(1..12, Ind). Slots 1–3 and 7–9 are the three-point
	''' second-derivative weights in r and z for a non-uniform grid, and slots 4–6 and 10–12 are the
	''' central first-derivative weights. The spacing before and after a node is the mean of the two
	''' adjacent cell sizes, with special values at the first and last cell in each direction. The i
	''' = 1 and k = 1 branches read PDOS_Dr(2) and PDOS_Dz(2).
	''' </summary>
	Public Sub Calcul_Coeff_F_cylindric(ByRef coeff_f As Double(,))
		Dim Dr_avant, Dr_apres As Double
		Dim Dz_avant, Dz_apres As Double

		Dim Ind, i, k As Integer

		With PDOS_Numerical

			For i = 1 To .NbMaille_i
				For k = 1 To .NbMaille_k
					' Flat cell index with k varying fastest: for NbMaille_k = 3, cell (i=2, k=1)
					' gets Ind = 4. The double-medium routine recovers this same index as Ind_L /
					' 2.
					Ind = (i - 1) * .NbMaille_k + k
					' At the first cell the backward spacing is the full first cell width. At the
					' last cell the forward spacing is half the cell, the distance from its node
					' to the outer face.
					If i = 1 Then
						Dr_avant = .PDOS_Dr(i)
						Dr_apres = 0.5 * (.PDOS_Dr(i + 1) + .PDOS_Dr(i))
					ElseIf i = .NbMaille_i Then
						Dr_avant = 0.5 * (.PDOS_Dr(i - 1) + .PDOS_Dr(i))
						Dr_apres = 0.5 * .PDOS_Dr(i)
					Else
						Dr_avant = 0.5 * (.PDOS_Dr(i - 1) + .PDOS_Dr(i))
						Dr_apres = 0.5 * (.PDOS_Dr(i + 1) + .PDOS_Dr(i))
					End If

					' With equal spacings h on both sides these reduce to 1/h², -2/h², 1/h². For h
					' = 0.1 this gives coeff 1 = 2/(0.1·0.2) = 100, coeff 2 = -200 and coeff 3 =
					' 100. With unequal spacings the three weights still sum to zero, so a uniform
					' pressure gives no curvature.
					coeff_f(1, Ind) = 2 / (Dr_apres * (Dr_apres + Dr_avant)) 'P(i+1,k)
					coeff_f(2, Ind) = -2 / (Dr_apres * Dr_avant) 'P(i,k)
					coeff_f(3, Ind) = 2 / (Dr_avant * (Dr_apres + Dr_avant)) 'p(i-1,k)
					' Central first derivative (P(i+1) - P(i-1)) / (spacing before + spacing
					' after); for h = 0.1 on both sides the weights are +5 and -5.
					coeff_f(4, Ind) = 1 / (Dr_apres + Dr_avant) 'dPdr(i+1,k)
					' Because the centre weight of each first-derivative stencil is zero, every
					' Jacobian term multiplied by coeff_f(5) or coeff_f(11) in the assembly
					' routines vanishes.
					coeff_f(5, Ind) = 0 'dPdr(i,k) = 0 vu qu'il n'y a pas d'ailette aux extrémités
					coeff_f(6, Ind) = -1 / (Dr_apres + Dr_avant) 'dPdr(i-1,k)
					' Axially the choice is the reverse of the radial one: half the cell width
					' backward at k = 1, and the full cell width forward at k = NbMaille_k.
					If k = 1 Then
						Dz_avant = 0.5 * .PDOS_Dz(k)
						Dz_apres = 0.5 * (.PDOS_Dz(k + 1) + .PDOS_Dz(k))
					ElseIf k = .NbMaille_k Then
						Dz_avant = 0.5 * (.PDOS_Dz(k - 1) + .PDOS_Dz(k))
						Dz_apres = .PDOS_Dz(k)
					Else
						Dz_avant = 0.5 * (.PDOS_Dz(k - 1) + .PDOS_Dz(k))
						Dz_apres = 0.5 * (.PDOS_Dz(k + 1) + .PDOS_Dz(k))
					End If
					coeff_f(7, Ind) = 2 / (Dz_apres * (Dz_apres + Dz_avant)) 'P(i,k+1)
					coeff_f(8, Ind) = -2 / (Dz_apres * Dz_avant) 'P(i,k)
					coeff_f(9, Ind) = 2 / (Dz_avant * (Dz_apres + Dz_avant)) 'p(i,k-1)
					coeff_f(10, Ind) = 1 / (Dz_apres + Dz_avant) 'dPdz(i,k+1)
					coeff_f(11, Ind) = 0 'dPdz(i,k) = 0 
					coeff_f(12, Ind) = -1 / (Dz_apres + Dz_avant) 'dPdz(i,k-1)

				Next k
			Next i
		End With
	End Sub

	''' <summary>
	''' Adds radial column I's contribution at the first axial cell to the lower-surface sums.
	''' som(4) accumulates R·Dr times the exterior-row column-7 value(s), and som(3) accumulates the
	''' same weights times P_Prof at that column's node(s). It never resets som(3) or som(4), so the
	''' caller must start from zero and call it once for each I.
	''' </summary>
	Public Sub Calcul_Som_surf_inf_et_sup(ByRef som() As Double, ByRef Pext As Double, ByRef I As Integer)
		Dim i1, i2 As Integer

		'surface interieure
        With PDOS_Numerical
            If (PDOS.Milieu_Model = "double_connecte") Then
                ' Node indices of cell (I, k = 1) in the interleaved layout: the first unknown is
                ' at i1 and the second at i2 = i1 + 1. For NbMaille_k = 3 and I = 2 this gives 7
                ' and 8.
                i1 = 1 + (I - 1) * 2 * .NbMaille_k
                i2 = 2 + (I - 1) * 2 * .NbMaille_k

                'Somme sur la surface inferieure
                som(4) = som(4) + .PDOS_R(I) * .PDOS_Dr(I) * (.Vect_PDOS(.P_Nb + 1, 7) + .Vect_PDOS(.P_Nb + 2, 7))
                ' In the connected double case both unknowns contribute, each weighted by its own
                ' exterior row, P_Nb + 1 or P_Nb + 2.
                som(3) = som(3) + .PDOS_R(I) * .PDOS_Dr(I) * (.P_Prof(i1) * .Vect_PDOS(.P_Nb + 1, 7) + .P_Prof(i2) * .Vect_PDOS(.P_Nb + 2, 7))
            ElseIf (PDOS.Milieu_Model = "double_non_connecte") Then
                ' Only the first unknown and exterior row P_Nb + 1 enter here, matching
                ' J_F_dble_cylindric, where the second unknown has no spatial terms in this model.
                i1 = 1 + (I - 1) * 2 * .NbMaille_k

                'Somme sur la surface inferieure
                som(4) = som(4) + .PDOS_R(I) * .PDOS_Dr(I) * .Vect_PDOS(.P_Nb + 1, 7)
                som(3) = som(3) + .PDOS_R(I) * .PDOS_Dr(I) * .P_Prof(i1) * .Vect_PDOS(.P_Nb + 1, 7)
            Else
                ' One node per cell, so cell (I, 1) is node 1 + (I - 1)·NbMaille_k.
                i1 = 1 + (I - 1) * .NbMaille_k

                'Somme sur la surface inferieure
                som(4) = som(4) + .PDOS_R(I) * .PDOS_Dr(I) * .Vect_PDOS(.P_Nb + 1, 7)
                som(3) = som(3) + .PDOS_R(I) * .PDOS_Dr(I) * .P_Prof(i1) * .Vect_PDOS(.P_Nb + 1, 7)
            End If
        End With
	End Sub

	''' <summary>
	''' For axial cell K on the outermost radial column, accumulates 2·Dz(K)-weighted
	''' lateral-surface sums. som(1) sums the exterior-row column-7 value(s), and som(2) sums those
	''' values times P_Prof at the node(s). The call with K = 1 is what zeroes both sums, so the
	''' caller must loop K upward from 1.
	''' </summary>
	Public Sub Calcul_Som_surf_lat(ByRef som() As Double, ByRef Pext As Double, ByRef K As Integer)
		Dim k1, k2 As Integer

		If K = 1 Then 'Remise à 0 des sommes
			som(1) = 0 'sur la surface exterieure
			som(2) = 0 'sur la surface exterieure
		End If

		With PDOS_Numerical
			If (PDOS.Milieu_Model = "double_connecte") Then
				' Interleaved indices of cell (NbMaille_i, K): for NbMaille_i = 4, NbMaille_k = 3
				' and K = 2, k1 = 3 + 18 = 21 and k2 = 22.
				k1 = 2 * K - 1 + (.NbMaille_i - 1) * 2 * .NbMaille_k
				k2 = 2 * K + (.NbMaille_i - 1) * 2 * .NbMaille_k

				'sur la surface exterieure
				som(1) = som(1) + 2 * .PDOS_Dz(K) * (.Vect_PDOS(.P_Nb + 1, 7) + .Vect_PDOS(.P_Nb + 2, 7))
				som(2) = som(2) + 2 * .PDOS_Dz(K) * (.P_Prof(k1) * .Vect_PDOS(.P_Nb + 1, 7) + .P_Prof(k2) * .Vect_PDOS(.P_Nb + 2, 7))
			ElseIf (PDOS.Milieu_Model = "double_non_connecte") Then
				k1 = 2 * K - 1 + (.NbMaille_i - 1) * 2 * .NbMaille_k

				'sur la surface exterieure
				som(1) = som(1) + 2 * .PDOS_Dz(K) * .Vect_PDOS(.P_Nb + 1, 7)
				som(2) = som(2) + 2 * .PDOS_Dz(K) * .P_Prof(k1) * .Vect_PDOS(.P_Nb + 1, 7)
			Else
				k1 = K + (.NbMaille_i - 1) * .NbMaille_k

				'sur la surface exterieure
				som(1) = som(1) + 2 * .PDOS_Dz(K) * .Vect_PDOS(.P_Nb + 1, 7)
				som(2) = som(2) + 2 * .PDOS_Dz(K) * .P_Prof(k1) * .Vect_PDOS(.P_Nb + 1, 7)
			End If
		End With
	End Sub

    ''' <summary>
    ''' Assembles the negated residual Vec_F and the banded Jacobian for the two-unknowns-per-cell
    ''' layout. Each cell's first unknown (Ind_H) has radial and axial flow, an exchange term with
    ''' the second unknown and a storage term. The second unknown (Ind_L) gets the same in the
    ''' connected model, or only exchange and storage when Milieu_Model is "double_non_connecte".
    ''' Rows for Ind_H are rebuilt only when inr = 1, while rows for Ind_L are written on every
    ''' call.
    ''' </summary>
    Public Sub J_F_dble_cylindric(ByRef inr As Integer, ByRef Vec_F() As Double, ByRef Vec_p() As Double, ByRef Vec_pOld() As Double, ByRef Jacob(,) As Double, ByRef Tx_Echange As Double, ByRef Pext As Double, ByRef Phi_H As Double, ByRef Phi_L As Double, ByRef Milieu_Model As String, ByRef coeff_f(,) As Double)
        Dim Ind_L, Ind_H, i, k As Integer

        'locales aux variables
        Dim PLm1, PLp1 As Double
        Dim PLk1, PLk2 As Double
        Dim DPLm1_dPL As Double
        Dim DPLp1_dPL As Double
        Dim DPLk1_dPL As Double
        Dim DPLk2_dPL As Double
        Dim Pas_de_tmps_adim, Pas_de_space_adim As Double

        Dim PH, PL, PHOLD, PLold As Double

        'Calcul de J et F dans le cas double connecté
        With PDOS_Numerical
            For i = 1 To .NbMaille_i
                For k = 1 To .NbMaille_k
                    ' Unknowns are interleaved per cell, so Ind_H is odd and Ind_L = Ind_H + 1.
                    ' Radial neighbours are 2·NbMaille_k apart and axial ones 2 apart, and Ind_L /
                    ' 2 is the flat cell index used for coeff_f.
                    Ind_H = 2 * k - 1 + (i - 1) * 2 * .NbMaille_k
                    Ind_L = 2 * k + (i - 1) * 2 * .NbMaille_k

                    'Initialisations
                    PH = Vec_p(Ind_H)
                    PL = Vec_p(Ind_L)
                    PHOLD = Vec_pOld(Ind_H)
                    PLold = Vec_pOld(Ind_L)

                    ' Column 7 of Vect_PDOS multiplies the flow operator. The H node's value
                    ' weights the H flow, while the L node's value is kept separately because the
                    ' exchange term uses it.
                    Pas_de_tmps_adim = .Vect_PDOS(Ind_H, 7)
                    Pas_de_space_adim = .Vect_PDOS(Ind_L, 7)

                    ' Radial neighbours: at i = 1 the inner neighbour is the node itself (a
                    ' mirror, so no gradient on that side). At the outermost cell the outer
                    ' neighbour is Pext, with exterior row P_Nb + 1 supplying its column-7 value.
                    If i = 1 Then
                        PLm1 = Vec_p(Ind_H)
                        PLp1 = Vec_p(Ind_H + 2 * .NbMaille_k)
                        DPLm1_dPL = .Vect_PDOS(Ind_H, 7)
                        DPLp1_dPL = .Vect_PDOS(Ind_H + 2 * .NbMaille_k, 7)
                    ElseIf i = .NbMaille_i Then
                        PLm1 = Vec_p(Ind_H - 2 * .NbMaille_k)
                        PLp1 = Pext
                        DPLm1_dPL = .Vect_PDOS(Ind_H - 2 * .NbMaille_k, 7)
                        DPLp1_dPL = .Vect_PDOS(.P_Nb + 1, 7)
                    Else
                        PLm1 = Vec_p(Ind_H - 2 * .NbMaille_k)
                        PLp1 = Vec_p(Ind_H + 2 * .NbMaille_k)
                        DPLm1_dPL = .Vect_PDOS(Ind_H - 2 * .NbMaille_k, 7)
                        DPLp1_dPL = .Vect_PDOS(Ind_H + 2 * .NbMaille_k, 7)
                    End If

                    ' Axial neighbours: at k = 1 the lower neighbour is Pext, and at the last
                    ' axial cell the upper neighbour is the node itself.
                    If k = 1 Then
                        PLk1 = Pext
                        PLk2 = Vec_p(Ind_H + 2)
                        DPLk1_dPL = .Vect_PDOS(.P_Nb + 1, 7)
                        DPLk2_dPL = .Vect_PDOS(Ind_H + 2, 7)
                    ElseIf k = .NbMaille_k Then
                        PLk1 = Vec_p(Ind_H - 2)
                        PLk2 = Vec_p(Ind_H)
                        DPLk1_dPL = .Vect_PDOS(Ind_H - 2, 7)
                        DPLk2_dPL = .Vect_PDOS(Ind_H, 7)
                    Else
                        PLk1 = Vec_p(Ind_H - 2)
                        PLk2 = Vec_p(Ind_H + 2)
                        DPLk1_dPL = .Vect_PDOS(Ind_H - 2, 7)
                        DPLk2_dPL = .Vect_PDOS(Ind_H + 2, 7)
                    End If

                    'La fonction F() avec 
                    Vec_F(Ind_H) = -(-Tx_Echange * Pas_de_space_adim * (PH - PL) + Pas_de_tmps_adim * (coeff_f(1, Ind_L / 2) * PLp1 + coeff_f(2, Ind_L / 2) * PH + coeff_f(3, Ind_L / 2) * PLm1 + coeff_f(7, Ind_L / 2) * PLk2 + coeff_f(8, Ind_L / 2) * PH + coeff_f(9, Ind_L / 2) * PLk1 + 1 / .PDOS_R(i) * (coeff_f(4, Ind_L / 2) * PLp1 + coeff_f(5, Ind_L / 2) * PH + coeff_f(6, Ind_L / 2) * PLm1)) + (coeff_f(4, Ind_L / 2) * PLp1 + coeff_f(5, Ind_L / 2) * PH + coeff_f(6, Ind_L / 2) * PLm1) * (coeff_f(4, Ind_L / 2) * DPLp1_dPL + coeff_f(5, Ind_L / 2) * Pas_de_tmps_adim + coeff_f(6, Ind_L / 2) * DPLm1_dPL) + (coeff_f(10, Ind_L / 2) * PLk2 + coeff_f(11, Ind_L / 2) * PH + coeff_f(12, Ind_L / 2) * PLk1) * (coeff_f(10, Ind_L / 2) * DPLk2_dPL + coeff_f(11, Ind_L / 2) * Pas_de_tmps_adim + coeff_f(12, Ind_L / 2) * DPLk1_dPL) - Phi_H * (.Vect_PDOS(Ind_H, 3) - PDOS_fonctions.Fct_Rho(PHOLD)) / .PDOS_Dt)
                    ' Vec_F(Ind_H) now holds minus the residual. The residual combines the
                    ' exchange -Tx_Echange·Pas_de_space_adim·(PH - PL), the column-7-weighted
                    ' Laplacian with its 1/r radial term, the products of pressure and column-7
                    ' gradients in r and z, and the storage change Phi_H·(column 3 -
                    ' Fct_Rho(PHOLD))/Dt. The Jacobian entries below are derivatives of the
                    ' un-negated expression.
                    If (inr = 1) Then
                        ' Rows are stored by band: column c holds the derivative with respect to
                        ' global unknown Ind + c - (2·NbMaille_k + 1). For NbMaille_k = 3 the
                        ' diagonal is column 7, this column 1 is the inner radial neighbour at
                        ' offset -6, and columns 5, 8, 9 and 13 are offsets -2, +1, +2 and +6.
                        Jacob(Ind_H, 1) = Pas_de_tmps_adim * (coeff_f(3, Ind_L / 2) + coeff_f(6, Ind_L / 2) / .PDOS_R(i)) + coeff_f(6, Ind_L / 2) * (coeff_f(4, Ind_L / 2) * DPLp1_dPL + coeff_f(5, Ind_L / 2) * Pas_de_tmps_adim + coeff_f(6, Ind_L / 2) * DPLm1_dPL) + _
                         coeff_f(6, Ind_L / 2) * (coeff_f(4, Ind_L / 2) * PLp1 + coeff_f(5, Ind_L / 2) * PH + coeff_f(6, Ind_L / 2) * PLm1) * PDOS_fonctions.Fct_dAdP(PLm1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                        ' Each neighbour entry follows the product rule. It is the Laplacian
                        ' weight times the node's column-7 value, plus the gradient weight times
                        ' the column-7 gradient, plus the pressure gradient times that weight
                        ' times Fct_dAdP at the neighbour's pressure.
                        Jacob(Ind_H, 2 * .NbMaille_k - 1) = Pas_de_tmps_adim * coeff_f(9, Ind_L / 2) + coeff_f(12, Ind_L / 2) * (coeff_f(10, Ind_L / 2) * DPLk2_dPL + coeff_f(11, Ind_L / 2) * Pas_de_tmps_adim + coeff_f(12, Ind_L / 2) * DPLk1_dPL) + _
                        coeff_f(12, Ind_L / 2) * (coeff_f(10, Ind_L / 2) * PLk2 + coeff_f(11, Ind_L / 2) * PH + coeff_f(12, Ind_L / 2) * PLk1) * PDOS_fonctions.Fct_dAdP(PLk1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                        Jacob(Ind_H, 2 * .NbMaille_k + 3) = Pas_de_tmps_adim * coeff_f(7, Ind_L / 2) + coeff_f(10, Ind_L / 2) * (coeff_f(10, Ind_L / 2) * DPLk2_dPL + coeff_f(11, Ind_L / 2) * Pas_de_tmps_adim + coeff_f(12, Ind_L / 2) * DPLk1_dPL) + _
                        coeff_f(10, Ind_L / 2) * (coeff_f(10, Ind_L / 2) * PLk2 + coeff_f(11, Ind_L / 2) * PH + coeff_f(12, Ind_L / 2) * PLk1) * PDOS_fonctions.Fct_dAdP(PLk2, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                        Jacob(Ind_H, 4 * .NbMaille_k + 1) = Pas_de_tmps_adim * (coeff_f(1, Ind_L / 2) + coeff_f(4, Ind_L / 2) / .PDOS_R(i)) + coeff_f(4, Ind_L / 2) * (coeff_f(4, Ind_L / 2) * DPLp1_dPL + coeff_f(5, Ind_L / 2) * Pas_de_tmps_adim + coeff_f(6, Ind_L / 2) * DPLm1_dPL) + _
                         coeff_f(4, Ind_L / 2) * (coeff_f(4, Ind_L / 2) * PLp1 + coeff_f(5, Ind_L / 2) * PH + coeff_f(6, Ind_L / 2) * PLm1) * PDOS_fonctions.Fct_dAdP(PLp1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                        ' Diagonal: the node's own stencil weights, plus column 8 times the whole
                        ' flow operator (column 8 appears where the node's column-7 value does in
                        ' F). It also adds the storage derivative from column 4 and
                        ' -Tx_Echange·Pas_de_space_adim from the exchange term.
                        Jacob(Ind_H, 2 * .NbMaille_k + 1) = Pas_de_tmps_adim * (coeff_f(2, Ind_L / 2) + coeff_f(8, Ind_L / 2) + coeff_f(5, Ind_L / 2) / .PDOS_R(i)) + .Vect_PDOS(Ind_H, 8) * (coeff_f(1, Ind_L / 2) * PLp1 + coeff_f(2, Ind_L / 2) * PH + coeff_f(3, Ind_L / 2) * PLm1 + _
                         coeff_f(7, Ind_L / 2) * PLk2 + coeff_f(8, Ind_L / 2) * PH + coeff_f(9, Ind_L / 2) * PLk1 + 1 / .PDOS_R(i) * (coeff_f(4, Ind_L / 2) * PLp1 + coeff_f(5, Ind_L / 2) * PH + coeff_f(6, Ind_L / 2) * PLm1)) + coeff_f(5, Ind_L / 2) * (coeff_f(4, Ind_L / 2) * PLp1 + coeff_f(5, Ind_L / 2) * PH + coeff_f(6, Ind_L / 2) * PLm1 + (coeff_f(4, Ind_L / 2) * DPLp1_dPL + coeff_f(5, Ind_L / 2) * Pas_de_tmps_adim + coeff_f(6, Ind_L / 2) * DPLm1_dPL)) + _
                          coeff_f(11, Ind_L / 2) * (coeff_f(10, Ind_L / 2) * PLk2 + coeff_f(11, Ind_L / 2) * PH + coeff_f(12, Ind_L / 2) * PLk1 + (coeff_f(10, Ind_L / 2) * DPLk2_dPL + coeff_f(11, Ind_L / 2) * Pas_de_tmps_adim + coeff_f(12, Ind_L / 2) * DPLk1_dPL)) - Phi_H * .Vect_PDOS(Ind_H, 4) / .PDOS_Dt - Tx_Echange * Pas_de_space_adim

                        ' When a mirrored neighbour is the node itself (inward at i = 1, upward at
                        ' k = NbMaille_k), that neighbour's derivative belongs to the diagonal, so
                        ' it is added there.
                        If (i = 1) Then Jacob(Ind_H, 2 * .NbMaille_k + 1) = Jacob(Ind_H, 2 * .NbMaille_k + 1) + Jacob(Ind_H, 1)
                        If (k = .NbMaille_k) Then Jacob(Ind_H, 2 * .NbMaille_k + 1) = Jacob(Ind_H, 2 * .NbMaille_k + 1) + Jacob(Ind_H, 2 * .NbMaille_k + 3)

                        ' Derivative of -Tx_Echange·Pas_de_space_adim·(PH - PL) with respect to
                        ' PL, including the change of the L node's column-7 value through column
                        ' 8.
                        Jacob(Ind_H, 2 * .NbMaille_k + 2) = Tx_Echange * Pas_de_space_adim - Tx_Echange * (PH - PL) * .Vect_PDOS(Ind_L, 8) 'derivee/adim_Kl
                    End If


                    ' The second unknown reuses the stencil with Ind_L offsets, exterior row P_Nb
                    ' + 2 and constants Adim_BL, Adim_CL and Adim_KL, and its exchange term has
                    ' the opposite sign.
                    If (Milieu_Model = "double_connecte") Then
                        If i = 1 Then
                            PLm1 = Vec_p(Ind_L)
                            PLp1 = Vec_p(Ind_L + 2 * .NbMaille_k)
                            DPLm1_dPL = .Vect_PDOS(Ind_L, 7)
                            DPLp1_dPL = .Vect_PDOS(Ind_L + 2 * .NbMaille_k, 7)
                        ElseIf i = .NbMaille_i Then
                            PLm1 = Vec_p(Ind_L - 2 * .NbMaille_k)
                            PLp1 = Pext
                            DPLm1_dPL = .Vect_PDOS(Ind_L - 2 * .NbMaille_k, 7)
                            DPLp1_dPL = .Vect_PDOS(.P_Nb + 2, 7)
                        Else
                            PLm1 = Vec_p(Ind_L - 2 * .NbMaille_k)
                            PLp1 = Vec_p(Ind_L + 2 * .NbMaille_k)
                            DPLm1_dPL = .Vect_PDOS(Ind_L - 2 * .NbMaille_k, 7)
                            DPLp1_dPL = .Vect_PDOS(Ind_L + 2 * .NbMaille_k, 7)
                        End If

                        If k = 1 Then
                            PLk1 = Pext
                            PLk2 = Vec_p(Ind_L + 2)
                            DPLk1_dPL = .Vect_PDOS(.P_Nb + 2, 7)
                            DPLk2_dPL = .Vect_PDOS(Ind_L + 2, 7)
                        ElseIf k = .NbMaille_k Then
                            PLk1 = Vec_p(Ind_L - 2)
                            PLk2 = Vec_p(Ind_L)
                            DPLk1_dPL = .Vect_PDOS(Ind_L - 2, 7)
                            DPLk2_dPL = .Vect_PDOS(Ind_L, 7)
                        Else
                            PLk1 = Vec_p(Ind_L - 2)
                            PLk2 = Vec_p(Ind_L + 2)
                            DPLk1_dPL = .Vect_PDOS(Ind_L - 2, 7)
                            DPLk2_dPL = .Vect_PDOS(Ind_L + 2, 7)
                        End If
                        'La fonction F() avec 
                        Vec_F(Ind_L) = -(Tx_Echange * Pas_de_space_adim * (PH - PL) + Pas_de_space_adim * _
                         (coeff_f(1, Ind_L / 2) * PLp1 + coeff_f(2, Ind_L / 2) * PL + coeff_f(3, Ind_L / 2) * PLm1 + coeff_f(7, Ind_L / 2) * PLk2 + coeff_f(8, Ind_L / 2) * PL + coeff_f(9, Ind_L / 2) * PLk1 + 1 / .PDOS_R(i) * (coeff_f(4, Ind_L / 2) * PLp1 + coeff_f(5, Ind_L / 2) * PL + coeff_f(6, Ind_L / 2) * PLm1)) + _
                        (coeff_f(4, Ind_L / 2) * PLp1 + coeff_f(5, Ind_L / 2) * PL + coeff_f(6, Ind_L / 2) * PLm1) * (coeff_f(4, Ind_L / 2) * DPLp1_dPL + coeff_f(5, Ind_L / 2) * Pas_de_space_adim + coeff_f(6, Ind_L / 2) * DPLm1_dPL) + _
                        (coeff_f(10, Ind_L / 2) * PLk2 + coeff_f(11, Ind_L / 2) * PL + coeff_f(12, Ind_L / 2) * PLk1) * (coeff_f(10, Ind_L / 2) * DPLk2_dPL + coeff_f(11, Ind_L / 2) * Pas_de_space_adim + coeff_f(12, Ind_L / 2) * DPLk1_dPL) - Phi_L * (.Vect_PDOS(Ind_L, 3) - PDOS_fonctions.Fct_Rho(PLold)) / .PDOS_Dt)
                        ' These L-row entries are not guarded by inr, so they are recomputed on
                        ' every call.
                        Jacob(Ind_L, 1) = Pas_de_space_adim * (coeff_f(3, Ind_L / 2) + coeff_f(6, Ind_L / 2) / .PDOS_R(i)) + coeff_f(6, Ind_L / 2) * (coeff_f(4, Ind_L / 2) * DPLp1_dPL + coeff_f(5, Ind_L / 2) * Pas_de_space_adim + coeff_f(6, Ind_L / 2) * DPLm1_dPL) + _
                          coeff_f(6, Ind_L / 2) * (coeff_f(4, Ind_L / 2) * PLp1 + coeff_f(5, Ind_L / 2) * PL + coeff_f(6, Ind_L / 2) * PLm1) * PDOS_fonctions.Fct_dAdP(PLm1, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)
                        Jacob(Ind_L, 2 * .NbMaille_k - 1) = Pas_de_space_adim * coeff_f(9, Ind_L / 2) + coeff_f(12, Ind_L / 2) * (coeff_f(10, Ind_L / 2) * DPLk2_dPL + coeff_f(11, Ind_L / 2) * Pas_de_space_adim + coeff_f(12, Ind_L / 2) * DPLk1_dPL) + _
                        coeff_f(12, Ind_L / 2) * (coeff_f(10, Ind_L / 2) * PLk2 + coeff_f(11, Ind_L / 2) * PL + coeff_f(12, Ind_L / 2) * PLk1) * PDOS_fonctions.Fct_dAdP(PLk1, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)
                        Jacob(Ind_L, 2 * .NbMaille_k + 3) = Pas_de_space_adim * coeff_f(7, Ind_L / 2) + coeff_f(10, Ind_L / 2) * (coeff_f(10, Ind_L / 2) * DPLk2_dPL + coeff_f(11, Ind_L / 2) * Pas_de_space_adim + coeff_f(12, Ind_L / 2) * DPLk1_dPL) + _
                        coeff_f(10, Ind_L / 2) * (coeff_f(10, Ind_L / 2) * PLk2 + coeff_f(11, Ind_L / 2) * PL + coeff_f(12, Ind_L / 2) * PLk1) * PDOS_fonctions.Fct_dAdP(PLk2, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)
                        Jacob(Ind_L, 4 * .NbMaille_k + 1) = Pas_de_space_adim * (coeff_f(1, Ind_L / 2) + coeff_f(4, Ind_L / 2) / .PDOS_R(i)) + coeff_f(4, Ind_L / 2) * (coeff_f(4, Ind_L / 2) * DPLp1_dPL + coeff_f(5, Ind_L / 2) * Pas_de_space_adim + coeff_f(6, Ind_L / 2) * DPLm1_dPL) + _
                         coeff_f(4, Ind_L / 2) * (coeff_f(4, Ind_L / 2) * PLp1 + coeff_f(5, Ind_L / 2) * PL + coeff_f(6, Ind_L / 2) * PLm1) * PDOS_fonctions.Fct_dAdP(PLp1, PDOS.Adim_BL, PDOS.Adim_CL, PDOS.Adim_KL)
                        ' Band column 2·NbMaille_k is offset -1, which is the first unknown of the
                        ' same cell.
                        Jacob(Ind_L, 2 * .NbMaille_k) = Tx_Echange * Pas_de_space_adim
                        ' The last two terms differentiate +Tx_Echange·Pas_de_space_adim·(PH - PL)
                        ' with respect to PL, giving -Tx_Echange·Pas_de_space_adim +
                        ' Tx_Echange·(PH - PL)·column 8.
                        Jacob(Ind_L, 2 * .NbMaille_k + 1) = Pas_de_space_adim * (coeff_f(2, Ind_L / 2) + coeff_f(8, Ind_L / 2) + coeff_f(5, Ind_L / 2) / .PDOS_R(i)) + .Vect_PDOS(Ind_L, 8) * (coeff_f(1, Ind_L / 2) * PLp1 + coeff_f(2, Ind_L / 2) * PL + coeff_f(3, Ind_L / 2) * PLm1 + _
                         coeff_f(7, Ind_L / 2) * PLk2 + coeff_f(8, Ind_L / 2) * PL + coeff_f(9, Ind_L / 2) * PLk1 + 1 / .PDOS_R(i) * (coeff_f(4, Ind_L / 2) * PLp1 + coeff_f(5, Ind_L / 2) * PL + coeff_f(6, Ind_L / 2) * PLm1)) + coeff_f(5, Ind_L / 2) * (coeff_f(4, Ind_L / 2) * PLp1 + coeff_f(5, Ind_L / 2) * PL + coeff_f(6, Ind_L / 2) * PLm1 + (coeff_f(4, Ind_L / 2) * DPLp1_dPL + coeff_f(5, Ind_L / 2) * Pas_de_space_adim + coeff_f(6, Ind_L / 2) * DPLm1_dPL)) _
                          + coeff_f(11, Ind_L / 2) * (coeff_f(10, Ind_L / 2) * PLk2 + coeff_f(11, Ind_L / 2) * PL + coeff_f(12, Ind_L / 2) * PLk1 + (coeff_f(10, Ind_L / 2) * DPLk2_dPL + coeff_f(11, Ind_L / 2) * Pas_de_space_adim + coeff_f(12, Ind_L / 2) * DPLk1_dPL)) - Phi_L * .Vect_PDOS(Ind_L, 4) / .PDOS_Dt - Tx_Echange * Pas_de_space_adim + Tx_Echange * (PH - PL) * .Vect_PDOS(Ind_L, 8) 'Ajout du terme qui a été retranché à l'évaluation de F(L)

                        If (i = 1) Then Jacob(Ind_L, 2 * .NbMaille_k + 1) = Jacob(Ind_L, 2 * .NbMaille_k + 1) + Jacob(Ind_L, 1)
                        If (k = .NbMaille_k) Then Jacob(Ind_L, 2 * .NbMaille_k + 1) = Jacob(Ind_L, 2 * .NbMaille_k + 1) + Jacob(Ind_L, 2 * .NbMaille_k + 3)

                    ElseIf (Milieu_Model = "double_non_connecte") Then
                        ' In the non-connected model the second unknown has no flow terms, only
                        ' exchange and storage, so its row has just the offset -1 entry and the
                        ' diagonal.
                        Vec_F(Ind_L) = -(Tx_Echange * Pas_de_space_adim * (PH - PL) - Phi_L * (.Vect_PDOS(Ind_L, 3) - PDOS_fonctions.Fct_Rho(PLold)) / .PDOS_Dt)
                        Jacob(Ind_L, 2 * .NbMaille_k) = Tx_Echange * Pas_de_space_adim
                        Jacob(Ind_L, 2 * .NbMaille_k + 1) = -Phi_L * .Vect_PDOS(Ind_L, 4) / .PDOS_Dt - Tx_Echange * Pas_de_space_adim + Tx_Echange * (PH - PL) * .Vect_PDOS(Ind_L, 8) 'Ajout du terme qui a été retranché à l'évaluation de F(L)
                    End If

                Next k
            Next i
        End With

    End Sub

    ''' <summary>
    ''' Single-unknown version of the assembly, with one node per cell. It uses the same boundary
    ''' choices (mirror at i = 1 and k = NbMaille_k, Pext at the outer radius and at k = 1) and
    ''' Phi_H storage, with no exchange term. The Jacobian is rebuilt only when inr = 1.
    ''' </summary>
    Public Sub J_F_simple_cylindric(ByRef inr As Integer, ByRef Vec_F() As Double, ByRef Vec_p() As Double, ByRef Vec_pOld() As Double, ByRef Jacob(,) As Double, ByRef Pext As Double, ByRef Phi_H As Double, ByRef Phi_L As Double, ByRef Milieu_Model As String, ByRef coeff_f(,) As Double)
        Dim Ind_L, i, k As Integer

        ''locales aux variables
        Dim PLm1, PLp1 As Double
        Dim PLk1, PLk2 As Double
        Dim DPLm1_dPL As Double
        Dim DPLp1_dPL As Double
        Dim DPLk1_dPL As Double
        Dim DPLk2_dPL As Double
        Dim Pas_de_tmps_adim As Double

        Dim P, Pold As Double

        With PDOS_Numerical
            For i = 1 To .NbMaille_i
                For k = 1 To .NbMaille_k
                    ' The node index equals the flat cell index, so coeff_f is read at Ind_L
                    ' directly; radial neighbours are NbMaille_k apart and axial ones 1 apart.
                    Ind_L = k + (i - 1) * .NbMaille_k
                    P = Vec_p(Ind_L)
                    Pold = Vec_pOld(Ind_L)
                    If i = 1 Then
                        PLm1 = Vec_p(Ind_L)
                        PLp1 = Vec_p(Ind_L + .NbMaille_k)
                        DPLm1_dPL = .Vect_PDOS(Ind_L, 7)
                        DPLp1_dPL = .Vect_PDOS(Ind_L + .NbMaille_k, 7)
                    ElseIf i = .NbMaille_i Then
                        PLm1 = Vec_p(Ind_L - .NbMaille_k)
                        PLp1 = Pext
                        DPLm1_dPL = .Vect_PDOS(Ind_L - .NbMaille_k, 7)
                        DPLp1_dPL = .Vect_PDOS(.P_Nb + 1, 7)
                    Else
                        PLm1 = Vec_p(Ind_L - .NbMaille_k)
                        PLp1 = Vec_p(Ind_L + .NbMaille_k)
                        DPLm1_dPL = .Vect_PDOS(Ind_L - .NbMaille_k, 7)
                        DPLp1_dPL = .Vect_PDOS(Ind_L + .NbMaille_k, 7)
                    End If

                    If k = 1 Then
                        PLk1 = Pext
                        PLk2 = Vec_p(Ind_L + 1)
                        DPLk1_dPL = .Vect_PDOS(.P_Nb + 1, 7)
                        DPLk2_dPL = .Vect_PDOS(Ind_L + 1, 7)
                    ElseIf k = .NbMaille_k Then 'actualisations adaptées au milieu infini
                        PLk1 = Vec_p(Ind_L - 1)
                        PLk2 = Vec_p(Ind_L)
                        DPLk1_dPL = .Vect_PDOS(Ind_L - 1, 7)
                        DPLk2_dPL = .Vect_PDOS(Ind_L, 7)
                    Else
                        PLk1 = Vec_p(Ind_L - 1)
                        PLk2 = Vec_p(Ind_L + 1)
                        DPLk1_dPL = .Vect_PDOS(Ind_L - 1, 7)
                        DPLk2_dPL = .Vect_PDOS(Ind_L + 1, 7)
                    End If

                    'actualisation du pas de tmps adim pour le nœud traité
                    Pas_de_tmps_adim = .Vect_PDOS(Ind_L, 7)


                    ' Same negated residual as the first unknown in the double routine, without
                    ' exchange: the weighted Laplacian with its 1/r term, the gradient products,
                    ' and storage Phi_H·(column 3 - Fct_Rho(Pold))/Dt.
                    Vec_F(Ind_L) = -(Pas_de_tmps_adim * (coeff_f(1, Ind_L) * PLp1 + coeff_f(2, Ind_L) * P + coeff_f(3, Ind_L) * PLm1 + coeff_f(7, Ind_L) * PLk2 + coeff_f(8, Ind_L) * P + coeff_f(9, Ind_L) * PLk1 + 1 / .PDOS_R(i) * (coeff_f(4, Ind_L) * PLp1 + coeff_f(5, Ind_L) * P + coeff_f(6, Ind_L) * PLm1)) + _
                                         (coeff_f(4, Ind_L) * PLp1 + coeff_f(5, Ind_L) * P + coeff_f(6, Ind_L) * PLm1) * (coeff_f(4, Ind_L) * DPLp1_dPL + coeff_f(5, Ind_L) * Pas_de_tmps_adim + coeff_f(6, Ind_L) * DPLm1_dPL) + _
                                         (coeff_f(10, Ind_L) * PLk2 + coeff_f(11, Ind_L) * P + coeff_f(12, Ind_L) * PLk1) * (coeff_f(10, Ind_L) * DPLk2_dPL + coeff_f(11, Ind_L) * Pas_de_tmps_adim + coeff_f(12, Ind_L) * DPLk1_dPL) - _
                                           Phi_H * (.Vect_PDOS(Ind_L, 3) - PDOS_fonctions.Fct_Rho(Pold)) / .PDOS_Dt)

                    ' The band is centred on column NbMaille_k + 1. Columns 1, NbMaille_k,
                    ' NbMaille_k + 2 and 2·NbMaille_k + 1 are offsets -NbMaille_k, -1, +1 and
                    ' +NbMaille_k, so for NbMaille_k = 4 the diagonal is column 5.
                    If inr = 1 Then
                        Jacob(Ind_L, 1) = Pas_de_tmps_adim * (coeff_f(3, Ind_L) + coeff_f(6, Ind_L) / .PDOS_R(i)) + coeff_f(6, Ind_L) * (coeff_f(4, Ind_L) * DPLp1_dPL + coeff_f(5, Ind_L) * Pas_de_tmps_adim + coeff_f(6, Ind_L) * DPLm1_dPL) + coeff_f(6, Ind_L) * (coeff_f(4, Ind_L) * PLp1 + coeff_f(5, Ind_L) * P + coeff_f(6, Ind_L) * PLm1) * PDOS_fonctions.Fct_dAdP(PLm1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                        Jacob(Ind_L, .NbMaille_k) = Pas_de_tmps_adim * coeff_f(9, Ind_L) + coeff_f(12, Ind_L) * (coeff_f(10, Ind_L) * DPLk2_dPL + coeff_f(11, Ind_L) * Pas_de_tmps_adim + coeff_f(12, Ind_L) * DPLk1_dPL) + coeff_f(12, Ind_L) * (coeff_f(10, Ind_L) * PLk2 + coeff_f(11, Ind_L) * P + coeff_f(12, Ind_L) * PLk1) * PDOS_fonctions.Fct_dAdP(PLk1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                        Jacob(Ind_L, .NbMaille_k + 2) = Pas_de_tmps_adim * coeff_f(7, Ind_L) + coeff_f(10, Ind_L) * (coeff_f(10, Ind_L) * DPLk2_dPL + coeff_f(11, Ind_L) * Pas_de_tmps_adim + coeff_f(12, Ind_L) * DPLk1_dPL) + coeff_f(10, Ind_L) * (coeff_f(10, Ind_L) * PLk2 + coeff_f(11, Ind_L) * P + coeff_f(12, Ind_L) * PLk1) * PDOS_fonctions.Fct_dAdP(PLk2, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                        Jacob(Ind_L, 2 * .NbMaille_k + 1) = Pas_de_tmps_adim * (coeff_f(1, Ind_L) + coeff_f(4, Ind_L) / .PDOS_R(i)) + coeff_f(4, Ind_L) * (coeff_f(4, Ind_L) * DPLp1_dPL + coeff_f(5, Ind_L) * Pas_de_tmps_adim + coeff_f(6, Ind_L) * DPLm1_dPL) + coeff_f(4, Ind_L) * (coeff_f(4, Ind_L) * PLp1 + coeff_f(5, Ind_L) * P + coeff_f(6, Ind_L) * PLm1) * PDOS_fonctions.Fct_dAdP(PLp1, PDOS.Adim_BH, PDOS.Adim_CH, PDOS.Adim_KH)
                        Jacob(Ind_L, .NbMaille_k + 1) = Pas_de_tmps_adim * (coeff_f(2, Ind_L) + coeff_f(8, Ind_L) + coeff_f(5, Ind_L) / .PDOS_R(i)) + .Vect_PDOS(Ind_L, 8) * (coeff_f(1, Ind_L) * PLp1 + coeff_f(2, Ind_L) * P + coeff_f(3, Ind_L) * PLm1 + _
                         coeff_f(7, Ind_L) * PLk2 + coeff_f(8, Ind_L) * P + coeff_f(9, Ind_L) * PLk1 + 1 / .PDOS_R(i) * (coeff_f(4, Ind_L) * PLp1 + coeff_f(5, Ind_L) * P + coeff_f(6, Ind_L) * PLm1)) + coeff_f(5, Ind_L) * (coeff_f(4, Ind_L) * PLp1 + coeff_f(5, Ind_L) * P + coeff_f(6, Ind_L) * PLm1 + (coeff_f(4, Ind_L) * DPLp1_dPL + coeff_f(5, Ind_L) * Pas_de_tmps_adim + coeff_f(6, Ind_L) * DPLm1_dPL)) + _
                          coeff_f(11, Ind_L) * (coeff_f(10, Ind_L) * PLk2 + coeff_f(11, Ind_L) * P + coeff_f(12, Ind_L) * PLk1 + (coeff_f(10, Ind_L) * DPLk2_dPL + coeff_f(11, Ind_L) * Pas_de_tmps_adim + coeff_f(12, Ind_L) * DPLk1_dPL)) - Phi_H * .Vect_PDOS(Ind_L, 4) / .PDOS_Dt

                        ' Mirrored neighbours fold into the diagonal as in the double routine.
                        If (i = 1) Then Jacob(Ind_L, .NbMaille_k + 1) = Jacob(Ind_L, .NbMaille_k + 1) + Jacob(Ind_L, 1)
                        If (k = .NbMaille_k) Then Jacob(Ind_L, .NbMaille_k + 1) = Jacob(Ind_L, .NbMaille_k + 1) + Jacob(Ind_L, .NbMaille_k + 2)

                    End If
                Next k
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Sums column 3 over the grid, weighted by R·Dr·Dz per cell, into masse, which is reset here
    ''' first. It then takes one Newton step on Pext so that the exterior row's column 3 times
    ''' Adim_Vol_Ext plus 4π·Phi_SI·masse equals masse_totale. Only the exterior term is
    ''' differentiated, so cell values stay fixed during the step.
    ''' </summary>
    Public Sub PDOS_Actual_Pext_Cylindric(ByRef Pext As Double, ByRef masse_totale As Double, ByRef masse As Double)
        Dim i, k, Ind_H As Integer

        With PDOS_Numerical
            masse = 0
            Select Case PDOS.Milieu_Model

                Case "simple"
                    For k = 1 To .NbMaille_k
                        For i = 1 To .NbMaille_i
                            masse = masse + .PDOS_R(i) * .PDOS_Dr(i) * .PDOS_Dz(k) * .Vect_PDOS(k + (i - 1) * .NbMaille_k, 3)
                        Next i
                    Next k
                Case Else
                    For k = 1 To .NbMaille_k
                        For i = 1 To .NbMaille_i
                            Ind_H = 2 * k - 1 + (i - 1) * 2 * .NbMaille_k
                            ' Each cell's value blends its two unknowns by Fraction_SI: 0 keeps
                            ' only the first, 1 only the second.
                            masse = masse + .PDOS_R(i) * .PDOS_Dr(i) * .PDOS_Dz(k) * ((1 - PDOS.Fraction_SI) * .Vect_PDOS(Ind_H, 3) + PDOS.Fraction_SI * .Vect_PDOS(Ind_H + 1, 3))
                        Next i
                    Next k
            End Select

            Dim F, dFdPext As Double
            ' Newton update Pext ← Pext - F/F'; with F = 2 and F' = 4, Pext drops by 0.5. If the
            ' column-4 value or Adim_Vol_Ext is zero, F' is zero and Pext becomes infinite or NaN.
            F = .Vect_PDOS(.P_Nb + 1, 3) * PDOS.Adim_Vol_Ext + 4 * 3.14159265358979 * PDOS.Phi_SI * masse - masse_totale
            dFdPext = .Vect_PDOS(.P_Nb + 1, 4) * PDOS.Adim_Vol_Ext
            Pext = Pext - F / dFdPext

        End With
    End Sub

    ''' <summary>
    ''' Takes one Newton step on Pext for the exterior balance. The balance is the change in the
    ''' exterior row's column 3 times Adim_Vol_Ext plus the flux through the outer lateral and lower
    ''' surfaces, with that flux written as Pext·som(2) - som(1). PextOld supplies the previous
    ''' exterior value through Fct_Rho.
    ''' </summary>
    Public Sub PDOS_CondLim_Cylindric(ByRef Pext As Double, ByRef PextOld As Double)
        Dim i, k As Integer

        ' VB bounds are upper indices, so som has slots 0..2 and poids 0..4, with slot 0 unused.
        ' poids starts at zero on each call, which the lower-surface helper relies on because it
        ' never resets poids(3) and poids(4).
        Dim som(2), poids(4) As Double

        With PDOS_Numerical
            For k = 1 To .NbMaille_k
                Calcul_Som_surf_lat(poids, Pext, k)
            Next k
            For i = 1 To .NbMaille_i
                Calcul_Som_surf_inf_et_sup(poids, Pext, i)
            Next i
            ' som(1) gathers the P_Prof-weighted sums and som(2) the plain sums, each scaled by
            ' 2π·Dt over a half cell. The lateral part uses Adim_Rayon over half the last Dr, and
            ' the lower part uses twice the sum over half Dz(1). Pext·som(2) - som(1) is then the
            ' weighted sum of Pext minus each boundary node's P_Prof.
            som(1) = 2 * 3.14159265358979 * PDOS.Adim_Rayon * .PDOS_Dt / (.PDOS_Dr(.NbMaille_i) / 2) * poids(2) + 2 * 3.14159265358979 * .PDOS_Dt / (.PDOS_Dz(1) / 2) * 2 * poids(3)
            som(2) = 2 * 3.14159265358979 * PDOS.Adim_Rayon * .PDOS_Dt / (.PDOS_Dr(.NbMaille_i) / 2) * poids(1) + 2 * 3.14159265358979 * .PDOS_Dt / (.PDOS_Dz(1) / 2) * 2 * poids(4)

            Dim F, dFdPext As Double
            ' dF/dPext keeps the poids sums fixed, so the column-7 values inside them are not
            ' differentiated. As above, a zero denominator yields an infinite or NaN Pext.
            F = .Vect_PDOS(.P_Nb + 1, 3) * PDOS.Adim_Vol_Ext + Pext * som(2) - som(1) - PDOS_fonctions.Fct_Rho(PextOld) * PDOS.Adim_Vol_Ext
            dFdPext = .Vect_PDOS(.P_Nb + 1, 4) * PDOS.Adim_Vol_Ext + som(2)
            Pext = Pext - F / dFdPext

        End With
    End Sub

End Module
