' Resets the program's shared state and builds each curve's offset-corrected points.
' GEN_CleanUp_Project closes the open forms other than the main window and deletes the autosave
' files unless they are to be kept. It then calls each area's cleanup, among them GEN_CleanUp,
' which shrinks the module-level arrays and resets the global records to default values.
' GEN_Data_Offsets_Calculation copies a curve's loaded points into VAR_EditPoints_NoCor, tags each
' point with its original position, then fills VAR_EditPoints_Cor with the offset-corrected
' points; GEN_EditPoints_NoCor_To_EditPoints_Cor rebuilds only the corrected set from the existing
' uncorrected one. GEN_Contat_Ascii_Param joins two tab-separated text tables side by side.
Option Compare Text
Option Explicit On
Imports System.Math

Partial Public Module GEN_Fonctions

    ''' <summary>
    ''' None of the local records below is ever assigned, so cloning one gives the matching global
    ''' its default field values.
    ''' </summary>
    Sub GEN_CleanUp()
        Dim loIndice As Int32
        Dim lbsample_def As Sample_def
        Dim lbFluid_Def As Fluid_Def
        Dim lbAscii_Param As Ascii_Param
        Dim lbFlagOpenSave As FlagOpenSave
        Dim GraphData As GraphData
        Dim Disp As displaygraph
        Dim BiExp_Multi As BiExp_Multi_Def
        Dim BiExpFit As BiExpFit_Def
        Dim HyperbolicFit As HyperbolicFit_Def
        Dim LogBetaFit As LogBetaFit_Def
        Dim LogXFit As LogXFit_Def
        Dim MODPOWERFIT As MODPOWERFIT
        Dim TableData As TableData
        Dim LETFIT As LETFIT
        Dim ParaboleFit As ParaboleFit_Def
        Dim POWERFIT As POWERFIT
        Dim SplinesFit As SplinesFit
        Dim Import_File As Import_File_def
        Dim Klinken_Correl_def As Klinken_Correl_def
        Dim Optim_Function As Optim_Function
        Dim Simulation_Output As Simulation_Output_def

        ' ReDim (1) leaves each array with indices 0 and 1 and drops every stored curve, fit and
        ' display setting; VAR_splines_Multi keeps its two dimensions.
        ReDim VAR_DataPoints_Added(1)
        ReDim VAR_DataPoints(1)
        ReDim VAR_EditPoints_Cor(1)
        ReDim VAR_EditPoints_NoCor(1)
        ReDim Var_EditPoints_Save(1)
        ReDim VAR_EditPoints(1)
        ReDim frmVAR_Graph_XY(1)
        ReDim frmVAR_Graph_EditPoints(1)
        ReDim frmVAR_Graph_EditPoints(1)
        ReDim SaveZoom_EditPoints(1)
        ReDim SaveZoom_XY(1)
        ReDim DisplayGraph_MultiAxes(1)
        ReDim VAR_DisplayGraph_EditPoints(1)
        ReDim VAR_DisplayGraph_XY(1)
        ReDim VAR_DisplayLED(1)
        ReDim VAR_GraphData_NonRef(1)
        ReDim VAR_GraphData_Ref(1)
        ReDim VAR_GraphData(1)
        ReDim VAR_InfoGraph_EditPoints(1)
        ReDim VAR_InfoGraph_XY(1)
        ReDim VAR_InfoProperties(1)
        ReDim VAR_BiExp_Multi(1)
        ReDim VAR_BiExpFit(1)
        ReDim VAR_HyperbolicFit(1)
        ReDim VAR_LogBetaFit(1)
        ReDim VAR_LogXFit(1)
        ReDim VAR_LETFit(1)
        ReDim VAR_ModPowerFit(1)
        ReDim VAR_OptimPoints(1)
        ReDim VAR_ParaboleFit(1)
        ReDim VAR_PowerFit(1)
        ReDim VAR_splines_Multi(1, 1)
        ReDim VAR_SplinesFit_Default(1)
        ReDim VAR_SplinesFit_Linear(1)
        ReDim VAR_splinesfit(1)
        ReDim VAR_SplinesInterpol(1)

        ' Fluid_Gen, NonRefFluid and RefFluid each get their own clone of the same empty fluid
        ' record.
        Sample = lbsample_def.Clone
        Fluid_Gen = lbFluid_Def.Clone
        NonRefFluid = lbFluid_Def.Clone
        RefFluid = lbFluid_Def.Clone

        GEN_FlagOpenSave = lbFlagOpenSave.Clone
        GEN_TableData = TableData.Clone
        GEN_Optim_Function = Optim_Function.Clone

        GEN_DisplayGraph_Default = Disp.Clone
        GEN_DisplayGraph_Sauvegarde = Disp.Clone
        GEN_GraphData_prov = GraphData.Clone

        GEN_BiExp_Multi_Default = BiExp_Multi.Clone
        GEN_BiExpFit_Default = BiExpFit.Clone
        GEN_HyperbolicFit_Default = HyperbolicFit.Clone
        GEN_LogbetaFit_Default = LogBetaFit.Clone
        GEN_LogXFit_Default = LogXFit.Clone
        GEN_ModPowerFit_Default = MODPOWERFIT.Clone
        GEN_LETFit_Default = LETFIT.Clone
        GEN_ParaboleFit_Default = ParaboleFit.Clone
        GEN_PowerFit_Default = POWERFIT.Clone
        GEN_SplinesFit_Default = SplinesFit.Clone
        ' The spline interpolation default is reset from the same empty SplinesFit record as the
        ' spline fit default.
        GEN_SplinesInterpol_Default = SplinesFit.Clone
        Klinken_Correl = Klinken_Correl_def.Clone
        Simul_Output = Simulation_Output.Clone
        Import_Ascii = Import_File.Clone
        GEN_Ascii_Param = lbAscii_Param.Clone
    End Sub

    Sub GEN_CleanUp_Project()
        ' pour fermer tous les fichiers
        Dim loIndice As Int32
        ' Errors while closing forms or deleting files are ignored, so the cleanup runs to the
        ' end.
        On Error Resume Next
        ' The flag stays True only while the forms are being closed below.
        Navigation.Flag_Unload_Feuilles = True

        Do
            ' Goes from the last form down to index 1 because closing a form removes it from
            ' OpenForms and shifts the later indices; index 0 is never closed here.
            For loIndice = Application.OpenForms.Count - 1 To 1 Step -1
                If Application.OpenForms.Item(loIndice).Name <> "frmGEN_Main" Then
                    Application.OpenForms.Item(loIndice).Close()
                End If
            Next loIndice
            ' Repeats while more than two forms remain. With exactly two forms it stops only if
            ' one of them is frmGEN_Import_Excel and otherwise tries again; with one form or none
            ' it stops.
            If Application.OpenForms.Count > 2 Then
            ElseIf Application.OpenForms.Count = 2 Then
                If Application.OpenForms.Item(0).Name = "frmGEN_Import_Excel" Or Application.OpenForms.Item(1).Name = "frmGEN_Import_Excel" Then Exit Do
            Else
                Exit Do
            End If
        Loop
        Navigation.Flag_Unload_Feuilles = False
        With GEN_Info
            ' There are two autosave slots. For a slot holding a path, the file is deleted if it
            ' exists and AutosaveKeepFile is False, and the path is cleared either way.
            For loIndice = 1 To 2
                If .FileAutoSave(loIndice) <> Nothing Then
                    If Dir(.FileAutoSave(loIndice), vbNormal) <> Nothing Then
                        If .AutosaveKeepFile = False Then Kill(.FileAutoSave(loIndice))
                    End If
                    .FileAutoSave(loIndice) = Nothing
                End If

            Next loIndice
            .Dir_AutoSave = Nothing
            .balise_all = Nothing
            .balise_Get = Nothing
        End With
        ' The area cleanups run only after the forms are closed, and DISP_CleanUp runs last, after
        ' GEN_CleanUp.
        TPF_CleanUp()
        PERM_CleanUp()
        PUR_CleanUp()
        PDOS_CleanUp()
        DAQ_CleanUp()
        TOOLS_CleanUp()
        GEN_CleanUp()
        DISP_CleanUp()
    End Sub

    ''' <summary>
    ''' Places table 0's columns to the left of table 1's, row by row, and writes the result into
    ''' DataAscii(1); table 0 is only read. Both ligne arrays must start at the same index. An empty
    ''' table 0 leaves everything unchanged.
    ''' </summary>
    Public Sub GEN_Contat_Ascii_Param(ByRef DataAscii() As Ascii_Param)
        Dim loIndice As Integer
        Dim llIndice As Integer
        Dim Borne_inf As Integer
        Dim Borne_Sup As Integer
        If (DataAscii(0).AsciiNbCols * DataAscii(0).AsciiNbRows) = 0 Then Exit Sub
        If LBound(DataAscii(0).ligne) <> LBound(DataAscii(1).ligne) Then Exit Sub
        Borne_inf = LBound(DataAscii(0).ligne)
        Borne_Sup = UBound(DataAscii(0).ligne)
        With DataAscii(1)
            ' When table 1 is shorter, its array is grown to table 0's upper bound and the missing
            ' rows are filled with AsciiNbCols tabs, so every joined row still carries table 1's
            ' cells, even empty ones.
            If .AsciiNbRows < DataAscii(0).AsciiNbRows Then
                ReDim Preserve .ligne(Borne_Sup)
                For loIndice = Borne_inf + .AsciiNbRows To Borne_Sup
                    .ligne(loIndice) = StrDup(.AsciiNbCols, vbTab)
                Next loIndice
                .AsciiNbRows = DataAscii(0).AsciiNbRows
            End If
            ' For example, row "a<tab>b" from table 0 and row "c" from table 1 become
            ' "a<tab>b<tab>c".
            For loIndice = Borne_inf To Borne_Sup
                .ligne(loIndice) = DataAscii(0).ligne(loIndice) & vbTab & .ligne(loIndice)
            Next loIndice
            ' The loop counter continues from Borne_Sup + 1, so only rows of table 1 beyond table
            ' 0's range reach this loop; each gets empty cells prefixed in place of table 0's
            ' columns.
            For loIndice = loIndice To UBound(.ligne)
                .ligne(loIndice) = StrDup(DataAscii(0).AsciiNbCols, vbTab) & vbTab & .ligne(loIndice)
            Next loIndice
            ' The new column count is the number of tab separators in the last row of table 0's
            ' range. For "a<tab>b<tab>c", Split gives three parts, so AsciiNbCols becomes 2.
            .AsciiNbCols = UBound(Split(.ligne(Borne_Sup), vbTab))
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds curve loIndice's uncorrected and corrected edit points from VAR_DataPoints and its
    ''' offsets. Index 0 (False) stands for no curve. Both sets are reset to defaults before any
    ''' later exit, so an empty or flat curve ends with no edit points.
    ''' </summary>
    Sub GEN_Data_Offsets_Calculation(ByRef loIndice As Int32)

        Dim loIndice_Y As Int32
        Dim loIndice_Z As Int32
        Dim loDeltaX As Double
        Dim loDeltaY As Double
        Dim lbEditPoints As EditPoints

        If loIndice = False Then Exit Sub

        VAR_EditPoints_NoCor(loIndice) = lbEditPoints.Clone
        VAR_EditPoints_Cor(loIndice) = lbEditPoints.Clone

        ' Si on vient de faire un chargement de données, il faut tester si les données sont mono-valuées ou non
        If VAR_DataPoints(loIndice).NbPoints = 0 Then Exit Sub
        ' A near-zero X range may mean the minimum and maximum are not computed yet, so
        ' DataPoints_MinMax is called. If the range is still below 1e-10, the curve is left
        ' without edit points.
        If VAR_DataPoints(loIndice).Xmax - VAR_DataPoints(loIndice).Xmin < 0.0000000001 Then
            DataPoints_MinMax()
        End If

        If VAR_DataPoints(loIndice).Xmax - VAR_DataPoints(loIndice).Xmin < 0.0000000001 Then Exit Sub

        'on met les données dans les editpoints non corrigés
        With VAR_EditPoints_NoCor(loIndice)
            .NbPoints = VAR_DataPoints(loIndice).NbPoints
            ' Gives the copy the same shape as the source: the second bound is the total length
            ' divided by the row count, minus 1. Array.Copy then copies every element in storage
            ' order, which lines up because both shapes match.
            ReDim .Values_SI(VAR_DataPoints(loIndice).Values_SI.GetLength(0) - 1, (VAR_DataPoints(loIndice).Values_SI.Length / VAR_DataPoints(loIndice).Values_SI.GetLength(0) - 1))
            Array.Copy(VAR_DataPoints(loIndice).Values_SI, .Values_SI, VAR_DataPoints(loIndice).Values_SI.Length)
            'we create an index equal to the position in the file of the data point
            For loIndice_Y = 1 To .NbPoints
                ' CDbl(True) is -1 and CDbl(False) is 0, so the factor is -1 for a negative row-3
                ' value and +1 otherwise. Point 5 holding -2.3 becomes -5, and holding 0.7 becomes
                ' 5. The absolute value is later used to fetch the original row-3 value from
                ' VAR_DataPoints.
                .Values_SI(3, loIndice_Y) = loIndice_Y * (CDbl(.Values_SI(3, loIndice_Y) < 0) - CDbl(.Values_SI(3, loIndice_Y) >= 0))
            Next loIndice_Y
            ' The routine's result in loIndice_Z is taken as the new number of points. Zero leaves
            ' none, and the jump skips the bounds, so the offset loop adds nothing and the routine
            ' exits.
            Div_Remove_Doubles_TwoDim(.Values_SI, 3, .NbPoints, loIndice_Z)
            If loIndice_Z > 0 Then ' seulement je n'ai as trouver de double
                .NbPoints = loIndice_Z
                ReDim Preserve .Values_SI(3, .NbPoints)
            Else 'pas de points dans la plage
                .NbPoints = 0
                GoTo Applique_Offsets
            End If
            .FirstPoint_Nb = 1
            .LastPoint_Nb = .NbPoints
            ' The bounds come from the first and last points, not from a search, so LowerY and
            ' LargerY are the Y values of those end points, not the Y extremes. The X bounds are
            ' also copied to the curve's VAR_InfoProperties.
            .LowerX_Values_SI = .Values_SI(1, .FirstPoint_Nb)
            .LargerX_Values_SI = .Values_SI(1, .LastPoint_Nb)
            .LowerY_Values_SI = .Values_SI(2, .FirstPoint_Nb)
            .LargerY_Values_SI = .Values_SI(2, .LastPoint_Nb)
            VAR_InfoProperties(loIndice).LowerX_Values_SI = .LowerX_Values_SI
            VAR_InfoProperties(loIndice).LargerX_Values_SI = .LargerX_Values_SI

        End With

