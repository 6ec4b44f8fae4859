' Fits analytical curves to the edit points of the data entry at index Indice and manages the
' forms that go with each fit type. GEN_Validate_Fit checks the data, then calls
' GEN_Initialisation_Avant_Fit to freeze every parameter at its last fitted value and
' GEN_LanceFeuille_Fit to close the open fit forms and open the one for Analytical_Type;
' GEN_CalculFit_Fit dispatches on the same type to a per-type fitter. Each fitter copies
' VAR_EditPoints into the record's FilePoints, builds 1-based guess, bound and workspace arrays,
' and pins each unfitted parameter by giving it equal lower and upper bounds. It then calls a
' native DLL routine and writes the results back, undoing any scaling. Two-dimensional arrays
' cross to native code through TransposeReOrderMatrix_Inv and come back through
' TransposeReOrderMatrix, and Option Compare Text makes every string comparison on type names
' ignore letter case.
Option Compare Text

Module GEN_Gestion_Fit
    ''' <summary>
    ''' All four spline routines, like every declaration in this module, take their arguments ByRef.
    ''' Callers pass element 1 of a 1-based array, which gives the native side the address of that
    ''' slot; it reads the following elements in order and never sees index 0. The wrappers
    ''' SplinesCalculDer_VB, SplinesCalculInt_VB and SPLINESCONFIT_VB below allocate the scratch
    ''' arrays these routines take.
    ''' </summary>
    Public Declare Sub SPLINESCONFIT Lib "dll\Splines.dll" (ByRef NDATA As Integer, ByRef Xdata As Double, ByRef YData As Double, ByRef Weight As Double, ByRef nXval As Integer, ByRef xVal As Double, ByRef nHard As Integer, ByRef Ider As Integer, ByRef Itype As Integer, ByRef BL As Double, ByRef BU As Double, ByRef Korder As Integer, ByRef XKnot As Double, ByRef nCoef As Integer, ByRef Coef As Double, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef H As Double, ByRef G As Double, ByRef a As Double, ByRef RHS As Double, ByRef WK As Double, ByRef IPERM As Integer, ByRef IWK As Integer, ByRef isev As Integer)
    Public Declare Sub SPLINESCALCULDER Lib "dll\Splines.dll" (ByRef der As Integer, ByRef X As Double, ByRef Korder As Integer, ByRef XKnot As Double, ByRef nCoef As Integer, ByRef Coef As Double, ByRef Y As Double, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef WK1 As Double, ByRef WK2 As Double, ByRef WK3 As Double, ByRef isev As Integer)
    Public Declare Sub SPLINESCALCULINT Lib "dll\Splines.dll" (ByRef a As Double, ByRef b As Double, ByRef Korder As Integer, ByRef XKnot As Double, ByRef nCoef As Integer, ByRef Coef As Double, ByRef Y As Double, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef TCOEF As Double, ByRef AJ As Double, ByRef DL As Double, ByRef DR As Double, ByRef isev As Integer)
    Public Declare Sub SPLINESPOLY Lib "dll\Splines.dll" (ByRef Korder As Integer, ByRef XKnot As Double, ByRef nCoef As Integer, ByRef BSCoef As Double, ByRef NPoly As Integer, ByRef PBreak As Double, ByRef PCoef As Double, ByRef isev As Integer)

    ''' <summary>
    ''' POWERFIT and the fitting routines declared after it share one argument pattern. They take
    ''' the data X and Y, point count M, parameter count n, guess, bound type, lower and upper
    ''' bounds, XSCALE and FSCALE, the integer and real option arrays, the result vector X, the
    ''' residuals FVEC, a Jacobian with leading dimension LDFJAC, work arrays and isev. The variants
    ''' with FVALUE take it as their first argument, and callers in this module treat isev &gt; 0 as
    ''' a failed fit.
    ''' </summary>
    Public Declare Sub POWERFIT Lib "dll\Optim.dll" (ByRef XPoints_max As Double, ByRef YPoints_max As Double, ByRef M As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef FSCALE As Double, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef X As Double, ByRef FVEC As Double, ByRef FJAC As Double, ByRef LDFJAC As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer)
    Public Declare Sub MODPOWERFIT Lib "dll\Optim.dll" (ByRef FVALUE As Double, ByRef XPoints_max As Double, ByRef YPoints_max As Double, ByRef M As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef FSCALE As Double, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef X As Double, ByRef FVEC As Double, ByRef FJAC As Double, ByRef LDFJAC As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer)
    Public Declare Sub PCLETPDFIT Lib "dll\Optim.dll" (ByRef FVALUE As Double, ByRef XPoints_max As Double, ByRef YPoints_max As Double, ByRef M As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef FSCALE As Double, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef X As Double, ByRef FVEC As Double, ByRef FJAC As Double, ByRef LDFJAC As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer)
    Public Declare Sub PCLETSDFIT Lib "dll\Optim.dll" (ByRef FVALUE As Double, ByRef XPoints_max As Double, ByRef YPoints_max As Double, ByRef M As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef FSCALE As Double, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef X As Double, ByRef FVEC As Double, ByRef FJAC As Double, ByRef LDFJAC As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer)
    Public Declare Sub PCLETIMFIT Lib "dll\Optim.dll" (ByRef FVALUE As Double, ByRef XPoints_max As Double, ByRef YPoints_max As Double, ByRef M As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef FSCALE As Double, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef X As Double, ByRef FVEC As Double, ByRef FJAC As Double, ByRef LDFJAC As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer)

    Public Declare Sub LETFIT Lib "dll\Optim.dll" (ByRef FVALUE As Double, ByRef XPoints_max As Double, ByRef YPoints_max As Double, ByRef M As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef FSCALE As Double, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef X As Double, ByRef FVEC As Double, ByRef FJAC As Double, ByRef LDFJAC As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer)

    ''' <summary>
    ''' LETCT and MODCT take a constraint code and a point count ahead of the data, then M
    ''' constraints (MEQUAL of them equalities), n parameters, explicit workspace lengths Lwk and
    ''' Liwk and an iteration limit. They return the parameters in X and a value in FVALUE.
    ''' </summary>
    Public Declare Sub LETCT Lib "dll\ModCT.dll" (ByRef CT_Code As Integer, ByRef NbPoints As Integer, ByRef XPoints_max As Double, ByRef YPoints_max As Double, ByRef M As Integer, ByRef MEQUAL As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef IPRINT As Integer, ByRef MAXITN As Integer, ByRef X As Double, ByRef FVALUE As Double, ByRef WK As Double, ByRef Lwk As Integer, ByRef IWK As Integer, ByRef Liwk As Integer, ByRef CONWK As Double, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer, ByRef Icode As Integer)
    Public Declare Sub MODCT Lib "dll\ModCT.dll" (ByRef CT_Code As Integer, ByRef NbPoints As Integer, ByRef XPoints_max As Double, ByRef YPoints_max As Double, ByRef M As Integer, ByRef MEQUAL As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef IPRINT As Integer, ByRef MAXITN As Integer, ByRef X As Double, ByRef FVALUE As Double, ByRef WK As Double, ByRef Lwk As Integer, ByRef IWK As Integer, ByRef Liwk As Integer, ByRef CONWK As Double, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer, ByRef Icode As Integer)
    Public Declare Sub OPTIMDIALOG Lib "dll\Dialog.dll" (ByRef IDO As Integer, ByRef M As Integer, ByRef MEQUAL As Integer, ByRef n As Integer, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef IPRINT As Integer, ByRef MAXITN As Integer, ByRef X As Double, ByRef FVALUE As Double, ByRef G As Double, ByRef DF As Double, ByRef DG As Double, ByRef LDDG As Integer, ByRef u As Double, ByRef c As Double, ByRef LDC As Integer, ByRef D As Double, ByRef ACC As Double, ByRef SCBOU As Double, ByRef MAXFUN As Integer, ByRef ACTIVE As Integer, ByRef MODE As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef CONWK As Double, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer, ByRef Itest As Integer)
    Public Declare Sub LOGXFIT Lib "dll\Optim.dll" (ByRef XPoints_max As Double, ByRef YPoints_max As Double, ByRef M As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef FSCALE As Double, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef X As Double, ByRef FVEC As Double, ByRef FJAC As Double, ByRef LDFJAC As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer)
    Public Declare Sub BIEXPFIT Lib "dll\Optim.dll" (ByRef XPoints_max As Double, ByRef YPoints_max As Double, ByRef M As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef FSCALE As Double, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef X As Double, ByRef FVEC As Double, ByRef FJAC As Double, ByRef LDFJAC As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer)

    Public Declare Sub PARABOLEFIT Lib "dll\Optim.dll" (ByRef XPoints_max As Double, ByRef YPoints_max As Double, ByRef M As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef FSCALE As Double, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef X As Double, ByRef FVEC As Double, ByRef FJAC As Double, ByRef LDFJAC As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer)
    Public Declare Sub PERMFIT Lib "dll\Optim.dll" (ByRef Y_adim As Double, ByRef MuQ_Adim As Double, ByRef Pm_Adim As Double, ByRef Reynolds As Double, ByRef M As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef FSCALE As Double, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef X As Double, ByRef FVEC As Double, ByRef FJAC As Double, ByRef LDFJAC As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer)


    'HYPERBOLICFIT est la version dll pour le fittage hyperbolique plutot que HyperbolicFit 
    Public Declare Sub HyperbolicFit Lib "dll\Optim.dll" Alias "HYPERBOLICFIT" (ByRef XPoints_max As Double, ByRef YPoints_max As Double, ByRef M As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef FSCALE As Double, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef X As Double, ByRef FVEC As Double, ByRef FJAC As Double, ByRef LDFJAC As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer, ByRef choix As Integer)


    'Remplacement par la version Dll
    Public Declare Sub LogbetaFit Lib "dll\Optim.dll" Alias "LOGBETAFIT" (ByRef XPoints_max As Double, ByRef YPoints_max As Double, ByRef M As Integer, ByRef n As Integer, ByRef XGUESS As Double, ByRef IBTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XSCALE As Double, ByRef FSCALE As Double, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef X As Double, ByRef FVEC As Double, ByRef FJAC As Double, ByRef LDFJAC As Integer, ByRef WK As Double, ByRef IWK As Integer, ByRef Nout1 As Integer, ByRef Nout2 As Integer, ByRef isev As Integer, ByRef choix As Integer, ByRef Wtchoix As Integer)


    Public Declare Sub BCNLSDIALOG Lib "dll\BCNLS_Dialog_dll.dll" (ByRef M As Integer, ByRef n As Integer, ByRef MCON As Integer, ByRef c As Double, ByRef LDC As Integer, ByRef BL As Double, ByRef BU As Double, ByRef IRTYPE As Integer, ByRef XLB As Double, ByRef XUB As Double, ByRef XGUESS As Double, ByRef X As Double, ByRef RNORM As Double, ByRef ISTAT As Integer, ByRef IPARAM As Integer, ByRef RPARAM As Double, ByRef F As Double, ByRef FJ As Double, ByRef LDFJ As Integer, ByRef IWORK As Integer, ByRef LIWORK As Integer, ByRef WORK As Double, ByRef LWORK As Integer, ByRef isev As Integer, ByRef Icode As Integer)

    Public Declare Sub INIT_DB2NLS_PARAM Lib "dll\BCNLS_Dialog_dll.dll" (ByRef IPARAM As Integer, ByRef RPARAM As Double)

    Public Sub ErreurFit_IMSL()
    End Sub

    ''' <summary>
    ''' Fits the five bi-exponential parameters of VAR_BiExpFit(Indice) with BIEXPFIT: Yo, Yinf,
    ''' Alpha, Tau1 and Tau2. Y values and the two Y-level guesses are divided by SCALE before the
    ''' call, and the fitted levels are multiplied by it afterwards, so the solver works on numbers
    ''' of order one. Runtime errors jump to SortieFonction, which restores the cursor and shows a
    ''' message only for error 453.
    ''' </summary>
    Public Sub GEN_CalculFit_BiExp()

        On Error GoTo SortieFonction
        'Errors from lib imsl
        'Message on first bad error from IMSL
        'IERCD = 35 : Internal unexpected error occured
        'NOUT = 36 : one of the input variable is out of range (check)
        'IERCD = 119 : at iteration, the matrix is singular. Try with different initial guess. *!*
        'IERCD = 130 : the badly scaled. So just requery X
        'IERCD = 139 : Residual's norm is larger than DB2NLS's FTOL
        '*!* : Try with different initial guess.

        If GEN_Definitions.Indice = 0 Then Exit Sub

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim NbData As Integer
        Dim nfit As Integer
        Dim Points_max As Integer

        Dim XPoints_max() As Double
        Dim YPoints_max() As Double

        Dim XGUESS() As Double
        Dim IBTYPE As Integer
        Dim XLB() As Double
        Dim XUB() As Double
        Dim XSCALE() As Double
        Dim FSCALE() As Double

        Dim Iparam() As Integer
        Dim Rparam() As Double

        Dim X() As Double
        Dim FVEC() As Double
        Dim FJAC(,) As Double
        Dim FjacBiexp(,) As Double

        Dim WK() As Double
        Dim IWK() As Integer

        Dim Nout1 As Integer
        Dim Nout2 As Integer

        Dim isev As Integer

        ' Every read and write below goes to the bi-exponential record of the current entry, and
        ' its FilePoints array is rebuilt on each call.
        With VAR_BiExpFit(Indice)

            ' nfit counts parameters here; every parameter array is sized 0 To nfit and used from
            ' index 1.
            nfit = 5
            Points_max = VAR_EditPoints(Indice).NbPoints
            If Points_max = 0 Then Exit Sub
            ' The X and Y buffers below are fixed at 0 To 10001, so the point count is capped
            ' before they are filled. Zero points returns at once, leaving the wait cursor set on
            ' entry.
            If Points_max > 10000 Then
                MsgBox(" nb of points for fit is limited to 10000")
                Exit Sub
            End If

            NbData = Points_max

            ' Only slots 1 To Points_max are filled; M = Points_max tells the native routine how
            ' many to read.
            ReDim XPoints_max(0 To 10001)
            ReDim YPoints_max(0 To 10001)
            ReDim XGUESS(0 To nfit)
            ReDim XLB(0 To nfit)
            ReDim XUB(0 To nfit)
            ReDim XSCALE(0 To nfit)
            ReDim FSCALE(0 To Points_max)

            ReDim Iparam(0 To 7)
            ReDim Rparam(0 To 7)

            ReDim X(0 To nfit)
            ReDim FVEC(0 To Points_max)

            ' FJAC has an unused row 0 and column 0. TransposeReOrderMatrix_Inv strips them and
            ' transposes the rest into a zero-based nfit by NbData block, and that block goes to
            ' the native routine with NbData as its leading dimension.
            ReDim FJAC(0 To NbData, 0 To nfit)
            ' The workspace holds 11 slots per parameter plus 3 per point. For example, 5
            ' parameters and 100 points give WK(0 To 354), of which slots 1 To 354 are passed.
            ReDim WK(0 To 11 * nfit + 3 * Points_max - 1)
            ReDim IWK(0 To 2 * nfit)

            'On cree un fichier intermediaire pour passer les XPoints et YPoints (pour avoir le meme max que IMSL
            ReDim .FilePoints(3, Points_max)
            .NbPoints = Points_max
            ' FilePoints rows: row 1 is the SI X passed through GEN_Calcul_XAdim, row 2 is the SI
            ' Y unchanged, and row 3 is 1. Row 3 is copied into FSCALE below.
            For Points As Integer = 1 To Points_max
                .FilePoints(1, Points) = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, Points))
                .FilePoints(2, Points) = (VAR_EditPoints(Indice).Values_SI(2, Points))
                .FilePoints(3, Points) = 1
            Next Points

            Dim SCALE As Double

            ' SCALE is the larger magnitude of the two initial Y levels. For example, Yo = -200
            ' and Yinf = 50 give SCALE = 200, so the guesses become -1 and 0.25. When both levels
            ' are zero, SCALE = 1 keeps the divisions defined.
            If Math.Abs(.Yo_Initial_SI) > Math.Abs(.Yinf_Initial_SI) Then SCALE = Math.Abs(.Yo_Initial_SI) Else SCALE = Math.Abs(.Yinf_Initial_SI)
            If SCALE = 0 Then SCALE = 1

            ' Copies the points into the 1-based solver buffers, dividing every Y by SCALE.
            For Points As Integer = 1 To Points_max
                XPoints_max(Points) = .FilePoints(1, Points)
                YPoints_max(Points) = .FilePoints(2, Points) / SCALE
                FSCALE(Points) = .FilePoints(3, Points)
            Next Points

            ' Guesses are placed in the order the fitted values come back in X: Yo, Yinf, Alpha,
            ' Tau1, Tau2.
            XGUESS(1) = .Yo_Initial_SI / SCALE
            XGUESS(2) = .Yinf_Initial_SI / SCALE
            XGUESS(3) = .Alpha_Initial_SI
            ' A time constant below 1e-10 is raised to 1e-10 in the record itself, so the stored
            ' initial value changes as well and a zero or negative guess never reaches the solver.
            If .Tau1_Initial_SI < 0.0000000001 Then .Tau1_Initial_SI = 0.0000000001
            XGUESS(4) = .Tau1_Initial_SI
            If .Tau2_Initial_SI < 0.0000000001 Then .Tau2_Initial_SI = 0.0000000001
            XGUESS(5) = .Tau2_Initial_SI

            ' Bound type 0 is passed together with the explicit XLB and XUB arrays filled just
            ' below.
            IBTYPE = 0

            'DIM XLB, XUB, XSCALE, FSCALE
            If .Yo_Fit Then
                ' A free parameter gets wide bounds (here 1e-30 to 1e30, in scaled units). A
                ' frozen one gets lower bound = upper bound = its guess, so the solver cannot move
                ' it. The same pattern repeats for every parameter in every fitter of this module.
                XLB(1) = 0.000000000000000000000000000001
                XUB(1) = 1000000000000000000000000000000.0#
            Else
                XLB(1) = XGUESS(1)
                XUB(1) = XGUESS(1)
            End If
            If .Yinf_Fit Then
                XLB(2) = 0.000000000000000000000000000001
                XUB(2) = 1000000000000000000000000000000.0#
            Else
                XLB(2) = XGUESS(2)
                XUB(2) = XGUESS(2)
            End If

            ' Alpha, when free, is kept between 0 and 1.
            If .Alpha_Fit Then
                XLB(3) = 0
                XUB(3) = 1
            Else
                XLB(3) = .Alpha_Initial_SI
                XUB(3) = .Alpha_Initial_SI
            End If
            If .Tau1_Fit Then
                XLB(4) = 0.000000000000000000000000000001
                XUB(4) = 1000000000000000000000000000000.0#
            Else
                XLB(4) = .Tau1_Initial_SI
                XUB(4) = .Tau1_Initial_SI
            End If
            If .Tau2_Fit Then
                XLB(5) = 0.000000000000000000000000000001
                XUB(5) = 1000000000000000000000000000000.0#
            Else
                XLB(5) = .Tau2_Initial_SI
                XUB(5) = .Tau2_Initial_SI
            End If

            ReDim FjacBiexp(0 To FJAC.GetLength(0) - 2, 0 To FJAC.GetLength(1) - 2)
            ' The function result replaces the ReDim: a zero-based, transposed copy of FJAC
            ' without its unused row and column. In that layout the NbData derivatives for each
            ' parameter are contiguous in memory.
            FjacBiexp = TransposeReOrderMatrix_Inv(FJAC)

            For Points As Integer = 1 To nfit
                XSCALE(Points) = 1
            Next Points

            ' Only Iparam(1) is set, to 0; the rest of Iparam and all of Rparam stay at their zero
            ' initial values.
            Iparam(1) = 0

            ' The Declare paths are relative (dll\Optim.dll and the others), so the current drive
            ' and directory are set to the application folder before the native call.
            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)


            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' The 1-based arrays are passed by element 1, and the zero-based FjacBiexp by element
            ' (0, 0). NbData is the Jacobian's leading dimension. The fitted values come back in
            ' X(1) to X(5).
            BIEXPFIT(XPoints_max(1), YPoints_max(1), Points_max, nfit, XGUESS(1), IBTYPE, XLB(1), XUB(1), XSCALE(1), FSCALE(1), Iparam(1), Rparam(1), X(1), FVEC(1), FjacBiexp(0, 0), NbData, WK(1), IWK(1), Nout1, Nout2, isev)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            ' Converts the Jacobian back to its 1-based NbData by nfit shape. FJAC is a local
            ' variable, so the converted matrix is not kept once the method returns.
            FJAC = TransposeReOrderMatrix(FjacBiexp)
            ' The Y levels are multiplied back by SCALE; Alpha and the two time constants were
            ' never scaled.
            .Yo_SI = X(1) * SCALE
            .Yinf_SI = X(2) * SCALE
            .Alpha_SI = X(3)
            .Tau1_SI = X(4)
            .Tau2_SI = X(5)

        End With

' Common exit: restores the default cursor on the normal path and on the handled errors.
WaituntilIamdone:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub

SortieFonction:

        ' Error 32755 goes straight to the common exit with no message. Error 453 names the
        ' missing library, and any other error falls through to the cursor reset silently.
        If Err.Number = 32755 Then GoTo WaituntilIamdone
        Select Case Err.Number
            Case 453
                MsgBox("error: file optim.dll not found in application\dll")
                GoTo WaituntilIamdone
        End Select

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub


    ''' <summary>
    ''' Runs the fitter that matches the entry's Analytical_Type. For modified power and LET it
    ''' picks the constrained variant when the record's CT_Constraints is set. Because of Option
    ''' Compare Text the case labels match whatever the letter case. Multi-step bi-exponential and
    ''' unknown types only restore the cursor.
    ''' </summary>
    Public Sub GEN_CalculFit_Fit()

        If Indice = 0 Then Exit Sub

        ' An empty type is stored back as 'linear' before dispatch, so such an entry is fitted,
        ' and stays, as linear.
        If VAR_InfoProperties(Indice).Analytical_Type = "" Then
            VAR_InfoProperties(Indice).Analytical_Type = "linear"
        End If

        Select Case VAR_InfoProperties(Indice).Analytical_Type

            Case Is = ""
                GEN_CalculFit_Linear()
            Case Is = "linear"
                GEN_CalculFit_Linear()
            Case Is = "splines"
                GEN_CalculFit_Splines()
            Case Is = "power"
                GEN_CalculFit_Power()
            Case Is = "modified Power"
                ' CT_Constraints routes the fit to the MODCT-based method instead of the bounded
                ' least-squares one.
                If VAR_ModPowerFit(Indice).CT_Constraints = True Then
                    GEN_CalculFit_ModPower_CT()
                Else
                    GEN_CalculFit_ModPower()
                End If
            Case Is = "LET", "Kr LET"
                ' LET and Kr LET share one record and one pair of fitters; CT_Constraints chooses
                ' LETCT over LETFIT.
                If VAR_LETFit(Indice).CT_Constraints = True Then
                    GEN_CalculFit_LET_CT()
                Else
                    GEN_CalculFit_LET()
                End If
            Case Is = "log(1-X/X)"
                GEN_CalculFit_LogX()
            Case Is = "bi-exponential"
                GEN_CalculFit_BiExp()
            Case Is = "biexp Multi-step"
                ' This type is matched case-insensitively and no fit is run for it here.
                GoTo Exitfunction
            Case Is = "parabolic"
                GEN_CalculFit_Parabole()
            Case Is = "modified hyperbolic"
                GEN_CalculFit_Hyperbolic()
            Case Is = "log(X^Beta)"
                GEN_CalculFit_LogBeta()
            Case Is = "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                GEN_CalculInterpol_CubicSplines()
            Case Is = "Pc LET"
                GEN_CalculFit_PcLET()
            Case Else
                GoTo Exitfunction

        End Select

Exitfunction:

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default


    End Sub

    ''' <summary>
    ''' Fits VAR_Pc_LETFit(Indice) with one of three native routines, chosen by LET_Type. Primary
    ''' drainage has 5 parameters; imbibition and secondary drainage have 9. Inconsistent initial
    ''' pressures make the method return before any array is built, and only points with X above
    ''' zero are fitted. The fitted values are written back to the *_SI fields, and isev &gt; 0 is
    ''' reported afterwards.
    ''' </summary>
    Public Sub GEN_CalculFit_PcLET()

        If Indice = 0 Then Exit Sub

        'Errors from lib imsl
        'Message on first bad error from IMSL
        'IERCD = 35 : Internal unexpected error occured
        'NOUT = 36 : one of the input variable is out of range (check)
        'IERCD = 119 : at iteration, the matrix is singular. Try with different initial guess. *!*
        'IERCD = 130 : the badly scaled. So just requery X
        'IERCD = 139 : Residual's norm is larger than DB2NLS's FTOL
        '*!* : Try with different initial guess.

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim Initial_Nb As Integer

        Dim NbData As Integer
        Dim Npret As Integer
        Dim nfit As Integer
        Dim ntheta As Integer

        Dim Points As Integer
        Dim k As Integer
        Dim Nb_Valeur_positive As Integer

        Dim XPoints() As Double
        Dim YPoints() As Double
        Dim Theta(), Theta_Low(), Theta_Up(), Theta_Initial_SI() As Double
        Dim XGUESS(), XLB(), XUB(), XSCALE(), FSCALE() As Double
        Dim IBTYPE As Integer

        Dim Iparam() As Integer
        Dim Rparam() As Double

        Dim FVECCurrent(), FJAC(,), FjacPcLET(,) As Double

        Dim WK() As Double
        Dim IWK() As Integer

        Dim RNORM As Double
        Dim Nout1 As Integer
        Dim Nout2 As Integer

        Dim isev As Integer

        With VAR_Pc_LETFit(Indice)

            'Check conditions
            Select Case .LET_Type
                ' Primary drainage needs Pmax >= Pt >= 0 in the initial values; otherwise nothing
                ' is fitted and no message is shown.
                Case Is = "primary_drainage"
                    Initial_Nb = 5
                    If .Pmax_Initial_SI < .Pt_Initial_SI Then
                        Exit Sub
                    End If
                    If .Pmax_Initial_SI < 0 Then
                        Exit Sub
                    End If
                    If .Pt_Initial_SI < 0 Then
                        Exit Sub
                    End If
                ' Imbibition needs Pmax >= 0, a strictly negative Pmin and Pt <= 0.
                Case Is = "imbibition"
                    Initial_Nb = 9
                    If .Pmax_Initial_SI < 0 Then
                        Exit Sub
                    End If

                    If .Pmin_Initial_SI >= 0 Then
                        Exit Sub
                    End If
                    If .Pt_Initial_SI > 0 Then
                        Exit Sub
                    End If
                ' Secondary drainage needs Pmax >= Pt >= 0 and Pmin <= 0.
                Case Is = "secondary_drainage"
                    Initial_Nb = 9
                    If .Pmax_Initial_SI < .Pt_Initial_SI Then
                        Exit Sub
                    End If

                    If .Pmax_Initial_SI < 0 Then
                        Exit Sub
                    End If
                    If .Pt_Initial_SI < 0 Then
                        Exit Sub
                    End If
                    If .Pmin_Initial_SI > 0 Then
                        Exit Sub
                    End If
            End Select

            ' Same point cap as the other fitters: more than 9999 edit points is refused.
            Points = VAR_EditPoints(Indice).NbPoints
            If VAR_EditPoints(Indice).NbPoints = 0 Then Exit Sub
            If VAR_EditPoints(Indice).NbPoints > 9999 Then
                MsgBox(" nb of points for fit is limited to 10000")
                Exit Sub
            End If

            ' The record's FilePoints is rebuilt from the edit points with the same three rows as
            ' in GEN_CalculFit_BiExp.
            .NbPoints = VAR_EditPoints(Indice).NbPoints
            ReDim .FilePoints(3, .NbPoints)
            For Points = 1 To .NbPoints
                .FilePoints(1, Points) = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, Points))
                .FilePoints(2, Points) = (VAR_EditPoints(Indice).Values_SI(2, Points))
                .FilePoints(3, Points) = 1
            Next Points

            ' Fixed X and Y buffers; only slots 1 up to the kept point count are filled.
            ReDim XPoints(0 To 10001)
            ReDim YPoints(0 To 10001)

            'Value positive only
            Points = 0
            ' Points with X at or below zero are dropped, and Points ends as the kept count.
            ' FSCALE grows by one slot per kept point, so it ends sized 0 To Points. For example,
            ' X = 0, 0.2, 0.5 keeps two points, with XPoints(1) = 0.2.
            For k = 1 To .NbPoints
                If .FilePoints(1, k) > 0 Then
                    Points = Points + 1
                    XPoints(Points) = .FilePoints(1, k)
                    YPoints(Points) = .FilePoints(2, k)
                    ReDim Preserve FSCALE(0 To Points)
                    FSCALE(Points) = .FilePoints(3, k)
                End If
            Next k

            ' If every X is at or below zero there is nothing to fit, so the method returns.
            If Points = 0 Then Exit Sub
            Nb_Valeur_positive = Points

            ReDim XGUESS(0 To Initial_Nb)
            ReDim XLB(0 To Initial_Nb)
            ReDim XUB(0 To Initial_Nb)
            ReDim XSCALE(0 To Initial_Nb)
            ReDim Iparam(0 To 7)
            ReDim Rparam(0 To 7)
            ReDim Theta_Initial_SI(0 To Initial_Nb)

            ReDim FVECCurrent(0 To Points)
            ' The Jacobian has one row per kept point and one column per parameter, each plus the
            ' unused index 0.
            ReDim FJAC(0 To Nb_Valeur_positive, 0 To Initial_Nb)
            ' Workspace of 11 per parameter plus 3 per kept point. For example, 9 parameters and
            ' 50 points give WK(0 To 248).
            ReDim WK(0 To 11 * Initial_Nb + 3 * Points - 1)
            ReDim IWK(0 To 2 * Initial_Nb)


            ' The fitted values come back in Theta_Initial_SI in this same order, as the
            ' write-back after the call shows.
            Select Case .LET_Type

                Case Is = "primary_drainage" '# L_F , E_F , T, Pmax, Ptrans
                    XGUESS(1) = .Forced_L_Initial_SI
                    XGUESS(2) = .Forced_E_Initial_SI
                    XGUESS(3) = .Forced_T_Initial_SI
                    XGUESS(4) = .Pmax_Initial_SI
                    XGUESS(5) = .Pt_Initial_SI

                Case Is = "imbibition" '# L_F , E_F , T, Pmax, Ptrans, L_sp, E_sp, T_sp, Pmin
                    XGUESS(1) = .Forced_L_Initial_SI
                    XGUESS(2) = .Forced_E_Initial_SI
                    XGUESS(3) = .Forced_T_Initial_SI
                    XGUESS(4) = .Pmax_Initial_SI
                    XGUESS(5) = .Pt_Initial_SI
                    XGUESS(6) = .Spontaneous_L_Initial_SI
                    XGUESS(7) = .Spontaneous_E_Initial_SI
                    XGUESS(8) = .Spontaneous_T_Initial_SI
                    XGUESS(9) = .Pmin_Initial_SI

                Case Is = "secondary_drainage" '# L_F , E_F , T, Pmax, Ptrans, L_sp, E_sp, T_sp, Pmin
                    XGUESS(1) = .Forced_L_Initial_SI
                    XGUESS(2) = .Forced_E_Initial_SI
                    XGUESS(3) = .Forced_T_Initial_SI
                    XGUESS(4) = .Pmax_Initial_SI
                    XGUESS(5) = .Pt_Initial_SI
                    XGUESS(6) = .Spontaneous_L_Initial_SI
                    XGUESS(7) = .Spontaneous_E_Initial_SI
                    XGUESS(8) = .Spontaneous_T_Initial_SI
                    XGUESS(9) = .Pmin_Initial_SI

            End Select

            IBTYPE = 0

            'DIM XLB, XUB, XSCALE, FSCALE
            If .Forced_L_Fit Then
                ' Shape parameters L, E and T, when free, are bounded to 0.001..100; Pmax and Pt
                ' to the positive range 1e-30..1e30.
                XLB(1) = 0.001
                XUB(1) = 100.0#
            Else
                XLB(1) = .Forced_L_Initial_SI
                XUB(1) = .Forced_L_Initial_SI
            End If

            If .Forced_E_Fit Then
                XLB(2) = 0.001
                XUB(2) = 100.0#
            Else
                XLB(2) = .Forced_E_Initial_SI
                XUB(2) = .Forced_E_Initial_SI
            End If

            If .Forced_T_Fit Then
                XLB(3) = 0.001
                XUB(3) = 100.0#
            Else
                XLB(3) = .Forced_T_Initial_SI
                XUB(3) = .Forced_T_Initial_SI
            End If

            ' For imbibition these Pt bounds are replaced further down.
            If .Pmax_Fit Then
                XLB(4) = 0.000000000000000000000000000001
                XUB(4) = 1000000000000000000000000000000.0#
            Else
                XLB(4) = .Pmax_Initial_SI
                XUB(4) = .Pmax_Initial_SI
            End If

            If .Pt_Fit Then
                XLB(5) = 0.000000000000000000000000000001
                XUB(5) = 1000000000000000000000000000000.0#
            Else
                XLB(5) = .Pt_Initial_SI
                XUB(5) = .Pt_Initial_SI
            End If

            ' Imbibition frees the spontaneous L, E and T on the same 0.001..100 range and keeps a
            ' free Pmin negative. It also overrides the Pt bounds set above, so a free Pt is
            ' negative too, matching the Pt <= 0 check at the top.
            If .LET_Type = "imbibition" Then

                If .Spontaneous_L_Fit Then
                    XLB(6) = 0.001
                    XUB(6) = 100.0#
                Else
                    XLB(6) = .Spontaneous_L_Initial_SI
                    XUB(6) = .Spontaneous_L_Initial_SI
                End If
                If .Spontaneous_E_Fit Then
                    XLB(7) = 0.001
                    XUB(7) = 100.0#
                Else
                    XLB(7) = .Spontaneous_E_Initial_SI
                    XUB(7) = .Spontaneous_E_Initial_SI
                End If

                If .Spontaneous_T_Fit Then
                    XLB(8) = 0.001
                    XUB(8) = 100.0#
                Else
                    XLB(8) = .Spontaneous_T_Initial_SI
                    XUB(8) = .Spontaneous_T_Initial_SI
                End If

                If .Pmin_Fit Then
                    XLB(9) = -1000000000000000000000000000000.0#
                    XUB(9) = -0.000000000000000000000000000001
                Else
                    XLB(9) = .Pmin_Initial_SI
                    XUB(9) = .Pmin_Initial_SI
                End If

                If .Pt_Fit Then
                    XLB(5) = -1000000000000000000000000000000.0#
                    XUB(5) = -0.000000000000000000000000000001
                Else
                    XLB(5) = .Pt_Initial_SI
                    XUB(5) = .Pt_Initial_SI
                End If

            End If

            ' Secondary drainage bounds the same extra parameters but keeps the positive Pt range
            ' set above; a free Pmin is kept negative.
            If .LET_Type = "secondary_drainage" Then

                If .Spontaneous_L_Fit Then
                    XLB(6) = 0.001
                    XUB(6) = 100.0#
                Else
                    XLB(6) = .Spontaneous_L_Initial_SI
                    XUB(6) = .Spontaneous_L_Initial_SI
                End If
                If .Spontaneous_E_Fit Then
                    XLB(7) = 0.001
                    XUB(7) = 100.0#
                Else
                    XLB(7) = .Spontaneous_E_Initial_SI
                    XUB(7) = .Spontaneous_E_Initial_SI
                End If
                If .Spontaneous_T_Fit Then
                    XLB(8) = 0.001
                    XUB(8) = 100.0#
                Else
                    XLB(8) = .Spontaneous_T_Initial_SI
                    XUB(8) = .Spontaneous_T_Initial_SI
                End If
                If .Pmin_Fit Then
                    XLB(9) = -1000000000000000000000000000000.0#
                    XUB(9) = -0.000000000000000000000000000001
                Else
                    XLB(9) = .Pmin_Initial_SI
                    XUB(9) = .Pmin_Initial_SI
                End If
            End If

            For k = 1 To Initial_Nb
                XSCALE(k) = 1
            Next k

            ' Iparam and Rparam are otherwise left at zero, as in the other fitters.
            Iparam(1) = 0

            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)

            ReDim FjacPcLET(0 To FJAC.GetLength(0) - 2, 0 To FJAC.GetLength(1) - 2)
            ' The Jacobian goes to native code as a zero-based, transposed block with one
            ' contiguous run of derivatives per parameter. Nb_Valeur_positive is passed as its
            ' leading dimension.
            FjacPcLET = TransposeReOrderMatrix_Inv(FJAC)


            ' The routine is chosen by LET_Type again. RNORM receives the FVALUE output ahead of
            ' the data arrays, and the fitted parameters land in Theta_Initial_SI rather than in
            ' XGUESS.
            Select Case .LET_Type
                Case Is = "primary_drainage" '# L_F , E_F , T, Pmax, Ptrans
                    PCLETPDFIT(RNORM, XPoints(1), YPoints(1), Points, Initial_Nb, XGUESS(1), IBTYPE, XLB(1), XUB(1), XSCALE(1), FSCALE(1), Iparam(1), Rparam(1), Theta_Initial_SI(1), FVECCurrent(1), FjacPcLET(0, 0), Nb_Valeur_positive, WK(1), IWK(1), Nout1, Nout2, isev)
                Case Is = "imbibition" '# L_F , E_F , T, Pmax, Ptrans, L_sp, E_sp, T_sp, Pmin
                    PCLETIMFIT(RNORM, XPoints(1), YPoints(1), Points, Initial_Nb, XGUESS(1), IBTYPE, XLB(1), XUB(1), XSCALE(1), FSCALE(1), Iparam(1), Rparam(1), Theta_Initial_SI(1), FVECCurrent(1), FjacPcLET(0, 0), Nb_Valeur_positive, WK(1), IWK(1), Nout1, Nout2, isev)
                Case Is = "secondary_drainage" '# L_F , E_F , T, Pmax, Ptrans, L_sp, E_sp, T_sp, Pmin
                    PCLETSDFIT(RNORM, XPoints(1), YPoints(1), Points, Initial_Nb, XGUESS(1), IBTYPE, XLB(1), XUB(1), XSCALE(1), FSCALE(1), Iparam(1), Rparam(1), Theta_Initial_SI(1), FVECCurrent(1), FjacPcLET(0, 0), Nb_Valeur_positive, WK(1), IWK(1), Nout1, Nout2, isev)
            End Select

            FJAC = TransposeReOrderMatrix(FjacPcLET)

            ' The first five values exist for all three types. Indices 6 to 9 are read only for
            ' the nine-parameter types, where Initial_Nb made room for them.
            .Forced_L_SI = Theta_Initial_SI(1)
            .Forced_E_SI = Theta_Initial_SI(2)
            .Forced_T_SI = Theta_Initial_SI(3)
            .Pmax_SI = Theta_Initial_SI(4)
            .Pt_SI = Theta_Initial_SI(5)
            If .LET_Type = "imbibition" Or .LET_Type = "secondary_drainage" Then
                .Spontaneous_L_SI = Theta_Initial_SI(6)
                .Spontaneous_E_SI = Theta_Initial_SI(7)
                .Spontaneous_T_SI = Theta_Initial_SI(8)
                .Pmin_SI = Theta_Initial_SI(9)
            End If

            ' When a fit error is reported, fewer than Initial_Nb + 1 points gives a specific
            ' message: under 6 for primary drainage, under 10 for the nine-parameter types. The
            ' count compared is the record's total NbPoints, including points dropped for X <= 0.
            If isev > 0 Then
                If VAR_Pc_LETFit(Indice).NbPoints < Initial_Nb + 1 Then
                    MsgBox("Fit impossible if number of points is under " & CStr(Initial_Nb + 1))
                Else
                    ErreurFit_IMSL()
                End If
            End If
        End With

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Fits a, b, c and Alpha of VAR_HyperbolicFit(Indice) with the native HyperbolicFit. First it
    ''' seeds a, b and c from an exact hyperbola through three points when that solve works. With
    ''' fewer than 3 points, or exactly 3 points and a successful three-point solve, the result is
    ''' taken directly and no native fit runs. The solver sees c divided by DeltaX_SI^Alpha and a
    ''' through GEN_Calcul_XAdim, undone on return. On Error Resume Next lets execution continue
    ''' past any failing statement.
    ''' </summary>
    Public Sub GEN_CalculFit_Hyperbolic()

        ' VB VERSION

        ' Fit ajustant X,Y
        ' Determination d un eventuel FIT echangeant X et Y

        Dim InitialHyperbolicFit(0 To 3) As Double


        Dim SUCCES As Boolean
        Dim Npret, nfit, ntheta, Points As Integer

        Dim k As Integer
        Dim NbrePtsDef, Initial_Nb As Integer
        Dim X07 As Integer
        Dim Calculation As Boolean

        Dim XPoints(), YPoints() As Double
        Dim Theta(), Theta_Low() As Double
        Dim Theta_Up(), Theta_Initial_SI() As Double
        Dim X_it() As Double
        Dim XLB(), XUB(), XSCALE(), FSCALE() As Double
        Dim Iparam() As Integer
        Dim Rparam() As Double

        Dim FVECCurrent(), FJAC(,), FjacHyper(,) As Double

        Dim WK() As Double
        Dim IWK() As Integer

        Dim P1 As Integer
        Dim P2 As Integer
        Dim Ialyse As Integer
        Dim w As Double
        Dim X_Step As Integer
        Dim X_Increment As Double
        Dim Dim_Y As Double
        Dim YPoints_sred, dYPoints, Faktor, dX As Double
        Dim Korr As Integer
        Dim Xp(), Yp(), ep(), dep(), Wt(), dWt() As Double
        Dim jacover, Ymoy As Double
        Dim Nb_Valeur_positive As Integer

        Dim RNORM As Double
        Dim Nout1 As Integer
        Dim Nout2 As Integer

        Dim isev As Integer

        On Error Resume Next

        If Indice = 0 Then Exit Sub

        With VAR_HyperbolicFit(Indice)

            ' With every parameter frozen there is nothing to fit, and the record is left
            ' unchanged.
            If .a_Fit = False And .b_Fit = False And .c_Fit = False And .Alpha_Fit = False Then
                Exit Sub
            End If

            Initial_Nb = 4

            NbrePtsDef = VAR_EditPoints(Indice).NbPoints
            If VAR_EditPoints(Indice).NbPoints = 0 Then Exit Sub
            If NbrePtsDef > 9999 Then
                MsgBox(" nb of points for fit is limited to 10000")
                Exit Sub
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' nfit is the point count here: it gives the Jacobian's row count and its leading
            ' dimension, unlike the other fitters, where nfit counts parameters.
            nfit = NbrePtsDef
            ReDim XPoints(0 To 10001)
            ReDim YPoints(0 To 10001)
            ReDim Theta_Initial_SI(0 To Initial_Nb)
            ReDim XLB(0 To Initial_Nb)
            ReDim XUB(0 To Initial_Nb)
            ReDim XSCALE(0 To Initial_Nb)
            ' FSCALE and FVECCurrent are sized from the point count, because every point is kept
            ' in this fit.
            ReDim FSCALE(0 To NbrePtsDef)
            ReDim Iparam(0 To 7)
            ReDim Rparam(0 To 7)
            ReDim X_it(0 To Initial_Nb)
            ReDim FVECCurrent(0 To NbrePtsDef)
            ReDim FJAC(0 To nfit, 0 To Initial_Nb)
            ReDim WK(0 To 11 * Initial_Nb + 3 * NbrePtsDef - 1)
            ReDim IWK(0 To 2 * Initial_Nb)

            ReDim .FilePoints(3, NbrePtsDef)
            .NbPoints = NbrePtsDef
            For Points = 1 To NbrePtsDef
                .FilePoints(1, Points) = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, Points))
                .FilePoints(2, Points) = (VAR_EditPoints(Indice).Values_SI(2, Points))
                .FilePoints(3, Points) = 1
            Next Points

            ' No X filter here: points with X <= 0 are passed as well.
            For Points = 1 To NbrePtsDef
                XPoints(Points) = .FilePoints(1, Points)
                YPoints(Points) = .FilePoints(2, Points)
                FSCALE(Points) = .FilePoints(3, Points)
            Next Points

            ' The X span comes from VAR_InfoProperties, not from the points. A span under 1e-10 is
            ' replaced by 1, so the division by DeltaX_SI^Alpha below never divides by zero.
            Dim X_sup_SI, X_inf_SI, DeltaX_SI As Double
            X_inf_SI = VAR_InfoProperties(Indice).LowerX_Values_SI
            X_sup_SI = VAR_InfoProperties(Indice).LargerX_Values_SI
            DeltaX_SI = X_sup_SI - X_inf_SI
            If DeltaX_SI < 0.0000000001 Then DeltaX_SI = 1.0#

            ' CInt(True) is -1 in Visual Basic, so Korr is 2 when Alpha is fitted and 1 when it is
            ' frozen. It goes to the native call as choix.
            Korr = 1 - CInt(VAR_HyperbolicFit(Indice).Alpha_Fit)

            Theta_Initial_SI(1) = GEN_Calcul_XAdim(VAR_HyperbolicFit(Indice).a_SI)
            Theta_Initial_SI(2) = VAR_HyperbolicFit(Indice).b_SI
            ' For example, c_SI = 0.1, Alpha_SI = 2 and DeltaX_SI = 0.5 give 0.1 / 0.25 = 0.4 as
            ' the scaled guess for c.
            Theta_Initial_SI(3) = (VAR_HyperbolicFit(Indice).c_SI) / (DeltaX_SI ^ VAR_HyperbolicFit(Indice).Alpha_SI)
            Theta_Initial_SI(4) = VAR_HyperbolicFit(Indice).Alpha_SI

            ' With fewer than 3 points the result is the straight line through the first and last
            ' points, stored as a = 0, b = intercept, c = slope and Alpha = -1; the native fit is
            ' skipped. For example, (0,1) and (1,3) give slope 2 and intercept 3 - 2*1 = 1.
            If NbrePtsDef < 3 Then
                X_it(1) = 0
                X_it(3) = (YPoints(NbrePtsDef) - YPoints(1)) / (XPoints(NbrePtsDef) - XPoints(1))
                X_it(2) = YPoints(NbrePtsDef) - X_it(3) * XPoints(NbrePtsDef)
                X_it(4) = (-1)
                GoTo ende
            Else
                ' X07 is the middle index for the three-point solve. For example, 9 points give
                ' Int(4.5) = 4; exactly 3 points use 2.
                If NbrePtsDef > 3 Then
                    X07 = Int(0.5 * NbrePtsDef)
                Else
                    X07 = 2
                End If

                'no Smooth X data points
                '***********************

                For Points = 1 To 3
                    ' The three-point solver starts from copies of the current a, b and c, so
                    ' Theta_Initial_SI is only changed on purpose below.
                    InitialHyperbolicFit(Points) = Theta_Initial_SI(Points)
                Next Points

                'name: PreHyperbolic1, PreHyperbolic2 and HyperbolicFit are three names for the same fit

                GEN_CalculFit_PreHyperbolic(XPoints(1), XPoints(X07), XPoints(NbrePtsDef), YPoints(1), YPoints(X07), YPoints(NbrePtsDef), InitialHyperbolicFit(1), InitialHyperbolicFit(2), InitialHyperbolicFit(3), VAR_HyperbolicFit(Indice).a_Fit, VAR_HyperbolicFit(Indice).b_Fit, VAR_HyperbolicFit(Indice).c_Fit, Calculation)
                ' With more than 3 points, the three-point result only seeds the guesses of the
                ' free parameters. With exactly 3 it becomes the answer, with Alpha 1, and the
                ' native fit is skipped.
                If Calculation = True Then
                    If NbrePtsDef > 3 Then
                        If VAR_HyperbolicFit(Indice).a_Fit Then Theta_Initial_SI(1) = InitialHyperbolicFit(1)
                        If VAR_HyperbolicFit(Indice).b_Fit Then Theta_Initial_SI(2) = InitialHyperbolicFit(2)
                        If VAR_HyperbolicFit(Indice).c_Fit Then Theta_Initial_SI(3) = InitialHyperbolicFit(3)
                    Else
                        For Points = 1 To 3
                            X_it(Points) = InitialHyperbolicFit(Points)
                        Next Points
                        X_it(4) = (1)
                        GoTo ende
                    End If
                End If
                ' Guards against an all-zero start: a zero sum of a, b and c sets c to 1e-10, and
                ' a zero Alpha becomes 1.
                If Theta_Initial_SI(1) + Theta_Initial_SI(2) + Theta_Initial_SI(3) = 0 Then Theta_Initial_SI(3) = 0.0000000001
                If Theta_Initial_SI(4) = 0 Then Theta_Initial_SI(4) = 1

                ' Ialyse is the bound type passed to the native routine, 0 here as in the other
                ' fitters.
                Ialyse = 0

                ' Free a, b and c may take either sign within ±1e30.
                If VAR_HyperbolicFit(Indice).a_Fit Then
                    XLB(1) = -1000000000000000000000000000000.0#
                    XUB(1) = 1000000000000000000000000000000.0#
                Else
                    XLB(1) = Theta_Initial_SI(1)
                    XUB(1) = Theta_Initial_SI(1)
                End If

                If VAR_HyperbolicFit(Indice).b_Fit Then
                    XLB(2) = -1000000000000000000000000000000.0#
                    XUB(2) = 1000000000000000000000000000000.0#
                Else
                    XLB(2) = Theta_Initial_SI(2)
                    XUB(2) = Theta_Initial_SI(2)
                End If

                If VAR_HyperbolicFit(Indice).c_Fit Then
                    XLB(3) = -1000000000000000000000000000000.0#
                    XUB(3) = 1000000000000000000000000000000.0#
                Else
                    XLB(3) = Theta_Initial_SI(3)
                    XUB(3) = Theta_Initial_SI(3)
                End If

                ' A free Alpha stays within 0..100.
                If VAR_HyperbolicFit(Indice).Alpha_Fit Then
                    XLB(4) = 0
                    XUB(4) = 100
                Else
                    XLB(4) = Theta_Initial_SI(4)
                    XUB(4) = Theta_Initial_SI(4)
                End If

                For k = 1 To Initial_Nb
                    XSCALE(k) = 1
                Next k

                Iparam(1) = 0

                ChDrive(My.Application.Info.DirectoryPath)
                ChDir(My.Application.Info.DirectoryPath)

                'you must redimmension fjac(m,n)
                ReDim FjacHyper(0 To FJAC.GetLength(0) - 2, 0 To FJAC.GetLength(1) - 2)
                ' The Jacobian is converted to the zero-based transposed layout, one contiguous
                ' run of nfit point derivatives per parameter.
                FjacHyper = TransposeReOrderMatrix_Inv(FJAC)

                ' Ialyse is the bound type, nfit the Jacobian's leading dimension and Korr the
                ' choix flag; the fitted values land in X_it.
                HyperbolicFit(XPoints(1), YPoints(1), NbrePtsDef, Initial_Nb, Theta_Initial_SI(1), Ialyse, XLB(1), XUB(1), XSCALE(1), FSCALE(1), Iparam(1), Rparam(1), X_it(1), FVECCurrent(1), FjacHyper(0, 0), nfit, WK(1), IWK(1), Nout1, Nout2, isev, Korr)

                ' Restores the 1-based Jacobian shape; FJAC is local and is discarded when the
                ' method ends.
                FJAC = TransposeReOrderMatrix(FjacHyper)
            End If
