' Moves the sample, fluid, porous-plate and Darcy-cell values between their stored buffers and
' this form's controls. Actualise_Frames shows one group of panels beside frameData. It then
' writes every buffered SI value into its text box, dividing by Factor_Unit for the unit shown in
' the paired combo box. Validate_Form does the reverse: it multiplies each text by the same
' factor, stores the result, and then runs Select_Moteur. The option and Validating handlers do
' nothing while Navigation.Flag_ActualiseFrames or Flag_Initialization is set, so refilling the
' controls does not trigger validation.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class frmDarcyCap_Home
    Inherits System.Windows.Forms.Form

#Region "MODULES FEUILLES - REGION"
    ''' <summary>
    ''' Shows the panels for the requested tab, then refills every control from the buffers, not
    ''' just the visible ones. The default "sample" matches no other case, so an unknown argument
    ''' leaves visibility unchanged but still refills the controls.
    ''' </summary>
    Public Sub Actualise_Frames(Optional ByVal buttonCalling As String = "sample")
        ''gestion des frames visibles /invisibles
        Select Case buttonCalling
            Case "sample"
                'préparation des layout
                FrameSample.Visible = True
                ' The shown panel is aligned with frameData's top and placed 10 pixels to its
                ' right, so all three tabs open in the same spot.
                FrameSample.Top = frameData.Top
                FrameSample.Left = frameData.Left + frameData.Width + 10

                frameDisplacedFluid.Visible = False
                frameInjectedFluid.Visible = False

                FrameExperiment.Visible = False

            Case "fluids"
                'préparation des layout
                FrameSample.Visible = False
                frameDisplacedFluid.Visible = True
                frameInjectedFluid.Visible = True
                frameDisplacedFluid.Top = frameData.Top
                frameDisplacedFluid.Left = frameData.Left + frameData.Width + 10
                ' The injected-fluid panel is stacked 10 pixels below the displaced-fluid panel,
                ' in the same column.
                frameInjectedFluid.Top = frameDisplacedFluid.Top + frameDisplacedFluid.Height + 10
                frameInjectedFluid.Left = frameData.Left + frameData.Width + 10

                FrameExperiment.Visible = False
            Case "experiment"
                'préparation des layout
                FrameSample.Visible = False
                frameDisplacedFluid.Visible = False
                frameInjectedFluid.Visible = False

                FrameExperiment.Top = frameData.Top
                FrameExperiment.Left = frameData.Left + frameData.Width + 10
                FrameExperiment.Visible = True

        End Select

        'Paramétrage des frames
        'Remplissage Data depuis buffers

        'fluides
        With RefFluid
            ' Option Compare Text makes these tests case-insensitive, so "", "Ref" and "REF FLUID"
            ' all become "brine" in the buffer itself, not only on screen.
            If .Name = "" Then .Name = "brine"
            If .Name = "ref" Then .Name = "brine"
            If .Name = "ref fluid" Then .Name = "brine"
            cboDisplacedFluid.Text = .Name
            ' Defaulting the unit before the division matters because Factor_Unit receives this
            ' unit. Each default is also written back into RefFluid, so the next Validate_Form
            ' sees the same unit.
            If .Viscosity_U = "" Then .Viscosity_U = "cp"
            ' Shows the SI value in the chosen unit: for example, a stored 0.002 with a factor of
            ' 0.001 displays as 2, rounded by the stored format string.
            txtRefFluidViscosity.Text = Format(.Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U), .Viscosity_F)
            ' AccessibleDescription holds the field's format string, so it stays with the text box
            ' for later formatting.
            txtRefFluidViscosity.AccessibleDescription = .Viscosity_F
            If .Density_U = "" Then .Density_U = "g/cm3"
            txtRefFluidDensity.Text = Format(.Density_SI / Factor_Unit("density", .Density_U), .Density_F)
            txtRefFluidDensity.AccessibleDescription = .Density_F
            If .Viscosity_U = "" Then .Viscosity_U = "cp"
            cboUnitRefFluidViscosity.Text = .Viscosity_U
            If .Density_U = "" Then .Density_U = "g/cm3"
            cboUnitRefFluidDensity.Text = .Density_U
            If .Salinity_U = "" Then .Salinity_U = "g/l"
            cboC_initial_Salinity_U.Text = .Salinity_U
            txtC_initial_Salinity.Text = Format(.Salinity_SI / Factor_Unit("concentration", .Salinity_U), .Salinity_F)
            txtC_initial_Salinity.AccessibleDescription = .Salinity_F
        End With
        With NonRefFluid
            ' The injected fluid gets the same treatment as the reference fluid, with its
            ' placeholder names replaced by "oil". It has no salinity field.
            If .Name = "" Then .Name = "oil"
            If .Name = "nonref" Then .Name = "oil"
            If .Name = "nonref fluid" Then .Name = "oil"
            cboInjectedFluid.Text = .Name
            If .Viscosity_U = "" Then .Viscosity_U = "cp"
            txtNonRefFluidViscosity.Text = Format(.Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U), .Viscosity_F)
            txtNonRefFluidViscosity.AccessibleDescription = .Viscosity_F
            If .Density_U = "" Then .Density_U = "g/cm3"
            txtNonRefFluidDensity.Text = Format(.Density_SI / Factor_Unit("density", .Density_U), .Density_F)
            txtNonRefFluidDensity.AccessibleDescription = .Density_F
            If .Viscosity_U = "" Then .Viscosity_U = "cp"
            cboUnitNonRefFluidViscosity.Text = .Viscosity_U
            If .Density_U = "" Then .Density_U = "g/cm3"
            cboUnitNonRefFluidDensity.Text = .Density_U
        End With

        'Sample
        With Sample
            ' An empty buffer name leaves the text box as it is, instead of blanking it.
            If .Name <> "" Then txtSample_Name.Text = .Name

            If .UnitLength = "" Then .UnitLength = "cm"
            cboUnitLength.Text = .UnitLength
            txtSampleLength.Text = Format(.Length_SI / Factor_Unit("length", .UnitLength), .Length_F)
            txtSampleLength.AccessibleDescription = .Length_F

            If .UnitDiameter = "" Then .UnitDiameter = "cm"
            cboUnitDiameter.Text = .UnitDiameter
            txtSampleDiameter.Text = Format(.Diameter_SI / Factor_Unit("length", .UnitDiameter), .Diameter_F)
            txtSampleDiameter.AccessibleDescription = .Diameter_F

            If .UnitSection = "" Then .UnitSection = "cm2"
            cboUnitSection.Text = .UnitSection
            txtSampleSection.Text = Format(.Section_SI / Factor_Unit("section", .UnitSection), .Section_F)
            txtSampleSection.AccessibleDescription = .Section_F

            ' A porosity unit stored as "0.00" is treated as missing and replaced by "frac.".
            If .UnitPorosity = "0.00" Then .UnitPorosity = "frac." 'migration
            If .UnitPorosity = "" Then .UnitPorosity = "frac."
            cboUnitPorosity.Text = .UnitPorosity
            txtSamplePorosity.Text = Format(.Porosity_SI / Factor_Unit("porosity", .UnitPorosity), .Porosity_F)
            txtSamplePorosity.AccessibleDescription = .Porosity_F

            If .UnitPermeability = "" Then .UnitPermeability = "mdarcy"
            cboUnitPermeability.Text = .UnitPermeability
            txtSamplePermeability.Text = Format(.Permeability_SI / Factor_Unit("permeability", .UnitPermeability), .Permeability_F)
            txtSamplePermeability.AccessibleDescription = .Permeability_F

            If .UnitPoreVolume = "" Then .UnitPoreVolume = "cm3"
            cboUnitPoreVolume.Text = .UnitPoreVolume
            txtSamplePoreVolume.Text = Format(.PoreVolume_SI / Factor_Unit("volume", .UnitPoreVolume), .PoreVolume_F)
            txtSamplePoreVolume.AccessibleDescription = .PoreVolume_F

            If .Mass_dry_U = "" Then .Mass_dry_U = "g"
            ComboBoxDryMass.Text = .Mass_dry_U
            TextBoxDryMass.Text = Format(.Mass_dry_SI / Factor_Unit("mass", .Mass_dry_U), .Mass_dry_F)
            TextBoxDryMass.AccessibleDescription = .Mass_dry_F

            If .Mass_wet_U = "" Then .Mass_wet_U = "g"
            ComboBoxWetMass.Text = .Mass_wet_U
            TextBoxWetMass.Text = Format(.Mass_wet_SI / Factor_Unit("mass", .Mass_wet_U), .Mass_wet_F)
            TextBoxWetMass.AccessibleDescription = .Mass_wet_F
        End With

        'paramétrage specificité etat initial
        OptionDiameter.Checked = (Sample.Option_Section = "diameter")
        txtSampleDiameter.Enabled = (Sample.Option_Section = "diameter")
        optionSection.Checked = (Sample.Option_Section = "section")
        txtSampleSection.Enabled = (Sample.Option_Section = "section")
        OptionPoreVolume.Checked = (Sample.Option_Section = "porevolume")
        txtSamplePoreVolume.Enabled = (Sample.Option_Section = "porevolume")

        ' The three blocks below also set the unit combo boxes, which the lines above leave alone.
        ' At most one of them runs, because Option_Section can equal only one of the three words.
        If OptionDiameter.Checked Then
            OptionDiameter.Checked = True
            optionSection.Checked = False
            OptionPoreVolume.Checked = False

            txtSampleDiameter.Enabled = True
            txtSampleSection.Enabled = False
            txtSamplePoreVolume.Enabled = False

            cboUnitDiameter.Enabled = True
            cboUnitSection.Enabled = False
            cboUnitPoreVolume.Enabled = False

        End If

        If optionSection.Checked Then
            OptionDiameter.Checked = False
            optionSection.Checked = True
            OptionPoreVolume.Checked = False

            txtSampleDiameter.Enabled = False
            txtSampleSection.Enabled = True
            txtSamplePoreVolume.Enabled = False

            cboUnitDiameter.Enabled = False
            cboUnitSection.Enabled = True
            cboUnitPoreVolume.Enabled = False
        End If

        If OptionPoreVolume.Checked Then
            OptionDiameter.Checked = False
            optionSection.Checked = False
            OptionPoreVolume.Checked = True

            txtSampleDiameter.Enabled = False
            txtSampleSection.Enabled = False
            txtSamplePoreVolume.Enabled = True

            cboUnitDiameter.Enabled = False
            cboUnitSection.Enabled = False
            cboUnitPoreVolume.Enabled = True
        End If


        ' Porous plates occupy indices 0 and 1, and both share one length unit and one
        ' permeability unit.
        With TPF_flow
            cboPorousPlate_Type.Text = .PorousPlate_Type

            ' vbNullString and "" compare equal in Visual Basic, so this default fires exactly
            ' like the "" tests above.
            If .PorousPlate_Length_U = vbNullString Then .PorousPlate_Length_U = "cm"
            cboPorousPlate_Length.Text = .PorousPlate_Length_U
            For i As Integer = 0 To 1
                txtPorousPlate_L(i).Text = Format(.PorousPlate_Length_SI(i) / Factor_Unit("length", .PorousPlate_Length_U), .PorousPlate_Length_F(i))
                txtPorousPlate_L(i).AccessibleDescription = .PorousPlate_Length_F(i)
            Next

            If .PorousPlate_Perm_U = vbNullString Then .PorousPlate_Perm_U = "mdarcy"
            cboPorousPlate_Perm.Text = .PorousPlate_Perm_U
            For i As Integer = 0 To 1
                txtPorousPlate_Perm(i).Text = Format(.PorousPlate_Perm_SI(i) / Factor_Unit("permeability", .PorousPlate_Perm_U), .PorousPlate_Perm_F(i))
                txtPorousPlate_Perm(i).AccessibleDescription = .PorousPlate_Perm_F(i)
            Next
        End With

        With DarcyCap

            ' The inlet unit is the one placed in cboFluidHeight_Length. Validate_Form later reads
            ' both inlet and outlet heights back through that same combo box.
            If .FluidHeight_Inlet_U = "" Then .FluidHeight_Inlet_U = "cm"
            cboFluidHeight_Length.Text = .FluidHeight_Inlet_U
            Me.TextBoxInletFluidHeight.Text = Format(.FluidHeight_Inlet_SI / Factor_Unit("length", .FluidHeight_Inlet_U), .FluidHeight_Inlet_F)
            Me.TextBoxInletFluidHeight.AccessibleDescription = .FluidHeight_Inlet_F

            If .FluidHeight_Outlet_U = "" Then .FluidHeight_Outlet_U = "cm"
            ' The outlet height is divided by its own stored unit, which is defaulted to "cm" when
            ' empty.
            Me.TextBoxOutletFluidHeight.Text = Format(.FluidHeight_Outlet_SI / Factor_Unit("length", .FluidHeight_Outlet_U), .FluidHeight_Outlet_F)
            Me.TextBoxOutletFluidHeight.AccessibleDescription = .FluidHeight_Outlet_F

        End With


    End Sub

    ''' <summary>
    ''' Clears this window's slot 106 in Navigation.Feuille_Visible when the window closes. The
    ''' position is saved only from the normal window state, so a minimized or maximized position
    ''' never overwrites the stored Left and Top.
    ''' </summary>
    Private Sub frmDarcyCap_Home_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Navigation.Feuille_Visible(106) = False

        If Not Me.WindowState = FormWindowState.Minimized And Not Me.WindowState = FormWindowState.Maximized Then
            ' SaveSetting writes to the per-user registry area for Visual Basic programs, under
            ' the application title and the section "Settings_v8".
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_HomeLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DarcyCap_HomeTop", CStr(Me.Top))
        End If
    End Sub

