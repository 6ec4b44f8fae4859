' Keeps the Kr calculation form in step with the shared TPF_Defaut and GEN_Defaut records.
' Actualise_Frames copies experiment settings, units, fit types and axis limits into the controls,
' dividing each stored SI value by its unit factor and formatting it with its stored pattern.
' KrJBN_Moteur runs the calculation chain when AskedCalculation is set: JBN_Calcul_Kr_t, fits of
' series 42 to 44, JBN_Calcul_Kr_S, then fits of series 2 and 3. It refreshes the form before and
' after, and keeps Navigation.Moteur raised while it works. Lance_EditPoints hands the series
' chosen by the shared Indice to the edit-points page. Option Compare Text makes every string
' comparison below ignore case, Select Case labels included.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmRELPERM_KrUSS_JBN
    Inherits System.Windows.Forms.Form

    '====================================================================================================================
    Public Sub Actualise_Frames()
        ' With On Error Resume Next, a failing lookup or control assignment is skipped and the
        ' refresh carries on, so one bad value does not stop the rest of the form being filled.
        On Error Resume Next
        ' The flag stays True for the whole refresh and is cleared only after TheEnd, so any code
        ' reading it during the refresh sees controls being rewritten by code.
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True ', d'où le fait qu'il faut gérer le lostfocus
        Dim Sauve_indice As Integer
        ' The shared index is saved because the fit-type lookups below overwrite Indice; it is put
        ' back just before the flag is cleared.
        Sauve_indice = GEN_Definitions.Indice
        lblEffluents_NonRef.Text = GEN_Defaut.NonRefFluid.Name
        lblEffluents_Ref.Text = GEN_Defaut.RefFluid.Name
        With TPF_Defaut.JBN_CalculKr
            lblsat(0).Text = GEN_Defaut.RefFluid.Name & " saturation"
            lblsat(1).Text = GEN_Defaut.NonRefFluid.Name & " saturation"
            Option_Affichage(0).Text = "Kr vs. Sat(" & GEN_Defaut.RefFluid.Name & ")"
            Option_Affichage(1).Text = "Kr vs. Sat(" & GEN_Defaut.NonRefFluid.Name & ")"
            ' Affich_graph chooses the view: 0 plots Kr against the reference-fluid saturation, 1
            ' against the non-reference saturation. Any other value leaves the options untouched,
            ' and the graphs then simply follow the options.
            Select Case .Affich_graph
                Case 0
                    Option_Affichage(0).Checked = True
                    Option_Affichage(1).Checked = False
                Case 1
                    Option_Affichage(0).Checked = False
                    Option_Affichage(1).Checked = True
            End Select
            PictureGraph(0).Visible = Option_Affichage(0).Checked
            PictureGraph(1).Visible = Option_Affichage(1).Checked
        End With
        Dim VTampon As Double
        Dim Ind As Integer
        Dim facteur As Double
        '=========================================================================================================================================
        '=========================================================RECHERCHE DES VARIABLES===========
        With TPF_Defaut.JBN_CalculKr
            ' The sub-type code sets the experiment type: "PnQr" and "QnPr" both give constant
            ' pressure, "QnQr" gives constant rate. Any other code keeps the stored type and the
            ' combo text unchanged.
            Select Case TPF_Defaut.TPF_flow.ExperimentSousType_In
                Case "PnQr"
                    .ExperimentType = "constant pressure"
                    cboInjection.Text = "constant pressure"
                Case "QnPr"
                    .ExperimentType = "constant pressure"
                    cboInjection.Text = "constant pressure"
                Case "QnQr"
                    .ExperimentType = "constant rate"
                    cboInjection.Text = "constant rate"
            End Select
            '===combo injection
            Select Case .ExperimentType
                Case "constant pressure"
                    GEN_Combos.GEN_Combo_Unit(cboUnit_Injection, "pressure")
                    cboUnit_Injection.Text = .CstPressure_U
                    ' A stored value below 1e-30, which includes zero and any negative value, is
                    ' replaced by the first entry of BlocTime_2_SI before being shown.
                    If .CstPressure_SI < 1.0E-30 Then
                        .CstPressure_SI = TPF_Defaut.TPF_flow.BlocTime_2_SI(1)
                    End If
                    ' Shown value equals the SI value divided by the unit factor; for example,
                    ' 200000 with a factor of 100000 shows as 2, formatted with CstPressure_F.
                    VTampon = .CstPressure_SI / GEN_Units.Factor_Unit("pressure", .CstPressure_U)
                    txtInjection.Text = VB.Format(VTampon, .CstPressure_F)
                    ' The control carries in AccessibleDescription the same format string that was
                    ' used for its text here.
                    txtInjection.AccessibleDescription = .CstPressure_F ' variable pointee
                    lblInjection.Text = "pressure difference"
                Case "constant rate"
                    GEN_Combos.GEN_Combo_Unit(cboUnit_Injection, "flowrate")
                    cboUnit_Injection.Text = .CstRate_U
                    If .CstRate_SI < 1.0E-30 Then .CstRate_SI = TPF_Defaut.TPF_flow.BlocTime_2_SI(1)
                    VTampon = .CstRate_SI / GEN_Units.Factor_Unit("flowrate", .CstRate_U)
                    txtInjection.Text = VB.Format(VTampon, .CstRate_F)
                    txtInjection.AccessibleDescription = .CstRate_F  ' variable pointee
                    lblInjection.Text = "flow rate"
            End Select
            ' Both options are cleared first so that a displacement type other than drainage or
            ' imbibition shows neither as selected.
            optionDrainage.Checked = False
            optionImbibition.Checked = False
            With TPF_Defaut.TPF_flow
                ' Empty settings are written back into the flow record with their defaults, so
                ' this refresh changes the record itself and not only the form.
                If .DisplacementType = "" Then .DisplacementType = "drainage"
                Select Case .DisplacementType
                    Case "drainage"
                        optionDrainage.Checked = True
                    Case "imbibition"
                        optionImbibition.Checked = True
                End Select
                If .Effluent_Ref = "" Then .Effluent_Ref = "volume"
                cboEffluent_Ref.Text = .Effluent_Ref
                If .Effluent_NonRef = "" Then .Effluent_NonRef = "volume"
                cboEffluent_NonRef.Text = .Effluent_NonRef
                If .BT_Time_U = "" Then .BT_Time_U = "s"
                If .BT_Vol_U = "" Then .BT_Vol_U = "cm3"
                '=== problem transition 8.3
                If .BT_Vol_U = "" Then .BT_Vol_U = "cm3"
                '============================
                cboBT_Vol_U.Text = .BT_Vol_U
                If .BT_Time_U = "" Then .BT_Time_U = "s"
                cboBT_Time_U.Text = .BT_Time_U
                ' Breakthrough time and volume are converted the same way, each with its own unit
                ' family, unit and format.
                VTampon = .BT_Time_SI / GEN_Units.Factor_Unit("time", .BT_Time_U)
                txtBT_Time.Text = VB.Format(VTampon, .BT_Time_F)
                txtBT_Time.AccessibleDescription = .BT_Time_F   ' variable pointee
                VTampon = .BT_Vol_SI / GEN_Units.Factor_Unit("volume", .BT_Vol_U)
                txtBT_Vol.Text = VB.Format(VTampon, .BT_Vol_F)
                txtBT_Vol.AccessibleDescription = .BT_Vol_F  ' variable pointee

                ' Inside this With block, .ExperimentType is the flow record's field, not the
                ' JBN_CalculKr one set above; constant pressure makes the volume box editable,
                ' constant rate shows it read-only.
                Select Case .ExperimentType
                    Case "constant pressure"
                        txtBT_Vol.BackColor = Color_Write
                    Case "constant rate"
                        txtBT_Vol.BackColor = Color_Read_Only
                End Select
                lblSaturation.Text = "initial " & GEN_Defaut.RefFluid.Name & " saturation"
                ' Both "0.00" and an empty unit become "frac." before the saturation factor is
                ' looked up.
                If TPF_Defaut.JBN_CalculKr.SatUnit = "0.00" Then TPF_Defaut.JBN_CalculKr.SatUnit = "frac."
                If TPF_Defaut.JBN_CalculKr.SatUnit = "" Then
                    TPF_Defaut.JBN_CalculKr.SatUnit = "frac."
                End If
                cbo_SatInit_SatUnit.Text = TPF_Defaut.JBN_CalculKr.SatUnit
                ' facteur is set only here and is reused to divide every saturation limit in the
                ' axis section below.
                facteur = GEN_Units.Factor_Unit("saturation", TPF_Defaut.JBN_CalculKr.SatUnit)
                VTampon = .SatInit_SI / facteur
                txtSatInit.Text = VB.Format(VTampon, .SatInit_F)
                txtSatInit.AccessibleDescription = .SatInit_F   ' variable pointee
                ' KrInit is shown without unit conversion, only formatted.
                txtKrInit.Text = VB.Format(.KrInit, .KrInit_F)
                txtKrInit.AccessibleDescription = .KrInit_F   ' variable pointee

                lblRefFluid_Remaining.Text = GEN_Defaut.RefFluid.Name & " = " & CStr(GEN_Defaut.VAR_DataPoints(2).NbPoints)
                lblNonRefFluid_Remaining.Text = GEN_Defaut.NonRefFluid.Name & "  = " & CStr(GEN_Defaut.VAR_DataPoints(3).NbPoints)

                ' The labels end up showing the edit-point counts of series 2 and 3.
                lblRefFluid_Remaining.Text = GEN_Defaut.RefFluid.Name & " = " & CStr(GEN_Defaut.VAR_EditPoints(2).NbPoints)
                lblNonRefFluid_Remaining.Text = GEN_Defaut.NonRefFluid.Name & "  = " & CStr(GEN_Defaut.VAR_EditPoints(3).NbPoints)
                txtNbPoints_Kr.Text = CStr(TPF_Defaut.JBN_CalculKr.NbPoints_Kr)
                ' The stored option values are copied straight into the check boxes' states.
                checkLogScale_Kr.CheckState = TPF_Defaut.JBN_CalculKr.LogScale_Kr
                CheckMonotonuous.CheckState = TPF_Defaut.JBN_CalculKr.Monotonuous
                checkPositive_Kr.CheckState = TPF_Defaut.JBN_CalculKr.Positive_Kr
                CheckPositive_Nul.CheckState = TPF_Defaut.JBN_CalculKr.Positive_Nul
                lbl_S_t.Text = GEN_Defaut.RefFluid.Name & " saturation"
                lbl_Kref_t.Text = "Kr(" & GEN_Defaut.RefFluid.Name & ")"
                lbl_Knonref_t.Text = "Kr(" & GEN_Defaut.NonRefFluid.Name & ")"
                ' Series 42, 43 and 44 feed the S(t), Kr(ref)(t) and Kr(non-ref)(t) fit combos; an
                ' empty fit type is shown as "linear" but is not written back.
                Indice = 42
                If GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "" Then
                    cboFit_S_t.Text = "linear"
                Else
                    cboFit_S_t.Text = GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type
                End If
                Indice = 43
                If GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "" Then
                    cboFit_Kref_t.Text = "linear"
                Else
                    cboFit_Kref_t.Text = GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type
                End If
                Indice = 44
                If GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "" Then
                    cboFit_Knonref_t.Text = "linear"
                Else
                    cboFit_Knonref_t.Text = GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type
                End If
                lbl_KrRef_S.Text = "Kr(" & GEN_Defaut.RefFluid.Name & ")"
                lbl_KrNonRef_S.Text = "Kr(" & GEN_Defaut.NonRefFluid.Name & ")"
                ' Series 2 and 3 feed the Kr(S) fit combos of the reference and non-reference
                ' fluids.
                Indice = 2
                If GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "" Then
                    cboFit_KrRef_S.Text = "linear"
                Else
                    cboFit_KrRef_S.Text = GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type
                End If

                Indice = 3
                If GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "" Then
                    cboFit_KrNonRef_S.Text = "linear"
                Else
                    cboFit_KrNonRef_S.Text = GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type
                End If
            End With
            With TPF_Defaut.JBN_CalculKr
                ' Empty format strings are given "0.000" so every limit below has a pattern to
                ' format with.
                If .LowerSat_Sat_F = "" Then .LowerSat_Sat_F = "0.000"
                If .LargerSat_Sat_F = "" Then .LargerSat_Sat_F = "0.000"
                If .LowerSat_Kr_F = "" Then .LowerSat_Kr_F = "0.000"
                If .LargerSat_Kr_F = "" Then .LargerSat_Kr_F = "0.000"
                Select Case .Affich_graph
                    Case 0
                        ' Negating CInt of a Boolean maps True (-1) to 1, Checked, and False (0)
                        ' to 0, Unchecked.
                        checkLowerX_Auto(.Affich_graph).CheckState = -CInt(.LowerSat_Sat_Auto)
                        checkLargerX_Auto(.Affich_graph).CheckState = -CInt(.LargerSat_Sat_Auto)
                        checkLowerY_Auto(.Affich_graph).CheckState = -CInt(.LowerSat_Kr_Auto)
                        checkLargerY_Auto(.Affich_graph).CheckState = -CInt(.LargerSat_Kr_Auto)
                        ' In auto mode the lower saturation limit is the first point of series 3
                        ' and the box is read-only; otherwise the stored value is shown for
                        ' editing. An empty series jumps to TheEnd, leaving this and every later
                        ' limit unwritten.
                        If .LowerSat_Sat_Auto Then
                            txtLowerX_Value(.Affich_graph).BackColor = Color_Read_Only
                            Ind = GEN_Defaut.VAR_DataPoints(3).NbPoints
                            If Ind = 0 Then GoTo TheEnd
                            VTampon = GEN_Defaut.VAR_DataPoints(3).Values_SI(1, 1) / facteur
                        Else
                            txtLowerX_Value(.Affich_graph).BackColor = Color_Write
                            VTampon = .LowerSat_Sat_Value / facteur
                        End If
                        txtLowerX_Value(.Affich_graph).Text = VB.Format(VTampon, .LowerSat_Sat_F)
                        txtLowerX_Value(.Affich_graph).AccessibleDescription = .LowerSat_Sat_F   ' variable pointee
                        If .LargerSat_Sat_Auto Then
                            txtLargerX_Value(.Affich_graph).BackColor = Color_Read_Only
                            ' The auto larger limit is the last point of series 2, at column
                            ' NbPoints.
                            Ind = GEN_Defaut.VAR_DataPoints(2).NbPoints
                            If Ind = 0 Then GoTo TheEnd
                            VTampon = GEN_Defaut.VAR_DataPoints(2).Values_SI(1, Ind) / facteur
                        Else
                            txtLargerX_Value(.Affich_graph).BackColor = Color_Write
                            VTampon = .LargerSat_Sat_Value / facteur
                        End If
                        txtLargerX_Value(.Affich_graph).Text = VB.Format(VTampon, .LargerSat_Sat_F)
                        txtLargerX_Value(.Affich_graph).AccessibleDescription = .LargerSat_Sat_F   ' variable pointee
                        ' Kr limits read row 2 of the same points and are not divided by facteur.
                        If .LowerSat_Kr_Auto Then
                            txtLowerY_Value(.Affich_graph).BackColor = Color_Read_Only
                            Ind = GEN_Defaut.VAR_DataPoints(3).NbPoints
                            If Ind = 0 Then GoTo TheEnd
                            VTampon = GEN_Defaut.VAR_DataPoints(3).Values_SI(2, 1)
                        Else
                            txtLowerY_Value(.Affich_graph).BackColor = Color_Write
                            VTampon = .LowerSat_Kr_Value
                        End If
                        txtLowerY_Value(.Affich_graph).Text = VB.Format(VTampon, .LowerSat_Kr_F)
                        txtLowerY_Value(.Affich_graph).AccessibleDescription = .LowerSat_Kr_F   ' variable pointee
                        If .LargerSat_Kr_Auto Then
                            txtLargerY_Value(.Affich_graph).BackColor = Color_Read_Only
                            Ind = GEN_Defaut.VAR_DataPoints(2).NbPoints
                            If Ind = 0 Then GoTo TheEnd
                            VTampon = GEN_Defaut.VAR_DataPoints(2).Values_SI(2, Ind)
                        Else
                            txtLargerY_Value(.Affich_graph).BackColor = Color_Write
                            VTampon = .LargerSat_Kr_Value
                        End If
                        txtLargerY_Value(.Affich_graph).Text = VB.Format(VTampon, .LargerSat_Kr_F)
                        txtLargerY_Value(.Affich_graph).AccessibleDescription = .LargerSat_Kr_F   ' variable pointee
                    Case 1
                        ' In the non-reference view the axis runs the other way, so each X check
                        ' box shows the auto flag of the opposite end, and the Y boxes do
                        ' likewise.
                        checkLowerX_Auto(.Affich_graph).CheckState = -CInt(.LargerSat_Sat_Auto)
                        checkLargerX_Auto(.Affich_graph).CheckState = -CInt(.LowerSat_Sat_Auto)
                        checkLowerY_Auto(.Affich_graph).CheckState = -CInt(.LargerSat_Kr_Auto)
                        checkLargerY_Auto(.Affich_graph).CheckState = -CInt(.LowerSat_Kr_Auto)
                        If .LowerSat_Sat_Auto Then
                            txtLargerX_Value(.Affich_graph).BackColor = Color_Read_Only
                            Ind = GEN_Defaut.VAR_DataPoints(3).NbPoints
                            If Ind = 0 Then GoTo TheEnd
                            ' Saturations are turned into the other fluid's as 1 − S −
                            ' SatImmobile_SI, before division by facteur. For example, S = 0.2 and
                            ' SatImmobile_SI = 0.1 give 0.7.
                            VTampon = 1 - GEN_Defaut.VAR_DataPoints(3).Values_SI(1, 1) - TPF_Defaut.TPF_flow.SatImmobile_SI
                        Else
                            txtLargerX_Value(.Affich_graph).BackColor = Color_Write
                            VTampon = 1 - .LowerSat_Sat_Value - TPF_Defaut.TPF_flow.SatImmobile_SI
                        End If
                        VTampon = VTampon / facteur
                        ' The lower reference limit lands in the larger X box here but keeps its
                        ' own format string.
                        txtLargerX_Value(.Affich_graph).Text = VB.Format(VTampon, .LowerSat_Sat_F)
                        txtLargerX_Value(.Affich_graph).AccessibleDescription = .LowerSat_Sat_F    ' variable pointee
                        If .LargerSat_Sat_Auto Then
                            txtLowerX_Value(.Affich_graph).BackColor = Color_Read_Only
                            Ind = GEN_Defaut.VAR_DataPoints(2).NbPoints
                            If Ind = 0 Then GoTo TheEnd
                            VTampon = 1 - GEN_Defaut.VAR_DataPoints(2).Values_SI(1, Ind) - TPF_Defaut.TPF_flow.SatImmobile_SI
                        Else
                            txtLowerX_Value(.Affich_graph).BackColor = Color_Write
                            VTampon = 1 - .LargerSat_Sat_Value - TPF_Defaut.TPF_flow.SatImmobile_SI
                        End If
                        VTampon = VTampon / facteur
                        txtLowerX_Value(.Affich_graph).Text = VB.Format(VTampon, .LargerSat_Sat_F)
                        txtLowerX_Value(.Affich_graph).AccessibleDescription = .LargerSat_Sat_F    ' variable pointee
                        ' Kr limits swap boxes but keep their values: the lower Kr limit fills the
                        ' larger Y box, and the larger Kr limit fills the lower Y box.
                        If .LowerSat_Kr_Auto Then
                            txtLargerY_Value(.Affich_graph).BackColor = Color_Read_Only
                            Ind = GEN_Defaut.VAR_DataPoints(3).NbPoints
                            If Ind = 0 Then GoTo TheEnd
                            VTampon = GEN_Defaut.VAR_DataPoints(3).Values_SI(2, 1)
                        Else
                            txtLargerY_Value(.Affich_graph).BackColor = Color_Write
                            VTampon = .LowerSat_Kr_Value
                        End If
                        txtLargerY_Value(.Affich_graph).Text = VB.Format(VTampon, .LowerSat_Kr_F)
                        txtLargerY_Value(.Affich_graph).AccessibleDescription = .LowerSat_Kr_F   ' variable pointee
                        If .LargerSat_Kr_Auto Then
                            txtLowerY_Value(.Affich_graph).BackColor = Color_Read_Only
                            Ind = GEN_Defaut.VAR_DataPoints(2).NbPoints
                            If Ind = 0 Then GoTo TheEnd
                            VTampon = GEN_Defaut.VAR_DataPoints(2).Values_SI(2, Ind)
                        Else
                            txtLowerY_Value(.Affich_graph).BackColor = Color_Write
                            VTampon = .LargerSat_Kr_Value
                        End If
                        txtLowerY_Value(.Affich_graph).Text = VB.Format(VTampon, .LargerSat_Kr_F)
                        txtLowerY_Value(.Affich_graph).AccessibleDescription = .LargerSat_Kr_F  ' variable pointee
                End Select
            End With
        End With
