' Builds a saturation curve (data set 60) from effluent volume data, checks that the inputs it
' needs exist, turns block times into step-shaped edit points, and counts composite sections. The
' global Indice picks which data set the shared fitting and evaluation routines work on, so each
' routine sets it before every such call. The VAR_DataPoints and VAR_EditPoints arrays are indexed
' by set number (10/11, 13/14, 25/26, 60, 96/97, 100/101). TPF_Sw_From_Vol runs
' TPF_Sw_From_Vol_Check first and stops on any message, then uses the first effluent set that has
' points.
Option Compare Text
Imports System.Math
Imports System.Reflection
Partial Public Module TPF_Fonctions

#Region "CENTRI"




    ''' <summary>
    ''' Replaces set 60 with saturation against the X values of one outflow set. Outflow and inflow
    ''' fits are temporarily forced to "linear", evaluated at each X, and converted to saturation
    ''' with SatInit_SI and the pore volume. The fitted types and any saved edit points are put back
    ''' afterwards.
    ''' </summary>
    Public Sub TPF_Sw_From_Vol()

        Dim ListEFL() As Integer
        Dim Indice_Save As Integer
        Dim nEFL As Integer
        Dim Num_VolOut As Integer
        Dim Num_VolIn As Integer
        Dim kk As Integer
        Dim Xreal As Double
        Dim Xadim As Double
        Dim VolOut As Double
        Dim VolIn As Double
        Dim NbPts As Integer
        Dim IsOK As Boolean
        Dim FlagQin0 As Boolean
        Dim msg As String = ""
        Dim AnaType(1) As String
        Dim SaveEP As EditPoints
        Dim EmptyEP As EditPoints


        ' Errors do not stop the routine; they are gathered in Err and only handled once the
        ' effluent loop ends.
        On Error Resume Next


        TPF_Sw_From_Vol_Check(msg, FlagQin0)

        If msg <> "" Then MsgBox(msg, MsgBoxStyle.OkOnly, "error") : Exit Sub

        ' Asks for confirmation only when set 60 already holds points; an empty set is overwritten
        ' without a prompt.
        If VAR_DataPoints(60).NbPoints > 0 Then
            msg = "this action will erease the existing data. Continue ?"
            Select Case MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "saturation calculation from effluents")
                Case MsgBoxResult.No
                    Exit Sub
            End Select
        End If

        Indice_Save = Indice

        ' Pending changes to fluids, block times or experiment type are applied before the volumes
        ' are read, so the fits use up-to-date data.
        With Navigation
            If .Modif_SampleFluids Or .Modif_bloctimes Or .Modif_ExperimentType Then
                Select Case TPF_flow.ExperimentType
                    Case "gravity", "centri"
                        PcCentri_Calcul_Parameters("")
                End Select
                TPF_Modif_Corrections_RawData_QVol("")
            End If
        End With


        ' Index 0 stays 0 and is skipped, so the search order is 100, 101, 10, 11, 25, 26.
        ReDim ListEFL(6)
        For kk = 1 To 2
            ListEFL(kk) = 99 + kk
            ListEFL(kk + 2) = 9 + kk
            ListEFL(kk + 4) = 24 + kk
        Next

        With VAR_DataPoints(60)

            For Each nEFL In ListEFL
                If nEFL = 0 Then Continue For
                If VAR_DataPoints(nEFL).NbPoints > 0 Then

                    Num_VolOut = nEFL
                    Num_VolIn = 0
                    VolIn = 0
                    VolOut = 0

                    ' For 25 and 26 the matching outflow set (10 or 11) is the one evaluated, and
                    ' its edit points are saved so they can be put back after the call below
                    ' rebuilds them.
                    Select Case nEFL
                        Case 25, 26
                            Indice = nEFL
                            Num_VolOut = nEFL - 15
                            SaveEP = VAR_EditPoints(Num_VolOut)
                            TPF_Sw_Calcul_VolOut_from_Q(Indice)
                    End Select

                    ' Sets 10 and 11 subtract inflow from sets 13 and 14 unless the check set
                    ' FlagQin0. Sets 100 and 101 never subtract an inflow.
                    If FlagQin0 = False And nEFL < 99 Then
                        Num_VolIn = Num_VolOut + 3
                    End If

                    ' The output's X values are copied from the outflow edit points, so set 60 has
                    ' exactly as many points as that set.
                    .Values_SI = VAR_EditPoints(Num_VolOut).Values_SI.Clone
                    .NbPoints = VAR_EditPoints(Num_VolOut).NbPoints
                    AnaType(0) = VAR_InfoProperties(Num_VolOut).Analytical_Type
                    ' The previous fit type is kept in AnaType so it can be restored once the loop
                    ' ends.
                    VAR_InfoProperties(Num_VolOut).Analytical_Type = "linear"

                    Indice = Num_VolOut
                    GEN_CalculFit_Fit()

                    If Num_VolIn > 0 Then
                        AnaType(1) = VAR_InfoProperties(Num_VolIn).Analytical_Type
                        VAR_InfoProperties(Num_VolIn).Analytical_Type = "linear"
                        Indice = Num_VolIn
                        GEN_CalculFit_Fit()
                    End If

                    NbPts = .NbPoints
                    For kk = 1 To NbPts
                        Xreal = .Values_SI(1, kk)
                        Indice = Num_VolOut
                        ' Each X is converted with Indice on the set being evaluated, so the
                        ' outflow and the inflow each get their own dimensionless X.
                        Xadim = GEN_Calcul_XAdim(Xreal)
                        Calcul_Analytical(Xadim, VolOut, IsOK)

                        If Num_VolIn > 0 Then
                            Indice = Num_VolIn
                            Xadim = GEN_Calcul_XAdim(Xreal)
                            Calcul_Analytical(Xadim, VolIn, IsOK)
                        End If

                        ' Sign is (-1)^(Num_VolOut-1): -1 for sets 10 and 100, +1 for 11 and 101.
                        ' With SatInit 1, a volume difference of 0.2e-6 and a pore volume of 1e-6,
                        ' set 10 gives 0.8 and set 11 gives 1.2. The check guarantees a positive
                        ' pore volume here.
                        .Values_SI(2, kk) = TPF_flow.SatInit_SI + ((-1) ^ (Num_VolOut - 1)) * (VolOut - VolIn) / Sample.PoreVolume_SI

                    Next kk

                    VAR_InfoProperties(Num_VolOut).Analytical_Type = AnaType(0)
                    If Num_VolIn > 0 Then
                        VAR_InfoProperties(Num_VolIn).Analytical_Type = AnaType(1)
                    End If

                    ' Puts back the edit points of set 10 or 11 saved before the rebuild for 25 or
                    ' 26.
                    Select Case nEFL
                        Case 25, 26
                            VAR_EditPoints(Num_VolOut) = SaveEP
                    End Select

                    ' Only the first set with points is used; later sets in the list are ignored.
                    Exit For

                End If
            Next

            ' Any error caught under Resume Next empties set 60 and reports Err.Description
            ' instead of displaying partial results.
            If Err.Number <> 0 Then .NbPoints = 0 : MsgBox(Err.Description, MsgBoxStyle.OkOnly, "error") : Exit Sub

            If .NbPoints > 0 Then

                Indice = 60
                VAR_DataPoints_Added(Indice).NbPoints = 0

                ' The edit point sets for 60 are cleared before being rebuilt from the new data
                ' points and refitted.
                VAR_EditPoints(Indice) = EmptyEP.Clone
                VAR_EditPoints_Cor(Indice) = EmptyEP.Clone
                VAR_EditPoints_NoCor(Indice) = EmptyEP.Clone

                GEN_DataPoints_to_EditPoints()
                GEN_CalculFit_Fit()

                If Navigation.Feuille_Visible(6) And GEN_Info.SousCategorie <> "DarcyCap" Then
                    frmTPF_DataPoints.Actualise_Frames()
                    Indice = 60
                End If


                GEN_Lance_Graph_EditPoints()
                TPF_Lance_Graph_XY()


            End If

        End With


    End Sub

    ''' <summary>
    ''' Builds a newline-separated list of missing inputs in msg and sets FlagQin0 for gravity,
    ''' centrifuge and porous plate drainage or imbibition. The caller aborts on any non-empty msg.
    ''' </summary>
    Private Sub TPF_Sw_From_Vol_Check(ByRef msg As String, ByRef FlagQin0 As Boolean)

        msg = ""
        FlagQin0 = False

        ' When set 100 or 101 has points, the effluent and block-time checks are skipped; only the
        ' pore volume check runs.
        If VAR_DataPoints(100).NbPoints + VAR_DataPoints(101).NbPoints < 1 Then

            With TPF_flow
                Select Case .ExperimentType
                    ' Drainage needs reference fluid data (10 or 25) and imbibition needs
                    ' non-reference data (11 or 26). Any other displacement type adds no message
                    ' and leaves FlagQin0 False.
                    Case "gravity", "centri", "PorousPlate"
                        Select Case .DisplacementType
                            Case "drainage"
                                If VAR_DataPoints(10).NbPoints + VAR_DataPoints(25).NbPoints < 1 Then
                                    msg = "No data for the reference fluid."
                                End If
                                FlagQin0 = True
                            Case "imbibition"
                                If VAR_DataPoints(11).NbPoints + VAR_DataPoints(26).NbPoints < 1 Then
                                    msg = "No data for the non-reference fluid."
                                End If
                                FlagQin0 = True
                        End Select
                    ' These types accept any effluent set, but they also need edit points in set
                    ' 16 or 17.
                    Case "SDM_Pos", "SDM_Neg", "spontaneous"
                        If VAR_DataPoints(11).NbPoints + VAR_DataPoints(26).NbPoints + VAR_DataPoints(10).NbPoints + VAR_DataPoints(25).NbPoints < 1 Then
                            msg = "No effluent data."
                        End If
                        If VAR_EditPoints(16).NbPoints + VAR_EditPoints(17).NbPoints < 1 Then
                            If msg <> "" Then msg &= vbCrLf
                            msg &= "Check block time and experiment properties."
                        End If
                    ' Other experiments are checked by sub-type. QnPr needs set 14 or 17, PnQr
                    ' needs set 13 or 16, and QnQr needs set 16 or 17, each alongside the matching
                    ' effluent data.
                    Case Else
                        Select Case .ExperimentSousType_In
                            Case "QnPr"
                                If VAR_DataPoints(11).NbPoints + VAR_DataPoints(26).NbPoints < 1 Then
                                    msg = "No data for the non-reference fluid."
                                End If
                                If VAR_EditPoints(14).NbPoints + VAR_EditPoints(17).NbPoints < 1 Then
                                    If msg <> "" Then msg &= vbCrLf
                                    msg &= "Check block time and experiment properties."
                                End If
                            Case "PnQr"
                                If VAR_DataPoints(10).NbPoints + VAR_DataPoints(25).NbPoints < 1 Then
                                    msg = "No data for the reference fluid."
                                End If
                                If VAR_EditPoints(13).NbPoints + VAR_EditPoints(16).NbPoints < 1 Then
                                    If msg <> "" Then msg &= vbCrLf
                                    msg &= "Check block time and experiment properties."
                                End If
                            Case "QnQr"
                                If VAR_DataPoints(11).NbPoints + VAR_DataPoints(26).NbPoints + VAR_DataPoints(10).NbPoints + VAR_DataPoints(25).NbPoints < 1 Then
                                    msg = "No effluent data."
                                End If
                                If VAR_EditPoints(16).NbPoints + VAR_EditPoints(17).NbPoints < 1 Then
                                    If msg <> "" Then msg &= vbCrLf
                                    msg &= "Check block time and experiment properties."
                                End If
                        End Select
                End Select

            End With

        End If


        ' Always checked, because the pore volume is the divisor in the saturation formula.
        If Sample.PoreVolume_SI <= 0 Then
            If msg <> "" Then msg &= vbCrLf
            msg &= "The pore volume is zero"
        End If

    End Sub

    ''' <summary>
    ''' Sets succes only when every sample and fluid property is above 1e-30. On success it copies
    ''' each viscosity into its average. Otherwise it lists the missing names in a message box.
    ''' </summary>
    Public Sub TPF_test_SampleFluids(ByRef succes As Boolean)

        Dim Entreemanque As String
        Dim lenght As Short

        succes = False
        Entreemanque = Nothing

        With Sample
            If .Length_SI < 1.0E-30 Then Entreemanque = "length, "
            If .Diameter_SI < 1.0E-30 Then Entreemanque &= "diameter, "
            If .PoreVolume_SI < 1.0E-30 Then Entreemanque &= "pore volume, "
            If .Porosity_Average_SI < 1.0E-30 Then Entreemanque &= "porosity, "
            If .Permeability_Average_SI < 1.0E-30 Then Entreemanque &= "base permeability, "

            If RefFluid.Viscosity_SI < 1.0E-30 Then Entreemanque &= "ref fluid viscosity, "
            If NonRefFluid.Viscosity_SI < 1.0E-30 Then Entreemanque &= "nonref fluid viscosity, "


            If Entreemanque = Nothing Then
                succes = True
                RefFluid.Viscosity_Average_SI = RefFluid.Viscosity_SI
                NonRefFluid.Viscosity_Average_SI = NonRefFluid.Viscosity_SI
            Else
                ' Drops the trailing ", " and ends with a period; "length, porosity, " becomes
                ' "length, porosity.".
                lenght = Len(Entreemanque)
                Entreemanque = Left(Entreemanque, lenght - 2) & "."
                Entreemanque = "Error: parameters not defined" & vbCrLf & vbCrLf & Entreemanque
                MsgBox(Entreemanque)
            End If

        End With




    End Sub

    ''' <summary>
    ''' Calls the validation of each visible form in a fixed order: numerical expert, experiment
    ''' type, block times, simulation. A form is skipped when it is the active MDI child.
    ''' </summary>
    Public Sub TPF_Validate_Simulation_All()

        If Navigation.Feuille_Visible(FORM_TPF_NUMERICAL_EXPERT) Then
            If frmGEN_Main.ActiveMdiChild.Name <> "frmTPF_Numerical_Expert" Then
                frmTPF_Numerical_Expert.Validate_Renamed()
            End If
        End If

        If Navigation.Feuille_Visible(FORM_TPF_Exper_Type) Then
            If frmGEN_Main.ActiveMdiChild.Name <> "frmTPF_Exper_Type" Then
                frmTPF_Exper_Type.Validate_Renamed()
            End If
        End If

        If Navigation.Feuille_Visible(FORM_TPF_Exper_BlocTimes) Then
            If frmGEN_Main.ActiveMdiChild.Name <> "frmTPF_Exper_BlocTimes" Then
                frmTPF_Exper_BlocTimes.TPF_bloctimes_Calculate()
            End If
        End If

        If Navigation.Feuille_Visible(FORM_TPF_SIMULATIONS) Then
            If frmGEN_Main.ActiveMdiChild.Name <> "frmTPF_Simulation" Then
                frmTPF_Simulation.Validate_Renamed()
            End If
        End If


    End Sub

