' Shows the X and Y values of one variable's edit points in a two-column grid and writes cell
' edits back to those points. Actualise_Frames converts each stored SI value to display units and
' formats it. While it writes, it raises Navigation.Flag_ActualiseFrames so the grid's
' CellValueChanged handler ignores those writes. A user edit records its 1-based row in
' Modified_row and runs Validate_Renamed, which calls Table_To_Edit_Cor_et_Added. That method
' reads both columns back with readCol, converts them to SI, moves a corrected point into the
' added set, and pushes the new and old values onto frmGEN_EditPoints.Stack. The form stays bound
' to the variable index held in the global Indice at load time, and its window geometry is kept in
' the application settings under "Settings_v8".
#Region "Imports"
#End Region

#Region "frmGEN_Interpol_Table"
Friend Class frmGEN_Interpol_Table

#Region "Variables declarations"
    ''' <summary>
    ''' Every lookup into VAR_DataPoints, VAR_EditPoints and the related arrays uses this index; the
    ''' format methods do nothing while it is 0.
    ''' </summary>
    Private frmIndex As Integer        'variable contenant l'indice(No_Sequence du eme points image de VAR_DataPoints.
    ''' <summary>
    ''' Two slots holding the first and last modified rows, 1-based like Values_SI; the grid's row
    ''' index is 0-based, so a cell in grid row 4 gives 5 here.
    ''' </summary>
    Private Modified_row() As Integer      '1st and last modified rows in datapoint
    ''' <summary>
    ''' Buffers reused on each validation, redimensioned to NbPoints; element 0 stays unused because
    ''' readCol fills from index 1.
    ''' </summary>
    Private X() As String
    Private Y() As String
    ''' <summary>
    ''' Rebuilt on each right-click in the grid.
    ''' </summary>
    Private WithEvents popUp As New ContextMenuStrip
#End Region

#Region "Event Procedures"

#Region "Form Events"

    ''' <summary>
    ''' A character whose code is 0 is marked handled so it goes no further; other characters pass
    ''' through unchanged.
    ''' </summary>
    Private Sub frmGEN_Interpol_Table_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        Select Case KeyAscii
            Case 25, 26
        End Select
        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Any key release clears the shared Navigation key flags.
    ''' </summary>
    Private Sub frmGEN_Interpol_Table_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub

    Private Sub frmGEN_Interpol_Table_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        KeyPreview = True
        ' Each stored value falls back to the given default when no setting has been saved yet.
        Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "Table_Left", 461))
        Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "Table_Top", 0))
        Width = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "Table_Width", 558))
        Height = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "Table_Height", 376))

        ' If the saved top lies within 2500 of the main window's height, it becomes 300; the left
        ' edge is likewise reset to 1000 when it lies within 1000 of the main width.
        If Top + 2500 > GEN_Info.Main_Height Then
            Top = 300
        End If

        If Left + 1000 > GEN_Info.Main_Width Then
            Left = 1000
        End If
        ' Copied once, so a later change of the global Indice does not move this form to another
        ' variable.
        frmIndex = Indice

        Text = "Edit Points Cor " + VAR_InfoProperties(frmIndex).Name

        ' Index 0 is the first modified row and index 1 the last.
        ReDim Modified_row(1)
        ' Each point has its own row: the table takes no new points.
        flextable.AllowUserToAddRows = False

        ' Registers the form as open with Navigation; FormClosed clears the same entry.
        Navigation.Feuille_Visible(FORM_GEN_INTERPOL_TABLE) = True     'feuille visible
    End Sub

    Private Sub frmGEN_Interpol_Table_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

        ' Resizing during initialization leaves the grid untouched.
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If

        With Me.ClientRectangle
            ' The grid fills the client area only when it is wider and taller than 66, so a very
            ' small window keeps the grid's last bounds.
            If .Width > 66 And .Height > 66 Then
                flextable.SetBounds(0, 0, .Width, .Height)
            End If
        End With

    End Sub

    Private Sub frmGEN_Interpol_Table_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Only normal-state bounds are saved, so reopening never restores minimized or maximized
        ' dimensions.
        If WindowState <> FormWindowState.Minimized And WindowState <> FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Table_Left", CStr(Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Table_Top", CStr(Top))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Table_Width", CStr(Width))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "Table_Height", CStr(Height))
        End If

        Navigation.Feuille_Visible(FORM_GEN_INTERPOL_TABLE) = False     'feuille visible
    End Sub

