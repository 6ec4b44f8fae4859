' Edits the advanced settings kept in the shared PcCentri record: saturation and pressure end
' points with their units and auto flags, the point count, the Forbes and radial options, and the
' spline smoothing choices. Actualise_Frames copies PcCentri into the controls, turning SI values
' into the chosen display unit, and raises Navigation.Flag_ActualiseFrames so the change events it
' sets off do nothing. Edits go back through Validate_Renamed, which the Validating,
' CheckStateChanged and SelectedIndexChanged handlers and the validate button call. It converts
' the entries to SI, works out the radial coefficients, marks the model as modified and then
' redisplays through Actualise_Format and Actualise_Frames. Each text box carries its number
' format in its AccessibleDescription in both directions, and the radio-button handlers write
' their choice to PcCentri directly.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmCentri_Pc_Advanced
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The form lives inside the main MDI window, so the parent is set and shown before this
        ' form can appear.
        Me.MdiParent = frmGEN_Main
        frmGEN_Main.Show()
    End Sub

    Private Sub frmCentri_Pc_Advanced_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Keys.Shift, Control and Alt sit at bits &H10000, &H20000 and &H40000, so integer
        ' division by &H10000 turns them into 1, 2 and 4. For example, Ctrl+Shift+A has KeyData
        ' &H30041, which divides to 3, and And 7 keeps 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode : Navigation.Flag_KeyShift = (Shift And 7)
    End Sub

    Private Sub frmCentri_Pc_Advanced_KeyUp(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Releasing any key clears both shared flags, so other code only sees a key while it is
        ' held.
        Navigation.Flag_KeyCode = 0 : Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmCentri_Pc_Advanced_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' KeyPreview sends key events to the form first, so the handlers above see keys typed
        ' inside any child control.
        KeyPreview = True
        Dim Ctrl_Array() As Object
        Ctrl_Array = InitArray(Me, "_lbl__HB_Forbes_")
        ' The typed control array is sized to what InitArray returned and then filled with it, so
        ' its length always matches the number of controls found for that prefix.
        ReDim lbl__HB_Forbes(Ctrl_Array.Length - 1)
        System.Array.Copy(Ctrl_Array, lbl__HB_Forbes, lbl__HB_Forbes.Length)
        Ctrl_Array = InitArray(Me, "_lbl_radial_")
        ReDim lbl_radial(Ctrl_Array.Length - 1)
        System.Array.Copy(Ctrl_Array, lbl_radial, lbl_radial.Length)

        ' The last saved position is read back from the user settings, with 110 and 0 used when
        ' nothing has been saved yet.
        Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PcCentri_ParamLeft", 110.0#))) 'gauche début
        Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PcCentri_ParamTop", 0)))
        Width = 174
        Height = 617

        ' A saved position that would push the form past the main window's size is replaced by a
        ' fixed one. For example, a Top of 0 with a main height of 2000 gives 0 + 2500 > 2000, so
        ' Top becomes 20.
        If Top + 2500 > GEN_Info.Main_Height Then Top = 20
        If Left + 1000 > GEN_Info.Main_Width Then Left = 67

        Call UpdateFrameFont(Me)

        ' Every load sets the correction method to "power" unless "parabolic" is stored.
        If PcCentri.Splines_Correction_method <> "parabolic" Then PcCentri.Splines_Correction_method = "power" 'Default: use a power fit
        ' Marks the form as open in the shared visibility table; FormClosed clears the same entry.
        Navigation.Feuille_Visible(FORM_PERM_CENTRI_PC_ADVANCED) = True
    End Sub

    Private Sub frmCentri_Pc_Advanced_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles Me.FormClosed

        ' The position is saved only in the normal state, because Left and Top of a minimized or
        ' maximized form are not the position to restore next time.
        If WindowState <> System.Windows.Forms.FormWindowState.Minimized And WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PcCentri_ParamLeft", CStr(Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PcCentri_ParamTop", CStr(Top))
        End If
        Navigation.Feuille_Visible(FORM_PERM_CENTRI_PC_ADVANCED) = False
    End Sub

    Public Sub Actualise_Frames()

        ' While this flag is set, the Validating and change handlers return at once, so filling
        ' the controls below does not call Validate_Renamed again halfway through the refresh.
        Navigation.Flag_ActualiseFrames = True

        Dim Value_in_unit As Double
        With PcCentri
            'Units for the frame limits
            Call GEN_Combo_Unit(cboUnit_EndPoints_Sat, "saturation")
            ' A stored "0.00" is treated like an empty unit, and both fall back to "frac.".
            If .EndPoints_Sat_U = "0.00" Then .EndPoints_Sat_U = "frac."
            If .EndPoints_Sat_U = "" Then .EndPoints_Sat_U = "frac."
            cboUnit_EndPoints_Sat.Text = .EndPoints_Sat_U

            ' Values are kept in SI and divided by the unit factor for display; Validate_Renamed
            ' multiplies by the same factor. With factor f, an SI value of 0.3·f is shown as 0.3
            ' in the format held in FirstPoint_Sat_F.
            Value_in_unit = .FirstPoint_Sat_SI / GEN_Units.Factor_Unit("saturation", .EndPoints_Sat_U)
            txtFirstPoint_Sat.Text = Format(Value_in_unit, .FirstPoint_Sat_F)
            ' The format string is kept on the control so that Actualise_Format can copy it back
            ' into PcCentri.
            txtFirstPoint_Sat.AccessibleDescription = .FirstPoint_Sat_F
            Value_in_unit = .LastPoint_Sat_SI / GEN_Units.Factor_Unit("saturation", .EndPoints_Sat_U)
            txtLastPoint_Sat.Text = Format(Value_in_unit, .LastPoint_Sat_F)
            txtLastPoint_Sat.AccessibleDescription = .LastPoint_Sat_F

            Call GEN_Combo_Unit(cboUnit_EndPoints_Pc, "pressure")
            If .EndPoints_Pc_U = "" Then .EndPoints_Pc_U = "bar"
            cboUnit_EndPoints_Pc.Text = .EndPoints_Pc_U

            Value_in_unit = .FirstPoint_Pc_SI / GEN_Units.Factor_Unit("pressure", .EndPoints_Pc_U)
            txtFirstPoint_Pc.Text = Format(Value_in_unit, .FirstPoint_Pc_F)
            txtFirstPoint_Pc.AccessibleDescription = .FirstPoint_Pc_F
            Value_in_unit = .LastPoint_Pc_SI / GEN_Units.Factor_Unit("pressure", .EndPoints_Pc_U)
            txtLastPoint_Pc.Text = Format(Value_in_unit, .LastPoint_Pc_F)
            txtLastPoint_Pc.AccessibleDescription = .LastPoint_Pc_F

            txtFirstPoint_Sat.BackColor = Color_Write
            txtFirstPoint_Pc.BackColor = Color_Write
            txtLastPoint_Sat.BackColor = Color_Write
            txtLastPoint_Pc.BackColor = Color_Write

            ' An automatic end point is shown in the read-only colour and taken out of the tab
            ' order; Validate_Renamed does not parse its text while the flag is set.
            If .FirstPoint_Sat_Auto Then txtFirstPoint_Sat.BackColor = Color_Read_Only : txtFirstPoint_Sat.TabStop = False Else txtFirstPoint_Sat.BackColor = Color_Write : txtFirstPoint_Sat.TabStop = True
            If .FirstPoint_Pc_Auto Then txtFirstPoint_Pc.BackColor = Color_Read_Only : txtFirstPoint_Pc.TabStop = False Else txtFirstPoint_Pc.BackColor = Color_Write : txtFirstPoint_Pc.TabStop = True
            If .LastPoint_Sat_Auto Then txtLastPoint_Sat.BackColor = Color_Read_Only : txtLastPoint_Sat.TabStop = False Else txtLastPoint_Sat.BackColor = Color_Write : txtLastPoint_Sat.TabStop = True
            If .LastPoint_Pc_Auto Then txtLastPoint_Pc.BackColor = Color_Read_Only : txtLastPoint_Pc.TabStop = False Else txtLastPoint_Pc.BackColor = Color_Write : txtLastPoint_Pc.TabStop = True

            ' A VB True converts to -1, so negating it gives 1 (Checked), and False gives 0
            ' (Unchecked).
            checkFirstPoint_Sat_Auto.CheckState = -CInt(.FirstPoint_Sat_Auto) : checkFirstPoint_Pc_Auto.CheckState = -CInt(.FirstPoint_Pc_Auto)
            checkLastPoint_Sat_Auto.CheckState = -CInt(.LastPoint_Sat_Auto) : checkLastPoint_Pc_Auto.CheckState = -CInt(.LastPoint_Pc_Auto)

            ' A count of zero is taken as unset and replaced by the default before it is
            ' displayed.
            If .Calcul_NbPoints = 0 Then .Calcul_NbPoints = 1000 'Valeur par défaut
            txtNbPoints_Pc.Text = Format(.Calcul_NbPoints, "0")
            CheckForbes_Constrains.CheckState = -CInt(.Forbes_Constrains)

            CheckOption_radial.CheckState = -CInt(.Option_Radial)
            txtb_radial.Text = Format(.b_radial, .b_radial_F)
            txtb_radial.AccessibleDescription = .b_radial_F
            ' The radial coefficients are computed in Validate_Renamed and only displayed here.
            txtb_radial.BackColor = Color_Read_Only
            txtA0_radial.Text = Format(.A0_radial, .A0_radial_F)
            txtA0_radial.AccessibleDescription = .A0_radial_F
            txtA0_radial.BackColor = Color_Read_Only

            'Paramètres de lissage
            If .Splines_Nb_VisibleNoeuds = 0 Then .Splines_Nb_VisibleNoeuds = 5 'Valeur par défaut
            txtNb_Knots.Text = Format(.Splines_Nb_VisibleNoeuds, "0")
            If .Splines_Nb_FittingCurve = 0 Then .Splines_Nb_FittingCurve = 50 'Valeur par défaut
            txtSplines_Nb_FittingCurve.Text = Format(.Splines_Nb_FittingCurve, "0")

            CheckLogScale.CheckState = -CInt(.Splines_LogScale)
            CheckLogscale_reverse.CheckState = -CInt(.Splines_LogScale_Reverse)

            CheckCurvature.CheckState = -CInt(.Splines_Curvature)
            ' Only a base above 1.0001 is displayed; otherwise the stored base is reset to 2.
            If (.Splines_Base > 1.0001) Then
                txtBase.Text = Format(.Splines_Base, "0.00##############")
            Else
                .Splines_Base = 2.0#
            End If

            ' Exactly one of the two radio buttons is set checked, matching Fit_sur_DataPoints.
            If PcCentri.Fit_sur_DataPoints = True Then
                OptionSplines_FittingCurve.Checked = False
                OptionSplines_DataPoints.Checked = True
            Else
                OptionSplines_FittingCurve.Checked = True
                OptionSplines_DataPoints.Checked = False
            End If

            ' When the method is neither "parabolic" nor "power", both buttons keep their current
            ' state.
            If .Splines_Correction_method = "parabolic" Then Optionparabola.Checked = True : optionPower.Checked = False
            If .Splines_Correction_method = "power" Then Optionparabola.Checked = False : optionPower.Checked = True

        End With
        Navigation.Flag_ActualiseFrames = False

    End Sub

    Public Sub Actualise_Format()

        '----Formats

        With PcCentri
            ' Copies each text box's format string back into PcCentri, the reverse of what
            ' Actualise_Frames stores.
            .FirstPoint_Sat_F = txtFirstPoint_Sat.AccessibleDescription
            .FirstPoint_Pc_F = txtFirstPoint_Pc.AccessibleDescription
            .LastPoint_Sat_F = txtLastPoint_Sat.AccessibleDescription
            .LastPoint_Pc_F = txtLastPoint_Pc.AccessibleDescription
            .b_radial_F = txtb_radial.AccessibleDescription
            .A0_radial_F = txtA0_radial.AccessibleDescription
        End With

    End Sub

    Public Sub Validate_Renamed()
        ' Any run-time error, such as a text box that does not parse, moves on to the next
        ' statement instead of stopping the method.
        On Error Resume Next
        Dim Factor_unit_sat, Factor_unit_pc As Double
        Dim rafraichir As Boolean = False

        'Store the actualisation algorithm here

        Navigation.Feuille_Focus = FORM_PERM_CENTRI_PC_ADVANCED
        ' Both modification flags are raised on every call, even before any value is checked.
        Navigation.Modif = True : TPF_Simul.Modif = True
        With PcCentri

            'Units for the frame limits
            .EndPoints_Sat_U = cboUnit_EndPoints_Sat.Text 'on teste la cohérence
            ' The units are read first because their factors are needed to convert the typed end
            ' points to SI below.
            Factor_unit_sat = GEN_Units.Factor_Unit("saturation", .EndPoints_Sat_U)

            .EndPoints_Pc_U = cboUnit_EndPoints_Pc.Text 'on teste la cohérence
            Factor_unit_pc = GEN_Units.Factor_Unit("pressure", .EndPoints_Pc_U)

            ' Negating CheckState gives -1 for Checked, which converts to True, and 0 for
            ' Unchecked, which converts to False.
            .FirstPoint_Sat_Auto = -checkFirstPoint_Sat_Auto.CheckState
            .FirstPoint_Pc_Auto = -checkFirstPoint_Pc_Auto.CheckState
            .LastPoint_Sat_Auto = -checkLastPoint_Sat_Auto.CheckState
            .LastPoint_Pc_Auto = -checkLastPoint_Pc_Auto.CheckState

            ' Only manual end points are parsed. The typed value times the unit factor becomes
            ' both the given value and the working SI value, so a shown 2.5 with factor f is
            ' stored as 2.5·f.
            If Not .FirstPoint_Sat_Auto Then .FirstPoint_Sat_Given = Double.Parse(txtFirstPoint_Sat.Text) * Factor_unit_sat : .FirstPoint_Sat_SI = .FirstPoint_Sat_Given
            If Not .FirstPoint_Pc_Auto Then .FirstPoint_Pc_Given = Double.Parse(txtFirstPoint_Pc.Text) * Factor_unit_pc : .FirstPoint_Pc_SI = .FirstPoint_Pc_Given
            If Not .LastPoint_Sat_Auto Then .LastPoint_Sat_Given = Double.Parse(txtLastPoint_Sat.Text) * Factor_unit_sat : .LastPoint_Sat_SI = .LastPoint_Sat_Given
            If Not .LastPoint_Pc_Auto Then .LastPoint_Pc_Given = Double.Parse(txtLastPoint_Pc.Text) * Factor_unit_pc : .LastPoint_Pc_SI = .LastPoint_Pc_Given

            .Calcul_NbPoints = CInt(txtNbPoints_Pc.Text)
            .Forbes_Constrains = -CheckForbes_Constrains.CheckState

            .Option_Radial = -CheckOption_radial.CheckState

            ' Both radii must be above 1e-10 before the ratio is formed; otherwise the radial
            ' option is switched off and the neutral pair A0 = 0, b = 1 is stored.
            If PcCentri.Sample_Rmax > 0.0000000001 And PcCentri.Sample_Rmin > 0.0000000001 Then
                ' The ratio is a quarter of the sample diameter squared over Rmax² − Rmin². For
                ' example, a diameter of 0.04 with Rmax 0.1 and Rmin 0.05 gives 0.0004 / 0.0075 ≈
                ' 0.0533.
                .N_Radial = 0.25 * Sample.Diameter_SI * Sample.Diameter_SI / (PcCentri.Sample_Rmax * PcCentri.Sample_Rmax - PcCentri.Sample_Rmin * PcCentri.Sample_Rmin)
                If .Option_Radial = True Then
                    Select Case TPF_flow.DisplacementType
                        Case "drainage"
                            ' For drainage, with N ≈ 0.0533: b_radial = (1 + 0.23·0.0506) / 1.0533
                            ' ≈ 0.960. A result below 0.001 is replaced by 1.
                            .A0_radial = 0.75 * .N_Radial * (1.0# + Math.Sqrt(1.0# - .b)) / (2.0# * (1.0# + .N_Radial))
                            .b_radial = (1 + 0.23 * (.N_Radial) / (1 + .N_Radial)) / (1 + .N_Radial)
                            If .b_radial < 0.001 Then .b_radial = 1.0#
                        ' For imbibition, A0_radial comes out negative for a positive N, and
                        ' b_radial is derived from that A0_radial, so A0_radial has to be set
                        ' first. Any other displacement type leaves both coefficients as they
                        ' were.
                        Case "imbibition"
                            .A0_radial = -0.25 * .N_Radial * (1.0# + Math.Sqrt(1.0# - .b)) / 2.0#
                            .b_radial = 1 - .A0_radial * (4 - Math.Sqrt(1 - .b)) / (2 + Math.Sqrt(1 - .b))
                    End Select
                Else
                    ' With the radial option unchecked, the neutral pair A0 = 0, b = 1 is stored.
                    .A0_radial = 0 : .b_radial = 1.0#
                End If
            Else
                .Option_Radial = False : .A0_radial = 0 : .b_radial = 1.0#
            End If

            'ATTENTION: unités non SI
            .Splines_Nb_VisibleNoeuds = CInt(txtNb_Knots.Text)
            .Splines_LogScale = -CheckLogScale.CheckState
            .Splines_LogScale_Reverse = -CheckLogscale_reverse.CheckState
            ' A base of 1.0001 or less resets the base to 2, shows a message and returns before
            ' the formats and frames are refreshed. Settings read above this point have already
            ' been stored by then.
            If (Double.Parse(txtBase.Text) > 1.0001) Then
                .Splines_Base = Double.Parse(txtBase.Text)
            Else
                MsgBox("error: the base for log scale must be >1, (default 2)", MsgBoxStyle.OkOnly)
                .Splines_Base = 2.0#
                Exit Sub
            End If
            .Splines_Curvature = -CheckCurvature.CheckState
            .Splines_Nb_FittingCurve = CInt(txtSplines_Nb_FittingCurve.Text)

            ' Formats are copied back first, so the redisplay in Actualise_Frames reformats every
            ' value with the current format strings and units.
            Call Actualise_Format()
            Call Actualise_Frames()
            Exit Sub
        End With
    End Sub

    Private Sub txtNbPoints_Pc_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbPoints_Pc.Validating
        ' Text boxes call the shared validation when focus leaves them; calls made while
        ' Actualise_Frames is filling the form are ignored.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub txtNb_Knots_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNb_Knots.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub txtFirstPoint_Sat_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFirstPoint_Sat.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub txtFirstPoint_Pc_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFirstPoint_Pc.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub txtlastPoint_sat_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLastPoint_Sat.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub txtlastPoint_Pc_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLastPoint_Pc.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub txtSplines_Nb_FittingCurve_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSplines_Nb_FittingCurve.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkFirstPoint_Sat_Auto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkFirstPoint_Sat_Auto.CheckStateChanged
        ' Check box changes are ignored both while the program is initialising and while the
        ' frames are being refreshed; otherwise they revalidate every field of the form.
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkFirstPoint_Pc_Auto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkFirstPoint_Pc_Auto.CheckStateChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checklastPoint_Sat_Auto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLastPoint_Sat_Auto.CheckStateChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checklastPoint_Pc_Auto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLastPoint_Pc_Auto.CheckStateChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkForbes_Constrains_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckForbes_Constrains.CheckStateChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkOption_Radial_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckOption_radial.CheckStateChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkLogScale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLogScale.CheckStateChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkLogScale_reverse_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckLogscale_reverse.CheckStateChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkcurvature_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckCurvature.CheckStateChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub cboUnit_EndPoints_Sat_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_EndPoints_Sat.SelectedIndexChanged
        ' Changing a unit revalidates the whole form; Validate_Renamed reads the new unit from the
        ' combo box before it parses the end points.
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub cboUnit_EndPoints_Pc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_EndPoints_Pc.SelectedIndexChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
        ' The button runs the same validation as the automatic handlers, with no flag checks.
        Call Validate_Renamed()
    End Sub

    Private Sub OptionSplines_DataPoints_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionSplines_DataPoints.CheckedChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        ' Switching between the two radio buttons raises this event on both of them, and only the
        ' one that became checked writes Fit_sur_DataPoints. This handler does not call
        ' Validate_Renamed, so it does not set the modification flags.
        If eventSender.Checked Then
            If OptionSplines_DataPoints.Checked = True Then
                PcCentri.Fit_sur_DataPoints = True
            Else
                PcCentri.Fit_sur_DataPoints = False
            End If
        End If
    End Sub

    Private Sub OptionSplines_FittingCurve_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionSplines_FittingCurve.CheckedChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        ' Same pattern as the data-points button: only the newly checked button writes the choice.
        If eventSender.Checked Then
            If OptionSplines_FittingCurve.Checked = True Then
                PcCentri.Fit_sur_DataPoints = False
            Else
                PcCentri.Fit_sur_DataPoints = True
            End If
        End If

    End Sub

    Private Sub OptionPower_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionPower.CheckedChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        ' Only the newly checked button sets Splines_Correction_method, which then holds "power"
        ' or "parabolic".
        If eventSender.Checked Then
            If optionPower.Checked = True Then
                PcCentri.Splines_Correction_method = "power"
            Else
                PcCentri.Splines_Correction_method = "parabolic"
            End If
        End If
    End Sub

    Private Sub OptionParabola_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optionparabola.CheckedChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If eventSender.Checked Then
            If Optionparabola.Checked = True Then
                PcCentri.Splines_Correction_method = "parabolic"
            Else
                PcCentri.Splines_Correction_method = "power"
            End If
        End If
    End Sub

    Private Sub txtBase_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBase.Validating
        ' The base is checked for being above 1.0001 inside Validate_Renamed, not here.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()
    End Sub
End Class
