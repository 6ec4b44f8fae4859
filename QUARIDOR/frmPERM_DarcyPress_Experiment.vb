' Edits the pressure and reservoir-volume settings of a permeability experiment, which are held in
' the shared Permeability_USS record, and shows a diagram that matches the chosen setup. Load
' builds the control arrays and fills the unit lists. Actualise_Frames copies the record into the
' controls while Flag_ActualiseFrames is raised, so the change handlers ignore those programmatic
' updates. A user edit reaches Validate_Renamed, which reads every control back into the record in
' SI units and then asks the home form to refresh its sheets. Option Compare Text makes every
' string comparison here case-insensitive, so stored values such as "From_File" and "Initial"
' still match the lowercase cases tested elsewhere.
Option Compare Text
Option Strict Off
Option Explicit On
Friend Class frmPERM_DarcyPress_Experiment
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each control array is empty until Load fills it from the form's controls, matched by name
    ''' prefix, so none of them may be indexed before Load has run.
    ''' </summary>
    Public Frame_Pressure() As System.Windows.Forms.GroupBox
    Public Image_Pseudo() As System.Windows.Forms.PictureBox
    Public Image_PuVd_Pd() As System.Windows.Forms.PictureBox
    Public Image_PuVd_Pu() As System.Windows.Forms.PictureBox
    Public Image_Shown() As System.Windows.Forms.PictureBox
    Public Image_VuPd_Pd() As System.Windows.Forms.PictureBox
    Public Image_VuPd_Pu() As System.Windows.Forms.PictureBox
    Public Image_VuVd_Pd() As System.Windows.Forms.PictureBox
    Public Image_VuVd_Pu() As System.Windows.Forms.PictureBox
    Public Image_deflat() As System.Windows.Forms.PictureBox
    Public LabelInitSampleP() As System.Windows.Forms.Label
    Public LabelVol() As System.Windows.Forms.Label
    Public OptionInitSampleP() As System.Windows.Forms.RadioButton
    Public OptionP_Constant() As System.Windows.Forms.RadioButton
    Public OptionP_From_File() As System.Windows.Forms.RadioButton
    Public OptionP_Initial() As System.Windows.Forms.RadioButton
    Public OptionSetUp() As System.Windows.Forms.RadioButton
    Public cboUnit_Pressure() As System.Windows.Forms.ComboBox
    Public cboUnit_Vol_USS() As System.Windows.Forms.ComboBox
    Public cboVolSaved() As System.Windows.Forms.ComboBox
    Public lbl_Image_shown() As System.Windows.Forms.Label
    Public lbl_SetUp_Indices() As System.Windows.Forms.Label
    Public txtVol_USS() As System.Windows.Forms.TextBox
    Public txt_Pressure() As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Publishes the pressed key and its modifier bits in the shared navigation flags, where other
    ''' code can read them.
    ''' </summary>
    Private Sub frmPERM_DarcyPress_Experiment_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The modifier flags sit above bit 16 of KeyData, so integer division moves them down and
        ' And 7 keeps Shift, Ctrl and Alt; for example, Ctrl+Shift+A gives &H30041 \ &H10000 = 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7
    End Sub
    ''' <summary>
    ''' Any key release clears both shared flags, so they describe only a key that is currently
    ''' held.
    ''' </summary>
    Private Sub frmPERM_DarcyPress_Experiment_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0
    End Sub
    Private Sub frmPERM_DarcyPress_Experiment_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' KeyPreview lets the form's key handlers see keys before the focused control does.
        KeyPreview = True
        Dim iSlot As Short
        Dim ControlArray() As Object

        ' Each block asks InitArray for the controls with one name prefix, sizes the public array
        ' to that count and copies the controls in, so the array length is set by the designer
        ' controls.
        ControlArray = InitArray(Me, "_Frame_Pressure_", Nothing)
        ReDim Frame_Pressure(ControlArray.Length - 1)
        Array.Copy(ControlArray, Frame_Pressure, Frame_Pressure.Length)
        ControlArray = InitArray(Me, "_Image_Pseudo_", Nothing)
        ReDim Image_Pseudo(ControlArray.Length - 1)
        Array.Copy(ControlArray, Image_Pseudo, Image_Pseudo.Length)
        ControlArray = InitArray(Me, "_Image_PuVd_Pd_", Nothing)
        ReDim Image_PuVd_Pd(ControlArray.Length - 1)
        Array.Copy(ControlArray, Image_PuVd_Pd, Image_PuVd_Pd.Length)
        ControlArray = InitArray(Me, "_Image_PuVd_Pu_", Nothing)
        ReDim Image_PuVd_Pu(ControlArray.Length - 1)
        Array.Copy(ControlArray, Image_PuVd_Pu, Image_PuVd_Pu.Length)
        ControlArray = InitArray(Me, "_Image_Shown_", Nothing)
        ReDim Image_Shown(ControlArray.Length - 1)
        Array.Copy(ControlArray, Image_Shown, Image_Shown.Length)
        ControlArray = InitArray(Me, "_Image_VuPd_Pd_", Nothing)
        ReDim Image_VuPd_Pd(ControlArray.Length - 1)
        Array.Copy(ControlArray, Image_VuPd_Pd, Image_VuPd_Pd.Length)
        ControlArray = InitArray(Me, "_Image_VuPd_Pu_", Nothing)
        ReDim Image_VuPd_Pu(ControlArray.Length - 1)
        Array.Copy(ControlArray, Image_VuPd_Pu, Image_VuPd_Pu.Length)
        ControlArray = InitArray(Me, "_Image_VuVd_Pd_", Nothing)
        ReDim Image_VuVd_Pd(ControlArray.Length - 1)
        Array.Copy(ControlArray, Image_VuVd_Pd, Image_VuVd_Pd.Length)
        ControlArray = InitArray(Me, "_Image_VuVd_Pu_", Nothing)
        ReDim Image_VuVd_Pu(ControlArray.Length - 1)
        Array.Copy(ControlArray, Image_VuVd_Pu, Image_VuVd_Pu.Length)
        ControlArray = InitArray(Me, "_Image_deflat_", Nothing)
        ReDim Image_deflat(ControlArray.Length - 1)
        Array.Copy(ControlArray, Image_deflat, Image_deflat.Length)
        ControlArray = InitArray(Me, "_LabelInitSampleP_", Nothing)
        ReDim LabelInitSampleP(ControlArray.Length - 1)
        Array.Copy(ControlArray, LabelInitSampleP, LabelInitSampleP.Length)
        ControlArray = InitArray(Me, "_LabelVol_", Nothing)
        ReDim LabelVol(ControlArray.Length - 1)
        Array.Copy(ControlArray, LabelVol, LabelVol.Length)
        ControlArray = InitArray(Me, "_OptionInitSampleP_", Nothing)
        ReDim OptionInitSampleP(ControlArray.Length - 1)
        Array.Copy(ControlArray, OptionInitSampleP, OptionInitSampleP.Length)
        ControlArray = InitArray(Me, "_OptionP_Constant_", Nothing)
        ReDim OptionP_Constant(ControlArray.Length - 1)
        Array.Copy(ControlArray, OptionP_Constant, OptionP_Constant.Length)
        ControlArray = InitArray(Me, "_OptionP_From_File_", Nothing)
        ReDim OptionP_From_File(ControlArray.Length - 1)
        Array.Copy(ControlArray, OptionP_From_File, OptionP_From_File.Length)
        ControlArray = InitArray(Me, "_OptionP_Initial_", Nothing)
        ReDim OptionP_Initial(ControlArray.Length - 1)
        Array.Copy(ControlArray, OptionP_Initial, OptionP_Initial.Length)
        ControlArray = InitArray(Me, "_OptionSetUp_", Nothing)
        ReDim OptionSetUp(ControlArray.Length - 1)
        Array.Copy(ControlArray, OptionSetUp, OptionSetUp.Length)
        ControlArray = InitArray(Me, "_cboUnit_Pressure_", Nothing)
        ReDim cboUnit_Pressure(ControlArray.Length - 1)
        Array.Copy(ControlArray, cboUnit_Pressure, cboUnit_Pressure.Length)
        ControlArray = InitArray(Me, "_cboUnit_Vol_USS_", Nothing)
        ReDim cboUnit_Vol_USS(ControlArray.Length - 1)
        Array.Copy(ControlArray, cboUnit_Vol_USS, cboUnit_Vol_USS.Length)
        ControlArray = InitArray(Me, "_cboVolSaved_", Nothing)
        ReDim cboVolSaved(ControlArray.Length - 1)
        Array.Copy(ControlArray, cboVolSaved, cboVolSaved.Length)
        ControlArray = InitArray(Me, "_lbl_Image_shown_", Nothing)
        ReDim lbl_Image_shown(ControlArray.Length - 1)
        Array.Copy(ControlArray, lbl_Image_shown, lbl_Image_shown.Length)
        ControlArray = InitArray(Me, "_lbl_SetUp_Indices_", Nothing)
        ReDim lbl_SetUp_Indices(ControlArray.Length - 1)
        Array.Copy(ControlArray, lbl_SetUp_Indices, lbl_SetUp_Indices.Length)
        ControlArray = InitArray(Me, "_txtVol_USS_", Nothing)
        ReDim txtVol_USS(ControlArray.Length - 1)
        Array.Copy(ControlArray, txtVol_USS, txtVol_USS.Length)
        ControlArray = InitArray(Me, "_txt_Pressure_", Nothing)
        ReDim txt_Pressure(ControlArray.Length - 1)
        Array.Copy(ControlArray, txt_Pressure, txt_Pressure.Length)

        ' Restores the last saved position, defaulting to 0, 0 when nothing has been saved yet.
        Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyPress_ExperimentLeft", CStr(0))))
        Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyPress_ExperimentTop", CStr(0))))

        Width = 540
        Height = 603

        ' Pulls a window that would start too far down or right back into the main window's area;
        ' with a main height of 800 and a saved Top of 700, 866 exceeds 800, so Top becomes 20.
        If Top + 166 > GEN_Defaut.GEN_Info.Main_Height Then
            Top = (20)
        End If
        If Left + 66 > GEN_Defaut.GEN_Info.Main_Width Then
            Left = (66)
        End If

        UpdateFrameFont(Me)

        ' While this flag is raised, the programmatic changes below (combo filling, check state)
        ' make their change handlers exit instead of validating.
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        ' Slots 0 to 4 all receive the pressure unit list, so cboUnit_Pressure must hold at least
        ' five controls.
        For iSlot = 0 To 4
            GEN_Combo_Unit(cboUnit_Pressure(iSlot), "pressure")
        Next iSlot

        iSlot = 2
        ' Only slot 2 has a volume unit combo; slot 1's volume is shown as label text.
        GEN_Combo_Unit(cboUnit_Vol_USS(iSlot), "volume")

        iSlot = 1
        With Permeability_USS
            ' CShort(True) is -1, and Abs turns it into 1 (Checked), so the box is ticked when V
            ' down and its saved value sum to zero; for example, 0 + 0 = 0 gives Checked, while
            ' any non-zero sum gives Unchecked.
            CheckNoVdown.CheckState = Math.Abs(CShort(.Vol_USS_SI(iSlot) + .Vol_Saved_SI(iSlot, 1) = 0))
        End With

        ' Marks the form as shown and requests a run of the calculation, then lowers the flag so
        ' later user edits are validated.
        GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_DARCPRESS_EXPERIMENT) = True
        GEN_Defaut.Navigation.FlagCallMoteur = True
        GEN_Defaut.Navigation.Flag_ActualiseFrames = False
    End Sub
    Private Sub frmPERM_DarcyPress_Experiment_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The position is stored only for a normal window, because Left and Top of a minimized or
        ' maximized window are not the restore position; the pending entries are also committed
        ' through Validate_Renamed.
        If Not WindowState = System.Windows.Forms.FormWindowState.Minimized And Not WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            Validate_Renamed()
            SaveSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyPress_ExperimentLeft", CStr(Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "frmPERM_DarcyPress_ExperimentTop", CStr(Top))
        End If
        GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_DARCPRESS_EXPERIMENT) = False
    End Sub
    Private Sub cboUnit_Pressure_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Pressure_0.SelectedIndexChanged, _cboUnit_Pressure_1.SelectedIndexChanged, _cboUnit_Pressure_2.SelectedIndexChanged, _cboUnit_Pressure_3.SelectedIndexChanged, _cboUnit_Pressure_4.SelectedIndexChanged
        ' Programmatic refreshes and child-form loading both raise a flag, and the handler ignores
        ' those changes; only a user change reaches Validate_Renamed.
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Dim Index As Short = GetIndex(eventSender)
        Validate_Renamed()
    End Sub
    Private Sub cboUnit_Vol_USS_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Vol_USS_2.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Dim Index As Short = GetIndex(eventSender)
        Validate_Renamed()
    End Sub
    Private Sub cboVolSaved_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboVolSaved_2.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Dim Index As Short = GetIndex(eventSender)
        Validate_Renamed()
    End Sub
    Private Sub CheckNoVdown_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckNoVdown.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cmdCorrFritte_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCorrFritte.Click
        ' The flag is raised only for Show, so events during the child's loading are ignored by
        ' handlers that test it. The child is refreshed after the flag is lowered, before it is
        ' activated (Mono validates the activated child's first box).
        GEN_Defaut.Navigation.Flag_Initialization = True
        ' Same sequence as the tubing-correction button: loading events are muted, then the child
        ' is refreshed and activated.
        frmPERM_Tubing_Correction_USS.Show()
        GEN_Defaut.Navigation.Flag_Initialization = False
        frmPERM_Tubing_Correction_USS.Actualise_Frames()
        frmPERM_Tubing_Correction_USS.Activate()
    End Sub
    Private Sub cmdDead_Saved_Vol_Compr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDead_Saved_Vol_Compr.Click
        GEN_Defaut.Navigation.Flag_Initialization = True
        frmPERM_DarcyPress_Volume_Compr.Show()
        GEN_Defaut.Navigation.Flag_Initialization = False
        frmPERM_DarcyPress_Volume_Compr.Actualise_Frames()
        frmPERM_DarcyPress_Volume_Compr.Activate()
    End Sub
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdvalidate.Click
        ' The button is ignored only during a refresh, not during Flag_Initialization.
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub optionInitSampleP_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionInitSampleP_0.CheckedChanged, _OptionInitSampleP_1.CheckedChanged, _OptionInitSampleP_2.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        ' CheckedChanged fires for the button being unchecked as well as the one being checked, so
        ' testing Checked makes one selection validate once.
        If eventSender.Checked Then
            Dim Index As Short = GetIndex(eventSender)
            Validate_Renamed()
        End If
    End Sub
    Private Sub optionP_Constant_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionP_Constant_1.CheckedChanged, _OptionP_Constant_2.CheckedChanged, _OptionP_Constant_3.CheckedChanged, _OptionP_Constant_4.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = GetIndex(eventSender)
            Validate_Renamed()
        End If
    End Sub
    Private Sub optionP_From_File_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionP_From_File_1.CheckedChanged, _OptionP_From_File_2.CheckedChanged, _OptionP_From_File_3.CheckedChanged, _OptionP_From_File_4.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = GetIndex(eventSender)
            Validate_Renamed()
        End If
    End Sub
    Private Sub optionP_Initial_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionP_Initial_1.CheckedChanged, _OptionP_Initial_2.CheckedChanged, _OptionP_Initial_3.CheckedChanged, _OptionP_Initial_4.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = GetIndex(eventSender)
            Validate_Renamed()
        End If
    End Sub
    Private Sub optionSetUp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionSetUp_0.CheckedChanged, _OptionSetUp_1.CheckedChanged, _OptionSetUp_2.CheckedChanged
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            Dim Index As Short = GetIndex(eventSender)
            Validate_Renamed()
        End If
    End Sub
    ''' <summary>
    ''' Leaving a pressure box commits it; this handler checks only Flag_ActualiseFrames, so it also
    ''' runs while Flag_Initialization is raised.
    ''' </summary>
    Private Sub txt_Pressure_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txt_Pressure_0.Validating, _txt_Pressure_1.Validating, _txt_Pressure_2.Validating
        Dim Index As Short = GetIndex(eventSender)
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub txtVol_USS_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtVol_USS_2.Validating
        Dim Index As Short = GetIndex(eventSender)
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Sets which options, frames and volume controls are usable for the current experiment type;
    ''' Actualise_Frames calls it with Flag_ActualiseFrames raised, so setting Checked here does not
    ''' trigger validation.
    ''' </summary>
    Sub Actualise_ExperimentType()
        Dim iSlot As Short

        With Permeability_USS
            OptionInitSampleP(0).Enabled = True
            OptionInitSampleP(1).Enabled = True
            OptionInitSampleP(2).Enabled = True

            ' The combined initial-pressure option and the extra pressure frames 3 and 4 are
            ' unavailable only for "Vup-Vdown"; every other type shows slots 3 and 4 as initial or
            ' from-data choices.
            Select Case Permeability.Type_Experiment
                Case "Vup-Vdown"
                    OptionInitSampleP(2).Enabled = False
                    ' Under Option Strict Off, 0 converts to False and -1 to True.
                    _Frame_Pressure_4.Enabled = (0)
                    _Frame_Pressure_3.Enabled = (0)
            Case Else
                    _Frame_Pressure_4.Enabled = (-1)
                    _Frame_Pressure_3.Enabled = (-1)
                    iSlot = 3
                    OptionP_Constant(iSlot).Visible = False
                    OptionP_Initial(iSlot).Visible = True
                    OptionP_Initial(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Text = "pressure from data"
                    iSlot = 4
                    OptionP_Constant(iSlot).Visible = False
                    OptionP_Initial(iSlot).Visible = True
                    OptionP_Initial(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Text = "pressure from data"
            End Select

            ' For each imposed-side type, one setup option is forced on and the others are
            ' disabled; a side with a held pressure offers "constant", while a side with a
            ' reservoir volume offers "initial".
            Select Case Permeability.Type_Experiment
                Case "Pup-Vdown"
                    OptionSetUp(0).Enabled = False
                    OptionSetUp(1).Enabled = False
                    OptionSetUp(2).Enabled = True
                    OptionSetUp(2).Checked = True
                    iSlot = 2
                    OptionP_Initial(iSlot).Visible = False
                    OptionP_Constant(iSlot).Visible = True
                    OptionP_Constant(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Text = "from data"
                    iSlot = 1
                    OptionP_Constant(iSlot).Visible = False
                    OptionP_Initial(iSlot).Visible = True
                    OptionP_Initial(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Text = "initial pressure from data"
                Case "Vup-Pdown"
                    OptionSetUp(0).Enabled = False
                    OptionSetUp(1).Enabled = True
                    OptionSetUp(1).Checked = True
                    OptionSetUp(2).Enabled = False
                    iSlot = 2
                    OptionP_Constant(iSlot).Visible = False
                    OptionP_Initial(iSlot).Visible = True
                    OptionP_Initial(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Text = "initial pressure from data"
                    iSlot = 1
                    OptionP_Constant(iSlot).Visible = True
                    OptionP_Constant(iSlot).Enabled = True
                    OptionP_Initial(iSlot).Visible = False
                    OptionP_From_File(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Text = "from data"
                Case "Vup-Vdown"
                    OptionSetUp(0).Enabled = True
                    OptionSetUp(0).Checked = True
                    OptionSetUp(1).Enabled = False
                    OptionSetUp(2).Enabled = False
                    iSlot = 2
                    OptionP_Constant(iSlot).Visible = False
                    OptionP_Initial(iSlot).Visible = True
                    OptionP_Initial(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Text = "initial pressure from data"
                    iSlot = 1
                    OptionP_Constant(iSlot).Visible = False
                    OptionP_Initial(iSlot).Visible = True
                    OptionP_Initial(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Enabled = True
                    OptionP_From_File(iSlot).Text = "initial pressure from data"
                ' "customized" and "deflating" are matched so they make no change, and the setup
                ' and slot 1–2 options keep their previous state.
                Case "customized", "deflating"

            End Select

            ' A pressure read from the data file has no typed value, so its text box is disabled,
            ' but its unit can still be chosen.
            For iSlot = 1 To 4
                ' Because of Option Compare Text, the "From_File" value written by
                ' Validate_Renamed also matches "from_file" here.
                Select Case .Type_Pressure(iSlot)
                    Case "from_file"
                        txt_Pressure(iSlot).Enabled = (0)
                        cboUnit_Pressure(iSlot).Enabled = True
                    Case Else
                        txt_Pressure(iSlot).Enabled = True
                        cboUnit_Pressure(iSlot).Enabled = True
                End Select
            Next iSlot

            ' The volume controls follow the type: V down (slot 1) needs a downstream volume and
            ' the summed volume (slot 2) an upstream one; types not listed keep their current
            ' enabled state.
            Select Case Permeability.Type_Experiment
                Case "Pup-Vdown"
                    iSlot = 1
                    LabelVol(iSlot).Enabled = (-1)
                    CheckNoVdown.Enabled = (-1)
                    iSlot = 2
                    LabelVol(iSlot).Enabled = (0)
                    txtVol_USS(iSlot).Enabled = (0)
                    cboUnit_Vol_USS(iSlot).Enabled = (0)
                    cboVolSaved(iSlot).Enabled = (0)
                Case "Vup-Pdown"
                    iSlot = 1
                    LabelVol(iSlot).Enabled = (0)
                    CheckNoVdown.Enabled = (0)
                    iSlot = 2
                    LabelVol(iSlot).Enabled = (-1)
                    txtVol_USS(iSlot).Enabled = (-1)
                    cboUnit_Vol_USS(iSlot).Enabled = (-1)
                    cboVolSaved(iSlot).Enabled = True
                Case "Vup-Vdown"
                    iSlot = 1
                    LabelVol(iSlot).Enabled = (-1)
                    CheckNoVdown.Enabled = (-1)
                    iSlot = 2
                    LabelVol(iSlot).Enabled = (-1)
                    txtVol_USS(iSlot).Enabled = (-1)
                    cboUnit_Vol_USS(iSlot).Enabled = (-1)
                    cboVolSaved(iSlot).Enabled = (-1)
            End Select
        End With

    End Sub
    ''' <summary>
    ''' The text boxes carry their numeric format string in AccessibleDescription; this copies each
    ''' slot's format, 0 to 4 for pressure and 2 for volume, back into the record that
    ''' Actualise_Frames wrote it from.
    ''' </summary>
    Sub Actualise_Format()
        Dim iSlot As Integer

        With Permeability_USS
            iSlot = 0
            .Pressure_F(iSlot) = txt_Pressure(iSlot).AccessibleDescription

            iSlot = 2
            .Vol_USS_F(iSlot) = txtVol_USS(iSlot).AccessibleDescription

            For iSlot = 1 To 2
                .Pressure_F(iSlot) = txt_Pressure(iSlot).AccessibleDescription
            Next iSlot

            For iSlot = 3 To 4
                .Pressure_F(iSlot) = txt_Pressure(iSlot).AccessibleDescription
            Next iSlot
        End With
    End Sub
    ''' <summary>
    ''' Pushes the record into the controls; setting them would fire the change handlers, so the
    ''' flag stays raised until the end.
    ''' </summary>
    Sub Actualise_Frames()
        ' A failing step, such as a missing unit factor, is skipped rather than aborting, so
        ' execution still reaches the flag reset below.
        On Error Resume Next

        GEN_Defaut.Navigation.Flag_ActualiseFrames = True

        ' Keeps the shared index at 7 or above while this form is refreshed; Validate_Renamed
        ' refuses to run when it is 0.
        If Indice < 7 Then Indice = 7

        LabelSampleName.Text = Permeability.Type_Experiment.ToString() & " - Sample: " & GEN_Defaut.GEN_Info.SampleName
        ' Visibility and enabled state are set first, so the checks and values below land on
        ' controls already arranged for this experiment type.
        Actualise_ExperimentType()

        Dim iSlot As Integer
        Dim Valeur As Double

        ' Exactly one initial-sample option ends up checked only when P_Init_Sample holds one of
        ' "P1", "P2" or "P1P2" (in any case).
        With Permeability_USS
            'Init sample
            OptionInitSampleP(0).Checked = (.P_Init_Sample = "P1")
            OptionInitSampleP(1).Checked = (.P_Init_Sample = "P2")
            OptionInitSampleP(2).Checked = (.P_Init_Sample = "P1P2")

            'Init Press
            For iSlot = 0 To 4
                ' Each slot's radio group mirrors Type_Pressure; an unrecognised value leaves all
                ' three unchecked.
                OptionP_Constant(iSlot).Checked = (.Type_Pressure(iSlot) = "constant")
                OptionP_Initial(iSlot).Checked = (.Type_Pressure(iSlot) = "initial")
                OptionP_From_File(iSlot).Checked = (.Type_Pressure(iSlot) = "from_file")
                ' An empty unit defaults to "bar" and is written back into the record, so later
                ' conversions always have a unit.
                If .Pressure_U(iSlot) = "" Then .Pressure_U(iSlot) = "bar"
                cboUnit_Pressure(iSlot).Text = .Pressure_U(iSlot)
                ' The record stores SI values and the box shows them in the chosen unit; with a
                ' factor of 1e5 for the unit, an SI value of 2e5 is shown as 2 in that slot's
                ' format.
                Valeur = .Pressure_SI(iSlot) / Factor_Unit("pressure", .Pressure_U(iSlot))
                txt_Pressure(iSlot).Text = Format(Valeur, .Pressure_F(iSlot))
                txt_Pressure(iSlot).AccessibleDescription = .Pressure_F(iSlot)
            Next iSlot

            'Vol
            iSlot = 1
            ' The check box is re-derived only when a saved V down exists: it is ticked when the
            ' current V down is zero or negative.
            If .Vol_Saved_SI(iSlot, 1) > 0 Then
                CheckNoVdown.CheckState = Math.Abs(CShort(.Vol_USS_SI(iSlot) <= 0))
            End If
            ' The V down label is live only when V down is not suppressed and pressure is not
            ' imposed on that side.
            LabelVol(iSlot).Enabled = (CheckNoVdown.CheckState = System.Windows.Forms.CheckState.Unchecked) And (Not .P_Impose(iSlot))
            If LabelVol(iSlot).Enabled Then
                If .Vol_USS_U(iSlot) = "" Then .Vol_USS_U(iSlot) = "cm3"
                Valeur = .Vol_USS_SI(iSlot) / Factor_Unit("volume", .Vol_USS_U(iSlot))
                LabelVol(iSlot).Text = ("V down     " & Format(Valeur, .Vol_USS_F(iSlot)) & "   " & .Vol_USS_U(iSlot))
            End If

            'Sum
            iSlot = 2
            ' A non-zero Vol_Index selects a saved volume, and Validate_Renamed then ignores the
            ' text box, so the box is coloured read-only; index 0 means the typed value is used.
            cboVolSaved(iSlot).SelectedIndex = .Vol_Index(iSlot)
            If .Vol_USS_U(iSlot) = "" Then .Vol_USS_U(iSlot) = "cm3"
            cboUnit_Vol_USS(iSlot).Text = .Vol_USS_U(iSlot)
            Valeur = .Vol_USS_SI(iSlot) / Factor_Unit("volume", .Vol_USS_U(iSlot))
            txtVol_USS(iSlot).Text = Format(Valeur, .Vol_USS_F(iSlot))
            txtVol_USS(iSlot).AccessibleDescription = .Vol_USS_F(iSlot)
            If .Vol_Index(iSlot) <> 0 Then
                txtVol_USS(iSlot).BackColor = Color_Read_Only
            Else
                txtVol_USS(iSlot).BackColor = Color_Write
            End If

            ' The diagram is chosen after the options, because Actualise_Schemas_Manipe reads the
            ' record values confirmed above.
            Actualise_Schemas_Manipe()

            GEN_Defaut.Navigation.Flag_ActualiseFrames = False
            Exit Sub

        End With

        GEN_Defaut.Navigation.Flag_ActualiseFrames = False
    End Sub
    ''' <summary>
    ''' Picks the two diagrams from the experiment type: Image_Shown(0) follows the initial sample
    ''' pressure and Image_Shown(1) follows how the imposed side's pressure is held.
    ''' </summary>
    Sub Actualise_Schemas_Manipe()

        With Permeability_USS
            'Init
            Select Case Permeability.Type_Experiment
                ' "P1P2" uses the shared pseudo image for these two types; for "Vup-Vdown" that
                ' case changes nothing, and any unlisted type leaves the previous image in place.
                Case "Pup-Vdown"
                    Select Case .P_Init_Sample
                        Case "P1"
                            Image_Shown(0).Image = Image_PuVd_Pd(0).Image
                        Case "P2"
                            Image_Shown(0).Image = Image_PuVd_Pu(0).Image
                        Case "P1P2"
                            Image_Shown(0).Image = Image_Pseudo(0).Image
                    End Select

                Case "Vup-Pdown"
                    Select Case .P_Init_Sample
                        Case "P1"
                            Image_Shown(0).Image = Image_VuPd_Pd(0).Image
                        Case "P2"
                            Image_Shown(0).Image = Image_VuPd_Pu(0).Image
                        Case "P1P2"
                            Image_Shown(0).Image = Image_Pseudo(0).Image
                    End Select

                Case "Vup-Vdown"
                    Select Case .P_Init_Sample
                        Case "P1"
                            Image_Shown(0).Image = Image_VuVd_Pd(0).Image
                        Case "P2"
                            Image_Shown(0).Image = Image_VuVd_Pu(0).Image
                        Case "P1P2"

                    End Select
            End Select

            'Opened
            Select Case Permeability.Type_Experiment
                ' Only the side with an imposed pressure decides the second diagram: slot 2 for
                ' "Pup-Vdown" and slot 1 for "Vup-Pdown", with "constant" choosing a different
                ' picture than any other type.
                Case "Pup-Vdown"
                    Select Case .Type_Pressure(2)
                        Case "constant"
                            Image_Shown(1).Image = Image_PuVd_Pd(1).Image
                        Case Else
                            Image_Shown(1).Image = Image_PuVd_Pu(2).Image
                    End Select

                Case "Vup-Pdown"
                    Select Case .Type_Pressure(1)
                        Case "constant"
                            Image_Shown(1).Image = Image_VuPd_Pd(1).Image
                        Case Else
                            Image_Shown(1).Image = Image_VuPd_Pu(2).Image
                    End Select

                Case "Vup-Vdown"
                    Image_Shown(1).Image = Image_VuVd_Pd(1).Image

            End Select
        End With

    End Sub
    ''' <summary>
    ''' Copies file data into the edit-point buffers for pressure slots 1 and 2 when they come from
    ''' file, using the shared index to pick the buffer.
    ''' </summary>
    Private Sub Data_to_EditPts()
        Dim Param_Ind As Integer
        Dim iSlot As Integer

        ' The shared index is saved and restored because each slot temporarily repoints it: slot 1
        ' uses 7 and slot 2 uses 8.
        Param_Ind = GEN_Definitions.Indice

        For iSlot = 1 To 2
            GEN_Definitions.Indice = 6 + iSlot
            ' The tests are case-insensitive under Option Compare Text, so "from_file" also
            ' triggers the copy.
            Select Case Permeability_USS.Type_Pressure(iSlot)
                Case "Initial"
                Case "constant"
                Case "From_File"
                    GEN_DataPoints_to_EditPoints()
            End Select
        Next

        GEN_Definitions.Indice = Param_Ind

    End Sub
    ''' <summary>
    ''' Reads every control into Permeability_USS in SI units, closes edit-point views that could
    ''' show stale data, marks the project modified and refreshes the home form's sheets.
    ''' </summary>
    Public Sub Validate_Renamed()
        ' Conversion errors jump to the handler below, which reports them and resumes at the next
        ' statement, so one bad field does not stop the rest from being stored.
        On Error GoTo Error_

        ' An index of 0 means no option is chosen; the record is left untouched.
        If Indice = 0 Then
            MsgBox("error: an option must be selected")
            Exit Sub

        End If

        GEN_Defaut.Navigation.Fit_Asked = False

        'Fermeture des feuilles filles
        Dim IndSave As Integer
        Dim iSlot As Integer
        Dim Valeur As Double

        ' The loop overwrites the shared index to hide each edit-point graph, so it is saved first
        ' and restored after.
        IndSave = Indice
        For iSlot = 1 To GEN_IndexMax
            GEN_Definitions.Indice = iSlot
            VAR_DisplayGraph_EditPoints(GEN_Definitions.Indice).Visible = False
        Next iSlot
        Indice = IndSave
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
            frmGEN_EditPoints.Close()
        End If
        '    Fin fermeture feuilles filles

        GEN_Defaut.Navigation.Modif = True

        With Permeability_USS

            ' Setup option 1 or 2 marks pressure as imposed on that side; option 0 imposes
            ' neither.
            For iSlot = 1 To 2
                .P_Impose(iSlot) = OptionSetUp(iSlot).Checked
            Next iSlot
            ' When any pressure is imposed, the fit is limited to the first parameter.
            .P_input = (.P_Impose(1) Or .P_Impose(2))
            If .P_input Then
                .P_Fit(1) = (-1)
                .P_Fit(2) = False
                .P_Fit(3) = False
            End If

            'pressure
            If OptionInitSampleP(0).Checked Then .P_Init_Sample = "P1"
            If OptionInitSampleP(1).Checked Then .P_Init_Sample = "P2"
            If OptionInitSampleP(2).Checked Then .P_Init_Sample = "P1P2"


            ' Slot 0 has no radio groups, so its type is never changed here; "Initial" and
            ' "From_File" are stored with these capitals, and the readers rely on case-insensitive
            ' comparison.
            For iSlot = 1 To 4
                If OptionP_Constant(iSlot).Checked Then .Type_Pressure(iSlot) = "constant"
                If OptionP_Initial(iSlot).Checked Then .Type_Pressure(iSlot) = "Initial"
                If OptionP_From_File(iSlot).Checked Then .Type_Pressure(iSlot) = "From_File"
            Next iSlot

            For iSlot = 0 To 4
                .Pressure_U(iSlot) = cboUnit_Pressure(iSlot).Text
                ' The current SI value is first re-expressed in the chosen unit so that Valeur
                ' holds a fallback.
                Valeur = .Pressure_SI(iSlot) / Factor_Unit("pressure", .Pressure_U(iSlot))
                ' Under Option Strict Off the text converts implicitly; non-numeric text raises
                ' error 13, Valeur keeps the fallback, and the next line writes back the unchanged
                ' SI value (for example, old SI 3e5 with factor 1e5 gives fallback 3, and 3 × 1e5
                ' = 3e5).
                Valeur = txt_Pressure(iSlot).Text
                ' A valid entry is stored in SI; for example, "3" in a unit with factor 1e5 gives
                ' 3e5.
                .Pressure_SI(iSlot) = Valeur * Factor_Unit("pressure", .Pressure_U(iSlot))
            Next iSlot

            'V reservoirs
            .Vol_Index(1) = 0
            ' V down never uses a saved-volume index; only the summed volume can select one.
            .Vol_Index(2) = cboVolSaved(2).SelectedIndex
            iSlot = 1
            ' A ticked box stores zero V down; otherwise the first saved V down, with its unit and
            ' format, becomes the current value.
            If CheckNoVdown.CheckState = System.Windows.Forms.CheckState.Checked Then
                .Vol_USS_SI(iSlot) = 0
            Else
                .Vol_USS_SI(iSlot) = .Vol_Saved_SI(iSlot, 1)
                .Vol_USS_U(iSlot) = .Vol_Saved_U(iSlot, 1)
                .Vol_USS_F(iSlot) = .Vol_Saved_F(iSlot, 1)
            End If

            iSlot = 2
            .Vol_USS_U(iSlot) = cboUnit_Vol_USS(iSlot).Text
            ' With a saved volume selected, its SI value is taken directly and the typed text is
            ' ignored; the unit is still taken from the combo.
            If .Vol_Index(iSlot) <> 0 Then
                .Vol_USS_SI(iSlot) = .Vol_Saved_SI(iSlot, .Vol_Index(iSlot))
            Else
                ' Same fallback as for pressures: a non-numeric entry leaves the stored SI volume
                ' unchanged.
                Valeur = .Vol_USS_SI(iSlot) / Factor_Unit("volume", .Vol_USS_U(iSlot))
                Valeur = txtVol_USS(iSlot).Text
                .Vol_USS_SI(iSlot) = Valeur * Factor_Unit("volume", .Vol_USS_U(iSlot))
            End If

            ' Formats are synchronised and the dependent sheets refreshed only after every field
            ' has been stored, so they see a complete record.
            Actualise_Format()
            frmPERM_Home.PERM_Actualisation_Feuilles()

            ' Leaving here keeps a successful run from falling into the error handler.
            Exit Sub
        End With

' Only a type mismatch (error 13) gets a message, shown once for each failing field; any other
' error is passed over silently, and Resume Next returns to the statement after the one that
' failed.
Error_:
        If Err.Number = 13 Then
            MsgBox("error: missing or non numeric data")
        End If
        Resume Next
    End Sub
End Class
