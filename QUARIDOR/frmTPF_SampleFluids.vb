' Drives a window that edits sample dimensions, porosity, permeability, inertial coefficients and
' the reference and non-reference fluids. Load builds the indexed control arrays, restores the
' saved position, sets colours and fills the unit and fluid combo boxes. After that, almost every
' edit, unit change or selection change is passed to Validate_Renamed. Each handler that changes
' shared data first returns while Navigation.Flag_ActualiseFrames or
' Navigation.Flag_Initialization is True, so changes made by code during a refresh or setup do not
' start validation again. The two fluid buttons pass RefFluid or NonRefFluid to
' frmGEN_Fluid_Properties through the shared Fluid_Gen.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTPF_SampleFluids
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Runs Validate_Renamed when the window loses activation, so typed values are kept without
    ''' pressing the validate button.
    ''' </summary>
    Private Sub frmTPF_SampleFluids_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate

        ' Opening frmGEN_Fluid_Properties from the fluid buttons sets Flag_Initialization around
        ' Show, so the Deactivate it causes stops here.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' Records the key held down in shared Navigation flags, where code outside this form can read
    ''' it; KeyPreview, set in Load, makes the form see keys before the focused control.
    ''' </summary>
    Private Sub frmTPF_SampleFluids_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData carries the modifier bits above the key code, so integer division by &H10000
        ' shifts them down; Ctrl+Shift+A gives KeyData &H30041, divided gives 3, and And 7 keeps 3
        ' (1 Shift, 2 Ctrl, 4 Alt).
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = (Shift And 7)
    End Sub

    ''' <summary>
    ''' Clears both shared key flags on release, so a later reader never sees a stale key; the two
    ''' locals computed here are not used.
    ''' </summary>
    Private Sub frmTPF_SampleFluids_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    ''' <summary>
    ''' Order matters: the control arrays must exist before the combo loop indexes cboUnitPorosity
    ''' and cboUnitPermeability, and Feuille_Visible is set only at the end.
    ''' </summary>
    Private Sub frmTPF_SampleFluids_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim k As Object
        Dim obj As Object
        Dim index As Short
        Dim arrControls() As Object
        Dim c As Object

        KeyPreview = True

        ' Each InitArray call returns an Object array for one name prefix; a typed array of the
        ' same length is created and filled with Array.Copy so later code can index it, e.g.
        ' cboUnitPermeability(2).
        arrControls = GEN_Fonctions.InitArray(Me, "_OptionInertial_", Nothing)
        OptionInertial = New System.Windows.Forms.RadioButton(arrControls.Length - 1) {}
        Array.Copy(arrControls, OptionInertial, OptionInertial.Length)
        arrControls = GEN_Fonctions.InitArray(Me, "_cboUnitPermeability_", Nothing)
        cboUnitPermeability = New System.Windows.Forms.ComboBox(arrControls.Length - 1) {}
        Array.Copy(arrControls, cboUnitPermeability, cboUnitPermeability.Length)
        arrControls = GEN_Fonctions.InitArray(Me, "_cboUnitPorosity_", Nothing)
        cboUnitPorosity = New System.Windows.Forms.ComboBox(arrControls.Length - 1) {}
        Array.Copy(arrControls, cboUnitPorosity, cboUnitPorosity.Length)
        arrControls = GEN_Fonctions.InitArray(Me, "_lblInertial_", Nothing)
        lblInertial = New System.Windows.Forms.Label(arrControls.Length - 1) {}
        Array.Copy(arrControls, lblInertial, lblInertial.Length)
        arrControls = GEN_Fonctions.InitArray(Me, "_lblNonRef_", Nothing)
        lblNonRef = New System.Windows.Forms.Label(arrControls.Length - 1) {}
        Array.Copy(arrControls, lblNonRef, lblNonRef.Length)
        arrControls = GEN_Fonctions.InitArray(Me, "_lblPerm_", Nothing)
        lblPerm = New System.Windows.Forms.Label(arrControls.Length - 1) {}
        Array.Copy(arrControls, lblPerm, lblPerm.Length)
        arrControls = GEN_Fonctions.InitArray(Me, "_lblPorosity_", Nothing)
        lblPorosity = New System.Windows.Forms.Label(arrControls.Length - 1) {}
        Array.Copy(arrControls, lblPorosity, lblPorosity.Length)
        arrControls = GEN_Fonctions.InitArray(Me, "_lblRef_", Nothing)
        lblRef = New System.Windows.Forms.Label(arrControls.Length - 1) {}
        Array.Copy(arrControls, lblRef, lblRef.Length)
        arrControls = GEN_Fonctions.InitArray(Me, "_txtSamplePermeability_", Nothing)
        txtSamplePermeability = New System.Windows.Forms.TextBox(arrControls.Length - 1) {}
        Array.Copy(arrControls, txtSamplePermeability, txtSamplePermeability.Length)
        arrControls = GEN_Fonctions.InitArray(Me, "_txtSamplePorosity_", Nothing)
        txtSamplePorosity = New System.Windows.Forms.TextBox(arrControls.Length - 1) {}
        Array.Copy(arrControls, txtSamplePorosity, txtSamplePorosity.Length)

        ' The saved position is read from the registry with defaults 2025 and 0 on first run; the
        ' size is then fixed at 276 by 733, so a saved size is never used.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_SampleFluidsLeft", 2025))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_SampleFluidsTop", 0))
        Me.Width = 276
        Me.Height = 733

        ' Keeps the window reachable: 2500/15 is about 166.7, so with Main_Height 800 and a saved
        ' Top of 700, 866.7 exceeds 800 and Top resets to 20; with Main_Width 1920 and the default
        ' Left 2025, 2025 plus about 66.7 exceeds it and Left becomes 67.
        If Me.Top + 2500 / 15 > GEN_Defaut.GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 1000 / 15 > GEN_Defaut.GEN_Info.Main_Width Then Me.Left = 67
        Me.BackColor = Color_Data

        GEN_Fonctions.UpdateFrameFont(Me)

        ' Sets the data colour on top-level group boxes, radio buttons and check boxes, and on the
        ' check boxes, labels and radio buttons directly inside each group box; top-level labels
        ' and more deeply nested controls are not reached.
        For Each k In Me.Controls
            If (TypeOf k Is System.Windows.Forms.GroupBox) Then
                k.BackColor = Color_Data
                ' Copying to an Object variable lets the loop read Controls through late binding,
                ' which Option Strict Off permits.
                obj = k
                For Each c In obj.Controls
                    If (TypeOf c Is System.Windows.Forms.CheckBox) Or (TypeOf c Is System.Windows.Forms.Label) Or (TypeOf c Is System.Windows.Forms.RadioButton) Then
                        c.BackColor = Color_Data
                    End If
                Next c
            ElseIf (TypeOf k Is System.Windows.Forms.RadioButton) Then
                k.BackColor = Color_Data
            ElseIf (TypeOf k Is System.Windows.Forms.CheckBox) Then
                k.BackColor = Color_Data
            End If
        Next k

        ' These inertial controls are coloured by name as well, so they get the data colour
        ' wherever they sit, since the loop above reaches only one level inside a group box.
        Me.frameInertial.BackColor = Color_Data
        Me._OptionInertial_0.BackColor = Color_Data
        Me._OptionInertial_1.BackColor = Color_Data
        Me._lblInertial_0.BackColor = Color_Data
        Me._lblInertial_1.BackColor = Color_Data

        ' Chargement des comboboxes
        GEN_Combo_Unit(Me.cboUnitLength, "length")
        ' Each unit combo gets the unit family of its quantity; the diameter and length boxes both
        ' use the length list.
        GEN_Combo_Unit(Me.cboUnitDiameter, "length")
        GEN_Combo_Unit(Me.cboUnitSection, "section")
        GEN_Combo_Unit(Me.cboUnitPoreVolume, "volume")
        ' Porosity has two indexed unit boxes and permeability has three, so the loop covers
        ' indices 0 and 1 of both, and index 2 of permeability follows on its own; fewer than
        ' three permeability boxes would raise an index error here.
        For index = 0 To 1
            GEN_Combo_Unit(Me.cboUnitPorosity(index), "porosity")
            GEN_Combo_Unit(Me.cboUnitPermeability(index), "permeability")
        Next index
        GEN_Combo_Unit(Me.cboUnitPermeability(2), "permeability")
        GEN_Combo_Unit(Me.cboUnitBetaRef, "inverse_length")
        GEN_Combo_Unit(Me.cboUnitBetaNonRef, "inverse_length")
        Combo_Type_Heterogeneity(Me.cboHeterogeneity)

        ' The fluid lists are filled before their unit combos. Because Flag_Initialization is not
        ' checked during Load, a selection change raised while filling runs the change handlers,
        ' which guard only on the shared flags.
        combo_TPF_RefFluid(Me.cboRefFluid)
        GEN_Combo_Unit(Me.cboUnitRefFluidViscosity, "viscosity")
        GEN_Combo_Unit(Me.cboUnitRefFluidDensity, "density")
        combo_TPF_nonrefFluid(Me.cboNonRefFluid)
        GEN_Combo_Unit(Me.cboUnitNonRefFluidViscosity, "viscosity")
        GEN_Combo_Unit(Me.cboUnitNonRefFluidDensity, "density")

        ' Option Compare Text makes this test ignore case, so "Free" or "FREE" also disables both
        ' fluid property buttons.
        If GEN_Definitions.Company.LicenseType = "free" Then
            cmdRefFluidProperties.Enabled = False
            cmdNonRefFluidProperties.Enabled = False
        End If

        ' Marks the window open in the shared visibility table; FormClosed clears the same entry.
        Navigation.Feuille_Visible(FORM_TPF_SAMPLE_PROPERTIES) = True
    End Sub
    ''' <summary>
    ''' Runs a last Validate_Renamed unless the program is exiting, then saves the position and
    ''' clears the visibility entry.
    ''' </summary>
    Private Sub frmTPF_SampleFluids_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If (Navigation.Flag_exit = False) Then Validate_Renamed()

        ' Only a normal window state is saved, because the Left and Top of a minimized or
        ' maximized window are not its normal position, and Load would restore them next time.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_SampleFluidsLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_SampleFluidsTop", CStr(Me.Top))
        End If
        Navigation.Feuille_Visible(FORM_TPF_SAMPLE_PROPERTIES) = False
    End Sub


    ''' <summary>
    ''' Opens the shared fluid property window for the non-reference fluid. The tag is set before
    ''' the assignment, so Fluid_Gen carries it whether the assignment shares or copies the object.
    ''' </summary>
    Private Sub cmdNonRefFluidProperties_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNonRefFluidProperties.Click

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        NonRefFluid.Ref_NonRef = "nonreffluid"
        Fluid_Gen = NonRefFluid
        ' Raising Flag_Initialization around Show makes the Deactivate of this form, and any
        ' guarded handler that fires meanwhile, return early. The flag is lowered before
        ' Actualise_Frames, so the property window then refreshes from Fluid_Gen.
        Navigation.Flag_Initialization = True
        frmGEN_Fluid_Properties.Show()
        Navigation.Flag_Initialization = False
        frmGEN_Fluid_Properties.Actualise_Frames()

    End Sub


    ''' <summary>
    ''' Same steps as the non-reference button, with RefFluid and the "reffluid" tag.
    ''' </summary>
    Private Sub cmdRefFluidProperties_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRefFluidProperties.Click

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        RefFluid.Ref_NonRef = "reffluid"
        Fluid_Gen = RefFluid
        Navigation.Flag_Initialization = True
        frmGEN_Fluid_Properties.Show()
        Navigation.Flag_Initialization = False
        frmGEN_Fluid_Properties.Actualise_Frames()

    End Sub


    ''' <summary>
    ''' Explicit validation; it is skipped under the same flags as every automatic path.
    ''' </summary>
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Validate_Renamed()

    End Sub


    ''' <summary>
    ''' Each selection and unit-change handler below only checks the two flags and calls
    ''' Validate_Renamed, so a unit change takes effect at once.
    ''' </summary>
    Private Sub cboPc_PermPhi_Type_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPc_PermPhi_Type.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Validate_Renamed()

    End Sub
    Private Sub cboHeterogeneity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHeterogeneity.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnitBetaNonRef_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitBetaNonRef.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnitBetaRef_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitBetaRef.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnitLength_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitLength.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnitdiameter_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitDiameter.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnitsection_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitSection.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnitporevolume_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitPoreVolume.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnitPorosity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnitPorosity_0.SelectedIndexChanged, _cboUnitPorosity_1.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnitpermeability_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnitPermeability_2.SelectedIndexChanged, _cboUnitPermeability_0.SelectedIndexChanged, _cboUnitPermeability_1.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitRefFluidViscosity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitRefFluidViscosity.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cboUnitNonRefFluidViscosity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitNonRefFluidViscosity.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnitRefFluiddensity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitRefFluidDensity.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub
    Private Sub cboUnitNonRefFluiddensity_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitNonRefFluidDensity.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Stops both fluid combos showing the same fluid; with Option Compare Text, "Water" and
    ''' "water" count as equal, and the non-reference combo is set to "nonref". If that text matches
    ''' an item, its selection changes and its own handler also runs.
    ''' </summary>
    Private Sub cboRefFluid_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboRefFluid.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Me.cboRefFluid.Text = Me.cboNonRefFluid.Text Then Me.cboNonRefFluid.Text = "nonref"
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Mirror of the reference-fluid rule: a clash resets the reference combo to "ref" before
    ''' validation.
    ''' </summary>
    Private Sub cbononRefFluid_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboNonRefFluid.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        If Me.cboRefFluid.Text = Me.cboNonRefFluid.Text Then Me.cboRefFluid.Text = "ref"
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' CBool of the check state gives False only for Unchecked, so Indeterminate also counts as
    ''' visible. This path calls Actualise_Frames to show or hide the inertial controls rather than
    ''' Validate_Renamed.
    ''' </summary>
    Private Sub CheckInertial_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckInertial.CheckStateChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        TPF_flow.Inertial_Visible = CBool(Me.CheckInertial.CheckState)
        Actualise_Frames()
    End Sub

    ''' <summary>
    ''' Diameter, section and pore volume are exclusive ways to give the sample size; the chosen one
    ''' enables only its own text box and unit combo.
    ''' </summary>
    Private Sub OptionDiameter_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionDiameter.CheckedChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        ' Unchecking the other two options raises their CheckedChanged with Checked False, so
        ' those handlers do nothing and there is no loop. No validation runs here; values flow
        ' through the text boxes' Validating events.
        If (eventSender.Checked) Then
            OptionDiameter.Checked = True
            optionSection.Checked = False
            OptionPoreVolume.Checked = False

            txtSampleDiameter.Enabled = True
            txtSampleSection.Enabled = False
            txtSamplePoreVolume.Enabled = False
            cboUnitDiameter.Enabled = True
            cboUnitSection.Enabled = False
            cboUnitPoreVolume.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Both inertial radio buttons share this handler and each raises CheckedChanged on a change,
    ''' so the Checked test keeps only the newly selected one.
    ''' </summary>
    Private Sub OptionInertial_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionInertial_0.CheckedChanged, _OptionInertial_1.CheckedChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        If (eventSender.Checked) Then
            ' GetIndex gives the button's position in the OptionInertial array, 0 or 1, and that
            ' index is stored directly as the input mode.
            Dim Index As Short = GetIndex(eventSender)
            If Navigation.Flag_ActualiseFrames = True Then Exit Sub
            If Navigation.Flag_Initialization = True Then Exit Sub

            ' DOC : pour propagation immediate et MaJ fenetres de profils
            TPF_flow.B_Or_beta_Input = Index
            Actualise_Control()

        End If
    End Sub

    ''' <summary>
    ''' Same exclusive switch as the diameter option, enabling only the section text box and its
    ''' unit combo.
    ''' </summary>
    Private Sub OptionSection_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionSection.CheckedChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        If (eventSender.Checked) Then
            OptionDiameter.Checked = False
            optionSection.Checked = True
            OptionPoreVolume.Checked = False

            txtSampleDiameter.Enabled = False
            txtSampleSection.Enabled = True
            txtSamplePoreVolume.Enabled = False

            cboUnitDiameter.Enabled = False
            cboUnitSection.Enabled = True
            cboUnitPoreVolume.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same exclusive switch, enabling only the pore-volume text box and its unit combo.
    ''' </summary>
    Private Sub OptionPoreVolume_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionPoreVolume.CheckedChanged

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        If (eventSender.Checked) Then
            OptionDiameter.Checked = False
            optionSection.Checked = False
            OptionPoreVolume.Checked = True

            txtSampleDiameter.Enabled = False
            txtSampleSection.Enabled = False
            txtSamplePoreVolume.Enabled = True
            cboUnitDiameter.Enabled = False
            cboUnitSection.Enabled = False
            cboUnitPoreVolume.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each Enter handler selects the whole text of the active control, which is the box being
    ''' entered, so typing replaces the old value.
    ''' </summary>
    Private Sub txtBetaNonRef_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBetaNonRef.Enter
        SelectAllText(Me.ActiveControl)

    End Sub

    Private Sub txtBetaRef_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBetaRef.Enter
        SelectAllText(Me.ActiveControl)

    End Sub
    Private Sub txtBNonRef_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBNonRef.Enter
        SelectAllText(Me.ActiveControl)

    End Sub
    Private Sub txtBRef_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBRef.Enter
        SelectAllText(Me.ActiveControl)

    End Sub

    Private Sub txtNonRefFluidDensity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonRefFluidDensity.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtNonRefFluidViscosity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNonRefFluidViscosity.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtRefFluidDensity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRefFluidDensity.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtRefFluidViscosity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRefFluidViscosity.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtSampleDiameter_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSampleDiameter.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    Private Sub txtSampleLength_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSampleLength.Enter
        SelectAllText(Me.ActiveControl)
    End Sub

    ''' <summary>
    ''' Validating runs when focus leaves the box, which is when a typed length reaches
    ''' Validate_Renamed; the cancel argument is never set, so focus always moves on.
    ''' </summary>
    Private Sub txtSampleLength_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSampleLength.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub txtSamplediameter_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSampleDiameter.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Validate_Renamed()

    End Sub

    ''' <summary>
    ''' One handler serves all three indexed permeability boxes.
    ''' </summary>
    Private Sub txtSamplePermeability_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSamplePermeability_2.Enter, _txtSamplePermeability_0.Enter, _txtSamplePermeability_1.Enter
        SelectAllText(Me.ActiveControl)
    End Sub


    Private Sub txtSamplePoreVolume_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSamplePoreVolume.Enter
        SelectAllText(Me.ActiveControl)
    End Sub


    Private Sub txtSamplePorosity_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtSamplePermeability_2.Enter, _txtSamplePermeability_0.Enter, _txtSamplePermeability_1.Enter
        SelectAllText(Me.ActiveControl)
    End Sub
    ''' <summary>
    ''' Both indexed porosity boxes share this validation path.
    ''' </summary>
    Private Sub txtSampleporosity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtSamplePorosity_0.Validating, _txtSamplePorosity_1.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Validate_Renamed()
    End Sub

    Private Sub txtSampleSection_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSampleSection.Enter
        SelectAllText(Me.ActiveControl)

    End Sub

    ''' <summary>
    ''' Section edits are validated on leaving the box.
    ''' </summary>
    Private Sub txtSamplesection_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSampleSection.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub

        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' Pore-volume edits are validated on leaving the box, under both flags.
    ''' </summary>
    Private Sub txtSampleporevolume_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSamplePoreVolume.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' All three permeability boxes validate through this one handler.
    ''' </summary>
    Private Sub txtSamplepermeability_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtSamplePermeability_2.Validating, _txtSamplePermeability_0.Validating, _txtSamplePermeability_1.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Validate_Renamed()
    End Sub

    ''' <summary>
    ''' The fluid viscosity and density boxes below each call Validate_Renamed on leaving, under the
    ''' same two flags.
    ''' </summary>
    Private Sub txtRefFluidViscosity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRefFluidViscosity.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub txtNonRefFluidViscosity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNonRefFluidViscosity.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Validate_Renamed()

    End Sub
    Private Sub txtRefFluiddensity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtRefFluidDensity.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Validate_Renamed()

    End Sub

    Private Sub txtNonRefFluiddensity_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtNonRefFluidDensity.Validating

        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub

        Validate_Renamed()

    End Sub
End Class
