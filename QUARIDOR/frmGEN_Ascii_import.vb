' Previews a tab-separated text file in a grid and turns the user's choices into import settings.
' The user sets the first and last row, the X column, a Y column list, the name, unit and
' annotation rows or columns, the X unit and a date format, and these are stored in
' Import_Ascii.Datapoints_Renamed. Load_Preview fills the grid and then refreshes the parameter
' controls. Either load button runs LoadData, which first reads the controls back through
' Validate_Renamed, then checks them, parses the Y list and hands the grid to Select_Ascii_Import
' and Select_Moteur. Navigation.Flag_ActualiseFrames is raised while controls are written from
' code, so the change handlers do not feed values back. Option Compare Text makes string tests
' such as "DAQ", "time" and "date" ignore case.
Option Compare Text

Imports System.IO
Imports Microsoft.VisualBasic.DateAndTime

Friend Class frmGEN_Ascii_import
	Inherits System.Windows.Forms.Form

	Private frmIndex As Integer
	'X 0 and Y selection array
	Dim X() As String
	Dim Y() As String

	''' <summary>
	''' Filled in the Load handler from InitArray results so the two load buttons can be addressed
	''' by index; index 0 is the one that sets Navigation.Flag_Add during a load.
	''' </summary>
	Public cmdLoadData() As System.Windows.Forms.Button
	Public lblRowSelect() As System.Windows.Forms.Label

