' Hosts a DataGridView named flextable inside the main MDI window. Actualise_Table fills it from
' tab-separated text, writing cell values through Paste2Table and column labels through
' Paste2TableHeader. The window's position and size are read from the registry on load and kept in
' four fields. Actualise_Table reapplies them after each fill, and they are written back on close
' unless the window is minimized or maximized. Key events record the pressed key and modifier bits
' in Navigation flags, which FormClosing reads to decide on extra cleanup. Right-clicks open a
' menu copied from another form's edit menu, and header clicks switch between whole-column and
' whole-row selection.
Option Compare Text
Option Explicit On

Imports System.Windows.Forms
Imports System.Drawing

Friend Class frmGEN_Table
    ' Constructor 
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        MyBase.New()

        ' Ajouté pour prendre en charge le concepteur Windows Form

        InitializeComponent()
        ' Uses the default instance of frmGEN_Main as MDI parent and shows it, so creating this
        ' form also brings up the main window.
        MdiParent = frmGEN_Main
        Call frmGEN_Main.Show()
    End Sub
#Region "Declarations"
    ''' <summary>
    ''' Bounds read at load, before the clamping there; Actualise_Table reapplies these load-time
    ''' values, not the current window position.
    ''' </summary>
    Private FrmLeft As Int32
    Private FrmTop As Int32
    Private FrmWidth As Int32
    Private FrmHeight As Int32
    'Right-Click Menu
    Private WithEvents popUp As New ContextMenuStrip
#End Region

#Region "create and fill Table"
    Public Sub Actualise_Format_Grid()

        ' The modifier flag is cleared so that FormClosing does not act on a stale Ctrl value once
        ' this message has taken the focus.
        MessageBox.Show("To change format in Tables, double click on the graph and use the Table tab.")
        Navigation.Flag_KeyShift = 0
    End Sub
#End Region

#Region "Keyboard Operations"
    Private Sub frmGEN_Table_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData carries modifier flags above the low 16 bits, so dividing by &H10000 turns
        ' Shift, Control and Alt into 1, 2 and 4; for example, Ctrl+Shift gives 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        ' And 7 keeps only those three modifier bits.
        Navigation.Flag_KeyShift = Shift And 7
    End Sub

    Private Sub frmGEN_Table_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Any key release clears both flags, so they describe only the key held most recently.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
#End Region

#Region "Form Events"
    Private Sub frmGEN_Table_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form's KeyDown and KeyUp see keys even while the grid has focus.
        KeyPreview = True
        ' When nothing is stored, the defaults are left 400, top 0, width 300 and height 500.
        FrmLeft = CType(GetSetting(My.Application.Info.Title, "Settings_v8", "Table_Left", 400), Single)
        FrmTop = CType(GetSetting(My.Application.Info.Title, "Settings_v8", "Table_Top", 0), Single)
        FrmWidth = CType(GetSetting(My.Application.Info.Title, "Settings_v8", "Table_Width", 300), Single)
        FrmHeight = CType(GetSetting(My.Application.Info.Title, "Settings_v8", "Table_Height", 500), Single)

        Me.SetBounds(FrmLeft, FrmTop, FrmWidth, FrmHeight)

        ' Pulls the window back when it sits too far toward the main window's bottom or right
        ' edge; for example, Top 700 with Main_Height 800 gives 866 > 800, so Top becomes 20.
        If ((Me.Top + 166) > GEN_Info.Main_Height) Then Me.Top = 20
        If ((Me.Left + 66) > GEN_Info.Main_Width) Then Me.Left = 66
        ' Marks slot 19 as shown; FormClosed clears it again.
        Navigation.Feuille_Visible(19) = True
    End Sub
    Private Sub frmGEN_Table_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancel is read and written back unchanged, so this handler never blocks closing.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If UnloadMode = CloseReason.UserClosing Then
            ' A value of 2 means Control alone was held when the user closed the form; Ctrl+Shift
            ' gives 3 and does not match.
            Select Case Navigation.Flag_KeyShift
                Case 2
                    Call GEN_Nettoyage_Ecran_Perm()
            End Select
            Navigation.Flag_KeyShift = 0
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub frmGEN_Table_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' Resizing is ignored while the application is initializing.
        If Navigation.Flag_Initialization = True Then Exit Sub
        ' The grid is stretched over the client area only when both sides exceed 66 pixels; for
        ' smaller sizes the grid keeps its earlier bounds.
        If Me.ClientRectangle.Width > 66 And Me.ClientRectangle.Height > 66 Then
            Call Me.flextable.SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        End If
    End Sub
    Private Sub frmGEN_Table_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim found As Boolean

        ' Bounds are saved only in the normal state, so minimized or maximized sizes never
        ' overwrite the stored ones.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized And Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            'Save the new top/left position of the screen to VB registry
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Table_Left", Me.Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Table_Top", Me.Top)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Table_Height", Me.Height)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Table_Width", Me.Width)
        End If
        If Navigation.Feuille_Visible(FORM_GEN_FIT_BIEXP_MULTI) = True Then
            frmGEN_Fit_BiExp_Multi.CheckTable.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        ' The graph form's table box is unchecked only when no open form named frmGEN_Table
        ' remains.
        If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = True Then
            found = True
            For Each frm As Form In Application.OpenForms
                If frm.Name = "frmGEN_Table" Then found = False : Exit For
            Next
            If found = True Then frmGEN_DisplayGraph_XY.checkTable.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Navigation.Feuille_Visible(19) = False
    End Sub
