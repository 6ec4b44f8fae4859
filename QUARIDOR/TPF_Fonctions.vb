' Refreshes or closes the centrifuge result forms, converts fluid compressibility to dimensionless
' form, and builds the two relative-permeability point tables by a JBN-style method. The global
' Indice selects which VAR_DataPoints and VAR_InfoProperties slot the helper routines act on, so
' each routine here saves it and restores it. JBN_Calcul_Kr_S reads dimensionless times from slot
' 42 and calls Calcul_Analytical with Indice at 42, 43 and 44. It fills slots 2 and 3, adds a
' lower and an upper end point, and can drop non-increasing saturations. It then refits both slots
' with the GEN_ routines. Option Compare Text makes the string tests on fluid and displacement
' types case-insensitive, so "Gas" matches "gas".
Option Compare Text
Option Strict Off
Option Explicit On

Imports NLog


Partial Public Module TPF_Fonctions

#Region "generic"


    '-----------------
    Private Sub Centri_Actualisation_Feuilles()
        '-----------------
        'objet: réaffichage des feuilles 
        ' paramètres d'entrée:aucun
        ' paramètres de sortie:aucun
        '----------------------------------------------------------------------------
        Dim Indice_Sauve As Integer

        ' Indice is put back after each form refresh, so every later form and the caller see the
        ' value held on entry.
        Indice_Sauve = Indice
        With Navigation
            If .Feuille_Visible(FORM_PERM_CENTRI_PC_HOME) Then
                ' The flag is raised only while Show runs and is lowered before the form's own
                ' refresh calls, so those calls run with it False.
                Navigation.Flag_Initialization = True
                frmCentri_Pc_Home.Show()
                Navigation.Flag_Initialization = False
                ' Only the PC home form runs PcCentri_Moteur, and it runs before its frames are
                ' refreshed.
                frmCentri_Pc_Home.PcCentri_Moteur()
                frmCentri_Pc_Home.Actualise_Frames()
                Indice = Indice_Sauve
            End If
            If .Feuille_Visible(FORM_PERM_CENTRI_PC_ADVANCED) Then
                Navigation.Flag_Initialization = True
                frmCentri_Pc_Advanced.Show()
                Navigation.Flag_Initialization = False
                frmCentri_Pc_Advanced.Actualise_Frames()
                Indice = Indice_Sauve
            End If
            If .Feuille_Visible(FORM_PERM_CENTRI_KR) Then
                Navigation.Flag_Initialization = True
                frmCentri_Kr_Home.Show()
                Navigation.Flag_Initialization = False
                frmCentri_Kr_Home.Actualise_Frames()
                Indice = Indice_Sauve
            End If

        End With
    End Sub
    '-----------------
    Public Sub Centri_Efface_Feuilles()
        '-----------------
        'objet: efface formes affichage avant acquisition
        ' paramètres d'entrée:aucun
        ' paramètres de sortie:aucun
        '----------------------------------------------------------------------------

        With Navigation
            ' Each of the four forms is tested on its own, and only forms reported visible are
            ' closed.
            If .Feuille_Visible(FORM_PERM_CENTRI_PC_HOME) Then
                frmCentri_Pc_Home.Close()
            End If
            If .Feuille_Visible(FORM_PERM_CENTRI_PC_ADVANCED) Then
                frmCentri_Pc_Advanced.Close()
            End If
            If .Feuille_Visible(FORM_PERM_CENTRI_KR) Then
                frmCentri_Kr_Home.Close()
            End If
            If .Feuille_Visible(FORM_TPF_Exper_Type) Then
                frmTPF_Exper_Type.Close()
            End If
        End With
    End Sub