' Reached both at the normal end and from any jump for an empty series, so in both cases the Kr(S)
' fit combos are filled and the shared state is restored.
TheEnd:
        Indice = 2
        If GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "" Then
            cboFit_KrRef_S.Text = "linear"
        Else
            cboFit_KrRef_S.Text = GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type
        End If
        Indice = 3
        If GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "" Then
            cboFit_KrNonRef_S.Text = "linear"
        Else
            cboFit_KrNonRef_S.Text = GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type
        End If
        ' Restoring Indice and clearing the refresh flag here undoes this method's changes to the
        ' shared navigation state.
        Indice = Sauve_indice
        GEN_Defaut.Navigation.Flag_ActualiseFrames = False
        Exit Sub
    End Sub

    ''' <summary>
    ''' Holds Navigation.Moteur True from start to end, around both refreshes and every calculation
    ''' step.
    ''' </summary>
    Public Sub KrJBN_Moteur()
        Dim Erreur_test As Boolean
        GEN_Defaut.Navigation.Moteur = True   ' coupure télécommande
        Dim I_Indice As Integer
        Dim Sauve_indice As Integer
        ' Indice is saved before the first refresh and put back after it and again at the end,
        ' because the fit loops set it to each series in turn.
        Sauve_indice = Indice
        Actualise_Frames()
        Indice = Sauve_indice

        ' Without a requested calculation, the method goes straight to the final refresh.
        If Not TPF_Defaut.JBN_CalculKr.AskedCalculation Then GoTo suite

        JBN_Calcul_Kr_t(Erreur_test)   ' calcul de k(t)
        ' The fits and the Kr(S) step run only when JBN_Calcul_Kr_t leaves the flag True; False
        ' skips to the final refresh.
        If Not Erreur_test Then GoTo suite
        For I_Indice = 42 To 44   ' Calculs FIT des variables S(t),  Kr(V)
            ' GEN_CalculFit_Fit takes no argument, so the series it works on is selected only
            ' through Indice. An empty fit type is stored as "linear" before fitting.
            Indice = I_Indice
            If GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "" Then GEN_Defaut.VAR_InfoProperties(Indice).Analytical_Type = "linear"
            GEN_Gestion_Fit.GEN_CalculFit_Fit()
        Next
        JBN_Calcul_Kr_S()   ' calcul de k(S)
        Dim vtempon As Double
        ' Indice here is whatever the fit loop and JBN_Calcul_Kr_S leave. A value of 2 compares
        ' the two fluids' lower X ends, 3 compares the larger ends, and any other value checks
        ' nothing.
        Select Case Indice
            Case 2
                vtempon = GEN_Defaut.VAR_EditPoints(2).LowerX_Values_SI - GEN_Defaut.VAR_EditPoints(3).LowerX_Values_SI
                ' A difference of 0.001 or more in SI only warns. For example, 0.200 and 0.2015
                ' differ by 0.0015, so the message appears, but the fits below still run.
                If Math.Abs(vtempon) >= 0.001 Then
                    MsgBox("end points must be the same for the two fluids")
                End If
            Case 3
                vtempon = GEN_Defaut.VAR_EditPoints(2).LargerX_Values_SI - GEN_Defaut.VAR_EditPoints(3).LargerX_Values_SI
                If Math.Abs(vtempon) >= 0.001 Then
                    MsgBox("end points must be the same for the two fluids")
                End If
        End Select
        ' After the end-point check, the Kr(S) series 2 and 3 are fitted the same way, each
        ' selected through Indice.
        For I_Indice = 2 To 3   ' Calculs FIT des variables S(t),  Kr(V)
            indice = I_Indice
            If GEN_Defaut.VAR_InfoProperties(indice).Analytical_Type = "" Then GEN_Defaut.VAR_InfoProperties(indice).Analytical_Type = "linear"
            GEN_Gestion_Fit.GEN_CalculFit_Fit()
        Next
