' Lets the user edit the unsteady-state permeability parameters kept in Permeability_USS and the
' log-scale display settings kept in Simul_Output. Actualise_Frames copies those values into the
' controls while the shared Navigation.Flag_ActualiseFrames guard is raised, so change events
' fired by that copying do nothing. The user-driven handlers call Validate_Renamed, which parses
' every control back into the structures. It then redraws the graphs when Flag_Actualise_Graph is
' set, and ends by refreshing formats and controls again. The key handlers record the held
' modifier keys in Navigation so that closing with Control held also runs the screen cleanup. The
' window position is kept between sessions through GetSetting and SaveSetting.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmPERM_Parameters_USS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by handlers whose change affects the plotted curves. Validate_Renamed reads it and
    ''' clears it after redrawing. If validation exits early on a bad log base, it stays True, so
    ''' the next successful validation still redraws.
    ''' </summary>
    Dim Flag_Actualise_Graph As Boolean


    Private Sub frmPERM_Parameters_USS_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 moves the modifier bits of KeyData down, so Shift becomes 1,
        ' Control 2 and Alt 4. For example, Ctrl+A has KeyData &H20041, which gives 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        ' Masking with 7 keeps only the three modifier bits, so any other high bits cannot leak
        ' into the stored value.
        Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmPERM_Parameters_USS_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Both values are cleared on release so that FormClosing never sees a modifier that is no
        ' longer held.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmPERM_Parameters_USS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.KeyPreview = True

        ' Restores the saved position, falling back to 0 when nothing has been saved. The text
        ' goes through CSng before CInt.
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_Parameters_USSLeft", CStr(0))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_Parameters_USSTop", CStr(0))))
        ' The size is fixed here whatever the designer or the saved settings hold.
        Me.Width = 223
        Me.Height = 410


        ' Pulls the form back if its saved position leaves less than 166 pixels below it inside
        ' the main window. For example, with Main_Height 700 and a saved Top of 600, 766 > 700 so
        ' Top becomes 20.
        If Me.Top + 166 > GEN_Info.Main_Height Then
            Me.Top = 20
        End If

        ' Uses the same rule horizontally with a 66 pixel margin.
        If Me.Left + 66 > GEN_Info.Main_Width Then
            Me.Left = 66
        End If

        ' Records in the shared visibility table that this form is open. FormClosing and
        ' FormClosed clear the entry again.
        Navigation.Feuille_Visible(FORM_PERM_PARAM_USS) = True
        UpdateFrameFont(Me)
        GEN_Combo_Unit(Me.cboUnit_Duration, "time")
        GEN_Combo_Unit(Me.cboUnit_Optim_Borne, "time")
        With Me
            ' This box only displays the smallest cell size computed in Actualise_Frames.
            ' Validate_Renamed never reads it back.
            .txtSmallestDx.BackColor = Color_Read_Only
        End With

    End Sub

    Private Sub frmPERM_Parameters_USS_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is copied in and written back unchanged, so this handler never blocks the close.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Select Case UnloadMode
            Case System.Windows.Forms.CloseReason.UserClosing

                Navigation.Feuille_Visible(FORM_PERM_PARAM_USS) = False

                ' Flag_KeyShift is 2 when only Control was held (see the KeyDown decoding).
                ' Closing in that state also runs GEN_Nettoyage_Ecran_Perm.
                Select Case Navigation.Flag_KeyShift
                    Case 2

                        Call GEN_Nettoyage_Ecran_Perm()

                End Select

                ' Reset so that a later close does not reuse this modifier.
                Navigation.Flag_KeyShift = 0
        End Select
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub frmPERM_Parameters_USS_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Commits whatever is typed in the boxes before the form goes away. A parse error there
        ' only shows its message, because the handler resumes.
        Validate_Renamed()

        ' SAVE THE FORM'S LEFT AND TOP POSITION TO THE REGISTRY
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_Parameters_USSLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_Parameters_USSTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(FORM_PERM_PARAM_USS) = False

    End Sub


    Private Sub cboUnit_Duration_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Duration.SelectedIndexChanged

        ' Skipped while Actualise_Frames is filling the controls or during initialization.
        ' Otherwise each programmatic change would re-enter Validate_Renamed, which itself calls
        ' Actualise_Frames.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        ' A unit change alters the converted values, so the graphs are flagged for redrawing.
        Flag_Actualise_Graph = True
        Call Validate_Renamed()

    End Sub

    Private Sub cboUnit_Optim_Borne_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Optim_Borne.SelectedIndexChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Flag_Actualise_Graph = True
        Call Validate_Renamed()

    End Sub

    Private Sub Checkduration_from_Files_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Checkduration_from_Files.CheckStateChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Flag_Actualise_Graph = True
        Call Validate_Renamed()

    End Sub

    Private Sub CheckFitOnData_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckFitOnData.CheckStateChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Flag_Actualise_Graph = True
        Call Validate_Renamed()

    End Sub

    Private Sub checkLogScale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLogScale.CheckStateChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Flag_Actualise_Graph = True
        Call Validate_Renamed()

    End Sub

    Private Sub checkLogScale_reverse_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChecklogScale_reverse.CheckStateChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Flag_Actualise_Graph = True
        Call Validate_Renamed()

    End Sub

    Private Sub CheckOptim_Borne_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckOptim_Borne.CheckStateChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Flag_Actualise_Graph = True
        Call Validate_Renamed()


    End Sub

    Private Sub CheckUniformGrid_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckUniformGrid.CheckStateChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        ' Unlike the other check boxes, this one does not request a redraw. It only re-parses,
        ' which lets Actualise_Frames recompute the smallest cell size and enable or disable the
        ' grid base box.
        Call Validate_Renamed()

    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Flag_Actualise_Graph = True
        Validate_Renamed()


    End Sub

    Private Sub txtAccuracy_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAccuracy.Validating

        ' The Validating handlers test only the frame-refresh guard, not Flag_Initialization.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()

    End Sub

    Private Sub txtBase_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBase.Enter

        ' On Enter, ActiveControl is the box just entered, so its contents are passed to
        ' SelectAllText.
        Call SelectAllText(ActiveControl)

    End Sub

    Private Sub txtBase_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBase.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Flag_Actualise_Graph = True
        Call Validate_Renamed()

    End Sub

    Private Sub txtDuration_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDuration.Enter

        Call SelectAllText(ActiveControl)

    End Sub

    Private Sub txtDuration_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtDuration.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Flag_Actualise_Graph = True
        Call Validate_Renamed()

    End Sub

    Private Sub txtNbOptPts_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNbOptPts.Enter

        Call SelectAllText(ActiveControl)

    End Sub

    Private Sub txtNbOptPts_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbOptPts.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Flag_Actualise_Graph = True
        Call Validate_Renamed()

    End Sub

    Private Sub txtNbSimPts_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNbSimPts.Enter

        Call SelectAllText(ActiveControl)

    End Sub

    Private Sub txtNbSimPts_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNbSimPts.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        ' A change in the simulation point count is parsed and stored but does not flag a redraw.
        Call Validate_Renamed()

    End Sub

    Private Sub txtOpt_Borne_Max_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOpt_Borne_Max.Enter

        Call SelectAllText(ActiveControl)

    End Sub

    Private Sub txtOpt_Borne_Max_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtOpt_Borne_Max.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Flag_Actualise_Graph = True
        Call Validate_Renamed()

    End Sub

    Private Sub txtOpt_Borne_Min_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOpt_Borne_Min.Enter

        Call SelectAllText(ActiveControl)

    End Sub

    Private Sub txtOpt_Borne_Min_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtOpt_Borne_Min.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Flag_Actualise_Graph = True
        Call Validate_Renamed()

    End Sub

    Private Sub txtOptimParamBorne_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtOptimParamBorne.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()

    End Sub

    Private Sub txtUSS_GridBase_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUSS_GridBase.Enter

        Call SelectAllText(ActiveControl)

    End Sub

    Private Sub txtUSS_GridBase_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtUSS_GridBase.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()

    End Sub

    Private Sub txtUSS_Nb_mailles_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUSS_Nb_mailles.Enter

        Call SelectAllText(ActiveControl)

    End Sub

    Private Sub txtUSS_Nb_mailles_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtUSS_Nb_mailles.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()

    End Sub

    Private Sub txtUSS_precision_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtUSS_precision.Enter

        Call SelectAllText(ActiveControl)

    End Sub

    Private Sub txtUSS_precision_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtUSS_precision.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        Call Validate_Renamed()

    End Sub

    ''' <summary>
    ''' Each text box's AccessibleDescription holds the number format string used to display it.
    ''' These are copied back into the format fields of Permeability_USS, so Actualise_Frames
    ''' formats with them. Param_Limit_F is not among them.
    ''' </summary>
    Sub Actualise_Format()

        With Permeability_USS

            .Duration_F = txtDuration.AccessibleDescription
            .Precision_F = txtUSS_precision.AccessibleDescription
            .Borne_Cout_F(1) = txtOpt_Borne_Min.AccessibleDescription
            .Borne_Cout_F(2) = txtOpt_Borne_Max.AccessibleDescription
            .Accuracy_F = txtAccuracy.AccessibleDescription
            .GridBase_F = txtUSS_GridBase.AccessibleDescription

        End With

    End Sub

    Sub Actualise_Frames()


        ' Variables <SI>
        Dim Duration_SI, Grid_Dx_Smallest, Grid_Base As Double
        Dim N_last As Double

        ' A failing conversion or format skips only that line, so the guard is always lowered at
        ' the end.
        On Error Resume Next

        ' Raised so that the change handlers ignore the control updates made below.
        Navigation.Flag_ActualiseFrames = True

        With Permeability_USS

            ' An empty unit defaults to "s" before being shown in the combo box.
            If .Duration_U = "" Then .Duration_U = "s"
            cboUnit_Duration.Text = .Duration_U

            ' -CInt(True) is 1, meaning Checked, and -CInt(False) is 0, meaning Unchecked. The
            ' same mapping is used for every check box below.
            Checkduration_from_Files.CheckState = -CInt(.Duration_From_Files)

            ' Takes the largest LargerX_Values_SI among series 7, 8 and 14 that have points. For
            ' example, 3600 and 5400 give 5400. The stored duration is replaced only when that
            ' maximum is positive, so with no data the previous value stays.
            If .Duration_From_Files = True Then
                txtDuration.Enabled = False
                cboUnit_Duration.Enabled = True
                Duration_SI = 0
                If VAR_DataPoints(7).NbPoints > 0 Then Duration_SI = VAR_InfoProperties(7).LargerX_Values_SI
                If VAR_DataPoints(8).NbPoints > 0 Then If VAR_InfoProperties(8).LargerX_Values_SI > Duration_SI Then Duration_SI = VAR_InfoProperties(8).LargerX_Values_SI
                If VAR_DataPoints(14).NbPoints > 0 Then If VAR_InfoProperties(14).LargerX_Values_SI > Duration_SI Then Duration_SI = VAR_InfoProperties(14).LargerX_Values_SI
                If Duration_SI > 0 Then .Duration_SI = Duration_SI
            Else
                txtDuration.Enabled = True
                cboUnit_Duration.Enabled = True
            End If
            ' Converts the SI value to the selected unit. If Factor_Unit returns 60 for that unit,
            ' 7200 is shown as 120.
            txtDuration.Text = Format$(.Duration_SI / Factor_Unit("time", .Duration_U), .Duration_F)
            txtDuration.AccessibleDescription = .Duration_F

            txtAccuracy.Text = Format(.Accuracy, .Accuracy_F)
            txtAccuracy.AccessibleDescription = .Accuracy_F

            ' A zero precision is replaced by 0.01 before display. Duration_SI is then reused as a
            ' plain temporary.
            If .Precision = 0 Then .Precision = 1.0E-02

            Duration_SI = .Precision

            txtUSS_precision.Text = Format$(Duration_SI, .Precision_F)
            txtUSS_precision.AccessibleDescription = .Precision_F

            txtUSS_Nb_mailles.Text = Format$(.Nb_Maille, "0")
            txtNbSimPts.Text = Format$(.NbPoints_Sim_Tot, "0")

            CheckUniformGrid.CheckState = -CInt(.UniformGrid)

            txtUSS_GridBase.Text = Format$(.GridBase, .GridBase_F)
            txtUSS_GridBase.AccessibleDescription = .GridBase_F

            ' The grid base can be edited only for a non-uniform grid.
            If Not .UniformGrid Then
                txtUSS_GridBase.Enabled = True
            Else
                txtUSS_GridBase.Enabled = False
            End If

            CheckFitOnData.CheckState = -CInt(.FitOnData)

            txtNbOptPts.Text = Format$(.NbPoints_Opt_Tot, "0")

            CheckOptim_Borne.CheckState = -CInt(.Borne_Cout_Active)
            If .Borne_Cout_U = "" Then .Borne_Cout_U = "s"
            cboUnit_Optim_Borne.Text = .Borne_Cout_U

            txtOpt_Borne_Min.Text = Format$(.Borne_Cout_SI(1) / Factor_Unit("time", .Borne_Cout_U), .Borne_Cout_F(1))
            txtOpt_Borne_Min.AccessibleDescription = .Borne_Cout_F(1)

            txtOpt_Borne_Max.Text = Format$(.Borne_Cout_SI(2) / Factor_Unit("time", .Borne_Cout_U), .Borne_Cout_F(2))
            txtOpt_Borne_Max.AccessibleDescription = .Borne_Cout_F(2)

            txtOpt_Borne_Min.Enabled = .Borne_Cout_Active
            txtOpt_Borne_Max.Enabled = .Borne_Cout_Active
            cboUnit_Optim_Borne.Enabled = .Borne_Cout_Active

            txtOptimParamBorne.Text = Format$(.Param_Limit, .Param_Limit_F)
            txtOptimParamBorne.AccessibleDescription = .Param_Limit_F

            txtSmallestDx.Text = ""
            Grid_Dx_Smallest = 0

            ' Computes the smallest cell on a unit length. For a non-uniform grid, cell sizes grow
            ' by the factor GridBase from each end.
            If Not .UniformGrid Then

                Grid_Base = .GridBase
                ' For an even count, each half has N cells summing to 0.5, so dx =
                ' 0.5(1-b)/(1-b^N). For example, Nb_Maille 4 with b 2 gives N 2 and dx = 0.5/3 ≈
                ' 0.167. A ratio of 1 is excluded because 1-b^N would be zero.
                If Int(.Nb_Maille / 2) = .Nb_Maille / 2 Then
                    N_last = .Nb_Maille / 2
                    If 1 - Grid_Base ^ N_last <> 0 And Grid_Base > 0 Then Grid_Dx_Smallest = 0.5 * (1 - Grid_Base) / (1 - Grid_Base ^ N_last)
                Else
                    ' For an odd count, N = (Nb_Maille-1)/2 and dx = 1/(2(1-b^N)/(1-b) + b^(N+1)).
                    ' For example, Nb_Maille 3 with b 2 gives N 1, a denominator of 2 + 4 = 4, and
                    ' dx 0.25.
                    N_last = (.Nb_Maille - 1) / 2
                    If 2 * (1 - Grid_Base ^ N_last) / (1 - Grid_Base) + Grid_Base ^ (N_last + 1) > 0 Then Grid_Dx_Smallest = 1 / (2 * (1 - Grid_Base ^ N_last) / (1 - Grid_Base) + Grid_Base ^ (N_last + 1))

                End If

            Else

                ' For a uniform grid, 50 cells give 1/50 = 0.02, shown as "2.00e-2".
                If .Nb_Maille <> 0 Then Grid_Dx_Smallest = 1 / .Nb_Maille

            End If

            ' The box stays blank when no positive size could be computed.
            If Grid_Dx_Smallest > 0 Then
                txtSmallestDx.Text = Format(Grid_Dx_Smallest, "0.00e+0")
            End If

            With Simul_Output

                checkLogScale.CheckState = -CInt(.LogScale)

                ' A log base not above 1.0001 becomes 2, the same threshold Validate_Renamed
                ' enforces.
                If .Base < 1.0001 Then .Base = 2

                txtBase.Text = Format$(.Base, "0.00##############")

                ChecklogScale_reverse.CheckState = -CInt(.Logscale_Reverse)

            End With

        End With

        Navigation.Flag_ActualiseFrames = False

    End Sub

    Sub Validate_Renamed()

        'Variables <SI>
        Dim Duration_SI As Double
        Dim J As Integer

        Dim Error_Detected As Boolean = False

        ' A conversion error jumps to L0, which resumes at the next statement. A single bad box
        ' therefore leaves its field unchanged and the rest still get parsed.
        On Error GoTo L0

        ' Any validation marks the data as modified, even if no value changed.
        Navigation.Modif = True

        With Permeability_USS

            ' Assigning CheckState to a Boolean turns Unchecked (0) into False and any other state
            ' into True.
            .Duration_From_Files = Checkduration_from_Files.CheckState
            If .Duration_From_Files Then
                txtDuration.Enabled = False
                cboUnit_Duration.Enabled = True
            Else
                txtDuration.Enabled = True
                cboUnit_Duration.Enabled = True
            End If
            .Duration_U = cboUnit_Duration.Text
            If .Duration_From_Files = False Then
                ' A typed duration is converted to SI by multiplying by the unit factor. From
                ' files, the same largest-series rule as in Actualise_Frames applies.
                Duration_SI = CDbl(txtDuration.Text)
                .Duration_SI = Duration_SI * Factor_Unit("time", .Duration_U)
            Else
                Duration_SI = 0
                If VAR_DataPoints(7).NbPoints > 0 Then Duration_SI = VAR_InfoProperties(7).LargerX_Values_SI
                If VAR_DataPoints(8).NbPoints > 0 Then If VAR_InfoProperties(8).LargerX_Values_SI > Duration_SI Then Duration_SI = VAR_InfoProperties(8).LargerX_Values_SI
                If VAR_DataPoints(14).NbPoints > 0 Then If VAR_InfoProperties(14).LargerX_Values_SI > Duration_SI Then Duration_SI = VAR_InfoProperties(14).LargerX_Values_SI
                If Duration_SI > 0 Then .Duration_SI = Duration_SI
            End If


            ' Precision is parsed, then redisplayed with its format and parsed again to check that
            ' the format kept its value.
            .Precision = CDbl(txtUSS_precision.Text)

            Duration_SI = .Precision
            txtUSS_precision.Text = Format$(Duration_SI, .Precision_F)
            txtUSS_precision.AccessibleDescription = .Precision_F


            Duration_SI = CDbl(txtUSS_precision.Text)
            ' If the shown text no longer equals the stored value, the display switches to
            ' scientific notation. For example, with a format "0.00", 0.0005 would show as "0.00"
            ' and re-parse as 0, so "0.0E+00" is used instead.
            If Duration_SI <> .Precision Then
                .Precision_F = "0.0E+00"
                Duration_SI = .Precision
                txtUSS_precision.Text = Format$(Duration_SI, .Precision_F)
                txtUSS_precision.AccessibleDescription = .Precision_F
            End If


            .Accuracy = CDbl(txtAccuracy.Text)
            .Nb_Maille = CInt(txtUSS_Nb_mailles.Text)
            .UniformGrid = CheckUniformGrid.CheckState
            .GridBase = CDbl(txtUSS_GridBase.Text)
            .NbPoints_Sim_Tot = CInt(CDbl(txtNbSimPts.Text))

            .FitOnData = CheckFitOnData.CheckState

            ' The optimization point count is read only when not fitting on the data. A
            ' non-positive count becomes 100.
            If Not .FitOnData Then
                .NbPoints_Opt_Tot = CInt(CDbl(txtNbOptPts.Text))
                If .NbPoints_Opt_Tot <= 0 Then .NbPoints_Opt_Tot = 100
            End If

            .Param_Limit = CDbl(txtOptimParamBorne.Text)
            .Borne_Cout_Active = CheckOptim_Borne.CheckState
            .Borne_Cout_U = cboUnit_Optim_Borne.Text
            ' Active bounds are converted to SI, and the upper one is clipped to the duration.
            ' With a duration of 3600 and 5000 entered at factor 1, the upper bound becomes 3600.
            ' Inactive bounds span the whole run, from 0 to Duration_SI.
            If .Borne_Cout_Active = True Then
                .Borne_Cout_SI(1) = CDbl(txtOpt_Borne_Min.Text) * Factor_Unit("time", .Borne_Cout_U)
                .Borne_Cout_SI(2) = CDbl(txtOpt_Borne_Max.Text) * Factor_Unit("time", .Borne_Cout_U)
                If .Borne_Cout_SI(2) > .Duration_SI Then .Borne_Cout_SI(2) = .Duration_SI
            Else
                .Borne_Cout_SI(1) = 0
                .Borne_Cout_SI(2) = .Duration_SI
            End If


        End With

        With Simul_Output

            .LogScale = CBool(checkLogScale.CheckState)

            ' A base not above 1.0001 is rejected with a message. Exit Sub then skips the reverse
            ' flag, the redraw and the refresh, so the box keeps the rejected text.
            If CDbl(txtBase.Text) > 1.0001 Then
                .Base = CDbl(txtBase.Text)
            Else
                MsgBox("error: the base for log scale must be >1, (default 2)")
                Exit Sub
            End If

            .Logscale_Reverse = CBool(ChecklogScale_reverse.CheckState)

        End With


        If Flag_Actualise_Graph = True Then

            ' PERM_Lance_Graph_XY works on the shared Indice. It is saved, driven over series 7 to
            ' 9 and then 14, and restored so that other code sees its previous value.
            J = Indice

            For Indice = 7 To 9

                Call PERM_Lance_Graph_XY()

            Next Indice

            Indice = 14

            Call PERM_Lance_Graph_XY()

            Indice = J

            ' Reactivates this form after the graphs have been drawn.
            Call Activate()

            Flag_Actualise_Graph = False

        End If

        ' Formats are read from the boxes before Actualise_Frames redisplays, so each value is
        ' rewritten in the format its box already carries.
        Call Actualise_Format()

        Call Actualise_Frames()

        ' When the calculation form is open, it is refreshed with the new values and this form is
        ' activated again.
        If Navigation.Feuille_Visible(FORM_PERM_USS_CALCUL) Then
            frmPERM_Calcul_USS.Actualise_Frames()
            Call Activate()
        End If


' Stops normal flow from running into the error handler below.
Exit Sub
    L0:
        ' Only type mismatch (error 13), as raised by CDbl or CInt on empty or non-numeric text,
        ' is reported. Every error resumes at the next statement.
        If Err.Number = 13 Then
            MsgBox("error: missing or non numeric data")
        End If
        Resume Next

    End Sub

End Class
