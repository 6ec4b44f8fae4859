' Fits the cuttings parameters K, Sg0 and VG_HorsCuttings by running OPTIMDIALOG in a loop, and
' loads the form's inputs into the shared Cuttings, Fluid and GEN_Info records in SI units.
' Simul_Optim reads the initial values, fit flags and SI data that Validate_Renamed stores in
' Cuttings. On each pass it sets Cuttings from the vector X0 and reruns the numerical simulation.
' It then scores the run against the analytical curve and hands the cost and a finite-difference
' gradient to OPTIMDIALOG. The K value present after each call picks the next pass. The fitted
' values end up in the Final fields, which Validate_Renamed sets to 0 for fitted parameters.
Option Compare Text
Imports System
Imports System.Math
Imports VB = Microsoft.VisualBasic

Partial Class frmDarcyLog_Home
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each pass sets Cuttings from X0, reruns CUTRESOLUTION_VB and scores the result. After the
    ''' call, K=1 returns to label 10 for a cost-only pass, and K=2 runs the result display and then
    ''' returns to label 20 for cost plus gradient. Any other value ends the fit after the display
    ''' step. Any runtime error jumps to label 220.
    ''' </summary>
    Private Sub Simul_Optim()

        On Error GoTo 220

        Cursor.Current = Cursors.WaitCursor

        Dim K, NbParam, Calc_Sg0, Calc_K, Calc_VG_HorsCuttings, ErrorIMSL, IPARAM, K_PARM, IRETURN As Integer
        Dim Cout, Cout_Param, Slope, deriv As Double
        Dim Cout_Kplus, Cout_SW_plus, Cout_VG_HorsCuttings_plus As Double

        ' Resets the cost history plotted on graph 8, so each run counts its steps from zero.
        GEN_Optim_Function.NbSteps = 0
        ReDim GEN_Optim_Function.Ecart(1)

        Calc_K = 0
        NbParam = 3					    ' number of parameters
        Calc_Sg0 = 0
        Calc_VG_HorsCuttings = 0

        Dim MaxIter As Integer
        ' A zero in CUT_Numerical means unset: MaxIter falls back to 100 here, and MaxFunction
        ' falls back to 10 below.
        If CUT_Numerical.MaxIter = 0 Then MaxIter = 100 Else MaxIter = CUT_Numerical.MaxIter
        Dim NF, N, M As Integer
        Dim X0(), X() As Double
        Dim FGUESS() As Double, FSCALE As Double
        Dim XGUESS() As Double
        Dim B(,) As Double, XLB() As Double, XUB() As Double
        Dim XSOL() As Double
        Dim GSOL(,) As Double
        Dim GRADTL As Double  'REAL
        Dim INFO() As Integer
        Dim IW() As Integer
        Dim XWork(), F() As Double
        Dim MaxFunction, IPRINT As Integer

        GRADTL = CUT_Numerical.Accuracy
        FSCALE = 1000      'It seems that the normalisation of the cost function is not important for convergence
        IPRINT = 2				     'Printing option: minimal printing
        If CUT_Numerical.MaxFunction = 0 Then MaxFunction = 10 Else MaxFunction = CUT_Numerical.MaxFunction

        NF = 1
        ' N is one more than the parameter count, matching the NbParam+1 upper bounds of GSOL and
        ' XGUESS.
        N = NbParam + 1
        M = NF

        ' Finite-difference steps: deriv and Slope are relative steps on the K and VG_HorsCuttings
        ' multipliers, and Cout_Param is a relative step on Sg0.
        deriv = 0.01
        Cout_Param = 0.01
        Slope = 0.01

        ' Arrays are used from index 1 and index 0 is left over. With NbParam=3 and NF=1, XSOL
        ' runs 0..9, GSOL is 5x5, INFO runs 0..15, and XWork's upper bound is 2*3*19+4+5+68=191.
        ReDim X0(NbParam), FGUESS(NF), X(NbParam), B(NF, NbParam), XSOL(NF + NbParam + NbParam + 2), GSOL(NbParam + 1, NbParam + 1), XGUESS(NbParam + 1), XLB(NbParam), XUB(NbParam)
        ReDim INFO(2 * NF + 13), XWork(2 * NbParam * (NbParam + 16) + 4 * NF + 5 * NF + 68), F(NF), IW(19 + NF)

        Dim X_Real, X_Adim, Y_Analytic As Double
        Dim FlagOut As Boolean
        Dim Res_Nb, j As Integer
        Dim X_Graph, Y_Graph As Double

        ' Indice is state held outside this method: 8 addresses the cost graph opened here, and it
        ' is set back to 1 before every analytical evaluation below.
        Indice = 8
        CUT_Lance_Graph_XY()
        ' Only fit counts from 5 to 999 pass these two checks.
        If CUT_Numerical.NbFit < 5 Then
            MsgBox(" nb of points for fit cannot be <5", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If CUT_Numerical.NbFit > 999 Then
            MsgBox(" nb of points for fit is limited to 1000", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        'Initialisation parameters
        X0(1) = Cuttings.K_SI / Cuttings.K_Initial_SI
        ' X0 holds the optimiser's variables. K and VG_HorsCuttings are multiples of their initial
        ' values (K_SI 2e-15 over K_Initial_SI 1e-15 gives 2), while Sg0 is taken as is.
        X0(2) = Cuttings.Sg0_SI
        X0(3) = Cuttings.VG_HorsCuttings_SI / Cuttings.VG_HorsCuttings_Initial_SI

        'Set up the bounds
        If CUT_Numerical.K_Low < 1.0E-30 Then CUT_Numerical.K_Low = 0.01
        ' Limits not above 1e-30, zero included, are replaced by 0.01 or 100 and written back into
        ' CUT_Numerical. The VG_HorsCuttings limits get no such default.
        If CUT_Numerical.K_Up < 1.0E-30 Then CUT_Numerical.K_Up = 100
        If CUT_Numerical.Sg0_Low < 1.0E-30 Then CUT_Numerical.Sg0_Low = 0.01
        If CUT_Numerical.Sg0_Up < 1.0E-30 Then CUT_Numerical.Sg0_Up = 100

        ' A parameter that is not fitted gets equal lower and upper bounds, which pins it:
        ' multiplier 1 for K and VG_HorsCuttings, and Sg0_Initial_SI for Sg0.
        If Cuttings.K_Fit Then
            XLB(1) = CUT_Numerical.K_Low
            XUB(1) = CUT_Numerical.K_Up
        Else
            XLB(1) = 1
            XUB(1) = 1
        End If

        If Cuttings.Sg0_Fit Then
            XLB(2) = CUT_Numerical.Sg0_Low
            XUB(2) = CUT_Numerical.Sg0_Up
        Else
            XLB(2) = Cuttings.Sg0_Initial_SI
            XUB(2) = Cuttings.Sg0_Initial_SI
        End If

        If Cuttings.VG_HorsCuttings_Fit Then
            XLB(3) = CUT_Numerical.VG_HorsCuttings_Low
            XUB(3) = CUT_Numerical.VG_HorsCuttings_Up
        Else
            XLB(3) = 1
            XUB(3) = 1
        End If

        Dim BB(,) As Double, BSOL(,) As Double
        Dim i As Integer
        For i = 1 To NF
            ' INFO entries start at -1, and B's first row is cleared further down only while
            ' INFO(1) still holds that value.
            INFO(i) = -1
        Next i

        'Preliminary calculations
        K = 0
10:
        ' Label 10 is the cost-only pass, entered at the start with K=0 and again whenever K is 1
        ' after the call.
        If K = 0 Or K = 1 Then
            Cuttings.K_SI = X0(1) * Cuttings.K_Initial_SI
            Cuttings.Sg0_SI = X0(2)							'New variables
            Cuttings.VG_HorsCuttings_SI = X0(3) * Cuttings.VG_HorsCuttings_Initial_SI

            ' The vectors are reset before every simulation run. A failed run (Flag_Succes False)
            ' ends the fit without a message.
            CUT_Initialise_VecteurPression() : CUT_Initalise_Vecteurs()

            CUTRESOLUTION_VB()
            If Navigation.Flag_Succes = False Then Exit Sub

            ' Vect_Entier(4) gives the number of simulated points. Zero would leave the cost
            ' empty, so the fit stops there.
            Res_Nb = Cuttings.Vect_Entier(4)
            Cuttings.Result_Nb = Res_Nb
            If Res_Nb = 0 Then
                MsgBox("error : no result in numerical simulation")
                Exit Sub
            End If
            Indice = 1
            Cout = 0
            ' Cost is half the sum of squared gaps between Calcul_Analytical at each simulated
            ' abscissa and Volume(2,j), times Fit_Scalefactor. For example, gaps of 0.1 and 0.2
            ' with factor 1 give 0.5*(0.01+0.04)=0.025.
            For j = 1 To Res_Nb
                X_Real = Cuttings.Volume(1, j) * Cuttings.Radius_SI * Cuttings.Radius_SI / Cuttings.Vect_Reel(17)
                X_Adim = GEN_Calcul_XAdim(X_Real)
                Call Calcul_Analytical(X_Adim, Y_Analytic, FlagOut)
                Cout = Cout + (Y_Analytic - Cuttings.Volume(2, j)) ^ 2
            Next j
            Cout = 0.5 * Cout * CUT_Numerical.Fit_Scalefactor

            FGUESS(1) = 2
        End If

        ' DoEvents lets pending UI events such as a stop request run, and Stop_Renamed is checked
        ' right after, so the user can abort between simulations.
        Application.DoEvents()
        If Cuttings.Stop_Renamed = True Then Exit Sub

20:
        ' Label 20 is the cost-plus-gradient pass. It first recomputes Cout at the unperturbed X0,
        ' which is the base every forward difference below is measured from.
        If K = 0 Or K = 2 Then
            Cuttings.K_SI = X0(1) * Cuttings.K_Initial_SI
            Cuttings.Sg0_SI = X0(2)							'New variables
            Cuttings.VG_HorsCuttings_SI = X0(3) * Cuttings.VG_HorsCuttings_Initial_SI
            CUT_Initialise_VecteurPression() : CUT_Initalise_Vecteurs()
            CUTRESOLUTION_VB()
            If Navigation.Flag_Succes = False Then Exit Sub

            Res_Nb = Cuttings.Vect_Entier(4)
            Cuttings.Result_Nb = Res_Nb
            If Res_Nb = 0 Then
                MsgBox("error : no result in numerical simulation")
                Exit Sub
            End If

            Indice = 1
            Cout = 0
            For j = 1 To Res_Nb
                X_Real = Cuttings.Volume(1, j) * Cuttings.Radius_SI * Cuttings.Radius_SI / Cuttings.Vect_Reel(17)
                X_Adim = GEN_Calcul_XAdim(X_Real)
                Call Calcul_Analytical(X_Adim, Y_Analytic, FlagOut)
                Cout = Cout + (Y_Analytic - Cuttings.Volume(2, j)) ^ 2
            Next j
            Cout = 0.5 * Cout * CUT_Numerical.Fit_Scalefactor

            Application.DoEvents()
            If Cuttings.Stop_Renamed = True Then Exit Sub

            ' Forward difference on the K multiplier: K_SI is raised by 1%, and the cost change is
            ' divided by X0(1)*deriv, the step in X0 units. With X0(1)=2 the step is 0.02.
            If Cuttings.K_Fit Then

                Cuttings.K_SI = X0(1) * Cuttings.K_Initial_SI * (1 + deriv)
                Cuttings.Sg0_SI = X0(2)							'New variables
                Cuttings.VG_HorsCuttings_SI = X0(3) * Cuttings.VG_HorsCuttings_Initial_SI
                CUT_Initialise_VecteurPression() : CUT_Initalise_Vecteurs()
                CUTRESOLUTION_VB()
                If Navigation.Flag_Succes = False Then Exit Sub

                Res_Nb = Cuttings.Vect_Entier(4)
                Cuttings.Result_Nb = Res_Nb
                If Res_Nb = 0 Then
                    MsgBox("error : no result in numerical simulation")
                    Exit Sub
                End If
                Indice = 1
                Cout_Kplus = 0
                For j = 1 To Res_Nb
                    X_Real = Cuttings.Volume(1, j) * Cuttings.Radius_SI * Cuttings.Radius_SI / Cuttings.Vect_Reel(17)
                    X_Adim = GEN_Calcul_XAdim(X_Real)
                    Call Calcul_Analytical(X_Adim, Y_Analytic, FlagOut)
                    Cout_Kplus = Cout_Kplus + (Y_Analytic - Cuttings.Volume(2, j)) ^ 2
                Next j
                Cout_Kplus = 0.5 * Cout_Kplus * CUT_Numerical.Fit_Scalefactor
                X(1) = (Cout_Kplus - Cout) / (X0(1) * deriv)
            Else
                X(1) = 0
            End If

            Application.DoEvents()
            If Cuttings.Stop_Renamed = True Then Exit Sub

            ' Sg0 uses a step of 1% of its value, falling back to 0.01 when Sg0 is zero so the
            ' divisor is never zero. For example, X0(2)=0.3 gives a step of 0.003.
            If Cuttings.Sg0_Fit Then

                ' K_SI is restored first because the previous block may have left it perturbed.
                Cuttings.K_SI = X0(1) * Cuttings.K_Initial_SI
                Dim Sg0_Step As Double = X0(2) * Cout_Param
                If Sg0_Step = 0 Then Sg0_Step = Cout_Param
                Cuttings.Sg0_SI = X0(2) + Sg0_Step
                Cuttings.VG_HorsCuttings_SI = X0(3) * Cuttings.VG_HorsCuttings_Initial_SI
                CUT_Initialise_VecteurPression() : CUT_Initalise_Vecteurs()
                CUTRESOLUTION_VB()
                If Navigation.Flag_Succes = False Then Exit Sub

                Res_Nb = Cuttings.Vect_Entier(4)
                Cuttings.Result_Nb = Res_Nb
                If Res_Nb = 0 Then
                    MsgBox("error : no result in numerical simulation")
                    Exit Sub
                End If
                Indice = 1
                Cout_SW_plus = 0
                For j = 1 To Res_Nb
                    X_Real = Cuttings.Volume(1, j) * Cuttings.Radius_SI * Cuttings.Radius_SI / Cuttings.Vect_Reel(17)
                    X_Adim = GEN_Calcul_XAdim(X_Real)
                    Call Calcul_Analytical(X_Adim, Y_Analytic, FlagOut)
                    Cout_SW_plus = Cout_SW_plus + (Y_Analytic - Cuttings.Volume(2, j)) ^ 2
                Next j
                Cout_SW_plus = 0.5 * Cout_SW_plus * CUT_Numerical.Fit_Scalefactor
                X(2) = (Cout_SW_plus - Cout) / Sg0_Step
            Else
                X(2) = 0
            End If

            Application.DoEvents()
            If Cuttings.Stop_Renamed = True Then Exit Sub

            ' Same forward difference for VG_HorsCuttings with a 1% relative step. Each fixed
            ' parameter gets a zero gradient component, matching its pinned bounds.
            If Cuttings.VG_HorsCuttings_Fit Then

                Cuttings.K_SI = X0(1) * Cuttings.K_Initial_SI
                Cuttings.Sg0_SI = X0(2)							'New variables
                Cuttings.VG_HorsCuttings_SI = X0(3) * (1 + Slope) * Cuttings.VG_HorsCuttings_Initial_SI
                CUT_Initialise_VecteurPression() : CUT_Initalise_Vecteurs()
                CUTRESOLUTION_VB()
                If Navigation.Flag_Succes = False Then Exit Sub

                Res_Nb = Cuttings.Vect_Entier(4)
                Cuttings.Result_Nb = Res_Nb
                If Res_Nb = 0 Then
                    MsgBox("error : no result in numerical simulation")
                    Exit Sub
                End If
                Indice = 1
                Cout_VG_HorsCuttings_plus = 0
                For j = 1 To Res_Nb
                    X_Real = Cuttings.Volume(1, j) * Cuttings.Radius_SI * Cuttings.Radius_SI / Cuttings.Vect_Reel(17)
                    X_Adim = GEN_Calcul_XAdim(X_Real)
                    Call Calcul_Analytical(X_Adim, Y_Analytic, FlagOut)
                    Cout_VG_HorsCuttings_plus = Cout_VG_HorsCuttings_plus + (Y_Analytic - Cuttings.Volume(2, j)) ^ 2
                Next j
                Cout_VG_HorsCuttings_plus = 0.5 * Cout_VG_HorsCuttings_plus * CUT_Numerical.Fit_Scalefactor
                X(3) = (Cout_VG_HorsCuttings_plus - Cout) / (X0(3) * Slope)
            Else
                X(3) = 0
            End If

            Application.DoEvents()
            If Cuttings.Stop_Renamed = True Then Exit Sub

            If INFO(1) = -1 Then
                B(1, 1) = 0
                B(1, 2) = 0
                B(1, 3) = 0
            End If
        End If

        ' The application folder becomes the current drive and directory before the call, so any
        ' relative path resolves there.
        ChDrive(My.Application.Info.DirectoryPath)
        ChDir(My.Application.Info.DirectoryPath)

        ' GSOL and B go through TransposeReOrderMatrix_Inv before the call and
        ' TransposeReOrderMatrix after it, and only the (0,0) element of each converted array is
        ' passed.
        ReDim BSOL(GSOL.GetLength(0) - 2, GSOL.GetLength(1) - 2)
        BSOL = TransposeReOrderMatrix_Inv(GSOL)
        ReDim BB(B.GetLength(0) - 2, B.GetLength(1) - 2)
        BB = TransposeReOrderMatrix_Inv(B)
        ' Arrays are passed from index 1, such as X0(1), X(1) and XLB(1). The values of X0, Cout
        ' and K after the call drive everything below it.
        OPTIMDIALOG(K, NF, Calc_K, NbParam, Calc_Sg0, XLB(1), XUB(1), Calc_VG_HorsCuttings, MaxIter, X0(1), Cout, FGUESS(1), X(1), BB(0, 0), M, XSOL(1), BSOL(0, 0), N, XGUESS(1), GRADTL, FSCALE, MaxFunction, INFO(1), IPRINT, XWork(1), IW(1), F(1), IPARAM, K_PARM, ErrorIMSL, IRETURN)

        GSOL = TransposeReOrderMatrix(BSOL)
        B = TransposeReOrderMatrix(BB)
        Cursor.Current = Cursors.WaitCursor

        ' A positive ErrorIMSL is reported through ErreurFit_IMSL, but the loop carries on.
        If ErrorIMSL > 0 Then ErreurFit_IMSL()

        Application.DoEvents()
        If Cuttings.Stop_Renamed = True Then Exit Sub
        ' K=1 returns to the cost-only pass without storing results or plotting.
        If K = 1 Then GoTo 10

        ' The current X0 is converted back to SI values and copied into the Final fields.
        ' Simul_Direct then reruns the simulation with them after the frames are refreshed.
        Cuttings.Cout = Cout
        Cuttings.K_SI = X0(1) * Cuttings.K_Initial_SI
        Cuttings.Sg0_SI = X0(2)							'New variables
        Cuttings.VG_HorsCuttings_SI = X0(3) * Cuttings.VG_HorsCuttings_Initial_SI

        Cuttings.K_Final_SI = Cuttings.K_SI
        Cuttings.Sg0_Final_SI = Cuttings.Sg0_SI
        Cuttings.VG_HorsCuttings_Final_SI = Cuttings.VG_HorsCuttings_SI

        Actualise_Frames()
        CUT_Initialise_VecteurPression() : CUT_Initalise_Vecteurs()
        Simul_Direct()
        If Navigation.Flag_Succes = False Then Exit Sub

        'Display results in Graphs
        GEN_Optim_Function.NbSteps += 1
        ' Each pass that gets here appends its cost to Ecart and plots it against the step number
        ' on graph 8. ReDim Preserve grows the array by one while keeping earlier costs.
        ReDim Preserve GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps)
        GEN_Optim_Function.Ecart(GEN_Optim_Function.NbSteps) = Cout
        X_Graph = GEN_Optim_Function.NbSteps
        Y_Graph = Cout
        If VAR_DisplayGraph_XY(8).Visible Then
            Indice = 8
            frmVAR_Graph_XY(8).Add_EditPoints(X_Graph, Y_Graph, False)
        End If
        ' K=2 starts another gradient pass, and any other value ends the fit.
        If K = 2 Then GoTo 20

        Exit Sub
220:
        MsgBox("error in numerical calculation. Try an intial guess closer to real saturation")
    End Sub
    ''' <summary>
    ''' Copies the form's entries into Cuttings, Fluid and GEN_Info, converting each value to SI
    ''' with Factor_Unit. Double.Parse and CInt throw on empty or non-numeric text, which jumps to
    ''' final. Fields assigned before the failing box keep their new values.
    ''' </summary>
    Public Sub Validate_Renamed()

        Dim Temperature, Pyc_Porosity, Viscosity As Double
        Dim K_Weight As Double
        Dim fc As String = ""


        'Retrieve DATA from DarcyLog_Home to Reservoir modules
        'reservoir-independent data 
        On Error GoTo final


        Navigation.Modif = True
        GEN_Info.SampleName = txtSample_Name.Text
        Fluid.Type_Liquid = txtLiquid.Text

        'Temperature
        With Cuttings
            .Temperature_U = cboUnit_temperature.Text
            Temperature = Double.Parse(txtTemperature.Text)
            ' Temperature is the only conversion with an offset: SI = factor*(value+shift). It
            ' must be stored before the viscosity calculation, which reads Temperature_SI.
            .Temperature_SI = Factor_Unit("Temperature", .Temperature_U) * (Temperature + Shift_Unit("temperature", .Temperature_U, 0))


            If .Calc_Viscosity = True Then
                'Viscosity calculation
                Call GEN_Calcul_Viscosity(Fluid.Type_Liquid, .Temperature_SI, Viscosity, fc)
                ' An empty fc is taken as success. Any other text is shown, and Viscosity_SI keeps
                ' its previous value.
                If fc = "" Then
                    .Viscosity_SI = Viscosity
                Else
                    MsgBox(fc)
                End If
            End If

            'Calculation of K_Weight and K_PoreVolume
            .Pyc_GrainDensity_U = cboUnit_Pyc_GrainDensity.Text
            ' The Temperature variable is reused as scratch for every parsed box below, not only
            ' for temperature.
            Temperature = Double.Parse(txtPyc_GrainDensity.Text)
            .Pyc_GrainDensity_SI = Temperature * Factor_Unit("density", .Pyc_GrainDensity_U)
            .Pyc_Porosity_U = cboUnit_Pyc_Porosity.Text
            Temperature = Double.Parse(txtPyc_Porosity.Text)
            .Pyc_Porosity_SI = Temperature * Factor_Unit("porosity", .Pyc_Porosity_U)
            Pyc_Porosity = .Pyc_Porosity_SI
            .K_Weight_U = cboUnit_K_Weight.Text
            Temperature = Double.Parse(txtK_Weight.Text)
            .K_Weight_SI = Temperature * Factor_Unit("mass", .K_Weight_U)
            .K_PoreVolume_U = cboUnit_K_PoreVolume.Text
            ' Pore volume is grain volume times porosity/(1-porosity), where grain volume is mass
            ' over grain density. For example, 0.01 kg at 2650 kg/m3 with porosity 0.2 gives
            ' 3.77e-6*0.25 ≈ 9.43e-7 m3. A zero density gives 0 without a message, and a porosity
            ' of 1 or more stops the method with the later fields unread.
            If .Pyc_GrainDensity_SI > 1.0E-30 Then
                K_Weight = .K_Weight_SI / .Pyc_GrainDensity_SI
                If 1 - Pyc_Porosity > 1.0E-30 Then
                    .K_PoreVolume_SI = K_Weight * Pyc_Porosity / (1 - Pyc_Porosity)
                Else
                    MsgBox("error: porosity cannot be equal or larger than 1")
                    .K_PoreVolume_SI = 0
                    Exit Sub
                End If
            Else
                .K_PoreVolume_SI = 0
            End If

            .Diameter_U = cboUnit_Diameter.Text
            Temperature = Double.Parse(txtDiameter_Min.Text)
            .Diameter_Min_SI = Temperature * Factor_Unit("length", .Diameter_U)
            Temperature = Double.Parse(txtDiameter_Max.Text)
            .Diameter_Max_SI = Temperature * Factor_Unit("length", .Diameter_U)
            ' CUT_Calcul_Radius runs only after both diameters are stored.
            Call CUT_Calcul_Radius()


            .Viscosity_U = cboUnit_Viscosity.Text
            ' The typed viscosity is read only when viscosity is not calculated, so it never
            ' overwrites the calculated value.
            If .Calc_Viscosity = False Then
                Temperature = Double.Parse(txtViscosity.Text)
                .Viscosity_SI = Temperature * Factor_Unit("viscosity", .Viscosity_U)
            End If

            .Duration_U = cboUnit_Duration.Text
            Temperature = Double.Parse(txtDuration.Text)
            .Duration_SI = Temperature * Factor_Unit("time", .Duration_U)

            ' CInt rounds and throws on non-numeric text. In density mode the count box is not
            ' read.
            If optionNbCuttings_Density.Checked = False Then .NbCuttings = CInt(txtNbCuttings.Text)
            ' Calc_NbCuttings defaults to count. If neither option is checked, the count read
            ' above stays in use.
            Cuttings.Calc_NbCuttings = "count"
            If optionNbCuttings_Density.Checked = True Then
                Cuttings.Calc_NbCuttings = "density"
                Call CUT_Calcul_NbCuttings_Density()
            End If
            If optionNbCuttings_Count.Checked = True Then
                Cuttings.Calc_NbCuttings = "count"
                .NbCuttings = CInt(txtNbCuttings.Text)
            End If

            ' An empty removal box is written back as 0 so CInt does not fail on it.
            If txtRemove_n.Text = "" Then txtRemove_n.Text = "0"
            Cuttings.Remove_N = CInt(txtRemove_n.Text)

            'Initial guesses
            .VG_HorsCuttings_U = cboUnit_VG_HorsCuttings.Text
            Temperature = Double.Parse(txtVG_HorsCuttings_Initial.Text)
            .VG_HorsCuttings_Initial_SI = Temperature * Factor_Unit("volume", .VG_HorsCuttings_U)

            ' CBool of CheckState is True for both Checked and Indeterminate, and False only for
            ' Unchecked.
            .VG_HorsCuttings_Fit = CBool(checkVG_HorsCuttings_Fit.CheckState)

            .K_U = cboUnit_Permeability.Text
            Temperature = Double.Parse(txtK_Initial.Text)
            .K_Initial_SI = Temperature * Factor_Unit("permeability", .K_U)
            .K_Fit = CBool(checkK_Fit.CheckState)

            .Sg0_U = cboUnit_Sg0.Text
            Temperature = Double.Parse(txtSg0_Initial.Text)
            .Sg0_Initial_SI = Temperature * Factor_Unit("porosity", .Sg0_U)

            .Sg0_Fit = CBool(checkSg0_Fit.CheckState)

            'Initalise
            .VG_HorsCuttings_SI = .VG_HorsCuttings_Initial_SI
            ' Current values start at the initial guesses. Final values equal the initial ones for
            ' fixed parameters and are 0 for fitted ones until Simul_Optim stores its result.
            .K_SI = .K_Initial_SI
            .Sg0_SI = .Sg0_Initial_SI
            If .VG_HorsCuttings_Fit = False Then .VG_HorsCuttings_Final_SI = .VG_HorsCuttings_Initial_SI Else .VG_HorsCuttings_Final_SI = 0
            If .K_Fit = False Then .K_Final_SI = .K_Initial_SI Else .K_Final_SI = 0
            If .Sg0_Fit = False Then .Sg0_Final_SI = .Sg0_Initial_SI Else .Sg0_Final_SI = 0
        End With

        Navigation.Modif = True


        Call Actualise_Format()

        Actualise_Frames()
        Exit Sub

final:
        MsgBox("error: missing or non numeric data", MsgBoxStyle.OkOnly)
    End Sub

End Class
