' Provides the window for editing the PDOS simulation settings. These are held in the shared PDOS,
' PDOS_Numerical and Simul_Output structures in SI units and shown here in the units the user
' picks. Actualise_Frames fills the controls from that data. User edits raise change, Validating
' or Leave events that call Validate_Renamed. It reads every control back into SI, derives the
' dependent values, then calls Actualise_Format and Actualise_Frames so the display matches what
' was stored. Navigation.Flag_ActualiseFrames stays set while the controls are refilled so the
' change events raised by that refill do not call Validate_Renamed again. Pressures are shown
' relative to the atmospheric pressure and stored as absolute values. Option Compare Text makes
' every string match here, such as geometry names or the initial-pressure source, ignore case.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Friend Class frmPDOS_Parameters
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Copy of the auto time-step checkbox, set and read only inside Validate_Renamed.
    ''' </summary>
    Dim PDOS_Auto_Dt As Boolean

    ''' <summary>
    ''' Filled in Load from the form's controls whose names contain "_LblOptmParamBorne_", in the
    ''' order InitArray returns them.
    ''' </summary>
    Public LblOptmParamBorne() As Label
    ''' <summary>
    ''' Records the key and modifiers while a key is held, so FormClosing can tell how the window
    ''' was closed. KeyPreview, set in Load, lets the form see keys before its controls do.
    ''' </summary>
    Private Sub frmPDOS_Parameters_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier bits in KeyData start at &H10000, so the integer division leaves Shift=1,
        ' Control=2 and Alt=4, combined. Holding only Control gives 2.
        Dim Shift As Short = CShort((eventArgs.KeyData \ &H10000) And 7)
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift
    End Sub
    ''' <summary>
    ''' Clears both flags on release so a later close is not taken as a modified close.
    ''' </summary>
    Private Sub frmPDOS_Parameters_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
    ''' <summary>
    ''' Builds the label array, restores the saved position and marks the window as shown in
    ''' Navigation's table of visible forms.
    ''' </summary>
    Private Sub frmPDOS_Parameters_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
        Dim ctlArray() As Object
        ctlArray = InitArray(Me, "_LblOptmParamBorne_", Nothing)
        ReDim LblOptmParamBorne(ctlArray.Length - 1)
        System.Array.Copy(ctlArray, LblOptmParamBorne, LblOptmParamBorne.Length)
        ' Positions saved by FormClosed are read back. When nothing has been saved, the default
        ' "0" puts the window at the top-left corner.
        Me.Left = System.Math.Round(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PDOS_ParametersLeft", "0")))
        Me.Top = System.Math.Round(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PDOS_ParametersTop", "0")))
        Me.Width = 272
        Me.Height = 669
        ' Pulls the window back if its saved position lies too far down the main window. For
        ' example, with Main_Height 800 and a saved Top of 700, 700 + 166.7 exceeds 800, so Top
        ' becomes 20. The Left check below works the same way with 1000/15, about 66.7.
        If Me.Top + 2500 / 15 > GEN_Info.Main_Height Then
            Me.Top = 20
        End If
        If Me.Left + 1000 / 15 > GEN_Info.Main_Width Then
            Me.Left = 67
        End If
        UpdateFrameFont(Me)
        Navigation.Feuille_Visible(FORM_PERM_PDOS_PARAMETERS) = True
    End Sub
    ''' <summary>
    ''' Only a user close is handled. The form is marked hidden, and if Control alone was held
    ''' (Flag_KeyShift 2, from KeyDown's encoding) GEN_Nettoyage_Ecran_Perm is also called. The flag
    ''' is then cleared either way.
    ''' </summary>
    Private Sub frmPDOS_Parameters_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            Navigation.Feuille_Visible(FORM_PERM_PDOS_PARAMETERS) = False
            
            Select Case Navigation.Flag_KeyShift

                Case 2
                    GEN_Nettoyage_Ecran_Perm()
                    Navigation.Flag_KeyShift = 0
                Case Else
                    Navigation.Flag_KeyShift = 0


            End Select
            ' Cancel is written back unchanged, so the close is never stopped here.
            eventArgs.Cancel = Cancel
            Exit Sub
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Commits the controls one last time before the window goes away. The position is saved only
    ''' in the normal state, because minimized or maximized coordinates would restore the window off
    ''' its usual place.
    ''' </summary>
    Private Sub frmPDOS_Parameters_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Validate_Renamed()
        If WindowState <> FormWindowState.Minimized And WindowState <> FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PDOS_ParametersLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PDOS_ParametersTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(FORM_PERM_PDOS_PARAMETERS) = False
    End Sub

    Private Sub cboPressure_InitFrom_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPressure_InitFrom.SelectedIndexChanged
        ' The guard flags keep programmatic changes made during initialisation or by
        ' Actualise_Frames from storing half-filled values. The Validating handlers below check
        ' only Flag_ActualiseFrames, but the theoretical pressure units' ones (validated as the window shows) both.
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' A unit change is committed at once. Validate_Renamed reads the number still in the text box
    ''' with the new unit's factor, so the displayed number stays and the stored SI value changes.
    ''' The same holds for the density, bound, atmospheric and initial pressure unit boxes.
    ''' </summary>
    Private Sub cboUnit_Duration_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Duration.TextChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnit_FillingDensity_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_FillingDensity.TextChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnit_Optim_Borne_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Optim_Borne.TextChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Validate_Renamed stores only the unit for the theoretical pressures, never the text. After
    ''' this runs, Actualise_Frames divides the unchanged SI value by the new unit's factor, so the
    ''' same pressure is shown in the new unit. This is unlike the other unit boxes.
    ''' </summary>
    Private Sub cboUnit_P_Eq_Theo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboUnit_P_Eq_Theo.Validating
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnit_P_Init_Theo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboUnit_P_Init_Theo.Validating
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnit_Patm_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Patm.TextChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnit_Pressure_Init_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Pressure_Init.TextChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Toggling automatic time steps switches Validate_Renamed between computing the time-step
    ''' limits and reading them from the two text boxes.
    ''' </summary>
    Private Sub CheckAutoDt_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAutoDt.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub CheckDuration_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckDuration.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub checkLogScale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLogScale.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub checkLogScale_reverse_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChecklogScale_reverse.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub CheckOptim_Borne_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckOptim_Borne.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub CheckPtheoOnGraph_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPtheoOnGraph.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub CheckShowPdosSimCurve_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckShowPdosSimCurve.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Unlike the combo and checkbox handlers, this and the text box handlers below ignore
    ''' Flag_Initialization and check only the refill guard.
    ''' </summary>
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtBase_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBase.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtDuration_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDuration.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtFillling_density_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFillling_density.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtNbmaille_r_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbmaille_r.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtNbmaille_y_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbmaille_y.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtNbmaille_z_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbmaille_z.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtNbSimPts_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbSimPts.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Uses Leave rather than Validating, so the value is committed whenever focus moves away.
    ''' </summary>
    Private Sub txtOptimParamBorne_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOptimParamBorne.Leave
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPatm_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPatm.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPDOS_dtmax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPDOS_dtmax.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPDOS_dtmin_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPDOS_dtmin.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPDOS_Opt_Borne_Max_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPDOS_Opt_Borne_Max.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPDOS_Opt_Borne_Min_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPDOS_Opt_Borne_Min.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPDOS_precision_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPDOS_precision.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtPressure_Init_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPressure_Init.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub


    ''' <summary>
    ''' Each text box's AccessibleDescription holds the format string used to display it.
    ''' Actualise_Frames writes the formats there and this copies them back into the data. A format
    ''' held by a control therefore survives the next refill.
    ''' </summary>
    Public Sub Actualise_Format()

        With PDOS_Numerical
            .NbMaille_r_F = txtNbmaille_r.AccessibleDescription
            .NbMaille_z_F = txtNbmaille_z.AccessibleDescription
            .Precision_F = txtPDOS_precision.AccessibleDescription
        End With

        With PDOS
            .Pressure_Init_F = txtPressure_Init.AccessibleDescription
            .Duration_F = txtDuration.AccessibleDescription
            .Borne_Cout_F(1) = txtPDOS_Opt_Borne_Min.AccessibleDescription
            .Borne_Cout_F(2) = txtPDOS_Opt_Borne_Max.AccessibleDescription
            .Cell_Density_Filling_F = txtFillling_density.AccessibleDescription
            .Manip_P_Atm_F = txtPatm.AccessibleDescription
            .P_Eq_Theo_F = txtP_Eq_Theo.AccessibleDescription
            .P_Init_Theo_F = txtP_Init_Theo.AccessibleDescription
        End With

        With PDOS_Numerical
            .DeltaT_Min_F = txtPDOS_dtmin.AccessibleDescription
            .DeltaT_Max_F = txtPDOS_dtmax.AccessibleDescription
            .Precision_F = txtPDOS_precision.AccessibleDescription
        End With

    End Sub
    ''' <summary>
    ''' Fills every control from the stored data. The guard flag is raised first because setting
    ''' Text, CheckState or SelectedIndex fires the handlers above. On Error Resume Next skips any
    ''' failing line and carries on, so the flag is always cleared at the end.
    ''' </summary>
    Public Sub Actualise_Frames()
        Dim value As Double
        On Error Resume Next
        Navigation.Flag_ActualiseFrames = True

        Actualise_NbMaille()

        ' VB's True is -1, so negating CInt gives 1 (Checked) for True and 0 (Unchecked) for
        ' False. The same idiom is used for every checkbox below.
        CheckPtheoOnGraph.CheckState = -CInt(Navigation.Flag_PDOS_PtheoOnGraph)
        With PDOS_Numerical
            txtPDOS_dtmin.Text = Format(.DeltaT_Min, .DeltaT_Min_F)
            txtPDOS_dtmin.AccessibleDescription = .DeltaT_Min_F
            txtPDOS_dtmax.Text = Format(.DeltaT_Max, .DeltaT_Max_F)
            txtPDOS_dtmax.AccessibleDescription = .DeltaT_Max_F
            txtPDOS_precision.Text = Format(.Precision, .Precision_F)
            txtPDOS_precision.AccessibleDescription = .Precision_F
            CheckDuration.CheckState = -CInt(.DurationFromData)
            ' The list is rebuilt on each refill. A stored source matching neither of the first
            ' two entries, including an empty one, selects "Provided".
            cboPressure_InitFrom.Items.Clear()
            cboPressure_InitFrom.Items.Add("From Data")
            cboPressure_InitFrom.Items.Add("Theoritical value")
            cboPressure_InitFrom.Items.Add("Provided")
            Select Case .Pressure_InitFrom
                Case Is = "From Data"
                    cboPressure_InitFrom.SelectedIndex = 0
                Case Is = "Theoritical value"
                    cboPressure_InitFrom.SelectedIndex = 1
                Case Else
                    cboPressure_InitFrom.SelectedIndex = 2
            End Select

            CheckShowPdosSimCurve.CheckState = -CInt(.Flag_ShowSimCurve)
            txtNbSimPts.Text = Format(.NbPoints_Sim, .NbPoints_Sim_F)
        End With

        With PDOS
            CheckOptim_Borne.CheckState = -CInt(.Borne_Cout_Active)
            GEN_Combo_Unit(cboUnit_FillingDensity, "density")
            ' A blank unit is given a default and written back into the data, so Validate_Renamed
            ' later reads a real unit from the combo. The other unit defaults below do the same.
            If .Cell_Density_Filling_U = "" Then .Cell_Density_Filling_U = "g/cm3"
            cboUnit_FillingDensity.Text = .Cell_Density_Filling_U
            ' The display value is the stored SI value divided by the unit factor, the inverse of
            ' the multiplication in Validate_Renamed.
            value = .Cell_Density_Filling_SI / Factor_Unit("density", .Cell_Density_Filling_U)
            txtFillling_density.Text = Format(value, .Cell_Density_Filling_F)
            txtFillling_density.AccessibleDescription = .Cell_Density_Filling_F
            GEN_Combo_Unit(cboUnit_Duration, "time")
            If .Duration_U = "" Then .Duration_U = "s"
            cboUnit_Duration.Text = .Duration_U

            GEN_Combo_Unit(cboUnit_Pressure_Init, "pressure")
            If .Pressure_Init_U = "" Then .Pressure_Init_U = "bar"
            cboUnit_Pressure_Init.Text = .Pressure_Init_U
            GEN_Combo_Unit(cboUnit_Optim_Borne, "time")
            If .Borne_Cout_U = "" Then .Borne_Cout_U = "s"
            cboUnit_Optim_Borne.Text = .Borne_Cout_U
            value = .Duration_SI / Factor_Unit("time", .Duration_U)
            txtDuration.Text = Format(value, .Duration_F)
            txtDuration.AccessibleDescription = .Duration_F
            ' Pressures are stored absolute but shown relative to atmospheric. For example, an SI
            ' value of 300000 with atmospheric 100000 and a factor of 100000 shows 2. The two
            ' theoretical pressures below are shown the same way.
            value = (.Pressure_Init_SI - .Manip_P_Atm_SI) / Factor_Unit("pressure", .Pressure_Init_U)
            txtPressure_Init.Text = Format(value, .Pressure_Init_F)
            txtPressure_Init.AccessibleDescription = .Pressure_Init_F
            value = .Borne_Cout_SI(1) / Factor_Unit("time", .Borne_Cout_U)
            txtPDOS_Opt_Borne_Min.Text = Format(value, .Borne_Cout_F(1))
            txtPDOS_Opt_Borne_Min.AccessibleDescription = .Borne_Cout_F(1)
            value = .Borne_Cout_SI(2) / Factor_Unit("time", .Borne_Cout_U)
            txtPDOS_Opt_Borne_Max.Text = Format(value, .Borne_Cout_F(2))
            txtPDOS_Opt_Borne_Max.AccessibleDescription = .Borne_Cout_F(2)
            txtOptimParamBorne.Text = Format(.Param_Limit, .Param_Limit_F)
            txtOptimParamBorne.AccessibleDescription = .Param_Limit_F
            GEN_Combo_Unit(cboUnit_Patm, "pressure")
            If .Manip_P_Atm_U = "" Then .Manip_P_Atm_U = "bar"
            cboUnit_Patm.Text = .Manip_P_Atm_U
            value = .Manip_P_Atm_SI / Factor_Unit("pressure", .Manip_P_Atm_U)
            txtPatm.Text = Format(value, .Manip_P_Atm_F)
            txtPatm.AccessibleDescription = .Manip_P_Atm_F
            GEN_Combo_Unit(cboUnit_P_Eq_Theo, "pressure")
            If .P_Eq_Theo_U = "" Then .P_Eq_Theo_U = "bar"
            cboUnit_P_Eq_Theo.Text = .P_Eq_Theo_U
            value = (.P_Eq_Theo_SI - .Manip_P_Atm_SI) / Factor_Unit("pressure", .P_Eq_Theo_U)
            txtP_Eq_Theo.Text = Format(value, .P_Eq_Theo_F)
            txtP_Eq_Theo.AccessibleDescription = .P_Eq_Theo_F
            GEN_Combo_Unit(cboUnit_P_Init_Theo, "pressure")
            If .P_Init_Theo_U = "" Then .P_Init_Theo_U = "bar"
            cboUnit_P_Init_Theo.Text = .P_Init_Theo_U
            value = (.P_Init_Theo_SI - .Manip_P_Atm_SI) / Factor_Unit("pressure", .P_Init_Theo_U)
            txtP_Init_Theo.Text = Format(value, .P_Init_Theo_F)
            txtP_Init_Theo.AccessibleDescription = .P_Init_Theo_F
        End With

        ' When the first XY graph is shown, the home form is asked to redraw the theoretical
        ' pressure, since its on-graph flag or values may have changed.
        If VAR_DisplayGraph_XY(1).Visible Then frmPDOS_Home.Active_P_Theo_On_Graph()


        With Simul_Output
            checkLogScale.CheckState = -CInt(.LogScale)
            ' A log base not above 1.0001 is replaced by 2 and stored. This is the same limit
            ' Validate_Renamed enforces.
            If .Base < 1.0001 Then .Base = 2
            txtBase.Text = Format(.Base, "0.00##############")
            ChecklogScale_reverse.CheckState = -CInt(.Logscale_Reverse)
        End With
        Navigation.Flag_ActualiseFrames = False
    End Sub
    ''' <summary>
    ''' Shows only the mesh-count boxes that the sample geometry uses and relabels them. For a
    ''' geometry not listed, visibility and text stay as they were.
    ''' </summary>
    Public Sub Actualise_NbMaille()

        If Sample.Geometrie = "spherical" Then
            txtNbmaille_z.Visible = False
            LblNbmaille_z.Visible = False
            txtNbmaille_y.Visible = False
            LblNbmaille_y.Visible = False
            txtNbmaille_r.Visible = True
            LblNbmaille_r.Visible = True
            LblNbmaille_r.Text = "radial"
            txtNbmaille_r.Text = Format(PDOS_Numerical.NbMaille_r, PDOS_Numerical.NbMaille_r_F)
            LblNbMailleRecommended.Text = ""

        ElseIf Sample.Geometrie = "cylindrical_inf" Then
            txtNbmaille_z.Visible = False
            LblNbmaille_z.Visible = False
            txtNbmaille_y.Visible = False
            LblNbmaille_y.Visible = False
            txtNbmaille_r.Visible = True
            LblNbmaille_r.Visible = True
            LblNbmaille_r.Text = "radial"
            txtNbmaille_r.Text = Format(PDOS_Numerical.NbMaille_r, PDOS_Numerical.NbMaille_r_F)
            LblNbMailleRecommended.Text = ""

        ElseIf Sample.Geometrie = "cylindrical" Then
            txtNbmaille_z.Visible = True
            txtNbmaille_z.Enabled = True
            LblNbmaille_z.Visible = True
            LblNbmaille_z.Text = "axial"
            txtNbmaille_z.Text = Format(PDOS_Numerical.NbMaille_z, PDOS_Numerical.NbMaille_z_F)
            txtNbmaille_y.Visible = False
            LblNbmaille_y.Visible = False
            txtNbmaille_r.Visible = True
            LblNbmaille_r.Visible = True
            LblNbmaille_r.Text = "radial"
            txtNbmaille_r.Text = Format(PDOS_Numerical.NbMaille_r, PDOS_Numerical.NbMaille_r_F)
            LblNbMailleRecommended.Text = "Default Nz~(Lz/R)*Nr"

        ElseIf Sample.Geometrie = "OneDimentional" Then
            txtNbmaille_z.Visible = True
            txtNbmaille_z.Enabled = True
            LblNbmaille_z.Visible = True
            LblNbmaille_z.Text = "axial"
            txtNbmaille_z.Text = Format(PDOS_Numerical.NbMaille_z, PDOS_Numerical.NbMaille_z_F)

            txtNbmaille_y.Visible = False
            LblNbmaille_y.Visible = False
            txtNbmaille_r.Visible = False
            LblNbmaille_r.Visible = False
            LblNbMailleRecommended.Text = ""

        ElseIf Sample.Geometrie = "rectangular" Then
            txtNbmaille_z.Visible = True
            txtNbmaille_z.Enabled = True
            LblNbmaille_z.Visible = True
            LblNbmaille_z.Text = "Nz/2"
            ' In rectangular geometry the boxes show half counts, truncated by Int, and
            ' Validate_Renamed doubles them back. A stored 21 shows as 10 and returns as 20, so
            ' rectangular counts become even after a round trip. The x count uses the r box.
            txtNbmaille_z.Text = Format(Int(PDOS_Numerical.NbMaille_z / 2), PDOS_Numerical.NbMaille_z_F)
            txtNbmaille_y.Visible = True
            txtNbmaille_y.Enabled = True
            LblNbmaille_y.Visible = True
            LblNbmaille_y.Text = "Ny/2"
            txtNbmaille_y.Text = Format(Int(PDOS_Numerical.NbMaille_y / 2), PDOS_Numerical.NbMaille_y_F)
            txtNbmaille_r.Visible = True
            txtNbmaille_r.Enabled = True
            LblNbmaille_r.Visible = True
            LblNbmaille_r.Text = "Nx/2"
            txtNbmaille_r.Text = Format(Int(PDOS_Numerical.NbMaille_r / 2), PDOS_Numerical.NbMaille_r_F)
            LblNbMailleRecommended.Text = "Default Ny~(Ly/Lx)*Nx, Nz~(Lz/Lx)*Nx"


        End If

    End Sub
    ''' <summary>
    ''' Reads every control into the data in SI units, derives the dependent settings, then
    ''' refreshes the window. Under On Error Resume Next, a text that CDbl or CInt cannot convert
    ''' skips the whole assignment, so that field keeps its previous value.
    ''' </summary>
    Public Sub Validate_Renamed()
        Dim errorAdim As String
        Dim value, prev As Double
        errorAdim = ""
        On Error Resume Next
        Navigation.Modif = True

        With PDOS
            ' The home form is revalidated only when the filling density actually changed, by
            ' comparing against the value before the read.
            prev = .Cell_Density_Filling_SI
            .Cell_Density_Filling_U = cboUnit_FillingDensity.Text
            .Cell_Density_Filling_SI = CDbl(txtFillling_density.Text) * Factor_Unit("density", .Cell_Density_Filling_U)
            If Abs(prev - .Cell_Density_Filling_SI) <> 0 Then frmPDOS_Home.Validate_Renamed()
            Navigation.Flag_PDOS_PtheoOnGraph = CBool(CheckPtheoOnGraph.CheckState)
            .Borne_Cout_Active = CBool(CheckOptim_Borne.CheckState)
            .Borne_Cout_U = cboUnit_Optim_Borne.Text
            ' With bounds active, they come from the text boxes. Otherwise, when data is loaded,
            ' they are the first and last entries of row 1 of the first data set and the bound
            ' boxes are locked. With no data, the bounds keep their old values.
            If .Borne_Cout_Active Then
                txtPDOS_Opt_Borne_Min.Enabled = True
                txtPDOS_Opt_Borne_Max.Enabled = True
                cboUnit_Optim_Borne.Enabled = True
                .Borne_Cout_SI(1) = CDbl(txtPDOS_Opt_Borne_Min.Text) * Factor_Unit("time", .Borne_Cout_U)
                .Borne_Cout_SI(2) = CDbl(txtPDOS_Opt_Borne_Max.Text) * Factor_Unit("time", .Borne_Cout_U)
            Else
                If VAR_EditPoints(1).NbPoints Then
                    txtPDOS_Opt_Borne_Min.Enabled = False
                    txtPDOS_Opt_Borne_Max.Enabled = False
                    cboUnit_Optim_Borne.Enabled = False
                    .Borne_Cout_SI(1) = VAR_EditPoints(1).Values_SI(1, 1)
                    .Borne_Cout_SI(2) = VAR_EditPoints(1).Values_SI(1, VAR_EditPoints(1).NbPoints)
                End If
            End If
            .Param_Limit = CDbl(txtOptimParamBorne.Text)
            ' Any limit of 1 or less is rejected with a message and reset to 10. The closing
            ' refill then shows 10 in the box.
            If .Param_Limit <= 1 Then
                MsgBox("must be > 1")
                .Param_Limit = 10
            End If

            ' Atmospheric pressure must be stored before the initial pressure further down,
            ' because both the data and the provided cases add it.
            .Manip_P_Atm_U = cboUnit_Patm.Text
            .Manip_P_Atm_SI = CDbl(txtPatm.Text) * Factor_Unit("pressure", .Manip_P_Atm_U)

            ' Only the units of the theoretical pressures are taken. Their values are never read
            ' from the text boxes here.
            .P_Eq_Theo_U = cboUnit_P_Eq_Theo.Text
            .P_Init_Theo_U = cboUnit_P_Init_Theo.Text

        End With



        With PDOS_Numerical
            Select Case Sample.Geometrie
                Case Is = "spherical"
                    .NbMaille_r = CInt(txtNbmaille_r.Text)

                Case Is = "cylindrical"
                    .NbMaille_r = CInt(txtNbmaille_r.Text)
                    .NbMaille_z = CInt(txtNbmaille_z.Text)

                Case Is = "OneDimentional"
                    .NbMaille_z = CInt(txtNbmaille_z.Text)

                Case Is = "cylindrical_inf"
                    .NbMaille_r = CInt(txtNbmaille_r.Text)

                Case Is = "rectangular"
                    ' The rectangular boxes hold half counts, so each is doubled. An entry of 10
                    ' stores 20.
                    .NbMaille_r = 2 * CInt(txtNbmaille_r.Text)
                    .NbMaille_y = 2 * CInt(txtNbmaille_y.Text)
                    .NbMaille_z = 2 * CInt(txtNbmaille_z.Text)


            End Select

            ' Called after the counts are stored so it works on the new values.
            Call PDOS_NbMailles_Proportion()

            .DurationFromData = CBool(CheckDuration.CheckState)
            .Pressure_InitFrom = cboPressure_InitFrom.Text
' Target of the retry below. If PDOS_Adim reports that no length is defined, automatic mode is
' unchecked and the block runs again, now taking the manual branch that reads both time-step
' boxes. Unchecking also raises CheckStateChanged while the refill guard is down.
checkDt:
            PDOS_Auto_Dt = CBool(CheckAutoDt.CheckState)
            If PDOS_Auto_Dt Then
                txtPDOS_dtmin.Enabled = False
                txtPDOS_dtmax.Enabled = False
                Call PDOS_Adim(errorAdim)
                If errorAdim = "error: length is not defined" Then
                    CheckAutoDt.CheckState = System.Windows.Forms.CheckState.Unchecked
                    GoTo checkDt
                Else
                    Call PDOS_Gestion_DrDyDz()
                    Call PDOS_Calcul_Dt_Critique(.DeltaT_Max)
                    ' In automatic mode the minimum time step is fixed at 1e-15 and the boxes are
                    ' disabled.
                    .DeltaT_Min = 0.000000000000001
                End If
            Else
                txtPDOS_dtmin.Enabled = True
                txtPDOS_dtmax.Enabled = True
                .DeltaT_Min = CDbl(txtPDOS_dtmin.Text)
                .DeltaT_Max = CDbl(txtPDOS_dtmax.Text)
            End If
            .Precision = CDbl(txtPDOS_precision.Text)
            .Flag_ShowSimCurve = CBool(CheckShowPdosSimCurve.CheckState)
            .NbPoints_Sim = CInt(txtNbSimPts.Text)


            ' When the duration comes from data, it is the last entry of row 1 of the first data
            ' set. Without data the method returns here, so the remaining settings are not read
            ' and the window is not refreshed.
            If .DurationFromData Then
                If VAR_EditPoints(1).NbPoints Then
                    PDOS.Duration_SI = VAR_EditPoints(1).Values_SI(1, VAR_EditPoints(1).NbPoints)
                Else
                    MsgBox("Duration from data: Please load data")
                    Exit Sub
                End If
                txtDuration.Enabled = False
                cboUnit_Duration.Enabled = False
            Else
                txtDuration.Enabled = True
                cboUnit_Duration.Enabled = True
                PDOS.Duration_U = cboUnit_Duration.Text
                PDOS.Duration_SI = CDbl(txtDuration.Text) * Factor_Unit("time", PDOS.Duration_U)
            End If

            ' The upper cost bound never exceeds the duration. A bound of 500 s with a 300 s
            ' duration becomes 300 s.
            If PDOS.Borne_Cout_SI(2) > PDOS.Duration_SI Then PDOS.Borne_Cout_SI(2) = PDOS.Duration_SI

            ' The initial pressure source is chosen by the combo text. For "From Data", the first
            ' point of row 2 is a relative value, so atmospheric is added. For "Theoritical
            ' value", the stored absolute theoretical pressure is copied. In any other case the
            ' typed relative value is converted and atmospheric added. For example, 2 with a
            ' factor of 100000 and atmospheric 100000 gives 300000.
            Select Case .Pressure_InitFrom
                 Case Is = "From Data"
                    If VAR_EditPoints(1).NbPoints Then
                        PDOS.Pressure_Init_SI = VAR_EditPoints(1).Values_SI(2, 1) + PDOS.Manip_P_Atm_SI
                    Else
                        MsgBox("Init pressure from data: Please load data")
                        Exit Sub
                    End If
                    txtPressure_Init.Enabled = False
                    cboUnit_Pressure_Init.Enabled = False
                Case Is = "Theoritical value"
                    PDOS.Pressure_Init_SI = PDOS.P_Init_Theo_SI
                    txtPressure_Init.Enabled = False
                    cboUnit_Pressure_Init.Enabled = False
                Case Else
                    txtPressure_Init.Enabled = True
                    cboUnit_Pressure_Init.Enabled = True
                    PDOS.Pressure_Init_U = cboUnit_Pressure_Init.Text
                    value = CDbl(txtPressure_Init.Text)
                    PDOS.Pressure_Init_SI = (CDbl(txtPressure_Init.Text) * Factor_Unit("pressure", PDOS.Pressure_Init_U)) + PDOS.Manip_P_Atm_SI
            End Select

        End With

        With Simul_Output
            .LogScale = CBool(checkLogScale.CheckState)
            ' The log base must exceed 1.0001. Otherwise a message is shown and the method returns
            ' before the reverse flag is read and before the refresh.
            If CDbl(txtBase.Text) > 1.0001 Then
                .Base = CDbl(txtBase.Text)
            Else
                MsgBox("error: the base for log scale must be >1, (default 2)")
                Exit Sub
            End If
            .Logscale_Reverse = CBool(ChecklogScale_reverse.CheckState)
        End With

        ' Formats are collected from the controls before the refill so Actualise_Frames redisplays
        ' the stored, converted and clamped values with the same formats.
        Call Actualise_Format()
        Call Actualise_Frames()

    End Sub


End Class
