' Edits two groups of parameters for a cuttings model: a fifth-degree volume-versus-pressure
' polynomial with its limit pressure, kept in Cuttings, and the numerical and fit settings in
' CUT_Numerical. CUT_Numerical is a clone of either the default or the customized stored set,
' whichever Cuttings.Numerical_Type names. Actualise_Frames converts stored SI values into the
' units chosen in the combo boxes and writes them to the controls. Validate_Renamed reads every
' control back, converts to SI, switches the type to customized, saves the set and redraws; almost
' every text box and unit combo calls it when left or changed. Navigation.Flag_ActualiseFrames is
' raised during a redraw so these handlers ignore the control changes the redraw makes itself.
Option Compare Text
''' <summary>
''' The form declares no fields of its own and works directly on the shared objects Cuttings,
''' CUT_Numerical, CUT_Numerical_Default and CUT_Numerical_Customized.
''' </summary>
Friend Class frmDarcyLog_Parameters
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records the pressed key and the modifiers in shared navigation flags. Integer division of
    ''' KeyData by &amp;H10000 moves the Shift, Control and Alt bits (&amp;H10000, &amp;H20000,
    ''' &amp;H40000) down to 1, 2 and 4, and And 7 keeps only those three, so Control alone gives 2
    ''' and Control with Shift gives 3.
    ''' </summary>
    Private Sub frmCUT_Parameters_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        gen_defaut.Navigation.Flag_KeyCode = KeyCode
        gen_defaut.Navigation.Flag_KeyShift = Shift And 7
    End Sub
    ''' <summary>
    ''' Clears both flags on any key release, so a modifier counts only while it is held down.
    ''' </summary>
    Private Sub frmCUT_Parameters_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        gen_defaut.Navigation.Flag_KeyCode = 0
        gen_defaut.Navigation.Flag_KeyShift = 0
    End Sub
    Private Sub frmCUT_Parameters_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' KeyPreview lets the form's key handlers see keys even while a text box has focus, so the
        ' modifier flags stay current during editing.
        Me.KeyPreview = True
        ' Restores the saved position from the application settings, using 0 when no value has
        ' been saved yet.
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_NumLeft", CStr(0))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "CUT_NumTop", CStr(0))))
        Me.Width = 484
        Me.Height = 590
        ' Pulls the form back when it would start too low or too far right: with Main_Height 800
        ' and a saved Top of 700, 700 + 2500/15 ≈ 866.7 exceeds 800, so Top becomes 20; the Left
        ' test uses 1000/15 ≈ 66.7 and resets Left to 67.
        If Me.Top + 2500 / 15 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 1000 / 15 > GEN_Info.Main_Width Then Me.Left = 67
        UpdateFrameFont(Me)
        ' Marks the form as shown in the navigation table; FormClosing clears the same entry.
        Navigation.Feuille_Visible(FORM_DARCY_LOG_PARAMETERS) = True
    End Sub
    Private Sub frmCUT_Parameters_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stores whatever the controls hold before the form goes away, so closing acts as a last
        ' validation and can still show the conversion error message.
        Validate_Renamed()
        ' Position and size are saved only in the normal window state, because the bounds of a
        ' minimized or maximized window are not the ones to restore next time.
        If (Not (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized)) And (Not (Me.WindowState = System.Windows.Forms.FormWindowState.Maximized)) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_NumLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_NumTop", CStr(Me.Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_NumWidth", CStr(Me.Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "CUT_NumHeight", CStr(Me.Height))
        End If
    End Sub
    Private Sub frmCUT_Parameters_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Only a close by the user clears the visibility flag and consults the modifier flag;
        ' closes for any other reason skip this block.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Navigation.Feuille_Visible(FORM_DARCY_LOG_PARAMETERS) = False
            ' A value of 2 means Control alone was held when the form was closed, which triggers
            ' GEN_Nettoyage_Ecran_Perm; Control with Shift gives 3 and does not.
            Select Case gen_defaut.Navigation.Flag_KeyShift
                Case 2
                    GEN_Nettoyage_Ecran_Perm()
                Case Else
            End Select
            ' Reset so a modifier held during this close does not affect a later one.
            gen_defaut.Navigation.Flag_KeyShift = 0
        End If
        ' Cancel is written back exactly as it was read, so this handler never stops the close.
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Redraws every control from the stored data. Each field is formatted with its own format
    ''' string, and that string is also kept in the control's AccessibleDescription, where
    ''' Actualise_Format reads it back.
    ''' </summary>
    Sub Actualise_Frames()
        Dim Cutting_Factor, Temp_Factor, Temp_Res, Temp_Limite, Temp_Pressure As Double

        ' Raised for the whole redraw so that the TextChanged, CheckedChanged and Validating
        ' handlers set off by these assignments return at once instead of calling Validate_Renamed
        ' again; both exit paths lower it.
        Navigation.Flag_ActualiseFrames = True
        With Cuttings
            txtRessort_Ref_Data.Text = .Ressort_Ref_Data
            GEN_Combo_Unit(Me.cboUnit_Ressort_Volume, "volume")
            ' An empty unit is replaced by a default and written back into Cuttings, so
            ' Factor_Unit below is always given a unit name.
            If .Ressort_Volume_U = "" Then .Ressort_Volume_U = "cm3"
            Me.cboUnit_Ressort_Volume.Text = .Ressort_Volume_U
            GEN_Combo_Unit(Me.cboUnit_Ressort_Pressure, "pressure")
            If .Ressort_Pressure_U = "" Then .Ressort_Pressure_U = "bar"
            Me.cboUnit_Ressort_Pressure.Text = .Ressort_Pressure_U
            ' Both factors turn a value in the displayed unit into SI, as Validate_Renamed
            ' multiplies by them; here they are applied in reverse.
            Cutting_Factor = Factor_Unit("volume", .Ressort_Volume_U)
            Temp_Factor = Factor_Unit("pressure", .Ressort_Pressure_U)
            ' The n-th coefficient is multiplied by the pressure factor to the n-th power and
            ' divided by the volume factor; with a volume factor of 2 and a pressure factor of 10,
            ' a stored a2 of 4 shows as 10^2 * 4 / 2 = 200, while a0 is only divided by 2.
            Temp_Res = .Ressort_a0 / Cutting_Factor
            Me.txt_a0.Text = Format(Temp_Res, .Ressort_a0_F)
            txt_a0.AccessibleDescription = .Ressort_a0_F
            Temp_Res = Temp_Factor * .Ressort_a1 / Cutting_Factor
            Me.txt_a1.Text = Format(Temp_Res, .Ressort_a1_F)
            txt_a1.AccessibleDescription = .Ressort_a1_F
            Temp_Res = Temp_Factor ^ 2 * .Ressort_a2 / Cutting_Factor
            Me.txt_a2.Text = Format(Temp_Res, .Ressort_a2_F)
            txt_a2.AccessibleDescription = .Ressort_a2_F
            Temp_Res = Temp_Factor ^ 3 * .Ressort_a3 / Cutting_Factor
            Me.txt_a3.Text = Format(Temp_Res, .Ressort_a3_F)
            txt_a3.AccessibleDescription = .Ressort_a3_F
            Temp_Res = Temp_Factor ^ 4 * .Ressort_a4 / Cutting_Factor
            Me.txt_a4.Text = Format(Temp_Res, .Ressort_a4_F)
            txt_a4.AccessibleDescription = .Ressort_a4_F
            Temp_Res = Temp_Factor ^ 5 * .Ressort_a5 / Cutting_Factor
            Me.txt_a5.Text = Format(Temp_Res, .Ressort_a5_F)
            txt_a5.AccessibleDescription = .Ressort_a5_F
            ' The limit pressure is stored in SI and shown divided by the pressure factor.
            Temp_Res = .Ressort_Limit_Pressure_SI / Temp_Factor
            Me.txtLimit_Pressure.Text = Format(Temp_Res, .Ressort_Limit_Pressure_F)
            txtLimit_Pressure.AccessibleDescription = .Ressort_Limit_Pressure_F
            ' The limit volume is derived, not stored: the polynomial is evaluated in SI at the
            ' limit pressure and then converted to the volume unit; with a0 = 1, a1 = 2, the other
            ' coefficients 0 and a limit pressure of 3, it gives 1 + 2 * 3 = 7 before the
            ' division.
            Temp_Pressure = .Ressort_Limit_Pressure_SI
            Temp_Limite = .Ressort_a0
            Temp_Limite = Temp_Limite + .Ressort_a1 * Temp_Pressure
            Temp_Limite = Temp_Limite + .Ressort_a2 * Temp_Pressure ^ 2
            Temp_Limite = Temp_Limite + .Ressort_a3 * Temp_Pressure ^ 3
            Temp_Limite = Temp_Limite + .Ressort_a4 * Temp_Pressure ^ 4
            Temp_Limite = Temp_Limite + .Ressort_a5 * Temp_Pressure ^ 5
            Temp_Res = Temp_Limite / Cutting_Factor
            Me.txtLimit_Volume.Text = Format(Temp_Res, .Ressort_Limit_Volume_F)
            txtLimit_Volume.AccessibleDescription = .Ressort_Limit_Volume_F
        End With

        ' Both buttons are cleared first so that only the one matching Numerical_Type ends up
        ' checked; the raised flag keeps their CheckedChanged handlers from reacting.
        optionDefault.Checked = False
        optionCustomized.Checked = False
        ' Option Compare Text makes these matches case-insensitive. CUT_Numerical receives a clone
        ' of the chosen stored set, so edits to it reach that set only when something clones it
        ' back.
        Select Case Cuttings.Numerical_Type
            Case "default"
                optionDefault.Checked = True
                CUT_Numerical = CType(CUT_Numerical_Default.Clone(), CUT_Numerical_def)
            Case "customized"
                optionCustomized.Checked = True
                CUT_Numerical = CType(CUT_Numerical_Customized.Clone(), CUT_Numerical_def)
            ' For any other type the message is shown, the flag is lowered so the form's handlers
            ' work again, and the numerical controls keep their previous contents.
            Case Else
                MsgBox("error: numerical type not defined")
                Navigation.Flag_ActualiseFrames = False
                Exit Sub
        End Select
        With CUT_Numerical
            ' Exactly one of the two boundary buttons is checked, following Pressure_Boundary_Exp.
            If .Pressure_Boundary_Exp = True Then
                OptionPressure_Exp.Checked = True
                OptionPressure_Calculated.Checked = False
            Else
                OptionPressure_Exp.Checked = False
                OptionPressure_Calculated.Checked = True
            End If
            GEN_Combo_Unit(Me.cboUnit_PressInit, "pressure")
            If .Pressure_Init_U = "" Then .Pressure_Init_U = "bar"
            Me.cboUnit_PressInit.Text = .Pressure_Init_U
            'txt_Pression_Init
            Temp_Res = .Pressure_Init_SI / Factor_Unit("pressure", .Pressure_Init_U)
            Me.txtPressInit.Text = Format(Temp_Res, .Pressure_Init_F)
            txtPressInit.AccessibleDescription = .Pressure_Init_F
            'Text_Corey_Alpha
            Temp_Res = .Corey_Alpha
            Me.txtCorey_Alpha.Text = Format(Temp_Res, .Corey_Alpha_F)
            txtCorey_Alpha.AccessibleDescription = .Corey_Alpha_F
            'TxtConvergence
            Me.txtConvergence.Text = Format(.Convergence, .Convergence_F)
            txtConvergence.AccessibleDescription = .Convergence_F
            'TxtDeltaT_Ini
            Me.txtDeltaT_Ini.Text = Format(.DeltaT_Ini, .DeltaT_Ini_F)
            txtDeltaT_Ini.AccessibleDescription = .DeltaT_Ini_F
            'txtDeltaT_Min
            Me.txtDeltaT_Min.Text = Format(.DeltaT_Min, .DeltaT_Min_F)
            txtDeltaT_Min.AccessibleDescription = .DeltaT_Min_F
            'TxtDeltaT_Max
            Me.txtDeltaT_Max.Text = Format(.DeltaT_Max, .DeltaT_Max_F)
            txtDeltaT_Max.AccessibleDescription = .DeltaT_Max_F
            'txtSplGazMin
            Me.txtSgMin.Text = Format(.SgMin, .SgMin_F)
            txtSgMin.AccessibleDescription = .SgMin_F
            'txtNbMaille
            Me.txtNbMaille.Text = Format(.NbMaille, .NbMaille_F)
            txtNbMaille.AccessibleDescription = .NbMaille_F
            'VG_HorsCuttings_Low_F
            Me.txtVG_HorsCuttings_low.Text = Format(.VG_HorsCuttings_Low, .VG_HorsCuttings_Low_F)
            txtVG_HorsCuttings_low.AccessibleDescription = .VG_HorsCuttings_Low_F
            'VG_HorsCuttings_up_F
            Me.txtVG_HorsCuttings_up.Text = Format(.VG_HorsCuttings_Up, .VG_HorsCuttings_Up_F)
            txtVG_HorsCuttings_up.AccessibleDescription = .VG_HorsCuttings_Up_F
            'K_Low_F
            Me.txtK_Low.Text = Format(.K_Low, .K_Low_F)
            txtK_Low.AccessibleDescription = .K_Low_F
            'K_Up_F
            Me.txtK_Up.Text = Format(.K_Up, .K_Up_F)
            txtK_Up.AccessibleDescription = .K_Up_F
            'Sg0_low_F
            Me.txtSg0_Low.Text = Format(.Sg0_Low, .Sg0_Low_F)
            txtSg0_Low.AccessibleDescription = .Sg0_Low_F
            'Sg0_Up_F
            Me.txtSg0_Up.Text = Format(.Sg0_Up, .Sg0_Up_F)
            txtSg0_Up.AccessibleDescription = .Sg0_Up_F
            'MaxIter_F
            Me.txtMaxIter.Text = Format(.MaxIter, .MaxIter_F)
            txtMaxIter.AccessibleDescription = .MaxIter_F
            'MaxFunction_F
            Me.txtMaxFunction.Text = Format(.MaxFunction, .MaxFunction_F)
            txtMaxFunction.AccessibleDescription = .MaxFunction_F
            'Accuracy_F
            Me.txtAccuracy.Text = Format(.Accuracy, .Accuracy_F)
            txtAccuracy.AccessibleDescription = .Accuracy_F
            'NbFit_F
            Me.txtNbFit.Text = Format(.NbFit, .NbFit_F)
            txtNbFit.AccessibleDescription = .NbFit_F
            'txtScaleFactor
            Me.txtScaleFactor.Text = Format(.Fit_Scalefactor, .Fit_Scalefactor_F)
            txtScaleFactor.AccessibleDescription = .Fit_Scalefactor_F
        End With
        Navigation.Flag_ActualiseFrames = False
    End Sub
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Reads every control back into the data: units come from the combo boxes, the polynomial and
    ''' both pressures are converted to SI by the inverse of Actualise_Frames, and the rest are
    ''' parsed as they stand. A conversion error jumps to error_handler and skips every later step.
    ''' </summary>
    Public Sub Validate_Renamed()
        Dim Cutting_Factor, Temp_Factor, Temp_Res As Double
        Dim Ok_Flag As Boolean = False
        On Error GoTo error_handler

        ' Marks the data as modified before any parsing, so the mark is set even when a conversion
        ' then fails.
        Navigation.Modif = True
        With Cuttings
            .Ressort_Ref_Data = txtRessort_Ref_Data.Text
            'calcul des valeurs en SI
            .Ressort_Volume_U = Me.cboUnit_Ressort_Volume.Text
            .Ressort_Pressure_U = Me.cboUnit_Ressort_Pressure.Text
            Cutting_Factor = Factor_Unit("volume", .Ressort_Volume_U)
            Temp_Factor = Factor_Unit("pressure", .Ressort_Pressure_U)
            ' Non-numeric text makes CDbl raise type-mismatch error 13, and the fields assigned
            ' before that point keep their new values.
            Temp_Res = CDbl(Me.txt_a0.Text)
            .Ressort_a0 = Cutting_Factor * Temp_Res
            Temp_Res = CDbl(Me.txt_a1.Text)
            .Ressort_a1 = Cutting_Factor * Temp_Res / Temp_Factor
            ' Inverse of the display formula: a shown a2 of 200 with volume factor 2 and pressure
            ' factor 10 is stored as 2 * 200 / 10^2 = 4.
            Temp_Res = CDbl(Me.txt_a2.Text)
            .Ressort_a2 = Cutting_Factor * Temp_Res / Temp_Factor ^ 2
            Temp_Res = CDbl(Me.txt_a3.Text)
            .Ressort_a3 = Cutting_Factor * Temp_Res / Temp_Factor ^ 3
            Temp_Res = CDbl(Me.txt_a4.Text)
            .Ressort_a4 = Cutting_Factor * Temp_Res / Temp_Factor ^ 4
            Temp_Res = CDbl(Me.txt_a5.Text)
            .Ressort_a5 = Cutting_Factor * Temp_Res / Temp_Factor ^ 5
            ' Only the limit pressure is read back; the limit volume box is not parsed because
            ' Actualise_Frames recomputes it.
            .Ressort_Limit_Pressure_SI = CDbl(Me.txtLimit_Pressure.Text) * Temp_Factor
        End With
        With CUT_Numerical
            .Pressure_Init_U = Me.cboUnit_PressInit.Text
            Temp_Res = CDbl(txtPressInit.Text)
            .Pressure_Init_SI = Temp_Res * Factor_Unit("pressure", .Pressure_Init_U)
            .Corey_Alpha = CDbl(txtCorey_Alpha.Text)
            .Convergence = CDbl(txtConvergence.Text)
            .DeltaT_Ini = CDbl(txtDeltaT_Ini.Text)
            .DeltaT_Min = CDbl(txtDeltaT_Min.Text)
            .DeltaT_Max = CDbl(txtDeltaT_Max.Text)
            ' CInt rounds half to even, so 2.5 entered here is stored as 2 and 3.5 as 4; MaxIter
            ' and MaxFunction are rounded the same way, while NbFit goes through CDbl and keeps
            ' its fraction.
            .NbMaille = CInt(txtNbMaille.Text)
            .SgMin = CDbl(txtSgMin.Text)
            .K_Up = CDbl(txtK_Up.Text)
            .K_Low = CDbl(txtK_Low.Text)
            .Sg0_Up = CDbl(txtSg0_Up.Text)
            .Sg0_Low = CDbl(txtSg0_Low.Text)
            .VG_HorsCuttings_Up = CDbl(txtVG_HorsCuttings_up.Text)
            .VG_HorsCuttings_Low = CDbl(txtVG_HorsCuttings_low.Text)
            .MaxIter = CInt(txtMaxIter.Text)
            .MaxFunction = CInt(txtMaxFunction.Text)
            .Accuracy = CDbl(txtAccuracy.Text)
            .NbFit = CDbl(txtNbFit.Text)
            .Fit_Scalefactor = CDbl(txtScaleFactor.Text)
        End With
        ' Any successful read switches to the customized set, even when default was selected, and
        ' saves a copy into CUT_Numerical_Customized; CUT_Numerical_Default is left unchanged.
        Cuttings.Numerical_Type = "customized"
        CUT_Numerical_Customized = CType(CUT_Numerical.Clone(), CUT_Numerical_def)
        ' Actualise_Format copies the format strings back and, since the type is now customized,
        ' clones into the customized set once more; Actualise_Frames then redraws with the values
        ' reformatted and the customized button checked.
        Actualise_Format()
        Actualise_Frames()
' Normal flow also falls through to this label; Err.Number is then 0 and nothing is shown.
error_handler:
        ' Errors 380 and 13 are reported. Any other error ends the method silently, and the fields
        ' assigned before the failing conversion remain stored.
        If Err.Number Then
            If Err.Number = 380 Or Err.Number = 13 Then
                MsgBox("error: cuttings parameters not registered")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies each control's format string from AccessibleDescription into the data, the reverse of
    ''' what Actualise_Frames writes. It then clones CUT_Numerical into whichever stored set
    ''' Numerical_Type names; for any other type nothing is cloned.
    ''' </summary>
    Sub Actualise_Format()
        With Cuttings
            .Ressort_a0_F = txt_a0.AccessibleDescription
            .Ressort_a1_F = txt_a1.AccessibleDescription
            .Ressort_a2_F = txt_a2.AccessibleDescription
            .Ressort_a3_F = txt_a3.AccessibleDescription
            .Ressort_a4_F = txt_a4.AccessibleDescription
            .Ressort_a5_F = txt_a5.AccessibleDescription
            .Ressort_Limit_Pressure_F = Me.txtLimit_Pressure.AccessibleDescription
            .Ressort_Limit_Volume_F = Me.txtLimit_Volume.AccessibleDescription
        End With

        With CUT_Numerical
            .Pressure_Init_F = txtPressInit.AccessibleDescription
            .Corey_Alpha_F = txtCorey_Alpha.AccessibleDescription
            .Convergence_F = txtConvergence.AccessibleDescription
            .DeltaT_Ini_F = txtDeltaT_Ini.AccessibleDescription
            .DeltaT_Min_F = Me.txtDeltaT_Min.AccessibleDescription
            .DeltaT_Max_F = txtDeltaT_Max.AccessibleDescription
            .SgMin_F = txtSgMin.AccessibleDescription
            .NbMaille_F = txtNbMaille.AccessibleDescription
            .K_Up_F = Me.txtK_Up.AccessibleDescription
            .K_Low_F = Me.txtK_Low.AccessibleDescription
            .Sg0_Up_F = Me.txtSg0_Up.AccessibleDescription
            .Sg0_Low_F = Me.txtSg0_Low.AccessibleDescription
            .MaxIter_F = Me.txtMaxIter.AccessibleDescription
            .MaxFunction_F = Me.txtMaxFunction.AccessibleDescription
            .Accuracy_F = Me.txtAccuracy.AccessibleDescription
            .NbFit_F = Me.txtNbFit.AccessibleDescription
            .Fit_Scalefactor_F = Me.txtScaleFactor.AccessibleDescription
        End With


        ' This clone and the one in Validate_Renamed are what carry changes made to CUT_Numerical
        ' into a stored set.
        Select Case Cuttings.Numerical_Type
            Case "default"
                CUT_Numerical_Default = CType(CUT_Numerical.Clone(), CUT_Numerical_def)
            Case "customized"
                CUT_Numerical_Customized = CType(CUT_Numerical.Clone(), CUT_Numerical_def)

        End Select


    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the button is checked and when it is unchecked; the
    ''' late-bound eventSender.Checked test keeps only the checked case. Choosing default replaces
    ''' CUT_Numerical with a fresh clone of the default set and redraws.
    ''' </summary>
    Private Sub optiondefault_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionDefault.CheckedChanged
        If eventSender.Checked Then
            If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
            If gen_defaut.Navigation.Flag_Initialization Then Exit Sub
            If optionDefault.Checked = True Then
                Cuttings.Numerical_Type = "default"
                CUT_Numerical = CType(CUT_Numerical_Default.Clone(), CUT_Numerical_def)
            End If
            ' The redraw sits outside the inner test, unlike in the customized handler, but the
            ' sender is optionDefault, so the inner test holds whenever this line is reached.
            Actualise_Frames()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the default handler for the customized set; the values shown from the default set
    ''' are not copied into it.
    ''' </summary>
    Private Sub optioncustomized_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionCustomized.CheckedChanged
        If eventSender.Checked Then
            If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
            If gen_defaut.Navigation.Flag_Initialization Then Exit Sub
            If optionCustomized.Checked = True Then
                Cuttings.Numerical_Type = "customized"
                CUT_Numerical = CType(CUT_Numerical_Customized.Clone(), CUT_Numerical_def)
                Actualise_Frames()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Sets the boundary flag in CUT_Numerical only, without calling Validate_Renamed. The change
    ''' reaches a stored set only at the next Validate_Renamed or Actualise_Format, and switching
    ''' the numerical type before then replaces CUT_Numerical and the change with it.
    ''' </summary>
    Private Sub OptionPressure_Exp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionPressure_Exp.CheckedChanged
        If eventSender.Checked Then
            If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
            If gen_defaut.Navigation.Flag_Initialization Then Exit Sub
            With CUT_Numerical
                If OptionPressure_Exp.Checked = True Then .Pressure_Boundary_Exp = True Else .Pressure_Boundary_Exp = False
            End With
        End If
    End Sub

    ''' <summary>
    ''' Each boundary button sets the flag from its own state, so whichever button becomes checked
    ''' decides the value.
    ''' </summary>
    Private Sub OptionPressure_calculated_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionPressure_Calculated.CheckedChanged
        If eventSender.Checked Then
            If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
            If gen_defaut.Navigation.Flag_Initialization Then Exit Sub
            With CUT_Numerical
                If OptionPressure_Calculated.Checked = True Then .Pressure_Boundary_Exp = False Else .Pressure_Boundary_Exp = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Each Validating handler rereads all fields through Validate_Renamed, not only its own. None
    ''' of them sets Cancel, so focus moves on even after a conversion error. The flag test skips
    ''' validation set off during a redraw.
    ''' </summary>
    Private Sub txtAccuracy_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAccuracy.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtConvergence_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtConvergence.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub txtCorey_Alpha_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCorey_Alpha.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtDeltaT_Ini_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDeltaT_Ini.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtDeltaT_Max_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDeltaT_Max.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtDeltaT_Min_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDeltaT_Min.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtK_Low_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtK_Low.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtK_Up_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtK_Up.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' MaxFunction and MaxIter are parsed with CInt, so a fractional entry is rounded half to even.
    ''' </summary>
    Private Sub txtMaxFunction_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtMaxFunction.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtMaxIter_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtMaxIter.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' NbFit is parsed with CDbl, so a fractional value is kept as typed.
    ''' </summary>
    Private Sub txtNbFit_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbFit.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' NbMaille is parsed with CInt, so 2.5 becomes 2.
    ''' </summary>
    Private Sub txtNbMaille_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbMaille.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' The value typed here is read in the unit currently shown in cboUnit_PressInit.
    ''' </summary>
    Private Sub txtPressInit_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPressInit.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtScaleFactor_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtScaleFactor.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtSg0_Low_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSg0_Low.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtSg0_Up_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSg0_Up.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtSgMin_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSgMin.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtVG_HorsCuttings_low_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtVG_HorsCuttings_low.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtVG_HorsCuttings_up_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtVG_HorsCuttings_up.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' TextChanged also fires when Actualise_Frames sets the combo's text, which the flag tests
    ''' skip. On a user change, the number in txtPressInit is kept and read in the new unit: 5 shown
    ''' in bar is stored, after the switch, as 5 times the new unit's factor and shown again as 5.
    ''' </summary>
    Private Sub cboUnit_PressInit_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_PressInit.TextChanged
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If gen_defaut.Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Validate_Renamed stores the unit now selected and reads the coefficients in it; the redraw
    ''' then shows them in that unit.
    ''' </summary>
    Private Sub cboUnit_Ressort_Volume_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Ressort_Volume.TextChanged
        'controle des unités
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If gen_defaut.Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' As with the volume combo, the shown coefficients and limit pressure keep their numbers and
    ''' are read again in the new pressure unit; a shown a1 of 20 with volume factor 2 is stored as
    ''' 2 * 20 / 10 = 4 under a pressure factor of 10, and as 0.4 after a switch to a factor of 100.
    ''' </summary>
    Private Sub cboUnit_Ressort_Pressure_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Ressort_Pressure.TextChanged
        'controle des unités
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If gen_defaut.Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' The reference text is copied as is, but the full Validate_Renamed still runs, so a bad
    ''' number in another field raises the error message here too.
    ''' </summary>
    Private Sub txtRessort_Ref_Data_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRessort_Ref_Data.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

#Region "Ressort"
    ''' <summary>
    ''' txtLimit_Volume is written only by Actualise_Frames, from the coefficients and the limit
    ''' pressure, so among the polynomial boxes only these seven handlers feed Validate_Renamed.
    ''' </summary>
    Private Sub txt_a0_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_a0.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txt_a1_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_a1.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txt_a2_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_a2.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txt_a3_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_a3.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txt_a4_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_a4.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txt_a5_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txt_a5.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' The limit pressure is typed in the unit of cboUnit_Ressort_Pressure and stored in SI; the
    ''' redraw then recomputes the limit volume from it.
    ''' </summary>
    Private Sub txtLimit_Pressure_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLimit_Pressure.Validating
        If gen_defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
#End Region

End Class
