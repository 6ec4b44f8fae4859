' Derives saturation curves from resistivity-index measurements, sets the saturation end points
' and computes the reference scales of a two-phase flow run. All three routines work on shared
' module state (VAR_EditPoints, VAR_DataPoints, VAR_InfoProperties, TwoPhaseFlow, TPF_flow,
' Sample) and on the global Indice, which tells called helper routines which property to act on.
' TPF_Calcul_EditPts_Sw_from_RI turns each segment's resistivity index at each step into a
' saturation with the chosen law. It writes one curve per segment from EditPoints 163 onward and
' the pore-volume-weighted mean into DataPoints 162. TPF_Calcul_EndPoints fixes SatMin_SI and
' SatMax_SI, which TPF_Calcul_References reads when it scales the reference volume for the
' incompressible IMPES solver, alongside reference pressure, rate, time and density. Option
' Compare Text makes every string comparison here case-insensitive, including the Select Case
' labels and the UnitY_type tests.
Option Compare Text
Imports QUARIDOR.GEN_Constantes
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Fonctions
Imports QUARIDOR.GEN_Generals
Imports QUARIDOR.GEN_Declarations
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.TPF_Definitions
Imports QUARIDOR.TPF_Declarations
Imports QUARIDOR.TPF_Defaut
Imports QUARIDOR.TPF_Fonctions

Partial Public Module TPF_Fonctions

#Region "MODULE TPF"

