' Derives a core sample's average porosity and permeability, length, cross-section, diameter and
' pore volume from per-block tables. It also sets the gravity or centrifuge orientation flag,
' resets the two-phase-flow globals, and closes or refocuses the two-phase-flow forms. Porosity
' tables sit in slot 96 and permeability tables in slot 97 of VAR_DataPoints or VAR_EditPoints,
' with column 1 holding a weight or position and column 2 the value. TPF_Calcul_Sample_Properties
' drives the sequence: it calls TPF_Calcul_Sample_Length before TPF_Calcul_Sample_Average_K_Phi,
' because the averages divide by Length_SI, and then copies the averages into the point values.
' The routines share state only through module-level globals such as Sample, TPF_flow, Navigation
' and Indice, and the two table routines restore Indice before returning. Option Compare Text
' makes every string comparison here case-insensitive, so "Composite" matches "composite".
Option Compare Text

Imports VB = Microsoft.VisualBasic

Partial Public Module TPF_Fonctions

    ''' <summary>
    ''' Porosity is an arithmetic weighted mean and permeability a weighted harmonic mean, as for
    ''' blocks in series. For example, a composite sample of length 0.1 with blocks 0.04 and 0.06
    ''' long, porosities 0.2 and 0.3 and permeabilities 1e-12 and 4e-12 gives porosity
    ''' 0.4*0.2+0.6*0.3 = 0.26 and permeability 1/(0.4/1e-12+0.6/4e-12) = 1/5.5e11, about 1.82e-12.
    ''' </summary>
    Public Sub TPF_Calcul_Sample_Average_K_Phi()

        Dim i As Integer
        Dim k As Double
        Dim wk As Double
        Dim sum_wpk As Double
        Dim sum_w As Double
        Dim Old_Indice As Integer

        ' Length_SI divides the composite and profiles weights, so a non-positive length returns
        ' at once with both averages untouched; Indice has not been changed yet at this point.
        If Sample.Length_SI <= 0 Then
            Exit Sub
        End If


        'sauvegarde du point
        Old_Indice = Indice

        ' Seeds the average with the point value, so it survives whenever no table yields a
        ' positive weighted sum.
        Sample.Porosity_Average_SI = Sample.Porosity_SI

        ' Slot 96 holds the porosity table; the shared Indice is repointed here and restored at
        ' the end.
        Indice = 96

        sum_wpk = 0
        ' Any heterogeneity other than the three cases, including "homogeneous", leaves sum_wpk at
        ' 0, so the seeded value is kept.
        Select Case Sample.Heterogeneity
            Case "PorousPlate"

                'Calcul de la somme des poids
                With VAR_DataPoints(Indice)
                    ' PorousPlate weights are normalised by their own total rather than by
                    ' Length_SI, so they need not add up to the sample length: weights 1 and 3
                    ' with porosities 0.2 and 0.4 give 0.25*0.2+0.75*0.4 = 0.35.
                    If .NbPoints > 0 Then
                        sum_w = 0
                        For i = 1 To .NbPoints
                            sum_w = sum_w + .Values_SI(1, i)
                        Next i
                        ' If all weights are zero, the porosity weighting is skipped, and
                        ' Porosity_Average_SI keeps the Porosity_SI value set
                        ' above.
                    End If

                    'Calcul de la porosity
                    If .NbPoints > 0 AndAlso sum_w <> 0 Then
                        For i = 1 To .NbPoints
                            wk = .Values_SI(1, i) / sum_w
                            sum_wpk = sum_wpk + (.Values_SI(2, i) * wk)
                        Next i
                    End If
                End With

            Case "composite"
                'Calcul de la porosity
                With VAR_DataPoints(Indice)
                    If .NbPoints > 0 Then
                        For i = 1 To .NbPoints
                            ' Composite weights are block length over sample length; they add up
                            ' to 1 only when the block lengths total Length_SI, which
                            ' TPF_Calcul_Sample_Length arranges by summing this same column.
                            wk = .Values_SI(1, i) / Sample.Length_SI
                            sum_wpk = sum_wpk + (.Values_SI(2, i) * wk)
                        Next i
                    End If
                End With

            ' Profiles read the edited table, where column 1 is a position along the sample; each
            ' point owns the stretch from the previous midpoint to the next one, the first
            ' starting at 0 and the last ending at Length_SI.
            Case "profiles"

                'Calcul de la porosity
                With VAR_EditPoints(Indice)
                    If .NbPoints > 1 Then
                        sum_w = 0
                        For i = 1 To .NbPoints - 1
                            ' sum_w carries the previous midpoint (0 on the first pass), so wk is
                            ' the width of this point's stretch. For positions 0.01, 0.05 and 0.09
                            ' on a sample of length 0.1, the midpoints 0.03 and 0.07 give weights
                            ' 0.3, 0.4 and 0.3.
                            wk = 0.5 * (.Values_SI(1, i) + .Values_SI(1, i + 1)) - sum_w
                            wk = wk / Sample.Length_SI
                            sum_wpk = sum_wpk + (.Values_SI(2, i) * wk)
                            sum_w = 0.5 * (.Values_SI(1, i) + .Values_SI(1, i + 1))
                        Next i
                        ' The last point takes whatever length remains between the final midpoint
                        ' and the sample end.
                        wk = (Sample.Length_SI - sum_w) / Sample.Length_SI
                        sum_wpk = sum_wpk + (.Values_SI(2, .NbPoints) * wk)
                    ElseIf .NbPoints = 1 Then
                        ' A single profile point stands for the whole sample, so its value is the
                        ' average directly.
                        sum_wpk = .Values_SI(2, .NbPoints)
                    End If
                End With

        End Select

        ' Only a positive result replaces the seeded porosity; a zero or negative sum keeps
        ' Porosity_SI.
        If sum_wpk > 0 Then
            Sample.Porosity_Average_SI = sum_wpk
        End If


        ' Seeds the permeability average with the point value, for the same fallback as porosity.
        Sample.Permeability_Average_SI = Sample.Permeability_SI

        ' Slot 97 holds the permeability table.
        Indice = 97

        'Harmonic
        sum_wpk = 0
        Select Case Sample.Heterogeneity
            Case "PorousPlate"

                'Calcul de la somme des poids
                With VAR_DataPoints(Indice)
                    If .NbPoints > 0 Then
                        sum_w = 0
                        For i = 1 To .NbPoints
                            sum_w = sum_w + .Values_SI(1, i)
                        Next i
                        ' A zero weight total leaves the whole routine, after the porosity average
                        ' is already stored. Indice is restored first, and Permeability_Average_SI
                        ' keeps the seeded point value.
                        If sum_w = 0 Then
                            Indice = Old_Indice
                            Exit Sub
                        End If
                    End If

                    'Calcul de la moyenne de la permeability
                    If .NbPoints > 0 Then
                        For i = 1 To .NbPoints
                            wk = .Values_SI(1, i) / sum_w
                            ' Non-positive permeabilities are skipped, and the remaining weights
                            ' are not renormalised, so their weights stay out of the harmonic sum.
                            If .Values_SI(2, i) > 0 Then
                                sum_wpk = sum_wpk + (wk / .Values_SI(2, i))
                            End If
                        Next i
                        ' Inverting the sum of weight/permeability yields the harmonic mean; a
                        ' zero sum stays 0 and triggers the fallback below.
                        If sum_wpk > 0 Then
                            sum_wpk = 1 / sum_wpk
                        End If
                    End If
                End With

            Case "composite"

                With VAR_DataPoints(Indice)
                    'Calcul de la moyenne de la permeability
                    If .NbPoints > 0 Then
                        For i = 1 To .NbPoints
                            ' Composite permeability weights use the same block-length over
                            ' sample-length fractions as porosity.
                            wk = .Values_SI(1, i) / Sample.Length_SI
                            If .Values_SI(2, i) > 0 Then
                                sum_wpk = sum_wpk + (wk / .Values_SI(2, i))
                            End If
                        Next i
                        If sum_wpk > 0 Then
                            sum_wpk = 1 / sum_wpk
                        End If
                    End If
                End With

            Case "profiles"

                'Calcul de la permeability
                With VAR_EditPoints(Indice)
                    If .NbPoints > 1 Then
                        sum_w = 0
                        For i = 1 To .NbPoints - 1
                            ' The midpoint stretches are built exactly as in the porosity pass,
                            ' each point's value being divided into its stretch fraction.
                            wk = 0.5 * (.Values_SI(1, i) + .Values_SI(1, i + 1)) - sum_w
                            wk = wk / Sample.Length_SI
                            If .Values_SI(2, i) > 0 Then
                                sum_wpk = sum_wpk + (wk / .Values_SI(2, i))
                            End If
                            sum_w = 0.5 * (.Values_SI(1, i) + .Values_SI(1, i + 1))
                        Next i
                        wk = (Sample.Length_SI - sum_w) / Sample.Length_SI
                        ' After the loop the counter equals NbPoints, so this tests the last
                        ' point's permeability before adding its end stretch.
                        If .Values_SI(2, i) > 0 Then
                            sum_wpk = sum_wpk + (wk / .Values_SI(2, .NbPoints))
                        End If
                        If sum_wpk > 0 Then
                            sum_wpk = 1 / sum_wpk
                        End If
                    ElseIf .NbPoints = 1 Then
                        ' A single profile point gives its permeability directly, with no
                        ' inversion.
                        sum_wpk = .Values_SI(2, .NbPoints)
                    End If
                End With

        End Select

        ' Only a positive harmonic mean replaces the seeded permeability.
        If sum_wpk > 0 Then
            Sample.Permeability_Average_SI = sum_wpk
        End If

        'restoration du point
        Indice = Old_Indice

    End Sub

    ''' <summary>
    ''' Sets Length_SI, for composite samples only, to the sum of the block lengths in column 1,
    ''' trying the porosity table first and the permeability table second. Other heterogeneity types
    ''' leave Length_SI unchanged.
    ''' </summary>
    Public Sub TPF_Calcul_Sample_Length()

        Dim i As Integer
        Dim Old_Indice As Integer
        Dim sumk As Double


        Old_Indice = Indice

        Indice = 96

        ' The loop counter is the shared Indice itself, which is why the value saved beforehand is
        ' restored after the loop.
        For Indice = 96 To 97
            sumk = 0
            'Longueur de la carotte calculee a partir de la table poids
            Select Case Sample.Heterogeneity
                Case "composite"
                    With VAR_DataPoints(Indice)
                        If .NbPoints > 0 Then
                            For i = 1 To .NbPoints
                                sumk = sumk + .Values_SI(1, i)
                            Next i
                        End If
                    End With
            End Select

            ' The first table with a positive total wins; if both total zero, Length_SI is left as
            ' it was.
            If sumk > 0 Then
                Sample.Length_SI = sumk
                Exit For
            End If

        Next Indice

        'restoration du point
        Indice = Old_Indice

    End Sub

    ''' <summary>
    ''' Runs the whole property pipeline in order: length, then averages, then the point values and
    ''' capillary-pressure inputs, then the section, diameter and pore volume geometry.
    ''' </summary>
    Public Sub TPF_Calcul_Sample_Properties()

        Dim i As Short
        Dim k As Double

        'Length
        With Sample
            ' Non-homogeneous samples rebuild length and averages from the tables; homogeneous
            ' samples just mirror the point values.
            If .Heterogeneity <> "homogeneous" Then

                'Longueur de la carotte
                TPF_Calcul_Sample_Length()

                'Porosity et la permeability averages
                TPF_Calcul_Sample_Average_K_Phi()

                ' Composite and profile samples overwrite their point porosity and permeability
                ' with the averages; PorousPlate keeps its own point values and only gets
                ' averages.
                If .Heterogeneity <> "PorousPlate" Then

                    'carotte non consolidee, or blocs de porosity et permeability differentes
                    'Porosity et la permeability averages
                    .Porosity_SI = .Porosity_Average_SI
                    .Permeability_SI = .Permeability_Average_SI

                    ' A type such as "block 2" has its prefix removed, leaving 2, and that row of
                    ' both tables supplies the capillary-pressure porosity and permeability. The
                    ' tables are read only when both contain points.
                    If InStr(TPF_flow.Pc_PermPhi_Type, "block", CompareMethod.Text) > 0 Then
                        If VAR_DataPoints(96).NbPoints > 0 AndAlso VAR_DataPoints(97).NbPoints > 0 Then
                            i = VB.Replace(TPF_flow.Pc_PermPhi_Type, "block ", "")
                            TPF_flow.Pc_Phi_SI = VAR_DataPoints(96).Values_SI(2, i)
                            TPF_flow.Pc_Perm_SI = VAR_DataPoints(97).Values_SI(2, i)
                        End If
                    ElseIf TPF_flow.Pc_PermPhi_Type = "from average values" Then
                        'Porosity et la permeability des donnees
                        TPF_flow.Pc_Perm_SI = .Permeability_SI
                        TPF_flow.Pc_Phi_SI = .Porosity_SI
                    End If
                Else
                    'Donnees de carotte consolidee d'un autre experiment
                End If
            Else
                ' A homogeneous sample has no tables, so the averages equal the point values.
                .Porosity_Average_SI = .Porosity_SI
                .Permeability_Average_SI = .Permeability_SI
            End If


            'AreaAverage
            'l'aire en m2 se calcule a partir de la section radiale
            'dans le cas d'une carotte cylindrique, le diameter
            'dans le cas d'une carotte non consolidee, l'aire est egale a l'aire radiale correspondante

            Select Case .Option_Section
                ' The section is computed as πD²/4, so D = 0.05 m gives about 0.0019635 m². Pore
                ' volume is section × length × porosity.
                Case "diameter"
                    .Section_SI = (3.14159265358979 * .Diameter_SI * .Diameter_SI / 4)
                    .PoreVolume_SI = .Section_SI * .Length_SI * .Porosity_SI
                Case "section"
                    ' Inverts the circle-area formula to recover an equivalent diameter from a
                    ' given section.
                    .Diameter_SI = Math.Sqrt(4 * .Section_SI / 3.14159265358979)
                    .PoreVolume_SI = .Section_SI * .Length_SI * .Porosity_SI
                ' When pore volume is the given quantity, the section is taken as pore volume /
                ' (length × porosity). A product at or below 1e-30, such as zero length or
                ' porosity, sets section and diameter to 0 instead of dividing. Other
                ' Option_Section values leave the geometry unchanged.
                Case "porevolume"
                    k = .Length_SI * .Porosity_SI
                    If k > 1.0E-30 Then
                        .Section_SI = .PoreVolume_SI / (.Length_SI * .Porosity_SI)
                    Else
                        .Section_SI = 0
                    End If
                    .Diameter_SI = Math.Sqrt(4 * .Section_SI / 3.14159265358979)

            End Select
        End With

    End Sub

    ''' <summary>
    ''' Sets GravityType or CentriType to "horizontal", "top" or "bottom" from the sign of the
    ''' reference-minus-non-reference density difference and the displacement type. A denser
    ''' reference fluid gives "top" for drainage and "bottom" for imbibition, and a lighter one
    ''' reverses them.
    ''' </summary>
    Public Sub TPF_Calcul_TopBottom()

        With TPF_flow
            Select Case .ExperimentType
                Case "gravity"

                    ' The 1e-100 thresholds act as exact-zero tests; a zero inclination sine means
                    ' gravity plays no part, whatever the densities.
                    If Math.Abs(.SinAngle_SI) < 1.0E-100 Then
                        .GravityType = "horizontal"
                        Exit Sub
                    End If

                    If Math.Abs(RefFluid.Density_SI - NonRefFluid.Density_SI) < 1.0E-100 Then
                        .GravityType = "horizontal"
                        Exit Sub
                    End If

                    ' Displacement types other than drainage or imbibition leave GravityType as it
                    ' was.
                    If RefFluid.Density_SI - NonRefFluid.Density_SI > 0 Then
                        Select Case .DisplacementType
                            Case "drainage"
                                .GravityType = "top"
                            Case "imbibition"
                                .GravityType = "bottom"
                        End Select
                    End If

                    If RefFluid.Density_SI - NonRefFluid.Density_SI < 0 Then
                        Select Case .DisplacementType
                            Case "drainage"
                                .GravityType = "bottom"
                            Case "imbibition"
                                .GravityType = "top"
                        End Select
                    End If

                ' The centrifuge branch has no angle test; only equal densities give "horizontal".
                Case "centri"
                    If Math.Abs(RefFluid.Density_SI - NonRefFluid.Density_SI) < 1.0E-100 Then
                        .CentriType = "horizontal"
                        Exit Sub
                    End If

                    If RefFluid.Density_SI - NonRefFluid.Density_SI > 0 Then
                        Select Case .DisplacementType
                            Case "drainage"
                                .CentriType = "top"
                            Case "imbibition"
                                .CentriType = "bottom"
                        End Select
                    End If

                    If RefFluid.Density_SI - NonRefFluid.Density_SI < 0 Then
                        Select Case .DisplacementType
                            Case "drainage"
                                .CentriType = "bottom"
                            Case "imbibition"
                                .CentriType = "top"
                        End Select

                    End If

            End Select
        End With

    End Sub                 'TPF_Calcul_TopBottom

    ''' <summary>
    ''' Copies the sample permeability and the experiment type into the shared database record.
    ''' </summary>
    Public Sub TPF_CalculDataBase()

        With GEN_DataRecord
            .Permeability_SI = Sample.Permeability_SI
            .SousCategorie = TPF_flow.ExperimentType
        End With

    End Sub                 'TPF_CalculDataBase

    ''' <summary>
    ''' Re-shows the centrifuge form whose number is in Feuille_Focus, if that form is marked
    ''' visible. Flag_Initialization is raised only while Show runs and is lowered before Activate
    ''' or Actualise_Frames.
    ''' </summary>
    Private Sub TPF_Centri_Focus()

        With Navigation

            Select Case .Feuille_Focus
                Case 21
                    If .Feuille_Visible(FORM_PERM_CENTRI_PC_HOME) Then
                        Navigation.Flag_Initialization = True
                        frmCentri_Pc_Home.Show()
                        Navigation.Flag_Initialization = False
                        frmCentri_Pc_Home.Activate()
                    End If

                Case 36
                    If .Feuille_Visible(FORM_PERM_CENTRI_PC_ADVANCED) Then
                        Navigation.Flag_Initialization = True
                        frmCentri_Pc_Advanced.Show()
                        Navigation.Flag_Initialization = False
                        frmCentri_Pc_Advanced.Actualise_Frames()
                    End If
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Replaces every two-phase-flow global with a fresh instance, discarding previous settings and
    ''' results; only the three types with Initialize get that call before assignment.
    ''' </summary>
    Public Sub TPF_CleanUp()

        'initialisation des variables de simulation
        ReDim frmVAR_Interpol_Optim(1)

        Dim VAR_0 As New TPF_Definitions.TwoPhaseFlow_Def
        Dim VAR_1 As New TPF_Definitions.TPF_Flow_Def
        VAR_1.Initialize()
        Dim VAR_1b As New TPF_Definitions.FracFlow_Def
        Dim VAR_1_2 As New TPF_Definitions.JBN_CalculKr_Def
        Dim VAR_1_5 As New TPF_Definitions.KrSS_Def
        Dim VAR_1_3 As New TPF_Definitions.TPF_Simul_Def
        VAR_1_3.Initialize()
        Dim VAR_2 As New TPF_Definitions.CapPressure_Def
        Dim VAR_3 As New TPF_Definitions.TPF_Optim_Def
        Dim VAR_4 As New TPF_Definitions.RelPerm_Def
        Dim VAR_5a As New TPF_Definitions.PcCentri_def
        Dim VAR_5b As New TPF_Definitions.KrCentri_def
        Dim VAR_10 As New TPF_Definitions.TPF_Numerical_def
        Dim VAR_10R As New TPF_Definitions.TPF_KrPc_BackUp_def
        VAR_10R.Initialize()

        TwoPhaseFlow = VAR_0
        TPF_flow = VAR_1
        FracFlow = VAR_1b
        JBN_CalculKr = VAR_1_2
        KrSS = VAR_1_5
        TPF_Simul = VAR_1_3
        CapPressure = VAR_2
        TPF_Optim = VAR_3
        RelPerm = VAR_4

        PcCentri = VAR_5a
        KrCentri = VAR_5b

        ' One new instance goes to all numerical globals, including the backup, as VAR_1_3 does
        ' for TPF_Simul and TPF_BackUp. Whether these names later share one object or hold
        ' separate copies depends on whether the types are classes or structures.
        TPF_Numerical_Default = VAR_10
        TPF_Numerical_Customized = VAR_10
        TPF_Numerical = VAR_10

        TPF_BackUp = VAR_1_3
        TPF_Numerical_BackUp = VAR_10
        TPF_KrPc_BackUp = VAR_10R

    End Sub

    ''' <summary>
    ''' Closes each two-phase-flow form whose visibility flag is set; the flags are read, never
    ''' changed, here.
    ''' </summary>
    Public Sub TPF_Efface_Feuilles()

        With Navigation

            If .Feuille_Visible(FORM_TPF_SAMPLE_PROPERTIES) Then
                frmTPF_SampleFluids.Close()
            End If

            If .Feuille_Visible(FORM_TPF_PC_HOME) Then
                frmTPF_Pc_Home.Close()
            End If

            If .Feuille_Visible(FORM_TPF_KR_HOME) Then
                frmTPF_Kr_Home.Close()
            End If

            ' Slot 6 serves two forms, and the record's sub-category decides which of them is
            ' closed.
            If .Feuille_Visible(6) Then
                If GEN_Info.SousCategorie = "DarcyCap" Then
                    frmDarcyCap_DataPoints.Close()
                Else
                    frmTPF_DataPoints.Close()
                End If
            End If

            If .Feuille_Visible(FORM_TPF_OPTIM_HOME) Then
                frmTPF_Optim_Home.Close()
            End If

            If .Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then
                frmTPF_Numerical_Expert.Close()
            End If

            If .Feuille_Visible(FORM_TPF_DEBUG) Then
                frmTPF_Debug.Close()
            End If

            If .Feuille_Visible(FORM_TPF_GRAPHTABLE_SELECTION) Then
                frmTPF_GraphTable_Selection.Close()
            End If

            If .Feuille_Visible(FORM_TPF_OPTIM_OBJECTIVE) Then
                frmTPF_Optim_Objective.Close()

            End If

            If .Feuille_Visible(FORM_TPF_OPTIM_KR) Then
                frmTPF_Optim_Kr.Close()
                frmTPF_Optim_Kr.Actualise_Frames()
            End If

            If .Feuille_Visible(FORM_TPF_OPTIM_PC) Then
                frmTPF_Optim_Pc.Close()
            End If

            If .Feuille_Visible(FORM_TPF_OPTIM_PARAM) Then

                frmTPF_Optim_Param.Close()
            End If

            If .Feuille_Visible(FORM_TPF_Exper_Type) Then
                frmTPF_Exper_Type.Close()
            End If

            If .Feuille_Visible(FORM_TPF_Exper_BlocTimes) Then
                frmTPF_Exper_BlocTimes.Close()
            End If

            If .Feuille_Visible(FORM_TPF_CORRECTION_QVOLUME) Then
                frmTPF_Correction_QVol.Close()
            End If

            If .Feuille_Visible(FORM_TPF_SIMULATIONS) Then
                frmTPF_Simulation.Close()
            End If

            If .Feuille_Visible(63) Then
                frmTPF_Parameters_EOR.Close()
            End If

        End With

    End Sub

    ''' <summary>
    ''' Brings back the two-phase-flow form named by Feuille_Focus, if its visibility flag is set.
    ''' It raises Flag_Initialization around Show and Activate, and a focus value with no matching
    ''' case does nothing.
    ''' </summary>
    Private Sub TPF_Focus()

        With Navigation

            Select Case .Feuille_Focus

                Case 2
                    If .Feuille_Visible(FORM_TPF_SAMPLE_PROPERTIES) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_SampleFluids.Show()
                        frmTPF_SampleFluids.Activate()
                        ' Focus is called here, and after Show in case 29, on top of Activate; the
                        ' other cases rely on Show and Activate alone.
                        frmTPF_SampleFluids.Focus()
                        Navigation.Flag_Initialization = False
                    End If

                Case 4
                    If .Feuille_Visible(FORM_TPF_PC_HOME) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Pc_Home.Show()
                        frmTPF_Pc_Home.Activate()
                        Navigation.Flag_Initialization = False
                    End If

                Case 5
                    If .Feuille_Visible(FORM_TPF_KR_HOME) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Kr_Home.Show()
                        frmTPF_Kr_Home.Activate()
                        Navigation.Flag_Initialization = False
                    End If

                Case 6
                    ' As in the close routine, slot 6 picks the DarcyCap or the two-phase-flow
                    ' data-points form from the record's sub-category.
                    If .Feuille_Visible(6) Then
                        If GEN_Info.SousCategorie = "DarcyCap" Then
                            Navigation.Flag_Initialization = True
                            frmDarcyCap_DataPoints.Show()
                            frmDarcyCap_DataPoints.Activate()
                            Navigation.Flag_Initialization = False
                        Else
                            Navigation.Flag_Initialization = True
                            frmTPF_DataPoints.Show()
                            frmTPF_DataPoints.Activate()
                            Navigation.Flag_Initialization = False
                        End If
                    End If

                Case 8
                    If .Feuille_Visible(FORM_TPF_OPTIM_HOME) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Optim_Home.Show()
                        frmTPF_Optim_Home.Activate()
                        Navigation.Flag_Initialization = False
                    End If

                Case 9
                    If .Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Numerical_Expert.Show()
                        frmTPF_Numerical_Expert.Activate()
                        Navigation.Flag_Initialization = False
                    End If

                Case 10
                    If .Feuille_Visible(FORM_TPF_DEBUG) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Debug.Show()
                        frmTPF_Debug.Activate()
                        Navigation.Flag_Initialization = False
                    End If

                Case 11
                    If .Feuille_Visible(FORM_TPF_GRAPHTABLE_SELECTION) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_GraphTable_Selection.Show()
                        frmTPF_GraphTable_Selection.Activate()
                        Navigation.Flag_Initialization = False
                    End If


                Case 22
                    If .Feuille_Visible(FORM_TPF_OPTIM_OBJECTIVE) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Optim_Objective.Show()
                        frmTPF_Optim_Objective.Activate()
                        Navigation.Flag_Initialization = False
                    End If

                Case 23
                    If .Feuille_Visible(FORM_TPF_OPTIM_KR) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Optim_Kr.Show()
                        frmTPF_Optim_Kr.Activate()
                        Navigation.Flag_Initialization = False
                    End If

                Case 24
                    If .Feuille_Visible(FORM_TPF_OPTIM_PC) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Optim_Pc.Show()
                        frmTPF_Optim_Pc.Activate()
                        Navigation.Flag_Initialization = False
                    End If

                Case 27
                    If .Feuille_Visible(FORM_TPF_OPTIM_PARAM) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Optim_Param.Show()
                        frmTPF_Optim_Param.Activate()
                        Navigation.Flag_Initialization = False
                    End If

                Case 29
                    If .Feuille_Visible(FORM_TPF_Exper_Type) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Exper_Type.Show()
                        frmTPF_Exper_Type.Focus()
                        frmTPF_Exper_Type.Activate()
                        Navigation.Flag_Initialization = False
                    End If

                Case 30
                    If .Feuille_Visible(FORM_TPF_Exper_BlocTimes) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Exper_BlocTimes.Show()
                        frmTPF_Exper_BlocTimes.Activate()
                        Navigation.Flag_Initialization = False
                    End If

                Case 63
                    If .Feuille_Visible(63) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Parameters_EOR.Show()
                        frmTPF_Parameters_EOR.Activate()
                        Navigation.Flag_Initialization = False
                    End If

                Case 69
                    If .Feuille_Visible(FORM_TPF_CORRECTION_QVOLUME) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Correction_QVol.Show()
                        frmTPF_Correction_QVol.Activate()
                        Navigation.Flag_Initialization = False
                    End If

                Case 70
                    If .Feuille_Visible(FORM_TPF_SIMULATIONS) Then
                        Navigation.Flag_Initialization = True
                        frmTPF_Simulation.Show()
                        frmTPF_Simulation.Activate()
                        Navigation.Flag_Initialization = False
                    End If

            End Select

        End With

    End Sub

End Module