' Only parameters marked free are written back, so frozen ones keep their stored values on every
' path. c is unscaled with the fitted Alpha: X_it(3) = 0.4 and X_it(4) = 2 with DeltaX_SI 0.5 give
' 0.1.
ende:

            If VAR_HyperbolicFit(Indice).a_Fit Then VAR_HyperbolicFit(Indice).a_SI = GEN_Calcul_XReal(X_it(1))
            If VAR_HyperbolicFit(Indice).b_Fit Then VAR_HyperbolicFit(Indice).b_SI = X_it(2)
            If VAR_HyperbolicFit(Indice).c_Fit Then VAR_HyperbolicFit(Indice).c_SI = X_it(3) * DeltaX_SI ^ X_it(4)

            If VAR_HyperbolicFit(Indice).Alpha_Fit Then VAR_HyperbolicFit(Indice).Alpha_SI = X_it(4)

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End With

    End Sub

    ''' <summary>
    ''' Builds an exact piecewise-linear interpolant of the edit points as an order-2 B-spline in
    ''' VAR_SplinesFit_Linear(Indice), with no native call. Each point's Y becomes one coefficient,
    ''' and the X values passed through GEN_Calcul_XAdim become the knots. The end knots are then
    ''' forced to 0, 0 and 1, 1, which overwrites the first and last X. For example, X = 0, 0.3,
    ''' 0.7, 1 give knots 0, 0, 0.3, 0.7, 1, 1 and four coefficients.
    ''' </summary>
    Public Sub GEN_CalculFit_Linear()
        If Indice = 0 Then Exit Sub
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim k As Integer
        Dim Length As Double
        With VAR_SplinesFit_Linear(Indice)

            Length = VAR_EditPoints(Indice).LargerX_Values_SI - VAR_EditPoints(Indice).LowerX_Values_SI
            .Korder = 2
            .Degree = 1
            .NbCoef = VAR_EditPoints(Indice).NbPoints
            If VAR_EditPoints(Indice).NbPoints = 0 Then Exit Sub
            ' An order-2 spline with n coefficients takes n + 2 knots.
            .NbNoeuds = .NbCoef + .Korder


            ReDim .Coef(0 To .NbCoef)
            ReDim .XNoeuds(0 To .NbNoeuds)

            ' Point k's X goes to knot slot k + 1; slots 2 and NbCoef + 1 are overwritten just
            ' below.
            For k = 1 To .NbCoef
                .XNoeuds(k + 1) = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, k))
                .Coef(k) = VAR_EditPoints(Indice).Values_SI(2, k)
            Next k

            ' With the end knots doubled at 0 and 1, the spline starts at Coef(1) and ends at
            ' Coef(NbCoef).
            .XNoeuds(1) = 0
            .XNoeuds(2) = 0
            .XNoeuds(.NbCoef + 1) = 1
            .XNoeuds(.NbCoef + 2) = 1

        End With
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Fits VAR_LogBetaFit(Indice) with LogbetaFit in one of three forms picked by Threshold.
    ''' Threshold at Smax or at Smin uses 4 parameters (Smin, Smax, a Po value, Pt); no threshold
    ''' uses 5 (Smin, Smax, Po, beta, So). X is used in SI units without GEN_Calcul_XAdim, and Y is
    ''' divided by its largest magnitude. The Smin and Smax guesses and bounds are pushed just
    ''' outside the first and last X. The fitted Smin and Smax also become the entry's X range in
    ''' VAR_InfoProperties.
    ''' </summary>
    Public Sub GEN_CalculFit_LogBeta()

        If Indice = 0 Then Exit Sub

        'Errors from lib imsl
        'Message on first bad error from IMSL
        'IERCD = 35 : Internal unexpected error occured
        'NOUT = 36 : one of the input variable is out of range (check)
        'IERCD = 119 : at iteration, the matrix is singular. Try with different initial guess. *!*
        'IERCD = 130 : the badly scaled. So just requery X
        'IERCD = 139 : Residual's norm is larger than DB2NLS's FTOL
        '*!* : Try with different initial guess.

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim Initial_Nb As Integer

        Dim NbData As Integer
        Dim Npret As Integer
        Dim nfit As Integer
        Dim ntheta As Integer

        Dim Points As Integer
        Dim k As Integer
        Dim Nb_Valeur_positive As Integer
        Dim Ialyse As Integer

        Dim XPoints() As Double
        Dim YPoints() As Double
        Dim Theta(), Theta_Low(), Theta_Up(), Theta_Initial_SI() As Double
        Dim XGUESS(), XLB(), XUB(), XSCALE(), FSCALE() As Double

        Dim Iparam() As Integer
        Dim Rparam() As Double

        Dim FVECCurrent(), FJAC(,), FjacLogBeta(,) As Double

        Dim WK() As Double
        Dim IWK() As Integer

        Dim RNORM As Double
        Dim Nout1 As Integer
        Dim Nout2 As Integer

        Dim isev As Integer

        Dim typ_ecart As Integer
        Dim SMAX As Double
        Dim SMIN As Double
        Dim NbPoints As Double

        Dim Poo As Double
        Dim Alpha As Double
        Dim LogMaxi As Double
        Dim LogMini As Double
        Dim BetaMax As Double

        Dim PoPoo As Double

        Dim Tecart As Integer

        Dim weight As Integer

        ' weight goes to the native routine as Wtchoix, and typ_ecart (1, 2 or 3 from the
        ' Threshold case) as choix.
        weight = VAR_LogBetaFit(Indice).Weight
        Select Case VAR_LogBetaFit(Indice).Threshold
            Case Is = "threshold_Smax"
                Initial_Nb = 4
                typ_ecart = 1
            Case Is = "threshold_Smin"
                Initial_Nb = 4
                typ_ecart = 2
            Case Is = "nothreshold"
                Initial_Nb = 5
                typ_ecart = 3
        End Select

        ' Same 9999-point cap as the other fitters.
        Points = VAR_EditPoints(Indice).NbPoints
        If VAR_EditPoints(Indice).NbPoints = 0 Then Exit Sub
        If VAR_EditPoints(Indice).NbPoints > 9999 Then
            MsgBox(" nb of points for fit is limited to 10000")
            Exit Sub
        End If

        NbData = Points

        ReDim XPoints(0 To 10001)
        ReDim YPoints(0 To 10001)
        ReDim XGUESS(0 To Initial_Nb)
        ReDim XLB(0 To Initial_Nb)
        ReDim XUB(0 To Initial_Nb)
        ReDim XSCALE(0 To Initial_Nb)
        ReDim FSCALE(0 To Points)
        ReDim Iparam(0 To 7)
        ReDim Rparam(0 To 7)

        ReDim Theta_Initial_SI(0 To Initial_Nb)
        ReDim FVECCurrent(0 To Points)
        ReDim FJAC(0 To NbData, 0 To Initial_Nb)
        ReDim WK(0 To 11 * Initial_Nb + 3 * Points - 1)
        ReDim IWK(0 To 2 * Initial_Nb)

        With VAR_LogBetaFit(Indice)

            ' FilePoints keeps the SI X here; row 3 is 1 for every point, as elsewhere.
            ReDim .FilePoints(3, Points)
            .NbPoints = Points
            ' Max_y collects the largest |Y|. If every Y is zero it stays 0 and is then set to 1,
            ' so the division below is defined. For example, Y peaking at -250 gives Max_y = 250
            ' and scaled Y within -1..1.
            Dim Max_y As Double = 0
            For k = 1 To .NbPoints
                .FilePoints(1, k) = VAR_EditPoints(Indice).Values_SI(1, k)
                .FilePoints(2, k) = (VAR_EditPoints(Indice).Values_SI(2, k))
                .FilePoints(3, k) = 1
                If Math.Abs(.FilePoints(2, k)) > Max_y Then Max_y = Math.Abs(.FilePoints(2, k))

            Next k
            If Max_y = 0 Then Max_y = 1

            ' Y and every Y-like guess or bound below are divided by Max_y; they are multiplied
            ' back after the fit.
            For k = 1 To .NbPoints
                XPoints(k) = .FilePoints(1, k)
                YPoints(k) = (.FilePoints(2, k) / Max_y)
                FSCALE(k) = .FilePoints(3, k)
            Next k

            Dim MaxOfx As Double
            Dim leaste_x As Double
            Dim col As Double

            ' leaste_x and MaxOfx are read from the first and last points, whichever is larger,
            ' before the clamping below. Points between them are not examined.
            If XPoints(1) > XPoints(.NbPoints) Then
                leaste_x = XPoints(.NbPoints)
                MaxOfx = XPoints(1)
            Else
                leaste_x = XPoints(1)
                MaxOfx = XPoints(.NbPoints)
            End If


            ' The first and last X are pulled inside 0..1 when they sit within 1e-10 of the ends:
            ' X = 0 becomes 0.001, and X = 1 becomes 0.999. Only the copies sent to the solver
            ' change.
            If XPoints(1) < 0.0000000001 Then XPoints(1) = 0.001
            If 1 - XPoints(.NbPoints) < 0.0000000001 Then XPoints(.NbPoints) = 1 - 0.001

            Dim Fix_precision As Double
            Fix_precision = 0.0000000001

            ' Keeps the Smin guess and upper bound at least a relative 1e-10 below the smallest X,
            ' and the Smax guess and lower bound above the largest X. For example, leaste_x = 0.2
            ' with Smin_SI = 0.2 sets Smin_SI to 0.19999999998. These writes change the record
            ' itself.
            If leaste_x - .Smin_Up < Fix_precision Then .Smin_Up = leaste_x * (1 - Fix_precision)
            If .Smax_Low - MaxOfx < Fix_precision Then .Smax_Low = MaxOfx * (1 + Fix_precision)
            If leaste_x - .Smin_SI < Fix_precision Then .Smin_SI = leaste_x * (1 - Fix_precision)
            If .Smax_SI - MaxOfx < Fix_precision Then .Smax_SI = MaxOfx * (1 + Fix_precision)


            Ialyse = 0

            ' Smin and Smax are the first two parameters in all three forms; their bounds come
            ' from the record's own _Low and _Up fields.
            XGUESS(1) = .Smin_SI
            If .Smin_Fit Then
                XLB(1) = .Smin_Low
                XUB(1) = .Smin_Up
            Else
                XLB(1) = XGUESS(1)
                XUB(1) = XGUESS(1)
            End If
            XGUESS(2) = .Smax_SI
            If .Smax_Fit Then
                XLB(2) = .Smax_Low
                XUB(2) = .Smax_Up
            Else
                XLB(2) = XGUESS(2)
                XUB(2) = XGUESS(2)
            End If

            ' Po-type guesses and bounds are divided by Max_y like the Y data, and a guess under
            ' 1e-5 is raised to 1e-5. Pt is scaled the same way; beta and So are not scaled.
            Select Case .Threshold
                Case Is = "threshold_Smax"
                        XGUESS(3) = .PoSmax_SI / Max_y
                        If XGUESS(3) < 0.00001 Then XGUESS(3) = 0.00001
                        If .PoSmax_Fit Then
                            XLB(3) = .PoSmax_Low / Max_y
                            XUB(3) = .PoSmax_Up / Max_y
                        Else
                            XLB(3) = XGUESS(3)
                            XUB(3) = XGUESS(3)
                        End If

                        XGUESS(4) = .Pt_SI / Max_y
                        If .Pt_Fit Then
                            XLB(4) = .Pt_Low / Max_y
                            XUB(4) = .Pt_Up / Max_y
                        Else
                            XLB(4) = XGUESS(4)
                            XUB(4) = XGUESS(4)
                        End If


                Case Is = "threshold_Smin"
                        XGUESS(3) = .PoSmin_SI / Max_y
                        If XGUESS(3) < 0.00001 Then XGUESS(3) = 0.00001
                        If .PoSmin_Fit Then
                            XLB(3) = .PoSmin_Low / Max_y
                            XUB(3) = .PoSmin_Up / Max_y
                        Else
                            XLB(3) = XGUESS(3)
                            XUB(3) = XGUESS(3)
                        End If

                        XGUESS(4) = .Pt_SI / Max_y
                        If .Pt_Fit Then
                            XLB(4) = .Pt_Low / Max_y
                            XUB(4) = .Pt_Up / Max_y
                        Else
                            XLB(4) = XGUESS(4)
                            XUB(4) = XGUESS(4)
                        End If

                Case Is = "nothreshold"
                        XGUESS(3) = .Po_SI / Max_y
                        If XGUESS(3) < 0.00001 Then XGUESS(3) = 0.00001
                        If .Po_Fit Then
                            XLB(3) = .Po_Low / Max_y
                            XUB(3) = .Po_Up / Max_y
                        Else
                            XLB(3) = XGUESS(3)
                            XUB(3) = XGUESS(3)
                        End If

                        XGUESS(4) = .beta_SI
                        If .beta_Fit Then
                            XLB(4) = .beta_Low
                            XUB(4) = .beta_Up
                        Else
                            XLB(4) = XGUESS(4)
                            XUB(4) = XGUESS(4)
                        End If
                        XGUESS(5) = .So_SI
                        If .So_Fit Then
                            XLB(5) = .So_Low
                            XUB(5) = .So_Up
                        Else
                            XLB(5) = XGUESS(5)
                            XUB(5) = XGUESS(5)
                        End If

                        ' BetaMax caps beta's upper bound. When the smallest X lies above Smin's
                        ' upper bound, BetaMax is set so that ((leaste_x - XUB(1)) / (MaxOfx -
                        ' leaste_x))^BetaMax = 1e-200. For example, 0.2, 0.1 and 0.8 give ratio
                        ' 1/6 and BetaMax ≈ -460.5 / -1.792 ≈ 257. Otherwise BetaMax is 1 /
                        ' (MaxOfx - leaste_x).
                        If leaste_x - XUB(1) > 0 Then
                            BetaMax = Math.Log(1.0E-200) / Math.Log((leaste_x - XUB(1)) / (MaxOfx - leaste_x))
                        Else
                            BetaMax = 1 / (MaxOfx - leaste_x)
                        End If
                        ' The cap only lowers the upper bound and never raises it.
                        If XUB(4) > BetaMax Then XUB(4) = BetaMax

            End Select


            For k = 1 To Initial_Nb
                XSCALE(k) = 1
            Next k

            Iparam(1) = 0

            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)

            ReDim FjacLogBeta(0 To FJAC.GetLength(0) - 2, 0 To FJAC.GetLength(1) - 2)
            ' Zero-based, transposed Jacobian for the native call, with NbData as its leading
            ' dimension.
            FjacLogBeta = TransposeReOrderMatrix_Inv(FJAC)
            ' Ialyse (0) is the bound type; typ_ecart and weight pick the form and weighting
            ' inside the routine. The fitted values land in Theta_Initial_SI.
            LogbetaFit(XPoints(1), YPoints(1), Points, Initial_Nb, XGUESS(1), Ialyse, XLB(1), XUB(1), XSCALE(1), FSCALE(1), Iparam(1), Rparam(1), Theta_Initial_SI(1), FVECCurrent(1), FjacLogBeta(0, 0), NbData, WK(1), IWK(1), Nout1, Nout2, isev, typ_ecart, weight)

            FJAC = TransposeReOrderMatrix(FjacLogBeta)

            ' The fitted Smin and Smax replace the record's values and also become the entry's
            ' LowerX_Values_SI and LargerX_Values_SI.
            .Smin_SI = Theta_Initial_SI(1)
            .Smax_SI = Theta_Initial_SI(2)
            GEN_Defaut.VAR_InfoProperties(Indice).LowerX_Values_SI = .Smin_SI
            GEN_Defaut.VAR_InfoProperties(Indice).LargerX_Values_SI = .Smax_SI

            ' Scaled values are multiplied back by Max_y. So is also stored through
            ' GEN_Calcul_XAdim as So_Adim.
            Select Case .Threshold
                Case Is = "threshold_Smax"
                    Initial_Nb = 2
                    .PoSmax_SI = Theta_Initial_SI(3) * Max_y
                    .Pt_SI = Theta_Initial_SI(4) * Max_y
                Case Is = "threshold_Smin"
                    Initial_Nb = 2
                    .PoSmin_SI = Theta_Initial_SI(3) * Max_y
                    .Pt_SI = Theta_Initial_SI(4) * Max_y
                Case Is = "nothreshold"
                    .Po_SI = Theta_Initial_SI(3) * Max_y
                    .beta_SI = Theta_Initial_SI(4)
                    .So_SI = Theta_Initial_SI(5)
                    .So_Adim = GEN_Calcul_XAdim(.So_SI)
            End Select

        End With


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Fits Eps, a and b of VAR_LogXFit(Indice) with LOGXFIT over all edit points, with X passed
    ''' through GEN_Calcul_XAdim and Y unscaled. The bounds for a free parameter come from the same
    ''' record: Eps and b use Eps_Low/Eps_Up and B_Low/B_Up directly, while a uses A_Low and A_Up as
    ''' multipliers of its guess.
    ''' </summary>
    Public Sub GEN_CalculFit_LogX()

        If Indice = 0 Then Exit Sub

        'Errors from lib imsl
        'Message on first bad error from IMSL
        'IERCD = 35 : Internal unexpected error occured
        'NOUT = 36 : one of the input variable is out of range (check)
        'IERCD = 119 : at iteration, the matrix is singular. Try with different initial guess. *!*
        'IERCD = 130 : the badly scaled. So just requery X
        'IERCD = 139 : Residual's norm is larger than DB2NLS's FTOL
        '*!* : Try with different initial guess.

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim Initial_Nb As Integer

        Dim NbData As Integer
        Dim Npret As Integer
        Dim nfit As Integer
        Dim ntheta As Integer

        Dim Points As Integer
        Dim k As Integer
        Dim Nb_Valeur_positive As Integer
        Dim Ialyse As Integer

        Dim XPoints() As Double
        Dim YPoints() As Double
        Dim Theta(), Theta_Low(), Theta_Up(), Theta_Initial_SI() As Double
        Dim XGUESS(), XLB(), XUB(), XSCALE(), FSCALE() As Double

        Dim Iparam() As Integer
        Dim Rparam() As Double

        Dim FVECCurrent(), FJAC(,) As Double

        Dim WK() As Double
        Dim IWK() As Integer

        Dim RNORM As Double
        Dim Nout1 As Integer
        Dim Nout2 As Integer

        Dim isev As Integer

        With VAR_LogXFit(Indice)

            'Loi 1-X/X canada 90 revez la courbe
            Initial_Nb = 3

            ' Same 9999-point cap as the other fitters; no point is dropped for its X value here.
            Points = VAR_EditPoints(Indice).NbPoints
            If VAR_EditPoints(Indice).NbPoints = 0 Then Exit Sub
            If VAR_EditPoints(Indice).NbPoints > 9999 Then
                MsgBox(" nb of points for fit is limited to 10000")
                Exit Sub
            End If

            NbData = Points

            ReDim XPoints(0 To 10001)
            ReDim YPoints(0 To 10001)
            ReDim XGUESS(0 To Initial_Nb)
            ReDim XLB(0 To Initial_Nb)
            ReDim XUB(0 To Initial_Nb)
            ReDim XSCALE(0 To Initial_Nb)
            ReDim FSCALE(0 To Points)
            ReDim Iparam(0 To 7)
            ReDim Rparam(0 To 7)
            ReDim Theta_Initial_SI(0 To Initial_Nb)
            ReDim FVECCurrent(0 To Points)
            ReDim FJAC(0 To NbData, 0 To Initial_Nb)
            ReDim WK(0 To 11 * Initial_Nb + 3 * Points - 1)
            ReDim IWK(0 To 2 * Initial_Nb)

            ReDim .FilePoints(3, Points)
            .NbPoints = Points
            For k = 1 To .NbPoints
                .FilePoints(1, k) = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, k))
                .FilePoints(2, k) = (VAR_EditPoints(Indice).Values_SI(2, k))
                .FilePoints(3, k) = 1
            Next k

            For k = 1 To .NbPoints
                XPoints(k) = .FilePoints(1, k)
                YPoints(k) = .FilePoints(2, k)
                FSCALE(k) = .FilePoints(3, k)
            Next k

            ' The guess order Eps, a, b is also the order in which Theta_Initial_SI returns the
            ' fitted values.
            XGUESS(1) = .Eps_Initial_SI
            XGUESS(2) = .a_Initial_SI
            XGUESS(3) = .b_Initial_SI

            'Introduction des bornes 
            'Manually lower and upper points 

            Ialyse = 0

            ' GEN_Defaut.VAR_LogXFit(Indice) is the record already named in the With block,
            ' written in full.
            If .Eps_Fit Then
                XLB(1) = GEN_Defaut.VAR_LogXFit(Indice).Eps_Low
                XUB(1) = GEN_Defaut.VAR_LogXFit(Indice).Eps_Up
            Else
                XLB(1) = .Eps_Initial_SI
                XUB(1) = .Eps_Initial_SI
            End If
            If .a_Fit Then
                ' For example, a guess of 2 with A_Low = 0.5 and A_Up = 3 lets a move within 1..6.
                XLB(2) = .a_Initial_SI * GEN_Defaut.VAR_LogXFit(Indice).A_Low
                XUB(2) = .a_Initial_SI * GEN_Defaut.VAR_LogXFit(Indice).A_Up
            Else
                XLB(2) = .a_Initial_SI
                XUB(2) = .a_Initial_SI
            End If
            If .b_Fit Then
                XLB(3) = GEN_Defaut.VAR_LogXFit(Indice).B_Low
                XUB(3) = GEN_Defaut.VAR_LogXFit(Indice).B_Up
            Else
                XLB(3) = .b_Initial_SI
                XUB(3) = .b_Initial_SI
            End If


            For k = 1 To Initial_Nb
                XSCALE(k) = 1
            Next k

            Iparam(1) = 0

            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)

            Dim choix As Integer

            Dim jacube(,), jacobexp(,) As Double
            ReDim jacube(0 To FJAC.GetLength(0) - 2, 0 To FJAC.GetLength(1) - 2)
            ' jacube is the zero-based, transposed Jacobian handed to LOGXFIT; it is converted
            ' back into FJAC after the call.
            jacube = TransposeReOrderMatrix_Inv(FJAC)
            ' NbData, the full point count, is the Jacobian's leading dimension; Ialyse (0) is the
            ' bound type.
            LOGXFIT(XPoints(1), YPoints(1), Points, Initial_Nb, XGUESS(1), Ialyse, XLB(1), XUB(1), XSCALE(1), FSCALE(1), Iparam(1), Rparam(1), Theta_Initial_SI(1), FVECCurrent(1), jacube(0, 0), NbData, WK(1), IWK(1), Nout1, Nout2, isev)

            FJAC = TransposeReOrderMatrix(jacube)

            ' Results are stored unscaled, since neither X nor Y was rescaled beyond
            ' GEN_Calcul_XAdim.
            .Eps_SI = Theta_Initial_SI(1)
            .a_SI = Theta_Initial_SI(2)
            .b_SI = Theta_Initial_SI(3)

        End With

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Fits Alpha, YMax, H and V of VAR_ModPowerFit(Indice) with MODPOWERFIT by bounded least
    ''' squares. With Complementary set, the points are mirrored to 1 - X and stored in reverse
    ''' order. Points with X &lt;= 0 are dropped unless Alpha is frozen at a whole number. A
    ''' near-zero YMax guess stops the fit silently.
    ''' </summary>
    Public Sub GEN_CalculFit_ModPower()

        If Indice = 0 Then Exit Sub

        'Errors from lib imsl
        'Message on first bad error from IMSL
        'IERCD = 35 : Internal unexpected error occured
        'NOUT = 36 : one of the input variable is out of range (check)
        'IERCD = 119 : at iteration the matrix is singular. Try with different initial guess. *!*
        'IERCD = 130 : the badly scaled. So just requery X
        'IERCD = 139 : Residual's norm is larger than DB2NLS's FTOL
        '*!* : Try with different initial guess.

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim Initial_Nb As Integer

        Dim NbData As Integer
        Dim Npret As Integer
        Dim nfit As Integer
        Dim ntheta As Integer

        Dim Points As Integer
        Dim k As Integer
        Dim Nb_Valeur_positive As Integer
        Dim Ialyse As Integer

        Dim XPoints() As Double
        Dim YPoints() As Double
        Dim Theta(), Theta_Low(), Theta_Up(), Theta_Initial_SI() As Double
        Dim XGUESS(), XLB(), XUB(), XSCALE(), FSCALE() As Double

        Dim Iparam() As Integer
        Dim Rparam() As Double

        Dim FVECCurrent(), FJAC(,) As Double

        Dim WK() As Double
        Dim IWK() As Integer

        Dim RNORM As Double
        Dim Nout1 As Integer
        Dim Nout2 As Integer

        Dim isev As Integer
        Dim OK_Alpha As Boolean

        With VAR_ModPowerFit(Indice)
            'Loi de pulse pression transitoires
            'Fonction puissance modifié
            Initial_Nb = 4

            Points = VAR_EditPoints(Indice).NbPoints
            If VAR_EditPoints(Indice).NbPoints = 0 Then Exit Sub
            If VAR_EditPoints(Indice).NbPoints > 9999 Then
                MsgBox(" nb of points for fit is limited to 10000")
                Exit Sub
            End If

            ' A YMax guess below 1e-30 in magnitude ends the fit silently, leaving the wait cursor
            ' set.
            If Math.Abs(.YMax_Initial_SI) < 0.000000000000000000000000000001 Then Exit Sub

            .NbPoints = VAR_EditPoints(Indice).NbPoints
            ReDim .FilePoints(3, .NbPoints)
            ' Both branches fill FilePoints with X passed through GEN_Calcul_XAdim, Y unchanged
            ' and 1 in row 3.
            If .Complementary = False Then
                For k = 1 To .NbPoints
                    .FilePoints(1, k) = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, k))
                    .FilePoints(2, k) = (VAR_EditPoints(Indice).Values_SI(2, k))
                    .FilePoints(3, k) = 1
                Next k
            Else
                ' Complementary mode stores point k in slot Points - k + 1, with X replaced by 1 -
                ' X. For example, X = 0.1, 0.4, 0.9 become 0.1, 0.6, 0.9 in slots 1 to 3, so
                ' ascending input stays ascending.
                For k = 1 To .NbPoints
                    .FilePoints(1, Points - k + 1) = 1 - GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, k))
                    .FilePoints(2, Points - k + 1) = (VAR_EditPoints(Indice).Values_SI(2, k))
                    .FilePoints(3, Points - k + 1) = 1

                Next k
            End If


            ReDim XPoints(0 To 10001)
            ReDim YPoints(0 To 10001)

            ' OK_Alpha is True only when Alpha is frozen and its guess is a whole number, such as
            ' 2 but not 1.5; when Alpha is fitted it stays False.
            If .Alpha_Fit = False Then OK_Alpha = Int(.Alpha_Initial_SI) = .Alpha_Initial_SI


            'Value possitive only
            Points = 0
            ''为了防止X轴出现负值，如果第一个点远离原点，这样取点有问题，会出现拟合曲线不穿过原点，最好是直接从原点出发
            For k = 1 To .NbPoints
                ' A fitted or fractional Alpha therefore drops points with X <= 0, while a frozen
                ' whole-number Alpha keeps every point.
                If .FilePoints(1, k) > 0 Or OK_Alpha Then 'alpha bomebru du a xpoints(1)=0
                    Points = Points + 1
                    XPoints(Points) = .FilePoints(1, k)
                    YPoints(Points) = .FilePoints(2, k)
                    ReDim Preserve FSCALE(0 To Points)
                    FSCALE(Points) = .FilePoints(3, k)
                End If
            Next k

            ' No point survives the filter, so there is nothing to fit.
            If Points = 0 Then Exit Sub
            Nb_Valeur_positive = Points

            ReDim XGUESS(0 To Initial_Nb)
            ReDim XLB(0 To Initial_Nb)
            ReDim XUB(0 To Initial_Nb)
            ReDim XSCALE(0 To Initial_Nb)
            ReDim Iparam(0 To 7)
            ReDim Rparam(0 To 7)
            ReDim Theta_Initial_SI(0 To Initial_Nb)
            ReDim FVECCurrent(0 To Points)
            ' The Jacobian rows and the leading dimension both equal the kept point count.
            ReDim FJAC(0 To Nb_Valeur_positive, 0 To Initial_Nb)
            ReDim WK(0 To 11 * Initial_Nb + 3 * Points - 1)
            ReDim IWK(0 To 2 * Initial_Nb)

            'Introduction des bornes 
            'Manually lower and upper points 

            XGUESS(1) = .Alpha_Initial_SI
            ' Parameter order Alpha, YMax, H, V; XGUESS(1) is set just above.
            XGUESS(2) = .YMax_Initial_SI
            XGUESS(3) = .H_Initial_SI
            XGUESS(4) = .V_Initial_SI

            Ialyse = 0

            ' When free, Alpha is bounded to 1e-30..1e30, YMax to 0..1e30, and H and V to
            ' -100..100.
            If .Alpha_Fit Then
                XLB(1) = 0.000000000000000000000000000001
                XUB(1) = 1000000000000000000000000000000.0#
            Else
                XLB(1) = .Alpha_Initial_SI
                XUB(1) = .Alpha_Initial_SI
            End If
            If .YMax_Fit Then
                XLB(2) = 0
                XUB(2) = 1000000000000000000000000000000.0#
            Else
                XLB(2) = .YMax_Initial_SI
                XUB(2) = .YMax_Initial_SI
            End If
            If .H_Fit Then
                XLB(3) = -100
                XUB(3) = 100
            Else
                XLB(3) = .H_Initial_SI
                XUB(3) = .H_Initial_SI
            End If
            If .V_Fit Then
                XLB(4) = -100
                XUB(4) = 100
            Else
                XLB(4) = .V_Initial_SI
                XUB(4) = .V_Initial_SI
            End If


            For k = 1 To Initial_Nb
                XSCALE(k) = 1
            Next k

            Iparam(1) = 0

            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)

            Dim Fwjacmod(,) As Double
            ReDim Fwjacmod(0 To FJAC.GetLength(0) - 2, 0 To FJAC.GetLength(1) - 2)
            ' Jacobian marshalled as in the other fitters, with Nb_Valeur_positive rows.
            Fwjacmod = TransposeReOrderMatrix_Inv(FJAC)
            ' RNORM receives the FVALUE output; the fitted values land in Theta_Initial_SI in
            ' guess order.
            MODPOWERFIT(RNORM, XPoints(1), YPoints(1), Points, Initial_Nb, XGUESS(1), Ialyse, XLB(1), XUB(1), XSCALE(1), FSCALE(1), Iparam(1), Rparam(1), Theta_Initial_SI(1), FVECCurrent(1), Fwjacmod(0, 0), Nb_Valeur_positive, WK(1), IWK(1), Nout1, Nout2, isev)

            FJAC = TransposeReOrderMatrix(Fwjacmod)

            .Alpha_SI = Theta_Initial_SI(1)
            .YMax_SI = Theta_Initial_SI(2)
            .H_SI = Theta_Initial_SI(3)
            .V_SI = Theta_Initial_SI(4)

            ' When a fit error is reported, fewer than 5 edit points, which is Initial_Nb + 1,
            ' gets a specific message.
            If isev > 0 Then
                If VAR_ModPowerFit(Indice).NbPoints < 5 Then
                    MsgBox("Fit impossible if number of points is under 5")
                Else
                    ErreurFit_IMSL()
                End If
            End If

        End With

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Fits the same four modified-power parameters with the constrained native routine MODCT,
    ''' which also receives a constraint code built from CT_Increasing and CT_Positif. When both
    ''' flags are False the method returns without fitting. Unlike GEN_CalculFit_ModPower it passes
    ''' no FSCALE and no Jacobian and sizes its own workspaces. Any runtime error jumps to
    ''' SortieFonction1, which shows a message.
    ''' </summary>
    Public Sub GEN_CalculFit_ModPower_CT()
        On Error GoTo SortieFonction1
        'Errors from lib imsl
        'Message on first bad error from IMSL
        'IERCD = 35 : Internal unexpected error occured
        'NOUT = 36 : one of the input variable is out of range (check)
        'IERCD = 119 : at iteration the matrix is singular. Try with different initial guess. *!*
        'IERCD = 130 : the badly scaled. So just requery X
        'IERCD = 139 : Residual's norm is larger than DB2NLS's FTOL
        '*!* : Try with different initial guess.

        If Indice = 0 Then Exit Sub

        Dim T As Integer

        Dim Points As Integer
        Dim NbData As Integer
        Dim CT_type As Integer
        Dim ConstIncreasing As Boolean
        Dim Const_Positiv As Boolean
        Dim OK_Alpha As Boolean

        Dim M, MEQUAL, n As Integer
        Dim LXLB, LXUB, LXSCALE As Integer
        Dim LW As Integer
        Dim LIW As Integer
        Dim IPRINT As Integer
        Dim MAXITN As Integer
        Dim X(), FVALUE As Double
        Dim W() As Double
        Dim IW() As Integer
        Dim CONWK() As Double
        Dim XPoints(), YPoints() As Double
        Dim XGUESS(), XLB(), XUB(), XSCALE() As Double
        Dim NOUT, NOUT2, ISEV, IERCD As Integer

        With VAR_ModPowerFit(Indice)

            'Loi de pulse pression transitoires
            'Fonction puissance modifié

            Points = VAR_EditPoints(Indice).NbPoints
            ' Zero edit points or more than 9999 stops the fit before the constraint flags are
            ' read.
            If (Points = 0) Then Exit Sub
            If VAR_EditPoints(Indice).NbPoints > 9999 Then
                MsgBox(" nb of points for fit is limited to 10000")
                Exit Sub
            End If
            'find EsPmax if oil vuggy then Gas fracture
            If Math.Abs(.YMax_Initial_SI) < 0.000000000000000000000000000001 Then Exit Sub
            ' With neither flag set there is no constraint to apply, so nothing is fitted.
            If (.CT_Increasing = False And .CT_Positif = False) Then Exit Sub

            ' One code is chosen for each of the three remaining flag combinations and passed
            ' unchanged as CT_Code.
            If (.CT_Increasing = True And .CT_Positif = True) Then CT_type = 1 + 2 * 4
            If (.CT_Increasing = False And .CT_Positif = True) Then CT_type = 1 + 4
            If (.CT_Increasing = True And .CT_Positif = False) Then CT_type = 2 + 2 * 4

            NbData = VAR_EditPoints(Indice).NbPoints

            .NbPoints = VAR_EditPoints(Indice).NbPoints
            ReDim .FilePoints(3, .NbPoints)
            ' Same FilePoints construction and Complementary mirroring as GEN_CalculFit_ModPower,
            ' indexed here through NbData.
            If .Complementary = False Then
                For Points = 1 To .NbPoints
                    .FilePoints(1, Points) = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, Points))
                    .FilePoints(2, Points) = (VAR_EditPoints(Indice).Values_SI(2, Points))
                    .FilePoints(3, Points) = 1
                Next Points
            Else
                For Points = 1 To .NbPoints
                    .FilePoints(1, NbData - Points + 1) = 1 - GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, Points))
                    .FilePoints(2, NbData - Points + 1) = (VAR_EditPoints(Indice).Values_SI(2, Points))
                    .FilePoints(3, NbData - Points + 1) = 1

                Next Points
            End If



            ReDim XPoints(0 To 10001)
            ReDim YPoints(0 To 10001)

            If .Alpha_Fit = False Then OK_Alpha = Int(.Alpha_Initial_SI) = .Alpha_Initial_SI

            'Value possitive only  
            'VALUE OF ALPHA START FROM 0
            Points = 0

            For T = 1 To .NbPoints
                ' Same filter as the unconstrained fit: X <= 0 points are dropped unless Alpha is
                ' frozen at a whole number. No FSCALE is collected here.
                If (.FilePoints(1, T) > 0 Or OK_Alpha) Then
                    Points = Points + 1
                    XPoints(Points) = .FilePoints(1, T)
                    YPoints(Points) = .FilePoints(2, T)
                End If
            Next T


            If Points = 0 Then Exit Sub

            M = 4 ' Number of condition of tendancy
            MEQUAL = 0 ' Number of constraint consider
            n = 4 ' Number of fit parameters

            ' LXLB = 0 is passed as the bound type, together with explicit XLB and XUB arrays.
            ' There is no printing and at most 100 iterations.
            LXLB = 0 : LXUB = 0 : LXSCALE = 0
            IPRINT = 0 : MAXITN = 100
            ' Workspace lengths for M = 4, MEQUAL = 0 and n = 4: LW = 4*(12 + 38 + 4) + 24 + 0 +
            ' 72 = 312, and LIW = 19 + 4 = 23 because M does not exceed n. Each array is one
            ' longer than its length, since index 0 is unused.
            LW = n * (3 * n + 38 + M) + 6 * M + 6 * MEQUAL + 72
            If (M > n) Then LIW = 19 + M
            If (M <= n) Then LIW = 19 + n

            ReDim X(0 To n)
            ReDim XGUESS(0 To n)
            ReDim XLB(0 To n)
            ReDim XUB(0 To n)
            ReDim XSCALE(0 To n)
            ReDim W(0 To LW)
            ReDim CONWK(0 To M)
            ReDim IW(0 To LIW)


            XGUESS(1) = .Alpha_Initial_SI
            XGUESS(2) = .YMax_Initial_SI
            XGUESS(3) = .H_Initial_SI
            XGUESS(4) = .V_Initial_SI

            If .Alpha_Fit = True Then
                XLB(1) = 0.000000000000000000000000000001
                XUB(1) = 1000000000000000000000000000000.0#
            Else
                XLB(1) = .Alpha_Initial_SI
                XUB(1) = .Alpha_Initial_SI
            End If

            ' A free YMax is kept at 1e-30 or more here, while the unconstrained fit allows 0.
            If .YMax_Fit = True Then
                XLB(2) = 0.000000000000000000000000000001
                XUB(2) = 1000000000000000000000000000000.0#
            Else
                XLB(2) = .YMax_Initial_SI
                XUB(2) = .YMax_Initial_SI
            End If

            If .H_Fit = True Then
                XLB(3) = -100
                XUB(3) = 100
            Else
                XLB(3) = .H_Initial_SI
                XUB(3) = .H_Initial_SI
            End If

            If .V_Fit = True Then
                XLB(4) = -100
                XUB(4) = 100
            Else
                XLB(4) = .V_Initial_SI
                XUB(4) = .V_Initial_SI
            End If

            For T = 1 To n
                XSCALE(T) = 1.0#
            Next T

            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)

            ' Passes the kept point count, both constraint counts, the bounds, workspaces and
            ' lengths; the parameters come back in X(1) to X(4).
            MODCT(CT_type, Points, XPoints(1), YPoints(1), M, MEQUAL, n, XGUESS(1), LXLB, XLB(1), XUB(1), XSCALE(1), IPRINT, MAXITN, X(1), FVALUE, W(1), LW, IW(1), LIW, CONWK(1), NOUT, NOUT2, ISEV, IERCD)

            ' The four results are copied straight into the record's *_SI fields in guess order.
            .Alpha_SI = X(1)
            .YMax_SI = X(2)
            .H_SI = X(3)
            .V_SI = X(4)

        End With

        GoTo SortieFonction2


