' Saves a permeability project in two forms. PERMSave_Save writes keyed sections: the core
' results, the USS simulation settings, the Klinkenberg correlation, the fluid, the DAQ setup for
' darcypress, and per-index data points, edit points, graph settings, properties and fits. It also
' records in GEN_FlagOpenSave which per-index sections it wrote. PERMSaveAscii builds a
' tab-separated text export from fixed-height header blocks and recomputed graph data. The
' loWriteLine and PrintLine calls here all target file number 1, which must be open before any of
' these methods run. The USS section is written field by field, with arrays passed to
' PERMsave_USS_Array.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Module PERM_OpenSave

    ''' <summary>
    ''' Saves the sections in a fixed order: global results, then the per-index loop, then
    ''' annotations. An error anywhere jumps to EH, which shows a message and returns, so the
    ''' sections after the failing call are not written.
    ''' </summary>
    Public Sub PERMSave_Save()

        On Error GoTo EH

        Dim I As Short
        Dim a As String

        ' The three PERMsave_ calls and the fluid save run for every category; the DAQ, LED and
        ' channel sections below are written only when GEN_Info.Categorie is "darcypress".
        Call PERMsave_Permeability()
        Call PERMsave_Permeability_USS()
        Call PERMsave_Klinken_Correl()

        Call GENSave_Fluid(PermFluid, "PermFluid")


        If GEN_Info.Categorie = "darcypress" Then Call DAQSave_DAQ()

        If GEN_Info.Categorie = "darcypress" Then Call DAQSave_LED()

        If GEN_Info.Categorie = "darcypress" Then Call DAQSave_Channel(Channel, "Channel")
       
        Dim Size As Double
        ' Size first sums the point counts of the raw channel records, from
        ' Channel(1).I_Data_Record up to the record of the last channel; if the first record index
        ' is above the last, nothing is summed and Size stays 0.
        If GEN_Info.Categorie = "darcypress" Then
            Size = 0
            Dim e, f As Short
            e = Channel(1).I_Data_Record
            f = Channel(DAQ.Total_NumberChannels).I_Data_Record
            For I = e To f
                Size = Size + VAR_DataPoints(I).NbPoints
            Next I
            If Size > 0 Then
                ' PERMOpen_DarcyPress_RawChannel runs only when the raw channel records hold
                ' points while indices 15 to 18 hold none in total. For example, 200 raw points
                ' with 0 at each of 15–18 triggers it, but a single point at index 16 does not.
                If VAR_DataPoints(15).NbPoints + VAR_DataPoints(16).NbPoints + VAR_DataPoints(17).NbPoints + VAR_DataPoints(18).NbPoints <= 0 Then
                    Call PERMOpen_DarcyPress_RawChannel()
                End If
            End If
        End If

        With GEN_FlagOpenSave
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

                .POWERFIT(I) = False
                .MODPOWERFIT(I) = False
                .LETFIT(I) = False
                .LOGXFIT(I) = False
                .LogbetaFit(I) = False
                .BIEXPFIT(I) = False
                .Biexp_multi(I) = False
                .PARABOLEFIT(I) = False
                .HyperbolicFit(I) = False


                Select Case GEN_Info.Categorie
                    Case "darcypress"
                        Select Case I
                            Case 15 To Channel(DAQ.Total_NumberChannels).I_Data_Display
                                GoTo EditI
                        End Select
                    Case Else
                        If GEN_Info.SousCategorie = "USS" Then
                            If I >= 19 Then
                                GoTo nextI
                            End If
                        Else
                            If I > 6 Then
                                GoTo nextI
                            End If
                        End If
                End Select


                ' A count of 0 writes nothing, and a positive count writes the points under
                ' PERM_DataPoints_I, e.g. PERM_DataPoints_3. The added points are tested on their
                ' own count, so they are written whenever the main count is non-zero.
                Select Case VAR_DataPoints(I).NbPoints
                    Case 0
                    Case Else
                        If VAR_DataPoints(I).NbPoints > 0 Then
                            a = "PERM_DataPoints_" & I
                            .Datapoints(I) = True
                            Call GENSave_DataPoints(VAR_DataPoints(I), a)
                        End If

                        Select Case VAR_DataPoints_Added(I).NbPoints
                            Case Is > 0
                                a = "PERM_DataPoints_Added_" & I
                                .Datapoints_Added(I) = True
                                Call GENSave_DataPoints(VAR_DataPoints_Added(I), a)
                        End Select
                End Select

' Target of the darcypress jump. Edit points, graph settings, properties and fits are handled for
' every index that was not skipped, whether or not its data points were written.
EditI:
                If VAR_EditPoints(I).NbPoints > 0 Then
                    a = "PERM_EditPoints_" & I
                    .EditPoints(I) = True
                    Call GENSave_EditPoints(VAR_EditPoints(I), a, True)
                End If
                ' Graph settings are written only when GraphDefault is False; the display and info
                ' parts are written together, so their two flags are always set as a pair.
                If VAR_InfoGraph_EditPoints(I).GraphDefault = False Then
                    a = "PERM_DisplayGraph_EditPoints_" & I
                    .DisplayGraph_EditPoints(I) = True
                    Call GENSave_DisplayGraph(VAR_DisplayGraph_EditPoints(I), a)
                    a = "PERM_InfoGraph_EditPoints_" & I
                    .InfoGraph_EditPoints(I) = True
                    Call GENSave_InfoGraph(VAR_InfoGraph_EditPoints(I), a)
                End If

                If VAR_InfoGraph_XY(I).GraphDefault = False Then
                    a = "PERM_DisplayGraph_XY_" & I
                    .DisplayGraph_XY(I) = True
                    Call GENSave_DisplayGraph(VAR_DisplayGraph_XY(I), a)
                    a = "PERM_InfoGraph_XY_" & I
                    .InfoGraph_XY(I) = True
                    Call GENSave_InfoGraph(VAR_InfoGraph_XY(I), a)
                End If


                ' Size is reused here as the width of the X range. Properties are written only
                ' when that width exceeds 1e-30: LowerX 0 and LargerX 2.5 give 2.5 and are saved,
                ' while equal bounds give 0 and are not.
                Size = VAR_InfoProperties(I).LargerX_Values_SI - VAR_InfoProperties(I).LowerX_Values_SI
                If Size > 1.0E-30 Then
                    a = "PERM_InfoProperties_" & I
                    .InfoProperties(I) = True
                    Call GENSave_InfoProperties(VAR_InfoProperties(I), a)
                End If

                ' Only the fit matching the current Analytical_Type is considered, so fits stored
                ' for other types keep their False flags. Under Option Compare Text these labels
                ' match regardless of case, so "Modified power" selects the same branch as
                ' "modified Power".
                Select Case VAR_InfoProperties(I).Analytical_Type
                    Case "linear"
                        If VAR_SplinesFit_Linear(I).NbCoef >= 2 Then
                            a = "PERM_SplinesFit_Linear_" & I
                            .SplinesFit_Linear(I) = True
                        End If
                    Case "splines"
                        If VAR_splinesfit(I).NbCoef >= 2 Then
                            a = "PERM_SplinesFit_" & I
                            .SplinesFit(I) = True
                            Call GENSave_SplinesFit(VAR_splinesfit(I), a)
                        End If

                    Case "power"
                        If VAR_PowerFit(I).YMax_SI > 1.0E-30 Then
                            a = "PERM_PowerFit_" & I
                            .POWERFIT(I) = True
                            Call GENSave_PowerFit(VAR_PowerFit(I), a)
                        End If

                    Case "modified Power"
                        If VAR_ModPowerFit(I).YMax_SI > 1.0E-30 Then
                            a = "PERM_ModPowerFit_" & I
                            .MODPOWERFIT(I) = True
                            Call GENSave_ModPowerFit(VAR_ModPowerFit(I), a)
                        End If

                    ' Both labels share one LET fit, saved under PERM_LETFit_I.
                    Case "LET", "Kr LET"
                        If VAR_LETFit(I).YMax_SI > 1.0E-30 Then
                            a = "PERM_LETFit_" & I
                            .LETFIT(I) = True
                            Call GENSave_LETFit(VAR_LETFit(I), a)
                        End If

                    Case "log(1-X/X)"
                        If VAR_LogXFit(I).a_SI > 1.0E-30 Then
                            a = "PERM_LogXFit_" & I
                            .LOGXFIT(I) = True

                            Call GENSave_LogXFit(VAR_LogXFit(I), a)
                        End If

                    Case "bi-exponential"
                        ' The bi-exponential fit is saved only when Yinf_SI and Yo_SI differ by
                        ' more than 1e-30; equal values, including both 0, skip it.
                        If Abs(VAR_BiExpFit(I).Yinf_SI - VAR_BiExpFit(I).Yo_SI) > 1.0E-30 Then
                            a = "PERM_BiExpFit_" & I
                            .BIEXPFIT(I) = True
                            Call GENSave_BiExpFit(VAR_BiExpFit(I), a)
                        End If

                    Case "biExp multi-step"
                        If VAR_BiExp_Multi(I).Nb_Steps > 0 Then
                            a = "PERM_BiExp_Multi_" & I
                            .Biexp_multi(I) = True
                            Call GENSave_BiExp_Multi(VAR_BiExp_Multi(I), a)
                        End If
                    Case "parabolic"
                        If Abs(VAR_ParaboleFit(I).a1_SI) > 1.0E-30 Then
                            a = "PERM_ParaboleFit_" & I
                            .PARABOLEFIT(I) = True
                            Call GENSave_ParaboleFit(VAR_ParaboleFit(I), a)
                        End If

                    Case "log(X^Beta)"

                        ' Size is reused as the sum of the three values, and the fit is saved only
                        ' when that sum exceeds 1e-30. For example, 1e5 + 0 + 0 is saved, while
                        ' all zeros is not.
                        Size = VAR_LogBetaFit(I).Po_SI + VAR_LogBetaFit(I).PoSmax_SI + VAR_LogBetaFit(I).PoSmin_SI
                        If Size > 1.0E-30 Then
                            a = "PERM_LogbetaFit_" & I
                            .LogbetaFit(I) = True
                            Call GENSave_LogBetaFit(VAR_LogBetaFit(I), a)
                        End If

                    ' Same kind of test on the sum of four coefficients: a = 0, b = 0, c = 0.5 and
                    ' Alpha = 0 give 0.5, so the fit is saved.
                    Case "modified hyperbolic"
                        If VAR_HyperbolicFit(I).a_SI + VAR_HyperbolicFit(I).b_SI + VAR_HyperbolicFit(I).c_SI + VAR_HyperbolicFit(I).Alpha_SI > 1.0E-30 Then
                            a = "PERM_HyperbolicFit_" & I
                            .HyperbolicFit(I) = True
                            Call GENSave_HyperbolicFit(VAR_HyperbolicFit(I), a)
                        End If

                End Select

NextI:
            Next I
        End With

        ' Annotations are written once, after every index, and only when at least one exists.
        If Anot.Nb > 0 Then
            Call GENSave_GraphAnnotation(Anot, "Anot")
        End If

        Exit Sub

' No Resume is used, so after any error the method ends here and the sections already written stay
' in the file. Error 53 is the runtime's file-not-found code and 13 its type-mismatch code.
EH:
        Select Case Err.Number
            ' Error 32755 ends the save with no message.
            Case 32755
            Case 53
                MsgBox("impossible to save file: " & GEN_Info.NomProjetShort)
            Case 13
                MsgBox("file is not a QUARIDOR file ")
            Case Else
                MsgBox("cannot save file: " & GEN_Info.NomProjetShort)
        End Select


    End Sub
    ''' <summary>
    ''' Builds the text export in two parts: eleven header blocks of fixed heights, then data
    ''' columns for a category-dependent list of graph indices, which are printed to file number 1.
    ''' Errors are ignored and execution continues at the next line, so a failing step leaves its
    ''' part empty or partial instead of stopping the export.
    ''' </summary>
    Public Sub PERMSaveAscii()

        On Error Resume Next

        Dim ligne As String
        Dim Separator As String = " "

        Dim Ascii(), Ascii_Temp() As Ascii_Param
        Dim K As Integer

        Dim tabIndice() As Integer
        Dim WhichData As String

        J = 1
        Do
            ' Ascii grows to index J on each pass, and slot 0 is never filled. Each block starts
            ' with two lines, ligne(0) and ligne(1), before its fill routine runs. Blocks 6, 7, 10
            ' and 11 have no fill routine, and block 4 is filled only for USS.
            ReDim Preserve Ascii(J)
            With Ascii(J)
                ReDim .ligne(1)
                Select Case J
                    Case 1
                        Call GENSaveAscii_Info(.ligne)
                    Case 2
                        Call GENSaveAscii_Sample(.ligne, False)
                    Case 3
                        Call GENSaveAscii_Fluid(PermFluid, .ligne)
                    Case 4
                        If GEN_Info.SousCategorie = "USS" Then Call PERMSaveAscii_Simulation(.ligne)
                    Case 5
                        Call PERMSaveAscii_Experiment(.ligne)
                    Case 8
                        Call PERMSaveAscii_Results(.ligne)
                    Case 9
                        Call PERMSaveAscii_Klinkenberg(.ligne)

                End Select

                ' Blocks are then sized to a common height per group: 2–4 get 11 lines, 5–7 get 14
                ' and 8–10 get 10, while blocks 1 and 11 keep their size. ReDim Preserve keeps the
                ' existing lines and drops any beyond the new bound.
                Select Case J
                    Case 2 To 4
                        I = 10
                        ReDim Preserve .ligne(I)
                    Case 5 To 7
                        I = 13
                        ReDim Preserve .ligne(I)
                    Case 8 To 10
                        I = 9
                        ReDim Preserve .ligne(I)
                End Select
            End With
            J = J + 1
        Loop Until J > 11
        ' Block sizing and writing run once, after all eleven blocks exist.
        Call GENAscii_Bloc_Size(Ascii)
        Call GENSaveAscii_Blocs_Infos(Ascii, 2, 10, 3, 1, Separator)


        ' Ascii_Temp holds the data part: slot 1 is rebuilt for each graph index, and slot 0
        ' receives it at the end of each pass.
        ReDim Ascii_Temp(1)
        ' tabIndice lists the graph indices to export, starting at position 1. Position 0 is
        ' unused, which is why the loop below stops at Length - 1.
        Select Case GEN_Info.Categorie
            Case "permeability"
                ' USS permeability exports indices 7, 8 and 14.
                If GEN_Info.SousCategorie = "USS" Then
                    ReDim tabIndice(3)
                    For I = 1 To 2
                        tabIndice(I) = I + 6
                    Next I
                    I = 3
                    tabIndice(I) = 14
                Else

                    ' Other permeability exports five indices: 1 for a liquid or 2 for a gas, then
                    ' 3, 4, 5 and 6. A gas therefore gives 2, 3, 4, 5, 6.
                    ReDim tabIndice(5)
                    Select Case PermFluid.Type_Fluid
                        Case "liquid"
                            tabIndice(1) = 1
                        Case "gas"
                            tabIndice(1) = 2
                    End Select
                    For I = 2 To 5
                        tabIndice(I) = I + 1
                    Next I
                End If


            ' Darcypress exports indices 7 and 8.
            Case "darcypress"
                ReDim tabIndice(2)
                For I = 1 To 2
                    tabIndice(I) = I + 6
                Next I

        End Select

        ' Column header labels, tab-separated with a trailing tab, passed to GEN_Data_To_AsciiVar
        ' for each index.
        WhichData = "data" & VB.vbTab & "edit" & VB.vbTab & "analytical" & VB.vbTab & "simulation" & VB.vbTab

        For K = 1 To tabIndice.Length - 1
            Indice = tabIndice(K)
            With Ascii_Temp(1)
                ReDim .ligne(1)
                ' Graph data is recomputed before export by the routine matching the index: 5 and
                ' 6 have their own, 7, 8 and 14 use the USS one, and all others use the general XY
                ' one.
                Select Case Indice
                    Case 5
                        Call PERM_Calcul_GraphData_YvsY_XY()
                    Case 6
                        Call PERM_Calcul_GraphData_Klinkenberg_XY()
                    Case 7, 8, 14
                        Call PERM_Calcul_GraphData_USS_XY()
                    Case Else
                        Call PERM_Calcul_GraphData_XY()
                End Select

                ' Raw data is rebuilt with the XY graph settings, then the columns for this index
                ' are put into slot 1 together with their row and column counts.
                Call GEN_Calcul_GraphData_RawData(VAR_InfoGraph_XY(Indice))
                Call GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, WhichData, VAR_GraphData(Indice))
                With VAR_InfoGraph_XY(Indice)
                    ' When the XY graph and the edit-points graph use different units, raw data is
                    ' rebuilt with the edit-points settings. This runs after the columns for this
                    ' index were already taken.
                    If .UnitX <> VAR_InfoGraph_EditPoints(Indice).UnitX Or .UnitY <> VAR_InfoGraph_EditPoints(Indice).UnitY Then Call GEN_Calcul_GraphData_RawData(VAR_InfoGraph_EditPoints(Indice))
                End With
                ' After GEN_Contat_Ascii_Param works on both slots, slot 1 is stored in slot 0,
                ' ready for the next index.
                Call GEN_Contat_Ascii_Param(Ascii_Temp)
                Ascii_Temp(0) = Ascii_Temp(1)
            End With
        Next K
        With Ascii_Temp(1)
            ' In header row 2, an empty field between two tabs gets a space. Replace works left to
            ' right without overlap, so "a<tab><tab>b" becomes "a<tab> <tab>b", but three tabs in
            ' a row still keep one empty field.
            .ligne(2) = VB.Replace(.ligne(2), VB.vbTab & VB.vbTab, VB.vbTab & Separator & VB.vbTab)
            ligne = Join(.ligne, VB.vbNewLine)
            ' After the lines are joined, any line starting with a tab gets a leading space, so an
            ' empty first column holds the separator instead of nothing.
            ligne = VB.Replace(ligne, VB.vbNewLine & VB.vbTab, VB.vbNewLine & Separator & VB.vbTab)
        End With
        ' PrintLine writes the whole data part with a line end to file number 1, which must
        ' already be open for output.
        PrintLine(1, ligne)


    End Sub

    ''' <summary>
    ''' Writes every field of Permeability_USS, one line each in the order of Permeability_USS_def,
    ''' under the section "PERM_Permeability_USS" that PERMOpen_Permeability_USS reads.
    ''' </summary>
    Private Sub PERMsave_Permeability_USS()

        ' balise is not declared here, so it keeps this section name after the method returns. The
        ' section header is one loWriteLine call with the bare section name as its key.
        balise = "PERM_Permeability_USS"
        Call loWriteLine(1, balise, c, c)

        ' Values are written as they stand: the _SI, _F and _U variants of a quantity are each
        ' saved, and nothing here converts between them or checks them. Keys take the form
        ' PERM_Permeability_USS.Duration_SI.
        With PERM_Misc.Permeability_USS
            ' Array fields go through PERMsave_USS_Array, while scalars go straight to loWriteLine
            ' with c in the last field.
            PERMsave_USS_Array(balise & ".Type_Pressure", .Type_Pressure)
            PERMsave_USS_Array(balise & ".Pressure_SI", .Pressure_SI)
            PERMsave_USS_Array(balise & ".Pressure_F", .Pressure_F)
            PERMsave_USS_Array(balise & ".Pressure_U", .Pressure_U)
            Call loWriteLine(1, balise & ".Duration_From_Files", .Duration_From_Files, c)
            Call loWriteLine(1, balise & ".Duration_SI", .Duration_SI, c)
            Call loWriteLine(1, balise & ".Duration_F", .Duration_F, c)
            Call loWriteLine(1, balise & ".Duration_U", .Duration_U, c)
            PERMsave_USS_Array(balise & ".P_Impose", .P_Impose)
            Call loWriteLine(1, balise & ".Pinit_In_Adim", .Pinit_In_Adim, c)
            Call loWriteLine(1, balise & ".Pinit_Out_Adim", .Pinit_Out_Adim, c)
            PERMsave_USS_Array(balise & ".P_Fit", .P_Fit)
            Call loWriteLine(1, balise & ".P_input", .P_input, c)
            Call loWriteLine(1, balise & ".P_Init_Sample", .P_Init_Sample, c)
            Call loWriteLine(1, balise & ".K_In", .K_In, c)
            Call loWriteLine(1, balise & ".K_Out", .K_Out, c)
            PERMsave_USS_Array(balise & ".Dead_Volume_SI", .Dead_Volume_SI)
            PERMsave_USS_Array(balise & ".Dead_Volume_U", .Dead_Volume_U)
            PERMsave_USS_Array(balise & ".Dead_Volume_F", .Dead_Volume_F)
            PERMsave_USS_Array(balise & ".Dead_Volume_Auto", .Dead_Volume_Auto)
            PERMsave_USS_Array(balise & ".Vol_Saved_SI", .Vol_Saved_SI)
            PERMsave_USS_Array(balise & ".Vol_Saved_F", .Vol_Saved_F)
            PERMsave_USS_Array(balise & ".Vol_Saved_U", .Vol_Saved_U)
            PERMsave_USS_Array(balise & ".Vol_Index", .Vol_Index)
            PERMsave_USS_Array(balise & ".Vol_USS_SI", .Vol_USS_SI)
            PERMsave_USS_Array(balise & ".Vol_USS_U", .Vol_USS_U)
            PERMsave_USS_Array(balise & ".Vol_USS_F", .Vol_USS_F)
            Call loWriteLine(1, balise & ".Result_NbPoints", .Result_NbPoints, c)
            PERMsave_USS_Array(balise & ".Result_Pressure", .Result_Pressure)
            PERMsave_USS_Array(balise & ".Result_Masse_Sample", .Result_Masse_Sample)
            Call loWriteLine(1, balise & ".Fritte_Diameter_SI", .Fritte_Diameter_SI, c)
            Call loWriteLine(1, balise & ".Fritte_Diameter_F", .Fritte_Diameter_F, c)
            Call loWriteLine(1, balise & ".Fritte_Diameter_U", .Fritte_Diameter_U, c)
            Call loWriteLine(1, balise & ".Fritte_Length_SI", .Fritte_Length_SI, c)
            Call loWriteLine(1, balise & ".Fritte_Length_F", .Fritte_Length_F, c)
            Call loWriteLine(1, balise & ".Fritte_Length_U", .Fritte_Length_U, c)
            Call loWriteLine(1, balise & ".Fritte_Perm_SI", .Fritte_Perm_SI, c)
            Call loWriteLine(1, balise & ".Fritte_Perm_F", .Fritte_Perm_F, c)
            Call loWriteLine(1, balise & ".Fritte_Perm_U", .Fritte_Perm_U, c)
            Call loWriteLine(1, balise & ".Fritte_Perm_Corr_SI", .Fritte_Perm_Corr_SI, c)
            PERMsave_USS_Array(balise & ".Result_Time", .Result_Time)
            PERMsave_USS_Array(balise & ".Result_vs_Time", .Result_vs_Time)
            PERMsave_USS_Array(balise & ".Result_PressProf", .Result_PressProf)
            PERMsave_USS_Array(balise & ".Result_Length", .Result_Length)
            Call loWriteLine(1, balise & ".Analytical_USS_Npts", .Analytical_USS_Npts, c)
            PERMsave_USS_Array(balise & ".Analytical_USS_P", .Analytical_USS_P)
            PERMsave_USS_Array(balise & ".Optimized_NbPoints", .Optimized_NbPoints)
            PERMsave_USS_Array(balise & ".Optimized_Pressure", .Optimized_Pressure)
            PERMsave_USS_Array(balise & ".Optimized_Time", .Optimized_Time)
            Call loWriteLine(1, balise & ".NbPoints_Opt_Tot", .NbPoints_Opt_Tot, c)
            PERMsave_USS_Array(balise & ".Adim_Vol", .Adim_Vol)
            Call loWriteLine(1, balise & ".Adim_Visco", .Adim_Visco, c)
            Call loWriteLine(1, balise & ".Adim_Perm", .Adim_Perm, c)
            PERMsave_USS_Array(balise & ".Adim_Perm_Sim", .Adim_Perm_Sim)
            Call loWriteLine(1, balise & ".Adim_Beta", .Adim_Beta, c)
            Call loWriteLine(1, balise & ".Adim_b", .Adim_b, c)
            Call loWriteLine(1, balise & ".Adim_c", .Adim_c, c)
            PERMsave_USS_Array(balise & ".Adim_Density", .Adim_Density)
            PERMsave_USS_Array(balise & ".Adim_Compr", .Adim_Compr)
            PERMsave_USS_Array(balise & ".Phi", .Phi)
            Call loWriteLine(1, balise & ".Length_Ref", .Length_Ref, c)
            Call loWriteLine(1, balise & ".P_ref", .P_ref, c)
            Call loWriteLine(1, balise & ".Tps_Ref", .Tps_Ref, c)
            Call loWriteLine(1, balise & ".Density_Ref", .Density_Ref, c)
            PERMsave_USS_Array(balise & ".P_Prem_Passage_Prof", .P_Prem_Passage_Prof)
            PERMsave_USS_Array(balise & ".P_Prof", .P_Prof)
            PERMsave_USS_Array(balise & ".P_ProfOld", .P_ProfOld)
            Call loWriteLine(1, balise & ".P_Prof_NbPts", .P_Prof_NbPts, c)
            Call loWriteLine(1, balise & ".NbPoints_Sim", .NbPoints_Sim, c)
            Call loWriteLine(1, balise & ".Nb_Maille", .Nb_Maille, c)
            Call loWriteLine(1, balise & ".Temps_Courant_Simul", .Temps_Courant_Simul, c)
            Call loWriteLine(1, balise & ".Itime", .Itime, c)
            Call loWriteLine(1, balise & ".MaxIter", .MaxIter, c)
            Call loWriteLine(1, balise & ".Opt_Gradient", .Opt_Gradient, c)
            PERMsave_USS_Array(balise & ".X_Init", .X_Init)
            Call loWriteLine(1, balise & ".Det_min", .Det_min, c)
            Call loWriteLine(1, balise & ".I_Det_min", .I_Det_min, c)
            PERMsave_USS_Array(balise & ".USS_Dx", .USS_Dx)
            Call loWriteLine(1, balise & ".USS_Dt", .USS_Dt, c)
            Call loWriteLine(1, balise & ".Accuracy", .Accuracy, c)
            Call loWriteLine(1, balise & ".Accuracy_F", .Accuracy_F, c)
            Call loWriteLine(1, balise & ".Error_Pin", .Error_Pin, c)
            Call loWriteLine(1, balise & ".Error_Pout", .Error_Pout, c)
            Call loWriteLine(1, balise & ".Error_Pin_Pout", .Error_Pin_Pout, c)
            Call loWriteLine(1, balise & ".Error_Totale", .Error_Totale, c)
            Call loWriteLine(1, balise & ".Error_Totale_F", .Error_Totale_F, c)
            Call loWriteLine(1, balise & ".Precision", .Precision, c)
            Call loWriteLine(1, balise & ".Precision_F", .Precision_F, c)
            Call loWriteLine(1, balise & ".PremierPassage", .PremierPassage, c)
            Call loWriteLine(1, balise & ".PremierSimPassage", .PremierSimPassage, c)
            Call loWriteLine(1, balise & ".Flag_USS_contraintes", .Flag_USS_contraintes, c)
            Call loWriteLine(1, balise & ".FitOnData", .FitOnData, c)
            PERMsave_USS_Array(balise & ".Borne_Cout_SI", .Borne_Cout_SI)
            PERMsave_USS_Array(balise & ".Borne_Cout_F", .Borne_Cout_F)
            Call loWriteLine(1, balise & ".Borne_Cout_U", .Borne_Cout_U, c)
            Call loWriteLine(1, balise & ".Borne_Cout_Active", .Borne_Cout_Active, c)
            Call loWriteLine(1, balise & ".Param_Limit", .Param_Limit, c)
            Call loWriteLine(1, balise & ".Param_Limit_F", .Param_Limit_F, c)
            PERMsave_USS_Array(balise & ".BoundsActivated", .BoundsActivated)
            PERMsave_USS_Array(balise & ".LowerBounds_SI", .LowerBounds_SI)
            PERMsave_USS_Array(balise & ".LowerBounds_F", .LowerBounds_F)
            PERMsave_USS_Array(balise & ".UpperBounds_SI", .UpperBounds_SI)
            PERMsave_USS_Array(balise & ".UpperBounds_F", .UpperBounds_F)
            Call loWriteLine(1, balise & ".NbPoints_Sim_Tot", .NbPoints_Sim_Tot, c)
            Call loWriteLine(1, balise & ".Estimated_Reynolds", .Estimated_Reynolds, c)
            Call loWriteLine(1, balise & ".Estimated_Reynolds_F", .Estimated_Reynolds_F, c)
            Call loWriteLine(1, balise & ".UniformGrid", .UniformGrid, c)
            Call loWriteLine(1, balise & ".GridBase", .GridBase, c)
            Call loWriteLine(1, balise & ".GridBase_F", .GridBase_F, c)
            PERMsave_USS_Array(balise & ".ComprV_SI", .ComprV_SI)
            PERMsave_USS_Array(balise & ".ComprV_U", .ComprV_U)
            PERMsave_USS_Array(balise & ".ComprV_F", .ComprV_F)
            PERMsave_USS_Array(balise & ".Adim_ComprV", .Adim_ComprV)
            Call loWriteLine(1, balise & ".ComprCell_SI", .ComprCell_SI, c)
            Call loWriteLine(1, balise & ".ComprCell_U", .ComprCell_U, c)
            Call loWriteLine(1, balise & ".ComprCell_F", .ComprCell_F, c)
            Call loWriteLine(1, balise & ".Adim_ComprCell", .Adim_ComprCell, c)
            Call loWriteLine(1, balise & ".Phi_SI", .Phi_SI, c)
            Call loWriteLine(1, balise & ".Phi_Initial_SI", .Phi_Initial_SI, c)
            Call loWriteLine(1, balise & ".Phi_Initial_F", .Phi_Initial_F, c)
            Call loWriteLine(1, balise & ".Phi_Final_SI", .Phi_Final_SI, c)
            Call loWriteLine(1, balise & ".Phi_Final_F", .Phi_Final_F, c)
            Call loWriteLine(1, balise & ".Phi_U", .Phi_U, c)
            Call loWriteLine(1, balise & ".Phi_Fit", .Phi_Fit, c)
            Call loWriteLine(1, balise & ".Manip_Temps_Init_SI", .Manip_Temps_Init_SI, c)
            Call loWriteLine(1, balise & ".Manip_Temps_Init_F", .Manip_Temps_Init_F, c)
            Call loWriteLine(1, balise & ".Manip_Temps_Final_SI", .Manip_Temps_Final_SI, c)
            Call loWriteLine(1, balise & ".Manip_Temps_Final_F", .Manip_Temps_Final_F, c)
            Call loWriteLine(1, balise & ".Manip_Temps_U", .Manip_Temps_U, c)
            PERMsave_USS_Array(balise & ".Manip_P_OffSet_SI", .Manip_P_OffSet_SI)
            PERMsave_USS_Array(balise & ".Manip_P_OffSet_F", .Manip_P_OffSet_F)
            PERMsave_USS_Array(balise & ".Manip_P_OffSet_U", .Manip_P_OffSet_U)
            PERMsave_USS_Array(balise & ".Manip_P_OffSet_Auto", .Manip_P_OffSet_Auto)
            PERMsave_USS_Array(balise & ".Manip_P_Moy_SI", .Manip_P_Moy_SI)
            PERMsave_USS_Array(balise & ".Manip_P_Moy_F", .Manip_P_Moy_F)
            PERMsave_USS_Array(balise & ".Manip_P_Moy_U", .Manip_P_Moy_U)
            Call loWriteLine(1, balise & ".Manip_P_Moy_NbPts", .Manip_P_Moy_NbPts, c)
            Call loWriteLine(1, balise & ".Manip_Atm_Corr", .Manip_Atm_Corr, c)
            Call loWriteLine(1, balise & ".Manip_Auto_Interval", .Manip_Auto_Interval, c)
            Call loWriteLine(1, balise & ".Manip_Auto_DP_index", .Manip_Auto_DP_index, c)
            Call loWriteLine(1, balise & ".Manip_Auto_DP_SI", .Manip_Auto_DP_SI, c)
            Call loWriteLine(1, balise & ".Manip_Auto_DP_F", .Manip_Auto_DP_F, c)
            Call loWriteLine(1, balise & ".Manip_Auto_DP_U", .Manip_Auto_DP_U, c)
            Call loWriteLine(1, balise & ".Manip_Average", .Manip_Average, c)
            Call loWriteLine(1, balise & ".Manip_Average_Tmax_U", .Manip_Average_Tmax_U, c)
            PERMsave_USS_Array(balise & ".Manip_Average_Nb", .Manip_Average_Nb)
            PERMsave_USS_Array(balise & ".Manip_Average_Tmax", .Manip_Average_Tmax)
            PERMsave_USS_Array(balise & ".Manip_Average_F", .Manip_Average_F)
            Call loWriteLine(1, balise & ".Manip_Time_Shift_SI", .Manip_Time_Shift_SI, c)
            Call loWriteLine(1, balise & ".Manip_Time_Shift_F", .Manip_Time_Shift_F, c)
            Call loWriteLine(1, balise & ".Manip_Time_Shift_U", .Manip_Time_Shift_U, c)
            Call loWriteLine(1, balise & ".Manip_Coeff_Atm_F", .Manip_Coeff_Atm_F, c)
            Call loWriteLine(1, balise & ".Manip_Coeff_Atm_SI", .Manip_Coeff_Atm_SI, c)
        End With

    End Sub

    ''' <summary>
    ''' Writes one array of Permeability_USS. A string array gets one key per element, Key_i or
    ''' Key_i_j, as the Tubing_Diameter_SI_i keys do; any other array goes on one line, its values
    ''' separated by spaces and its upper bounds in the third field. An unset array writes nothing.
    ''' </summary>
    Private Sub PERMsave_USS_Array(ByVal Key As String, ByVal X As Array)
        Dim i, j As Integer
        If X Is Nothing Then Exit Sub

        ' Rank 1 and rank 2 string arrays take the keyed path; a string array of rank 3 falls
        ' through to the one-line path below.
        If TypeOf X Is String() OrElse TypeOf X Is String(,) Then
            For i = 0 To X.GetUpperBound(0)
                If X.Rank = 1 Then Call loWriteLine(1, Key & "_" & i, X.GetValue(i), c)
                ' For a rank 1 array the inner loop runs from 0 to -1 and does nothing. For
                ' String(1, 2) the keys are Key_0_0, Key_0_1, Key_0_2, Key_1_0, Key_1_1 and
                ' Key_1_2, six lines in all. An empty rank 1 array has upper bound -1 and writes
                ' no key.
                For j = 0 To If(X.Rank = 2, X.GetUpperBound(1), -1)
                    Call loWriteLine(1, Key & "_" & i & "_" & j, X.GetValue(i, j), c)
                Next j
            Next i
            Exit Sub
        End If

        Dim V As New List(Of String), U As New List(Of String)
        ' For Each walks a multi-dimensional array with the last index changing fastest, so a
        ' Double(1, 1) is written in the order (0,0) (0,1) (1,0) (1,1).
        For Each o As Object In X
            ' Invariant culture keeps a dot as the decimal separator on any locale, so 1.5 is
            ' written as "1.5", not "1,5".
            V.Add(Convert.ToString(o, Globalization.CultureInfo.InvariantCulture))
        Next
        ' The upper bound of each dimension is written, space-separated. Double(2) holding 1.5, 2
        ' and 3 gives the value "1.5 2 3" and the bounds "2"; Double(1, 2) gives the bounds "1 2".
        For i = 0 To X.Rank - 1
            U.Add(CStr(X.GetUpperBound(i)))
        Next i
        Call loWriteLine(1, Key, Join(V.ToArray, " "), Join(U.ToArray, " "))
    End Sub

End Module
