' Manages the window lifecycle and grid interaction of a data-points form. On load it restores the
' saved position and size from the settings store, pulls the window back inside the main window's
' dimensions, colours the frames and controls, configures the grid and raises the visible flag in
' the shared navigation state. Key presses are copied into shared navigation flags on KeyDown and
' cleared on KeyUp. A right-click on the grid builds a popup that mirrors another form's Edit menu
' and routes its clicks to the main form. Closing runs validation, saves the geometry only in
' normal window state and clears the visible flag, while resizing keeps the grid filling the area
' below a fixed 336-pixel band.
Partial Friend Class frmPERM_DataPoints_SS
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public WithEvents txtPout_Offset As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents txtQ_offset As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
#End Region

    Private Sub flextable_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles flextable.MouseUp
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then

            ' The popup is rebuilt on every right-click, so it must be cleared first or copies of
            ' the menu would pile up.
            popUp.Items.Clear()
            Dim absMI As New ToolStripMenuItem
            'Recopie dans le popup du menu Perm
            For Each Item As ToolStripMenuItem In frmGEN_MenuPopup.mnuEdit.DropDownItems
                ' Only Text and Image are copied from each source item, so sub-items, shortcut
                ' keys and enabled state do not appear in the popup.
                absMI = New ToolStripMenuItem
                absMI.Text = Item.Text
                absMI.Image = Item.Image
                ' Each copy's Click goes to mnuClick, so holdMenuClicked receives the copied item
                ' as sender, not the original menu entry.
                AddHandler absMI.Click, AddressOf mnuClick
                popUp.Items.Add(absMI)
            Next

            popUp.Show(flextable, eventArgs.Location.X, eventArgs.Location.Y)

        End If

    End Sub

    Private Sub flextable_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles flextable.ColumnHeaderMouseClick
        Dim abs_DataGridView As DataGridView = sender
        abs_DataGridView.ClearSelection()
        ' The selection mode is switched before the column is selected because a DataGridView
        ' throws when a column is marked Selected in a mode that does not allow column selection.
        abs_DataGridView.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        abs_DataGridView.Columns(e.ColumnIndex).Selected = True
    End Sub

    Private Sub flextable_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles flextable.RowHeaderMouseClick
        ' A right-click on a row header leaves the current selection untouched.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        Dim abs_DataGridView As DataGridView = sender
        abs_DataGridView.ClearSelection()
        abs_DataGridView.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        abs_DataGridView.Rows(e.RowIndex).Selected = True
    End Sub
    Private Sub flextable_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles flextable.MouseClick
        ' The row-header handler is handed over as a delegate, so its clear-and-select rules also
        ' govern clicks routed through here.
        GEN_PassRowHeaderClick(sender, e, AddressOf flextable_RowHeaderMouseClick)
    End Sub

    ''' <summary>
    ''' Besides each item's Click, this also handles MouseUp on the popup itself, where the sender
    ''' is the strip rather than an item.
    ''' </summary>
    Public Sub mnuClick(sender As Object, e As EventArgs) Handles popUp.MouseUp
        frmGEN_Main.holdMenuClicked(sender)
    End Sub

    Private Sub frmPERM_DataPoints_SS_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData keeps modifiers above the low 16 bits, so dividing by &H10000 brings them down;
        ' for Ctrl+S, (&H20000 + &H53) \ &H10000 = 2, and the And 7 keeps only the Shift, Control
        ' and Alt bits.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        GEN_Defaut.Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmPERM_DataPoints_SS_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Both flags reset on any key release, even when another key is still held.
        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmPERM_DataPoints_SS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        KeyPreview = True
        ' Saved values are strings converted through Single, so fractional text is rounded; the
        ' defaults 0, 0, 51 and 37 apply when nothing was saved.
        Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_DataPoints_SSLeft", CStr(0))))
        Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_DataPoints_SSTop", CStr(0))))
        Width = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_DataPoints_SSWidth", CStr(51))))
        Height = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "PERM_DataPoints_SSHeight", CStr(37))))
        ' With Main_Height 700 and a saved Top of 600, 600 + 166 exceeds 700, so Top drops to 20.
        If Me.Top + 166 > GEN_Defaut.GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Defaut.GEN_Info.Main_Width Then Me.Left = 66
        BackColor = Color_Data
        FramePinlet.BackColor = Color_Data
        framePoutlet.BackColor = Color_Data
        FrameDP.BackColor = Color_Data
        framePatm.BackColor = Color_Data
        frameGas.BackColor = Color_Data
        FrameT.BackColor = Color_Data
        frameQ.BackColor = Color_Data
        checkPin_measured.BackColor = Color_Data
        checkPin_Constant.BackColor = Color_Data
        checkPout_measured.BackColor = Color_Data
        checkPout_Constant.BackColor = Color_Data
        checkDP_measured.BackColor = Color_Data
        checkPatm_Constant.BackColor = Color_Data
        checkPQ_Constant.BackColor = Color_Data
        checkTin_Constant.BackColor = Color_Data
        checkTout_Constant.BackColor = Color_Data
        optionQmass.BackColor = Color_Data
        optionQVol.BackColor = Color_Data
        OptionQmax_default.BackColor = Color_Data
        OptionQmax_Value.BackColor = Color_Data
        FrameMaxQ.BackColor = Color_Data
        cmdValidate.BackColor = Color_Calculate
        UpdateFrameFont(Me)

        With flextable
            .BackgroundColor = Color_Data
            .TopLeftHeaderCell.Value = "\"
            .AutoSizeRowsMode = Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = Windows.Forms.DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = Windows.Forms.DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = True
            .RowHeadersWidthSizeMode = Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
            ' Without the blank new row, the row count matches the data rows.
            .AllowUserToAddRows = False
            .ClipboardCopyMode = Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        End With

        ' This flag marks the form as open and FormClosing clears it, so the two must stay paired.
        GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_SS_DATAPOINTS) = True
        ' Reset here and raised again on closing just before Validate_Renamed runs.
        GEN_Defaut.Navigation.Flag_TestValidate = False
        GEN_Defaut.Navigation.FlagCallMoteur = True
    End Sub

    Private Sub frmPERM_DataPoints_SS_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The flag is raised before Validate_Renamed, so reordering these two lines changes what
        ' validation sees.
        GEN_Defaut.Navigation.Flag_TestValidate = True
        Validate_Renamed()
        ' Minimized or maximized bounds are never stored, so the next load restores the last
        ' normal-size geometry.
        If Me.WindowState <> FormWindowState.Minimized And Me.WindowState <> FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_DataPoints_SSLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_DataPoints_SSTop", CStr(Me.Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_DataPoints_SSWidth", CStr(Me.Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "PERM_DataPoints_SSHeight", CStr(Me.Height))
        End If
        GEN_Defaut.Navigation.Feuille_Visible(FORM_PERM_SS_DATAPOINTS) = False
    End Sub
    Private Sub frmPERM_DataPoints_SS_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        ' Resizes that happen while the initialization flag is set are ignored.
        If GEN_Defaut.Navigation.Flag_Initialization = True Then Exit Sub
        If WindowState = FormWindowState.Minimized Then Exit Sub

        ' The grid sits below the 336-pixel band and is only resized when at least 34 pixels
        ' remain; a client height of 360 leaves 24, so the grid keeps its old bounds, while 500
        ' gives a height of 164.
        If Me.ClientRectangle.Width > 33 And Me.ClientRectangle.Height - 336 > 33 Then
            flextable.SetBounds(0, 336, Me.ClientRectangle.Width, Me.ClientRectangle.Height - 336)
        End If
    End Sub
End Class
