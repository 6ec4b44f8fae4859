' Validates an unsteady-state displacement setup, then computes saturation and the reference and
' non-reference Kr as functions of time, from breakthrough to the end of the loaded data, and
' stores them as data series 42, 43 and 44. It first chooses which pressure and effluent series
' feed the calculation by setting flags on JBN_CalculKr. It then builds a linear or logarithmic
' time grid, calls JBN_Calcul_Point_Kr_t for each time and fits each new series. The shared Indice
' serves as a working slot number throughout and is restored on both exit paths. Option Compare
' Text makes every string test case-insensitive, so "drainage" in a Select Case matches
' "Drainage".
Option Compare Text

Imports Microsoft.VisualBasic

Imports System
Imports Newtonsoft.Json

Partial Public Module TPF_Fonctions

    'JBN Calcul
    Public Sub JBN_Calcul_Kr_t(ByRef succes As Boolean)
        Dim Sat_t As Double, Kr_ref_t As Double, Kr_nonref_t As Double
        Dim arret As Boolean
        Dim DeltaT As Double
        Dim Time As Double
        Dim messagetext As String = ""
        Dim Npts As Integer, splinevalue As Integer
        Dim point As Integer
        ' The caller's Indice is saved because the routine overwrites the shared Indice with slot
        ' numbers, and both exit paths put it back. An Indice of 0 returns at once, before the
        ' error handler is armed, leaving succes as the caller passed it.
        splinevalue = Indice
        If Indice = 0 Then
            Exit Sub
        End If
        ' From here any runtime error jumps to the handler, which shows whatever messagetext
        ' currently holds.
        On Error GoTo Err_JBN_Calcul_Kr_t
        ' Both modified flags are set before any check, so they stay set even when the calculation
        ' fails.
        Navigation.Modif = True
        TPF_Simul.Modif = True

        ' succes becomes True only at the end of the normal path; every jump to the handler leaves
        ' it False.
        succes = False

        ' verif que donnees PVT
        Dim IsOK As Boolean
        TPF_test_SampleFluids(IsOK)
        ' A failed fluid check jumps to the handler with messagetext still empty, so no message is
        ' shown for it.
        If IsOK = False Then GoTo Err_JBN_Calcul_Kr_t

        If TPF_flow.ExperimentType <> "KrUSS" Then
            messagetext = "error: the type of experiment must be unsteady state, open the box experiment"
            GoTo Err_JBN_Calcul_Kr_t
        End If
        ' The three accepted injection modes need no further work here; the test only stops a run
        ' whose mode is unselected.
        If TPF_flow.ExperimentSousType_In = "QnQr" Then
            'constant rate
        ElseIf TPF_flow.ExperimentSousType_In = "PnQr" Then
            'constant pressure
        ElseIf TPF_flow.ExperimentSousType_In = "QnPr" Then
            ' reinjection pressure test
        Else
            messagetext = "the type of injection is not selected (constant rate or constant pressure)"
            GoTo Err_JBN_Calcul_Kr_t
        End If
        If TPF_flow.DisplacementType = "Drainage" Or TPF_flow.DisplacementType = "Imbibition" Then
        Else
            messagetext = "error: drainage or imbibition is not defined, open the box experiment"
            GoTo Err_JBN_Calcul_Kr_t
        End If

        ' The pressure flags are cleared first so they reflect only the series loaded now, not
        ' those of a previous run.
        With JBN_CalculKr
            .TestPoints_DP = False
            .TestPoints_Pin = False
            .TestPoints_Pout = False
        End With

        ' Slot 9 is delta P, 65 the inlet pressure and 66 the outlet pressure, as the messages
        ' below call them; a flag is raised when its slot has at least one data point.
        Indice = 9
        If VAR_DataPoints(Indice).NbPoints > 0 Then JBN_CalculKr.TestPoints_DP = True
        Indice = 65
        If VAR_DataPoints(Indice).NbPoints > 0 Then JBN_CalculKr.TestPoints_Pin = True
        Indice = 66
        If VAR_DataPoints(Indice).NbPoints > 0 Then JBN_CalculKr.TestPoints_Pout = True

        ' At constant rate a pressure-drop source is required: delta P alone, inlet plus outlet
        ' pressure, or inlet pressure with a constant external pressure. Inlet points alone with a
        ' varying external pressure stop here. Other experiment types skip this test.
        Select Case JBN_CalculKr.ExperimentType
            Case "constant rate"
                arret = True
                ' dp or pin+pout or PinConst 
                If JBN_CalculKr.TestPoints_DP Then arret = False
                If (JBN_CalculKr.TestPoints_Pin And JBN_CalculKr.TestPoints_Pout) Then arret = False
                If (JBN_CalculKr.TestPoints_Pin And TPF_flow.ExternalPressure_Constant) Then arret = False
                If arret Then
                    messagetext = "error: load and fit the experimental points for delta P or P_in and P_out in the load/fit data box"
                    GoTo Err_JBN_Calcul_Kr_t
                End If
            Case Else
        End Select

        ' Delta P wins over the separate pressures: inlet and outlet are switched off so later
        ' steps use delta P only. The notice appears only while Flag_Premier_Passage is set.
        If (JBN_CalculKr.TestPoints_Pin And JBN_CalculKr.TestPoints_Pout And JBN_CalculKr.TestPoints_DP) Then
            JBN_CalculKr.TestPoints_Pin = False
            JBN_CalculKr.TestPoints_Pout = False
            If JBN_CalculKr.Flag_Premier_Passage Then
                messagetext = "inlet, outlet pressures and delta P are given: Kr calculation will be performed using delta P "
                MsgBox(messagetext)
            End If
        End If

        ' The same preference applies when the outlet side is a constant external pressure: inlet
        ' pressure is dropped in favour of delta P.
        If (JBN_CalculKr.TestPoints_Pin And TPF_flow.ExternalPressure_Constant And JBN_CalculKr.TestPoints_DP) Then
            JBN_CalculKr.TestPoints_Pin = False
            If JBN_CalculKr.Flag_Premier_Passage Then
                messagetext = "inlet, outlet pressures and delta P are given: Kr calculation will be performed using delta P "
                MsgBox(messagetext)
            End If
        End If

        '----------------------provision pour ref non ref pas inclu
        JBN_CalculKr.TestPoints_VolRef = False
        JBN_CalculKr.TestPoints_VolNonRef = False
        JBN_CalculKr.TestPoints_QRef = False
        JBN_CalculKr.TestPoints_QNonRef = False


        ' Slots 10 and 11 are the effluent volumes and 25 and 26 the flow rates, for reference and
        ' non-reference fluid respectively, as the flags name them.
        Indice = 10
        If VAR_DataPoints(Indice).NbPoints > 0 Then JBN_CalculKr.TestPoints_VolRef = True
        Indice = 11
        If VAR_DataPoints(Indice).NbPoints > 0 Then JBN_CalculKr.TestPoints_VolNonRef = True
        Indice = 25
        If VAR_DataPoints(Indice).NbPoints > 0 Then JBN_CalculKr.TestPoints_QRef = True
        Indice = 26
        If VAR_DataPoints(Indice).NbPoints > 0 Then JBN_CalculKr.TestPoints_QNonRef = True

        ' For each fluid a volume series wins over a rate series, so after these two blocks at
        ' most one of volume or rate remains set per fluid.
        If (JBN_CalculKr.TestPoints_VolRef And JBN_CalculKr.TestPoints_QRef) Then
            JBN_CalculKr.TestPoints_QRef = False
            If JBN_CalculKr.Flag_Premier_Passage Then
                messagetext = "both volume and flow rate are provided for reference fluid: Kr will be calculaterd using effluent volume"
                MsgBox(messagetext)
            End If
        End If


        If (JBN_CalculKr.TestPoints_VolNonRef And JBN_CalculKr.TestPoints_QNonRef) Then
            JBN_CalculKr.TestPoints_QNonRef = False
            If JBN_CalculKr.Flag_Premier_Passage Then
                messagetext = "both volume and flow rate are provided for non-reference fluid: Kr will be calculaterd using effluent volume"
                MsgBox(messagetext)
            End If
        End If

        ' At constant rate, effluent data for both fluids is treated as over-specified. The branch
        ' for the displacement type clears flags pairing by pairing, and messagetext names the
        ' fluid whose data is kept: reference for drainage, non-reference for imbibition.
        Select Case JBN_CalculKr.ExperimentType
            Case "constant rate"
                arret = False
                If (JBN_CalculKr.TestPoints_VolNonRef And JBN_CalculKr.TestPoints_VolRef) Then arret = True
                If (JBN_CalculKr.TestPoints_QNonRef And JBN_CalculKr.TestPoints_VolRef) Then arret = True
                If (JBN_CalculKr.TestPoints_VolNonRef And JBN_CalculKr.TestPoints_QRef) Then arret = True
                If (JBN_CalculKr.TestPoints_QNonRef And JBN_CalculKr.TestPoints_QRef) Then arret = True

                If arret Then

                    messagetext = "you have provided the effluent volumes or flow rates for the two fluids since the total volume must be constant, "
                    Select Case TPF_flow.DisplacementType
                        Case "drainage"
                            messagetext = messagetext & " data for reference fluid are used for calculation"
                            If (JBN_CalculKr.TestPoints_VolNonRef And JBN_CalculKr.TestPoints_VolRef) Then JBN_CalculKr.TestPoints_VolNonRef = False
                            If (JBN_CalculKr.TestPoints_QNonRef And JBN_CalculKr.TestPoints_VolRef) Then JBN_CalculKr.TestPoints_QNonRef = False
                            If (JBN_CalculKr.TestPoints_VolNonRef And JBN_CalculKr.TestPoints_QRef) Then JBN_CalculKr.TestPoints_VolNonRef = False
                            If (JBN_CalculKr.TestPoints_QNonRef And JBN_CalculKr.TestPoints_QRef) Then JBN_CalculKr.TestPoints_QNonRef = False
                        Case "imbibition"
                            messagetext = messagetext & " data for non-reference fluid are used for calculation"
                            If (JBN_CalculKr.TestPoints_VolNonRef And JBN_CalculKr.TestPoints_VolRef) Then JBN_CalculKr.TestPoints_VolRef = False
                            If (JBN_CalculKr.TestPoints_QNonRef And JBN_CalculKr.TestPoints_VolRef) Then JBN_CalculKr.TestPoints_VolRef = False
                            If (JBN_CalculKr.TestPoints_VolNonRef And JBN_CalculKr.TestPoints_QRef) Then JBN_CalculKr.TestPoints_VolRef = False
                            If (JBN_CalculKr.TestPoints_QNonRef And JBN_CalculKr.TestPoints_QRef) Then JBN_CalculKr.TestPoints_QRef = False
                    End Select
                    ' The notice is shown only while Flag_Premier_Passage is set; the flag changes
                    ' above happen either way.
                    If JBN_CalculKr.Flag_Premier_Passage Then MsgBox(messagetext)
                End If
                ' arret ends True only when none of the four effluent flags is left, that is when
                ' there is no effluent data at all.
                arret = True
                If JBN_CalculKr.TestPoints_QNonRef Then arret = False
                If JBN_CalculKr.TestPoints_VolRef Then arret = False
                If JBN_CalculKr.TestPoints_VolNonRef Then arret = False
                If JBN_CalculKr.TestPoints_QRef Then arret = False

                If JBN_CalculKr.TestPoints_QNonRef Then arret = False
                If JBN_CalculKr.TestPoints_QRef Then arret = False
                If JBN_CalculKr.TestPoints_VolNonRef Then arret = False
                If JBN_CalculKr.TestPoints_VolRef Then arret = False
                If arret Then
                    messagetext = "error: for constant flow rate, one effluent volume or flow rate is required" _
                    & " load and fit the effluent volume or flow rate for one of the fluids in the load/fit window"
                    GoTo Err_JBN_Calcul_Kr_t
                End If

            ' Constant pressure needs effluent data for both fluids, one reference series and one
            ' non-reference series, each either a volume or a rate. VolRef with QNonRef passes;
            ' VolRef alone stops.
            Case "constant pressure"
                arret = True
                If (JBN_CalculKr.TestPoints_VolNonRef And JBN_CalculKr.TestPoints_VolRef) Then arret = False
                If (JBN_CalculKr.TestPoints_VolNonRef And JBN_CalculKr.TestPoints_QRef) Then arret = False
                If (JBN_CalculKr.TestPoints_VolRef And JBN_CalculKr.TestPoints_QNonRef) Then arret = False
                If (JBN_CalculKr.TestPoints_QRef And JBN_CalculKr.TestPoints_QNonRef) Then arret = False

                If arret Then
                    messagetext = "error: for constant pressure, 2 effluent volumes or flow rates are required" _
                    & " enter and fit the effluent volumes for the two fluids in the load/fit window"
                    GoTo Err_JBN_Calcul_Kr_t
                End If
            Case Else
        End Select

        Select Case JBN_CalculKr.ExperimentType
            Case "constant rate"
                ' Anything below 1e-30 counts as zero. An experiment type matching neither name is
                ' reset to constant rate before the error, so the next run starts from that
                ' default.
                If JBN_CalculKr.CstRate_SI < (10 ^ -30) Then
                    messagetext = "error: injection flow rate is zero:  enter the injection flowrate"
                    GoTo Err_JBN_Calcul_Kr_t
                End If
            Case "constant pressure"
                If JBN_CalculKr.CstPressure_SI < (10 ^ -30) Then
                    messagetext = "error: injection pressure is zero " _
                    & " enter the injection pressure"
                    GoTo Err_JBN_Calcul_Kr_t
                End If
            Case Else
                JBN_CalculKr.ExperimentType = "constant rate"
                messagetext = "the type of injection is not selected (constant rate or constant pressure)"
                GoTo Err_JBN_Calcul_Kr_t
        End Select
        'calculation of breakthrough time
        'V4182test
        messagetext = "warning: BT time is generally >0, but programm will continue. This message will not be repeated"
        ' A breakthrough time under 1e-3 does not stop the run. The warning is shown only when
        ' AskedCalculation is set, and at most once, because Warning_Breakthrough_Fait stays True
        ' after the first display.
        If TPF_flow.BT_Time_SI < (10 ^ -3) Then
            If JBN_CalculKr.AskedCalculation Then
                If JBN_CalculKr.Warning_Breakthrough_Fait = False Then
                    MsgBox(messagetext)
                    JBN_CalculKr.Warning_Breakthrough_Fait = True
                End If
            End If
        End If

        ' At constant pressure the volume fits in slots 10 and 11 must be linear or splines. Any
        ' other fit type only triggers a message, and the calculation still continues.
        Select Case JBN_CalculKr.ExperimentType
            Case "constant pressure"
                Indice = 10
                Select Case VAR_InfoProperties(Indice).Analytical_Type
                    Case "linear"
                    Case "splines"
                    Case Else
                        messagetext = "JBN constant pressure requires spline fit for volumes (second derivative)"
                        MsgBox(messagetext)
                End Select

                Indice = 11
                Select Case VAR_InfoProperties(Indice).Analytical_Type
                    Case "linear"
                    Case "splines"
                    Case Else
                        messagetext = "JBN constant pressure requires spline fit for volumes (second derivative)"
                        MsgBox(messagetext)
                End Select
            Case Else
        End Select

        'control presence of input JBN Kr parameters with volumes not strictly necessary
        'le calcul doit demarrer en BT donc on calcule la darcy velocity approximativement
        ' il faut le temps debut (BT) et temps fin du calcul

        JBN_CalculKr.FirstPoint_Time = TPF_flow.BT_Time_SI
        JBN_CalculKr.LastPoint_Time = TPF_flow.BT_Time_SI

        If JBN_CalculKr.TestPoints_DP Then
            Indice = 9
            Npts = VAR_EditPoints(Indice).NbPoints
            If Npts > 0 Then
                ' from load fit, non selected points have been removed
                Time = VAR_EditPoints(Indice).Values_SI(1, Npts)
                If Time > JBN_CalculKr.LastPoint_Time Then JBN_CalculKr.LastPoint_Time = Time
            End If
        End If

        If JBN_CalculKr.TestPoints_Pin Then
            Indice = 65
            Npts = VAR_EditPoints(Indice).NbPoints
            If Npts > 0 Then
                ' from load fit, non selected points have been removed
                Time = VAR_EditPoints(Indice).Values_SI(1, Npts)
                If Time > JBN_CalculKr.LastPoint_Time Then JBN_CalculKr.LastPoint_Time = Time
            End If

        End If

        If JBN_CalculKr.TestPoints_Pout Then
            Indice = 66
            Npts = VAR_EditPoints(Indice).NbPoints
            If Npts > 0 Then
                ' from load fit, non selected points have been removed
                Time = VAR_EditPoints(Indice).Values_SI(1, Npts)
                If Time > JBN_CalculKr.LastPoint_Time Then JBN_CalculKr.LastPoint_Time = Time
            End If
        End If
        If JBN_CalculKr.TestPoints_VolRef Then
            Indice = 10
            Npts = VAR_EditPoints(Indice).NbPoints
            If Npts > 0 Then
                ' from load fit, non selected points have been removed
                Time = VAR_EditPoints(Indice).Values_SI(1, Npts)
                If Time > JBN_CalculKr.LastPoint_Time Then JBN_CalculKr.LastPoint_Time = Time
            End If
        End If

        If JBN_CalculKr.TestPoints_VolNonRef Then
            Indice = 11
            Npts = VAR_EditPoints(Indice).NbPoints
            If Npts > 0 Then
                ' from load fit, non selected points have been removed
                Time = VAR_EditPoints(Indice).Values_SI(1, Npts)
                If Time > JBN_CalculKr.LastPoint_Time Then JBN_CalculKr.LastPoint_Time = Time
            End If
        End If

        If JBN_CalculKr.TestPoints_QRef Then
            Indice = 25
            Npts = VAR_EditPoints(Indice).NbPoints
            If Npts > 0 Then
                ' from load fit, non selected points have been removed
                Time = VAR_EditPoints(Indice).Values_SI(1, Npts)
                If Time > JBN_CalculKr.LastPoint_Time Then JBN_CalculKr.LastPoint_Time = Time
            End If
        End If

        If JBN_CalculKr.TestPoints_QNonRef Then
            Indice = 26
            Npts = VAR_EditPoints(Indice).NbPoints
            If Npts > 0 Then
                ' from load fit, non selected points have been removed
                Time = VAR_EditPoints(Indice).Values_SI(1, Npts)
                If Time > JBN_CalculKr.LastPoint_Time Then JBN_CalculKr.LastPoint_Time = Time
            End If
        End If

        'contrle debut fin
        'V4182TEST REAREND
        If (JBN_CalculKr.LastPoint_Time - JBN_CalculKr.FirstPoint_Time) < (10 ^ -3) Then
            messagetext = "error: Breakthrough time is larger than the duration of experiments, may be a mistake in time units"
            GoTo Err_JBN_Calcul_Kr_t
            'calcul des data points du calcul de JBN kr(t), puis controle presence des calcuss , calcul de l'edit points et "fit"
        End If
        'saturation, kr_ref et kr_nonref en t
        'calcul saturation ecoulement en t avec resolution eq differentielle
        Dim tlog1 As Double
        Dim tlog2 As Double
        Dim deltatlog As Double
        Dim deltatlog1 As Double

        'JBN calculations are perfomed in the code from BT to end of experiments
        'result are calculated at log or lin scale depending on user option
        '4.3.5b

        Npts = VAR_DataPoints(42).NbPoints
        ' The three output series are emptied before filling; their size-1 arrays are grown column
        ' by column below, and Npts now counts the stored output points.
        ReDim VAR_DataPoints(42).Values_SI(3, 1)
        ReDim VAR_DataPoints(43).Values_SI(3, 1)
        ReDim VAR_DataPoints(44).Values_SI(3, 1)
        VAR_DataPoints(42).NbPoints = 0
        VAR_DataPoints(43).NbPoints = 0
        VAR_DataPoints(44).NbPoints = 0
        Npts = 0

        ' deltaT is the window length for the linear grid and is also passed to
        ' JBN_Calcul_Point_Kr_t. DeltaT and deltaT are one variable, since Visual Basic ignores
        ' case in names.
        deltaT = JBN_CalculKr.LastPoint_Time - JBN_CalculKr.FirstPoint_Time

        For point = 1 To JBN_CalculKr.NbPoints_Kr
            Select Case JBN_CalculKr.LogScale_Kr
                Case 0
                    ' Linear grid of evenly spaced times: first 100, last 1100 and NbPoints_Kr of
                    ' 11 give 100, 200 and so on up to 1100.
                    Time = JBN_CalculKr.FirstPoint_Time + (point - 1) * deltaT / (JBN_CalculKr.NbPoints_Kr - 1)
                ' Log scale needs a positive start, so a breakthrough time under 1e-30 ends the
                ' run with an error on the first point.
                Case 1
                    '4353b
                    If JBN_CalculKr.FirstPoint_Time < 10 ^ -30 Then
                        ' erreur not possible log if first point = 0
                        messagetext = "error: log scale cannot be used when first inital time = 0"
                        GoTo Err_JBN_Calcul_Kr_t
                    Else
                        ' Log grid, evenly spaced in ln(time): first 10, last 1000 and three
                        ' points give 10, 100 and 1000.
                        tlog1 = Math.Log(JBN_CalculKr.LastPoint_Time)
                        tlog2 = Math.Log(JBN_CalculKr.FirstPoint_Time)
                        deltatlog = tlog1 - tlog2
                        deltaTlog1 = Math.Log(JBN_CalculKr.FirstPoint_Time) + deltaTlog * (point - 1) / (JBN_CalculKr.NbPoints_Kr - 1)
                        Time = Math.Exp(deltatlog1)
                    End If
            End Select

            ' The endpoints are forced to the exact window limits so rounding in the grid formulas
            ' cannot move them. With NbPoints_Kr of 1 both overrides apply, and the single point
            ' sits at LastPoint_Time. A LogScale_Kr other than 0 or 1 leaves Time unchanged apart
            ' from these overrides.
            If point = 1 Then
                Time = JBN_CalculKr.FirstPoint_Time
            End If
            If point = JBN_CalculKr.NbPoints_Kr Then
                Time = JBN_CalculKr.LastPoint_Time
            End If

            ' IsOK is reused here as the per-point result flag. A failed point is skipped
            ' rather than stored, so the series can end up with fewer than NbPoints_Kr points.
            JBN_Calcul_Point_Kr_t(Time, Sat_t, Kr_ref_t, Kr_nonref_t, DeltaT, IsOK)
            If Not IsOK Then Continue For
            Npts = Npts + 1
            ' Each kept point is appended to all three series together, so slots 42 to 44 always
            ' hold the same count. Row 1 is time, row 2 the value and row 3 is set to 1. Points
            ' are stored as columns because ReDim Preserve can grow only the last dimension.
            For Indice = 42 To 44
                'time
                VAR_DataPoints(Indice).NbPoints = Npts
                ReDim Preserve VAR_DataPoints(Indice).Values_SI(3, Npts)
                VAR_DataPoints(Indice).Values_SI(1, Npts) = Time
                VAR_DataPoints(Indice).Values_SI(3, Npts) = 1
            Next Indice
            VAR_DataPoints(42).Values_SI(2, Npts) = Sat_t
            VAR_DataPoints(43).Values_SI(2, Npts) = Kr_ref_t
            VAR_DataPoints(44).Values_SI(2, Npts) = Kr_nonref_t
        Next point

        ' These checks fail when JBN_Calcul_Point_Kr_t rejected every time on the grid.
        If VAR_DataPoints(42).NbPoints = 0 Then
            messagetext = "error in JBN calculation: no Sat(t) points"
            GoTo Err_JBN_Calcul_Kr_t
        End If
        If VAR_DataPoints(43).NbPoints = 0 Then
            messagetext = "error in JBN calculation: no Kr_ref(t) points"
            GoTo Err_JBN_Calcul_Kr_t
        End If
        If VAR_DataPoints(44).NbPoints = 0 Then
            messagetext = "error in JBN calculation: no Kr_nonref(t) points"
            GoTo Err_JBN_Calcul_Kr_t
        End If
        '"Sat, Kr_ref, Kr_nonref in function of time calculation is performed from BT

        '4.3.5d-calculation fit interpolations
        For Indice = 42 To 44 'saturations et kr
            GEN_DataPoints_to_EditPoints()
            Actualisation_EditPoints()
            Select Case VAR_InfoProperties(Indice).Analytical_Type
                Case ""
                    'purpose: interpolation by line between points
                    VAR_InfoProperties(Indice).Analytical_Type = "linear"
                    GEN_CalculFit_Linear()
            End Select
        Next Indice


        ' Normal exit: restore the caller's Indice, report success and jump past the handler.
        Indice = splineValue
        succes = True
        Cursor.Current = Cursors.Default

        GoTo L4

Err_JBN_Calcul_Kr_t:
        ' Failure exit: succes stays False and Indice is restored. A message appears only when
        ' messagetext is not empty and AskedCalculation is set, so a failure that leaves
        ' messagetext empty, such as the fluid check, shows nothing.
        Indice = splineValue
        Cursor.Current = Cursors.Default
        'V4182TEST
        If messagetext <> "" Then
            If JBN_CalculKr.AskedCalculation Then MsgBox(messagetext)
        End If


L4:
    End Sub


End Module