#End Region

#Region "RightClick Operations"
    Private Sub flextable_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles flextable.MouseUp
        If eventArgs.Button = MouseButtons.Right Then
            ' The menu is cleared and rebuilt on every right-click from the current edit menu. The
            ' copies take only text and image, and each click reaches mnuClick with the copy as
            ' sender.
            popUp.Items.Clear()
            Dim originMenu As New ToolStripMenuItem
            For Each originMenu In frmGEN_MenuPopup.mnuEdit.DropDownItems
                Dim newEntry As New ToolStripMenuItem
                newEntry.Text = originMenu.Text
                newEntry.Image = originMenu.Image
                AddHandler newEntry.Click, AddressOf mnuClick
                popUp.Items.Add(newEntry)
            Next
            ' The menu opens at the mouse point, measured relative to the grid.
            popUp.Show(Me.flextable, eventArgs.Location.X, eventArgs.Location.Y)
        End If
    End Sub
    Private Sub flextable_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles flextable.ColumnHeaderMouseClick
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        dgv.ClearSelection()
        ' Selecting a whole column needs a column selection mode, so the mode is switched before
        ' Selected is set.
        dgv.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        dgv.Columns(e.ColumnIndex).Selected = True
    End Sub

    Private Sub flextable_RowHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles flextable.RowHeaderMouseClick
        ' A right-click on a row header keeps the existing selection for the popup menu.
        If e.Button = MouseButtons.Right Then Exit Sub
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        dgv.ClearSelection()
        dgv.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        dgv.Rows(e.RowIndex).Selected = True
    End Sub
    Private Sub flextable_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles flextable.MouseClick
        ' The plain click is handed to GEN_PassRowHeaderClick together with the row-header
        ' handler.
        GEN_PassRowHeaderClick(sender, e, AddressOf flextable_RowHeaderMouseClick)
    End Sub
    ''' <summary>
    ''' Wired both as each popup item's Click handler and to the popup's MouseUp; the sender is
    ''' passed on to holdMenuClicked.
    ''' </summary>
    Public Sub mnuClick(ByVal sender As Object, ByVal e As EventArgs) Handles popUp.MouseUp
        Call frmGEN_Main.holdMenuClicked(sender)
        Return
    End Sub
#End Region