' Any runtime error lands here. The value last held in Points selects the low-point message below
' 7 and the general message otherwise.
SortieFonction1:
        If Points < 7 Then
            MsgBox("Number of points is too low.")
        Else
            MsgBox("error in calculating the fit")
        End If

' Normal completion jumps here past the error messages.
SortieFonction2:


    End Sub

    ''' <summary>
    ''' Fits E, YMax, L and T of VAR_LETFit(Indice) with LETFIT by bounded least squares.
    ''' Complementary mirroring and the dropping of X &lt;= 0 points work as in
    ''' GEN_CalculFit_ModPower, but with no whole-number exception. Free E, L and T are bounded to
    ''' -100..100, and YMax to 1e-30..1e30. After the fit, SatMin_SI and SatMax_SI copy the entry's
    ''' X range from VAR_InfoProperties.
    ''' </summary>
    Public Sub GEN_CalculFit_LET()

        If Indice = 0 Then Exit Sub

        'Errors from lib imsl
        'Message on first bad error from IMSL
        'IERCD = 35 : Internal unexpected error occured
        'NOUT = 36 : one of the input variable is out of range (check)
        'IERCD = 119 : at iteration, the matrix is singular. Try with different initial guess. *!*
        'IERCD = 130 : the badly scaled. So just requery X
        'IERCD = 139 : Residual's norm is larger than DB2NLS's FTOL
        '*!* : Try with different initial guess.

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim Initial_Nb As Integer

        Dim NbData As Integer
        Dim Npret As Integer
        Dim nfit As Integer
        Dim ntheta As Integer

        Dim Points As Integer
        Dim k As Integer
        Dim Nb_Valeur_positive As Integer
        Dim Ialyse As Integer

        Dim XPoints() As Double
        Dim YPoints() As Double
        Dim Theta(), Theta_Low(), Theta_Up(), Theta_Initial_SI() As Double
        Dim XGUESS(), XLB(), XUB(), XSCALE(), FSCALE() As Double

        Dim Iparam() As Integer
        Dim Rparam() As Double

        Dim FVECCurrent(), FJAC(,) As Double

        Dim WK() As Double
        Dim IWK() As Integer

        Dim RNORM As Double
        Dim Nout1 As Integer
        Dim Nout2 As Integer

        Dim isev As Integer

        With VAR_LETFit(Indice)
            Initial_Nb = 4

            Points = VAR_EditPoints(Indice).NbPoints
            If VAR_EditPoints(Indice).NbPoints = 0 Then Exit Sub
            If VAR_EditPoints(Indice).NbPoints > 9999 Then
                MsgBox(" nb of points for fit is limited to 10000")
                Exit Sub
            End If

            ' A YMax guess below 1e-30 in magnitude ends the fit silently.
            If Math.Abs(.YMax_Initial_SI) < 0.000000000000000000000000000001 Then Exit Sub

            .NbPoints = VAR_EditPoints(Indice).NbPoints
            ReDim .FilePoints(3, .NbPoints)
            ' FilePoints is built as in the power fitters: X through GEN_Calcul_XAdim, mirrored to
            ' 1 - X and reversed when Complementary is set.
            If .Complementary = False Then
                For k = 1 To .NbPoints
                    .FilePoints(1, k) = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, k))
                    .FilePoints(2, k) = (VAR_EditPoints(Indice).Values_SI(2, k))
                    .FilePoints(3, k) = 1
                Next k
            Else
                For k = 1 To .NbPoints
                    .FilePoints(1, Points - k + 1) = 1 - GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, k))
                    .FilePoints(2, Points - k + 1) = (VAR_EditPoints(Indice).Values_SI(2, k))
                    .FilePoints(3, Points - k + 1) = 1

                Next k
            End If


            ReDim XPoints(0 To 10001)
            ReDim YPoints(0 To 10001)

            'Value possitive only
            Points = 0
            For k = 1 To .NbPoints
                ' Only points with X strictly above zero are kept, whatever the parameters.
                If .FilePoints(1, k) > 0 Then
                    Points = Points + 1
                    XPoints(Points) = .FilePoints(1, k)
                    YPoints(Points) = .FilePoints(2, k)
                    ReDim Preserve FSCALE(0 To Points)
                    FSCALE(Points) = .FilePoints(3, k)
                End If
            Next k

            ' No point with positive X means nothing to fit.
            If Points = 0 Then Exit Sub
            Nb_Valeur_positive = Points

            ReDim XGUESS(0 To Initial_Nb)
            ReDim XLB(0 To Initial_Nb)
            ReDim XUB(0 To Initial_Nb)
            ReDim XSCALE(0 To Initial_Nb)
            ReDim Iparam(0 To 7)
            ReDim Rparam(0 To 7)
            ReDim Theta_Initial_SI(0 To Initial_Nb)
            ReDim FVECCurrent(0 To Points)
            ReDim FJAC(0 To Nb_Valeur_positive, 0 To Initial_Nb)
            ReDim WK(0 To 11 * Initial_Nb + 3 * Points - 1)
            ReDim IWK(0 To 2 * Initial_Nb)

            'Introduction des bornes 
            'Manually lower and upper points 

            XGUESS(1) = .E_Initial_SI
            ' Parameter order is E, YMax, L, T, both in the guess and in the returned
            ' Theta_Initial_SI.
            XGUESS(2) = .YMax_Initial_SI
            XGUESS(3) = .L_Initial_SI
            XGUESS(4) = .T_Initial_SI

            Ialyse = 0

            ' A free E, L or T moves within -100..100.
            If .E_Fit Then
                XLB(1) = -100
                XUB(1) = 100
            Else
                XLB(1) = .E_Initial_SI
                XUB(1) = .E_Initial_SI
            End If
            If .YMax_Fit Then
                XLB(2) = 0.000000000000000000000000000001
                XUB(2) = 1000000000000000000000000000000.0#
            Else
                XLB(2) = .YMax_Initial_SI
                XUB(2) = .YMax_Initial_SI
            End If
            If .L_Fit Then
                XLB(3) = -100
                XUB(3) = 100
            Else
                XLB(3) = .L_Initial_SI
                XUB(3) = .L_Initial_SI
            End If
            If .T_Fit Then
                XLB(4) = -100
                XUB(4) = 100
            Else
                XLB(4) = .T_Initial_SI
                XUB(4) = .T_Initial_SI
            End If

            For k = 1 To Initial_Nb
                XSCALE(k) = 1
            Next k

            Iparam(1) = 0

            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)

            Dim fwjaclet(,), fjacobexp(,) As Double

            ReDim fwjaclet(0 To FJAC.GetLength(0) - 2, 0 To FJAC.GetLength(1) - 2)
            fwjaclet = TransposeReOrderMatrix_Inv(FJAC)
            ' RNORM receives FVALUE; the Jacobian block has Nb_Valeur_positive as its leading
            ' dimension.
            LETFIT(RNORM, XPoints(1), YPoints(1), Points, Initial_Nb, XGUESS(1), Ialyse, XLB(1), XUB(1), XSCALE(1), FSCALE(1), Iparam(1), Rparam(1), Theta_Initial_SI(1), FVECCurrent(1), fwjaclet(0, 0), Nb_Valeur_positive, WK(1), IWK(1), Nout1, Nout2, isev)

            FJAC = TransposeReOrderMatrix(fwjaclet)

            .E_SI = Theta_Initial_SI(1)
            .YMax_SI = Theta_Initial_SI(2)
            .L_SI = Theta_Initial_SI(3)
            .T_SI = Theta_Initial_SI(4)
            ' SatMin_SI and SatMax_SI are not fitted; they copy the X range stored for the entry.
            .SatMin_SI = GEN_Defaut.VAR_InfoProperties(Indice).LowerX_Values_SI
            .SatMax_SI = GEN_Defaut.VAR_InfoProperties(Indice).LargerX_Values_SI

            ' When a fit error is reported, fewer than 5 edit points gets a specific message.
            If isev > 0 Then
                If VAR_LETFit(Indice).NbPoints < 5 Then
                    MsgBox("Fit impossible if number of points is under 5")
                Else
                    ErreurFit_IMSL()
                End If
            End If

        End With

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Constrained counterpart of GEN_CalculFit_LET, with the same parameters and bounds. The fit
    ''' is done by LETCT under the constraint code derived from CT_Increasing and CT_Positif, with
    ''' the same workspace sizing as GEN_CalculFit_ModPower_CT. When neither flag is set the method
    ''' returns without fitting, and a runtime error shows one of two messages.
    ''' </summary>
    Public Sub GEN_CalculFit_LET_CT()

        On Error GoTo SortieFonction1
        'Errors from lib imsl
        'Message on first bad error from IMSL
        'IERCD = 35 : Internal unexpected error occured
        'NOUT = 36 : one of the input variable is out of range (check)
        'IERCD = 119 : at iteration the matrix is singular. Try with different initial guess. *!*
        'IERCD = 130 : the badly scaled. So just requery X
        'IERCD = 139 : Residual's norm is larger than DB2NLS's FTOL
        '*!* : Try with different initial guess.

        If Indice = 0 Then Exit Sub

        Dim T As Integer

        Dim Points As Integer
        Dim NbData As Integer
        Dim CT_type As Integer
        Dim ConstIncreasing As Boolean
        Dim Const_Positiv As Boolean

        Dim M, MEQUAL, n As Integer
        Dim LXLB, LXUB, LXSCALE As Integer
        Dim LW As Integer
        Dim LIW As Integer
        Dim IPRINT As Integer
        Dim MAXITN As Integer
        Dim X(), FVALUE As Double
        Dim W() As Double
        Dim IW() As Integer
        Dim CONWK() As Double
        Dim XPoints(), YPoints() As Double
        Dim XGUESS(), XLB(), XUB(), XSCALE() As Double
        Dim NOUT, NOUT2, ISEV, IERCD As Integer

        With VAR_LETFit(Indice)

            Points = VAR_EditPoints(Indice).NbPoints
            If (Points = 0) Then Exit Sub
            If VAR_EditPoints(Indice).NbPoints > 9999 Then
                MsgBox(" nb of points for fit is limited to 10000")
                Exit Sub
            End If
            'find EsPmax if oil vuggy then Gas fracture
            If Math.Abs(.YMax_Initial_SI) < 0.000000000000000000000000000001 Then Exit Sub
            ' With neither flag set there is no constraint to apply, so nothing is fitted.
            If (.CT_Increasing = False And .CT_Positif = False) Then Exit Sub

            ' Same three-way choice of constraint code as in GEN_CalculFit_ModPower_CT.
            If (.CT_Increasing = True And .CT_Positif = True) Then CT_type = 1 + 2 * 4
            If (.CT_Increasing = False And .CT_Positif = True) Then CT_type = 1 + 4
            If (.CT_Increasing = True And .CT_Positif = False) Then CT_type = 2 + 2 * 4

            NbData = VAR_EditPoints(Indice).NbPoints

            .NbPoints = VAR_EditPoints(Indice).NbPoints
            ReDim .FilePoints(3, .NbPoints)
            If .Complementary = False Then
                For Points = 1 To .NbPoints
                    .FilePoints(1, Points) = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, Points))
                    .FilePoints(2, Points) = (VAR_EditPoints(Indice).Values_SI(2, Points))
                    .FilePoints(3, Points) = 1
                Next Points
            Else
                For Points = 1 To .NbPoints
                    .FilePoints(1, NbData - Points + 1) = 1 - GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, Points))
                    .FilePoints(2, NbData - Points + 1) = (VAR_EditPoints(Indice).Values_SI(2, Points))
                    .FilePoints(3, NbData - Points + 1) = 1

                Next Points
            End If


            ReDim XPoints(0 To 10001)
            ReDim YPoints(0 To 10001)

            'Value possitive only
            Points = 0
            For T = 1 To .NbPoints
                ' Only X > 0 points are kept, as in GEN_CalculFit_LET.
                If .FilePoints(1, T) > 0 Then
                    Points = Points + 1
                    XPoints(Points) = .FilePoints(1, T)
                    YPoints(Points) = .FilePoints(2, T)
                End If
            Next T

            If Points = 0 Then Exit Sub

            M = 4 ' Number of condition of tendancy
            MEQUAL = 0 ' Number of constraint consider
            n = 4 ' Number of fit parameters

            LXLB = 0 : LXUB = 0 : LXSCALE = 0
            IPRINT = 0 : MAXITN = 100
            ' LW = 312 and LIW = 23 for four parameters and four constraints, as in
            ' GEN_CalculFit_ModPower_CT.
            LW = n * (3 * n + 38 + M) + 6 * M + 6 * MEQUAL + 72
            If (M > n) Then LIW = 19 + M
            If (M <= n) Then LIW = 19 + n

            ReDim X(0 To n)
            ReDim XGUESS(0 To n)
            ReDim XLB(0 To n)
            ReDim XUB(0 To n)
            ReDim XSCALE(0 To n)
            ReDim W(0 To LW)
            ReDim CONWK(0 To M)
            ReDim IW(0 To LIW)


            XGUESS(1) = .E_Initial_SI
            XGUESS(2) = .YMax_Initial_SI
            XGUESS(3) = .L_Initial_SI
            XGUESS(4) = .T_Initial_SI

            If .E_Fit = True Then
                XLB(1) = -100
                XUB(1) = 100
            Else
                XLB(1) = .E_Initial_SI
                XUB(1) = .E_Initial_SI
            End If

            ' A free YMax is kept at 1e-30 or more; free E, L and T move within -100..100.
            If .YMax_Fit = True Then
                XLB(2) = 0.000000000000000000000000000001
                XUB(2) = 1000000000000000000000000000000.0#
            Else
                XLB(2) = .YMax_Initial_SI
                XUB(2) = .YMax_Initial_SI
            End If

            If .L_Fit = True Then
                XLB(3) = -100
                XUB(3) = 100
            Else
                XLB(3) = .L_Initial_SI
                XUB(3) = .L_Initial_SI
            End If

            If .T_Fit = True Then
                XLB(4) = -100
                XUB(4) = 100
            Else
                XLB(4) = .T_Initial_SI
                XUB(4) = .T_Initial_SI
            End If

            For T = 1 To n
                XSCALE(T) = 1.0#
            Next T

            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)

            ' The parameters come back in X(1) to X(4) in the order E, YMax, L, T.
            LETCT(CT_type, Points, XPoints(1), YPoints(1), M, MEQUAL, n, XGUESS(1), LXLB, XLB(1), XUB(1), XSCALE(1), IPRINT, MAXITN, X(1), FVALUE, W(1), LW, IW(1), LIW, CONWK(1), NOUT, NOUT2, ISEV, IERCD)

            .E_SI = X(1)
            .YMax_SI = X(2)
            .L_SI = X(3)
            .T_SI = X(4)
            .SatMin_SI = GEN_Defaut.VAR_InfoProperties(Indice).LowerX_Values_SI
            .SatMax_SI = GEN_Defaut.VAR_InfoProperties(Indice).LargerX_Values_SI
        End With

        GoTo SortieFonction2


' Any runtime error lands here; the value last held in Points chooses between the two messages.
SortieFonction1:
        If Points < 7 Then
            MsgBox("Number of points is too low.")
        Else
            MsgBox("error in calculating the fit")
        End If


SortieFonction2:
    End Sub

    ''' <summary>
    ''' Fits a0, a1 and a2 of VAR_ParaboleFit(Indice) with PARABOLEFIT over every edit point, with X
    ''' passed through GEN_Calcul_XAdim and Y unscaled. Free parameters are bounded by the record's
    ''' own _Low and _Up values. Error trapping switches to resume-next just before the native call,
    ''' so the write-back runs even if a statement there fails.
    ''' </summary>
    Public Sub GEN_CalculFit_Parabole()
        If Indice = 0 Then Exit Sub

        'Errors from lib imsl
        'Message on first bad error from IMSL
        'IERCD = 35 : Internal unexpected error occured
        'NOUT = 36 : one of the input variable is out of range (check)
        'IERCD = 119 : at iteration, the matrix is singular. Try with different initial guess. *!*
        'IERCD = 130 : the badly scaled. So just requery X
        'IERCD = 139 : Residual's norm is larger than DB2NLS's FTOL
        '*!* : Try with different initial guess.

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim Initial_Nb As Integer

        Dim NbData, Npret, nfit, ntheta, Points As Integer

        Dim k As Integer
        Dim NbrePtsDef As Integer
        Dim Ialyse As Integer

        Dim XPoints(), YPoints() As Double
        Dim Theta(), Theta_Low() As Double
        Dim Theta_Up(), Theta_Initial_SI() As Double
        Dim XGUESS(), XLB(), XUB(), XSCALE(), FSCALE() As Double
        Dim Iparam() As Integer
        Dim Rparam() As Double

        Dim FVECCurrent(), FJAC(,) As Double

        Dim WK() As Double
        Dim IWK() As Integer

        Dim RNORM As Double
        Dim Nout1 As Integer
        Dim Nout2 As Integer

        Dim isev As Integer

        With VAR_ParaboleFit(Indice)

            Initial_Nb = 3

            NbrePtsDef = VAR_EditPoints(Indice).NbPoints
            If VAR_EditPoints(Indice).NbPoints = 0 Then Exit Sub
            If NbrePtsDef > 9999 Then
                MsgBox(" nb of points for fit is limited to 10000")
                Exit Sub
            End If

            ' nfit is the point count here and gives the Jacobian's rows and its leading
            ' dimension.
            nfit = NbrePtsDef
            ReDim XPoints(0 To 10001)
            ReDim YPoints(0 To 10001)
            ReDim XGUESS(0 To Initial_Nb)
            ReDim XLB(0 To Initial_Nb)
            ReDim XUB(0 To Initial_Nb)
            ReDim XSCALE(0 To Initial_Nb)
            ReDim FSCALE(0 To NbrePtsDef)
            ReDim Iparam(0 To 7)
            ReDim Rparam(0 To 7)
            ReDim Theta_Initial_SI(0 To Initial_Nb)
            ReDim FVECCurrent(0 To NbrePtsDef)
            ReDim FJAC(0 To nfit, 0 To Initial_Nb)
            ReDim WK(0 To 11 * Initial_Nb + 3 * NbrePtsDef - 1)
            ReDim IWK(0 To 2 * Initial_Nb)

            ReDim .FilePoints(3, NbrePtsDef)
            .NbPoints = NbrePtsDef
            For Points = 1 To NbrePtsDef
                .FilePoints(1, Points) = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, Points))
                .FilePoints(2, Points) = (VAR_EditPoints(Indice).Values_SI(2, Points))
                .FilePoints(3, Points) = 1
            Next Points

            'Normalize X, anything needed for y
            For Points = 1 To NbrePtsDef
                XPoints(Points) = .FilePoints(1, Points)
                YPoints(Points) = .FilePoints(2, Points)
                FSCALE(Points) = .FilePoints(3, Points)
            Next Points

            ' Guess order a0, a1, a2 is also the order in which Theta_Initial_SI returns the
            ' results.
            XGUESS(1) = .a0_Initial_SI ' What was there before is ok too
            XGUESS(2) = .a1_Initial_SI
            XGUESS(3) = .a2_Initial_SI 'It's the best guess we found

            Ialyse = 0

            ' A free coefficient is bounded by the record's own _Low and _Up fields rather than
            ' fixed limits.
            If .a0_Fit Then
                XLB(1) = .a0_Low
                XUB(1) = .a0_Up
            Else
                XLB(1) = .a0_Initial_SI
                XUB(1) = .a0_Initial_SI
            End If
            If .a1_Fit Then
                XLB(2) = .a1_Low
                XUB(2) = .a1_Up
            Else
                XLB(2) = .a1_Initial_SI
                XUB(2) = .a1_Initial_SI
            End If
            If .a2_Fit Then
                XLB(3) = .a2_Low
                XUB(3) = .a2_Up
            Else
                XLB(3) = .a2_Initial_SI
                XUB(3) = .a2_Initial_SI
            End If


            For k = 1 To Initial_Nb
                XSCALE(k) = 1
            Next k

            Iparam(1) = 0

            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)

            ' From here to the end of the method, a failing statement is skipped instead of ending
            ' the method.
            On Error Resume Next
            Dim Fjacparabol(,) As Double
            ReDim Fjacparabol(0 To FJAC.GetLength(0) - 2, 0 To FJAC.GetLength(1) - 2)
            Fjacparabol = TransposeReOrderMatrix_Inv(FJAC)
            ' Every edit point is passed, including those with X <= 0; NbrePtsDef is the point
            ' count and nfit the leading dimension.
            PARABOLEFIT(XPoints(1), YPoints(1), NbrePtsDef, Initial_Nb, XGUESS(1), Ialyse, XLB(1), XUB(1), XSCALE(1), FSCALE(1), Iparam(1), Rparam(1), Theta_Initial_SI(1), FVECCurrent(1), Fjacparabol(0, 0), nfit, WK(1), IWK(1), Nout1, Nout2, isev)
            FJAC = TransposeReOrderMatrix(Fjacparabol)
            ' Results are stored unscaled, in guess order.
            .a0_SI = Theta_Initial_SI(1)
            .a1_SI = Theta_Initial_SI(2)
            .a2_SI = Theta_Initial_SI(3)

        End With

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Fits Alpha and YMax of VAR_PowerFit(Indice) with POWERFIT. Points are prepared as in
    ''' GEN_CalculFit_ModPower: mirrored when Complementary is set, and X &lt;= 0 dropped unless
    ''' Alpha is frozen at a whole number. A near-zero YMax guess stops the fit silently.
    ''' </summary>
    Public Sub GEN_CalculFit_Power()

        If Indice = 0 Then Exit Sub

        'Errors from lib imsl
        'Message on first bad error from IMSL
        'IERCD = 35 : Internal unexpected error occured
        'NOUT = 36 : one of the input variable is out of range (check)
        'IERCD = 119 : at iteration the matrix is singular. Try with different initial guess. *!*
        'IERCD = 130 : the badly scaled. So just requery X
        'IERCD = 139 : Residual's norm is larger than DB2NLS's FTOL
        '*!* : Try with different initial guess.

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim Initial_Nb As Integer

        Dim NbData As Integer
        Dim Npret As Integer
        Dim nfit As Integer
        Dim ntheta As Integer

        Dim Points As Integer
        Dim k As Integer
        Dim Nb_Valeur_positive As Integer
        Dim Ialyse As Integer

        Dim XPoints() As Double
        Dim YPoints() As Double
        Dim Theta(), Theta_Low(), Theta_Up(), Theta_Initial_SI() As Double
        Dim XGUESS(), XLB(), XUB(), XSCALE(), FSCALE() As Double

        Dim Iparam() As Integer
        Dim Rparam() As Double

        Dim FVECCurrent(), FJAC(,) As Double

        Dim WK() As Double
        Dim IWK() As Integer

        Dim RNORM As Double
        Dim Nout1 As Integer
        Dim Nout2 As Integer

        Dim isev As Integer
        Dim OK_Alpha As Boolean

        With VAR_PowerFit(Indice)
            Initial_Nb = 2

            Points = VAR_EditPoints(Indice).NbPoints
            If VAR_EditPoints(Indice).NbPoints = 0 Then Exit Sub
            If VAR_EditPoints(Indice).NbPoints > 9999 Then
                MsgBox(" nb of points for fit is limited to 10000")
                Exit Sub
            End If

            ' A YMax guess below 1e-30 in magnitude ends the fit silently.
            If Math.Abs(.YMax_Initial_SI) < 0.000000000000000000000000000001 Then Exit Sub

            .NbPoints = VAR_EditPoints(Indice).NbPoints
            ReDim .FilePoints(3, .NbPoints)
            ' Same FilePoints construction and Complementary mirroring as the modified power fit.
            If .Complementary = False Then
                For k = 1 To .NbPoints
                    .FilePoints(1, k) = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, k))
                    .FilePoints(2, k) = (VAR_EditPoints(Indice).Values_SI(2, k))
                    .FilePoints(3, k) = 1
                Next k
            Else
                For k = 1 To .NbPoints
                    .FilePoints(1, Points - k + 1) = 1 - GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, k))
                    .FilePoints(2, Points - k + 1) = (VAR_EditPoints(Indice).Values_SI(2, k))
                    .FilePoints(3, Points - k + 1) = 1

                Next k
            End If


            ReDim XPoints(0 To 10001)
            ReDim YPoints(0 To 10001)

            ' OK_Alpha is True only for a frozen whole-number Alpha, which lets points at X <= 0
            ' through the filter below.
            If .Alpha_Fit = False Then OK_Alpha = Int(.Alpha_Initial_SI) = .Alpha_Initial_SI

            'Value possitive only
            Points = 0
            For k = 1 To .NbPoints
                ' A fitted or fractional Alpha keeps only X > 0 points.
                If .FilePoints(1, k) > 0 Or OK_Alpha Then 'alpha bomebru de a xpoints(1)=0
                    Points = Points + 1
                    XPoints(Points) = .FilePoints(1, k)
                    YPoints(Points) = .FilePoints(2, k)
                    ReDim Preserve FSCALE(0 To Points)
                    FSCALE(Points) = .FilePoints(3, k)
                End If
            Next k

            If Points = 0 Then Exit Sub
            Nb_Valeur_positive = Points

            ReDim XGUESS(0 To Initial_Nb)
            ReDim XLB(0 To Initial_Nb)
            ReDim XUB(0 To Initial_Nb)
            ReDim XSCALE(0 To Initial_Nb)
            ReDim Iparam(0 To 7)
            ReDim Rparam(0 To 7)
            ReDim Theta_Initial_SI(0 To Initial_Nb)
            ReDim FVECCurrent(0 To Points)
            ReDim FJAC(0 To Nb_Valeur_positive, 0 To Initial_Nb)
            ReDim WK(0 To 11 * Initial_Nb + 3 * Points - 1)
            ReDim IWK(0 To 2 * Initial_Nb)

            'Introduction des bornes 
            'Manually lower and upper points 

            XGUESS(1) = .Alpha_Initial_SI
            XGUESS(2) = .YMax_Initial_SI

            Ialyse = 0

            ' When free, Alpha is bounded to 1e-30..1e30 and YMax to 0..1e30.
            If .Alpha_Fit Then
                XLB(1) = 0.000000000000000000000000000001
                XUB(1) = 1000000000000000000000000000000.0#
            Else
                XLB(1) = .Alpha_Initial_SI
                XUB(1) = .Alpha_Initial_SI
            End If
            If .YMax_Fit Then
                XLB(2) = 0
                XUB(2) = 1000000000000000000000000000000.0#
            Else
                XLB(2) = .YMax_Initial_SI
                XUB(2) = .YMax_Initial_SI
            End If

            For k = 1 To Initial_Nb
                XSCALE(k) = 1
            Next k

            Iparam(1) = 0

            ChDrive(My.Application.Info.DirectoryPath)
            ChDir(My.Application.Info.DirectoryPath)

            Dim fjacpow(,) As Double
            ReDim fjacpow(0 To FJAC.GetLength(0) - 2, 0 To FJAC.GetLength(1) - 2)
            fjacpow = TransposeReOrderMatrix_Inv(FJAC)
            ' The kept point count is both M and the Jacobian's leading dimension; the fitted
            ' values land in Theta_Initial_SI.
            POWERFIT(XPoints(1), YPoints(1), Points, Initial_Nb, XGUESS(1), Ialyse, XLB(1), XUB(1), XSCALE(1), FSCALE(1), Iparam(1), Rparam(1), Theta_Initial_SI(1), FVECCurrent(1), fjacpow(0, 0), Nb_Valeur_positive, WK(1), IWK(1), Nout1, Nout2, isev)

            FJAC = TransposeReOrderMatrix(fjacpow)

            .Alpha_SI = Theta_Initial_SI(1)
            .YMax_SI = Theta_Initial_SI(2)

        End With

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default


    End Sub

    ''' <summary>
    ''' Solves exactly for the hyperbola (X - a)(Y - b) = c through three points. It returns a, b
    ''' and c by reference, with Succed True on success. b comes from the closed form -df/Aa, a from
    ''' the first and last points given b, and c from the last point. For example, (2,4), (3,3),
    ''' (5,2.5) give Aa = -1.5, df = 3, b = 2, a = (5*0.5 - 2*2)/(-1.5) = 1 and c = |5 - 1|*0.5 = 2.
    ''' </summary>
    Public Sub GEN_CalculFit_PreHyperbolic(ByRef X0 As Double, ByRef x05 As Double, ByRef X1 As Double, ByRef Y0 As Double, ByRef y05 As Double, ByRef y1 As Double, ByRef a As Double, ByRef b As Double, ByRef c As Double, ByRef Cala As Boolean, ByRef Calb As Boolean, ByRef Calc As Boolean, ByRef Succed As Boolean)

        ' Hyperbolic beetween three points : (X0, Y0) , (x05, y05) and (X1, y1) Coming with y = (X - a) * (Y - b) = c.

        ' Method calculating a b and c with threes point without selection of point with different X. X0 < X05 < X1 ;

        ' Y = (X - a) * (Y - b)

        Dim Aa As Double, df As Double
        Dim Imaxi As Integer
        Dim Dr(0 To 2) As Double

        Succed = False

        ' Aa is zero for collinear points. For example, (0,0), (1,1), (2,2) give 2*(0 - 1) + 2*(1
        ' - 0) + 0 = 0, and the solve fails.
        Aa = (y1 - Y0) * (X0 - x05) + X1 * (y05 - Y0) + X0 * (Y0 - y05)
        df = (y1 - Y0) * (x05 * y05 - X0 * Y0) + X1 * y1 * (Y0 - y05) + X0 * Y0 * (y05 - Y0)
        ' Both checks run before their value is used as a divisor. When the second check fails, b
        ' has already been written back to the caller.
        If Aa = 0 Then GoTo ende

        b = -df / Aa

        If (y1 - Y0) = 0 Then GoTo ende

        ' Equal first and last Y fail the check above, since they would divide by zero here.
        a = (X1 * (y1 - b) - X0 * (Y0 - b)) / (y1 - Y0)


        Dr(0) = (X0 - a) * (Y0 - b)
        Dr(1) = (x05 - a) * (y05 - b)
        ' c is taken at the last point using |X1 - a|, so its sign follows y1 - b.
        Dr(2) = Math.Abs(X1 - a) * (y1 - b)
        c = Dr(2)

        Succed = True

        Exit Sub