#End Region


    ''' <summary>
    ''' Fills Var with PtsperBloc points per block. Each block has a constant Y of BT_SI(kk) over
    ''' evenly spaced times, so the result is a step curve. BT_SI is read from index 1 to
    ''' BlocTime_Nb, and NbPts is only used to choose the points per block.
    ''' </summary>
    Public Sub TPF_Var_Edit_from_BlocTime_SI(ByRef Var As EditPoints, ByRef BT_SI() As Double, ByRef NbPts As Integer)


        Dim kk As Short, ntx As Short, PtsperBloc As Short

        ' With no blocks, Var is left unchanged, and this also avoids dividing by zero below.
        If TPF_flow.BlocTime_Nb = 0 Then Exit Sub

        ' Example: NbPts 10 and 2 blocks give 5 points per block. Fewer than 2 becomes 3, so the
        ' divisor PtsperBloc - 1 is never zero.
        PtsperBloc = CShort(CDbl(NbPts) / TPF_flow.BlocTime_Nb)
        If PtsperBloc < 2 Then
            PtsperBloc = 3
        End If

        ReDim Var.Values_SI(3, 1)
        Var.NbPoints = 0

        Dim Tini As Double
        Dim Tbloc As Double
        Tini = 0
        Tbloc = 0

        For kk = 1 To TPF_flow.BlocTime_Nb
            If kk = 1 Then
                Tini = 0

            Else
                ' Each block after the first starts 1e-6 s past the previous block's end, so no
                ' two points share an X at a step. With durations 100 and 50, block 1 spans 0 to
                ' 100 and block 2 spans 100.000001 to 150.
                Tini = Tini + TPF_flow.BlocTime_1_SI(kk - 1) + 0.000001
            End If

            Tbloc = Tbloc + TPF_flow.BlocTime_1_SI(kk)

            For ntx = 1 To PtsperBloc
                With Var
                    .NbPoints = .NbPoints + 1
                    ReDim Preserve .Values_SI(3, .NbPoints)
                    ' Points run from Tini to Tbloc inclusive; with 5 points over 0 to 100, the X
                    ' values are 0, 25, 50, 75, 100.
                    .Values_SI(1, .NbPoints) = Tini + ((Tbloc - Tini) * (ntx - 1)) / (PtsperBloc - 1)
                    .Values_SI(2, .NbPoints) = BT_SI(kk)
                End With
            Next
        Next

        ' Stores the X range as the first and last time, which are also the minimum and maximum
        ' since times only increase.
        If Var.NbPoints > 0 Then Var.LowerX_Values_SI = Var.Values_SI(1, 1) : Var.LargerX_Values_SI = Var.Values_SI(1, Var.NbPoints)

    End Sub

    ''' <summary>
    ''' Returns 2, 3 or 1 for porous plate setups, by plate type. A composite sample gives the point
    ''' count of set 96, or of set 97 when 96 is empty. Every other case gives 0.
    ''' </summary>
    Public Function GetNumberComposite() As Integer


        If TPF_flow.ExperimentType = "PorousPlate" Then
            Select Case TPF_flow.PorousPlate_Type
                Case "one plate" : Return 2
                Case "two plates" : Return 3
                Case Else : Return 1
            End Select
        End If
        If Sample.Heterogeneity = "composite" Then
            If VAR_DataPoints(96).NbPoints > 0.0 Then
                Return VAR_DataPoints(96).NbPoints
            ElseIf VAR_DataPoints(97).NbPoints > 0.0 Then
                Return VAR_DataPoints(97).NbPoints
            End If
        End If


        Return 0

    End Function



End Module
