' Loads a two-column data series for one data-point set from the table pasted into flextable and
' stores it in VAR_DataPoints(frmIndex). The text is turned into SI values through the chosen
' units, optional date parsing, block-time offsets and saturation conversions, and the result is
' then handed to the edit-points graph. Validate_Renamed copies the form fields into the
' data-point record and calls the write-back methods, which put the record back on the form and
' lay out its frames. While that write-back runs, Navigation.Flag_ActualiseFrames stays set, so
' the control events it fires do not call Validate_Renamed again. LoadData keeps a copy of the
' converted series for ASCII_Filter, while ASCII_Remove merges neighbouring points of the current
' series. Every graph refresh first sets the global Indice to frmIndex, because the shared refresh
' routines work on that global.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.IO

''' <summary>
''' One form edits one data-point set, chosen by the global Indice when the form loads, with
''' flextable as the raw table it reads from.
''' </summary>
Friend Class frmGEN_Ascii
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Index of the data-point set edited here. It is taken from the global Indice at load and
	''' changed only when the saturation options switch between sets 39 and 40. Every method indexes
	''' VAR_DataPoints with it.
	''' </summary>
	Dim frmIndex As Integer
    ''' <summary>
    ''' Raw cell texts of the X and Y columns as filled by Read_RowOrCol; LoadData reads them from
    ''' index 1 up to NbPoints.
    ''' </summary>
    Private X() As String
    Private Y() As String
    ''' <summary>
    ''' Count and copy of the SI values produced by the last LoadData that got past all its checks.
    ''' ASCII_Filter rebuilds Values_SI from them, and a count of 0 means nothing has been loaded
    ''' since the form was created.
    ''' </summary>
    Private Vect_NbPoints As Integer
    Private Vect_SI(,) As Double
    ''' <summary>
    ''' Control arrays filled in Load from the controls that InitArray finds for each name prefix.
    ''' The Load loops address three entries of optSaturation and two of ckbInitValue.
    ''' </summary>
    Public ckbInitValue() As RadioButton
    Public lblFrameFilter() As Label
    Public lblFrameReduction() As Label
    Public lblRow() As Label
    Public optSaturation() As RadioButton

    ''' <summary>
    ''' Context menu for the grid, emptied and refilled with fresh items on every right-click.
    ''' </summary>
    Private WithEvents popUp As New ContextMenuStrip
    '    Handles the click events for the
    '    some commands on the menubar Edit menu and some on the new popup menu (for Windows Users)
    Private Sub chkShowFilters_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowFilters.CheckStateChanged
        ' Ignored while Navigation.Flag_Initialization is set, so only a change made afterwards
        ' shows or hides the filter and reduction frames.
        If Navigation.Flag_Initialization = True Then Exit Sub

        Select Case chkShowFilters.CheckState
            Case System.Windows.Forms.CheckState.Unchecked
                FrameFilter.Visible = False
                Framereduction.Visible = False
            Case System.Windows.Forms.CheckState.Checked
                FrameFilter.Visible = True
                Framereduction.Visible = True
        End Select
    End Sub

    Private Sub cboElectricalDataType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboElectricalDataType.SelectedIndexChanged
        ' Skips during initialization and while the write-back methods fill the form, where
        ' setting the combo text would otherwise re-enter Validate_Renamed.
        If Navigation.Flag_Initialization = True Then Exit Sub    'ok
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
    '    Handles the KeyDown event for forms, textboxes and buttons
    Private Sub frmGEN_Ascii_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyData carries the modifier keys above bit 16 (Shift &H10000, Control &H20000, Alt
        ' &H40000). The integer division therefore leaves 1, 2 and 4 for them, so Ctrl+Shift gives
        ' 3, and And 7 keeps just those three bits.
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        ' The pressed key is published in Navigation for other code to read; each KeyDown
        ' overwrites it and KeyUp clears both values to 0.
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
    End Sub
    '    Handles the KeyUp event for forms, textboxes and buttons
    Private Sub frmGEN_Ascii_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
    '    Handles the FormLoad event for Ascii

    Private Sub frmGEN_Ascii_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim LocalControls() As Object
        Dim i As Integer


        ' KeyPreview lets the form's key handlers see keys typed into the grid and the text boxes
        ' before those controls handle them.
        KeyPreview = True


        ' Each array is sized to the upper bound of what InitArray returns and filled with
        ' Array.Copy, so the arrays hold the controls in the order InitArray gives.
        LocalControls = InitArray(Me, "_ckbInitValue_", Nothing)
        ReDim ckbInitValue(UBound(LocalControls))
        Array.Copy((LocalControls), (ckbInitValue), ckbInitValue.Length)

        LocalControls = InitArray(Me, "_lblFrameFilter_", Nothing)
        ReDim lblFrameFilter(UBound(LocalControls))
        Array.Copy((LocalControls), (lblFrameFilter), lblFrameFilter.Length)


        LocalControls = InitArray(Me, "_lblFrameReduction_", Nothing)
        ReDim lblFrameReduction(UBound(LocalControls))
        Array.Copy((LocalControls), (lblFrameReduction), lblFrameReduction.Length)


        LocalControls = InitArray(Me, "_lblRow_", Nothing)
        ReDim lblRow(UBound(LocalControls))
        Array.Copy((LocalControls), (lblRow), lblRow.Length)


        LocalControls = InitArray(Me, "_optSaturation_", Nothing)
        ReDim optSaturation(UBound(LocalControls))
        Array.Copy((LocalControls), (optSaturation), optSaturation.Length)

        ' Window position and size come from the application's stored settings, with the given
        ' defaults when nothing is stored yet; FormClosed writes the same keys back.
        Left = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "AsciiLeft", CStr(200)))
        Top = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "AsciiTop", CStr(20)))
        Width = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "AsciiWidth", CStr(623)))
        Height = CInt(GetSetting(My.Application.Info.Title, "Settings_v8", "AsciiHeight", CStr(609)))

        UpdateFrameFont(Me)
        BackColor = Color_Data
        frameRowSelection.BackColor = Color_Data
        frameColumnSelection.BackColor = Color_Data
        frameUnits.BackColor = Color_Data
        FrameHome.BackColor = Color_Data
        FrameSaturation.BackColor = Color_Data
        FrameSaturationImmobile.BackColor = Color_Data

        cmdLoadData.BackColor = Color_Data_Button
        cmdfilter.BackColor = Color_Data_Button

        chkShowFilters.BackColor = Color_Data
        FrameElectricalData.BackColor = Color_Data

        ' The data-point set is fixed here from the global Indice, and the title shows that set's
        ' name.
        frmIndex = Indice
        Text = "Load Data Points - " & VAR_InfoProperties(frmIndex).Name

        For i = 0 To 2
            optSaturation(i).BackColor = Color_Data
        Next i

        For i = 0 To 1
            ckbInitValue(i).BackColor = Color_Data
        Next i

        ' Sets 1, 2, 3, 39, 40 and 60 show the saturation frames, but the category checks below
        ' hide them again for Curve Fitting, Purcell, PDOS and Dispersion. They therefore stay
        ' visible only for those sets outside those categories.
        If Indice = 39 Or Indice = 40 Or Indice = 60 Or Indice = 2 Or Indice = 3 Or Indice = 1 Then
            FrameSaturation.Visible = True
            FrameSaturationImmobile.Visible = True
        Else
            FrameSaturation.Visible = False
            FrameSaturationImmobile.Visible = False
        End If

        GEN_Combo_Unit(cboSatImmobile_U, "saturation")

        If (GEN_Info.Categorie = "Curve Fitting") Then
            FrameSaturation.Visible = False
            FrameSaturationImmobile.Visible = False
        End If

        If (GEN_Info.Categorie = "Purcell") Then
            FrameSaturation.Visible = False
            FrameSaturationImmobile.Visible = False
        End If

        If (GEN_Info.Categorie = "PDOS") Then
            FrameSaturation.Visible = False
            FrameSaturationImmobile.Visible = False
        End If

        ' In Two Phase Flow, the pressure-sensor set and set 155 hide the filter frames. Set 157
        ' offers the electrical data choice between voltage and resistance, which Validate_Renamed
        ' turns into UnitY_type.
        If (GEN_Info.Categorie = "Two Phase Flow") Then
            Select Case Indice
                Case TPF_VariablesGraph.numDatapoints.PressSensors, 155
                    FrameFilter.Visible = False
                    Framereduction.Visible = False
                Case 157
                    With cboElectricalDataType
                        .Items.Clear()
                        .Items.Insert(0, "voltage")
                        .Items.Insert(1, "resistance")
                    End With


                    FrameElectricalData.Visible = True
            End Select
        End If

        If (GEN_Info.Categorie = "Dispersion") Then
            FrameSaturation.Visible = False
            FrameSaturationImmobile.Visible = False
        End If

        If GEN_Info.Categorie = "Two Phase Flow" And Indice = TPF_VariablesGraph.numDatapoints.PressSensors Then
            FrameFilter.Visible = False
            Framereduction.Visible = False
        End If

        ' The check box state is applied last, so it decides whether the filter and reduction
        ' frames show, whatever the steps above set.
        Select Case chkShowFilters.CheckState
            Case System.Windows.Forms.CheckState.Unchecked
                FrameFilter.Visible = False
                Framereduction.Visible = False
            Case System.Windows.Forms.CheckState.Checked
                FrameFilter.Visible = True
                Framereduction.Visible = True
        End Select
        DefaultDataGridView(flextable)


        UpdateToolTips() '20171106
        ' The form marks itself in Navigation.Feuille_Visible; FormClosed clears the same entry.
        Visible = True
        Navigation.Feuille_Visible(FORM_GEN_ASCII) = True
    End Sub
    '    Handles the FormUnload event for Ascii

    Private Sub frmGEN_Ascii_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim Ind_temp As Integer
        ' Geometry is saved only in the normal window state, so a minimized or maximized window
        ' does not overwrite the stored size.
        If Not (WindowState = FormWindowState.Minimized) And Not (WindowState = FormWindowState.Maximized) Then
            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "AsciiLeft", CStr(Left))
            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "AsciiTop", CStr(Top))
            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "AsciiWidth", CStr(Width))
            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "AsciiHeight", CStr(Height))
        End If

        Navigation.Feuille_Visible(FORM_GEN_ASCII) = False

        ' An open edit-points graph of this set is hidden. GEN_Efface_GraphEditPoints runs with
        ' Indice set to -1, and Indice is restored afterwards so the global still points at this
        ' set.
        If VAR_DisplayGraph_EditPoints(Indice).Visible = True Then
            VAR_DisplayGraph_EditPoints(Indice).Visible = False
            Ind_temp = Indice
            Indice = -1
            GEN_Efface_GraphEditPoints()
            Indice = Ind_temp
        End If


    End Sub

    Private Sub cboUnitX_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitX.SelectedIndexChanged
        ' A unit change is applied at once through Validate_Renamed, which recomputes the unit
        ' factors and redraws the form. The guards stop this when Actualise_Frames_parameters sets
        ' the combo itself.
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub    'ok
        Validate_Renamed()
    End Sub

    Private Sub cboUnitY_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitY.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames = True Then Exit Sub
        If Navigation.Flag_Initialization = True Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub cmdFilter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdfilter.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' EndEdit commits a cell still being edited, so the grid values read by LoadData include
        ' it.
        flextable.EndEdit()

        ' With no loaded series the data are loaded first, so Vect_SI exists before ASCII_Filter
        ' runs. The button is disabled and coloured during the load, and its caption is restored
        ' afterwards because LoadData replaces it with progress texts.
        If Vect_NbPoints = 0 Then
            Try
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor


                Dim MemText As String = cmdLoadData.Text   '20181029
                cmdLoadData.BackColor = Color.Lime
                cmdLoadData.Enabled = False
                LoadData()
                cmdLoadData.Enabled = True
                cmdLoadData.BackColor = Color_Data_Button
                cmdLoadData.Text = MemText
                System.Windows.Forms.Cursor.Current = Cursors.Default
            Catch ex As System.Exception
                MsgBox("error: no data to filter; load data first")
                Exit Sub
            End Try
        End If
        ASCII_Filter()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdLoadData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadData.Click
        ' EndEdit commits any cell still in edit mode before LoadData reads the table.
        flextable.EndEdit()

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor


        ' The caption is saved because LoadData replaces it with progress messages. Disabling the
        ' button keeps a second click out while the load runs.
        Dim MemText As String = cmdLoadData.Text   '20181029
        cmdLoadData.BackColor = Color.Lime
        cmdLoadData.Enabled = False
        LoadData()
        cmdLoadData.Enabled = True
        cmdLoadData.BackColor = Color_Data_Button
        cmdLoadData.Text = MemText   '20181029

        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdremove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ASCII_Remove()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        ' Raises the flag that LoadData and ASCII_Remove poll between steps; both clear it when
        ' they start, so a click before a run has no lasting effect.
        Navigation.Flag_Stop = True
    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        ' Applies the form fields to the record and redraws the form without reading the table.
        Validate_Renamed()
    End Sub

    Private Sub flextable_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles flextable.ColumnHeaderMouseClick
        ' Switches the grid to column selection and selects only the clicked column.
        ' Actualise_Format_Grid reads that selection to pick Format_X or Format_Y.
        Dim dgv As DataGridView = CType(sender, DataGridView)
        dgv.ClearSelection()

        dgv.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        dgv.Columns(e.ColumnIndex).Selected = True
    End Sub

    Private Sub flextable_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles flextable.RowHeaderMouseClick
        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' A right-click returns early, so the current selection is kept for the popup menu that
        ' opens on MouseUp.
        If e.Button = Windows.Forms.MouseButtons.Right Then Return
        dgv.ClearSelection()

        dgv.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        dgv.Rows(e.RowIndex).Selected = True
    End Sub
    Private Sub flextable_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles flextable.MouseClick
        ' Clicks on the grid are handed to GEN_PassRowHeaderClick together with the row-header
        ' handler above.
        GEN_PassRowHeaderClick(sender, e, AddressOf flextable_RowHeaderMouseClick)
    End Sub

    '    Handles the MouseUp event for Ascii

    Private Sub flextable_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles flextable.MouseUp   '20131001
        If eventArgs.Button = Windows.Forms.MouseButtons.Right Then
            ' The items are cleared and rebuilt from the Edit menu of frmGEN_MenuPopup on each
            ' right-click, so the popup always shows that menu's current texts and images. Each
            ' copy routes its click to mnuClick.
            popUp.Items.Clear()
            Dim newItem As New System.Windows.Forms.ToolStripMenuItem
            For Each itm As System.Windows.Forms.ToolStripMenuItem In frmGEN_MenuPopup.mnuEdit.DropDownItems
                newItem = New System.Windows.Forms.ToolStripMenuItem
                newItem.Text = itm.Text
                newItem.Image = itm.Image
                AddHandler newItem.Click, AddressOf mnuClick
                popUp.Items.Add(newItem)
            Next
            ' The popup opens at the mouse position, in coordinates relative to the grid.
            popUp.Show(flextable, eventArgs.Location.X, eventArgs.Location.Y)
        Else
            'back to call to worksheet cellclick
        End If
    End Sub
    ''' <summary>
    ''' Hands the clicked item to frmGEN_Main.holdMenuClicked. The popup items are new items
    ''' carrying only the text and image of the Edit menu entries, so the command is recognised from
    ''' the sender passed on.
    ''' </summary>
    Public Sub mnuClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles popUp.MouseUp
        '    Handles the click events for the
        '    some commands on the menubar Edit menu and some on the new popup menu (for Windows Users)
        frmGEN_Main.holdMenuClicked(sender)
    End Sub
    Private Sub optSaturation_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optSaturation_0.CheckedChanged, _optSaturation_1.CheckedChanged, _optSaturation_2.CheckedChanged
        If Navigation.Flag_Initialization = True Then Exit Sub
        ' Checking one option also unchecks another, and both fire this event; only the option
        ' that became checked acts.
        If eventSender.Checked Then
            Dim Index As Short = GetIndex(eventSender)
            ' Sets 39 and 40 are paired. Option 1 moves the form to set 40, while options 0 and 2
            ' move it to set 39, and the other set's edit-points graph is hidden with Indice at -1
            ' during the erase. For any other set Indice is untouched and only the title is
            ' refreshed.
            Select Case Index
                Case 0
                    If Indice = 39 Or Indice = 40 Then
                        Indice = 39
                        If VAR_DisplayGraph_EditPoints(40).Visible = True Then
                            VAR_DisplayGraph_EditPoints(40).Visible = False
                            Indice = -1
                            GEN_Efface_GraphEditPoints()
                            Indice = 39
                        End If
                    End If
                Case 1
                    If Indice = 39 Or Indice = 40 Then
                        Indice = 40
                        If VAR_DisplayGraph_EditPoints(39).Visible = True Then
                            VAR_DisplayGraph_EditPoints(39).Visible = False
                            Indice = -1
                            GEN_Efface_GraphEditPoints()
                            Indice = 40
                        End If
                    End If
                Case 2
                    If Indice = 39 Or Indice = 40 Then
                        Indice = 39
                        If VAR_DisplayGraph_EditPoints(40).Visible = True Then
                            VAR_DisplayGraph_EditPoints(40).Visible = False
                            Indice = -1
                            GEN_Efface_GraphEditPoints()
                            Indice = 39
                        End If
                    End If
            End Select
            ' frmIndex follows Indice, so the following validations and loads write to the newly
            ' chosen set.
            frmIndex = Indice
            Text = "Load Data Points - " & VAR_InfoProperties(frmIndex).Name
        End If
    End Sub
    Private Sub txtDateFormat_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDateFormat.Enter
        ' Selects the whole text on entry so that typing replaces the value.
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txtFilter_NbPoints_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFilter_NbPoints.Enter
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txtFilter_Remove_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFilter_Remove.Enter
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txtPoints_Col_X_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPoints_Col_X.Enter
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txtPoints_Col_X_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPoints_Col_X.Validating
        ' Leaving the field applies it through Validate_Renamed, unless the field is being filled
        ' by the write-back methods.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub txtPoints_Col_Y_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPoints_Col_Y.Enter
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txtPoints_Col_Y_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPoints_Col_Y.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub txtPoints_FirstRow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPoints_FirstRow.Enter
        ' During initialization the text is left unselected.
        If Navigation.Flag_Initialization = True Then Exit Sub    'OK
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txtPoints_FirstRow_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPoints_FirstRow.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub txtPoints_LastRow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPoints_LastRow.Enter
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txtPoints_lastRow_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPoints_LastRow.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub txtRemaining_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRemaining.Enter
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txtRemove_Interval_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRemove_Interval.Enter
        SelectAllText(ActiveControl)
    End Sub

    Private Sub TxtRemove_NbLoops_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtRemove_NbLoops.Enter
        SelectAllText(ActiveControl)
    End Sub
    Private Sub ActionApresModifCell()

    End Sub
    ''' <summary>
    ''' Copies the format string kept in the text box's AccessibleDescription into
    ''' Remove_Interval_F, which Actualise_Frames_parameters uses to display the reduction interval.
    ''' </summary>
    Sub Actualise_Format()
        VAR_DataPoints(frmIndex).Remove_Interval_F = txtRemove_Interval.AccessibleDescription
    End Sub
    ''' <summary>
    ''' Asks for a number format for the selected grid column, stores it in the record and rebuilds
    ''' the grid with it.
    ''' </summary>
    Sub Actualise_Format_Grid()
        Dim Selection_Type As Integer
        Dim MsgFormat As String = ""
        Dim DefaultFormat As String = ""

        On Error Resume Next
        ' Navigation.Modif is raised before anything can fail, and errors after it are skipped
        ' under On Error Resume Next.
        Navigation.Modif = True

        Dim InputTitle, ReturnValue As String
        With flextable
            ' The selected column picks the format: column 1 (X) edits Format_X and column 2 (Y)
            ' edits Format_Y.
            If .SelectedColumns.Count > 0 Then Selection_Type = .SelectedColumns(0).Index + 1
        End With
        ' Set 0 leaves without asking.
        If frmIndex = 0 Then Exit Sub
        With VAR_DataPoints(frmIndex)
            ' With no column selected Selection_Type stays 0, so the proposed default is empty and
            ' neither format changes; the grid is still rebuilt below.
            Select Case Selection_Type
                Case 1
                    DefaultFormat = .Format_X
                Case 2
                    DefaultFormat = .Format_Y
            End Select
        End With
        InputTitle = "format for numbers?"
        MsgFormat = " ex: 0.000 or 0.00E+00"
        ReturnValue = InputBox(MsgFormat, InputTitle, DefaultFormat)
        ' An empty answer, which is also what InputBox returns on Cancel, keeps the current
        ' format.
        If ReturnValue = "" Then ReturnValue = DefaultFormat
        With VAR_DataPoints(frmIndex)
            Select Case Selection_Type
                Case 1
                    .Format_X = ReturnValue
                Case 2
                    .Format_Y = ReturnValue
            End Select
        End With

        ' Flag_ModifyData makes Actualise_Frames rebuild the grid from Values_SI with the new
        ' format. It is cleared here too, because Actualise_Frames clears it only when there are
        ' points to show.
        Navigation.Flag_ModifyData = True
        Actualise_Frames()
        Navigation.Flag_ModifyData = False

    End Sub
    ''' <summary>
    ''' Writes the record back to the form by putting each formatted point straight into the
    ''' existing grid cells, addressed as flextable(column, row) for rows 1 to NbPoints. It then
    ''' sets the fluid names, the immobile saturation and the frame layout, leaving 85 pixels below
    ''' the check box when saturation frames show.
    ''' </summary>
    Sub Actualise_Frames_BackUp_2016_06_17()
        Dim Datavalue As Double
        Dim i As Integer
        Dim SatImmobile As Double
        Dim Temp_Table As New DataTable
        Dim ReadRows(1) As Object
        On Error Resume Next
        Navigation.Flag_ActualiseFrames = True
        Actualise_Frames_parameters()
        ' Set again because Actualise_Frames_parameters clears the flag on exit. It must stay set
        ' while the controls below change, or their events would call Validate_Renamed.
        Navigation.Flag_ActualiseFrames = True

        With VAR_DataPoints(frmIndex)

            ' --- DATAGRID: Affichage des valeurs ---------------
            If Navigation.Flag_ModifyData = True And .NbPoints > 0 Then

                For i = 1 To .NbPoints
                    Datavalue = .Values_SI(1, i) / .UnitXFactor
                    flextable(1, i).Value = Format(Datavalue, .Format_X)
                    Datavalue = .Values_SI(2, i) / .UnitYFactor
                    flextable(2, i).Value = Format(Datavalue, .Format_Y)
                Next i

                Navigation.Flag_ModifyData = False
            End If


            ' --- Identification reference et mélange -----------

            optSaturation(0).Text = RefFluid.Name
            optSaturation(1).Text = NonRefFluid.Name

            ' --- Saturation immobile ----------------------------------


            If FrameSaturationImmobile.Visible = True Then
                With TPF_flow
                    If (.SatImmobile_U = "0.00") Then
                        .SatImmobile_U = "frac."
                    End If
                    If .SatImmobile_U = "" Then
                        .SatImmobile_U = "frac."
                    End If
                    cboSatImmobile_U.Text = .SatImmobile_U

                    ' --- Variables initialisation -----------------------
                    SatImmobile = .SatImmobile_SI / Factor_Unit("saturation", .SatImmobile_U)
                    txtSatImmobile.Text = Format(SatImmobile, .SatImmobile_F)
                    txtSatImmobile.AccessibleDescription = .SatImmobile_F
                End With
            End If
        End With

        Navigation.Flag_ActualiseFrames = False


        If FrameSaturation.Visible = False And FrameSaturationImmobile.Visible = False Then
            cmdLoadData.Top = frameUnits.Top + frameUnits.Height + 4

            chkShowFilters.Top = cmdLoadData.Top + cmdLoadData.Height + 4
            FrameHome.Height = chkShowFilters.Top + chkShowFilters.Height + 8

            FrameFilter.Top = FrameHome.Top + FrameHome.Height + 4

            Framereduction.Top = FrameFilter.Top + FrameFilter.Height + 4

        Else

            FrameSaturation.Top = frameUnits.Top + frameUnits.Height + 4


            FrameSaturationImmobile.Top = FrameSaturation.Top + FrameSaturation.Height + 4
            cmdLoadData.Top = FrameSaturationImmobile.Top + FrameSaturationImmobile.Height + 4

            chkShowFilters.Top = cmdLoadData.Top + cmdLoadData.Height + 4
            FrameHome.Height = chkShowFilters.Top + chkShowFilters.Height + 85
            FrameFilter.Top = FrameHome.Top + FrameHome.Height + 4

            Framereduction.Top = FrameFilter.Top + FrameFilter.Height + 4

        End If

    End Sub
    ''' <summary>
    ''' Writes the record back to the form. It optionally rebuilds the grid from Values_SI in
    ''' display units, shows the fluid names, the immobile saturation and the electrical data type,
    ''' then stacks the frames top to bottom.
    ''' </summary>
    Sub Actualise_Frames()
        Dim Datavalue As Double
        Dim i As Integer
        Dim SatImmobile As Double
        Dim Temp_Table As New DataTable
        Dim ReadRows(1) As Object
        On Error Resume Next

        ' --- Actualisation des frames ---------------------------------
        Navigation.Flag_ActualiseFrames = True
        Actualise_Frames_parameters()
        ' Set again because Actualise_Frames_parameters ends by clearing it, and the combo and
        ' text changes below must not trigger Validate_Renamed.
        Navigation.Flag_ActualiseFrames = True

        ' Errors in the body are skipped under On Error Resume Next, so a failing step leaves the
        ' remaining controls to be filled.
        With VAR_DataPoints(frmIndex)

            ' --- DATAGRID: Affichage des valeurs ---------------

            If Navigation.Flag_ModifyData = True And .NbPoints > 0 Then

                ' The grid is rebuilt only when a caller raises Flag_ModifyData, as
                ' Actualise_Format_Grid does. Otherwise flextable keeps the pasted table that
                ' LoadData reads, and rebuilding replaces that table with the two loaded columns.
                Temp_Table.BeginLoadData()
                For i = 1 To 2
                    Temp_Table.Columns.Add(i.ToString)
                Next i
                For i = 1 To .NbPoints
                    ' Each SI value is divided by its unit factor and formatted. For example,
                    ' 0.002 with UnitXFactor 0.001 and Format_X "0.00" shows 2.00.
                    ReadRows(0) = Format$((.Values_SI(1, i) / .UnitXFactor), .Format_X)
                    ReadRows(1) = Format$((.Values_SI(2, i) / .UnitYFactor), .Format_Y)
                    ' Rows.Count - 1 is below i on every pass, so one row is added per point and
                    ' row i-1 receives point i.
                    If i > Temp_Table.Rows.Count - 1 Then
                        Temp_Table.Rows.Add(New Object(0) {})
                    End If
                    Temp_Table.Rows(i - 1).ItemArray = ReadRows
                Next i
                Temp_Table.EndLoadData()

                With flextable

                    .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                    .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders

                    'MODIF 20140102
                    .SelectionMode = DataGridViewSelectionMode.CellSelect


                    ' An unbound grid has its own rows and columns cleared before binding, and a
                    ' bound one is unbound first. The rows of a data-bound DataGridView cannot be
                    ' cleared directly.
                    If .DataSource Is Nothing Then
                        .Rows.Clear()
                        .Columns.Clear()
                    Else
                        .DataSource = Nothing
                    End If

                    .DataSource = Temp_Table

                    ' Row headers are numbered from 1, like the headers set in Efface.
                    For i = 0 To .Rows.Count - 1
                        .Rows(i).HeaderCell.Value = (i + 1).ToString
                    Next i

                    .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
                    .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders

                    ' Sorting is disabled so the grid rows stay in point order.
                    For Each dgc As DataGridViewColumn In .Columns
                        dgc.SortMode = DataGridViewColumnSortMode.NotSortable
                    Next

                End With
                Navigation.Flag_ModifyData = False
            End If


            ' --- Identification reference et mélange -----------

            optSaturation(0).Text = RefFluid.Name
            optSaturation(1).Text = NonRefFluid.Name

            ' --- Saturation immobile ----------------------------------


            If FrameSaturationImmobile.Visible = True Then
                ' An empty unit or the text "0.00" is replaced by "frac." before display. The
                ' stored SI value is then divided by that unit's factor and formatted with
                ' SatImmobile_F, which is also kept in AccessibleDescription.
                With TPF_flow
                    If (.SatImmobile_U = "0.00") Then
                        .SatImmobile_U = "frac."
                    End If
                    If .SatImmobile_U = "" Then
                        .SatImmobile_U = "frac."
                    End If
                    cboSatImmobile_U.Text = .SatImmobile_U

                    ' --- Variables initialisation -----------------------
                    SatImmobile = .SatImmobile_SI / Factor_Unit("saturation", .SatImmobile_U)
                    txtSatImmobile.Text = Format$(SatImmobile, .SatImmobile_F)
                    txtSatImmobile.AccessibleDescription = .SatImmobile_F
                End With
            End If

            ' The electrical combo shows the stored Y type; because Flag_ActualiseFrames is set,
            ' its change event does not validate again.
            If FrameElectricalData.Visible Then
                cboElectricalDataType.Text = VAR_DataPoints(frmIndex).UnitY_type
            End If
        End With


        Navigation.Flag_ActualiseFrames = False

        ' Layout: the frames are stacked under frameUnits, each 4 pixels below the bottom of the
        ' one above. FrameHome is resized to end 8 pixels below the check box, and the filter and
        ' reduction frames follow it.
        If FrameSaturation.Visible = False And FrameSaturationImmobile.Visible = False Then
            If FrameElectricalData.Visible Then
                FrameElectricalData.Top = frameUnits.Top + frameUnits.Height + 4

                cmdLoadData.Top = FrameElectricalData.Top + FrameElectricalData.Height + 4
            Else
                cmdLoadData.Top = frameUnits.Top + frameUnits.Height + 4
            End If

            chkShowFilters.Top = cmdLoadData.Top + cmdLoadData.Height + 4
            FrameHome.Height = chkShowFilters.Top + chkShowFilters.Height + 8

            FrameFilter.Top = FrameHome.Top + FrameHome.Height + 4

            Framereduction.Top = FrameFilter.Top + FrameFilter.Height + 4

        Else

            ' When the saturation frames show they take the place right under frameUnits, and the
            ' load button moves below them.
            FrameSaturation.Top = frameUnits.Top + frameUnits.Height + 4


            FrameSaturationImmobile.Top = FrameSaturation.Top + FrameSaturation.Height + 4
            cmdLoadData.Top = FrameSaturationImmobile.Top + FrameSaturationImmobile.Height + 4

            chkShowFilters.Top = cmdLoadData.Top + cmdLoadData.Height + 4
            FrameHome.Height = chkShowFilters.Top + chkShowFilters.Height + 8

            'BUG 20151202
            FrameFilter.Top = FrameHome.Top + FrameHome.Height + 4

            Framereduction.Top = FrameFilter.Top + FrameFilter.Height + 4

        End If

    End Sub

    ''' <summary>
    ''' Copies the record's rows, columns, units, filter and reduction settings into the controls
    ''' and enables only the unit combos that apply to this set and category. It also normalises a
    ''' few stored values on the way.
    ''' </summary>
    Sub Actualise_Frames_parameters()

        ' Any error jumps to L0, so Flag_ActualiseFrames is cleared on every exit from this
        ' method.
        On Error GoTo L0

        Navigation.Flag_ActualiseFrames = True
        With VAR_DataPoints(frmIndex)

            ' A first row of 0 is stored as 1 before display.
            If .FirstRow = 0 Then
                .FirstRow = 1
            End If

            txtPoints_FirstRow.Text = .FirstRow
            txtPoints_LastRow.Text = .LastRow
            txtPoints_Col_X.Text = .ColX
            txtPoints_Col_Y.Text = .ColY

            ' --- Unités ----------------------------------------------

            If .UnitX_type = "" Or .UnitX_type = "none" Then
                lblX.Text = "X"
                lblX_2.Text = "X"
            Else
                lblX.Text = .UnitX_type
                lblX_2.Text = .UnitX_type
            End If

            If .UnitY_type = "" Or .UnitY_type = "none" Then
                lblY.Text = "Y"
                lblY_2.Text = "Y"
            Else
                lblY.Text = .UnitY_type
                lblY_2.Text = .UnitY_type
            End If

            ' For Purcell cumulative volume per gram, the Y label gets the per-gram suffix,
            ' matching the mass factor LoadData applies to Y.
            If GEN_Info.Categorie = "Purcell" Then
                If frmPUR_Home.cboType_RawData.Text = "cumulative volume/gram" Then
                    lblY.Text = .UnitY_type & "/ gram"
                    lblY_2.Text = .UnitY_type & "/ gram"
                End If
            End If

            cboUnitX.Enabled = True
            cboUnitY.Enabled = True

            ' Empty unit types are stored as none, and Validate_Renamed does not take a unit from
            ' the combo for an axis of that type.
            If .UnitX_type = "" Then .UnitX_type = "none"
            If .UnitY_type = "" Then .UnitY_type = "none"


            ' The sets listed here have no X unit to choose. The CentriVinci and CentriDAQ
            ' sub-categories re-enable it afterwards for 32, 71, 72 and 73, and the Y combo is
            ' handled the same way below, with later blocks overriding earlier ones.
            Select Case frmIndex
                ' --- choice unit: none ---

                Case 5, 32, 38, 49, 50, 71, 72, 73, 160
                    cboUnitX.Enabled = False
                Case Else
                    cboUnitX.Enabled = True
            End Select

            If (GEN_Info.SousCategorie = "CentriVinci") Or (GEN_Info.SousCategorie = "CentriDAQ") Then

                Select Case frmIndex

                    ' --- choice unit: rpm ---
                    Case 32, 71, 72, 73
                        cboUnitX.Enabled = True

                End Select

            End If

            If GEN_Info.Categorie = "Two Phase Flow" Then
                Select Case frmIndex
                    ' --- choice unit: none ---
                    Case 2, 3, 4, 5, 6, 43, 44, 45, 46, 47, 48, 52, 53, 54, 55, 56, 57, 58, TPF_VariablesGraph.numDatapoints.PressSensors, 155
                        cboUnitY.Enabled = False
                    Case Else
                        cboUnitY.Enabled = True
                End Select
            End If

            If (GEN_Info.Categorie = "Purcell") Then
                Select Case frmIndex
                    ' --- choice unit: liquid ---
                    Case 2
                        cboUnitY.Enabled = True
                End Select
            End If

            If (GEN_Info.SousCategorie = "CentriVinci") Or (GEN_Info.SousCategorie = "CentriDAQ") Then

                Select Case frmIndex
                    ' --- choice unit: liquid ---
                    Case 71, 72, 73
                        cboUnitY.Enabled = True
                End Select
            End If



            ' --- Combo_Unit --------------------------------------------
            GEN_Combo_Unit(cboUnitX, .UnitX_type)
            GEN_Combo_Unit(cboUnitY, .UnitY_type)


            ' frameUnits is 65 pixels tall by default and 80 when a Two Phase Flow set has a time
            ' axis and shows the block-time check box. It is 130 when X is a date and the date
            ' format field shows, and the date case is applied last.
            frameUnits.Height = 65
            CheckBoxTimePerBlockTime.Visible = False
            If (GEN_Info.Categorie = "Two Phase Flow") Then
                If (.UnitX_type = "Time" Or .UnitY_type = "Time") Then
                    frameUnits.Height = 80
                    CheckBoxTimePerBlockTime.Visible = True
                    ' The block-time check box is usable only when at least one block time exists
                    ' and the first one is positive.
                    CheckBoxTimePerBlockTime.Enabled = (TPF_flow.BlocTime_Nb > 0 And TPF_flow.BlocTime_1_SI(1) > 0#)
                End If
            End If

            If Not (.UnitX = "") Then
                ' Two stored unit texts are rewritten before display: "0.00" becomes "frac." and
                ' "tour/min" becomes "rpm".
                If .UnitX = "0.00" Then .UnitX = "frac."
                If .UnitX = "tour/min" Then .UnitX = "rpm"
                cboUnitX.Text = .UnitX
                If .UnitX = "date" Then
                    frameUnits.Height = 130
                    lblDateFormat.Visible = True
                    Me.txtDateFormat.Visible = True
                    btnHelpdateformat.Visible = True 'MODIF 20181008 -- FUTURE -- LA PRESENTE ICONE SERA AMENEE A DISPARAITRE LORSQUE LE CODE DANS LE TEXTBOX AURA ETE FIXE

                    ' A date axis with no format gets the local date-time format, which LoadData
                    ' then passes to ParseExact.
                    If .Format_X = "" Or IsNothing(.Format_X) Then
                        .Format_X = localDateTimeFormat()  '20140116
                    End If
                    txtDateFormat.Text = .Format_X
                Else
                    lblDateFormat.Visible = False
                    Me.txtDateFormat.Visible = False
                    btnHelpdateformat.Visible = False 'MODIF 20181008 -- FUTURE -- LA PRESENTE ICONE SERA AMENEE A DISPARAITRE LORSQUE LE CODE DANS LE TEXTBOX AURA ETE FIXE
                End If
            End If

            If Not (.UnitY = "") Then
                If .UnitY = "0.00" Then .UnitY = "frac."
                If .UnitY = "tour/min" Then .UnitY = "rpm"

                cboUnitY.Text = .UnitY
            End If
            ' The factors are recomputed from the possibly rewritten units, so the grid rebuild
            ' and the interval display use the same units the combos show.
            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)

            ' --- Filter ---  '20140113

            If .Filter_NbPoints = 0 Then
                .Filter_NbPoints = 1
            End If
            If .Filter_Remove < .Filter_NbPoints Then
            Else
                .Filter_Remove = 0
            End If
            txtFilter_NbPoints.Text = .Filter_NbPoints
            txtFilter_Remove.Text = .Filter_Remove


            Dim Datavalue As Double

            ' --- reduction 20140113 ---
            Datavalue = .Remove_Interval_SI / .UnitYFactor
            txtRemove_Interval.Text = Format(Datavalue, .Remove_Interval_F)
            TxtRemove_NbLoops.Text = .Remove_NbLoops
            txtRemaining.Text = Format$(.NbPoints, "0")

        End With