ende:
        Succed = False


    End Sub

    ''' <summary>
    ''' Fits a constrained least-squares B-spline to the edit points of VAR_splinesfit(Indice)
    ''' through SPLINESCONFIT_VB. It refreshes FilePoints with GEN_SplinesFit_Initialisation and
    ''' places knots on 0..1, evenly or as powers of 1/Base, with optional extra knots near the
    ''' ends. It then builds hard constraint rows for end values, end slopes and a requested minimum
    ''' or maximum, and 2^Level_Contraintes soft rows for slope sign or curvature. Each row has an
    ''' abscissa in BL, a derivative order in ider and a type in itype.
    ''' </summary>
    Public Sub GEN_CalculFit_Splines()

        Dim nData As Integer
        Dim xData() As Double
        Dim yData() As Double
        Dim yDer() As Double
        Dim nCons() As Integer
        Dim value() As Double
        Dim lhsCons() As Double
        Dim rhsCons() As Double

        Dim nAddHard As Integer
        Dim isev As Integer

        Dim d As Boolean
        Dim p As Boolean

        ' d stays True, so the Select Case .LogScale / Case d blocks below are plain log-scale
        ' tests.
        d = True
        ' Cleared first and set True only after the native call, so every early exit leaves it
        ' False.
        GEN_Defaut.Navigation.Succes_SplinesFit = False
        If GEN_Definitions.Indice = 0 Then Exit Sub

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        With GEN_Defaut.VAR_splinesfit(Indice)
            ' With no visible knots, the record is replaced by a clone of the default spline
            ' settings and flagged Default_Renamed.
            If .NbNoeudsVisibles = 0 Then
                'copie le fit par default dans VAR_Splines_Fit
                GEN_Defaut.VAR_splinesfit(Indice) = GEN_Defaut.VAR_SplinesFit_Default(Indice).Clone
                GEN_Defaut.VAR_splinesfit(Indice).Default_Renamed = True
            End If
        End With


        Dim iknot As Integer
        Dim i As Integer

        Dim der As Integer
        Dim j As Integer
        Dim X As Double
        Dim Y As Double

        Dim seg As Double
        Dim dif As Double
        Dim po As Double
        Dim pas As Double
        Dim xx As Double

        Dim MaxSegMent As Double
        Dim minSegMent As Double

        Dim nhard As Integer
        Dim ider() As Integer
        Dim itype() As Integer
        Dim BL() As Double
        Dim BU() As Double


        ' Rebuilds FilePoints and resolves the end values and the min/max position before they are
        ' read below.
        GEN_SplinesFit_Initialisation()

        With GEN_Defaut.VAR_splinesfit(Indice)

            ' With no edit points, FilePoints was not rebuilt, so the fit stops here.
            If .NbPoints = 0 Then GoTo SortieFonction

            Dim kk As Integer

            kk = 0

            ' Keeps points whose row-3 value is positive, which is every point after
            ' initialisation; in log scale, X below 1e-30 is also skipped. kk ends as the kept
            ' count, and yDer holds |row 3|, passed to the native routine as Weight.
            For j = 1 To .NbPoints
                If .FilePoints(3, j) > 0 Then
                    If .LogScale Then
                        If .FilePoints(1, j) >= 0.000000000000000000000000000001 Then
                            kk = kk + 1
                            ReDim Preserve xData(0 To kk)
                            ReDim Preserve yData(0 To kk)
                            ReDim Preserve yDer(0 To kk)
                            xData(kk) = .FilePoints(1, j)
                            yData(kk) = .FilePoints(2, j)
                            yDer(kk) = Math.Abs(.FilePoints(3, j))
                        End If

                    Else
                        kk = kk + 1
                        ReDim Preserve xData(0 To kk)
                        ReDim Preserve yData(0 To kk)
                        ReDim Preserve yDer(0 To kk)
                        xData(kk) = .FilePoints(1, j)
                        yData(kk) = .FilePoints(2, j)
                        yDer(kk) = Math.Abs(.FilePoints(3, j))
                    End If

                End If
            Next j


            ' The knot count is the visible knots plus Korder - 1 extra at each end. For example,
            ' degree 3 and 5 visible knots give Korder 4 and 11 knots: indices 5 to 7 interior, 1
            ' to 4 at 0 and 8 to 11 at 1.
            .Korder = .Degree + 1
            .NbNoeuds = .NbNoeudsVisibles + 2 * .Korder - 2

            ' Fewer than two visible knots cannot span 0..1, so the fit is refused.
            If .NbNoeudsVisibles < 2 Then
                MsgBox("error: number of knots cannot be smaller than 2")
                GoTo SortieFonction
            End If

            ReDim .XNoeuds(0 To .NbNoeuds)

            ' l ecart entre deux noeuds
            seg = 1
            ' po counts the interior knots, excluding the two visible knots that sit at 0 and 1.
            po = .NbNoeudsVisibles - 2

            ' Log-scale knots are powers of 1/Base, and a Base under 1.0001 is reset to 2. With
            ' Base 2 and three interior knots they are 0.125, 0.25, 0.5, or 0.5, 0.75, 0.875 when
            ' reversed. Below Base 2, xx = (1/Base)^(po+1) is subtracted (added when reversed):
            ' Base 1.5 gives xx ≈ 0.198 and knots ≈ 0.099, 0.247, 0.469.
            If .LogScale Then
                If .Base < 1.0001 Then .Base = 2
                If .Base < 2 Then
                    xx = (1 / .Base) ^ (po + 1)
                Else
                    xx = 0
                End If
                If Not .Logscale_Reverse Then
                    For j = 1 To po

                        .XNoeuds(j + .Korder) = (1 / .Base) ^ (po - j + 1) - xx

                    Next j
                Else
                    For j = 1 To po
                        .XNoeuds(j + .Korder) = 1 - (1 / .Base) ^ (j) + xx
                    Next j
                End If
            Else
                ' Linear knots step by 1/(visible - 1) from the first used X; for example,
                ' xData(1) = 0 with 5 visible knots gives 0.25, 0.5, 0.75.
                For j = 1 To po
                    .XNoeuds(j + .Korder) = xData(1) + seg * (j / (.NbNoeudsVisibles - 1))
                Next j
            End If

            ' les knots de chaque cotes

            For j = 1 To .Korder
                ' Korder repeated knots at each end clamp the spline to the 0..1 interval.
                .XNoeuds(j) = 0
                .XNoeuds(.NbNoeuds - j + 1) = 1
            Next j
            iknot = 0

            ' A fixed first-point slope appends one knot inside the first interval, at
            ' FirstPoint_Deriv_Range_SI (at least 1e-10) of its width. For example, range 0.1 with
            ' the first interior knot at 0.25 gives 0.025. The array grows by one, and the knot
            ' sits at its end until the re-sort.
            If .Check_FirstPoint_Deriv Then
                iknot = iknot + 1
                .NbNoeuds = .NbNoeuds + 1
                ReDim Preserve .XNoeuds(0 To .NbNoeuds)
                If .FirstPoint_Deriv_Range_SI < 0.0000000001 Then .FirstPoint_Deriv_Range_SI = 0.0000000001
                .XNoeuds(.NbNoeuds) = .XNoeuds(.Korder) + .FirstPoint_Deriv_Range_SI * (.XNoeuds(.Korder + 1) - .XNoeuds(.Korder))
            End If

            ' Likewise for the last point, measured back from the knot at 1: a last interior knot
            ' at 0.75 with range 0.1 gives 0.975.
            If .Check_LastPoint_Deriv Then

                iknot = iknot + 1

                .NbNoeuds = .NbNoeuds + 1
                ReDim Preserve .XNoeuds(0 To .NbNoeuds)
                If .LastPoint_Deriv_Range_SI < 0.0000000001 Then .LastPoint_Deriv_Range_SI = 0.0000000001
                .XNoeuds(.NbNoeuds) = .XNoeuds(.NbNoeudsVisibles + .Korder - 1) - .LastPoint_Deriv_Range_SI * (.XNoeuds(.NbNoeudsVisibles + .Korder - 1) - .XNoeuds(.NbNoeudsVisibles + .Korder - 2))
            End If

            'classement des knots au cas ou Deriv_Point_0 <.Points.Xdatas(2)
            If iknot > 0 Then Div_Reclass_OneDim(.XNoeuds, 1, .NbNoeuds)
            ' Coefficients = knots - order, so each appended knot adds one coefficient. For
            ' example, 11 knots of order 4 give 7 coefficients, and then at least 7 used points
            ' are needed.
            .NbCoef = .NbNoeuds - .Korder

            ' More coefficients than used points would leave the least-squares fit
            ' underdetermined, so it is refused with a message.
            If .NbCoef > kk Then
                MsgBox("error: insuffisant number of points, you must decrease the number of knots")
                GoTo SortieFonction
            End If

            ReDim .Coef(0 To .NbCoef)

            ' This first pass only counts hard constraints, to size the arrays: one per checked
            ' end value or slope, and two for a minimum or maximum (a value and a zero slope).
            nAddHard = 0
            If .Check_FirstPoint_Value Then nAddHard = nAddHard + 1
            If .Check_FirstPoint_Deriv Then nAddHard = nAddHard + 1
            If .Check_LastPoint_Value Then nAddHard = nAddHard + 1
            If .Check_LastPoint_Deriv Then nAddHard = nAddHard + 1
            If .TypeContrainte = "minimum" Then nAddHard = nAddHard + 2
            If .TypeContrainte = "maximum" Then nAddHard = nAddHard + 2
            ' pour eviter les erreurs d execution si pas de contraintes de type hardanc

            If nAddHard > 0 Then

                ' The local BL array holds constraint abscissas, since it is passed as xVal. value
                ' holds lower bounds and rhsCons upper bounds, as the SPLINESCONFIT_VB call shows.
                nhard = nAddHard
                ReDim BL(0 To nhard)
                ReDim ider(0 To nhard)
                ReDim itype(0 To nhard)
                ReDim value(0 To nhard)
                ReDim rhsCons(0 To nhard)
            End If

            'Hard constraints
            '****************

            nAddHard = 0

            ' The second pass fills the rows. Type 1 rows put their target in value. The first
            ' point is constrained just inside 0, at X = 1e-10, with derivative order 0 for a
            ' value and 1 for a slope.
            If .Check_FirstPoint_Value Then
                nAddHard = nAddHard + 1
                BL(nAddHard) = 0.0000000001
                ider(nAddHard) = 0
                itype(nAddHard) = 1
                value(nAddHard) = .FirstPoint_Values_SI
            End If

            If .Check_FirstPoint_Deriv Then
                nAddHard = nAddHard + 1
                BL(nAddHard) = 0.0000000001
                ider(nAddHard) = 1
                itype(nAddHard) = 1
                value(nAddHard) = .FirstPoint_Deriv_SI
            End If


            If .Check_LastPoint_Value Then
                nAddHard = nAddHard + 1

                ' End constraints sit 1e-10 inside the last used X.
                BL(nAddHard) = xData(kk) - 0.0000000001
                ider(nAddHard) = 0
                itype(nAddHard) = 1
                value(nAddHard) = .LastPoint_Values_SI
            End If

            If .Check_LastPoint_Deriv Then
                nAddHard = nAddHard + 1

                BL(nAddHard) = xData(kk) - 0.0000000001
                ider(nAddHard) = 1
                itype(nAddHard) = 1
                value(nAddHard) = .LastPoint_Deriv_SI
            End If


            ' A minimum or maximum needs its X strictly between the first and last used X, and its
            ' Y below (minimum) or above (maximum) both end Y values. It then adds a value row and
            ' a zero-slope row at that X.
            Select Case .TypeContrainte
                Case Is = "minimum"
                    If .MinMax_X_SI > xData(1) And .MinMax_X_SI < xData(kk) Then
                    Else
                        MsgBox("error: the X-value for the minimum is not within the interval")

                        GoTo SortieFonction
                    End If
                    If .MinMax_Y_SI < yData(1) And .MinMax_Y_SI < yData(kk) Then
                    Else
                        MsgBox("error:the Y-value for minimum is not below the two extremes points")
                        GoTo SortieFonction
                    End If
                    nAddHard = nAddHard + 1
                    BL(nAddHard) = .MinMax_X_SI
                    ider(nAddHard) = 0
                    itype(nAddHard) = 1
                    value(nAddHard) = .MinMax_Y_SI
                    nAddHard = nAddHard + 1
                    BL(nAddHard) = .MinMax_X_SI
                    ider(nAddHard) = 1
                    itype(nAddHard) = 1
                    value(nAddHard) = 0

                Case Is = "maximum"

                    If .MinMax_X_SI > xData(1) And .MinMax_X_SI < xData(kk) Then
                    Else
                        MsgBox("error: the X-value for the maximum is not within the interval")
                        GoTo SortieFonction
                    End If
                    If .MinMax_Y_SI > yData(1) And .MinMax_Y_SI > yData(kk) Then
                    Else
                        MsgBox("error:the Y-value for maximum is not above the two extremes points")
                        GoTo SortieFonction
                    End If

                    nAddHard = nAddHard + 1
                    BL(nAddHard) = .MinMax_X_SI
                    ider(nAddHard) = 0

                    itype(nAddHard) = 1
                    value(nAddHard) = .MinMax_Y_SI

                    nAddHard = nAddHard + 1
                    BL(nAddHard) = .MinMax_X_SI
                    ider(nAddHard) = 1
                    itype(nAddHard) = 1
                    value(nAddHard) = 0

                Case Else
            End Select

            ' Level_Contraintes sets the soft-constraint count to 2^Level, so 0 is refused.
            If .Level_Contraintes = 0 Then
                MsgBox("error: level of constrains must be >0")
                GoTo SortieFonction
            End If

            ' Soft constraints
            '*****************

            po = 2 ^ .Level_Contraintes
            Dim coteDeuxPar As Integer
            ' Half the soft points go on each side of a minimum or maximum; for example, Level 2
            ' gives po = 4, two per side.
            coteDeuxPar = po / 2

            ' The arrays grow to hold the po soft rows after the hard ones, keeping the existing
            ' entries.
            nhard = nAddHard + po
            ReDim Preserve BL(0 To nhard)
            ReDim Preserve ider(0 To nhard)
            ReDim Preserve itype(0 To nhard)
            ReDim Preserve value(0 To nhard)
            ReDim Preserve rhsCons(0 To nhard)

            ' Around a minimum, the slope is forced <= 0 on the left (type 2, upper bound 0 in
            ' rhsCons) and >= 0 on the right (type 3, lower bound 0 in value); a maximum swaps the
            ' two. Points sit evenly, strictly inside each side. For example, first X 0, minimum
            ' at 0.6 and last X 1 give 0.2, 0.4 and about 0.733, 0.867.
            Select Case .TypeContrainte
                Case Is = "minimum"

                    If Not .LogScale Then
                        pas = .MinMax_X_SI - xData(1)
                        For j = 1 To coteDeuxPar

                            BL(nAddHard + j) = xData(1) + pas * j / (coteDeuxPar + 1)
                            ider(nAddHard + j) = 1
                            itype(nAddHard + j) = 2
                            rhsCons(nAddHard + j) = 0
                        Next j
                    Else
                        ' In log scale the left-side points are spaced evenly in ln X between the
                        ' first X and the minimum.
                        Select Case .LogScale
                            Case d
                                dif = Math.Log(.MinMax_X_SI) - Math.Log(xData(1))
                                For j = 1 To coteDeuxPar

                                    xx = Math.Log(xData(1)) + dif * j / (coteDeuxPar + 1)
                                    BL(nAddHard + j) = Math.Exp(xx)
                                    ider(nAddHard + j) = 1
                                    itype(nAddHard + j) = 2
                                    rhsCons(nAddHard + j) = 0
                                Next j
                        End Select
                    End If

                    ' The right side is spaced linearly in both scales.
                    pas = xData(kk) - .MinMax_X_SI
                    For j = 1 To coteDeuxPar

                        BL(nAddHard + coteDeuxPar + j) = .MinMax_X_SI + pas * j / (coteDeuxPar + 1)
                        ider(nAddHard + coteDeuxPar + j) = 1
                        itype(nAddHard + coteDeuxPar + j) = 3
                        value(nAddHard + coteDeuxPar + j) = 0
                    Next j

                Case Is = "maximum"

                    If Not .LogScale Then
                        pas = .MinMax_X_SI - xData(1)
                        For j = 1 To coteDeuxPar
                            BL(nAddHard + j) = xData(1) + pas * j / (coteDeuxPar + 1)
                            ider(nAddHard + j) = 1
                            itype(nAddHard + j) = 3
                            value(nAddHard + j) = 0
                        Next j
                    Else

                        ' The same ln X spacing is used for the left side of a maximum.
                        Select Case .LogScale
                            Case d
                                dif = Math.Log(.MinMax_X_SI) - Math.Log(xData(1))

                                For j = 1 To coteDeuxPar

                                    xx = Math.Log(xData(1)) + dif * j / (coteDeuxPar + 1)
                                    BL(nAddHard + j) = Math.Exp(xx)
                                    ider(nAddHard + j) = 1
                                    itype(nAddHard + j) = 3
                                    value(nAddHard + j) = 0
                                Next j
                        End Select
                    End If

                    pas = xData(kk) - .MinMax_X_SI
                    For j = 1 To coteDeuxPar

                        BL(nAddHard + coteDeuxPar + j) = .MinMax_X_SI + pas * j / (coteDeuxPar + 1)
                        ider(nAddHard + coteDeuxPar + j) = 1
                        itype(nAddHard + coteDeuxPar + j) = 2
                        rhsCons(nAddHard + coteDeuxPar + j) = 0
                    Next j

            End Select

            ' Without a minimum or maximum, the po soft points get their X spread evenly over the
            ' used data range, strictly inside it: 4 points on 0 to 1 give 0.2, 0.4, 0.6, 0.8. In
            ' log scale the spacing is even in ln X: one point between 0.01 and 1 lands at 0.1.
            If .TypeContrainte = "minimum" Or .TypeContrainte = "maximum" Then
            ElseIf Not .LogScale Then
                pas = xData(kk) - xData(1)
                For j = 1 To po

                    BL(nAddHard + j) = xData(1) + pas * j / (po + 1)
                Next j
            Else
                Select Case .LogScale
                    Case d
                        dif = Math.Log(xData(kk)) - Math.Log(xData(1))
                        For j = 1 To po
                            xx = Math.Log(xData(1)) + dif * j / (po + 1)
                            BL(nAddHard + j) = Math.Exp(xx)
                        Next j
                End Select
            End If


            ' codage de la contrainte (2 ou 3)

            Select Case .TypeContrainte

                ' 'no constrain' marks every soft row as type 99; the rows still carry their
                ' abscissas.
                Case Is = "no constrain"

                    For j = 1 To po
                        itype(nAddHard + j) = 99
                    Next j

                ' 'monotonuous' applies one slope rule at all po abscissas: '= 0' is an equality
                ' held in value, '< 0' an upper bound of 0, and '> 0' a lower bound of 0. Any
                ' other TypeSlope aborts the fit.
                Case Is = "monotonuous"

                    For j = 1 To po

                        Select Case .TypeSlope
                            Case Is = "= 0"
                                ider(nAddHard + j) = 1
                                itype(nAddHard + j) = 1
                                value(nAddHard + j) = 0
                            Case Is = "< 0"
                                ider(nAddHard + j) = 1
                                itype(nAddHard + j) = 2
                                rhsCons(nAddHard + j) = 0
                            Case Is = "> 0"
                                ider(nAddHard + j) = 1
                                itype(nAddHard + j) = 3
                                value(nAddHard + j) = 0
                            Case Else
                                MsgBox("error: not recognize case for slope")
                                GoTo SortieFonction
                        End Select
                    Next j

                    ' Curvature adds po more rows at the same abscissas, with derivative order 2
                    ' and the rule from TypeCurvature; nhard becomes nAddHard + 2*po.
                    If .Check_Curvature Then
                        nhard = nAddHard + 2 * po
                        ReDim Preserve BL(0 To nhard)
                        ReDim Preserve ider(0 To nhard)
                        ReDim Preserve itype(0 To nhard)
                        ReDim Preserve value(0 To nhard)
                        ReDim Preserve rhsCons(0 To nhard)

                        For j = 1 To po
                            BL(nAddHard + po + j) = BL(nAddHard + j)

                            Select Case .TypeCurvature
                                Case Is = "= 0"
                                    ider(nAddHard + po + j) = 2
                                    itype(nAddHard + po + j) = 1
                                    value(nAddHard + po + j) = 0
                                Case Is = "< 0"
                                    ider(nAddHard + po + j) = 2
                                    itype(nAddHard + po + j) = 2
                                    rhsCons(nAddHard + po + j) = 0
                                Case Is = "> 0"
                                    ider(nAddHard + po + j) = 2
                                    itype(nAddHard + po + j) = 3
                                    value(nAddHard + po + j) = 0
                                Case Else
                                    MsgBox("error: not recognize case for slope")
                                    GoTo SortieFonction
                            End Select
                        Next j
                    End If

                ' Minimum and maximum already received their soft rows above.
                Case Is = "minimum"
                Case Is = "maximum"
                Case Else
                    MsgBox("error: type of constrain not recognized")
                    GoTo SortieFonction

            End Select


            'INITIALIZE IMSL ROUTINE

            ChDrive(My.Application.Info.DirectoryPath)
            ' Working directory set to the application folder so the relative dll paths resolve.
            ChDir(My.Application.Info.DirectoryPath)

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Passes kk used points with their weights and nhard constraint abscissas; the
            ' record's nHard goes in as the hard-constraint count. The coefficients come back in
            ' .Coef(1) to .Coef(NbCoef).
            SPLINESCONFIT_VB(kk, xData, yData, yDer, nhard, BL, .nHard, ider, itype, value, rhsCons, .Korder, .XNoeuds, .NbCoef, .Coef, isev)

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            ' Set as soon as the native call returns, whatever isev holds.
            GEN_Defaut.Navigation.Succes_SplinesFit = True

            If isev > 0 Then ErreurFit_IMSL()

            If isev = 0 Then

                ' With end knots repeated Korder times at 0 and 1, the spline's end values equal
                ' its first and last coefficients, so writing the requested values there makes the
                ' ends exact.
                If .Check_FirstPoint_Value Then .Coef(1) = .FirstPoint_Values_SI

                If .Check_LastPoint_Value Then .Coef(.NbCoef) = .LastPoint_Values_SI

            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        End With
        Exit Sub

