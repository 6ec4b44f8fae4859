' Edits the settings of a block-time experiment: check boxes and option buttons copy their state
' into TPF_flow flags, then call Actualise_Placement_Control or Actualise_Frames to re-lay out the
' form. Load restores the saved window geometry, fills the unit combo boxes, sets the check boxes
' from TPF_flow and marks the form open in Navigation.Feuille_Visible. FormClosing runs
' Validate_Renamed, saves the geometry and clears that mark. Most handlers exit at once while
' Navigation.Flag_Initialization or Flag_ActualiseFrames is set, so changes the program makes
' itself are not written back. The key handlers keep the last key and modifier state in Navigation
' for other code to read.
Option Compare Text
Partial Friend Class frmTPF_Exper_BlocTimes
    Inherits System.Windows.Forms.Form

    Public WithEvents txtNbBlockTimes As System.Windows.Forms.NumericUpDown
    Private WithEvents CheckRapoportNumber As System.Windows.Forms.CheckBox
    Public WithEvents cboBlocTime_IFT_Unit As System.Windows.Forms.ComboBox
    Public WithEvents cboBlocTime_Viscosity_Unit As System.Windows.Forms.ComboBox
    Public WithEvents lblViscosity As System.Windows.Forms.Label
    Public WithEvents lblIFT As System.Windows.Forms.Label
    Public WithEvents cboBlocTime_C_Unit As System.Windows.Forms.ComboBox
    Public WithEvents lblC As System.Windows.Forms.Label

    ''' <summary>
    ''' Copies the box into TPF_flow.RapoportNumber_Bool and re-lays out the controls. It has no
    ''' Flag_Initialization guard, so it also runs when Load changes the box's state from TPF_flow.
    ''' </summary>
    Private Sub CheckRapoportNumber_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckRapoportNumber.CheckStateChanged
        ' CheckState is an enum read as a number here: Checked (1) and Indeterminate (2) both
        ' count as True, and only Unchecked (0) takes the Else branch.
        If CheckRapoportNumber.CheckState Then
            TPF_flow.RapoportNumber_Bool = True
            Actualise_Placement_Control()
        Else
            TPF_flow.RapoportNumber_Bool = False
            Actualise_Placement_Control()
        End If
    End Sub

    ''' <summary>
    ''' Turning the option on or off also shows or hides frmITWANumber, even when the
    ''' capillary-number box is still checked.
    ''' </summary>
    Private Sub CheckBondNumber_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBondNumber.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If CheckBondNumber.CheckState Then
            TPF_flow.BondNumber_Bool = True
            frmITWANumber.Visible = True
            Actualise_Placement_Control()
        Else
            TPF_flow.BondNumber_Bool = False
            frmITWANumber.Visible = False
            Actualise_Placement_Control()
        End If
    End Sub

    Private Sub CheckIFT_Viscosity_col_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckIFT_Viscosity_col.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        ' Negating the state turns Checked (1) into -1, which VB reads as True, and Unchecked (0)
        ' into 0, which it reads as False.
        TPF_flow.BlocTime_EOR_Show_Cols = -CheckIFT_Viscosity_col.CheckState
        ' frmITWANumber is only shown here, never hidden. Actualise_Frames runs in both cases.
        If TPF_flow.BlocTime_EOR_Show_Cols Then
            frmITWANumber.Visible = True
            Actualise_Placement_Control()
        End If
        Actualise_Frames()
    End Sub

    Private Sub CheckCapillaryNumber_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckCapillaryNumber.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If CheckCapillaryNumber.CheckState Then
            TPF_flow.CapillaryNumber_Bool = True
            frmITWANumber.Visible = True
            Actualise_Placement_Control()
        Else
            TPF_flow.CapillaryNumber_Bool = False
            frmITWANumber.Visible = False
            Actualise_Placement_Control()
        End If
    End Sub

    ''' <summary>
    ''' The Pc unit combo is visible only while the inlet-face capillary pressure option is on.
    ''' </summary>
    Private Sub CheckPcInletFace_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPcInletFace.CheckStateChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If CheckPcInletFace.CheckState Then
            TPF_flow.CapillaryPressure_Bool = True
            cboUnit_Pc.Visible = True
            Actualise_Placement_Control()
        Else
            TPF_flow.CapillaryPressure_Bool = False
            cboUnit_Pc.Visible = False
            Actualise_Placement_Control()
        End If
    End Sub

    Private Sub frmTPF_Exper_BlocTimes_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier bits sit above bit 16 of KeyData: Shift is &H10000, Control &H20000 and Alt
        ' &H40000. Integer division by &H10000 maps them to 1, 2 and 4, and And 7 keeps just those
        ' three. For example, Ctrl+S gives KeyData &H20053, then 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        With Navigation
            .Flag_KeyCode = KeyCode
            .Flag_KeyShift = Shift And 7
        End With
    End Sub
    Private Sub frmTPF_Exper_BlocTimes_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        With Navigation
            ' Both flags are cleared whenever any key is released, whatever is still held down.
            .Flag_KeyCode = 0
            .Flag_KeyShift = 0
        End With
    End Sub

    Private Sub frmTPF_Exper_BlocTimes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' With KeyPreview on, the form's KeyDown and KeyUp see keys before the focused child
        ' control does.
        KeyPreview = True
        Dim ControlArray() As Object
        ControlArray = InitArray(Me, "_OptionCentriSpeedFrom_", Nothing)
        ' ReDim to Length - 1 gives the same length as ControlArray, so Array.Copy takes every
        ' element. An empty result gives a zero-length array.
        ReDim OptionCentriSpeedFrom(ControlArray.Length - 1)
        System.Array.Copy(ControlArray, OptionCentriSpeedFrom, OptionCentriSpeedFrom.Length)
        ControlArray = InitArray(Me, "_lblParameters_", Nothing)
        ReDim lblParameters(ControlArray.Length - 1)
        System.Array.Copy(ControlArray, lblParameters, lblParameters.Length)
        ' Each value is read as a Single and then rounded by CInt. The defaults are 0, 0, 710 and
        ' 553 when no setting exists.
        Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Exper_BTLeft", CStr(0))))
        Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Exper_BTTop", CStr(0))))
        Width = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Exper_BTWidth", CStr(710))))
        Height = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Exper_BTHeight", CStr(553))))
        ' Keeps the form reachable inside the main window. For example, with Main_Height 800 and a
        ' saved Top of 700, 700 + 166 = 866 > 800, so Top becomes 20.
        If Top + 166 > GEN_Info.Main_Height Then
            Top = 20
        End If
        ' Likewise, a form whose Left + 66 goes past Main_Width is moved to Left = 66.
        If Left + 66 > GEN_Info.Main_Width Then
            Left = 66
        End If
        BackColor = Color_Experiment
        OptionTimeIncremental.BackColor = Color_Experiment
        OptionTimeCumulative.BackColor = Color_Experiment
        FrameVitesseMontee.BackColor = Color_Experiment
        CheckVitesseMontee.BackColor = Color_Experiment
        FrameCentriSpeedFromData.BackColor = Color_Experiment
        ' Both indexes must exist, so the form needs at least two _OptionCentriSpeedFrom_
        ' controls. With fewer, this throws IndexOutOfRangeException.
        OptionCentriSpeedFrom(0).BackColor = Color_Experiment
        OptionCentriSpeedFrom(1).BackColor = Color_Experiment
        CheckBondNumber.BackColor = Color_Experiment
        CheckCapillaryNumber.BackColor = Color_Experiment
        CheckPcInletFace.BackColor = Color_Experiment
        CheckRapoportNumber.BackColor = Color_Experiment
        frmITWANumber.BackColor = Color_Experiment
        ' CDbl(True) is -1 in VB, so a True flag becomes 1 (Checked) and False becomes 0
        ' (Unchecked).
        CheckBondNumber.CheckState = CInt(-CDbl(TPF_flow.BondNumber_Bool))
        CheckCapillaryNumber.CheckState = CInt(-CDbl(TPF_flow.CapillaryNumber_Bool))
        CheckPcInletFace.CheckState = CInt(-CDbl(TPF_flow.CapillaryPressure_Bool))
        CheckRapoportNumber.CheckState = CInt(-CDbl(TPF_flow.RapoportNumber_Bool))
        lblNbBLockTimes.Top = 24
        lblNbBLockTimes.Left = 232
        txtNbBlockTimes.Top = 24
        txtNbBlockTimes.Left = 333
        ' Each combo is filled with the units of the named quantity. The IFT and pressure
        ' categories are each used by two combos.
        GEN_Combo_Unit(cboBlocTime_Time_Unit, ("time"))
        GEN_Combo_Unit(cboBlocTime_Pressure_Unit, ("pressure"))
        GEN_Combo_Unit(cboBlocTime_Speed_Unit, ("speed"))
        GEN_Combo_Unit(cboBlocTime_Rate_unit, ("flowrate"))
        GEN_Combo_Unit(cboUnit_IFT, ("IFT"))
        GEN_Combo_Unit(cboUnit_Theta, ("angle"))
        GEN_Combo_Unit(cboUnit_Pc, ("pressure"))
        GEN_Combo_Unit(cboBlocTime_IFT_Unit, ("IFT"))
        GEN_Combo_Unit(cboBlocTime_Viscosity_Unit, ("viscosity"))
        GEN_Combo_Unit(cboBlocTime_C_Unit, ("concentration"))
        DefaultDataGridView(flextable)
        ' Marks this form as open, and FormClosing clears the flag.
        Navigation.Feuille_Visible(FORM_TPF_Exper_BlocTimes) = True
        Navigation.Flag_TestValidate = False
        Dim Column As System.Windows.Forms.DataGridViewColumn
        ' Every column must be NotSortable, because DataGridView refuses SelectionMode
        ' ColumnHeaderSelect while any column has Automatic sorting. The header-click handler
        ' below switches to that mode.
        For Each Column In flextable.Columns
            Column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub
    Private Sub frmTPF_Exper_BlocTimes_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        If Navigation.Flag_Initialization Then Exit Sub
        Dim ContainerTop As Integer = flextable.Top
        ' The grid is resized only when both new dimensions exceed 33 pixels. This keeps a
        ' minimised or very small form from giving it unusable bounds.
        If Me.ClientRectangle.Width - 16 > 33 And Me.ClientRectangle.Height - ContainerTop - 6 > 33 Then
            ' The grid fills the client area below its current top, with 8 pixels each side and 6
            ' below. For example, a 710 x 500 client area with Top 200 gives 694 x 294.
            flextable.SetBounds(8, ContainerTop, Me.ClientRectangle.Width - 16, Me.ClientRectangle.Height - ContainerTop - 6)
        End If
    End Sub
    Private Sub frmTPF_Exper_BlocTimes_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pending edits are committed first, before the window state and position are read and
        ' saved.
        Validate_Renamed()
        ' Geometry is saved only in the normal state, so minimised or maximised bounds never
        ' overwrite the saved size.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Exper_BTLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Exper_BTTop", CStr(Me.Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Exper_BTWidth", CStr(Me.Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Exper_BTHeight", CStr(Me.Height))
        End If
        Navigation.Feuille_Visible(FORM_TPF_Exper_BlocTimes) = False
    End Sub

    ''' <summary>
    ''' The unit combo handlers here and below do nothing beyond the initialization guard.
    ''' </summary>
    Private Sub cboBlocTime_Pressure_Unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBlocTime_Pressure_Unit.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
    End Sub

    Private Sub cboBlocTime_Rate_unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBlocTime_Rate_unit.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
    End Sub

    Private Sub cboBlocTime_Speed_Unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBlocTime_Speed_Unit.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
    End Sub
    Private Sub cboBlocTime_Time_Unit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBlocTime_Time_Unit.SelectedIndexChanged
        If Navigation.Flag_Initialization Then Exit Sub
    End Sub

    Private Sub CheckVitesseMontee_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckVitesseMontee.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If CheckVitesseMontee.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' A speed below 1e-30 counts as unset. Turning the ramp on for the first time then
            ' seeds it with 100 rpm, converted to SI through Factor_Speed, and shows 100 in the
            ' text box.
            If TPF_flow.Vitesse_Montee_On = False And TPF_flow.Vitesse_Montee_SI < 1.0# * 10 ^ -30 Then
                TPF_flow.Vitesse_Montee_SI = 100.0# * Factor_Speed("rpm")
                TextVitesseMontee.Text = "100"
            End If
            ' As above, Checked (1) negated gives -1, stored as True.
            TPF_flow.Vitesse_Montee_On = -CheckVitesseMontee.CheckState
            Actualise_Frames()
        Else
            TPF_flow.Vitesse_Montee_On = False
            Actualise_Frames()
        End If
    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        ' Uses the same commit routine that FormClosing calls.
        Validate_Renamed()
    End Sub

    Private Sub flexTable_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub flextable_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles flextable.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then  'check if right mouse button is clicked
            'popup menu...
            popUp.Items.Clear()
            Dim menuItem As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
            ' Each entry of mnuEdit is cast to ToolStripMenuItem, so every entry must be one. Only
            ' the text and image are copied, and all clicks go to mnuClick.
            For Each mnu As System.Windows.Forms.ToolStripMenuItem In frmGEN_MenuPopup.mnuEdit.DropDownItems
                menuItem = New System.Windows.Forms.ToolStripMenuItem
                menuItem.Text = mnu.Text
                menuItem.Image = mnu.Image
                AddHandler menuItem.Click, AddressOf mnuClick
                popUp.Items.Add(menuItem)
            Next mnu
            popUp.Show(Me.flextable, eventArgs.Location.X, eventArgs.Location.Y)
        End If
    End Sub

    Private Sub flextable_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles flextable.ColumnHeaderMouseClick
        Dim senderGrid As DataGridView = CType(sender, DataGridView)

        senderGrid.ClearSelection()
        ' The mode must be ColumnHeaderSelect before a column's Selected is set, because
        ' DataGridView throws InvalidOperationException otherwise.
        senderGrid.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        senderGrid.Columns(e.ColumnIndex).Selected = True
    End Sub

    Private Sub flextable_RowHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles flextable.RowHeaderMouseClick
        ' A right click on a row header is ignored, so the selection stays as it was when the
        ' popup menu opens.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        Dim senderGrid As DataGridView = CType(sender, DataGridView)

        senderGrid.ClearSelection()
        senderGrid.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        senderGrid.Rows(e.RowIndex).Selected = True
    End Sub
    Private Sub flextable_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles flextable.MouseClick
        GEN_PassRowHeaderClick(sender, e, AddressOf flextable_RowHeaderMouseClick)
    End Sub




    ''' <summary>
    ''' Receives both the Click of each popup item added on right-click and the popup's own MouseUp.
    ''' The sender may be an item or the popup, and it is passed on unchanged.
    ''' </summary>
    Sub mnuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles popUp.MouseUp
        frmGEN_Main.holdMenuClicked(sender)
    End Sub

    Private Sub OptionCentriSpeedFrom_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _OptionCentriSpeedFrom_1.CheckedChanged, _OptionCentriSpeedFrom_0.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        ' Both option buttons raise CheckedChanged when the choice moves, so only the newly
        ' checked button is handled.
        If eventSender.Checked Then
            Dim Index As Short = GetIndex(eventSender)
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            ' The properties of series 67 are cloned now so that WrongValue can put them back.
            Dim OldInfoProp As GEN_Definitions.InfoProperties = CType(VAR_InfoProperties(67).Clone, GEN_Definitions.InfoProperties)
            Dim MsgError As String
            ' Button 0 takes the speed from loaded data, so it is refused when series 67 has no
            ' points. Button 1 always skips the checks below.
            If VAR_DataPoints(67).NbPoints <= 0 And Index = 0 Then
                MsgError = "Please load data first."
            Else
                If OptionCentriSpeedFrom(0).Checked Then
                    With VAR_InfoProperties(67)
                        MsgError = ""
                        ' The data must start at or before t = 0 and reach the end of the last
                        ' block time, within 0.001. For example, with Duration 3600, offset 0 and
                        ' last X 3599.9: 3599.9 - 3600 + 0 = -0.1 < -0.001, so it is refused.
                        If .LowerX_Values_SI > 0# Or .LargerX_Values_SI - TPF_flow.Duration_SI + TPF_flow.BlocTime_1_Offset_SI < -0.001 Then
                            MsgError = "Speed data must exist at t=0 and at the end of the last block times."
                            MsgError = MsgError & vbCrLf & Space(15) & "Check first and last point in the Edit window."
                        End If
                    End With
                    If MsgError <> "" Then GoTo WrongValue
                    ' Taking speed from data switches off the separate speed ramp.
                    TPF_flow.Vitesse_Montee_On = False
                End If
                TPF_flow.Centri_Speed_From_Data = OptionCentriSpeedFrom(0).Checked
                Actualise_Frames()
                Exit Sub
            End If