suite:
        ' The second refresh shows the results; Indice and the Moteur flag are then restored.
        Actualise_Frames()
        Indice = Sauve_indice
        GEN_Defaut.Navigation.Moteur = False ' relance de la télécommande
    End Sub
    '==============================
    Private Sub Lance_EditPoints()
        Dim Erreur_Test As String
        Erreur_Test = ""
        ' An Indice of 0 means no series is selected; the method leaves without a message, only
        ' moving focus and resetting the cursor.
        If Indice = 0 Then GoTo TheEnd
        ' The simulation is marked modified before the point count is checked, so even a refused
        ' request sets Modif.
        TPF_Defaut.TPF_Simul.Modif = True
        If GEN_Defaut.VAR_DataPoints(Indice).NbPoints = 0 Then
            Erreur_Test = " error : no point to edit, load data points first"
            GoTo TheEnd
        End If
        ' The page is requested through the shared display and navigation flags, and only then is
        ' Select_Moteur called.
        GEN_Defaut.VAR_DisplayGraph_EditPoints(Indice).Visible = True
        GEN_Defaut.Navigation.Fit_Asked = True   ' on ouvre le panel souhaité a la sélection précédente
        GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True ' on ouvre la page des EditPoints
        GEN_Defaut.Navigation.Feuille_Focus = FORM_GEN_EDITPOINTS
        Select_Moteur()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
' Both exits give focus to the edit-points form and restore the default cursor; only the
' empty-series path shows a message.
TheEnd:
        GEN_Defaut.Navigation.Feuille_Focus = FORM_GEN_EDITPOINTS
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default   ' remet ss au fond
        If Erreur_Test <> "" Then MsgBox(Erreur_Test)
    End Sub
End Class
