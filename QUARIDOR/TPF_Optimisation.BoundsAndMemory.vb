' Sets the search bounds for the parameters of a two-phase-flow fit and copies fitted parameters
' between the TPF_Optim fields and its Memory_Param table. Calcul_Bornes gives bounds for one
' table index, and Calcul_Bornes_BCNLS fills the XLB/XUB arrays for all n optimisation variables
' through Ref_Table. Final_To_Memory and Initial_To_Memory write a result into column Memory_Index
' of Memory_Param, using row numbers that match the indices the bound routines switch on (13-22,
' 23-32, 37 onward, 61-63). Interpol_Optim_To_Edit then puts either kept or reverted point values
' back into VAR_EditPoints and refits interpolated curves. Option Compare Text makes every string
' test here, including the Select Case on model names, case-insensitive.
Option Compare Text

Imports QUARIDOR.TPF_Defaut
Imports System.Math

Partial Module TPF_Optimisation
#Region "Initialisation des bornes"
    ''' <summary>
    ''' Inf and Sup are output only: their incoming values are overwritten from the custom tables
    ''' and then clamped or replaced according to Indice_Table.
    ''' </summary>
    Private Sub Calcul_Bornes(ByRef Indice_Table As Integer, ByRef Value As Double, ByRef Inf As Double, ByRef Sup As Double) 'Initialise Inf et Sup avec une valeur par defaut
        Dim i As Integer
        Dim c As Double
        ' c is a fixed divisor of 100000 used for indices 33-34 and 61-63, so a table bound of 5
        ' becomes 5 / 100000 = 0.00005.
        c = 100000
        ' The table bounds are the starting point for every index, and Value is read only by the
        ' cases for 13-32 and 37-47.
        Inf = TPF_Optim.Low_Customized(Indice_Table)
        Sup = TPF_Optim.Up_Customized(Indice_Table)
        ' Because of Option Compare Text, a model name such as "kr let" also takes this branch.
        If VAR_InfoProperties(2).Analytical_Type = "Kr LET" Then
            ' For "Kr LET" the custom bounds of indices 7 to 12 are read 6 entries further on in
            ' the tables.
            If Indice_Table > 6 And Indice_Table < 13 Then
                Inf = TPF_Optim.Low_Customized(Indice_Table + 6)
                Sup = TPF_Optim.Up_Customized(Indice_Table + 6)
            End If
        End If
        ' Indices with no case here (9, 12, 35, 48-60, and above 63) keep the table bounds
        ' unchanged.
        Select Case Indice_Table
            Case 1 'SaturatedWaterSaturation_OP
                If Inf < 0.0 Then
                    Inf = 0.0
                End If
                ' The cap is set 0.1 below SatMax_SI and not at it, so with SatMax_SI = 0.8 and a
                ' table Sup of 0.9 the bound becomes 0.7. A Sup of exactly 0.8 is left as it is.
                If Sup > TwoPhaseFlow.SatMax_SI Then
                    Sup = TwoPhaseFlow.SatMax_SI - 0.1
                End If
            Case 2 'ResidualWaterSaturation
                ' The floor is SatMin_SI + 0.1. For example, SatMin_SI = 0.2 with a table Inf of
                ' 0.1 gives Inf = 0.3.
                If Inf < TwoPhaseFlow.SatMin_SI Then
                    Inf = TwoPhaseFlow.SatMin_SI + 0.1
                End If
                If Sup > 1.0 Then
                    Sup = 1.0
                End If
            Case 3, 4 ' ResidualTotalSaturation_OP, ResidualTotalSaturation
                ' A negative lower bound is raised to 0.01 rather than 0, while a bound of exactly
                ' 0 is kept.
                If Inf < 0.0 Then
                    Inf = 0.01
                End If
            Case 5, 6, 7, 10 'WaterPhaseRelativePermeabilityMaximalValue_OP, OilPhaseRelativePermeabilityMaximalValue_OP, GasPhaseRelativePermeabilityMaximalValue_OP, 
                '  WaterSurfactantPhaseRelativePermeabilityMaximalValue_OP
                If Inf < 0.0 Then
                    Inf = 0.1
                End If
            Case 8, 11 'WaterPhaseRelativePermeabilityExponentValue_OP, WaterSurfactantPhaseRelativePermeabilityExponentValue_OP
                If Inf < 0.0 Then
                    Inf = 0.0
                End If
            ' The custom table is ignored here and the interval is a factor of two around the
            ' current value, so Value = 30 gives [15, 60].
            Case 13 To 32 'SurfaceTension = dans le BCNLS
                Inf = Value / 2
                Sup = Value * 2
            Case 33 To 34 'hysteretic critical capillary numbers
                ' For example, table bounds of 1 and 50 become 0.00001 and 0.0005.
                Inf = Inf / c
                Sup = Sup / c
            Case 36 ' Wetting_Critical_Saturation
                ' Unlike index 2, these are plain clamps to [SatMin_SI, SatMax_SI] with no 0.1
                ' margin.
                If Inf < TwoPhaseFlow.SatMin_SI Then
                    Inf = TwoPhaseFlow.SatMin_SI
                End If
                If Sup > TwoPhaseFlow.SatMax_SI Then
                    Sup = TwoPhaseFlow.SatMax_SI
                End If
            Case 37 To 47 'W_SURF_SO_DATA, W_SURF_SR_DATA, W_SURF_KRW_DATA, W_SURF_KRSO_DATA, W_SURF_KRWS_DATA, W_MISC_PC_DATA, 
                'O_SURF_KRW_DATA, O_SURF_KRO_DATA, O_MISC_PC_DATA, G_SURF_SG_DATA, G_SURF_KRG_DATA, G_SURF_KRO_DATA
                ' ATTENTION : on n'utilise 47 - WS/O_MISC_KRP_DATA : 1= PERMEABILITE RELATIVE DE L'EAU TENSIOACTIVE(L'AUTRE PHASE ETANT LE GAZ)
                '2= PERMEABILITE RELATIVE DE L'EAU TENSIOACTIVE(L'AUTRE PHASE ETANT LE PETROLE)
                '3= PERMEABILITE RELATIVE DU PETROLE (L'AUTRE PHASE ETANT LE GAZ)
                '4= PERMEABILITE RELATIVE DU PETROLE (L'AUTRE PHASE ETANT L'EAU TENSIOACTIVE)
                If Value > 0 Then
                    Inf = Value / 2
                    Sup = Value * 2
                Else
                    Inf = Value * 2
                    Sup = Value / 2
                End If
            Case 61, 62, 63             'PcLET_Pmax, PcLET_Pt et PcLET_Pmin
                Inf = Inf / c
                Sup = Sup / c
        End Select
    End Sub

    ''' <summary>
    ''' Fills XLB(1..n) and XUB(1..n) for the n optimisation variables. Each variable's table index
    ''' comes from TPF_Optim.Ref_Table, and the clamps are the same as in Calcul_Bornes. Point
    ''' blocks (13-22, 23-32, 37-47) are handled as whole runs of consecutive variables, starting at
    ''' i, instead of one variable at a time.
    ''' </summary>
    Private Sub Calcul_Bornes_BCNLS(ByRef n As Integer, ByRef X() As Double, ByRef XLB() As Double, ByRef XUB() As Double) 'Initialise Inf et Sup avec une valeur par defaut
        Dim i As Integer
        Dim a As Integer
        Dim Indice_Table As Integer
        Dim c As Double
        c = 100000
        ' Inside the point cases, i is moved forward by NbPoints - 1, so Next i resumes after the
        ' block. The upper limit n is evaluated only once, at loop entry.
        For i = 1 To n
            Indice_Table = TPF_Optim.Ref_Table(i)
            XLB(i) = TPF_Optim.Low_Customized(Indice_Table)
            XUB(i) = TPF_Optim.Up_Customized(Indice_Table)
            If VAR_InfoProperties(2).Analytical_Type = "Kr LET" Then
                ' As in Calcul_Bornes, the LET shift of 6 table entries applies only to indices
                ' 7 to 12.
                If Indice_Table > 6 And Indice_Table < 13 Then
                    XLB(i) = TPF_Optim.Low_Customized(Indice_Table + 6)
                    XUB(i) = TPF_Optim.Up_Customized(Indice_Table + 6)
                End If
            End If
            Select Case Indice_Table
                Case 1 'SaturatedWaterSaturation_OP
                    If XLB(i) < 0.0 Then
                        XLB(i) = 0.0
                    End If
                    If XUB(i) > TwoPhaseFlow.SatMax_SI Then
                        XUB(i) = TwoPhaseFlow.SatMax_SI - 0.1
                    End If
                Case 2 'ResidualWaterSaturation
                    If XLB(i) < TwoPhaseFlow.SatMin_SI Then
                        XLB(i) = TwoPhaseFlow.SatMin_SI + 0.1
                    End If
                    If XUB(i) > 1.0 Then
                        XUB(i) = 1.0
                    End If
                Case 3, 4 ' ResidualTotalSaturation_OP, ResidualTotalSaturation
                    If XLB(i) < 0.0 Then
                        XLB(i) = 0.01
                    End If
                Case 5, 6, 7, 10 'WaterPhaseRelativePermeabilityMaximalValue_OP, OilPhaseRelativePermeabilityMaximalValue_OP, GasPhaseRelativePermeabilityMaximalValue_OP, 
                    '  WaterSurfactantPhaseRelativePermeabilityMaximalValue_OP
                    If XLB(i) < 0.0 Then
                        XLB(i) = 0.1
                    End If
                Case 8, 11 'WaterPhaseRelativePermeabilityExponentValue_OP, WaterSurfactantPhaseRelativePermeabilityExponentValue_OP
                    If XLB(i) < 0.0 Then
                        XLB(i) = 0.0
                    End If
                Case 33 To 34 'hysteretic critical capillary numbers
                    XLB(i) = XLB(i) / c
                    XUB(i) = XUB(i) / c
                Case 36 ' Wetting_Critical_Saturation
                    If XLB(i) < TwoPhaseFlow.SatMin_SI Then
                        XLB(i) = TwoPhaseFlow.SatMin_SI
                    End If
                    If XUB(i) > TwoPhaseFlow.SatMax_SI Then
                        XUB(i) = TwoPhaseFlow.SatMax_SI
                    End If
                ' The block of VAR_OptimPoints(2).NbPoints variables is expected to start at i,
                ' with table indices Indice_Table onward. Values_SI(3, a) is each point's row in
                ' the edit table, and points on consecutive rows form a run that shares one
                ' interval. Example: NbPoints = 3 with rows 4, 5, 9 gives the first two points
                ' [Low(T), Up(T+1)] and the third [Low(T+2), Up(T+2)].
                Case 13 To 22 'SurfaceTension
                    With VAR_OptimPoints(2)
                        If .NbPoints >= 1 Then
                            XLB(i) = TPF_Optim.Low_Customized(Indice_Table)
                            ' In the forward pass, a point whose row follows the previous point's
                            ' row directly inherits that point's lower bound, so a run takes the
                            ' lower bound of its first point.
                            For a = 1 To .NbPoints - 1
                                If .Values_SI(3, a) + 1 = .Values_SI(3, a + 1) Then
                                    XLB(i + a) = XLB(i + a - 1)
                                Else
                                    XLB(i + a) = TPF_Optim.Low_Customized(Indice_Table + a)
                                End If
                            Next a
                            ' In the backward pass, the last point takes its own table upper
                            ' bound, and each earlier adjacent point copies the later one, so a
                            ' run takes the upper bound of its last point.
                            XUB(i + .NbPoints - 1) = TPF_Optim.Up_Customized(Indice_Table + .NbPoints - 1)
                            For a = .NbPoints - 1 To 1 Step -1
                                If .Values_SI(3, a + 1) = .Values_SI(3, a) + 1 Then
                                    XUB(i + a - 1) = XUB(i + a)
                                Else
                                    XUB(i + a - 1) = TPF_Optim.Up_Customized(Indice_Table + a - 1)
                                End If
                            Next a
                            i = i + .NbPoints - 1
                        End If
                    End With
                ' This is the mirror of the surface-tension block: within a run of adjacent rows
                ' the upper bound comes from the first point and the lower bound from the last
                ' point.
                Case 23 To 32 'ContactAngles
                    With VAR_OptimPoints(3)
                        If .NbPoints >= 1 Then
                            XUB(i) = TPF_Optim.Up_Customized(Indice_Table)
                            For a = 1 To .NbPoints - 1
                                If .Values_SI(3, a) + 1 = .Values_SI(3, a + 1) Then
                                    XUB(i + a) = XUB(i + a - 1)
                                Else
                                    XUB(i + a) = TPF_Optim.Up_Customized(Indice_Table + a)
                                End If
                            Next a
                            XLB(i + .NbPoints - 1) = TPF_Optim.Low_Customized(Indice_Table + .NbPoints - 1)
                            For a = .NbPoints - 1 To 1 Step -1
                                If .Values_SI(3, a + 1) = .Values_SI(3, a) + 1 Then
                                    XLB(i + a - 1) = XLB(i + a)
                                Else
                                    XLB(i + a - 1) = TPF_Optim.Low_Customized(Indice_Table + a - 1)
                                End If
                            Next a
                            i = i + .NbPoints - 1
                        End If
                    End With
                Case 37 To 47 'W_SURF_SO_DATA, W_SURF_SR_DATA, W_SURF_KRW_DATA, W_SURF_KRSO_DATA, W_SURF_KRWS_DATA, W_MISC_PC_DATA, 
                    'O_SURF_KRW_DATA, O_SURF_KRO_DATA, O_MISC_PC_DATA, G_SURF_SG_DATA, G_SURF_KRG_DATA, G_SURF_KRO_DATA
                    ' ATTENTION : on n'utilise pas 47 - WS/O_MISC_KRP_DATA : 1= PERMEABILITE RELATIVE DE L'EAU TENSIOACTIVE(L'AUTRE PHASE ETANT LE GAZ)
                    '2= PERMEABILITE RELATIVE DE L'EAU TENSIOACTIVE(L'AUTRE PHASE ETANT LE PETROLE)
                    '3= PERMEABILITE RELATIVE DU PETROLE (L'AUTRE PHASE ETANT LE GAZ)
                    '4= PERMEABILITE RELATIVE DU PETROLE (L'AUTRE PHASE ETANT L'EAU TENSIOACTIVE)
                    '5=critical capillary number of the wetting phase(numérateur)
                    '6=critical capillary number of the wetting phase(dénominateur)
                    With VAR_OptimPoints(1)
                        ' Same run logic as the contact angles, using point set 1, but every table
                        ' bound taken here is divided by c. For example, an upper table value of
                        ' 2000 becomes 0.02.
                        If .NbPoints >= 1 Then
                            XUB(i) = TPF_Optim.Up_Customized(Indice_Table) / c
                            For a = 1 To .NbPoints - 1
                                If .Values_SI(3, a) + 1 = .Values_SI(3, a + 1) Then
                                    XUB(i + a) = XUB(i + a - 1)
                                Else
                                    XUB(i + a) = TPF_Optim.Up_Customized(Indice_Table + a) / c
                                End If
                            Next a
                            XLB(i + .NbPoints - 1) = TPF_Optim.Low_Customized(Indice_Table + .NbPoints - 1) / c
                            For a = .NbPoints - 1 To 1 Step -1
                                If .Values_SI(3, a + 1) = .Values_SI(3, a) + 1 Then
                                    XLB(i + a - 1) = XLB(i + a)
                                Else
                                    XLB(i + a - 1) = TPF_Optim.Low_Customized(Indice_Table + a - 1) / c
                                End If
                            Next a
                            i = i + .NbPoints - 1 'les points sont trie par ordre croissant dans la table VAR_OptimPoints donc en cas de points au meme abscisse pour 
                            'le meme type (exp : 2 points Pcr pour un Sw donne par exemple), l'ordre du 2e et du 3e point est forcement croissant
                            '(ex : XLB(i)=0.01 et XLB(i+1)=0.03 l'ensemble fonctionne car dans la table Low_Customized les bornes sont toujours croissantes)
                        End If
                    End With
                Case 61, 62, 63             'PcLET_Pmax, PcLET_Pt et PcLET_Pmin
                    ' These are divided after any earlier adjustment, the same as for indices
                    ' 33-34 above.
                    XLB(i) = XLB(i) / c
                    XUB(i) = XUB(i) / c
            End Select
        Next i
    End Sub
