' Writes the program's save-state flags and edit-point settings through loWriteLine as tagged
' entries, and refreshes the spline-interpolation flags before they are saved. Each save routine
' clears the shared Header, Data and Texte fields first, then emits a tag line followed by value
' lines, with Texte, left Nothing, filling the unused argument slots. GENSave_Fit only sets
' GEN_FlagOpenSave.SplinesInterpol, which GENSave_FlagOpenSave later writes, so it has to run
' first for the saved flags to match the current fits. Option Compare Text makes the string
' matches in Select Case ignore case.
Option Compare Text

Partial Module GEN_OpenSave

    ''' <summary>
    ''' Shared scratch strings for the save routines; each save routine resets all three to Nothing
    ''' before writing, so no value from an earlier save reaches the next one.
    ''' </summary>
    Private Header As String
    Private Texte As String
    Private Data As String

    '********************************************************************************
    ' Routine:      GENSave_FlagOpenSave
    '********************************************************************************
    Public Sub GENSave_FlagOpenSave()

        Dim I As Short
        Dim NumFichier As Integer

        ' Writes one count-prefixed block per flag array of GEN_FlagOpenSave, in a fixed order
        ' that sets the layout of this section. Every count is GEN_IndexMax, not a size taken from
        ' the array, so with GEN_IndexMax = 3 the section takes 1 header call plus 22 blocks of 4
        ' calls, 89 calls in all.
        Header = Nothing
        Data = Nothing
        Texte = Nothing

        ' Balise is module-level state; its value here becomes the prefix of every count tag
        ' written below.
        Balise = "GEN_FlagOpenSave"

        ' NumFichier is set to 1 before every call, so no value carried over from an earlier write
        ' affects the next line.
        NumFichier = 1 : loWriteLine(NumFichier, Balise, Texte, Texte)

        With GEN_FlagOpenSave
            ' Each block is a count entry tagged Balise & name, then one call per flag for indices
            ' 1 to GEN_IndexMax; an index 0 element, if the array has one, is never written.
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".DataPoints_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .Datapoints(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".DataPoints_Added_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .Datapoints_Added(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".EditPoints_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .EditPoints(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".InfoGraph_XY_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .InfoGraph_XY(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".InfoProperties_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .InfoProperties(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".DisplayGraph_XY_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .DisplayGraph_XY(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".InfoGraph_EditPoints_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .InfoGraph_EditPoints(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".DisplayGraph_EditPoints_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .DisplayGraph_EditPoints(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".SplinesFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .SplinesFit(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".SplinesFit_Linear_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .SplinesFit_Linear(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".SplinesInterpol_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .SplinesInterpol(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".PowerFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .POWERFIT(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".ModPowerFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .MODPOWERFIT(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".LETFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .LETFIT(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".PcLETFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .PcLETFIT(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".LogXFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .LOGXFIT(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".LogBetaFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .LogbetaFit(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".biExpFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .BIEXPFIT(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".biExp_Multi_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .Biexp_multi(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".ParaboleFit_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .PARABOLEFIT(I), Texte, Texte)
            Next I
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".Splines_Multi_Nb", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .Splines_Multi(I), Texte, Texte)
            Next I
            ' HyperbolicFit is the last block, so any flag array appended after it lands at the
            ' end of the section.
            NumFichier = 1 : loWriteLine(NumFichier, Balise & ".HyperbolicFit", GEN_IndexMax, Texte)
            For I = 1 To GEN_IndexMax
                NumFichier = 1 : loWriteLine(NumFichier, .HyperbolicFit(I), Texte, Texte)
            Next I
        End With

    End Sub

    ''' <summary>
    ''' Writes one edit-point range under the caller's tag: first and last point numbers, the lower
    ''' and larger X/Y bounds as type, SI value and F value, then optionally the points. A zero
    ''' NbPoints writes nothing, not even the tag line. With NbPoints = 2 and doNotSaveData False it
    ''' makes 15 setting calls, 1 count call and 2 point calls, 18 in all; with doNotSaveData True
    ''' it stops after 15.
    ''' </summary>
    Public Sub GENSave_EditPoints(ByRef EditPoints As GEN_Definitions.EditPoints, _
                                    ByRef balise As String, _
                        Optional ByRef doNotSaveData As Boolean = False _
                        )

        Dim I As Short
        Dim NumFichier As Integer

        Header = Nothing
        Data = Nothing
        Texte = Nothing

        '2-Sauvegarde des numeros des points selectionnes:
        If EditPoints.NbPoints = 0 Then
        Else
            NumFichier = 1 : loWriteLine(NumFichier, balise, Texte, Texte)
            NumFichier = 1 : loWriteLine(NumFichier, balise & ".FirstPoint_Nb", EditPoints.FirstPoint_Nb, Texte)
            NumFichier = 1 : loWriteLine(NumFichier, balise & ".LastPoint_Nb", EditPoints.LastPoint_Nb, Texte)

            NumFichier = 1 : loWriteLine(NumFichier, balise & ".LowerX_Type", EditPoints.LowerX_Type, Texte)
            NumFichier = 1 : loWriteLine(NumFichier, balise & ".LowerX_Values_SI", EditPoints.LowerX_Values_SI, Texte)
            NumFichier = 1 : loWriteLine(NumFichier, balise & ".LowerX_value_F", EditPoints.LowerX_Value_F, Texte)
            NumFichier = 1 : loWriteLine(NumFichier, balise & ".LowerY_Type", EditPoints.LowerY_Type, Texte)
            NumFichier = 1 : loWriteLine(NumFichier, balise & ".LowerY_Values_SI", EditPoints.LowerY_Values_SI, Texte)
            NumFichier = 1 : loWriteLine(NumFichier, balise & ".LowerY_Value_F", EditPoints.LowerY_Value_F, Texte)

            NumFichier = 1 : loWriteLine(NumFichier, balise & ".LargerX_Type", EditPoints.LargerX_Type, Texte)
            NumFichier = 1 : loWriteLine(NumFichier, balise & ".LargerX_Values_SI", EditPoints.LargerX_Values_SI, Texte)
            NumFichier = 1 : loWriteLine(NumFichier, balise & ".LargerX_value_F", EditPoints.LargerX_Value_F, Texte)
            NumFichier = 1 : loWriteLine(NumFichier, balise & ".LargerY_Type", EditPoints.LargerY_Type, Texte)
            NumFichier = 1 : loWriteLine(NumFichier, balise & ".LargerY_Values_SI", EditPoints.LargerY_Values_SI, Texte)
            NumFichier = 1 : loWriteLine(NumFichier, balise & ".LargerY_Value_F", EditPoints.LargerY_Value_F, Texte)
            ' doNotSaveData keeps the bounds but drops the count and the point values, so what
            ' follows the settings depends on this flag.
            If Not doNotSaveData Then
                NumFichier = 1 : loWriteLine(NumFichier, balise & ".NbPoints", EditPoints.NbPoints, Texte)

                ' A negative NbPoints passes the zero test above but fails this one, so only the
                ' count is written, with no points after it.
                If EditPoints.NbPoints > 0 Then
                    For I = 1 To EditPoints.NbPoints
                        NumFichier = 1 : loWriteLine(NumFichier, EditPoints.Values_SI(1, I), EditPoints.Values_SI(2, I), EditPoints.Values_SI(3, I))
                    Next
                End If
            End If
        End If
    End Sub

#Region "FitSave"
    ''' <summary>
    ''' Recomputes the SplinesInterpol flags from the current analysis state and writes nothing
    ''' itself; every index from 1 to GEN_IndexMax is cleared first, so a True left from an earlier
    ''' run never survives.
    ''' </summary>
    Public Sub GENSave_Fit()

        Dim I As Short

        With GEN_FlagOpenSave
            For I = 1 To GEN_IndexMax
                .SplinesInterpol(I) = False
                Select Case VAR_InfoProperties(I).Analytical_Type

                    ' Option Compare Text makes these matches case-insensitive. A flag turns True
                    ' only for one of these three types with at least two NbNoeuds; for example,
                    ' Akima Interpolation with NbNoeuds = 1 stays False, and any other type stays
                    ' False whatever its NbNoeuds.
                    Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                        If VAR_SplinesInterpol(I).NbNoeuds >= 2 Then .SplinesInterpol(I) = True
                End Select
            Next I

        End With

    End Sub

#End Region

End Module
