' Recomputes derived data sets held in the global slot arrays VAR_DataPoints, VAR_EditPoints and
' VAR_InfoProperties, then refreshes the open forms and graphs. The global Indice selects the slot
' that the GEN_ routines act on, so each routine sets it before such calls and restores the
' caller's value afterwards. DISP_Moteur is the entry point: it blocks re-entry, optionally runs a
' fit, picks which recalculations to run from the edited slot and the active MDI child, then
' redraws. Temperature correction and normalization run first, because the collapsed-profile step
' reads slot 16 and the effluent step reads edit slot 15, and both are filled by that first step.
' Option Compare Text makes the Tag, Text and form-name comparisons case-insensitive.
Option Compare Text

Module DISP_Misc

    ''' <summary>
    ''' Refreshes the frames of each open form whose numeric Tag selects a known form type; tag 76
    ''' matches but does nothing.
    ''' </summary>
    Private Sub DISP_Actualisation_Feuilles()

Debut:
        For Each f As Form In Application.OpenForms

            If loIsNumeric(f.Tag) Then

                Select Case f.Tag
                    Case "73"
                        ' A tag-73 form titled About is closed rather than cast. Closing changes
                        ' Application.OpenForms, which invalidates the running For Each
                        ' enumerator, so the loop restarts from the top instead of continuing.
                        If f.Text = "About" Then
                            f.Close()
                            GoTo Debut
                        End If
                        With CType(f, frmDISP_Sample)
                            .Actualise_Frames()
                        End With
                    Case "74"
                        With CType(f, frmDISP_DataPoints)
                            .Actualise_Frames()
                        End With
                    Case "75"
                        With CType(f, frmDISP_GraphTable_Selection)
                            .Actualise_Frames()
                        End With
                    Case "76"
                    Case "77"
                        With CType(f, frmDISP_Models)
                            .Actualise_Frames()
                        End With
                    Case "91"
                        With CType(f, frmDISP_Coats_Smith)
                            .Actualise_Frames()
                        End With
                    Case "101"
                        With CType(f, frmDISP_Stratified)
                            .Actualise_Frames()
                        End With
                End Select

            End If

        Next

    End Sub

    ''' <summary>
    ''' Builds slot 11 from the corrected profiles in slot 16. Each point gets X = x^beta_Strati /
    ''' Qsar / t, where Qsar is flow divided by section and porosity, and t is the profile time from
    ''' slot 3 shifted by A_tcor_SI*x + B_tcor_SI. Example: x 0.1, beta 1, Qsar 2 and t 5 give X =
    ''' 0.1 / 2 / 5 = 0.01.
    ''' </summary>
    Public Sub DISP_Calculation_Collapsed_Profiles()

        Dim indice_save As Integer
        Dim i As Integer
        Dim Qsar As Double
        Dim x_adim As Double
        Dim t_adim As Double

        Dim t_sar As Double

        indice_save = Indice

        ' The product must be strictly positive. Any zero factor exits before Qsar is formed, so
        ' the divisions below never divide by zero.
        If (DISP.Q_SI * Sample.Section_SI * Sample.Porosity_SI * DISP.L_ref * DISP.t_ref) <= 0 Then
            Exit Sub
        End If

        Qsar = DISP.Q_SI / Sample.Section_SI / Sample.Porosity_SI

        Indice = 11

        With VAR_DataPoints(Indice)
            ' Columns start at 1 and grow one at a time with ReDim Preserve, which may only resize
            ' the last dimension; column 0 stays unused.
            ReDim .Values_SI(3, 1)
            i = 0
            For p = 1 To VAR_DataPoints(16).NbProfils

                For d = 1 To VAR_DataPoints(16).NbPoints

                    ' Profiles whose slot-3 row 3 value is not positive are skipped entirely.
                    If VAR_DataPoints(3).Values_SI(3, p) > 0 Then

                        x_adim = VAR_DataPoints(16).Values_Profils_X(d, p)
                        t_sar = VAR_DataPoints(3).Values_SI(2, p)
                        t_adim = t_sar + DISP.A_tcor_SI * x_adim + DISP.B_tcor_SI

                        ' Zero or negative corrected times are dropped, which keeps the division
                        ' finite and X positive.
                        If t_adim > 0 Then

                            i = i + 1
                            ReDim Preserve .Values_SI(3, i)

                            .Values_SI(1, i) = x_adim ^ DISP.beta_Strati
                            .Values_SI(1, i) /= Qsar
                            .Values_SI(1, i) /= t_adim
                            .Values_SI(2, i) = VAR_DataPoints(16).Values_Profils_Y(d, p)
                            .Values_SI(3, i) = 1

                        End If

                    End If

                Next d

            Next p

            ' When no point is kept, NbPoints is 0 while the array still holds one empty column.
            .NbPoints = i

            ' These GEN_ calls act on slot 11 through Indice: they copy the new points to edit
            ' points, refresh them and fit them.
            GEN_DataPoints_to_EditPoints()

            Actualisation_EditPoints()

            GEN_CalculFit_Fit()

            ' Slot 13 takes the X range computed for slot 11.
            VAR_InfoProperties(13).LowerX_Values_SI = VAR_InfoProperties(11).LowerX_Values_SI
            VAR_InfoProperties(13).LargerX_Values_SI = VAR_InfoProperties(11).LargerX_Values_SI


        End With

        Indice = indice_save


    End Sub

    ''' <summary>
    ''' Builds slot 12 from edited slot 15 by mapping each X value to Length_SI^beta_Strati / Qsar /
    ''' X, copying Y and setting the weight to 1. Example: length 0.2, beta 1, Qsar 0.01 and X 100
    ''' give 0.2.
    ''' </summary>
    Public Sub DISP_Calculation_Effluent_vs_xVt()

        Dim indice_save As Integer
        Dim Qsar As Double
        Dim x_adim As Double
        Dim i As Integer
        Dim xx As Double

        indice_save = Indice

        If (DISP.Q_SI * Sample.Section_SI * Sample.Porosity_SI * DISP.L_ref * DISP.t_ref) <= 0 Then
            Exit Sub
        End If

        Qsar = DISP.Q_SI / Sample.Section_SI / Sample.Porosity_SI

        Indice = 12

        With VAR_DataPoints(Indice)
            ReDim .Values_SI(3, 1)
            i = 0
            For d = 1 To VAR_EditPoints(15).NbPoints

                x_adim = VAR_EditPoints(15).Values_SI(1, d)

                ' Non-positive X values are skipped so the division stays defined; kept points are
                ' packed from column 1.
                If x_adim > 0 Then
                    i = i + 1
                    ReDim Preserve .Values_SI(3, i)

                    xx = Sample.Length_SI
                    .Values_SI(1, i) = xx ^ DISP.beta_Strati
                    .Values_SI(1, i) /= Qsar
                    .Values_SI(1, i) /= x_adim
                    .Values_SI(2, i) = VAR_EditPoints(15).Values_SI(2, d)
                    .Values_SI(3, i) = 1

                End If


            Next d

            .NbPoints = i

            GEN_DataPoints_to_EditPoints()

            Actualisation_EditPoints()

            GEN_CalculFit_Fit()

        End With

        Indice = indice_save


    End Sub

    ''' <summary>
    ''' Fills slot 15 from edit slot 1 and slot 16 from slot 2. Each gets an optional quadratic
    ''' temperature correction, then an optional min-max normalization, and the results are copied
    ''' into slots 5, 7, 9, 17 and 6, 8, 10, 14.
    ''' </summary>
    Public Sub DISP_Calculation_Temp_Correction_Normalization()

        Dim indice_save As Integer

        Dim x_adim, t_adim As Double

        Dim g, i As Integer
        Dim j As Integer

        indice_save = Indice

        ' With no effluent data nothing is recomputed, including the profile part.
        If VAR_DataPoints(1).NbPoints = 0 Then Exit Sub

        With VAR_DataPoints(15)
            .NbPoints = VAR_EditPoints(1).NbPoints
            ' Clone gives slot 15 its own array, so the corrections below leave edit slot 1
            ' untouched.
            .Values_SI = CType(VAR_EditPoints(1).Values_SI.Clone, Double(,))
        End With

        If DISP.Tcor_enabled Then

            With VAR_DataPoints(15)

                For j = 1 To .NbPoints
                    ' GEN_Calcul_XAdim and Calcul_Analytical read Indice, so it is set to 1 for
                    ' the X conversion and to 4 for the analytical time; t_adim is used as that
                    ' call leaves it.
                    Indice = 1
                    x_adim = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, j))
                    Indice = 4
                    Call Calcul_Analytical(x_adim, t_adim, False)

                    ' Subtracts a*(t-To)^2 + b*(t-To). Example: a 0.01, b 0.1, t 25 and To 20
                    ' subtract 0.25 + 0.5 = 0.75.
                    .Values_SI(2, j) = .Values_SI(2, j) - DISP.Tcor_a * (t_adim - DISP.Tcor_To_SI) ^ 2 - DISP.Tcor_b * (t_adim - DISP.Tcor_To_SI)
                    .Values_SI(3, j) = 1

                Next j

            End With

        End If

        If DISP.Norm_enabled Then

            With VAR_DataPoints(15)
                For j = 1 To .NbPoints
                    ' Maps Ymin_SI to 0 and Ymax_SI to 1. It runs after the correction, so the
                    ' bounds apply to corrected values. Equal bounds give infinite or NaN values,
                    ' because Double division does not raise an error.
                    .Values_SI(2, j) = (.Values_SI(2, j) - DISP.Norm_Ymin_SI) / (DISP.Norm_Ymax_SI - DISP.Norm_Ymin_SI)
                Next j
            End With

        End If

        Indice = 15
        GEN_DataPoints_to_EditPoints()
        Actualisation_EditPoints()
        ' Indice is the loop variable, so each GEN_Actualise call acts on the slot just
        ' overwritten.
        For Each Indice In {5, 7, 9, 17}
            VAR_EditPoints(Indice) = CType(VAR_EditPoints(15).Clone(), EditPoints)
            GEN_Actualise_EditPoints_Sans_datapoints()
        Next Indice


        ' Restored before the early exits below, so the caller's slot survives them.
        Indice = indice_save
        If VAR_DataPoints(2).NbPoints = 0 Then Exit Sub

        If VAR_DataPoints(2).NbProfils = 0 Then Exit Sub

        g = VAR_DataPoints(2).NbPoints
        i = VAR_DataPoints(2).NbProfils

        VAR_DataPoints(16) = CType(VAR_DataPoints(2).Clone, Datapoints)

        With VAR_DataPoints(16)

            If DISP.Tcor_enabled = True Then

                For p = 1 To i
                    For d = 1 To g

                        Indice = 3
                        ' The time for a profile comes from row 1, column p of edit slot 3, so
                        ' every point of one profile gets the same correction.
                        x_adim = GEN_Calcul_XAdim(VAR_EditPoints(Indice).Values_SI(1, p))
                        Indice = 4
                        Call Calcul_Analytical(x_adim, t_adim, False)

                        ' Reads the uncorrected Y from slot 2 rather than the copy, so the
                        ' correction is applied only once.
                        .Values_Profils_Y(d, p) = VAR_DataPoints(2).Values_Profils_Y(d, p) - DISP.Tcor_a * (t_adim - DISP.Tcor_To_SI) ^ 2 - DISP.Tcor_b * (t_adim - DISP.Tcor_To_SI)

                    Next d
                Next p

            End If

            ' Uses its own _Prof bounds, separate from the effluent normalization.
            If DISP.Norm_enabled_Prof Then

                For p = 1 To i
                    For d = 1 To g

                        .Values_Profils_Y(d, p) = (.Values_Profils_Y(d, p) - DISP.Norm_Ymin_SI_Prof) / (DISP.Norm_Ymax_SI_Prof - DISP.Norm_Ymin_SI_Prof)

                    Next d
                Next p

            End If


        End With


        Indice = 16
        With VAR_DataPoints(Indice)
            ' The X range is taken from the first and last point of profile 1 only.
            VAR_InfoProperties(Indice).LowerX_Values_SI = .Values_Profils_X(1, 1)
            VAR_InfoProperties(Indice).LargerX_Values_SI = .Values_Profils_X(.NbPoints, 1)
        End With


        For Each Indice In {6, 8, 10, 14}
            VAR_DataPoints(Indice) = CType(VAR_DataPoints(16).Clone, Datapoints)
            With VAR_DataPoints(Indice)
                VAR_InfoProperties(Indice).LowerX_Values_SI = .Values_Profils_X(1, 1)
                VAR_InfoProperties(Indice).LargerX_Values_SI = .Values_Profils_X(.NbPoints, 1)
            End With
        Next Indice

        Indice = indice_save

    End Sub


    ''' <summary>
    ''' After this, any access to DISP members raises NullReferenceException until DISP is set
    ''' again.
    ''' </summary>
    Public Sub DISP_CleanUp()

        DISP = Nothing

    End Sub

    ''' <summary>
    ''' Activates the first open form whose numeric Tag equals Navigation.Feuille_Focus.
    ''' </summary>
    Private Sub DISP_Focus()

        For Each f As Form In Application.OpenForms

            If loIsNumeric(f.Tag) Then
                If CInt(f.Tag) = Navigation.Feuille_Focus Then
                    f.Activate()
                    Exit For
                End If
            End If
        Next

    End Sub

    Public Sub DISP_Moteur()

        Dim i As Integer
        Dim Valeur_Bool As Boolean
        ' Under Mono, re-activating the calling form raises its text box's Validating again, which
        ' would run the engine inside itself without end.
        If Navigation.Moteur Then Exit Sub
        ' Set here and cleared on both exits below.
        Navigation.Moteur = True
        Dim ind_save As Integer
        Dim ind As Integer

        ind_save = Indice
        'Action si modif TeeChart (moteur off)
        If Navigation.Flag_ModifGraph_TeeChart Then

            ' A graph edit only redraws the edit-points graph; no data is recomputed.
            GEN_Lance_Graph_EditPoints()
            Navigation.Moteur = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Exit Sub

        End If

        ' The fit request is served once, then cleared.
        If Navigation.Fit_Asked Then

            GEN_CalculFit_Fit()

            Navigation.Fit_Asked = False

        End If

        Indice = ind_save

        If Not Navigation.Flag_Unload_Feuilles Then

            i = Indice
            ' Slots 1 to 4 are raw inputs. When one is edited from a data-entry form the whole
            ' chain runs, in the order each step's inputs require.
            Valeur_Bool = (i >= 1 And i <= 4)

            If Valeur_Bool Then

                Select Case My.Forms.frmGEN_Main.ActiveMdiChild.Name
                    Case "frmGEN_DataOffset", "frmGEN_Ascii", "frmGEN_Ascii_Profils"
                        DISP_Calculation_Temp_Correction_Normalization()
                        DISP_Calculation_Collapsed_Profiles()
                        DISP_Calculation_Effluent_vs_xVt()
                End Select

            Else

                ' Editing slot 15 directly skips the correction: its copies are refreshed and only
                ' the effluent transform is redone.
                Valeur_Bool = (i = 15)
                If Valeur_Bool Then

                    Select Case My.Forms.frmGEN_Main.ActiveMdiChild.Name
                        Case "frmGEN_EditPoints", "frmGEN_Ascii", "frmGEN_Ascii_Profils"

                            For Each i In {5, 7, 9, 17}
                                Indice = i
                                VAR_EditPoints(Indice) = CType(VAR_EditPoints(15).Clone(), EditPoints)
                                GEN_Actualise_EditPoints_Sans_datapoints()
                            Next i

                            DISP_Calculation_Effluent_vs_xVt()

                    End Select

                Else

                    ' Likewise, an edit of slot 16 refreshes its copies and their X ranges, and
                    ' only the collapsed profiles are redone.
                    Valeur_Bool = (i = 16)
                    If Valeur_Bool Then

                        Select Case My.Forms.frmGEN_Main.ActiveMdiChild.Name
                            Case "frmGEN_EditPoints", "frmGEN_Ascii", "frmGEN_Ascii_Profils"

                                For Each i In {6, 8, 10, 14}
                                    ind = i
                                    VAR_DataPoints(ind) = CType(VAR_DataPoints(16).Clone(), Datapoints)
                                    With VAR_DataPoints(ind)
                                        VAR_InfoProperties(ind).LowerX_Values_SI = .Values_Profils_X(1, 1)
                                        VAR_InfoProperties(ind).LargerX_Values_SI = .Values_Profils_X(.NbPoints, 1)
                                    End With
                                Next i


                                DISP_Calculation_Collapsed_Profiles()

                        End Select

                    End If

                End If

            End If

        End If

        Indice = ind_save

        GEN_Actualisation_Feuilles()
        DISP_Actualisation_Feuilles()

        ' Indice is the loop variable here and ends past GEN_IndexMax, hence the restore below.
        For Indice = 1 To GEN_IndexMax
            Call DISP_Lance_Graph_XY()
        Next

        Indice = ind_save
        GEN_Efface_GraphEditPoints()
        If VAR_DisplayGraph_EditPoints(Indice).Visible Then GEN_Lance_Graph_EditPoints()

        Indice = ind_save

        GEN_Focus()

        ' Runs after GEN_Focus, so this activation is the last one.
        DISP_Focus()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Navigation.Moteur = False

    End Sub

    ''' <summary>
    ''' Keeps function names 5, 7 and 9 in step with name 1, and names 6, 8 and 10 with name 2.
    ''' Whichever of "Flux" or "Concentration" the reference name shows replaces the word found in
    ''' name 5 or 6. Example: name 1 "Flux ..." and name 5 "Concentration fit" make name 5 "Flux
    ''' fit".
    ''' </summary>
    Public Sub DISP_Update_Fonction_Names()

        Dim oldWord As String, newWord As String
        Dim i, j As Integer

        With DISP

            For j = 0 To 1

                i = InStr(.Fonction_Name(1 + j), "Flux", vbTextCompare)
                If i > 0 Then
                    newWord = "Flux"
                Else
                    newWord = "Concentration"
                End If

                ' The old word is detected in name 5+j only and is assumed to be the same in names
                ' 7+j and 9+j.
                i = InStr(.Fonction_Name(5 + j), "Flux", vbTextCompare)
                If i > 0 Then
                    oldWord = "Flux"
                Else
                    oldWord = "Concentration"
                End If

                For Each i In {5 + j, 7 + j, 9 + j}
                    ' Replace matches case exactly, while the InStr tests above ignore case.
                    .Fonction_Name(i) = .Fonction_Name(i).Replace(oldWord, newWord)

                Next

            Next

        End With

    End Sub

End Module
