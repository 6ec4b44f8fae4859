' Shows one or two three-column grids (saturation, initial value, final value) for editing curve
' points and for choosing which rows the optimizer may move. frmIndex is taken from the global
' Indice at load: 1 means a single grid, and 2 means a pair whose second grid uses data index 3.
' Cell edits, Ctrl+V and the validate button all end in Validate_Renamed. That routine copies the
' grid text back into VAR_EditPoints, rebuilds VAR_OptimPoints from fully selected rows, and sets
' optimizer bounds and memory. It then calls Actualise_Frames to redraw both grids from the shared
' data. Edits push the previous values onto an undo/redo stack, and Stack_ReadWrite swaps them
' back in. Text comparison mode makes every string comparison here case-insensitive, including
' fluid names and stack tags.
Option Compare Text
Friend Class frmTPF_Interpol_Optim
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Context menu rebuilt on each right-click from items borrowed from frmGEN_MenuPopup.
    ''' </summary>
    Private WithEvents popUp As New ContextMenuStrip()
    ''' <summary>
    ''' Undo/redo records; each holds 1-based point columns (x, y, id) plus a "table_N" or "Graph_N"
    ''' tag naming where they belong.
    ''' </summary>
    Public Stack As clsGEN_Stack_UndoRedo
    ''' <summary>
    ''' Grids found by name at load; index 0 shows set frmIndex and index 1, used only in pair mode,
    ''' shows set 3.
    ''' </summary>
    Public flexTable() As DataGridView
    ''' <summary>
    ''' Grid last entered, edited or keyed in (0 or 1); it is added to frmIndex to reach the data
    ''' index.
    ''' </summary>
    Private TableIndex As Short
    ''' <summary>
    ''' Set shown by the first grid; it is temporarily 3 while loops handle the second grid, and 0
    ''' once the form has closed.
    ''' </summary>
    Private frmIndex As Integer
    ''' <summary>
    ''' Holds 2 while frmIndex is switched to 3, so the pair loops can restore it afterwards.
    ''' </summary>
    Private SaveFrmIndex As Integer
    ''' <summary>
    ''' Element 1 is the zero-based row of the last edited cell, and element 2 is its grid; element
    ''' 0 is unused.
    ''' </summary>
    Private Modified_row(2) As Integer
    ''' <summary>
    ''' Total optimization point count when the optimizer arrays were last sized; a change forces
    ''' them to be resized.
    ''' </summary>
    Private NbPts_Optim As Integer
    Private Flag_Key_Ctrl As Boolean
    ''' <summary>
    ''' PasteFlag, PasteIndex and PasteSaveTextMatrix drive Actualise_Paste_Table, which marks
    ''' points whose text changed.
    ''' </summary>
    Private PasteFlag As Boolean
    Private PasteIndex As Integer
    Private PasteSaveTextMatrix(,) As String

    ''' <summary>
    ''' Attaches the form as an MDI child of the main window and makes sure that window is shown.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        Me.MdiParent = frmGEN_Main
        frmGEN_Main.Show()
    End Sub
    ''' <summary>
    ''' Publishes the held key and its modifiers in Navigation so shared code can test them while
    ''' the key is down.
    ''' </summary>
    Private Sub frmTPF_Interpol_Optim_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier flags sit above bit 16 of KeyData. For Ctrl+V, KeyData is &H20056, and integer
        ' division by &H10000 gives 2; masking with 7 keeps Shift=1, Ctrl=2 and Alt=4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And &H7
    End Sub
    ''' <summary>
    ''' Passes each character through unchanged and swallows only the null character.
    ''' </summary>
    Private Sub frmTPF_Interpol_Optim_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    ''' <summary>
    ''' Clears the key flags published on KeyDown, so no key reads as held after release.
    ''' </summary>
    Private Sub frmTPF_Interpol_Optim_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
    ''' <summary>
    ''' Builds flexTable, restores the saved position, lays out one or two grids for the set in
    ''' Indice, sets the title, and flags the form and its sets as visible.
    ''' </summary>
    Private Sub frmTPF_Interpol_Optim_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Collects the controls whose names carry the _flextable_ prefix and copies them into the
        ' typed array.
        Dim TableCount As Object() = InitArray(Me, "_flextable_", Nothing)
        ReDim flexTable(TableCount.Length - 1)
        Array.Copy(TableCount, flexTable, flexTable.Length)

        ' Lets the form's key handlers see keystrokes before the focused grid does.
        Me.KeyPreview = True
        ' Position and height come from the user settings store, with defaults when nothing has
        ' been saved yet.
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "Table_Optim_Left", 461))
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "Table_Optim_Top", 0))
        Me.Height = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "Table_Optim_Height", 250 * 2 / 3))
        ' Pulls the window back into view if the saved position would put it too far off the main
        ' window.
        If (Me.Top + 2500) > GEN_Info.Main_Height Then Me.Top = 300
        If (Me.Left + 1000) > GEN_Info.Main_Width Then Me.Left = 1000

        ' Indice must already hold 1 or 2 when the form loads; every later step branches on this
        ' value.
        frmIndex = Indice
        With flexTable(0)
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = System.Drawing.Color.Black
            .RowHeadersVisible = True
            .AllowUserToAddRows = False
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
            .SelectionMode = DataGridViewSelectionMode.CellSelect

            ' Column widths and the header modes are fixed while the columns are created, then
            ' switched to auto-size below.
            .ColumnCount = 3
            .RowHeadersWidth = 55
            .Columns(0).Width = 55
            .Columns(1).Width = 55
            .Columns(2).Width = 55
            .Left = 0
            .Top = lblInfo.Top + lblInfo.Height
            .Height = Me.ClientRectangle.Height
            ' Row header plus three columns plus a small margin: 55 + 3×55 + 5 = 225 pixels.
            .Width = .RowHeadersWidth + .Columns.Item(0).Width + .Columns.Item(1).Width + .Columns.Item(2).Width + 5
            .SetBounds(.Left, .Top, .Width, Me.ClientRectangle.Height)

            ' Columns must be unsortable before SelectionMode becomes ColumnHeaderSelect;
            ' DataGridView refuses that mode while any column sorts automatically.
            For Each col As DataGridViewColumn In .Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
            .SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        End With

        With flexTable(1)
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = System.Drawing.Color.Black
            .RowHeadersVisible = True
            .AllowUserToAddRows = False
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            ' Only pair mode shows the second grid, placed just right of the first, with the form
            ' sized to hold both.
            If frmIndex = 2 Then
                .Visible = True

                .ColumnCount = 3
                .RowHeadersWidth = 55
                .Columns(0).Width = 55
                .Columns(1).Width = 55
                .Columns(2).Width = 55
                .Top = lblInfo.Top + lblInfo.Height
                .Height = Me.ClientRectangle.Height
                flexTable(1).Left = flexTable(0).Left + flexTable(0).Width
                .Width = .RowHeadersWidth + .Columns.Item(0).Width + .Columns.Item(1).Width + .Columns.Item(2).Width + 5
                .SetBounds(.Left, .Top, .Width, Me.ClientRectangle.Height)

                Me.Width = flexTable(0).Width + .Width
            Else
                .Visible = False

                Me.Width = flexTable(0).Width
            End If

            For Each col As DataGridViewColumn In .Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
            .SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        End With


        ' The title names set 1 alone, or sets 2 and 3 together.
        Me.Text = "Optim "
        If frmIndex = 1 Then
            Me.Text = Me.Text + VAR_InfoProperties(frmIndex).Name
        Else
            Me.Text = Me.Text + VAR_InfoProperties(2).Name & " and " & VAR_InfoProperties(3).Name
        End If

        ' Marks the sets shown here as on screen; FormClosed clears the same flags.
        Navigation.Table_OptimInterpol_Visible(frmIndex) = True
        If frmIndex = 2 Then
            Navigation.Table_OptimInterpol_Visible(3) = True
        End If

        ' Ensures slots 1–3 exist for the per-set format strings, keeping any formats already
        ' stored.
        ReDim Preserve TPF_Optim.OptimPoints_Initial_F(3)
        ReDim Preserve TPF_Optim.OptimPoints_Final_F(3)
        Me.Stack = New clsGEN_Stack_UndoRedo
        Navigation.Feuille_Visible(FORM_TPF_INTERPOL_OPTIM) = True

        For Each Table As DataGridView In flexTable
            With Table
                For Each col As DataGridViewColumn In .Columns
                    col.SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End With
        Next

    End Sub
    ''' <summary>
    ''' When the user closes the form while it is flagged visible, hands the edited points of each
    ''' shown set to MovePoints_Edit_To_Added.
    ''' </summary>
    Private Sub frmTPF_Interpol_Optim_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Closes triggered by the application or by the MDI parent skip the hand-over.
        If eventArgs.CloseReason = CloseReason.UserClosing And Navigation.Feuille_Visible(FORM_TPF_INTERPOL_OPTIM) Then
            MovePoints_Edit_To_Added(frmIndex)
            If frmIndex = 2 Then
                Dim i As Integer = 3
                MovePoints_Edit_To_Added(i)
            End If
        End If

        ' Cancel is written back with the value it came in with, so this handler never blocks
        ' closing.
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Stretches the grids to fill the client area below the label; pair mode splits the width in
    ''' half.
    ''' </summary>
    Private Sub frmTPF_Interpol_Optim_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Dim Edit_flextable As DataGridView 'Pour ne pas effacer les singletons Form

        ' Ignored while the application is initializing, when the grids may not be laid out yet.
        If Navigation.Flag_Initialization = True Then
            Exit Sub
        End If

        Edit_flextable = flexTable(0)
        With Edit_flextable 'flextable(0)
            If frmIndex = 1 Then
                .SetBounds(.Left, .Top, Me.ClientRectangle.Width, Me.ClientRectangle.Height - lblInfo.Height)
            Else
                ' In pair mode the first grid takes half the width, and the second grid is then
                ' placed at its right edge with the other half.
                .SetBounds(.Left, .Top, Me.ClientRectangle.Width / 2, Me.ClientRectangle.Height - lblInfo.Height)
            End If

            If frmIndex = 2 Then
                Dim Edit_Flextable2 As DataGridView 'Pour ne pas effacer les singletons Form

                Edit_Flextable2 = flexTable(1)
                With Edit_Flextable2 'flextable(1)
                    .Left = flexTable(0).Left + flexTable(0).Width
                    .SetBounds(.Left, .Top, Me.ClientRectangle.Width / 2, Me.ClientRectangle.Height - lblInfo.Height)
                End With
            End If
        End With
    End Sub
    ''' <summary>
    ''' Saves the window geometry, switches point moving off, clears the visibility flags and
    ''' releases this form's slot in TPF_Defaut.
    ''' </summary>
    Private Sub frmTPF_Interpol_Optim_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Geometry is saved only in the normal window state, so a minimized or maximized size is
        ' never restored at next load.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Table_Optim_Left", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Table_Optim_Top", CStr(Me.Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Table_Optim_Height", CStr(Me.Height))
        End If
        ' Leaves the global Indice holding this form's set before the shared cleanup runs;
        ' frmIndex is then zeroed.
        Indice = frmIndex
        MovePoints_Activation(False)
        Navigation.Table_OptimInterpol_Visible(frmIndex) = False
        If frmIndex = 2 Then
            Navigation.Table_OptimInterpol_Visible(3) = False
        End If
        Navigation.Feuille_Visible(FORM_TPF_INTERPOL_OPTIM) = False
        TPF_Defaut.frmVAR_Interpol_Optim(frmIndex) = Nothing
        frmIndex = 0
    End Sub
    ''' <summary>
    ''' The validate button commits the grids exactly as a cell edit does.
    ''' </summary>
    Private Sub cmdvalidate_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdValidate.Click
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Records which grid has focus by searching flexTable for the sender; only the two grids are
    ''' wired here, so a match is found.
    ''' </summary>
    Private Sub flextable_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _flextable_0.Enter, _flextable_1.Enter
        TableIndex = 0
        Do While TableIndex < flexTable.Length And flexTable(TableIndex).Equals(eventSender) <> True
            TableIndex += 1
        Loop
    End Sub
    ''' <summary>
    ''' Ctrl+V in a grid saves an undo record of the points the paste may overwrite, then commits
    ''' the grid.
    ''' </summary>
    Private Sub flextable_KeyUpEvent(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _flextable_1.KeyUp, _flextable_0.KeyUp
        TableIndex = 0
        Do While TableIndex < flexTable.Length And flexTable(TableIndex).Equals(sender) <> True
            TableIndex += 1
        Loop
        Dim PtsColl As Integer = 0
        If My.Computer.Keyboard.CtrlKeyDown Then
            Flag_Key_Ctrl = False
            If e.KeyCode = Keys.V Then
                ' The snapshot is read from VAR_EditPoints before Validate_Renamed copies the
                ' pasted text in, so it still holds the pre-paste values.
                Dim PasteSavePoint(3, 0) As Double, PointNumber As Integer
                With flexTable(TableIndex)
                    PointNumber = .CurrentCell.RowIndex
                    ' Covers the current row to the last row. Example: current row 2 of 5 gives
                    ' points 3–5, and the array grows to (3, 3) with column 0 left unused.
                    For Ligne As Integer = PointNumber To .RowCount - 1
                        PtsColl = PtsColl + 1
                        ReDim Preserve PasteSavePoint(3, PtsColl)
                        For Colonne As Integer = 1 To 3
                            PasteSavePoint(Colonne, PtsColl) = VAR_EditPoints(TableIndex + frmIndex).Values_SI(Colonne, Ligne + 1)
                        Next
                    Next
                End With
                With Stack
                    .Tag = "table_" & CStr(TableIndex)
                    ' Stack_ReadWrite later matches these points by their id in column 3 and swaps
                    ' them back into the table named by the tag.
                    .VarStack = PasteSavePoint.Clone()
                    .Write_Record()
                End With
                Validate_Renamed()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps TableIndex on the grid whose cell was just left, using the same search as the Enter
    ''' handler.
    ''' </summary>
    Private Sub flextable_leaveCell(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _flextable_0.CellLeave, _flextable_1.CellLeave
        TableIndex = 0
        Do While TableIndex < flexTable.Length And flexTable(TableIndex).Equals(eventSender) <> True
            TableIndex += 1
        Loop
    End Sub
    ''' <summary>
    ''' On a right-click, publishes the clicked set in Indice and shows the number-format menu at
    ''' the cursor.
    ''' </summary>
    Private Sub flextable_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _flextable_0.MouseUp, _flextable_1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim TableIndex As Short
            TableIndex = 0
            Do While TableIndex < flexTable.Length And flexTable(TableIndex).Equals(sender) <> True
                TableIndex = TableIndex + 1
            Loop
            ' Grid 0 gives frmIndex and grid 1 gives frmIndex + 1; for a pair that is 2 or 3.
            Indice = TableIndex + frmIndex
            ' Interpolation types relabel the Y item as the initial-values format.
            Select Case VAR_InfoProperties(frmIndex).Analytical_Type
                Case "Akima Interpolation", "Splines Interpolation", "Hermite Interpolation"
                    frmGEN_MenuPopup.mnuFormatYFinal.Visible = True
                    frmGEN_MenuPopup.mnuFormatY.Text = "Initial values format"
            End Select
            ' The three menu items from frmGEN_MenuPopup are added to this form's menu each time
            ' the menu opens.
            popUp.Items.Clear()
            Dim item As ToolStripMenuItem
            item = New ToolStripMenuItem()
            With frmGEN_MenuPopup
                .mnuFormatX.Visible = True
                item = .mnuFormatX
                popUp.Items.Add(item)
                .mnuFormatY.Visible = True
                item = .mnuFormatY
                popUp.Items.Add(item)
                .mnuFormatYFinal.Visible = True
                item = .mnuFormatYFinal
                popUp.Items.Add(item)
            End With
            popUp.Show(sender, e.Location.X, e.Location.Y)
        End If
    End Sub
    ''' <summary>
    ''' Flags with a negative id each edit point whose optimized value differs visibly from its
    ''' initial value.
    ''' </summary>
    Sub Actualise_Accept(ByRef Index As Integer)
        Dim NbPoints As Integer
        Dim val_y As Double
        Dim TableY_Accept(2) As String

        With VAR_EditPoints(Index)
            ' Returns at once when the set has no edit points or no optimization points.
            If .NbPoints = 0 Then Exit Sub

            NbPoints = 1
            If VAR_OptimPoints(Index).NbPoints = 0 Then Exit Sub
            ' A merge walk: the optimization points are in ascending row order, so one pointer
            ' advances whenever its row id equals the edit point number c.
            For c As Integer = 1 To .NbPoints
                If NbPoints <= VAR_OptimPoints(Index).NbPoints Then
                    If VAR_OptimPoints(Index).Values_SI(3, NbPoints) = c Then
                        val_y = TPF_Optim.OptimPoints_Initial_SI(Index, NbPoints) / VAR_DataPoints(Index).UnitYFactor
                        TableY_Accept(1) = Format(val_y, VAR_DataPoints(Index).Format_Y)
                        val_y = TPF_Optim.OptimPoints_Final_SI(Index, NbPoints) / VAR_DataPoints(Index).UnitYFactor
                        TableY_Accept(2) = Format(val_y, VAR_DataPoints(Index).Format_Y)
                        ' Compares the values as formatted text, so changes below display
                        ' precision do not count. With "0.000", 0.1234 and 0.1236 both show
                        ' "0.123" and stay unflagged.
                        If TableY_Accept(1) <> TableY_Accept(2) Then
                            ' Negating the absolute value keeps the id recoverable and makes the
                            ' flag idempotent.
                            .Values_SI(3, c) = -Math.Abs(.Values_SI(3, c))
                        End If
                        NbPoints = NbPoints + 1
                    End If
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Writes the column and row headers; it fills no cells.
    ''' </summary>
    Private Sub Actualise_Empty_Table()
        Dim PtsNb As Integer
        Dim TableY(3) As String

        ' Picks the relative-permeability label for each grid from the fluid names; an unmatched
        ' name leaves the label empty.
        Select Case RefFluid.Name
            Case "ref", "gas" : TableY(0) = "Kr"
            Case "water" : TableY(0) = "Krw"
            Case "oil" : TableY(0) = "Kro"
        End Select
        Select Case NonRefFluid.Name
            Case "nonref", "water" : TableY(1) = "Knr"
            Case "gas" : TableY(1) = "Krg"
            Case "oil" : TableY(1) = "Kro"
        End Select

        ' Visits one grid when frmIndex is 1 and two when it is 2, so frmIndex must be restored
        ' from 3 before this runs.
        For flextable_index = 0 To frmIndex - 1
            With flexTable(flextable_index)
                .Refresh()

                .Columns(0).HeaderCell.Value = "S"
                If frmIndex = 1 Then
                    .Columns(1).HeaderCell.Value = "Pc Init"
                    .Columns(2).HeaderCell.Value = "Pc Final"
                Else
                    If frmIndex = 2 Then
                        .Columns(1).HeaderCell.Value = TableY(flextable_index) & " Init"
                        .Columns(2).HeaderCell.Value = TableY(flextable_index) & " Final"
                    End If
                End If
                ' Numbers the row headers from 1, matching the 1-based point numbers in Values_SI.
                For PtsNb = 0 To .RowCount - 1
                    .Rows(PtsNb).HeaderCell.Value = (PtsNb + 1).ToString
                Next
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            End With
        Next
    End Sub
    ''' <summary>
    ''' Asks for a number format for one column of a set and stores it: 1 is X, 2 is Y, and 3 is the
    ''' final-value format.
    ''' </summary>
    Sub Actualise_Format_Colonne(ByRef Local_Indice As Integer, Optional ByRef local_frmIndex As Integer = 0)
        On Error Resume Next
        Navigation.Modif = True
        ' Replaces the form's frmIndex with the caller's set; set 3 is mapped back to 2 after
        ' storing, so the redraw starts from the pair's first set.
        frmIndex = local_frmIndex
        Dim Format As String

        With VAR_DataPoints(frmIndex)
            Select Case Local_Indice
                Case 1 : Format = .Format_X
                Case 2 : Format = .Format_Y
                Case 3 : Format = TPF_Optim.OptimPoints_Final_F(frmIndex)
            End Select
            Dim InputTitle As String = "format for numbers?"
            Dim message As String = " ex: 0.000 or 0.00E+00"
            Dim Input_Format As String = InputBox(message, InputTitle, Format)
            ' Cancelling the input box, or leaving it empty, keeps the current format.
            If Input_Format = "" Then Input_Format = Format
            Select Case Local_Indice
                Case 1 : .Format_X = Input_Format
                Case 2 : .Format_Y = Input_Format
                Case 3 : TPF_Optim.OptimPoints_Final_F(frmIndex) = Input_Format
            End Select
            Navigation.Flag_ModifyData = True
            If frmIndex = 3 Then
                frmIndex = 2
            End If

            ' Flag_ModifyData is raised only for the duration of the redraw.
            Actualise_Frames()
            Navigation.Flag_ModifyData = False

        End With
    End Sub
    ''' <summary>
    ''' Same prompt as Actualise_Format_Colonne, but the column is taken from the current selection
    ''' in the focused grid.
    ''' </summary>
    Sub Actualise_Format_Grid()
        On Error Resume Next
        Navigation.Modif = True
        Dim Format As String
        Dim LastColumn, FirstColumn, LastLine, FirstLine, RowCount, ColCount As Integer

        With flexTable(TableIndex)
            RowCount = .RowCount
            ColCount = .ColumnCount
            LastColumn = .SelectedCells(.SelectedCells.Count - 1).ColumnIndex
            FirstColumn = .SelectedCells(0).ColumnIndex
            LastLine = .SelectedCells(.SelectedCells.Count - 1).RowIndex
            FirstLine = .SelectedCells(0).RowIndex
        End With

        ' A closed form has frmIndex 0, and no set can be addressed.
        If frmIndex = 0 Then Exit Sub

        ' Grid 0 maps to set frmIndex and grid 1 maps to set frmIndex + 1, i.e. 3 in pair mode.
        With VAR_DataPoints(TableIndex + frmIndex)
            Select Case FirstColumn + 1
                Case 1 : Format = .Format_X
                Case 2 : Format = .Format_Y
                Case 3 : Format = TPF_Optim.OptimPoints_Final_F(TableIndex + frmIndex)
            End Select
            Dim InputTitle As String = "format for numbers?"
            Dim message As String = " ex: 0.000 or 0.00E+00"
            Dim Input_Format As String = InputBox(message, InputTitle, Format)
            If Input_Format = "" Then Input_Format = Format
            Select Case FirstColumn + 1
                Case 1 : .Format_X = Input_Format
                Case 2 : .Format_Y = Input_Format
                Case 3 : TPF_Optim.OptimPoints_Final_F(TableIndex + frmIndex) = Input_Format
            End Select

            Navigation.Flag_ModifyData = True
            Actualise_Frames()
            Navigation.Flag_ModifyData = False

        End With
    End Sub
    ''' <summary>
    ''' Refills the grids from VAR_EditPoints, VAR_OptimPoints and TPF_Optim, first for set frmIndex
    ''' and then, in pair mode, for set 3 in the second grid.
    ''' </summary>
    Sub Actualise_Frames()
        On Error Resume Next

        Navigation.Flag_ActualiseFrames = True

        ' With no optimization points, Values_SI gets a minimal size so the row-id lookups below
        ' stay in range.
        If VAR_OptimPoints(frmIndex).NbPoints = 0 Then _
            ReDim VAR_OptimPoints(frmIndex).Values_SI(3, 1)

        ' Rescales the edit points to the current saturation limits before they are displayed.
        Actualise_InterpolOptim_EditPoints()
        ' After an undo or redo swap, the optimization selection is dropped, so every row shows
        ' its edited value in both columns.
        If Navigation.Flag_Move_Pts Then
            VAR_OptimPoints(frmIndex).NbPoints = 0
            If (frmIndex = 2) Then
                VAR_OptimPoints(3).NbPoints = 0
            End If
        End If
        Dim OBJ As Double
        Dim NormalPts, OptimPts, TableIndex As Integer
        Dim Condition As Boolean
        TableIndex = 0

        ' Runs once for set 1. For a pair it runs for set 2 in grid 0, then switches frmIndex to 3
        ' and fills grid 1; restoring frmIndex afterwards is mandatory.
        While (True)
            With VAR_EditPoints(frmIndex)
                ' A set with no final format yet reuses its Y format.
                If TPF_Optim.OptimPoints_Final_F(frmIndex) = "" Then TPF_Optim.OptimPoints_Final_F(frmIndex) = VAR_DataPoints(frmIndex).Format_Y
                If .NbPoints = 0 Then
                    Exit While
                End If

                ' One grid row per edit point; rows are zero-based while points are one-based.
                flexTable(TableIndex).RowCount = .NbPoints
                OptimPts = 1

                For NormalPts = 1 To .NbPoints
                    OBJ = .Values_SI(1, NormalPts) / VAR_DataPoints(frmIndex).UnitXFactor
                    flexTable(TableIndex)(0, NormalPts - 1).Value = Format(OBJ, VAR_DataPoints(frmIndex).Format_X)
                    ' The range test comes first, and the row-id test replaces it only when
                    ' OptimPts is in range, so a past-the-end index is never read.
                    Condition = (OptimPts <= VAR_OptimPoints(frmIndex).NbPoints)
                    If Not OptimPts > VAR_OptimPoints(frmIndex).NbPoints Then Condition = (VAR_OptimPoints(frmIndex).Values_SI(3, OptimPts) = NormalPts)

                    ' Merge walk. Example: 5 points with optimization rows {2, 4} show
                    ' initial/final pairs k=1 and k=2 on rows 2 and 4, and the plain edited y on
                    ' rows 1, 3 and 5.
                    If Condition Then
                        OBJ = TPF_Optim.OptimPoints_Initial_SI(frmIndex, OptimPts) / VAR_DataPoints(frmIndex).UnitYFactor
                        flexTable(TableIndex)(1, NormalPts - 1).Value = Format(OBJ, VAR_DataPoints(frmIndex).Format_Y)
                        OBJ = TPF_Optim.OptimPoints_Final_SI(frmIndex, OptimPts) / VAR_DataPoints(frmIndex).UnitYFactor
                        flexTable(TableIndex)(2, NormalPts - 1).Value = Format(OBJ, TPF_Optim.OptimPoints_Final_F(frmIndex))
                        OptimPts = OptimPts + 1
                    Else
                        ' Rows not selected for optimization show the same edited value as both
                        ' initial and final.
                        OBJ = .Values_SI(2, NormalPts) / VAR_DataPoints(frmIndex).UnitYFactor
                        flexTable(TableIndex)(1, NormalPts - 1).Value = Format(OBJ, VAR_DataPoints(frmIndex).Format_Y)
                        OBJ = .Values_SI(2, NormalPts) / VAR_DataPoints(frmIndex).UnitYFactor
                        flexTable(TableIndex)(2, NormalPts - 1).Value = Format(OBJ, TPF_Optim.OptimPoints_Final_F(frmIndex))
                    End If
                    flexTable(TableIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                Next

                ' The end saturations and the computed final column are locked against editing.
                With flexTable(TableIndex)
                    .Item(0, 0).ReadOnly = True
                    .Item(0, 0).Style.BackColor = Color_Read_Only
                    .Item(0, .RowCount - 1).ReadOnly = True
                    .Item(0, .RowCount - 1).Style.BackColor = Color_Read_Only
                    .Columns(2).ReadOnly = True
                    .Columns(2).DefaultCellStyle.BackColor = Color_Read_Only
                End With

                If frmIndex = 2 Then
                    SaveFrmIndex = frmIndex
                    frmIndex = 3
                    TableIndex = 1
                Else
                    Exit While
                End If
            End With
        End While

        ' Also restores frmIndex when the loop left early on an empty set 3.
        If frmIndex = 3 Then frmIndex = SaveFrmIndex

        Actualise_Empty_Table()

        Navigation.Flag_ActualiseFrames = False

    End Sub
    ''' <summary>
    ''' Maps the edit point x values linearly onto the current [SatMin, SatMax] whenever the stored
    ''' x range differs, then redraws the XY graph if it is open.
    ''' </summary>
    Private Sub Actualise_InterpolOptim_EditPoints()
        Dim LimiteFlag As Boolean
        Dim Integer_Value As Integer
        Dim SatMax_ValueSI, SatMin_ValueSI, Var_Sat_Lim, Factor As Double

        LimiteFlag = False
        SatMin_ValueSI = TwoPhaseFlow.SatMin_SI
        SatMax_ValueSI = TwoPhaseFlow.SatMax_SI
        ' Target span. Example: stored range 0.1–0.9 mapped to 0.2–0.8 sends x=0.5 to 0.2 +
        ' 0.6/0.8×0.4 = 0.5, and the ends land on 0.2 and 0.8.
        Var_Sat_Lim = SatMax_ValueSI - SatMin_ValueSI

        ' Compares the set's lower and upper x with the limits; Values_SI column 1 is x.
        If VAR_EditPoints(frmIndex).LowerX_Values_SI <> SatMin_ValueSI Or VAR_EditPoints(frmIndex).LargerX_Values_SI <> SatMax_ValueSI Then
            With VAR_EditPoints(frmIndex)
                Factor = .LargerX_Values_SI - .LowerX_Values_SI
                For Integer_Value = 1 To .NbPoints
                    .Values_SI(1, Integer_Value) = SatMin_ValueSI + Var_Sat_Lim / Factor * (.Values_SI(1, Integer_Value) - .LowerX_Values_SI)
                Next
                .LowerX_Values_SI = SatMin_ValueSI
                .LargerX_Values_SI = SatMax_ValueSI
                VAR_InfoProperties(frmIndex).LowerX_Values_SI = SatMin_ValueSI
                VAR_InfoProperties(frmIndex).LargerX_Values_SI = SatMax_ValueSI
                LimiteFlag = True
            End With
        End If

        ' In pair mode, set 3 is checked and rescaled the same way.
        If frmIndex = 2 Then
            If VAR_EditPoints(3).LowerX_Values_SI <> SatMin_ValueSI Or VAR_EditPoints(3).LargerX_Values_SI <> SatMax_ValueSI Then
                With VAR_EditPoints(3)
                    Factor = .LargerX_Values_SI - .LowerX_Values_SI
                    For Integer_Value = 1 To .NbPoints
                        .Values_SI(1, Integer_Value) = SatMin_ValueSI + Var_Sat_Lim / Factor * (.Values_SI(1, Integer_Value) - .LowerX_Values_SI)
                    Next
                    .LowerX_Values_SI = SatMin_ValueSI
                    .LargerX_Values_SI = SatMax_ValueSI
                    VAR_InfoProperties(3).LowerX_Values_SI = SatMin_ValueSI
                    VAR_InfoProperties(3).LargerX_Values_SI = SatMax_ValueSI
                    LimiteFlag = True
                End With
            End If
        End If
        ' Indice is borrowed to name the graph (1 for a single set, 4 for a pair) and then
        ' restored.
        If LimiteFlag = True Then
            Dim Indice_old As Integer = Indice
            If frmIndex = 1 Then
                Indice = 1
            Else
                Indice = 4
            End If
            If VAR_DisplayGraph_XY(Indice).Visible Then
                TPF_Lance_Graph_XY()
            End If
            Indice = Indice_old
        End If

    End Sub
    ''' <summary>
    ''' Marks with a negative id each point whose saturation or y text differs from the text saved
    ''' before a paste.
    ''' </summary>
    Private Sub Actualise_Paste_Table()
        Dim Point As Integer
        Dim TableIndex As Integer
        Dim Flag_SameNbPoints As Boolean

        TableIndex = frmIndex + PasteIndex
        ' Runs only when the point count equals RowCount − 1; otherwise only PasteFlag is reset.
        Flag_SameNbPoints = (VAR_EditPoints(TableIndex).NbPoints = (flexTable(PasteIndex).RowCount - 1))
        If Flag_SameNbPoints Then
            With flexTable(PasteIndex)
                For Point = 1 To .RowCount - 1
                    ' PasteSaveTextMatrix rows are 1-based; column 1 holds saturation text and
                    ' column 2 holds y text.
                    If PasteSaveTextMatrix(Point, 1) <> flexTable(PasteIndex)(0, Point - 1).Value Or PasteSaveTextMatrix(Point, 2) <> flexTable(PasteIndex)(1, Point - 1).Value Then
                        VAR_EditPoints(TableIndex).Values_SI(3, Point) = -Math.Abs(VAR_EditPoints(TableIndex).Values_SI(3, Point))
                    End If
                Next
            End With
        End If
        PasteFlag = False
    End Sub
    ''' <summary>
    ''' Sets lower and upper optimizer bounds for each optimization point from the Init values of
    ''' its neighbouring rows.
    ''' </summary>
    Private Sub Interpol_Optim_Bounds()
        Dim i, j, t, TableIndex, firstIndex, index_Min, index_Max As Integer
        Dim Val(1) As Double
        firstIndex = frmIndex
        If frmIndex = 1 Then
            index_Max = firstIndex
        Else
            index_Max = firstIndex + 1
        End If
        For i = firstIndex To index_Max
            ' Grid 0 serves sets 1 and 2 and grid 1 serves set 3; point t of a set is stored at
            ' slot index_Min + t of the customized bound arrays.
            Select Case i
                Case 1 : TableIndex = 0 : index_Min = 36
                Case 2 : TableIndex = 0 : index_Min = 12
                Case Else : TableIndex = 1 : index_Min = 22
            End Select
            With VAR_OptimPoints(i)
                If .NbPoints >= 1 Then
                    For t = 1 To .NbPoints
                        j = .Values_SI(3, t)
                        ' j is the 1-based row of the point; the first row and the last row each
                        ' lack one neighbour.
                        Select Case j
                            Case 1
                                ' CDbl(True) is −1, so this constant is 1.0E+30 for set 1, 2 for
                                ' set 3 and 0 for set 2.
                                Val(0) = -CDbl(i = 1) * 1.0E+30 - 2 * CDbl(i = 3)
                                ' Grid row j (zero-based) is the next point and grid row j − 2 is
                                ' the previous point; both are read from formatted text, so they
                                ' carry Format_Y precision.
                                Val(1) = flexTable(TableIndex)(1, j).Value
                            Case flexTable(TableIndex).RowCount
                                Val(0) = flexTable(TableIndex)(1, j - 2).Value
                                ' For the last row this constant is 1.0E+30 for set 1, 2 for set 2
                                ' and 0 for set 3.
                                Val(1) = -CDbl(i = 1) * 1.0E+30 - 2 * CDbl(i = 2)
                            Case Else
                                Val(0) = flexTable(TableIndex)(1, j - 2).Value
                                Val(1) = flexTable(TableIndex)(1, j).Value
                        End Select
                        ' The constants are scaled to SI units along with the neighbour values.
                        Val(0) = Val(0) * VAR_DataPoints(i).UnitYFactor
                        Val(1) = Val(1) * VAR_DataPoints(i).UnitYFactor
                        ' (−1)^i is 1 for set 2, giving Low = Val(0) and Up = Val(1); sets 1 and 3
                        ' get the swap, Low = Val(1) and Up = Val(0). Example: set 3 with
                        ' neighbours 0.5 above and 0.1 below gets Low 0.1 and Up 0.5.
                        TPF_Optim.Low_Customized(index_Min + t) = (1 + (-1) ^ i) * Val(0) / 2 - (-1 + (-1) ^ i) * Val(1) / 2
                        TPF_Optim.Up_Customized(index_Min + t) = (1 + (-1) ^ i) * Val(1) / 2 - (-1 + (-1) ^ i) * Val(0) / 2
                    Next
                End If
            End With
        Next
    End Sub
    ''' <summary>
    ''' Fits each grid's width to its columns and sets the form width to their sum plus a margin.
    ''' </summary>
    Private Sub Taille_Table_Form()
        Dim largeur As Short
        Dim Edit_flextable, flex_table As DataGridView 'Pour ne pas effacer les singletons Form

        Edit_flextable = flexTable(0)
        With Edit_flextable
            ' When the rows need more height than the grid has, it is widened by 20 rather than 5,
            ' leaving room for the vertical scrollbar.
            If .Height < .RowCount * .Rows(0).Height Then
                .Width = .RowHeadersWidth + .Columns.Item(0).Width + .Columns.Item(1).Width + .Columns.Item(2).Width + 20
            Else
                .Width = .RowHeadersWidth + .Columns.Item(0).Width + .Columns.Item(1).Width + .Columns.Item(2).Width + 5
            End If
            .SetBounds(.Left, .Top, .Width, Me.ClientRectangle.Height)
            largeur = flexTable(0).Width + 6
        End With

        If frmIndex = 2 Then
            flex_table = flexTable(1)
            With flex_table
                flexTable(1).Left = flexTable(0).Left + flexTable(0).Width
                If .Height < .RowCount * .Rows(0).Height Then
                    .Width = .RowHeadersWidth + .Columns.Item(0).Width + .Columns.Item(1).Width + .Columns.Item(2).Width + 20
                Else
                    .Width = .RowHeadersWidth + .Columns.Item(0).Width + .Columns.Item(1).Width + .Columns.Item(2).Width + 5
                End If
                .SetBounds(.Left, .Top, .Width, Me.ClientRectangle.Height)
                largeur = largeur + flexTable(1).Width
            End With
        End If
        Me.Width = largeur
    End Sub
    ''' <summary>
    ''' "Write" pushes the current points of the focused grid's set; "Read" swaps a stored record
    ''' with the live points, refits, and moves the stack pointer.
    ''' </summary>
    Sub Stack_ReadWrite(ByRef Action As String, Optional ByRef KeyAscii As Short = 0)
        On Error GoTo EndWith1
        Dim Save_Indice As Integer = Indice
        Dim i As Short
        Dim Size, Min As Integer
        Dim Tbl() As String
        Dim Var_Save(,) As Double
        With Stack
            Select Case Action
                Case "Write"
                    ' Stores a copy of the whole Values_SI array, so later edits cannot change the
                    ' record.
                    .VarStack = VAR_EditPoints(TableIndex + frmIndex).Values_SI.Clone()
                    .Tag = "table_" & CStr(TableIndex)
                    .Write_Record()
                Case "Read"
                    ' Code 25 moves the pointer forward first and backs out if that slot is empty.
                    ' Code 26 applies the record at the current position, then moves back. Any
                    ' other code, or an untagged record, only restores Indice.
                    Select Case KeyAscii
                        Case 25
                            If .Istack < .Nstack Then
                                .Istack = .Istack + 1
                                If IsNothing(.VarStack) Then
                                    .Istack = .Istack - 1
                                    GoTo EndWithA
                                End If
                            Else
                                GoTo EndWithA
                            End If
                        Case 26
                            If .Istack = 0 Then
                                GoTo EndWithA
                            End If
                        Case Else : GoTo EndWithA
                    End Select
                    ReDim Tbl(0)
                    ' "table_N" selects grid N and set frmIndex + N; "Graph_N" selects set N
                    ' directly.
                    If .Tag <> Nothing Then Tbl = Split(.Tag, "_")
                    Select Case Tbl(0)
                        Case "Graph"
                            Indice = Tbl(1)
                        Case "table"
                            TableIndex = Tbl(1)
                            Indice = frmIndex + TableIndex
                        Case Else
                            GoTo EndWithA
                    End Select
                    ' Record points are 1-based, so the point count is the second dimension's
                    ' length minus one.
                    Size = .VarStack.GetLength(1) - 1
                    ReDim Var_Save(3, Size)
                    Min = 1
                    ' Swaps each live point whose absolute id equals the record's next id; the
                    ' record's points must follow the same ascending id order as the edit points.
                    For i = 1 To VAR_EditPoints(Indice).NbPoints
                        ' Ids are compared by absolute value because a negative sign only marks a
                        ' modified point.
                        If Math.Abs(VAR_EditPoints(Indice).Values_SI(3, i)) = Math.Abs(.VarStack(3, Min)) Then
                            Var_Save(1, Min) = VAR_EditPoints(Indice).Values_SI(1, i)
                            Var_Save(2, Min) = VAR_EditPoints(Indice).Values_SI(2, i)
                            Var_Save(3, Min) = VAR_EditPoints(Indice).Values_SI(3, i)
                            VAR_EditPoints(Indice).Values_SI(1, i) = .VarStack(1, Min)
                            VAR_EditPoints(Indice).Values_SI(2, i) = .VarStack(2, Min)
                            VAR_EditPoints(Indice).Values_SI(3, i) = .VarStack(3, Min)
                            If Min = Size Then
                                Exit For
                            Else
                                Min = Min + 1
                            End If
                        End If
                    Next
                    ' The record is replaced by the values it just overwrote, so applying it again
                    ' swaps them back; one record serves both undo and redo.
                    .VarStack = Var_Save.Clone
                    .Replace_Record()
                    ' Flag_Move_Pts makes the refit and the redraw treat every row as unselected;
                    ' it is cleared once Select_Moteur returns.
                    Navigation.Flag_Move_Pts = True
                    Navigation.Fit_Asked = True
                    Select_Moteur()
                    Navigation.Flag_Move_Pts = False
                    Select Case KeyAscii
                        Case 25 '"Ctrl Z"
                        Case 26 '"ctrl Y"
                            .Istack = .Istack - 1
                    End Select
                Case Else
            End Select
        End With
EndWithA:
        Indice = Save_Indice
        Exit Sub
EndWith1:
    End Sub
    ''' <summary>
    ''' Takes the set's lower and upper x/y from its first and last points, so the points must be in
    ''' ascending x order.
    ''' </summary>
    Private Sub TPF_Interp_Optim_ActuEditProperties(ByRef Local_Indice As Integer)
        With VAR_EditPoints(Local_Indice)
            .LowerX_Values_SI = .Values_SI(1, 1)
            .LowerY_Values_SI = .Values_SI(2, 1)
            .LargerX_Values_SI = .Values_SI(1, .NbPoints)
            .LargerY_Values_SI = .Values_SI(2, .NbPoints)
            VAR_InfoProperties(Local_Indice).LowerX_Values_SI = .LowerX_Values_SI
            VAR_InfoProperties(Local_Indice).LargerX_Values_SI = .LargerX_Values_SI
        End With
    End Sub
    ''' <summary>
    ''' Commits the grids: rejects duplicate saturations, stores the edited points and refits,
    ''' rebuilds the optimization selection, prepares optimizer bounds and memory, then redraws the
    ''' grids and graph.
    ''' </summary>
    Sub Validate_Renamed()
        On Error Resume Next
        Dim i, Aug, n, Fin_col, debut_col, Fin_lig, debut_lig, Max_NbOptimPoints, Old_Indice As Integer
        Dim Fit_calculation_Asked As Boolean

        Old_Indice = Indice
        With flexTable(TableIndex)
            Fin_col = .SelectedCells(.SelectedCells.Count - 1).ColumnIndex
            debut_col = .SelectedCells(0).ColumnIndex
            Fin_lig = .SelectedCells(.SelectedCells.Count - 1).RowIndex
            debut_lig = .SelectedCells(0).RowIndex
        End With

        n = flexTable(0).RowCount
        If frmIndex = 2 Then
            If flexTable(1).RowCount > flexTable(0).RowCount Then n = flexTable(1).RowCount
        End If

        Fit_calculation_Asked = True

        ' Equal saturations in adjacent rows abort the commit, set Flag_OptimStop, and change no
        ' data.
        i = 0
        Do
            With flexTable(i)
                For Line = 0 To .RowCount - 1
                    If Line > 0 Then
                        If CDbl(.Item(0, Line).Value) = CDbl(.Item(0, Line - 1).Value) Then
                            MsgBox("Error: Two points have the same saturation value." & vbCrLf &
                                               Space(12) & "Check values in the table.")
                            Navigation.Flag_OptimStop = True
                            GoTo invalidcell
                        End If
                    End If
                Next
            End With
            If frmIndex = 2 And i = 0 Then
                i = 1
            Else
                Exit Do
            End If
        Loop

        ' Copies grid text back to SI values: grid 0 into set frmIndex and, for a pair, grid 1
        ' into set 3.
        i = 0
        Do
            With VAR_EditPoints(frmIndex)
                If .NbPoints = 0 Then GoTo invalidcell
                For Aug = 1 To flexTable(i).RowCount
                    ' Display values times the unit factor give SI. Only as many points as the
                    ' grid has rows are written, relying on RowCount having been set from
                    ' NbPoints.
                    .Values_SI(1, Aug) = CDbl(flexTable(i)(0, Aug - 1).Value) * VAR_DataPoints(frmIndex).UnitXFactor
                    .Values_SI(2, Aug) = CDbl(flexTable(i)(1, Aug - 1).Value) * VAR_DataPoints(frmIndex).UnitYFactor
                    Indice = frmIndex
                    ' Only the last edited row of the matching grid is flagged. Because
                    ' Modified_row(1) is reset past the last row after each commit, a commit with
                    ' no fresh cell edit flags nothing.
                    If Modified_row(2) = i Then
                        If Aug = Modified_row(1) + 1 Then
                            If .Values_SI(3, Aug) > 0 Then
                                .Values_SI(3, Aug) = -.Values_SI(3, Aug)
                                ' Editing the first or last row also fixes that end as an explicit
                                ' "value" bound taken from the edited point.
                                If Modified_row(1) = 0 Then
                                    .LowerX_Type = "value"
                                    .LowerY_Type = "value"
                                    .LowerX_Values_SI = .Values_SI(1, Aug)
                                    .LowerY_Values_SI = .Values_SI(2, Aug)
                                Else
                                    If Modified_row(1) = flexTable(i).RowCount - 1 Then
                                        .LargerX_Type = "value"
                                        .LargerY_Type = "value"
                                        .LargerX_Values_SI = .Values_SI(1, Aug)
                                        .LargerY_Values_SI = .Values_SI(2, Aug)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
                ' Bounds are re-derived from the end points, then GEN_CalculFit_Fit refits the
                ' set.
                TPF_Interp_Optim_ActuEditProperties(frmIndex)
                If Fit_calculation_Asked Then GEN_CalculFit_Fit()
            End With
            If frmIndex = 2 Then
                SaveFrmIndex = frmIndex
                frmIndex = 3
                i = 1
            Else
                Exit Do
            End If
        Loop
        If frmIndex = 3 Then
            frmIndex = SaveFrmIndex
        End If

        ' A row joins the optimization set only when all three of its cells are selected, which a
        ' row-header click produces; column selections add nothing.
        i = 0
        Do
            With VAR_OptimPoints(frmIndex)
                .NbPoints = 0
                For Aug = 1 To flexTable(i).RowCount
                    If flexTable(i)(0, Aug - 1).Selected And flexTable(i)(1, Aug - 1).Selected And flexTable(i)(2, Aug - 1).Selected Then
                        .NbPoints = .NbPoints + 1
                        ReDim Preserve .Values_SI(3, .NbPoints)
                        .Values_SI(1, .NbPoints) = CDbl(flexTable(i)(0, Aug - 1).Value) * VAR_DataPoints(frmIndex).UnitXFactor
                        .Values_SI(2, .NbPoints) = CDbl(flexTable(i)(1, Aug - 1).Value) * VAR_DataPoints(frmIndex).UnitYFactor
                        ' Column 3 stores the 1-based grid row, and rows are scanned top-down, so
                        ' the ids are ascending as the merge walks require.
                        .Values_SI(3, .NbPoints) = Aug
                        ' Selecting more than 10 rows in a set aborts to the end and skips the
                        ' bounds and redraw steps.
                        If .NbPoints > 10 Then
                            GoTo invalidcell
                        End If
                    End If
                Next
            End With
            If frmIndex = 2 Then
                SaveFrmIndex = frmIndex
                frmIndex = 3
                i = 1
            Else
                Exit Do
            End If
        Loop
        If frmIndex = 3 Then
            frmIndex = SaveFrmIndex
        End If

        ' The optimizer arrays are indexed (set 1–3, point number).
        Dim total_Num_OptimPoints As Integer
        total_Num_OptimPoints = VAR_OptimPoints(1).NbPoints + VAR_OptimPoints(2).NbPoints + VAR_OptimPoints(3).NbPoints
        If total_Num_OptimPoints = 0 Then
            NbPts_Optim = 0
        Else
            ' Max_NbOptimPoints is the largest count among sets 1–3. Example: set 2 has 4 points and
            ' set 3 has 6, so the total is 10 and the arrays become (3, 6).
            Max_NbOptimPoints = VAR_OptimPoints(1).NbPoints
            If VAR_OptimPoints(2).NbPoints > Max_NbOptimPoints Then Max_NbOptimPoints = VAR_OptimPoints(2).NbPoints
            If VAR_OptimPoints(3).NbPoints > Max_NbOptimPoints Then Max_NbOptimPoints = VAR_OptimPoints(3).NbPoints
            If Max_NbOptimPoints = 0 Then
                NbPts_Optim = 0
            Else
                ' The arrays are resized only when the total changes or either array is too short;
                ' Preserve keeps existing values, since only the last dimension changes.
                If total_Num_OptimPoints <> NbPts_Optim OrElse UBound(TPF_Optim.OptimPoints_Initial_SI, 2) < Max_NbOptimPoints OrElse UBound(TPF_Optim.OptimPoints_Final_SI, 2) < Max_NbOptimPoints Then
                    NbPts_Optim = total_Num_OptimPoints
                    ReDim Preserve TPF_Optim.OptimPoints_Initial_SI(3, Max_NbOptimPoints)
                    ReDim Preserve TPF_Optim.OptimPoints_Final_SI(3, Max_NbOptimPoints)
                    TPF_Optim.OptimPoints_Initial_F(frmIndex) = VAR_DataPoints(frmIndex).Format_Y
                    If frmIndex = 2 Then
                        ReDim Preserve TPF_Optim.OptimPoints_Initial_SI(3, Max_NbOptimPoints)
                        ReDim Preserve TPF_Optim.OptimPoints_Final_SI(3, Max_NbOptimPoints)
                        TPF_Optim.OptimPoints_Initial_F(3) = VAR_DataPoints(3).Format_Y
                    End If
                End If

                ' Initial optimizer values are the selected rows' y in SI, stored per set.
                With TPF_Optim
                    If VAR_OptimPoints(1).NbPoints <> 0 Then
                        For Aug = 1 To VAR_OptimPoints(1).NbPoints
                            .OptimPoints_Initial_SI(1, Aug) = VAR_OptimPoints(1).Values_SI(2, Aug)
                        Next
                    End If
                    If VAR_OptimPoints(2).NbPoints <> 0 Then
                        For Aug = 1 To VAR_OptimPoints(2).NbPoints
                            .OptimPoints_Initial_SI(2, Aug) = VAR_OptimPoints(2).Values_SI(2, Aug)
                        Next
                    End If
                    If VAR_OptimPoints(3).NbPoints <> 0 Then
                        For Aug = 1 To VAR_OptimPoints(3).NbPoints
                            .OptimPoints_Initial_SI(3, Aug) = VAR_OptimPoints(3).Values_SI(2, Aug)
                        Next
                    End If
                    ' Bounds come first, then initial values go to memory slot 2 and simulated
                    ' values to slot 3, before the memory is moved to the final values.
                    Interpol_Optim_Bounds()
                    .Memory_Index = 2
                    TPF_Optimisation.Initial_To_Memory()
                    .Memory_Index = 3
                    TPF_Optimisation.Simul_to_Memory()
                    TPF_Optimisation.Memory_to_Final()
                End With
            End If
        End If
        With TPF_Optim
            ' Flags pasted points only while a paste is pending.
            If PasteFlag Then
                Actualise_Paste_Table()
            End If
            ' Sets the sentinel one past the longest grid so no row matches it until the next cell
            ' edit.
            Modified_row(1) = flexTable(0).RowCount + 1
            If frmIndex = 2 Then
                If flexTable(1).RowCount + 1 > Modified_row(1) Then Modified_row(1) = flexTable(1).RowCount + 1
            End If
            Actualise_Frames()
            ' Graph index 1 belongs to the single set and 4 to the pair.
            Select Case frmIndex
                Case 1 : Indice = 1
                Case 2, 3 : Indice = 4
            End Select
            If VAR_DisplayGraph_XY(Indice).Visible Then
                TPF_Lance_Graph_XY()
            End If
        End With
' Every early exit lands here, so frmIndex must be restored from 3 and Indice put back.
invalidcell:
        With flexTable(TableIndex)
            Fin_col = .SelectedCells(.SelectedCells.Count - 1).ColumnIndex
            debut_col = .SelectedCells(0).ColumnIndex
            Fin_lig = .SelectedCells(.SelectedCells.Count - 1).RowIndex
            debut_lig = .SelectedCells(0).RowIndex
        End With

        If frmIndex = 3 Then frmIndex = SaveFrmIndex
        Indice = Old_Indice

    End Sub
    ''' <summary>
    ''' A column-header click selects the whole column in header-select mode; such a selection picks
    ''' no optimization rows.
    ''' </summary>
    Private Sub flextable_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles _flextable_0.ColumnHeaderMouseClick, _flextable_1.ColumnHeaderMouseClick
        Dim thisDataGridView As DataGridView = CType(sender, DataGridView)
        thisDataGridView.ClearSelection()
        thisDataGridView.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        thisDataGridView.Columns(e.ColumnIndex).Selected = True
    End Sub
    ''' <summary>
    ''' A left row-header click selects the full row, marking it for optimization on the next
    ''' commit; the right button is left to the context menu.
    ''' </summary>
    Private Sub flextable_RowHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles _flextable_0.RowHeaderMouseClick, _flextable_1.RowHeaderMouseClick
        If e.Button = MouseButtons.Right Then
            Exit Sub
        End If
        Dim thisDataGridView As DataGridView = CType(sender, DataGridView)
        thisDataGridView.ClearSelection()
        thisDataGridView.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        thisDataGridView.Rows(e.RowIndex).Selected = True
    End Sub
    ''' <summary>
    ''' Hands each grid click to GEN_PassRowHeaderClick together with the row-header handler above.
    ''' </summary>
    Private Sub flextable_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _flextable_0.MouseClick, _flextable_1.MouseClick
        GEN_PassRowHeaderClick(sender, e, AddressOf flextable_RowHeaderMouseClick)
    End Sub
    ''' <summary>
    ''' After a cell edit, records the edited row and grid, saves that point's old values for undo
    ''' when its y changed, and commits.
    ''' </summary>
    Private Sub flextable_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _flextable_0.CellEndEdit, _flextable_1.CellEndEdit
        Dim NbPoints As Integer = 1
        ' A one-point record, with row 0 and column 0 unused, in the layout Stack_ReadWrite
        ' expects.
        Dim Old_Values(3, NbPoints) As Double

        TableIndex = 0
        Do While TableIndex < flexTable.Length And flexTable(TableIndex).Equals(sender) <> True
            TableIndex = TableIndex + 1
        Loop
        Modified_row(1) = e.RowIndex
        Modified_row(2) = TableIndex

        For Comp As Integer = 1 To 3
            ' Row e.RowIndex is point e.RowIndex + 1; VAR_EditPoints still holds the pre-edit
            ' values because the commit has not run yet.
            Old_Values(Comp, NbPoints) = VAR_EditPoints(frmIndex + TableIndex).Values_SI(Comp, e.RowIndex + 1)
        Next
        ' Compares the cell's y text with the old y formatted the same way, so an edit to
        ' saturation alone pushes no undo record.
        If flexTable(TableIndex)(1, e.RowIndex).Value <> Format(Old_Values(2, NbPoints) / VAR_DataPoints(frmIndex + TableIndex).UnitYFactor, VAR_DataPoints(frmIndex + TableIndex).Format_Y) Then
            With Stack
                .Tag = "table_" & CStr(TableIndex)
                .VarStack = Old_Values.Clone()
                .Write_Record()
            End With
        End If
        Validate_Renamed()
    End Sub
    ''' <summary>
    ''' Has the signature of a menu item Click handler.
    ''' </summary>
    Public Delegate Sub mnuClickDelegate(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
End Class
