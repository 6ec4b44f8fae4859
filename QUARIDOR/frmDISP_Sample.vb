' Lets the user edit the sample geometry, porosity and permeability, and the settings of the
' dispersion experiment, converting between the units shown and SI values stored in
' GEN_Defaut.Sample and DISP. Actualise_Frames pushes stored SI values into the controls by
' dividing by each unit factor. Validate_Renamed reads the controls back by multiplying, derives
' the dependent geometry, then calls DISP_Update_Fonction_Names, DISP_Moteur and Actualise_Frames.
' While a refresh runs, Flag_ActualiseFrames is true so the change events raised by setting
' controls return at once; Flag_Initialization blocks them too. Option Compare Text makes the `=`
' and Select Case string tests here case-insensitive.
Option Compare Text

Public Class frmDISP_Sample
#Region "Initialisation Form"
    Private Sub frmDISP_Sample_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' Modifier keys sit in the high word of KeyData (Shift &H10000, Control &H20000, Alt
        ' &H40000), so integer division gives 1, 2 or 4 and their sums; Ctrl+Shift+A gives &H30041
        ' \ &H10000 = 3, and And 7 keeps only those three bits.
        Dim Shift As Short = e.KeyData \ &H10000
        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7
    End Sub
    Private Sub frmDISP_Sample_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        ' Any key release clears both flags, whichever key went up, so a held modifier is
        ' forgotten once another key is released.
        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0
    End Sub
    Private Sub frmDISP_Sample_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The position saved on close is read back per application title, with 135 and 0 as
        ' defaults on first use.
        Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_SampleLeft", (135)))
        Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_SampleTop", (0)))
        ' Size is fixed on every load; only the position is remembered.
        Width = 277 : Height = 536
        ' Only a 166 by 66 margin is tested against the main area, not the full 277 by 536 size,
        ' so the form may still overhang the bottom or right edge.
        If Top + 166 > GEN_Defaut.GEN_Info.Main_Height Then Top = 20
        If Left + 66 > GEN_Defaut.GEN_Info.Main_Width Then Left = 66
        UpdateFrameFont(Me)
        ' Couleurs
        BackColor = Color_Data
        frameSample.BackColor = Color_Data
        For Each myControl As Control In frameSample.Controls
            ' Editable inputs (text and combo boxes) get the write colour and every other child
            ' gets the data colour; Or evaluates both TypeOf tests, which is harmless here.
            If TypeOf myControl Is TextBox Or TypeOf myControl Is ComboBox Then myControl.BackColor = Color_Write Else myControl.BackColor = Color_Data
        Next myControl
        frameExperiment.BackColor = Color_Data
        For Each myControl As Control In frameExperiment.Controls
            If TypeOf myControl Is TextBox Or TypeOf myControl Is ComboBox Then myControl.BackColor = Color_Write Else myControl.BackColor = Color_Data
        Next myControl
        ' Set after the loops so this colour wins over any colour the loops gave these two boxes,
        ' which only show computed Peclet and Reynolds numbers.
        txt_Pe.BackColor = Color_Read_Only
        txt_Re.BackColor = Color_Read_Only
        ' Initialisation des unites
        GEN_Combo_Unit(Me.cboUnitLength, "length")
        ' Each category string is the same one passed to GEN_Units.Factor_Unit for that combo in
        ' Actualise_Frames and Validate_Renamed, so list and conversion must agree.
        GEN_Combo_Unit(Me.cboUnitSampleGeometry_0, "length")
        GEN_Combo_Unit(Me.cboUnitSampleGeometry_1, "section")
        GEN_Combo_Unit(Me.cboUnitSampleGeometry_2, "volume")
        GEN_Combo_Unit(Me.cboUnitPorosity, "porosity")
        GEN_Combo_Unit(Me.cboUnitPerm, "permeability")
        GEN_Combo_Unit(Me.cboUnitFlowRate, "flowrate")
        GEN_Combo_Unit(Me.cboUnitDm, "diffusion")
        ' Visibility
        GEN_Defaut.Navigation.Feuille_Visible(73) = True
    End Sub
    Private Sub frmDISP_Sample_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Left and Top are saved only for a normal window, and pending edits are committed only
        ' then; closing while minimized or maximized skips both.
        If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) And (Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized) Then
            Validate_Renamed()
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_SampleLeft", Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_SampleTop", Top)
        End If
        ' Visibility
        GEN_Defaut.Navigation.Feuille_Visible(73) = False
    End Sub