Applique_Offsets:
        'on applique les offset
        VAR_EditPoints_Cor(loIndice).NbPoints = 0
        For loIndice_Y = 1 To VAR_EditPoints_NoCor(loIndice).NbPoints

            'on recalcule les coordonnées en appliquant les offsets
            With VAR_EditPoints_NoCor(loIndice)
                ' X is shifted by Offset_SI(0). The Y offset grows linearly from Offset_SI(1) at
                ' LowerX to Offset_SI(2) at LargerX. For example, with offsets 1 and 3, X running
                ' from 0 to 10 and point (5, 10), the baseline is 1 + 2 × 0.5 = 2, so the
                ' corrected point is (5 − Offset_SI(0), 8).
                loDeltaX = .Values_SI(1, loIndice_Y) - VAR_DataPoints(loIndice).Offset_SI(0)
                loDeltaY = .Values_SI(2, loIndice_Y) - (VAR_DataPoints(loIndice).Offset_SI(1) _
                                                     + (VAR_DataPoints(loIndice).Offset_SI(2) - VAR_DataPoints(loIndice).Offset_SI(1)) _
                                                      * (.Values_SI(1, loIndice_Y) - .LowerX_Values_SI) / (.LargerX_Values_SI - .LowerX_Values_SI))
                ' When NegVal is set for an axis, points whose corrected value on that axis is
                ' negative are dropped.
                If VAR_DataPoints(loIndice).NegVal(0) = True And loDeltaX < 0 Then GoTo Suite
                If VAR_DataPoints(loIndice).NegVal(1) = True And loDeltaY < 0 Then GoTo Suite
            End With

            With VAR_EditPoints_Cor(loIndice)
                'on ajoute le point dans les editpoints corrigés
                .NbPoints += 1

                ' The array grows by one column for each kept point; ReDim Preserve can change
                ' only the last dimension.
                ReDim Preserve .Values_SI(3, .NbPoints)
                .Values_SI(1, .NbPoints) = loDeltaX
                .Values_SI(2, .NbPoints) = loDeltaY
                ' The stored position is signed, so its absolute value gives the column of the
                ' original point, whose row-3 value replaces the index in the corrected set.
                loIndice_Z = Abs(VAR_EditPoints_NoCor(loIndice).Values_SI(3, loIndice_Y))
                .Values_SI(3, .NbPoints) = VAR_DataPoints(loIndice).Values_SI(3, loIndice_Z)
            End With
