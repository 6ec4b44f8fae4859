' Ends a Pc/Kr optimisation run and builds the constraint data its solvers read.
' Memory_to_Simul_Exit reads ExitType from TPF_Defaut.TPF_Optim and, case by case, either puts
' back saved ranges, curve types and edit points or copies optimised parameters from Memory_Param
' into the shared fit structures, and it always finishes with Interpol_Optim_To_Edit.
' Optim_Calcul_Contraintes_BCNLS fills a linear constraint matrix and bound types from Ref_Table
' and VAR_OptimPoints, while Optim_Calcul_Contraintes_PcKr samples the analytical curves and their
' first derivatives into G. All three work through module-wide state rather than return values,
' and the two constraint routines write into arrays the caller has already sized. Option Compare
' Text makes every string Select Case here case-insensitive, so "Power" matches "power".
Option Compare Text

Imports System
Imports System.Math
Imports Microsoft.Win32

Imports Microsoft
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks

Imports Steema.TeeChart

Partial Module TPF_Optimisation

#Region "Export : exit the optimisation process"
    ''' <summary>
    ''' Export final results of optimisation to simulation results
    ''' Depending on the type of optimization search, different results are saved
    ''' just different input data as Pc or Kr are saved
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Memory_to_Simul_Exit()
        Dim SavePc As Boolean
        Dim Indice As Integer
        Dim Idef As Integer
        Dim NSp As Integer
        Dim Threshold As Double
        With TPF_Defaut.TPF_Optim
            ' ExitType decides what is kept: NoSave puts everything back from the saved copies,
            ' SaveKrPc keeps all optimised values, and SaveKr and SavePc keep one family from
            ' Memory_Param column 3 while the other family takes column 1 and its saved points.
            ' Any other value changes nothing in this block but still reaches
            ' Interpol_Optim_To_Edit at the end.
            Select Case .ExitType

                Case Is = "NoSave"
                    ' Memory_Index is set to 1 before Memory_to_Simul runs. The saved ranges and
                    ' analytical types are written after that call, so they take precedence over
                    ' anything it set in VAR_InfoProperties.
                    .Memory_Index = 1
                    Call Memory_to_Simul(SavePc)
                    ' Going by the *_Save names, property 1 is Pc, property 2 is Kr reference and
                    ' property 3 is Kr non-reference; the same numbering is used throughout this
                    ' routine.
                    VAR_InfoProperties(1).LowerX_Values_SI = .Pc_SatMin_Save
                    VAR_InfoProperties(1).LargerX_Values_SI = .Pc_SatMax_Save
                    VAR_InfoProperties(2).LowerX_Values_SI = .KrRef_SatMin_Save
                    VAR_InfoProperties(2).LargerX_Values_SI = .KrRef_Satmax_Save
                    VAR_InfoProperties(3).LowerX_Values_SI = .KrNonRef_SatMin_Save
                    VAR_InfoProperties(3).LargerX_Values_SI = .KrNonRef_Satmax_Save
                    VAR_InfoProperties(1).Analytical_Type = .Pc_AnalyticalType_Save
                    VAR_InfoProperties(2).Analytical_Type = .KrRef_AnalyticalType_Save
                    VAR_InfoProperties(3).Analytical_Type = .KrNonRef_AnalyticalType_Save
                    'The Pc and Kr points
                    For Indice = 1 To 3
                        ' Only tables that currently hold points are restored. Exactly NbPoints
                        ' entries of rows 1 and 2 are copied, so the saved arrays must hold at
                        ' least that many.
                        If VAR_EditPoints(Indice).NbPoints <> 0 Then
                            For Idef = 1 To VAR_EditPoints(Indice).NbPoints
                                VAR_EditPoints(Indice).Values_SI(1, Idef) = Var_EditPoints_Save(Indice).Values_SI(1, Idef)
                                VAR_EditPoints(Indice).Values_SI(2, Idef) = Var_EditPoints_Save(Indice).Values_SI(2, Idef)
                            Next
                        End If
                    Next Indice
                Case Is = "SaveKrPc"
                    'saves all (both Pc and Kr)
                    NSp = 3
                    ' Entries 1 and 2 of column NSp = 3 hold the optimised saturation minimum and
                    ' maximum. This branch applies them to all three properties.
                    TwoPhaseFlow.SatMin_SI = .Memory_Param(1, NSp)
                    TwoPhaseFlow.SatMax_SI = .Memory_Param(2, NSp)
                    VAR_InfoProperties(1).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                    VAR_InfoProperties(1).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
                    VAR_InfoProperties(2).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                    VAR_InfoProperties(2).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
                    VAR_InfoProperties(3).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                    VAR_InfoProperties(3).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
                    .Memory_Index = 3 'in order not to keep old values of Pc...simul
                    Call Memory_to_Simul(SavePc)
                Case Is = "SaveKr"
                    'saves only the Kr
                    NSp = 3
                    ' SaveKr takes the saturation range from column 3 but applies it only to the
                    ' Kr properties. Pc gets its saved range and analytical type back.
                    TwoPhaseFlow.SatMin_SI = .Memory_Param(1, NSp)
                    TwoPhaseFlow.SatMax_SI = .Memory_Param(2, NSp)
                    VAR_InfoProperties(1).LowerX_Values_SI = .Pc_SatMin_Save
                    VAR_InfoProperties(1).LargerX_Values_SI = .Pc_SatMax_Save
                    VAR_InfoProperties(1).Analytical_Type = .Pc_AnalyticalType_Save
                    VAR_InfoProperties(2).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                    VAR_InfoProperties(2).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
                    VAR_InfoProperties(3).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                    VAR_InfoProperties(3).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
                    NSp = 3

                    ' Kr parameters come from column 3. Entries 3 and 4 are YMax for tables 2 and
                    ' 3. The power branch reads Alpha from entries 5 and 6. The modified Power and
                    ' LET branches read entries 7 to 9 for table 2 and 10 to 12 for table 3. The
                    ' splines branch copies nothing. Only property 2's type is tested, and table
                    ' 3's fit is written in the same form.
                    Select Case VAR_InfoProperties(2).Analytical_Type
                        Case Is = "splines"
                        Case Is = "power"
                            VAR_PowerFit(2).YMax_SI = .Memory_Param(3, NSp)
                            VAR_PowerFit(3).YMax_SI = .Memory_Param(4, NSp)
                            VAR_PowerFit(2).Alpha_SI = .Memory_Param(5, NSp)
                            VAR_PowerFit(3).Alpha_SI = .Memory_Param(6, NSp)
                            VAR_PowerFit(2).SatMin_SI = TwoPhaseFlow.SatMin_SI
                            VAR_PowerFit(2).SatMax_SI = TwoPhaseFlow.SatMax_SI
                            VAR_PowerFit(3).SatMin_SI = TwoPhaseFlow.SatMin_SI
                            VAR_PowerFit(3).SatMax_SI = TwoPhaseFlow.SatMax_SI

                        Case Is = "modified Power"
                            VAR_ModPowerFit(2).YMax_SI = .Memory_Param(3, NSp)
                            VAR_ModPowerFit(3).YMax_SI = .Memory_Param(4, NSp)
                            VAR_ModPowerFit(2).Alpha_SI = .Memory_Param(7, NSp)
                            VAR_ModPowerFit(2).H_SI = .Memory_Param(8, NSp)
                            VAR_ModPowerFit(2).V_SI = .Memory_Param(9, NSp)
                            VAR_ModPowerFit(3).Alpha_SI = .Memory_Param(10, NSp)
                            VAR_ModPowerFit(3).H_SI = .Memory_Param(11, NSp)
                            VAR_ModPowerFit(3).V_SI = .Memory_Param(12, NSp)
                            VAR_ModPowerFit(2).SatMin_SI = TwoPhaseFlow.SatMin_SI
                            VAR_ModPowerFit(2).SatMax_SI = TwoPhaseFlow.SatMax_SI
                            VAR_ModPowerFit(3).SatMin_SI = TwoPhaseFlow.SatMin_SI
                            VAR_ModPowerFit(3).SatMax_SI = TwoPhaseFlow.SatMax_SI

                        ' "LET" is rewritten to "Kr LET", so the stored type ends with a single
                        ' spelling whichever of the two matched.
                        Case Is = "LET", "Kr LET"
                            VAR_InfoProperties(2).Analytical_Type = "Kr LET"
                            VAR_LETFit(2).YMax_SI = .Memory_Param(3, NSp)
                            VAR_LETFit(3).YMax_SI = .Memory_Param(4, NSp)
                            VAR_LETFit(2).L_SI = .Memory_Param(7, NSp)
                            VAR_LETFit(2).E_SI = .Memory_Param(8, NSp)
                            VAR_LETFit(2).T_SI = .Memory_Param(9, NSp)
                            VAR_LETFit(3).L_SI = .Memory_Param(10, NSp)
                            VAR_LETFit(3).E_SI = .Memory_Param(11, NSp)
                            VAR_LETFit(3).T_SI = .Memory_Param(12, NSp)
                            ' Each fit keeps its own copy of the saturation range, so it is copied
                            ' in after the shape parameters.
                            VAR_LETFit(2).SatMin_SI = TwoPhaseFlow.SatMin_SI
                            VAR_LETFit(2).SatMax_SI = TwoPhaseFlow.SatMax_SI
                            VAR_LETFit(3).SatMin_SI = TwoPhaseFlow.SatMin_SI
                            VAR_LETFit(3).SatMax_SI = TwoPhaseFlow.SatMax_SI
                    End Select
                    ' The Pc parameters are read from column 1 instead. The Pc type was reset from
                    ' the save above, so the branch taken below follows the saved type.
                    NSp = 1

                    Select Case VAR_InfoProperties(1).Analytical_Type
                        Case Is = "log(X^beta)"
                            ' The threshold mode decides which fields entries 33 and 34 fill. Any
                            ' mode other than the three listed leaves the log-beta fit untouched.
                            Select Case VAR_LogBetaFit(1).Threshold
                                Case Is = "threshold_Smax"
                                    VAR_LogBetaFit(1).PoSmax_SI = .Memory_Param(33, NSp)
                                    VAR_LogBetaFit(1).Pt_SI = .Memory_Param(34, NSp)
                                Case Is = "threshold_Smin"
                                    VAR_LogBetaFit(1).PoSmin_SI = .Memory_Param(33, NSp)
                                    VAR_LogBetaFit(1).Pt_SI = .Memory_Param(34, NSp)
                                Case Is = "nothreshold"
                                    VAR_LogBetaFit(1).Po_SI = .Memory_Param(33, NSp)
                                    VAR_LogBetaFit(1).beta_SI = .Memory_Param(35, NSp)
                                    ' Entry 36 holds the threshold saturation in SI. It is
                                    ' converted to dimensionless form, and So_SI is then
                                    ' recomputed from that dimensionless value, so the two fields
                                    ' stay consistent with each other.
                                    Threshold = .Memory_Param(36, NSp)
                                    ' The shared index is set to 1, the Pc property, before both
                                    ' conversion calls, so they run with that index in force.
                                    GEN_Definitions.Indice = 1
                                    VAR_LogBetaFit(1).So_Adim = GEN_Calcul_XAdim(Threshold)
                                    VAR_LogBetaFit(1).So_SI = GEN_Calcul_XReal(VAR_LogBetaFit(1).So_Adim)
                            End Select
                        Case Is = "Pc LET"   'c = log thresholds // p = linear
                            ' Pc LET uses entries 61 to 69: three pressures, then the L, E and T
                            ' values of the forced part, then those of the spontaneous part.
                            VAR_Pc_LETFit(1).Pmax_SI = .Memory_Param(61, NSp)
                            VAR_Pc_LETFit(1).Pt_SI = .Memory_Param(62, NSp)
                            VAR_Pc_LETFit(1).Pmin_SI = .Memory_Param(63, NSp)

                            VAR_Pc_LETFit(1).Forced_L_SI = .Memory_Param(64, NSp)
                            VAR_Pc_LETFit(1).Forced_E_SI = .Memory_Param(65, NSp)
                            VAR_Pc_LETFit(1).Forced_T_SI = .Memory_Param(66, NSp)
                            VAR_Pc_LETFit(1).Spontaneous_L_SI = .Memory_Param(67, NSp)
                            VAR_Pc_LETFit(1).Spontaneous_E_SI = .Memory_Param(68, NSp)
                            VAR_Pc_LETFit(1).Spontaneous_T_SI = .Memory_Param(69, NSp)
                    End Select

                    ' Only the Pc edit points (table 1) are put back here. The Kr points keep the
                    ' values the optimisation left.
                    Indice = 1
                    If VAR_EditPoints(Indice).NbPoints <> 0 Then
                        For Idef = 1 To VAR_EditPoints(Indice).NbPoints
                            VAR_EditPoints(Indice).Values_SI(1, Idef) = Var_EditPoints_Save(Indice).Values_SI(1, Idef)
                            VAR_EditPoints(Indice).Values_SI(2, Idef) = Var_EditPoints_Save(Indice).Values_SI(2, Idef)
                        Next
                    End If

                ' SavePc mirrors SaveKr. Pc keeps its optimised parameters from column 3, and Kr
                ' takes column 1 with its saved types and points.
                Case Is = "SavePc"
                    'saves only the Pc
                    NSp = 3
                    ' The range from column 3 is written only to the Kr properties 2 and 3. In
                    ' this branch property 1 keeps whatever range it already has.
                    TwoPhaseFlow.SatMin_SI = .Memory_Param(1, NSp)
                    TwoPhaseFlow.SatMax_SI = .Memory_Param(2, NSp)
                    VAR_InfoProperties(2).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                    VAR_InfoProperties(2).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI
                    VAR_InfoProperties(3).LowerX_Values_SI = TwoPhaseFlow.SatMin_SI
                    VAR_InfoProperties(3).LargerX_Values_SI = TwoPhaseFlow.SatMax_SI

                    VAR_InfoProperties(2).Analytical_Type = .KrRef_AnalyticalType_Save
                    VAR_InfoProperties(3).Analytical_Type = .KrNonRef_AnalyticalType_Save
                    ' Kr shape parameters switch to column 1, but the fits below still get the
                    ' saturation range read from column 3. The entry layout (3 to 12) is the same
                    ' as in the SaveKr branch.
                    NSp = 1

                    Select Case VAR_InfoProperties(2).Analytical_Type
                        Case Is = "splines"
                        Case Is = "power"
                            VAR_PowerFit(2).YMax_SI = .Memory_Param(3, NSp)
                            VAR_PowerFit(3).YMax_SI = .Memory_Param(4, NSp)
                            VAR_PowerFit(2).Alpha_SI = .Memory_Param(5, NSp)
                            VAR_PowerFit(3).Alpha_SI = .Memory_Param(6, NSp)
                            VAR_PowerFit(2).SatMin_SI = TwoPhaseFlow.SatMin_SI
                            VAR_PowerFit(2).SatMax_SI = TwoPhaseFlow.SatMax_SI
                            VAR_PowerFit(3).SatMin_SI = TwoPhaseFlow.SatMin_SI
                            VAR_PowerFit(3).SatMax_SI = TwoPhaseFlow.SatMax_SI

                        Case Is = "modified Power"
                            VAR_ModPowerFit(2).YMax_SI = .Memory_Param(3, NSp)
                            VAR_ModPowerFit(3).YMax_SI = .Memory_Param(4, NSp)
                            VAR_ModPowerFit(2).Alpha_SI = .Memory_Param(7, NSp)
                            VAR_ModPowerFit(2).H_SI = .Memory_Param(8, NSp)
                            VAR_ModPowerFit(2).V_SI = .Memory_Param(9, NSp)
                            VAR_ModPowerFit(3).Alpha_SI = .Memory_Param(10, NSp)
                            VAR_ModPowerFit(3).H_SI = .Memory_Param(11, NSp)
                            VAR_ModPowerFit(3).V_SI = .Memory_Param(12, NSp)
                            VAR_ModPowerFit(2).SatMin_SI = TwoPhaseFlow.SatMin_SI
                            VAR_ModPowerFit(2).SatMax_SI = TwoPhaseFlow.SatMax_SI
                            VAR_ModPowerFit(3).SatMin_SI = TwoPhaseFlow.SatMin_SI
                            VAR_ModPowerFit(3).SatMax_SI = TwoPhaseFlow.SatMax_SI

                        Case Is = "LET", "Kr LET"
                            VAR_InfoProperties(2).Analytical_Type = "Kr LET"
                            VAR_LETFit(2).YMax_SI = .Memory_Param(3, NSp)
                            VAR_LETFit(3).YMax_SI = .Memory_Param(4, NSp)
                            VAR_LETFit(2).L_SI = .Memory_Param(7, NSp)
                            VAR_LETFit(2).E_SI = .Memory_Param(8, NSp)
                            VAR_LETFit(2).T_SI = .Memory_Param(9, NSp)
                            VAR_LETFit(3).L_SI = .Memory_Param(10, NSp)
                            VAR_LETFit(3).E_SI = .Memory_Param(11, NSp)
                            VAR_LETFit(3).T_SI = .Memory_Param(12, NSp)
                            VAR_LETFit(2).SatMin_SI = TwoPhaseFlow.SatMin_SI
                            VAR_LETFit(2).SatMax_SI = TwoPhaseFlow.SatMax_SI
                            VAR_LETFit(3).SatMin_SI = TwoPhaseFlow.SatMin_SI
                            VAR_LETFit(3).SatMax_SI = TwoPhaseFlow.SatMax_SI
                    End Select
                    'restore the Kr points
                    For Indice = 2 To 3
                        ' Only the Kr tables 2 and 3 are restored from the saved points. The Pc
                        ' points stay as optimised.
                        If VAR_EditPoints(Indice).NbPoints <> 0 Then
                            For Idef = 1 To VAR_EditPoints(Indice).NbPoints
                                VAR_EditPoints(Indice).Values_SI(1, Idef) = Var_EditPoints_Save(Indice).Values_SI(1, Idef)
                                VAR_EditPoints(Indice).Values_SI(2, Idef) = Var_EditPoints_Save(Indice).Values_SI(2, Idef)
                            Next
                        End If
                    Next Indice

                    ' Back to column 3 for the optimised Pc parameters.
                    NSp = 3

                    ' In this branch the Pc type is not reset, so the current type selects which
                    ' entries (33 to 36 or 61 to 69) are read.
                    Select Case VAR_InfoProperties(1).Analytical_Type
                        Case Is = "log(X^beta)"
                            Select Case VAR_LogBetaFit(1).Threshold
                                Case Is = "threshold_Smax"
                                    VAR_LogBetaFit(1).PoSmax_SI = .Memory_Param(33, NSp)
                                    VAR_LogBetaFit(1).Pt_SI = .Memory_Param(34, NSp)
                                Case Is = "threshold_Smin"
                                    VAR_LogBetaFit(1).PoSmin_SI = .Memory_Param(33, NSp)
                                    VAR_LogBetaFit(1).Pt_SI = .Memory_Param(34, NSp)
                                Case Is = "nothreshold"
                                    VAR_LogBetaFit(1).Po_SI = .Memory_Param(33, NSp)
                                    VAR_LogBetaFit(1).beta_SI = .Memory_Param(35, NSp)
                                    Threshold = .Memory_Param(36, NSp)
                                    GEN_Definitions.Indice = 1
                                    VAR_LogBetaFit(1).So_Adim = GEN_Calcul_XAdim(Threshold)
                                    VAR_LogBetaFit(1).So_SI = GEN_Calcul_XReal(VAR_LogBetaFit(1).So_Adim)
                            End Select
                        Case Is = "Pc LET"   'c = log thresholds // p = linear
                            VAR_Pc_LETFit(1).Pmax_SI = .Memory_Param(61, NSp)
                            VAR_Pc_LETFit(1).Pt_SI = .Memory_Param(62, NSp)
                            VAR_Pc_LETFit(1).Pmin_SI = .Memory_Param(63, NSp)

                            VAR_Pc_LETFit(1).Forced_L_SI = .Memory_Param(64, NSp)
                            VAR_Pc_LETFit(1).Forced_E_SI = .Memory_Param(65, NSp)
                            VAR_Pc_LETFit(1).Forced_T_SI = .Memory_Param(66, NSp)
                            VAR_Pc_LETFit(1).Spontaneous_L_SI = .Memory_Param(67, NSp)
                            VAR_Pc_LETFit(1).Spontaneous_E_SI = .Memory_Param(68, NSp)
                            VAR_Pc_LETFit(1).Spontaneous_T_SI = .Memory_Param(69, NSp)
                    End Select

            End Select
        End With
        ' This runs once for every ExitType, including unrecognised ones, and only after all the
        ' fields above are set.
        Interpol_Optim_To_Edit()
    End Sub
