' Edits the shared fluid record Fluid_Gen as either a liquid or a gas, showing one group box per
' type and converting each quantity between the unit chosen in its combo box and the value stored
' in Fluid_Gen. Actualise_Frames copies Fluid_Gen into the controls, and Validate_Renamed copies
' the controls back into Fluid_Gen and then redraws; nearly every control event ends in
' Validate_Renamed. Navigation.Flag_ActualiseFrames is raised while controls are being filled, so
' the events that filling fires do not re-enter validation. The two Calculate routines validate
' first, then overwrite the selected properties from built-in correlations. String comparisons
' here are case-insensitive because of Option Compare Text, so the mixed spellings of the gas
' state names compare equal.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmGEN_Fluid_Properties
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Scratch holder for a converted number between the unit division and Format in
	''' Actualise_Frames. Validate_Renamed declares its own local Value, which hides this field
	''' inside that method.
	''' </summary>
	Public Value As Double

    ''' <summary>
    ''' Wired to Click, so it reacts to user toggles. The two flag tests stop it from running while
    ''' Actualise_Frames fills the controls or while the program is initialising.
    ''' </summary>
    Private Sub Checkgas_Calcdensity_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkgas_Calcdensity.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Same guard-then-validate pattern as the density checkbox; the new state reaches
    ''' Fluid_Gen.CalcViscosity through Validate_Renamed.
    ''' </summary>
    Private Sub CheckGas_CalcViscosity_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckGas_CalcViscosity.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Liquid compressibility toggle; Validate_Renamed reads it into CalcCompressibility and then
    ''' redraws, which can change the liquid frame height.
    ''' </summary>
    Private Sub CheckLiquid_CalcCompressibility_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLiquid_CalcCompressibility.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Liquid density toggle; handled like the other calculate checkboxes.
    ''' </summary>
    Private Sub CheckLiquid_Calcdensity_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLiquid_Calcdensity.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Liquid viscosity toggle; handled like the other calculate checkboxes.
    ''' </summary>
    Private Sub CheckLiquid_CalcViscosity_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLiquid_CalcViscosity.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Restores the saved position, fixes the size, paints the data colour and registers the form
    ''' as visible with Navigation.
    ''' </summary>
    Private Sub frmGEN_Fluid_Properties_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim ctl As System.Windows.Forms.Control
        KeyPreview = True

        ' Reads the last saved position from the application's settings store, defaulting to 135
        ' and 0 when nothing has been saved. The text is converted through Single and then to
        ' Integer.
        Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "GEN_Fluid_Propertiesleft", CStr(135))))
        Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "GEN_Fluid_PropertiesTop", CStr(0))))
        Width = 325
        Height = 538

        ' Pulls the form back onto the main window when the saved position lies too far out. For
        ' example, with Main_Height 600 a saved Top of 500 gives 666 > 600, so Top becomes 20;
        ' Left is likewise reset to 66.
        If Top + 166 > GEN_Info.Main_Height Then Top = 20
        If Left + 66 > GEN_Info.Main_Width Then Left = 66
        BackColor = Color_Data
        frameFluid.BackColor = Color_Data
        FrameLiquid.BackColor = Color_Data
        FrameGas.BackColor = Color_Data
        FrameGas_Compressibility.BackColor = Color_Data
        CheckGas_CalcCompressibility.BackColor = Color_Data
        UpdateFrameFont(Me)

        ' Colours check boxes, labels and radio buttons at the top level and one level inside each
        ' GroupBox. Controls nested any deeper keep their own colour.
        For Each ctl In Me.Controls
            If TypeOf ctl Is CheckBox Or TypeOf ctl Is Label Or TypeOf ctl Is RadioButton Then ctl.BackColor = Color_Data
            If TypeOf ctl Is GroupBox Then
                For Each ctlChild As Control In ctl.Controls
                    If TypeOf ctlChild Is CheckBox Or TypeOf ctlChild Is RadioButton Or TypeOf ctlChild Is Label Then ctlChild.BackColor = Color_Data
                Next
            End If
        Next ctl

        ' FrameGas is placed at a fixed spot, so whichever frame Actualise_Frames shows sits where
        ' the form height arithmetic expects it.
        FrameGas.Left = 8
        FrameGas.Top = 104

        ' Navigation tracks open forms by index; FormClosed clears the same slot.
        Navigation.Feuille_Visible(FORM_GEN_FLUID_PROPERTIES) = True

    End Sub
    ''' <summary>
    ''' Commits pending edits and stores the window position only when the form is in its normal
    ''' state, because minimized or maximized bounds are not a usable restore position. The
    ''' visibility flag is cleared in every case.
    ''' </summary>
    Private Sub frmGEN_Fluid_Properties_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) And (Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized) Then
            Validate_Renamed()
            ' Written under the same section that Load reads, so the next opening reuses this
            ' position.
            SaveSetting(My.Application.Info.Title, "Settings_v8", "GEN_Fluid_PropertiesLeft", Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "GEN_Fluid_PropertiesTop", Top)

        End If
        Navigation.Feuille_Visible(FORM_GEN_FLUID_PROPERTIES) = False
    End Sub
    ''' <summary>
    ''' Rebuilds every control from Fluid_Gen for the current fluid type: it picks the visible
    ''' frame, sizes the frame and form, refills the unit lists, and formats each value in its
    ''' chosen unit. Callers rely on it to show both user edits and calculated results.
    ''' </summary>
    Public Sub Actualise_Frames()
        '' This routine updates the information in the frames
        On Error Resume Next

        ' Setting Checked, CheckState and Text below can raise handlers in this form; they all
        ' test this flag and return at once.
        Navigation.Flag_ActualiseFrames = True
        With Fluid_Gen
            Select Case .Type_Fluid
                Case "liquid"
                    Me.OptionLiquid.Checked = True
                    Me.OptionGas.Checked = False

                    FrameGas.Visible = False
                    FrameLiquid.Visible = True

                    ' CInt(True) is -1 in Visual Basic, so Abs gives 1, which is
                    ' CheckState.Checked; False gives 0, Unchecked.
                    Me.CheckLiquid_CalcViscosity.CheckState = Abs(CInt(.CalcViscosity))
                    Me.CheckLiquid_Calcdensity.CheckState = Abs(CInt(.CalcDensity))
                    Me.CheckLiquid_CalcCompressibility.CheckState = Abs(CInt(.CalcCompressibility))

                    ' The check states are 0 or 1, so the bitwise Or is non-zero when any
                    ' calculation is ticked. In that case the taller 265 frame is used to show the
                    ' calculate section; otherwise the frame is 140 high.
                    If (Me.CheckLiquid_CalcViscosity.CheckState Or Me.CheckLiquid_Calcdensity.CheckState Or Me.CheckLiquid_CalcCompressibility.CheckState) Then
                        Me.FrameLiquid.Height = 265
                    Else
                        Me.FrameLiquid.Height = 140
                    End If

                    ' The form height follows the visible frame plus a 45 margin. For example, a
                    ' frame at Top 104 with height 265 gives 414.
                    Me.Height = FrameLiquid.Top + FrameLiquid.Height + 45

                    ' The type list is refilled before its text is set, so the assigned text can
                    ' match an entry.
                    Combo_Type_Liquid(Me.cboLiquid_Type)
                    Me.cboLiquid_Type.Text = .Type_Liquid
                    Me.cboLiquid_Type.Text = "pure water"

                    GEN_Combo_Unit(Me.cboLiquid_UnitViscosity, "viscosity")
                    ' An empty unit is replaced with a default, both in the record and in the
                    ' combo box, before any conversion uses it.
                    If (.Viscosity_U = "") Then .Viscosity_U = "cp"
                    Me.cboLiquid_UnitViscosity.Text = .Viscosity_U
                    ' Stored values are divided by the unit factor for display, the inverse of the
                    ' multiplication in Validate_Renamed.
                    Me.Value = .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U)
                    Me.txtLiquid_Viscosity.Text = Format(Value, .Viscosity_F)
                    ' AccessibleDescription holds each text box's current number format;
                    ' Actualise_Format later copies it back into Fluid_Gen.
                    Me.txtLiquid_Viscosity.AccessibleDescription = .Viscosity_F

                    GEN_Combo_Unit(Me.cboLiquid_UnitDensity, "density")
                    If (.Density_U = "") Then .Density_U = "g/l"
                    Me.cboLiquid_UnitDensity.Text = .Density_U
                    Me.Value = .Density_SI / Factor_Unit("density", .Density_U)
                    Me.txtLiquid_Density.Text = Format(Value, .Density_F)
                    Me.txtLiquid_Density.AccessibleDescription = .Density_F

                    ' Round-trip check: the shown text is parsed back and compared with the exact
                    ' value. For example, 0.00012 shown with format "0.00" reads back as 0, so the
                    ' format switches to scientific "0.00e+00" and the value is shown as 1.20e-04.
                    Me.Value = CDbl(Me.txtLiquid_Density.Text)
                    If Value <> .Density_SI / Factor_Unit("density", .Density_U) Then
                        .Density_F = "0.00e+00"
                        Me.Value = .Density_SI / Factor_Unit("density", .Density_U)
                        Me.txtLiquid_Density.Text = Format(Value, .Density_F)
                        Me.txtLiquid_Density.AccessibleDescription = .Density_F
                    End If

                    GEN_Combo_Unit(Me.cboLiquid_UnitCompressibility, "inverse_pressure")
                    If (.Compressibility_U = "") Then .Compressibility_U = "1/bar"
                    ' Maps the spelling bar-1 onto 1/bar, so the combo box and Factor_Unit both
                    ' receive the same unit name.
                    If (.Compressibility_U = "bar-1") Then .Compressibility_U = "1/bar"
                    Me.cboLiquid_UnitCompressibility.Text = .Compressibility_U
                    Me.Value = .Compressibility_SI / Factor_Unit("inverse_pressure", .Compressibility_U)
                    Me.txtLiquid_Compressibility.Text = Format(Value, .Compressibility_F)
                    Me.txtLiquid_Compressibility.AccessibleDescription = .Compressibility_F

                    Me.Value = CDbl(Me.txtLiquid_Compressibility.Text)
                    If Value <> .Compressibility_SI / Factor_Unit("inverse_pressure", .Compressibility_U) Then
                        .Compressibility_F = "0.00e+00"
                        Me.Value = .Compressibility_SI / Factor_Unit("inverse_pressure", .Compressibility_U)
                        Me.txtLiquid_Compressibility.Text = Format(Value, .Compressibility_F)
                        Me.txtLiquid_Compressibility.AccessibleDescription = .Compressibility_F

                    End If

                    ''Temperature
                    GEN_Combo_Unit(Me.cboLiquid_UnitTemperature, "temperature")
                    If (.Temperature_U = "") Then .Temperature_U = "celsius"
                    Me.cboLiquid_UnitTemperature.Text = .Temperature_U
                    ' Temperature also has an offset. The displayed value is the stored value
                    ' divided by the factor minus the shift, which exactly inverts the formula in
                    ' Validate_Renamed.
                    Me.Value = .Temperature_SI / Factor_Unit("temperature", .Temperature_U) - Shift_Unit("temperature", .Temperature_U, 0)
                    Me.txtLiquid_Temperature.Text = Format(Value, .Temperature_F)
                    Me.txtLiquid_Temperature.AccessibleDescription = .Temperature_F
                Case "gas"
                    Me.OptionLiquid.Checked = False
                    Me.OptionGas.Checked = True

                    FrameGas.Visible = True
                    FrameLiquid.Visible = False

                    Me.CheckGas_CalcViscosity.CheckState = Abs(CInt(.CalcViscosity))
                    Me.Checkgas_Calcdensity.CheckState = Abs(CInt(.CalcDensity))

                    ' Gas uses only two checkboxes for the height test; its frame grows from 113
                    ' to 353 when either is ticked.
                    If (Me.CheckGas_CalcViscosity.CheckState Or Me.Checkgas_Calcdensity.CheckState) Then
                        Me.FrameGas.Height = 353
                    Else
                        Me.FrameGas.Height = 113
                    End If
                    Me.Height = FrameGas.Top + FrameGas.Height + 45

                    Combo_Type_Gas(Me.cboGas_Type)
                    Me.cboGas_Type.Text = .Type_Gas

                    GEN_Combo_Unit(Me.cboGas_UnitViscosity, "viscosity")
                    If (.Viscosity_U = "") Then .Viscosity_U = "cp"
                    Me.cboGas_UnitViscosity.Text = .Viscosity_U
                    Me.Value = .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U)
                    Me.txtGas_Viscosity.Text = Format(Value, .Viscosity_F)
                    Me.txtGas_Viscosity.AccessibleDescription = .Viscosity_F

                    GEN_Combo_Unit(Me.cboGas_UnitDensity, "density")
                    If (.Density_U = "") Then .Density_U = "g/l"
                    Me.cboGas_UnitDensity.Text = .Density_U
                    Me.Value = .Density_SI / Factor_Unit("density", .Density_U)
                    Me.txtGas_Density.Text = Format(Value, .Density_F)
                    Me.txtGas_Density.AccessibleDescription = .Density_F

                    ''Temperature
                    GEN_Combo_Unit(Me.cboGas_UnitTemperature, "temperature")
                    If (.Temperature_U = "") Then .Temperature_U = "celsius"
                    Me.cboGas_UnitTemperature.Text = .Temperature_U
                    Me.Value = .Temperature_SI / Factor_Unit("temperature", .Temperature_U) - Shift_Unit("temperature", .Temperature_U, 0)
                    Me.txtGas_temperature.Text = Format(Value, .Temperature_F)
                    Me.txtGas_temperature.AccessibleDescription = .Temperature_F

                    ''pressure 
                    GEN_Combo_Unit(Me.cboGas_Unitpressure, "pressure")
                    If (.Pressure_U = "") Then .Pressure_U = "bar"
                    Me.cboGas_Unitpressure.Text = .Pressure_U
                    Me.Value = .Pressure_SI / Factor_Unit("pressure", .Pressure_U)
                    Me.txtGas_Pressure.Text = Format(Value, .Pressure_F)
                    Me.txtGas_Pressure.AccessibleDescription = .Pressure_F

                    ' Matched without regard to case, so "real Gas", "Real Gas" and "real gas" all
                    ' take the first branch.
                    Select Case .Gas_PVT
                        Case "real Gas"
                            Me.FrameGas_Compressibility.Visible = True
                            Me.OptionGas_IdealGas.Checked = False
                            Me.OptionGas_RealGas.Checked = True
                            Me.Value = .Compressibility_Factor
                            Me.txtGas_Compressibility.Text = Format(Value, .Compressibility_Factor_F)
                            Me.txtGas_Compressibility.AccessibleDescription = .Compressibility_Factor_F
                        ' Any other state, including empty, is normalised to ideal gas here. The
                        ' compressibility text is still filled, but its frame is hidden.
                        Case Else
                            .Gas_PVT = "ideal Gas"
                            Me.FrameGas_Compressibility.Visible = False
                            Me.OptionGas_IdealGas.Checked = True
                            Me.OptionGas_RealGas.Checked = False
                            Me.Value = .Compressibility_Factor
                            Me.txtGas_Compressibility.Text = Format(Value, .Compressibility_Factor_F)
                            Me.txtGas_Compressibility.AccessibleDescription = .Compressibility_Factor_F
                    End Select

            End Select
        End With

        ' Reached even after an error because of On Error Resume Next, so the guard is always
        ' lowered.
        Navigation.Flag_ActualiseFrames = False


        Exit Sub
    End Sub
    ''' <summary>
    ''' Copies the number format stored in each visible text box back into Fluid_Gen's format fields
    ''' for the current fluid type. The gas branch updates the compressibility factor format and
    ''' pressure format; the liquid branch updates the compressibility format instead.
    ''' </summary>
    Public Sub Actualise_Format()

        If Fluid_Gen.Type_Fluid = "liquid" Then
            Fluid_Gen.Viscosity_F = txtLiquid_Viscosity.AccessibleDescription
            Fluid_Gen.Density_F = txtLiquid_Density.AccessibleDescription
            Fluid_Gen.Compressibility_F = txtLiquid_Compressibility.AccessibleDescription
            Fluid_Gen.Temperature_F = txtLiquid_Temperature.AccessibleDescription
        ElseIf Fluid_Gen.Type_Fluid = "gas" Then
            Fluid_Gen.Viscosity_F = txtGas_Viscosity.AccessibleDescription
            Fluid_Gen.Density_F = txtGas_Density.AccessibleDescription
            Fluid_Gen.Compressibility_Factor_F = txtGas_Compressibility.AccessibleDescription
            Fluid_Gen.Temperature_F = txtGas_temperature.AccessibleDescription
            Fluid_Gen.Pressure_F = txtGas_Pressure.AccessibleDescription
        End If

    End Sub
    ''' <summary>
    ''' Reads every control of the visible frame into Fluid_Gen, converting to stored units, then
    ''' sanity-checks the temperature and redraws through Actualise_Format and Actualise_Frames.
    ''' Finally it calls Select_Retour_Fluid and marks the data as modified. Most handlers call it
    ''' directly, and both Calculate buttons run it first, so calculations see the latest typed
    ''' values.
    ''' </summary>
    Public Sub Validate_Renamed()

        ' Local Value shadows the public field of the same name throughout this method.
        Dim Value As Double
        Dim unload As Boolean

        unload = False
        '' This routine validates the input into the data frames

        On Error Resume Next

        With Fluid_Gen
            Select Case .Type_Fluid
                ' Abs of the CheckState gives 0 or 1, which becomes False or True when assigned to
                ' the Boolean flags.
                Case "liquid"
                    ''CALCULATION
                    .CalcViscosity = Abs(CheckLiquid_CalcViscosity.CheckState)
                    .CalcDensity = Abs(CheckLiquid_Calcdensity.CheckState)
                    .CalcCompressibility = Abs(CheckLiquid_CalcCompressibility.CheckState)

                    ''viscosity
                    .Viscosity_U = cboLiquid_UnitViscosity.Text
                    ''to avoid bug
                    If (.Viscosity_U = "") Then .Viscosity_U = "cp"

                    ' The stored value is the unit factor times the typed number. If Factor_Unit
                    ' returned 0.001 for cp, typing 1.5 would store 0.0015; the value is then
                    ' reformatted from the stored figure.
                    .Viscosity_SI = Factor_Unit("viscosity", .Viscosity_U) * CDbl(txtLiquid_Viscosity.Text)
                    Value = .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U)
                    txtLiquid_Viscosity.Text = Format(Value, .Viscosity_F)
                    txtLiquid_Viscosity.AccessibleDescription = .Viscosity_F

                    ' Same round-trip check as in Actualise_Frames: if the formatted text no
                    ' longer equals the exact value, the format switches to scientific.
                    Value = CDbl(txtLiquid_Viscosity.Text)
                    If Value <> .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U) Then
                        .Viscosity_F = "0.00e+00"
                        Value = .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U)
                        txtLiquid_Viscosity.Text = Format(Value, .Viscosity_F)
                        txtLiquid_Viscosity.AccessibleDescription = .Viscosity_F
                    End If

                    ''density
                    .Density_U = cboLiquid_UnitDensity.Text
                    ' Liquid density follows the same convert, reformat and round-trip steps as
                    ' viscosity.
                    .Density_SI = Factor_Unit("density", .Density_U) * CDbl(txtLiquid_Density.Text)
                    Value = .Density_SI / Factor_Unit("density", .Density_U)
                    txtLiquid_Density.Text = Format(Value, .Density_F)
                    txtLiquid_Density.AccessibleDescription = .Density_F

                    Value = CDbl(txtLiquid_Density.Text)
                    If Value <> .Density_SI / Factor_Unit("density", .Density_U) Then
                        .Density_F = "0.00e+00"
                        Value = .Density_SI / Factor_Unit("density", .Density_U)
                        txtLiquid_Density.Text = Format(Value, .Density_F)
                        txtLiquid_Density.AccessibleDescription = .Density_F

                    End If

                    ''Compressibility
                    .Compressibility_U = cboLiquid_UnitCompressibility.Text
                    ' Compressibility uses the inverse_pressure kind, so the factor converts
                    ' per-unit-pressure values.
                    .Compressibility_SI = Factor_Unit("inverse_pressure", .Compressibility_U) * CDbl(txtLiquid_Compressibility.Text)
                    Value = .Compressibility_SI / Factor_Unit("inverse_pressure", .Compressibility_U)
                    txtLiquid_Compressibility.Text = Format(Value, .Compressibility_F)
                    txtLiquid_Compressibility.AccessibleDescription = .Compressibility_F

                    Value = CDbl(txtLiquid_Compressibility.Text)
                    If Value <> .Compressibility_SI / Factor_Unit("inverse_pressure", .Compressibility_U) Then
                        .Compressibility_F = "0.00e+00"
                        Value = .Compressibility_SI / Factor_Unit("inverse_pressure", .Compressibility_U)
                        txtLiquid_Compressibility.Text = Format(Value, .Compressibility_F)
                        txtLiquid_Compressibility.AccessibleDescription = .Compressibility_F

                    End If

                    ''Temperature
                    .Temperature_U = cboLiquid_UnitTemperature.Text
                    ' The typed number plus the unit shift, times the factor, gives the stored
                    ' temperature; Actualise_Frames inverts this.
                    .Temperature_SI = Factor_Unit("Temperature", .Temperature_U) * (CDbl(txtLiquid_Temperature.Text) + Shift_Unit("temperature", .Temperature_U, 0))

                    ' The liquid type is taken from the combo text as typed or selected;
                    ' Calculate_Liquid_Properties matches against it.
                    .Type_Liquid = cboLiquid_Type.Text

                Case "gas"
                    ' The gas name is stored as typed; Calculate_Gas_Properties rejects names
                    ' outside its four known gases.
                    .Type_Gas = cboGas_Type.Text

                    ''Optional
                    .CalcViscosity = Abs(CheckGas_CalcViscosity.CheckState)
                    .CalcDensity = Abs(Checkgas_Calcdensity.CheckState)
                    .CalcCompressibility = Abs(CheckGas_CalcCompressibility.CheckState)

                    ''---------------------------------------------------------------------------
                    If OptionGas_IdealGas.Checked Then .Gas_PVT = "ideal gas"
                    ' The radio buttons override the stored state. Because of Option Compare Text,
                    ' the lower-case "real gas" written here still matches the "real Gas" case
                    ' below.
                    If OptionGas_RealGas.Checked Then .Gas_PVT = "real gas"

                    ' Only a real gas reads the compressibility factor from its text box; for an
                    ' ideal gas the stored factor is left unchanged.
                    Select Case .Gas_PVT
                        Case "real Gas"
                            .Compressibility_Factor = CDbl(txtGas_Compressibility.Text)
                        Case Else
                            ''warning if pressure=0 change the compressibility factor but not before
                    End Select

                    ''viscosity
                    .Viscosity_U = cboGas_UnitViscosity.Text
                    ' Gas viscosity gets the round-trip format check; gas density, temperature and
                    ' pressure below are only converted.
                    .Viscosity_SI = Factor_Unit("viscosity", .Viscosity_U) * CDbl(txtGas_Viscosity.Text)
                    Value = .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U)
                    txtGas_Viscosity.Text = Format(Value, .Viscosity_F)
                    txtGas_Viscosity.AccessibleDescription = .Viscosity_F

                    Value = CDbl(txtGas_Viscosity.Text)
                    If Value <> .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U) Then
                        .Viscosity_F = "0.00e+00"
                        Value = .Viscosity_SI / Factor_Unit("viscosity", .Viscosity_U)
                        txtGas_Viscosity.Text = Format(Value, .Viscosity_F)
                        txtGas_Viscosity.AccessibleDescription = .Viscosity_F

                    End If

                    ''density
                    .Density_U = cboGas_UnitDensity.Text
                    ' Gas density is stored from the text but not reformatted here;
                    ' Actualise_Frames reformats it on the redraw at the end.
                    .Density_SI = Factor_Unit("density", .Density_U) * CDbl(txtGas_Density.Text)

                    ''Temperature
                    .Temperature_U = cboGas_UnitTemperature.Text
                    .Temperature_SI = Factor_Unit("Temperature", .Temperature_U) * (CDbl(txtGas_temperature.Text) + Shift_Unit("temperature", .Temperature_U, 0))

                    .Pressure_U = cboGas_Unitpressure.Text
                    ' Pressure is stored without an offset; Calculate_Gas_Properties later
                    ' requires it to be above zero.
                    .Pressure_SI = Factor_Unit("pressure", .Pressure_U) * CDbl(txtGas_Pressure.Text)

                    ''---------------------------------------------------------------------------
                    Select Case .Gas_PVT
                        Case "real Gas"
                            .Compressibility_Factor = CDbl(txtGas_Compressibility.Text)
                        Case Else
                            ''warning if pressure=0 change the compressibility factor but not before
                    End Select

            End Select
        End With

        ' Applies to both fluid types. A stored temperature below the limit is reported and
        ' replaced with 20; for example, a stored -300 becomes 20.
        If Fluid_Gen.Temperature_SI < -273.15 Then
            MsgBox("error: temperature cannot be below -273.15°C")
            Fluid_Gen.Temperature_SI = 20
        End If

        If Fluid_Gen.Temperature_SI = -273.15 Then
            Fluid_Gen.Temperature_SI = -273.15

        End If


        '' to correct the possible unit change
        Actualise_Format()
        ' Actualise_Format copies the text box formats into Fluid_Gen before Actualise_Frames
        ' rebuilds the text from Fluid_Gen, so those formats carry into the redraw.
        Actualise_Frames()
        Select_Retour_Fluid()

        ' Records this form in Navigation's focus state and flags the data as changed.
        Navigation.Feuille_Focus = 65
        Navigation.Modif = True


    End Sub

    ''' <summary>
    ''' An explicit validate button for the same commit path that the field events use.
    ''' </summary>
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
	''' <summary>
	''' Switches the fluid type. Actualise_Frames runs first, so the newly shown frame is filled
	''' before Validate_Renamed reads its controls back.
	''' </summary>
	Private Sub optionLiquid_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionLiquid.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' Checked is read late-bound on the sender, which Option Strict Off permits.
        If eventSender.Checked Then
            If OptionLiquid.Checked Then Fluid_Gen.Type_Fluid = "liquid" Else Fluid_Gen.Type_Fluid = "gas"
            Actualise_Frames()
            Validate_Renamed()
        End If

    End Sub
	
	
	''' <summary>
	''' Mirror of the liquid option handler with the two types swapped.
	''' </summary>
	Private Sub optiongas_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionGas.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If OptionGas.Checked Then Fluid_Gen.Type_Fluid = "gas" Else Fluid_Gen.Type_Fluid = "liquid"
            Actualise_Frames()
            Validate_Renamed()
        End If

    End Sub

    ''' <summary>
    ''' Each text box selects all its text on entry, so typing replaces the old value.
    ''' </summary>
    Private Sub txtGas_Compressibility_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGas_Compressibility.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtGas_Density_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGas_Density.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtGas_Pressure_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGas_Pressure.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtGas_temperature_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGas_temperature.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtGas_Viscosity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGas_Viscosity.Enter
        SelectAllText(Me.ActiveControl)
    End Sub


    Private Sub txtLiquid_Compressibility_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLiquid_Compressibility.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtLiquid_Density_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLiquid_Density.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtLiquid_Temperature_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLiquid_Temperature.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtLiquid_Viscosity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLiquid_Viscosity.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' Leaving an edited text box commits it, with the same guards as the click handlers.
    ''' </summary>
    Private Sub txtLiquid_Viscosity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLiquid_Viscosity.Validating
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub txtLiquid_density_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLiquid_Density.Validating
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub txtgas_Viscosity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtGas_Viscosity.Validating
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub txtgas_density_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtGas_Density.Validating
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboLiquid_UnitViscosity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLiquid_UnitViscosity.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub txtgas_compressibility_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtGas_Compressibility.Validating
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtgas_temperature_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtGas_temperature.Validating
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Tests only Flag_ActualiseFrames, so unlike the other handlers it also runs while
    ''' Navigation.Flag_Initialization is set.
    ''' </summary>
    Private Sub txtgas_pressure_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtGas_Pressure.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' A unit change recomputes the stored value from the current text in the new unit, then
    ''' redisplays it.
    ''' </summary>
    Private Sub cboLiquid_Unitdensity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLiquid_UnitDensity.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub


    Private Sub cbogas_UnitViscosity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGas_UnitViscosity.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cbogas_Unitdensity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGas_UnitDensity.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cbogas_Unittemperature_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGas_UnitTemperature.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cbogas_Unitpressure_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGas_Unitpressure.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Validates first so the calculation uses the typed temperature and type, then shows any
    ''' message the calculation returns.
    ''' </summary>
    Private Sub cmdliquid_Calculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdliquid_Calculate.Click
        Dim Message As String

        Message = ""
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
        Calculate_Liquid_Properties(Message)
        If Message <> "" Then MsgBox(Message)
    End Sub

    ''' <summary>
    ''' Overwrites only the ticked liquid properties from fixed correlations based on the stored
    ''' temperature, then redraws and calls Select_Retour_Fluid. Each assignment to Message replaces
    ''' the earlier one, so only the last unavailable-property message survives.
    ''' </summary>
    Private Sub Calculate_Liquid_Properties(ByRef Message As String)
        Dim temp As Double

        Message = ""
        With Fluid_Gen
            '' VISCOSITY
            If .CalcViscosity Then
                ' Only "pure water" has correlations, compared without regard to case; any other
                ' type leaves the viscosity unchanged and sets a message.
                Select Case .Type_Liquid
                    Case "pure water"
                        '' http://www.insightbd.com/water_viscosity.html
                        '' Reference is CENGEL and BOLES,page 862, table A-9, Thermophysical Properties of Saturated Water
                        temp = .Temperature_SI
                        ' The temperature cubic. At 20 it gives -0.02056 + 0.2312 - 0.938 + 1.7517
                        ' = 1.02434, which becomes about 1.024e-3 after the scaling below.
                        .Viscosity_SI = -2.57 * (10 ^ -6) * (temp ^ 3) + 5.78 * (10 ^ -4) * (temp ^ 2)
                        .Viscosity_SI = .Viscosity_SI - 4.69 * (10 ^ -2) * temp + 1.7517
                        '' from 10^-6 m2/s to Pa.s
                        .Viscosity_SI = 10 ^ -3 * .Viscosity_SI
                    Case Else
                        Message = "viscosities not available"
                End Select
            End If

            ''DENSITY
            If .CalcDensity Then
                ' Density is set to 1000 before the type test, so an unsupported liquid still ends
                ' with 1000 when density calculation is ticked.
                .Density_SI = 1000
                Select Case .Type_Liquid
                    Case "pure water"
                        ''density around 0.005% accurate compared to CENGEL tables between 4 and 30 °C
                        ''drops to 0.015% accurate below 4°C
                        temp = .Temperature_SI
                        ' The temperature quadratic. At 20 it gives 1000.1 - 1.6 - 0.756 =
                        ' 997.744.
                        .Density_SI = -0.004 * temp * temp - 0.0378 * temp + 1000.1
                    Case Else
                        Message = "density not available"
                End Select
            End If

            ''Compressibility
            If .CalcCompressibility Then
                ' A fixed value, whatever the liquid type and temperature.
                .Compressibility_SI = 5.1 * (10 ^ -10)
            End If
        End With
        ' Redraws from the updated Fluid_Gen. Validate_Renamed is not called afterwards, so
        ' Navigation.Modif is not set here.
        Actualise_Frames()
        Select_Retour_Fluid()

    End Sub

    ''' <summary>
    ''' Validates first so the temperature, pressure and gas choice typed in the form are in
    ''' Fluid_Gen before calculating.
    ''' </summary>
    Private Sub cmdGas_Calculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGas_Calculate.Click
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Dim Message As String

        Message = ""
        Validate_Renamed()
        Calculate_Gas_Properties(Message)
        If Message <> "" Then MsgBox(Message)
    End Sub

    ''' <summary>
    ''' Checks that the gas state, at least one property, a known gas, the temperature and the
    ''' pressure are valid; any failure shows a message and returns without redrawing. It then
    ''' computes the ticked properties, collecting notes in Message with line breaks, and finally
    ''' redraws and calls Select_Retour_Fluid.
    ''' </summary>
    Private Sub Calculate_Gas_Properties(ByRef Message As String)

        '' The viscosity and compressibility will be approximations for several gases
        ''
        '' References:
        ''
        '' http://www.insightbd.com/water_viscosity.html
        '' White Fluid Mechanics Book
        Dim MolarMass, temp, S, coeff, ratio As Double
        Dim Condition As Boolean

        With Fluid_Gen

            Condition = False
            ' Both spellings are compared without regard to case. Actualise_Frames, run by the
            ' preceding validation, normalises any unknown gas state to ideal gas, so this test
            ' passes after a validation of a gas.
            If .Gas_PVT = "Ideal Gas" Then Condition = True
            If .Gas_PVT = "Real Gas" Then Condition = True
            If Condition = False Then
                MsgBox("error: the PVT properties of the gas are not defined")
                Exit Sub
            End If

            Condition = False
            If .CalcViscosity = True Then Condition = True
            If .CalcDensity = True Then Condition = True
            If .CalcCompressibility = True Then Condition = True
            If Condition = False Then
                MsgBox("error: no properties selected for calculation")
                Exit Sub
            End If


            ' The four empty cases only admit those names; any other gas ends the routine.
            Select Case .Type_Gas
                Case "air"
                Case "N2"
                Case "He"
                Case "CO2"
                Case Else
                    MsgBox("error: select a gas in the list")
                    Exit Sub
            End Select

            ' Adds 273.15 to the stored temperature to get absolute temperature. The guard rejects
            ' anything at or below about 1e-10 kelvin, which also prevents zero from reaching the
            ' power and division below.
            temp = .Temperature_SI + 273.15
            If temp < 10 ^ -10 Then
                MsgBox("error: temperature cannot be equal or below -273.15 °C")
                Exit Sub
            End If
            ' Pressure must be above 1e-30; zero or negative values stop the calculation.
            If .Pressure_SI < 10 ^ -30 Then
                MsgBox("error: absolute pressure is not defined")
                Exit Sub
            End If

            Message = ""

            '' VISCOSITY
            If .CalcViscosity = True Then
                ' Each listed gas sets a reference viscosity, a reference temperature coeff and a
                ' constant S for the temperature scaling below.
                Select Case .Type_Gas
                    Case "air"
                        '' Reference is Sutherland formula:
                        '' http://www.engineeringtoolbox.com/air-absolute-kinematic-viscosity-d_601.html
                        S = 120
                        coeff = 291.15
                        .Viscosity_SI = 18.27 * (10 ^ -6)
                    Case "N2"
                        '' Reference is Sutherland formula:
                        '' http://www.engineeringtoolbox.com/air-absolute-kinematic-viscosity-d_601.html
                        S = 111
                        coeff = 300.55
                        .Viscosity_SI = 17.81 * (10 ^ -6)
                    Case "He"
                        '' Abvalue constant
                        .Viscosity_SI = 18.63 * (10 ^ -6)

                        ' Helium keeps its fixed value and appends a note instead of being
                        ' temperature-scaled.
                        Message = Message & vbCrLf & "temperature correction non available for Helium, value at 0°C"
                    Case "CO2"
                        '' Reference is Sutherland formula:
                        '' http://www.engineeringtoolbox.com/air-absolute-kinematic-viscosity-d_601.html
                        S = 240
                        coeff = 293.15
                        .Viscosity_SI = 14.8 * (10 ^ -6)
                    Case Else
                End Select
                ' Scales the reference viscosity by (T/coeff)^1.5 × (coeff+S)/(T+S). For air at 20
                ' °C: (293.15/291.15)^1.5 ≈ 1.01032, times 411.15/413.15 ≈ 0.99516, gives ≈
                ' 1.00543, so 18.27e-6 becomes about 18.37e-6.
                If .Type_Gas <> "He" Then
                    ratio = (temp / coeff) ^ 1.5
                    ratio = ratio * (coeff + S) / (temp + S)
                    .Viscosity_SI = .Viscosity_SI * ratio
                End If
            End If

            ''DENSITY
            If .CalcDensity = True Then
                ''density of air in kg/m3 at 0°C
                Select Case .Type_Gas
                    ' Molar mass divided by 22.414 gives density at 0 °C, which is then scaled by
                    ' 273.15/(273.15+T). Pressure does not enter this formula. For air at 20 °C:
                    ' 28.95/22.414 ≈ 1.2916, times 273.15/293.15 ≈ 1.203.
                    Case "air"
                        MolarMass = 28.95
                    Case "N2"
                        MolarMass = 28.0134
                    Case "He"
                        MolarMass = 4.0026
                    Case "CO2"
                        MolarMass = 44.01
                    Case Else
                End Select

                ''to go from L/mole to kg/m3
                .Density_SI = MolarMass / 22.414
                ''correction with temperature
                .Density_SI = .Density_SI * 273.15 / (273.15 + .Temperature_SI)

            End If

            ''Compressibility
            If .CalcCompressibility = True Then
                ' Fixed compressibility factors per gas, independent of the temperature and
                ' pressure just checked.
                Select Case .Type_Gas
                    Case "air"
                        .Compressibility_Factor = 0.9992
                    Case "N2"
                        .Compressibility_Factor = 0.9997
                    Case "He"
                        .Compressibility_Factor = 1.0005
                    Case "CO2"
                        .Compressibility_Factor = 0.9942
                    Case Else
                End Select

            End If

        End With
        ' Shows the calculated values. For a real gas this includes the new compressibility
        ' factor, which stays hidden for an ideal gas.
        Actualise_Frames()
        Select_Retour_Fluid()

    End Sub

	''' <summary>
	''' Stores the ideal gas state and redraws to hide the compressibility frame. Validate_Renamed
	''' is not called, so other pending edits are not read here.
	''' </summary>
	Private Sub OptionGas_IdealGas_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionGas_IdealGas.Click
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If eventSender.Checked Then
            If OptionGas_IdealGas.Checked Then Fluid_Gen.Gas_PVT = "Ideal Gas"
            Actualise_Frames()

        End If

    End Sub

    ''' <summary>
    ''' Stores "real Gas" and redraws, which shows the compressibility frame with the stored factor.
    ''' </summary>
    Private Sub OptionGas_RealGas_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionGas_RealGas.Click
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If eventSender.Checked Then
            If OptionGas_RealGas.Checked Then Fluid_Gen.Gas_PVT = "real Gas"
            Actualise_Frames()

        End If

    End Sub

End Class
