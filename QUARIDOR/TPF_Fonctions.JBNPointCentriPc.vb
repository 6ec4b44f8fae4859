' Turns fitted laboratory curves into two-phase flow results. The JBN routine evaluates fitted
' rate, volume and pressure series at one time to give a saturation and the two relative
' permeabilities. The centrifuge routines derive rotor radii and coefficients, then move capillary
' data between series 30, series 28 (Coeff times the square of series 30's first column) and
' series 29 (a column-swapped copy of 28). All routines share state through GEN_Defaut, TPF_Defaut
' and the global Indice, which each step sets before calling the shared data or fit helpers, since
' those helpers take no series argument. Option Compare Text makes every string comparison and
' text Select Case here case-insensitive.
Option Compare Text
Imports QUARIDOR.GEN_Fonctions
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.TPF_Defaut
Imports QUARIDOR.TPF_Definitions
Imports QUARIDOR.OtherSF_Fonctions
Imports QUARIDOR.DimensionConversions_Fonctions


Partial Public Module TPF_Fonctions

#Region "calculation"
#Region "JBN"
    ''' <summary>
    ''' Computes, at time temps, the saturation and both relative permeabilities from the fitted
    ''' curves chosen by the JBN_CalculKr.TestPoints_* flags, for a constant-rate or
    ''' constant-pressure experiment. succes becomes True only when the end of the Select is
    ''' reached; any early exit leaves it False with outputs partly or not written.
    ''' </summary>
    Public Sub JBN_Calcul_Point_Kr_t(ByRef temps As Double, ByRef Sat As Double, ByRef KrRef As Double, ByRef KrNonRef As Double, _
                                     ByRef DeltaT As Double, ByRef succes As Boolean)
        Dim StrErreur As String = ""
        Dim succesCalcul As Boolean
        ' Starting False means every exit through L0 or L1 reports failure to the caller.
        succes = False
        ' Runtime errors in any fit call jump to L1, which shows a message box instead of letting
        ' the exception reach the caller.
        On Error GoTo L1
        'On error that aborts the whole routine to return a message
        'error on the editpoints or datapoints values or on fits
        'mass balance-based saturation: needs output rates and external pulsed volumes
        Dim Q_Input, Vol_Output As Double
        Dim Q_Output As Double
        Dim dQ_Input, d2Q_Input As Double
        Dim d2Vol_Output, d2Q_Output As Double
        Dim dVolbt, dPin, dPout, dVol_Input, lambda, dQNonRef, Qref As Double
        Dim deriv_order As Integer
        'the others being which is related to the moving phase
        Select Case TPF_Defaut.JBN_CalculKr.ExperimentType
            Case "constant rate"
                'volume output = volume advancing fluid + back pressure advanced volume
                If JBN_CalculKr.TestPoints_QNonRef Then
                    Indice = 26
                    ' lambda is temps mapped onto the fitted range; values outside 0..1 would
                    ' extrapolate the fit, so the routine stops with succes False.
                    lambda = GEN_Calcul_XAdim(temps)
                    If lambda > 1 Then GoTo L0
                    If lambda < 0 Then GoTo L0
                    Call Calcul_Analytical(lambda, dQNonRef, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for nonref flow rate" : GoTo L0
                    ' Integrating the fitted rate over 0..lambda gives a cumulative volume in
                    ' lambda units; multiplying by DeltaT turns it into a time-based volume, the
                    ' counterpart of dividing derivatives by DeltaT below.
                    Call Calcul_Analytical_Integration(0.0#, lambda, Q_Output, StrErreur)
                    If (StrErreur <> "") Then GoTo L0
                    Q_Output = Q_Output * DeltaT
                    Select Case TPF_Defaut.TPF_flow.DisplacementType
                        Case "imbibition"
                            ' BT_Vol_SI is added to the non-reference volume only for imbibition,
                            ' whereas the reference-volume branch adds it only for drainage.
                            Q_Output = Q_Output + TPF_Defaut.TPF_flow.BT_Vol_SI
                            'the initial gas in the tank is imbibed
                        Case "drainage"
                            Q_Output = Q_Output
                            'the initial liquid in the tank is drained => volume should not be added
                    End Select
                    'volume input = pulse volume input + volume from constant rate (moving volume is the one from constant entry)
                    Vol_Output = JBN_CalculKr.CstRate_SI * temps - Q_Output
                    ' The two rates therefore always sum to CstRate_SI in this case.
                    Qref = JBN_CalculKr.CstRate_SI - dQNonRef
                End If
                If JBN_CalculKr.TestPoints_VolNonRef Then
                    Indice = 11
                    lambda = GEN_Calcul_XAdim(temps)
                    If lambda > 1 Then GoTo L0
                    If lambda < 0 Then GoTo L0
                    Call Calcul_Analytical(lambda, Q_Output, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for nonref volume" : GoTo L0
                    deriv_order = 1
                    ' First derivative of the fitted cumulative volume with respect to lambda;
                    ' dividing by DeltaT below gives the rate per unit time.
                    Call Calcul_Analytical_Deriv(deriv_order, lambda, dQNonRef, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for nonref volume" : GoTo L0
                    dQNonRef = dQNonRef / DeltaT
                    Vol_Output = JBN_CalculKr.CstRate_SI * temps - Q_Output
                    Qref = JBN_CalculKr.CstRate_SI - dQNonRef
                End If
                If JBN_CalculKr.TestPoints_QRef Then
                    Indice = 25
                    lambda = GEN_Calcul_XAdim(temps)
                    If lambda > 1 Then GoTo L0
                    If lambda < 0 Then GoTo L0
                    Call Calcul_Analytical(lambda, Qref, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for ref volume" : GoTo L0
                    Call Calcul_Analytical_Integration(0.0#, lambda, Vol_Output, StrErreur)
                    If (StrErreur <> "") Then GoTo L0
                    Vol_Output = Vol_Output * DeltaT
                    Select Case TPF_Defaut.TPF_flow.DisplacementType
                        Case "imbibition"
                            Vol_Output = Vol_Output
                            'the initial gas in the tank is imbibed =>> volume should not be added
                        Case "drainage"
                            Vol_Output = Vol_Output + TPF_Defaut.TPF_flow.BT_Vol_SI
                            'the initial liquid in the tank is drained => volume should be added
                    End Select
                End If
                If JBN_CalculKr.TestPoints_VolRef Then
                    Indice = 10
                    lambda = GEN_Calcul_XAdim(temps)
                    If lambda > 1 Then GoTo L0
                    If lambda < 0 Then GoTo L0
                    Call Calcul_Analytical(lambda, Vol_Output, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for ref volume" : GoTo L0
                    deriv_order = 1
                    Call Calcul_Analytical_Deriv(deriv_order, lambda, Qref, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for nonref volume" : GoTo L0
                    Qref = Qref / DeltaT
                End If
                If JBN_CalculKr.TestPoints_DP Then
                    ' The DP series puts the pressure drop in dVol_Input and its time derivative
                    ' in dQ_Input; from here on these names hold pressures.
                    Indice = 9
                    lambda = GEN_Calcul_XAdim(temps)
                    If lambda > 1 Then GoTo L0
                    If lambda < 0 Then GoTo L0
                    Call Calcul_Analytical(lambda, dVol_Input, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental DPressure" : GoTo L0
                    deriv_order = 1
                    Call Calcul_Analytical_Deriv(deriv_order, lambda, dQ_Input, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental DPressure" : GoTo L0
                    dQ_Input = dQ_Input / DeltaT
                End If
                ' When inlet pressure is fitted, the pressure drop is rebuilt as inlet minus
                ' outlet and its derivative likewise, overriding any values from the DP block.
                If JBN_CalculKr.TestPoints_Pin Then
                    Indice = 65
                    lambda = GEN_Calcul_XAdim(temps)
                    If lambda > 1 Then GoTo L0
                    If lambda < 0 Then GoTo L0
                    Call Calcul_Analytical(lambda, dPin, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental DPressure" : GoTo L0
                    deriv_order = 1
                    Call Calcul_Analytical_Deriv(deriv_order, lambda, dVolbt, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental DPressure" : GoTo L0
                    dVolbt = dVolbt / DeltaT
                    If JBN_CalculKr.TestPoints_Pout Then
                        Indice = 66
                        lambda = GEN_Calcul_XAdim(temps)
                        If lambda > 1 Then GoTo L0
                        If lambda < 0 Then GoTo L0
                        Call Calcul_Analytical(lambda, dPout, succesCalcul)
                        If Not succesCalcul Then StrErreur = "no fitted experimental DPressure" : GoTo L0
                        deriv_order = 1
                        Call Calcul_Analytical_Deriv(deriv_order, lambda, dQNonRef, succesCalcul)
                        If Not succesCalcul Then StrErreur = "no fitted experimental DPressure" : GoTo L0
                        dQNonRef = dQNonRef / DeltaT
                    Else
                        ' Without a fitted outlet pressure, only a constant external pressure is
                        ' accepted, and its time derivative is then taken as zero; otherwise the
                        ' routine stops.
                        If TPF_flow.ExternalPressure_Constant Then
                            dPout = CDbl(TPF_flow.ExternalPressure_Constant) : dQNonRef = 0.0#
                        Else
                            StrErreur = "error in pressure calculation" : GoTo L0
                        End If
                    End If
                    dVol_Input = dPin - dPout ' pressure needed - pressure generated manually
                    dQ_Input = dVolbt - dQNonRef ' flow rate advanced + flow rate non rref entering
                End If
                ' Checked before dividing by pore volume, because a Double division by zero gives
                ' an infinite saturation rather than an exception.
                If GEN_Defaut.Sample.PoreVolume_SI = 0.0# Then
                    StrErreur = "pore volume is zero - error in saturation calculation" : GoTo L0
                End If
                'the difference between the entering and exiting volumes =
                '=the rate * time - volume input = volume advancing phase
                'volume advancing phase = sw*porevolume
                Sat = temps * Qref - Vol_Output
                Sat = Sat / GEN_Defaut.Sample.PoreVolume_SI + TPF_Defaut.JBN_CalculKr.SatInit_SI
                ' Darcy's law Kr = Q*L*mu/(A*k*dP) with dP replaced by the pressure drop minus
                ' temps times its time derivative; e.g. dP 1e5 Pa, derivative 100 Pa/s, temps 200
                ' s gives 8e4 Pa.
                KrRef = Qref / (dVol_Input - temps * dQ_Input)
                KrRef = KrRef * Sample.Length_SI * RefFluid.Viscosity_SI
                KrRef = KrRef / (Sample.Section_SI * Sample.Permeability_SI)
                ' Same formula with the non-reference rate, CstRate_SI minus Qref, and the
                ' non-reference viscosity.
                KrNonRef = (JBN_CalculKr.CstRate_SI - Qref) / (dVol_Input - temps * dQ_Input)
                KrNonRef = KrNonRef * Sample.Length_SI * NonRefFluid.Viscosity_SI
                KrNonRef = KrNonRef / (Sample.Section_SI * Sample.Permeability_SI)

            ' At constant pressure the total rate varies, so the rate derivatives (second
            ' derivatives of the cumulative volumes) are fitted too.
            Case "constant pressure"
                If JBN_CalculKr.TestPoints_VolNonRef Then
                    Indice = 11
                    lambda = GEN_Calcul_XAdim(temps)
                    If lambda > 1 Then GoTo L0
                    If lambda < 0 Then GoTo L0
                    Call Calcul_Analytical(lambda, Q_Output, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for nonref volume" : GoTo L0
                    deriv_order = 1
                    Call Calcul_Analytical_Deriv(deriv_order, lambda, dQNonRef, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for nonref volume" : GoTo L0
                    dQNonRef = dQNonRef / DeltaT
                    deriv_order = 2
                    Call Calcul_Analytical_Deriv(deriv_order, lambda, d2Q_Output, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for nonref volume" : GoTo L0
                    ' A second derivative in lambda needs DeltaT squared to become a
                    ' per-time-squared value.
                    d2Q_Output = d2Q_Output / (DeltaT * DeltaT)
                End If
                If JBN_CalculKr.TestPoints_QNonRef Then
                    Indice = 26
                    lambda = GEN_Calcul_XAdim(temps)
                    If lambda > 1 Then GoTo L0
                    If lambda < 0 Then GoTo L0
                    Call Calcul_Analytical(lambda, dQNonRef, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for nonref flow rate" : GoTo L0
                    Call Calcul_Analytical_Integration(0.0#, lambda, Q_Output, StrErreur)
                    If (StrErreur <> "") Then GoTo L0
                    Q_Output = Q_Output * DeltaT
                    deriv_order = 1
                    ' The derivative of a fitted rate is already the second derivative of volume,
                    ' so one DeltaT division suffices.
                    Call Calcul_Analytical_Deriv(deriv_order, lambda, d2Q_Output, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for nonref volume" : GoTo L0
                    d2Q_Output = d2Q_Output / DeltaT
                End If
                If JBN_CalculKr.TestPoints_VolRef Then
                    Indice = 10
                    lambda = GEN_Calcul_XAdim(temps)
                    If lambda > 1 Then GoTo L0
                    If lambda < 0 Then GoTo L0
                    Call Calcul_Analytical(lambda, Vol_Output, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for ref volume" : GoTo L0
                    deriv_order = 1
                    Call Calcul_Analytical_Deriv(deriv_order, lambda, Qref, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for ref volume" : GoTo L0
                    Qref = Qref / DeltaT
                    deriv_order = 2
                    Call Calcul_Analytical_Deriv(deriv_order, lambda, d2Vol_Output, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for ref volume" : GoTo L0
                    d2Vol_Output = d2Vol_Output / (DeltaT * DeltaT)
                End If

                If JBN_CalculKr.TestPoints_QRef Then
                    Indice = 25
                    lambda = GEN_Calcul_XAdim(temps)
                    If lambda > 1 Then GoTo L0
                    If lambda < 0 Then GoTo L0
                    Call Calcul_Analytical(lambda, Qref, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for ref volume" : GoTo L0
                    Call Calcul_Analytical_Integration(0.0#, lambda, Vol_Output, StrErreur)
                    If (StrErreur <> "") Then GoTo L0
                    Vol_Output = Vol_Output * DeltaT
                    deriv_order = 1
                    Call Calcul_Analytical_Deriv(deriv_order, lambda, d2Vol_Output, succesCalcul)
                    If Not succesCalcul Then StrErreur = "no fitted experimental for nonref volume" : GoTo L0
                    d2Vol_Output = d2Vol_Output / DeltaT
                End If
                ' Q_Input becomes the total cumulative volume, Q_Output is reused as the total
                ' rate and d2Q_Input as its derivative; every block must run before this reuse.
                Q_Input = Vol_Output + Q_Output
                Q_Output = Qref + dQNonRef
                d2Q_Input = d2Vol_Output + d2Q_Output
                If GEN_Defaut.Sample.PoreVolume_SI = 0.0# Then
                    StrErreur = "pore volume is zero - error in saturation calculation" : GoTo L0
                End If
                ' Total volume times the reference share of the current rate, minus the reference
                ' volume produced; e.g. Q_Input 1e-6, Qref/Q_Output 0.6, Vol_Output 4e-7 gives
                ' 2e-7 before scaling.
                Sat = Q_Input * Qref / Q_Output - Vol_Output
                Sat = Sat / GEN_Defaut.Sample.PoreVolume_SI + TPF_Defaut.JBN_CalculKr.SatInit_SI
                ' lambda is reused as Qt^2 + Vt*dQt/dt; e.g. Qt 1e-8, Vt 1e-6, dQt -1e-11 gives
                ' 9e-17, so Qt^2/lambda is about 1.11.
                lambda = Q_Output * Q_Output + Q_Input * d2Q_Input
                ' Each phase Kr = phase rate * Qt^2 / (CstPressure_SI * lambda), then scaled by
                ' L*mu/(A*k) as in Darcy's law.
                KrRef = Qref * Q_Output * Q_Output
                KrRef = KrRef / (TPF_Defaut.JBN_CalculKr.CstPressure_SI * lambda)
                KrRef = KrRef * Sample.Length_SI * RefFluid.Viscosity_SI
                KrRef = KrRef / (Sample.Section_SI * Sample.Permeability_SI)
                KrNonRef = dQNonRef * Q_Output * Q_Output
                KrNonRef = KrNonRef / (TPF_Defaut.JBN_CalculKr.CstPressure_SI * lambda)
                KrNonRef = KrNonRef * Sample.Length_SI * NonRefFluid.Viscosity_SI
                KrNonRef = KrNonRef / (Sample.Section_SI * Sample.Permeability_SI)
        End Select
        '----------------------------------------------------------------
        succes = True
        ' The cursor is reset on all three exits.
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
' L0 leaves without a message; StrErreur stays local, so the caller sees only succes False.
L0:     'error in the code
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
' Reached only through On Error.
L1:
        Cursor.Current = System.Windows.Forms.Cursors.Default
        'error in the maths
        MsgBox("error: numerical error; if you are using the reticle, run the JBN calculation first")

    End Sub

#End Region 'JBN

#Region "capillary pressures"
#Region "centrifuge"
    ''' <summary>
    ''' Validates fluids, sample and experiment settings, completes the rotor radii from whichever
    ''' one was entered, then sets the sample radii and the coefficients b and E in PcCentri.
    ''' Failures go to Message, which is never cleared here, so callers must empty it first and test
    ''' it afterwards.
    ''' </summary>
    Public Sub PcCentri_Calcul_Parameters(ByRef Message As String)
        Dim deltaDensity As Double
        deltaDensity = GEN_Defaut.RefFluid.Density_SI - GEN_Defaut.NonRefFluid.Density_SI
        ' Both thresholds treat near-zero values as undefined, since later formulas divide by or
        ' scale with them.
        If Math.Abs(deltaDensity) < 10 ^ -30 Then
            Message = "error: the densities of the two fluids are the same" : Exit Sub
        ElseIf GEN_Defaut.Sample.Length_SI < 10 ^ -30 Then
            Message = "error: the length of the sample is not defined" : Exit Sub
        End If

        If TPF_Defaut.TPF_flow.ExperimentType <> "centri" Then Message = "error: select a centri type of displacement in experiment box " : Exit Sub
        If TPF_Defaut.TPF_flow.CentriType = "" Then Message = "error: select a centri type of displacement in experiment box " : Exit Sub
        ' The rotor span is sample length plus plate thickness; e.g. Rmin 0.1, length 0.05, plate
        ' 0.005 gives Rmax 0.155 and average 0.1275. Any other Centri_InputRadius leaves the radii
        ' as stored.
        With TPF_Defaut.TPF_flow
            Select Case .Centri_InputRadius
                Case "Rmin"
                    .Centri_RadiusMax_SI = .Centri_RadiusMin_SI + GEN_Defaut.Sample.Length_SI + .Centri_Plaque_SI
                    .Centri_Radius_SI = 0.5 * (.Centri_RadiusMin_SI + .Centri_RadiusMax_SI)
                Case "Rmax"
                    .Centri_RadiusMin_SI = .Centri_RadiusMax_SI - GEN_Defaut.Sample.Length_SI - .Centri_Plaque_SI
                    .Centri_Radius_SI = 0.5 * (.Centri_RadiusMin_SI + .Centri_RadiusMax_SI)
                Case "Ravg"
                    .Centri_RadiusMin_SI = .Centri_Radius_SI - 0.5 * (GEN_Defaut.Sample.Length_SI + .Centri_Plaque_SI)
                    .Centri_RadiusMax_SI = .Centri_Radius_SI + 0.5 * (GEN_Defaut.Sample.Length_SI + .Centri_Plaque_SI)
            End Select
            ' Checked after deriving, since Rmax minus span or Ravg minus half span can go
            ' negative.
            If .Centri_RadiusMin_SI < 10 ^ -10 Then Message = "error: centri minimum radius cannot be =<0 " : Exit Sub
            If .Centri_RadiusMax_SI < 10 ^ -10 Then Message = "error: centri maximum radius cannot be =<0 " : Exit Sub
        End With

        With TPF_Defaut.PcCentri
            ' For "top" the plate sits at the outer radius and the sample ends a plate thickness
            ' inside it; for "bottom" the plate is at the inner radius. Other values keep the
            ' previous sample radii.
            Select Case TPF_Defaut.TPF_flow.CentriType
                Case "top"
                    .Sample_Rmin = TPF_Defaut.TPF_flow.Centri_RadiusMin_SI
                    .Sample_Rmax = TPF_Defaut.TPF_flow.Centri_RadiusMax_SI - TPF_Defaut.TPF_flow.Centri_Plaque_SI
                    .Sample_Rplaque = TPF_Defaut.TPF_flow.Centri_RadiusMax_SI
                Case "bottom"
                    .Sample_Rmin = TPF_Defaut.TPF_flow.Centri_RadiusMin_SI + TPF_Defaut.TPF_flow.Centri_Plaque_SI
                    .Sample_Rmax = TPF_Defaut.TPF_flow.Centri_RadiusMax_SI
                    .Sample_Rplaque = TPF_Defaut.TPF_flow.Centri_RadiusMin_SI
            End Select

            Select Case TPF_Defaut.TPF_flow.CentriType
                Case "top"
                    ' Example with Rmin 0.1 and Rplaque 0.155: b = 1 - 0.01/0.024025, about 0.584.
                    .b = 1 - .Sample_Rmin * .Sample_Rmin / (.Sample_Rplaque * .Sample_Rplaque)
                    .E = 0.5 * (.Sample_Rplaque * .Sample_Rplaque - .Sample_Rmin * .Sample_Rmin) / _
                                     ((.Sample_Rmax - .Sample_Rmin) * .Sample_Rplaque)
                Case "bottom"
                    .b = 1 - .Sample_Rmax * .Sample_Rmax / (.Sample_Rplaque * .Sample_Rplaque)
                    .E = 0.5 * (.Sample_Rmax * .Sample_Rmax - .Sample_Rplaque * .Sample_Rplaque) / _
                                     ((.Sample_Rmax - .Sample_Rmin) * .Sample_Rplaque)
            End Select
            ' b is also copied onto TPF_flow so the flow settings hold the current value.
            TPF_Defaut.TPF_flow.Centri_b = .b
        End With
    End Sub

    ''' <summary>
    ''' Builds series 29 from series 28 with x and y swapped, for both data points and edit points,
    ''' and fits it linearly. With DataType "EditPoints" the data-point copy is skipped and only the
    ''' edit points are rebuilt.
    ''' </summary>
    Public Sub PcCentri_Points_Pc_sat_moyen(Optional ByRef DataType As String = "")
        Dim NbData As Integer
        Dim indice1, indice2 As Short

        '*********  Equivalent point to JBN data *********
        If DataType = "EditPoints" Then
        Else
            NbData = GEN_Defaut.VAR_DataPoints(28).NbPoints
            ' An empty series 28 leaves series 29 untouched.
            If NbData = 0 Then Exit Sub

            Indice = 29

            With GEN_Defaut.VAR_DataPoints(Indice)
                ' ReDim discards the old values; row 0 and column 0 stay unused because copying
                ' starts at 1.
                ReDim GEN_Defaut.VAR_DataPoints(Indice).Values_SI(3, NbData)
                GEN_Defaut.VAR_DataPoints(Indice).NbPoints = NbData
                ' CShort throws if NbData exceeds the Short range, and no handler here catches it.
                For indice1 = 1 To CShort(NbData)
                    .Values_SI(1, indice1) = GEN_Defaut.VAR_DataPoints(28).Values_SI(2, indice1)
                    .Values_SI(2, indice1) = GEN_Defaut.VAR_DataPoints(28).Values_SI(1, indice1)
                    .Values_SI(3, indice1) = GEN_Defaut.VAR_DataPoints(28).Values_SI(3, indice1)
                Next indice1

            End With
        End If
        ' Settings and edit points are cloned from 28 first, then their values are overwritten
        ' below.
        GEN_Defaut.VAR_InfoProperties(29) = CType(GEN_Defaut.VAR_InfoProperties(28).Clone, InfoProperties)
        GEN_Defaut.VAR_EditPoints(29) = CType(GEN_Defaut.VAR_EditPoints(28).Clone, EditPoints)

        Indice = 29
        With GEN_Defaut.VAR_EditPoints(Indice)
            NbData = 0
            ' Points are written in reverse order with columns swapped; e.g.
            ' (a1,b1),(a2,b2),(a3,b3) become (b3,a3),(b2,a2),(b1,a1).
            For indice2 = CShort(.NbPoints) To 1 Step -1
                NbData = NbData + 1
                .Values_SI(1, NbData) = GEN_Defaut.VAR_EditPoints(28).Values_SI(2, indice2)
                .Values_SI(2, NbData) = GEN_Defaut.VAR_EditPoints(28).Values_SI(1, indice2)

            Next indice2
            .FirstPoint_Nb = 1
            .LastPoint_Nb = .NbPoints
        End With
        ' Set after cloning, so series 29 always gets a linear fit whatever type 28 used.
        GEN_Defaut.VAR_InfoProperties(29).Analytical_Type = "linear"
        ' Indice is still 29 when this refresh runs.
        Call GEN_Actualise_EditPoints_Sans_datapoints()

    End Sub

    ''' <summary>
    ''' Refreshes the centrifuge parameters, recomputes the coefficient linking speed squared to
    ''' capillary pressure, then either rebuilds series 28 from series 30 or rescales series 28 by
    ''' the ratio of new to old coefficient, and refits.
    ''' </summary>
    Public Sub PcCentri_Points_Speed_to_Pc(ByRef Message As String, Optional ByRef RetourData As Boolean = False)
        Dim lambda, deltaDensity As Double
        Dim coeff As Double
        Dim indice2 As Integer

        Indice = 30
        ' Cleared here because PcCentri_Calcul_Parameters only ever writes Message on failure.
        Message = ""
        Call PcCentri_Calcul_Parameters(Message)
        If Message <> "" Then Exit Sub

        deltaDensity = GEN_Defaut.RefFluid.Density_SI - GEN_Defaut.NonRefFluid.Density_SI
        If Math.Abs(deltaDensity) < 10 ^ -30 Then Exit Sub
        ' The old coefficient is kept so existing capillary pressures can be rescaled to the new
        ' geometry or densities.
        coeff = TPF_Defaut.PcCentri.Coeff
        With TPF_Defaut.PcCentri
            Select Case TPF_Defaut.TPF_flow.CentriType
                Case "top"
                    ' Example: density difference 200, Rplaque 0.155, Rmin 0.1 gives
                    ' 0.5*200*(0.024025 - 0.01) = 1.4025.
                    .Coeff = 0.5 * deltaDensity * (.Sample_Rplaque ^ 2 - .Sample_Rmin ^ 2)
                Case "bottom"
                    .Coeff = -0.5 * deltaDensity * (.Sample_Rmax ^ 2 - .Sample_Rplaque ^ 2)
            End Select
        End With

        ' With no capillary data but speed data present, the reverse path is forced; RetourData is
        ' ByRef, so the caller sees it turned on.
        If GEN_Defaut.VAR_DataPoints(28).NbPoints = 0 And GEN_Defaut.VAR_DataPoints(30).NbPoints > 0 Then RetourData = True : GEN_Defaut.Navigation.Modif = True

        If RetourData Then  'inverse sense: return to original capillary curve from speed vs radius
            If GEN_Defaut.VAR_DataPoints(30).NbPoints = 0 Then Exit Sub
            With GEN_Defaut.VAR_DataPoints(28)
                .NbPoints = GEN_Defaut.VAR_DataPoints(30).NbPoints
                ReDim GEN_Defaut.VAR_DataPoints(28).Values_SI(3, .NbPoints)
                For indice2 = 1 To .NbPoints
                    lambda = GEN_Defaut.VAR_DataPoints(30).Values_SI(1, indice2)
                    ' Capillary pressure is Coeff times the first column squared; e.g. Coeff
                    ' 1.4025 and 100 gives 14025.
                    .Values_SI(1, indice2) = TPF_Defaut.PcCentri.Coeff * lambda ^ 2
                    .Values_SI(2, indice2) = GEN_Defaut.VAR_DataPoints(30).Values_SI(2, indice2)
                    .Values_SI(3, indice2) = GEN_Defaut.VAR_DataPoints(30).Values_SI(3, indice2)

                Next indice2
            End With
            ' Indice switches to 28 so the following refresh and fit act on the capillary series.
            Indice = 28
            Call GEN_DataPoints_to_EditPoints()
        ElseIf coeff <> 0 Then
            With GEN_Defaut.VAR_DataPoints(28)
                If .NbPoints > 0 Then
                    For indice2 = 1 To .NbPoints
                        ' Scaling by new/old coefficient keeps each point consistent; e.g. old
                        ' 1.4, new 2.8 turns 1000 into 2000.
                        .Values_SI(1, indice2) = TPF_Defaut.PcCentri.Coeff / coeff * .Values_SI(1, indice2)
                    Next indice2
                End If
            End With
            With GEN_Defaut.VAR_EditPoints_NoCor(28)
                If .NbPoints > 0 Then
                    For indice2 = 1 To .NbPoints
                        .Values_SI(1, indice2) = TPF_Defaut.PcCentri.Coeff / coeff * .Values_SI(1, indice2)

                    Next indice2
                End If
            End With
            With GEN_Defaut.VAR_EditPoints_Cor(28)
                If .NbPoints > 0 Then
                    For indice2 = 1 To .NbPoints
                        .Values_SI(1, indice2) = TPF_Defaut.PcCentri.Coeff / coeff * .Values_SI(1, indice2)

                    Next indice2
                End If
            End With
            With GEN_Defaut.VAR_DataPoints_Added(28)
                If .NbPoints > 0 Then
                    For indice2 = 1 To .NbPoints
                        .Values_SI(1, indice2) = TPF_Defaut.PcCentri.Coeff / coeff * .Values_SI(1, indice2)

                    Next indice2
                End If
            End With
            ' Fixed x bounds are rescaled too, so the limits keep covering the same points.
            With GEN_Defaut.VAR_EditPoints_Cor(28)
                If .LowerX_Type = "value" Then .LowerX_Values_SI = TPF_Defaut.PcCentri.Coeff / coeff * .LowerX_Values_SI
                If .LargerX_Type = "value" Then .LargerX_Values_SI = TPF_Defaut.PcCentri.Coeff / coeff * .LargerX_Values_SI
            End With
            Indice = 28
            Call Actualisation_EditPoints()
        End If
        ' A fit type is only supplied when none is set, so a user choice is kept.
        If GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "" Then GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "linear"

        ' Refits whichever series Indice now selects.
        Call GEN_CalculFit_Fit()
    End Sub
#End Region 'centrifuge

#End Region 'capillary pressures

#End Region 'calculation

End Module