#End Region
#Region "Window Events"
    ''' <summary>
    ''' Changing a unit re-reads the number already shown in the new unit rather than converting it:
    ''' with 10 shown in cm, choosing m makes Validate_Renamed store 10 times the m factor, so the
    ''' stored quantity changes.
    ''' </summary>
    Private Sub cboUnitLength_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboUnitFlowRate.SelectedIndexChanged, cboUnitLength.SelectedIndexChanged, cboUnitSampleGeometry_0.SelectedIndexChanged, cboUnitSampleGeometry_1.SelectedIndexChanged, cboUnitSampleGeometry_2.SelectedIndexChanged, cboUnitPorosity.SelectedIndexChanged, cboUnitPerm.SelectedIndexChanged, cboUnitDm.SelectedIndexChanged
        ' Both guards stop programmatic changes from Actualise_Frames or initialization from
        ' re-entering validation.
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub cmdValidate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdValidate.Click
        Call Validate_Renamed()
    End Sub
    Private Sub OptionSampleGeometry_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionSampleGeometry_0.CheckedChanged, OptionSampleGeometry_1.CheckedChanged, OptionSampleGeometry_2.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
        ' Both the unchecked and the checked button raise this event; only the one becoming
        ' checked updates the enabling, so the inputs match the single selected geometry mode.
        If sender.Checked Then
            txtSampleGeometry_0.Enabled = OptionSampleGeometry_0.Checked
            cboUnitSampleGeometry_0.Enabled = OptionSampleGeometry_0.Checked
            txtSampleGeometry_1.Enabled = OptionSampleGeometry_1.Checked
            cboUnitSampleGeometry_1.Enabled = OptionSampleGeometry_1.Checked
            txtSampleGeometry_2.Enabled = OptionSampleGeometry_2.Checked
            cboUnitSampleGeometry_2.Enabled = OptionSampleGeometry_2.Checked
        End If
    End Sub
    Private Sub txtSampleLength_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSampleGeometry_0.Enter, txtSampleGeometry_1.Enter, txtSampleGeometry_2.Enter, txtSampleLength.Enter, txtSamplePorosity.Enter, txt_Dm.Enter, txt_Pe.Enter, txt_Re.Enter, txtPerm.Enter
        ' Selects the text of whichever control holds focus, which is the control just entered.
        SelectAllText(Me.ActiveControl)
    End Sub
    ' VALIDATION CONTROL
    Private Sub txtSampleLength_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSampleGeometry_0.Validating, txtSampleGeometry_1.Validating, txtSampleGeometry_2.Validating, txtSampleLength.Validating, txtSamplePorosity.Validating, cboUnitLength.Validating, txt_Dm.Validating, txtPerm.Validating
        ' Runs when focus leaves one of these inputs, so an edit is committed on leaving; e.Cancel
        ' is never set, so focus always moves on.
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
        Call Validate_Renamed()
    End Sub
#End Region
#Region "Actualise les données"
    ''' <summary>
    ''' Copies the format strings kept in each box's AccessibleDescription back into the model's
    ''' format fields; Actualise_Frames writes them there, so the two form a round trip.
    ''' </summary>
    Public Sub Actualise_Format()
        With GEN_Defaut.Sample
            .Length_F = txtSampleLength.AccessibleDescription
            .Diameter_F = txtSampleGeometry_0.AccessibleDescription
            .Section_F = txtSampleGeometry_1.AccessibleDescription
            .PoreVolume_F = txtSampleGeometry_2.AccessibleDescription
            .Porosity_F = txtSamplePorosity.AccessibleDescription
            .Permeability_F = txtPerm.AccessibleDescription
        End With
        With DISP
            .Q_F = txtFlowRate.AccessibleDescription
            .Dm_F = txt_Dm.AccessibleDescription
            .Pe_F = txt_Pe.AccessibleDescription
            .Re_F = txt_Re.AccessibleDescription
        End With
    End Sub
    Public Sub Actualise_Frames()
        ' A failing conversion or lookup skips only its own statement, so the flag is still reset
        ' at the end.
        On Error Resume Next

        Dim Result As Double

        GEN_Defaut.Navigation.Flag_ActualiseFrames = True
        ' GEODISP Sample
        With GEN_Defaut.Sample
            ' Donner le nom de l'echantillon a la sauvegarde du fichier
            lblSampleName.Text = GEN_Defaut.GEN_Info.SampleName
            ' Longueur de l'echantillon
            If .UnitLength = "" Then .UnitLength = "cm"
            cboUnitLength.Text = .UnitLength
            ' Display value = SI value / unit factor; if the cm factor is 0.01, a Length_SI of
            ' 0.05 shows as 5.
            Result = .Length_SI / GEN_Units.Factor_Unit("length", .UnitLength)
            txtSampleLength.Text = Format(Result, .Length_F)
            txtSampleLength.AccessibleDescription = .Length_F
            ' Porosity
            If .UnitPorosity = "0.00" Then .UnitPorosity = "frac."
            If .UnitPorosity = "" Then .UnitPorosity = "frac."
            cboUnitPorosity.Text = .UnitPorosity
            Result = .Porosity_SI / GEN_Units.Factor_Unit("porosity", .UnitPorosity)
            txtSamplePorosity.Text = Format(Result, .Porosity_F)
            txtSamplePorosity.AccessibleDescription = .Porosity_F
            ' Diamètre de l'echantillon
            If .UnitDiameter = "" Then .UnitDiameter = "cm"
            cboUnitSampleGeometry_0.Text = .UnitDiameter
            Result = .Diameter_SI / GEN_Units.Factor_Unit("length", .UnitDiameter)
            txtSampleGeometry_0.Text = Format(Result, .Diameter_F)
            txtSampleGeometry_0.AccessibleDescription = .Diameter_F
            ' Section de l'echantillon
            If .UnitSection = "" Then .UnitSection = "cm2"
            cboUnitSampleGeometry_1.Text = .UnitSection
            Result = .Section_SI / GEN_Units.Factor_Unit("section", .UnitSection)
            txtSampleGeometry_1.Text = Format(Result, .Section_F)
            txtSampleGeometry_1.AccessibleDescription = .Section_F
            ' VP de l'echantillon
            If .UnitPoreVolume = "" Then .UnitPoreVolume = "cm3"
            cboUnitSampleGeometry_2.Text = .UnitPoreVolume
            Result = .PoreVolume_SI / GEN_Units.Factor_Unit("volume", .UnitPoreVolume)
            txtSampleGeometry_2.Text = Format(Result, .PoreVolume_F)
            txtSampleGeometry_2.AccessibleDescription = .PoreVolume_F
            ' An Option_Section matching none of the three cases leaves the buttons as they were,
            ' and the enabling below follows that.
            Select Case .Option_Section
                Case "diameter" : OptionSampleGeometry_0.Checked = True
                Case "section" : OptionSampleGeometry_1.Checked = True
                Case "porevolume" : OptionSampleGeometry_2.Checked = True
            End Select
            txtSampleGeometry_0.Enabled = OptionSampleGeometry_0.Checked
            cboUnitSampleGeometry_0.Enabled = OptionSampleGeometry_0.Checked
            txtSampleGeometry_1.Enabled = OptionSampleGeometry_1.Checked
            cboUnitSampleGeometry_1.Enabled = OptionSampleGeometry_1.Checked
            txtSampleGeometry_2.Enabled = OptionSampleGeometry_2.Checked
            cboUnitSampleGeometry_2.Enabled = OptionSampleGeometry_2.Checked
            ' Permeabilite de l'echantillon
            If .UnitPermeability = "" Then .UnitPermeability = "mdarcy"
            cboUnitPerm.Text = .UnitPermeability
            Result = .Permeability_SI / GEN_Units.Factor_Unit("permeability", .UnitPermeability)
            txtPerm.Text = Format(Result, .Permeability_F)
            txtPerm.AccessibleDescription = .Permeability_F
        End With
        ' DISPERSION EXPERIMENT
        With DISP
            ' The pair always gets opposite states, so exactly one of them is checked after a
            ' refresh.
            optionCinSup.Checked = .Cin_Superior_To_Co
            optionCinInf.Checked = Not .Cin_Superior_To_Co
            ' FLOW RATE
            cboUnitFlowRate.Text = .Q_U
            Result = .Q_SI / GEN_Units.Factor_Unit("flowrate", .Q_U)
            txtFlowRate.Text = Format(Result, .Q_F)                                            ' Flow rate
            txtFlowRate.AccessibleDescription = .Q_F
            ' DIFFUSION COEFFICIENT 
            cboUnitDm.Text = .Dm_U
            Result = .Dm_SI / GEN_Units.Factor_Unit("diffusion", .Dm_U)                      ' Dm
            txt_Dm.Text = Format(Result, .Dm_F)
            txt_Dm.AccessibleDescription = .Dm_F
            ' Peclet calcul
            If (GEN_Defaut.Sample.Section_SI * GEN_Defaut.Sample.Porosity_SI) > 0 Then
                Result = (.Q_SI / GEN_Defaut.Sample.Section_SI) / GEN_Defaut.Sample.Porosity_SI
            End If
            If .Dm_SI > 0 And (GEN_Defaut.Sample.Section_SI * GEN_Defaut.Sample.Porosity_SI) > 0 Then
                ' Pe = v·sqrt(k)/Dm; with Q=1e-8 m3/s, A=1e-4 m2, φ=0.5, v=2e-4 m/s, k=1e-12 m2
                ' and Dm=1e-9 m2/s, Pe = 2e-4·1e-6/1e-9 = 0.2. The same guard as above ensures
                ' Result holds the velocity here.
                Result = Result * Math.Sqrt(GEN_Defaut.Sample.Permeability_SI) / .Dm_SI
                txt_Pe.Text = Format(Result, .Pe_F)            ' Peclet
            Else
                txt_Pe.Text = Nothing
            End If
            txt_Pe.AccessibleDescription = .Pe_F
            ' Reynolds calcul
            If (GEN_Defaut.Sample.Section_SI * GEN_Defaut.Sample.Porosity_SI * GEN_Defaut.Fluid_Gen.Viscosity_SI) > 0 Then
                ' Re = ρ·Q·sqrt(k)/(A·φ·μ); with ρ=1000, μ=1e-3 and the values above, Re =
                ' 1e-11/5e-8 = 2e-4.
                Result = GEN_Defaut.Fluid_Gen.Density_SI * .Q_SI * Math.Sqrt(GEN_Defaut.Sample.Permeability_SI) / (GEN_Defaut.Sample.Section_SI * GEN_Defaut.Sample.Porosity_SI * GEN_Defaut.Fluid_Gen.Viscosity_SI)
                txt_Re.Text = Format(Result, .Re_F)          ' Reynolds
            Else
                txt_Re.Text = Nothing
            End If
            txt_Re.AccessibleDescription = .Re_F
            ' EFFLUENT MODE
            lblEffluentType.Tag = .Effluent_Type
            optionEffluentFlux.Checked = .Effluent_Type = "Flux"
            optionEffluentConcentration.Checked = .Effluent_Type = "Concentration"
            lblProfilesType.Tag = .Profiles_Type
            optionProfilesFlux.Checked = .Profiles_Type = "Flux"
            optionProfilesConcentration.Checked = .Profiles_Type = "Concentration"
        End With

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False
    End Sub
    ''' <summary>
    ''' Reads every control back into SI values: value times unit factor. If CDbl fails on empty or
    ''' non-numeric text, On Error Resume Next skips that assignment and the previous SI value
    ''' stays.
    ''' </summary>
    Public Sub Validate_Renamed()
        On Error Resume Next

        Dim Old_Value As String
        Dim New_Value As String

        With GEN_Defaut.Sample
            ' Longueur de l'echantillon
            .UnitLength = cboUnitLength.Text
            .Length_SI = GEN_Units.Factor_Unit("length", .UnitLength) * CDbl(txtSampleLength.Text)
            ' Porosity 
            .UnitPorosity = cboUnitPorosity.Text
            .Porosity_SI = GEN_Units.Factor_Unit("porosity", .UnitPorosity) * CDbl(txtSamplePorosity.Text)
            ' Only a warning; the value above 1 is kept and used.
            If .Porosity_SI > 1 Then MsgBox(" WARNING : porosity larger than 1 - calculation will continue")
            ' Diamètre de l'echantillon
            .UnitDiameter = cboUnitSampleGeometry_0.Text
            ' Section de l'echantillon
            .UnitSection = cboUnitSampleGeometry_1.Text
            ' VP de l'echantillon
            .UnitPoreVolume = cboUnitSampleGeometry_2.Text
            ' The checked option picks the one input that drives the geometry, and the other two
            ' quantities are derived from it: A = π·D²/4 (D = 0.04 m gives A ≈ 1.2566e-3 m2), pore
            ' volume = A·L·φ, D = sqrt(4A/π).
            If OptionSampleGeometry_0.Checked Then
                ' utilise le diametre
                .Option_Section = "diameter"
                ' calcul diamètre
                .Diameter_SI = GEN_Units.Factor_Unit("length", .UnitDiameter) * CDbl(txtSampleGeometry_0.Text)
                ' calcul section
                .Section_SI = 3.14159265358979 * .Diameter_SI * .Diameter_SI / 4
                ' calcul pore volume
                .PoreVolume_SI = .Section_SI * .Length_SI * .Porosity_SI
            ElseIf OptionSampleGeometry_1.Checked Then
                ' utilise la section
                .Option_Section = "section"
                ' calcul section
                .Section_SI = GEN_Units.Factor_Unit("section", .UnitSection) * CDbl(txtSampleGeometry_1.Text)
                ' calcul diamètre
                .Diameter_SI = Math.Sqrt(4 * .Section_SI / 3.14159265358979)
                ' calcul pore volume
                .PoreVolume_SI = .Section_SI * .Length_SI * .Porosity_SI
            Else
                ' utilise volume mort
                .Option_Section = "porevolume"
                ' calcul volume mort
                .PoreVolume_SI = GEN_Units.Factor_Unit("volume", .UnitPoreVolume) * CDbl(txtSampleGeometry_2.Text)
                ' calcul section
                If (.Length_SI * .Porosity_SI) > 0.000000000000000000000000000001 Then
                    ' A = PV/(L·φ); the 1e-30 guard avoids dividing by zero, and then section and
                    ' diameter both become 0.
                    .Section_SI = .PoreVolume_SI / (.Length_SI * .Porosity_SI)
                Else
                    .Section_SI = 0
                End If
                ' calcul diamètre
                .Diameter_SI = Math.Sqrt(4 * .Section_SI / 3.14159265358979)
            End If
            ' Permeabilite de l'echantillon
            .UnitPermeability = cboUnitPerm.Text
            ' Permeability is read last, after the geometry, and is passed to
            ' DTB_PermeabilityRange below.
            .Permeability_SI = GEN_Units.Factor_Unit("permeability", .UnitPermeability) * CDbl(txtPerm.Text)
        End With

        With DISP
            ' Injected minus displaced in > out
            .Cin_Superior_To_Co = optionCinSup.Checked
            ' When Cin > Co, Yo=0 and Yfactor=1; otherwise they become 1 and -1.
            If .Cin_Superior_To_Co Then
                .Yo = 0
                .Yfactor = 1
            Else
                .Yo = 1
                .Yfactor = -1
            End If
            ' Longueur de reference
            .L_ref = GEN_Defaut.Sample.Length_SI
            ' Debit d'injection
            .Q_U = cboUnitFlowRate.Text                                                 ' Unite flow rate
            .Q_SI = GEN_Units.Factor_Unit("flowrate", .Q_U) * CDbl(txtFlowRate.Text)    ' Debit de la pompe en SI
            ' Temps de reference
            If (.Q_SI > 0) Then
                ' t_ref is one pore volume divided by flow rate: PV=5e-5 m3 at Q=1e-8 m3/s gives
                ' 5000 s. If Q_SI is not positive, t_ref keeps its old value.
                .t_ref = (GEN_Defaut.Sample.Length_SI * GEN_Defaut.Sample.Section_SI * GEN_Defaut.Sample.Porosity_SI / .Q_SI)
            End If
            ' Set even when Q_SI is zero or negative.
            GEN_Defaut.GEN_Info.Time_VP_Rate = .Q_SI

            ' Coefficient de diffusion apparent
            .Dm_U = cboUnitDm.Text
            .Dm_SI = GEN_Units.Factor_Unit("diffusion", .Dm_U) * CDbl(txt_Dm.Text)     ' Dm
            ' Traitement flux ou concentration pour le profils courants
            Old_Value = lblEffluentType.Tag
            If optionEffluentConcentration.Checked Then
                .Effluent_Type = "Concentration"
            Else
                .Effluent_Type = "Flux"
            End If
            New_Value = .Effluent_Type
            ' Swaps the old type word for the new one in the name, for instance "Flux" for
            ' "Concentration". String.Replace is case-sensitive despite Option Compare Text, and
            ' an empty tag makes the call raise, so the name is left unchanged.
            .Fonction_Name(1) = .Fonction_Name(1).Replace(Old_Value, New_Value)
            Old_Value = lblProfilesType.Tag
            If optionProfilesConcentration.Checked Then
                .Profiles_Type = "Concentration"
            Else
                .Profiles_Type = "Flux"
            End If
            New_Value = .Profiles_Type
            ' The same old-to-new word swap, applied with the profiles tag to the second function
            ' name.
            .Fonction_Name(2) = .Fonction_Name(2).Replace(Old_Value, New_Value)
        End With

        ' Uses the permeability just read, before the format fields are updated and the engine
        ' runs.
        DTB_PermeabilityRange(GEN_Defaut.Sample.Permeability_SI)
        Actualise_Format()

        ' 73 is the same index that Load and FormClosed use in Feuille_Visible for this form.
        GEN_Defaut.Navigation.Feuille_Focus = 73
        GEN_Defaut.Navigation.Modif = True
        GEN_Defaut.Navigation.Modif_SampleFluids = True
        ' Order matters: the names are updated and the engine is run on the new values, then
        ' Actualise_Frames redisplays everything with defaults filled in and Pe and Re recomputed.
        ' Its flag keeps that refresh from calling back in here.
        Call DISP_Update_Fonction_Names()
        Call DISP_Moteur()
        Call Actualise_Frames()
    End Sub
    ''' <summary>
    ''' No test on sender.Checked here, so one click can run Validate_Renamed twice, once for each
    ''' button in the pair whose state changes.
    ''' </summary>
    Private Sub optionEffluentFlux_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optionEffluentFlux.CheckedChanged, optionEffluentConcentration.CheckedChanged, optionProfilesFlux.CheckedChanged, optionProfilesConcentration.CheckedChanged, optionCinSup.CheckedChanged, optionCinInf.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
        Call Validate_Renamed()
    End Sub
#End Region
End Class