L0:
        Navigation.Flag_ActualiseFrames = False

    End Sub
    ''' <summary>
    ''' Rebuilds Values_SI from the SI values kept by the last LoadData, after its date, shift,
    ''' block-time and saturation conversions. Repeated filtering therefore always starts again from
    ''' the loaded table, not from a previous result.
    ''' </summary>
    Private Sub ASCII_Filter()

        Dim index1, Index2, index3, index5, index6 As Integer
        Dim Datasi(,) As Double
        Dim SumX As Double
        Dim SumY As Double
        Dim NbPoinTemp As Integer
        Dim ReturnValue As String
        Dim Flag_Duplicate As Boolean
        Flag_Duplicate = False
        ReturnValue = ""

        On Error Resume Next

        ' Nothing can be filtered before a load; the message is shown at L0.
        If Vect_NbPoints = 0 Then
            ReturnValue = "error: no data to filter; load data first"
            GoTo L0
        End If
        ' --- filtre et acquisition, Total et Duplicated ---

        Navigation.Modif = True
        ' Validate_Renamed runs first so that the filter settings currently typed on the form are
        ' the ones used.
        Validate_Renamed()
        ' Every block and end point below is read from Vect_SI, so the previous content of
        ' Values_SI plays no part.
        With VAR_DataPoints(frmIndex)
            If .Filter_NbPoints = 0 Then .Filter_NbPoints = 1

            ' With one point per block nothing is averaged, and Values_SI is rebuilt one to one
            ' from the loaded values.
            If .Filter_NbPoints = 1 Then
                .NbPoints = Vect_NbPoints
                ReDim .Values_SI(3, .NbPoints)
                For index1 = 1 To Vect_NbPoints
                    .Values_SI(1, index1) = Vect_SI(1, index1)
                    .Values_SI(2, index1) = Vect_SI(2, index1)
                    .Values_SI(3, index1) = 1#
                Next index1
            Else
                ' --- filtre et acquisition, 1er est Duplicated ---

                index3 = 1 + .Filter_Remove \ 2
                If index3 < 1 Then index3 = 1

                index5 = 1 + (.Filter_NbPoints - index3)
                If index5 < 1 Then index5 = 1
                If index5 > .Filter_NbPoints Then index5 = .Filter_NbPoints
                index6 = index5 - index3 + 1

                NbPoinTemp = 0
                ' The result starts with the first loaded point copied unchanged, and grows with
                ' ReDim Preserve as averages are added.
                ReDim .Values_SI(3, 1)
                ReDim Datasi(2, .Filter_NbPoints)
                .NbPoints = 0

                .NbPoints = .NbPoints + 1
                index1 = 1
                .Values_SI(1, .NbPoints) = Vect_SI(1, index1)
                .Values_SI(2, .NbPoints) = Vect_SI(2, index1)
                .Values_SI(3, .NbPoints) = 1#

                ' --- filtre et acquisition, Corps ---
                For index1 = 2 To Vect_NbPoints - 1
                    NbPoinTemp = NbPoinTemp + 1
                    ' Datasi holds Y in row 1 and X in row 2, and the sums below read them back
                    ' the same way.
                    Datasi(2, NbPoinTemp) = Vect_SI(1, index1)
                    Datasi(1, NbPoinTemp) = Vect_SI(2, index1)
                    ' --- filtre et acquisition, Moyenne 20131106 ---

                    If NbPoinTemp = .Filter_NbPoints Then
                        SumX = 0
                        SumY = 0
                        ' When points are to be removed, the full block goes through
                        ' Div_Reclass_TwoDim before the index3 to index5 slice is summed, so the
                        ' slice is taken from the order that routine leaves.
                        If .Filter_Remove > 0 Then Call Div_Reclass_TwoDim(Datasi, 2, .Filter_NbPoints)
                        For Index2 = index3 To index5
                            SumX = SumX + Datasi(2, Index2)
                            SumY = SumY + Datasi(1, Index2)
                        Next
                        .NbPoints = .NbPoints + 1
                        ReDim Preserve .Values_SI(3, .NbPoints)
                        .Values_SI(1, .NbPoints) = SumX / index6
                        .Values_SI(2, .NbPoints) = SumY / index6
                        .Values_SI(3, .NbPoints) = 1#
                        NbPoinTemp = 0
                    End If
                Next index1

                ' --- filtre et acquisition, end ---
                index1 = Vect_NbPoints

                ' The last loaded point is appended unchanged, so the result keeps both ends of
                ' the series.
                .NbPoints = .NbPoints + 1
                ReDim Preserve .Values_SI(3, .NbPoints)
                .Values_SI(1, .NbPoints) = Vect_SI(1, index1)
                .Values_SI(2, .NbPoints) = Vect_SI(2, index1)
                .Values_SI(3, .NbPoints) = 1#
            End If

            ' --- update ---
            Indice = frmIndex
            GEN_DataPoints_to_EditPoints()
            Actualisation_EditPoints()

            Navigation.Fit_Asked = True
            Navigation.Retour_DataPoints = True
            Navigation.Feuille_Focus = 0

            VAR_DisplayGraph_EditPoints(Indice).Visible = True
            Select_Moteur()
            Navigation.Fit_Asked = False
            Navigation.Retour_DataPoints = False
        End With
        Exit Sub
L0:


        MsgBox(ReturnValue)


    End Sub


    ''' <summary>
    ''' Thins the current Values_SI by merging neighbouring points whose Y values are close,
    ''' repeated Remove_NbLoops times. Each pass works on the previous pass's result, so the effect
    ''' compounds across passes and across clicks.
    ''' </summary>
    Private Sub ASCII_Remove()
        Dim i, j As Integer
        Dim l As Integer
        Dim TempData(,) As Double
        Dim Delta As Double
        Dim TempDelta As Double
        Dim Flag_Duplicate As Boolean
        Dim ReturnValue As String
        Flag_Duplicate = False
        ReturnValue = ""

        On Error Resume Next
        If Vect_NbPoints = 0 Then
            ReturnValue = "error: no data to filter; load data first"
            GoTo L0
        End If

        Navigation.Modif = True
        ' Flag_Stop is cleared so that only a Stop click made during this run interrupts it.
        Navigation.Flag_Stop = False
        Validate_Renamed()
        With VAR_DataPoints(frmIndex)

            If .Remove_NbLoops = 0 Then
                MsgBox("no loop to remove points")
                Exit Sub
            End If


            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Delta is in SI units of Y, since Validate_Renamed stored the typed interval
            ' multiplied by UnitYFactor.
            Delta = .Remove_Interval_SI

            For j = 1 To .Remove_NbLoops
                'l=number of points in data yet ready
                l = 1
                ' Each pass starts a new list whose first entry is point 1, kept unchanged.
                ReDim TempData(3, 1)

                i = 1
                'mise en donnee d'un point pris entre 1 et 2)
                TempData(1, 1) = .Values_SI(1, i)
                TempData(2, 1) = .Values_SI(2, i)
                TempData(3, 1) = 1#

                ' Points are taken in pairs (2,3), (4,5) and so on. A pair whose Y values differ
                ' by less than Delta becomes one point at the mean of both X and both Y; otherwise
                ' both points are kept. For example, Y 1.00 and 1.02 with Delta 0.05 merge into Y
                ' 1.01.
                For i = 2 To .NbPoints - 1 Step 2
                    TempDelta = .Values_SI(2, i + 1) - .Values_SI(2, i)

                    If Math.Abs(TempDelta) < Delta Then
                        l = l + 1
                        ReDim Preserve TempData(3, l)
                        TempData(1, l) = 0.5 * (.Values_SI(1, i + 1) + .Values_SI(1, i))
                        TempData(2, l) = 0.5 * (.Values_SI(2, i + 1) + .Values_SI(2, i))
                        TempData(3, l) = 1#
                    Else
                        l = l + 1
                        ReDim Preserve TempData(3, l)
                        TempData(1, l) = .Values_SI(1, i)
                        TempData(2, l) = .Values_SI(2, i)
                        TempData(3, l) = 1#

                        l = l + 1
                        ReDim Preserve TempData(3, l)
                        TempData(1, l) = .Values_SI(1, i + 1)
                        TempData(2, l) = .Values_SI(2, i + 1)
                        TempData(3, l) = 1#
                    End If
                    txtRemaining.Text = l
                    ' A stop request leaves at once. Values_SI keeps the result of the passes
                    ' already finished, and the graph is not refreshed.
                    If Navigation.Flag_Stop = True Then
                        Exit Sub
                    End If

                Next i
                ' With an even count the last point has no partner in the pair loop and is
                ' appended alone. With 6 points the pairs are (2,3) and (4,5) and point 6 is added
                ' here; with 5 points every point is already covered.
                If .NbPoints Mod 2 = 0 Then
                    l = l + 1
                    ReDim Preserve TempData(3, l)
                    TempData(1, l) = .Values_SI(1, .NbPoints)
                    TempData(2, l) = .Values_SI(2, .NbPoints)
                    TempData(3, l) = 1#
                    txtRemaining.Text = l
                End If
                .NbPoints = l
                ' The pass result replaces Values_SI and NbPoints. A pass can at most merge every
                ' pair, so 7 points shrink to no fewer than 4.
                .Values_SI = TempData.Clone()
            Next j
        End With

        Indice = frmIndex
        GEN_DataPoints_to_EditPoints()
        Actualisation_EditPoints()

        Navigation.Fit_Asked = True
        Navigation.Retour_DataPoints = True
        Navigation.Feuille_Focus = 0

        VAR_DisplayGraph_EditPoints(Indice).Visible = True
        Select_Moteur()
        Navigation.Fit_Asked = False
        Navigation.Retour_DataPoints = False


        ' --- reload data ---

        txtRemaining.Text = Format(l, "0")


        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub

