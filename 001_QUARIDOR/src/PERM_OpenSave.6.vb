Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Module PERM_OpenSave

    ''' <summary>
    ''' Writes the project blocks in a fixed order, then the per-index blocks. GEN_FlagOpenSave ends
    ''' up marking which per-index blocks were written in this pass.
    ''' </summary>
    Public Sub PERMSave_Save()

        On Error GoTo EH

        Dim I As Short
        Dim a As String

        Call PERMsave_Permeability()
        Call PERMsave_Permeability_USS()
        Call PERMsave_Klinken_Correl()

        Call GENSave_Fluid(PermFluid, "PermFluid")


        ' Option Compare Text makes these string tests and the Select Case labels below
        ' case-insensitive.
        If GEN_Info.Categorie = "darcypress" Then Call DAQSave_DAQ()

        If GEN_Info.Categorie = "darcypress" Then Call DAQSave_LED()

        If GEN_Info.Categorie = "darcypress" Then Call DAQSave_Channel(Channel, "Channel")
       
        Dim Size As Double
        If GEN_Info.Categorie = "darcypress" Then
            Size = 0
            Dim e, f As Short
            e = Channel(1).I_Data_Record
            f = Channel(DAQ.Total_NumberChannels).I_Data_Record
            For I = e To f
                Size = Size + VAR_DataPoints(I).NbPoints
            Next I
            ' The raw channel records run from the first channel's record to the last channel's.
            ' PERMOpen_DarcyPress_RawChannel is called only when they hold points and slots 15 to
            ' 18 together hold none.
            If Size > 0 Then
                If VAR_DataPoints(15).NbPoints + VAR_DataPoints(16).NbPoints + VAR_DataPoints(17).NbPoints + VAR_DataPoints(18).NbPoints <= 0 Then
                    Call PERMOpen_DarcyPress_RawChannel()
                End If
            End If
        End If

        ' Every flag is cleared first, so a flag is true only for a block written in this pass.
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
                            ' For darcypress, slots 15 up to the last channel's display index skip
                            ' the data point blocks and go straight to edit points, graphs,
                            ' properties and fits.
                            Case 15 To Channel(DAQ.Total_NumberChannels).I_Data_Display
                                GoTo EditI
                        End Select
                    Case Else
                        ' USS keeps slots 1 to 18 and other subcategories keep slots 1 to 6.
                        ' Higher slots write nothing.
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


                Select Case VAR_DataPoints(I).NbPoints
                    Case 0
                    ' A negative count enters this branch but writes no data points. The added
                    ' points are still checked on their own.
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

EditI:
                If VAR_EditPoints(I).NbPoints > 0 Then
                    a = "PERM_EditPoints_" & I
                    .EditPoints(I) = True
                    Call GENSave_EditPoints(VAR_EditPoints(I), a, True)
                End If
                ' Graph settings are written only when they differ from the default. Display and
                ' info blocks are always written as a pair.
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


                ' Size is reused here as the X range. For example, a lower value of 0.1 and a
                ' larger value of 0.5 give 0.4, so the block is written; equal bounds skip it.
                Size = VAR_InfoProperties(I).LargerX_Values_SI - VAR_InfoProperties(I).LowerX_Values_SI
                If Size > 1.0E-30 Then
                    a = "PERM_InfoProperties_" & I
                    .InfoProperties(I) = True
                    Call GENSave_InfoProperties(VAR_InfoProperties(I), a)
                End If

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
                        ' Each fit is written only when its key value, or sum of values, exceeds
                        ' 1e-30. An all-zero model counts as not fitted.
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
                        ' Only the gap between Yinf and Yo matters. For example, Yo = Yinf = 2 is
                        ' skipped.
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

                        Size = VAR_LogBetaFit(I).Po_SI + VAR_LogBetaFit(I).PoSmax_SI + VAR_LogBetaFit(I).PoSmin_SI
                        If Size > 1.0E-30 Then
                            a = "PERM_LogbetaFit_" & I
                            .LogbetaFit(I) = True
                            Call GENSave_LogBetaFit(VAR_LogBetaFit(I), a)
                        End If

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

        If Anot.Nb > 0 Then
            Call GENSave_GraphAnnotation(Anot, "Anot")
        End If

        Exit Sub