' Reached by GoTo from the range check, or by falling through from the no-data branch.
WrongValue:
            MsgBox(MsgError)
            VAR_InfoProperties(67) = CType(OldInfoProp.Clone, GEN_Definitions.InfoProperties)
            OptionCentriSpeedFrom(0).Checked = False '  restore the old value
            ' Checking button 1 raises its own CheckedChanged. That call passes the checks and
            ' stores False in Centri_Speed_From_Data, then refreshes the frames.
            OptionCentriSpeedFrom(1).Checked = True
        End If
    End Sub

    ''' <summary>
    ''' This handler and the incremental one below change nothing besides running the guard.
    ''' </summary>
    Private Sub OptionTimeCumulative_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionTimeCumulative.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
        End If
    End Sub

    Private Sub OptionTimeIncremental_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionTimeIncremental.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
        End If
    End Sub

    Private Sub TextOffsetTime_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextOffsetTime.Enter
        ' Selecting all the text on entry means typing replaces the whole value.
        SelectAllText(ActiveControl)
    End Sub

    Private Sub TextVitesseMontee_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextVitesseMontee.Enter
        SelectAllText(ActiveControl)
    End Sub

    Private Sub TextVitesseMontee_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextVitesseMontee.Validating
        ' Cancel is written back unchanged, so this handler never stops focus from leaving the
        ' field.
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub
    Public Sub ActionApresModifCell()
    End Sub
End Class
