' Reads the sample, equipment and Klinkenberg entries of the home form's panel into the shared
' Sample, Permeability_USS and Klinken_Correl records, scaling each typed value to SI with
' Factor_Unit. Of the sample's diameter, section and pore volume, the checked option supplies one
' and the other two are derived from it using length and porosity. The sheets are refreshed
' through PERM_Actualisation_Feuilles only after every entry has converted. The Enter and Leave
' handlers set the liquid and gas buttons from PermFluid.Type_Fluid.
Option Compare Text

Partial Friend Class frmPERM_Home
    Inherits System.Windows.Forms.Form

    Private Delegate Sub InvokeActualise()

    Private Sub Validate_DarcyPressPanel()

        ' A value that fails to convert stops the validation with a warning, and the sheets
        ' are not refreshed.
        On Error GoTo Validate_Error
        ' As in Validate_Renamed, only a shown panel is read (Mono validates its hidden boxes as the home closes).
        If Not FrameDarcyPressPanel.Visible Then Exit Sub

        GEN_Info.SampleName = Me.txtSample_Name.Text

        Dim Index As System.Int16

        'Sample parameters
        '=================

        With Sample

            With Sample
                .UnitLength = Me.cboUnitSampleLength.Text
                ' Each SI value is the unit factor times the typed number: a factor of 0.01 with
                ' "5" in the box gives 0.05.
                .Length_SI = Factor_Unit("length", .UnitLength) * CDbl(Me.txtSampleLength.Text)
                .UnitPorosity = Me.cboUnitSamplePorosity.Text
                .Porosity_SI = Factor_Unit("porosity", .UnitPorosity) * CDbl(Me.txtSamplePorosity.Text)
            End With

            ' The initial porosity is copied before the geometry branch, which also reads
            ' Porosity_SI.
            Permeability_USS.Phi_Initial_SI = Sample.Porosity_SI

            ' Porosity above 1 only warns, and validation goes on with that value.
            If Sample.Porosity_SI > 1 Then
                MsgBox(" WARNING: porosity larger than 1 - calculation will continue")
            End If

            'size (diameter, section or pore volume)
            '=======================================
            .UnitDiameter = Me.cboUnitSampleGeometry(0).Text
            .UnitSection = Me.cboUnitSampleGeometry(1).Text
            .UnitPoreVolume = Me.cboUnitSampleGeometry(2).Text

            ' Length_SI and Porosity_SI must already be set here. With a diameter of 0.02 the
            ' section is pi × 0.02² / 4 ≈ 3.1416e-4, and the pore volume is section × length ×
            ' porosity.
            If Me.OptionSampleGeometry(0).Checked = True Then
                .Option_Section = "diameter"
                .Diameter_SI = Factor_Unit("length", .UnitDiameter) * CDbl(Me.txtSampleGeometry(0).Text)
                .Section_SI = 3.14159265358979 * Sample.Diameter_SI * Sample.Diameter_SI / 4
                .PoreVolume_SI = Sample.Section_SI * Sample.Length_SI * Sample.Porosity_SI
            Else
                If Me.OptionSampleGeometry(1).Checked = True Then
                    .Option_Section = "section"
                    .Section_SI = Factor_Unit("section", .UnitSection) * CDbl(Me.txtSampleGeometry(1).Text)
                    ' Inverts the circle area, so a section of 3.1416e-4 gives back a diameter of
                    ' 0.02.
                    .Diameter_SI = Math.Sqrt(4 * Sample.Section_SI / 3.14159265358979)
                    .PoreVolume_SI = Sample.Section_SI * Sample.Length_SI * Sample.Porosity_SI
                Else
                    .Option_Section = "porevolume"
                    .PoreVolume_SI = Factor_Unit("volume", .UnitPoreVolume) * CDbl(Me.txtSampleGeometry(2).Text)
                    ' A length × porosity product at or below 1e-30 gives a section of 0 and
                    ' therefore a diameter of 0.
                    If Sample.Length_SI * Sample.Porosity_SI > 1 * 10 ^ -30 Then
                        .Section_SI = Sample.PoreVolume_SI / (Sample.Length_SI * Sample.Porosity_SI)
                    Else
                        .Section_SI = 0
                    End If
                    .Diameter_SI = Math.Sqrt(4 * Sample.Section_SI / 3.14159265358979)
                End If
            End If

        End With


        'Equipment parameters
        '=====================
        'Dead volume
        '============
        With Permeability_USS

            ' An empty selection, where SelectedIndex is -1, is clamped to 0, which means the
            ' typed volume is used.
            Index = 2
            .Dead_Volume_Auto(Index) = (Me.check_Dead_Volume_Auto(Index).CheckState <> 0)
            .Vol_Index(Index) = Me.cboVolSaved(Index).SelectedIndex
            If ((.Vol_Index(Index) < 0)) Then
                .Vol_Index(Index) = 0
            End If

            Index = 1
            ' Volume 1 always uses its typed value. Slot (1, 1) stores the Vol_USS_SI(1) from
            ' before the loop below overwrites it.
            .Vol_Index(Index) = 0
            .Vol_Saved_SI(Index, 1) = .Vol_USS_SI(Index)

            For Index = 1 To 2
                .Dead_Volume_U(Index) = Me.cboUnit_Dead_Volume(Index).Text
                ' When the dead volume is automatic, the text box is ignored and the stored SI
                ' value stays as it is.
                If .Dead_Volume_Auto(Index) = False Then .Dead_Volume_SI(Index) = CDbl(Me.txtDead_Volume(Index).Text) * Factor_Unit("volume", .Dead_Volume_U(Index))

                .Vol_USS_U(Index) = Me.cboUnit_Vol_USS(Index).Text
                ' A nonzero index takes the saved volume, and the typed text is ignored.
                If .Vol_Index(Index) <> 0 Then
                    .Vol_USS_SI(Index) = .Vol_Saved_SI(Index, .Vol_Index(Index))
                Else
                    .Vol_USS_SI(Index) = CDbl(Me.txtVol_USS(Index).Text) * Factor_Unit("volume", .Vol_USS_U(Index))
                End If
            Next Index
            'Pressures
            '=========
            For Index = 1 To 4
                .Pressure_U(Index) = Me.cboUnitPressure(Index).Text
                .Pressure_SI(Index) = CDbl(Me.txtPressure(Index).Text) * Factor_Unit("pressure", .Pressure_U(Index))
            Next Index

        End With

        'Klinkenberg parameters
        '======================
        With Klinken_Correl
            ' Only the units of KInf and b are taken here. Their values are not read from the
            ' panel.
            .Kg_U = Me.cboUnitKg.Text
            .Kg_SI = CDbl(Me.txtKg.Text) * Factor_Unit("permeability", .Kg_U)
            .P_U = Me.cboUnitPabs.Text
            .P_SI = CDbl(Me.txtPabs.Text) * Factor_Unit("pressure", .P_U)
            .KInf_U(0) = Me.cboUnitKInf.Text
            .b_U(0) = Me.cboUnitb.Text
        End With

        ' Earlier assignments are not rolled back on error, so a failed conversion leaves the
        ' records partly updated and the sheets not refreshed.
        Call PERM_Actualisation_Feuilles()
        Exit Sub

' Any run-time error in the method lands here, not only a failed CDbl.
Validate_Error:
        MsgBox(" WARNING: invalid numeric value - sheets not updated")

    End Sub

    Private Sub frmPERM_Home_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Leave
        ' Each button is checked only when Type_Fluid matches its text exactly under Option
        ' Compare Text, which ignores case. Any other value clears both buttons.
        Me.optionLiquid.Checked = PermFluid.Type_Fluid = "liquid"
        Me.optionGas.Checked = PermFluid.Type_Fluid = "gas"

    End Sub

    Private Sub frmPERM_Home_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Enter
        Me.optionLiquid.Checked = PermFluid.Type_Fluid = "liquid"
        Me.optionGas.Checked = PermFluid.Type_Fluid = "gas"
    End Sub


End Class
