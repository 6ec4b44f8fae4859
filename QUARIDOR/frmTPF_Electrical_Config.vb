' Keeps the electrical-measurement settings in TPF_Defaut.TPF_flow and this form's controls in
' step. Actualise_Frames copies TPF_flow into the controls while Flag_ActualiseFrames is raised.
' The change handlers check that flag and Flag_Initialization first, so they do not write back
' during a refresh. User edits flow the other way through Validate_Renamed, which reads every
' control into TPF_flow, stores display formats through Actualise_Format, points the global Indice
' at slot 155 and reruns TPF_Moteur. The electrode buttons load or clear slot 155, and
' cmdMeasureToData_Click copies edit-point results into data slots 60, 32 and 36.
Option Compare Text
#Region "frmTPF_Electrical_Config: form showing parameters and data of the electrical measurements "

#Region "gestion of Inlets/Outlets electrodes"

Partial Friend Class frmTPF_Electrical_Config
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Attaches the form as an MDI child of frmGEN_Main and shows that main form, so the parent is
	''' on screen whenever this form is created.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponent()
		Me.MdiParent = My.Forms.frmGEN_Main
		My.Forms.frmGEN_Main.Show()
	End Sub

	''' <summary>
	''' TextChanged fires on every typed character as well as on a list selection. A selection in
	''' cboUnit_Vpower also raises SelectedIndexChanged, handled further down, and each of the two
	''' handlers runs a validation.
	''' </summary>
	Private Sub cboUnit_Vpower_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboUnit_Vpower.TextChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub 'to be sure the updateFrames is not triggered at initialisation step (called by GEN_load_samples_Read
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub

        Validate_Renamed()
    End Sub

	Private Sub frmTPF_Electrical_Config_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' Keys.Shift, Control and Alt are &H10000, &H20000 and &H40000, so integer division by
		' &H10000 leaves 1, 2 or 4 for them. For example, Ctrl+A (&H20041) gives 2.
		Dim Shift As Short = eventArgs.KeyData \ &H10000

        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        ' And 7 keeps only the Shift, Ctrl and Alt bits of the modifier value.
        GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7
	End Sub

	Private Sub frmTPF_Electrical_Config_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Releasing any key clears both shared flags, so the stored key state only lasts while a
        ' key is held.
        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0
	End Sub

	Private Sub frmTPF_Electrical_Config_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' KeyPreview makes the form receive KeyDown/KeyUp before the focused child control, so the
        ' navigation flags are set whichever control has focus.
        Me.KeyPreview = True

        ' The position is read back from the application's "Settings_v8" section and defaults to 0
        ' when no setting is stored.
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Electrical_ConfigLeft", CStr(0))))
        Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Electrical_ConfigTop", CStr(0))))

		' The form is pulled back when its saved corner lies too close to the main window's bottom
		' or right edge. For example, Top 700 with Main_Height 800 gives 866 > 800, so Top becomes
		' 20.
		If (Me.Top + 166 > GEN_Defaut.GEN_Info.Main_Height) Then Me.Top = 20
		If (Me.Left + 66 > GEN_Defaut.GEN_Info.Main_Width) Then Me.Left = 66

        Me.Width = 496
		Me.Height = 445

		Dim arr As Object

		' InitArray gathers the form's controls whose names carry the given prefix. Each typed
		' array below gets exactly arr.Length slots and is filled by Array.Copy, so the later
		' index lookups depend on that naming.
		arr = GEN_Fonctions.InitArray(Me, "_Image_Manip_", Nothing)
		Image_Manip = New PictureBox(arr.Length - 1) {}
		Array.Copy(arr, Image_Manip, Image_Manip.Length)

		arr = GEN_Fonctions.InitArray(Me, "_Imagelaw_", Nothing)
		Imagelaw = New PictureBox(arr.Length - 1) {}
		Array.Copy(arr, Imagelaw, Imagelaw.Length)
		arr = GEN_Fonctions.InitArray(Me, "_OptionCurrent_", Nothing)
		OptionCurrent = New RadioButton(arr.Length - 1) {}
		Array.Copy(arr, OptionCurrent, OptionCurrent.Length)
		arr = GEN_Fonctions.InitArray(Me, "_OptionLaw_", Nothing)
		OptionLaw = New RadioButton(arr.Length - 1) {}
		Array.Copy(arr, OptionLaw, OptionLaw.Length)
		arr = GEN_Fonctions.InitArray(Me, "_OptionRload_", Nothing)
		OptionRload = New RadioButton(arr.Length - 1) {}
		Array.Copy(arr, OptionRload, OptionRload.Length)
		arr = GEN_Fonctions.InitArray(Me, "_OptionVpower_", Nothing)
		OptionVpower = New RadioButton(arr.Length - 1) {}
		Array.Copy(arr, OptionVpower, OptionVpower.Length)
		arr = GEN_Fonctions.InitArray(Me, "_checkRcontact_", Nothing)
		checkRcontact = New CheckBox(arr.Length - 1) {}
		Array.Copy(arr, checkRcontact, checkRcontact.Length)
		arr = GEN_Fonctions.InitArray(Me, "_cmdElectrodes_", Nothing)
		cmdElectrodes = New Button(arr.Length - 1) {}
		Array.Copy(arr, cmdElectrodes, cmdElectrodes.Length)
		arr = GEN_Fonctions.InitArray(Me, "_lblElectrodes_", Nothing)
		lblElectrodes = New Label(arr.Length - 1) {}
		Array.Copy(arr, lblElectrodes, lblElectrodes.Length)
		arr = GEN_Fonctions.InitArray(Me, "_txtNum_", Nothing)
		txtNum = New TextBox(arr.Length - 1) {}
		Array.Copy(arr, txtNum, txtNum.Length)
		arr = GEN_Fonctions.InitArray(Me, "_txtParam_", Nothing)
		txtParam = New TextBox(arr.Length - 1) {}
		Array.Copy(arr, txtParam, txtParam.Length)

		' Fonts and the experiment colour are applied to the form and to every GroupBox directly
		' on it. Nested group boxes are not reached by this loop.
		GEN_Fonctions.UpdateFrameFont(Me)
		Me.BackColor = GEN_Definitions.Color_Experiment
		For Each ctrl As Object In Me.Controls
			If TypeOf ctrl Is System.Windows.Forms.GroupBox Then
				ctrl.BackColor = GEN_Definitions.Color_Experiment
			End If
		Next ctrl
        ' Each unit combo is filled with the units of its physical quantity before any value is
        ' shown in it.
        Call GEN_Combo_Unit(cboUnit_Current_Saturated, "intensity")
        Call GEN_Combo_Unit(cboUnit_Rload, "resistance")
        Call GEN_Combo_Unit(cboUnit_Rload_Saturated, "resistance")
        Call GEN_Combo_Unit(cboUnit_Vpower_Saturated, "voltage")

        Call GEN_Combo_Unit(cboUnit_Current, "intensity")
        Call GEN_Combo_Unit(cboUnit_Vpower, "voltage")
		' Slot 73 of Feuille_Visible marks this form as open. FormClosed clears it again.
		GEN_Defaut.Navigation.Feuille_Visible(73) = True
	End Sub

	Private Sub frmTPF_Electrical_Config_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' The position is saved only for a normal window, so a minimized or maximized position is
		' never stored for the next Load.
		If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Electrical_ConfigLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Electrical_ConfigTop", CStr(Me.Top))
		End If

		GEN_Defaut.Navigation.Feuille_Visible(73) = False
	End Sub

	''' <summary>
	''' One handler serves three unit combos. Like the other change handlers, it does nothing during
	''' initialization or while Actualise_Frames is filling the controls.
	''' </summary>
	Private Sub cboUnit_Current_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit_Vpower.SelectedIndexChanged, cboUnit_Current.SelectedIndexChanged, cboUnit_Current_Saturated.SelectedIndexChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub

		Validate_Renamed()
	End Sub

	Private Sub checkRcontact_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _checkRcontact_1.CheckStateChanged, _checkRcontact_0.CheckStateChanged
		Dim Index As Short

        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
		' The index of the clicked check box is taken before the refresh check. It picks the
		' matching picture in Image_Manip.
		Index = GEN_Fonctions.getIndex(eventSender)

        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub

		' The diagram shown follows the index of the check box that changed, not its new state.
		Image_Shown.Image = Image_Manip(Index).Image
		Validate_Renamed()
	End Sub

	Private Sub CheckTemperature_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkTemperature.CheckStateChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub
	''' <summary>
	''' Button 0 loads or opens the electrode positions, and button 1 clears them. Both work on data
	''' slot 155, which is selected through the global Indice.
	''' </summary>
	Private Sub cmdElectrodes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdElectrodes_0.Click, _cmdElectrodes_1.Click
        Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

		GEN_Definitions.Indice = 155
		Select Case Index
			Case 0
                ' Flags the simulation and the data as modified before the loader opens, so the
                ' edited points are taken into account afterwards.
                TPF_Defaut.TPF_Simul.Modif = True
                GEN_Defaut.Navigation.Flag_ModifyData = True
				GEN_Gestion_Graphs.GEN_Lance_LoadData()
			Case 1
                ' With no stored points, only a message is shown and nothing is reset.
                If GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints = 0 Then
                    MsgBox("no data to remove")
                Else

                    Dim Msg As Object
                    Dim Reponse As Object

                    Dim Buttons As Object
                    Dim Title As Object
                    Msg = "This action will erease the existing points. Continue ?"
                    ' 291 = 3 (Yes/No/Cancel) + 32 (question icon) + 256 (second button as
                    ' default), so "No" is preselected.
                    Buttons = 291
                    Title = "removing data points "
                    Reponse = MsgBox(Msg, Buttons, Title)
                    Select Case Reponse

                        ' Only "Yes" goes on to erase.
                        Case MsgBoxResult.No, MsgBoxResult.Cancel
                            Exit Sub
                    End Select
                    ' The point counts for both the added points and the data points of slot 155
                    ' are set to zero.
                    GEN_Defaut.VAR_DataPoints_Added(GEN_Definitions.Indice).NbPoints = 0
                    GEN_Defaut.VAR_DataPoints(GEN_Definitions.Indice).NbPoints = 0
                    ' The three edit-point slots for 155 each receive a clone of a newly declared
                    ' EditPoints, so they do not share one instance.
                    Dim EditPoints As GEN_Definitions.EditPoints
                    GEN_Defaut.VAR_EditPoints(GEN_Definitions.Indice) = EditPoints.Clone
                    GEN_Defaut.VAR_EditPoints_Cor(GEN_Definitions.Indice) = EditPoints.Clone
                    GEN_Defaut.VAR_EditPoints_NoCor(GEN_Definitions.Indice) = EditPoints.Clone
                    ' The fit type and the X range of slot 155 are reset with the points.
                    GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).Analytical_Type = ""
                    GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).LargerX_Values_SI = 0.0#
                    GEN_Defaut.VAR_InfoProperties(GEN_Definitions.Indice).LowerX_Values_SI = 0.0#

                    ' The computation engine reruns on the now empty electrode set.
                    GEN_Defaut.Navigation.Retour_DataPoints = True
                    GEN_Defaut.Navigation.Modif = True
                    TPF_Fonctions.TPF_Moteur()
                End If
		End Select

	End Sub

	Private Sub cmdValidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		Validate_Renamed()
	End Sub

	Private Sub lblElectrodes_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles _lblElectrodes_0.MouseMove, _lblElectrodes_1.MouseMove
		' MouseButtons.Left is &H100000, so a left button held down gives 1 here.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Integer = eventArgs.X
		Dim Y As Integer = eventArgs.Y
		Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
		Dim t As Double

        ' t > 0 only for index 1 and when both factor pairs have the same sign. For X=100, Y=100:
        ' 1*50*50*50*150 > 0, so the tip shows. For X=10, Y=100: (-40)*140*50*150 < 0, so it
        ' hides. The tip also shows when X and Y both lie outside 50..150 and 50..250. Index 0
        ' always hides it.
        t = CDbl(Index) * (X - 50) * (150 - X) * (Y - 50) * (250 - Y)
        If t <= 0 Then
            With Me.txtToolTip
                .Visible = False
            End With

        Else
            With Me.txtToolTip
                ' The tip text comes from the label's Tag, and an empty Tag keeps the box hidden.
                .Text = Me.lblElectrodes(Index).Tag
                .Visible = (Len(.Text) > 0)
                .Left = Me.lblElectrodes(Index).Left + X
                ' The box is placed above the label, offset by the frame's top, so it tracks the
                ' mouse horizontally.
                .Top = Me.FrameElectrodes.Top + Me.lblElectrodes(Index).Top - .Height - 100
            End With
        End If


	End Sub

	Private Sub OptionLaw_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionVpower_0.Click, _OptionVpower_1.Click, _OptionCurrent_1.Click, _OptionCurrent_0.Click, _OptionLaw_2.Click, _OptionLaw_1.Click, _OptionLaw_0.Click, _OptionRload_1.Click, _OptionRload_0.Click, _OptionRload_Valeur_1.Click, _OptionRload_Valeur_0.Click
		Dim Index As Short
		If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub

        ' The sender is late-bound, and only the button that becomes checked validates. The button
        ' being unchecked in the same group does not trigger a second pass.
        If eventSender.Checked Then

            Index = GEN_Fonctions.getIndex(eventSender)

            If GEN_Defaut.Navigation.Flag_ActualiseFrames Then Exit Sub
            Validate_Renamed()
        End If
	End Sub

	''' <summary>
	''' Selecting the whole text on entry makes typing replace the old value.
	''' </summary>
	Private Sub txtParam_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
		GEN_Fonctions.SelectAllText(Me.ActiveControl)

	End Sub

	Private Sub txtParam_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
		' Cancel is read and written back unchanged, so validation never keeps focus in the box,
		' even when the value is rejected.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Index As Short = GEN_Fonctions.getIndex(eventSender)
        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
		Validate_Renamed()
EventExitSub:
		eventArgs.Cancel = Cancel
	End Sub

	Private Sub txtCurrent_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCurrent.Enter

		GEN_Fonctions.SelectAllText(Me.ActiveControl)

	End Sub

	Private Sub txtCurrent_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCurrent.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

        If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
		Validate_Renamed()
EventExitSub:
		eventArgs.Cancel = Cancel
	End Sub


	Private Sub txtToolTip_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtToolTip.TextChanged
        If GEN_Defaut.Navigation.Flag_Initialization Then Exit Sub
        Dim t As String
        Dim tt() As String
        Dim i As Integer
        Dim Biggest As Integer
        Dim nbtt As Integer
        t = txtToolTip.Text
        ' Split on CR+LF gives one entry per line of the tooltip text.
        tt = Split(t, Chr(13) + Chr(10))
        nbtt = UBound(tt) + 1
        Biggest = 0
        For i = 0 To UBound(tt)
            If Biggest < Len(tt(i)) Then Biggest = i
        Next i


	End Sub


	''' <summary>
	''' The Format pattern of each box is kept in its AccessibleDescription. This method copies
	''' those patterns back into TPF_flow so that Actualise_Frames formats the values the same way
	''' next time.
	''' </summary>
	Public Sub Actualise_Format()
        Dim i As Integer
        With TPF_Defaut.TPF_flow
            For i = 0 To 2
                ' Only the format row of the current law is written. The other laws keep their own
                ' patterns.
                .RI_Param_F(.RI_law, i) = txtParam(i).AccessibleDescription
            Next i
            .RI_Current_F = txtCurrent.AccessibleDescription
            .RI_Current_Saturated_F = txtCurrent_Saturated.AccessibleDescription
            .RI_Rload_F = txtRload.AccessibleDescription
            .RI_Rload_Saturated_F = txtRload_Saturated.AccessibleDescription
            .RI_Vpower_Saturated_F = txtVpower_Saturated.AccessibleDescription
            .RI_Vpower_F = txtVpower.AccessibleDescription
        End With
	End Sub

	''' <summary>
	''' Fills every control from TPF_flow. Flag_ActualiseFrames stays raised throughout, so the
	''' Checked, CheckState and Text changes made here do not run Validate_Renamed.
	''' </summary>
	Public Sub Actualise_Frames()
        GEN_Defaut.Navigation.Flag_ActualiseFrames = True
        ' Any error skips to the next statement, so the method always reaches the line that lowers
        ' Flag_ActualiseFrames.
        On Error Resume Next

		Dim NB As Integer
		Dim r As Double
        With TPF_Defaut.TPF_flow
            OptionRload(0).Checked = .RI_Rload_In
            OptionRload(1).Checked = Not (.RI_Rload_In)

            If .RI_Rload_In Then
                Image_Shown.Image = Image_Manip(0).Image
            Else
                Image_Shown.Image = Image_Manip(1).Image
            End If

            ' CInt(True) is -1 and Abs turns it into 1 (Checked). False gives 0 (Unchecked).
            checkRcontact(0).CheckState = System.Math.Abs(CInt(.RI_Rcontact(0)))
            checkRcontact(1).CheckState = System.Math.Abs(CInt(.RI_Rcontact(1)))

            checkTemperature.CheckState = System.Math.Abs(CInt(.RI_Temperature))

            ' The electrode count is the number of edit points in slot 155. It also decides
            ' whether the remove button is enabled.
            NB = VAR_EditPoints(155).NbPoints
            lblElectrodes(0).Text = "nb of electrodes (max " + CStr(.RI_Electrodes_Max) + "): " + CStr(NB)
            If NB > 0 Then
                cmdElectrodes(0).Text = "view/modify"
                cmdElectrodes(1).Enabled = True
                ToolTip1.SetToolTip(cmdElectrodes(1), Nothing)
                ' With electrodes loaded but a pore volume of zero or less, the warning label is
                ' shown with its tooltip.
                If Sample.PoreVolume_SI <= 0 Then
                    lblElectrodes(1).Visible = True
                    ToolTip1.SetToolTip(lblElectrodes(1), "Pore volume is zero")
                Else
                    lblElectrodes(1).Visible = False
                    ToolTip1.SetToolTip(lblElectrodes(1), Nothing)
                End If
            Else
                cmdElectrodes(0).Text = "load"
                cmdElectrodes(1).Enabled = False
            End If

            ' RI_law indexes the option buttons, the law pictures and the rows of RI_Param, so it
            ' must stay within 0..2.
            OptionLaw(.RI_law).Checked = True
            ImageLaw_shown.Image = Imagelaw(.RI_law).Image
            For NB = 0 To 2
                txtParam(NB).Text = Format(.RI_Param(.RI_law, NB), .RI_Param_F(.RI_law, NB))
                txtParam(NB).AccessibleDescription = .RI_Param_F(.RI_law, NB)
            Next NB
            ' Law 2 disables the first and third parameters and both numeric settings, leaving
            ' only the middle parameter editable.
            txtParam(0).Enabled = (Not (.RI_law = 2))
            txtParam(2).Enabled = (Not (.RI_law = 2))
            txtNum(0).Text = Format(.RI_Num_Eps, "0.00e+00")
            txtNum(1).Text = Format(.RI_Num_Nmax, "0")
            txtNum(0).Enabled = (Not (.RI_law = 2))
            txtNum(1).Enabled = (Not (.RI_law = 2))

            OptionCurrent(0).Checked = .RI_CurrentFromData
            OptionCurrent(1).Checked = Not (.RI_CurrentFromData)
            ' For strings, = Nothing is also true for "", so an empty or missing unit falls back
            ' to mA.
            If .RI_Current_U = Nothing Then .RI_Current_U = "mA"
            cboUnit_Current.Text = .RI_Current_U
            ' The displayed value is the SI value divided by the unit factor, and Validate_Renamed
            ' multiplies it back. If Factor_Unit gives 0.001 for mA, then 0.002 in SI shows as 2.
            r = .RI_Current_SI / Factor_Unit("intensity", .RI_Current_U)
            txtCurrent.Text = Format(r, .RI_Current_F)
            txtCurrent.AccessibleDescription = .RI_Current_F

            If .RI_Current_Saturated_U = Nothing Then .RI_Current_Saturated_U = "mA"
            cboUnit_Current_Saturated.Text = .RI_Current_Saturated_U
            r = .RI_Current_Saturated_SI / Factor_Unit("intensity", .RI_Current_Saturated_U)
            txtCurrent_Saturated.Text = Format(r, .RI_Current_Saturated_F)
            txtCurrent_Saturated.AccessibleDescription = .RI_Current_Saturated_F


            ' These two buttons are named directly rather than through a control array, and they
            ' choose whether the load resistance comes from data.
            _OptionRload_Valeur_0.Checked = .RI_RloadFromData
            _OptionRload_Valeur_1.Checked = Not (.RI_RloadFromData)
            If .RI_Rload_U = Nothing Then .RI_Rload_U = "ohm"
            cboUnit_Rload.Text = .RI_Rload_U
            r = .RI_Rload_SI / Factor_Unit("resistance", .RI_Rload_U)
            txtRload.Text = Format(r, .RI_Rload_F)
            txtRload.AccessibleDescription = .RI_Rload_F

            If .RI_Rload_Saturated_U = Nothing Then .RI_Rload_Saturated_U = "ohm"
            cboUnit_Rload_Saturated.Text = .RI_Rload_Saturated_U
            r = .RI_Rload_Saturated_SI / Factor_Unit("resistance", .RI_Rload_Saturated_U)
            txtRload_Saturated.Text = Format(r, .RI_Rload_Saturated_F)
            txtRload_Saturated.AccessibleDescription = .RI_Rload_Saturated_F

            OptionVpower(0).Checked = .RI_VpowerFromData
            OptionVpower(1).Checked = Not (.RI_VpowerFromData)
            If .RI_Vpower_U = Nothing Then .RI_Vpower_U = "mvolt"
            cboUnit_Vpower.Text = .RI_Vpower_U
            r = .RI_Vpower_SI / Factor_Unit("voltage", .RI_Vpower_U)
            txtVpower.Text = Format(r, .RI_Vpower_F)
            txtVpower.AccessibleDescription = .RI_Vpower_F

            If .RI_Vpower_Saturated_U = Nothing Then .RI_Vpower_Saturated_U = "mvolt"
            cboUnit_Vpower_Saturated.Text = .RI_Vpower_Saturated_U
            r = .RI_Vpower_Saturated_SI / Factor_Unit("voltage", .RI_Vpower_Saturated_U)
            txtVpower_Saturated.Text = Format(r, .RI_Vpower_Saturated_F)
            txtVpower_Saturated.AccessibleDescription = .RI_Vpower_Saturated_F
        End With
        ' The flag is lowered only here, so handlers validate again once the refresh is done.
        GEN_Defaut.Navigation.Flag_ActualiseFrames = False
	End Sub

	''' <summary>
	''' Writes every control into TPF_flow, stores the formats, then reruns TPF_Moteur on slot 155.
	''' Any change handler may call it, so it runs many times during editing.
	''' </summary>
	Public Sub Validate_Renamed()
        'read the controls and update TPF_Flow
        Dim i As Integer
        Dim i_param As Integer
        With TPF_Defaut.TPF_flow
            TPF_Defaut.TPF_flow.RI_Rload_In = OptionRload(0).Checked

            For i = 0 To 1
                ' Not (Not x) returns x for an integer, so the field receives the CheckState value
                ' (0 Unchecked, 1 Checked) converted to its own type.
                .RI_Rcontact(i) = Not (Not (checkRcontact(i).CheckState))
            Next i
            TPF_Defaut.TPF_flow.RI_Temperature = Not (Not (checkTemperature.CheckState))

            ' When the checked law differs from RI_law, only the law index and the boxes' stored
            ' formats change. The text boxes
            ' still show the previous law's parameters, and reading them here would overwrite the
            ' new law's stored values. The three parameters are read back only when the law is
            ' unchanged.
            For i = 0 To 2
                ' Only the first checked law button counts, and Exit For stops the search there.
                If OptionLaw(i).Checked Then
                    If Not (.RI_law = i) Then
                        .RI_law = i
                        For i_param = 0 To 2
                            txtParam(i_param).AccessibleDescription = .RI_Param_F(.RI_law, i_param)
                        Next i_param
                    Else
                        For i_param = 0 To 2
                            .RI_Param(.RI_law, i_param) = CDbl(txtParam(i_param).Text)
                        Next i_param
                    End If
                    Exit For
                End If
            Next i


            ' CDbl and CInt throw on text that is not a number. The fields assigned before that
            ' point keep their new values, and the engine is not rerun.
            .RI_Num_Eps = CDbl(txtNum(0).Text)
            ' Going through CDbl accepts text like "1e3". CInt then rounds half to even, so 2.5
            ' becomes 2.
            .RI_Num_Nmax = CInt(CDbl(txtNum(1).Text))


            .RI_CurrentFromData = OptionCurrent(0).Checked
            ' When the current comes from data, its box and unit combo are disabled, and the
            ' stored unit and SI value are left untouched.
            txtCurrent.Enabled = Not (.RI_CurrentFromData)
            cboUnit_Current.Enabled = txtCurrent.Enabled
            If Not .RI_CurrentFromData Then
                .RI_Current_U = cboUnit_Current.Text
                .RI_Current_SI = Factor_Unit("intensity", .RI_Current_U) * CDbl(txtCurrent.Text)
            End If
            ' The saturated values are always read, whatever the "from data" choices are.
            .RI_Current_Saturated_U = cboUnit_Current_Saturated.Text
            .RI_Current_Saturated_SI = Factor_Unit("intensity", .RI_Current_Saturated_U) * CDbl(txtCurrent_Saturated.Text)



            .RI_RloadFromData = _OptionRload_Valeur_0.Checked
            txtRload.Enabled = Not (.RI_RloadFromData)
            cboUnit_Rload.Enabled = txtRload.Enabled
            If Not .RI_RloadFromData Then
                .RI_Rload_U = cboUnit_Rload.Text
                .RI_Rload_SI = Factor_Unit("resistance", .RI_Rload_U) * CDbl(txtRload.Text)
            End If
            .RI_Rload_Saturated_U = cboUnit_Rload_Saturated.Text
            .RI_Rload_Saturated_SI = Factor_Unit("resistance", .RI_Rload_Saturated_U) * CDbl(txtRload_Saturated.Text)

            .RI_VpowerFromData = OptionVpower(0).Checked
            txtVpower.Enabled = Not (.RI_VpowerFromData)
            cboUnit_Vpower.Enabled = txtVpower.Enabled
            If Not .RI_VpowerFromData Then
                .RI_Vpower_U = cboUnit_Vpower.Text
                .RI_Vpower_SI = Factor_Unit("voltage", .RI_Vpower_U) * CDbl(txtVpower.Text)
            End If
            .RI_Vpower_Saturated_U = cboUnit_Vpower_Saturated.Text
            .RI_Vpower_Saturated_SI = Factor_Unit("voltage", .RI_Vpower_Saturated_U) * CDbl(txtVpower_Saturated.Text)
        End With
        ' Actualise_Format runs after TPF_flow is updated, so the stored patterns match the
        ' current law.
        Actualise_Format()

		' Indice is a shared global. Callers that need their own slot save and restore it around
		' this method.
		GEN_Definitions.Indice = 155
        GEN_Defaut.Navigation.Retour_DataPoints = True
		TPF_Fonctions.TPF_Moteur()
	End Sub

	Private Sub txtVpower_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtVpower.Enter

        GEN_Fonctions.SelectAllText(Me.ActiveControl)
	End Sub

	''' <summary>
	''' Like the other Validating handlers, this one skips validation during a refresh and never
	''' cancels the focus change.
	''' </summary>
	Private Sub txtVpower_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtVpower.Validating
		Dim Cancel As Boolean = eventArgs.Cancel

		If GEN_Defaut.Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Validate_Renamed()