#End Region
#Region "utilities"

    '-----------------
    Function ComprNR(ByRef Press As Double) As Double
        '-----------------
        'objet: calcule la compressiibilité non ref 
        ' paramètres d'entrée:pression adim
        ' paramètres de sortie: compressiibilité adim
        'les données fluides sont connues de ComprNR et ComprR
        '----------------------------------------------------------------------------
        Dim ComprNr_adim As Double
        Dim P0Adim As Double

        ' For a gas the compressibility is 1/(P + P0), with P0 the atmospheric pressure divided by
        ' the reference pressure. Press is therefore a dimensionless gauge pressure. For example,
        ' Patm_SI equal to ReferencePressure gives P0Adim = 1, and Press = 1 gives 0.5. Any other
        ' fluid type uses its constant SI compressibility multiplied by the reference pressure,
        ' which makes the result dimensionless.
        With NonRefFluid
            Select Case .Type_Fluid
                Case "gas"
                    P0Adim = TPF_flow.Patm_SI / TwoPhaseFlow.ReferencePressure
                    ComprNr_adim = 1 / (Press + P0Adim)
                Case Else
                    ComprNr_adim = .Compressibility_SI * TwoPhaseFlow.ReferencePressure
            End Select
        End With
        Return ComprNr_adim
    End Function

    '-----------------
    Function ComprR(ByRef Press As Double) As Double
        '-----------------
        'objet: calcule la compressiibilité ref 
        ' paramètres d'entrée:pression adim
        ' paramètres de sortie: compressiibilité adim
        'les données fluides sont connues de ComprNR et ComprR
        '----------------------------------------------------------------------------
        Dim ComprR_adim As Double
        Dim P0Adim As Double

        ' Same rule as ComprNR, applied to the reference fluid's type and compressibility.
        With RefFluid
            Select Case .Type_Fluid
                Case "gas"
                    P0Adim = TPF_flow.Patm_SI / TwoPhaseFlow.ReferencePressure
                    ComprR_adim = 1 / (Press + P0Adim)
                Case Else
                    ComprR_adim = .Compressibility_SI * TwoPhaseFlow.ReferencePressure
            End Select
        End With
        Return ComprR_adim
    End Function