#End Region

#Region "Add Control Event"
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        Validate_Renamed()
    End Sub

    ' A typed or pasted cell is the modified row (1-based) that Validate_Renamed copies back to the
    ' points; cells written by Actualise_Frames are not edits.
    Private Sub flextable_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles flextable.CellValueChanged
        ' Header cells report row -1 and are ignored.
        If Navigation.Flag_ActualiseFrames Or e.RowIndex < 0 Then Exit Sub
        Modified_row(0) = e.RowIndex + 1
        Modified_row(1) = e.RowIndex + 1
        ' Each single-cell edit is written to the points at once.
        Validate_Renamed()
    End Sub

    Private Sub flextable_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles flextable.ColumnHeaderMouseClick
        Dim grid As DataGridView = sender
        grid.ClearSelection()
        ' ColumnHeaderSelect is accepted only because Actualise_Empty_Table makes every column
        ' NotSortable; the selected column later tells Actualise_Format_Grid whether to change the
        ' X or Y format.
        grid.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
        grid.Columns(e.ColumnIndex).Selected = True
    End Sub

    Private Sub flextable_RowHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles flextable.RowHeaderMouseClick
        ' clique droit sur header row - pas de comportement
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right-click keeps the current selection, and MouseUp then shows the popup.
            Exit Sub
        End If
        ' autre comportement
        Dim grid As DataGridView = sender
        grid.ClearSelection()
        grid.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        grid.Rows(e.RowIndex).Selected = True
    End Sub
    Private Sub flextable_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles flextable.MouseClick
        ' Hands the click and the row-header handler to GEN_PassRowHeaderClick.
        GEN_PassRowHeaderClick(sender, e, AddressOf flextable_RowHeaderMouseClick)
    End Sub

    Private Sub flextable_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles flextable.MouseUp
        If eventArgs.Button = Windows.Forms.MouseButtons.Right Then

            ' Puts this form's variable back into the global Indice so the format commands act on
            ' it.
            Indice = frmIndex

            ' Clearing first stops items from piling up across right-clicks.
            popUp.Items.Clear()
            Dim lMenu As New ToolStripMenuItem
            With frmGEN_MenuPopup
                ' format
                .mnuFormatX.Visible = True
                ' The items belong to frmGEN_MenuPopup; adding a ToolStripItem to another strip
                ' takes it out of its previous owner.
                lMenu = .mnuFormatX
                popUp.Items.Add(lMenu)
                .mnuFormatY.Visible = True
                lMenu = .mnuFormatY
                popUp.Items.Add(lMenu)
            End With
            ' The position is relative to the grid that raised the event.
            popUp.Show(eventSender, eventArgs.Location.X, eventArgs.Location.Y)
        End If
    End Sub

    Public Sub mnuClick(ByVal sender As Object, ByVal e As EventArgs) Handles popUp.MouseUp
        ' The popup itself is passed on to the main form's handler.
        frmGEN_Main.holdMenuClicked(sender)
    End Sub
#End Region

#End Region

