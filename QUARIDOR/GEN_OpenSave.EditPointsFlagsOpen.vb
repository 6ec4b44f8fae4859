' Loads saved state from a tagged data file into memory: the bounds and point table of one curve's
' edit points, and a set of per-index flag arrays held in GEN_FlagOpenSave. GetFile_Balise opens
' the section named by a tag, and GEN_Defaut.Navigation.SuccesGetData reports whether it was
' found. GetData_Balise then reads a scalar stored under "tag.field", and GetNum_balise fills an
' array. GENOpen_Fit reads GEN_FlagOpenSave.SplinesInterpol for indices 1 to GEN_IndexMax, so
' GENOpen_FlagOpenSave must have sized that array before the fits are rebuilt.
Option Compare Text

Partial Module GEN_OpenSave


    ''' <summary>
    ''' Scratch key of the form "tag.field", rebuilt before every read and shared by both loading
    ''' procedures.
    ''' </summary>
    Dim bal_all As String


    ''' <summary>
    ''' Fills one EditPoints structure from the section named by balise. If the section is not found
    ''' it returns at once and leaves EditPoints as it was. The scalar fields are read first, and
    ''' NbPoints is read last because it sizes the point table.
    ''' </summary>
    Public Sub GENOpen_EditPoints(ByRef EditPoints As EditPoints, ByRef balise As String)
        GetFile_Balise(balise)
        If Not GEN_Defaut.Navigation.SuccesGetData Then Exit Sub


        bal_all = balise & ".FirstPoint_Nb"
        GetData_Balise(bal_all, EditPoints.FirstPoint_Nb, Nothing)

        bal_all = balise & ".LastPoint_Nb"
        GetData_Balise(bal_all, EditPoints.LastPoint_Nb, Nothing)

        bal_all = balise & ".LowerX_Type"
        GetData_Balise(bal_all, EditPoints.LowerX_Type, Nothing)

        bal_all = balise & ".LowerX_Values_SI"
        GetData_Balise(bal_all, EditPoints.LowerX_Values_SI, Nothing)

        bal_all = balise & ".LowerX_value_F"
        GetData_Balise(bal_all, EditPoints.LowerX_Value_F, Nothing)

        bal_all = balise & ".LowerY_Type"
        GetData_Balise(bal_all, EditPoints.LowerY_Type, Nothing)

        bal_all = balise & ".LowerY_Values_SI"
        GetData_Balise(bal_all, EditPoints.LowerY_Values_SI, Nothing)

        bal_all = balise & ".LowerY_Value_F"
        GetData_Balise(bal_all, EditPoints.LowerY_Value_F, Nothing)

        bal_all = balise & ".LargerX_Type"
        GetData_Balise(bal_all, EditPoints.LargerX_Type, Nothing)

        bal_all = balise & ".LargerX_Values_SI"
        GetData_Balise(bal_all, EditPoints.LargerX_Values_SI, Nothing)

        bal_all = balise & ".LargerX_value_F"
        GetData_Balise(bal_all, EditPoints.LargerX_Value_F, Nothing)

        bal_all = balise & ".LargerY_Type"
        GetData_Balise(bal_all, EditPoints.LargerY_Type, Nothing)

        bal_all = balise & ".LargerY_Values_SI"
        GetData_Balise(bal_all, EditPoints.LargerY_Values_SI, Nothing)

        bal_all = balise & ".LargerY_Value_F"
        GetData_Balise(bal_all, EditPoints.LargerY_Value_F, Nothing)

        bal_all = balise & ".NbPoints"
        GetData_Balise(bal_all, EditPoints.NbPoints, Nothing)

        ' A numeric value used as a condition is true for any nonzero count, so a zero count skips
        ' the table and leaves Values_SI as it was.
        If EditPoints.NbPoints Then
            ' Bounds are inclusive and start at 0, so NbPoints = 10 gives 4 rows by 11 columns, 44
            ' cells. ReDim without Preserve discards any earlier table.
            ReDim EditPoints.Values_SI(3, EditPoints.NbPoints)
            ' The point data are looked up under the same ".NbPoints" key that held the count. The
            ' last argument is 3 here, where the flag arrays below pass 1.
            GetNum_balise(balise & ".NbPoints", EditPoints.Values_SI, 3)
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the fit for each index from 1 to GEN_IndexMax whose SplinesInterpol flag is set.
    ''' Index 0 is never visited.
    ''' </summary>
    Public Sub GENOpen_Fit()
        Dim i As Short
        For i = 1 To GEN_IndexMax
            ' The jump to sortie acts as "continue": unflagged indices get no fit and do not
            ' change Indice.
            If Not GEN_FlagOpenSave.SplinesInterpol(i) Then GoTo sortie
            ' Indice is the shared index that the Select reads. After the loop it still holds the
            ' last flagged index.
            Indice = i
            Select Case VAR_InfoProperties(Indice).Analytical_Type


                ' Option Compare Text makes this match case-insensitive. Any other analytical type
                ' falls through and gets no fit.
                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    GEN_Gestion_Fit.GEN_CalculFit_Fit()

            End Select
sortie:
        Next i

    End Sub

    ''' <summary>
    ''' Loads every per-index flag array of GEN_FlagOpenSave from the "GEN_FlagOpenSave" section.
    ''' Each block reads a count under "name_Nb". If the count is nonzero, the block raises it to at
    ''' least GEN_IndexMax, re-dimensions the array (clearing it), and fills it. A count of zero
    ''' leaves that array unchanged.
    ''' </summary>
    Public Sub GENOpen_FlagOpenSave()
        ' Reused for every count and not reset between reads.
        Dim NbPoints As Integer

        ' balise is not declared here, so assigning it changes the tag that other code sharing it
        ' will see.
        balise = "GEN_FlagOpenSave"
        GetFile_Balise(balise)
        ' If the section is missing, an error box is shown and nothing in GEN_FlagOpenSave is
        ' touched.
        If Not GEN_Defaut.Navigation.SuccesGetData Then
            MsgBox("Error loading GEN_FlagOpenSave. Check .cyd file", MsgBoxStyle.Critical, "Error loading file")
            Exit Sub
        End If

        With GEN_FlagOpenSave
            'set the point Number
            bal_all = balise & ".DataPoints_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                ' This floor keeps every array large enough for index loops up to GEN_IndexMax.
                ' With GEN_IndexMax = 20, a saved count of 5 becomes 20 and the array spans 0 to
                ' 20. A count of 30 is kept as 30.
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ' ReDim without Preserve resets all elements before the file values are loaded.
                ReDim .Datapoints(NbPoints)

                ' The array data sit under the same key as their count, as in GENOpen_EditPoints.
                ' The last argument is 1 for every flag array.
                GetNum_balise(balise & ".DataPoints_Nb", .Datapoints, 1)

            End If

            bal_all = balise & ".DataPoints_Added_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .Datapoints_Added(NbPoints)

                GetNum_balise(balise & ".DataPoints_Added_Nb", .Datapoints_Added, 1)

            End If

            bal_all = balise & ".EditPoints_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .EditPoints(NbPoints)

                GetNum_balise(balise & ".EditPoints_Nb", .EditPoints, 1)

            End If


            bal_all = balise & ".InfoGraph_EditPoints_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .InfoGraph_EditPoints(NbPoints)

                GetNum_balise(balise & ".InfoGraph_EditPoints_Nb", .InfoGraph_EditPoints, 1)

            End If


            ' Same pattern as above: the InfoProperties count is read, floored, and used to size
            ' the array before it is filled.
            bal_all = balise & ".InfoProperties_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .InfoProperties(NbPoints)

                GetNum_balise(balise & ".InfoProperties_Nb", .InfoProperties, 1)

            End If

            bal_all = balise & ".DisplayGraph_EditPoints_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .DisplayGraph_EditPoints(NbPoints)

                GetNum_balise(balise & ".DisplayGraph_EditPoints_Nb", .DisplayGraph_EditPoints, 1)
            End If

            bal_all = balise & ".InfoGraph_XY_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .InfoGraph_XY(NbPoints)

                GetNum_balise(balise & ".InfoGraph_XY_Nb", .InfoGraph_XY, 1)

            End If

            bal_all = balise & ".DisplayGraph_XY_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .DisplayGraph_XY(NbPoints)

                GetNum_balise(balise & ".DisplayGraph_XY_Nb", .DisplayGraph_XY, 1)
            End If


            ' The SplinesFit, SplinesFit_Linear and SplinesInterpol counts follow the same
            ' pattern. SplinesInterpol is the array that GENOpen_Fit later reads.
            bal_all = balise & ".SplinesFit_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .SplinesFit(NbPoints)

                GetNum_balise(balise & ".SplinesFit_Nb", .SplinesFit, 1)
            End If


            bal_all = balise & ".SplinesFit_Linear_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .SplinesFit_Linear(NbPoints)

                GetNum_balise(balise & ".SplinesFit_Linear_Nb", .SplinesFit_Linear, 1)
            End If


            bal_all = balise & ".SplinesInterpol_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .SplinesInterpol(NbPoints)

                GetNum_balise(balise & ".SplinesInterpol_Nb", .SplinesInterpol, 1)
            End If

            ' The fit-type flag arrays from here to Splines_Multi each repeat the same read,
            ' floor, ReDim and fill sequence under their own "_Nb" key.
            bal_all = balise & ".PowerFit_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .POWERFIT(NbPoints)

                GetNum_balise(balise & ".PowerFit_Nb", .POWERFIT, 1)
            End If


            'We must save the mod power fit because of constant
            bal_all = balise & ".ModPowerFit_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .MODPOWERFIT(NbPoints)

                GetNum_balise(balise & ".ModPowerFit_Nb", .MODPOWERFIT, 1)
            End If


            bal_all = balise & ".LETFit_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .LETFIT(NbPoints)

                GetNum_balise(balise & ".LETFit_Nb", .LETFIT, 1)
            End If

            bal_all = balise & ".PcLETFit_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .PcLETFIT(NbPoints)

                GetNum_balise(balise & ".PcLETFit_Nb", .PcLETFIT, 1)
            End If


            bal_all = balise & ".LogXFit_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .LOGXFIT(NbPoints)

                GetNum_balise(balise & ".LogXFit_Nb", .LOGXFIT, 1)
            End If

            bal_all = balise & ".LogbetaFit_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .LogbetaFit(NbPoints)

                GetNum_balise(balise & ".LogbetaFit_Nb", .LogbetaFit, 1)
            End If

            bal_all = balise & ".biExpFit_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .BIEXPFIT(NbPoints)

                GetNum_balise(balise & ".biExpFit_Nb", .BIEXPFIT, 1)
            End If

            ' The key uses a lowercase "biExp" prefix, while the array is written Biexp_multi.
            bal_all = balise & ".biExp_multi_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .Biexp_multi(NbPoints)

                GetNum_balise(balise & ".biExp_multi_Nb", .Biexp_multi, 1)
            End If


            bal_all = balise & ".ParaboleFit_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .PARABOLEFIT(NbPoints)

                GetNum_balise(balise & ".ParaboleFit_Nb", .PARABOLEFIT, 1)
            End If

            bal_all = balise & ".Splines_Multi_Nb"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ReDim .Splines_Multi(NbPoints)

                GetNum_balise(balise & ".Splines_Multi_Nb", .Splines_Multi, 1)
            End If

            ' Unlike the other keys, this one has no "_Nb" suffix.
            bal_all = balise & ".HyperbolicFit"
            GetData_Balise(bal_all, NbPoints, Nothing)
            If NbPoints Then
                If NbPoints < GEN_Definitions.GEN_IndexMax Then NbPoints = GEN_Definitions.GEN_IndexMax

                ' This array is always sized 0 to GEN_IndexMax, whatever count was read. The count
                ' only decides whether the array is re-dimensioned and loaded.
                ReDim .HyperbolicFit(GEN_Definitions.GEN_IndexMax)

                GetNum_balise(balise & ".HyperbolicFit", .HyperbolicFit, 1)
            End If


        End With

    End Sub
End Module
