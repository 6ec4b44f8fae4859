' Builds interpolating curves for the selected curve by calling a native Interpolation.dll for
' cubic spline, Akima or Hermite coefficients, and computes Hermite end and interior slopes in
' managed code. GEN_Definitions.Indice selects the curve: edit points are read from VAR_EditPoints
' and results are stored in VAR_SplinesInterpol (XNoeuds, Coef_2D). The optimized variant first
' substitutes values from VAR_OptimPoints. Coef_2D is converted through TransposeReOrderMatrix_Inv
' before each native call and back through TransposeReOrderMatrix afterwards. The derivative and
' integral wrappers reuse stored knots and coefficients through the same conversion.
Option Compare Text
Imports System.Runtime.InteropServices
Public Module GEN_Gestion_Interpolation
    '***** Routine Splines Interpolation *******
    'Provient de la DLL IMSL (1991-2003). Conforme à la NORME FORTRAN 77
    'Calcul des coeficients de la spline cubique
    Public Declare Sub CUBICSPLINESINTERPOLCOEF Lib "dll\Interpolation.dll" (ByRef NDATA As Integer, ByRef Xdata As Double, ByRef FDATA As Double, _
                                                                             ByRef Ileft As Integer, ByRef dleft As Double, ByRef Iright As Integer, _
                                                                             ByRef dright As Double, _
                                                                             ByRef BREAK As Double, ByRef CSCOEF As Double, ByRef IWK As Integer, _
                                                                             ByRef isev As Integer, ByRef choix As Integer)
    'Calcul des dérivées premières de la spline cubique
    Public Declare Sub CUBICSPLINESINTERPOLDER Lib "dll\Interpolation.dll" (ByRef IDERIV As Integer, ByRef X As Double, ByRef Y As Double, _
                                                                            ByRef NINTV As Integer, ByRef BREAK As Double, ByRef CSCOEF As Double, _
                                                                            ByRef isev As Integer)
    'Calcul des coeficients de la spline d'HERMITE
    Public Declare Sub HERMITESPLINESINTERPOLCOEF Lib "dll\Interpolation.dll" (ByRef NDATA As Integer, ByRef Xdata As Double, ByRef FDATA As Double, ByRef DFDATA As Double, _
                                                                               ByRef BREAK As Double, ByRef CSCOEF As Double, ByRef IWK As Integer)

    'Calcul du polynome cubique de la spline cubique
    Public Declare Sub CUBICSPLINESINTERPOLINT Lib "dll\Interpolation.dll" (ByRef A As Double, ByRef X As Double, ByRef Y As Double, _
                                                                             ByRef NINTV As Integer, ByRef BREAK As Double, ByRef CSCOEF As Double, _
                                                                             ByRef isev As Integer)
    '***** Routine Akima Interpolation *******
    '****************************************
    Public Function dEndPoint(ByRef h1 As Double, ByRef h2 As Double, _
                              ByRef dYdX1 As Double, ByRef dYdX2 As Double) As Double
        'Calcul de la derivée en un extremum
        '*******************************************************************************

        dEndPoint = ((2.0# * h1 + h2) * dYdX1 - h1 * dYdX2) / (h1 + h2)
        ' A three-point one-sided estimate can have the wrong sign or overshoot; with h1=h2=1,
        ' dYdX1=1, dYdX2=4 the formula gives (3-4)/2=-0.5, opposite in sign to dYdX1, so it is set
        ' to zero.
        If dEndPoint * dYdX1 < 0.0# Then
            dEndPoint = 0.0#
        ElseIf dYdX1 * dYdX2 < 0.0# And Math.Abs(dEndPoint) > Math.Abs(3.0# * dYdX1) Then
            ' Applies only when the two nearest secants change sign; e.g. h1=h2=1, dYdX1=1,
            ' dYdX2=-5 gives (3+5)/2=4, which exceeds 3 and is capped to 3.
            dEndPoint = 3.0# * dYdX1
        End If

    End Function
    '******** Calcul des splines cubiques à partir des variables octaves ********
    Public Sub GEN_CalculInterpol_CubicSplines()
        ' An Indice of zero means there is nothing to compute, and the stored spline is left
        ' untouched.
        If (GEN_Definitions.Indice = 0) Then Exit Sub

        '************ Conversion des paramètres de calcul *************
        Dim i As Integer
        Dim ileft As Integer
        Dim iright As Integer
        Dim dleft As Double
        Dim dright As Double
        Dim isev As Integer
        Dim choix As Integer
        With VAR_SplinesInterpol(GEN_Definitions.Indice)
            ' The spline is marked not validated before any early exit, so a failed or skipped
            ' computation is never taken as current.
            .Validated = False
            .NbPoints = VAR_EditPoints(GEN_Definitions.Indice).NbPoints
            If (.NbPoints = 0) Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
            ' Arrays are sized NbPoints+1 and filled from index 1; element 0 is unused, and
            ' passing Xdata(1) ByRef gives the native routine the address of the first data value.
            Dim Xdata(.NbPoints) As Double
            Dim FDATA(.NbPoints) As Double
            Dim dDFdata(.NbPoints) As Double
            Dim Xwork(.NbPoints) As Double
            Dim Fwork(.NbPoints) As Double
            Dim dDFwork(.NbPoints) As Double
            Dim Bwork(.NbPoints) As Double
            For i = 1 To .NbPoints
                Xdata(i) = GEN_Calcul_XAdim(VAR_EditPoints(GEN_Definitions.Indice).Values_SI(1, i))
                FDATA(i) = VAR_EditPoints(GEN_Definitions.Indice).Values_SI(2, i)
            Next i
            ' The Declare library path is relative, so the working directory is set to the
            ' application folder before any native call.
            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)

            ' The same end-condition code 2 with value zero is applied at both ends of the spline.
            ileft = 2
            iright = 2
            dleft = 0.0#
            dright = 0.0#

            '*************************************************************************************************************
            'Calcul de la spline d'interpolation pour appliquer la méthode adaptative de calcul des intégrales (QG Gauss)
            'Obtention des coeficients de la spline
            '*******************************************************************************************************************************************************************************
            .NbNoeuds = .NbPoints
            ' Coef_2D is dimensioned (4, NbPoints) so that TransposeReOrderMatrix_Inv can produce
            ' the buffer layout that the native routine fills in place through myArray(0, 0).
            ReDim .XNoeuds(.NbPoints), .Coef_2D(4, .NbPoints)
            Dim myArray(.NbPoints - 1, 3) As Double
            myArray = TransposeReOrderMatrix_Inv(.Coef_2D)
            Dim ISPLINE_F77(.NbPoints) As Integer

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' The interpolation kind comes from the curve's Analytical_Type text; any other value
            ' leaves Coef_2D as the freshly dimensioned array.
            Select Case VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type
                Case "Splines Interpolation"
                    choix = 1
                    ' Spline and Akima share one native routine, distinguished only by choix (1 or
                    ' 2); XNoeuds receives the knots and myArray the coefficients.
                    CUBICSPLINESINTERPOLCOEF(.NbPoints, Xdata(1), FDATA(1), ileft, dleft, iright, dright, .XNoeuds(1), myArray(0, 0), ISPLINE_F77(1), isev, choix)
                    .Coef_2D = TransposeReOrderMatrix(myArray)

                Case "Akima Interpolation"
                    choix = 2
                    ' Akima needs at least four points, so smaller sets are refused with a message
                    ' instead of calling the native routine.
                    If .NbPoints < 4 Then
                        MsgBox("error: number of point cannot be smaller than 4 with Akima interpolation. Try Hermite interpolation")
                        Exit Sub
                    Else
                        CUBICSPLINESINTERPOLCOEF(.NbPoints, Xdata(1), FDATA(1), ileft, dleft, iright, dright, .XNoeuds(1), myArray(0, 0), ISPLINE_F77(1), isev, choix)
                    End If
                    .Coef_2D = TransposeReOrderMatrix(myArray)

                Case "Hermite Interpolation"
                    ' Hermite needs a slope at each point, so slopes are estimated here from the
                    ' data before the native coefficient call.
                    GEN_CalculInterpol_SetDer(.NbPoints, Xdata, FDATA, dDFdata)
                    HERMITESPLINESINTERPOLCOEF(.NbPoints, Xdata(1), FDATA(1), dDFdata(1), .XNoeuds(1), myArray(0, 0), ISPLINE_F77(1))
                    .Coef_2D = TransposeReOrderMatrix(myArray)

            End Select

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End With ' VAR_SplinesInterpol(GEN_Definitions.Indice)

    End Sub
    '***********************************************************************************
    '******** Calcul de la spline optimisée pour le tracer d'interpolation *************
    Public Sub GEN_CalculInterpol_Optim(ByRef CurveIndex As Integer)
        ' Without optimized points there is nothing to substitute, so the curve keeps its current
        ' spline.
        If (VAR_OptimPoints(CurveIndex).NbPoints = 0) Then
            Exit Sub
        End If
        Dim SauveIndice As Integer
        SauveIndice = GEN_Definitions.Indice
        ' Indice is switched to CurveIndex because the Analytical_Type lookup below reads
        ' GEN_Definitions.Indice; it is restored after the coefficients are stored.
        GEN_Definitions.Indice = CurveIndex
        '************ Conversion des paramètres de calcul *************
        Dim i As Integer
        Dim Ispline As Integer
        Dim ileft As Integer
        Dim iright As Integer
        Dim dleft As Double
        Dim dright As Double
        Dim isev As Integer
        Dim choix As Integer
        With VAR_SplinesInterpol(CurveIndex)
            .Validated = False
            .NbPoints = VAR_EditPoints(CurveIndex).NbPoints
            If (.NbPoints = 0) Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
            Dim Xdata(.NbPoints) As Double
            Dim FDATA(.NbPoints) As Double
            Ispline = 1

            For i = 1 To .NbPoints
                Xdata(i) = GEN_Calcul_XAdim(VAR_EditPoints(CurveIndex).Values_SI(1, i))
                'Ajout des pts optimisés
                If (Ispline <= VAR_OptimPoints(CurveIndex).NbPoints) Then
                    ' Values_SI(3, k) holds the edit-point index that optimized point k replaces.
                    ' The pointer advances only on a match, so optimized points must be in
                    ' increasing index order; e.g. indices 2 and 5 replace FDATA(2) and FDATA(5),
                    ' and every other point keeps its edited value.
                    If (i = VAR_OptimPoints(CurveIndex).Values_SI(3, Ispline)) Then
                        FDATA(i) = VAR_OptimPoints(CurveIndex).Values_SI(2, Ispline)
                        Ispline = Ispline + 1

                    Else
                        FDATA(i) = VAR_EditPoints(CurveIndex).Values_SI(2, i)
                    End If
                Else
                    FDATA(i) = VAR_EditPoints(CurveIndex).Values_SI(2, i)
                End If
            Next i
            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)

            ileft = 2
            iright = 2
            dleft = 0.0#
            dright = 0.0#
            .NbNoeuds = .NbPoints
            ReDim .XNoeuds(.NbPoints), .Coef_2D(4, .NbPoints)
            Dim myArray(.NbPoints - 1, 3) As Double
            myArray = TransposeReOrderMatrix_Inv(.Coef_2D)
            Dim ISPLINE_F77(.NbPoints) As Integer
            Select Case VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type
                Case "Splines Interpolation"
                    choix = 1
                    CUBICSPLINESINTERPOLCOEF(.NbPoints, Xdata(1), FDATA(1), ileft, dleft, iright, dright, .XNoeuds(1), myArray(0, 0), ISPLINE_F77(1), isev, choix)
                Case "Akima Interpolation"
                    choix = 2
                    CUBICSPLINESINTERPOLCOEF(.NbPoints, Xdata(1), FDATA(1), ileft, dleft, iright, dright, .XNoeuds(1), myArray(0, 0), ISPLINE_F77(1), isev, choix)
                Case "Hermite Interpolation"
                    Dim dDFdata(.NbPoints) As Double
                    GEN_CalculInterpol_SetDer(.NbPoints, Xdata, FDATA, dDFdata)
                    HERMITESPLINESINTERPOLCOEF(.NbPoints, Xdata(1), FDATA(1), dDFdata(1), .XNoeuds(1), myArray(0, 0), ISPLINE_F77(1))
            End Select

            ' The conversion back is done once for all three branches.
            .Coef_2D = TransposeReOrderMatrix(myArray)
            GEN_Definitions.Indice = SauveIndice

        End With ' VAR_SplinesInterpol(GEN_Definitions.Indice)
    End Sub

    ''' <summary>
    ''' Computes shape-preserving Hermite slopes: a one-sided three-point estimate at each end and a
    ''' weighted harmonic mean of neighbouring secants inside. X, Y and dYdX are used from index 1
    ''' to Npt; with Npt of 1 or less nothing is written.
    ''' </summary>
    Public Sub GEN_CalculInterpol_SetDer(ByRef Npt As Integer, ByRef X() As Double, ByRef Y() As Double, ByRef dYdX() As Double)
        '*** Calcule la pente (première derivée) au point du spline cubique définie par l'utilisateur ***
        '********************************************************************************************************************************
        Dim h() As Double
        Dim dYdX_Euler() As Double
        ReDim h(Npt), dYdX_Euler(Npt)
        Dim a As Double
        Dim b As Double
        Dim i As Integer
        'Dérivées premières internes de la spline cubique (sans conditions aux extremas)
        If Npt > 1 Then
            For i = 1 To Npt - 1
                h(i) = X(i + 1) - X(i)
                ' Coincident abscissas would divide by zero, so the spacing is clamped to 1E-30.
                If (Math.Abs(h(i)) < 1E-30) Then
                    h(i) = 1.0E-30
                End If
                dYdX_Euler(i) = (Y(i + 1) - Y(i)) / h(i)
            Next i
            'One-Sidded
            If Npt = 2 Then
                ' With only two points there is a single secant, so both end slopes equal it.
                dYdX(1) = dYdX_Euler(1)
            Else
                dYdX(1) = ((2.0# * h(1) + h(2)) * dYdX_Euler(1) - h(1) * dYdX_Euler(2)) / (h(1) + h(2))
            End If
            If dYdX(1) * dYdX_Euler(1) < 0.0# Then
                dYdX(1) = 0.0#
            ElseIf dYdX_Euler(1) * dYdX_Euler(2) < 0.0# And Math.Abs(dYdX(1)) > Math.Abs(3.0# * dYdX_Euler(1)) Then
                dYdX(1) = 3.0# * dYdX_Euler(1)
            End If
            'dYdX = {1/dYdX(1)+1/dYdX(3)}^-1
            For i = 2 To Npt - 1
                ' A sign change or a flat secant between neighbours marks a local extremum, where
                ' the slope is forced to zero to avoid overshoot.
                If dYdX_Euler(i) * dYdX_Euler(i - 1) <= 0.0# Then
                    dYdX(i) = 0.0#
                Else
                    a = 2.0# * h(i) + h(i - 1)
                    b = h(i) + 2.0# * h(i - 1)
                    ' Weighted harmonic mean of the two secants; with equal spacing a=b=3 and
                    ' secants 1 and 3 it gives 6/(3+1)=1.5, which stays between them.
                    dYdX(i) = (a + b) / (a / dYdX_Euler(i - 1) + b / dYdX_Euler(i))
                End If
            Next i
            'Last point derivative One-Sidded
            If (Npt > 2) Then
                ' The end formula is reused mirrored, passing the last interval first, so the same
                ' sign and overshoot limits apply at the right end.
                dYdX(Npt) = dEndPoint(h(Npt - 1), h(Npt - 2), dYdX_Euler(Npt - 1), dYdX_Euler(Npt - 2))
            Else
                dYdX(Npt) = dYdX_Euler(1)
            End If
        End If
    End Sub

    Public Sub GEN_CubicSplinesCalculDer(ByRef IDERIV As Integer, ByRef X As Double, ByRef Y As Double, _
                                         ByRef NINTV As Integer, ByRef BREAK() As Double, ByRef CSCOEF(,) As Double, _
                                         ByRef isev As Integer)
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)
        '******************************************************************
        Dim myArray(CSCOEF.GetLength(0) - 2, CSCOEF.GetLength(1) - 2) As Double
        myArray = TransposeReOrderMatrix_Inv(CSCOEF)
        ' BREAK(1) passes the first knot as the start of the native array; the result for X comes
        ' back in Y.
        CUBICSPLINESINTERPOLDER(IDERIV, X, Y, NINTV, BREAK(1), myArray(0, 0), isev)
        ' CSCOEF is ByRef, so the caller's coefficient matrix is replaced by the matrix converted
        ' back from the native buffer.
        CSCOEF = TransposeReOrderMatrix(myArray)
    End Sub
    Public Sub GEN_CubicSplinesCalculInt(ByRef A As Double, ByRef X As Double, ByRef Y As Double, _
                                         ByRef NINTV As Integer, ByRef BREAK() As Double, ByRef CSCOEF(,) As Double, _
                                         ByRef isev As Integer)
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)
        '******************************************************************
        Dim myArray(CSCOEF.GetLength(0) - 2, CSCOEF.GetLength(1) - 2) As Double
        myArray = TransposeReOrderMatrix_Inv(CSCOEF)
        ' Same buffer conversion as the derivative wrapper; the native routine reads A, X, the
        ' knots and the coefficients, and returns its result in Y.
        CUBICSPLINESINTERPOLINT(A, X, Y, NINTV, BREAK(1), myArray(0, 0), isev)
        CSCOEF = TransposeReOrderMatrix(myArray)
    End Sub
End Module
