' Copies the entries of the relative-permeability settings form into the shared JBN_CalculKr and
' TPF_flow state, converting each quantity to SI through Factor_Unit. The steps run in order:
' fluid-name warning, displacement and injection mode, injection value, initial saturation and Kr,
' breakthrough time and volume, curve options and axis limits. The refresh calls come last, so
' they see the updated values. String comparisons in this file ignore case.
Option Compare Text
Option Explicit On

Partial Friend Class frmRELPERM_KrUSS_JBN
    Inherits System.Windows.Forms.Form

    Public Sub Validate_Renamed()

        Dim Volume, SatFactor As Double
        Dim Message As String = ""
        Dim NonBlocTime As Boolean = False

        ' A statement that fails, such as CDbl on empty or non-numeric text, is skipped and its
        ' target keeps its earlier value, while the remaining fields are still stored.
        On Error Resume Next

        Navigation.Modif = True
        TPF_Simul.Modif = True
        ' This runs before TPF_flow.SatInit_SI is read from the form further down, so JBN_CalculKr
        ' receives the value held before this validation.
        JBN_CalculKr.SatInit_SI = TPF_flow.SatInit_SI
        With JBN_CalculKr
            ' Still holding the names "ref" or "nonref" means the fluids were not defined yet;
            ' Warning_Fluids_Fait limits the message box to one showing.
            If RefFluid.Name = "ref" Or NonRefFluid.Name = "nonref" Then
                Message = "it is recommended to define first the fluid properties in the main window (box sample/fluids)"
                If Not Navigation.Warning_Fluids_Fait Then
                    MsgBox(Message) : Navigation.Warning_Fluids_Fait = True
                End If
            End If
            ' Any other displacement type leaves ExitFluid and Drainage unchanged.
            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    TPF_flow.ExitFluid = RefFluid.Name : .Drainage = True
                Case "imbibition"
                    TPF_flow.ExitFluid = NonRefFluid.Name : .Drainage = False
            End Select
            TPF_flow.Effluent_Ref = cboEffluent_Ref.Text
            TPF_flow.Effluent_NonRef = cboEffluent_NonRef.Text
            With JBN_CalculKr
                ' Constant rate gives QnQr whatever the displacement. Under constant pressure the
                ' sub-type depends on the displacement. Other combo text leaves ExperimentType as
                ' it was.
                If cboInjection.Text = "constant rate" Then .ExperimentType = "constant rate" : TPF_flow.ExperimentSousType_In = "QnQr"
                If cboInjection.Text = "constant pressure" Then
                    .ExperimentType = "constant pressure"
                    Select Case TPF_flow.DisplacementType
                        Case "imbibition"
                            TPF_flow.ExperimentSousType_In = "QnPr"
                        Case "drainage"
                            TPF_flow.ExperimentSousType_In = "PnQr"
                    End Select
                End If
            End With
            'Injection pression ou injection débit
            Select Case .ExperimentType
                Case "constant pressure"
                    .CstPressure_U = cboUnit_Injection.Text
                    Volume = CDbl(txtInjection.Text)
                    .CstPressure_SI = Volume * Factor_Unit("pressure", .CstPressure_U)
                    ' The stored pressure adds the external pressure. For example, 2 entered with
                    ' a factor of 100000 gives 200000, and an external 100000 makes 300000.
                    TPF_flow.BlocTime_2_SI(1) = .CstPressure_SI + TPF_flow.ExternalPressure_SI
                Case "constant rate"
                    .CstRate_U = cboUnit_Injection.Text
                    Volume = CDbl(txtInjection.Text)
                    .CstRate_SI = Volume * Factor_Unit("flowrate", .CstRate_U)
                    ' Rates are stored without any external offset.
                    TPF_flow.BlocTime_2_SI(1) = .CstRate_SI
            End Select
            JBN_CalculKr.SatUnit = cbo_SatInit_SatUnit.Text
            SatFactor = Factor_Unit("saturation", JBN_CalculKr.SatUnit)
            TPF_flow.SatInit_SI = CDbl(txtSatInit.Text) * SatFactor
            TPF_flow.KrInit = CDbl(txtKrInit.Text)
            With TPF_flow
                .BT_Time_U = cboBT_Time_U.Text
                .BT_Time_SI = CDbl(txtBT_Time.Text) * Factor_Unit("time", .BT_Time_U)
                .BT_Vol_U = cboBT_Vol_U.Text
                Select Case JBN_CalculKr.ExperimentType
                    Case "constant pressure"
                        .BT_Vol_SI = CDbl(txtBT_Vol.Text) * Factor_Unit("volume", .BT_Vol_U)
                    Case "constant rate"
                        ' For constant rate the volume is rate times time and txtBT_Vol is not
                        ' read. For example, 1e-8 × 3600 gives 3.6e-5.
                        .BT_Vol_SI = JBN_CalculKr.CstRate_SI * TPF_flow.BT_Time_SI
                End Select

            End With
            With JBN_CalculKr
                .NbPoints_Kr = CInt(txtNbPoints_Kr.Text)
                .LogScale_Kr = checkLogScale_Kr.CheckState
                .Monotonuous = CheckMonotonuous.CheckState
                .Positive_Kr = checkPositive_Kr.CheckState
                .Positive_Nul = CheckPositive_Nul.CheckState
                SatFactor = Factor_Unit("saturation", .SatUnit)
                TPF_flow.SatInit_SI = CDbl(txtSatInit.Text) * SatFactor
                TPF_flow.KrInit = CDbl(txtKrInit.Text)
                Select Case .Affich_graph
                    Case 0
                        ' A manual limit is read only when its Auto box is unchecked.
                        .LowerSat_Sat_Auto = checkLowerX_Auto(.Affich_graph).CheckState
                        .LargerSat_Sat_Auto = checkLargerX_Auto(.Affich_graph).CheckState
                        .LowerSat_Kr_Auto = checkLowerY_Auto(.Affich_graph).CheckState
                        .LargerSat_Kr_Auto = checkLargerY_Auto(.Affich_graph).CheckState
                        If .LowerSat_Sat_Auto = False Then .LowerSat_Sat_Value = CDbl(txtLowerX_Value(.Affich_graph).Text) * SatFactor
                        If .LargerSat_Sat_Auto = False Then .LargerSat_Sat_Value = CDbl(txtLargerX_Value(.Affich_graph).Text) * SatFactor
                        If .LowerSat_Kr_Auto = False Then .LowerSat_Kr_Value = CDbl(txtLowerY_Value(.Affich_graph).Text)
                        If .LargerSat_Kr_Auto = False Then .LargerSat_Kr_Value = CDbl(txtLargerY_Value(.Affich_graph).Text)
                    Case 1
                        ' In view 1 the axis shows the complementary saturation, so each bound
                        ' comes from the opposite box. That box's value is turned into 1 − value ×
                        ' factor − SatImmobile_SI. For example, 0.8 with factor 1 and immobile 0.2
                        ' gives a lower bound of 0. Any other Affich_graph value reads no limits.
                        .LowerSat_Sat_Auto = checkLargerX_Auto(.Affich_graph).CheckState
                        .LargerSat_Sat_Auto = checkLowerX_Auto(.Affich_graph).CheckState
                        .LowerSat_Kr_Auto = checkLargerY_Auto(.Affich_graph).CheckState
                        .LargerSat_Kr_Auto = checkLowerY_Auto(.Affich_graph).CheckState
                        If .LowerSat_Sat_Auto = False Then .LowerSat_Sat_Value = 1 - CDbl(txtLargerX_Value(.Affich_graph).Text) * SatFactor - TPF_flow.SatImmobile_SI
                        If .LargerSat_Sat_Auto = False Then .LargerSat_Sat_Value = 1 - CDbl(txtLowerX_Value(.Affich_graph).Text) * SatFactor - TPF_flow.SatImmobile_SI
                        ' The Kr bounds are swapped but not transformed.
                        If .LowerSat_Kr_Auto = False Then .LowerSat_Kr_Value = CDbl(txtLargerY_Value(.Affich_graph).Text)
                        If .LargerSat_Kr_Auto = False Then .LargerSat_Kr_Value = CDbl(txtLowerY_Value(.Affich_graph).Text)
                End Select
            End With
            Actualise_Format()
            Actualise_Frames()
            ' The block-times window is refreshed only while it is shown.
            If Navigation.Feuille_Visible(FORM_TPF_Exper_BlocTimes) = True Then frmTPF_Exper_BlocTimes.Actualise_Frames()
        End With

    End Sub

End Class