#Region "Windows Form Designer generated code "
	''' <summary>
	''' KeyData \ &amp;H10000 moves the modifier bits down, and And 7 keeps Shift, Ctrl and Alt (1,
	''' 2, 4); for Ctrl+A, KeyData is &amp;H20041, which gives 2.
	''' </summary>
	Private Sub frmGEN_Ascii_import_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And 7
	End Sub

	''' <summary>
	''' Clears both flags on any key release, whichever key it was.
	''' </summary>
	Private Sub frmGEN_Ascii_import_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub

	Private Sub frmGEN_Ascii_import_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim obj As Object
		Dim ctrlArray() As Object

        ' Lets the form-level key handlers see keystrokes aimed at the grid and text boxes.
        KeyPreview = True

		ctrlArray = InitArray(Me, "_cmdLoadData_", Nothing)
		ReDim cmdLoadData(ctrlArray.Length - 1)
		System.Array.Copy(ctrlArray, cmdLoadData, cmdLoadData.Length)
		ctrlArray = InitArray(Me, "_lblRowSelect_", Nothing)
		ReDim lblRowSelect(ctrlArray.Length - 1)
		System.Array.Copy(ctrlArray, lblRowSelect, lblRowSelect.Length)
		frmIndex = Indice
		'load form location values in registry
		Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "AsciiLeft", 200)))
		Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "AsciiTop", 20)))
		Width = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "AsciiWidth", 623)))
		Height = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "AsciiHeight", 609)))
		' Pulls the form back when its stored top or left edge would fall too far past the main
		' window's height or width.
		If Top + 166 > GEN_Info.Main_Height Then Top = 20
		If Left + 66 > GEN_Info.Main_Width Then Left = 66
		' The grid fills the client area right of a 193-pixel strip and is only moved when at
		' least 34 pixels remain each way; a client width of 600 gives a grid 407 wide at x = 193.
		If (ClientRectangle.Width - 193) > 33 And ClientRectangle.Height > 33 Then flextable.SetBounds(193, 0, ClientRectangle.Width - 193, ClientRectangle.Height)
		BackColor = Color_Data
		' Only group boxes and buttons are recolored; other controls keep their colors.
		For	Each obj In Me.Controls
			If TypeOf obj Is GroupBox Then
				obj.BackColor = Color_Data
			ElseIf TypeOf obj Is Button Then 
				obj.BackColor = Color_Data_Button
			End If
		Next obj
		UpdateFrameFont(Me)
		DefaultDataGridView(flextable)
		txtEdit.Text = ""
		txtEdit.TextAlign = HorizontalAlignment.Left
		' Marks this form as open; the FormClosed handler clears the flag.
		Navigation.Feuille_Visible(FORM_GEN_ASCII_IMPORT) = True
		' With sorting off, a header click selects the column instead of reordering rows, so rows
		' stay in the order of their numbered headers.
		For	Each col As DataGridViewColumn In flextable.Columns
			col.SortMode = DataGridViewColumnSortMode.NotSortable
		Next

	End Sub

    Private Sub frmGEN_Ascii_import_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' Skipped during initialization; any error from SetBounds is ignored.
        If Navigation.Flag_Initialization = True Then Exit Sub

        On Error Resume Next
        If (ClientRectangle.Width - 193) > 33 And ClientRectangle.Height > 33 Then flextable.SetBounds(193, 0, ClientRectangle.Width - 193, ClientRectangle.Height)
    End Sub

	Private Sub frmGEN_Ascii_import_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Dim Index As Integer

		' Geometry is saved only in the normal state, so a minimized or maximized size never
		' becomes the next start position.
		If WindowState <> System.Windows.Forms.FormWindowState.Minimized And WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
			SaveSetting(My.Application.Info.Title, "Settings_v8", "AsciiLeft", CStr(Left))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "AsciiTop", CStr(Top))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "AsciiWidth", CStr(Width))
			SaveSetting(My.Application.Info.Title, "Settings_v8", "AsciiHeight", CStr(Height))
		End If
		Navigation.Feuille_Visible(FORM_GEN_ASCII_IMPORT) = False
		' Hides this graph's edit-points view, then runs GEN_Efface_GraphEditPoints with Indice
		' set to -1 and restores the saved index afterwards.
		If VAR_DisplayGraph_EditPoints(Indice).Visible = True Then
			VAR_DisplayGraph_EditPoints(Indice).Visible = False
			Index = Indice
			Indice = -1
			GEN_Efface_GraphEditPoints()
			Indice = Index
		End If
	End Sub

	''' <summary>
	''' Ignores changes that Actualise_Frames_parameters makes to the combo, and changes during
	''' initialization; user changes re-read every setting.
	''' </summary>
	Private Sub cboUnitX_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnitX.SelectedIndexChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub

	''' <summary>
	''' Both buttons share this handler. The caption is saved and restored because LoadData
	''' overwrites it with progress text, and both buttons stay disabled so a second load cannot
	''' start during the first.
	''' </summary>
	Private Sub cmdLoadData_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdLoadData_0.Click, _cmdLoadData_1.Click
		Dim index As Short = GetIndex(eventSender)
		Dim Texte As String
		Dim h As Integer

		' Commits a pending cell edit so LoadData reads the typed value from the grid.
		flextable.EndEdit()

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		Navigation.Flag_Add = (index = 0)
		Texte = cmdLoadData(index).Text
		cmdLoadData(index).BackColor = System.Drawing.Color.Lime
		For	h = 0 To 1
			cmdLoadData(h).Enabled = False
		Next h
		ProgressBarLoadData.Value = 0
		LoadData(index)
		cmdLoadData(index).BackColor = Color_Data_Button
		cmdLoadData(index).Text = Texte
		For	h = 0 To 1
			cmdLoadData(h).Enabled = True
		Next h
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Navigation.Flag_Add = False
	End Sub

	Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        ' LoadData clears this flag at the start of each load.
        Navigation.Flag_Stop = True
	End Sub

	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		Validate_Renamed()
	End Sub

	''' <summary>
	''' When focus returns to the grid, the floating editor's text is committed to the current cell
	''' and the editor is hidden.
	''' </summary>
	Public Sub flextable_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles flextable.Enter
		If  Not txtEdit.Visible Then Exit Sub
		flextable.Text = txtEdit.Text
		txtEdit.Visible = False
	End Sub

	''' <summary>
	''' Clearing first and switching the selection mode makes a header click select exactly that one
	''' column.
	''' </summary>
	Private Sub flextable_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles flextable.ColumnHeaderMouseClick
		Dim temp_dgv As DataGridView = DirectCast(sender, DataGridView)
		temp_dgv.ClearSelection()
		temp_dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect
		temp_dgv.Columns(e.ColumnIndex).Selected = True
	End Sub

	Private Sub flextable_RowHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles flextable.RowHeaderMouseClick
		Dim temp_dgv As DataGridView = DirectCast(sender, DataGridView)

		' A right click is left to the MouseUp handler, which opens the context menu.
		If e.Button = MouseButtons.Right Then Exit Sub

		temp_dgv.ClearSelection()
		temp_dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.RowHeaderSelect
		temp_dgv.Rows(e.RowIndex).Selected = True
	End Sub
	Private Sub flextable_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles flextable.MouseClick
		GEN_PassRowHeaderClick(sender, e, AddressOf flextable_RowHeaderMouseClick)
	End Sub

	Private WithEvents popUp As New ContextMenuStrip
	''' <summary>
	''' The popup is rebuilt on each right click from the Edit menu of frmGEN_MenuPopup, copying
	''' only text and image. Each copy's click goes to mnuClick, and clearing the list first keeps
	''' items from piling up.
	''' </summary>
	Private Sub flextable_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles flextable.MouseUp
		Dim curMnuItem As ToolStripMenuItem

		If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
			popUp.Items.Clear()	'remove previuos items
			curMnuItem = New ToolStripMenuItem
			With frmGEN_MenuPopup.mnuEdit
				For	Each ItemMenu As ToolStripMenuItem In .DropDownItems
					curMnuItem = New ToolStripMenuItem
					curMnuItem.Text = ItemMenu.Text
					curMnuItem.Image = ItemMenu.Image
					AddHandler curMnuItem.Click, AddressOf mnuClick
					popUp.Items.Add(curMnuItem)
				Next
			End With
			popUp.Show(flextable, eventArgs.Location.X, eventArgs.Location.Y)
		End If
	End Sub


	''' <summary>
	''' Passes the clicked item on to the main form's menu dispatcher.
	''' </summary>
	Sub mnuClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles popUp.MouseUp
		frmGEN_Main.holdMenuClicked(sender)
	End Sub

	Private Sub txtColAnot_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		SelectAllText(Me.ActiveControl)
	End Sub

	Private Sub txtDateFormat_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDateFormat.Enter
		SelectAllText(Me.ActiveControl)
	End Sub

	''' <summary>
	''' Commits the floating editor's text to the current cell and hides the editor before focus
	''' leaves it.
	''' </summary>
	Private Sub txtEdit_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtEdit.Validating
		If  Not txtEdit.Visible Then Exit Sub
		flextable.Text = txtEdit.Text
		txtEdit.Visible = False
		ActionApresModifCell()
	End Sub

	Private Sub txtPoints_Col_X_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		SelectAllText(Me.ActiveControl)
	End Sub

	''' <summary>
	''' Skipped while the controls are being written from code; otherwise all settings are re-read.
	''' </summary>
	Private Sub txtPoints_Col_X_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub

	Private Sub txtPoints_FirstRow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		SelectAllText(Me.ActiveControl)
	End Sub

	Private Sub txtPoints_FirstRow_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub

	Private Sub txtPoints_LastRow_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		SelectAllText(Me.ActiveControl)
	End Sub

	Private Sub txtPoints_lastRow_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPoints_LastRow.Validating
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		Validate_Renamed()
	End Sub

	Private Sub txtRowName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		SelectAllText(Me.ActiveControl)
	End Sub

	Private Sub txtRowUnit_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		SelectAllText(Me.ActiveControl)
	End Sub

	Private Sub txtYColSelNb_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYColSelNb.Enter
		SelectAllText(Me.ActiveControl)
	End Sub

	Sub ActionApresModifCell()
		Dim TG As DataGridView = flextable	'recupere l
		TG = Nothing
	End Sub
	Sub Actualise_Format()
	End Sub
	''' <summary>
	''' If the refresh fails, the flag is cleared so the change handlers are not left blocked.
	''' </summary>
	Sub Actualise_Frames()
		On Error GoTo label0

		Actualise_Frames_parameters()
		Navigation.Flag_ActualiseFrames = True

		Navigation.Flag_ActualiseFrames = False
		Exit Sub
label0: 
		Navigation.Flag_ActualiseFrames = False
	End Sub
	''' <summary>
	''' Writes the stored settings into the controls while Flag_ActualiseFrames is raised; an error
	''' jumps to label0, which clears the flag.
	''' </summary>
	Sub Actualise_Frames_parameters()

		On Error GoTo label0
		Navigation.Flag_ActualiseFrames = True
		With Import_Ascii.Datapoints_Renamed
			' Rows are numbered from 1, so a stored first row of 0 is shown and kept as 1.
			If .FirstRow = 0 Then .FirstRow = 1
			txtPoints_FirstRow.Text = CStr(.FirstRow)
			txtPoints_LastRow.Text = CStr(.LastRow)
			txtPoints_Col_X.Text = CStr(.ColX)
			txtRowName.Text = CStr(Import_Ascii.NumRowName)
			txtRowUnit.Text = CStr(Import_Ascii.NumRowUnit)
			Select Case GEN_Info.Categorie
				' For the DAQ category, X is forced to unit type "time" and Y to "none", the
				' annotation column frame is shown, and an empty X format takes the local
				' date-time format.
				Case "DAQ"
					Frame_ColAnot.Visible = True
					txtColAnot.Text = CStr(Import_Ascii.NumColAnot)
						If Len(.Format_X) = 0 Then .Format_X = localDateTimeFormat()
						If (.UnitX_type <> "time") Then .UnitX_type = "time"
						lblCol_Sel_X.Text = "X" & .UnitX_type
						lblUnit_X.Text = "X" & .UnitX_type
						If (.UnitY_type <> "none") Then .UnitY_type = "none"
						lblColSel_Y.Text = "Y"
						lblUnit_Y.Text = "row with y units"
						cboUnitX.Enabled = True
			End Select

			txtYColSelNb.Text = Import_Ascii.YColSelNb

			' An empty X unit type counts as "none", and then the unit combo is disabled.
			If .UnitX_type = "" Then .UnitX_type = "none"
			If .UnitX_type = "none" Then cboUnitX.Enabled = False
			Call GEN_Combo_Unit(cboUnitX, .UnitX_type)
			' Two stored spellings are mapped to the combo's wording: "0.00" becomes "frac." and
			' "tour/min" becomes "rpm"; an empty unit is left empty.
			If .UnitX = "" Then
			ElseIf .UnitX = "0.00" Then 
				.UnitX = "frac."
			ElseIf .UnitX = "tour/min" Then 
				.UnitX = "rpm"
			End If
			cboUnitX.Text = .UnitX
			' The date format box is shown only when the X unit is "date".
			If .UnitX = "date" Then
				lblDateFormat.Visible = True
				txtDateFormat.Visible = True
			Else
				lblDateFormat.Visible = False
				txtDateFormat.Visible = False
			End If
			txtDateFormat.Text = .Format_X
		End With

		' Both scale factors are recomputed after the unit names may have been remapped above.
		Import_Ascii.Datapoints_Renamed.UnitXFactor = Factor_Unit(Import_Ascii.Datapoints_Renamed.UnitX_type, Import_Ascii.Datapoints_Renamed.UnitX)
		Import_Ascii.Datapoints_Renamed.UnitYFactor = Factor_Unit(Import_Ascii.Datapoints_Renamed.UnitY_type, Import_Ascii.Datapoints_Renamed.UnitY)
		Navigation.Flag_ActualiseFrames = False
		Exit Sub
label0: 
		Navigation.Flag_ActualiseFrames = False
	End Sub
	''' <summary>
	''' Fills nY from index 1 up, so UBound(nY) equals the number of selected columns, and LoadData
	''' uses it as NbProfils. "3-5;8" gives nY(1..4) = 3, 4, 5, 8. Any format or conversion error
	''' appends one message to Mesg and leaves nY partly filled. An empty selection returns without
	''' touching nY.
	''' </summary>
	Private Sub Get_Y_Col_Nb(ByRef nY() As Integer, ByRef Mesg As String)

		' Purpose: This function gets the Y columns No
		Dim i, nc, l, Index, parc As Integer
		Dim tb() As String
		Dim nt() As String

		On Error GoTo label1

		'Test of the Y column selection
		' format example :
		' 3-12 (column 3 to 12 are selected: e.i. 3,4,5,6,7,8,9,10,11,12)
		' 3;4;7 (column 3,4 and 7 are selected)
		' 3-6;8;12-14 (column 3,4,5,6 and 8 and 12,13, 14 are selected)
		' 28-40;42;45-80 (column 28 to 40, 45 to 80 and column 42 are selected)
		'e.i. represents Y Column No selected

		If Len(Import_Ascii.YColSelNb) < 1 Then Exit Sub
		' Only ';' separates entries, so any comma is rejected at once.
		If InStr(Import_Ascii.YColSelNb, ",", CompareMethod.Text) > 0 Then GoTo label1
		' Resets the caller's array, dropping the previous selection.
		ReDim nY(1)
		nt = Split(Import_Ascii.YColSelNb, ";")
		parc = UBound(nt)
		nc = 0
		For i = 0 To parc
			If loIsNumeric(nt(i)) Then
				nc = nc + 1
				ReDim Preserve nY(nc)
				nY(nc) = CInt(nt(i))
			Else
				' An entry that is not a plain number must be exactly two numeric parts joined by
				' one '-'; "3-4-5" or "a-3" ends in the format message.
				tb = Split(nt(i), "-")
				If UBound(tb) = 1 Then
					For l = 0 To 1
						If loIsNumeric(tb(l)) = False Then GoTo label1
					Next l
					'prise en compte des sélections dans n'importe quel ordre
					Index = (CInt(tb(0)) > CInt(tb(1))) - (CInt(tb(0)) <= CInt(tb(1)))
					' Step is +1 or -1, so a range can be typed either way round. For "3-6" it is
					' +1, giving 3,4,5,6; for "8-3" it is -1, giving 8,7,6,5,4,3; for "5-5" it is
					' +1, giving 5. In VB True is -1, so (a > b) - (a <= b) yields these signs.
					For l = tb(0) To tb(1) Step Index
						nc = nc + 1
						ReDim Preserve nY(nc)
						nY(nc) = l
					Next l
				Else
					GoTo label1
				End If
			End If
		Next i
		Exit Sub
label1: 
		Mesg = Mesg & vbCrLf & "Y column selection: wrong format." & vbCrLf & "e.i.: 2-4;6;9"
	End Sub
	''' <summary>
	''' Asks for a file, reads all of it, splits it into lines and then into tab-separated fields,
	''' and shows them in the grid with numbered headers. A cancelled dialog or empty name returns
	''' with Flag_Succes still False.
	''' </summary>
	Sub Load_Preview()

		Dim No_Fic_Ascii As Short
		Dim i, N_Y, Nb_Col_MaxY As Integer
		Dim Txt As String = ""
		Dim Channel() As String
		Dim In_Ascii_Buffer As Object
		Dim Fich_Ok As Boolean

		On Error GoTo label0

		Navigation.Flag_Succes = False

		Navigation.Modif = True

		With frmGEN_Main.dlgCommonDialogOpen
			.InitialDirectory = GEN_Info.Dir_Ascii
			.FileName = ""
			.Title = "Open Ascii File (tab separated)"

			.Filter = "all files(*.*)|*.*"
			.FilterIndex =  2
			If .ShowDialog() = DialogResult.Cancel Then Exit Sub

			If Len(.FileName) = 0 Then Exit Sub
			GEN_Info.FileAscii = .FileName
			' DirectoryInfo.Name gives the last path segment, the file name; Dir_Ascii keeps the
			' folder with a trailing separator so the next dialog opens there.
			GEN_Info.FileAsciiShort = New DirectoryInfo(.FileName).Name
			GEN_Info.Dir_Ascii = System.IO.Directory.GetParent(GEN_Info.FileAscii).ToString() & System.IO.Path.DirectorySeparatorChar
		End With
		
		' Fich_Ok is True only while the file is open, so the error handler closes it only when
		' needed.
		No_Fic_Ascii = FreeFile()
		Fich_Ok = True
		FileOpen(No_Fic_Ascii, GEN_Info.FileAscii, OpenMode.Input)
		In_Ascii_Buffer = InputString(No_Fic_Ascii, LOF(No_Fic_Ascii))
		FileClose(No_Fic_Ascii)
		Fich_Ok = False

        '.net adds this CrLf or LF (depends on the file originated from)
        'when reading a file that contains CrLf as Line Feed
		In_Ascii_Buffer = Replace(In_Ascii_Buffer, vbCrLf, Chr(13), 1, -1, CompareMethod.Text)
        ' CRLF is turned into CR before lone LF is, so Windows and Unix endings each give one CR
        ' per line; the other order would turn CRLF into two CRs and add empty rows.
        In_Ascii_Buffer = Replace(In_Ascii_Buffer, Chr(10), Chr(13), 1, -1, CompareMethod.Text)

		Channel = Split(CStr(In_Ascii_Buffer), Chr(13))
		' Ends at least as large as the widest line's field count. A 4-field line has UBound 3 >
		' 1, which gives 4; a later 5-field line has UBound 4, not above 4, so it stays 4, and the
		' extra grid column still fits all five fields.
		Nb_Col_MaxY = 1
		For i = 0 To UBound(Channel)
			If UBound(Split(Channel(i), Chr(9))) > Nb_Col_MaxY Then Nb_Col_MaxY = UBound(Split(Channel(i), Chr(9))) + 1
		Next i

        ' N_Y is the last line index; a file ending in a line break yields an empty final line.
        N_Y = UBound(Channel)

		With flextable

            .ColumnCount = Nb_Col_MaxY + 1

            .Name = "newDataGridView "

            'Set autosize of rows height to 'true'
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Single
            .GridColor = System.Drawing.Color.Black
            .RowHeadersVisible = True
            .RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
            .AllowUserToAddRows = False
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

            For i = 1 To Nb_Col_MaxY + 1
                .Columns(i - 1).Name = i.ToString
            Next

            ' The previous rows are cleared, then N_Y + 2 rows are inserted, one more than the split
            ' lines. Row headers are numbered from 1.
            .Rows.Clear()
            For i = 0 To N_Y + 1
                .Rows.Insert(i)
                .Rows(i).HeaderCell.Value = (i + 1).ToString
                If i <= N_Y Then .Rows(i).SetValues(Split(Channel(i), Chr(9)))
            Next
            .Rows(.Rows.Count - 1).HeaderCell.Value = .Rows.Count.ToString

            For Each co As DataGridViewColumn In flextable.Columns
                co.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            .SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect

        End With

		Navigation.Flag_Succes = True
		Actualise_Frames()
		' Raises the last-row box to cover every row but the final blank one; a 10-line file gives
		' 11 rows and last row 10.
		If CInt(txtPoints_LastRow.Text) < (flextable.Rows.Count - 1) Then
			txtPoints_LastRow.Text = CStr(flextable.Rows.Count - 1)
		End If
		Exit Sub
label0: 
		If Fich_Ok Then FileClose(No_Fic_Ascii)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		' Errors 53, 13 and 62 get their own text, 32755 adds no text line, and every nonzero
		' error shows its number and system description.
		If Err.Number <> 32755 Then
			Select Case Err.Number
				Case 53
					Txt = "cannot open: " & GEN_Info.FileAsciiShort
				Case 13, 62
					Txt = "non compatible format "
				Case Else
					Txt = "problem when opening or loading the file "
			End Select
		End If
		Txt = Txt & vbCrLf & "error number: " & Err.Number
		Txt = Txt & vbCrLf & ErrorToString(Err.Number)
		If Err.Number <> 0 Then MsgBox(Txt)
	End Sub
	''' <summary>
	''' Re-reads the controls, then checks the settings, collecting every problem so they are
	''' reported in one message box. It clamps the last row to the grid and sets the point and
	''' profile counts. Select_Ascii_Import is called, then Select_Moteur runs with Fit_Asked and
	''' Retour_DataPoints raised only for the duration of that call. Any runtime error shows one
	''' generic message.
	''' </summary>
	Private Sub LoadData(ByRef Index As Short)
		Dim Message As String
		Dim Je_Integre As Boolean = False

		On Error GoTo Label0
		Navigation.Flag_Stop = False
		Navigation.Modif = True

		Validate_Renamed()

		With Import_Ascii.Datapoints_Renamed
			Message = ""
			If .ColX = 0 Then Message = "X column cannot be 0"
			If .FirstRow = 0 Then Message = Message & vbCrLf & "first row number cannot be 0"
			If .LastRow = 0 Then Message = Message & vbCrLf & "last row number cannot be 0"
			If .FirstRow > .LastRow Then Message = Message & vbCrLf & "last row must be larger than first row"

			Call Get_Y_Col_Nb(Import_Ascii.nY, Message)
			If Message <> "" Then
				MsgBox(Message)
				Exit Sub
			End If

            Call flextable.EndEdit()

            ' A last row past the grid is cut to Rows.Count - 1: with 11 rows, 15 becomes 10.
            If flextable.Rows.Count > .LastRow Then

            Else
                .LastRow = flextable.Rows.Count - 1
                txtPoints_LastRow.Text = CStr(.LastRow)
            End If

            ' Inclusive count: rows 2 to 10 give 9 points.
            .NbPoints = .LastRow - .FirstRow + 1
            .NbProfils = UBound(Import_Ascii.nY)

            cmdLoadData(Index).Text = "Loading data"
            Select_Ascii_Import(flextable)
            cmdLoadData(Index).Text = "processing"
            Navigation.Fit_Asked = True
            Navigation.Retour_DataPoints = True
            Navigation.Feuille_Focus = 0
            Select_Moteur()
            Navigation.Fit_Asked = False
            Navigation.Retour_DataPoints = False
        End With
        Exit Sub
Label0: 
		MsgBox("error: nonnumeric or missing data")
	End Sub
	''' <summary>
	''' Copies the controls into Import_Ascii. Under On Error Resume Next, a box that is not a
	''' number leaves its field unchanged and the next line runs. It ends by refreshing the controls
	''' from the stored values, which applies the same normalizing as Actualise_Frames_parameters.
	''' </summary>
	Sub Validate_Renamed()

		On Error Resume Next
		If txtEdit.Visible = True Then
			flextable.Text = txtEdit.Text
			txtEdit.Visible = False
		End If
		With Import_Ascii.Datapoints_Renamed
			.FirstRow = CInt(txtPoints_FirstRow.Text)
			.LastRow = CInt(txtPoints_LastRow.Text)
			.ColX = CInt(txtPoints_Col_X.Text)
			Import_Ascii.NumRowName = CInt(txtRowName.Text)
			Import_Ascii.NumRowUnit = CInt(txtRowUnit.Text)
			Import_Ascii.NumColAnot = CInt(txtColAnot.Text)
			Import_Ascii.YColSelNb = txtYColSelNb.Text

			' With unit type "none" the combo is disabled, so the stored unit is kept instead of
			' its text.
			If .UnitX_type <> "none" Then .UnitX = cboUnitX.Text
			.UnitXFactor = Factor_Unit(.UnitX_type, .UnitX)
			If .UnitX = "date" Then
				.Format_X = txtDateFormat.Text
				' The format is checked by formatting today's date with it and testing whether the
				' result parses as a date; on failure it returns before the controls are
				' refreshed.
				If Not IsDate(Format(Today, .Format_X)) Then
					MsgBox("wrong date format.")
					Exit Sub
				End If
			End If

			Actualise_Format()
			Actualise_Frames_parameters()

		End With
	End Sub
#End Region 
End Class
