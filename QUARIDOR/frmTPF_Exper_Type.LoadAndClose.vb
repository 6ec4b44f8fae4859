' Drives the experiment-type form from opening to closing. On load it builds the form's control
' arrays from the named controls and restores the window position saved in the settings store. It
' then colours the controls, sizes the window from the sub-category, fills the unit combos and,
' for a "free" licence, locks several options. The show-more checkbox flips its caption, stores
' the choice and calls Actualise_Frames to re-lay the frames. On close the position is saved, and
' the Navigation.Feuille_Visible(29) flag set at load is cleared. Option Compare Text makes every
' string comparison here, including the Select Case tests on sub-categories and the licence check,
' case-insensitive.
Option Compare Text
Imports System.Drawing.Color
Imports System.Windows.Forms.Form
Imports QUARIDOR.GEN_Definitions
Imports QUARIDOR.GEN_Fonctions
Imports QUARIDOR.GEN_Combos
Imports QUARIDOR.GEN_Defaut
Imports QUARIDOR.TPF_Defaut
Partial Friend Class frmTPF_Exper_Type
    Inherits System.Windows.Forms.Form

    Private Sub frmTPF_Exper_Type_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'permits to trap keys
        KeyPreview = True
        Dim ctrl As Object
        Dim ControlArrayItems() As Object

        ' Each block copies InitArray's result into one of the form's typed control arrays. ReDim
        ' to Length - 1 makes the target exactly as long as the result, so Array.Copy fills every
        ' slot. An empty result gives ReDim (-1), which is a zero-length array.
        ControlArrayItems = InitArray(Me, "_LblPorousPlate_", Nothing)
        ReDim LblPorousPlate(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, LblPorousPlate, LblPorousPlate.Length)

        ControlArrayItems = InitArray(Me, "_cboPorousPlate_Unit_", Nothing)
        ReDim cboPorousPlate_Unit(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, cboPorousPlate_Unit, cboPorousPlate_Unit.Length)

        ControlArrayItems = InitArray(Me, "_cmdPsensors_", Nothing)
        ReDim cmdPsensors(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, cmdPsensors, cmdPsensors.Length)

        ControlArrayItems = InitArray(Me, "_lblCentri_", Nothing)
        ReDim lblCentri(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, lblCentri, lblCentri.Length)

        ControlArrayItems = InitArray(Me, "_lblCentri_DAQ_", Nothing)
        ReDim lblCentri_DAQ(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, lblCentri_DAQ, lblCentri_DAQ.Length)

        ControlArrayItems = InitArray(Me, "_lblGravity_", Nothing)
        ReDim lblGravity(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, lblGravity, lblGravity.Length)

        ControlArrayItems = InitArray(Me, "_lblPlate_", Nothing)
        ReDim lblPlate(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, lblPlate, lblPlate.Length)

        ControlArrayItems = InitArray(Me, "_lblPsensors_", Nothing)
        ReDim lblPsensors(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, lblPsensors, lblPsensors.Length)

        ControlArrayItems = InitArray(Me, "_lblResitance_", Nothing)
        ReDim lblResitance(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, lblResitance, lblResitance.Length)

        ControlArrayItems = InitArray(Me, "_lblSatInit_Fluid_", Nothing)
        ReDim lblSatInit_Fluid(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, lblSatInit_Fluid, lblSatInit_Fluid.Length)

        ControlArrayItems = InitArray(Me, "_optionExperimentType_", Nothing)
        ReDim optionExperimentType(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, optionExperimentType, optionExperimentType.Length)

        ControlArrayItems = InitArray(Me, "_optionR_InputRadius_", Nothing)
        ReDim optionR_InputRadius(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, optionR_InputRadius, optionR_InputRadius.Length)

        ControlArrayItems = InitArray(Me, "_optionSatInit_", Nothing)
        ReDim optionSatInit(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, optionSatInit, optionSatInit.Length)

        ControlArrayItems = InitArray(Me, "_txtCentri_InputRadius_", Nothing)
        ReDim txtCentri_InputRadius(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, txtCentri_InputRadius, txtCentri_InputRadius.Length)

        ControlArrayItems = InitArray(Me, "_txtPorousPlate_L_", Nothing)
        ReDim txtPorousPlate_L(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, txtPorousPlate_L, txtPorousPlate_L.Length)

        ControlArrayItems = InitArray(Me, "_txtPorousPlate_Perm_", Nothing)
        ReDim txtPorousPlate_Perm(ControlArrayItems.Length - 1)
        Array.Copy(ControlArrayItems, txtPorousPlate_Perm, txtPorousPlate_Perm.Length)

        'lecture de la position écran de la feuille
        Dim FormTop As Single
        Dim FormLeft As Single

        ' GetSetting returns 0 when the key is absent, and the text read is converted to Single
        ' implicitly. The keys are the ones written in FormClosed.
        FormLeft = GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Exper_TypeLeft", 0)
        FormTop = GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Exper_TypeTop", 0)

        ' Keeps the form on the main window. For example, with Main_Height 800 and a saved top of
        ' 700, 700 + 166.7 = 866.7 exceeds 800, so the top resets to 20. A left edge past
        ' Main_Width minus 66.7 resets to 66.7.
        If FormTop + 10000 / 60 > GEN_Info.Main_Height Then FormTop = 20
        If FormLeft + 4000 / 60 > GEN_Info.Main_Width Then FormLeft = 10000 / 150

        BackColor = Color_Experiment

        ' ctrl is Object, so BackColor and Controls are late-bound. The loop reaches only
        ' top-level controls and the direct children of each GroupBox. The named controls below
        ' are coloured explicitly after it.
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is GroupBox Then
                ctrl.BackColor = Color_Experiment
                For Each ctrl2 In ctrl.Controls
                    If TypeOf ctrl2 Is CheckBox Then
                        ctrl2.BackColor = Color_Experiment
                    ElseIf TypeOf ctrl2 Is Label Then
                        ctrl2.BackColor = Color_Experiment
                    ElseIf TypeOf ctrl2 Is RadioButton Then
                        ctrl2.BackColor = Color_Experiment
                    End If
                Next
            ElseIf TypeOf ctrl Is RadioButton Then
                ctrl.BackColor = Color_Experiment
            ElseIf TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = Color_Experiment
            End If
        Next
        _optionR_InputRadius_0.BackColor = Color_Experiment
        _optionR_InputRadius_1.BackColor = Color_Experiment
        _optionR_InputRadius_2.BackColor = Color_Experiment
        frameRminRmax.BackColor = Color_Experiment
        FrameOutletFeeFace.BackColor = Color_Experiment
        optionExit_NonRefFluid.BackColor = Color_Experiment
        optionExit_RefFluid.BackColor = Color_Experiment

        txtCentri_b.BackColor = Color_Read_Only


        ' Every centrifuge sub-category forces TPF_flow.ExperimentType to "centri", and
        ' Feuille_Type copies it. Any other sub-category sets only Feuille_Type and leaves
        ' TPF_flow.ExperimentType unchanged.
        Select Case GEN_Defaut.GEN_Info.SousCategorie
            Case "KrPcCentri", "TPF_Centri", "CentriDAQ"
                TPF_flow.ExperimentType = "centri"

                Feuille_Type = TPF_flow.ExperimentType
            Case "CentriVinci"
                TPF_flow.ExperimentType = "centri"
                Feuille_Type = TPF_flow.ExperimentType
            Case Else ' cas général
                Feuille_Type = "generale"
        End Select

        ' Positionne la form de la fenetre principale
        Dim Form_TPF_Width As Single
        Dim Form_TPF_Height As Single
        ' A centrifuge layout gets the narrower 340 x 545 window; any other gets 510 x 660.
        Select Case Feuille_Type
            Case "centri"
                Form_TPF_Width = 340
                Form_TPF_Height = 545
            Case Else
                Form_TPF_Width = 510
                Form_TPF_Height = 660
        End Select

        UpdateFrameFont(Me)
        SetBounds(FormLeft, FormTop, Form_TPF_Width, Form_TPF_Height)     ' en pixels

        ' cboPorousPlate_Unit(0) and (1) exist only after the control-array copy above, so this
        ' filling must come after it. Each call loads the units of the named category.
        GEN_Combo_Unit(cboPorousPlate_Unit(0), "length")
        GEN_Combo_Unit(cboLength_Unit, "length")
        GEN_Combo_Unit(cboPorousPlate_Unit(1), "permeability")
        GEN_Combo_Unit(cbocentriExternalPressure_U, "pressure")
        GEN_Combo_Unit(cbocentri_DAQ_TubeDiameter_U, "length")
        GEN_Combo_Unit(cboExternalPressure_Unit, "pressure")
        GEN_Combo_Unit(cboExternalPressure_Hybrid_Unit, "pressure")
        GEN_Combo_Unit(cboPatm_U, "pressure")
        GEN_Combo_Unit(cbo_SatInit_U, "saturation")
        GEN_Combo_Unit(cboSatImmobile_U, "saturation")

        ' The dX unit category follows channel 1's measure type, except that "volume" is mapped to
        ' "volume_sans_VP".
        Select Case GEN_Defaut.GEN_Info.SousCategorie
            Case "CentriDAQ", "CentriVinci"
                GEN_Combo_Unit(cboCentri_DAQ_Speed_Cor_U, "speed")
                If DAQ_Misc.Channel(1).TypeMeasure = "volume" Then
                    GEN_Combo_Unit(cboCentri_DAQ_dX_Cor_U, "volume_sans_VP")
                Else
                    GEN_Combo_Unit(cboCentri_DAQ_dX_Cor_U, DAQ_Misc.Channel(1).TypeMeasure)
                End If

        End Select
        CheckBoxShowMoreLess.Checked = False

        ' LicenseType is turned from Nothing into an empty string before the "free" test below.
        If IsNothing(GEN_Definitions.Company.LicenseType) = True Then
            GEN_Definitions.Company.LicenseType = ""
        End If

        ' A free licence disables the show-more checkbox and stores "False" for
        ' ExperimentTypeShowLess. It also disables several experiment types and forces horizontal
        ' orientation and the first initial-saturation option. Two centrifuge fields are zeroed
        ' and locked, and the calculate button is disabled.
        If GEN_Definitions.Company.LicenseType = "free" Then

            CheckBoxShowMoreLess.Enabled = False
            SaveSetting(My.Application.Info.Title, "Settings_v8", "ExperimentTypeShowLess", "False")

            _optionExperimentType_0.Enabled = False
            _optionExperimentType_3.Enabled = False
            _optionExperimentType_4.Enabled = False
            _optionExperimentType_5.Enabled = False
            _optionExperimentType_6.Enabled = False
            _optionExperimentType_8.Enabled = False

            optionTop.Enabled = False
            optionBottom.Enabled = False
            optionHorizontal.Checked = True

            _optionSatInit_1.Enabled = False
            _optionSatInit_2.Enabled = False
            _optionSatInit_0.Checked = True

            txtCentri_Plaque.Enabled = False
            txtCentri_Plaque.Text = "0"

            txtCentri_FreeLevel.Enabled = False
            txtCentri_FreeLevel.Text = "0"

            cmdCalculate_b.Enabled = False

        End If

        ' The stored text is converted to Boolean, with "False" as the default when the key is
        ' missing. True gives the "show less" caption.
        Dim Exper_Type_Show_Less As Boolean = GetSetting(My.Application.Info.Title, "Settings_v8", "ExperimentTypeShowLess", "False")
        If Exper_Type_Show_Less = True Then
            CheckBoxShowMoreLess.Text = "show less options"
        Else
            CheckBoxShowMoreLess.Text = "show more options"
        End If

        ' Index 29 marks this form as open; FormClosed resets it.
        Navigation.Feuille_Visible(29) = True


    End Sub

    ''' <summary>
    ''' Puts the show-more checkbox under the lowest visible top-level GroupBox and sizes the window
    ''' from it. For example, boxes ending at 210 and 370 give a checkbox top of 370 and a height of
    ''' 430. With no visible GroupBox the maximum stays 0, giving top 0 and height 60.
    ''' </summary>
    Private Sub CalculateWindowHeight()
        Dim MaxFrameHeight As Integer = 0
        Dim FrameBottom As Integer = 0

        ' Boucle sur tous les contrôles pour trouver la frame la plus basse
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is GroupBox Then
                If ctrl.Visible Then
                    FrameBottom = ctrl.Top + ctrl.Height
                    If FrameBottom > MaxFrameHeight Then
                        MaxFrameHeight = FrameBottom
                    End If
                End If
            End If
        Next

        ' Positionne CheckBoxShowMoreLess sous la frame la plus basse
        CheckBoxShowMoreLess.Top = MaxFrameHeight
        ' Right-aligns the checkbox with a 15-pixel margin from the form's width.
        CheckBoxShowMoreLess.Left = Me.Width - CheckBoxShowMoreLess.Width - 15
        Me.Height = MaxFrameHeight + 60

    End Sub

    ''' <summary>
    ''' Ignored while frames are being refreshed or the form is initialising, so a refresh cannot
    ''' flip the state.
    ''' </summary>
    Private Sub CheckBoxShowMore_Click(sender As Object, e As EventArgs) Handles CheckBoxShowMoreLess.Click

        Dim show_more_options As Boolean

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        ' The caption, not Checked, holds the current state: "show more options" means the extra
        ' options are hidden, and clicking reveals them.
        If CheckBoxShowMoreLess.Text = "show more options" Then
            show_more_options = True
            CheckBoxShowMoreLess.Text = "show less options"
        Else
            show_more_options = False
            CheckBoxShowMoreLess.Text = "show more options"
        End If
        ' The Boolean is saved under ExperimentTypeShowMore.
        SaveSetting(My.Application.Info.Title, "Settings_v8", "ExperimentTypeShowMore", show_more_options)
        ' Checked is reset so the box never stays ticked; only its caption changes.
        CheckBoxShowMoreLess.Checked = False

        ' Re-lays out the frames according to the new choice.
        Actualise_Frames()

    End Sub

    ''' <summary>
    ''' Moving the mouse over the form's own surface hides the tooltip text box.
    ''' </summary>
    Private Sub frmTPF_Exper_Type_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y

        txtToolTip.Visible = False

    End Sub

    Private Sub frmTPF_Exper_Type_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The incoming Cancel value is written back unchanged, so this handler never blocks
        ' closing.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub frmTPF_Exper_Type_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Saves the position only in the normal window state, so minimised or maximised
        ' coordinates are never restored by the next load. The values are saved as strings and
        ' read back as Single at load.
        If WindowState <> System.Windows.Forms.FormWindowState.Minimized And WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Exper_TypeLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Exper_TypeTop", CStr(Me.Top))
        End If

        Navigation.Feuille_Visible(29) = False

    End Sub

    ''' <summary>
    ''' Changing the initial-saturation unit runs Validate_Renamed, except during frame refresh or
    ''' initialisation, when combos are filled programmatically.
    ''' </summary>
    Private Sub cbo_SatInit_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbo_SatInit_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Validate_Renamed()

    End Sub


End Class