#Region "Methods"

    ''' <summary>
    ''' Numbers the headers from 1 so that rows match Modified_row and the Values_SI indices, and
    ''' columns 1 and 2 match the X and Y format choices.
    ''' </summary>
    Private Sub Actualise_Empty_Table()
        flextable.Refresh()
        With flextable
            Dim i As Integer
            For i = 0 To .ColumnCount - 1
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(i).HeaderCell.Value = (i + 1).ToString
                ' NotSortable keeps grid order equal to point order, which the row-to-point
                ' mapping relies on.
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next i
            .TopLeftHeaderCell.Value = "\"
            For i = 0 To .RowCount - 1
                .Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Rows(i).HeaderCell.Value = (i + 1).ToString
            Next i

            .RowHeadersWidth = 50

            .EndEdit()
        End With
    End Sub

    ''' <summary>
    ''' Local_Indice 1 edits the X format and 2 the Y format; any other value leaves both unchanged.
    ''' </summary>
    Public Sub Actualise_Format_Colonne(ByRef Local_Indice As Integer, Optional ByRef local_frmIndex As Integer = 0)

        On Error Resume Next        'deviation erreur normale sur les formats

        Navigation.Modif = True        'data are modified
        ' Navigation.Modif is set even when the method exits here.
        If frmIndex = 0 Then Exit Sub

        Dim oldformat As String        'indique ancien format
        Dim sFormat As String

        With VAR_DataPoints(frmIndex)

            Select Case Local_Indice
                Case 1
                    oldformat = .Format_X
                Case 2
                    oldformat = .Format_Y
            End Select

            Dim InputTitle As String = "format for numbers?"
            Dim MsgFormat As String = " ex: 0.000 or 0.00E+00"


            sFormat = InputBox(MsgFormat, InputTitle, oldformat)
            ' An empty answer, which is also what Cancel returns, keeps the previous format.
            If sFormat = "" Then sFormat = oldformat

            Select Case Local_Indice
                Case 1
                    .Format_X = sFormat
                Case 2
                    .Format_Y = sFormat
            End Select

            'format data
            Navigation.Flag_ModifyData = True
            ' Redraws every cell with the new pattern while Flag_ModifyData is raised.
            Actualise_Frames()
            Navigation.Flag_ModifyData = False

        End With
    End Sub


    Public Sub Actualise_Format_Grid()
        'Change format for a variable (column or line in EditPoints
        Dim oldformat As String        'indique ancien format
        Dim sFormat As String

        On Error Resume Next        'deviation erreur normale sur les formats

        Navigation.Modif = True        'data are modified
        Dim i As Integer
        With flextable
            ' The selected column picks the format: column 1 is X, column 2 is Y.
            If .SelectedColumns.Count > 0 Then i = .SelectedColumns(0).Index + 1
        End With

        If frmIndex = 0 Then Exit Sub

        With VAR_DataPoints(frmIndex)

            Select Case i
                Case 1
                    oldformat = .Format_X
                Case 2
                    oldformat = .Format_Y
            End Select

            Dim InputTitle As String = "format for numbers?"
            Dim MsgFormat As String = " ex: 0.000 or 0.00E+00"


            sFormat = InputBox(MsgFormat, InputTitle, oldformat)
            If sFormat = "" Then sFormat = oldformat

            Select Case i
                Case 1
                    .Format_X = sFormat
                Case 2
                    .Format_Y = sFormat
            End Select

            'format data
            Navigation.Flag_ModifyData = True
            Actualise_Frames()
            Navigation.Flag_ModifyData = False

        End With

    End Sub

    ''' <summary>
    ''' Fills the grid from VAR_EditPoints(frmIndex), converting SI values to display units and
    ''' formatting them with the variable's stored patterns.
    ''' </summary>
    Public Sub Actualise_Frames()
        Dim i As Integer
        Dim wTemp_X As Double

        Dim Max_Ligne As Integer

        Dim SI_Factor_X As Double
        Dim SI_Factor_Y As Double
        Dim Shift_X As Double
        Dim Shift_Y As Double

        Max_Ligne = 0

        On Error Resume Next

        ' Boolean used to know if one is reading datapoints in flex.
        ' if true then do nothing
        Navigation.Flag_ActualiseFrames = True

        With VAR_InfoGraph_EditPoints(frmIndex)
            ' A factor at or below 1e-30, including zero or a negative value, is treated as 1 to
            ' avoid dividing by it.
            If .UnitXFactor > 1.0E-30 Then
                SI_Factor_X = 1 / .UnitXFactor
            Else
                SI_Factor_X = 1
            End If

            If .UnitYFactor > 1.0E-30 Then
                SI_Factor_Y = 1 / .UnitYFactor
            Else
                SI_Factor_Y = 1
            End If

            ' Display value = SI × (1 / UnitXFactor) − UnitXshift; with UnitXFactor 1000 and shift
            ' 0, an SI value of 2500 shows as 2.5.
            Shift_X = -.UnitXshift
            Shift_Y = -.UnitYshift
        End With

        With VAR_EditPoints(frmIndex)
            If .NbPoints <> 0 Then

                ' Rows are rebuilt only when the point count changes; Actualise_Empty_Table then
                ' renumbers the headers and resets the column styles.
                If flextable.RowCount <> .NbPoints Then
                    flextable.RowCount = .NbPoints
                    flextable.ColumnCount = 2
                    Actualise_Empty_Table()
                End If

                ' Sizes the form from the grid's current size.
                Width = flextable.Width + 10
                Height = flextable.Height + flextable.ColumnHeadersHeight + 15

                For i = 0 To .NbPoints - 1
                    wTemp_X = .Values_SI(1, i + 1) * SI_Factor_X + Shift_X
                    ' Values_SI is 1-based, so grid row i shows point i+1.
                    flextable.Item(0, i).Value = Format(wTemp_X, VAR_DataPoints(frmIndex).Format_X)

                    wTemp_X = .Values_SI(2, i + 1) * SI_Factor_Y + Shift_Y
                    flextable.Item(1, i).Value = Format(wTemp_X, VAR_DataPoints(frmIndex).Format_Y)

                    flextable.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Next i
            End If
        End With

        ' end of the code that changes component values and thus throw events.

        Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' Unbinds any data source and sizes the grid from GEN_Ascii_Param.
    ''' </summary>
    Public Sub Efface()
        flextable.DataSource = Nothing

        flextable.ColumnCount = GEN_Ascii_Param.AsciiNbCols
        flextable.RowCount = GEN_Ascii_Param.AsciiNbRows
    End Sub


    ''' <summary>
    ''' Copies grid column col, rows FirstRow to LastRow (both 1-based), into X starting at X(1);
    ''' succes ends True only if every cell is numeric.
    ''' </summary>
    Private Sub readCol(ByRef col As Integer, ByRef FirstRow As Integer, ByRef LastRow As Integer, ByRef X() As String, ByRef succes As Boolean)

        Dim k As Integer
        Dim i As Integer

        On Error GoTo ErrorsEdt
        k = 0
        succes = False
        With flextable
            .EndEdit()
            For i = FirstRow To LastRow
                k = k + 1
                ' X is 1-based and the grid is 0-based, so row i and column col are read at i-1
                ' and col-1. EndEdit above commits a cell still being typed in. A cell that is
                ' not a number, text or empty, fails the read.
                X(k) = CStr(.Item(col - 1, i - 1).Value())
                ' The first non-numeric cell stops the read, leaving succes False.
                If Not IsNumeric(X(k)) Then GoTo ErrorsEdt
            Next i
        End With

        succes = True
        Exit Sub