SortieFonction:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub


    ''' <summary>
    ''' Closes every fit form that Navigation.Feuille_Visible marks as shown, holding
    ''' Flag_Initialization and Flag_ActualiseFrames True during the closes.
    ''' </summary>
    Public Sub GEN_EffaceFeuille_Fit()

        'Detruit les feuilles de Fit
        ' Under Mono closing a window validates its boxes, which must not bring its own fit type back.
        GEN_Defaut.Navigation.Flag_Initialization = True : GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_SPLINES) = True Then frmGEN_Fit_Splines.Close()
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_POWER) = True Then frmGEN_Fit_Power.Close()

        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_MODIFIED_POWER) = True Then frmGEN_Fit_ModPower.Close()
        ' The LET form is looked up by the number 90; GEN_Validate_Fit uses the same number as the
        ' LET focus value.
        If GEN_Defaut.Navigation.Feuille_Visible(90) = True Then frmGEN_Fit_LET.Close()
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_LOG_X) = True Then frmGEN_Fit_LogX.Close()
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_BIEXP) = True Then frmGEN_Fit_BiExp.Close()
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_BIEXP_MULTI) = True Then frmGEN_Fit_BiExp_Multi.Close()

        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_PARABOLE) = True Then frmGEN_Fit_Parabole.Close()

        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_HYPERBOLIC) = True Then frmGEN_Fit_Hyperbolic.Close()
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_LOGBETA) = True Then frmGEN_Fit_LogBeta.Close()


        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_SPLINES_MULTI) = True Then frmGEN_Fit_Splines_Multi.Close()

        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_PC_LET) = True Then frmGEN_Fit_PcLET.Close()
        ' Both flags are cleared once every close has run.
        GEN_Defaut.Navigation.Flag_Initialization = False : GEN_Defaut.Navigation.Flag_ActualiseFrames = False

    End Sub

    'Fonctions réutilisees ailleurs que dans gestion_fit pour riz avec débit variables/courbes carac
    Public Sub GEN_Initialisation_Avant_Fit()

        ' For the entry's Analytical_Type, marks every parameter as not fitted and copies the last
        ' fitted values into the initial guesses, so the next fit starts from the previous result
        ' with everything frozen until flags are set again. 'nul' and an empty type become
        ' 'linear'. Linear, splines and the interpolation types need nothing, and an unknown type
        ' shows a message.
        If GEN_Definitions.Indice = 0 Then Exit Sub

        Dim k As Integer

        ' Both 'nul' and an empty string become 'linear', so the empty case below is never reached
        ' from here.
        If VAR_InfoProperties(Indice).Analytical_Type = "nul" Then
            VAR_InfoProperties(Indice).Analytical_Type = "linear"
        End If

        If VAR_InfoProperties(Indice).Analytical_Type = "" Then
            VAR_InfoProperties(Indice).Analytical_Type = "linear"
        End If
        Select Case VAR_InfoProperties(Indice).Analytical_Type

            Case Is = ""
            Case Is = "linear"
                GoTo GEN_Gestion_Fit_SortieInitialisation
            Case Is = "splines"
                GoTo GEN_Gestion_Fit_SortieInitialisation
            Case Is = "power"
                With VAR_PowerFit(Indice)
                    .Alpha_Fit = False
                    .YMax_Fit = False
                    .Alpha_Initial_SI = .Alpha_SI
                    .YMax_Initial_SI = .YMax_SI


                End With
            Case Is = "modified Power"

                With VAR_ModPowerFit(Indice)
                    .Alpha_Fit = False
                    .YMax_Fit = False
                    .H_Fit = False
                    .V_Fit = False

                    .Alpha_Initial_SI = .Alpha_SI
                    .YMax_Initial_SI = .YMax_SI
                    .H_Initial_SI = .H_SI
                    .V_Initial_SI = .V_SI

                End With
            Case Is = "LET", "Kr LET"

                With VAR_LETFit(Indice)
                    .L_Fit = False
                    .YMax_Fit = False
                    .E_Fit = False
                    .T_Fit = False

                    .L_Initial_SI = .L_SI
                    .YMax_Initial_SI = .YMax_SI
                    .E_Initial_SI = .E_SI
                    .T_Initial_SI = .T_SI

                End With
            Case Is = "log(1-X/X)"

                With VAR_LogXFit(Indice)
                    .Eps_Fit = False
                    .a_Fit = False
                    .b_Fit = False

                    .Eps_Initial_SI = .Eps_SI
                    .a_Initial_SI = .a_SI
                    .b_Initial_SI = .b_SI


                End With
            Case Is = "bi-exponential"

                With VAR_BiExpFit(Indice)
                    .Yo_Fit = False
                    .Yinf_Fit = False
                    .Alpha_Fit = False
                    .Tau1_Fit = False
                    .Tau2_Fit = False

                    .Yo_Initial_SI = .Yo_SI
                    .Yinf_Initial_SI = .Yinf_SI
                    .Alpha_Initial_SI = .Alpha_SI
                    .Tau1_Initial_SI = .Tau1_SI
                    .Tau2_Initial_SI = .Tau2_SI

                End With
            ' Matched case-insensitively under Option Compare Text; each of the Nb_Steps steps is
            ' reset the same way, and zero steps changes nothing.
            Case Is = "biExp multi-step"

                With VAR_BiExp_Multi(Indice)
                    If .Nb_Steps > 0 Then

                        For k = 1 To .Nb_Steps
                            .Yo_Fit(k) = False
                            .Yinf_Fit(k) = False
                            .Alpha_Fit(k) = False
                            .Tau1_Fit(k) = False
                            .Tau2_Fit(k) = False

                            .Yo_Initial_SI(k) = .Yo_SI(k)
                            .Yinf_Initial_SI(k) = .Yinf_SI(k)
                            .Alpha_Initial_SI(k) = .Alpha_SI(k)
                            .Tau1_Initial_SI(k) = .Tau1_SI(k)
                            .Tau2_Initial_SI(k) = .Tau2_SI(k)
                        Next k

                    End If

                End With
            Case Is = "parabolic"

                With VAR_ParaboleFit(Indice)
                    .a0_Fit = False
                    .a1_Fit = False
                    .a2_Fit = False
                    .a0_Initial_SI = .a0_SI
                    .a1_Initial_SI = .a1_SI
                    .a2_Initial_SI = .a2_SI


                End With
            Case Is = "modified hyperbolic"

                With VAR_HyperbolicFit(Indice)
                    .a_Fit = False
                    .b_Fit = False
                    .c_Fit = False
                    .Alpha_Fit = False
                    .a_Initial_SI = .a_SI
                    .b_Initial_SI = .b_SI
                    .c_Initial_SI = .c_SI
                    .Alpha_Initial_SI = .Alpha_SI


                End With
            ' Every threshold variant's fields are reset, whatever Threshold currently holds.
            Case Is = "log(X^Beta)"

                With VAR_LogBetaFit(Indice)
                    .Smin_Fit = False
                    .Smax_Fit = False
                    .PoSmax_Fit = False
                    .PoSmin_Fit = False
                    .Po_Fit = False
                    .Pt_Fit = False
                    .beta_Fit = False
                    .So_Fit = False
                    .Po_Initial_SI = .Po_SI
                    .Pt_Initial_SI = .Pt_SI
                    .beta_Initial_SI = .beta_SI
                    .So_Initial_SI = .So_SI

                    .Smin_Initial_SI = .Smin_SI
                    .Smax_Initial_SI = .Smax_SI
                    .PoSmax_Initial_SI = .PoSmax_SI

                    .PoSmin_Initial_SI = .PoSmin_SI
                End With
            ' Satmin_Fit and Satmax_Fit are cleared too, though no initial values are copied for
            ' them.
            Case Is = "Pc LET"

                With VAR_Pc_LETFit(Indice)
                    .Satmin_Fit = False
                    .Satmax_Fit = False
                    .Forced_L_Fit = False
                    .Forced_E_Fit = False
                    .Forced_T_Fit = False


                    .Spontaneous_L_Fit = False
                    .Spontaneous_E_Fit = False
                    .Spontaneous_T_Fit = False

                    .Pmax_Fit = False
                    .Pmin_Fit = False
                    .Pt_Fit = False

                    .Forced_L_Initial_SI = .Forced_L_SI
                    .Forced_E_Initial_SI = .Forced_E_SI
                    .Forced_T_Initial_SI = .Forced_T_SI


                    .Spontaneous_L_Initial_SI = .Spontaneous_L_SI
                    .Spontaneous_E_Initial_SI = .Spontaneous_E_SI
                    .Spontaneous_T_Initial_SI = .Spontaneous_T_SI

                    .Pmax_Initial_SI = .Pmax_SI
                    .Pmin_Initial_SI = .Pmin_SI
                    .Pt_Initial_SI = .Pt_SI

                End With

            Case Is = "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                GoTo GEN_Gestion_Fit_SortieInitialisation
            Case Is = "Splines Multi-Step"
                GoTo GEN_Gestion_Fit_SortieInitialisation
            ' Any type not listed, including multi-step bi-exponential under other spellings,
            ' reaches this message.
            Case Else


                MsgBox("error in GEN_initialisation_avant_fit")
        End Select