#End Region

#Region "COMMAND BUTTONS - REGION"
    ''' <summary>
    ''' Each tab button just calls Actualise_Frames with its keyword. The keyword must match a Case
    ''' in that Select, ignoring case.
    ''' </summary>
    Private Sub cmdSample_Click(sender As System.Object, e As System.EventArgs) Handles cmdSample.Click
        Actualise_Frames("sample")
    End Sub

    Private Sub cmdFluid_Click(sender As System.Object, e As System.EventArgs) Handles cmdFluid.Click
        Actualise_Frames("fluids")
    End Sub

    Private Sub cmdExperiment_Click(sender As System.Object, e As System.EventArgs) Handles cmdExperiment.Click
        Actualise_Frames("experiment")
    End Sub

#End Region

#Region "OPTIONS_CHANGES - REGION"
    ''' <summary>
    ''' Keeps diameter, section and pore volume mutually exclusive, and enables only the text box
    ''' and unit combo of the chosen one. Option Strict Off lets eventSender.Checked be read without
    ''' a cast.
    ''' </summary>
    Private Sub OptionDiameter_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionDiameter.CheckedChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        ' Only the control being checked acts. Unchecking the other two here re-raises their
        ' CheckedChanged events, but those calls fall through because their sender is no longer
        ' checked.
        If eventSender.Checked Then
            OptionDiameter.Checked = True
            optionSection.Checked = False
            OptionPoreVolume.Checked = False

            txtSampleDiameter.Enabled = True
            txtSampleSection.Enabled = False
            txtSamplePoreVolume.Enabled = False

            cboUnitDiameter.Enabled = True
            cboUnitSection.Enabled = False
            cboUnitPoreVolume.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors OptionDiameter_CheckedChanged, with section as the chosen input.
    ''' </summary>
    Private Sub OptionSection_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionSection.CheckedChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        If eventSender.Checked Then
            OptionDiameter.Checked = False
            optionSection.Checked = True
            OptionPoreVolume.Checked = False

            txtSampleDiameter.Enabled = False
            txtSampleSection.Enabled = True
            txtSamplePoreVolume.Enabled = False

            cboUnitDiameter.Enabled = False
            cboUnitSection.Enabled = True
            cboUnitPoreVolume.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors OptionDiameter_CheckedChanged, with pore volume as the chosen input.
    ''' </summary>
    Private Sub OptionPoreVolume_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionPoreVolume.CheckedChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        If eventSender.Checked Then
            OptionDiameter.Checked = False
            optionSection.Checked = False
            OptionPoreVolume.Checked = True

            txtSampleDiameter.Enabled = False
            txtSampleSection.Enabled = False
            txtSamplePoreVolume.Enabled = True

            cboUnitDiameter.Enabled = False
            cboUnitSection.Enabled = False
            cboUnitPoreVolume.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Leaving either porous-plate length box revalidates the whole form, not just that field.
    ''' </summary>
    Private Sub txtPorousPlate_L_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtPorousPlate_L_1.Validating, _txtPorousPlate_L_0.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Dim Index As Short = CShort(getIndex(eventSender))
        Try
            ' CDbl raises InvalidCastException on text it cannot parse. Buffer fields converted
            ' before the failing one keep their new values, and the rest keep their old ones.
            Validate_Form()
        Catch ex As InvalidCastException
            ' The event's Cancel is not set, so focus still leaves the box after the warning.
            MsgBox(" WARNING : invalid numeric value - please check the entered values")
        End Try
    End Sub

    ''' <summary>
    ''' Works like the length handler, but for the two porous-plate permeability boxes.
    ''' </summary>
    Private Sub txtPorousPlate_Perm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtPorousPlate_Perm_1.Validating, _txtPorousPlate_Perm_0.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Dim Index As Short = CShort(getIndex(eventSender))
        Try
            Validate_Form()
        Catch ex As InvalidCastException
            MsgBox(" WARNING : invalid numeric value - please check the entered values")
        End Try
    End Sub

#End Region

#Region "VALIDATION FORM - REGION"
    ''' <summary>
    ''' Reads every field from the controls into the buffers, in this order: porous plates, Darcy
    ''' cell, sample, reference fluid, injected fluid. Each SI value is the typed number times
    ''' Factor_Unit for the selected unit, the inverse of Actualise_Frames: for example, 2 with a
    ''' factor of 0.001 is stored as 0.002. After the reads, it raises the modification flags and
    ''' calls Select_Moteur.
    ''' </summary>
    Private Sub Validate_Form()

        Dim i As Integer = 0
        Dim data As Double = 0


        With TPF_flow
            .PorousPlate_Type = cboPorousPlate_Type.Text
            .PorousPlate_Length_U = cboPorousPlate_Length.Text
            For i = 0 To 1
                ' The unit is stored before the loop because both plates are converted with it.
                .PorousPlate_Length_SI(i) = CDbl(txtPorousPlate_L(i).Text) * Factor_Unit("length", .PorousPlate_Length_U)
            Next i
            .PorousPlate_Perm_U = cboPorousPlate_Perm.Text
            For i = 0 To 1
                .PorousPlate_Perm_SI(i) = CDbl(txtPorousPlate_Perm(i).Text) * Factor_Unit("permeability", .PorousPlate_Perm_U)
            Next i
        End With

        With DarcyCap
            .FluidHeight_Inlet_U = cboFluidHeight_Length.Text
            data = CDbl(Me.TextBoxInletFluidHeight.Text)
            .FluidHeight_Inlet_SI = Factor_Unit("length", .FluidHeight_Inlet_U) * data

            ' The outlet unit is taken from the same combo box as the inlet, so both heights are
            ' always stored in one unit.
            .FluidHeight_Outlet_U = cboFluidHeight_Length.Text
            data = CDbl(Me.TextBoxOutletFluidHeight.Text)
            .FluidHeight_Outlet_SI = Factor_Unit("length", .FluidHeight_Outlet_U) * data


        End With


        With Sample
            .Name = txtSample_Name.Text
            GEN_Info.SampleName = .Name ' the information window and the graph titles read it there
            .UnitLength = cboUnitLength.Text
            ' Every validation resets the simulation's heterogeneity to "homogeneous", whatever it
            ' was before.
            TPF_Simul.Heterogeneity = "homogeneous"
            data = CDbl(txtSampleLength.Text)
            .Length_SI = Factor_Unit("length", .UnitLength) * data
            .UnitPorosity = cboUnitPorosity.Text
            ' An empty porosity unit falls back to "frac." before the conversion, as
            ' Actualise_Frames does.
            If .UnitPorosity = "" Then .UnitPorosity = "frac."
            data = CDbl(txtSamplePorosity.Text)
            .Porosity_SI = Factor_Unit("porosity", .UnitPorosity) * data
            ' This is only a warning and the value is kept. For example, 1.2 typed in a unit whose
            ' factor is 1 gives 1.2, shows the message, and validation goes on.
            If .Porosity_SI > 1 Then MsgBox(" WARNING : porosity larger than 1 - calculation will continue")

            .UnitPermeability = cboUnitPermeability.Text
            data = CDbl(txtSamplePermeability.Text)
            .Permeability_SI = Factor_Unit("permeability", .UnitPermeability) * data
            ' All three geometry units are stored, but only the checked option's value is
            ' converted below. The other two SI values keep whatever they held before.
            .UnitDiameter = cboUnitDiameter.Text
            .UnitSection = cboUnitSection.Text
            .UnitPoreVolume = cboUnitPoreVolume.Text

            ' If no option is checked, Option_Section keeps its previous value.
            If OptionDiameter.Checked Then
                .Option_Section = "diameter"
                data = CDbl(txtSampleDiameter.Text)
                .Diameter_SI = Factor_Unit("length", .UnitDiameter) * data
            End If

            If optionSection.Checked Then
                .Option_Section = "section"
                data = CDbl(txtSampleSection.Text)
                .Section_SI = Factor_Unit("section", .UnitSection) * data
            End If

            If OptionPoreVolume.Checked Then
                .Option_Section = "porevolume"
                data = CDbl(txtSamplePoreVolume.Text)
                .PoreVolume_SI = Factor_Unit("volume", .UnitPoreVolume) * data
            End If

            ' The absolute permeability is filled from the same text box and unit as
            ' Permeability_SI, so the two always match after validation.
            .Permeability_Abs_U = cboUnitPermeability.Text
            .Permeability_Abs_SI = CDbl(txtSamplePermeability.Text) * Factor_Unit("permeability", .Permeability_Abs_U)

            .Mass_dry_U = ComboBoxDryMass.Text
            data = CDbl(TextBoxDryMass.Text)
            .Mass_dry_SI = Factor_Unit("mass", .Mass_dry_U) * data

            .Mass_wet_U = ComboBoxWetMass.Text
            data = CDbl(TextBoxWetMass.Text)
            .Mass_wet_SI = Factor_Unit("mass", .Mass_wet_U) * data


        End With

        With RefFluid
            ' The reference fluid is always typed "liquid", whatever name is chosen.
            .Name = cboDisplacedFluid.Text
            .Type_Fluid = "liquid"
            .Viscosity_U = cboUnitRefFluidViscosity.Text
            data = CDbl(txtRefFluidViscosity.Text)
            .Viscosity_SI = Factor_Unit("viscosity", .Viscosity_U) * data
            .Density_U = cboUnitRefFluidDensity.Text
            data = CDbl(txtRefFluidDensity.Text)
            .Density_SI = Factor_Unit("density", .Density_U) * data
        End With


        With NonRefFluid
            .Name = cboInjectedFluid.Text
            ' With Option Compare Text, "Gas", "co2" and similar spellings also select "gas".
            ' Every other name is treated as a liquid.
            Select Case .Name
                Case "gas", "CO2"
                    .Type_Fluid = "gas"
                Case Else
                    .Type_Fluid = "liquid"
            End Select
            .Viscosity_U = cboUnitNonRefFluidViscosity.Text
            data = CDbl(txtNonRefFluidViscosity.Text)
            .Viscosity_SI = Factor_Unit("viscosity", .Viscosity_U) * data
            .Density_U = cboUnitNonRefFluidDensity.Text
            data = CDbl(txtNonRefFluidDensity.Text)
            .Density_SI = Factor_Unit("density", .Density_U) * data
        End With

        ' Actualise_Format runs after all buffers are filled, before any flag is raised.
        Actualise_Format()
        Navigation.Feuille_Focus = 103
        Navigation.Modif = True
        TPF_Simul.Modif = True
        Navigation.Modif_SampleFluids = True
        ' Retour_SampleFluids is True only while Select_Moteur runs and is cleared right after it
        ' returns.
        Navigation.Retour_SampleFluids = True
        Select_Moteur()
        Navigation.Retour_SampleFluids = False
        ' Resets the cursor to the default arrow once the work is done.
        Cursor.Current = Cursors.Default

    End Sub
#End Region

End Class