#Region "DataGridView Method"
    ''' <summary>
    ''' Only Table(1), all the cell text, and header(1), the label line, are read. NbCol counts the
    ''' leading field of each line, so NbCol 3 and NbRow 10 give 2 columns and 10 rows, numbered
    ''' from 1.
    ''' </summary>
    Public Sub Actualise_Table(ByRef NbCol As Int32, ByRef NbRow As Int32, ByRef Table() As String, ByRef header() As String)
        'Array Table start with 1
        'Array HeaderTable start with 1
        'Table() From top left contain the Values

        On Error Resume Next
        ' When either count is zero, a message is shown and the grid is left as it was. On Error
        ' Resume Next lets later failures, including one inside a paste call, skip ahead, which
        ' can leave the grid partly filled.
        If NbCol = 0 Or NbRow = 0 Then
            MsgBox("error : empty table")
            Exit Sub
        End If
        With Me.flextable
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = True
            .AllowUserToAddRows = False
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
            ' Header sizing stays fixed while the grid is being filled; it switches to auto-size
            ' further down, once content and labels are in place.
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .ColumnCount = NbCol - 1
            .RowCount = NbRow
            .RowHeadersWidth = 30
            Dim i As Int32
            ' Numeric labels come first; Paste2TableHeader replaces those it gets text for.
            For i = 0 To .ColumnCount - 1
                .Columns(i).HeaderCell.Value = CStr(i + 1)
                .Columns(i).MinimumWidth = 50
            Next i
            For i = 0 To .RowCount - 1
                .Rows(i).HeaderCell.Value = CStr(i + 1)
            Next

            ' Pasting starts at column 0, row 0.
            Call Paste2Table(0, 0, Table(1))
            Call Paste2TableHeader(header(1))
            Me.SetBounds(FrmLeft, FrmTop, FrmWidth, FrmHeight)

            ' DataGridView refuses ColumnHeaderSelect while any column is sortable, so sorting is
            ' switched off before the mode is set.
            For Each column As DataGridViewColumn In .Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
            .SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
            .MultiSelect = True

        End With
    End Sub

    Private Sub Paste2Table(ByVal startPaste As Int32, ByVal endPaste As Int32, ByVal Data As String)

        With Me.flextable
            Dim startCol As Int32 = startPaste
            Dim endRow As Int32 = endPaste
            Dim curcol As Int32 = startCol
            Dim currow As Int32 = endRow
            Dim clip As String = Data
            Dim clipRows() As String = Data.Split(Microsoft.VisualBasic.vbCr)
            ' A single piece without tabs goes whole into the start cell.
            If clipRows(0).Contains(Microsoft.VisualBasic.vbTab) = False And clipRows.Length < 2 Then
                .Item(curcol, currow).Value = clip 'simply add
            Else  '2 rows or more need to be handled

                'remove the extra space
                If clipRows(clipRows.Length - 1).Equals(Microsoft.VisualBasic.vbLf) = True Then ReDim Preserve clipRows(UBound(clipRows, 1) - 1)

                'prepare the table
                Dim DepassRow As Int32 = clipRows.Length - (.Rows.Count + 1 - .CurrentCell.RowIndex)
                ' Rows grow when the line count exceeds the rows from the current cell down plus
                ' one; the new count is the line count plus the current column index plus one.
                If DepassRow > 0 Then
                    .RowCount = clipRows.Length + .CurrentCell.ColumnIndex + 1
                End If
                Dim i As Int32
                ' Rows are relabeled after any growth so that new rows are numbered as well.
                For i = 0 To .Rows.Count - 1
                    .Rows(i).HeaderCell.Value = CStr(i + 1)
                Next i

                Dim colRows() As String
                colRows = clipRows(1).Split(Microsoft.VisualBasic.vbTab)
                ' The column need is measured from the first data line. For example, 3 fields, 2
                ' columns and current column 0 give 3 - 2 = 1, so ColumnCount is set to 3 + 0 - 1
                ' = 2, because field 0 is never written.
                Dim DepassCol As Int32 = colRows.Length - (.ColumnCount - .CurrentCell.ColumnIndex)

                If DepassCol > 0 Then .ColumnCount = colRows.Length + .CurrentCell.ColumnIndex - 1
                For i = 0 To .Columns.Count - 1
                    .Columns(i).HeaderCell.Value = CStr(i + 1)
                Next

                ' The current cell moves to the start cell before writing begins.
                .CurrentCell = .Item(curcol, currow) ' get the first cell 

                ' A single line writes fields 1 onward across the start row.
                If clipRows.Length() = 1 Then
                    colRows = clipRows(0).Split(Microsoft.VisualBasic.vbTab)
                    If .ColumnCount < curcol + colRows.Length() - 1 Then
                        .ColumnCount = curcol + colRows.Length() - 1
                    End If
                    If colRows.Length > 1 Then
                        For i = 1 To colRows.Length - 1
                            .Item(curcol, currow).Value = colRows(i)
                            curcol = curcol + 1
                        Next
                    End If

                Else
                    For i = 1 To clipRows.Length - 1  ' 0 on des empty 
                        colRows = clipRows(i).Split(Microsoft.VisualBasic.vbTab)
                        ' The grid widens whenever a line has more fields than fit from the start
                        ' column.
                        If .ColumnCount < curcol + colRows.Length() - 1 Then
                            .ColumnCount = curcol + colRows.Length() - 1
                        End If
                        If colRows.Length > 1 Then
                            For ii = 1 To colRows.Length - 1
                                .Item(curcol, currow).Value = colRows(ii)
                                curcol = curcol + 1
                            Next
                        End If
                        ' Each line begins again at the start column, one row lower.
                        curcol = startCol
                        currow = currow + 1
                    Next
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Only single-line header text writes labels. A lone field names column 0; otherwise field 0 is
    ''' skipped and field i names column i - 1, so "x Time Signal" names columns 0 and 1.
    ''' </summary>
    Private Sub Paste2TableHeader(ByVal Data As String)

        With Me.flextable
            Dim startCol As Int32 = 0
            Dim endRow As Int32 = 0
            Dim curcol As Int32 = startCol
            Dim currow As Int32 = endRow
            Dim clip As String = Data
            Dim clipRows() As String = Data.Split(Microsoft.VisualBasic.vbCr)
            If clipRows(0).Contains(Microsoft.VisualBasic.vbTab) = False And clipRows.Length < 2 Then
                .Columns(curcol).HeaderCell.Value = clip 'simply add
            Else  '2 rows or more need to be handled

                'remove the extra space
                If clipRows(clipRows.Length - 1).Equals(Microsoft.VisualBasic.vbLf) = True Then ReDim Preserve clipRows(UBound(clipRows, 1) - 1)

                'prepare the table
                Dim DepassRow As Int32 = clipRows.Length - (.Rows.Count - .CurrentCell.RowIndex)
                ' Each line beyond the rows from the current cell down adds one row.
                While DepassRow > 0
                    .Rows.Add()
                    DepassRow -= 1
                End While
                Dim i As Int32
                Dim colRows() As String
                colRows = clipRows(0).Split(Microsoft.VisualBasic.vbTab)
                ' For example, "x Time Signal" (tab-separated) gives 3 fields; with 2 columns and
                ' current column 0, 3 - (2 + 1 - 0) = 0, so no column is added, while 4 fields
                ' would add one.
                Dim DepassCol As Int32 = colRows.Length - (.Columns.Count + 1 - .CurrentCell.ColumnIndex)
                While DepassCol > 0
                    Dim coll As DataGridViewColumn = New DataGridViewColumn()
                    ' Added columns get text cells and no sorting, which keeps ColumnHeaderSelect
                    ' possible later.
                    coll.CellTemplate = New DataGridViewTextBoxCell()
                    coll.SortMode = DataGridViewColumnSortMode.NotSortable
                    .Columns.Add(coll)
                    DepassCol -= 1
                End While

                ' The current cell returns to column 0, row 0 before the labels are written.
                .CurrentCell = .Item(curcol, currow) ' get the first cell 

                If clipRows.Length() = 1 Then
                    colRows = clipRows(0).Split(Microsoft.VisualBasic.vbTab)
                    If colRows.Length > 1 Then
                        For i = 1 To colRows.Length - 1
                            .Columns(curcol).HeaderCell.Value = colRows(i)
                            curcol = curcol + 1
                        Next
                    End If

                End If
            End If
        End With

    End Sub

#End Region

End Class
