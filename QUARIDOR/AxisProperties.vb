' Provides an axis-settings panel for graph windows, with boxes for minimum, maximum, increment
' and label format, a unit combo, check boxes for autoscale, log scale, grids and minor ticks, a
' separation scroll bar and a font button. The public properties read and write those controls
' directly, so the host loads an axis by setting them. While firstTime is True, each change
' handler returns at once. Otherwise the handler climbs the Parent chain with GetParent and calls
' the matching AxisProperties_* method on frmGEN_DisplayGraph_XY or
' frmGEN_DisplayGraph_EditPoints, passing this control as sender. Option Compare Text makes every
' = and Select Case string test case-insensitive, but it does not affect .NET methods such as
' Contains.
Option Compare Text
Option Strict Off
Option Explicit On

<System.Drawing.ToolboxBitmapAttribute(GetType(AxisProperties), "AxisProperties.ToolboxBitmap")> Partial Public Class AxisProperties
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Last accepted increment text, written only by the Increment setter. txtIncrement_Validating
    ''' puts it back when the box holds a non-numeric entry. Until the setter runs it is Nothing, so
    ''' a restore leaves the box empty.
    ''' </summary>
    Dim txtIncrement_Save As String
    ''' <summary>
    ''' Last value accepted by the Min setter, restored by txtMin_Validating. Typed entries that
    ''' pass validation are not recorded here, so a later bad entry reverts to the setter's value,
    ''' not to the last typed one.
    ''' </summary>
    Dim txtMin_Save As String
    ''' <summary>
    ''' Same role for txtMax: the Max setter writes it and txtMax_Validating restores it.
    ''' </summary>
    Dim txtMax_Save As String
    ''' <summary>
    ''' Gate for every handler here. While it is True, the handlers return without forwarding, so
    ''' setters called while an axis is loaded do not echo back to the form. Nothing in this class
    ''' sets it to False, so the host must clear it.
    ''' </summary>
    Public firstTime As Boolean = True
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'This call is required by the User Control Component Designer.
        UserControl_Initialize()
    End Sub
    ''' <summary>
    ''' This also fires when the unit setter selects an item, so a programmatic unit change reaches
    ''' the form too once firstTime is False.
    ''' </summary>
    Private Sub cboUnit_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboUnit.SelectedIndexChanged
        If firstTime Then Exit Sub
        ' GetParent starts from eventSender, the inner combo, not from this control. Since it only
        ' returns one of the two form types, the ElseIf is reached whenever this test fails, and
        ' the walk is simply repeated.
        If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            ' The form's name is used here as an expression, meaning its default instance or a
            ' shared member, not the instance GetParent found. Me goes as sender, so the form
            ' receives this panel rather than the inner control.
            frmGEN_DisplayGraph_XY.AxisProperties_UnitClick(Me, Nothing)
        ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_UnitClick(Me, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Setting CheckState raises this event, so it runs when AutoScale is assigned as well as on a
    ''' click.
    ''' </summary>
    Private Sub checkAuto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkAuto.CheckStateChanged
        If firstTime Then Exit Sub
        If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.AxisProperties_AutoScaleClick(Me, Nothing)
        ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_AutoScaleClick(Me, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Like the other check boxes, this also fires when GridMajor is assigned.
    ''' </summary>
    Private Sub checkGridMajor_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkGridMajor.CheckStateChanged
        If firstTime Then Exit Sub
        If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.AxisProperties_GridMajorClick(Me, Nothing)
        ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_GridMajorClick(Me, Nothing)
        End If
    End Sub
    Private Sub checkGridMinor_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkGridMinor.CheckStateChanged
        If firstTime Then Exit Sub
        If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.AxisProperties_GridMinorClick(Me, Nothing)
        ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_GridMinorClick(Me, Nothing)
        End If
    End Sub
    Private Sub checkLogScale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLogScale.CheckStateChanged
        If firstTime Then Exit Sub
        If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.AxisProperties_LogScaleClick(Me, Nothing)
        ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_LogScaleClick(Me, Nothing)
        End If
    End Sub
    Private Sub checkTickMinor_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkTickMinor.CheckStateChanged
        If firstTime Then Exit Sub
        If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.AxisProperties_tickMinorClick(Me, Nothing)
        ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_tickMinorClick(Me, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Opens FontDialogFont seeded with the stored font and color. On OK it stores the choice and
    ''' forwards AxisFontClick; on Cancel nothing changes and nothing is forwarded.
    ''' </summary>
    Private Sub cmdFontsAxis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFontsAxis.Click
        Dim myFontDialog As FontDialog
        myFontDialog = FontDialogFont
        ' This is set before the firstTime test, so any error from building the font or showing
        ' the dialog jumps to cancel_Renamed, and the click ends silently with no forwarding.
        On Error GoTo cancel_Renamed
        If firstTime Then Exit Sub
        myFontDialog.ShowEffects = True
        ' Font is immutable, so a new one is built from the FontName, FontSize and FontStyle
        ' properties, which all read FontDialogFont.Font itself.
        myFontDialog.Font = New System.Drawing.Font(FontName, FontSize, FontStyle)
        ' The color is read from FontDialogColor, a component separate from the one holding the
        ' font.
        myFontDialog.Color = FontColor
        If myFontDialog.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' myFontDialog is FontDialogFont itself, so each of these lines reads the font that the line
        ' before it replaced. The result is the font the user chose.
        FontName = myFontDialog.Font.Name
        FontSize = myFontDialog.Font.Size
        FontStyle = myFontDialog.Font.Style
        ' The FontColor setter copies the dialog's color into FontDialogColor, which is where the
        ' getter reads it back from.
        FontColor = myFontDialog.Color
        ' This only clears the local reference; FontDialogFont stays the control's font store.
        myFontDialog = Nothing
        If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.AxisProperties_AxisFontClick(Me, Nothing)
        ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_AxisFontClick(Me, Nothing)
        End If
        Exit Sub
cancel_Renamed:
    End Sub
    ''' <summary>
    ''' Forwards the validate call for whichever of the four edit boxes has focus inside this
    ''' control when the button is clicked.
    ''' </summary>
    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        If firstTime Then Exit Sub
        Dim ActiveControlName As String
        ActiveControlName = ActiveControl.Name
        ' Names compare case-insensitively. Any other active control, such as the button itself or
        ' cboUnit, matches no case, and nothing is forwarded.
        Select Case ActiveControlName
            Case "txtMin"
                If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
                    frmGEN_DisplayGraph_XY.AxisProperties_txtMinValidate(Me, Nothing)
                ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
                    frmGEN_DisplayGraph_EditPoints.AxisProperties_txtMinValidate(Me, Nothing)
                End If
            Case "txtMax"
                If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
                    frmGEN_DisplayGraph_XY.AxisProperties_txtMaxValidate(Me, Nothing)
                ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
                    frmGEN_DisplayGraph_EditPoints.AxisProperties_txtMaxValidate(Me, Nothing)
                End If
            Case "txtFormat"
                If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
                    frmGEN_DisplayGraph_XY.AxisProperties_txtFormatValidate(Me, Nothing)
                ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
                    frmGEN_DisplayGraph_EditPoints.AxisProperties_txtFormatValidate(Me, Nothing)
                End If
            Case "txtIncrement"
                If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
                    frmGEN_DisplayGraph_XY.AxisProperties_TxtIncrementValidate(Me, Nothing)
                ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
                    frmGEN_DisplayGraph_EditPoints.AxisProperties_TxtIncrementValidate(Me, Nothing)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Handles ValueChanged, so it runs on each step of a drag and on programmatic changes through
    ''' the Separation setter.
    ''' </summary>
    Private Sub HScroll_Separation_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScroll_Separation.ValueChanged
        If firstTime Then Exit Sub
        Dim i As Integer
        i = HScroll_Separation.Value
        ' Writing the same value back through the setter leaves the scroll bar unchanged, so
        ' ValueChanged is not raised a second time.
        Separation = CShort(i)
        ' Str pads non-negative numbers with a leading space, so 12 shows as " 12".
        lblSeparation.Text = Str(i)
        If GetParent(sender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.AxisProperties_HScrollSeparationChange(Me, Nothing)
        ElseIf GetParent(sender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_HScrollSeparationChange(Me, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Every assignment to txtFormat.Text in this handler raises TextChanged again, so the handler
    ''' re-enters, and the nested run forwards the changed text.
    ''' </summary>
    Private Sub txtFormat_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFormat.TextChanged
        If firstTime Then Exit Sub
        ' Strips one leading space per pass. For example, "  0.00" takes two passes to become
        ' "0.00", each pass with its own nested call.
        While txtFormat.Text.StartsWith(" ")
            txtFormat.Text = txtFormat.Text.Substring(1)
        End While

        ' An empty box, including one that held only spaces, is not forwarded.
        If txtFormat.Text = "" Then Exit Sub

        ' The form sees the text before the mm rewrite below. The rewrite then raises TextChanged,
        ' and the nested call forwards the corrected text.
        If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.AxisProperties_txtFormatValidate(Me, Nothing)
        ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_txtFormatValidate(Me, Nothing)
        End If

        ' In .NET date format strings, lowercase mm means minutes and MM means month, so
        ' "dd/mm/yyyy" becomes "dd/MM/yyyy". String.Contains is ordinal and case-sensitive even
        ' under Option Compare Text, so the rewritten text no longer matches and the re-entry
        ' stops.
        If txtFormat.Text.Contains("dd/mm") Then
            txtFormat.Text = txtFormat.Text.Replace("dd/mm", "dd/MM")
        End If
        ' Same rewrite for month-first order: "mm/dd/yy" becomes "MM/dd/yy".
        If txtFormat.Text.Contains("mm/dd") Then
            txtFormat.Text = txtFormat.Text.Replace("mm/dd", "MM/dd")
        End If
    End Sub
    Private Sub txtFormat_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFormat.Validating
        If firstTime Then Exit Sub
        ' Cancel is read and written back unchanged, and the form gets Nothing as event args, so
        ' this handler never keeps focus in the box.
        Dim Cancel As Boolean = eventArgs.Cancel

        If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.AxisProperties_txtFormatValidate(Me, Nothing)
        ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_txtFormatValidate(Me, Nothing)
        End If

        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Forwards on every keystroke with no numeric check. That check happens in
    ''' txtIncrement_Validating when focus leaves the box.
    ''' </summary>
    Private Sub txtIncrement_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIncrement.TextChanged
        If firstTime Then Exit Sub
        If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.AxisProperties_TxtIncrementValidate(Me, Nothing)
        ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_TxtIncrementValidate(Me, Nothing)
        End If
    End Sub
    Private Sub txtIncrement_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtIncrement.Validating
        If firstTime Then Exit Sub
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim tmp As Boolean

        tmp = loIsNumeric(txtIncrement.Text)
        If Not tmp Then
            ' A failed entry reverts to the value last set through Increment. Assigning Text
            ' raises txtIncrement_TextChanged, which forwards once, and the call below forwards
            ' again.
            txtIncrement.Text = txtIncrement_Save
            Refresh()
        End If

        If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.AxisProperties_TxtIncrementValidate(Me, Nothing)
        ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_TxtIncrementValidate(Me, Nothing)
        End If
        eventArgs.Cancel = Cancel

    End Sub
    Private Sub txtMax_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtMax.Validating
        If firstTime Then Exit Sub
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim tmp As Boolean

        ' unit is the combo's current text, compared case-insensitively, so "Date" also enables
        ' date entry. Or and And evaluate both sides, so IsDate runs even for numeric text.
        tmp = loIsNumeric(txtMax.Text) Or (unit = "date" And IsDate(txtMax.Text))
        If Not tmp Then
            ' There is no TextChanged handler for txtMax, so this restore forwards nothing by
            ' itself; only the call below does.
            txtMax.Text = txtMax_Save
            Refresh()
        End If

        If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.AxisProperties_txtMaxValidate(Me, Nothing)
        ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_txtMaxValidate(Me, Nothing)
        End If

        eventArgs.Cancel = Cancel
    End Sub
    Private Sub txtMin_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtMin.Validating
        If firstTime Then Exit Sub
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim tmp As Boolean

        ' Like the Min setter, this check also accepts IsDate values, but only on a date axis.
        tmp = loIsNumeric(txtMin.Text) Or (unit = "date" And IsDate(txtMin.Text))
        If Not tmp Then
            txtMin.Text = txtMin_Save
            Refresh()
        End If

        ' This is forwarded even when the entry was rejected, so the form then reads the restored
        ' text.
        If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
            frmGEN_DisplayGraph_XY.AxisProperties_txtMinValidate(Me, Nothing)
        ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            frmGEN_DisplayGraph_EditPoints.AxisProperties_txtMinValidate(Me, Nothing)
        End If

        eventArgs.Cancel = Cancel
    End Sub
    Private Sub UserControl_Initialize()

    End Sub
    Public Property LogScale() As Short
        Get
            ' CheckState maps to 0 for unchecked, 1 for checked and 2 for indeterminate.
            Return CShort(checkLogScale.CheckState)
        End Get
        Set(ByVal Value As Short)
            ' Option Strict Off lets the Short convert implicitly to CheckState. The assignment
            ' raises checkLogScale_CheckStateChanged, which forwards unless firstTime is True.
            checkLogScale.CheckState = Value
        End Set
    End Property
    Public Property AutoScale() As Short
        Get
            Return CShort(checkAuto.CheckState)
        End Get
        Set(ByVal Value As Short)
            ' Same 0/1/2 mapping as LogScale, and the assignment raises
            ' checkAuto_CheckStateChanged.
            checkAuto.CheckState = Value
        End Set
    End Property
    Public Property FontName() As String
        Get
            ' Font settings live in FontDialogFont.Font rather than in fields, so the dialog
            ' reopens with the last choice.
            FontName = FontDialogFont.Font.Name
        End Get
        Set(ByVal Value As String)
            Dim myfont As System.Drawing.Font
            ' A new name keeps the current size and style.
            myfont = New System.Drawing.Font(Value, FontDialogFont.Font.Size, FontDialogFont.Font.Style)
            FontDialogFont.Font = myfont
        End Set
    End Property
    Public Property FontSize() As Single
        Get
            FontSize = CSng(FontDialogFont.Font.Size)
        End Get
        Set(ByVal Value As Single)
            Dim myfont As System.Drawing.Font
            ' A new size keeps the current name and style. For example, 12 on a 9 pt bold font
            ' gives the same face at 12 pt bold.
            myfont = New System.Drawing.Font(FontDialogFont.Font.Name, Value, FontDialogFont.Font.Style)
            FontDialogFont.Font = myfont
        End Set
    End Property
    Public Property FontStyle() As System.Drawing.FontStyle
        Get
            FontStyle = FontDialogFont.Font.Style
        End Get
        Set(ByVal Value As System.Drawing.FontStyle)
            Dim myfont As System.Drawing.Font
            ' A new style keeps the current name and size.
            myfont = New System.Drawing.Font(FontDialogFont.Font.Name, FontDialogFont.Font.Size, Value)
            FontDialogFont.Font = myfont
        End Set
    End Property

    Public Property FontColor() As System.Drawing.Color
        Get
            ' The color is kept apart from the font; cmdFontsAxis_Click copies it in and out of
            ' FontDialogColor.
            FontColor = FontDialogColor.Color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            FontDialogColor.Color = Value
        End Set
    End Property
    Public Property Min() As String
        Get
            Return txtMin.Text
        End Get
        Set(ByVal Value As String)
            ' A value failing both tests is dropped silently, leaving the box and txtMin_Save as
            ' they were. An accepted value becomes the fallback for txtMin_Validating.
            If (loIsNumeric(Value) Or IsDate(Value)) Then
                txtMin.Text = Value
                txtMin_Save = Value
            End If
        End Set
    End Property
    Public Property Max() As String
        Get
            Return txtMax.Text
        End Get
        Set(ByVal Value As String)
            ' Same rule as Min: a numeric or any IsDate string is accepted; anything else is
            ' ignored.
            If (loIsNumeric(Value) Or IsDate(Value)) Then
                txtMax.Text = Value
                txtMax_Save = Value
            End If
        End Set
    End Property
    Public Property AxeFormat() As String
        Get
            Return txtFormat.Text
        End Get
        Set(ByVal Value As String)
            ' Once firstTime is False, this raises txtFormat_TextChanged, so leading spaces are
            ' stripped, the form is called and mm patterns are fixed. While firstTime is True, the
            ' value stays as given.
            txtFormat.Text = Value
        End Set
    End Property
    Public Property Increment() As String
        Get
            Return txtIncrement.Text
        End Get
        Set(ByVal Value As String)
            ' Only numeric values pass; dates are rejected here, unlike in Min and Max.
            If (loIsNumeric(Value)) Then
                txtIncrement.Text = Value
                ' Saved after the Text assignment, which has already raised
                ' txtIncrement_TextChanged and forwarded the value when firstTime is False.
                txtIncrement_Save = txtIncrement.Text
            End If
        End Set
    End Property
    Public Property Separation() As Short
        Get
            Return CShort(HScroll_Separation.Value)
        End Get
        Set(ByVal Value As Short)
            ' A value outside the scroll bar's Minimum..Maximum throws. A new value raises
            ' HScroll_Separation_Change, but while firstTime is True that handler exits early, so
            ' lblSeparation is not updated during loading.
            HScroll_Separation.Value = Value
        End Set
    End Property
    Public Property GridMinor() As Short
        Get
            Return CShort(checkGridMinor.CheckState)
        End Get
        Set(ByVal Value As Short)
            checkGridMinor.CheckState = Value
        End Set
    End Property
    Public Property GridMajor() As Short
        Get
            Return CShort(checkGridMajor.CheckState)
        End Get
        Set(ByVal Value As Short)
            checkGridMajor.CheckState = Value
        End Set
    End Property
    Public Property TickMinor() As Short
        Get
            Return CShort(checkTickMinor.CheckState)
        End Get
        Set(ByVal Value As Short)
            checkTickMinor.CheckState = Value
        End Set
    End Property
    Public Property Unittype() As String
        Get
            ' Maps the label back to the internal key. Label "time (with adim)" yields
            ' "time_with_PoreVolume"; any other label text is returned as shown.
            If lblUnit.Text = "time (with adim)" Then
                Return "time_with_PoreVolume"
            Else
                Return lblUnit.Text
            End If
        End Get
        Set(ByVal Value As String)
            ' An empty type is shown as "none", and the pore-volume key gets a readable label, the
            ' reverse of the getter.
            If Value = "" Then Value = "none"
            If Value = "time_with_PoreVolume" Then
                lblUnit.Text = "time (with adim)"
            Else
                lblUnit.Text = Value
            End If
        End Set
    End Property
    Public Property unit() As String
        Get
            Return cboUnit.Text
        End Get
        Set(ByVal Value As String)
            ' Unittype must be set first. With an empty label or the placeholder "Unit", the combo
            ' is neither filled nor changed.
            If Unittype = vbNullString Or Unittype = Nothing Or Unittype = "Unit" Then Exit Property
            ' For a plain time type, the label is replaced, through the Unittype setter, by
            ' whatever GEN_Combo_TimeUnit_Select returns.
            If Unittype = "time" Then Unittype = GEN_Combo_TimeUnit_Select(Unittype)
            ' If the type is still plain time, a pore-volume value falls back to "s". With label
            ' "time (with adim)", Unittype reads "time_with_PoreVolume", so this line is skipped.
            If Unittype = "time" And Value = "adim (PoreVol)" Then Value = "s"
            Dim i As Integer
            ' Refills cboUnit for the type before the loop searches for the requested item.
            GEN_Combo_Unit(cboUnit, Unittype)
            For i = 0 To cboUnit.Items.Count - 1
                ' The comparison is late-bound and case-insensitive. Every match sets
                ' SelectedIndex, so among duplicates the last wins; with no match, the selection
                ' is whatever the fill left. A new index raises cboUnit_SelectedIndexChanged.
                If cboUnit.Items(i) = Value Then cboUnit.SelectedIndex = i
            Next
        End Set
    End Property
    Public Property txtMinF() As String
        Get
            ' AccessibleDescription serves as per-box storage for a number format, the same slot
            ' ActiveTextBoxFormat reads and writes.
            Return txtMin.AccessibleDescription
        End Get
        Set(ByVal Value As String)
            txtMin.AccessibleDescription = Value
        End Set
    End Property
    Public Property txtMaxF() As String
        Get
            Return txtMax.AccessibleDescription
        End Get
        Set(ByVal Value As String)
            txtMax.AccessibleDescription = Value
        End Set
    End Property
    Public Property txtIncrementF() As String
        Get
            Return txtIncrement.AccessibleDescription
        End Get
        Set(ByVal Value As String)
            txtIncrement.AccessibleDescription = Value
        End Set
    End Property

    Public Property ActiveTextBoxFormat() As String
        Get
            ' Returns Nothing when no child has focus, the stored format for the three numeric
            ' boxes, and "NotNumber" for anything else, txtFormat and cboUnit included.
            If ActiveControl Is Nothing Then
                ActiveTextBoxFormat = vbNullString
                Exit Property
            End If
            Select Case ActiveControl.Name
                Case "txtMin", "txtMax", "txtIncrement"
                    ActiveTextBoxFormat = ActiveControl.AccessibleDescription
                Case Else
                    ActiveTextBoxFormat = "NotNumber"
            End Select

        End Get
        Set(ByVal Value As String)

            ' Any focused TextBox gets the value, txtFormat too, but only the three numeric boxes
            ' report it back through the getter. The Select then writes the same property again
            ' through the F properties.
            If TypeOf ActiveControl Is TextBox Then
                ActiveControl.AccessibleDescription = Value
                Select Case ActiveControl.Name
                    Case "txtMin"
                        txtMinF = Value
                    Case "txtMax"
                        txtMaxF = Value
                    Case "txtIncrement"
                        txtIncrementF = Value
                End Select
                Refresh()
            End If
        End Set
    End Property
    Public Property Caption() As String
        Get
            Return FrameAxes.Text
        End Get
        Set(ByVal Value As String)
            FrameAxes.Text = Value
        End Set
    End Property
    Private Sub AxisProperties_Paint(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub
    Private Sub HScroll_Separation_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles HScroll_Separation.Scroll
        If firstTime Then Exit Sub
        ' Only the end of a scroll forwards here. ValueChanged has already forwarded each step, so
        ' a drag reaches the form once more on release.
        Select Case eventArgs.Type
            Case ScrollEventType.EndScroll
                If GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Then
                    frmGEN_DisplayGraph_XY.AxisProperties_HScrollSeparationChange(Me, Nothing)
                ElseIf GetParent(eventSender).GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
                    frmGEN_DisplayGraph_EditPoints.AxisProperties_HScrollSeparationChange(Me, Nothing)

                End If
        End Select
    End Sub

    ''' <summary>
    ''' Walks up the Parent chain until it reaches a frmGEN_DisplayGraph_XY or
    ''' frmGEN_DisplayGraph_EditPoints window. The type name is the only stopping point, so this
    ''' control must sit somewhere inside one of those two forms. The match is on the full type name
    ''' string, so renaming either form or the QUARIDOR namespace stops the forwarding without any
    ''' compile error.
    ''' </summary>
    Public Function GetParent(ByVal sender As Object) As Object
        'sender parent is the control
        If sender.Parent.GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_XY" Or sender.Parent.GetType.ToString = "QUARIDOR.frmGEN_DisplayGraph_EditPoints" Then
            ' The form itself is returned, not the child below it.
            Return sender.Parent
        Else
            ' The recursion has no other stop. If no ancestor is one of the two forms, Parent
            ' eventually becomes Nothing, and the late-bound access on it throws.
            Return GetParent(sender.Parent) 'We call the same function If parent Is Not a frmGEN_DisplayGraph_XY
        End If
    End Function
End Class
