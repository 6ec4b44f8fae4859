Module GEN_BackUp_Curve
    Sub GEN_BackUp_Curve_SimToBackUp(ByRef BackUpCurve_Indice As Integer)
        ' An index of 0 means no curve is selected, so the routine returns without saving anything
        ' or touching any flag.
        If BackUpCurve_Indice = 0 Then Exit Sub
        ' If any save below raises an error, control jumps to the end, so the remaining saves and
        ' the flag reset are skipped and the flag keeps its value.
        On Error GoTo LbError
        GEN_BackUp_Curve_Save_GraphData(VAR_GraphData(BackUpCurve_Indice))
        GEN_BackUp_Curve_Save_GraphData(VAR_GraphData_Ref(BackUpCurve_Indice))
        GEN_BackUp_Curve_Save_GraphData(VAR_GraphData_NonRef(BackUpCurve_Indice))
        ' This shared provisional set is backed up on every call, whatever the index.
        GEN_BackUp_Curve_Save_GraphData(GEN_GraphData_prov)
        ' The flag is cleared only after all four saves have succeeded.
        Navigation.Flag_BackUpCurve(BackUpCurve_Indice) = False
LbError:
    End Sub

    Public Sub GEN_BackUp_Curve_Save_GraphData(ByRef Variable As GraphData)
        Dim Indice_Curve As Integer, Indice_Point As Integer
        Variable.CurveBackUp_NbPoints = Variable.Simulation_NbPoints
        Variable.CurveBackUp_NbCurves = Variable.Simulation_NbCurves
        ' Zero counts are raised to 1, so each backup array has at least slot 1.
        If Variable.CurveBackUp_NbPoints = 0 Then Variable.CurveBackUp_NbPoints = 1
        If Variable.CurveBackUp_NbCurves = 0 Then Variable.CurveBackUp_NbCurves = 1
        ' ReDim without Preserve discards any earlier backup. Bounds are inclusive, so slot 0
        ' stays unused.
        ReDim Variable.CurveBackUp_Value_X(Variable.CurveBackUp_NbPoints, Variable.CurveBackUp_NbCurves)
        ReDim Variable.CurveBackUp_Value_Y(Variable.CurveBackUp_NbPoints, Variable.CurveBackUp_NbCurves)
        ReDim Variable.CurveBackUp_Value_Code(Variable.CurveBackUp_NbPoints, Variable.CurveBackUp_NbCurves)
        For Indice_Curve = 1 To Variable.CurveBackUp_NbCurves
            ' The inner bound is the raw simulation count. For example, with Simulation_NbPoints =
            ' 0 no values are copied, and the single backup slot keeps its default value.
            For Indice_Point = 1 To Variable.Simulation_NbPoints
                Variable.CurveBackUp_Value_X(Indice_Point, Indice_Curve) = Variable.Simulation_Value_X(Indice_Point, Indice_Curve)
                Variable.CurveBackUp_Value_Y(Indice_Point, Indice_Curve) = Variable.Simulation_Value_Y(Indice_Point, Indice_Curve)
                Variable.CurveBackUp_Value_Code(Indice_Point, Indice_Curve) = Variable.Simulation_Value_Code(Indice_Point, Indice_Curve)
            Next
        Next
    End Sub

End Module