#End Region
#Region "analytic data"

    Public Sub JBN_Calcul_Kr_S()
        '-----------------
        'objet: calcul des Kr et Ks  selon une méthode à la JBN
        ' paramètres d'entrée:aucun
        ' paramètres de sortie:aucun
        '----------------------------------------------------------------------------
        Dim Sw As Double
        Dim Sat_Min, Sat_Max As Double
        Dim Sup_Sat_Limit, Inf_Sat_Limit As Double
        Dim Sat_Lim As Double
        Dim KrR_Sup_Lim As Double
        Dim KrR_Inf_Lim As Double
        Dim OK As Boolean
        Dim PiR, PiNR As Double
        Dim XAdim As Double
        Dim T(,) As Double
        Dim T_NR(,) As Double
        Dim I, J As Integer
        Dim TpsAdim As Double
        Dim Remarque As String

        Dim Message_Warning As String = ""
        Dim SaveIndice As Integer


        ' Indice is switched to 42, 43, 44, 2 and 3 below, and each exit path restores this saved
        ' value.
        SaveIndice = Indice
        Remarque = ControlChars.Tab
        ' The simulation is marked modified before any check, so it stays marked even when the
        ' routine exits through an error path.
        TPF_Simul.Modif = True
        With JBN_CalculKr
            J = 0
            ' Both tables restart with no points. Row 1 holds saturation, row 2 holds Kr and row 3
            ' a flag set to 1. Columns are used from 1, and column 0 is never filled.
            VAR_DataPoints(2).Values_SI = New Double(3, 1) {}
            VAR_DataPoints(3).Values_SI = New Double(3, 1) {}
            VAR_DataPoints(2).NbPoints = 0
            VAR_DataPoints(3).NbPoints = 0


            Indice = 42
            ' The loop bound is read once, at entry, from slot 42's point count. Row 1 of slot 42
            ' supplies the dimensionless time.
            For I = 1 To VAR_DataPoints(Indice).NbPoints

                TpsAdim = VAR_DataPoints(42).Values_SI(1, I)
                ' Indice must be set back to 42 on every pass, because the previous pass left it
                ' at 43 or 44.
                Indice = 42
                XAdim = GEN_Calcul_XAdim(TpsAdim)
                ' Only positions within [0, 1] are evaluated. Any other time is skipped without
                ' counting a point.
                If XAdim > 1 Or XAdim < 0 Then

                    Continue For
                End If

                ' With Indice at 42 the analytical curve gives the saturation Sw at XAdim. A
                ' failed evaluation skips the point.
                Call Calcul_Analytical(XAdim, Sw, OK)
                If Not OK Then

                    Continue For
                End If

                Indice = 43
                Call Calcul_Analytical(XAdim, PiR, OK)
                If Not OK Then

                    Continue For
                End If
                ' A negative PiR is set to 0 when Positive_Nul is 1. It is dropped when
                ' Positive_Kr is 1, and dropping wins when both are set because the second test is
                ' still inside the negative branch. With neither flag set, the negative value is
                ' kept.
                If PiR < 0 Then
                    If JBN_CalculKr.Positive_Nul = 1 Then PiR = 0
                    If JBN_CalculKr.Positive_Kr = 1 Then

                        Continue For
                    End If
                End If

                Indice = 44
                Call Calcul_Analytical(XAdim, PiNR, OK)
                If Not OK Then
                    Continue For
                End If
                If PiNR < 0 Then
                    If JBN_CalculKr.Positive_Nul = 1 Then PiNR = 0
                    If JBN_CalculKr.Positive_Kr = 1 Then

                        Continue For
                    End If
                End If

                ' A point is stored only after all three evaluations succeed. Both tables
                ' therefore always have the same count J and share the same Sw in each column.
                J = J + 1
                VAR_DataPoints(2).NbPoints = J
                VAR_DataPoints(3).NbPoints = J
                ReDim Preserve VAR_DataPoints(2).Values_SI(3, J)
                ReDim Preserve VAR_DataPoints(3).Values_SI(3, J)
                VAR_DataPoints(2).Values_SI(1, J) = Sw
                VAR_DataPoints(2).Values_SI(2, J) = PiR
                VAR_DataPoints(2).Values_SI(3, J) = 1 'required

                VAR_DataPoints(3).Values_SI(1, J) = Sw
                VAR_DataPoints(3).Values_SI(2, J) = PiNR
                VAR_DataPoints(3).Values_SI(3, J) = 1 'required
            Next I
            ' With no accepted point there is nothing to sort or bound, so control goes to the
            ' no-points message.
            If VAR_DataPoints(2).NbPoints = 0 Then
                GoTo on_error
            Else
                If VAR_DataPoints(3).NbPoints = 0 Then
                    GoTo on_error
                End If
            End If
            J = VAR_DataPoints(2).NbPoints
            ' Each table is passed to Div_Reclass_TwoDim with its row count and point count before
            ' its first and last columns are read as limits below.
            Call Div_Reclass_TwoDim(VAR_DataPoints(2).Values_SI, 3, J)
            J = VAR_DataPoints(3).NbPoints
            Call Div_Reclass_TwoDim(VAR_DataPoints(3).Values_SI, 3, J)


            Sat_Max = -999
            Sat_Min = 999
            ' These are the Kr values in the last column of the reference table and the first
            ' column of the non-reference table. They serve as automatic end-point Kr values.
            Sup_Sat_Limit = VAR_DataPoints(2).Values_SI(2, J)
            Inf_Sat_Limit = VAR_DataPoints(3).Values_SI(2, 1)

            ' The -999 and 999 starting values are replaced by the first saturation, so Sat_Min
            ' and Sat_Max end as the range of the reference table.
            For I = 1 To J
                Sw = VAR_DataPoints(2).Values_SI(1, I)
                If Sw < Sat_Min Then Sat_Min = Sw
                If Sw > Sat_Max Then Sat_Max = Sw
            Next

            ' The lower end point gives the reference fluid Kr = 0, and the non-reference fluid
            ' gets KrR_Inf_Lim. An unrecognised DisplacementType leaves Sat_Lim and KrR_Inf_Lim at
            ' their default of 0.
            KrR_Sup_Lim = 0
            If JBN_CalculKr.LowerSat_Sat_Auto Then
                Select Case TPF_flow.DisplacementType

                    Case "imbibition"
                        Sat_Lim = TPF_flow.SatInit_SI
                        If JBN_CalculKr.LowerSat_Kr_Auto Then
                            KrR_Inf_Lim = TPF_flow.KrInit
                        Else
                            KrR_Inf_Lim = JBN_CalculKr.LowerSat_Kr_Value
                        End If

                    Case "drainage"
                        Sat_Lim = Sat_Min
                        If JBN_CalculKr.LowerSat_Kr_Auto Then
                            KrR_Inf_Lim = Inf_Sat_Limit
                        Else
                            KrR_Inf_Lim = JBN_CalculKr.LowerSat_Kr_Value
                        End If
                End Select
            Else
                Sat_Lim = JBN_CalculKr.LowerSat_Sat_Value
                ' A user lower saturation must not exceed the smallest computed one. For example,
                ' Sat_Min = 0.25 and a value of 0.3 is refused. The message is shown directly,
                ' Message_Warning stays empty, and the tables keep the J sorted points without end
                ' points.
                If Sat_Lim > Sat_Min Then
                    MsgBox("error: lower saturation cannot be larger than lower calculated saturation ")
                    GoTo ON_EXIT
                End If
                If JBN_CalculKr.LowerSat_Kr_Auto Then
                    KrR_Inf_Lim = Inf_Sat_Limit
                Else
                    KrR_Inf_Lim = JBN_CalculKr.LowerSat_Kr_Value
                End If
            End If

            ' The measured columns are copied out first, because the ReDim without Preserve below
            ' clears both tables.
            ReDim T(3, J)
            ReDim T_NR(3, J)
            For I = 1 To J
                T(1, I) = VAR_DataPoints(2).Values_SI(1, I)
                T(2, I) = VAR_DataPoints(2).Values_SI(2, I)
                T_NR(1, I) = VAR_DataPoints(3).Values_SI(1, I)
                T_NR(2, I) = VAR_DataPoints(3).Values_SI(2, I)
            Next
            J = J + 1
            VAR_DataPoints(2).NbPoints = J
            VAR_DataPoints(3).NbPoints = J
            ReDim VAR_DataPoints(2).Values_SI(3, J)
            ReDim VAR_DataPoints(3).Values_SI(3, J)
            ' The lower end point takes column 1, and the J measured points move to columns 2..J.
            ' For example, J = 5 measured points give 6 columns.
            VAR_DataPoints(2).Values_SI(1, 1) = Sat_Lim
            VAR_DataPoints(2).Values_SI(2, 1) = KrR_Sup_Lim
            VAR_DataPoints(2).Values_SI(3, 1) = 1 'required

            VAR_DataPoints(3).Values_SI(1, 1) = Sat_Lim
            VAR_DataPoints(3).Values_SI(2, 1) = KrR_Inf_Lim
            VAR_DataPoints(3).Values_SI(3, 1) = 1 'required

            For I = 2 To J
                VAR_DataPoints(2).Values_SI(1, I) = T(1, I - 1)
                VAR_DataPoints(2).Values_SI(2, I) = T(2, I - 1)
                VAR_DataPoints(3).Values_SI(1, I) = T_NR(1, I - 1)
                VAR_DataPoints(3).Values_SI(2, I) = T_NR(2, I - 1)
            Next

            ' The upper end point gives the non-reference fluid Kr = 0, and the reference fluid
            ' gets KrR_Sup_Lim. The rules mirror the lower end, with drainage and imbibition
            ' swapped.
            KrR_Inf_Lim = 0
            If JBN_CalculKr.LargerSat_Sat_Auto Then
                Select Case TPF_flow.DisplacementType

                    Case "drainage"
                        Sat_Lim = TPF_flow.SatInit_SI
                        If JBN_CalculKr.LargerSat_Kr_Auto Then
                            KrR_Sup_Lim = TPF_flow.KrInit
                        Else
                            KrR_Sup_Lim = JBN_CalculKr.LargerSat_Kr_Value
                        End If

                    Case "imbibition"
                        Sat_Lim = Sat_Max
                        If JBN_CalculKr.LargerSat_Kr_Auto Then
                            KrR_Sup_Lim = Sup_Sat_Limit
                        Else
                            KrR_Sup_Lim = JBN_CalculKr.LargerSat_Kr_Value
                        End If
                End Select
            Else
                Sat_Lim = JBN_CalculKr.LargerSat_Sat_Value
                ' A user upper saturation below the largest computed one is refused in the same
                ' way as the lower limit.
                If Sat_Lim < Sat_Max Then
                    MsgBox("error: larger saturation cannot be lower than larger calculated saturation ")
                    GoTo ON_EXIT
                End If
                If JBN_CalculKr.LargerSat_Kr_Auto Then
                    KrR_Sup_Lim = Sup_Sat_Limit
                Else
                    KrR_Sup_Lim = JBN_CalculKr.LargerSat_Kr_Value
                End If
            End If

            ' The upper end point is appended as the last column. The tables then hold the
            ' measured count plus 2.
            J = J + 1
            VAR_DataPoints(2).NbPoints = J
            VAR_DataPoints(3).NbPoints = J
            ReDim Preserve VAR_DataPoints(2).Values_SI(3, J)
            ReDim Preserve VAR_DataPoints(3).Values_SI(3, J)
            VAR_DataPoints(2).Values_SI(1, J) = Sat_Lim
            VAR_DataPoints(2).Values_SI(2, J) = KrR_Sup_Lim
            VAR_DataPoints(2).Values_SI(3, J) = 1 'required

            VAR_DataPoints(3).Values_SI(1, J) = Sat_Lim
            VAR_DataPoints(3).Values_SI(2, J) = KrR_Inf_Lim
            VAR_DataPoints(3).Values_SI(3, J) = 1 'required

            ' Only columns whose saturation is strictly greater than the largest kept so far are
            ' kept, and column 1 is always kept. Sw here is the running maximum and PiR the
            ' current saturation. For example, saturations 0.2, 0.3, 0.3, 0.25, 0.4 keep 0.2, 0.3,
            ' 0.4.
            If TPF_Defaut.JBN_CalculKr.Monotonuous = 1 Then
                With VAR_DataPoints(2)
                    Sw = 0
                    I = 0
                    Dim TEMP_VAR_DataPoints_Values_SI(,) As Double
                    ReDim TEMP_VAR_DataPoints_Values_SI(3, 1)
                    For J = 1 To .NbPoints
                        PiR = .Values_SI(1, J)
                        If J = 1 Then
                            Sw = PiR
                            I = I + 1
                            ReDim Preserve TEMP_VAR_DataPoints_Values_SI(3, I)
                            TEMP_VAR_DataPoints_Values_SI(1, I) = VAR_DataPoints(2).Values_SI(1, J)
                            TEMP_VAR_DataPoints_Values_SI(2, I) = VAR_DataPoints(2).Values_SI(2, J)
                            TEMP_VAR_DataPoints_Values_SI(3, I) = VAR_DataPoints(2).Values_SI(3, J)
                        Else
                            If PiR > Sw Then
                                Sw = PiR
                                I = I + 1
                                ReDim Preserve TEMP_VAR_DataPoints_Values_SI(3, I)
                                TEMP_VAR_DataPoints_Values_SI(1, I) = VAR_DataPoints(2).Values_SI(1, J)
                                TEMP_VAR_DataPoints_Values_SI(2, I) = VAR_DataPoints(2).Values_SI(2, J)
                                TEMP_VAR_DataPoints_Values_SI(3, I) = VAR_DataPoints(2).Values_SI(3, J)
                            End If
                        End If
                    Next
                    .NbPoints = I
                    If .NbPoints = 0 Then GoTo on_error
                    ReDim .Values_SI(3, .NbPoints)
                    For J = 1 To .NbPoints
                        .Values_SI(1, J) = TEMP_VAR_DataPoints_Values_SI(1, J)
                        .Values_SI(2, J) = TEMP_VAR_DataPoints_Values_SI(2, J)
                        .Values_SI(3, J) = TEMP_VAR_DataPoints_Values_SI(3, J)
                    Next
                End With
                ' Same filter on the non-reference table. It uses that table's own saturations, so
                ' the two tables can end with different counts.
                With VAR_DataPoints(3)
                    Sw = 0
                    I = 0
                    Dim TEMP_VAR_DataPoints_Values_SI(,) As Double
                    ReDim TEMP_VAR_DataPoints_Values_SI(3, 1)
                    For J = 1 To .NbPoints
                        PiNR = .Values_SI(1, J)
                        If J = 1 Then
                            Sw = PiNR
                            I = I + 1
                            ReDim Preserve TEMP_VAR_DataPoints_Values_SI(3, I)
                            TEMP_VAR_DataPoints_Values_SI(1, I) = VAR_DataPoints(3).Values_SI(1, J)
                            TEMP_VAR_DataPoints_Values_SI(2, I) = VAR_DataPoints(3).Values_SI(2, J)
                            TEMP_VAR_DataPoints_Values_SI(3, I) = VAR_DataPoints(3).Values_SI(3, J)
                        Else
                            If PiNR > Sw Then
                                Sw = PiNR
                                I = I + 1
                                ReDim Preserve TEMP_VAR_DataPoints_Values_SI(3, I)
                                TEMP_VAR_DataPoints_Values_SI(1, I) = VAR_DataPoints(3).Values_SI(1, J)
                                TEMP_VAR_DataPoints_Values_SI(2, I) = VAR_DataPoints(3).Values_SI(2, J)
                                TEMP_VAR_DataPoints_Values_SI(3, I) = VAR_DataPoints(3).Values_SI(3, J)
                            End If
                        End If
                    Next
                    .NbPoints = I
                    If .NbPoints = 0 Then GoTo on_error
                    ReDim .Values_SI(3, .NbPoints)
                    For J = 1 To .NbPoints
                        .Values_SI(1, J) = TEMP_VAR_DataPoints_Values_SI(1, J)
                        .Values_SI(2, J) = TEMP_VAR_DataPoints_Values_SI(2, J)
                        .Values_SI(3, J) = TEMP_VAR_DataPoints_Values_SI(3, J)
                    Next
                End With
            End If
            ' The relative permeabilities are flagged validated before the count checks and the
            ' refits below.
            RelPerm.Validated = True
            '--------------------------------------------------------------------------------------------


            If VAR_DataPoints(2).NbPoints = 0 Then
                Message_Warning = "error in JBN calculation: no ref fluid point"

                GoTo ON_EXIT
            End If
            If VAR_DataPoints(3).NbPoints = 0 Then
                Message_Warning = "error in JBN calculation: no nonref fluid point"
                GoTo ON_EXIT
            End If

            ' Slots 2 and 3 are processed in that order. Data points are copied to edit points and
            ' refreshed before fitting, and an empty analytical type defaults to "linear" so that
            ' GEN_CalculFit_Fit has a model.
            Indice = 2
            Do
                Call GEN_DataPoints_to_EditPoints()
                Call Actualisation_EditPoints()
                If VAR_InfoProperties(Indice).Analytical_Type = "" Then VAR_InfoProperties(Indice).Analytical_Type = "linear"
                Call GEN_CalculFit_Fit()
                Indice = Indice + 1
            Loop Until Indice > 3
        End With

        ' The cursor is reset to default on each of the three exit paths.
        Windows.Forms.Cursor.Current = Cursors.Default
        Indice = SaveIndice
        Exit Sub
' This path is reached when no point survives the loop or the monotone filter. The message is
' shown only when AskedCalculation is set, otherwise the routine exits silently.
on_error:
        Indice = SaveIndice
        Message_Warning = "no points in Kr calculation,check the fits of experimental curves and time units "
        If JBN_CalculKr.AskedCalculation Then MsgBox(Message_Warning)
        Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub

ON_EXIT:
        ' Only Message_Warning texts are shown here. The two saturation-limit errors already
        ' displayed their own box and left it empty, so no second box appears.
        If (JBN_CalculKr.AskedCalculation And Message_Warning <> "") Then MsgBox(Message_Warning)


        Indice = SaveIndice
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

#End Region
End Module
