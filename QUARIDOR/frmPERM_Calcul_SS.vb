' Edits and fits the steady-state permeability parameters (offset, K, beta, b) kept in the shared
' Permeability record. Validate_Renamed reads the controls into Permeability in SI units, and
' Actualise_Frames writes those values back, sets the checkboxes and stacks the optional frames.
' The Run button goes through PERM_SS_Calculate: validate, build the data vectors, check the
' sample and pressure data, then either use the least-squares solver here or the external fit when
' b is fitted. Navigation.Flag_ActualiseFrames and Flag_Initialization make the control event
' handlers return while the form is being filled in code, so writing to a control does not trigger
' validation again. FlagCallMoteur decides whether a validation also runs
' frmPERM_Home.PERM_Moteur.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmPERM_Calcul_SS
    Inherits System.Windows.Forms.Form

    Private Sub frmPERM_Calcul_SS_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData holds the modifier bits Shift (&H10000), Control (&H20000) and Alt (&H40000), so
        ' dividing by &H10000 turns them into 1, 2 and 4, and "And 7" keeps just those three.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' The pressed key and its modifiers are published through Navigation for other code to
        ' read while the key is held; KeyUp clears both to 0.
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmPERM_Calcul_SS_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmPERM_Calcul_SS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim controlArray() As Object

        ' While frames are being refreshed in code, the whole load is skipped, including the
        ' control-array setup below.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' Each InitArray result is copied into a form-level array so that later code can index the
        ' controls by number, as in txtTubing_Diameter(1) in Actualise_Format and the 1 To
        ' Tubing_Nb loops.
        controlArray = InitArray(Me, "_lblCalculationLiquid_", Nothing)
        ReDim lblCalculationLiquid(controlArray.Length - 1)
        Array.Copy(controlArray, lblCalculationLiquid, lblCalculationLiquid.Length)
        controlArray = InitArray(Me, "_lblTubing_", Nothing)
        ReDim lblTubing(controlArray.Length - 1)
        Array.Copy(controlArray, lblTubing, lblTubing.Length)
        controlArray = InitArray(Me, "_txtTubing_Diameter_", Nothing)
        ReDim txtTubing_Diameter(controlArray.Length - 1)
        Array.Copy(controlArray, txtTubing_Diameter, txtTubing_Diameter.Length)
        controlArray = InitArray(Me, "_txtTubing_Length_", Nothing)
        ReDim txtTubing_Length(controlArray.Length - 1)
        Array.Copy(controlArray, txtTubing_Length, txtTubing_Length.Length)

        UpdateFrameFont(Me)
        Me.KeyPreview = True
        ' The saved position is restored, defaulting to Left 135 and Top 0. The form is then
        ' pulled back if it would overflow the main window: with Main_Height 600 and a saved Top
        ' of 500, 500 + 166 > 600, so Top becomes 20.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_Calcul_SSLeft", 135))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_Calcul_SSTop", 0))
        Me.Width = 348
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66
        cmdrun.BackColor = Color_Calculate
        cmdAccept.BackColor = Color_Accept
        Navigation.Feuille_Visible(FORM_PERM_SS_CALCUL) = True
        Navigation.Feuille_Focus = FORM_PERM_SS_CALCUL
        Navigation.FlagCallMoteur = True
    End Sub

    Private Sub frmPERM_Calcul_SS_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Position is validated and saved only in the normal window state, so minimized or
        ' maximized coordinates are never stored; the visibility flag is cleared in every case.
        If Not Me.WindowState = FormWindowState.Minimized And Not Me.WindowState = FormWindowState.Maximized Then
            Validate_Renamed()
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_Calcul_SSLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_Calcul_SSTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(FORM_PERM_SS_CALCUL) = False
    End Sub

    Private Sub cboUnit_b_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_b.SelectedIndexChanged
        ' Same pattern as the other unit combos and fit checkboxes: each change goes straight into
        ' Permeability through Validate_Renamed, but not while Actualise_Frames or initialization
        ' is setting the control, which would recurse.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_Beta_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Beta.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_K_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_K.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_offset_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_offset.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_Tubing_Diameter_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Tubing_Diameter.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnit_Tubing_Length_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Tubing_Length.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub Checkb_fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkb_fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub checkbeta_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkbeta_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub checkDisplay_Re_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkDisplay_Re.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' Switching to a Reynolds x axis needs a porosity and a reference Reynolds value above
        ' 1e-30.
        If checkDisplay_Re.CheckState = 1 Then
            If Sample.Porosity_SI < 1.0E-30 Or GEN_Info.Ref_Reynolds_SI < 1.0E-30 Then
                MsgBox("error in Reynolds calculation: check porosity, density, etc.")
                ' Clearing the box raises this handler again with the box unchecked, and that
                ' nested call runs the restore branch of PERM_Display_Reynolds and the engine
                ' before this call exits.
                checkDisplay_Re.CheckState = System.Windows.Forms.CheckState.Unchecked
                Exit Sub
            End If
        End If
        PERM_Display_Reynolds()
        frmPERM_Home.PERM_Moteur()
    End Sub

    Private Sub checkInertia_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkInertia.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub checkK_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkK_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub checkKlinkenberg_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkKlinkenberg.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub checkoffset_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkoffset_Fit.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub CheckTemperature_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckTemperature.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub checkTubing_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkTubing.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
        With Permeability
            ' The current working values, after a fit, become the starting values, so the next
            ' Validate_Renamed (which resets the working values to the initial ones) starts from
            ' them instead of the old guesses.
            .K_Initial_SI = .K_SI
            .Offset_Initial_SI = .Offset_SI
            .beta_Initial_SI = .beta_SI
            .b_Initial_SI = .b_SI
        End With
        Actualise_Frames()
    End Sub

    Private Sub cmdrun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdrun.Click
        ' When the data points window is open, its contents are pushed into the shared data first,
        ' so the calculation uses the latest edits.
        If Navigation.Feuille_Visible(FORM_PERM_SS_DATAPOINTS) Then frmPERM_DataPoints_SS.Validate_Renamed()
        PERM_SS_Calculate()
    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Validate_Renamed()
    End Sub

    Private Sub txtb_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtb_Initial.Validating
        ' Cancel is read and written back unchanged, so validating a box never keeps the focus in
        ' it.
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtbeta_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtbeta_Initial.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtK_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtK_Initial.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtoffset_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtoffset_Initial.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' One handler serves all four tubing diameter boxes; the same holds for the length boxes
    ''' below. Any edit revalidates the whole form and recomputes Tubing_Poiseuille.
    ''' </summary>
    Private Sub txtTubing_Diameter_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtTubing_Diameter_1.Validating, _txtTubing_Diameter_2.Validating, _txtTubing_Diameter_3.Validating, _txtTubing_Diameter_4.Validating
        Dim Index As Short = GetIndex(eventSender)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub txtTubing_length_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtTubing_Length_1.Validating, _txtTubing_Length_2.Validating, _txtTubing_Length_3.Validating, _txtTubing_Length_4.Validating
        Dim Index As Short = GetIndex(eventSender)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Public Sub Actualise_Format()

        With Permeability
            ' Each text box keeps its display format string in AccessibleDescription. They are
            ' copied here into the *_F fields, which Actualise_Frames uses to format and write
            ' back. Box 1's format stands for every tubing row.
            .Ecart_F = txtEcart.AccessibleDescription
            .K_Initial_F = txtK_Initial.AccessibleDescription
            .K_Final_F = txtK_Final.AccessibleDescription
            .Offset_Initial_F = txtoffset_Initial.AccessibleDescription
            .Offset_Final_F = txtoffset_Final.AccessibleDescription
            .beta_Initial_F = txtbeta_Initial.AccessibleDescription
            .beta_Final_F = txtbeta_final.AccessibleDescription
            .Beta_Re_F = txtb.AccessibleDescription
            .b_Initial_F = txtb_Initial.AccessibleDescription
            .b_Final_F = txtb_final.AccessibleDescription
            .Tubing_Diameter_F = txtTubing_Diameter(1).AccessibleDescription
            .Tubing_Length_F = txtTubing_Length(1).AccessibleDescription
        End With

    End Sub

    Public Sub Actualise_Frames()
        Dim value As Double
        Dim counter As Integer
        Dim Top_Ref As Integer

        ' With Resume Next, a failing step (for example a unit that Factor_Unit rejects) is
        ' skipped and the refresh goes on, so the flag is still reset at the end.
        On Error Resume Next
        ' Makes every control event handler return early, so setting .Text and .CheckState below
        ' does not call Validate_Renamed.
        Navigation.Flag_ActualiseFrames = True

        With Permeability
            ' A VB True is -1, so multiplying by -1 gives 1 (Checked) for True and 0 (Unchecked)
            ' for False.
            checkTubing.CheckState = (.Tubing_Renamed) * -1
            frameTubing.Visible = .Tubing_Renamed

            checkInertia.CheckState = (.Inertia) * -1
            frameInertia.Visible = .Inertia

            checkKlinkenberg.CheckState = (.Klinkenberg) * -1
            frameKlinkenberg.Visible = .Klinkenberg

            If .Klinkenberg Then
                pictK.Visible = False
                pictK_Klinkenberg.Visible = True
            Else
                pictK.Visible = True
                pictK_Klinkenberg.Visible = False
            End If

            CheckTemperature.CheckState = (.Temperature) * -1

            'frame'style:
            Top_Ref = 232
            'draw of the frame
            If .Inertia Then
                ' The frames are stacked downward from y = 232, each visible one 8 pixels below
                ' the last. With only Inertia visible and 100 pixels high: the frame goes at 240,
                ' Top_Ref becomes 340, the buttons go at 348, and with 25-pixel buttons Top_Ref is
                ' 373 and the form is 415 high.
                frameInertia.Top = Top_Ref + 8
                Top_Ref = Top_Ref + frameInertia.Height + 8
            End If

            If .Klinkenberg Then      'frame'style:
                frameKlinkenberg.Top = Top_Ref + 8
                Top_Ref = Top_Ref + frameKlinkenberg.Height + 8
            End If

            If .Tubing_Renamed Then
                frameTubing.Top = Top_Ref + 8
                Top_Ref = Top_Ref + frameTubing.Height + 8
            End If

            cmdrun.Top = Top_Ref + 8
            cmdAccept.Top = Top_Ref + 8
            Top_Ref = Top_Ref + cmdAccept.Height + 8

            Me.Height = Top_Ref + 42

        End With

        ' Fluid types other than "liquid" and "gas" leave the pictures as they were.
        Select Case PermFluid.Type_Fluid
            Case "liquid"
                pictK_liquid.Visible = True
                pictK_Gas.Visible = False
                pictInertia_Liquid.Visible = True
                pictInertia_Gas.Visible = False

            Case "gas"
                pictK_liquid.Visible = False
                pictK_Gas.Visible = True
                pictInertia_Liquid.Visible = False
                pictInertia_Gas.Visible = True

        End Select

        With VAR_InfoGraph_XY(1)

            ' Mirrors graph 1's x unit; the handler fired by this change returns because
            ' Flag_ActualiseFrames is set.
            If .UnitX = "Reynolds" Then
                checkDisplay_Re.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                checkDisplay_Re.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If

        End With

        GEN_Combo_Unit(cboUnit_offset, "pressure")
        With Permeability
            ' Each empty unit gets a default before it is shown and used as a conversion factor,
            ' so the divisions below never look up an empty unit name.
            If .Offset_U = "" Then .Offset_U = "bar"
            cboUnit_offset.Text = .Offset_U

            GEN_Combo_Unit(cboUnit_K, "permeability")
            If .K_U = "" Then .K_U = "mdarcy"
            cboUnit_K.Text = .K_U

            GEN_Combo_Unit(cboUnit_Beta, "inverse_length")
            If .beta_U = "" Then .beta_U = "1/m"
            cboUnit_Beta.Text = .beta_U

            GEN_Combo_Unit(cboUnit_b, "pressure")
            If .b_U = "" Then .b_U = "bar"
            cboUnit_b.Text = .b_U

            GEN_Combo_Unit(cboUnit_Tubing_Diameter, "length")
            If .Tubing_Diameter_U = "" Then .Tubing_Diameter_U = "mm"
            cboUnit_Tubing_Diameter.Text = .Tubing_Diameter_U

            GEN_Combo_Unit(cboUnit_Tubing_Length, "length")
            If .Tubing_Length_U = "" Then .Tubing_Length_U = "mm"
            cboUnit_Tubing_Length.Text = .Tubing_Length_U


            checkoffset_Fit.CheckState = (.Offset_Fit) * -1

            checkK_Fit.CheckState = (.K_Fit) * -1    'sets permeability radio to the state of the command-button
            checkbeta_Fit.CheckState = (.beta_Fit) * -1
            Checkb_fit.CheckState = (.b_Fit) * -1

            txtEcart.Text = Format(.Ecart, .Ecart_F)
            txtEcart.AccessibleDescription = .Ecart_F

            ' Shown value = SI value / unit factor, the inverse of the multiplication in
            ' Validate_Renamed, so the SI values survive a round trip through the boxes.
            value = .Offset_Initial_SI / GEN_Units.Factor_Unit("pressure", .Offset_U)
            txtoffset_Initial.Text = Format(value, .Offset_Initial_F)
            txtoffset_Initial.AccessibleDescription = .Offset_Initial_F

            value = .K_Initial_SI / GEN_Units.Factor_Unit("permeability", .K_U)
            txtK_Initial.Text = Format(value, .K_Initial_F)
            txtK_Initial.AccessibleDescription = .K_Initial_F

            value = .beta_Initial_SI / GEN_Units.Factor_Unit("inverse_length", .beta_U)
            txtbeta_Initial.Text = Format(value, .beta_Initial_F)
            txtbeta_Initial.AccessibleDescription = .beta_Initial_F

            value = .b_Initial_SI / GEN_Units.Factor_Unit("pressure", .b_U)
            txtb_Initial.Text = Format(value, .b_Initial_F)
            txtb_Initial.AccessibleDescription = .b_Initial_F

            value = .Offset_Final_SI / GEN_Units.Factor_Unit("pressure", .Offset_U)
            txtoffset_Final.Text = Format(value, .Offset_Final_F)
            txtoffset_Final.AccessibleDescription = .Offset_Final_F

            value = .K_Final_SI / GEN_Units.Factor_Unit("permeability", .K_U)
            txtK_Final.Text = Format(value, .K_Final_F)
            txtK_Final.AccessibleDescription = .K_Final_F

            value = .beta_Final_SI / GEN_Units.Factor_Unit("inverse_length", .beta_U)
            txtbeta_final.Text = Format(value, .beta_Final_F)
            txtbeta_final.AccessibleDescription = .beta_Final_F

            value = .b_Final_SI / GEN_Units.Factor_Unit("pressure", .b_U)
            txtb_final.Text = Format(value, .b_Final_F)
            txtb_final.AccessibleDescription = .b_Final_F

            ' Beta_Re is shown as its SI value with no unit conversion.
            value = .Beta_Re_SI
            txtb.Text = Format(value, .Beta_Re_F)
            txtb.AccessibleDescription = .Beta_Re_F

            For counter = 1 To .Tubing_Nb
                value = .Tubing_Diameter_SI(counter) / GEN_Units.Factor_Unit("length", .Tubing_Diameter_U)
                txtTubing_Diameter(counter).Text = Format(value, .Tubing_Diameter_F)
                txtTubing_Diameter(counter).AccessibleDescription = .Tubing_Diameter_F

                value = .Tubing_Length_SI(counter) / GEN_Units.Factor_Unit("length", .Tubing_Length_U)
                txtTubing_Length(counter).Text = Format(value, .Tubing_Length_F)
                txtTubing_Length(counter).AccessibleDescription = .Tubing_Length_F
            Next

        End With

        Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' Switches the x axis of both XY graphs between Reynolds and the unit the user had before,
    ''' then redraws.
    ''' </summary>
    Private Sub PERM_Display_Reynolds()

        With VAR_InfoGraph_XY(1)

            'unit x of lab data
            If checkDisplay_Re.CheckState = 1 Then
                ' The previous unit is saved only if it is not already Reynolds; otherwise a
                ' second check would overwrite the saved unit with "Reynolds" and unchecking could
                ' not restore it.
                If .UnitX <> "Reynolds" Then .UnitX_Save = .UnitX
                .UnitX = "Reynolds"
            Else
                .UnitX = .UnitX_Save
            End If

            ' The factor is recomputed for whichever unit is now active, so the graph scales its x
            ' data to match.
            .UnitXFactor = GEN_Units.Factor_Unit(.UnitX_type, .UnitX)

        End With
        With VAR_InfoGraph_XY(2)

            'unit x of lab data
            If checkDisplay_Re.CheckState = 1 Then
                If .UnitX <> "Reynolds" Then .UnitX_Save = .UnitX
                .UnitX = "Reynolds"
            Else
                .UnitX = .UnitX_Save
            End If

            .UnitXFactor = GEN_Units.Factor_Unit(.UnitX_type, .UnitX)

        End With

        PERM_Lance_Graph_XY()
    End Sub

    Private Sub PERM_SS_Calculate()
        Dim msg As String
        Dim FlagSimultaneous As Boolean

        msg = ""

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Navigation.Modif = True
        ' The engine is held off during this validation because the calculation runs it itself at
        ' the end; otherwise it would run twice.
        Navigation.FlagCallMoteur = False
        Validate_Renamed()
        Navigation.FlagCallMoteur = True

        If Not Permeability.Validated Then

            msg = "experimental data have not been validated: open the data points window and validate the data"
            MsgBox(msg)

            ' Without validated data, the K and b results are zeroed and shown, so no stale fit
            ' stays on screen.
            Permeability.K_SI = 0
            Permeability.K_Final_SI = 0
            Permeability.K_Initial_SI = 0
            Permeability.b_SI = 0
            Permeability.b_Final_SI = 0
            Permeability.b_Initial_SI = 0
            Actualise_Frames()
            GoTo LabelQuit
        End If

        ' When b is fitted and the porosity is negative, the vectors are built with porosity 1,
        ' and the porosity is then set to 0, not back to its negative value.
        If Permeability.b_Fit And Sample.Porosity_SI < 0 Then
            Sample.Porosity_SI = 1
            FlagSimultaneous = True
        Else
            FlagSimultaneous = False
        End If

        frmPERM_Home.PERM_Calcul_vecteurs_SI()

        If FlagSimultaneous Then Sample.Porosity_SI = 0

        ' Also stores the reference viscosity and density that the linear fit reads; Flag_Succes
        ' is False unless every check passed.
        PERM_SS_Verif_Ref()
        If Navigation.Flag_Succes = False Then GoTo LabelQuit

        ' With b fixed, the model is linear in offset, 1/K and beta and is solved here; fitting b
        ' goes to the external routine.
        If Not Permeability.b_Fit Then
            PERM_SS_Fit_linear()
        Else
            PERM_Gestion_Fit.GEN_CalculFit_Permeability()
        End If

        PERM_Correlation_YvsY_XY()

        Cursor.Current = System.Windows.Forms.Cursors.Default
        frmPERM_Home.PERM_Moteur()

