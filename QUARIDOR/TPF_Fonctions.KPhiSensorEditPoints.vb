' Builds edit-point sets for two kinds of curve, chosen by the shared Indice: porosity or
' permeability along the sample (96 and 97), and pressure-sensor curves (from 115 on) read from
' measured profiles. Both routines write VAR_DataPoints for the current Indice and then call
' GEN_DataPoints_to_EditPoints so that the edit sets follow the data. The first routine also adds
' boundary or step points to VAR_DataPoints_Added and asks for a refit when it changed anything.
' The sensor routine keeps a per-reader state in TPF_flow.Psensor_x between calls, so the distance
' check against edit set 114 runs only until that state is set back to 0.
Option Compare Text
Imports QUARIDOR.GEN_Calculs
Imports QUARIDOR.GEN_constants
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Gestion_Fit
Imports QUARIDOR.TPF_Calculs
Imports QUARIDOR.TPF_Defaut
Partial Public Module TPF_Fonctions

    ''' <summary>
    ''' Sets up the porosity (96) or permeability (97) curve. For composite or porous-plate samples
    ''' it turns segment lengths into a step profile. Otherwise it pins the curve ends at x = 0 and
    ''' at the sample length by linear extrapolation. Any change sets Flag_First, which triggers a
    ''' refresh and a fit at the end.
    ''' </summary>
    Public Sub TPF_Calcul_EditPts_KPhi()

        Dim i As Integer
        Dim a As Integer, b As Integer, c As Integer
        Dim Flag_First As Boolean

        Flag_First = False
        ' Any other Indice leaves every array untouched.
        If Indice <> 96 And Indice <> 97 Then Exit Sub
        Select Case Sample.Heterogeneity
            Case "PorousPlate"
                ' Porous-plate data is rebuilt from sample and plate properties, with one segment
                ' per layer. An unknown plate type exits with the data points already emptied.
                VAR_DataPoints_Added(Indice).NbPoints = 0
                VAR_DataPoints_Added(Indice).Values_SI = Nothing

                VAR_DataPoints(Indice).NbPoints = 0
                VAR_DataPoints(Indice).Values_SI = Nothing
                Select Case TPF_flow.PorousPlate_Type
                    Case "no plate"
                        VAR_DataPoints(Indice).NbPoints = 1
                    Case "one plate"
                        VAR_DataPoints(Indice).NbPoints = 2
                    Case "two plates"
                        VAR_DataPoints(Indice).NbPoints = 3
                    Case Else
                        Exit Sub
                End Select
                With VAR_DataPoints(Indice)
                    ' Rows 1 to 3 are x, y and the point flag; column 0 is not used.
                    ReDim .Values_SI(3, .NbPoints)
                    Select Case .NbPoints
                        Case 1
                            .Values_SI(1, 1) = Sample.Length_SI
                            ' Picks porosity or permeability without a branch: CDbl(True) and
                            ' CInt(True) are -1. For Indice 96 this gives 1*Porosity - 0*Perm; for
                            ' 97 it gives 0 - (-1)*Perm = Perm. Row 1 holds each segment's own
                            ' length, not a position.
                            .Values_SI(2, 1) = (-CDbl(Indice = 96)) * Sample.Porosity_SI - CInt(Indice = 97) * Sample.Permeability_SI
                        Case 2
                            .Values_SI(1, 1) = Sample.Length_SI
                            .Values_SI(2, 1) = (-CDbl(Indice = 96)) * Sample.Porosity_SI - CInt(Indice = 97) * Sample.Permeability_SI
                            .Values_SI(1, 2) = TPF_flow.PorousPlate_Length_SI(1)
                            .Values_SI(2, 2) = (-CDbl(Indice = 96)) * Sample.Porosity_SI - CInt(Indice = 97) * TPF_flow.PorousPlate_Perm_SI(1)
                        Case 3
                            ' With two plates, plate 0 comes before the sample and plate 1 after
                            ' it. With one plate only plate 1 is used, placed after the sample.
                            .Values_SI(1, 1) = TPF_flow.PorousPlate_Length_SI(0)
                            .Values_SI(2, 1) = (-CDbl(Indice = 96)) * Sample.Porosity_SI - CInt(Indice = 97) * TPF_flow.PorousPlate_Perm_SI(0)
                            .Values_SI(1, 2) = Sample.Length_SI
                            .Values_SI(2, 2) = (-CDbl(Indice = 96)) * Sample.Porosity_SI - CInt(Indice = 97) * Sample.Permeability_SI
                            .Values_SI(1, 3) = TPF_flow.PorousPlate_Length_SI(1)
                            .Values_SI(2, 3) = (-CDbl(Indice = 96)) * Sample.Porosity_SI - CInt(Indice = 97) * TPF_flow.PorousPlate_Perm_SI(1)
                    End Select
                End With
                GEN_DataPoints_to_EditPoints()
        End Select

        ' Also catches a composite sample that has no data points.
        If VAR_DataPoints(Indice).NbPoints = 0 Then Exit Sub

        Select Case Sample.Heterogeneity
            Case "composite", "PorousPlate"
                c = VAR_DataPoints(Indice).NbPoints
                VAR_DataPoints_Added(Indice).NbPoints = 0
                GEN_DataPoints_to_EditPoints()
                With VAR_EditPoints_NoCor(Indice)
                    ReDim .Values_SI(3, c)
                    .NbPoints = c
                    .FirstPoint_Nb = 1
                    .LastPoint_Nb = c
                    ' The clone replaces the array just dimensioned, so row 1 starts out as
                    ' segment lengths.
                    .Values_SI = VAR_DataPoints(Indice).Values_SI.Clone
                    ' Turns lengths into cumulative end positions. For example, lengths 0.01, 0.05
                    ' and 0.01 become 0.01, 0.06 and 0.07.
                    For b = 2 To c
                        .Values_SI(1, b) = .Values_SI(1, b - 1) + VAR_DataPoints(Indice).Values_SI(1, b)
                    Next b
                    ' Stores each point's own index in row 3, negated when the flag was negative.
                    ' A flag of -0.5 at point 2 becomes -2, and a flag of 1 at point 3 becomes 3.
                    For b = 1 To .NbPoints
                        .Values_SI(3, b) = b * (CDbl(.Values_SI(3, b) < 0) - CDbl(.Values_SI(3, b) >= 0))
                    Next b

                    .FirstPoint_Nb = 1
                    .LastPoint_Nb = c
                    .LowerX_Values_SI = .Values_SI(1, .FirstPoint_Nb)
                    .LargerX_Values_SI = .Values_SI(1, .LastPoint_Nb)
                    .LowerY_Values_SI = .Values_SI(2, .FirstPoint_Nb)
                    .LargerY_Values_SI = .Values_SI(2, .LastPoint_Nb)

                    VAR_InfoProperties(Indice).LowerX_Values_SI = .LowerX_Values_SI
                    VAR_InfoProperties(Indice).LargerX_Values_SI = .LargerX_Values_SI

                End With
                VAR_EditPoints(Indice).NbPoints = 0
                VAR_EditPoints_Cor(Indice).NbPoints = 0
                If VAR_EditPoints_NoCor(Indice).NbPoints > 0 Then
                    VAR_EditPoints(Indice) = CType(VAR_EditPoints_NoCor(Indice).Clone, EditPoints)
                    With VAR_EditPoints(Indice)
                        For b = 1 To .NbPoints
                            ' Row 3 held the index from the loop above, so this looks up and
                            ' restores the original flag from the data points.
                            a = Int(Math.Abs(VAR_EditPoints_NoCor(Indice).Values_SI(3, b)))
                            .Values_SI(3, b) = VAR_DataPoints(Indice).Values_SI(3, a)
                        Next b
                    End With
                    VAR_EditPoints_Cor(Indice) = CType(VAR_EditPoints(Indice).Clone, EditPoints)
                End If
                With VAR_EditPoints(Indice)
                    .LowerX_Type = "value"
                    ' The profile starts at x = 0, so the first segment covers 0 up to its
                    ' cumulative end.
                    .LowerX_Values_SI = 0
                    VAR_InfoProperties(Indice).LowerX_Values_SI = .LowerX_Values_SI
                End With
                With VAR_DataPoints_Added(Indice)
                    .NbPoints = c
                    ReDim .Values_SI(3, .NbPoints)
                    For b = 1 To c
                        ' Adds a point just after each segment's start, carrying that segment's
                        ' value, which gives a step shape. For example, end 0.06 and length 0.05
                        ' give 0.06 - 0.049995 = 0.010005.
                        .Values_SI(1, b) = VAR_EditPoints(Indice).Values_SI(1, b) - (VAR_DataPoints(Indice).Values_SI(1, b) * (1.0# - 0.0001))
                        .Values_SI(2, b) = VAR_EditPoints(Indice).Values_SI(2, b)
                        .Values_SI(3, b) = 1
                    Next b
                End With
                Flag_First = True
            Case Else
                With VAR_EditPoints(Indice)
                    ' Runs only when the first point is not already at x = 0. LowerY is the
                    ' straight line through the first two points taken back to x = 0. For example,
                    ' (1,10) and (2,12) give 10 - 1*2 = 8.
                    If .Values_SI(1, 1) <> 0 Then
                        .LowerX_Type = "value"
                        .LowerY_Type = "value"
                        .LowerX_Values_SI = 0
                        If .NbPoints > 1 Then
                            .LowerY_Values_SI = _
                            (.Values_SI(2, 1) - (.Values_SI(1, 1) * (.Values_SI(2, 2) - .Values_SI(2, 1)) _
                                                                        / (.Values_SI(1, 2) - .Values_SI(1, 1))))
                        Else
                            .LowerY_Values_SI = .Values_SI(2, 1)
                        End If
                        ' A negative extrapolation is replaced by a small positive fraction of the
                        ' first measured value.
                        If .LowerY_Values_SI < 0 Then .LowerY_Values_SI = 0.001 * .Values_SI(2, 1)
                        ' A flag above -1 on the first point is set to -0.5 in both the corrected
                        ' edit set and the data.
                        If VAR_EditPoints_Cor(Indice).Values_SI(3, .FirstPoint_Nb) > -1 Then
                            VAR_EditPoints_Cor(Indice).Values_SI(3, .FirstPoint_Nb) = -0.5
                            VAR_DataPoints(Indice).Values_SI(3, .FirstPoint_Nb) = -0.5
                        End If
                        ' Grows the added-points array by one column. ReDim Preserve can only
                        ' change the last dimension, which is the one changed here.
                        c = VAR_DataPoints_Added(Indice).NbPoints + 1
                        VAR_DataPoints_Added(Indice).NbPoints = c
                        ReDim Preserve VAR_DataPoints_Added(Indice).Values_SI(3, c)
                        VAR_DataPoints_Added(Indice).Values_SI(1, c) = .Values_SI(1, 1)
                        VAR_DataPoints_Added(Indice).Values_SI(2, c) = .Values_SI(2, 1)
                        Flag_First = True
                    End If
                    ' Runs only when the sample length is known and differs from the last x. When
                    ' the length is shorter than the last x, only LargerX is set.
                    If Sample.Length_SI <> 0 And Sample.Length_SI <> .Values_SI(1, .NbPoints) Then
                        .LargerX_Type = "value"
                        .LargerX_Values_SI = Sample.Length_SI
                        If Sample.Length_SI > .Values_SI(1, .NbPoints) Then
                            .LargerY_Type = "value"
                            If .NbPoints > 1 Then

                                ' Line through the last two points, carried on to the sample
                                ' length. For example, (1,10) and (2,12) with length 3 give 12 +
                                ' 1*2 = 14.
                                .LargerY_Values_SI = _
                                .Values_SI(2, .NbPoints) + ((Sample.Length_SI - .Values_SI(1, .NbPoints)) _
                                                                        * (.Values_SI(2, .NbPoints) - .Values_SI(2, .NbPoints - 1)) _
                                                                        / (.Values_SI(1, .NbPoints) - .Values_SI(1, .NbPoints - 1)))
                            Else
                                .LargerY_Values_SI = .Values_SI(2, .NbPoints)
                            End If
                            If .LargerY_Values_SI < 0 Then .LargerY_Values_SI = 0.001 * .Values_SI(2, .NbPoints)
                        End If
                        If VAR_EditPoints_Cor(Indice).Values_SI(3, .LastPoint_Nb) > -1 Then
                            VAR_EditPoints_Cor(Indice).Values_SI(3, .LastPoint_Nb) = -0.5
                            VAR_DataPoints(Indice).Values_SI(3, .LastPoint_Nb) = -0.5
                        End If
                        c = VAR_DataPoints_Added(Indice).NbPoints + 1
                        VAR_DataPoints_Added(Indice).NbPoints = c
                        ReDim Preserve VAR_DataPoints_Added(Indice).Values_SI(3, c)
                        VAR_DataPoints_Added(Indice).Values_SI(1, c) = .Values_SI(1, .NbPoints)
                        VAR_DataPoints_Added(Indice).Values_SI(2, c) = .Values_SI(2, .NbPoints)
                        Flag_First = True
                    End If
                End With
        End Select

        ' Edit points are refreshed before the fit, so the fit uses the bounds and added points
        ' set above.
        If Flag_First Then
            Navigation.Fit_Asked = Flag_First
            GEN_Fonctions.Actualisation_EditPoints()
            GEN_Gestion_Fit.GEN_CalculFit_Fit()
        End If
    End Sub

    ''' <summary>
    ''' Fills the sensor curve for Indice from pressure profile row jc, but only while the distances
    ''' in edit set 114 match the first profile's x values. Every failed path ends at the label,
    ''' which empties the curve.
    ''' </summary>
    Public Sub TPF_Calcul_EditPts_Psensors()

        Dim a As Integer, b As Integer, i As Integer,
            ic As Integer, jc As Integer
        Dim Rg2_local As Double
        Dim Pa As Datapoints, Distance As Datapoints
        Pa.Initialize()
        Distance.Initialize()

        'Psensor already ready means we coming back to IV calculations 
        'we reset to 0 Psensor_X array

        'condition to go in this function and change points
        If VAR_EditPoints(114).NbPoints <= 0 Then
            ' With no reference distances, both reader states are reset and the code falls through
            ' to the label, which clears the curve.
            TPF_flow.Psensor_x(0) = 0
            TPF_flow.Psensor_x(1) = 0
        Else
            b = VAR_EditPoints(114).NbPoints
            ' The last reference distance is used as the scale for the relative tolerance below.
            Rg2_local = VAR_EditPoints(114).Values_SI(1, b)

            'check if we are in low or high flux reader
            If (Indice >= 115) And (Indice <= 115 + b - 1) Then
                'it is the low flux reader
                ic = 0
                ' The low flux reader covers Indices 115 to 114 + b. Indice 117 gives jc = 3.
                jc = Indice - 114
            ElseIf (Indice >= 115 + TPF_flow.Psensor_Max) And (Indice <= 115 + TPF_flow.Psensor_Max + b - 1) Then
                'it is the high flux reader
                ic = 1
                ' The high flux reader starts at 115 + Psensor_Max. Its first Indice gives jc = 1.
                jc = Indice - (115 + TPF_flow.Psensor_Max - 1)
            Else
                ' An Indice outside both ranges leaves its data untouched.
                Exit Sub
            End If

            If VAR_DataPoints(24 + 9 + ic).NbPoints = 0 Then
                'all points are invalid
                TPF_flow.Psensor_x(ic) = 0
            Else
                ' Reader ic reads its profiles from slot 33 + ic and its distances from slot 49 +
                ' ic. The number of profiles must equal the number of distances.
                Pa = VAR_DataPoints(24 + 9 + ic)
                Distance = VAR_DataPoints(24 + 9 + 16 + ic)
                'check if it is possible to calculate Pa with available data
                If Pa.NbProfils <> Distance.NbPoints Then GoTo PSensor_InitEditpoints

                'Check if the Psensor depth is already good
                Select Case TPF_flow.Psensor_x(ic)
                        'initialization
                    Case 0
                        ' State 0 is provisionally set to 2, so that any jump below leaves the
                        ' reader marked as mismatched. Only a full match sets it to 1.
                        TPF_flow.Psensor_x(ic) = 2
                        If b <> Pa.NbPoints Then GoTo PSensor_InitEditpoints
                        ' A relative gap above 0.001 counts as a mismatch. For example, with a
                        ' scale of 0.1, a gap of 0.0002 gives 0.002.
                        For a = 1 To b
                            'verif all points
                            'condition to say not the same
                            If Math.Abs(VAR_EditPoints(114).Values_SI(1, a) - Pa.Values_Profils_X(a, 1)) / Rg2_local > 0.001 Then
                                GoTo PSensor_InitEditpoints
                            End If
                        Next
                        'we have the same distance for the first curve
                        'we consider that, now we calculate everything
                        TPF_flow.Psensor_x(ic) = 1

                    ' A reader found mismatched keeps clearing its curve until its state is reset
                    ' to 0.
                    Case 2
                        'was not same, so stop everything
                        GoTo PSensor_InitEditpoints
                End Select

                'we can Calculate Pa
                With VAR_DataPoints(Indice)
                    ' State 1 reaches this point, so the point count follows the distance set.
                    .NbPoints = Distance.NbPoints
                    ReDim .Values_SI(3, .NbPoints)
                    For a = 1 To .NbPoints
                        .Values_SI(1, a) = Distance.Values_SI(2, a)
                        ' x comes from row 2 of the distances. y is profile jc taken at column a.
                        .Values_SI(2, a) = Pa.Values_Profils_Y(jc, a)
                        .Values_SI(3, a) = 1
                    Next a
                    GEN_DataPoints_to_EditPoints()
                    Actualisation_EditPoints()
                End With
                Exit Sub
            End If
        End If
' Leaves an empty curve with a minimal array, then updates the edit sets to match.
PSensor_InitEditpoints:
        With VAR_DataPoints(Indice)
            .NbPoints = 0
            ReDim .Values_SI(3, 1)
        End With
        GEN_DataPoints_to_EditPoints()
    End Sub
End Module