#End Region
#Region "Enregistrement des données 'final' et 'initial' en MEMOIRE"
    ''' <summary>
    ''' Copies the *_Final_SI results into column TPF_Optim.Memory_Index of Memory_Param. Only the
    ''' rows for the active Kr model (VAR_InfoProperties(2)) and the active Pc model
    ''' (VAR_InfoProperties(1)) are written, and all other rows of that column keep their previous
    ''' contents.
    ''' </summary>
    Public Sub Final_To_Memory()
        Dim a As Integer
        Dim i As Integer
        Dim ii As Integer
        With TPF_Optim
            ' Rows 1-4 are written for every model, and the column number is read once from
            ' Memory_Index, so it must be set before the call.
            i = .Memory_Index
            .Memory_Param(1, i) = .SatMin_Final_SI
            .Memory_Param(2, i) = .SatMax_Final_SI
            .Memory_Param(3, i) = .Ref_KrMax_Final_SI
            .Memory_Param(4, i) = .NonRef_KrMax_Final_SI
            Select Case VAR_InfoProperties(2).Analytical_Type
                ' The "splines" Kr model stores nothing beyond rows 1-4.
                Case "splines"
                Case "power"
                    .Memory_Param(5, i) = .Ref_Power_Alpha_Final_SI
                    .Memory_Param(6, i) = .NonRef_Power_Alpha_Final_SI
                Case "modified Power"
                    ' Modified Power and LET both use rows 7-12, so the row meaning depends on
                    ' which Kr model is active.
                    .Memory_Param(7, i) = .Ref_ModPower_Alpha_Final_SI
                    .Memory_Param(8, i) = .Ref_ModPower_H_Final_SI
                    .Memory_Param(9, i) = .Ref_ModPower_V_Final_SI
                    .Memory_Param(10, i) = .NonRef_ModPower_Alpha_Final_SI
                    .Memory_Param(11, i) = .NonRef_ModPower_H_Final_SI
                    .Memory_Param(12, i) = .NonRef_ModPower_V_Final_SI
                Case "LET", "Kr LET"
                    .Memory_Param(7, i) = .Ref_LET_L_Final_SI
                    .Memory_Param(8, i) = .Ref_LET_E_Final_SI
                    .Memory_Param(9, i) = .Ref_LET_T_Final_SI
                    .Memory_Param(10, i) = .NonRef_LET_L_Final_SI
                    .Memory_Param(11, i) = .NonRef_LET_E_Final_SI
                    .Memory_Param(12, i) = .NonRef_LET_T_Final_SI
                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    ' Point set 2 fills rows 13-22 and set 3 fills rows 23-32, so each set fits in
                    ' ten rows. An empty set leaves its rows untouched.
                    If VAR_OptimPoints(2).NbPoints <> 0 Then
                        a = 12
                        For ii = 1 To VAR_OptimPoints(2).NbPoints
                            .Memory_Param(a + ii, i) = .OptimPoints_Final_SI(2, ii)
                        Next ii
                    End If

                    If VAR_OptimPoints(3).NbPoints <> 0 Then
                        a = 22
                        For ii = 1 To VAR_OptimPoints(3).NbPoints
                            .Memory_Param(a + ii, i) = .OptimPoints_Final_SI(3, ii)
                        Next ii
                    End If
            End Select

            ' The Pc model uses rows 33-36 for log(X^beta), 61-69 for Pc LET, and row 37 onward
            ' for interpolation points of set 1.
            Select Case VAR_InfoProperties(1).Analytical_Type
                Case "splines"
                Case "log(X^beta)"
                    .Memory_Param(33, i) = .Pc_LogBeta_Po_Final_SI
                    .Memory_Param(34, i) = .Pc_LogBeta_Pt_Final_SI
                    .Memory_Param(35, i) = .Pc_LogBeta_Beta_Final_SI
                    .Memory_Param(36, i) = .Pc_LogBeta_So_Final_SI
                Case "Pc LET"
                    .Memory_Param(61, i) = .PcLET_Pmax_Final_SI
                    .Memory_Param(62, i) = .PcLET_Pt_Final_SI
                    .Memory_Param(63, i) = .PcLET_Pmin_Final_SI
                    .Memory_Param(64, i) = .PcLET_Forced_L_Final_SI
                    .Memory_Param(65, i) = .PcLET_Forced_E_Final_SI
                    .Memory_Param(66, i) = .PcLET_Forced_T_Final_SI
                    .Memory_Param(67, i) = .PcLET_Spontaneous_L_Final_SI
                    .Memory_Param(68, i) = .PcLET_Spontaneous_E_Final_SI
                    .Memory_Param(69, i) = .PcLET_Spontaneous_T_Final_SI
                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    If VAR_OptimPoints(1).NbPoints <> 0 Then
                        a = 36
                        For ii = 1 To VAR_OptimPoints(1).NbPoints
                            .Memory_Param(a + ii, i) = .OptimPoints_Final_SI(1, ii)
                        Next ii
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Mirror of Final_To_Memory for the *_Initial_SI values, using the same row layout in column
    ''' Memory_Index.
    ''' </summary>
    Public Sub Initial_To_Memory()
        Dim a As Integer
        Dim i As Integer
        Dim ii As Integer
        With TPF_Optim
            i = .Memory_Index
            .Memory_Param(1, i) = .SatMin_Initial_SI
            .Memory_Param(2, i) = .SatMax_Initial_SI
            .Memory_Param(3, i) = .Ref_KrMax_Initial_SI
            .Memory_Param(4, i) = .NonRef_KrMax_Initial_SI
            Select Case VAR_InfoProperties(2).Analytical_Type
                Case "splines"
                Case "power"
                    .Memory_Param(5, i) = .Ref_Power_Alpha_Initial_SI
                    .Memory_Param(6, i) = .NonRef_Power_Alpha_Initial_SI
                Case "modified Power"
                    .Memory_Param(7, i) = .Ref_ModPower_Alpha_Initial_SI
                    .Memory_Param(8, i) = .Ref_ModPower_H_Initial_SI
                    .Memory_Param(9, i) = .Ref_ModPower_V_Initial_SI
                    .Memory_Param(10, i) = .NonRef_ModPower_Alpha_Initial_SI
                    .Memory_Param(11, i) = .NonRef_ModPower_H_Initial_SI
                    .Memory_Param(12, i) = .NonRef_ModPower_V_Initial_SI
                Case "LET", "Kr LET"
                    ' This rewrites the Kr model name from "LET" to "Kr LET", so later calls to
                    ' Calcul_Bornes and Calcul_Bornes_BCNLS apply the six-entry table shift for
                    ' indices 7-12.
                    VAR_InfoProperties(2).Analytical_Type = "Kr LET"
                    .Memory_Param(7, i) = .Ref_LET_L_Initial_SI
                    .Memory_Param(8, i) = .Ref_LET_E_Initial_SI
                    .Memory_Param(9, i) = .Ref_LET_T_Initial_SI
                    .Memory_Param(10, i) = .NonRef_LET_L_Initial_SI
                    .Memory_Param(11, i) = .NonRef_LET_E_Initial_SI
                    .Memory_Param(12, i) = .NonRef_LET_T_Initial_SI
                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    If VAR_OptimPoints(2).NbPoints <> 0 Then
                        a = 12
                        For ii = 1 To VAR_OptimPoints(2).NbPoints
                            .Memory_Param(a + ii, i) = .OptimPoints_Initial_SI(2, ii)
                        Next ii
                    End If
                    If VAR_OptimPoints(3).NbPoints <> 0 Then
                        a = 22
                        For ii = 1 To VAR_OptimPoints(3).NbPoints
                            .Memory_Param(a + ii, i) = .OptimPoints_Initial_SI(3, ii)
                        Next ii
                    End If
            End Select

            ' Unlike Final_To_Memory, there is no "splines" case here, but the outcome is the
            ' same: that model stores nothing in the Pc rows.
            Select Case VAR_InfoProperties(1).Analytical_Type
                Case "log(X^beta)"
                    .Memory_Param(33, i) = .Pc_LogBeta_Po_Initial_SI
                    .Memory_Param(34, i) = .Pc_LogBeta_Pt_Initial_SI
                    .Memory_Param(35, i) = .Pc_LogBeta_Beta_Initial_SI
                    .Memory_Param(36, i) = .Pc_LogBeta_So_Initial_SI
                Case "Pc LET"
                    .Memory_Param(61, i) = .PcLET_Pmax_Initial_SI
                    .Memory_Param(62, i) = .PcLET_Pt_Initial_SI
                    .Memory_Param(63, i) = .PcLET_Pmin_Initial_SI
                    .Memory_Param(64, i) = .PcLET_Forced_L_Initial_SI
                    .Memory_Param(65, i) = .PcLET_Forced_E_Initial_SI
                    .Memory_Param(66, i) = .PcLET_Forced_T_Initial_SI
                    .Memory_Param(67, i) = .PcLET_Spontaneous_L_Initial_SI
                    .Memory_Param(68, i) = .PcLET_Spontaneous_E_Initial_SI
                    .Memory_Param(69, i) = .PcLET_Spontaneous_T_Initial_SI
                Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                    If VAR_OptimPoints(1).NbPoints <> 0 Then
                        a = 36
                        For ii = 1 To VAR_OptimPoints(1).NbPoints
                            .Memory_Param(a + ii, i) = .OptimPoints_Initial_SI(1, ii)
                        Next ii
                    End If
            End Select
        End With
    End Sub
