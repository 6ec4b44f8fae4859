' Writes the two-phase-flow project settings to an open output file as key/value lines. Each key
' is built from a section tag, held in the shared variable balise, plus a field name. TPFSave_Save
' is the entry point: it calls the section writers in a fixed order, then walks each curve index
' from 1 to GEN_IndexMax. For each index it writes the data points, edit points, fitted model,
' graph settings and properties, and sets a flag in GEN_FlagOpenSave for every block it writes.
' Option Compare Text makes the string tests case-insensitive, including the Select Case on
' Analytical_Type and SousCategorie.
Option Compare Text
Imports QUARIDOR.VB_Forms_QUARIDOR
Imports QUARIDOR.VB_QUARIDOR
Imports QUARIDOR.VB_Forms_Message
Imports QUARIDOR.GEN_Graph
Imports QUARIDOR.VB_Calc

Partial Module TPF_OpenSave


#Region "SaveMain"

    ''' <summary>
    ''' Writes the PcCentri settings of TPF_Defaut as a header line tagged "PcCentri", then one line
    ''' per field with keys such as "PcCentri.Calcul_Type"; c is the empty value of the header and
    ''' the last argument on every line.
    ''' </summary>
    Private Sub TPFSave_PcCentri()

        ' c and balise are module-level and shared with the other section writers, so both are set
        ' here before any line is written.
        c = ""
        balise = "PcCentri"

        With TPF_Defaut.PcCentri

            loWriteLine(1, balise, c, c)
            loWriteLine(1, balise & ".Calcul_Type", .Calcul_Type, c)
            loWriteLine(1, balise & ".Calcul_NbPoints", .Calcul_NbPoints, c)

            loWriteLine(1, balise & ".FirstPoint_Sat_Auto", .FirstPoint_Sat_Auto, c)
            loWriteLine(1, balise & ".FirstPoint_Sat_Given", .FirstPoint_Sat_Given, c)
            loWriteLine(1, balise & ".FirstPoint_Sat_F", .FirstPoint_Sat_F, c)
            loWriteLine(1, balise & ".FirstPoint_Sat_SI", .FirstPoint_Sat_SI, c)

            loWriteLine(1, balise & ".FirstPoint_Pc_Auto", .FirstPoint_Pc_Auto, c)
            loWriteLine(1, balise & ".FirstPoint_Pc_Given", .FirstPoint_Pc_Given, c)
            loWriteLine(1, balise & ".FirstPoint_Pc_F", .FirstPoint_Pc_F, c)
            loWriteLine(1, balise & ".FirstPoint_Pc_SI", .FirstPoint_Pc_SI, c)


            loWriteLine(1, balise & ".LastPoint_Sat_Auto", .LastPoint_Sat_Auto, c)
            loWriteLine(1, balise & ".LastPoint_Sat_Given", .LastPoint_Sat_Given, c)
            loWriteLine(1, balise & ".LastPoint_Sat_F", .LastPoint_Sat_F, c)
            loWriteLine(1, balise & ".LastPoint_Sat_SI", .LastPoint_Sat_SI, c)

            loWriteLine(1, balise & ".LastPoint_Pc_Auto", .LastPoint_Pc_Auto, c)
            loWriteLine(1, balise & ".LastPoint_Pc_Given", .LastPoint_Pc_Given, c)
            loWriteLine(1, balise & ".LastPoint_Pc_F", .LastPoint_Pc_F, c)
            loWriteLine(1, balise & ".LastPoint_Pc_SI", .LastPoint_Pc_SI, c)


            loWriteLine(1, balise & ".Forbes_Constrains", .Forbes_Constrains, c)


            loWriteLine(1, balise & ".Option_Radial", .Option_Radial, c)
            loWriteLine(1, balise & ".A0_radial", .A0_radial, c)
            loWriteLine(1, balise & ".A0_radial_F", .A0_radial_F, c)
            loWriteLine(1, balise & ".b_radial", .b_radial, c)
            loWriteLine(1, balise & ".b_radial_F", .b_radial_F, c)

            loWriteLine(1, balise & ".Splines_Nb_VisibleNoeuds", .Splines_Nb_VisibleNoeuds, c)
            loWriteLine(1, balise & ".Splines_LogScale", .Splines_LogScale, c)
            loWriteLine(1, balise & ".Splines_LogScale_Reverse", .Splines_LogScale_Reverse, c)
            loWriteLine(1, balise & ".Splines_Base", .Splines_Base, c)
            loWriteLine(1, balise & ".Splines_curvature", .Splines_Curvature, c)
            loWriteLine(1, balise & ".Splines_Nb_FittingCurve", .Splines_Nb_FittingCurve, c)

            ' A Sat unit of "frac." is replaced by "0.00" in TPF_Defaut itself, not only in the
            ' written line, so the change stays in memory after the save.
            If .EndPoints_Sat_U = "frac." Then .EndPoints_Sat_U = "0.00"
            loWriteLine(1, balise & ".EndPoints_Sat_U", .EndPoints_Sat_U, c)
            loWriteLine(1, balise & ".EndPoints_Pc_U", .EndPoints_Pc_U, c)

            loWriteLine(1, balise & ".Fit_sur_DataPoints", .Fit_sur_DataPoints, c)

        End With

    End Sub
    ''' <summary>
    ''' Writes the RelPerm header, then its Type and Sat_U; here c is set to Nothing rather than to
    ''' an empty string.
    ''' </summary>
    Private Sub TPFSave_RelPerm()

        balise = "RelPerm"
        c = Nothing
        loWriteLine(1, balise, c, c)

        With TPF_Defaut.RelPerm

            loWriteLine(1, balise & ".Type", .Type, c)
            loWriteLine(1, balise & ".Sat_U", .Sat_U, c)

        End With


    End Sub

    Public Sub TPFSave_Save()

        ' Any runtime error from here on jumps to Default_Save and skips every later write,
        ' including the "restore" call on the Optim table.
        On Error GoTo Default_Save

        ' The general sections are written first, in this fixed order, before any per-index block.
        TPFSave_TwoPhaseFlow()
        GENSave_Fluid(NonRefFluid, "NonRefFluid")
        GENSave_Fluid(RefFluid, "RefFluid")
        TPFSave_TPF_flow(TPF_flow, "TPF_flow")
        TPFSave_RelPerm()
        TPFSave_CapPressure()
        TPFSave_Simul()
        TPFSave_Numerical()

        TPFSave_JBN_CalculKr()
        TPFSave_KrSS()
        TPFSave_Optim()
        TPFSave_FracFlow()

        TPFSave_PcCentri()
        TPFSave_KrCentri()
        TPFSave_EOR()

        ' Only the CentriVinci/CentriDAQ and DarcyCap subcategories add their own section; any
        ' other value adds nothing here.
        Select Case GEN_Defaut.GEN_Info.SousCategorie
            Case "CentriVinci", "CentriDAQ"
                CentriDAQ_Save_Save()
            Case "DarcyCap"
                DarcyCap_Save_Save()
        End Select

        ' All flags are cleared before the per-index loop, so afterwards each true flag marks only
        ' a block set during this save.
        With GEN_Defaut.GEN_FlagOpenSave

            For I = 1 To GEN_IndexMax
                .Datapoints(I) = False
                .Datapoints_Added(I) = False
                .EditPoints(I) = False
                .DisplayGraph_EditPoints(I) = False
                .DisplayGraph_XY(I) = False
                .InfoGraph_EditPoints(I) = False
                .InfoProperties(I) = False
                .InfoGraph_XY(I) = False
                .SplinesFit(I) = False
                .SplinesFit_Linear(I) = False
                .SplinesInterpol(I) = False
                .POWERFIT(I) = False
                .MODPOWERFIT(I) = False
                .LETFIT(I) = False
                .PcLETFIT(I) = False
                .LOGXFIT(I) = False
                .LogbetaFit(I) = False
                .BIEXPFIT(I) = False
                .Biexp_multi(I) = False
                .PARABOLEFIT(I) = False
                .Splines_Multi(I) = False
                .HyperbolicFit(I) = False
            Next

        End With
        Dim Table() As EditPoints
        ' Called with "save" before the loop and with "restore" and the same Table after it, so
        ' the two calls bracket the per-index writes.
        TPFSave_Optim_Table_Si_Ouverte("save", Table)

        Dim BaliseSave As String

        For I = 1 To GEN_IndexMax

            ' Index 62 is skipped entirely, with no data, fit, graph or property block; index 29
            ' skips only its data and edit points and still goes through the fit, graph and
            ' property steps.
            If I = 62 Then Continue For
            If I = 29 Then GoTo Suivant

            ' A curve with no data points also goes straight to the fit step, so added points and
            ' edit points are only written when data points exist.
            If VAR_DataPoints(I).NbPoints = 0 Then GoTo Suivant

            ' For DarcyCap, indices 68 to 77 that have data skip both the point blocks and the
            ' fit; the empty-data test comes first, so such an index with no points still reaches
            ' the fit step.
            If GEN_Defaut.GEN_Info.SousCategorie = "DarcyCap" Then
                If I >= 68 And I <= 77 Then
                    GoTo Suivant_Ip1
                End If
            End If

            If VAR_DataPoints(I).NbPoints > 0 Then
                ' The index is part of the key, so index 5 gives "TPF_DataPoints_5" and each
                ' curve's block has its own name.
                BaliseSave = "TPF_DataPoints_" & CStr(I)
                GEN_Defaut.GEN_FlagOpenSave.Datapoints(I) = True
                GENSave_DataPoints(VAR_DataPoints(I), BaliseSave)
            End If

            If VAR_DataPoints_Added(I).NbPoints > 0 Then
                BaliseSave = "TPF_DataPoints_Added_" & CStr(I)
                GEN_Defaut.GEN_FlagOpenSave.Datapoints_Added(I) = True
                GENSave_DataPoints(VAR_DataPoints_Added(I), BaliseSave)
            End If

            ' Edit points are never written for the CentriVinci and CentriDAQ subcategories.
            Select Case GEN_Defaut.GEN_Info.SousCategorie
                Case "CentriVinci", "CentriDAQ"
                Case Else

                    If VAR_EditPoints(I).NbPoints > 0 Then
                        BaliseSave = "TPF_EditPoints_" & CStr(I)
                        GEN_Defaut.GEN_FlagOpenSave.EditPoints(I) = True
                        Dim SaveCalcul As Boolean

                        ' SaveCalcul is false for index 31, the opposite of
                        ' KrCentri.Speed_Correction for 28 to 30, and true otherwise; index 29
                        ' never reaches this step, so the middle case only applies to 28 and 30.
                        Select Case I
                            Case 31
                                SaveCalcul = False
                            Case 28 To 30
                                SaveCalcul = Not KrCentri.Speed_Correction
                            Case Else
                                SaveCalcul = True
                        End Select

                        GENSave_EditPoints(VAR_EditPoints(I), BaliseSave, SaveCalcul)
                    End If

            End Select

Suivant:

            ' One model is saved per index, chosen by its Analytical_Type; most cases write only
            ' when a key value exceeds 1e-30, so a model left at zero is not written and its flag
            ' stays false, while Pc LET is written without any test.
            Select Case GEN_Defaut.VAR_InfoProperties(I).Analytical_Type

                Case "linear"
                    If VAR_SplinesFit_Linear(I).NbCoef >= 2 Then
                        BaliseSave = "TPF_SplinesFit_Linear_" & CStr(I)
                        GEN_Defaut.GEN_FlagOpenSave.SplinesFit_Linear(I) = True
                    End If

                Case "splines"

                    If VAR_splinesfit(I).NbCoef >= 2 Then
                        BaliseSave = "TPF_SplinesFit_" & CStr(I)
                        GEN_Defaut.GEN_FlagOpenSave.SplinesFit(I) = True
                        GENSave_SplinesFit(VAR_splinesfit(I), BaliseSave)
                    End If

                Case "power"
                    If VAR_PowerFit(I).YMax_SI > 1.0E-30 Then
                        BaliseSave = "TPF_PowerFit_" & CStr(I)
                        GEN_Defaut.GEN_FlagOpenSave.POWERFIT(I) = True
                        GENSave_PowerFit(VAR_PowerFit(I), BaliseSave)
                    End If
                Case "modified Power"
                    If VAR_ModPowerFit(I).YMax_SI > 1.0E-30 Then
                        BaliseSave = "TPF_ModPowerFit_" & CStr(I)
                        GEN_Defaut.GEN_FlagOpenSave.MODPOWERFIT(I) = True
                        GENSave_ModPowerFit(VAR_ModPowerFit(I), BaliseSave)
                    End If
                Case "LET", "Kr LET"
                    If VAR_LETFit(I).YMax_SI > 1.0E-30 Then
                        BaliseSave = "TPF_LETFit_" & CStr(I)
                        GEN_Defaut.GEN_FlagOpenSave.LETFIT(I) = True
                        GENSave_LETFit(VAR_LETFit(I), BaliseSave)
                    End If
                Case "Pc LET"
                    BaliseSave = "TPF_PcLETFit_" & CStr(I)
                    GEN_Defaut.GEN_FlagOpenSave.PcLETFIT(I) = True
                    GENSave_PcLETFit(VAR_Pc_LETFit(I), BaliseSave)
                Case "log(1-X/X)"
                    If VAR_LogXFit(I).a_SI > 1.0E-30 Then
                        BaliseSave = "TPF_LogXFit_" & CStr(I)
                        GEN_Defaut.GEN_FlagOpenSave.LOGXFIT(I) = True
                        GENSave_LogXFit(VAR_LogXFit(I), BaliseSave)
                    End If
                Case "bi-exponential"
                    ' The test passes when Yinf_SI and Yo_SI differ by more than 1e-30; for
                    ' example, 0.2 and 0.8 differ by 0.6, so the block is written.
                    If Math.Abs(VAR_BiExpFit(I).Yinf_SI - VAR_BiExpFit(I).Yo_SI) > 1.0E-30 Then
                        BaliseSave = "TPF_BiExpFit_" & CStr(I)
                        GEN_Defaut.GEN_FlagOpenSave.BIEXPFIT(I) = True
                        GENSave_BiExpFit(VAR_BiExpFit(I), BaliseSave)
                    End If
                Case "biExp multi-step"
                    If VAR_BiExp_Multi(I).Nb_Steps > 0 Then
                        BaliseSave = "TPF_BiExp_Multi_" & CStr(I)
                        GEN_Defaut.GEN_FlagOpenSave.Biexp_multi(I) = True
                        GENSave_BiExp_Multi(VAR_BiExp_Multi(I), BaliseSave)
                    End If
                Case "parabolic"
                    If Math.Abs(VAR_ParaboleFit(I).a1_SI) > 1.0E-30 Then
                        BaliseSave = "TPF_ParaboleFit_" & CStr(I)
                        GEN_Defaut.GEN_FlagOpenSave.PARABOLEFIT(I) = True
                        GENSave_ParaboleFit(VAR_ParaboleFit(I), BaliseSave)
                    End If
                Case "log(X^Beta)"
                    ' The three values are summed with their signs, so the block is written when
                    ' the sum exceeds 1e-30; for example, 0.5, 0 and 0 qualify.
                    If (VAR_LogBetaFit(I).Po_SI + VAR_LogBetaFit(I).PoSmax_SI + VAR_LogBetaFit(I).PoSmin_SI) > 1.0E-30 Then
                        BaliseSave = "TPF_LogbetaFit_" & CStr(I)
                        GEN_Defaut.GEN_FlagOpenSave.LogbetaFit(I) = True
                        GENSave_LogBetaFit(VAR_LogBetaFit(I), BaliseSave)
                    End If
                Case "modified hyperbolic"
                    ' Absolute values are summed, so any single nonzero coefficient of either sign
                    ' is enough to write the block.
                    If Math.Abs(VAR_HyperbolicFit(I).a_SI) + Math.Abs(VAR_HyperbolicFit(I).b_SI) + Math.Abs(VAR_HyperbolicFit(I).c_SI) > 1.0E-30 Then
                        BaliseSave = "TPF_HyperbolicFit_" & CStr(I)
                        GEN_Defaut.GEN_FlagOpenSave.HyperbolicFit(I) = True
                        GENSave_HyperbolicFit(VAR_HyperbolicFit(I), BaliseSave)
                    End If
                Case "Splines Multi-Step"

                    ' Multi-step splines need at least two time blocks, which give BlocTimes_Nb -
                    ' 1 steps; if any step has fewer than two coefficients, the index jumps on
                    ' with no step written and its flag left false.
                    If (GEN_Defaut.GEN_Info.BlocTimes_Nb - 1) > 0 Then
                        For J = 1 To GEN_Defaut.GEN_Info.BlocTimes_Nb - 1
                            If VAR_splines_Multi(I, J).NbCoef < 2 Then GoTo Suivant_Ip1
                        Next
                        GEN_Defaut.GEN_FlagOpenSave.Splines_Multi(I) = True
                        For J = 1 To GEN_Defaut.GEN_Info.BlocTimes_Nb - 1
                            ' Step and index are joined with a separator, e.g. J = 1 and I = 23
                            ' give "TPF_Splines_Multi_1_23", so no two pairs share a name.
                            BaliseSave = "TPF_Splines_Multi_" & CStr(J) & "_" & CStr(I)
                            GENSave_SplinesFit(VAR_splines_Multi(I, J), BaliseSave)
                        Next
                    End If

            End Select

' The graph and property steps below run for every index except 62, whichever path was taken
' above.
Suivant_Ip1:

            ' Graph settings are saved only when they differ from the defaults, and the display
            ' and info blocks are always written as a pair.
            If VAR_InfoGraph_EditPoints(I).GraphDefault = False Then
                BaliseSave = "TPF_DisplayGraph_EditPoints_" & I
                GEN_Defaut.GEN_FlagOpenSave.DisplayGraph_EditPoints(I) = True
                GENSave_DisplayGraph(VAR_DisplayGraph_EditPoints(I), BaliseSave)
                BaliseSave = "TPF_InfoGraph_EditPoints_" & I
                GEN_Defaut.GEN_FlagOpenSave.InfoGraph_EditPoints(I) = True
                GENSave_InfoGraph(VAR_InfoGraph_EditPoints(I), BaliseSave)
            End If

            If VAR_InfoGraph_XY(I).GraphDefault = False Then
                BaliseSave = "TPF_DisplayGraph_XY_" & I
                GEN_Defaut.GEN_FlagOpenSave.DisplayGraph_XY(I) = True
                GENSave_DisplayGraph(VAR_DisplayGraph_XY(I), BaliseSave)
                BaliseSave = "TPF_InfoGraph_XY_" & I
                GEN_Defaut.GEN_FlagOpenSave.InfoGraph_XY(I) = True
                GENSave_InfoGraph(VAR_InfoGraph_XY(I), BaliseSave)
            End If

            ' Properties are saved only when the X range has positive width; for example, LowerX
            ' 0.1 and LargerX 0.9 give 0.8, so they are written.
            If (VAR_InfoProperties(I).LargerX_Values_SI - VAR_InfoProperties(I).LowerX_Values_SI) > 1.0E-30 Then
                BaliseSave = "TPF_InfoProperties_" & CStr(I)
                GEN_Defaut.GEN_FlagOpenSave.InfoProperties(I) = True
                GENSave_InfoProperties(VAR_InfoProperties(I), BaliseSave)
            End If

        Next

        TPFSave_Optim_Table_Si_Ouverte("restore", Table)

        ' On success the handler is skipped and file 1 is left open here.
        Exit Sub

Default_Save:

        ' Error 32755 ends the save with no message; any other error shows a message only if none
        ' has been shown yet, then sets Flag_ErrMessageDone so later errors stay silent.
        If Err.Number <> 32755 Then
            If GEN_Defaut.Navigation.Flag_ErrMessageDone = False Then

                ' Error 13 gets its own text; 53 and every other number give the same message with
                ' the short project name.
                Select Case Err.Number
                    Case 53
                        MsgBox("error saving file: " & GEN_Defaut.GEN_Info.NomProjetShort)
                    Case 13
                        MsgBox("file is not a QUARIDOR file ")
                    Case Else
                        MsgBox("error saving file: " & GEN_Defaut.GEN_Info.NomProjetShort)
                End Select

                GEN_Defaut.Navigation.Flag_ErrMessageDone = True
            End If
        End If

        ' File 1 is closed on every error path, including 32755.
        FileClose(1)

    End Sub


#End Region

End Module