#Region "Gestion des données d'entrées"

    ''' <summary>
    ''' Needs positions in EditPoints 155 column 1, reference data at index 157, the step axis in
    ''' EditPoints 160 column 2 and one profile per step in DataPoints 161. Any failed check jumps
    ''' to L3, which empties outputs 162 to 177.
    ''' </summary>
    Public Sub TPF_Calcul_EditPts_Sw_from_RI()

        Dim indice_old As Integer
        ' Indice is shared with the called routines, so the caller's value is saved here for L1
        ' and L3 to restore.
        indice_old = Indice

        ' Runtime errors, such as an out-of-range index on inconsistent data, also land in L3, so
        ' no partial results are left.
        On Error GoTo L3

        Dim n As Integer
        Dim DP_NbPts As Integer
        Dim Ep_NbPts As Integer
        Dim Segment_Length(), Rload(), Segment_PhiLength() As Double
        Dim Vpower(), [Is]() As Double
        Dim Rload_Fixed, Vpower_Fixed As Boolean

        If VAR_EditPoints(155).NbPoints <= 0 Then GoTo L3
        'Start saturations
        If VAR_EditPoints(157).NbPoints <= 0 Then GoTo L3
        If VAR_EditPoints(160).NbPoints <= 0 Then GoTo L3
        If VAR_DataPoints(161).NbPoints <= 0 Then GoTo L3
        ' Voltage profiles include both sample ends besides the inner electrodes, so they need two
        ' more points than positions, while resistance profiles have one value per position.
        ' Example: 4 positions need 6 voltage points, which give 5 segments.
        If VAR_DataPoints(161).UnitY_type = "voltage" Then
            If VAR_DataPoints(161).NbPoints <> VAR_EditPoints(155).NbPoints + 2 Then GoTo L3
        Else
            If VAR_DataPoints(161).NbPoints <> VAR_EditPoints(155).NbPoints Then GoTo L3
        End If

        ' Only voltage data needs a current. Rload_Fixed and Vpower_Fixed are set only when the
        ' current should come from data but EditPoints 159 is empty. The current must then be
        ' derived from the load and, unless the load is inside the shunt, from the power voltage.
        If VAR_DataPoints(161).UnitY_type = "voltage" Then
            With TPF_flow
                Rload_Fixed = False
                Vpower_Fixed = False
                If .RI_CurrentFromData Then
                    If VAR_EditPoints(159).NbPoints <= 0 Then
                        If .RI_RloadFromData Then
                            If VAR_EditPoints(158).NbPoints = 0 Then GoTo L3
                        Else
                            If .RI_Rload_SI <= 0 Then GoTo L3
                        End If
                        Rload_Fixed = True
                        'Si la resistance de puissance et la charge sont incluses dans le shunt, on ne teste pas les points de Vpuissance.
                        If Not .RI_Rload_In Then
                            If .RI_VpowerFromData Then
                                If VAR_EditPoints(156).NbPoints = 0 Then GoTo L3
                            Else
                                If .RI_Vpower_SI <= 0 Then GoTo L3
                            End If
                            Vpower_Fixed = True
                        End If
                    End If
                Else
                    ' A constant current must be positive because every voltage drop is later
                    ' divided by it.
                    If .RI_Current_SI <= 0 Then GoTo L3
                End If
            End With
        End If

        Dim sI, sJ As Integer

        'Start saturations
        If Sample.PoreVolume_SI <= 0 Then GoTo L1

        n = VAR_EditPoints(160).NbPoints
        DP_NbPts = VAR_DataPoints(161).NbPoints
        ' Index 0 of these arrays holds the saturated reference state, and indices 1..n hold the
        ' steps of EditPoints 160.
        ReDim Vpower(n), [Is](n), Rload(n)

        ' For resistance data, each position gets a segment reaching halfway to its neighbours,
        ' the first from the inlet and the last to the outlet. Example: positions 0.01, 0.03 and
        ' 0.05 in a 0.06 sample give 0.02, 0.02 and 0.02, which sum to the length. At least two
        ' positions are needed.
        If VAR_DataPoints(161).UnitY_type = "resistance" Then
            With VAR_EditPoints(155)
                Ep_NbPts = .NbPoints
                ReDim Segment_Length(Ep_NbPts)
                Segment_Length(1) = .Values_SI(1, 1) + 0.5 * (.Values_SI(1, 2) - .Values_SI(1, 1))
                For sI = 2 To (Ep_NbPts - 1)
                    Segment_Length(sI) = 0.5 * (.Values_SI(1, sI + 1) - .Values_SI(1, sI - 1))
                Next sI
                Segment_Length(Ep_NbPts) = Sample.Length_SI - .Values_SI(1, Ep_NbPts) + 0.5 * (.Values_SI(1, Ep_NbPts) - .Values_SI(1, Ep_NbPts - 1))
            End With
        Else
            ' For voltage data, positions are electrodes, so there is one more segment than
            ' positions: inlet to first electrode, between electrodes, and last electrode to
            ' outlet. Example: 0.02 and 0.04 in a 0.06 sample give 0.02, 0.02 and 0.02.
            With VAR_EditPoints(155)
                Ep_NbPts = .NbPoints + 1
                ReDim Segment_Length(Ep_NbPts)
                Segment_Length(1) = .Values_SI(1, 1)
                For sI = 2 To (Ep_NbPts - 1)
                    Segment_Length(sI) = .Values_SI(1, sI) - .Values_SI(1, sI - 1)
                Next sI
                Segment_Length(Ep_NbPts) = Sample.Length_SI - .Values_SI(1, Ep_NbPts - 1)
            End With
        End If

        'End saturations

        ReDim Segment_PhiLength(Ep_NbPts)

        ' Segment_PhiLength is each segment's porosity-weighted length. For a heterogeneous sample
        ' it integrates over the normalised span X1 to X2 with Indice set to 96 for the
        ' integration routine, then multiplies by the length to convert back.
        If Sample.Heterogeneity <> "homogeneous" Then
            Indice = 96
            Dim X1, X2 As Double
            Dim integration_problem As Boolean
            X1 = 0
            X2 = 0
            For sI = 1 To Ep_NbPts
                X2 = X2 + Segment_Length(sI) / Sample.Length_SI
                Calcul_Numerical_Integration(X1, X2, Segment_PhiLength(sI), integration_problem)
                Segment_PhiLength(sI) = Segment_PhiLength(sI) * Sample.Length_SI
                X1 = X1 + Segment_Length(sI) / Sample.Length_SI
            Next sI
            Indice = indice_old
        Else
            ' For a homogeneous sample it is mean porosity times length, e.g. 0.2 × 0.02 = 0.004.
            For sI = 1 To Ep_NbPts
                Segment_PhiLength(sI) = Sample.Porosity_Average_SI * Segment_Length(sI)
            Next
        End If

        ' Resistance data need no source voltage, load or current, so this branch has no setup.
        If VAR_DataPoints(161).UnitY_type = "resistance" Then

        Else

            With TPF_flow
                If Vpower_Fixed Then
                    ' Voltages from data fill only 1..n, so Vpower(0) is positive only when a
                    ' positive saturated voltage is given; otherwise the check below exits through
                    ' L1.
                    If .RI_VpowerFromData Then
                        If VAR_EditPoints(156).NbPoints > 0 Then
                            For sI = 1 To n
                                Vpower(sI) = VAR_EditPoints(156).Values_SI(2, sI)
                            Next sI
                        Else
                            GoTo L1
                        End If
                    Else
                        For sI = 0 To n
                            Vpower(sI) = .RI_Vpower_SI
                        Next sI
                    End If

                    If .RI_Vpower_Saturated_SI > 0 Then
                        Vpower(0) = .RI_Vpower_Saturated_SI
                    End If
                    If Vpower(0) <= 0 Then GoTo L1
                End If

                If Rload_Fixed Then
                    ' As with the voltage, a load from data fills only 1..n, so Rload(0) relies on
                    ' the saturated load value.
                    If .RI_RloadFromData Then
                        If VAR_EditPoints(158).NbPoints > 0 Then
                            For sI = 1 To n
                                Rload(sI) = VAR_EditPoints(158).Values_SI(2, sI)
                            Next sI
                        Else
                            GoTo L1
                        End If
                    Else
                        For sI = 0 To n
                            Rload(sI) = .RI_Rload_SI
                        Next sI
                    End If

                    If .RI_Rload_Saturated_SI > 0 Then
                        Rload(0) = .RI_Rload_Saturated_SI
                    End If
                    If Rload(0) <= 0 Then GoTo L1
                End If

                ' When EditPoints 159 is empty, the step current is derived. With the load inside
                ' the shunt it is the first profile voltage over the load; otherwise it is the
                ' source voltage minus the last profile voltage, over the load. Is(0) is derived
                ' the same way from the reference data in DataPoints 157.
                If .RI_CurrentFromData Then
                    If VAR_EditPoints(159).NbPoints > 0 Then
                        For sI = 1 To n
                            [Is](sI) = VAR_EditPoints(159).Values_SI(2, sI)
                        Next sI
                    Else 'if current cannot be set from data
                        If Rload_Fixed Then
                            If .RI_Rload_In Then
                                For sI = 1 To n
                                    [Is](sI) = (VAR_DataPoints(161).Values_Profils_Y(1, sI) / Rload(sI))
                                Next sI
                                [Is](0) = VAR_DataPoints(157).Values_SI(2, 1) / Rload(0)
                            Else
                                For sI = 1 To n
                                    [Is](sI) = ((Vpower(sI) - VAR_DataPoints(161).Values_Profils_Y(DP_NbPts, sI)) / Rload(sI))
                                Next sI
                                sI = VAR_DataPoints(157).NbPoints
                                [Is](0) = ((Vpower(0) - VAR_DataPoints(157).Values_SI(2, sI)) / Rload(0))
                            End If
                        End If
                    End If
                Else
                    For sI = 0 To n
                        [Is](sI) = .RI_Current_SI
                    Next sI
                End If

                'set from unique values
                If .RI_Current_Saturated_SI > 0 Then
                    [Is](0) = .RI_Current_Saturated_SI
                Else
                    If [Is](0) <= 0 Then
                        If VAR_DataPoints(157).Values_SI(2, 1) * Rload(0) > 0 Then [Is](0) = VAR_DataPoints(157).Values_SI(2, 1) / Rload(0)
                    End If
                End If

                ' Is(0) divides every reference drop below, so a non-positive value exits.
                If [Is](0) <= 0 Then GoTo L1
            End With

        End If

        Dim SJ1, SJ2, SJ3 As Double
        Dim Law_Nb As Double
        Dim Rref() As Double
        Dim RI_Values(,) As Double

        ' Rref is each segment's reference resistance: the drop across it in DataPoints 157
        ' divided by Is(0). RI is then the step resistance over Rref. Example: a 0.1 V reference
        ' drop at 0.01 A gives Rref 10; a 0.4 V step drop at 0.01 A gives 40, so RI is 4. A zero
        ' Rref would divide by zero, so it goes to L3.
        If VAR_DataPoints(161).UnitY_type = "voltage" Then
            ReDim RI_Values(Ep_NbPts, n), Rref(Ep_NbPts)
            For sI = 1 To Ep_NbPts
                Rref(sI) = (VAR_DataPoints(157).Values_SI(2, sI + 1) - VAR_DataPoints(157).Values_SI(2, sI)) / [Is](0)
                If (Rref(sI)) = 0 Then GoTo L3
            Next

            For sJ = 1 To n
                For sI = 1 To Ep_NbPts
                    RI_Values(sI, sJ) = (VAR_DataPoints(161).Values_Profils_Y(sI + 1, sJ) - VAR_DataPoints(161).Values_Profils_Y(sI, sJ)) / [Is](sJ) / Rref(sI)
                Next sI
            Next sJ

        ElseIf VAR_DataPoints(161).UnitY_type = "resistance" Then
            ' For resistance data, RI is the step value over the reference value at the same
            ' position in EditPoints 157 column 2.
            ReDim RI_Values(Ep_NbPts, n)
            For sJ = 1 To n
                For sI = 1 To Ep_NbPts
                    RI_Values(sI, sJ) = VAR_DataPoints(161).Values_Profils_Y(sI, sJ) / VAR_EditPoints(157).Values_SI(2, sI)
                Next sI
            Next sJ
        End If

        With TPF_flow
            ' RI_law selects a row of three law parameters. SJ2 is the exponent in the direct
            ' inversion below.
            SJ1 = .RI_Param(.RI_law, 0)
            SJ2 = .RI_Param(.RI_law, 1)
            SJ3 = .RI_Param(.RI_law, 2)
            Law_Nb = .RI_law
        End With

        Dim DPj, B_Start As Double
        Dim B(,) As Double
        Dim sn As Integer

        ReDim B(Ep_NbPts, n)

        ' Laws 2 and above invert RI = B^(-SJ2) directly: RI 4 with SJ2 = 2 gives B = 0.5.
        If Law_Nb >= 2 Then
            For sJ = 1 To n
                For sI = 1 To Ep_NbPts
                    B(sI, sJ) = (RI_Values(sI, sJ)) ^ (-1 / SJ2)
                Next sI
            Next sJ

        Else
            ' Lower laws use the Newton loop. Each segment starts from the direct inversion at
            ' step 1, and each later step starts from the previous step's result.
            For sI = 1 To Ep_NbPts
                B_Start = (RI_Values(sI, 1)) ^ (-1 / SJ2)
                For sJ = 1 To n
                    B(sI, sJ) = B_Start
                    sn = 0
                    Do
                        ' Newton solve for B in B^(-SJ2) · DPj/dr = RI_Values. DFi is the
                        ' derivative of Fi with respect to B, so each step is B -= Fi/DFi.
                        ' Law_Nb weights the two forms of the SJ1 · B^(-SJ3) term.
                        DPj = 1 + (1 - Law_Nb) * SJ1 + Law_Nb * SJ1 * B(sI, sJ) ^ (-SJ3)
                        ' With Law_Nb 0 the ratio DPj/dr is (1+SJ1)/(1+SJ1·B^-SJ3); with Law_Nb 1
                        ' it is (1+SJ1·B^-SJ3)/(1+SJ1).
                        Dim dr As Double = 1 + Law_Nb * SJ1 + (1 - Law_Nb) * SJ1 * B(sI, sJ) ^ (-SJ3)

                        Dim Sat_j As Double = DPj / dr
                        ' DSi is the quotient-rule derivative of DPj/dr with respect to B.
                        Dim DSi As Double = -SJ3 * SJ1 * B(sI, sJ) ^ (-SJ3 - 1) * (Law_Nb * dr - (1 - Law_Nb) * DPj) / dr ^ 2
                        Dim DFi As Double = B(sI, sJ) ^ (-SJ2) * (-SJ2 * Sat_j / B(sI, sJ) + DSi)
                        Dim Fi As Double = B(sI, sJ) ^ (-SJ2) * Sat_j - RI_Values(sI, sJ)

                        B(sI, sJ) -= Fi / DFi
                        ' The step is measured relative to B_Start, the starting value for this
                        ' point. After RI_Num_Nmax iterations the loop stops without error and
                        ' keeps the last iterate.
                        If Math.Abs(-Fi / DFi) / B_Start > TPF_flow.RI_Num_Eps Then
                            ' An iterate below 1e-30 would make the negative powers explode, so it
                            ' is reset to just above half the start value.
                            If B(sI, sJ) < 1.0E-30 Then B(sI, sJ) = 1.0E-30 + B_Start * 0.5
                            DPj = Fi
                            sn += 1
                            If sn > TPF_flow.RI_Num_Nmax Then Exit Do
                        Else
                            Exit Do
                        End If
                    Loop

                    ' Seeding the next step with this result follows the curve from step to step,
                    ' which keeps Newton close to the solution.
                    B_Start = B(sI, sJ)

                Next sJ
            Next sI
        End If
        ' Each segment's curve goes to EditPoints 162+sI with the step values as x, B as y and the
        ' step index in column 3. The bounds are the first and last points, not the minimum and
        ' maximum.
        For sI = 1 To Ep_NbPts
            Indice = 162 + sI
            With VAR_EditPoints(Indice)
                .NbPoints = n
                ReDim .Values_SI(3, n)
                For sJ = 1 To n
                    .Values_SI(1, sJ) = VAR_EditPoints(160).Values_SI(2, sJ)
                    .Values_SI(2, sJ) = B(sI, sJ)
                    .Values_SI(3, sJ) = sJ
                Next sJ
                .FirstPoint_Nb = 1 : .LastPoint_Nb = .NbPoints
                .LowerX_Values_SI = .Values_SI(1, .FirstPoint_Nb) : .LargerX_Values_SI = .Values_SI(1, .LastPoint_Nb)
                .LowerY_Values_SI = .Values_SI(2, .FirstPoint_Nb) : .LargerY_Values_SI = .Values_SI(2, .LastPoint_Nb)
                VAR_InfoProperties(Indice).LowerX_Values_SI = .LowerX_Values_SI
                VAR_InfoProperties(Indice).LargerX_Values_SI = .LargerX_Values_SI
            End With
        Next sI

        Indice = 162
        With VAR_DataPoints(Indice)
            .NbPoints = n
            ReDim .Values_SI(3, n)
            Dim SW_Moy As Double
            For sJ = 1 To n
                SW_Moy = 0
                ' The contact flags copy the neighbouring segment's value into the end segment.
                ' This happens only in B after the per-segment curves were written, so those
                ' curves keep the raw end values. At least two segments are needed.
                If TPF_flow.RI_Rcontact(0) Then
                    B(1, sJ) = B(2, sJ)
                End If
                If TPF_flow.RI_Rcontact(1) Then
                    B(Ep_NbPts, sJ) = B(Ep_NbPts - 1, sJ)
                End If
                ' The mean is the sum of phi·length·B, times the section, over the pore volume.
                ' Example: three segments with phi·L 0.004 and B 0.5, 0.6 and 0.7, section 1e-3
                ' and pore volume 1.2e-5 give 0.0072 × 1e-3 / 1.2e-5 = 0.6.
                For sI = 1 To Ep_NbPts
                    SW_Moy += Segment_PhiLength(sI) * B(sI, sJ)
                Next sI
                .Values_SI(1, sJ) = VAR_EditPoints(160).Values_SI(2, sJ)
                .Values_SI(2, sJ) = SW_Moy * Sample.Section_SI / Sample.PoreVolume_SI
                .Values_SI(3, sJ) = sJ
            Next sJ
        End With

        ' Indice is still 162 here, so the mean curve is the one copied to its edit points before
        ' the refresh.
        GEN_DataPoints_to_EditPoints()

        Actualisation_EditPoints()

L1:
        Indice = indice_old
        Exit Sub
L3:
        ' L3 empties data entries 162 to 177 one by one and pushes each to its edit points, so no
        ' earlier per-segment or mean curve stays visible.
        For sI = 162 To 177
            Indice = sI
            With VAR_DataPoints(Indice)
                .NbPoints = 0
                ReDim .Values_SI(3, 1)
            End With
            GEN_DataPoints_to_EditPoints()
        Next sI

        Indice = indice_old

    End Sub

    ''' <summary>
    ''' Calculate the start & end saturations ("EndPoints") from Pc or Kr.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub TPF_Calcul_EndPoints()

        ' "value" keeps the current end points. "from Kr" takes the union of the x ranges of
        ' properties 2 and 3, after which the fitted end points of property 2 override it when its
        ' analytical type matches.
        With TwoPhaseFlow

            Select Case .SatMinMax_Type
                Case "value"

                Case "from Pc"
                    .SatMin_SI = VAR_InfoProperties(1).LowerX_Values_SI
                    .SatMax_SI = VAR_InfoProperties(1).LargerX_Values_SI

                Case "from Kr"
                    .SatMin_SI = VAR_InfoProperties(2).LowerX_Values_SI
                    If VAR_InfoProperties(3).LowerX_Values_SI < VAR_InfoProperties(2).LowerX_Values_SI Then .SatMin_SI = VAR_InfoProperties(3).LowerX_Values_SI
                    .SatMax_SI = VAR_InfoProperties(2).LargerX_Values_SI
                    If VAR_InfoProperties(3).LargerX_Values_SI > VAR_InfoProperties(2).LargerX_Values_SI Then .SatMax_SI = VAR_InfoProperties(3).LargerX_Values_SI

                    If VAR_InfoProperties(2).Analytical_Type = "power" Then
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

            ' A negative end point skips these checks and also falls through to L1. Any range that
            ' is negative, above 1, reversed or narrower than 1e-10 is therefore reset to 0 to 1.
            If Not (.SatMin_SI < 0.0# Or .SatMax_SI < 0.0#) Then
                If .SatMin_SI > 1.0# Or .SatMax_SI > 1.0# Then GoTo L1
                If .SatMin_SI > .SatMax_SI Then GoTo L1
                If (.SatMax_SI - .SatMin_SI) < 1.0E-10 Then GoTo L1
                Exit Sub
            End If

        End With

L1:
        TwoPhaseFlow.SatMin_SI = 0.0#
        TwoPhaseFlow.SatMax_SI = 1.0#

    End Sub

    ''' <summary>
    ''' Calculate the reference Pressure for "W" experiment.  Use by default to set displacement velocity.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub TPF_Calcul_References()

        ' A failing statement is skipped and the remaining ones still run, so some reference
        ' values may keep earlier or default results.
        On Error Resume Next

        Dim sI As Short
        Dim TPress As Double = 0.0#
        Dim DPcFormation_SI, Delta_Pc_ref, Pc_max As Double
        Dim Leng As Double
        Dim Flag_Ok As Boolean

        With TwoPhaseFlow

            ' For a porous plate, the reference length is the sum of column 1 of DataPoints 96, or
            ' 0 when that is empty.
            If TPF_Simul.Heterogeneity = "PorousPlate" Then
                Dim LengTot As Double
                Leng = 0.0#
                LengTot = 0.0#
                With VAR_DataPoints(96)
                    If .NbPoints > 0.0# Then
                        For sI = 1 To .NbPoints
                            Leng += .Values_SI(1, sI)
                        Next sI
                        LengTot = Leng
                    End If
                End With
                .ReferenceLength = LengTot
            Else
                .ReferenceLength = Sample.Length_SI
            End If

            'Poral volume 
            .ReferenceVolume = Sample.Section_SI * Sample.Porosity_Average_SI * .ReferenceLength

            ' The incompressible IMPES solver scales the pore volume by the movable span SatMax
            ' minus SatMin, so it uses the end points as last set, for example by
            ' TPF_Calcul_EndPoints.
            Select Case TPF_Numerical.Solver
                Case "impes_incomp"
                    .ReferenceVolume *= (.SatMax_SI - .SatMin_SI)
                Case Else
                    ' sans incidence
            End Select

            'Evaluate the capillary pressure reference from experiment conditions
            Select Case TPF_flow.ExperimentType

                Case Is = "MRI"

                Case Is = "customized", "KrSS", "KrUSS", "SDM_Pos", "SDM_Neg"

                    ' Per time block, each rate-controlled fluid adds its Darcy drop L·Q·μ/(A·k),
                    ' and a pressure-controlled inlet adds |Pin − Pext|.
                    Select Case TPF_flow.ExperimentSousType_In
                        Case Is = "QnQr"
                            For sI = 1 To TPF_flow.BlocTime_Nb
                                TPress += TwoPhaseFlow.ReferenceLength * TPF_flow.Cor_BT_Qref(sI) * RefFluid.Viscosity_SI / (Sample.Section_SI * Sample.Permeability_Average_SI)
                                TPress += TwoPhaseFlow.ReferenceLength * TPF_flow.Cor_BT_QnonRef(sI) * NonRefFluid.Viscosity_SI / (Sample.Section_SI * Sample.Permeability_Average_SI)
                            Next sI

                        Case Is = "QnPr"
                            For sI = 1 To TPF_flow.BlocTime_Nb
                                TPress += Math.Abs(TPF_flow.Cor_BT_Pin(sI) - TPF_flow.ExternalPressure_SI)
                                TPress += TwoPhaseFlow.ReferenceLength * TPF_flow.Cor_BT_QnonRef(sI) * NonRefFluid.Viscosity_SI / (Sample.Section_SI * Sample.Permeability_Average_SI)
                            Next sI
                        Case Is = "PnQr"
                            For sI = 1 To TPF_flow.BlocTime_Nb
                                TPress += Math.Abs(TPF_flow.Cor_BT_Pin(sI) - TPF_flow.ExternalPressure_SI)
                                TPress += TwoPhaseFlow.ReferenceLength * TPF_flow.Cor_BT_Qref(sI) * RefFluid.Viscosity_SI / (Sample.Section_SI * Sample.Permeability_Average_SI)
                            Next sI
                    End Select

                Case Is = "spontaneous"
                    TPress = 0.0#

                Case Is = "PorousPlate"
                    For sI = 1 To TPF_flow.BlocTime_Nb
                        TPress += Math.Abs(TPF_flow.Cor_BT_Pin(sI) - TPF_flow.Cor_BT_Pout(sI))
                    Next sI

                Case Is = "centri", "gravity"
                    ' Centrifuge and gravity runs use the given drops. When these sum to zero,
                    ' each block adds ρ·L·ω², with the reference fluid density in drainage and the
                    ' non-reference density otherwise; Leng is reused to hold ρ·L.
                    For sI = 1 To TPF_flow.BlocTime_Nb
                        TPress += TPF_flow.Cor_BT_DP(sI)
                    Next sI
                    If TPress = 0.0# Then
                        If TPF_flow.DisplacementType = "drainage" Then
                            Flag_Ok = True
                            Leng = RefFluid.Density_SI * TwoPhaseFlow.ReferenceLength
                        Else
                            Flag_Ok = True
                            Leng = NonRefFluid.Density_SI * TwoPhaseFlow.ReferenceLength
                        End If
                        For sI = 1 To TPF_flow.BlocTime_Nb
                            TPress += Leng * (TPF_flow.Cor_BT_Omega(sI)) ^ 2
                        Next sI
                    End If

            End Select

            ' Gives the mean magnitude per time block; MRI and spontaneous runs leave it at 0
            ' before the gravity term.
            TPress = Math.Abs(TPress) / TPF_flow.BlocTime_Nb

            Select Case TPF_flow.GravityType
                Case "bottom", "top"
                    ' Bottom or top gravity adds the hydrostatic head: a density difference of 200
                    ' over 0.1 m gives 200 × 9.81 × 0.1 = 196.2.
                    TPress += Math.Abs(RefFluid.Density_SI - NonRefFluid.Density_SI) * 9.81 * TwoPhaseFlow.ReferenceLength
                    TPress = Math.Abs(TPress)
                Case Else
                    'sans incidence
            End Select


            ' Without capillary pressure, the Pc reference is 1 and nothing is added to the
            ' pressure.
            If TPF_Simul.Pc_Nul Or CapPressure.Nul Then
                'on n'a pas encore mesurer le pc de BP Limit_Pc_for_BP
                TPress = TPress 'On enlève Pc_max/10 pour être homogène avec le désaturé
                Delta_Pc_ref = 1.0#
            Else

                Dim ncp As Integer = GetNumberComposite()
                ' Indice 202 is used when Pc is heterogeneous and composites exist, otherwise 1.
                ' Indice keeps this value after the sub returns.
                If Sample.Heterogeneity_Pc And ncp > 0 Then
                    Indice = 202
                Else
                    Indice = 1
                End If

                Dim SwFmin As Double = 0.0#
                Calcul_Analytical(SwFmin, DPcFormation_SI, Flag_Ok)
                SwFmin = 1.0#
                Calcul_Analytical(SwFmin, Pc_max, Flag_Ok)
                ' The Pc magnitudes at saturations 0 and 1 are averaged and divided by 5: 50000
                ' and 1000 give 5100.
                Delta_Pc_ref = (0.5 * Math.Abs(DPcFormation_SI) + 0.5 * Math.Abs(Pc_max)) / 5.0#
                TPress = TPress + Delta_Pc_ref
            End If

            .ReferencePressure = TPress
            .ReferencePc = Delta_Pc_ref

            'calcul du debit de reference
            If (.ReferenceLength * RefFluid.Viscosity_SI) > 1.0E-100 Then
                ' The Darcy rate at the reference pressure; a negligible length-viscosity product
                ' gives 0 instead of dividing.
                .ReferenceRate = Sample.Section_SI * Sample.Permeability_Average_SI * .ReferencePressure / (.ReferenceLength * RefFluid.Viscosity_SI)
            Else
                .ReferenceRate = 0.0#
            End If

            'calcul du temps de reference
            If .ReferenceRate > 1.0E-100 Then
                ' Reference time is volume over rate, e.g. 1e-5 at 1e-8 per second gives 1000 s;
                ' it is 0 when the rate is negligible.
                .ReferenceTime = .ReferenceVolume / .ReferenceRate
            Else
                .ReferenceTime = 0.0#
            End If

            ' densité de reference
            If (RefFluid.Viscosity_SI > NonRefFluid.Viscosity_SI) Then
                ' When the reference fluid is more viscous, the larger of the two densities is
                ' taken; otherwise the smaller.
                If RefFluid.Density_SI >= NonRefFluid.Density_SI Then
                    .ReferenceDensity = RefFluid.Density_SI
                Else ' non concerné par le deplacement
                    .ReferenceDensity = NonRefFluid.Density_SI
                End If
            Else
                If RefFluid.Density_SI <= NonRefFluid.Density_SI Then
                    .ReferenceDensity = RefFluid.Density_SI
                Else
                    .ReferenceDensity = NonRefFluid.Density_SI
                End If
            End If
            If .ReferenceDensity < 1.0E-10 Then
                ' If the chosen density is practically zero and exactly one fluid has a near-zero
                ' density, the other fluid's positive density is used instead.
                If RefFluid.Density_SI > 0.0 And NonRefFluid.Density_SI < 1.0E-10 Then
                    .ReferenceDensity = RefFluid.Density_SI
                End If
                If RefFluid.Density_SI < 1.0E-10 And NonRefFluid.Density_SI > 0.0 Then
                    .ReferenceDensity = NonRefFluid.Density_SI
                End If
            End If

        End With

    End Sub

#End Region

#End Region

End Module