GEN_Gestion_Fit_SortieInitialisation:

    End Sub

    ''' <summary>
    ''' Closes any open bi-exponential form whose title equals the entry's Name, then shows a fresh
    ''' one. Flag_Initialization is True during Show; the form is then activated and its frames
    ''' refreshed.
    ''' </summary>
    Public Sub GEN_LanceFeuille_biExp()

        If GEN_Definitions.Indice = 0 Then Exit Sub

        ' Each pass closes at most one matching form and then stops scanning, because closing
        ' changes Application.OpenForms under the running index; seven passes can close up to
        ' seven forms.
        For i = 1 To 7

            Dim ix As Integer, j As Integer, p As String, Present As Boolean

            Present = False
            ' The scan compares each open form's Name, then its title Text against the entry's
            ' Name.
            For ix = 0 To Application.OpenForms.Count - 1
                p = Application.OpenForms.Item(ix).Name
                If p = "frmGEN_Fit_BiExp" Then
                    Dim titreform As String
                    titreform = Application.OpenForms.Item(ix).Text
                    For j = 1 To GEN_Definitions.GEN_IndexMax
                        If titreform = VAR_InfoProperties(Indice).Name Then
                            Application.OpenForms.Item(ix).Close()
                            Present = True
                            Exit For
                        End If
                    Next j
                    If Present Then Exit For
                End If
            Next ix

        Next i

        ' Flag_Initialization is True only while the form is being shown.
        GEN_Defaut.Navigation.Flag_Initialization = True

        frmGEN_Fit_BiExp.Show()

        GEN_Defaut.Navigation.Flag_Initialization = False

        frmGEN_Fit_BiExp.Activate()

        frmGEN_Fit_BiExp.Actualise_Frames()


    End Sub

    ''' <summary>
    ''' Same close-and-reopen sequence for the multi-step bi-exponential form. Instead of calling
    ''' Actualise_Frames, it records the form as visible and focused in Navigation.
    ''' </summary>
    Public Sub GEN_LanceFeuille_BiExp_Multi()

        If GEN_Definitions.Indice = 0 Then Exit Sub

        For i = 1 To 7

            Dim ix As Integer, j As Integer, p As String, Present As Boolean

            Present = False
            For ix = 0 To Application.OpenForms.Count - 1
                p = Application.OpenForms.Item(ix).Name
                If p = "frmGEN_Fit_BiExp_Multi" Then
                    Dim titreform As String
                    titreform = Application.OpenForms.Item(ix).Text
                    For j = 1 To GEN_Definitions.GEN_IndexMax
                        If titreform = VAR_InfoProperties(Indice).Name Then
                            Application.OpenForms.Item(ix).Close()
                            Present = True
                            Exit For
                        End If
                    Next j
                    If Present Then Exit For
                End If
            Next ix

        Next i

        GEN_Defaut.Navigation.Flag_Initialization = True

        frmGEN_Fit_BiExp_Multi.Show()

        GEN_Defaut.Navigation.Flag_Initialization = False

        frmGEN_Fit_BiExp_Multi.Activate()

        ' These two writes let GEN_EffaceFeuille_Fit and the focus logic find this form.
        GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_FIT_BIEXP_MULTI) = True
        GEN_Defaut.Navigation.Feuille_Focus = FORM_GEN_FIT_BIEXP_MULTI

    End Sub

    ''' <summary>
    ''' Opens the fit form that matches Analytical_Type after closing every open fit form through
    ''' GEN_EffaceFeuille_Fit.
    ''' </summary>
    Public Sub GEN_LanceFeuille_Fit()
        'Demarre la feuille correspondant a la loi (detruit avant, au cas ou)
        'à la séquence activate

        'Elle detruit les autres feuilles fit PUIS
        GEN_EffaceFeuille_Fit()


        ' Forms are closed before this check, so with no entry selected every fit form is still
        ' closed.
        If GEN_Definitions.Indice = 0 Then Exit Sub
        'Vérifie si le I est différent de 0

        Select Case VAR_InfoProperties(Indice).Analytical_Type

            Case Is = ""
            ' 'linear' opens no form and computes the interpolant directly; the interpolation
            ' types also compute without a form. An unknown type shows a message.
            Case Is = "linear"
                GEN_CalculFit_Linear()
            Case Is = "splines"
                GEN_LanceFeuille_Splines()
            Case Is = "power"
                GEN_LanceFeuille_Power()
            Case Is = "modified Power"
                GEN_LanceFeuille_ModPower()
            Case Is = "LET", "Kr LET"
                GEN_LanceFeuille_LET()
            Case Is = "log(1-X/X)"
                GEN_LanceFeuille_LogX()
            Case Is = "Pc LET"
                GEN_LanceFeuille_PcLET()
            Case Is = "bi-exponential"
                GEN_LanceFeuille_biExp()
            ' Matches 'biExp Multi-Step' and the other spellings of it in this module, because
            ' comparisons ignore case.
            Case Is = "biExp Multi-Step"
                GEN_LanceFeuille_BiExp_Multi()
            Case Is = "parabolic"
                GEN_LanceFeuille_Parabole()
            Case Is = "modified hyperbolic"
                GEN_LanceFeuille_Hyperbolic()
            Case Is = "log(X^Beta)"
                GEN_LanceFeuille_LogBeta()
            Case Is = "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                GEN_CalculInterpol_CubicSplines()
            Case Is = "Splines Multi-Step"
                GEN_LanceFeuille_Splines_Multi()
            Case Else
                MsgBox("error in lancefeuille_fit")
        End Select


    End Sub

    ''' <summary>
    ''' Same close-and-reopen sequence as GEN_LanceFeuille_biExp, for frmGEN_Fit_Hyperbolic.
    ''' </summary>
    Public Sub GEN_LanceFeuille_Hyperbolic()


        If GEN_Definitions.Indice = 0 Then Exit Sub

        For i = 1 To 7

            Dim ix As Integer, j As Integer, p As String, Present As Boolean

            Present = False
            For ix = 0 To Application.OpenForms.Count - 1
                p = Application.OpenForms.Item(ix).Name
                If p = "frmGEN_Fit_Hyperbolic" Then
                    Dim titreform As String
                    titreform = Application.OpenForms.Item(ix).Text
                    For j = 1 To GEN_Definitions.GEN_IndexMax
                        If titreform = VAR_InfoProperties(Indice).Name Then
                            Application.OpenForms.Item(ix).Close()
                            Present = True
                            Exit For
                        End If
                    Next j
                    If Present Then Exit For
                End If
            Next ix

        Next i

        GEN_Defaut.Navigation.Flag_Initialization = True

        frmGEN_Fit_Hyperbolic.Show()

        GEN_Defaut.Navigation.Flag_Initialization = False

        frmGEN_Fit_Hyperbolic.Activate()

        frmGEN_Fit_Hyperbolic.Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Same close-and-reopen sequence, for frmGEN_Fit_PcLET; GEN_Validate_Fit also calls it
    ''' directly for Pc LET.
    ''' </summary>
    Public Sub GEN_LanceFeuille_PcLET()


        If GEN_Definitions.Indice = 0 Then Exit Sub

        For i = 1 To 7

            Dim ix As Integer, j As Integer, p As String, Present As Boolean

            Present = False
            For ix = 0 To Application.OpenForms.Count - 1
                p = Application.OpenForms.Item(ix).Name
                If p = "frmGEN_Fit_PcLET" Then
                    Dim titreform As String
                    titreform = Application.OpenForms.Item(ix).Text
                    For j = 1 To GEN_Definitions.GEN_IndexMax
                        If titreform = VAR_InfoProperties(Indice).Name Then
                            Application.OpenForms.Item(ix).Close()
                            Present = True
                            Exit For
                        End If
                    Next j
                    If Present Then Exit For
                End If
            Next ix

        Next i

        GEN_Defaut.Navigation.Flag_Initialization = True

        frmGEN_Fit_PcLET.Show()

        GEN_Defaut.Navigation.Flag_Initialization = False

        frmGEN_Fit_PcLET.Activate()

        frmGEN_Fit_PcLET.Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Shows frmGEN_Fit_LogBeta with the same sequence of flags, Show, Activate and
    ''' Actualise_Frames as the other launchers.
    ''' </summary>
    Public Sub GEN_LanceFeuille_LogBeta()

        If GEN_Definitions.Indice = 0 Then Exit Sub

        For i = 1 To 7

            Dim ix As Integer, j As Integer, p As String, Present As Boolean

            Present = False
            For ix = 0 To Application.OpenForms.Count - 1
                p = Application.OpenForms.Item(ix).Name
                If p = "frmGEN_Fit_Hyperbolic" Then
                    Dim titreform As String
                    titreform = Application.OpenForms.Item(ix).Text
                    For j = 1 To GEN_Definitions.GEN_IndexMax
                        If titreform = VAR_InfoProperties(Indice).Name Then
                            Application.OpenForms.Item(ix).Close()
                            Present = True
                            Exit For
                        End If
                    Next j
                    If Present Then Exit For
                End If
            Next ix

        Next i

        GEN_Defaut.Navigation.Flag_Initialization = True

        frmGEN_Fit_LogBeta.Show()

        GEN_Defaut.Navigation.Flag_Initialization = False

        frmGEN_Fit_LogBeta.Activate()

        frmGEN_Fit_LogBeta.Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Same close-and-reopen sequence, for frmGEN_Fit_LogX.
    ''' </summary>
    Public Sub GEN_LanceFeuille_LogX()


        If GEN_Definitions.Indice = 0 Then Exit Sub

        For i = 1 To 7

            Dim ix As Integer, j As Integer, p As String, Present As Boolean

            Present = False
            For ix = 0 To Application.OpenForms.Count - 1
                p = Application.OpenForms.Item(ix).Name
                If p = "frmGEN_Fit_LogX" Then
                    Dim titreform As String
                    titreform = Application.OpenForms.Item(ix).Text
                    For j = 1 To GEN_Definitions.GEN_IndexMax
                        If titreform = VAR_InfoProperties(Indice).Name Then
                            Application.OpenForms.Item(ix).Close()
                            Present = True
                            Exit For
                        End If
                    Next j
                    If Present Then Exit For
                End If
            Next ix

        Next i

        GEN_Defaut.Navigation.Flag_Initialization = True

        frmGEN_Fit_LogX.Show()

        GEN_Defaut.Navigation.Flag_Initialization = False

        frmGEN_Fit_LogX.Activate()

        frmGEN_Fit_LogX.Actualise_Frames()
    End Sub

    ''' <summary>
    ''' Same close-and-reopen sequence, for frmGEN_Fit_ModPower; it is private, reached only through
    ''' GEN_LanceFeuille_Fit.
    ''' </summary>
    Private Sub GEN_LanceFeuille_ModPower()


        If GEN_Definitions.Indice = 0 Then Exit Sub

        For i = 1 To 7

            Dim ix As Integer, j As Integer, p As String, Present As Boolean

            Present = False
            For ix = 0 To Application.OpenForms.Count - 1
                p = Application.OpenForms.Item(ix).Name
                If p = "frmGEN_Fit_ModPower" Then
                    Dim titreform As String
                    titreform = Application.OpenForms.Item(ix).Text
                    For j = 1 To GEN_Definitions.GEN_IndexMax
                        If titreform = VAR_InfoProperties(Indice).Name Then
                            Application.OpenForms.Item(ix).Close()
                            Present = True
                            Exit For
                        End If
                    Next j
                    If Present Then Exit For
                End If
            Next ix

        Next i

        GEN_Defaut.Navigation.Flag_Initialization = True

        frmGEN_Fit_ModPower.Show()

        GEN_Defaut.Navigation.Flag_Initialization = False

        frmGEN_Fit_ModPower.Activate()

        frmGEN_Fit_ModPower.Actualise_Frames()
    End Sub

    ''' <summary>
    ''' Same close-and-reopen sequence, for frmGEN_Fit_LET; LET and Kr LET both land here.
    ''' </summary>
    Private Sub GEN_LanceFeuille_LET()


        If GEN_Definitions.Indice = 0 Then Exit Sub

        For i = 1 To 7

            Dim ix As Integer, j As Integer, p As String, Present As Boolean

            Present = False
            For ix = 0 To Application.OpenForms.Count - 1
                p = Application.OpenForms.Item(ix).Name
                If p = "frmGEN_Fit_LET" Then
                    Dim titreform As String
                    titreform = Application.OpenForms.Item(ix).Text
                    For j = 1 To GEN_Definitions.GEN_IndexMax
                        If titreform = VAR_InfoProperties(Indice).Name Then
                            Application.OpenForms.Item(ix).Close()
                            Present = True
                            Exit For
                        End If
                    Next j
                    If Present Then Exit For
                End If
            Next ix

        Next i

        GEN_Defaut.Navigation.Flag_Initialization = True

        frmGEN_Fit_LET.Show()

        GEN_Defaut.Navigation.Flag_Initialization = False

        frmGEN_Fit_LET.Activate()

        frmGEN_Fit_LET.Actualise_Frames()
    End Sub

    ''' <summary>
    ''' Same close-and-reopen sequence, for frmGEN_Fit_Parabole.
    ''' </summary>
    Private Sub GEN_LanceFeuille_Parabole()


        If GEN_Definitions.Indice = 0 Then Exit Sub

        For i = 1 To 7

            Dim ix As Integer, j As Integer, p As String, Present As Boolean

            Present = False
            For ix = 0 To Application.OpenForms.Count - 1
                p = Application.OpenForms.Item(ix).Name
                If p = "frmGEN_Fit_Parabole" Then
                    Dim titreform As String
                    titreform = Application.OpenForms.Item(ix).Text
                    For j = 1 To GEN_Definitions.GEN_IndexMax
                        If titreform = VAR_InfoProperties(Indice).Name Then
                            Application.OpenForms.Item(ix).Close()
                            Present = True
                            Exit For
                        End If
                    Next j
                    If Present Then Exit For
                End If
            Next ix

        Next i


        GEN_Defaut.Navigation.Flag_Initialization = True

        frmGEN_Fit_Parabole.Show()

        GEN_Defaut.Navigation.Flag_Initialization = False

        frmGEN_Fit_Parabole.Activate()

        frmGEN_Fit_Parabole.Actualise_Frames()
    End Sub

    ''' <summary>
    ''' Same close-and-reopen sequence, for frmGEN_Fit_Power.
    ''' </summary>
    Private Sub GEN_LanceFeuille_Power()


        If GEN_Definitions.Indice = 0 Then Exit Sub

        For i = 1 To 7

            Dim ix As Integer, j As Integer, p As String, Present As Boolean

            Present = False
            For ix = 0 To Application.OpenForms.Count - 1
                p = Application.OpenForms.Item(ix).Name
                If p = "frmGEN_Fit_Power" Then
                    Dim titreform As String
                    titreform = Application.OpenForms.Item(ix).Text
                    For j = 1 To GEN_Definitions.GEN_IndexMax
                        If titreform = VAR_InfoProperties(Indice).Name Then
                            Application.OpenForms.Item(ix).Close()
                            Present = True
                            Exit For
                        End If
                    Next j
                    If Present Then Exit For
                End If
            Next ix

        Next i

        GEN_Defaut.Navigation.Flag_Initialization = True

        frmGEN_Fit_Power.Show()

        GEN_Defaut.Navigation.Flag_Initialization = False

        frmGEN_Fit_Power.Activate()

        frmGEN_Fit_Power.Actualise_Frames()
    End Sub

    ''' <summary>
    ''' Same close-and-reopen sequence, for frmGEN_Fit_Splines.
    ''' </summary>
    Public Sub GEN_LanceFeuille_Splines()


        If GEN_Definitions.Indice = 0 Then Exit Sub

        For i = 1 To 7

            Dim ix As Integer, j As Integer, p As String, Present As Boolean

            Present = False
            For ix = 0 To Application.OpenForms.Count - 1
                p = Application.OpenForms.Item(ix).Name
                If p = "frmGEN_Fit_Splines" Then
                    Dim titreform As String
                    titreform = Application.OpenForms.Item(ix).Text
                    For j = 1 To GEN_Definitions.GEN_IndexMax
                        If titreform = VAR_InfoProperties(Indice).Name Then
                            Application.OpenForms.Item(ix).Close()
                            Present = True
                            Exit For
                        End If
                    Next j
                    If Present Then Exit For
                End If
            Next ix

        Next i

        GEN_Defaut.Navigation.Flag_Initialization = True

        frmGEN_Fit_Splines.Show()

        GEN_Defaut.Navigation.Flag_Initialization = False

        frmGEN_Fit_Splines.Activate()

        frmGEN_Fit_Splines.Actualise_Frames()
    End Sub

    ''' <summary>
    ''' Same close-and-reopen sequence, for frmGEN_Fit_Splines_Multi.
    ''' </summary>
    Public Sub GEN_LanceFeuille_Splines_Multi()


        If GEN_Definitions.Indice = 0 Then Exit Sub

        For i = 1 To 7

            Dim ix As Integer, j As Integer, p As String, Present As Boolean

            Present = False
            For ix = 0 To Application.OpenForms.Count - 1
                p = Application.OpenForms.Item(ix).Name
                If p = "frmGEN_Fit_Splines_Multi" Then
                    Dim titreform As String
                    titreform = Application.OpenForms.Item(ix).Text
                    For j = 1 To GEN_Definitions.GEN_IndexMax
                        If titreform = VAR_InfoProperties(Indice).Name Then
                            Application.OpenForms.Item(ix).Close()
                            Present = True
                            Exit For
                        End If
                    Next j
                    If Present Then Exit For
                End If
            Next ix

        Next i

        GEN_Defaut.Navigation.Flag_Initialization = True

        frmGEN_Fit_Splines_Multi.Show()

        GEN_Defaut.Navigation.Flag_Initialization = False

        frmGEN_Fit_Splines_Multi.Activate()

        frmGEN_Fit_Splines_Multi.Actualise_Frames()
    End Sub

    ' Comme pour les splines_
    Public Sub GEN_SplinesFit_Initialisation()

        ' places les unites si necessaires
        ' met dans points.xdata(1,j) les coordonnees
        ' reduites divisees par la valeur moyenne si vx=true
        ' , applique un facteur dans le cas contraire

        On Error GoTo Sortie

        ' The wait cursor is set before the Indice check, so returning at Indice 0 leaves it set.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        If GEN_Definitions.Indice = 0 Then Exit Sub ' Vérifie le I

        Dim j As Integer

        With GEN_Defaut.VAR_splinesfit(Indice)

            ' Validated is cleared on every refresh.
            .Validated = False

            ' Rebuilds FilePoints from the edit points, with X through GEN_Calcul_XAdim and row 3
            ' set to 1. With no points it restores the cursor and returns, leaving the constraint
            ' fields untouched.
            .NbPoints = VAR_EditPoints(Indice).NbPoints
            If .NbPoints = 0 Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            ReDim .FilePoints(3, .NbPoints)
            For j = 1 To .NbPoints
                .FilePoints(1, j) = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, j))
                .FilePoints(2, j) = (VAR_EditPoints(Indice).Values_SI(2, j))
                .FilePoints(3, j) = 1
            Next j

            ' A checked first-point value comes from the first data Y when TypeFirstPoint is
            ' 'data', or from the given value when it is 'value'. Any other text leaves the
            ' previous value in place.
            If .Check_FirstPoint_Value Then
                Select Case .TypeFirstPoint
                    Case Is = "data"
                        .FirstPoint_Values_SI = .FilePoints(2, 1)
                    Case Is = "value"
                        .FirstPoint_Values_SI = .FirstPoint_Value_Given
                End Select
            End If

            ' End slopes and their knot ranges are copied from the given fields whenever they are
            ' checked.
            If .Check_FirstPoint_Deriv Then
                .FirstPoint_Deriv_SI = .FirstPoint_Deriv_Given
                .FirstPoint_Deriv_Range_SI = .FirstPoint_Deriv_Range_Given
            End If
            If .Check_LastPoint_Value Then
                Select Case .TypeLastPoint
                    Case Is = "data"
                        .LastPoint_Values_SI = .FilePoints(2, .NbPoints)
                    Case Is = "value"
                        .LastPoint_Values_SI = .LastPoint_Value_Given
                End Select
            End If

            If .Check_LastPoint_Deriv Then
                .LastPoint_Deriv_SI = .LastPoint_Deriv_Given
                .LastPoint_Deriv_Range_SI = .LastPoint_Deriv_Range_Given
            End If

            ' The min/max X is taken through GEN_Calcul_XAdim so it can be compared with the point
            ' X values in GEN_CalculFit_Splines; the Y is used as given.
            If .TypeContrainte = "minimum" Or .TypeContrainte = "maximum" Then

                .MinMax_X_SI = GEN_Calcul_XAdim(.MinMax_X_Given)
                .MinMax_Y_SI = .MinMax_Y_Given

            End If



        End With


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub
' Any runtime error lands here; the message is shown only while Navigation.Fit_Asked is set.
Sortie:

        If Navigation.Fit_Asked Then MsgBox("error: missing or non numeric data")

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Checks that the entry can be fitted, then resets its parameters with
    ''' GEN_Initialisation_Avant_Fit and opens its fit form through GEN_LanceFeuille_Fit. It then
    ''' shows only the entry's edit-point graph, records which form has focus and hands over to
    ''' GEN_Selection_FULL.Select_Moteur. Failures put a message in erreurmsg and jump to
    ''' SortieErreur2, which resets the entry's type to 'linear' before showing it.
    ''' </summary>
    Public Sub GEN_Validate_Fit()
        'Calcule les "y" des points et en redondant avec les points d'edition 
        'à la limite les deux ne font qu'un et le calcul revient à modifier les y

        Dim i As Integer
        Dim erreurmsg As String = ""
        Dim Comparison_Activate As Boolean = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' With Indice 0 the If skips the Exit Sub, so execution continues into SortieErreur2 and
        ' shows this message.
        If Indice = 0 Then
            erreurmsg = "error: no type of data selected"
        Else
            ' Pc LET depends on GEN_Info.Control_version. When allowed, its form is opened here,
            ' then closed and reopened through GEN_LanceFeuille_Fit below.
            If VAR_InfoProperties(Indice).Analytical_Type = "Pc LET" Then
                If GEN_Info.Control_version >= 2018 Then
                    GEN_LanceFeuille_PcLET()
                Else
                    erreurmsg = "Pc LET function only available for QUARIDOR 2018 and higher versions. Contact us for upgrading."
                    GoTo SortieErreur2
                End If
            End If

            ' Both the loaded data and the edit points must be non-empty; Fit_Asked is cleared on
            ' these failures.
            If VAR_DataPoints(Indice).NbPoints = 0 Then
                erreurmsg = " error : no data point, load data points first"
                Navigation.Fit_Asked = False
                GoTo SortieErreur2
            End If
            If VAR_EditPoints(Indice).NbPoints = 0 Then
                erreurmsg = " error : no data point to edit, load data points first"
                Navigation.Fit_Asked = False
                GoTo SortieErreur2
            End If
            Select Case VAR_InfoProperties(Indice).Analytical_Type
                ' Multi-step types need the Two Phase Flow category and at least one block time,
                ' and BlocTimes_T(2) must not precede the entry's lowest X.
                Case Is = "biExp Multi-Step", "Splines Multi-Step"
                    If GEN_Info.Categorie = "Two Phase Flow" Then
                        If GEN_Info.BlocTimes_Nb >= 1 Then
                            If GEN_Defaut.GEN_Info.BlocTimes_T(2) < GEN_Defaut.VAR_InfoProperties(Indice).LowerX_Values_SI Then
                                Dim msg_Time As String
                                msg_Time = "The time at the of the first BT is less than the time of the first point to fit." + Chr(13) & Chr(10) + "Change the BT time value or the first edit point abscissa in the edit panel."
                                erreurmsg = msg_Time
                                GoTo SortieErreur2
                            End If

                            ' Block times must increase strictly; for example, with BlocTimes_Nb =
                            ' 3 and times 0, 10, 10, the check fails at i = 2.
                            For i = 1 To GEN_Defaut.GEN_Info.BlocTimes_Nb - 1
                                If (GEN_Defaut.GEN_Info.BlocTimes_T(i + 1) <= GEN_Defaut.GEN_Info.BlocTimes_T(i)) Then
                                    Dim msg_Time As String
                                    msg_Time = "Time step must be strictly increasing." + Chr(13) & Chr(10) + "Please check block time values."
                                    erreurmsg = msg_Time
                                    GoTo SortieErreur2
                                End If
                            Next i

                        Else
                            erreurmsg = "Please enter block times first."
                            GoTo SortieErreur2
                        End If
                    Else
                        ' This branch shows its own message and returns without resetting the type
                        ' to 'linear'.
                        MsgBox("Sorry, block times needed. Only available in Two Phase Flow.")
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
            End Select

            ' Parameters are frozen at their last values before the form opens, so the form starts
            ' with nothing marked free.
            GEN_Initialisation_Avant_Fit()
            GEN_LanceFeuille_Fit()

            ' Hides the edit-point display of every entry, then shows the current one.
            For i = 1 To GEN_IndexMax
                VAR_DisplayGraph_EditPoints(i).Visible = False
            Next i
            VAR_DisplayGraph_EditPoints(Indice).Visible = True


            ' 'linear' sets no focus, and the interpolation types jump straight to Sortie.
            Select Case VAR_InfoProperties(Indice).Analytical_Type
                Case Is = "linear"

                Case Is = "splines"
                    Navigation.Feuille_Focus = FORM_GEN_FIT_SPLINES
                Case Is = "power"
                    Navigation.Feuille_Focus = FORM_GEN_FIT_POWER
                Case Is = "modified Power"
                    Navigation.Feuille_Focus = FORM_GEN_FIT_MODIFIED_POWER
                Case Is = "LET", "Kr LET"
                    Navigation.Feuille_Focus = 90
                Case Is = "log(1-X/X)"
                    Navigation.Feuille_Focus = FORM_GEN_FIT_LOG_X
                Case Is = "bi-exponential"
                    Navigation.Feuille_Focus = FORM_GEN_FIT_BIEXP
                Case Is = "biExp Multi-Step"
                    Navigation.Feuille_Focus = FORM_GEN_FIT_BIEXP_MULTI
                Case Is = "parabolic"
                    Navigation.Feuille_Focus = FORM_GEN_FIT_PARABOLE
                Case Is = "modified hyperbolic"
                    Navigation.Feuille_Focus = FORM_GEN_FIT_HYPERBOLIC
                Case Is = "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    GoTo Sortie
                Case Is = "Splines Multi-Step"
                    Navigation.Feuille_Focus = FORM_GEN_FIT_SPLINES_MULTI
                Case Is = "log(X^Beta)"
                    Navigation.Feuille_Focus = FORM_GEN_FIT_LOGBETA
                Case Is = "Pc LET"
                    Navigation.Feuille_Focus = FORM_GEN_FIT_PC_LET
            End Select

' Fit_Asked is cleared both before and after Select_Moteur runs.
Sortie:

            Navigation.Fit_Asked = False   'Termine le fit

            GEN_Selection_FULL.Select_Moteur() 'à la fin: modifie l'indice et met en place moteur avec ISCALE

            Navigation.Fit_Asked = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Exit Sub
        End If
' Reached through the error jumps, and also by fall-through when Indice is 0.
SortieErreur2:
        VAR_InfoProperties(Indice).Analytical_Type = "linear"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        If erreurmsg <> "" Then MsgBox(erreurmsg)

    End Sub

    ''' <summary>
    ''' Wraps SPLINESCALCULDER. It allocates three work arrays of Korder slots from index 1, sets
    ''' the working directory, and passes der, X and the 1-based knot and coefficient arrays from
    ''' element 1. The routine's result comes back in Y and its status in isev.
    ''' </summary>
    Public Sub SplinesCalculDer_VB(ByRef der As Integer, ByRef X As Double, ByRef Korder As Integer, ByRef XKnot() As Double, ByRef nCoef As Integer, ByRef Coef() As Double, ByRef Y As Double, ByRef isev As Integer)
        Dim WK1(0 To Korder) As Double
        Dim WK2(0 To Korder) As Double
        Dim WK3(0 To Korder) As Double
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)

        Dim Nout1, Nout2 As Integer

        ' Nout1 and Nout2 are fresh locals passed as zero on every call.
        SPLINESCALCULDER(der, X, Korder, XKnot(1), nCoef, Coef(1), Y, Nout1, Nout2, WK1(1), WK2(1), WK3(1), isev)

    End Sub

    ''' <summary>
    ''' Wraps SPLINESCALCULINT for the interval a..b. Its four scratch arrays have Korder + 1 slots
    ''' from index 1, and the result comes back in Y with the status in isev.
    ''' </summary>
    Public Sub SplinesCalculInt_VB(ByRef a As Double, ByRef b As Double, ByRef Korder As Integer, ByRef XKnot() As Double, ByRef nCoef As Integer, ByRef Coef() As Double, ByRef Y As Double, ByRef isev As Integer)
        Dim TCOEF(0 To Korder + 1) As Double
        Dim AJ(0 To Korder + 1) As Double
        Dim DL(0 To Korder + 1) As Double
        Dim DR(0 To Korder + 1) As Double
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)

        Dim Nout1, Nout2 As Integer

        ' The knot and coefficient arrays are passed from element 1, like every 1-based array in
        ' this module.
        SPLINESCALCULINT(a, b, Korder, XKnot(1), nCoef, Coef(1), Y, Nout1, Nout2, TCOEF(1), AJ(1), DL(1), DR(1), isev)

    End Sub

    ''' <summary>
    ''' Wraps SPLINESCONFIT. It sizes every scratch array from the data count NDATA, the constraint
    ''' count nXval, Korder and nCoef, and converts the two matrices to the zero-based transposed
    ''' layout. The 1-based vectors are passed from element 1, and the coefficients come back in
    ''' Coef. H, G, a, RHS and the work arrays are locals, so only the ByRef arguments carry results
    ''' back.
    ''' </summary>
    Public Sub SPLINESCONFIT_VB(ByRef NDATA As Integer, ByRef Xdata() As Double, ByRef YData() As Double, ByRef Weight() As Double, ByRef nXval As Integer, ByRef xVal() As Double, ByRef nHard As Integer, ByRef Ider() As Integer, ByRef Itype() As Integer, ByRef BL() As Double, ByRef BU() As Double, ByRef Korder As Integer, ByRef XKnot() As Double, ByRef nCoef As Integer, ByRef Coef() As Double, ByRef isev As Integer)
        Dim H(,) As Double
        ReDim H(0 To nCoef, 0 To nCoef)
        Dim G(0 To nCoef) As Double
        Dim a(,) As Double
        ' a has 2*nXval + Korder rows and nCoef + 1 columns, plus the unused row and column 0; for
        ' example, 4 constraint abscissas, order 4 and 7 coefficients give 12 by 8.
        ReDim a(0 To (2 * nXval + Korder), 0 To (nCoef + 1))
        Dim RHS(0 To 2 * nXval + Korder) As Double
        ' Example sizing with NDATA = 20, nXval = 4, Korder = 4 and nCoef = 7: the terms 203, 45,
        ' 12*(12 + 7 + 32) = 612 and 61 sum to 921, so WK runs 0 To 1842. nCoef*(5*nCoef + 23) is
        ' always even, so the division by 2 is exact.
        Dim WK(0 To 2 * ((5 * nCoef * nCoef + 23 * nCoef) / 2 + (Korder + 1) * (2 * Korder + 1) + (2 * nXval + Korder) * (2 * nXval + Korder + nCoef + 32) + 3 * NDATA + 1)) As Double
        Dim IPERM(0 To nXval) As Integer
        Dim IWK(0 To (2 * (NDATA + 30 * (2 * nXval + Korder) + 4 * nCoef))) As Integer
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)

        Dim Nout1, Nout2 As Integer
        Dim HH(,) As Double
        Dim aa(,) As Double
        ' The ReDims are replaced at once by the conversion results below.
        ReDim HH(0 To H.GetLength(0) - 2, 0 To H.GetLength(1) - 2)
        ReDim aa(0 To a.GetLength(0) - 2, 0 To a.GetLength(1) - 2)
        HH = TransposeReOrderMatrix_Inv(H)
        aa = TransposeReOrderMatrix_Inv(a)

        ' The matrices are passed by element (0, 0) of their zero-based copies; every other array
        ' is passed from element 1.
        SPLINESCONFIT(NDATA, Xdata(1), YData(1), Weight(1), nXval, xVal(1), nHard, Ider(1), Itype(1), BL(1), BU(1), Korder, XKnot(1), nCoef, Coef(1), Nout1, Nout2, HH(0, 0), G(1), aa(0, 0), RHS(1), WK(1), IPERM(1), IWK(1), isev)

        ' Converting back restores the 1-based shape, but H and a are locals and are discarded on
        ' return.
        H = TransposeReOrderMatrix(HH)
        a = TransposeReOrderMatrix(aa)
    End Sub

    'Transpose one matix, column become line and vice versa 
    'inArray() original matix
    'transpose inverse the order of the matrix (nb column - 1 = now nbline, nbline -  1= now nb of column, line become 0 and vice versa)
    Public Function Transpose2dArray(ByVal inArray(,) As Double) As Double(,)
        ' Result element (i, j) is input element (j, i); for example, a 2 by 3 input gives a 3 by
        ' 2 output, both zero-based, with no unused row or column.
        Dim Column As Integer = inArray.GetLength(1)
        Dim ligne As Integer = inArray.GetLength(0)
        Dim outArray(0 To Column - 1, 0 To ligne - 1) As Double
        Dim i, j As Integer

        For i = 0 To Column - 1
            For j = 0 To ligne - 1
                outArray(i, j) = inArray(j, i)
            Next j
        Next i
        Transpose2dArray = outArray
    End Function

    'Transpose Reorder the Matrix to the way Imsl work
    'ligne 1, column 1 ... will be ligne 0 void column 0 void etc...
    Public Function TransposeReOrderMatrix(ByVal inArray(,) As Double) As Double(,)
        ' The input is zero-based r by c. The output is (0 To c, 0 To r), with row 0 and column 0
        ' left at 0 and the transposed data in 1..c by 1..r. Applied to the result of
        ' TransposeReOrderMatrix_Inv it restores the original shape: (0 To 10, 0 To 5) becomes a 5
        ' by 10 block and then (0 To 10, 0 To 5) again.
        Dim Column As Integer = inArray.GetLength(1)
        Dim ligne As Integer = inArray.GetLength(0)
        Dim i, j As Integer
        Dim outArray(0 To Column, 0 To ligne) As Double
        Dim outArraytr(0 To Column - 1, 0 To ligne - 1) As Double 'outArraytr first step matrix 

        outArraytr = Transpose2dArray(inArray)
        For i = 1 To Column
            For j = 1 To ligne
                outArray(i, j) = outArraytr(i - 1, j - 1)
            Next j
        Next i
        TransposeReOrderMatrix = outArray
    End Function
    'Rearrange the matrix as it is before the TransposeReOrderMatrix
    'ligne 0, column 0 ... will be reorder to ligne 1 column 1 column 2 ... 
    Public Function TransposeReOrderMatrix_Inv(ByVal inArray(,) As Double) As Double(,)
        ' Drops row 0 and column 0 of a 1-based matrix, shifts the rest to zero-based indices and
        ' transposes it. Because .NET stores the last index fastest, the result holds each column
        ' of the original contiguously, one column after another. That buffer is what the fitters
        ' pass to native code by its element (0, 0). Column here counts the input's rows and ligne
        ' its columns.
        Dim Column As Integer = inArray.GetLength(0) - 1
        Dim ligne As Integer = inArray.GetLength(1) - 1
        Dim i, j As Integer
        Dim outArray(0 To Column - 1, 0 To ligne - 1) As Double
        Dim outArraytr(0 To Column - 1, 0 To ligne - 1) As Double 'outArraytr first step matrix 

        For i = 1 To Column
            For j = 1 To ligne
                outArray(i - 1, j - 1) = inArray(i, j)
            Next j
        Next i

        outArraytr = Transpose2dArray(outArray)
        TransposeReOrderMatrix_Inv = outArraytr
    End Function

End Module
