' Loads numeric profiles and their times from a grid of tabular text data into the shared data
' records. The user picks a row range, an X column and a range of Y columns, and either a row or a
' column of times. Load copies the global Indice into frmIndex. Each edit of a box or combo runs
' Validate_Renamed, which copies every box into VAR_DataPoints(frmIndex) and then rewrites the
' boxes through Actualise_Frames_parameters. Navigation.Flag_ActualiseFrames is raised while boxes
' are rewritten, so the change handlers return at once. LoadProfils and LoadTimes fill the value
' arrays, call Select_Moteur, and set Indice back to frmIndex.
Option Compare Text
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Friend Class frmGEN_Ascii_Profils
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Record index taken from the global Indice when the form loads. Other methods read frmIndex
	''' rather than Indice because Indice is switched to other records during loads and by the
	''' saturation options, then set back to this value.
	''' </summary>
	Dim frmIndex As Integer
    ''' <summary>
    ''' Control arrays built in Load from the designer controls whose names start with the matching
    ''' prefix. Later code addresses them by position: optSaturation(0..2), ckbInitValue(0..1), and
    ''' element 0 of the electrical arrays.
    ''' </summary>
    Public ckbInitValue() As System.Windows.Forms.RadioButton
    Public lblCol() As System.Windows.Forms.Label
    Public lblRow() As System.Windows.Forms.Label
    Public lblTimes() As System.Windows.Forms.Label
    Public optSaturation() As System.Windows.Forms.RadioButton
    Public cboUnit_Electrical() As System.Windows.Forms.ComboBox
    Public CheckElectrical() As System.Windows.Forms.CheckBox
    Public txtElectrical() As System.Windows.Forms.NumericUpDown
	
    Private Sub cboElectricalDataType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboElectricalDataType.SelectedIndexChanged
        ' While frames are being refilled or the program is initialising, the change is ignored.
        ' Otherwise Validate_Renamed would run again, because it rewrites this same combo through
        ' Actualise_Frames_parameters.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
    Private Sub cboSatImmobile_U_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSatImmobile_U.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
	
    Private Sub cboUnit_Electrical_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboUnit_Electrical_0.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Dim Index As Short = getIndex(eventSender)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
    Private Sub CheckElectrical_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CheckElectrical_0.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
            Dim Index As Short : Index = getIndex(eventSender)
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            Validate_Renamed()

	End Sub

    Private Sub frmGEN_Ascii_Profils_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Integer division by &H10000 moves the modifier bits of KeyData down to the low bits:
        ' Shift becomes 1, Control 2 and Alt 4. And 7 keeps only these three. Example: Ctrl+C has
        ' KeyData &H20043, which gives 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
    End Sub
	
    Private Sub frmGEN_Ascii_Profils_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Releasing any key clears the shared key state, so other code never sees a key as still
        ' held.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
	
	Private Sub frmGEN_Ascii_Profils_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Integer
        Dim ctlArray() As Object

        ' The form receives key events before the focused control, so the shared key state is kept
        ' whichever box has focus.
        KeyPreview = True

        ' Each group of three lines copies the Object array returned by InitArray for one name
        ' prefix into a typed array of the same length. An empty result gives a zero-length array,
        ' because the bound is Length - 1 = -1.
        ctlArray = InitArray(Me, "_ckbInitValue_", Nothing)
        ckbInitValue = New System.Windows.Forms.RadioButton(ctlArray.Length - 1) {}
        Array.Copy(ctlArray, ckbInitValue, ckbInitValue.Length)
        ctlArray = InitArray(Me, "_lblCol_", Nothing)
        lblCol = New System.Windows.Forms.Label(ctlArray.Length - 1) {}
        Array.Copy(ctlArray, lblCol, lblCol.Length)
        ctlArray = InitArray(Me, "_lblRow_", Nothing)
        lblRow = New System.Windows.Forms.Label(ctlArray.Length - 1) {}
        Array.Copy(ctlArray, lblRow, lblRow.Length)
        ctlArray = InitArray(Me, "_lblTimes_", Nothing)
        lblTimes = New System.Windows.Forms.Label(ctlArray.Length - 1) {}
        Array.Copy(ctlArray, lblTimes, lblTimes.Length)
        ctlArray = InitArray(Me, "_optSaturation_", Nothing)
        optSaturation = New System.Windows.Forms.RadioButton(ctlArray.Length - 1) {}
        Array.Copy(ctlArray, optSaturation, optSaturation.Length)
        ctlArray = InitArray(Me, "_cboUnit_Electrical_", Nothing)
        cboUnit_Electrical = New System.Windows.Forms.ComboBox(ctlArray.Length - 1) {}
        Array.Copy(ctlArray, cboUnit_Electrical, cboUnit_Electrical.Length)
        ctlArray = InitArray(Me, "_CheckElectrical_", Nothing)
        CheckElectrical = New System.Windows.Forms.CheckBox(ctlArray.Length - 1) {}
        Array.Copy(ctlArray, CheckElectrical, CheckElectrical.Length)
        ctlArray = InitArray(Me, "_txtElectrical_", Nothing)
        txtElectrical = New System.Windows.Forms.NumericUpDown(ctlArray.Length - 1) {}
        Array.Copy(ctlArray, txtElectrical, txtElectrical.Length)

        ' Window geometry is read from the application's settings section "Settings_v8". The
        ' defaults 200, 20, 623 and 620 apply on the first run; FormClosed writes the values back.
        Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "AsciiLeft", 200))
        Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "AsciiTop", 20))
        Width = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "AsciiWidth", 623))
        Height = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "AsciiHeight", 620))
        ' A saved position is discarded when it would push the form too far down or right of the
        ' main window. Example: Main_Height 1080 and saved Top 900 give 3400 > 1080, so Top
        ' becomes 20.
        If Top + 2500 > GEN_Info.Main_Height Then
            Top = 20
        End If
        If Left + 1000 > GEN_Info.Main_Width Then
            Left = 66
        End If
        UpdateFrameFont(Me)
		' The grid fills the client area to the right of the 193-pixel column of frames, but only
		' when the remaining width and the height both exceed 33. Example: a client width of 623
		' gives a grid 430 wide starting at x = 193.
		If (ClientRectangle.Width - 193) > 33 And ClientRectangle.Height > 33 Then
			flextable.SetBounds(193, 0, ClientRectangle.Width - 193, ClientRectangle.Height)
		End If
		
        BackColor = Color_Data
        frameRowSelection.BackColor = Color_Data
        frameColumnSelection.BackColor = Color_Data
        frameUnits.BackColor = Color_Data
        FrameProfils.BackColor = Color_Data
        FrameSaturation.BackColor = Color_Data
        FrameSaturationImmobile.BackColor = Color_Data
        cmdLoadProfils.BackColor = Color_Data_Button
        FrameElectricalData.BackColor = Color_Data
        ' These loops assume exactly three saturation options and two initial-value options exist.
        ' A shorter control array stops Load with an index error.
        For i = 0 To 2
            optSaturation(i).BackColor = Color_Data
        Next i

        For i = 0 To 1
            ckbInitValue(i).BackColor = Color_Data
        Next i
        ' MODIF INIT SATURATION
        Select Case Indice
            ' For records 33, 34 and 161 both saturation frames are hidden. Their visibility later
            ' drives the stacking in Actualise_Frames and which saturation fields are shown.
            Case 33, 34, 161
                FrameSaturation.Visible = False
                FrameSaturationImmobile.Visible = False
            Case Else
                FrameSaturation.Visible = True
                FrameSaturationImmobile.Visible = True

        End Select
        CheckElectrical(0).BackColor = Color_Data
        ' In the "Dispersion" category the saturation frames are hidden whatever the record index.
        If GEN_Info.Categorie = "Dispersion" Then
            FrameSaturation.Visible = False
            FrameSaturationImmobile.Visible = False
        End If
        frameTimes.BackColor = Color_Data
        OptionTimes_Top.BackColor = Color_Data
        optionTimes_Column.BackColor = Color_Data
        cmdloadTimes.BackColor = Color_Data_Button


        ' The index is fixed here for the life of the form. The title is recomputed from Indice in
        ' Actualise_Frames and in the saturation option handler.
        frmIndex = Indice
        Me.Text = "Load Data Points - " & VAR_InfoProperties(frmIndex).Name
        '________Fills combos of units

        GEN_Combo_Unit(cboUnitTime, "time")
        GEN_Combo_Unit(cboSatImmobile_U, "saturation")
        ' Only record 161 in "Two Phase Flow" gets the electrical frame, with the types voltage
        ' and resistance. Its Visible flag is what Validate_Renamed, Actualise_Frames_parameters
        ' and LoadProfils test before touching record 157.
        If GEN_Info.Categorie = "Two Phase Flow" Then
            Select Case Indice
                Case 161
                    With cboElectricalDataType
                        .Items.Clear()
                        .Items.Insert(0, "voltage")
                        .Items.Insert(1, "resistance")
                    End With
                    FrameElectricalData.Visible = True


            End Select
        End If
        '________Default properties of the flexible grid
        DefaultDataGridView(flextable)


        UpdateToolTips()
        ' Marks the form as open in the shared navigation state. FormClosed clears the same entry.
        Navigation.Feuille_Visible(FORM_GEN_ASCII_PROFILES) = True


    End Sub
	
    Private Sub frmGEN_Ascii_Profils_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Geometry is saved only in the normal window state, so minimized or maximized bounds
        ' never replace the stored ones.
        If Not Me.WindowState = System.Windows.Forms.FormWindowState.Minimized And Not Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "AsciiLeft", CStr(Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "AsciiTop", CStr(Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "AsciiWidth", CStr(Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "AsciiHeight", CStr(Height))
        End If
        Navigation.Feuille_Visible(FORM_GEN_ASCII_PROFILES) = False

        ' When the edit-points graph of the current record is shown, it is hidden.
        If VAR_DisplayGraph_EditPoints(Indice).Visible Then
            VAR_DisplayGraph_EditPoints(Indice).Visible = False
            Dim sauvIndice As Integer
            sauvIndice = Indice
            ' Indice holds -1 only while GEN_Efface_GraphEditPoints runs and is restored right
            ' after, so the rest of the program keeps the index it had.
            Indice = -1
            GEN_Efface_GraphEditPoints()
            Indice = sauvIndice

        End If

	End Sub
	
    Private Sub cboUnitTime_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitTime.SelectedIndexChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
	
    Private Sub cboUnitX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitX.TextChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
	
    Private Sub cboUnitY_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitY.TextChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Validate_Renamed()
    End Sub
	
	''' <summary>
	''' Validate_Renamed runs first, so LoadProfils reads the selections now shown in the boxes. The
	''' button turns green and is disabled during the load, which blocks a second click.
	''' </summary>
	Private Sub cmdLoadProfils_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLoadProfils.Click
        Dim TexteBouton As String
        Validate_Renamed()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        TexteBouton = cmdLoadProfils.Text
        cmdLoadProfils.BackColor = System.Drawing.Color.Lime
        cmdLoadProfils.Enabled = False
        LoadProfils()
        cmdLoadProfils.Enabled = True
        cmdLoadProfils.BackColor = Color_Data_Button
        ' The caption is restored because LoadProfils overwrites it with "Loading data" and then
        ' "processing".
        cmdLoadProfils.Text = TexteBouton
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub
	
	''' <summary>
	''' The boxes are pushed into the record before LoadTimes reads the time selection from it.
	''' </summary>
	Private Sub cmdLoadTimes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdloadTimes.Click
        Validate_Renamed()
        LoadTimes()
    End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Validate_Renamed()
    End Sub
	
	Private Sub flextable_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles flextable.MouseUp
        ' Only a right-button release opens the menu. Left clicks go to the header and cell
        ' handlers below.
        If eventArgs.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub

        ' The menu is rebuilt on every opening from the Edit items of frmGEN_MenuPopup, copying
        ' only text and image. Clearing first keeps items from piling up across openings.
        popUp.Items.Clear()

        Dim mnu As New ToolStripMenuItem

        For Each mnu1 As ToolStripMenuItem In frmGEN_MenuPopup.mnuEdit.DropDownItems

            mnu = New ToolStripMenuItem
            mnu.Text = mnu1.Text
            mnu.Image = mnu1.Image
            ' Every copy routes its click to mnuClick, which passes the copy itself, not the
            ' original item, to frmGEN_Main.holdMenuClicked.
            AddHandler mnu.Click, AddressOf mnuClick
            popUp.Items.Add(mnu)


        Next
        ' The menu opens at the mouse position within the grid.
        popUp.Show(flextable, eventArgs.Location.X, eventArgs.Location.Y)
    End Sub


    ''' <summary>
    ''' A header click selects the whole column. This needs columns that are not automatically
    ''' sortable, which Actualise_Frames and Efface ensure.
    ''' </summary>
    Private Sub flextable_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles flextable.ColumnHeaderMouseClick
        ' Cast the Sender object to the DataGridView type.
        Dim senderGrid As DataGridView = DirectCast(sender, DataGridView)

        ' Set the selection mode to the most restrictive 
        ' mode to prevent the user from selecting both 
        ' contiguous cells and band of cells from being 
        ' selected together at the same time.
        senderGrid.ClearSelection()
        senderGrid.SelectionMode = _
        DataGridViewSelectionMode.ColumnHeaderSelect

        ' Select the clicking column.
        senderGrid.Columns(e.ColumnIndex).Selected = True
    End Sub

    Private Sub flextable_RowHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles flextable.RowHeaderMouseClick
        ' Cast the Sender object to the DataGridView type.
        Dim senderGrid As DataGridView = DirectCast(sender, DataGridView)

        ' A right click on a row header returns early, so the selection already made stays in
        ' place when the popup opens on mouse-up.
        If e.Button = MouseButtons.Right Then
            Exit Sub
        End If

        ' Set the selection mode to the most restrictive 
        ' mode to prevent the user from selecting both 
        ' contiguous cells and band of cells from being 
        ' selected together at the same time.
        senderGrid.ClearSelection()
        senderGrid.SelectionMode = _
        DataGridViewSelectionMode.RowHeaderSelect

        ' Select the clicking row.
        senderGrid.Rows(e.RowIndex).Selected = True

    End Sub
    Private Sub flextable_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles flextable.MouseClick
        ' Plain clicks are passed to GEN_PassRowHeaderClick together with the row-header handler
        ' above.
        GEN_PassRowHeaderClick(sender, e, AddressOf flextable_RowHeaderMouseClick)
    End Sub

    ''' <summary>
    ''' Besides the copied items' Click events, this also handles MouseUp on the menu strip itself.
    ''' In that case sender is the strip, not an item.
    ''' </summary>
    Public Sub mnuClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles popUp.MouseUp
        frmGEN_Main.holdMenuClicked(sender)

    End Sub
    ''' <summary>
    ''' Declared WithEvents so the Handles clause on mnuClick can bind to the strip's MouseUp.
    ''' </summary>
    Private WithEvents popUp As New ContextMenuStrip
	
    Private Sub txtelectrical_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtElectrical_0.Enter
        Dim Indice As Short = getIndex(eventSender)
        ' The text is selected on entry, so typing replaces the whole number.
        SelectAllText(ActiveControl)
    End Sub

    Private Sub txtElectrical_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles _txtElectrical_0.Validating
        ' Cancel is read and written back unchanged, so this validation never keeps focus in the
        ' box. It only pushes the boxes into the record, and not while frames are being refilled.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim Index As Short : Index = getIndex(eventSender)
        If Not Navigation.Flag_ActualiseFrames Then
            Validate_Renamed()
        End If
        eventArgs.Cancel = Cancel
    End Sub
	
    ''' <summary>
    ''' Both time options raise CheckedChanged when one is picked. Only the one that became checked
    ''' acts; eventSender.Checked is resolved late because Option Strict is Off.
    ''' </summary>
    Private Sub optionTimes_Column_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionTimes_Column.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If optionTimes_Column.Checked Then
                VAR_DataPoints(frmIndex).TimesTop_True = False
            Else
                VAR_DataPoints(frmIndex).TimesTop_True = True
            End If

            ' Actualise_Frames shows the column boxes and hides the row box according to the new
            ' TimesTop_True. When Flag_ModifyData is set, it also rebuilds the grid.
            Actualise_Frames()
        End If
    End Sub
	
    ''' <summary>
    ''' Mirror of the column option. Picking "top" sets TimesTop_True, so LoadTimes reads the times
    ''' across TimesTop_Row instead of down a column.
    ''' </summary>
    Private Sub OptionTimes_Top_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionTimes_Top.CheckedChanged
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            If Navigation.Flag_ActualiseFrames Then Exit Sub
            If OptionTimes_Top.Checked Then
                VAR_DataPoints(frmIndex).TimesTop_True = True
            Else
                VAR_DataPoints(frmIndex).TimesTop_True = False
            End If
            Actualise_Frames()
        End If
    End Sub
	''' <summary>
	''' The saturation options switch the global Indice between records 36 and 37, and only when it
	''' already holds one of them. Options 0 and 2 give 36, option 1 gives 37. frmIndex is
	''' unchanged, so profiles still load into the form's own record.
	''' </summary>
	Private Sub optSaturation_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optSaturation_2.CheckedChanged, _optSaturation_1.CheckedChanged, _optSaturation_0.CheckedChanged
		
		If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            Select Case CShort(getIndex(eventSender))
                Case 0
                    If Indice = 36 Or Indice = 37 Then
                        Indice = 36
                    End If
                Case 1
                    If Indice = 36 Or Indice = 37 Then
                        Indice = 37
                    End If
                Case 2
                    If Indice = 36 Or Indice = 37 Then
                        Indice = 36
                    End If
            End Select
            ' The title follows the switched index. LoadProfils and LoadTimes set Indice back to
            ' frmIndex when they finish, so the switch lasts until the next load.
            Me.Text = "Load Data Points - " & VAR_InfoProperties(Indice).Name
        End If
    End Sub
	
	
    Private Sub txtDateFormat_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDateFormat.Enter
		SelectAllText(ActiveControl)
	End Sub
	
	''' <summary>
	''' These Enter and Validating pairs for the selection boxes repeat the same pattern: select the
	''' text on entry, and push all boxes into the record on leaving unless frames are being
	''' refilled.
	''' </summary>
	Private Sub txtProfils_Col_X_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		SelectAllText(ActiveControl)
	End Sub
	
    ''' <summary>
    ''' All boxes are read together by Validate_Renamed, so a bad number in any of them shows its
    ''' single error message.
    ''' </summary>
    Private Sub txtProfils_Col_X_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
    Private Sub txtProfils_FirstCol_Y_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectAllText(ActiveControl)
	End Sub
	
    Private Sub txtProfils_FirstCol_Y_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
    Private Sub txtProfils_FirstRow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectAllText(ActiveControl)
	End Sub
	
    Private Sub txtProfils_FirstRow_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
    Private Sub txtProfils_LastCol_Y_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectAllText(ActiveControl)
	End Sub
	
    Private Sub txtProfils_LastCol_Y_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
    Private Sub txtprofils_LastRow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectAllText(ActiveControl)
	End Sub
	
    Private Sub txtprofils_LastRow_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
	Private Sub txtSatImmobile_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSatImmobile.Enter
		SelectAllText(ActiveControl)
	End Sub
	
	Private Sub txtTimesCol_Col_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		SelectAllText(ActiveControl)
	End Sub
	
    Private Sub txtTimesCol_Col_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
    Private Sub txtTimesCol_FirstRow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectAllText(ActiveControl)
	End Sub
	
    Private Sub txtTimesCol_FirstRow_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
    Private Sub txtTimesCol_lastRow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectAllText(ActiveControl)
	End Sub
	
    Private Sub txtTimesCol_lastRow_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
    Private Sub txtTimesTop_Row_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectAllText(ActiveControl)
	End Sub
	
    Private Sub txtTimesTop_Row_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	Private Sub ActionApresModifCell()
			

	End Sub
    Public Sub Actualise_Format()

    End Sub
    ''' <summary>
    ''' Asks for a number format for the part of the grid holding the current cell, stores it, and
    ''' rebuilds the grid with it. On Error Resume Next skips any failing line, for example when no
    ''' cell is current.
    ''' </summary>
    Public Sub Actualise_Format_Grid()
        Dim formatunite, justification, axisName, Message, X, Chaine As String, valeur As Double, col As Short, ligne As Integer, reponse As String, num As Integer, Indice1 As Integer
        On Error Resume Next
        Navigation.Modif = True

        ' Record 0 has no formats to edit.
        If frmIndex = 0 Then Exit Sub

        ' Indice1 is the record that stores the times belonging to this profile record: Dispersion
        ' 2 uses 3, and 33, 34, 36, 37 and 161 use 49, 50, 32, 38 and 160. Any other index leaves
        ' Indice1 at 0.
        Select Case GEN_Info.Categorie
            Case "Dispersion"
                Select Case frmIndex
                    Case 2
                        Indice1 = 3
                End Select
            Case Else
                Select Case frmIndex
                    Case 33
                        Indice1 = 49
                    Case 34
                        Indice1 = 50
                    Case 36
                        Indice1 = 32
                    Case 37
                        Indice1 = 38
                    Case 161
                        Indice1 = 160
                    Case 35
            End Select
        End Select

        With VAR_DataPoints(frmIndex)

            ' The current cell decides which format is edited: the time row or column, then the X
            ' column, then any other column as Y. The grid's indexes are 0-based, the boxes' 1-based.
            If .TimesTop_True Then
                ' The times use the Y format of the companion record Indice1, not of this record.
                ' Example: TimesTop_Row 1 and current row index 0 give 0 + 1 = 1, so the time
                ' format is edited.
                If flextable.CurrentCell.RowIndex + 1 = .TimesTop_Row Then
                    formatunite = VAR_DataPoints(Indice1).Format_Y
                    axisName = "row with times."
                    justification = "time"
                    GoTo next1
                End If
            Else
                If flextable.CurrentCell.ColumnIndex + 1 = .TimesCol_Col Then
                    formatunite = VAR_DataPoints(Indice1).Format_Y
                    axisName = "column with times."
                    justification = "time"
                    GoTo next1
                End If
            End If
            ' A cell in column ColX edits the X format. Any other column, including columns
            ' outside the Y range, edits the Y format.
            Select Case flextable.CurrentCell.ColumnIndex + 1
                Case .ColX
                    formatunite = .Format_X
                    justification = "X"
                    axisName = "column with " & .UnitX_type & "."
                Case Else
                    formatunite = .Format_Y
                    justification = "Y"
                    axisName = "columns with " & .UnitY_type & "."
            End Select
next1:
            axisName = "Format for numbers in " & axisName
            Message = " ex: 0.000 or 0.00E+00"
            ' The current format is the default answer; the example in the prompt shows the
            ' expected pattern style.
            Chaine = InputBox(Message, axisName, formatunite)
            ' InputBox returns an empty string on Cancel, and an empty string compares equal to
            ' vbNullString, so cancelling or clearing the box keeps the old format.
            If Chaine = vbNullString Then Chaine = formatunite
            Select Case justification
                Case "time" : VAR_DataPoints(Indice1).Format_Y = Chaine
                Case "X" : .Format_X = Chaine
                Case "Y" : .Format_Y = Chaine
            End Select
            ' Flag_ModifyData makes Actualise_Frames rebuild the grid from the stored values with
            ' the new format. The flag is cleared again right after.
            Navigation.Flag_ModifyData = True
            Actualise_Frames()
            Navigation.Flag_ModifyData = False
        End With
    End Sub
	''' <summary>
	''' Refreshes the whole form from VAR_DataPoints(frmIndex). When Flag_ModifyData is set and
	''' points exist, it rebuilds the grid from the stored profiles, then fills the saturation
	''' fields and restacks the frames. Errors are skipped line by line.
	''' </summary>
	Public Sub Actualise_Frames()
		Dim X As Double
        Dim i, j, Indice1 As Integer, Top As Single
        Dim myTable As DataTable = New DataTable()
        Dim Electrical() As Object

        On Error Resume Next

        ' Raised so that the change handlers fired by the boxes being refilled return without
        ' calling Validate_Renamed.
        Navigation.Flag_ActualiseFrames = True

        Select Case GEN_Info.Categorie
            Case "Dispersion"
                Select Case frmIndex
                    Case 2
                        Indice1 = 3
                End Select
            Case Else
                Select Case frmIndex
                    Case 33
                        Indice1 = 49
                    Case 34
                        Indice1 = 50
                    Case 36
                        Indice1 = 32
                    Case 37
                        Indice1 = 38
                    Case 161
                        Indice1 = 160
                    Case 35

                End Select
        End Select
        With VAR_DataPoints(frmIndex)


            ' The selection is reset to the layout the grid is about to get: times in row 1, X in
            ' column 1, data from row 2 and profiles from column 2. Example: 10 points and 3
            ' profiles give LastRow 11 and Profils_YLastCol 4.
            If Navigation.Flag_ModifyData And .NbPoints > 0 Then
                .TimesTop_True = True
                .TimesTop_Row = 1
                .ColX = 1
                .FirstRow = 2
                .LastRow = .FirstRow + .NbPoints - 1
                .Profils_YFirstCol = 2
                .Profils_YLastCol = .Profils_YFirstCol + .NbProfils - 1
            End If
        End With
        ' Actualise_Frames_parameters clears Flag_ActualiseFrames when it ends, so the flag is
        ' raised again on the next line for the rest of this refresh.
        Actualise_Frames_parameters()


        Navigation.Flag_ActualiseFrames = True
        With VAR_DataPoints(frmIndex)

            If Navigation.Flag_ModifyData And VAR_DataPoints(frmIndex).NbPoints > 0 Then
                ' Electrical holds one table row: index 0 for the X column, then one entry per
                ' profile. The table gets NbProfils + 1 columns named "1", "2" and so on, matching
                ' the 1-based selection boxes.
                ReDim Electrical(.NbProfils)
                myTable.BeginLoadData()
                For i = 1 To .NbProfils + 1
                    myTable.Columns.Add(i.ToString)
                Next

                ' Row 0 holds the header text "(X unit)/(time unit)" and then the time of each
                ' profile.
                Electrical(0) = "(" & .UnitX & ")/(" & .UnitTimes & ")"
                For j = 1 To .NbProfils
                    ' Times are turned back from SI with the inverse of LoadTimes' factor × (value
                    ' + shift). Example: SI 120 with factor 60 and shift 0 shows 2.
                    X = VAR_DataPoints(Indice1).Values_SI(2, j) / VAR_DataPoints(Indice1).UnitYFactor - VAR_DataPoints(Indice1).UnitYshift
                    Electrical(j) = X
                Next
                ' With an empty table Count - 1 is -1, so row 0 is added before its values are
                ' set. The same test in the loop adds row i only when it is missing.
                If 1 > myTable.Rows.Count - 1 Then
                    myTable.Rows.Add(New Object(0) {})
                End If
                myTable.Rows(0).ItemArray = Electrical

                For i = 1 To .NbPoints
                    ' The X column shows profile 1's X values. LoadProfils fills every profile's X
                    ' from the same grid column, so any profile would give the same numbers.
                    X = .Values_Profils_X(i, 1) / .UnitXFactor
                    ' Values are divided back by the unit factors and shown with the record's .NET
                    ' number formats, such as "0.000".
                    Electrical(0) = X.ToString(.Format_X)
                    For j = 1 To .NbProfils
                        X = .Values_Profils_Y(i, j) / .UnitYFactor
                        Electrical(j) = X.ToString(.Format_Y)
                    Next
                    If i > myTable.Rows.Count - 1 Then
                        myTable.Rows.Add(New Object(0) {})
                    End If
                    myTable.Rows(i).ItemArray = Electrical
                Next
                myTable.EndLoadData()


                ' Cleared so a later refresh does not rebuild the grid again unless asked.
                Navigation.Flag_ModifyData = False


                ' Size modes are fixed while binding and restored to auto-size after the headers
                ' are written. Selection returns to single cells after any column or row header
                ' mode set by the header clicks.
                With flextable
                    .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                    .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
                    .SelectionMode = DataGridViewSelectionMode.CellSelect
                    ' An unbound grid is emptied, for example after Efface; a bound one is unbound
                    ' first. Either way the new table then replaces the grid's content.
                    If .DataSource Is Nothing Then
                        .Rows.Clear()
                        .Columns.Clear()
                    Else
                        .DataSource = Nothing
                    End If
                    .DataSource = myTable
                    ' Row headers are numbered from 1, so they match the row numbers typed in the
                    ' selection boxes.
                    For i = 0 To .Rows.Count - 1
                        .Rows(i).HeaderCell.Value = (i + 1).ToString
                    Next
                    .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
                    .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
                    ' Columns are made non-sortable, which the column-header click handler needs
                    ' for ColumnHeaderSelect.
                    For Each column As DataGridViewColumn In .Columns
                        column.SortMode = DataGridViewColumnSortMode.NotSortable
                    Next

                End With

                         End If
        End With


        ' The first two saturation options are labelled with the fluid names; the third keeps its
        ' designed text.
        optSaturation(0).Text = RefFluid.Name
        optSaturation(1).Text = NonRefFluid.Name

        ' The title uses the global Indice, which the saturation options may have switched between
        ' 36 and 37.
        Me.Text = "Load Data Points - " & VAR_InfoProperties(Indice).Name
        If FrameSaturationImmobile.Visible Then
            With TPF_flow
                ' A unit of "0.00" or empty is treated as the fraction unit before it is shown.
                If .SatImmobile_U = "0.00" Then .SatImmobile_U = "frac."
                If .SatImmobile_U = "" Then .SatImmobile_U = "frac."
                cboSatImmobile_U.Text = .SatImmobile_U
                ' The SI immobile saturation is divided by the unit factor for display, formatted
                ' with SatImmobile_F. That format is also kept in AccessibleDescription.
                X = .SatImmobile_SI / Factor_Unit("saturation", .SatImmobile_U)

                txtSatImmobile.Text = Format(X, .SatImmobile_F)
                txtSatImmobile.AccessibleDescription = .SatImmobile_F
            End With
        End If
        ' The frames are stacked below frameUnits with 4-pixel gaps, and each visible frame pushes
        ' the next one down. Example: frameUnits at 100 with height 80 and a visible electrical
        ' frame of height 50 give 184 for that frame and 238 for what follows.
        Top = frameUnits.Top + frameUnits.Height + 4
        If FrameElectricalData.Visible Then
            'modif > moving lower the electrical data frame
            FrameElectricalData.Top = Top
            FrameElectricalData.Left = frameRowSelection.Left
            Top = FrameElectricalData.Top + FrameElectricalData.Height + 4
        End If
        If FrameSaturation.Visible Then
            FrameSaturation.Top = Top
            Top = FrameSaturation.Top + FrameSaturation.Height + 4
        End If
        If FrameSaturationImmobile.Visible Then
            FrameSaturationImmobile.Top = Top
            Top = FrameSaturationImmobile.Top + FrameSaturationImmobile.Height + 4
        End If
        ' The load button and the profile count follow the last visible frame. FrameProfils is
        ' then sized to end 4 pixels below the count label.
        cmdLoadProfils.Top = Top
        lblNumber_profils.Top = cmdLoadProfils.Top + cmdLoadProfils.Height + 4
        FrameProfils.Height = lblNumber_profils.Top + lblNumber_profils.Height + 4

        ' The times frame sits 4 pixels under FrameProfils, so its position depends on every frame
        ' shown above.
        frameTimes.Top = FrameProfils.Top + FrameProfils.Height + 4

        ' The minimum size keeps the frame column fully visible: width up to 80 past the times
        ' frame's right edge, height down to its bottom edge.
        MinimumSize = New Size(frameTimes.Left + frameTimes.Width + 80, frameTimes.Top + frameTimes.Height)

        Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Alternative refresh that fills an unbound grid cell by cell instead of binding a DataTable.
    ''' It formats the time row with the companion record's Y format and stacks only the two
    ''' saturation frames.
    ''' </summary>
    Public Sub Actualise_Frames_BackUp_2016_06_17()
        Dim X As Double, i, j, Indice1 As Integer

        On Error Resume Next

        Navigation.Flag_ActualiseFrames = True

        Select Case GEN_Info.Categorie
            Case "Dispersion"
                Select Case frmIndex
                    Case 2
                        Indice1 = 3
                End Select
            Case Else
                Select Case frmIndex
                    Case 33
                        Indice1 = 49
                    Case 34
                        Indice1 = 50
                    Case 36
                        Indice1 = 32
                    Case 37
                        Indice1 = 38
                End Select
        End Select
        With VAR_DataPoints(frmIndex)


            ' Same selection reset as in Actualise_Frames: times in row 1, X in column 1, data
            ' from row 2, profiles from column 2.
            If Navigation.Flag_ModifyData And .NbPoints > 0 Then
                .TimesTop_True = True
                .TimesTop_Row = 1
                .ColX = 1
                .FirstRow = 2
                .LastRow = .FirstRow + .NbPoints - 1
                .Profils_YFirstCol = 2
                .Profils_YLastCol = .Profils_YFirstCol + .NbProfils - 1
            End If
        End With
        Actualise_Frames_parameters()


        Navigation.Flag_ActualiseFrames = True
        With VAR_DataPoints(frmIndex)

            If Navigation.Flag_ModifyData And .NbPoints > 0 Then
                ' The grid is sized to NbProfils + 1 columns and NbPoints + 1 rows: one column for
                ' X and one row for the times.
                flextable.ColumnCount = .NbProfils + 1
                For i = 0 To flextable.Columns.Count - 1
                    flextable.Columns(i).Name = (i + 1).ToString
                Next i
                flextable.RowCount = .NbPoints + 1
                For i = 0 To flextable.Rows.Count - 1
                    flextable.Rows(i).HeaderCell.Value = (i + 1).ToString
                Next i
            End If

            With VAR_DataPoints(frmIndex)
                If Navigation.Flag_ModifyData And .NbPoints > 0 Then
                    ' Item takes the column first and the row second, so (j, 0) is the time of
                    ' profile j and (0, i) is the X of point i.
                    flextable.Item(0, 0).Value = "(" & .UnitX & ")/(" & .UnitTimes & ")"
                    For j = 1 To .NbProfils
                        ' The time is converted back from SI as in Actualise_Frames, but shown
                        ' through Format with the companion's Y format.
                        X = VAR_DataPoints(Indice1).Values_SI(2, j) / VAR_DataPoints(Indice1).UnitYFactor - VAR_DataPoints(Indice1).UnitYshift
                        flextable.Item(j, 0).Value = Format(X, VAR_DataPoints(Indice1).Format_Y)
                    Next j
                    For i = 1 To .NbPoints
                        X = .Values_Profils_X(i, 1) / .UnitXFactor
                        flextable.Item(0, i).Value = Format(X, .Format_X)
                        For j = 1 To .NbProfils
                            X = .Values_Profils_Y(i, j) / .UnitYFactor
                            flextable.Item(j, i).Value = Format(X, .Format_Y)
                        Next j
                    Next i
                    Navigation.Flag_ModifyData = False
                End If
            End With
        End With
        optSaturation(0).Text = RefFluid.Name
        optSaturation(1).Text = NonRefFluid.Name

        Me.Text = "Load Data Points - " & VAR_InfoProperties(Indice).Name
        If FrameSaturationImmobile.Visible Then
            With TPF_flow
                If .SatImmobile_U = "0.00" Then .SatImmobile_U = "frac."
                If .SatImmobile_U = "" Then .SatImmobile_U = "frac."
                cboSatImmobile_U.Text = .SatImmobile_U
                X = .SatImmobile_SI / Factor_Unit("saturation", .SatImmobile_U)

                txtSatImmobile.Text = Format(X, .SatImmobile_F)
                txtSatImmobile.AccessibleDescription = .SatImmobile_F
            End With
        End If
        ' With both saturation frames hidden, the load button follows frameUnits directly.
        If Not FrameSaturation.Visible And Not FrameSaturationImmobile.Visible Then
            cmdLoadProfils.Top = frameUnits.Top + frameUnits.Height + 4
            lblNumber_profils.Top = cmdLoadProfils.Top + cmdLoadProfils.Height + 4
            FrameProfils.Height = lblNumber_profils.Top + lblNumber_profils.Height + 4

            frameTimes.Top = FrameProfils.Top + FrameProfils.Height + 4
        Else
            ' If either saturation frame is visible, both frames take their slots, stacked one
            ' under the other.
            FrameSaturation.Top = frameUnits.Top + frameUnits.Height + 4
            FrameSaturationImmobile.Top = FrameSaturation.Top + FrameSaturation.Height + 4
            cmdLoadProfils.Top = FrameSaturationImmobile.Top + FrameSaturationImmobile.Height + 4
            lblNumber_profils.Top = cmdLoadProfils.Top + cmdLoadProfils.Height + 4
            FrameProfils.Height = lblNumber_profils.Top + lblNumber_profils.Height + 4

            frameTimes.Top = FrameProfils.Top + FrameProfils.Height + 4
        End If
        MinimumSize = New Size(frameTimes.Left + frameTimes.Width + 80, frameTimes.Top + frameTimes.Height)

        Navigation.Flag_ActualiseFrames = False

    End Sub

    ''' <summary>
    ''' Writes the record's selection, units and time options into the boxes, labels and combos. It
    ''' also normalises some stored unit values and recomputes the unit factors. Errors are skipped
    ''' line by line.
    ''' </summary>
    Public Sub Actualise_Frames_parameters()
		
		Dim Indice1 As Integer
		
		On Error Resume Next
		
        ' The flag stops the handlers of the boxes being filled from calling Validate_Renamed; it
        ' is cleared at the end of this method.
        Navigation.Flag_ActualiseFrames = True
		With VAR_DataPoints(frmIndex)
            ' A first row of 0 is shown and stored as 1.
            If .FirstRow = 0 Then .FirstRow = 1
			txtProfils_FirstRow.Text = Format(.FirstRow, "0")
			txtprofils_LastRow.Text = Format(.LastRow, "0")
			txtProfils_Col_X.Text = Format(.ColX, "0")
			txtProfils_FirstCol_Y.Text = Format(.Profils_YFirstCol, "0")
			txtProfils_LastCol_Y.Text = Format(.Profils_YLastCol, "0")
			lblNumber_profils.Text = "number of profils: " & CStr(.NbProfils)
			
			' An empty or "none" unit type shows the plain axis letter instead of a type name.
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
			
			cboUnitX.Enabled = True
			cboUnitY.Enabled = True
			' Empty types are stored as "none" before the unit combos are filled, so
			' GEN_Combo_Unit always gets a type name.
			If .UnitX_type = "" Then .UnitX_type = "none"
			If .UnitY_type = "" Then .UnitY_type = "none"
            GEN_Combo_Unit(cboUnitX, .UnitX_type)
            GEN_Combo_Unit(cboUnitY, .UnitY_type)
			' An empty unit leaves the combo text as it was. "0.00" is stored and shown as "frac."
			' and "tour/min" as "rpm".
			If .UnitX = "" Then
			Else
				If .UnitX = "0.00" Then .UnitX = "frac."
				
				If .UnitX = "tour/min" Then .UnitX = "rpm"
				
				cboUnitX.Text = .UnitX
			End If
			If .UnitY = "" Then
			Else
				If .UnitY = "0.00" Then .UnitY = "frac."
				
				If .UnitY = "tour/min" Then .UnitY = "rpm"
				
				cboUnitY.Text = .UnitY
			End If
			
			' LoadProfils multiplies the grid values by these factors, and Actualise_Frames
			' divides by them to display.
			.UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
			.UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
			
			
			' Only the top-row time layout shows the row box; only the column layout enables the
			' column, first-row and last-row boxes.
			OptionTimes_Top.Checked = .TimesTop_True
			txtTimesTop_Row.Visible = .TimesTop_True
			lblTimes(0).Visible = .TimesTop_True
			
			optionTimes_Column.Checked = Not .TimesTop_True
			
			txtTimesCol_Col.Enabled = Not .TimesTop_True
			txtTimesCol_FirstRow.Enabled = Not .TimesTop_True
			txtTimesCol_lastRow.Enabled = Not .TimesTop_True
			lblTimes(2).Enabled = Not .TimesTop_True
			lblTimes(1).Enabled = Not .TimesTop_True
			
			' All time boxes are filled whatever the layout, so switching layouts shows the values
			' kept for the other one.
			txtTimesTop_Row.Text = Format(.TimesTop_Row, "0")
			
			txtTimesCol_Col.Text = Format(.TimesCol_Col, "0")
			txtTimesCol_FirstRow.Text = Format(.TimesCol_FirstRow, "0")
			txtTimesCol_lastRow.Text = Format(.TimesCol_LastRow, "0")
			
			If .UnitTimes <> "" Then
				cboUnitTime.Text = .UnitTimes
			End If
			' For date times, the companion record's Y format holds the date pattern and is shown
			' in the date box.
			If .UnitTimes = "date" Then
				Select Case frmIndex
                    Case 33
                        Indice1 = 49
                    Case 34
                        Indice1 = 50
                    Case 36
                        Indice1 = 32
                    Case 37
                        Indice1 = 38
                    Case 161
                        Indice1 = 160
                    Case 35
				End Select
				' Dispersion's profiles (2) keep their times in 3, as Validate_Renamed and LoadTimes read them.
				If GEN_Info.Categorie = "Dispersion" And frmIndex = 2 Then Indice1 = 3
				lblDateFormat.Visible = True
				txtDateFormat.Visible = True
                ' An empty format, or the numeric "0.0000" left from a non-date unit, is replaced
                ' by the system's date and time pattern.
                If VAR_DataPoints(Indice1).Format_Y = "" Or IsNothing(VAR_DataPoints(Indice1).Format_Y) Then
                    VAR_DataPoints(Indice1).Format_Y = localDateTimeFormat()
                End If
                If VAR_DataPoints(Indice1).Format_Y = "0.0000" Then
                    VAR_DataPoints(Indice1).Format_Y = localDateTimeFormat()
                End If
                txtDateFormat.Text = VAR_DataPoints(Indice1).Format_Y
			Else
				lblDateFormat.Visible = False
				txtDateFormat.Visible = False
			End If
			
			' The electrical type combo shows the record's Y type, and the unit combo lists units
			' for that type and shows record 157's Y unit.
			If FrameElectricalData.Visible Then
				cboElectricalDataType.Text = .UnitY_type
				GEN_Combo_Unit(cboUnit_Electrical(0), .UnitY_type)
                cboUnit_Electrical(0).Text = VAR_DataPoints(157).UnitY
            End If


            ' NbTimes is set by LoadTimes.
            lblNumber_Times.Text = "number of times: " & CStr(.NbTimes)
        End With
        ' Cleared only here, so callers that refill more controls afterwards must raise it again.
        Navigation.Flag_ActualiseFrames = False
		
	End Sub
	
	''' <summary>
	''' Empties the grid and sizes it to the table dimensions held in GEN_Ascii_Param, ready for new
	''' text data.
	''' </summary>
	Public Sub Efface()
        ' A grid bound to the data table is unbound first: its rows and columns cannot be cleared.
        flextable.DataSource = Nothing
		flextable.Rows.Clear()
        flextable.Columns.Clear()
        ' The grid is reset to the table size from GEN_Ascii_Param, with 1-based column names and
        ' row headers. The columns do not sort, as in Actualise_Frames: the header click sets
        ' ColumnHeaderSelect, which is refused while a column sorts automatically.
        flextable.ColumnCount = GEN_Ascii_Param.AsciiNbCols
        ' The row count is raised to AsciiNbRows only when the grid has fewer rows.
        If GEN_Ascii_Param.AsciiNbRows > flextable.RowCount Then flextable.RowCount = GEN_Ascii_Param.AsciiNbRows
		Dim i As Integer
		For i = 1 To GEN_Ascii_Param.AsciiNbCols
            flextable.Columns.Item(i - 1).Name = i.ToString
            flextable.Columns.Item(i - 1).SortMode = DataGridViewColumnSortMode.NotSortable
		Next 
		Dim j As Integer
		
		' Row headers are numbered from 1 for the table's rows.
		For j = 0 To GEN_Ascii_Param.AsciiNbRows - 1
            flextable.Rows(j).HeaderCell.Value = (j + 1).ToString
		Next 
		' The last row gets the row count as header, which covers a row beyond AsciiNbRows when
		' the grid holds one.
		flextable.Rows(flextable.Rows.Count - 1).HeaderCell.Value = flextable.Rows.Count.ToString

	End Sub
	''' <summary>
	''' Reads the selected rows of the X column and of each Y column into the record's profile
	''' arrays, scaled by the unit factors. It then applies the chosen saturation conversion,
	''' optionally loads record 157 from another column, and hands control to Select_Moteur.
	''' </summary>
	Private Sub LoadProfils()
		Dim X As Double, Y As Double, j As Integer, i As Integer
		Dim Profil() As String, Profil_Y() As String, Profil_Y_Input() As String
		Dim DataPoints_sauv As New DataPoints, Message As String
		Dim Xmax As Double, Xmin As Double
		Dim New_Saturation As Boolean = False
        Dim laEditPoints As EditPoints, Flag_Indice_Modif As Boolean
		
        ' Copy of the record taken before any change, put back by ErrorHandler when the read
        ' fails.
        DataPoints_sauv = VAR_DataPoints(frmIndex).Clone
		On Error GoTo ErrorHandler
		Navigation.Modif = True
		
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		' The boxes are read into the record first, so every check below uses what is currently
		' shown.
		Validate_Renamed()
		With VAR_DataPoints(frmIndex)
			' A zero in any of the five numbers, or an odd number of negatives, gives a product of
			' zero or less. Example: 2 × 11 × 1 × 2 × 4 = 176 passes.
			If .FirstRow * .LastRow * .ColX * .Profils_YFirstCol * .Profils_YLastCol <= 0 Then
                MsgBox("error: row or column numbers are zero")
                GoTo Fin
            End If
            ' Rows are inclusive. Example: rows 2 to 11 give 10 points. NbPoints is stored before
            ' the checks below, so a later check that fails still leaves it changed.
            .NbPoints = .LastRow - .FirstRow + 1

            If .NbPoints <= 0 Then
                MsgBox("error: last row must be larger than first row")
                GoTo Fin
            End If
            ' Columns are inclusive. Example: columns 2 to 4 give 3 profiles.
            .NbProfils = (.Profils_YLastCol - .Profils_YFirstCol) + 1

            If .NbProfils <= 0 Then
                MsgBox("error: last column must be larger than first column")
                GoTo Fin
            End If

            '___First we check that the column containing
            '   the saturation for the immobile layer has a col selection
            '   only if the corresponding option checkbox is checked
            If ckbInitValue(1).Checked Then

                ' CShort of an empty or nonnumeric column box raises an error. That jumps to
                ' ErrorHandler, which shows nothing because Flag_Indice_Modif is still False.
                If CShort(txtInitProfils_Col.Text) <= 0 Then
                    MsgBox("error: Immobile Saturation column number is zero")
                    GoTo Fin
                End If
            End If
            '   Check is requested column # < total # columns
            If flextable.ColumnCount < .Profils_YLastCol Then
                ' Selections are 1-based and compared with the grid's counts. Example: with 5
                ' columns, a last column of 5 passes and 6 fails.
                MsgBox("last column is outside table")
                GoTo Fin
            End If
            If flextable.ColumnCount < .Profils_YFirstCol Then
                MsgBox("first column is outside table")
                GoTo Fin
            End If

            If flextable.RowCount < .FirstRow Then
                MsgBox("first row is outside table")
                GoTo Fin
            End If

            If flextable.RowCount < .LastRow Then
                MsgBox("last row is outside table")
                GoTo Fin
            End If
            ' Factors are recomputed from the types and units just read, so the scaling matches
            ' the combos.
            .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
            .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)

        End With

            ' From here on, an error puts the saved copy back and reports the cell being read.
            Flag_Indice_Modif = True
            cmdLoadProfils.Text = "Loading data"

        With VAR_DataPoints(frmIndex)
                ' The arrays run from 0 to the counts; the loops fill from index 1. A cell code
                ' stays -1 unless both its X and Y are numeric, in which case it becomes 1.
                ReDim .Values_Profils_X(.NbPoints, .NbProfils)
                ReDim .Values_Profils_Y(.NbPoints, .NbProfils)
                ReDim .Values_Profils_Code(.NbPoints, .NbProfils)
                ' SatInitial is sized only when the second initial-value option is checked, the
                ' case that reads a saturation column below.
                If ckbInitValue(1).Checked Then ReDim .SatInitial(.NbPoints)

                ' The range starts inverted, so the first numeric X replaces both ends. With no
                ' numeric cell, ±1E99 is what gets stored.
                Xmin = 10 ^ 99
                Xmax = -10 ^ 99

                '_________We read the x column
                Read_RowOrCol(.ColX, .FirstRow, .LastRow, Profil, "col", flextable)
                ' The X column is read once before this loop. Each profile j then reads column
                ' Profils_YFirstCol + j - 1; example: j = 1 reads Profils_YFirstCol itself.
                For j = 1 To .NbProfils
                        Read_RowOrCol(.Profils_YFirstCol + (j - 1), .FirstRow, .LastRow, Profil_Y, "col", flextable)
                        '*************************************************************
                        '***        Reading of data profile by profile
                        '*************************************************************
                        For i = 1 To .NbPoints

                            '_________We process the cell only if it is defined
                            .Values_Profils_Code(i, j) = -1
                            ' Only numeric cells are parsed. Point i comes from the i-th selected
                            ' row, and a nonnumeric cell leaves zeros with code -1.
                            If loIsNumeric(Profil(i)) Then
                                ' Each profile keeps its own copy of the same scaled X values. X
                                ' is stored even when Y turns out not numeric.
                                .Values_Profils_X(i, j) = .UnitXFactor * Double.Parse(Profil(i))


                                If loIsNumeric(Profil_Y(i)) Then
                                    ' Y is scaled by the Y unit factor; the X range counts only
                                    ' points where both X and Y are numeric.
                                    .Values_Profils_Y(i, j) = .UnitYFactor * Double.Parse(Profil_Y(i))
                                    .Values_Profils_Code(i, j) = 1
                                    If .Values_Profils_X(i, j) < Xmin Then Xmin = .Values_Profils_X(i, j)
                                    If .Values_Profils_X(i, j) > Xmax Then Xmax = .Values_Profils_X(i, j)

                                End If  'Numeric y
                            End If  ', numeric x
                        Next i  ', profils lignes

                Next j  ', profils  colonnes
                '*************************************************************

                Flag_Indice_Modif = False
                ' Flag_Indice_Modif is already False here, so an error in the conversions below
                ' keeps the values read so far and shows no message. The second saturation option
                ' turns each Y into 1 - Y - immobile saturation.
                If optSaturation(1).Checked Then
                    '____Two Phase Flow data
                    '    standard input    : Sat* & Sat*Krw
                    '    Input        : 1-Sa & Krw
                    If ckbInitValue(0).Checked Then
                        ' With the first initial-value option, one constant SI saturation applies
                        ' to every cell. Example: Y 0.3 and immobile 0.1 give 0.6.
                        For j = 1 To .NbProfils
                            For i = 1 To .NbPoints
                                .Values_Profils_Y(i, j) = 1 - .Values_Profils_Y(i, j) - TPF_flow.SatImmobile_SI
                            Next i 'lignes
                        Next j  ', colonnes
                    Else
                        ' Otherwise the immobile saturation is read per row from the column in
                        ' txtInitProfils_Col, over the same rows as the profiles, and is not
                        ' unit-scaled.
                        Read_RowOrCol(CShort(txtInitProfils_Col.Text), .FirstRow, .LastRow, Profil_Y_Input, "col", flextable)
                        For i = 1 To .NbPoints
                            ' The per-row values are kept in SatInitial and also subtracted
                            ' directly from each profile.
                            .SatInitial(i) = Double.Parse(Profil_Y_Input(i))
                        Next i  ', profils lignes
                        For j = 1 To .NbProfils
                            For i = 1 To .NbPoints
                                .Values_Profils_Y(i, j) = 1 - .Values_Profils_Y(i, j) - Double.Parse(Profil_Y_Input(i))
                            Next i  ', profils lignes
                        Next j  ', profils  colonnes
                    End If
                End If 'optSaturation(1)
                '____Two Phase Flow data

                '    standard input    : Sa* & Sa *Krg
                '    input        : Sa & Krg
                If optSaturation(2).Checked Then

                    ' The third saturation option subtracts the immobile saturation only. Example:
                    ' Y 0.3 and immobile 0.1 give 0.2.
                    If ckbInitValue(0).Checked Then
                        For j = 1 To .NbProfils
                            For i = 1 To .NbPoints
                                .Values_Profils_Y(i, j) = .Values_Profils_Y(i, j) - TPF_flow.SatImmobile_SI
                            Next i  ', profils lignes
                        Next j  ', profils  colonnes
                    Else
                        ' Same per-row column as above, read again for this conversion.
                        Read_RowOrCol(CShort(txtInitProfils_Col.Text), .FirstRow, .LastRow, Profil_Y_Input, "col", flextable)
                        For i = 1 To .NbPoints
                            .SatInitial(i) = Double.Parse(Profil_Y_Input(i))
                        Next i  ', profils lignes
                        For j = 1 To .NbProfils
                            For i = 1 To .NbPoints
                                .Values_Profils_Y(i, j) = .Values_Profils_Y(i, j) - Double.Parse(Profil_Y_Input(i))
                            Next i  ', profils lignes
                        Next j  ', profils  colonnes
                    End If
                End If 'optSaturation(2)

            End With

            '  11102010 ajout pour import resistance
            DataPoints_sauv.Initialize()


            ' When the electrical frame is shown and checked, record 157 is loaded from its own Y
            ' column. The global Indice holds 157 while the edit-point routines below run.
            If FrameElectricalData.Visible And CheckElectrical(0).CheckState = CheckState.Checked Then
                ' note: Indice Voltage -> Resistance
                '  Resistance = matrice Profils_X()
                '  Voltage = matrice Profils_Y()
                Indice = 157
                ' Record 157's row range, columns and unit data come from Validate_Renamed. Its X
                ' uses the profiles' X column, read again through the shared Profil array.
                With VAR_DataPoints(Indice)
                    .NbPoints = VAR_DataPoints(frmIndex).NbPoints
                    ' Row 1 of Values_SI holds X, row 2 holds Y, and row 3 is set to 1 for each
                    ' point.
                    ReDim .Values_SI(3, .NbPoints)
                    Read_RowOrCol(.ColY, .FirstRow, .LastRow, Profil_Y, "col", flextable)
                    For i = 0 To 2
                        .Offset_SI(i) = 0
                    Next
                    For i = 0 To 1
                        .NegVal(i) = False
                    Next i

                    For i = 1 To .NbPoints
                        ' These values are converted as factor × (value + shift). A nonnumeric
                        ' cell raises an error, which goes to ErrorHandler without a message
                        ' because the flag is already cleared.
                        .Values_SI(1, i) = .UnitXFactor * (Double.Parse(Profil(i)) + .UnitXshift)
                        .Values_SI(2, i) = .UnitYFactor * (Double.Parse(Profil_Y(i)) + .UnitYshift)
                        .Values_SI(3, i) = 1
                    Next i

                    ' Added points, offsets, negative-value flags and the three edit-point sets of
                    ' record 157 are reset before the conversion runs.
                    VAR_DataPoints_Added(Indice).NbPoints = 0


                    VAR_EditPoints(Indice) = laEditPoints.Clone
                    VAR_EditPoints_Cor(Indice) = laEditPoints.Clone
                    VAR_EditPoints_NoCor(Indice) = laEditPoints.Clone

                    ' Record 157 is marked linear before GEN_DataPoints_to_EditPoints and
                    ' Actualisation_EditPoints run with Indice at 157.
                    VAR_InfoProperties(Indice).Analytical_Type = "linear"
                    Call GEN_DataPoints_to_EditPoints()
                    Call Actualisation_EditPoints()

                End With
            End If
            ' Back to the form's record before storing its X range and type.
            Indice = frmIndex

            cmdLoadProfils.Text = "processing"


            '*************************************************************

            VAR_InfoProperties(Indice).LowerX_Values_SI = Xmin
            ' The X range comes only from points where both X and Y were numeric, in SI.
            VAR_InfoProperties(Indice).LargerX_Values_SI = Xmax
            VAR_InfoProperties(Indice).Analytical_Type = "profils"

            ' The XY graph of the record is shown and Select_Moteur is called with Indice at
            ' frmIndex.
            Navigation.Retour_DataPoints = True
            Navigation.Feuille_Focus = 0
            VAR_DisplayGraph_XY(Indice).Visible = True
            Call Select_Moteur()

            Indice = frmIndex
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub

' Validation failures end here. The record keeps what Validate_Renamed and the counts already
' wrote.
Fin:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Indice = frmIndex
        Exit Sub

ErrorHandler:
		Indice = frmIndex
		' Only failures during the grid read restore the copy and name the cell. Earlier and later
		' failures just reset Indice and the cursor.
		If Flag_Indice_Modif Then
            ' The record is put back as it was before this load: selection, units and the profiles
            ' loaded before.
            VAR_DataPoints(frmIndex) = DataPoints_sauv.Clone
            ' i is the point within the selection and j is the profile. Example: FirstRow 2, i = 3
            ' and j = 2 point to grid row 4, column Profils_YFirstCol + 1.
            MsgBox("error: nonnumeric or missing data cell: (" & i & "," & j & ").")
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
	
	''' <summary>
	''' Reads the times of the profile record from a grid row or column into the companion time
	''' record. The time record is chosen as in Actualise_Format_Grid and held in the global Indice
	''' during the load.
	''' </summary>
	Private Sub LoadTimes()
		Dim Profil() As String, message As String
        Dim i As Integer, Indice_sauv As Integer
		Dim New_Saturation As Boolean = False
		Dim Flag_Indice_modif As Boolean, DataPoints_sauv As DataPoints
		On Error GoTo ErrorHandler
		Navigation.Modif = True

        ' Indice is set directly to the companion index. For an index outside this mapping it
        ' keeps its current value.
        Select Case GEN_Info.Categorie
            Case "Dispersion"
                Select Case frmIndex
                    Case 2
                        Indice = 3
                End Select
            Case Else
                Select Case frmIndex
                    Case 33
                        Indice = 49
                    Case 34
                        Indice = 50
                    Case 36
                        Indice = 32
                    Case 37
                        Indice = 38
                    Case 161
                        Indice = 160
                    Case 35
            End Select
        End Select
        ' The companion's index and a copy of its record are kept for the restore in ErrorHandler.
        Indice_sauv = Indice
        DataPoints_sauv = VAR_DataPoints(Indice_sauv).Clone

        With VAR_DataPoints(frmIndex)
			' In the top-row layout there is one time per selected profile column. Example:
			' profile columns 2 to 4 give 3 times.
			If .TimesTop_True = True Then
				If .TimesTop_Row = 0 Then
                        MsgBox("error: row number cannot be zero")
                    Exit Sub
				End If
				.NbTimes = .Profils_YLastCol - .Profils_YFirstCol + 1
			Else
				' In the column layout only a zero is rejected; the count is then the inclusive
				' row range.
				If .TimesCol_Col * .TimesCol_FirstRow * .TimesCol_LastRow = 0 Then
					
                        MsgBox("error: row or column numbers are zero")
                    Exit Sub
				End If

                .NbTimes = (.TimesCol_LastRow - .TimesCol_FirstRow) + 1

            End If
            ' A zero count stops the load before anything is written.
            If .NbTimes = 0 Then

                MsgBox("error: the number of points is zero, check column and row selections")
                Exit Sub
            End If
        End With

        ' The time record uses the point number as X, with no unit and factor 1. Its Y unit is the
        ' time unit chosen on this form.
        With VAR_DataPoints(Indice_sauv)
                .UnitX = "none"
            .UnitY = VAR_DataPoints(frmIndex).UnitTimes
                .UnitXFactor = 1
                .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
                .NbPoints = VAR_DataPoints(frmIndex).NbTimes
            End With

        With VAR_DataPoints(Indice_sauv)
                ' From here an error restores the companion record and reports the position within
                ' the time selection.
                Flag_Indice_modif = True

            cmdloadTimes.Text = "Loading time data"

            ' The top-row layout reads across TimesTop_Row over the profile columns; the column
            ' layout reads down TimesCol_Col.
            If VAR_DataPoints(frmIndex).TimesTop_True Then
                Read_RowOrCol(VAR_DataPoints(frmIndex).TimesTop_Row, VAR_DataPoints(frmIndex).Profils_YFirstCol, VAR_DataPoints(frmIndex).Profils_YLastCol, Profil, "row", flextable)
            Else
                Read_RowOrCol(VAR_DataPoints(frmIndex).TimesCol_Col, VAR_DataPoints(frmIndex).TimesCol_FirstRow, VAR_DataPoints(frmIndex).TimesCol_LastRow, Profil, "col", flextable)
            End If

                ' As for the other records, row 1 of Values_SI holds the point number, row 2 the
                ' value and row 3 a 1.
                ReDim .Values_SI(3, .NbPoints)

                If .UnitY = "date" Then
                    ' The first date becomes the shared time origin. Each date must match Format_Y
                    ' exactly under the invariant culture; this is the pattern Validate_Renamed
                    ' took from the date box.
                    GEN_Info.Date_Temps_Zero = Date.ParseExact(Profil(1), .Format_Y, System.Globalization.CultureInfo.InvariantCulture)
                    .UnitYshift = Shift_Time(.UnitY, 0)
                    For i = 1 To .NbPoints
                        .Values_SI(1, i) = i
                        ' Dates become OLE Automation day numbers, plus the shift from Shift_Time,
                        ' times the unit factor.
                        .Values_SI(2, i) = .UnitYFactor * (Date.ParseExact(Profil(i), .Format_Y, System.Globalization.CultureInfo.InvariantCulture).ToOADate + .UnitYshift)
                        .Values_SI(3, i) = 1
                    Next i
                Else
                    For i = 1 To .NbPoints
                        .Values_SI(1, i) = i
                        ' Numeric times are converted with CDbl under the current culture, then as
                        ' factor × (value + shift).
                        .Values_SI(2, i) = .UnitYFactor * (CDbl(Profil(i)) + .UnitYshift)
                        .Values_SI(3, i) = 1

                    Next i
                End If
            End With
            ' The read is done, so later errors no longer restore the record.
            Flag_Indice_modif = False
            Indice = Indice_sauv

            cmdloadTimes.Text = "processing"
            Call GEN_DataPoints_to_EditPoints()
            ' Fit_Asked and Retour_DataPoints are raised only for the Select_Moteur call and
            ' lowered after it.
            Navigation.Fit_Asked = True

            Navigation.Retour_DataPoints = True
            Navigation.Feuille_Focus = 0
            VAR_DisplayGraph_XY(Indice).Visible = True

            Call Select_Moteur()

        Navigation.Fit_Asked = False
        Navigation.Retour_DataPoints = False
            cmdloadTimes.Text = "load times"

        ' Indice is set back to the form's record, as at the end of LoadProfils.
        Indice = frmIndex

        Exit Sub
ErrorHandler:

            ' i is the 1-based position within the selected time row or column where parsing
            ' failed.
            If Flag_Indice_modif Then
                VAR_DataPoints(Indice_sauv) = DataPoints_sauv.Clone
                MsgBox("error: nonnumeric or missing data value: " & i & ".")
			End If
        cmdloadTimes.Text = "load times"

        Indice = frmIndex
    End Sub
	
	''' <summary>
	''' Copies every box and combo into VAR_DataPoints(frmIndex) and the related records, then
	''' echoes the normalised values back into the controls. Each change handler and both load
	''' buttons call it.
	''' </summary>
	Public Sub Validate_Renamed()
		Dim i As Integer
        Dim New_Unit_Y As String
        Dim Indice_Times As Integer
        Dim New_Saturation As Boolean = False
		' A box that CInt cannot convert shows one message. Fields assigned before it keep their
		' new values.
		On Error GoTo ErrorHandler
        ' Commits any cell still being edited, so the loads read the grid as the user sees it.
        flextable.EndEdit()
        With VAR_DataPoints(frmIndex)
            ' CInt rounds halves to the even number; example: "2.5" gives 2.
            .FirstRow = CInt(txtProfils_FirstRow.Text)
            .LastRow = CInt(txtprofils_LastRow.Text)
            .ColX = CInt(txtProfils_Col_X.Text)
            .Profils_YFirstCol = CInt(txtProfils_FirstCol_Y.Text)
            .Profils_YLastCol = CInt(txtProfils_LastCol_Y.Text)

            ' Units come from the combos only for axes that have a unit type.
            If Not .UnitX_type = "none" Then .UnitX = cboUnitX.Text
            If Not .UnitY_type = "none" Then .UnitY = cboUnitY.Text
            .TimesTop_Row = CInt(txtTimesTop_Row.Text)
            .TimesCol_Col = CInt(txtTimesCol_Col.Text)
            .TimesCol_FirstRow = CInt(txtTimesCol_FirstRow.Text)
            .TimesCol_LastRow = CInt(txtTimesCol_lastRow.Text)

            ' Indice_Times is the companion time record, chosen as in the other methods.
            Select Case GEN_Info.Categorie
                Case "Dispersion"
                    Select Case frmIndex
                        Case 2
                            Indice_Times = 3
                    End Select
                Case Else
                    Select Case frmIndex
                        Case 33
                            Indice_Times = 49
                        Case 34
                            Indice_Times = 50
                        Case 36
                            Indice_Times = 32
                        Case 37
                            Indice_Times = 38
                        Case 161
                            Indice_Times = 160
                        Case 35
                    End Select
            End Select

            ' On a change of time unit, switching to "date" resets the date pattern to the
            ' system's.
            If .UnitTimes <> cboUnitTime.Text Then
                If cboUnitTime.Text = "date" Then
                    txtDateFormat.Text = localDateTimeFormat()
                    VAR_DataPoints(Indice_Times).Format_Y = localDateTimeFormat()
                ElseIf VAR_InfoGraph_XY(frmIndex).UnitZ = "date" Then
                    ' Leaving "date" when the graph's Z unit is still "date" puts back a numeric
                    ' format, which Actualise_Frames_parameters treats as no date pattern.
                    VAR_DataPoints(Indice_Times).Format_Y = "0.0000"
                End If
            End If
            .UnitTimes = cboUnitTime.Text

            ' In date mode the pattern comes from the date box. It is kept only if today's date
            ' formatted with it reads back as a date.
            If .UnitTimes = "date" Then
                VAR_DataPoints(Indice_Times).Format_Y = txtDateFormat.Text
                'check if the date is properly formated
                If Not IsDate(Format(Today, VAR_DataPoints(Indice_Times).Format_Y)) Then
                    VAR_DataPoints(Indice_Times).Format_Y = localDateTimeFormat()
                    txtDateFormat.Text = localDateTimeFormat()

                End If
            End If
            ' With the electrical frame shown, a new electrical type sets this record's Y type and
            ' its default unit from Get_Unit. The same type and unit are copied to its XY graph
            ' info and to record 157's data, XY and edit-point graph infos.
            If FrameElectricalData.Visible Then
                If Not .UnitY_type = cboElectricalDataType.Text Then
                    .UnitY_type = cboElectricalDataType.Text
                    .UnitY = Get_Unit(.UnitY_type, False)
                    VAR_InfoGraph_XY(frmIndex).UnitY_type = .UnitY_type
                    VAR_InfoGraph_XY(frmIndex).UnitY = .UnitY
                    VAR_DataPoints(157).UnitY_type = .UnitY_type
                    VAR_DataPoints(157).UnitY = .UnitY

                    VAR_InfoGraph_XY(157).UnitY_type = .UnitY_type
                    VAR_InfoGraph_XY(157).UnitY = .UnitY

                    VAR_InfoGraph_EditPoints(157).UnitY_type = .UnitY_type
                    VAR_InfoGraph_EditPoints(157).UnitY = .UnitY
                Else
                    ' With the type unchanged, the profiles' Y unit comes from cboUnitY and record
                    ' 157's from the electrical unit combo.
                    .UnitY = cboUnitY.Text
                    VAR_DataPoints(157).UnitY = cboUnit_Electrical(0).Text
                End If
            End If
            ' 11102010 ajout pour import resistance
            If FrameElectricalData.Visible And CheckElectrical(0).CheckState = CheckState.Checked Then
                ' Record 157 shares the profiles' rows and X column, takes its Y column from the
                ' electrical box, and gets factors and shifts for LoadProfils' factor × (value +
                ' shift).
                With VAR_DataPoints(157)
                    .FirstRow = CInt(txtProfils_FirstRow.Text)
                    .LastRow = CInt(txtprofils_LastRow.Text)
                    .ColX = CInt(txtProfils_Col_X.Text)

                    .ColY = CInt(txtElectrical(0).Text)
                    .UnitX = cboUnitX.Text
                    .UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
                    .UnitXshift = Shift_Unit(.UnitX_type, .UnitX, 0)

                    .UnitYFactor = Factor_Unit(.UnitY_type, .UnitY)
                    .UnitYshift = Shift_Unit(.UnitY_type, .UnitY, 0)
                End With
            End If
            
            ' The boxes are rewritten from the record with the flag raised, so this echo does not
            ' call back into this method.
            Actualise_Frames_parameters()
            
        End With
        Exit Sub

ErrorHandler:
        ' Reached when any box holds text that CInt cannot convert.
        MsgBox("error: nonnumeric or missing data")

		
	End Sub


    ''' <summary>
    ''' Builds the date-format help shown on the date box and its label, including the system's
    ''' current pattern.
    ''' </summary>
    Private Sub UpdateToolTips()
        Dim s As String
        s = "The date format needs to match exactly the date format of data being loaded." & vbCrLf
        s = s & "Your current OS date format is: " & localDateTimeFormat.ToString & vbCrLf & vbCrLf
        s = s & "Date format: " & vbCrLf
        s = s & "Year: YYYY, YY (00 to 99), Y (0 to 99)" & vbCrLf
        s = s & "Month: MM (00 to 12), M (0 to 12)" & vbCrLf
        s = s & "Day: dd (from 01 to 31), d (from 1 to 31)" & vbCrLf
        s = s & "Hour: hh (12 hrs clock), HH (24 hrs clock)" & vbCrLf
        s = s & "Hour: tt (AM/PM designator), t (A/P designator)" & vbCrLf
        s = s & "Minute: mm (00 to 60), m (0 to 60)" & vbCrLf
        s = s & "Second: ss" & vbCrLf
        s = s & "tenth of sec: f" & vbCrLf
        s = s & "Hundredth of sec: ff" & vbCrLf
        s = s & "milliseconds: fff" & vbCrLf & vbCrLf
        s = s & "Examples of date format:" & vbCrLf
        s = s & "MM/dd/YYYY hh:mm:ss tt" & vbCrLf
        s = s & "MM-dd-yy HH:mm" & vbCrLf
        s = s & "dd/M/Y HH:mm:ss:fff" & vbCrLf
        ToolTip1.SetToolTip(txtDateFormat, s)
        ToolTip1.SetToolTip(lblDateFormat, s)
    End Sub
End Class
