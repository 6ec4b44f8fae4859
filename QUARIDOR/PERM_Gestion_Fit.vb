' Fits the measured points with the native PERMFIT routine. GEN_CalculFit_Permeability first
' checks the inputs, then builds the dimensionless series per point and a four-value guess
' (offset, K, b, beta) scaled by Calcul_P_Ref and Calcul_K_Ref. Any value not selected for fitting
' is held fixed by giving it equal lower and upper bounds. After the call, the solution is scaled
' back with the same references and stored in both the current and the final fields of
' Permeability.
Option Compare Text

Module PERM_Gestion_Fit

    '******************************************************************************
    '*                      Routines externes                                      *
    '******************************************************************************

    Public Declare Sub PERMFIT Lib "dll\Optim.dll" (ByRef Y_adim As Double, ByRef MuQ_Adim As Double, ByRef Pm_Adim As Double, ByRef Reynolds As Double, ByRef M As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef FSCALE As Double, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef X As Double, ByRef FVEC As Double, ByRef FJAC As Double, ByRef LDFJAC As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer)

    '******************************************************************************
    '*          Operation de fit de permeabilite (et b de klinkenberg)            *
    '******************************************************************************
    Public Sub GEN_CalculFit_Permeability()

        ' Fits offset, K, b and beta together in dimensionless form with the native PERMFIT
        ' routine. It then writes the results back in SI and warns for any fitted value left at a
        ' bound, and for a fit the routine reports as failed (isev above 0).
        Dim intBothSides As Integer
        Dim intNbFittedParams As Integer    'nombre de parametres a fitter DXLAMP ou SNSQ
        Dim intM As Integer                 'nombre de points de l'exp    (doit etre >= N)
        Dim intIBTyp As Integer             'types de bornes  DXLAMP

        Dim intNout1 As Integer             'unite de sortie pour USER
        Dim intNout2 As Integer             'unite de sortie pour USER
        Dim bounds_err As String

        ' Status code returned by PERMFIT; only a value above 0 is acted on.
        Dim isev As Integer
        Dim i As Integer

        bounds_err = ""

        Cursor.Current = Cursors.WaitCursor           'show the user we are fitting

        With Permeability
            ' A near-zero K guess would collapse its bounds, which are multiples of the guess, to
            ' zero. The cursor is restored before leaving.
            If (.K_Initial_SI < 1.0E-30) Then
                MsgBox("error: permeability cannot be zero")
                Cursor.Current = Cursors.Default          'make the cursor normal again
                Exit Sub    ' Do not fit a permeability equal to zero.
            End If

            'c'est une valeur arbitraire: 4 param
            intNbFittedParams = 4
            ' The point count must lie between 4 and 9999. The value 0 is tested first so it gets
            ' its own message.
            intM = .Number_Of_Points

            If intM = 0 Then
                MsgBox("error: no experimental points to fit")
                Exit Sub
            End If

            If intM > 9999 Then
                MsgBox(" nb of points for fit is limited to 10000")
                Exit Sub
            End If

            If intM < 4 Then
                MsgBox("error: minimum 4 points for Klinkenberg correction")
                Exit Sub
            End If

            ' Passed to PERMFIT in the LDFJAC position and equal to the point count.
            intBothSides = intM

            '=========== allocation des tableaux ===============

            Dim P_Guess(intNbFittedParams) As Double
            Dim XLB_Offset(intNbFittedParams) As Double     'borne inferieure
            Dim XUB_Offset(intNbFittedParams) As Double     'borne superieure
            ' Each array is declared with an upper bound of n, so it holds n + 1 elements and
            ' index 0 stays unused. PERMFIT is handed element 1 of each.
            Dim FScale_Offset(intNbFittedParams) As Double
            Dim XScale_Offset(intM) As Double
            Dim IPARAM_Offset(7) As Integer
            Dim RPARAM_Offset(7) As Double
            Dim XSOL_Offset(intNbFittedParams) As Double
            Dim FVEC_Offset(intM) As Double
            Dim FJAC_Offset(intBothSides, intNbFittedParams) As Double

            ' Work space of 11*N + 3*M entries indexed from 0; for example, N = 4 and M = 10 give
            ' 74.
            Dim WK_Offset((11 * intNbFittedParams + 3 * intM) - 1) As Double
            Dim IWK_Offset(2 * intNbFittedParams) As Integer

            Dim Y_adim(intM) As Double
            Dim MuQ_Adim(intM) As Double
            Dim Pm_Adim(intM) As Double
            Dim Reynolds(intM) As Double

            For i = 1 To intM

                ' The four series for each point come from Permeability's Calcul_ helpers; Pm_Adim
                ' adds the Patm term to the Pm term.
                Y_adim(i) = .Calcul_Y_Adim(i)
                MuQ_Adim(i) = .Calcul_MuQ_Adim(i)
                Pm_Adim(i) = .Calcul_Pm_Adim(i) + .Calcul_Patm_Adim(i)
                Reynolds(i) = .Calcul_Reynolds(i)
                ' Unit scaling for every point.
                XScale_Offset(i) = 1

            Next i


            '=========== Remplissage des tableaux ===============

            P_Guess(1) = .Offset_Initial_SI / .Calcul_P_Ref
            ' Pressures in the guess are divided by Calcul_P_Ref and K by Calcul_K_Ref. The fourth
            ' value, beta*K*porosity/sqrt(Calcul_K_Ref), is inverted on the solution further down.
            P_Guess(2) = .K_Initial_SI / .Calcul_K_Ref
            P_Guess(3) = .b_Initial_SI / .Calcul_P_Ref
            P_Guess(4) = .beta_Initial_SI * .K_Initial_SI * Sample.Porosity_SI / Math.Sqrt(.Calcul_K_Ref)

            intIBTyp = 0
            ' Les bornes de K et b varient de 0.01 a 100 fois la valeur fournie par l'utilisateur

            If .Offset_Fit Then
                ' A fitted offset is searched in [-1, 1] in P_Ref units. A fixed one gets lower =
                ' upper = guess, which holds it in place.
                XLB_Offset(1) = -1
                XUB_Offset(1) = 1
            Else
                XLB_Offset(1) = P_Guess(1)
                XUB_Offset(1) = P_Guess(1)
            End If

            If .K_Fit Then
                XLB_Offset(2) = 0.01 * P_Guess(2)
                XUB_Offset(2) = 100 * P_Guess(2)
            Else
                XLB_Offset(2) = P_Guess(2)
                XUB_Offset(2) = P_Guess(2)
            End If


            If .b_Fit Then
                XLB_Offset(3) = 0.01 * P_Guess(3)
                ' The upper bound for b is 100 plus 100 times the guess, so it stays at least 100
                ' for a zero guess. A guess of 0.5 gives the range 0.005 to 150.
                XUB_Offset(3) = 100 + 100 * P_Guess(3)
            Else
                XLB_Offset(3) = P_Guess(3)
                XUB_Offset(3) = P_Guess(3)
            End If

            If .beta_Fit Then
                ' beta is searched from 0 to 10000, regardless of its guess.
                XLB_Offset(4) = 0
                XUB_Offset(4) = 10000
            Else
                XLB_Offset(4) = P_Guess(4)
                XUB_Offset(4) = P_Guess(4)
            End If

            For i = 1 To intNbFittedParams
                ' Unit scaling for each fitted value.
                FScale_Offset(i) = 1
            Next i

            ' ============ recherche du guess optimal ============

            Dim TJfitted(FJAC_Offset.GetLength(0) - 2, FJAC_Offset.GetLength(1) - 2) As Double

            ' TJfitted is first sized as FJAC without row 0 and column 0 (M by N, zero-based) and
            ' is then replaced by TransposeReOrderMatrix_Inv(FJAC_Offset). Its (0, 0) element is
            ' passed to PERMFIT, and the result is mapped back into FJAC_Offset with
            ' TransposeReOrderMatrix.
            TJfitted = TransposeReOrderMatrix_Inv(FJAC_Offset)

            ' Only IPARAM(1) is set explicitly; the other entries of IPARAM and RPARAM stay at 0.
            IPARAM_Offset(1) = 0
            ' PERMFIT is declared with a relative library path, so the current drive and folder
            ' are moved to the application folder before the call.
            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)
            ' Resolution du systeme non-lineaire
            PERMFIT(Y_adim(1), MuQ_Adim(1), Pm_Adim(1), Reynolds(1), intM, intNbFittedParams, _
            P_Guess(1), intIBTyp, XLB_Offset(1), XUB_Offset(1), FScale_Offset(1), _
            XScale_Offset(1), IPARAM_Offset(1), RPARAM_Offset(1), XSOL_Offset(1), _
            FVEC_Offset(1), TJfitted(0, 0), intBothSides, WK_Offset(1), IWK_Offset(1), _
            intNout1, intNout2, isev)

            FJAC_Offset = TransposeReOrderMatrix(TJfitted)

            ' The solution is scaled back to SI with the same references used for the guess.
            .Offset_SI = XSOL_Offset(1) * .Calcul_P_Ref
            .K_SI = XSOL_Offset(2) * .Calcul_K_Ref
            .b_SI = XSOL_Offset(3) * .Calcul_P_Ref
            ' beta inverts the fourth guess formula: beta = X4*sqrt(Calcul_K_Ref)/(porosity*K). A
            ' near-zero porosity times K would divide by almost nothing, so beta is set to 0 in
            ' that case. Beta_Re_SI keeps the dimensionless value either way.
            If Sample.Porosity_SI * .K_SI > 1.0E-30 Then
                .beta_SI = XSOL_Offset(4) * Math.Sqrt(.Calcul_K_Ref) / (Sample.Porosity_SI * .K_SI)
            Else
                .beta_SI = 0
            End If
            .Beta_Re_SI = XSOL_Offset(4)

            ' The fitted values are also kept as the final ones.
            .K_Final_SI = .K_SI
            .Offset_Final_SI = .Offset_SI
            .b_Final_SI = .b_SI
            .beta_Final_SI = .beta_SI

            bounds_err = ""
            ' Only fitted values are tested, since a fixed value always equals both of its bounds.
            ' The 1e-10 tolerance applies in dimensionless units.
            If Permeability.Offset_Fit Then
                If Math.Abs(XSOL_Offset(1) - XLB_Offset(1)) < 0.0000000001 _
                  Or Math.Abs(XSOL_Offset(1) - XUB_Offset(1)) < 0.0000000001 Then
                    bounds_err = "Offset pressure reached its bounds. " & vbCrLf
                End If
            End If

            If Permeability.K_Fit Then
                If Math.Abs(XSOL_Offset(2) - XLB_Offset(2)) < 0.0000000001 _
                  Or Math.Abs(XSOL_Offset(2) - XUB_Offset(2)) < 0.0000000001 Then
                    bounds_err = bounds_err & "Permeability reached its bounds. " & vbCrLf
                End If
            End If

            If Permeability.b_Fit Then
                If Math.Abs(XSOL_Offset(3) - XLB_Offset(3)) < 0.0000000001 _
                  Or Math.Abs(XSOL_Offset(3) - XUB_Offset(3)) < 0.0000000001 Then
                    bounds_err = bounds_err & "Klinkenberg b parameter reached its bounds. " & vbCrLf
                End If
            End If

            If Permeability.beta_Fit Then
                If Math.Abs(XSOL_Offset(4) - XLB_Offset(4)) < 0.0000000001 _
                  Or Math.Abs(XSOL_Offset(4) - XUB_Offset(4)) < 0.0000000001 Then
                    bounds_err = bounds_err & "beta parameter reached its bounds." & vbCrLf
                End If
            End If

            If isev > 0 Then bounds_err = bounds_err & "The fit did not converge. " & vbCrLf

            ' All bound and fit messages are gathered into a single box.
            If bounds_err <> "" Then
                bounds_err = bounds_err & "Change initial values or modify units."
                MsgBox(bounds_err)
            End If

            Cursor.Current = Cursors.Default   'make the cursor normal again

        End With
    End Sub

End Module
