Option Compare Text

Partial Module GEN_OpenSave

    Private Header As String
    Private Texte As String
    Private Data As String

    '********************************************************************************
    ' Routine:      GENSave_FlagOpenSave
    '********************************************************************************
    Public Sub GENSave_FlagOpenSave()

        Dim I As Short
        Dim Cpt As Integer

        ' The module fields are shared between the save routines, so each routine clears them
        ' before use. Texte then fills the unused fields of each line.
        Header = Nothing
        Data = Nothing
        Texte = Nothing

        Balise = "GEN_FlagOpenSave"

        ' Cpt is set to 1 before every call, so no value carried over from an earlier write
        ' affects the next line.
        Cpt = 1 : loWriteLine(Cpt, Balise, Texte, Texte)

        ' The layout is positional: each block is a count line followed by exactly that many
        ' values, for indices 1 to GEN_IndexMax. Index 0 is never written. Block order and counts
        ' must stay in step with whatever reads them back. With GEN_IndexMax = 3 this makes 1 + 22
        ' × (1 + 3) = 89 loWriteLine calls.
        With GEN_FlagOpenSave
            Cpt = 1 : loWriteLine(Cpt, Balise & ".DataPoints_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .Datapoints(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".DataPoints_Added_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .Datapoints_Added(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".EditPoints_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .EditPoints(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".InfoGraph_XY_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .InfoGraph_XY(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".InfoProperties_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .InfoProperties(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".DisplayGraph_XY_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .DisplayGraph_XY(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".InfoGraph_EditPoints_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .InfoGraph_EditPoints(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".DisplayGraph_EditPoints_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .DisplayGraph_EditPoints(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".SplinesFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .SplinesFit(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".SplinesFit_Linear_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .SplinesFit_Linear(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".SplinesInterpol_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                ' These flags are the ones GENSave_Fit sets, so they are current only if
                ' GENSave_Fit has run before this.
                Cpt = 1 : loWriteLine(Cpt, .SplinesInterpol(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".PowerFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .POWERFIT(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".ModPowerFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .MODPOWERFIT(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".LETFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .LETFIT(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".PcLETFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .PcLETFIT(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".LogXFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .LOGXFIT(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".LogBetaFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .LogbetaFit(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".biExpFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .BIEXPFIT(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".biExp_Multi_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .Biexp_multi(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".ParaboleFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .PARABOLEFIT(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".Splines_Multi_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .Splines_Multi(I), Texte, Texte)
            Next I
            Cpt = 1 : loWriteLine(Cpt, Balise & ".HyperbolicFit", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                Cpt = 1 : loWriteLine(Cpt, .HyperbolicFit(I), Texte, Texte)
            Next I
        End With

    End Sub

    ''' <summary>
    ''' Within this routine the parameter balise hides the module field Balise, because Visual Basic
    ''' names ignore case. Nothing is written when NbPoints is 0, not even the tag line. For
    ''' example, 5 points give 1 + 2 + 12 + 1 + 5 = 21 calls, or 15 when doNotSaveData is True.
    ''' </summary>
    Public Sub GENSave_EditPoints(ByRef EditPoints As GEN_Definitions.EditPoints, _
                                    ByRef balise As String, _
                        Optional ByRef doNotSaveData As Boolean = False _
                        )

        Dim I As Short
        Dim Cpt As Integer

        Header = Nothing
        Data = Nothing
        Texte = Nothing

        '2-Sauvegarde des numeros des points selectionnes:
        If EditPoints.NbPoints = 0 Then
        Else
            Cpt = 1 : loWriteLine(Cpt, balise, Texte, Texte)
            Cpt = 1 : loWriteLine(Cpt, balise & ".FirstPoint_Nb", EditPoints.FirstPoint_Nb, Texte)
            Cpt = 1 : loWriteLine(Cpt, balise & ".LastPoint_Nb", EditPoints.LastPoint_Nb, Texte)

            Cpt = 1 : loWriteLine(Cpt, balise & ".LowerX_Type", EditPoints.LowerX_Type, Texte)
            Cpt = 1 : loWriteLine(Cpt, balise & ".LowerX_Values_SI", EditPoints.LowerX_Values_SI, Texte)
            Cpt = 1 : loWriteLine(Cpt, balise & ".LowerX_value_F", EditPoints.LowerX_Value_F, Texte)
            Cpt = 1 : loWriteLine(Cpt, balise & ".LowerY_Type", EditPoints.LowerY_Type, Texte)
            Cpt = 1 : loWriteLine(Cpt, balise & ".LowerY_Values_SI", EditPoints.LowerY_Values_SI, Texte)
            Cpt = 1 : loWriteLine(Cpt, balise & ".LowerY_Value_F", EditPoints.LowerY_Value_F, Texte)

            Cpt = 1 : loWriteLine(Cpt, balise & ".LargerX_Type", EditPoints.LargerX_Type, Texte)
            Cpt = 1 : loWriteLine(Cpt, balise & ".LargerX_Values_SI", EditPoints.LargerX_Values_SI, Texte)
            Cpt = 1 : loWriteLine(Cpt, balise & ".LargerX_value_F", EditPoints.LargerX_Value_F, Texte)
            Cpt = 1 : loWriteLine(Cpt, balise & ".LargerY_Type", EditPoints.LargerY_Type, Texte)
            Cpt = 1 : loWriteLine(Cpt, balise & ".LargerY_Values_SI", EditPoints.LargerY_Values_SI, Texte)
            Cpt = 1 : loWriteLine(Cpt, balise & ".LargerY_Value_F", EditPoints.LargerY_Value_F, Texte)
            ' With doNotSaveData set, only the selection bounds are kept. The point count and
            ' values are left out.
            If Not doNotSaveData Then
                Cpt = 1 : loWriteLine(Cpt, balise & ".NbPoints", EditPoints.NbPoints, Texte)

                If EditPoints.NbPoints > 0 Then
                    For I = 1 To EditPoints.NbPoints
                        ' Each point goes on one line, with its three Values_SI components in the
                        ' three fields.
                        Cpt = 1 : loWriteLine(Cpt, EditPoints.Values_SI(1, I), EditPoints.Values_SI(2, I), EditPoints.Values_SI(3, I))
                    Next
                End If
            End If
        End If
    End Sub

#Region "FitSave"
    Public Sub GENSave_Fit()

        Dim I As Short

        With GEN_FlagOpenSave
            For I = 1 To GEN_IndexMax
                .SplinesInterpol(I) = False
                ' Option Compare Text makes these Case matches case-insensitive. Every curve is
                ' reset to False first, so a curve that stopped using interpolation does not keep
                ' an old True.
                Select Case VAR_InfoProperties(I).Analytical_Type

                    Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                        ' Fewer than two nodes leaves the flag False even for an interpolation
                        ' type.
                        If VAR_SplinesInterpol(I).NbNoeuds >= 2 Then .SplinesInterpol(I) = True
                End Select
            Next I

        End With

    End Sub

#End Region

End Module
