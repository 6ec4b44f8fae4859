' Holds the line and symbol settings of one plotted curve and passes every user change to
' whichever graph form contains this control. The form writes the current values through the
' properties. While firstTime is True, every event handler exits at once, so the form must set it
' to False after loading the values. Each handler finds its host form with GetParent. It then
' calls a matching CurveProperties_* method on that form class, passing this control as sender, so
' the form can read the new values back through the properties. Option Compare Text makes all the
' type-name and control-name string comparisons here case-insensitive.
Option Compare Text

<ToolboxBitmap(GetType(CurveProperties), "CurveProperties.ToolboxBitmap")>
Partial Public Class CurveProperties
    ''' <summary>
    ''' Starts True so that filling the controls at load does not call back into the host form. This
    ''' covers property setters and the DataSource binding in InitializeComboBox.
    ''' </summary>
    Public firstTime As Boolean = True
    ''' <summary>
    ''' Symbol glyphs bound to SymbolCombo, so a combo index is also an index into this array, in
    ''' both symstyle and DrawItem.
    ''' </summary>
    Dim shapes() As String

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Must run after InitializeComponent, because it configures SymbolCombo, which the
		' designer creates.
		InitializeComboBox()
	End Sub

	Public Property LineStyle() As Integer
		Get
			LineStyle = cboLineStyle.SelectedIndex
		End Get
		Set(value As Integer)
			' Negative indexes become 0 and 7 becomes 3; for example, LineStyle = 7 selects index
			' 3. Any other value goes to the combo unchanged.
			If value < 0 Then value = 0
			If value = 7 Then value = 3
			cboLineStyle.SelectedIndex = value
		End Set
	End Property

	Public Property LineSize() As Integer
		Get
			LineSize = txtLineSize.Value
		End Get
		Set(value As Integer)
			' Zero or negative sizes become 1 before reaching the numeric control.
			If Not (value > 0) Then value = 1
			txtLineSize.Value = value
		End Set
	End Property

    Public Property LineColor() As Color
        Get
            LineColor = lblLineColor.BackColor
        End Get
        Set(value As Color)
            lblLineColor.BackColor = value
        End Set
    End Property

    Public Property symstyle() As Integer
		Get
            symstyle = SymbolCombo.SelectedIndex
		End Get
		Set(value As Integer)
			' Negative indexes become 0. Otherwise the index is an entry of shapes, whose 11 items
			' give the range 0 to 10.
			If value < 0 Then value = 0
			SymbolCombo.SelectedIndex = value
		End Set
    End Property

    Public Property SymSize() As Integer
		Get
			SymSize = txtSymSize.Value
		End Get
		Set(value As Integer)
			If Not (value > 0) Then value = 1
			txtSymSize.Value = value
		End Set
	End Property

	Public Property SymColor() As Color
		Get
			SymColor = lblSymColor.BackColor
		End Get
		Set(value As Color)
			lblSymColor.BackColor = value
		End Set
    End Property

    ''' <summary>
    ''' Every forwarding handler below follows the same pattern: exit while loading, then find the
    ''' host form's type and call its method for this setting.
    ''' </summary>
    Private Sub cboLineStyle_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboLineStyle.SelectedIndexChanged
        If firstTime Then Exit Sub
        If GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.CurveProperties_LineStyleClick(Me, Nothing)
        ElseIf GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.CurveProperties_LineStyleClick(Me, Nothing)
        End If
    End Sub

    Private Sub cboSymStyle_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cboSymStyle.SelectedIndexChanged
        If firstTime Then Exit Sub
        If GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.CurveProperties_SymStyleClick(Me, Nothing)
        ElseIf GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.CurveProperties_SymStyleClick(Me, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Forwards only the size in the focused box: txtLineSize goes to LineSizeValidate and
    ''' txtSymSize to SymSizeValidate. If focus is on any other control, nothing is called.
    ''' </summary>
    Private Sub cmdvalidate_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdValidate.Click
        If firstTime Then Exit Sub
        Dim ctlName As String = Me.ActiveControl.Name
        If ctlName = "txtLineSize" Then
            If GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
                frmGEN_DisplayGraph_XY.CurveProperties_LineSizeValidate(Me, Nothing)
            ElseIf GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
                frmGEN_DisplayGraph_EditPoints.CurveProperties_LineSizeValidate(Me, Nothing)
            End If
        ElseIf ctlName = "txtSymSize" Then
            If GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
                frmGEN_DisplayGraph_XY.CurveProperties_SymSizeValidate(Me, Nothing)
            ElseIf GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
                frmGEN_DisplayGraph_EditPoints.CurveProperties_SymSizeValidate(Me, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' SymbolCombo and cboSymStyle both forward to the same SymStyleClick method on the host form.
    ''' </summary>
    Private Sub SymbolCombo_ClickEvent(eventSender As Object, eventArgs As EventArgs) Handles SymbolCombo.SelectedIndexChanged
        If firstTime Then Exit Sub
        If GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.CurveProperties_SymStyleClick(Me, Nothing)
        ElseIf GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.CurveProperties_SymStyleClick(Me, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Fires on every value change, including spinner clicks, so the form is told about each step
    ''' and not only when focus leaves.
    ''' </summary>
    Private Sub txtLineSize_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles txtLineSize.ValueChanged
        If firstTime Then Exit Sub
        If GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.CurveProperties_LineSizeValidate(Me, Nothing)
        ElseIf GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.CurveProperties_LineSizeValidate(Me, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Forwards on every key press, whatever the key, before the control has applied that key to
    ''' its value.
    ''' </summary>
    Private Sub txtLineSize_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles txtLineSize.KeyDown
        If firstTime Then Exit Sub
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        If GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.CurveProperties_LineSizeValidate(Me, Nothing)
        ElseIf GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.CurveProperties_LineSizeValidate(Me, Nothing)
        End If
    End Sub

    Private Sub txtLineSize_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLineSize.Validating
        If firstTime Then Exit Sub
        Dim Cancel As Boolean = eventArgs.Cancel
        If GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.CurveProperties_LineSizeValidate(Me, Nothing)
        ElseIf GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.CurveProperties_LineSizeValidate(Me, Nothing)
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub txtsymSize_ValueChanged(eventSender As Object, eventArgs As EventArgs) Handles txtSymSize.ValueChanged
        If firstTime Then Exit Sub
        If GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.CurveProperties_SymSizeValidate(Me, Nothing)
        ElseIf GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.CurveProperties_SymSizeValidate(Me, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The color is applied to the label before the form is called, because the form reads it back
    ''' through LineColor. Cancelling the dialog leaves the label as it was and tells the form
    ''' nothing.
    ''' </summary>
    Private Sub lblLineColor_Click(eventSender As Object, eventArgs As EventArgs) Handles lblLineColor.Click
        On Error Resume Next
        If firstTime Then Exit Sub
        CommonDialogColorColor.Color = lblLineColor.BackColor
        ' Preloads the dialog's custom color slots each time it opens.
        CommonDialogColorColor.CustomColors = {16645846, 12779006, 16711680, 255, 10326885}
        If CommonDialogColorColor.ShowDialog() = DialogResult.Cancel Then Exit Sub
        lblLineColor.BackColor = CommonDialogColorColor.Color
        If GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.CurveProperties_lblLineColorClick(Me, Nothing)
        ElseIf GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.CurveProperties_lblLineColorClick(Me, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as lblLineColor_Click, but for the symbol color and its SymColor property.
    ''' </summary>
    Private Sub lblSymColor_Click(eventSender As Object, eventArgs As EventArgs) Handles lblSymColor.Click
        On Error Resume Next
        If firstTime Then Exit Sub
        CommonDialogColorColor.Color = lblSymColor.BackColor
        CommonDialogColorColor.CustomColors = {16645846, 12779006, 16711680, 255, 10326885}
        If CommonDialogColorColor.ShowDialog() = DialogResult.Cancel Then Exit Sub
        lblSymColor.BackColor = CommonDialogColorColor.Color
        If GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.CurveProperties_lblSymColorClick(Me, Nothing)
        ElseIf GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.CurveProperties_lblSymColorClick(Me, Nothing)
        End If
    End Sub

    Private Sub txtSymSize_KeyDown(eventSender As Object, eventArgs As KeyEventArgs) Handles txtSymSize.KeyDown
        If firstTime Then Exit Sub
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        If GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.CurveProperties_SymSizeValidate(Me, Nothing)
        ElseIf GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.CurveProperties_SymSizeValidate(Me, Nothing)
        End If
    End Sub

    Private Sub txtSymSize_Validating(eventSender As Object, eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSymSize.Validating
        If firstTime Then Exit Sub
        Dim Cancel As Boolean = eventArgs.Cancel
        If GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.CurveProperties_SymSizeValidate(Me, Nothing)
        ElseIf GetParent(eventSender).GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.CurveProperties_SymSizeValidate(Me, Nothing)
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Climbs the Parent chain through late-bound calls until it reaches a control of one of the
    ''' two graph form types, and returns that control. If the chain runs out first, the function
    ''' returns Nothing, because no value is assigned on that path.
    ''' </summary>
    Public Function GetParent(ByVal sender As Object) As Object
        If Not sender.Parent Is Nothing Then
            If sender.Parent.GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" _
            Or sender.Parent.GetType().ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
                GetParent = sender.Parent
                Exit Function
            Else
                ' Recursion: a control inside a panel or group box is checked against its
                ' container, then that container's parent, and so on up.
                GetParent = GetParent(sender.Parent)
            End If
        Else
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Makes SymbolCombo an owner-drawn, fixed-choice list. Items are then painted by
    ''' SymbolCombo_DrawItem and sized by SymbolCombo_MeasureItem rather than drawn as plain text.
    ''' </summary>
    Private Sub InitializeComboBox()
        'Initialising combo box
        SymbolCombo.DrawMode = DrawMode.OwnerDrawVariable
        SymbolCombo.DropDownWidth = 15
        SymbolCombo.DropDownStyle = ComboBoxStyle.DropDownList
        ' Tall enough for all 11 entries of shapes at 16 pixels each, so the list opens without
        ' scrolling.
        SymbolCombo.DropDownHeight = 11 * 16
        shapes = {Convert.ToChar(Convert.ToUInt32("25A1", 16)).ToString(),
                  Convert.ToChar(Convert.ToUInt32("25CB", 16)).ToString(),
                  Convert.ToChar(Convert.ToUInt32("25B3", 16)).ToString(),
                  Convert.ToChar(Convert.ToUInt32("25BD", 16)).ToString(),
                  "+", "x", "*",
                  Convert.ToChar(Convert.ToUInt32("25A0", 16)).ToString(),
                  Convert.ToChar(Convert.ToUInt32("25CF", 16)).ToString(),
                  Convert.ToChar(Convert.ToUInt32("25B2", 16)).ToString(),
                  Convert.ToChar(Convert.ToUInt32("25BC", 16)).ToString()}
        SymbolCombo.Font = New Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold)
        ' Binding the array selects the first item. That raises SelectedIndexChanged, which
        ' SymbolCombo_ClickEvent ignores because firstTime is still True.
        SymbolCombo.DataSource = shapes
    End Sub

    ''' <summary>
    ''' Every item gets the same 15 by 15 pixel cell, whatever glyph it shows.
    ''' </summary>
    Private Sub SymbolCombo_MeasureItem(sender As Object, e As MeasureItemEventArgs) Handles SymbolCombo.MeasureItem
        e.ItemHeight = 15
        e.ItemWidth = 15
    End Sub

    ''' <summary>
    ''' Draws each item's glyph in bold at 8 points, shifted 2 pixels down inside the item bounds.
    ''' Indexes 0, 1, 4, 5, 6 and 8 replace that size and offset. For example, index 0 in bounds (0,
    ''' 30, 15, 15) is drawn at 16 points in the rectangle (-3, 22, 15, 35).
    ''' </summary>
    Private Sub SymbolCombo_DrawItem(sender As Object, e As DrawItemEventArgs) Handles SymbolCombo.DrawItem
        Dim rec As New RectangleF(e.Bounds.X, e.Bounds.Y + 2, e.Bounds.Width, e.Bounds.Height)
        Dim sz As Single = 8
        Dim ff As FontFamily = FontFamily.GenericSansSerif
        Dim brush As Brush = Brushes.Black
        'squar specific pos
        Select Case e.Index
            Case 0
                sz = 16
                rec = New RectangleF(e.Bounds.X - 3, e.Bounds.Y - 8, e.Bounds.Width, e.Bounds.Height + 20)
            Case 1
                'pos circle
                rec = New RectangleF(e.Bounds.X + 1, e.Bounds.Y + 1, e.Bounds.Width, e.Bounds.Height)
            Case 4
                'pos cross
                sz = 12
                rec = New RectangleF(e.Bounds.X, e.Bounds.Y - 5, e.Bounds.Width, e.Bounds.Height + 20)
            Case 5
                'pos x
                sz = 9
                rec = New RectangleF(e.Bounds.X + 2, e.Bounds.Y - 4, e.Bounds.Width, e.Bounds.Height)
            Case 6
                'pos star
                sz = 16
                rec = New RectangleF(e.Bounds.X - 1, e.Bounds.Y - 3, e.Bounds.Width, e.Bounds.Height + 20)
            Case 8
                'pos point
                sz = 16
                rec = New RectangleF(e.Bounds.X - 3, e.Bounds.Y - 7, e.Bounds.Width, e.Bounds.Height + 20)
        End Select
        ' The background is painted first so the highlight for a selected item sits behind the
        ' glyph. The focus rectangle is drawn last, on top.
        e.DrawBackground()
        ' A new font is made per item because the size differs by index. It is disposed right
        ' after drawing.
        Dim fnt As New Font(ff, sz, FontStyle.Bold)
        e.Graphics.DrawString(shapes(e.Index), fnt, brush, New RectangleF(rec.X, rec.Y, rec.Width, rec.Height))
        fnt.Dispose()
        e.DrawFocusRectangle()
    End Sub

End Class