' Any error skips every block not yet written. Runtime error 53 (file not found) and 13 (type
' mismatch) get their own messages, and 32755 is swallowed silently.
EH:
        Select Case Err.Number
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
    ''' Builds the text report from info blocks 1 to 11 and then one table per graph slot.
    ''' </summary>
    Public Sub PERMSaveAscii()

        ' A failing call is skipped and the export goes on with whatever lines exist.
        On Error Resume Next

        Dim ligne As String
        Dim Separator As String = " "

        Dim Ascii(), Ascii_Temp() As Ascii_Param
        Dim K As Integer

        Dim tabIndice() As Integer
        Dim TempSeparate As String

        J = 1
        Do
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
                        ' Block 4 stays empty unless the subcategory is USS. Blocks 6, 7, 10 and
                        ' 11 get no filler.
                        If GEN_Info.SousCategorie = "USS" Then Call PERMSaveAscii_Simulation(.ligne)
                    Case 5
                        Call PERMSaveAscii_Experiment(.ligne)
                    Case 8
                        Call PERMSaveAscii_Results(.ligne)
                    Case 9
                        Call PERMSaveAscii_Klinkenberg(.ligne)

                End Select

                Select Case J
                    ' Padding gives blocks 2 to 4 eleven lines, blocks 5 to 7 fourteen and blocks
                    ' 8 to 10 ten. ReDim Preserve truncates longer content and adds empty lines to
                    ' shorter content.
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
        Call GENAscii_Bloc_Size(Ascii)
        Call GENSaveAscii_Blocs_Infos(Ascii, 2, 10, 3, 1, Separator)


        ReDim Ascii_Temp(1)
        Select Case GEN_Info.Categorie
            Case "permeability"
                If GEN_Info.SousCategorie = "USS" Then
                    ReDim tabIndice(3)
                    For I = 1 To 2
                        tabIndice(I) = I + 6
                    Next I
                    I = 3
                    tabIndice(I) = 14
                Else

                    ' Element 0 of tabIndice is never used. For a fluid that is neither liquid nor
                    ' gas, element 1 stays 0 and falls to the Case Else calculation.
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


            Case "darcypress"
                ReDim tabIndice(2)
                For I = 1 To 2
                    tabIndice(I) = I + 6
                Next I

        End Select

        TempSeparate = "data" & VB.vbTab & "edit" & VB.vbTab & "analytical" & VB.vbTab & "simulation" & VB.vbTab

        ' tabIndice has no elements for categories other than permeability and darcypress.
        For K = 1 To tabIndice.Length - 1
            Indice = tabIndice(K)
            With Ascii_Temp(1)
                ReDim .ligne(1)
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

                ' Indice picks the calculation above. From here it is the loop position K, so slot
                ' K is exported.
                Indice = K
                Call GEN_Calcul_GraphData_RawData(VAR_InfoGraph_XY(Indice))
                Call GEN_Data_To_AsciiVar(Indice, .AsciiNbRows, .AsciiNbCols, .ligne, TempSeparate, VAR_GraphData(Indice))
                With VAR_InfoGraph_XY(Indice)
                    ' Raw data for edit points is recalculated only when its units differ from the
                    ' XY graph's.
                    If .UnitX <> VAR_InfoGraph_EditPoints(Indice).UnitX Or .UnitY <> VAR_InfoGraph_EditPoints(Indice).UnitY Then Call GEN_Calcul_GraphData_RawData(VAR_InfoGraph_EditPoints(Indice))
                End With
                Call GEN_Contat_Ascii_Param(Ascii_Temp)
                ' Slot 0 keeps the accumulated lines before the next graph is written into slot 1.
                Ascii_Temp(0) = Ascii_Temp(1)
            End With
        Next K
        With Ascii_Temp(1)
            ' A space goes between adjacent tabs on the header line so empty columns stay visible.
            ' For example, "a<tab><tab>b" becomes "a<tab> <tab>b". Replace does not overlap
            ' matches, so three tabs get only one space.
            .ligne(2) = VB.Replace(.ligne(2), VB.vbTab & VB.vbTab, VB.vbTab & Separator & VB.vbTab)
            ligne = Join(.ligne, VB.vbNewLine)
            ' Lines that start with a tab get a leading space for the same reason.
            ligne = VB.Replace(ligne, VB.vbNewLine & VB.vbTab, VB.vbNewLine & Separator & VB.vbTab)
        End With
        ' File number 1 must already be open for output.
        PrintLine(1, ligne)


    End Sub

End Module
