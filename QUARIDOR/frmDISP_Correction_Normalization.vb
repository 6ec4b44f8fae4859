' Lets the user edit the temperature correction, the Y normalization limits and the profile time
' correction held in the shared DISP record, and pushes the results to the open graphs and
' calculations. Validate_Renamed reads the controls into DISP in SI units, and Actualise_Frames
' writes DISP back into the controls. Actualise_Frames raises Navigation.Flag_ActualiseFrames
' while it fills the controls, so the change handlers skip validation during that time. The
' calculation buttons run the DISP_Calculation routines in a fixed order and then DISP_Moteur.
Option Compare Text
Public Class frmDISP_Correction_Normalization
    Dim Y_Unit_Type As String
    Private Sub frmDISP_Correction_Normalization_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' KeyData carries the modifier keys above the low 16 bits, so integer division by &H10000
        ' moves them down: Shift becomes 1, Control 2 and Alt 4, and "And 7" keeps only those
        ' three bits.
        Dim Shift As Short = e.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = (Shift And 7)
    End Sub
    ''' <summary>
    ''' Clears the shared key flags on release, so other code sees no key held down.
    ''' </summary>
    Private Sub frmDISP_Correction_Normalization_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = e.KeyCode
        Dim Shift As Short = e.KeyData \ &H10000
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
    Private Sub frmDISP_Correction_Normalization_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Displays the window settings
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_Correction_NormalizationLeft", 135))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "DISP_Correction_NormalizationTop", 0))
        Me.Width = 495
        Me.Height = 500
        ' Pulls the window back on screen when the saved position lies beyond the main window's
        ' size.
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66
        Me.BackColor = Color_Data
        Me.cmdCalculation.BackColor = Color_Calculate

        'Initializes combos
        GEN_Combo_Unit(cboUnitTemperature, "temperature")
        GEN_Combo_Unit(cboUnitMeasureDuration, "time_with_PoreVolume")

        ' Index 76 marks this form as open, and the form clears it again when it closes.
        Navigation.Feuille_Visible(76) = True
    End Sub
    Private Sub frmDISP_Correction_Normalization_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        'Saves the screen size and position
        If Not Me.WindowState = FormWindowState.Minimized And Not Me.WindowState = FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_Correction_NormalizationLeft", Me.Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "DISP_Correction_NormalizationTop", Me.Top)
        End If
        Navigation.Feuille_Visible(76) = False
    End Sub
    Sub Validate_Renamed()
        'Validates new settings

        On Error Resume Next

        'Initialisation
        Y_Unit_Type = VAR_DataPoints(1).UnitY_type

        'Temperature
        With DISP
            .Tcor_To_U = cboUnitTemperature.Text
            ' Entered values are stored as factor × (text + shift), and Actualise_Frames divides by
            ' the same factor and takes the shift off to show them. For example, 293.15 Kelvin is
            ' stored as 20 Celsius and shown again as 293.15.
            .Tcor_To_SI = GEN_Units.Factor_Unit("temperature", .Tcor_To_U) * (CDbl(txt_To.Text) + Shift_Unit("temperature", .Tcor_To_U, 0))
            .Tcor_a = CDbl(txt_a.Text)
            .Tcor_b = CDbl(txt_b.Text)
        End With

        'Normalization
        With DISP
            ' The Norm units are not read from any combo, so each limit is scaled by the unit
            ' already stored in DISP.
            .Norm_Ymin_SI = Factor_Unit(Y_Unit_Type, .Norm_Ymin_U) * CDbl(txt_Ymin.Text)
            .Norm_Ymax_SI = Factor_Unit(Y_Unit_Type, .Norm_Ymax_U) * CDbl(txt_Ymax.Text)
        End With


        'Normalisation des profils expérimentaux
        With DISP
            .Norm_Ymin_SI_Prof = Factor_Unit(Y_Unit_Type, .Norm_Ymin_U_Prof) * CDbl(txt_Ymin_Prof.Text)
            .Norm_Ymax_SI_Prof = Factor_Unit(Y_Unit_Type, .Norm_Ymax_U_Prof) * CDbl(txt_Ymax_Prof.Text)
        End With

        Dim b As Double

        'Time corrections for profiles
        With DISP
            .Corr_Time_Prof_Enabled = check_Measure_Duration.Checked
            .Measure_Duration_U_Prof = cboUnitMeasureDuration.Text
            .Measure_Duration_SI_Prof = Factor_Unit("time_with_PoreVolume", .Measure_Duration_U_Prof) * CDbl(txt_Measure_Duration.Text)
            If option_Duration_first.Checked = True Then
                .tExp_is = CStr(option_Duration_first.Tag)
            ElseIf option_Duration_half.Checked = True Then
                .tExp_is = CStr(option_Duration_half.Tag)
            Else
                .tExp_is = CStr(option_Duration_last.Tag)
            End If

            ' A and B are reset first, so a disabled correction or a zero X span leaves them at 0.
            .A_tcor_SI = 0
            .B_tcor_SI = 0
            If .Corr_Time_Prof_Enabled = True Then
                ' b is the X span of property 16, and the branches make A·x + B move by the
                ' measure duration across that span. For example, with X from 2 to 6 and a
                ' duration of 8, A is 2; with "last" B is -12, so the ends give -8 and 0; with
                ' "first" they give 0 and 8; with "half" they give -4 and 4.
                b = VAR_InfoProperties(16).LargerX_Values_SI - VAR_InfoProperties(16).LowerX_Values_SI
                If b > 0 Then
                    .A_tcor_SI = .Measure_Duration_SI_Prof / b
                    Select Case .tExp_is
                        Case "last" : .B_tcor_SI = -.Measure_Duration_SI_Prof * VAR_InfoProperties(16).LargerX_Values_SI / b
                        Case "half" : .B_tcor_SI = -.Measure_Duration_SI_Prof * VAR_InfoProperties(16).LowerX_Values_SI / b - .Measure_Duration_SI_Prof * 0.5
                        Case "first" : .B_tcor_SI = -.Measure_Duration_SI_Prof * VAR_InfoProperties(16).LowerX_Values_SI / b
                    End Select
                End If
            End If

        End With


        ' Shows the stored values again in their display formats, so the boxes show exactly what
        ' was kept.
        Actualise_Frames()

    End Sub
    Sub Actualise_Frames()

        On Error Resume Next

        Dim Valeur As Double

        'To evoid additionnal actions concerning the flag_Initialization
        Navigation.Flag_ActualiseFrames = True

        Y_Unit_Type = VAR_DataPoints(1).UnitY_type

        'Temperature correction
        With DISP
            cboUnitTemperature.Text = .Tcor_To_U
            ' This reverses the scaling done in Validate_Renamed: divide by the unit factor, then
            ' subtract the unit shift.
            Valeur = .Tcor_To_SI / Factor_Unit("temperature", .Tcor_To_U) - Shift_Unit("temperature", .Tcor_To_U, 0)
            txt_To.Text = Valeur.ToString(.Tcor_To_F)
            txt_a.Text = .Tcor_a.ToString(.Tcor_a_F)
            txt_b.Text = .Tcor_b.ToString(.Tcor_b_F) '-----------------------------------------------------------------------------------------------------------
            'affichage de Y min et Y max pour la normalisation : 'récupération des valeurs des propriétés des données
            'which is normaly in SID
            Valeur = .Norm_Ymin_SI / Factor_Unit(Y_Unit_Type, .Norm_Ymin_U)
            txt_Ymin.Text = Valeur.ToString(.Norm_Ymin_F)
            Valeur = .Norm_Ymax_SI / Factor_Unit(Y_Unit_Type, .Norm_Ymax_U)
            txt_Ymax.Text = Valeur.ToString(.Norm_Ymax_F)
            check_T_correction.Checked = .Tcor_enabled
            frameTemperature.Enabled = .Tcor_enabled
            check_Normalization.Checked = .Norm_enabled
            frameNromalization.Enabled = .Norm_enabled
            'normalisation des profils expérimentaux
            Valeur = .Norm_Ymin_SI_Prof / Factor_Unit(Y_Unit_Type, .Norm_Ymin_U_Prof)
            txt_Ymin_Prof.Text = Valeur.ToString(.Norm_Ymin_F_Prof)
            Valeur = .Norm_Ymax_SI_Prof / Factor_Unit(Y_Unit_Type, .Norm_Ymax_U_Prof)
            txt_Ymax_Prof.Text = Valeur.ToString(.Norm_Ymax_F_Prof)
            Me.check_normalization_Prof.Checked = .Norm_enabled_Prof
            frameNromalization_Prof.Enabled = .Norm_enabled_Prof

            cboUnitMeasureDuration.Text = .Measure_Duration_U_Prof
            check_Measure_Duration.Checked = .Corr_Time_Prof_Enabled
            frameTimeCorrectionProfiles.Enabled = .Corr_Time_Prof_Enabled

            Valeur = .Measure_Duration_SI_Prof / Factor_Unit("time_with_PoreVolume", .Measure_Duration_U_Prof)
            txt_Measure_Duration.Text = Valeur.ToString(.Measure_Duration_F_Prof)

            ' Any tExp_is value other than "last" or "half" selects the first option.
            Select Case .tExp_is
                Case "last" : option_Duration_last.Checked = True
                Case "half" : option_Duration_half.Checked = True
                Case Else : option_Duration_first.Checked = True
            End Select
        End With
        Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' Copies each text box's format string, kept in its AccessibleDescription, into DISP, where
    ''' Actualise_Frames uses it with ToString.
    ''' </summary>
    Sub Actualise_Format()
        With DISP
            .Tcor_To_F = txt_To.AccessibleDescription
            .Tcor_a_F = txt_a.AccessibleDescription
            .Tcor_b_F = txt_b.AccessibleDescription
            .Norm_Ymax_F = txt_Ymax.AccessibleDescription
            .Norm_Ymin_F = txt_Ymin.AccessibleDescription
            .Norm_Ymax_F_Prof = txt_Ymax_Prof.AccessibleDescription
            .Norm_Ymin_F_Prof = txt_Ymin_Prof.AccessibleDescription
            .Measure_Duration_F_Prof = txt_Measure_Duration.AccessibleDescription
        End With
    End Sub
    ''' <summary>
    ''' Selects the whole content of the box being entered, for the temperature and normalization
    ''' boxes only.
    ''' </summary>
    Private Sub txt_To_Enter(sender As Object, e As EventArgs) Handles txt_To.Enter, txt_Ymin.Enter, txt_Ymax.Enter, txt_b.Enter, txt_a.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' Shared by seven boxes: the new value is stored, and then the raw data of each of the two XY
    ''' graphs that is visible is recalculated and redrawn.
    ''' </summary>
    Private Sub txt_To_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txt_Ymin_Prof.Validating, txt_Ymax_Prof.Validating, txt_To.Validating, txt_Ymin.Validating, txt_Ymax.Validating, txt_b.Validating, txt_a.Validating
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
        'Actualise the graphs displayed
        For Indice = 1 To 2
            If VAR_DisplayGraph_XY(Indice).Visible = True Then
                DISP_Calcul_Graph_XY_RawData()
                frmVAR_Graph_XY(Indice).Actualise_Graph(False)
            End If
        Next Indice
    End Sub
    Private Sub cmdValidate_Click(sender As Object, e As EventArgs) Handles cmdValidate.Click
        Validate_Renamed()
    End Sub
    Private Sub cboUnitTemperature_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboUnitTemperature.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' The order matters: the values are validated, then the temperature and normalization
    ''' correction runs, then the collapsed profiles and the effluent curve are built, and
    ''' DISP_Moteur runs last.
    ''' </summary>
    Private Sub cmdCalculation_Click(sender As Object, e As EventArgs) Handles cmdCalculation.Click
        'Does the calculations correction and asks for recalculation of temperature correction & normalisation

        Validate_Renamed()
        DISP_Calculation_Temp_Correction_Normalization()
        DISP_Calculation_Collapsed_Profiles()
        DISP_Calculation_Effluent_vs_xVt()

        DISP_Moteur()

        ' When form 75 is open, it is found by its Tag among the open forms and refreshed so it
        ' shows the new results.
        If Navigation.Feuille_Visible(75) = True Then
            Dim Frm As Windows.Forms.Form
            For Each Frm In Application.OpenForms
                With Frm
                    If loIsNumeric(.Tag) = True Then
                        If Frm.Tag = "75" Then
                            With DirectCast(Frm, frmDISP_GraphTable_Selection)
                                .Actualise_Frames()
                            End With
                        End If
                    End If
                End With
            Next
        End If

        Navigation.Feuille_Focus = 76
    End Sub


    Private Sub check_CheckedChanged(sender As Object, e As EventArgs) Handles check_Normalization.CheckedChanged, check_T_correction.CheckedChanged, check_normalization_Prof.CheckedChanged
        Dim chk As CheckBox = DirectCast(sender, CheckBox)
        ' Because of Option Compare Text, these string cases ignore case, so a control named
        ' check_normalization_Prof matches the last case.
        Select Case chk.Name
            Case "check_T_correction"
                DISP.Tcor_enabled = chk.Checked
                frameTemperature.Enabled = chk.Checked
            Case "check_Normalization"
                DISP.Norm_enabled = chk.Checked
                frameNromalization.Enabled = chk.Checked
            Case "check_Normalization_Prof"
                DISP.Norm_enabled_Prof = chk.Checked
                frameNromalization_Prof.Enabled = chk.Checked
        End Select

        ' Each checkbox change redraws the visible graphs at once, without running the full
        ' calculation.
        For Indice = 1 To 2
            If VAR_DisplayGraph_XY(Indice).Visible = True Then
                DISP_Calcul_Graph_XY_RawData()
                frmVAR_Graph_XY(Indice).Actualise_Graph(False)
            End If
        Next Indice
    End Sub
    ''' <summary>
    ''' Only the temperature correction and the normalization are turned off; Actualise_Frames
    ''' updates the checkboxes before the calculations run again.
    ''' </summary>
    Private Sub cmdResetCalculation_Click(sender As Object, e As EventArgs) Handles cmdResetCalculation.Click
        '***Purpose: Does NOT does the calculations and asks for recalculation of temperature correction & normalisation
        DISP.Tcor_enabled = CBool(0)
        DISP.Norm_enabled = CBool(0)
        Actualise_Frames()
        DISP_Calculation_Temp_Correction_Normalization()
        DISP_Calculation_Collapsed_Profiles()
        DISP_Calculation_Effluent_vs_xVt()

        DISP_Moteur()
    End Sub
    ''' <summary>
    ''' Shared by the six time-correction controls: each change recomputes A and B through
    ''' Validate_Renamed and then runs DISP_Moteur, without the profile and effluent recalculations.
    ''' </summary>
    Private Sub check_Measure_Duration_CheckedChanged(sender As Object, e As EventArgs) Handles txt_Measure_Duration.Validating, option_Duration_first.CheckedChanged, option_Duration_half.CheckedChanged, option_Duration_last.CheckedChanged, cboUnitMeasureDuration.SelectedIndexChanged, check_Measure_Duration.CheckedChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
        DISP_Moteur()
    End Sub
End Class