#End Region
#Region "Placement des points optimisés en points d'edition"
    ''' <summary>
    ''' Ends an optimisation by choosing, for each point set, either the optimised values or the
    ''' saved edit values according to TPF_Optim.ExitType. It writes those values into
    ''' VAR_EditPoints, clears the optimisation point lists and refits the interpolated curves.
    ''' </summary>
    Private Sub Interpol_Optim_To_Edit()
        Dim i As Integer
        Dim k As Integer
        Dim a As Integer
        Dim ii As Integer
        Dim Row As Integer
        Dim Row_Save As Integer
        Dim Index_Save As Integer
        Dim Index As Integer
        Dim Indice_Memo As Integer

        Dim Memory_Index As Boolean
        ' The shared Indice is changed in the loop below and restored at the end, so callers see
        ' its original value.
        Indice_Memo = Indice
        Select Case TPF_Optim.ExitType
            ' Every point in all three sets is reverted to the value saved in VAR_EditPoints_Save,
            ' at the edit row stored in Values_SI(3, i).
            Case "NoSave"
                For k = 1 To 3
                    For i = 1 To VAR_OptimPoints(k).NbPoints
                        Row_Save = CInt(VAR_OptimPoints(k).Values_SI(3, i))
                        VAR_OptimPoints(k).Values_SI(2, i) = VAR_EditPoints_Save(k).Values_SI(2, Row_Save)
                    Next
                Next k
            Case "SaveKrPc"
                ' Memory column 3 is selected before the call to Memory_to_Simul. The optimisation
                ' points keep their current values.
                TPF_Optim.Memory_Index = 3
                Call Memory_to_Simul(Memory_Index)
            Case "SaveKr"
                ' The Kr point sets (2 and 3) are taken from memory column 3, rows 13-22 and
                ' 23-32, and the Pc set 1 is reverted from VAR_EditPoints_Save.
                ii = 3
                If VAR_OptimPoints(2).NbPoints <> 0 Then
                    a = 12
                    For i = 1 To VAR_OptimPoints(2).NbPoints
                        VAR_OptimPoints(2).Values_SI(2, i) = TPF_Optim.Memory_Param(a + i, ii)
                    Next
                End If
                If VAR_OptimPoints(3).NbPoints <> 0 Then
                    a = 22
                    For i = 1 To VAR_OptimPoints(3).NbPoints
                        VAR_OptimPoints(3).Values_SI(2, i) = TPF_Optim.Memory_Param(a + i, ii)
                    Next
                End If
                If VAR_OptimPoints(1).NbPoints <> 0 Then
                    For i = 1 To VAR_OptimPoints(1).NbPoints
                        Row_Save = CInt(VAR_OptimPoints(1).Values_SI(3, i))
                        VAR_OptimPoints(1).Values_SI(2, i) = VAR_EditPoints_Save(1).Values_SI(2, Row_Save)
                    Next
                End If
            Case "SavePc"
                ' The reverse of "SaveKr": sets 2 and 3 are reverted from the saved edit points,
                ' and set 1 is read from memory column 3, row 37 onward.
                If VAR_OptimPoints(2).NbPoints <> 0 Then
                    For i = 1 To VAR_OptimPoints(2).NbPoints
                        Row_Save = CInt(VAR_OptimPoints(2).Values_SI(3, i))
                        VAR_OptimPoints(2).Values_SI(2, i) = VAR_EditPoints_Save(2).Values_SI(2, Row_Save)
                    Next
                End If
                If VAR_OptimPoints(3).NbPoints <> 0 Then
                    For i = 1 To VAR_OptimPoints(3).NbPoints
                        Row_Save = CInt(VAR_OptimPoints(3).Values_SI(3, i))
                        VAR_OptimPoints(3).Values_SI(2, i) = VAR_EditPoints_Save(3).Values_SI(2, Row_Save)
                    Next
                End If
                Index_Save = 3
                If VAR_OptimPoints(1).NbPoints <> 0 Then
                    a = 36
                    For i = 1 To VAR_OptimPoints(1).NbPoints
                        VAR_OptimPoints(1).Values_SI(2, i) = TPF_Optim.Memory_Param(a + i, Index_Save)
                    Next
                End If
        End Select

        For Index = 1 To 3
            ' Indice is set to the set being processed so that MovePoints_Edit_To_Added and the
            ' fit below work on that set.
            Indice = Index
            With VAR_OptimPoints(Index)
                For i = 1 To .NbPoints
                    ' Row 3 of each optimisation point holds its row in the edit table, and the
                    ' value is written into that row.
                    Row = CInt(.Values_SI(3, i))
                    VAR_EditPoints(Index).Values_SI(2, Row) = .Values_SI(2, i)
                Next
                ' The point count is cleared only after the copy loop, because that loop relies on
                ' NbPoints. The inner With that follows switches to the edit points, so .NbPoints
                ' below is the edit-point count.
                .NbPoints = 0
                With VAR_EditPoints(Index)
                    ' Row 3 of the edit points is made non-negative only for the sets that were
                    ' reverted: all sets for "NoSave", set 1 for "SaveKr", and sets 2 and 3 for
                    ' "SavePc". "SaveKrPc" changes none.
                    Select Case TPF_Optim.ExitType
                        Case "NoSave"
                            For i = 1 To .NbPoints
                                .Values_SI(3, i) = Abs(.Values_SI(3, i))
                                'ici c'est l'initiale'
                            Next
                        Case "SaveKr"
                            If Index = 1 Then
                                For i = 1 To .NbPoints
                                    .Values_SI(3, i) = Abs(.Values_SI(3, i))
                                Next
                            End If
                        Case "SavePc"
                            If Index > 1 Then
                                For i = 1 To .NbPoints
                                    .Values_SI(3, i) = Abs(.Values_SI(3, i))
                                Next
                            End If
                    End Select

                    ' Only interpolated models are refitted, after the edit points have been moved
                    ' to the added-points list for this set.
                    Select Case VAR_InfoProperties(Indice).Analytical_Type
                        Case "Splines Interpolation", "Akima Interpolation", "Hermite Interpolation"
                            Call MovePoints_Edit_To_Added(Indice)
                            Call GEN_CalculFit_Fit()
                    End Select

                End With
            End With
        Next Index

        ' Restores the Indice value saved at entry.
        Indice = Indice_Memo
    End Sub
#End Region
End Module
