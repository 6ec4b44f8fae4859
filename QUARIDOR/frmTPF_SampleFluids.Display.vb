' Shows the sample and fluid settings held in the shared GEN_Defaut and TPF_Defaut records on this
' form, and copies display formats back into those records. Actualise_Frames first calls
' Actualise_Control to decide which controls are enabled or visible and to stack the frames
' vertically. It then fills each quantity: the unit goes into a combo, the SI value is divided by
' Factor_Unit and formatted, and the format string is parked in the text box's
' AccessibleDescription. Actualise_Format later reads those strings back into the records. Empty
' units are defaulted inside the shared records, so displaying also changes state. Option Compare
' Text makes every string comparison case-insensitive, so "Composite" matches "composite".
Option Compare Text

Partial Friend Class frmTPF_SampleFluids
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Flag_ActualiseFrames stays True while every control below is written, and is lowered only at
    ''' the last line of this method.
    ''' </summary>
    Public Sub Actualise_Frames()

        ' On Error Resume Next

        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        ' Must run before the blocks below, which test cboHeterogeneity.Enabled and
        ' FramePc_PermPhi.Visible as Actualise_Control leaves them.
        Actualise_Control()
        Dim pX As Double

        lblSampleName.Text = GEN_Defaut.Sample.Name

        With GEN_Defaut.Sample
            ' Each quantity follows the same pattern: default an empty unit and write it back into
            ' the record, show the unit, then show SI value / Factor_Unit. With a factor of 0.01
            ' for "cm", a Length_SI of 0.05 displays as 5, formatted with Length_F.
            If .UnitLength = "" Then .UnitLength = "cm"
            cboUnitLength.Text = .UnitLength                              'put units
            pX = .Length_SI / Factor_Unit("length", .UnitLength)
            txtSampleLength.Text = Format(pX, .Length_F) 'put value
            ' AccessibleDescription stores the format string, not accessibility text;
            ' Actualise_Format copies it back into Length_F and the other format fields.
            txtSampleLength.AccessibleDescription = .Length_F

            If .UnitDiameter = "" Then .UnitDiameter = "cm"
            cboUnitDiameter.Text = .UnitDiameter                             'put units
            pX = .Diameter_SI / Factor_Unit("length", .UnitDiameter)
            txtSampleDiameter.Text = Format(pX, .Diameter_F) 'put value
            txtSampleDiameter.AccessibleDescription = .Diameter_F

            If .UnitSection = "" Then .UnitSection = "cm2"
            cboUnitSection.Text = .UnitSection                             'put units
            pX = .Section_SI / Factor_Unit("section", .UnitSection)
            txtSampleSection.Text = Format(pX, .Section_F) 'put value
            txtSampleSection.AccessibleDescription = .Section_F

            ' A porosity unit equal to "0.00" is replaced with "frac." just as an empty one is.
            If .UnitPorosity = "0.00" Then .UnitPorosity = "frac."
            If .UnitPorosity = "" Then .UnitPorosity = "frac."
            cboUnitPorosity(0).Text = .UnitPorosity
            pX = .Porosity_SI / Factor_Unit("porosity", .UnitPorosity)
            txtSamplePorosity(0).Text = Format(pX, .Porosity_F)
            txtSamplePorosity(0).AccessibleDescription = .Porosity_F

            If .UnitPermeability = "" Then .UnitPermeability = "mdarcy"
            cboUnitPermeability(0).Text = .UnitPermeability 'put units
            pX = .Permeability_SI / Factor_Unit("permeability", .UnitPermeability)
            txtSamplePermeability(0).Text = Format(pX, .Permeability_F) 'put value
            txtSamplePermeability(0).AccessibleDescription = .Permeability_F

            ' Index 2 of the permeability control arrays holds absolute permeability, index 0 the
            ' sample value and index 1 the Pc value.
            If .Permeability_Abs_U = "" Then .Permeability_Abs_U = "mdarcy"
            cboUnitPermeability(2).Text = .Permeability_Abs_U 'put units
            pX = .Permeability_Abs_SI / Factor_Unit("permeability", .Permeability_Abs_U)
            txtSamplePermeability(2).Text = Format(pX, .Permeability_Abs_F) 'put value
            txtSamplePermeability(2).AccessibleDescription = .Permeability_Abs_F

            If .UnitPoreVolume = "" Then .UnitPoreVolume = "cm3"
            cboUnitPoreVolume.Text = .UnitPoreVolume                             'put units
            pX = .PoreVolume_SI / Factor_Unit("volume", .UnitPoreVolume)
            txtSamplePoreVolume.Text = Format(pX, .PoreVolume_F)              'put value
            txtSamplePoreVolume.AccessibleDescription = .PoreVolume_F

            ' Option_Section chooses which one of diameter, section or pore volume is editable. If
            ' it matches none of the three, all three options end up unchecked and their text
            ' boxes disabled, while the unit combos keep their previous state.
            OptionDiameter.Checked = (.Option_Section = "diameter")
            txtSampleDiameter.Enabled = (.Option_Section = "diameter")
            optionSection.Checked = (.Option_Section = "section")
            txtSampleSection.Enabled = (.Option_Section = "section")
            OptionPoreVolume.Checked = (.Option_Section = "porevolume")
            txtSamplePoreVolume.Enabled = (.Option_Section = "porevolume")
            ' Each block restates the full state of all three options, text boxes and unit combos.
            ' For example, "section" leaves only txtSampleSection and cboUnitSection enabled.
            If OptionDiameter.Checked Then
                OptionDiameter.Checked = True : optionSection.Checked = False : OptionPoreVolume.Checked = False
                txtSampleDiameter.Enabled = True : txtSampleSection.Enabled = False : txtSamplePoreVolume.Enabled = False
                cboUnitDiameter.Enabled = True : cboUnitSection.Enabled = False : cboUnitPoreVolume.Enabled = False
            End If
            If optionSection.Checked Then
                OptionDiameter.Checked = False : optionSection.Checked = True : OptionPoreVolume.Checked = False
                txtSampleDiameter.Enabled = False : txtSampleSection.Enabled = True : txtSamplePoreVolume.Enabled = False
                cboUnitDiameter.Enabled = False : cboUnitSection.Enabled = True : cboUnitPoreVolume.Enabled = False
            End If
            If OptionPoreVolume.Checked Then
                OptionDiameter.Checked = False : optionSection.Checked = False : OptionPoreVolume.Checked = True
                txtSampleDiameter.Enabled = False : txtSampleSection.Enabled = False : txtSamplePoreVolume.Enabled = True
                cboUnitDiameter.Enabled = False : cboUnitSection.Enabled = False : cboUnitPoreVolume.Enabled = True
            End If

            ' "composite" is split into two display strings by Heterogeneity_Pc. When the combo is
            ' disabled it shows "homogeneous" without changing Sample.Heterogeneity.
            If cboHeterogeneity.Enabled Then
                If GEN_Defaut.Sample.Heterogeneity = "composite" And (Not GEN_Defaut.Sample.Heterogeneity_Pc) Then
                    cboHeterogeneity.Text = "composite one Pc curve"
                ElseIf GEN_Defaut.Sample.Heterogeneity = "composite" And GEN_Defaut.Sample.Heterogeneity_Pc Then
                    cboHeterogeneity.Text = "composite many Pc curves"
                Else
                    cboHeterogeneity.Text = GEN_Defaut.Sample.Heterogeneity
                End If
            Else
                cboHeterogeneity.Text = "homogeneous"
            End If

            ' These formats are set even when the Pc frame is hidden, so Actualise_Format always
            ' reads a value for index 1.
            txtSamplePorosity(1).AccessibleDescription = TPF_Defaut.TPF_flow.Pc_Phi_F
            txtSamplePermeability(1).AccessibleDescription = TPF_Defaut.TPF_flow.Pc_Perm_F

            If (((FramePc_PermPhi.Visible))) Then
                With TPF_Defaut.TPF_flow
                    ' When both Pc values are zero, they are seeded from the sample's permeability
                    ' and porosity before display.
                    If .Pc_Perm_SI + .Pc_Phi_SI = 0.0# Then
                        .Pc_Perm_SI = GEN_Defaut.Sample.Permeability_SI : .Pc_Phi_SI = GEN_Defaut.Sample.Porosity_SI
                    End If
                    '---porosity
                    If .Pc_Phi_U = "0.00" Then .Pc_Phi_U = "frac."
                    If .Pc_Phi_U = "" Then .Pc_Phi_U = "frac."
                    cboUnitPorosity(1).Text = .Pc_Phi_U 'put units
                    pX = .Pc_Phi_SI / Factor_Unit("porosity", .Pc_Phi_U)
                    txtSamplePorosity(1).Text = Format(pX, .Pc_Phi_F) 'put value
                    txtSamplePorosity(1).AccessibleDescription = .Pc_Phi_F

                    '----perm
                    If .Pc_Perm_U = "" Then .Pc_Perm_U = "mdarcy"
                    cboUnitPermeability(1).Text = .Pc_Perm_U 'put units
                    pX = .Pc_Perm_SI / Factor_Unit("permeability", .Pc_Perm_U)
                    txtSamplePermeability(1).Text = Format(pX, .Pc_Perm_F) 'put value
                    txtSamplePermeability(1).AccessibleDescription = .Pc_Perm_F

                    '----type
                    If .Pc_PermPhi_Type = "from sample" Then .Pc_PermPhi_Type = "from average values"
                    cboPc_PermPhi_Type.Text = .Pc_PermPhi_Type
                End With
            End If

            '---INERTIAL Flow
            lblInertial(0).Text = GEN_Defaut.RefFluid.Name
            lblInertial(1).Text = GEN_Defaut.NonRefFluid.Name

            With TPF_Defaut.TPF_flow
                ' Below a Control_version of 2014, the inertial option is disabled and
                ' Inertial_Visible is forced to False in the shared record.
                If GEN_Defaut.GEN_Info.Control_version >= 2014 Then
                    CheckInertial.Enabled = True
                Else
                    CheckInertial.Enabled = False
                    .Inertial_Visible = False
                End If
                If GEN_Definitions.Company.LicenseType = "free" Then
                    CheckInertial.Enabled = False
                    CheckInertial.Checked = False
                End If
                ' True converts to -1 and False to 0, so negation gives CheckState 1 (Checked) or
                ' 0 (Unchecked). This runs after the license step, so the final check state
                ' follows Inertial_Visible alone.
                CheckInertial.CheckState = -(.Inertial_Visible = True)

                ' The warning label is hidden first and shown with "no density" when either
                ' fluid's density is below 1e-100, which includes zero and negative values.
                lblInertial(2).Visible = False
                If GEN_Defaut.RefFluid.Density_SI < 1.0E-100 Then
                    lblInertial(2).Visible = True
                    If GEN_Defaut.NonRefFluid.Density_SI < 1.0E-100 Then
                        lblInertial(2).Text = "no density"
                    Else
                        lblInertial(2).Text = "no density"
                    End If
                End If
                If GEN_Defaut.NonRefFluid.Density_SI < 1.0E-100 Then
                    lblInertial(2).Visible = True
                    If GEN_Defaut.RefFluid.Density_SI < 1.0E-100 Then
                        lblInertial(2).Text = "no density"
                    Else
                        lblInertial(2).Text = "no density"
                    End If
                End If

                '--------Beta for non refffluid
                If .beta_NonRef_U = "" Then .beta_NonRef_U = "1/m"
                cboUnitBetaNonRef.Text = .beta_NonRef_U 'put units
                pX = .beta_NonRef_SI / Factor_Unit("inverse_length", .beta_NonRef_U)
                txtBetaNonRef.Text = Format(pX, .beta_NonRef_F) 'put value
                txtBetaNonRef.AccessibleDescription = .beta_NonRef_F
                '-------B for non ref fluid
                txtBNonRef.Text = Format(.B_NonRef, .B_NonRef_F)
                txtBNonRef.AccessibleDescription = .B_NonRef_F

                '--------Beta for ref fluid
                If .beta_Ref_U = "" Then .beta_Ref_U = "1/m"
                cboUnitBetaRef.Text = .beta_Ref_U 'put units
                pX = .beta_Ref_SI / Factor_Unit("inverse_length", .beta_Ref_U)
                txtBetaRef.Text = Format(pX, .beta_Ref_F) 'put value
                txtBetaRef.AccessibleDescription = .beta_Ref_F
                '-------B for ref fluid
                txtBRef.Text = Format(.B_Ref, .B_Ref_F)
                txtBRef.AccessibleDescription = .B_Ref_F
            End With

            '---Fluid frame
            With GEN_Defaut.RefFluid
                ' An empty name or "ref fluid" is normalised to "ref" in the record before
                ' display.
                If .Name = "" Then .Name = "ref"
                If .Name = "ref fluid" Then .Name = "ref"
                cboRefFluid.Text = .Name
                If .Viscosity_U = "" Then .Viscosity_U = "cp"
                pX = .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U)
                txtRefFluidViscosity.Text = Format(pX, .Viscosity_F)
                txtRefFluidViscosity.AccessibleDescription = .Viscosity_F
                ' The density conversion mirrors viscosity: an SI value divided by the factor for
                ' the chosen unit, with "g/cm3" as the default.
                If .Density_U = "" Then .Density_U = "g/cm3"
                pX = .Density_SI / Factor_Unit("density", .Density_U)
                txtRefFluidDensity.Text = Format(pX, .Density_F)
                txtRefFluidDensity.AccessibleDescription = .Density_F

                If .Viscosity_U = "" Then .Viscosity_U = "cp"
                cboUnitRefFluidViscosity.Text = .Viscosity_U
                If .Density_U = "" Then .Density_U = "g/cm3"
                cboUnitRefFluidDensity.Text = .Density_U
            End With

            ' Same handling as the reference fluid, with "nonref" as the default name.
            With GEN_Defaut.NonRefFluid
                If .Name = "" Then .Name = "nonref"
                If .Name = "nonref fluid" Then .Name = "nonref"
                cboNonRefFluid.Text = .Name
                If .Viscosity_U = "" Then .Viscosity_U = "cp"
                pX = .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U)
                txtNonRefFluidViscosity.Text = Format(pX, .Viscosity_F)
                txtNonRefFluidViscosity.AccessibleDescription = .Viscosity_F

                If .Density_U = "" Then .Density_U = "g/cm3"
                pX = .Density_SI / Factor_Unit("density", .Density_U)
                txtNonRefFluidDensity.Text = Format(pX, .Density_F)
                txtNonRefFluidDensity.AccessibleDescription = .Density_F

                If .Viscosity_U = "" Then .Viscosity_U = "cp"
                cboUnitNonRefFluidViscosity.Text = .Viscosity_U
                If .Density_U = "" Then .Density_U = "g/cm3"
                cboUnitNonRefFluidDensity.Text = .Density_U

            End With
        End With

        ' Lowered only here, after every control has been filled.
        GEN_Defaut.Navigation.Flag_ActualiseFrames = False

    End Sub


    ''' <summary>
    ''' Sets which sample inputs are editable for the current heterogeneity, fills the Pc type list,
    ''' and positions the inertial, sample and fluid frames one under another. It also resizes the
    ''' form to fit them.
    ''' </summary>
    Private Sub Actualise_Control()
        Dim i As Short
        Dim pTop As Single
        Dim pControl As Object

        cboHeterogeneity.Enabled = True
        FramePc_PermPhi.Visible = False
        LblMsg.Text = ""

        ' Length is editable only for "profiles". Porosity and permeability come from data for
        ' both "composite" and "profiles". Any other value except "PorousPlate" is reset to
        ' "homogeneous" with Heterogeneity_Pc False in the shared record.
        Select Case GEN_Defaut.Sample.Heterogeneity
            Case "composite", "profiles"
                txtSampleLength.Enabled = (GEN_Defaut.Sample.Heterogeneity = "profiles") ' composite or profiles , length
                txtSamplePorosity(0).Enabled = False 'composite or profiles , porosity
                cboUnitPorosity(0).Enabled = False 'composite or profiles , porosity unit
                txtSamplePermeability(0).Enabled = False 'composite or profiles, permeability
                cboUnitPermeability(0).Enabled = False 'composite or profiles , permeability unit
                LblMsg.Visible = True
                LblMsg.Text = "permeability and porosity from data."
                FramePc_PermPhi.Visible = True

                ' Cleared first so repeated refreshes do not duplicate items.
                cboPc_PermPhi_Type.Items.Clear()
                cboPc_PermPhi_Type.Items.Add("from average values")
                cboPc_PermPhi_Type.Items.Add("user defined")
                If GEN_Defaut.Sample.Heterogeneity = "composite" Then
                    LblMsg.Text = LblMsg.Text & vbNewLine & "length from porosity data."
                    ' Composite samples add one item per data point of series 96; for example,
                    ' NbPoints = 3 adds "block 1", "block 2" and "block 3". CShort raises
                    ' OverflowException above 32767.
                    If GEN_Defaut.VAR_DataPoints(96).NbPoints > 0 Then
                        For i = 1 To CShort(GEN_Defaut.VAR_DataPoints(96).NbPoints)
                            cboPc_PermPhi_Type.Items.Add("block " & i.ToString)
                        Next i
                    End If
                End If
            Case "PorousPlate"
                txtSampleLength.Enabled = True 'porous one, length
                txtSamplePorosity(0).Enabled = True 'porous one, porosity
                txtSamplePermeability(0).Enabled = True 'porous one, permeability
                cboUnitPermeability(0).Enabled = True
                cboUnitPorosity(0).Enabled = True
                LblMsg.Visible = False
            Case Else
                GEN_Defaut.Sample.Heterogeneity = "homogeneous"
                GEN_Defaut.Sample.Heterogeneity_Pc = False
                txtSampleLength.Enabled = True 'homogeneous, length
                txtSamplePorosity(0).Enabled = True 'homogeneous, porosity
                txtSamplePermeability(0).Enabled = True 'homogeneous, permeability
                cboUnitPorosity(0).Enabled = True
                cboUnitPermeability(0).Enabled = True
                LblMsg.Visible = False
        End Select
        ' Controls are stacked 2 units apart. For example, FramePc_PermPhi at Top 100 with Height
        ' 60 puts CheckInertial at 162.
        If FramePc_PermPhi.Visible Then
            pTop = FramePc_PermPhi.Top + FramePc_PermPhi.Height + 2
        Else
            pTop = cboHeterogeneity.Top + cboHeterogeneity.Height + 2
        End If
        CheckInertial.Top = CInt(pTop)
        frameInertial.Top = CheckInertial.Top + CheckInertial.Height + 2
        frameInertial.Visible = TPF_Defaut.TPF_flow.Inertial_Visible
        If TPF_Defaut.TPF_flow.Inertial_Visible Then
            ' The sample frame ends 2 units below the inertial frame when it is shown, or at the
            ' inertial frame's top when it is hidden.
            frameSample.Height = frameInertial.Top + frameInertial.Height + 2
        Else
            frameSample.Height = frameInertial.Top
        End If
        ' B_Or_beta_Input selects the radio button by index. With 0, the B boxes are enabled; with
        ' 1, the beta boxes and their unit combos are enabled.
        i = CShort(TPF_Defaut.TPF_flow.B_Or_beta_Input)
        OptionInertial(i).Checked = True
        txtBetaNonRef.Enabled = (OptionInertial(1).Checked = True)
        txtBetaRef.Enabled = (OptionInertial(1).Checked = True)
        txtBNonRef.Enabled = (OptionInertial(0).Checked = True)
        txtBRef.Enabled = (OptionInertial(0).Checked = True)
        cboUnitBetaRef.Enabled = (OptionInertial(1).Checked = True)
        cboUnitBetaNonRef.Enabled = (OptionInertial(1).Checked = True)
        ' Me.Controls holds only the form's direct children, so combos and text boxes inside
        ' frames are not reached by this loop. Visible also reports False when a parent is hidden.
        For Each pControl In Me.Controls
            If TypeOf pControl Is System.Windows.Forms.ComboBox Or TypeOf pControl Is System.Windows.Forms.TextBox Then
                pControl.TabStop = pControl.Visible
            End If
        Next
        ' A PorousPlate experiment disables the heterogeneity combo, overriding the earlier
        ' enable. Actualise_Frames then shows "homogeneous" for it.
        If TPF_Defaut.TPF_flow.ExperimentType = "PorousPlate" Then
            cboHeterogeneity.Enabled = False
        Else
            cboHeterogeneity.Enabled = True
        End If

        ' The Pc porosity and permeability inputs are editable only when the type is "user
        ' defined".
        txtSamplePorosity(1).Enabled = (TPF_Defaut.TPF_flow.Pc_PermPhi_Type = "user defined")
        txtSamplePermeability(1).Enabled = (TPF_Defaut.TPF_flow.Pc_PermPhi_Type = "user defined")
        cboUnitPorosity(1).Enabled = (TPF_Defaut.TPF_flow.Pc_PermPhi_Type = "user defined")
        cboUnitPermeability(1).Enabled = (TPF_Defaut.TPF_flow.Pc_PermPhi_Type = "user defined")
        ' The two fluid frames follow the sample frame. The form height adds a margin of 20 + 20 +
        ' 10/3; for example, a bottom frame at Top 400 with Height 100 gives 543.33, which CInt
        ' rounds to 543.
        frameRefFluid.Top = CInt(frameSample.Top + frameSample.Height + 2.0#)
        frameNonRefFluid.Top = CInt(frameRefFluid.Top + frameRefFluid.Height + 2.0#)
        Me.Height = CInt(frameNonRefFluid.Top + frameNonRefFluid.Height + 20 + (20.0# + 10.0# / 3.0#))
    End Sub

    ''' <summary>
    ''' Reverses the format assignments of Actualise_Frames, copying each text box's
    ''' AccessibleDescription into the matching format field. Values and units are not touched.
    ''' </summary>
    Public Sub Actualise_Format()

        With GEN_Defaut.Sample

            .Length_F = txtSampleLength.AccessibleDescription
            .Porosity_F = txtSamplePorosity(0).AccessibleDescription
            .Permeability_F = txtSamplePermeability(0).AccessibleDescription
            .Permeability_Abs_F = txtSamplePermeability(2).AccessibleDescription
            .PoreVolume_F = txtSamplePoreVolume.AccessibleDescription
            .Diameter_F = txtSampleDiameter.AccessibleDescription
            .Section_F = txtSampleSection.AccessibleDescription
        End With

        With TPF_Defaut.TPF_flow
            .Pc_Phi_F = txtSamplePorosity(1).AccessibleDescription
            .Pc_Perm_F = txtSamplePermeability(1).AccessibleDescription

            .beta_NonRef_F = txtBetaNonRef.AccessibleDescription
            .B_NonRef_F = txtBNonRef.AccessibleDescription
            .beta_Ref_F = txtBetaRef.AccessibleDescription
            .B_Ref_F = txtBRef.AccessibleDescription
        End With
        With GEN_Defaut.RefFluid
            .Viscosity_F = txtRefFluidViscosity.AccessibleDescription
            .Density_F = txtRefFluidDensity.AccessibleDescription
        End With
        With GEN_Defaut.NonRefFluid
            .Viscosity_F = txtNonRefFluidViscosity.AccessibleDescription
            .Density_F = txtNonRefFluidDensity.AccessibleDescription
        End With
    End Sub

End Class