Suite:
        Next loIndice_Y

        With VAR_EditPoints_Cor(loIndice)
            ' With no point left, the corrected set's bounds stay at their reset values.
            If .NbPoints = 0 Then Exit Sub
            .FirstPoint_Nb = 1
            .LastPoint_Nb = .NbPoints
            .LowerX_Values_SI = .Values_SI(1, .FirstPoint_Nb)
            .LargerX_Values_SI = .Values_SI(1, .LastPoint_Nb)
            .LowerY_Values_SI = .Values_SI(2, .FirstPoint_Nb)
            .LargerY_Values_SI = .Values_SI(2, .LastPoint_Nb)
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds only VAR_EditPoints_Cor from the existing VAR_EditPoints_NoCor, whose row 3 must
    ''' hold the signed positions written by GEN_Data_Offsets_Calculation. The FlagOffSet passed in
    ''' is overwritten, and the caller gets back whether any offset is non-zero.
    ''' </summary>
    Sub GEN_EditPoints_NoCor_To_EditPoints_Cor(ByRef loIndice As Int32, Optional ByRef FlagOffSet As Boolean = False)

        Dim loIndice_Y As Int32
        Dim loIndice_Z As Int32
        Dim loDeltaY As Double
        Dim loDeltaX As Double

        ' Exit if data not loaded
        If loIndice = False Then Exit Sub

        VAR_EditPoints_Cor(loIndice) = New EditPoints

        ' Exit if there are no data to calculate
        If VAR_EditPoints_NoCor(loIndice).NbPoints = 0 Then Exit Sub

        'on met les données corrigées dans les editpoints corrigés
        With VAR_DataPoints(loIndice)
            FlagOffSet = Abs(.Offset_SI(0)) + Abs(.Offset_SI(1)) + Abs(.Offset_SI(2)) > 0
        End With
        ' With offsets, each point is corrected and filtered by NegVal in the same way as in
        ' GEN_Data_Offsets_Calculation.
        If FlagOffSet Then
            VAR_EditPoints_Cor(loIndice).NbPoints = 0
            For loIndice_Y = 1 To VAR_EditPoints_NoCor(loIndice).NbPoints

                'on recalcule les coordonnées en appliquant les offsets
                With VAR_EditPoints_NoCor(loIndice)
                    loDeltaX = .Values_SI(1, loIndice_Y) - VAR_DataPoints(loIndice).Offset_SI(0)
                    loDeltaY = .Values_SI(2, loIndice_Y) - (VAR_DataPoints(loIndice).Offset_SI(1) _
                                                         + (VAR_DataPoints(loIndice).Offset_SI(2) - VAR_DataPoints(loIndice).Offset_SI(1)) _
                                                          * (.Values_SI(1, loIndice_Y) - .LowerX_Values_SI) / (.LargerX_Values_SI - .LowerX_Values_SI))
                    If VAR_DataPoints(loIndice).NegVal(0) = True And loDeltaX < 0 Then GoTo Suite
                    If VAR_DataPoints(loIndice).NegVal(1) = True And loDeltaY < 0 Then GoTo Suite
                End With

                With VAR_EditPoints_Cor(loIndice)
                    'on ajoute le point dans les editpoints corrigés
                    .NbPoints += 1

                    ReDim Preserve .Values_SI(3, .NbPoints)
                    .Values_SI(1, .NbPoints) = loDeltaX
                    .Values_SI(2, .NbPoints) = loDeltaY
                    loIndice_Z = CInt(Abs(VAR_EditPoints_NoCor(loIndice).Values_SI(3, loIndice_Y)))
                    .Values_SI(3, .NbPoints) = VAR_DataPoints(loIndice).Values_SI(3, loIndice_Z)
                End With
Suite:
            Next loIndice_Y
        Else
            ' With all offsets zero, the uncorrected set is copied whole with no NegVal filtering.
            ' Only row 3 changes, from the position back to the original value.
            VAR_EditPoints_Cor(loIndice) = VAR_EditPoints_NoCor(loIndice).Clone
            For loIndice_Y = 1 To VAR_EditPoints_NoCor(loIndice).NbPoints
                loIndice_Z = Int(Abs(VAR_EditPoints_NoCor(loIndice).Values_SI(3, loIndice_Y)))
                VAR_EditPoints_Cor(loIndice).Values_SI(3, loIndice_Y) = VAR_DataPoints(loIndice).Values_SI(3, loIndice_Z)
            Next loIndice_Y
        End If

        With VAR_EditPoints_Cor(loIndice)
            If .NbPoints = 0 Then Exit Sub
            .FirstPoint_Nb = 1
            .LastPoint_Nb = .NbPoints
            .LowerX_Values_SI = .Values_SI(1, .FirstPoint_Nb)
            .LargerX_Values_SI = .Values_SI(1, .LastPoint_Nb)
            .LowerY_Values_SI = .Values_SI(2, .FirstPoint_Nb)
            .LargerY_Values_SI = .Values_SI(2, .LastPoint_Nb)
        End With

    End Sub

    ' Mono raises no RowHeaderMouseClick: a click on a table's row header is passed on to the table's handler.
    Public Sub GEN_PassRowHeaderClick(ByVal sender As Object, ByVal e As MouseEventArgs, ByVal handler As Action(Of Object, DataGridViewCellMouseEventArgs))
        ' The sender must be a DataGridView. The hit test at the mouse position tells which part
        ' of the grid was clicked.
        Dim hit As DataGridView.HitTestInfo = CType(sender, DataGridView).HitTest(e.X, e.Y)
        ' Column index -1 denotes the row header in DataGridView cell events. e.X and e.Y are
        ' passed unchanged, in grid coordinates, together with the original mouse arguments.
        If hit.Type = DataGridViewHitTestType.RowHeader Then handler(sender, New DataGridViewCellMouseEventArgs(-1, hit.RowIndex, e.X, e.Y, e))
    End Sub

End Module
