' Keeps the program's open forms and its curve data in step with the current dataset, which is
' chosen by the module-wide Indice. GEN_Actualisation_Feuilles walks the visible forms and
' re-shows and refreshes each one, restoring Indice after every refresh. The numeric routines
' share one path: an entry's X range is stored in VAR_InfoProperties, GEN_Calcul_XAdim and
' GEN_Calcul_XReal map values into and out of that range, and the analytical fits are evaluated in
' the mapped space. GEN_Calcul_EditPoints_From_Two_EditPoints uses entry 62 as its working entry
' to add or subtract two fitted curves. Callers must set Indice before calling the conversion and
' fit helpers.
Option Compare Text
Partial Module GEN_Fonctions
    Sub GEN_Actualisation_Feuilles()
        ' Each refresh below may change the global Indice, so its value is saved here and put back
        ' after every form.
        Dim Saved_Indice As Integer = Indice
        Dim Temp As Double

        With Navigation

            If .Feuille_Visible(FORM_GEN_EDITINFO) Then
                ' Flag_Initialization is held True only while the form is shown and refreshed, and
                ' is cleared right after, so code that runs later sees False again.
                Navigation.Flag_Initialization = True
                frmGEN_Infos.Show()
                frmGEN_Infos.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice
            End If

            If .Feuille_Visible(FORM_GEN_ASCII) Then
                If frmGEN_Ascii.FrameSaturationImmobile.Visible Then
                    frmGEN_Ascii.cboSatImmobile_U.Text = TPF_flow.SatImmobile_U
                    ' The displayed value is the SI default divided by the unit factor for the
                    ' chosen unit, then formatted with the current format string.
                    Temp = TPF_Defaut.TPF_flow.SatImmobile_SI / Factor_Unit("saturation", TPF_flow.SatImmobile_U)
                    frmGEN_Ascii.txtSatImmobile.Text = Format(Temp, TPF_flow.SatImmobile_F)
                    ' The format string is also kept on the text box, which leaves it readable
                    ' from the control itself.
                    frmGEN_Ascii.txtSatImmobile.AccessibleDescription = TPF_flow.SatImmobile_F
                End If
                If frmGEN_Ascii.FrameSaturation.Visible Then
                    frmGEN_Ascii.optSaturation(0).Text = RefFluid.Name
                    frmGEN_Ascii.optSaturation(1).Text = NonRefFluid.Name
                End If
                Indice = Saved_Indice
            End If

            If .Feuille_Visible(FORM_GEN_ASCII_PROFILES) Then
                If frmGEN_Ascii_Profils.FrameSaturationImmobile.Visible Then
                    frmGEN_Ascii_Profils.cboSatImmobile_U.Text = TPF_flow.SatImmobile_U
                    Temp = TPF_Defaut.TPF_flow.SatImmobile_SI / Factor_Unit("saturation", TPF_flow.SatImmobile_U)
                    frmGEN_Ascii_Profils.txtSatImmobile.Text = Format(Temp, TPF_flow.SatImmobile_F)
                    frmGEN_Ascii_Profils.txtSatImmobile.AccessibleDescription = TPF_flow.SatImmobile_F
                End If
                If frmGEN_Ascii_Profils.FrameSaturation.Visible Then
                    frmGEN_Ascii_Profils.optSaturation(0).Text = RefFluid.Name
                    frmGEN_Ascii_Profils.optSaturation(1).Text = NonRefFluid.Name
                End If
                Indice = Saved_Indice
            End If

            If .Feuille_Visible(FORM_GEN_FIT_SPLINES) Then
                Navigation.Flag_Initialization = True
                frmGEN_Fit_Splines.Show()
                frmGEN_Fit_Splines.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice
            End If

            If .Feuille_Visible(FORM_GEN_FIT_POWER) Then
                Navigation.Flag_Initialization = True
                frmGEN_Fit_Power.Show()
                frmGEN_Fit_Power.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice
            End If

            If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
                frmGEN_DisplayGraph_XY.Visible = True

                Navigation.Flag_Initialization = True
                frmGEN_DisplayGraph_XY.Show()
                frmGEN_DisplayGraph_XY.notFirstTime()
                frmGEN_DisplayGraph_XY.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice
            End If

            If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) Then

                ' Unlike the other graph forms, this one is closed before it is made visible and
                ' shown again, so it is rebuilt rather than only refreshed.
                frmGEN_DisplayGraph_EditPoints.Close()
                frmGEN_DisplayGraph_EditPoints.Visible = True

                Navigation.Flag_Initialization = True
                frmGEN_DisplayGraph_EditPoints.Show()
                frmGEN_DisplayGraph_EditPoints.notFirstTime()
                frmGEN_DisplayGraph_EditPoints.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice
            End If

            If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
                ' Indice has been restored at this point, so the test uses the caller's dataset; a
                ' dataset with no points closes the form instead of refreshing it.
                If VAR_DataPoints(Indice).NbPoints = 0 Then
                    frmGEN_EditPoints.Close()
                Else
                    Navigation.Flag_Initialization = True
                    frmGEN_EditPoints.Visible = True
                    frmGEN_EditPoints.Show()
                    frmGEN_EditPoints.Actualise_Frames()
                    Navigation.Flag_Initialization = False
                End If
                Indice = Saved_Indice
            End If

            If .Feuille_Visible(FORM_GEN_FIT_MODIFIED_POWER) Then
                Navigation.Flag_Initialization = True
                frmGEN_Fit_ModPower.Show()
                frmGEN_Fit_ModPower.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice
            End If

            If .Feuille_Visible(FORM_GEN_FIT_LOG_X) Then
                Navigation.Flag_Initialization = True
                frmGEN_Fit_LogX.Show()
                frmGEN_Fit_LogX.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice
            End If

            If .Feuille_Visible(FORM_GEN_FIT_BIEXP) Then
                Navigation.Flag_Initialization = True
                frmGEN_Fit_BiExp.Show()
                frmGEN_Fit_BiExp.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice
            End If

            If .Feuille_Visible(FORM_GEN_FIT_BIEXP_MULTI) Then
                Navigation.Flag_Initialization = True
                frmGEN_Fit_BiExp_Multi.Show()
                frmGEN_Fit_BiExp_Multi.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice
            End If

            If .Feuille_Visible(FORM_GEN_FIT_PARABOLE) Then
                Navigation.Flag_Initialization = True
                frmGEN_Fit_Parabole.Show()
                frmGEN_Fit_Parabole.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice
            End If

            If .Feuille_Visible(FORM_GEN_FLUID_PROPERTIES) Then
                frmGEN_Fluid_Properties.Actualise_Frames()
                Indice = Saved_Indice
            End If


            If .Feuille_Visible(FORM_GEN_FIT_HYPERBOLIC) Then
                Navigation.Flag_Initialization = True
                frmGEN_Fit_Hyperbolic.Show()
                frmGEN_Fit_Hyperbolic.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice
            End If

            If .Feuille_Visible(FORM_GEN_FIT_LOGBETA) Then
                Navigation.Flag_Initialization = True
                frmGEN_Fit_LogBeta.Show()
                frmGEN_Fit_LogBeta.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice
            End If

            ' This test uses a literal form number where the other tests use named constants.
            If .Feuille_Visible(90) Then
                Navigation.Flag_Initialization = True
                frmGEN_Fit_LET.Show()
                frmGEN_Fit_LET.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice
            End If

            If .Feuille_Visible(FORM_GEN_FIT_PC_LET) Then
                Navigation.Flag_Initialization = True
                frmGEN_Fit_PcLET.Show()
                frmGEN_Fit_PcLET.Actualise_Frames()
                Navigation.Flag_Initialization = False
                Indice = Saved_Indice

            End If


        End With

    End Sub

    '==================================================================================

    Sub GEN_Actualise_EditPoints_Sans_datapoints()
        ' Cette fonction calcule par défaut les editpoints correspondant à un fit
        ' par une fonction A=fa(B). Elle ne tient pas compte des datapoints !

        If Indice = 0 Then Exit Sub


        ' The X range is read from the first and last columns, so the points must already be
        ' sorted by X; with no points nothing is changed and no fit is run.
        If VAR_EditPoints(Indice).NbPoints > 0 Then
            With VAR_EditPoints(Indice)
                .LowerX_Values_SI = .Values_SI(1, 1)
                .LargerX_Values_SI = .Values_SI(1, .NbPoints)

                ' Copying the range into VAR_InfoProperties is what GEN_Calcul_XAdim and
                ' GEN_Calcul_XReal later read for this entry.
                VAR_InfoProperties(Indice).LowerX_Values_SI = .LowerX_Values_SI
                VAR_InfoProperties(Indice).LargerX_Values_SI = .LargerX_Values_SI


                ' Both an empty string and vbNullString pass this test, so clearing the type in
                ' either form makes the entry fall back to a linear fit.
                If VAR_InfoProperties(Indice).Analytical_Type = "" Then
                    VAR_InfoProperties(Indice).Analytical_Type = "linear"
                End If

                GEN_CalculFit_Fit()

            End With
        End If

    End Sub

    '==================================================================================

    Sub GEN_Calcul_Abscisse(ByRef NbPts As Integer, ByRef X1 As Double, ByRef X2 As Double, ByRef X_Output() As Double, ByRef Base As Double, ByRef LogScale As Boolean, ByRef Reverse As Boolean)

        'Calcul les abscisses Adimensionnés de NbPts points regulièrement répartis
        '  soit en progression Géométrique à partir de X1 si LogScale=True
        '   ou en progression arithmétique, soit 0<X1<x2<1


        If NbPts = 1 Then
            ' With a single point there is no step to divide by, so X2 alone is returned.
            X_Output(1) = X2
            Exit Sub
        End If

        ' This local Indice hides the module-wide one, so these loops never disturb the selected
        ' dataset.
        Dim Indice As Integer

        If LogScale Then

            ' Base is ByRef, so a value below 1.0001 is also replaced by 2 in the caller's
            ' variable.
            If Base < 1.0001 Then Base = 2

            If Reverse Then

                ' Worked case with X1=0, X2=1, NbPts=3, Base=2: the linear points 0, 0.5, 1 become
                ' 1, 1.5, 2, and taking log base 2 gives 0, 0.585, 1, so the points crowd toward
                ' X2.
                For Indice = 1 To NbPts
                    ' Simple Interpolation Lineaire = 0 pour Indice = 0, de valeur X1 pour Ind = 1 //
                    X_Output(Indice) = X1 + Math.Abs(X2 - X1) * ((Indice - 1) / (NbPts - 1))
                    ' Déformation de cette courbe pour obtenir une relation loi puissance entre 1 et 2 //
                    X_Output(Indice) = (Base - 1) / Math.Abs(X2 - X1) * (X_Output(Indice) - X1) + 1
                    ' Retour dans l'espace des abscisses : 0 pour Indice = 0 , X1 pour Ind = NbPts-1 //
                    X_Output(Indice) = Math.Abs(X2 - X1) * Math.Log(X_Output(Indice)) / Math.Log(Base) + X1
                Next

            Else

                ' Same case without Reverse: 0, 0.5, 1 become 2, 1.5, 1, and X2 minus log base 2
                ' gives 0, 0.415, 1, so the points crowd toward X1 instead.
                For Indice = 1 To NbPts
                    ' Simple Interpolation Lineaire = 0 pour Indice = 0, de valeur X1 pour Ind = 1 //
                    X_Output(Indice) = X1 + Math.Abs(X2 - X1) * ((Indice - 1) / (NbPts - 1))
                    ' Déformation de cette courbe pour obtenir une relation loi puissance entre 1 et 2 //
                    X_Output(Indice) = (Base - 1) / Math.Abs(X2 - X1) * (X2 - X_Output(Indice)) + 1
                    ' Retour dans l'espace des abscisses : 0 pour Indice = 0 , X1 pour Ind = NbPts-1 //
                    X_Output(Indice) = X2 - Math.Abs(X2 - X1) * Math.Log(X_Output(Indice)) / Math.Log(Base)
                Next

            End If

        Else

            ' Plain even spacing, 1-based; for example X1=0, X2=1, NbPts=3 gives 0, 0.5, 1.
            For Indice = 1 To NbPts
                X_Output(Indice) = X1 + Math.Abs(X2 - X1) * ((Indice - 1) / (NbPts - 1))
            Next

        End If

    End Sub

    '==================================================================================

    Sub GEN_Calcul_EditPoints_From_Two_EditPoints(ByRef NbPts As Integer, ByRef Signe As Short, ByRef Var1 As EditPoints, ByRef Var2 As EditPoints, ByRef Var3 As EditPoints)
        ' Cette fonction calcul la somme ou la difference de deux editpoints //
        ' elle utilise les fits ANALYTIQUEMENT                               //
        ' Et y2 doit avoir été fitté avant l'appel a cette fonction //

        ' NB // Elle met X en remplacement de deltat pour optimiser le nombre de points //  

        Dim Ind_Pts As Short
        ' The local copy holds the caller's Indice so that it can be restored after entry 62 has
        ' been used.
        Dim Indice As Integer
        Dim Y_Values_Real(1) As Double, X_Adim As Double, X1 As Double, X2 As Double
        Dim Flag As Boolean
        Dim Serie(,) As Double

        ' Any run-time error from here on is skipped and execution continues on the next line.
        On Error Resume Next
        Indice = GEN_Definitions.Indice

        ' If either input curve is empty, the routine returns before Indice is changed and Var1 is
        ' left untouched.
        If Var2.NbPoints * Var3.NbPoints = 0 Then
            Exit Sub
        End If

        ' A zero count falls back to a 100-point grid.
        If NbPts = 0 Then NbPts = 100

        ' The grid covers the union of both X ranges, for example [1,3] and [2,5] give X1=1 and
        ' X2=5.
        X1 = Var2.LowerX_Values_SI
        If Var3.LowerX_Values_SI < X1 Then X1 = Var3.LowerX_Values_SI
        X2 = Var2.LargerX_Values_SI
        If Var3.LargerX_Values_SI > X2 Then X2 = Var3.LargerX_Values_SI
        ' A range narrower than 1e-10 leaves Var1 unchanged.
        If X2 - X1 < 0.0000000001 Then Exit Sub

        ' Remplacement de Deltat par x //
        Dim X_Values_Real As Double
        '=====================================================

        GEN_Definitions.Indice = 62
        ' With the type cleared and Var2 copied into entry 62, the next call fits Var2 and sets
        ' the X range that GEN_Calcul_XAdim uses.
        VAR_InfoProperties(62).Analytical_Type = vbNullString
        VAR_EditPoints(62) = CType(Var2.Clone, EditPoints)
        GEN_Actualise_EditPoints_Sans_datapoints()

        ' Calcul des noeuds //
        ReDim Serie(3, NbPts)

        ' Each node is normalised against Var2's own range, so X values outside that range map
        ' outside 0 to 1 before the fit is evaluated.
        For Ind_Pts = 1 To NbPts
            X_Values_Real = X1 + (X2 - X1) * (Ind_Pts - 1) / (NbPts - 1)
            X_Adim = GEN_Calcul_XAdim(X_Values_Real)
            Calcul_Analytical(X_Adim, Y_Values_Real(0), Flag)
            ' Row 3 of Serie marks validity: 0 means the fit was evaluated, and -1 means the point
            ' is dropped.
            If Flag Then
                Serie(1, Ind_Pts) = X_Values_Real
                Serie(2, Ind_Pts) = Y_Values_Real(0)
                Serie(3, Ind_Pts) = 0
            Else
                ' Les valeur extremales dans lesquels la fonction deriv n'est pas definie en zéro.//
                Serie(3, Ind_Pts) = -1
            End If
        Next

        ' Ajout du fit de Var3 //

        GEN_Definitions.Indice = 62
        VAR_InfoProperties(62).Analytical_Type = ""
        ' Entry 62 is overwritten with Var3 and refitted, so the same real X is now normalised
        ' against Var3's range.
        VAR_EditPoints(62) = CType(Var3.Clone, EditPoints)

        GEN_Actualise_EditPoints_Sans_datapoints()
        ' The dimensions do not change, so this keeps the values from the first pass.
        ReDim Preserve Serie(3, NbPts)

        For Ind_Pts = 1 To NbPts
            X_Values_Real = X1 + (X2 - X1) * (Ind_Pts - 1) / (NbPts - 1)
            X_Adim = GEN_Calcul_XAdim(X_Values_Real)
            Calcul_Analytical(X_Adim, Y_Values_Real(0), Flag)
            ' A point survives only if both fits evaluated there; a failure in either pass marks
            ' it -1.
            If Flag And Serie(3, Ind_Pts) > -1 Then
                Serie(1, Ind_Pts) = X_Values_Real
                ' (-1)^Signe adds when Signe is even and subtracts when it is odd; for example 2.0
                ' from Var2 and 0.5 from Var3 with Signe=1 give 1.5.
                Serie(2, Ind_Pts) = Serie(2, Ind_Pts) + (-1) ^ Signe * Y_Values_Real(0)
            Else
                Serie(3, Ind_Pts) = -1
            End If
        Next

        ' On range les donnees dans Var1 //

        Var1.Values_SI = New Double(3, 1) {}
        ' Var1 is rebuilt from nothing; only the valid nodes are copied, in grid order, so its X
        ' values stay increasing.
        Var1.NbPoints = 0

        For Ind_Pts = 1 To NbPts
            If Serie(3, Ind_Pts) > -1 Then
                Var1.NbPoints = Var1.NbPoints + 1
                ReDim Preserve Var1.Values_SI(3, Var1.NbPoints)
                Var1.Values_SI(1, Var1.NbPoints) = Serie(1, Ind_Pts)
                Var1.Values_SI(2, Var1.NbPoints) = Serie(2, Ind_Pts)
                ' Every point written here gets 1 in the third row.
                Var1.Values_SI(3, Var1.NbPoints) = 1
            End If
        Next

        ' The range is taken from the first and last points kept, so it can be narrower than X1 to
        ' X2 when end points were dropped.
        If Var1.NbPoints > 0 Then
            Var1.LowerX_Values_SI = Var1.Values_SI(1, 1)
            Var1.LargerX_Values_SI = Var1.Values_SI(1, Var1.NbPoints)
        End If

        ' The caller's dataset is selected again; entry 62 is left holding Var3 and its fit.
        GEN_Definitions.Indice = Indice

    End Sub

    '==================================================================================

    Sub GEN_Calcul_Viscosity(ByRef Fluide As String, ByRef T As Double, ByRef Viscosity As Double, ByRef Message As String)

        ' Option Compare Text makes these string cases case-insensitive, so "g99" matches "G99".
        Select Case Fluide
            Case "G99"
                ' Worked case for G99 at T=20: 3.78*400 - 266.3*20 + 5151 = 1337, and scaling by
                ' 0.001 gives 1.337.
                Viscosity = 3.78 * T * T - 266.3 * T + 5151
                Viscosity = 0.001 * Viscosity
                Exit Sub

            Case "G90"
                Viscosity = 0.378 * T * T - 28.93 * T + 628.8
                Viscosity = 0.001 * Viscosity
                Exit Sub

            Case "G76"
                Viscosity = 0.0536 * T * T - 4.158 * T + 98.18
                Viscosity = 0.001 * Viscosity
                Exit Sub

            ' An unknown fluid leaves Viscosity as it was and only sets Message; a known fluid
            ' leaves Message untouched.
            Case Else
                Message = "error: the fluid is not recognized for viscosity calculation"
                Exit Sub

        End Select

    End Sub
    '==================================================================================

    Function GEN_Calcul_XAdim(ByRef XReal As Double) As Double
        ' Function qui permet a partir de a racine // 
        ' de trouver les valeurs de deltat ADIMENS // 
        ' Modifie le 11.1.2002 // 
        Dim Indi As Integer
        Dim X_Range As Double ' Addimensionnement sur l'intervalle //
        Dim X_Min As Double

        ' The result comes from the range stored for the current Indice; with no dataset selected
        ' the function returns its default of 0.
        If Indice = 0 Then Exit Function
        Indi = Indice
        X_Min = VAR_InfoProperties(Indi).LowerX_Values_SI
        X_Range = VAR_InfoProperties(Indi).LargerX_Values_SI - X_Min
        ' A range under 1e-6 also returns 0, which avoids dividing by a near-zero range.
        If X_Range < 0.000001 Then Exit Function

        ' Example: with a range of 2 to 6, XReal=3 gives (3-2)/4 = 0.25.
        GEN_Calcul_XAdim = (XReal - X_Min) / X_Range

    End Function

    '==================================================================================

    Function GEN_Calcul_XReal(ByRef XAdim As Double) As Double

        Dim Indi As Integer
        Dim X_Range As Double ' Addimensionnement sur l'intervalle //
        Dim X_Min As Double

        ' Like GEN_Calcul_XAdim, this returns 0 when no dataset is selected.
        If Indice = 0 Then Exit Function
        Indi = Indice
        X_Min = VAR_InfoProperties(Indi).LowerX_Values_SI
        X_Range = VAR_InfoProperties(Indi).LargerX_Values_SI - X_Min
        ' The cut-off here is 1e-10, smaller than the 1e-6 used by GEN_Calcul_XAdim, so a range
        ' between the two converts in this direction only.
        If X_Range < 0.0000000001 Then Exit Function

        ' This is the inverse of GEN_Calcul_XAdim: with a range of 2 to 6, XAdim=0.25 gives 2 +
        ' 0.25*4 = 3.
        GEN_Calcul_XReal = X_Min + XAdim * X_Range
    End Function

End Module