L0:

        MsgBox(ReturnValue)
        System.Windows.Forms.Cursor.Current = Cursors.Default


    End Sub

    Sub Efface()
        Dim i As Integer
        ' Resets the grid to an empty table of AsciiNbCols columns with at least AsciiNbRows rows;
        ' the row count is only raised here, never lowered.
        flextable.Rows.Clear()
        flextable.Columns.Clear()
        flextable.ColumnCount = GEN_Ascii_Param.AsciiNbCols
        If GEN_Ascii_Param.AsciiNbRows > flextable.RowCount Then flextable.RowCount = GEN_Ascii_Param.AsciiNbRows

        ' --- nombre de colonne ---
        Dim temp = GEN_Ascii_Param.AsciiNbCols
        ' Columns are named 1, 2, ... so they match the column numbers typed in the X and Y
        ' fields.
        For i = 1 To temp
            flextable.Columns(i - 1).Name = i.ToString()

        Next i
        temp = GEN_Ascii_Param.AsciiNbRows - 1
        ' --- nombre de ligne ---
        For i = 0 To temp
            flextable.Rows(i).HeaderCell.Value = (i + 1).ToString
        Next i
        ' The final row gets the row count as its header.
        flextable.Rows(flextable.Rows.Count - 1).HeaderCell.Value = flextable.Rows.Count.ToString
    End Sub

    ''' <summary>
    ''' Reads columns ColX and ColY between FirstRow and LastRow of the grid and converts them to SI
    ''' values in Values_SI, applying the date, block-time and saturation conversions. It saves a
    ''' copy for ASCII_Filter and resets the edit points of this set. Failed checks, stop requests
    ''' and conversion errors after the record snapshot restore that snapshot, so the previous data
    ''' stay in place.
    ''' </summary>
    Private Sub LoadData()
        Dim TempDatapoints As Datapoints
        Dim Empty_EditPoints As EditPoints
        Dim i, j As Integer
        Dim ReturnValue As String
        Dim UnEnteredDataFound As Boolean
        Dim Flag_Duplicate As Boolean
        Dim Flag_XColumnOnly As Boolean
        Dim MaxPoints As Integer
        Dim InitProfile_Values() As String
        Flag_Duplicate = False
        ReturnValue = ""
        TempDatapoints.Initialize()

        On Error GoTo L4
        Navigation.Flag_Stop = False
        Navigation.Modif = True
        UnEnteredDataFound = False
        ' Validate_Renamed runs first, so the row, column and unit fields currently on the form
        ' are the ones used.
        Validate_Renamed()
        Flag_XColumnOnly = False
        MaxPoints = 0
        ' For the Two Phase Flow pressure-sensor set and set 155, only the X column is read and
        ' every Y becomes 1. The row range is capped at Psensor_Max or RI_Electrodes_Max.
        Select Case frmIndex
            Case TPF_VariablesGraph.numDatapoints.PressSensors
                If GEN_Info.Categorie = "Two Phase Flow" Then
                    Flag_XColumnOnly = True
                    MaxPoints = TPF_flow.Psensor_Max
                End If
            Case 155
                If GEN_Info.Categorie = "Two Phase Flow" Then
                    Flag_XColumnOnly = True
                    MaxPoints = TPF_flow.RI_Electrodes_Max
                End If

        End Select

        ' --- Added Datapoints & NoCor_Datapoints ---
        Call Empty_EditPoints.Initialize2Zero()

        VAR_DisplayGraph_EditPoints(Indice).Visible = True

        With VAR_DataPoints(frmIndex)

            ' --- Copy current DataPoints ---

            TempDatapoints = VAR_DataPoints(frmIndex).Clone()

            ReturnValue = ""
            ' Every failed check adds its own line to one message, and any message sends the load
            ' to L3 before a cell is read.
            If .ColX = 0 Then ReturnValue = "X column cannot be 0"
            If .ColY = 0 And Not (Flag_XColumnOnly) Then ReturnValue = ReturnValue & vbCrLf & "Y column cannot be 0"
            If .FirstRow = 0 Then ReturnValue = ReturnValue & vbCrLf & "first row number cannot be 0"
            If .LastRow = 0 Then ReturnValue = ReturnValue & vbCrLf & "last row number cannot be 0"
            If .FirstRow > .LastRow Then ReturnValue = ReturnValue & vbCrLf & "last row must be larger than first row"
            If flextable.ColumnCount < .ColX Then ReturnValue = ReturnValue & vbCrLf & "column X is outside table"
            If flextable.ColumnCount < .ColY Then ReturnValue = ReturnValue & vbCrLf & "column Y is outside table"
            If flextable.RowCount < .FirstRow Then ReturnValue = ReturnValue & vbCrLf & "first row is outside table"
            If flextable.RowCount < .LastRow Then ReturnValue = ReturnValue & vbCrLf & "last row is outside table"

            If FrameSaturationImmobile.Visible Then
                If ckbInitValue(1).Checked Then
                    If Not (CShort(txtInitProfils_Col.Text) > 0) Then
                        ReturnValue = ReturnValue & vbCrLf & "Immobile Saturation column number is zero"
                    End If
                End If
            End If
            ' A MaxPoints of 0 means no cap. With a cap of 16, rows 1 to 20 are refused.
            If (.LastRow - .FirstRow + 1) > MaxPoints And MaxPoints <> 0 Then
                ReturnValue = ReturnValue & vbCrLf & "maximum number of data points is " & MaxPoints
            End If
            If Not (ReturnValue = "") Then
                GoTo L3
            End If

            If flextable.Rows.Count < .LastRow Then
                .LastRow = flextable.Rows.Count - 1
                txtPoints_LastRow.Text = .LastRow
            End If

            ' NbPoints counts both ends, so rows 5 to 14 give 10 points.
            .NbPoints = .LastRow - .FirstRow + 1

            ' --- acquisition ---------------------------------------

            cmdLoadData.Text = "Reading table"
            ' Read_RowOrCol fills X with the cell texts, and a Stop click during the read sends
            ' the load to L3.
            Read_RowOrCol(.ColX, .FirstRow, .LastRow, X, "col", flextable)
            If Navigation.Flag_Stop = True Then
                GoTo L3
            End If

            If Flag_XColumnOnly = True Then
                ' For X-only sets, Y is a copy of X in which entries 0 to NbPoints are set to 1.
                Y = X.Clone
                For i = 0 To .NbPoints
                    Y(i) = 1
                Next i
            Else

                Read_RowOrCol(.ColY, .FirstRow, .LastRow, Y, "col", flextable)
            End If
            If Navigation.Flag_Stop = True Then
                GoTo L3
            End If

            flextable.CurrentCell = flextable(0, 0)

            ' From here a conversion error is reported with the row of the failing point, computed
            ' as the first row + i - 1. With first row 5, a bad value at i = 3 names row 7.
            UnEnteredDataFound = True

            cmdLoadData.Text = "Loading data"
            ReDim .Values_SI(3, .NbPoints)

            ' SatInitial is sized only when the per-row initial saturation column is chosen.
            If ckbInitValue(1).Checked Then ReDim .SatInitial(.NbPoints)


            For i = 0 To 2
                .Offset_SI(i) = 0
            Next i
            For i = 0 To 1
                .NegVal(i) = False
            Next i
            i = 0

            ' For a date axis, the first cell parsed with Format_X in the invariant culture
            ' becomes the time origin GEN_Info.Date_Temps_Zero. Each point is then its ToOADate
            ' value in days plus UnitXshift, times UnitXFactor.
            If .UnitX = "date" Then

                GEN_Info.Date_Temps_Zero = DateTime.ParseExact(X(1), VAR_DataPoints(frmIndex).Format_X, System.Globalization.CultureInfo.InvariantCulture)

                .UnitXshift = Shift_Time(.UnitX, 0)
                ' --- variable ajouté du futur: lecture Configuration_datapoints (.ini file) ---
                ' --- renseigné une fois la conversion vers le systeme international --

                For i = 1 To .NbPoints
                    .Values_SI(1, i) = .UnitXFactor * (DateTime.ParseExact(X(i), VAR_DataPoints(frmIndex).Format_X, System.Globalization.CultureInfo.InvariantCulture).ToOADate + .UnitXshift)

                    .Values_SI(2, i) = .UnitYFactor * (Double.Parse(Y(i)) + .UnitYshift)
                    .Values_SI(3, i) = 1
                Next i

            Else

                ' Other values are (number + shift) × factor, parsed with Double.Parse in the
                ' current culture. With a shift of 273.15 and a factor of 1, 20 becomes 293.15.
                For i = 1 To .NbPoints

                    .Values_SI(1, i) = .UnitXFactor * (Double.Parse(X(i)) + .UnitXshift)

                    .Values_SI(2, i) = .UnitYFactor * (Double.Parse(Y(i)) + .UnitYshift)
                    .Values_SI(3, i) = 1
                Next i
                ' For Purcell cumulative volume per gram, each Y is multiplied by the sample mass
                ' expressed in grams.
                If GEN_Info.Categorie = "Purcell" Then
                    If frmPUR_Home.cboType_RawData.Text = "cumulative volume/gram" Then
                        For i = 1 To .NbPoints
                            .Values_SI(2, i) = .Values_SI(2, i) * Purcell.SampleMass_SI / Factor_Unit("mass", "g")
                        Next i
                    End If

                End If
            End If

            ' --- modifcation les valeurs de temps en fonction des valeurs de blocktime
            If VAR_DataPoints(frmIndex).TimePerBlockTime Then
                Dim BlockTimeToAdd_SI As Double = 0
                Dim jBlockTime = 1
                For i = 2 To .NbPoints
                    If .Values_SI(1, i) = 0 Then
                        If jBlockTime > TPF_flow.BlocTime_Nb Then
                            ReturnValue = "Inconsistency between number of block times and number of zero in times" & vbCrLf & _
                            "Make sure each block time starts with 0.0" & vbCrLf & _
                            "No data were loaded"
                            GoTo L3
                        Else
                            BlockTimeToAdd_SI = BlockTimeToAdd_SI + TPF_flow.BlocTime_1_NoCor_SI(jBlockTime)
                            jBlockTime = jBlockTime + 1
                        End If
                    End If
                    .Values_SI(1, i) = .Values_SI(1, i) + BlockTimeToAdd_SI
                Next i
            End If

            'MODIF 20181008

            If optSaturation(1).Checked Then
                ' L'indice prend deux valeurs: la valeur et le tableau
                If ckbInitValue(0).Checked Then ' case __111
                    ' Pres: 39, 10: X
                    ' Vitesse: 27, 2, 6, 12: Y
                    Select Case Indice
                        Case 39, 60
                            For i = 1 To .NbPoints
                                .Values_SI(2, i) = 1 - .Values_SI(2, i) - TPF_flow.SatImmobile_SI    '-SatImmobile_SI
                            Next i
                        Case 40
                            ' Nothing to do

                        Case Else
                            For i = 1 To .NbPoints
                                .Values_SI(1, i) = 1 - .Values_SI(1, i) - TPF_flow.SatImmobile_SI    '-SatImmobile_SI
                            Next i
                    End Select
                Else ' case sInit = 2 -> case __122
                    j = CShort(txtInitProfils_Col.Text)
                    Read_RowOrCol(j, .FirstRow, .LastRow, InitProfile_Values, "col", flextable)
                    For i = 1 To .NbPoints
                        .SatInitial(i) = Double.Parse(InitProfile_Values(i))
                    Next i
                    Select Case Indice

                        Case 39, 40, 60
                            For i = 1 To .NbPoints
                                .Values_SI(2, i) = 1 - .Values_SI(2, i) - Double.Parse(InitProfile_Values(i))
                            Next i
                        Case Else
                            For i = 1 To .NbPoints
                                .Values_SI(1, i) = 1 - .Values_SI(1, i) - Double.Parse(InitProfile_Values(i))
                            Next i
                    End Select
                End If
            End If

            ' Option 2 subtracts the immobile or per-row initial saturation from the same axis, so
            ' S 0.30 with 0.20 gives 0.10; option 0 leaves the values unchanged.
            If optSaturation(2).Checked Then
                If ckbInitValue(0).Checked Then
                    Select Case Indice

                        Case 39, 40, 60
                            For i = 1 To .NbPoints
                                .Values_SI(2, i) = .Values_SI(2, i) - TPF_flow.SatImmobile_SI    '-SatImmobile_SI
                            Next i
                        Case Else
                            For i = 1 To .NbPoints
                                .Values_SI(1, i) = .Values_SI(1, i) - TPF_flow.SatImmobile_SI    '-SatImmobile_SI
                            Next i
                    End Select
                Else

                    j = CShort(txtInitProfils_Col.Text)
                    Read_RowOrCol(j, .FirstRow, .LastRow, InitProfile_Values, "col", flextable)
                    For i = 1 To .NbPoints
                        .SatInitial(i) = Double.Parse(InitProfile_Values(i))
                    Next i
                    Select Case Indice
                        Case 39, 40, 60
                            For i = 1 To .NbPoints
                                .Values_SI(2, i) = .Values_SI(2, i) - Double.Parse(InitProfile_Values(i))
                            Next i
                        Case Else
                            For i = 1 To .NbPoints
                                .Values_SI(1, i) = .Values_SI(1, i) - Double.Parse(InitProfile_Values(i))
                            Next i
                    End Select
                End If
            End If

            txtRemaining.Text = .NbPoints
            If Navigation.Flag_Stop Then GoTo L3

            ' --- updating Datapoints(i) data ---------------------------
            UnEnteredDataFound = False

            ' The converted series is copied to Vect_SI before any filtering, so ASCII_Filter
            ' always restarts from it.
            Vect_NbPoints = .NbPoints
            Vect_SI = .Values_SI.Clone()
            Indice = frmIndex

            ' Added points are cleared and the three edit-point sets are reset to empty copies, so
            ' the graph shows only the new series.
            VAR_DataPoints_Added(Indice).NbPoints = 0

            VAR_EditPoints(Indice) = Empty_EditPoints.Clone()
            VAR_EditPoints_Cor(Indice) = Empty_EditPoints.Clone()
            VAR_EditPoints_NoCor(Indice) = Empty_EditPoints.Clone()


            ' --- DONM: On affiche chaque point des datapoints ---
            VAR_InfoProperties(Indice).Analytical_Type = "linear"
            cmdLoadData.Text = "processing"
            GEN_DataPoints_to_EditPoints()
            Actualisation_EditPoints()

            Navigation.Fit_Asked = True
            Navigation.Retour_DataPoints = True
            Navigation.Feuille_Focus = 0
            VAR_DisplayGraph_EditPoints(Indice).Visible = True
            Select_Moteur()
            Navigation.Fit_Asked = False
            Navigation.Retour_DataPoints = False
        End With
        Exit Sub


' Reached on failed checks, stop requests and a block-time mismatch: the snapshot is put back and
' any collected message is shown.
L3:


        ' --- restore previous DataPoints ---
        VAR_DataPoints(frmIndex) = TempDatapoints.Clone()

        If Not (ReturnValue = "") Then
            MsgBox(ReturnValue)
        End If

        Exit Sub

' Reached on conversion errors; the row number is given only once point conversion has begun.
L4:

        If UnEnteredDataFound Then
            MsgBox("error: nonnumeric or missing data: row " & (txtPoints_FirstRow.Value + i - 1).ToString() & ".")
        Else
            MsgBox("error: nonnumeric or missing data.")
        End If
        VAR_DataPoints(frmIndex) = TempDatapoints.Clone

        Exit Sub
    End Sub

    ''' <summary>
    ''' Copies the form fields into the record, recomputes unit factors and shifts, checks the date
    ''' format and the filter settings, and redraws the form. Under On Error Resume Next, a field
    ''' that fails to convert, such as a non-numeric row number, leaves the stored value unchanged.
    ''' </summary>
    Public Sub Validate_Renamed()

        On Error Resume Next
        With VAR_DataPoints(frmIndex)

            .FirstRow = CInt(txtPoints_FirstRow.Text) '
            .LastRow = CInt(txtPoints_LastRow.Text)
            .ColX = CInt(txtPoints_Col_X.Text)
            .ColY = CInt(txtPoints_Col_Y.Text)
            ' Units are taken from the combos only for typed axes; an axis of type none keeps its
            ' stored unit.
            If Not (.UnitX_type = "none") Then .UnitX = cboUnitX.Text

            If Not (.UnitY_type = "none") Then .UnitY = cboUnitY.Text

            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
            .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)

            If Not (Not (.UnitX = "date")) Then

                ' For a date axis, the numeric default "0.0000" is first replaced by the local
                ' date-time format, and then the text box value is taken as the format.
                If (.Format_X = "0.0000") Then
                    .Format_X = localDateTimeFormat()
                    txtDateFormat.Text = .Format_X
                End If
                .Format_X = txtDateFormat.Text
                Dim testDate As Date = Today

                ' A format is kept when it reads back the text it writes, as LoadData reads the
                ' table with it.
                If Not Date.TryParseExact(Today.ToString(.Format_X, System.Globalization.CultureInfo.InvariantCulture), .Format_X, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, testDate) Then
                    ' A format that fails the test falls back to the system's local date-time
                    ' format, in both the record and the text box.
                    .Format_X = localDateTimeFormat()
                    txtDateFormat.Text = localDateTimeFormat()
                End If
            Else
                ' For a numeric X, a date format left in Format_X is detected by formatting today
                ' with it, and is reset to "0.0000".
                If IsDate(Format(Today, .Format_X)) Then .Format_X = "0.0000"
            End If

            ' A new electrical data type also sets its default Y unit and copies both into the XY
            ' graph and edit-points graph settings of this set.
            If FrameElectricalData.Visible Then
                If Not (.UnitY_type = cboElectricalDataType.Text) Then
                    .UnitY_type = cboElectricalDataType.Text
                    .UnitY = Get_Unit(.UnitY_type, False)
                    VAR_InfoGraph_XY(frmIndex).UnitY_type = .UnitY_type
                    VAR_InfoGraph_XY(frmIndex).UnitY = .UnitY
                    VAR_InfoGraph_EditPoints(frmIndex).UnitY_type = .UnitY_type
                    VAR_InfoGraph_EditPoints(frmIndex).UnitY = .UnitY
                End If
            End If

            .Filter_NbPoints = CInt(txtFilter_NbPoints.Text) '20131105

            ' A block size of 0 means no averaging and is stored as 1.
            If .Filter_NbPoints = 0 Then .Filter_NbPoints = 1

            .Filter_Remove = CInt(txtFilter_Remove.Text)
            ' Removing as many points as a block holds would leave nothing to average, so
            ' Filter_Remove is reset to 0 with a message. For example, 3 of 3 is refused and 2 of
            ' 3 is accepted.
            If Not (.Filter_Remove < .Filter_NbPoints) Then
                MsgBox("error: you cannot remove all points")
                .Filter_Remove = 0
                Actualise_Frames_parameters()
            End If

            ' The interval is stored in SI units of Y, which is what ASCII_Remove compares
            ' against.
            .Remove_Interval_SI = CDbl(txtRemove_Interval.Text) * .UnitYFactor
            .Remove_NbLoops = CInt(TxtRemove_NbLoops.Text)

            ' The record is then written back to the form, which shows the normalised units,
            ' filter settings and reduction interval.
            Actualise_Format()
            Actualise_Frames_parameters()
            Actualise_Frames()
        End With


    End Sub

    Private Sub btnHelpdateformat_Click(sender As Object, e As EventArgs) Handles btnHelpdateformat.Click
        Dim SMessage As String
        ' Shows the date format help as a tooltip on the button, naming the X column whose dates
        ' the format must match.
        SMessage = "The date format needs to match exactly the date format in column" & txtPoints_Col_X.Value.ToString & vbCrLf
        SMessage = SMessage & "Your current OS date format is: " & localDateTimeFormat.ToString & vbCrLf & vbCrLf
        SMessage = SMessage & "Date format: " & vbCrLf
        SMessage = SMessage & "Year: YYYY, YY (00 to 99), Y (0 to 99)" & vbCrLf
        SMessage = SMessage & "Month: MM (00 to 12), M (0 to 12)" & vbCrLf
        SMessage = SMessage & "Day: dd (from 01 to 31), d (from 1 to 31)" & vbCrLf
        SMessage = SMessage & "Hour: hh (12 hrs clock), HH (24 hrs clock)" & vbCrLf
        SMessage = SMessage & "Hour: tt (AM/PM designator), t (A/P designator)" & vbCrLf
        SMessage = SMessage & "Minute: mm (00 to 60), m (0 to 60)" & vbCrLf
        SMessage = SMessage & "Second: ss" & vbCrLf
        SMessage = SMessage & "tenth of sec: f" & vbCrLf
        SMessage = SMessage & "Hundredth of sec: ff" & vbCrLf
        SMessage = SMessage & "milliseconds: fff" & vbCrLf & vbCrLf
        SMessage = SMessage & "Examples of date format:" & vbCrLf
        SMessage = SMessage & "MM/dd/YYYY hh:mm:ss tt" & vbCrLf
        SMessage = SMessage & "MM-dd-yy HH:mm" & vbCrLf
        SMessage = SMessage & "dd/M/Y HH:mm:ss:fff" & vbCrLf
        ToolTip1.Show(SMessage, btnHelpdateformat)

    End Sub


    ''' <summary>
    ''' Attaches the same date format help, with the current system format, as a hover tooltip on
    ''' the date format box and its label.
    ''' </summary>
    Private Sub UpdateToolTips() '20171106
        Dim SMessage As String
        SMessage = "The date format needs to match exactly the date format of data being loaded." & vbCrLf
        SMessage = SMessage & "Your current OS date format is: " & localDateTimeFormat.ToString & vbCrLf & vbCrLf
        SMessage = SMessage & "Date format: " & vbCrLf
        SMessage = SMessage & "Year: YYYY, YY (00 to 99), Y (0 to 99)" & vbCrLf
        SMessage = SMessage & "Month: MM (00 to 12), M (0 to 12)" & vbCrLf
        SMessage = SMessage & "Day: dd (from 01 to 31), d (from 1 to 31)" & vbCrLf
        SMessage = SMessage & "Hour: hh (12 hrs clock), HH (24 hrs clock)" & vbCrLf
        SMessage = SMessage & "Hour: tt (AM/PM designator), t (A/P designator)" & vbCrLf
        SMessage = SMessage & "Minute: mm (00 to 60), m (0 to 60)" & vbCrLf
        SMessage = SMessage & "Second: ss" & vbCrLf
        SMessage = SMessage & "tenth of sec: f" & vbCrLf
        SMessage = SMessage & "Hundredth of sec: ff" & vbCrLf
        SMessage = SMessage & "milliseconds: fff" & vbCrLf & vbCrLf
        SMessage = SMessage & "Examples of date format:" & vbCrLf
        SMessage = SMessage & "MM/dd/YYYY hh:mm:ss tt" & vbCrLf
        SMessage = SMessage & "MM-dd-yy HH:mm" & vbCrLf
        SMessage = SMessage & "dd/M/Y HH:mm:ss:fff" & vbCrLf


        ToolTip1.SetToolTip(txtDateFormat, SMessage)
        ToolTip1.SetToolTip(lblDateFormat, SMessage)

    End Sub

    Private Sub CheckBoxCumulativeTime_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxTimePerBlockTime.CheckedChanged
        ' Stores the block-time choice in the record; LoadData reads it to add block-time offsets
        ' to the times.
        VAR_DataPoints(frmIndex).TimePerBlockTime = CheckBoxTimePerBlockTime.Checked
    End Sub
End Class