EventExitSub:
		eventArgs.Cancel = Cancel

	End Sub

    Private Sub cmdMeasureToData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMeasureToData.Click
        Dim Buttons As Object
        Dim indice_Origine As Integer
        Dim tt As Integer
        Dim reponse As Object
        Dim Message As String
        Message = ""
        ' Confirmation is asked only when slot 60 has points or slot 36 has profiles to overwrite.
        If GEN_Defaut.VAR_DataPoints(60).NbPoints > 0 Or GEN_Defaut.VAR_DataPoints(36).NbProfils > 0 Then
            Message = "this action will erease the existing data. Continue ?"
            ' 36 = 4 (Yes/No) + 32 (question icon). "No" aborts before anything changes.
            Buttons = 36

            reponse = MsgBox(Message, CType(Buttons, MsgBoxStyle), "saturation from Electrical data")
            Select Case reponse
                Case MsgBoxResult.No
                    Exit Sub
            End Select
        End If
        ' Validate_Renamed and the steps below change the global Indice, so the caller's value is
        ' kept and restored at the end.
        indice_Origine = Indice
        ' Validation first brings TPF_flow up to date and reruns the engine, producing the
        ' edit-point results copied below.
        Validate_Renamed()
        Indice = 60
        tt = 162
        ' Indice is set to the target slot before the calls below, which take no slot argument.
        ' Slot 162's results go into slot 60, and only when slot 162 has points.
        If GEN_Defaut.VAR_EditPoints(tt).NbPoints > 0 Then
            With VAR_DataPoints(Indice)
                .Values_SI = VAR_EditPoints(tt).Values_SI.Clone
                .NbPoints = VAR_EditPoints(tt).NbPoints
                ' Slot 60 is marked as a linear fit before its edit points are built and fitted.
                VAR_InfoProperties(Indice).Analytical_Type = "linear"
                Call GEN_DataPoints_to_EditPoints()
                Call GEN_CalculFit_Fit()
            End With
        End If

        Indice = 32
        tt = 160
        ' Slot 160's points are copied into slot 32 without a fit. Their count becomes the number
        ' of profiles below.
        If GEN_Defaut.VAR_EditPoints(tt).NbPoints > 0 Then
            With VAR_DataPoints(Indice)
                .Values_SI = VAR_EditPoints(tt).Values_SI.Clone
                .NbPoints = VAR_EditPoints(tt).NbPoints
                Call GEN_DataPoints_to_EditPoints()
            End With
        End If

        Indice = 36
        With VAR_DataPoints(Indice)
            ' Each point of slot 32 becomes one time step and one profile in slot 36.
            .NbTimes = VAR_DataPoints(32).NbPoints
            .NbProfils = .NbTimes
            ' With resistance data there is one profile point per electrode. Otherwise there is
            ' one more, covering the segment after the last electrode.
            If VAR_DataPoints(161).UnitY_type = "resistance" Then
                .NbPoints = GEN_Defaut.VAR_DataPoints(155).NbPoints
            Else
                .NbPoints = GEN_Defaut.VAR_DataPoints(155).NbPoints + 1
            End If
            ' The arrays run from 0 to the counts. Column 0 holds the shared X positions, and
            ' profiles use columns 1..NbProfils.
            ReDim .Values_Profils_X(.NbPoints, .NbProfils)
            ReDim .Values_Profils_Y(.NbPoints, .NbProfils)
            ReDim .Values_Profils_Code(.NbPoints, .NbProfils)
        End With
        ' With no points or no profiles, the arrays stay empty and only the engine rerun follows.
        If VAR_DataPoints(Indice).NbPoints * VAR_DataPoints(Indice).NbProfils > 0 Then
            With VAR_DataPoints(Indice)
                Dim nb As Integer
                Dim p As Integer
                If VAR_DataPoints(161).UnitY_type = "resistance" Then
                    For p = 1 To .NbPoints
                        ' For resistance data, each point sits at its electrode position.
                        .Values_Profils_X(p, 0) = VAR_DataPoints(155).Values_SI(1, p)
                    Next p
                Else
                    For p = 1 To .NbPoints - 1
                        ' Otherwise each point lies midway between consecutive electrodes, and the
                        ' last one midway between the last electrode and the sample end. With
                        ' positions 0, 0.02, 0.06 at indices 0..2 and length 0.1, X is 0.01, 0.04
                        ' and 0.08.
                        .Values_Profils_X(p, 0) = 0.5 * (VAR_DataPoints(155).Values_SI(1, p) + VAR_DataPoints(155).Values_SI(1, p - 1))
                    Next p
                    .Values_Profils_X(.NbPoints, 0) = 0.5 * (Sample.Length_SI + VAR_DataPoints(155).Values_SI(1, .NbPoints - 1))
                End If
                For nb = 1 To .NbProfils
                    For p = 1 To .NbPoints
                        ' Point p of every profile reads edit-point slot 162+p. Points whose slot
                        ' is empty keep Y 0 and code 0 from the ReDim.
                        If VAR_EditPoints(162 + p).NbPoints <> 0 Then
                            .Values_Profils_X(p, nb) = .Values_Profils_X(p, 0)
                            .Values_Profils_Y(p, nb) = VAR_EditPoints(162 + p).Values_SI(2, nb)
                            .Values_Profils_Code(p, nb) = 1
                        End If
                    Next p
                Next nb
            End With
        End If

        ' The engine reruns on the new saturation data, then the caller's Indice is put back.
        TPF_Fonctions.TPF_Moteur()
        Indice = indice_Origine
    End Sub


End Class
#End Region
#End Region