LabelQuit:

        Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub
    End Sub

    ''' <summary>
    ''' Least-squares fit of Y = offset + Kp*X1 + beta*X2 with Kp = 1/K, where X1 =
    ''' L*mu*XX/(A*(1+b/(Pmean+Patm))) and X2 = L*rho*XX²/(A²). Only the parameters whose Fit flag
    ''' is set are solved; the others keep their current values.
    ''' </summary>
    Private Sub PERM_SS_Fit_linear()

        Dim counter As Integer

        Dim Kp, offsetp, betap As Double

        Dim S_PQ, S_beta, S_offset, S_Y, S_1, S_beta_PQ, S_beta_Y, S_PQ_Y, S_PQ_1, S_beta_1, S_Y_1, S_PQ_2, S_beta_2 As Double

        Dim S, Sx, Sxx, Sy, Sxy, Syy, a, b, XX, YY, det, detx, dety As Double
        Dim msg As String
        Dim Nb_points As Integer
        Dim Nb_parameters As Integer

        Dim Sum_Num, Sum_Denom As Double

        'for temperature correction
        Dim rho_mean As Double
        Dim mu_mean As Double
        Dim Surface_inverse_Length As Double
        Dim Surface_Density As Double

        Dim Slope_Length As Double
        Dim Slope_Section As Double

        ' The sums below start at zero because VB initializes Double locals to 0.
        Dim P_Pq_abs, Pout_abs, Pin_abs, Patm_abs, Delta_P_abs, mean_P_abs As Double

        Dim Data_PQ() As Double
        Dim Data_Y() As Double

        msg = "error in calculating the parameters"

        On Error GoTo Labelerror

        With Permeability

            Nb_points = .Number_Of_Points

            Nb_parameters = 0
            ' One unknown per Fit flag, at most three. At least Nb_parameters + 1 points are
            ' needed, so two parameters need three points.
            If .beta_Fit = True Then Nb_parameters = Nb_parameters + 1
            If .Offset_Fit = True Then Nb_parameters = Nb_parameters + 1
            If .K_Fit = True Then Nb_parameters = Nb_parameters + 1

            If Nb_parameters = 0 Then GoTo LabelQuit

            If Nb_parameters > Nb_points - 1 Then
                msg = "error: not enough data points to determine the parameter(s)"
                GoTo LabelMsg
            End If

            If Nb_points = 0 Then
                msg = "error: not enough data points to determine the parameter(s)"
                GoTo LabelMsg
            End If

            Slope_Length = Sample.Length_SI
            Slope_Section = Sample.Section_SI

            ReDim Data_PQ(Nb_points)
            ReDim Data_Y(Nb_points)

            ' Liquid uses data set 1 and gas data set 2 of VAR_DataPoints; any other fluid type
            ' stops with a message.
            Select Case PermFluid.Type_Fluid
                Case "liquid"
                    Indice = 1

                Case "gas"
                    Indice = 2

                Case Else
                    msg = "error: the type of fluid, gas or liquid is not defined"
                    GoTo LabelMsg
            End Select

            For counter = 1 To Nb_points

                XX = VAR_DataPoints(Indice).Values_SI(1, counter)

                P_Pq_abs = .Data_PQ_SI(counter) - .Data_PQ_Offset_SI
                Pout_abs = .Data_Pout_SI(counter) - .Data_Pout_Offset_SI
                Pin_abs = .Data_Pin_SI(counter) - .Data_Pin_Offset_SI
                Patm_abs = .Data_Patm_SI(counter) - .Data_Patm_Offset_SI
                ' Pmean is the average of the inlet and outlet pressures after their offsets. For
                ' example, Pin 3e5 and Pout 1e5 give 2e5; with Patm 1e5 and b 1.5e5 the divisor is
                ' 1 + 1.5e5/3e5 = 1.5.
                mean_P_abs = 0.5 * (Pout_abs + Pin_abs)

                ' With temperature correction each point uses its own density and viscosity;
                ' otherwise it uses the reference values from PERM_SS_Verif_Ref.
                If .Temperature Then
                    rho_mean = .Calcul_Rho(counter)      'density
                    mu_mean = .Calcul_Mu(counter)      'viscosity
                Else
                    rho_mean = .Calcul_Rho_Ref      'density
                    mu_mean = .Calcul_Mu_Ref        'viscosity
                End If

                YY = VAR_DataPoints(Indice).Values_SI(2, counter)

                Surface_inverse_Length = Slope_Length * mu_mean * XX / (Slope_Section * (1 + .b_SI / (mean_P_abs + Patm_abs)))
                Surface_Density = Slope_Length * rho_mean * XX * XX / (Slope_Section * Slope_Section)

                Data_PQ(counter) = Surface_inverse_Length
                Data_Y(counter) = Surface_Density

                ' Normal-equation sums: S_PQ = ΣX1, S_beta = ΣX2, S_Y = ΣY, S_PQ_Y = ΣX1·Y,
                ' S_beta_Y = ΣX2·Y, S_beta_PQ = ΣX1·X2, S_PQ_1 = ΣX1², S_beta_1 = ΣX2².
                S_Y = S_Y + YY
                S_PQ = S_PQ + Surface_inverse_Length
                S_beta = S_beta + Surface_Density
                S_PQ_Y = S_PQ_Y + Surface_inverse_Length * YY
                S_beta_Y = S_beta_Y + Surface_Density * YY
                S_beta_PQ = S_beta_PQ + Surface_inverse_Length * Surface_Density
                S_PQ_1 = S_PQ_1 + Surface_inverse_Length * Surface_inverse_Length
                S_beta_1 = S_beta_1 + Surface_Density * Surface_Density

            Next counter

            ' The fit works on 1/K. A K at or below 1e-30 starts Kp at 1 so the division cannot
            ' fail.
            If .K_SI > 1.0E-30 Then
                Kp = 1 / .K_SI
            Else
                Kp = 1
            End If

            offsetp = .Offset_SI
            betap = .beta_SI

            Select Case Nb_parameters

                Case 0
                    GoTo LabelQuit

                Case 1
                    ' Exactly one flag is set here, and that parameter is solved from its own
                    ' normal equation with the other two held fixed.
                    If .Offset_Fit Then offsetp = (S_Y - Kp * S_PQ - betap * S_beta) / Nb_points
                    If .K_Fit Then Kp = (S_PQ_Y - offsetp * S_PQ - betap * S_beta_PQ) / S_PQ_1
                    If .beta_Fit Then betap = (S_beta_Y - offsetp * S_beta - Kp * S_beta_PQ) / S_beta_1

                Case 2
                    ' The parameter whose flag is clear stays fixed, and the 2×2 normal equations
                    ' for the other two are solved by Cramer's rule, the second unknown found by
                    ' back-substitution.
                    If Not .Offset_Fit Then
                        Kp = (S_beta_1 * S_PQ_Y - S_beta_PQ * S_beta_Y - offsetp * (S_PQ * S_beta_1 - S_beta_PQ * S_beta)) / (S_PQ_1 * S_beta_1 - S_beta_PQ * S_beta_PQ)
                        betap = (S_beta_Y - offsetp * S_beta - Kp * S_beta_PQ) / S_beta_1
                    End If
                    If Not .K_Fit Then
                        betap = (Nb_points * S_beta_Y - S_Y * S_beta + Kp * S_PQ * S_beta - Kp * Nb_points * S_beta_PQ) / (Nb_points * S_beta_1 - S_beta * S_beta)
                        offsetp = (S_Y - Kp * S_PQ - betap * S_beta) / Nb_points
                    End If
                    If Not .beta_Fit Then
                        Kp = (Nb_points * S_PQ_Y - S_PQ * S_Y + betap * (S_PQ * S_beta - Nb_points * S_beta_PQ)) / (Nb_points * S_PQ_1 - S_PQ * S_PQ)
                        offsetp = (S_Y - Kp * S_PQ - betap * S_beta) / Nb_points
                    End If

                Case 3
                    ' With a = N·ΣX1² − (ΣX1)², c = N·ΣX1X2 − ΣX1·ΣX2, d = N·ΣX2² − (ΣX2)², e =
                    ' N·ΣX1Y − ΣX1·ΣY and f = N·ΣX2Y − ΣX2·ΣY, det/detx works out to beta = (a·f −
                    ' c·e)/(a·d − c²). Kp = (e − beta·c)/a and the offset follow.
                    det = (S_PQ * S_Y - Nb_points * S_PQ_Y) * (S_PQ * S_beta - Nb_points * S_beta_PQ) - (S_beta * S_Y - Nb_points * S_beta_Y) * (S_PQ * S_PQ - Nb_points * S_PQ_1)
                    detx = (S_PQ * S_beta - Nb_points * S_beta_PQ) * (S_PQ * S_beta - Nb_points * S_beta_PQ) - (S_beta * S_beta - Nb_points * S_beta_1) * (S_PQ * S_PQ - Nb_points * S_PQ_1)
                    betap = det / detx
                    Kp = (Nb_points * S_PQ_Y - S_PQ * S_Y + betap * (S_PQ * S_beta - Nb_points * S_beta_PQ)) / (Nb_points * S_PQ_1 - S_PQ * S_PQ)
                    offsetp = (S_Y - Kp * S_PQ - betap * S_beta) / Nb_points    'pressure offset

            End Select

            ' If |Kp| is at or below 1e-30 nothing is stored and the error box is shown; the Final
            ' values are updated only on the LabelQuit path.
            If Math.Abs(Kp) > 1.0E-30 Then
                .K_SI = 1 / Kp
            Else
                msg = "error in calculation of K"
                GoTo Labelerror
            End If

            .Offset_SI = offsetp
            .beta_SI = betap

        End With 'permeability


' Also reached directly when no parameter is fitted, so the Final fields then simply take the
' current values.
LabelQuit:

        With Permeability
            .K_Final_SI = .K_SI
            .Offset_Final_SI = .Offset_SI
            .beta_Final_SI = .beta_SI

            ' Beta_Re = beta·K·porosity/√(reference K), which depends on Calcul_K_Ref being
            ' positive.
            .Beta_Re_SI = .beta_SI * .K_SI * Sample.Porosity_SI / Math.Sqrt(.Calcul_K_Ref)
        End With

        Exit Sub

LabelMsg:
        MsgBox(msg)
        Exit Sub

Labelerror:
        msg = "error in calculation, may be two identical points or non consistent data"
        MsgBox(msg)
        Exit Sub

    End Sub

    Private Sub PERM_SS_Verif_Ref()
        'Verify that sample parameters are correctly defined.

        Dim counter As Integer
        Dim Pout_abs, Patm_abs, Pin_abs, Pq_abs As Double
        Dim msg As String
        Dim Flag_Atm As Boolean

        ' Cleared first so that every jump to LabelError leaves the caller seeing a failure; it is
        ' set True only after all checks pass.
        Navigation.Flag_Succes = False

        With Permeability

            msg = "error: sample length is not defined"
            If Sample.Length_SI < 1.0E-30 Then GoTo LabelError

            msg = "error: sample section is not defined"
            If Sample.Section_SI < 1.0E-30 Then GoTo LabelError

            msg = "error: fluid viscosity is not defined"
            If PermFluid.Viscosity_SI < 1.0E-30 Then GoTo LabelError
            ' The reference viscosity and density stored here are the values the linear fit uses
            ' when temperature correction is off. The density is stored only when inertia is on.
            .Calcul_Mu_Ref = PermFluid.Viscosity_SI

            If .Inertia Then
                msg = "error: fluid density is necessary for Reynolds calculation"
                If PermFluid.Density_SI < 1.0E-30 Then GoTo LabelError
                .Calcul_Rho_Ref = PermFluid.Density_SI
            End If

            If Not .K_Fit Then
                msg = "error: permeability cannot be zero for direct simulation"
                If .K_Initial_SI < 1.0E-30 Then GoTo LabelError
            End If

            Flag_Atm = False

            If .Number_Of_Points <> 0 Then

                For counter = 1 To .Number_Of_Points
                    Pin_abs = .Data_Pin_SI(counter) - .Data_Pin_Offset_SI
                    ' A pressure above 1e90 after its offset is treated as an entry that was never
                    ' set, and the line number is reported.
                    If Pin_abs > 1.0E+90 Then
                        msg = "error: inlet pressure is not correctly defined in line " & CStr(counter) & " . For liquid, enter a constant pressure at inlet or outlet"
                        GoTo LabelError
                    End If
                    Pout_abs = .Data_Pout_SI(counter) - .Data_Pout_Offset_SI
                    If Pout_abs > 1.0E+90 Then
                        msg = "error: outlet pressure is not correctly defined in line " & CStr(counter) & " . For liquid, enter a constant pressure at inlet or outlet"
                        GoTo LabelError
                    End If
                    ' An outlet of exactly 100000 Pa, or for gas an outlet equal to Patm, suggests
                    ' absolute pressures were entered. It only raises a warning and does not fail
                    ' the check.
                    If Math.Abs(Pout_abs - 100000) < 0.0000000001 Then Flag_Atm = True
                Next counter


                If PermFluid.Type_Fluid = "gas" Then
                    'verify that values are correctly defined
                    For counter = 1 To .Number_Of_Points
                        Pq_abs = .Data_PQ_SI(counter) - .Data_PQ_Offset_SI
                        If Pq_abs > 1.0E+90 Then
                            msg = "error: Pq pressure is not correctly defined at line " & CStr(counter)
                            GoTo LabelError
                        End If
                        Patm_abs = .Data_Patm_SI(counter) - .Data_Patm_Offset_SI
                        If Patm_abs > 1.0E+90 Then
                            msg = "error: atmospheric pressure is not correctly defined " & CStr(counter)
                            GoTo LabelError
                        End If
                        Pout_abs = .Data_Pout_SI(counter) - .Data_Pout_Offset_SI
                        If Math.Abs(Pout_abs - Patm_abs) < 0.0000000001 Then Flag_Atm = True

                    Next counter
                End If

                If Flag_Atm Then
                    'position of the pressure origin
                    If .Display_Warning_Absolu Then
                        msg = "warning: outlet (and inlet) pressures are relative pressures. If outlet is at atmospheric pressure, the relative pressure is Pout=0. This message will not be displayed again"
                        MsgBox(msg)
                        ' The warning is turned off after the first display, so it appears once
                        ' until Display_Warning_Absolu is set again.
                        .Display_Warning_Absolu = False
                    End If
                End If

            End If

        End With

        Navigation.Flag_Succes = True

        Exit Sub

LabelError:
        MsgBox(msg)
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Copies every control into Permeability in SI units, resets the working values to the initial
    ''' ones, and, when FlagCallMoteur is set, runs the engine.
    ''' </summary>
    Public Sub Validate_Renamed()
        Dim value As Double
        Dim counter As Integer
        Dim FlagMemoChange As Boolean

        FlagMemoChange = False

        ' With Resume Next a box that fails to convert skips its statement. For the offset, value
        ' stays 0, so Offset_Initial_SI becomes 0; for K, beta, b and the tubing, the previous SI
        ' value is kept.
        On Error Resume Next

        Navigation.Modif = True

        With Permeability

            ' A CheckState converts to Boolean: Unchecked (0) is False, and Checked or
            ' Indeterminate is True.
            .Tubing_Renamed = checkTubing.CheckState
            .Inertia = checkInertia.CheckState
            .Klinkenberg = checkKlinkenberg.CheckState
            .Temperature = CheckTemperature.CheckState

            .Offset_U = cboUnit_offset.Text
            value = CType(txtoffset_Initial.Text, System.Double)
            .Offset_Initial_SI = value * GEN_Units.Factor_Unit("pressure", .Offset_U)
            .Offset_Fit = checkoffset_Fit.CheckState

            .K_U = cboUnit_K.Text
            .K_Initial_SI = CType(txtK_Initial.Text, System.Double) * GEN_Units.Factor_Unit("permeability", .K_U)
            .K_Fit = checkK_Fit.CheckState

            ' With inertia off, beta is forced to 0 and not fitted; the Klinkenberg block does the
            ' same for b.
            If .Inertia Then
                .beta_U = cboUnit_Beta.Text
                .beta_Initial_SI = CType(txtbeta_Initial.Text, System.Double) * GEN_Units.Factor_Unit("inverse_length", .beta_U)
                .beta_Fit = checkbeta_Fit.CheckState
            Else
                .beta_Initial_SI = 0
                .beta_Fit = False
            End If

            If .Klinkenberg Then
                .b_U = cboUnit_b.Text
                .b_Initial_SI = CType(txtb_Initial.Text, System.Double) * GEN_Units.Factor_Unit("pressure", .b_U)
                .b_Fit = Checkb_fit.CheckState
            Else
                .b_Initial_SI = 0
                .b_Fit = False
            End If

            ' Each validation throws away any previous fit result in the working values, which is
            ' why cmdAccept copies them into the initial values first.
            .Offset_SI = .Offset_Initial_SI
            .K_SI = .K_Initial_SI
            .beta_SI = .beta_Initial_SI
            .b_SI = .b_Initial_SI

            .Beta_Re_SI = System.Math.Sqrt(.Calcul_K_Ref) * Sample.Porosity_SI * .beta_SI

            ' A fixed parameter's final value equals its initial value. A fitted one reads 0 until
            ' a fit fills it.
            If Not .Offset_Fit Then
                .Offset_Final_SI = .Offset_Initial_SI
            Else
                .Offset_Final_SI = 0
            End If

            If Not .K_Fit Then
                .K_Final_SI = .K_Initial_SI
            Else
                .K_Final_SI = 0
            End If

            If Not .beta_Fit Then
                .beta_Final_SI = .beta_Initial_SI
            Else
                .beta_Final_SI = 0
            End If


            If Not .b_Fit Then
                .b_Final_SI = .b_Initial_SI
            Else
                .b_Final_SI = 0
            End If

            If .Tubing_Renamed Then
                .Tubing_Diameter_U = cboUnit_Tubing_Diameter.Text
                .Tubing_Length_U = cboUnit_Tubing_Length.Text

                .Tubing_Poiseuille = 0
                For counter = 1 To .Tubing_Nb
                    .Tubing_Diameter_SI(counter) = CType(txtTubing_Diameter(counter).Text, System.Double) * GEN_Units.Factor_Unit("length", .Tubing_Diameter_U)
                    .Tubing_Length_SI(counter) = CType(txtTubing_Length(counter).Text, System.Double) * GEN_Units.Factor_Unit("length", .Tubing_Length_U)

                    If .Tubing_Diameter_SI(counter) > 1.0E-10 Then
                        ' Tubes with diameters at or below 1e-10 are skipped to avoid dividing by
                        ' zero. The rest add L/D⁴ in series.
                        .Tubing_Poiseuille = .Tubing_Poiseuille + .Tubing_Length_SI(counter) / .Tubing_Diameter_SI(counter) ^ 4
                    End If
                Next


                ' Hagen–Poiseuille: resistance = 128·mu·Σ(L/D⁴)/π. For one tube of 1 mm and 1 m
                ' with mu = 1e-3, L/D⁴ = 1e12, giving about 4.07e10.
                .Tubing_Poiseuille = 128 * .Tubing_Poiseuille * PermFluid.Viscosity_SI / 3.14159265358979
            End If

            Actualise_Format()

            Navigation.Feuille_Focus = FORM_PERM_SS_CALCUL
            If Navigation.FlagCallMoteur Then
                ' The flag is held during the engine run so that controls it updates do not call
                ' Validate_Renamed again.
                Navigation.Flag_ActualiseFrames = True
                frmPERM_Home.PERM_Moteur()
                Navigation.Flag_ActualiseFrames = False
            End If

        End With
    End Sub
End Class