#End Region
#Region "Calculation of Constraints matrix for BCNLS algorithm"
    ''' <summary>
    ''' From optimisation searches to be performed, return the number of constraints
    ''' Fills the matrices given as entry of the subroutine
    ''' Matrices are used for BCNLS algorithm
    ''' Results are saved in the matrix c that has NbConstraints rows x N columns
    ''' For instance if we optimise on the second node of Sw(Pc) table and the second node of Krn(S) table
    ''' we want Sw(n-1)<Sw<Sw(n+1)  and  Krn(n-1)<Krn<Krn(n+1) which means
    ''' Sw-Sw(n+1)>0 --> 0<Sw --> c(1,n-1)=-1 ; c(1,n)=0 ; c(1,n+1)=1 ; b1=Sw(n+1)
    '''   same way
    ''' Krn<Krn(n+1) --> c(2,n)=0 ; c(2,n+1)=-1  ; c(1,n+2)=1 ; b2=Krn(n+2)
    ''' 
    ''' </summary>
    ''' <param name="n">size of the problem (corresponds to number of search points</param>
    ''' <param name="MCON">number of constraints</param>
    ''' <param name="c">coefficient c matrix</param>
    ''' <param name="BL">Lower bound for the constraints (< coef of [x] ?)</param>
    ''' <param name="BU">Higher bound for the constraints (< coef of [x])</param>
    ''' <param name="XLB">Lower bound for the x values</param>
    ''' <param name="XUB">Higher bound for the x values</param>
    ''' <param name="IRTYPE">Table that Indicates the kind of bound (> 1 or < 0)</param>
    ''' <remarks>no constraints on x yet</remarks>
    Private Sub Optim_Calcul_Contraintes_BCNLS(ByRef n As Integer, ByRef MCON As Integer, ByRef c(,) As Double, _
                                     ByRef BL() As Double, ByRef BU() As Double, ByRef XLB() As Double, ByRef XUB() As Double, _
                                     ByRef IRTYPE As Integer())
        Dim NbCont As Integer
        Dim j As Integer
        Dim Indice As Integer
        Dim TopBound As Double

        TopBound = 100000.0
        ' MCON counts constraint rows and, once incremented, names the row being written. The Kr
        ' max branch is the exception: it always writes into row 1.
        MCON = 0
        ' Each column j is one optimisation variable, and Ref_Table(j) says which table it belongs
        ' to. Codes outside the listed ranges, such as 3 to 12 or 33 to 35, add no row.
        For j = 1 To n
            Select Case TPF_Defaut.TPF_Optim.Ref_Table(j)
                Case Is = 1, 2 'Kr max imposed  y<1
                    ' A row is added only when there are at least two variables and variable 2 has
                    ' code 2. The coefficients go to row 1, giving x1 - x2 with IRTYPE 1 and BU 0,
                    ' whichever of j = 1 or j = 2 triggered it.
                    If n > 1 Then 'case where there is a point for Sr and one for S1...idem for Kr
                        If TPF_Defaut.TPF_Optim.Ref_Table(2) = 2 Then
                            MCON = MCON + 1
                            c(1, 1) = 1
                            c(1, 2) = -1
                            IRTYPE(1) = 1
                            BU(1) = 0.0
                        End If
                    End If
                Case 13 To 22 'Pc Kr non Reference
                    With VAR_OptimPoints(2)
                        ' A table's optimised points fill NbPoints consecutive columns starting at
                        ' j. With fewer than two points there is no neighbour pair and no row.
                        If .NbPoints > 1 Then
                            ' NbCont starts at MCON and both rise together, so NbCont is always
                            ' the row just added.
                            NbCont = MCON
                            For Indice = 1 To .NbPoints - 1
                                ' A row is added only for neighbours whose third-row values differ
                                ' by exactly one, for example 4 and 5 but not 4 and 6. The row is
                                ' x(j+Indice-1) - x(j+Indice), with IRTYPE 1 and upper bound 0.
                                If .Values_SI(3, Indice) + 1 = .Values_SI(3, Indice + 1) Then
                                    MCON = MCON + 1
                                    NbCont = NbCont + 1
                                    'c(1,j) + c(2,j) < y < C(n-1,j) + c(n,j)
                                    c(NbCont, j + Indice - 1) = 1
                                    c(NbCont, j + Indice) = -1
                                    IRTYPE(NbCont) = 1
                                    BU(NbCont) = 0.0
                                End If
                            Next
                            ' Moving j forward by NbPoints - 1 makes Next land on the first column
                            ' after the block. For example, j = 5 with 4 points becomes 8 and then
                            ' 9, so columns 6 to 8 are not examined again as new blocks.
                            j = j + .NbPoints - 1
                        End If
                    End With

                Case 23 To 32 'Krw
                    With VAR_OptimPoints(3)
                        If .NbPoints > 1 Then
                            NbCont = MCON
                            For Indice = 1 To .NbPoints - 1
                                ' Same neighbour test as the non-reference block, but these rows
                                ' take IRTYPE 2 with lower bound BL 0, the opposite bound type.
                                If .Values_SI(3, Indice) + 1 = .Values_SI(3, Indice + 1) Then
                                    MCON = MCON + 1
                                    NbCont = NbCont + 1
                                    'c(1,j) + c(2,j) < y < C(n-1,j) + c(n,j)
                                    c(NbCont, j + Indice - 1) = 1
                                    c(NbCont, j + Indice) = -1
                                    IRTYPE(NbCont) = 2
                                    BL(NbCont) = 0.0
                                End If
                            Next
                            ' Skips the rest of the Krw block, as in the block above.
                            j = j + .NbPoints - 1
                        End If
                    End With
                    'NB FOR PC AND KR,Kr table in reference saturation Sw
                Case Is = 36  'kr Ref
                    ' Code 36 ties the variable to columns 1 and 2. At j = 2 one row x1 - x2 is
                    ' added, and its bound type follows Ref_Table(1): 1 gives IRTYPE 1 with BU 0,
                    ' and 2 gives IRTYPE 2 with BL 0. At j = 1 no row is added.
                    If j = 2 Then
                        If TPF_Defaut.TPF_Optim.Ref_Table(1) = 1 Then
                            'Y=Kr(Sw) <1
                            MCON = MCON + 1
                            c(MCON, 1) = 1
                            c(MCON, j) = -1
                            IRTYPE(MCON) = 1
                            BU(MCON) = 0.0
                        ElseIf TPF_Defaut.TPF_Optim.Ref_Table(1) = 2 Then
                            'Y=Kr(Sw) >0
                            MCON = MCON + 1
                            c(MCON, 1) = 1
                            c(MCON, j) = -1
                            IRTYPE(MCON) = 2
                            BL(MCON) = 0.0
                        End If
                    ElseIf j > 2 Then
                        ' For j beyond 2, up to two rows can be added: x1 - xj when variable 1 has
                        ' code 1, and x2 - xj when variable 2 has code 2, each with its own bound
                        ' type.
                        If TPF_Defaut.TPF_Optim.Ref_Table(1) = 1 Then
                            'Y=Kr(Sw) <1
                            MCON = MCON + 1
                            c(MCON, 1) = 1
                            c(MCON, j) = -1
                            IRTYPE(MCON) = 1
                            BU(MCON) = 0.0
                        End If
                        If TPF_Defaut.TPF_Optim.Ref_Table(2) = 2 Then
                            'kr mono
                            MCON = MCON + 1
                            c(MCON, 2) = 1
                            c(MCON, j) = -1
                            IRTYPE(MCON) = 2
                            BL(MCON) = 0.0
                        End If
                    End If
                Case 37 To 47 'Pc
                    With VAR_OptimPoints(1)
                        If .NbPoints > 1 Then
                            NbCont = MCON
                            For Indice = 1 To .NbPoints - 1
                                ' Pc neighbours use the same adjacency test and produce rows x(k)
                                ' - x(k+1) with IRTYPE 2 and BL 0.
                                If .Values_SI(3, Indice) + 1 = .Values_SI(3, Indice + 1) Then
                                    MCON = MCON + 1
                                    NbCont = NbCont + 1
                                    'c(1,j) + c(2,j) < y < C(n-1,j) + c(n,j)
                                    c(NbCont, j + Indice - 1) = 1
                                    c(NbCont, j + Indice) = -1
                                    IRTYPE(NbCont) = 2
                                    BL(NbCont) = 0.0
                                End If
                            Next
                            ' Skips the remaining Pc columns so the block is handled once.
                            j = j + .NbPoints - 1
                        End If
                    End With
            End Select
        Next

        ' With no constraint found, MCON becomes 1 and row 1 is blanked out below. When rows do
        ' exist the routine returns at once, and every entry of c, BL, BU and IRTYPE it did not
        ' write keeps whatever the caller passed in.
        If MCON = 0 Then
            MCON = 1
        Else
            Exit Sub
        End If
        ' Clears all n coefficients of the single row, both bounds, and sets its type to 0.
        For NbCont = 1 To MCON
            For j = 1 To n
                c(NbCont, j) = 0.0
            Next
            BL(NbCont) = 0.0
            BU(NbCont) = 0.0
            IRTYPE(NbCont) = 0
        Next

    End Sub
#End Region

#Region "Calculation of G matrix for L-BFGS algorithm"
    ''' <summary>
    ''' From optimisation searches to be performed, return the constraints values
    ''' in the G array, as required for Lapack algorithm
    ''' G has been initialised out side this subroutine, with a correct size,
    ''' according to the number of constraints
    ''' </summary>
    ''' <param name="G">Array that contains constraints value (G=0 for constraints respected</param>
    ''' <remarks>NB :
    ''' - that the variables n and Nbreel are not the same
    '''   as n takes into account that Saturation from Sw are only considered one variable
    ''' - all entry saturation are between 0 and 1</remarks>
    Private Sub Optim_Calcul_Contraintes_PcKr(ByRef G() As Double)
        Dim i As Integer
        Dim Po As Double
        Dim ContMax(1) As Integer
        Dim KrR As Double
        Dim op As Boolean

        ' G is filled in blocks of CT_NbPoints values. G(1) is set to 2. The Kr value block comes
        ' first, then the Kr derivative block, then the Pc derivative block, and each block exists
        ' only when its flag is on.
        With TPF_Defaut.TPF_Optim

            'First we check wether constraints are respected or not
            '-------------------------------------------------
            G(1) = 2
            ' CInt(True) is -1 in Visual Basic, so ContMax(0) is 2 * CT_NbPoints when Kr_Positif
            ' is on and 0 otherwise. ContMax(1) adds another 2 * CT_NbPoints when Kr_Monotonous is
            ' on. With 10 points and both flags on, the offsets are 20 and 40, and G must then
            ' reach index 51 if Pc_Monotonous is also on.
            ContMax(0) = -2 * CInt(.Kr_Positif) * .CT_NbPoints
            ContMax(1) = -2 * CInt(.Kr_Monotonous) * .CT_NbPoints + ContMax(0)
            For i = 1 To .CT_NbPoints
                ' The samples are the midpoints of CT_NbPoints equal intervals on 0 to 1. With 10
                ' points they run 0.05, 0.15, ..., 0.95, so the ends 0 and 1 are never evaluated.
                Po = (i - 0.5) / .CT_NbPoints 'Value of the Sw
                'kr between 0 and 1
                If .Kr_Positif Then
                    ' The shared Indice is the only thing that differs between the paired calls,
                    ' so it is set to 2, 3 or 1 just before each call to pick the curve that is
                    ' evaluated.
                    Indice = 2
                    Call Calcul_Analytical(Po, KrR, op)
                    ' When the evaluation reports failure through op, the entry is set to 1 rather
                    ' than left with a stale value.
                    If op Then
                        G(1 + i) = KrR
                    Else
                        G(1 + i) = 1
                    End If
                    Indice = 3
                    Call Calcul_Analytical(Po, KrR, op)
                    If op Then
                        ' The non-reference Kr values sit CT_NbPoints entries after the reference
                        ' ones. With 10 points that is G(12) to G(21) after G(2) to G(11).
                        G(1 + i + .CT_NbPoints) = KrR
                    Else
                        G(1 + i + .CT_NbPoints) = 1
                    End If
                End If

                'First derivative always positive for the monotonous constraint
                If .Kr_Monotonous Then
                    Indice = 2
                    Call Calcul_Analytical_Deriv(1, Po, KrR, op)
                    If op Then
                        ' The reference Kr slope is stored as it is, starting right after the
                        ' value block (offset ContMax(0)).
                        G(1 + ContMax(0) + i) = KrR
                    Else
                        G(1 + ContMax(0) + i) = 1
                    End If
                    Indice = 3
                    Call Calcul_Analytical_Deriv(1, Po, KrR, op)
                    If op Then
                        ' The non-reference slope is stored negated. This is the only sign
                        ' difference from the reference block, so a falling curve gives positive
                        ' entries here.
                        G(1 + ContMax(0) + .CT_NbPoints + i) = -KrR
                    Else
                        G(1 + ContMax(0) + .CT_NbPoints + i) = 1
                    End If
                End If

                If .Pc_Monotonous Then
                    Indice = 1
                    ' The Pc derivative is evaluated with Indice 1, and its block starts at
                    ' ContMax(1), so it packs right after whichever Kr blocks are switched on.
                    Call Calcul_Analytical_Deriv(1, Po, KrR, op)
                    If op Then
                        ' The Pc slope is stored negated, as for the non-reference Kr, and a
                        ' failed evaluation gives 1 as in the other blocks.
                        G(1 + ContMax(1) + i) = -KrR
                    Else
                        G(1 + ContMax(1) + i) = 1
                    End If

                End If
            Next
        End With
    End Sub
#End Region

End Module