ErrorsEdt:
        MsgBox("error : non numeric values(may be due to the first line with column titles or an empty first column")
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Writes the edited rows back to VAR_EditPoints in SI units, turns an edited corrected point
    ''' into an added point, and records the old and new values on the edit stack.
    ''' </summary>
    Private Sub Table_To_Edit_Cor_et_Added()
        Dim nbpts As Integer
        Dim nbpts_cor As Integer
        Dim nbpts_added As Integer
        Dim i As Short
        Dim kk As Short
        Dim FactorX As Double
        Dim FactorY As Double
        Dim ShiftX As Double
        Dim ShiftY As Double
        Dim succes As Boolean
        Dim VarStack(,) As Double ' Stack containing points in EditPoints
        On Error GoTo error_array_data


        Navigation.Modif = True        'data are modified

        With VAR_InfoGraph_EditPoints(frmIndex)
            ' The same factors as in Actualise_Frames; the conversion at the Values_SI writes
            ' below inverts them.
            If .UnitXFactor > 10 ^ -30 Then
                FactorX = 1 / .UnitXFactor
            Else
                FactorX = 1
            End If

            If .UnitYFactor > 10 ^ -30 Then
                FactorY = 1 / .UnitYFactor
            Else
                FactorY = 1
            End If

            ShiftX = -.UnitXshift
            ShiftY = -.UnitYshift
        End With

        'copy the changes in Edit and added

        nbpts_cor = VAR_EditPoints_Cor(frmIndex).NbPoints
        nbpts_added = VAR_DataPoints_Added(frmIndex).NbPoints

        'copie des tableaux
        With VAR_EditPoints(frmIndex)
            ' Two stack slots per modified row: the new values go in the first half and the old
            ' values in the second; for Modified_row (5, 5), nbpts is 2, old row 5 goes to slot 2
            ' and new row 5 to slot 1.
            nbpts = 2 * (Modified_row(1) - Modified_row(0) + 1)
            ReDim VarStack(3, nbpts)

            ' Starts the old-value copy at the midpoint of the stack.
            kk = nbpts / 2


            'copy modified part
            For i = Modified_row(0) To Modified_row(1)
                kk = kk + 1
                VarStack(1, kk) = .Values_SI(1, i)
                VarStack(2, kk) = .Values_SI(2, i)
                VarStack(3, kk) = .Values_SI(3, i)
            Next i

            ReDim X(.NbPoints)
            ReDim Y(.NbPoints)
            readCol(1, 1, .NbPoints, X, succes)
            ' Leaving here, before any Values_SI write, keeps the points unchanged when either
            ' column holds a non-numeric cell.
            If Not succes Then Exit Sub
            readCol(2, 1, .NbPoints, Y, succes)
            If Not succes Then Exit Sub

            For i = CShort(Modified_row(0)) To CShort(Modified_row(1))
                ' The third Values_SI column holds the point's number; CShort rounds it to a whole
                ' number.
                kk = CShort(.Values_SI(3, i))

                ' SI = (display + UnitXshift) × UnitXFactor; with factor 1000 and shift 0, a typed
                ' 3 is stored as 3000.
                .Values_SI(1, i) = (CDbl(X(i)) - ShiftX) / FactorX
                .Values_SI(2, i) = (CDbl(Y(i)) - ShiftY) / FactorY

                ' The first row is numbered just before FirstPoint_Nb and the last row just after
                ' LastPoint_Nb, each offset by 0.25.
                If i = 1 Then
                    .Values_SI(3, i) = .FirstPoint_Nb - 0.25
                ElseIf i = .NbPoints Then
                    .Values_SI(3, i) = .LastPoint_Nb + 0.25
                Else
                    ' A number in 1..nbpts_cor marks a corrected point; it becomes an added point
                    ' numbered nbpts_cor + nbpts_added, so with 10 corrected and 2 added points,
                    ' it becomes point 13.
                    If kk >= 1 And kk <= nbpts_cor Then
                        'it was a corrected point
                        nbpts_added = nbpts_added + 1
                        'added point
                        .Values_SI(3, i) = nbpts_cor + nbpts_added
                        VAR_DataPoints_Added(frmIndex).NbPoints = nbpts_added
                        ' ReDim Preserve can grow only the last dimension, which holds the point
                        ' index here.
                        ReDim Preserve VAR_DataPoints_Added(frmIndex).Values_SI(3, nbpts_added)
                        VAR_DataPoints_Added(frmIndex).Values_SI(1, nbpts_added) = .Values_SI(1, i)
                        VAR_DataPoints_Added(frmIndex).Values_SI(2, nbpts_added) = .Values_SI(2, i)
                        VAR_DataPoints_Added(frmIndex).Values_SI(3, nbpts_added) = nbpts_cor + nbpts_added
                    End If
                End If
                ' The original corrected point is flagged -1 in VAR_EditPoints_Cor, including when
                ' it sits in the first or last row.
                If kk >= 1 And kk <= nbpts_cor Then VAR_EditPoints_Cor(frmIndex).Values_SI(3, kk) = -1
            Next i
        End With

        ' fill the stack
        kk = 0 ' kk indexes VarStack
        ' Fills the first half of the stack with the values just written.
        With VAR_EditPoints(frmIndex)
            For i = CShort(Modified_row(0)) To CShort(Modified_row(1))
                kk = kk + 1
                VarStack(1, kk) = .Values_SI(1, i)
                VarStack(2, kk) = .Values_SI(2, i)
                VarStack(3, kk) = .Values_SI(3, i)
            Next i
        End With

        ' write actual points in Edit_points in stack
        With frmGEN_EditPoints.Stack
            ' Clone gives the record its own copy of the Double array, so VarStack is not shared
            ' with it.
            .Tag = "swap"
            .VarStack = VarStack.Clone
            .Write_Record()
        End With

        ' change points in EditPoints in Edit_cor and Added_points
        frmGEN_EditPoints.EditPoints_to_Edit_Cor_et_Added()

        ' Moves the start of the range past the last row, so the range stays empty until the next
        ' cell edit sets both slots.
        Modified_row(0) = flextable.RowCount + 1  ' set Modified_row outside datapoints.
        Exit Sub

error_array_data:

        ' error due to column format changes for X in the flextable
        MsgBox("error: nonnumeric or missing data")
        ' Reached on conversion failures, such as a cell that CDbl cannot read; the points may
        ' already be partly updated by then.
        Exit Sub

    End Sub

    ''' <summary>
    ''' Shared entry point for the Validate button and for cell edits.
    ''' </summary>
    Public Sub Validate_Renamed()
        Call Table_To_Edit_Cor_et_Added()
    End Sub

#End Region

End Class
#End Region
