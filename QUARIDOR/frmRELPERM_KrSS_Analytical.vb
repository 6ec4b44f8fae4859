' Edits a table of steady-state two-fluid flow measurements and turns them into relative
' permeability points for the reference and non-reference fluids. The KrSS record holds every
' value in SI units. Actualise_Frames divides those values by unit factors to show them in the
' grid, and Validate_Renamed multiplies the grid cells back into SI and then calls
' Actualise_Frames to redraw. Calculate_KrSS validates first, drops rows where both rates are
' zero, applies Darcy's law to each row and fills data sets 2 and 3, which are then fitted.
' btnAutoLoad can pre-fill the record from blocktime data, and handlers return early while
' Navigation.Flag_ActualiseFrames or Flag_Initialization is set so that redrawing does not write
' back into the record. With Option Compare Text, every string comparison in this file ignores
' case, such as the Select Case tests on "drainage", "sat" and the row labels.
Option Compare Text
Friend Class frmRELPERM_KrSS_Analytical
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The context menu for the grid. It is emptied and rebuilt on each right-click in
	''' flextable_MouseUpEvent.
	''' </summary>
	Private WithEvents popUp As New ContextMenuStrip

	'  This subroutine is used to "link" the interface display with all the other subroutines and functions.
	' Indice is the parameter to be edited in multi parameters forms
    Private Sub frmRELPERM_KrSS_Analytical_KeyDown(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles Me.KeyDown
        With eventArgs
            Dim KeyCode As Short = CShort(.KeyCode)
            ' KeyData holds the modifier keys above bit 16, so integer division by &H10000 gives
            ' Shift=1, Control=2 and Alt=4. For example, Ctrl+Shift+A gives 3. The mask on the
            ' next lines keeps only these three bits.
            Dim Shift As Short = CShort(.KeyData \ &H10000)
            'UPGRADE_WARNING: Form event frmRELPERM_KrSS_Analytical.KeyDown has a new behavior.
            Navigation.Flag_KeyCode = KeyCode
            Navigation.Flag_KeyShift = CShort(Shift And (1 + 2 + 4))
        End With
    End Sub
    Private Sub frmRELPERM_KrSS_Analytical_KeyUp(ByVal eventSender As Object, ByVal eventArgs As KeyEventArgs) Handles Me.KeyUp
        With eventArgs
            Dim KeyCode As Short = CShort(.KeyCode)
            Dim Shift As Short = CShort(.KeyData \ &H10000)
            'UPGRADE_WARNING: Form event frmRELPERM_KrSS_Analytical.KeyUp has a new behavior.
            Navigation.Flag_KeyCode = 0
            Navigation.Flag_KeyShift = 0
        End With
    End Sub

    Private Sub frmRELPERM_KrSS_Analytical_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load

        ' KeyPreview sends key events to the form before the focused control, so the KeyDown and
        ' KeyUp handlers see keys typed in the grid as well.
        KeyPreview = True

        ' Position and size come from the saved user settings. The literal numbers are only used
        ' when no value has been stored yet.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "KrSS_AnalyticalLeft", CStr(136)))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "KrSS_AnalyticalTop", CStr(0)))
        Me.Width = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "KrSS_AnalyticalWidth", CStr(400)))
        Me.Height = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "KrSS_AnalyticalHeight", CStr(466)))

        ' Pulls the form back if the saved position is past the main window. For example, with
        ' Main_Height 800 and a saved Top of 700, 700+166 = 866 exceeds 800, so Top becomes 20.
        If Me.Top + 166 > GEN_Info.Main_Height Then
            Me.Top = 20
        End If
        If Me.Left + 66 > GEN_Info.Main_Width Then
            Me.Left = 66
        End If

        Me.BackColor = Color_Home
        optionImbibition.BackColor = Color_Home
        optionDrainage.BackColor = Color_Home
        checkGraphKr.BackColor = Color_Home

        frameOptionEffluent.BackColor = Color_Home
        optionSat_Volume.BackColor = Color_Home
        optionSat_Sat.BackColor = Color_Home

        cmdCalculate_Kr.BackColor = Color_Calculate

        ' Fills each unit combo with the units of its quantity. Validate_Renamed later reads the
        ' chosen text back through these combos.
        GEN_Combo_Unit(cboRateRef_unit, "flowrate")
        GEN_Combo_Unit(cboRateNonRef_Unit, "flowrate")
        GEN_Combo_Unit(cboDP_Unit, "pressure")
        GEN_Combo_Unit(cboEffluent_Unit, "volume")
        GEN_Combo_Unit(cboSat_Unit, "saturation")
        GEN_Combo_Unit(cbo_SatInit_SatUnit, "saturation")

        ' 71 is this form's Tag. The flag is cleared again on FormClosing.
        Navigation.Feuille_Visible(FORM_RELPERM_KRSS_ANALYTICAL) = True
        Navigation.Flag_TestValidate = False

        ToolTip1.SetToolTip(Me.btnAutoLoad, "Pre-fill table with data from bloktimes, " & vbCrLf & "pressure, volume, or saturation." & vbCrLf & "Averages measured on last 10 points of blocktime.")

        ' Sets up four fixed columns and three starting rows. Because AllowUserToAddRows is False,
        ' the row count only changes through txtNbSteps or Actualise_Frames.
        With flextable
            .ColumnCount = 4

            .Name = "newDataGridView "

            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = True
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
            .AllowUserToAddRows = False

            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText

            Dim i As Integer
            For i = 1 To 4
                .Columns(i - 1).Name = i.ToString
            Next

            Dim j As Integer
            For j = 0 To 2
                .Rows.Insert(j)
                .Rows(j).HeaderCell.Value = (j + 1).ToString
            Next

            ' Relabels the last row with the row count, which matches the label the loop above
            ' already gave it.
            .Rows(.Rows.Count - 1).HeaderCell.Value = .Rows.Count.ToString

            Dim column As DataGridViewColumn
            ' Sorting is turned off so that the rows keep their measurement order, which is the
            ' order Validate_Renamed reads them in.
            For Each column In .Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            .SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        End With

    End Sub

    Private Sub frmRELPERM_KrSS_Analytical_FormClosing(ByVal eventSender As Object, ByVal eventArgs As FormClosingEventArgs) Handles Me.FormClosing

        ' Validates before closing so the table is stored in KrSS. The flag lets other code see
        ' that this validation comes from closing the form.
        Navigation.Flag_TestValidate = True
        Call Validate_Renamed()

        ' Geometry is saved only in the normal window state, so a minimized or maximized size is
        ' never written as the default.
        If Me.WindowState <> FormWindowState.Minimized And Me.WindowState <> FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "KrSS_AnalyticalLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "KrSS_AnalyticalTop", CStr(Me.Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "KrSS_AnalyticalWidth", CStr(Me.Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "KrSS_AnalyticalHeight", CStr(Me.Height))
        End If

        Navigation.Feuille_Visible(FORM_RELPERM_KRSS_ANALYTICAL) = False

    End Sub

    Private Sub cbo_SatInit_SatUnit_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cbo_SatInit_SatUnit.SelectedIndexChanged
        ' Changing a unit only takes effect when Validate_Renamed reads the combo text, so this
        ' handler does nothing beyond its guards.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        '
        If Navigation.Flag_Initialization Then Exit Sub
    End Sub

    Private Sub cboDP_unit_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboDP_Unit.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        '
        If Navigation.Flag_Initialization Then Exit Sub
    End Sub

    Private Sub cboRateNonRef_unit_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboRateNonRef_Unit.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        '
        If Navigation.Flag_Initialization Then Exit Sub
    End Sub

    Private Sub cboRateRef_unit_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboRateRef_unit.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        '
        If Navigation.Flag_Initialization Then Exit Sub
    End Sub

    Private Sub checkGraphKr_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles checkGraphKr.CheckStateChanged

        If Navigation.Flag_ActualiseFrames Then Exit Sub

        If Navigation.Flag_Initialization Then Exit Sub  'on retourne si l'initialisation n'est pas achevee

        Navigation.Feuille_Focus = 0
        ' CheckState Checked (1) becomes -1 and therefore True, Unchecked (0) becomes False, and
        ' Indeterminate (2) becomes -2 and therefore True. Graph 4 is selected through the shared
        ' Indice before the graph routine runs.
        VAR_DisplayGraph_XY(4).Visible = CBool(-CInt(checkGraphKr.CheckState))
        Indice = 4
        Call TPF_Lance_Graph_XY()

    End Sub

    Private Sub cmdCalculate_Kr_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCalculate_Kr.Click
        Call Calculate_KrSS()
    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdValidate.Click
        Call Validate_Renamed()
    End Sub

    Private Sub flextable_MouseUpEvent(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles flextable.MouseUp
        If eventArgs.Button = Windows.Forms.MouseButtons.Right Then
            ' Clearing first stops the menu from growing with each right-click. Each new item
            ' copies the text and image of an item in the shared Edit menu, and its click goes to
            ' mnuClick.
            popUp.Items.Clear()
            Dim m As New ToolStripMenuItem()
            For Each m_sub As ToolStripMenuItem In frmGEN_MenuPopup.mnuEdit.DropDownItems
                m = New ToolStripMenuItem
                m.Text = m_sub.Text
                m.Image = m_sub.Image
                AddHandler m.Click, AddressOf mnuClick
                popUp.Items.Add(m)
            Next
            popUp.Show(flextable, eventArgs.Location.X, eventArgs.Location.Y)
        End If
    End Sub

    Private Sub flextable_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles flextable.ColumnHeaderMouseClick
        Dim senderGrid As DataGridView = CType(sender, DataGridView)
        ' The column can only be marked Selected while SelectionMode is ColumnHeaderSelect, so the
        ' mode is switched before the column is selected.
        senderGrid.ClearSelection()
        senderGrid.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        senderGrid.Columns(e.ColumnIndex).Selected = True
    End Sub

    Private Sub flextable_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles flextable.RowHeaderMouseClick
        ' A right-click on a row header leaves the current selection unchanged.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Return
        End If
        Dim senderGrid As DataGridView = CType(sender, DataGridView)
        senderGrid.ClearSelection()
        senderGrid.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        senderGrid.Rows(e.RowIndex).Selected = True
    End Sub
    Private Sub flextable_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles flextable.MouseClick
        GEN_PassRowHeaderClick(sender, e, AddressOf flextable_RowHeaderMouseClick)
    End Sub

    ' send mnuclicks to gen_mainform
    Sub mnuClick(sender As Object, e As EventArgs) Handles popUp.MouseUp
        ' The sender is the copied menu item. The main form gets the item itself, not the original
        ' menu entry.
        frmGEN_Main.holdMenuClicked(sender)
    End Sub

    Private Sub flexTable_RowColChange(ByVal eventSender As Object, ByVal eventArgs As EventArgs)

        If Navigation.Flag_ActualiseFrames Then Exit Sub

        If Navigation.Flag_Initialization Then Exit Sub  'on retourne si l'initialisation n'est pas achevee

    End Sub

    Private Sub optiondrainage_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optionDrainage.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        If Navigation.Flag_Initialization Then Exit Sub  'on retourne si l'initialisation n'est pas achevee

        ' Both the sender and the option are tested, so only the button being checked writes the
        ' mode. The button being unchecked in the same switch leaves it as it is.
        If eventSender.Checked Then
            If optionDrainage.Checked = True Then
                TPF_flow.DisplacementType = "drainage"
            End If
        End If

    End Sub

    Private Sub optionimbibition_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optionImbibition.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        If Navigation.Flag_Initialization Then Exit Sub  'on retourne si l'initialisation n'est pas achevee

        If eventSender.Checked Then
            If optionImbibition.Checked = True Then
                TPF_flow.DisplacementType = "imbibition"
            End If
        End If
    End Sub

    Private Sub optionSat_Sat_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optionSat_Sat.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        If Navigation.Flag_Initialization Then Exit Sub

        If eventSender.Checked Then
            If optionSat_Sat.Checked = True Then
                ' "sat" makes column 4 of the grid a saturation. "volume" makes it an effluent
                ' volume, which Calculate_KrSS turns into a saturation.
                KrSS.CalculSat = "sat"
            End If
        End If
    End Sub

    Private Sub optionSat_Volume_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles optionSat_Volume.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub

        If Navigation.Flag_Initialization Then Exit Sub

        If eventSender.Checked Then
            If optionSat_Volume.Checked = True Then
                KrSS.CalculSat = "volume"
            End If
        End If
    End Sub

    Private Sub txtSatInit_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtSatInit.Enter
        Dim ActiveControl As Control = Me.ActiveControl
        ' After selecting the text, focus is restored to the same control.
        SelectAllText(ActiveControl)
        Me.ActiveControl = ActiveControl

    End Sub

    Private Sub txtSatInit_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSatInit.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
    End Sub

    ''' <summary>
    ''' Copies back the initial-saturation number format, which Actualise_Frames keeps in the text
    ''' box's AccessibleDescription.
    ''' </summary>
    Sub Actualise_Format()
        '
        KrSS.SatInit_F = txtSatInit.AccessibleDescription
        '
    End Sub
    '
    Sub Actualise_Format_Grid()

        ' Asks for a number format and stores it in the KrSS format field chosen by matching the
        ' label in cell 0 of each row in the range. An empty answer, which includes Cancel, leaves
        ' everything unchanged. Any run-time error jumps to ControlError, and the method ends with
        ' no message.
        Dim InputTitle, MsgFormat, Response As String 'UPGRADE_WARNING: Dim style was upgraded to vbMsgBoxStyle and has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="CA1E4B14-59D7-47E7-8154-CD17A1C6AE01"'
        Dim style As MsgBoxStyle
        Dim Help, Ctxt As Integer
        Dim Format As String

        On Error GoTo ControlError
        '
        Navigation.Modif = True
        '

        With flextable

            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders

            .SelectionMode = DataGridViewSelectionMode.CellSelect

        End With

        Dim Indice1, Indice2 As Integer

        With KrSS
            ' Each label is matched against the current fluid names followed by " rate", so this
            ' match follows any renaming of the fluids.
            For Indice1 = Indice1 To Indice2
                'UPGRADE_WARNING: Couldn't resolve default property of object FlexTable(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                Select Case flextable.Rows(Indice1).Cells(0).Value
                    Case RefFluid.Name & " rate"
                        Format = .RateRef_F
                    Case NonRefFluid.Name & " rate"
                        Format = .RateNonRef_F
                    Case "pressure diff."
                        Format = .DP_F
                    Case "effluent volume"
                        Format = .Effluent_F
                    Case "saturation"
                        Format = .Sat_F
                End Select
            Next
        End With
        '
        '
        InputTitle = "format for numbers?"      ' Set title.
        MsgFormat = " ex: 0.000 or 0.00E+00"  ' Set prompt.
        Help = False    ' Set Help button.
        ' The current format is offered as the default answer, so pressing OK without editing
        ' keeps it.
        Response = InputBox(MsgFormat, InputTitle, Format)    ' Get user response.
        If Response = "" Then Exit Sub

        With KrSS
            For Indice1 = Indice1 To Indice2
                'UPGRADE_WARNING: Couldn't resolve default property of object FlexTable(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                Select Case flextable.Rows(Indice1).Cells(0).Value
                    Case RefFluid.Name & " rate"
                        .RateRef_F = Response
                    Case NonRefFluid.Name & " rate"
                        .RateNonRef_F = Response
                    Case "pressure diff."
                        .DP_F = Response
                    Case "effluent volume"
                        .Effluent_F = Response
                    Case "saturation"
                        .Sat_F = Response
                End Select
            Next
        End With
        '
        flextable.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        flextable.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders

        flextable.SelectionMode = DataGridViewSelectionMode.CellSelect

        ' Redraws the grid so the new formats are applied to the displayed cells.
        Call Actualise_Frames()
        Exit Sub
ControlError:
    End Sub
    '
    Sub Actualise_Frames()
        '
        Dim Factor_RateRef, Factor_RateNonRef, Factor_Pressure, Factor_Volume, Factor_Saturation, Factor_SatInit As Double
        ' Redraws the whole form from KrSS and the shared flow state. Flag_ActualiseFrames stays
        ' True throughout, so the changed events raised while setting controls below are ignored
        ' by the handlers.
        Dim indice, Nb_ligne As Integer
        Dim value As Double
        Dim DataGrid As DataTable
        '
        Navigation.Flag_ActualiseFrames = True
        '
        With KrSS

            '  en unite de l'utilisateur
            checkGraphKr.CheckState = Math.Abs(CInt(VAR_DisplayGraph_XY(4).Visible))
            '
            'Visualisation des parametres flextable
            lblRateRef.Text = RefFluid.Name & " flow rate"
            lblRateNonRef.Text = NonRefFluid.Name & " flow rate"
            ' Both unit combos for column 4 are disabled first, and then only the one that matches
            ' the current CalculSat mode is enabled again.
            cboEffluent_Unit.Enabled = False
            cboSat_Unit.Enabled = False
            optionSat_Volume.Checked = False
            optionSat_Sat.Checked = False
            ' An unset CalculSat shows saturation in column 3; a chosen mode is kept.
            If .CalculSat = "" Then .CalculSat = "sat"
            Select Case .CalculSat
                Case "volume"
                    optionSat_Volume.Checked = True
                    cboEffluent_Unit.Enabled = True
                Case "sat"
                    optionSat_Sat.Checked = True
                    cboSat_Unit.Enabled = True
            End Select
            '
            ' First display variables unit
            If .RateRef_U = "" Then .RateRef_U = "liter/hour"
            ' A blank unit gets a default before it is shown, so the factor lookups below always
            ' receive a unit name.
            cboRateRef_unit.Text = .RateRef_U
            '
            If .RateNonRef_U = "" Then .RateNonRef_U = "liter/hour"
            cboRateNonRef_Unit.Text = .RateNonRef_U
            '
            If .DP_U = "" Then .DP_U = "bar"
            cboDP_Unit.Text = .DP_U
            '
            If .Effluent_U = "" Then .Effluent_U = "cm3"
            cboEffluent_Unit.Text = .Effluent_U
            '
            If .Sat_U = "" Then .Sat_U = "frac."
            ' The text "0.00" in a saturation unit field is treated the same as an unset one.
            If .Sat_U = "0.00" Then .Sat_U = "frac."
            cboSat_Unit.Text = .Sat_U
            '
            'Facteur entre les unites de l'utilisateur et SI
            Factor_RateRef = Factor_Unit("flowrate", .RateRef_U)
            Factor_RateNonRef = Factor_Unit("flowrate", .RateNonRef_U)
            Factor_Pressure = Factor_Unit("pressure", .DP_U)
            Factor_Volume = Factor_Unit("volume", .Effluent_U)
            Factor_Saturation = Factor_Unit("saturation", .Sat_U)
            '
            flextable.RowHeadersWidth = .NbPoints_CW
            'Largeur
            flextable.Columns(0).Width = .RateRef_CW
            ' Column widths are restored from the values Validate_Renamed saved. Column 4 takes
            ' the width stored for whichever quantity it currently shows.
            flextable.Columns(1).Width = .RateNonRef_CW
            flextable.Columns(2).Width = .DP_CW
            Select Case .CalculSat
                Case "volume"
                    flextable.Columns(3).Width = .Effluent_CW
                Case "sat"
                    flextable.Columns(3).Width = .Sat_CW
            End Select
            '
            'Dimension et largeur

            If .NbPoints <= 0 Then
                ' An empty record still shows 10 blank rows. If the spin box limit is too low, it
                ' is raised with 10 spare rows; for example, 120 points and a Maximum of 100 give
                ' a Maximum of 130.
                Nb_ligne = 10
            Else
                Nb_ligne = .NbPoints
            End If
            If txtNbSteps.Maximum < Nb_ligne Then
                txtNbSteps.Maximum = Nb_ligne + 10
            End If
            txtNbSteps.Value = Nb_ligne

            ' An unbound grid is resized directly. A bound grid is resized by removing rows from
            ' the end of its DataTable, or by adding empty rows, until the row count matches.
            If flextable.DataSource Is Nothing Then
                flextable.RowCount = Nb_ligne
            Else
                '  represents the DataSource of the DataGridView
                DataGrid = CType(flextable.DataSource, DataTable)
                '
                '  ok pour reduire ou augmenter flextable
                Dim NbRowsGrid As Integer = flextable.RowCount
                If NbRowsGrid > Nb_ligne Then
                    For indice = NbRowsGrid - 1 To Nb_ligne Step -1
                        ' here we remove the row from the DataTable
                        DataGrid.Rows.Remove(DataGrid.Rows(indice))
                    Next
                ElseIf NbRowsGrid < Nb_ligne Then
                    For indice = NbRowsGrid To Nb_ligne - 1
                        DataGrid.Rows.Add(New Object(0) {})
                    Next
                End If
            End If

            ' Row headers are renumbered from 1 after any resize.
            For indice = 1 To flextable.RowCount
                flextable.Rows(indice - 1).HeaderCell.Value = indice.ToString
            Next

            optionDrainage.Checked = False
            optionImbibition.Checked = False
            ' An unset displacement type defaults to drainage, which is then shown by checking the
            ' matching option button.
            If TPF_flow.DisplacementType = "" Then
                TPF_flow.DisplacementType = "drainage"
            End If
            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    optionDrainage.Checked = True
                Case "imbibition"
                    optionImbibition.Checked = True
            End Select

            lblSaturation.Text = "initial " & RefFluid.Name & " saturation"
            If .SatInit_Unit = "0.00" Then .SatInit_Unit = "frac."
            If .SatInit_Unit = "" Then .SatInit_Unit = "frac."
            cbo_SatInit_SatUnit.Text = .SatInit_Unit
            '
            Factor_SatInit = Factor_Unit("saturation", .SatInit_Unit)
            ' Factors at or below 1e-30 are treated as unknown units. The field is then left
            ' blank, which avoids dividing by zero.
            If Factor_SatInit > 1.0E-30 Then
                value = TPF_flow.SatInit_SI / Factor_SatInit
                txtSatInit.Text = Format((value), .SatInit_F)
            Else
                txtSatInit.Text = ""
            End If
            '
            txtSatInit.AccessibleDescription = .SatInit_F

            ' The column names are what the cell 0 label matching in Actualise_Format_Grid
            ' compares against, and with Option Compare Text the case of "Pressure diff." does not
            ' matter.
            flextable.Columns(0).Name = RefFluid.Name & " rate"
            flextable.Columns(1).Name = NonRefFluid.Name & " rate"
            flextable.Columns(2).Name = "Pressure diff."
            Select Case .CalculSat
                Case "volume"
                    flextable.Columns(3).Name = "effluent volume"
                Case "sat"
                    flextable.Columns(3).Name = "saturation"
            End Select
            '
            .RateRef_F = "0.0000"
            .RateNonRef_F = "0.0000"
            .DP_F = "0.0000"
            .Sat_F = "0.0000"

            ' The rate, pressure and saturation formats are reset to four decimals on every
            ' redraw. Each SI value is divided by its unit factor; for example, if Factor_Unit
            ' returned 0.25, an SI value of 0.5 would be shown as 2.0000.
            For indice = 1 To KrSS.NbPoints
                If Factor_RateRef > 1.0E-30 Then
                    value = KrSS.Values_Rate_SI(1, indice) / Factor_RateRef
                    flextable.Rows(indice - 1).Cells(0).Value = Format((value), KrSS.RateRef_F)
                Else
                    flextable.Rows(indice - 1).Cells(0).Value = ""
                End If
            Next

            For indice = 1 To KrSS.NbPoints
                If Factor_RateNonRef > 1.0E-30 Then
                    value = KrSS.Values_Rate_SI(2, indice) / Factor_RateNonRef
                    flextable.Rows(indice - 1).Cells(1).Value = Format((value), KrSS.RateNonRef_F)
                Else
                    flextable.Rows(indice - 1).Cells(1).Value = ""
                End If
            Next

            For indice = 1 To KrSS.NbPoints
                If Factor_Pressure > 1.0E-30 Then
                    value = KrSS.Values_DPV_SI(1, indice) / Factor_Pressure
                    flextable.Rows(indice - 1).Cells(2).Value = Format((value), KrSS.DP_F)
                Else
                    flextable.Rows(indice - 1).Cells(2).Value = ""
                End If
                ' Column 4 reads row 2 of Values_DPV_SI in volume mode and row 3 in saturation
                ' mode. The other row is not shown.
                Select Case .CalculSat
                    Case "volume"
                        If Factor_Volume > 1.0E-30 Then
                            value = KrSS.Values_DPV_SI(2, indice) / Factor_Volume
                            flextable.Rows(indice - 1).Cells(3).Value = Format((value), KrSS.Effluent_F)
                        Else
                            flextable.Rows(indice - 1).Cells(3).Value = ""
                        End If
                    Case "sat"
                        If Factor_Saturation > 1.0E-30 Then
                            value = KrSS.Values_DPV_SI(3, indice) / Factor_Saturation
                            flextable.Rows(indice - 1).Cells(3).Value = Format((value), KrSS.Sat_F)
                        Else
                            flextable.Rows(indice - 1).Cells(3).Value = ""
                        End If
                End Select

            Next indice
            '
        End With
        '
        Navigation.Flag_ActualiseFrames = False
        '
    End Sub
    Private Sub Calculate_KrSS()

        ' Checks the table, removes rows with no flow, computes both relative permeabilities for
        ' each row, stores them as data sets 2 and 3, fits a line where needed, and finally runs
        ' TPF_Moteur. Any failed check shows a message and stops before the data sets are filled.
        Dim i, j As Integer
        Dim Values_Rate_SI(,) As Double
        Dim Values_DPV_SI(,) As Double
        Dim msg As String
        '
        msg = ""
        'First, validate the data
        Call Validate_Renamed()
        '
        Dim flag As Boolean
        ' The shared Indice is saved here because the resets below and the fitting loop overwrite
        ' it. It is restored afterwards.
        Dim IndiceRef_Old As Integer
        '
        'ref fluid YES
        IndiceRef_Old = Indice
        '
        Indice = 2
        VAR_DataPoints(Indice).NbPoints = 0
        VAR_EditPoints(Indice).NbPoints = 0
        VAR_DataPoints_Added(Indice).NbPoints = 0
        VAR_EditPoints_Cor(Indice).NbPoints = 0
        VAR_EditPoints_NoCor(Indice).NbPoints = 0
        Indice = 3
        VAR_DataPoints(Indice).NbPoints = 0
        VAR_EditPoints(Indice).NbPoints = 0
        VAR_DataPoints_Added(Indice).NbPoints = 0
        VAR_EditPoints_Cor(Indice).NbPoints = 0
        VAR_EditPoints_NoCor(Indice).NbPoints = 0
        '
        Indice = IndiceRef_Old
        '
        With KrSS

            'remove data points with rate = zero in both fluids
            j = 0
            ' NbPoints has just been set from the grid row count by Validate_Renamed, so zero here
            ' means the grid has no rows.
            If .NbPoints = 0 Then
                MsgBox("Number of points is zero.  Please enter points.")
                Exit Sub
            End If
            ' Temporary arrays hold the rows that are kept. Index 0 is never used, and each ReDim
            ' Preserve grows the last dimension by one.
            ReDim Values_Rate_SI(2, 1)
            ReDim Values_DPV_SI(3, 1)
            For i = 1 To .NbPoints
                ' A row is dropped only when both rates are below 1e-30. For example, rows with
                ' rates (0,0), (1,0), (0,0) and (2,3) leave j = 2, keeping the second and fourth
                ' rows in that order.
                If .Values_Rate_SI(1, i) < 1.0E-30 And _
                    .Values_Rate_SI(2, i) < 1.0E-30 Then
                    GoTo Next_I
                End If

                j = j + 1
                '
                ReDim Preserve Values_Rate_SI(2, j)
                ReDim Preserve Values_DPV_SI(3, j)
                '
                Values_Rate_SI(1, j) = .Values_Rate_SI(1, i)
                Values_Rate_SI(2, j) = .Values_Rate_SI(2, i)
                Values_DPV_SI(1, j) = .Values_DPV_SI(1, i)
                Values_DPV_SI(2, j) = .Values_DPV_SI(2, i)
                Values_DPV_SI(3, j) = .Values_DPV_SI(3, i)

Next_I:
            Next

            If j < 1 Then
                MsgBox("All rates are equal to zero.  Stopping calculation.")
                Exit Sub
            End If
            ' The kept rows are copied back to the front of the KrSS arrays, and NbPoints is
            ' reduced to the number kept.
            .NbPoints = j
            ReDim Preserve Values_Rate_SI(2, .NbPoints)
            ReDim Preserve Values_DPV_SI(3, .NbPoints)

            For i = 1 To .NbPoints
                .Values_Rate_SI(1, i) = Values_Rate_SI(1, i)
                .Values_Rate_SI(2, i) = Values_Rate_SI(2, i)
                .Values_DPV_SI(1, i) = Values_DPV_SI(1, i)
                .Values_DPV_SI(2, i) = Values_DPV_SI(2, i)
                .Values_DPV_SI(3, i) = Values_DPV_SI(3, i)
            Next

            ' Redraws so the grid shows only the rows that were kept before any error message
            ' about them.
            Call Actualise_Frames()
            ' Test problem with Dps = 0
            For i = 1 To .NbPoints
                ' Pressure difference is the divisor in both Kr formulas, so a value below 1e-30
                ' stops the calculation. The line number given in the message refers to the
                ' compacted table.
                If .Values_DPV_SI(1, i) < 1.0E-30 Then
                    msg = "error in line: " & i & " : the pressure difference cannot be equal to zero"
                    MsgBox(msg)
                    Exit Sub
                End If
            Next i

            ' A False flag from the sample and fluid check stops the calculation before any data
            ' set is filled.
            Call TPF_test_SampleFluids(flag)
            If flag = False Then Exit Sub

            'Calcul de KrRef et KrNonRef
            VAR_DataPoints(2).NbPoints = .NbPoints
            VAR_DataPoints(3).NbPoints = .NbPoints

            ReDim VAR_DataPoints(2).Values_SI(3, .NbPoints)
            ReDim VAR_DataPoints(3).Values_SI(3, .NbPoints)
            ' Darcy's law rearranged: Kr = q·μ·L/(A·k·ΔP), and a holds L/(A·k). For example, with
            ' q = 1e-8 m3/s, μ = 1e-3 Pa·s, a = 1e10 and ΔP = 1e5 Pa, Kr = 1e-8·1e10·1e-3/1e5 =
            ' 1e-6.
            Dim a As Double = Sample.Length_SI / (Sample.Section_SI * Sample.Permeability_SI)
            For i = 1 To .NbPoints
                Dim KrRef As Double = ((.Values_Rate_SI(1, i)) * a * RefFluid.Viscosity_SI) / (.Values_DPV_SI(1, i))
                Dim KrNonRef As Double = ((.Values_Rate_SI(2, i)) * a * NonRefFluid.Viscosity_SI) / (.Values_DPV_SI(1, i))
                Dim faktor As Double
                ' Drainage lowers the reference saturation and imbibition raises it by the volume
                ' produced.
                Select Case TPF_flow.DisplacementType
                    Case "drainage"
                        faktor = -1.0#
                    Case "imbibition"
                        faktor = 1.0#
                End Select

                Dim Sat As Double

                Select Case .CalculSat
                    Case "volume"
                        ' The volume as a fraction of pore volume is added to or subtracted from
                        ' the initial saturation. For example, in drainage with SatInit 0.8, 2e-6
                        ' m3 produced and a pore volume of 1e-5 m3, Sat = 0.8 − 0.2 = 0.6.
                        Sat = (TPF_flow.SatInit_SI + faktor * .Values_DPV_SI(2, i) / Sample.PoreVolume_SI)
                    Case "sat"
                        Sat = .Values_DPV_SI(3, i)
                End Select

                ' Both data sets share the same saturation in column 1 and differ only in the Kr
                ' value in column 2. Column 3 is set to 1 for every point.
                VAR_DataPoints(2).Values_SI(1, i) = Sat
                VAR_DataPoints(2).Values_SI(2, i) = KrRef
                VAR_DataPoints(2).Values_SI(3, i) = 1

                VAR_DataPoints(3).Values_SI(1, i) = Sat
                VAR_DataPoints(3).Values_SI(2, i) = KrNonRef
                VAR_DataPoints(3).Values_SI(3, i) = 1

            Next

            ' The GEN routines work on the data set named by the shared Indice, so the loop runs
            ' them once for set 2 and once for set 3. A linear fit is applied only when no other
            ' analytical type is already set.
            Indice = 2
            Do
                Call GEN_DataPoints_to_EditPoints()
                Call Actualisation_EditPoints()
                If VAR_InfoProperties(Indice).Analytical_Type = "" Or VAR_InfoProperties(Indice).Analytical_Type = "linear" Then
                    'calcul de la regression pour des points bruts
                    ' on applique une regression lineaire, seule methode disponible pour le moment : 16/10/2006
                    VAR_InfoProperties(Indice).Analytical_Type = "linear"
                    Call GEN_CalculFit_Linear()
                End If
                Indice = Indice + 1
            Loop While Indice <= 3

            Indice = IndiceRef_Old

            ' TPF_Moteur runs with Indice restored to the value it had before this calculation.
            Call TPF_Moteur()

        End With

    End Sub

    Sub Validate_Renamed()

        Dim record As Integer

        ' Reads the whole form into KrSS and TPF_flow in SI units, then redraws from those values.
        ' Calculate_KrSS and form closing both rely on it to store what is on screen.
        Navigation.Modif = True
        TPF_Simul.Modif = True
        ' Commits any cell still being edited, so the value being typed is included in the read
        ' below.
        flextable.EndEdit()

        Dim Erreur As Boolean = False

        'Dimension et largeur
        Navigation.Feuille_Focus = FORM_RELPERM_KRSS_ANALYTICAL
        '
        Navigation.Modif = True
        TPF_Simul.Modif = True
        '
        With KrSS
            ' The combo texts become the stored units, so the unit shown when this runs defines
            ' the SI conversion below.
            .RateRef_U = cboRateRef_unit.Text
            .RateNonRef_U = cboRateNonRef_Unit.Text
            .DP_U = cboDP_Unit.Text
            .Effluent_U = cboEffluent_Unit.Text
            .Sat_U = cboSat_Unit.Text
            '
            flextable.Refresh()
            '
            .NbPoints = Me.flextable.RowCount

            ' The fluid leaving the sample follows from the displacement type: the reference fluid
            ' in drainage and the non-reference fluid in imbibition.
            Select Case TPF_flow.DisplacementType
                Case "drainage"
                    TPF_flow.ExitFluid = RefFluid.Name
                Case "imbibition"
                    TPF_flow.ExitFluid = NonRefFluid.Name
            End Select

            Dim Factor_RateRef As Double
            Dim Factor_RateNonRef As Double
            Dim Factor_DP As Double
            Dim Factor_Effluent As Double
            Dim Factor_Sat As Double
            'Facteur entre les unites de l'utilisateur et SI
            Factor_RateRef = Factor_Unit("flowrate", .RateRef_U)
            Factor_RateNonRef = Factor_Unit("flowrate", .RateNonRef_U)
            Factor_DP = Factor_Unit("pressure", .DP_U)
            Factor_Effluent = Factor_Unit("volume", .Effluent_U)
            Factor_Sat = Factor_Unit("saturation", .Sat_U)
            '
            ReDim .Values_Rate_SI(2, .NbPoints)
            ReDim .Values_DPV_SI(3, .NbPoints)

            ' The ReDims above clear both arrays. Each non-numeric or empty cell is written back
            ' as "0", so CDbl never fails and the grid shows the zero that was stored.
            For record = 1 To .NbPoints
                If loIsNumeric(flextable.Rows(record - 1).Cells(0).Value) = False Then
                    flextable.Rows(record - 1).Cells(0).Value = "0"
                End If
                If loIsNumeric(flextable.Rows(record - 1).Cells(1).Value) = False Then
                    flextable.Rows(record - 1).Cells(1).Value = "0"
                End If
                If loIsNumeric(flextable.Rows(record - 1).Cells(2).Value) = False Then
                    flextable.Rows(record - 1).Cells(2).Value = "0"
                End If
                If loIsNumeric(flextable.Rows(record - 1).Cells(3).Value) = False Then
                    flextable.Rows(record - 1).Cells(3).Value = "0"
                End If

                ' Cells are in user units and are multiplied by the factor to reach SI, which is
                ' the reverse of the division in Actualise_Frames.
                .Values_Rate_SI(1, record) = CDbl(flextable.Rows(record - 1).Cells(0).Value) * Factor_RateRef
                .Values_Rate_SI(2, record) = CDbl(flextable.Rows(record - 1).Cells(1).Value) * Factor_RateNonRef
                .Values_DPV_SI(1, record) = CDbl(flextable.Rows(record - 1).Cells(2).Value) * Factor_DP
                ' Only the row of Values_DPV_SI that matches the current mode is filled. The other
                ' row stays 0 after the ReDim.
                Select Case .CalculSat
                    Case "volume"
                        .Values_DPV_SI(2, record) = CDbl(flextable.Rows(record - 1).Cells(3).Value) * Factor_Effluent
                    Case "sat"
                        .Values_DPV_SI(3, record) = CDbl(flextable.Rows(record - 1).Cells(3).Value) * Factor_Sat
                End Select
            Next record
            '
            'Largeur
            .NbPoints_CW = flextable.RowHeadersWidth
            ' Widths are stored so Actualise_Frames can restore them, and column 4 saves its width
            ' under the quantity it currently shows.
            .RateRef_CW = flextable.Columns(0).Width
            .RateNonRef_CW = flextable.Columns(1).Width
            .DP_CW = flextable.Columns(2).Width
            Select Case .CalculSat
                Case "volume"
                    .Effluent_CW = flextable.Columns(3).Width
                Case "sat"
                    .Sat_CW = flextable.Columns(3).Width
            End Select
            '
            .SatInit_Unit = cbo_SatInit_SatUnit.Text
            ' Factor_Sat is reused here for the initial-saturation unit, which can differ from the
            ' grid's saturation unit.
            Factor_Sat = Factor_Unit("saturation", .SatInit_Unit)
            ' A non-numeric or blank initial saturation is replaced with "0", as the grid cells are.
            If loIsNumeric(txtSatInit.Text) = False Then
                txtSatInit.Text = "0"
            End If
            ' A blank or invalid value has already become "0" above, so Double.Parse receives a
            ' number.
            TPF_flow.SatInit_SI = Double.Parse(txtSatInit.Text) * Factor_Sat
            '

            Actualise_Format()
            ' The redraw rebuilds the grid from the SI values just stored, which turns every cell
            ' back into formatted text.
            Actualise_Frames()

        End With

    End Sub

    Private Sub btnAutoLoad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAutoLoad.Click
        'load data from imported data or notebook
        'pressure and volume or saturation
        'Note that the blocktime structure already has overflow data removed.
        Dim Nb, i As Integer
        ' Each value loaded below is the average of Nb samples taken at the end of its blocktime.
        Nb = 10         'number of points for average
        Dim Response As Integer
        Dim Time As Double = 0
        'check for existing data before overwriting
        If KrSS.NbPoints > 0 Then
            ' Existing points are erased only after the user confirms. Cancel leaves the table
            ' unchanged.
            Response = MessageBox.Show("The data in the table will be erased. Do you want to continue?", "Overwrite Warning", MessageBoxButtons.OKCancel)
            If Response = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                'set default data on current table
                Call Default_KrSS()
            End If
        End If

        With KrSS
            ' One row is created for each blocktime. Both rates use the blocktime rate unit
            ' because they come from the same blocktime record.
            .NbPoints = TPF_flow.BlocTime_Nb 'blocktimes
            .RateRef_U = TPF_flow.BlocTime_UnitRate
            .RateNonRef_U = TPF_flow.BlocTime_UnitRate
            .SatInit_Unit = TPF_flow.SatInit_Unit
            .CalculSat = "sat"
            ReDim .Values_Rate_SI(2, .NbPoints)
            ReDim .Values_DPV_SI(3, .NbPoints)

            For i = 1 To .NbPoints
                ' The non-reference rate comes from BlocTime_3_SI and the reference rate from
                ' BlocTime_2_SI.
                .Values_Rate_SI(2, i) = TPF_flow.BlocTime_3_SI(i)
                .Values_Rate_SI(1, i) = TPF_flow.BlocTime_2_SI(i)
            Next

            'pressure
            Dim indexofvariable As Integer = 9
            ' Pressure comes from edit-points set 9. If that set is empty, column 1 of
            ' Values_DPV_SI stays 0 from the ReDim.
            .DP_U = VAR_InfoGraph_EditPoints(indexofvariable).UnitY
            If VAR_EditPoints(indexofvariable).NbPoints > 0 Then
                'get the average of points...

                For i = 1 To .NbPoints
                    ' Time adds up the blocktime durations, so each value is the end time of that
                    ' blocktime; for example, durations of 100 and 200 give end times of 100 and
                    ' 300.
                    Time += TPF_flow.BlocTime_1_SI(i)   'time at the end of it blocktimes
                    .Values_DPV_SI(1, i) = GetAverageValueAtEndOfBT(indexofvariable, Time, Nb) ' measurements taken at end of blocktime
                Next
            End If

            'saturation
            indexofvariable = 60
            .Sat_U = VAR_InfoGraph_EditPoints(indexofvariable).UnitY
            ' Time is reset so the saturation set, set 60, is sampled at the same blocktime end
            ' times as pressure.
            Time = 0
            If VAR_EditPoints(indexofvariable).NbPoints > 0 Then

                For i = 1 To .NbPoints
                    Time = Time + TPF_flow.BlocTime_1_SI(i)   'time at the end of it blocktimes
                    .Values_DPV_SI(3, i) = GetAverageValueAtEndOfBT(indexofvariable, Time, Nb) ' measurements taken at end of blocktime
                Next
            End If

            ' Shows the loaded values. Until Validate_Renamed runs, the grid text is what will be
            ' read back.
            Call Actualise_Frames()
        End With
    End Sub

    ''' <summary>
    ''' Scans the time column, column 1, of one edit-points set. Returns the mean of
    ''' NbPointsForAverage values from column 2 taken just before the first sample later than
    ''' TimeForMeasurement, or 0 if no such window exists.
    ''' </summary>
    Private Function GetAverageValueAtEndOfBT(ByRef IndiceOfVariable As Integer, ByRef TimeForMeasurement As Double, ByRef NbPointsForAverage As Integer)
        Dim Average As Double = 0
        With VAR_EditPoints(IndiceOfVariable)

            For i As Integer = 1 To .NbPoints
                ' At the first later sample i, the average uses samples i−N to i−1; for example, N
                ' = 10 and i = 25 averages samples 15 to 24. If i ≤ N, the scan goes on; with
                ' rising times, i = 11 averages samples 1 to 10.
                If .Values_SI(1, i) > TimeForMeasurement Then
                    If i > NbPointsForAverage Then
                        'Average
                        For j As Integer = i - NbPointsForAverage To i - 1
                            Average += .Values_SI(2, j)
                        Next
                        Return Average / NbPointsForAverage
                    End If
                ElseIf i = .NbPoints Then
                    ' When the last sample falls exactly at the requested time, the window ends at
                    ' that sample, covering samples i−N+1 to i.
                    If .Values_SI(1, i) = TimeForMeasurement Then
                        If i > NbPointsForAverage Then
                            'Average
                            For j As Integer = i - NbPointsForAverage + 1 To i
                                Average += .Values_SI(2, j)
                            Next
                            Return Average / NbPointsForAverage
                        End If
                    End If
                End If
            Next
        End With
        ' Returns 0 when no sample is later than the time, or too few samples came before it, so
        ' the caller stores 0 for that row.
        Return 0.0
    End Function

    Private Sub txtNbSteps_ValueChanged(sender As Object, e As EventArgs) Handles txtNbSteps.ValueChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub  'on retourne si l'initialisation n'est pas achevee

        On Error Resume Next
        Dim j As Integer
        With flextable
            ' Resizing here changes only the grid. KrSS.NbPoints follows it on the next
            ' Validate_Renamed, which sets NbPoints from the row count.
            .RowCount = CType(txtNbSteps.Value, Int16)
            For j = 0 To .RowCount Step 1
                .Rows(j).HeaderCell.Value = (j + 1).ToString
            Next
        End With
    End Sub
End Class
