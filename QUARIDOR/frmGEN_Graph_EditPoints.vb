' Shows one indexed dataset's edit-point graph in a TeeChart chart and turns mouse and keyboard
' gestures into edits on the global point tables. The tables are VAR_EditPoints,
' VAR_EditPoints_Cor, VAR_EditPoints_NoCor, VAR_DataPoints and VAR_DataPoints_Added.
' Actualise_Graph clears and rebuilds every series from VAR_GraphData(frmIndex), using iX/iY to
' decide which data coordinate goes on the horizontal axis and SeriesIndice to find chart series 8
' to 12. The mouse-up handler is the hub: it performs rectangle removal, commits a drag, or, for a
' still click, raises clickseries or clickbackground, which this same form handles to add, remove
' or show points. Edits are written to frmGEN_EditPoints.Stack as "add", "remove" or "swap"
' records, and the fit and graph are then rebuilt. Load must tag the series before
' Actualise_Series_Indice reads those tags.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports Steema.TeeChart
Imports Steema.TeeChart.Styles
Imports Steema.TeeChart.Tools

Public Class frmGEN_Graph_EditPoints
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index into all the global per-graph arrays, copied from the global Indice on Load.
    ''' Actualise_Graph also compares it with Indice to decide whether to redraw.
    ''' </summary>
    Public frmIndex As Integer
    ''' <summary>
    ''' Reticule position last drawn by Actualise_Reticule, in chart units; the arrow keys step from
    ''' this value.
    ''' </summary>
    Public frmReticule_value As Double
    ''' <summary>
    ''' Either 0 or 1, set in Actualise_Graph, with iY always the other value. It is used as an
    ''' index into Val_Renamed so that Val_Renamed(iX) is the chart's horizontal value, and as a 0/1
    ''' weight that picks one of two unit factors or shifts.
    ''' </summary>
    Private iX As Integer
    Private iY As Integer
    ''' <summary>
    ''' Point index within series IndexSerMv, recorded by clickseries in move mode or by
    ''' DragPoint1_Drag; the mouse-up handler reads it to commit a move.
    ''' </summary>
    Private IndexPtsMv As Integer
    Private IndexSerMv As Integer
    ''' <summary>
    ''' Screen pixel position at mouse-down; it is one corner of the removal rectangle and the
    ''' origin of a drag.
    ''' </summary>
    Private X_Move_Start As Integer
    Private Y_Move_Start As Integer
    ''' <summary>
    ''' Screen pixel position at mouse-up in the move branch, compared with the start to reject tiny
    ''' drags.
    ''' </summary>
    Private X_Move_End As Integer
    Private Y_Move_End As Integer
    Private X_Move_Min As Integer
    Private X_Move_Max As Integer
    ''' <summary>
    ''' Maps logical series 0 to 4 to chart positions, from the tags "series8" to "series12". By
    ''' use: 0 holds raw data points, 1 the corrected-point line, 2 the edited points, 3 the
    ''' analytical curve and 4 the corrected-point symbols.
    ''' </summary>
    Private SeriesIndice(4) As Integer
    ''' <summary>
    ''' Axis state saved at a Ctrl+mouse-down in erase mode: 0 is bottom min, 1 left max, 2 bottom
    ''' max and 3 left min. tChart_OnZoom restores these so the selection rectangle does not leave
    ''' the chart zoomed.
    ''' </summary>
    Private Axes_MinMax(3) As Double
    ''' <summary>
    ''' Index 0 is the bottom axis and 1 the left axis. Both are captured after the data series are
    ''' added, and the reticule line spans AxeMin(iY) to AxeMax(iY).
    ''' </summary>
    Private AxeMin(1) As Double
    Private AxeMax(1) As Double
    ''' <summary>
    ''' Date offset for X, copied from UnitXshift only when the X unit is "date". Actualise_MinMax
    ''' subtracts it and Actualise_Reticule uses it as a lower clamp.
    ''' </summary>
    Private xOshift As Double
    Private yOshift As Double
    ''' <summary>
    ''' Scratch pair holding data X at index 0 and data Y at index 1; it is indexed by iX and iY
    ''' when points are added to the chart.
    ''' </summary>
    Private Val_Renamed(1) As Double
    ''' <summary>
    ''' Points removed during one Shift-held erase stroke. Rows 1 to 3 hold X, Y and the number tag,
    ''' and column 0 is left empty, so UBound(…, 2) = 0 means nothing is pending. The stroke is
    ''' flushed as one "add" stack record when Shift is released.
    ''' </summary>
    Private Del_Values_SI(,) As Double
    ''' <summary>
    ''' Label format of the bottom axis (date/time or value format), captured in Actualise_Graph and
    ''' used by Actualise_Series_Labels.
    ''' </summary>
    Private AxeX_F As String
    Private AxeY_F As String
    ''' <summary>
    ''' Set by a Ctrl+mouse-down in erase mode and cleared by any other mouse-down. While set,
    ''' mouse-up performs rectangle removal and tChart_OnZoom restores the saved axes.
    ''' </summary>
    Private Local_Flag_SelectRect As Boolean
    ''' <summary>
    ''' Set by DragPoint1_Drag and cleared at the end of the mouse-up recompute path. Together with
    ''' Navigation.Flag_Move_Pts, it makes mouse-up commit a moved point.
    ''' </summary>
    Private Flag_Serie_Locked As Boolean
    Private Axis_Auto(1) As Boolean
    ''' <summary>
    ''' Mouse-down position; if the mouse-up lies within 1 pixel of it on both axes, the gesture
    ''' counts as a click.
    ''' </summary>
    Private clickLocation As New System.Drawing.Point(0, 0)
    ''' <summary>
    ''' Raised by the mouse-up handler and handled by this form itself, so series and background
    ''' clicks are only recognised after a still click.
    ''' </summary>
    Public Event clickbackground(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event clickseries(ByVal sender As Object, ByVal s As Styles.Series, ByVal valueIndex As Integer, ByVal e As System.Windows.Forms.MouseEventArgs)
    Private Sub frmGEN_Graph_EditPoints_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData divided by &H10000 brings the modifier bits down: Shift = 1, Control = 2, Alt =
        ' 4. A value of 1 therefore means Shift alone.
        Dim shift As Short = eventArgs.KeyData \ &H10000

        ' Publishes the key and its modifiers (masked to those three bits) for other forms; KeyUp
        ' resets both to 0.
        With Navigation
            .Reticule_GraphType = "EditPoints"
            .Reticule_Focus = frmIndex
            .Flag_KeyCode = KeyCode
            .Flag_KeyShift = shift And 7
        End With

        Dim tmax As Double
        Dim tmin As Double
        Dim trange As Double
        Dim tinterval As Double
        Dim tvalue As Double
        ' When iX = 1, data X is drawn on the left axis, so the reticule moves within the left
        ' axis range instead of the bottom one.
        If iX = 1 Then
            tmax = TChart.Axes.Left.Maximum
            tmin = TChart.Axes.Left.Minimum
        Else
            tmax = TChart.Axes.Bottom.Maximum
            tmin = TChart.Axes.Bottom.Minimum
        End If
        trange = tmax - tmin
        ' An axis with no width would give a zero step, so the key is ignored.
        If trange < 1.0E-30 Then Exit Sub
        tvalue = frmReticule_value
        ' The step is 1/500 of the axis range, or 1/30 with Shift alone. For an axis from 0 to
        ' 100, Left moves 0.2, or 3.333 with Shift, and the value is clamped to the axis ends.
        ' Only Left and Right are handled.
        tinterval = trange / 500.0#
        If (shift = 1) Then tinterval = trange / 30.0#
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Left
                tvalue = tvalue - tinterval
                If tvalue < tmin Then tvalue = tmin
                ' The new position goes through Navigation.Reticule_Value before
                ' Select_Retour_Reticule runs.
                Navigation.Reticule_Value = tvalue
                Select_Retour_Reticule()
            Case System.Windows.Forms.Keys.Right
                tvalue = tvalue + tinterval
                If tvalue > tmax Then tvalue = tmax
                Navigation.Reticule_Value = tvalue
                Select_Retour_Reticule()
        End Select

    End Sub
    Private Sub frmGEN_Graph_EditPoints_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Every character is passed to frmGEN_Main.KeyPress_Hack and then swallowed: KeyAscii is
        ' forced to 0, so Handled is always set and the character never reaches the chart.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        frmGEN_Main.KeyPress_Hack(KeyAscii)
        KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub frmGEN_Graph_EditPoints_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Releasing any key clears the shared key state set by KeyDown.
        Dim shift As Short = eventArgs.KeyData \ &H10000
        With Navigation
            .Flag_KeyCode = 0
            .Flag_KeyShift = 0
        End With
    End Sub

    Private Sub frmGEN_Graph_EditPoints_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The form receives keys before the focused chart, which is what lets the arrow keys move
        ' the reticule.
        KeyPreview = True

        ' The global Indice must already name this graph before the form loads.
        frmIndex = Indice

        Text = "curve fitting - " & VAR_InfoProperties(frmIndex).Name
        ' Flag_Load stays true during setup so the Resize handler does not save the geometry being
        ' applied.
        Navigation.Flag_Load = True
        Me.Left = VAR_DisplayGraph_EditPoints(frmIndex).FrmLeft
        Me.Top = VAR_DisplayGraph_EditPoints(frmIndex).FrmTop
        ' A saved height is used only above 67, and a saved width only above 66; otherwise the
        ' size defaults to 400. For example, a stored height of 50 gives 400.
        If VAR_DisplayGraph_EditPoints(frmIndex).FrmHeight > 67 Then
            Me.Height = VAR_DisplayGraph_EditPoints(frmIndex).FrmHeight
        Else
            Me.Height = 400
        End If
        If VAR_DisplayGraph_EditPoints(frmIndex).FrmWidth > 66 Then
            Me.Width = VAR_DisplayGraph_EditPoints(frmIndex).FrmWidth
        Else
            Me.Width = 400
        End If
        '*** check if the left and the top correspond to the main window size
        '*** note : valid only when .graphs.. page
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66

        ' Tags must be set first, because Actualise_Series_Indice parses them to fill
        ' SeriesIndice.
        initTChartDesc()
        Actualise_Series_Indice()
        Actualise_Series_Properties()
        Navigation.Feuille_Visible(FORM_GEN_GRAPH_EDITPOINTS) = True
        Navigation.Flag_Load = False

        ' Starts the erase accumulator empty, with column 0 only.
        ReDim Del_Values_SI(3, 0)
        ' The right axis is fixed to 0 to 1 and serves as the vertical axis of bar series 5.
        With TChart.Axes.Right
            .Visible = False
            .Automatic = False
            .SetMinMax(0, 1)

        End With
        With TChart.Axes
            .Left.FixedLabelSize = False
            .Bottom.FixedLabelSize = False
        End With
        For ik As Integer = 0 To TChart.Series.Count - 1
            TChart.Series(ik).Legend.Visible = False
        Next
        Dim Bar1 As Styles.Bar
        ' Series 5 is cast to Bar here, so it must be a bar series. Actualise_BlocTimes casts it
        ' to HorizBar instead when the axes are swapped.
        Bar1 = TChart.Series(5)
        With Bar1
            .VertAxis = Styles.VerticalAxis.Right
            .CustomBarWidth = 1
            .Marks.Style = MarksStyles.Label
            .Marks.MultiLine = True
            .UseOrigin = False
        End With
        TChart.Series(5) = Bar1
        ' The top axis is also fixed to 0 to 1; the HorizBar form of series 5 uses it.
        With TChart.Axes.Top
            .Visible = False
            .Automatic = False
            .SetMinMax(0, 1)
        End With
        ' The chart fills the client area; Resize repeats this.
        TChart.SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)

        ' DragPoint1 is attached to the series titled "edited data points"; if no title matches,
        ' the tool keeps the series it already had.
        For Each s As Styles.Series In TChart.Series
            If s.Title.Equals("edited data points") Then
                DragPoint1.Series = s
            End If
        Next

    End Sub

    Private Sub frmGEN_Graph_EditPoints_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.LostFocus
        ' Geometry is saved only when the form is not minimized, so an icon-sized window is never
        ' stored.
        If Me.WindowState <> FormWindowState.Minimized Then
            VAR_DisplayGraph_EditPoints(frmIndex).FrmLeft = Me.Left
            VAR_DisplayGraph_EditPoints(frmIndex).FrmTop = Me.Top
            VAR_DisplayGraph_EditPoints(frmIndex).FrmHeight = Me.Height
            VAR_DisplayGraph_EditPoints(frmIndex).FrmWidth = Me.Width
        End If
    End Sub

    Private Sub frmGEN_Graph_EditPoints_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        Dim Shift As Short
        ' During a global unload, marking the graph hidden makes the user-close branch below skip.
        If Navigation.Flag_Unload_Feuilles = True Then
            VAR_DisplayGraph_EditPoints(frmIndex).Visible = False
        End If
        ' On a user close of a visible graph: hide it, close the display dialog, save geometry
        ' through the LostFocus handler, then act on the stored modifier value.
        If eventArgs.CloseReason = CloseReason.UserClosing And VAR_DisplayGraph_EditPoints(frmIndex).Visible Then
            VAR_DisplayGraph_EditPoints(frmIndex).Visible = False
            frmGEN_DisplayGraph_EditPoints.Close()
            frmGEN_Graph_EditPoints_LostFocus(eventSender, eventArgs)
            Shift = Navigation.Flag_KeyShift
            ' Value 2 is what KeyDown stores when only Control is held.
            Select Case Shift
                Case 2 'maj
                    GEN_Nettoyage_Ecran_Perm()
            End Select
            Navigation.Flag_KeyShift = 0
        End If
        ' Cancel is read and written back unchanged, so closing is never cancelled here.
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub frmGEN_Graph_EditPoints_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

        ' Resizes during initialization and while minimized are ignored, so no geometry is saved
        ' and the chart is not resized to a collapsed client area.
        If Navigation.Flag_Initialization Then Exit Sub
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        'set the bounds for the Tchart when the window is restored from the minimized state
        'whether the state is maximized or normal

        If Not Navigation.Flag_Load Then
            VAR_DisplayGraph_EditPoints(frmIndex).FrmLeft = Me.Left
            VAR_DisplayGraph_EditPoints(frmIndex).FrmTop = Me.Top
            VAR_DisplayGraph_EditPoints(frmIndex).FrmHeight = Me.Height
            VAR_DisplayGraph_EditPoints(frmIndex).FrmWidth = Me.Width
        End If
        ' The chart is resized to the client area on every accepted resize, including a restore
        ' from minimized.
        TChart.SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
    End Sub

    Private Sub frmGEN_Graph_EditPoints_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Geometry is stored only in the normal window state, so maximized and minimized sizes are
        ' not persisted.
        If (Me.WindowState <> FormWindowState.Minimized) And (Me.WindowState <> FormWindowState.Maximized) Then
            VAR_DisplayGraph_EditPoints(frmIndex).Visible = False
            VAR_DisplayGraph_EditPoints(frmIndex).FrmLeft = Me.Left
            VAR_DisplayGraph_EditPoints(frmIndex).FrmTop = Me.Top
            VAR_DisplayGraph_EditPoints(frmIndex).FrmHeight = Me.Height
            VAR_DisplayGraph_EditPoints(frmIndex).FrmWidth = Me.Width
        End If
        If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) = True Then frmGEN_DisplayGraph_EditPoints.Close()
        Navigation.Feuille_Visible(FORM_GEN_GRAPH_EDITPOINTS) = False
        ' Clearing the global slot for this index removes the stored reference to this form in
        ' frmVAR_Graph_EditPoints.
        frmVAR_Graph_EditPoints(frmIndex) = Nothing

    End Sub

    Private Sub tChart_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The print menu is enabled and tagged with "E" plus the graph index, for example "E3".
        frmGEN_Main.mnuFilePrint.Enabled = True
        frmGEN_Main.mnuFilePrint.Tag = "E" & frmIndex
    End Sub
    Private Sub tChart_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TChart.Leave
        ' Leaving the chart saves geometry and disables the print menu.
        frmGEN_Graph_EditPoints_LostFocus(eventSender, eventArgs)
        frmGEN_Main.mnuFilePrint.Enabled = False
    End Sub
    Private Sub tChart_OnClickBackground(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.clickbackground
        ' With Resume Next, a failing statement is skipped and the next one runs.
        On Error Resume Next
        ' Adding a point on empty chart area needs both Shift held and add mode; otherwise the
        ' flag is cleared and nothing changes.
        If ((Not My.Computer.Keyboard.ShiftKeyDown) Or (Not Navigation.Flag_Add)) Then
            Navigation.Flag_ModifGraph_TeeChart = False
            Exit Sub
        Else
            Navigation.Modif = True
            Navigation.Flag_ModifGraph_TeeChart = True
        End If

        Dim Ik As Integer
        Dim facX As Double
        Dim MinSIX As Double
        Dim MaxSIX As Double
        Dim Facy As Double
        Dim ShiftX As Double
        Dim ShiftY As Double
        Dim X_Teechart As Double
        Dim Y_Teechart As Double
        Dim knotPt(,) As Double
        With VAR_InfoGraph_EditPoints(frmIndex)
            ' Exactly one of iX and iY is 1, so facX becomes 1/UnitXFactor in normal orientation
            ' or 1/UnitYFactor when swapped, always for the chart's horizontal value. With
            ' UnitXFactor 1000 and UnitXshift 2, a chart X of 5 gives SI (5 + 2) / 0.001 = 7000.
            ' Both factors must exceed 1E-30, even though only one is used per axis.
            If .UnitXFactor > 1.0E-30 Then
                facX = iY / .UnitXFactor + iX / .UnitYFactor
            Else
                Exit Sub
            End If
            If .UnitYFactor > 1.0E-30 Then
                Facy = iY / .UnitYFactor + iX / .UnitXFactor
            Else
                Exit Sub
            End If
            ' ShiftX and ShiftY are the negated unit shifts picked by the same 0/1 weights, so
            ' subtracting them adds the shift back before dividing by the factor.
            ShiftX = -iY * .UnitXshift - iX * .UnitYshift
            ShiftY = -iY * .UnitYshift - iX * .UnitXshift
            ' Converts the mouse pixels to chart values through series 0's axes.
            X_Teechart = TChart.Series(0).XScreenToValue(e.X)
            Y_Teechart = TChart.Series(0).YScreenToValue(e.Y)
            MinSIX = VAR_GraphData(frmIndex).EndPoints_Value(1, 1)
            MaxSIX = VAR_GraphData(frmIndex).EndPoints_Value(1, 2)
            ' iY*X + iX*Y picks whichever chart coordinate holds data X. It is compared with the
            ' data X of the two end points, and a value outside their interval is refused.
            If iY * X_Teechart + iX * Y_Teechart > MaxSIX Then
                MsgBox("error : X cannot be larger than end points")
                Exit Sub
            End If
            If iY * X_Teechart + iX * Y_Teechart < MinSIX Then
                MsgBox("error : X cannot be lower than end points")
                Exit Sub
            End If
            ' Locate looks for an exact X match and returns -1 if there is none. The edited
            ' series, the added series (2) and the corrected symbols are checked in turn. A match
            ' on a corrected point whose tag is negative (already removed) does not count.
            Ik = -1
            With TChart
                If .Series(SeriesIndice(2)).Count > 0 Then Ik = .Series(SeriesIndice(2)).XValues.Locate(X_Teechart)
                If .Series(2).Count > 0 And Ik <= -1 Then Ik = .Series(2).XValues.Locate(X_Teechart)
                If .Series(SeriesIndice(4)).Count > 0 And Ik <= -1 Then
                    Ik = .Series(SeriesIndice(4)).XValues.Locate(X_Teechart)
                    If Ik > -1 Then
                        ' Chart indices start at 0 while the tables start at 1, hence Ik + 1.
                        If VAR_EditPoints_Cor(frmIndex).Values_SI(3, (Ik + 1)) < 0 Then
                            Ik = -1
                        End If
                    End If
                End If
            End With
            If Ik > -1 Then
                MsgBox("a point already exist with this abscissa.")
                Exit Sub
            End If
            With VAR_DataPoints_Added(frmIndex)
                .NbPoints = .NbPoints + 1
                ' ReDim Preserve may grow only the last dimension, which is why points are stored
                ' as columns of a (3, n) array.
                ReDim Preserve .Values_SI(3, .NbPoints)
                ' Row 1 + iX receives the horizontal chart value, so when swapped (iX = 1) the
                ' chart X fills row 2, which holds data Y.
                .Values_SI(1 + iX, .NbPoints) = (X_Teechart - ShiftX) / facX
                .Values_SI(1 + iY, .NbPoints) = (Y_Teechart - ShiftY) / Facy
                ' Added points are numbered after all corrected points. With 40 corrected points,
                ' the third added point gets 43; the rest of the form uses "tag ≥ Cor.NbPoints +
                ' 1" to recognise added points.
                .Values_SI(3, .NbPoints) = .NbPoints + VAR_EditPoints_Cor(frmIndex).NbPoints
                ReDim knotPt(3, 1)
                knotPt(1, 1) = .Values_SI(1, .NbPoints)
                knotPt(2, 1) = .Values_SI(2, .NbPoints)
                ' The stack record carries the new point with its number negated, under the
                ' "remove" tag.
                knotPt(3, 1) = -(.NbPoints + VAR_EditPoints_Cor(frmIndex).NbPoints)
                With frmGEN_EditPoints.Stack
                    .Tag = "remove"
                    .VarStack = knotPt.Clone
                    .Write_Record()
                End With
                ' Turning this flag on makes Actualise_Graph draw series 2 (added points).
                VAR_DisplayGraph_EditPoints(frmIndex).AddedPoints = True
                ' After the tables change, Actualisation_EditPoints runs before Select_Moteur, and
                ' the editing dialog is refreshed only if it is open.
                Actualisation_EditPoints()
                Select_Moteur()
                If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True Then
                    frmGEN_EditPoints.Actualise_Frames()
                End If
                Navigation.Flag_ModifGraph_TeeChart = False
                Exit Sub
            End With
        End With
        Navigation.Flag_ModifGraph_TeeChart = False
    End Sub
    Private Sub tChart_OnClickSeries(ByVal sender As Object, ByVal s As Styles.Series, ByVal valueIndex As Integer, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.clickseries
        '*** v8.3.2.6 - correction bug dû à la mise en place du fit pour les knots
        '*** erreur non trappée donc ajout blindage avec les true/false
        On Error GoTo L3
        ' In erase mode, clicks on series do nothing; erasing is done on mouse move and mouse up.
        If Navigation.Flag_Gomme = True Then
            Exit Sub
        End If

        ' Tools(0) is active only in move mode (see Actualise_Graph). In move mode, the click just
        ' records which point to move; the mouse-up handler commits it.
        If (Navigation.Flag_Move_Pts = False) Then
            TChart.Tools(0).Active = False
        Else
            IndexPtsMv = valueIndex
            '*** pb TeeChart : ne revoie pas l'index de la série mais son nom
            IndexSerMv = TChart.Series.IndexOf(s)
            Exit Sub
        End If

        ' Add, remove and inspect all require Shift held.
        If Not My.Computer.Keyboard.ShiftKeyDown Then Exit Sub

        Dim Ipts As Integer
        Dim IndexSer As Integer
        Ipts = valueIndex
        IndexSer = TChart.Series.IndexOf(s)
        Dim k As Integer
        Dim Ifind As Integer
        Dim Ifind1 As Integer
        Dim facX As Double
        Dim MinSIX As Double
        Dim MaxSIX As Double
        Dim Facy As Double
        Dim ShiftX As Double
        Dim ShiftY As Double
        Dim X_Teechart As Double
        Dim Y_Teechart As Double
        Dim knotPt(,) As Double
        With VAR_InfoGraph_EditPoints(frmIndex)
            If .UnitXFactor > 1.0E-30 Then
                facX = iY / .UnitXFactor + iX / .UnitYFactor
            Else
                GoTo L3
            End If
            If .UnitYFactor > 1.0E-30 Then
                Facy = iY / .UnitYFactor + iX / .UnitXFactor
            Else
                GoTo L3
            End If
            ShiftX = -iY * .UnitXshift - iX * .UnitYshift
            ShiftY = -iY * .UnitYshift - iX * .UnitXshift
            ' The clicked point's own coordinates are used, not the mouse position.
            X_Teechart = TChart.Series(IndexSer).XValues.Value(Ipts)
            Y_Teechart = TChart.Series(IndexSer).YValues.Value(Ipts)
            MinSIX = VAR_GraphData(frmIndex).EndPoints_Value(1, 1)
            MaxSIX = VAR_GraphData(frmIndex).EndPoints_Value(1, 2)
            ' With neither add nor remove mode on, a dialog shows the 1-based point number and its
            ' coordinates to three decimals; value index 4 shows "Point # 5".
            If Not Navigation.Flag_Remove And Not Navigation.Flag_Add Then
                Dim msg = "Point # " & (Ipts + 1).ToString & vbCrLf &
                    "(x, y): (" & Format(X_Teechart, "0.000") & ", " & Format(Y_Teechart, "0.000") & ")"
                Dim style = MsgBoxStyle.OkOnly
                Dim title = "(X, Y)"
                Dim response = MsgBox(msg, style, title)
                Navigation.Flag_ModifGraph_TeeChart = False
                Exit Sub
            ElseIf Navigation.Flag_Add Then
                Select Case TChart.Series.IndexOf(s)
                    Case SeriesIndice(2)
                        MsgBox("error : Point already exist")
                        GoTo L3
                    Case 2
                        MsgBox("error : Added point already exist")
                        GoTo L3
                    Case SeriesIndice(4)
                        k = Ipts + 1
                        If VAR_EditPoints_Cor(frmIndex).Values_SI(3, k) > 0.0# Then
                            MsgBox("error : Point already exist")
                            GoTo L3
                        End If
                End Select
                Dim X_mouse As Double = iY * X_Teechart + iX * Y_Teechart

                ' Unlike the background click, the bounds here are inclusive, so a point lying
                ' exactly on an end abscissa is refused.
                If X_mouse >= MaxSIX Then
                    MsgBox("error : X cannot be larger than end points")
                    GoTo L3
                End If
                If X_mouse <= MinSIX Then
                    MsgBox("error : X cannot be lower than end points")
                    GoTo L3
                End If
                ReDim knotPt(3, 1)
                With VAR_DataPoints_Added(frmIndex)
                    .NbPoints = .NbPoints + 1
                    ReDim Preserve .Values_SI(3, .NbPoints)
                    .Values_SI(1 + iX, .NbPoints) = (X_Teechart - ShiftX) / facX
                    .Values_SI(1 + iY, .NbPoints) = (Y_Teechart - ShiftY) / Facy
                    .Values_SI(3, .NbPoints) = .NbPoints + VAR_EditPoints_Cor(frmIndex).NbPoints
                    knotPt(1, 1) = .Values_SI(1, .NbPoints)
                    knotPt(2, 1) = .Values_SI(2, .NbPoints)
                    knotPt(3, 1) = -(.NbPoints + VAR_EditPoints_Cor(frmIndex).NbPoints)
                End With
                With frmGEN_EditPoints.Stack
                    .Tag = "remove"
                    .VarStack = knotPt.Clone
                    .Write_Record()
                End With
            Else
                ' In remove mode, points at or beyond the upper end abscissa are refused with the
                ' "last point" message.
                If Navigation.Flag_Remove Then
                    Dim X_mouse As Double = iY * X_Teechart + iX * Y_Teechart
                    If X_mouse >= MaxSIX Then
                        MsgBox("error : last point cannot be removed")
                        GoTo L3
                    End If
                    If X_mouse <= MinSIX Then
                        MsgBox("error : X cannot be lower than end points")
                        GoTo L3
                    End If
                    ReDim knotPt(3, 1)
                    Select Case IndexSer
                        Case SeriesIndice(4)
                            ' Corrected symbols: the k < NbPoints test also excludes the final
                            ' corrected point. Removal marks the corrected tag -1, follows the
                            ' NoCor link to the raw point and marks it -1, and negates the link so
                            ' Abs can still recover it.
                            With VAR_EditPoints_Cor(frmIndex)
                                If .NbPoints = 0 Then GoTo L0
                                k = Ipts + 1
                                If k > 0 And k < .NbPoints Then
                                    If .Values_SI(3, k) > 0.0# Then
                                        .Values_SI(3, k) = -1
                                        Ifind = Int(Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, k)))
                                        VAR_DataPoints(frmIndex).Values_SI(3, Ifind) = -1
                                        VAR_EditPoints_NoCor(frmIndex).Values_SI(3, k) = -Ifind
                                        knotPt(1, 1) = .Values_SI(1, k)
                                        knotPt(2, 1) = .Values_SI(2, k)
                                        ' This record stores the positive corrected index under
                                        ' the "add" tag.
                                        knotPt(3, 1) = k

                                        With frmGEN_EditPoints.Stack
                                            .Tag = "add"
                                            .VarStack = knotPt.Clone
                                            .Write_Record()
                                        End With

                                        GoTo L1
                                    End If
                                End If
                            End With
                        ' Added series: scan the added points for the one whose X locates at the
                        ' clicked chart index. A negative tag means it is already removed, so
                        ' nothing happens; otherwise its tag is negated.
                        Case 2
                            With VAR_DataPoints_Added(frmIndex)
                                If .NbPoints = 0 Then GoTo L0
                                For k = 1 To .NbPoints
                                    Ifind = TChart.Series(2).XValues.Locate(VAR_GraphData(frmIndex).AddedPoints_Value(1, k))
                                    If Ifind = Ipts Then
                                        If .Values_SI(3, k) < 0.0# Then GoTo L0
                                        knotPt(1, 1) = .Values_SI(1, k)
                                        knotPt(2, 1) = .Values_SI(2, k)
                                        knotPt(3, 1) = .Values_SI(3, k)
                                        .Values_SI(3, k) = -.Values_SI(3, k)
                                        Exit For
                                    End If
                                Next k
                                With frmGEN_EditPoints.Stack
                                    .Tag = "add"
                                    .VarStack = knotPt.Clone
                                    .Write_Record()
                                End With

                                GoTo L1
                            End With

                        ' Edited series: a tag of at least Cor.NbPoints + 1 is an added point
                        ' whose number is tag minus Cor.NbPoints. With 40 corrected points, tag 43
                        ' is added point 3. Any other tag is a corrected index and goes through
                        ' the same chain as corrected removal.
                        Case SeriesIndice(2)
                            With VAR_EditPoints(frmIndex)
                                If .NbPoints = 0 Then GoTo L0
                                k = Ipts + 1

                                If k > 0 And k < .NbPoints Then
                                    If .Values_SI(3, k) >= (VAR_EditPoints_Cor(frmIndex).NbPoints + 1) Then
                                        Ifind = .Values_SI(3, k) - VAR_EditPoints_Cor(frmIndex).NbPoints
                                        VAR_DataPoints_Added(frmIndex).Values_SI(3, Ifind) = -.Values_SI(3, k)
                                    Else
                                        '*** v8.3.2.6 - correction bug dû à la mise en place du fit pour les knots
                                        Ifind = .Values_SI(3, k)
                                        VAR_EditPoints_Cor(frmIndex).Values_SI(3, Ifind) = -1
                                        Ifind1 = Int(Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ifind)))
                                        VAR_DataPoints(frmIndex).Values_SI(3, Ifind1) = -1
                                        VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ifind) = -Ifind1
                                    End If
                                    knotPt(1, 1) = .Values_SI(1, k)
                                    knotPt(2, 1) = .Values_SI(2, k)
                                    knotPt(3, 1) = .Values_SI(3, k)

                                    With frmGEN_EditPoints.Stack
                                        .Tag = "add"
                                        .VarStack = knotPt.Clone
                                        .Write_Record()
                                    End With

                                    GoTo L1
                                End If
                            End With
                        ' The remaining series cannot be edited by clicking; each gets its own
                        ' message.
                        Case SeriesIndice(0)
                            MsgBox("for editing, it is easier to display only the edited datapoints, not the raw datapoints")
                        Case 1
                            MsgBox("end points cannot be removed on the graph, use the dialog box")
                        Case SeriesIndice(3)
                            MsgBox(" analytical curve cannot be removed")
                        Case 3
                            MsgBox(" knots cannot be removed")
                        Case 4
                            MsgBox(" min-max cannot be removed")
                    End Select
                End If
' L0 is where "nothing to remove" cases land; they leave through L3 without refreshing.
L0:
                GoTo L3
            End If

' Shared success path for add and remove: mark the document modified, then rebuild the tables,
' re-run, and refresh the dialog.
L1:
            Navigation.Modif = True
            Navigation.Flag_ModifGraph_TeeChart = True
            Actualisation_EditPoints()
            Select_Moteur()
            If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = True Then
                frmGEN_EditPoints.Actualise_Frames()
            End If
            Exit Sub
        End With
L3:
        Navigation.Flag_ModifGraph_TeeChart = False
    End Sub
    Private Sub tChart_OnDblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TChart.DoubleClick

        On Error GoTo L0
        ' The flag is held true while the display dialog opens, and cleared on both the normal and
        ' the error path.
        Navigation.Flag_ModifGraph_TeeChart = True
        Indice = frmIndex
        If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) = True Then
            ' A dialog open for another graph index is closed, so it reopens for this graph with
            ' Indice = frmIndex.
            If Not frmGEN_DisplayGraph_EditPoints.frmIndex = frmIndex Then
                frmGEN_DisplayGraph_EditPoints.Close()
                Indice = frmIndex
            End If
        End If
        If Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_EditPoints) = True Then
            Navigation.SStab = 0
            frmGEN_DisplayGraph_EditPoints.Activate()
        Else
            ' Flag_Initialization is held true around Show and notFirstTime; this form's Resize
            ' handler skips while it is set.
            Navigation.Flag_Initialization = True
            frmGEN_DisplayGraph_EditPoints.Show()
            frmGEN_DisplayGraph_EditPoints.notFirstTime()
            Navigation.Flag_Initialization = False
            frmGEN_DisplayGraph_EditPoints.Actualise_Frames()
            Navigation.SStab = 0
            frmGEN_DisplayGraph_EditPoints.SSTab1.Focus()
        End If
        Navigation.Flag_ModifGraph_TeeChart = False
        Exit Sub
L0:
        Navigation.Flag_ModifGraph_TeeChart = False
    End Sub
    Private Sub tChart_OnMouseDownEvent(ByVal sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TChart.MouseDown
        ' Recorded for every mouse-down; these pixels are a rectangle corner in erase mode and the
        ' drag origin in move mode.
        X_Move_Start = eventArgs.X
        Y_Move_Start = eventArgs.Y

        ' Ctrl+mouse-down in erase mode arms the rectangle selection and saves the axes, because
        ' the same drag also zooms the chart and tChart_OnZoom must undo that.
        If Navigation.Flag_Gomme = True And My.Computer.Keyboard.CtrlKeyDown = True Then
            Axes_MinMax(0) = TChart.Axes.Bottom.Minimum
            Axes_MinMax(1) = TChart.Axes.Left.Maximum
            Axes_MinMax(2) = TChart.Axes.Bottom.Maximum
            Axes_MinMax(3) = TChart.Axes.Left.Minimum
            Axis_Auto(0) = TChart.Axes.Bottom.Automatic
            Axis_Auto(1) = TChart.Axes.Left.Automatic

            Local_Flag_SelectRect = True
        Else
            Local_Flag_SelectRect = False
        End If
    End Sub

    Private Sub tChart_OnMouseMoveEvent(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TChart.MouseMove

        Dim Ipts As Integer
        Dim Ifind As Integer
        Dim Ifind1 As Integer
        Dim IndexSer As Integer
        Dim Ik As Integer
        Dim i As Integer
        Dim j As Integer
        Dim del_X As Double
        Dim del_Y As Double
        Dim knotPt(3) As Double
        ' The hit box is ±1/60 of each axis range around the pointer; an X range from 0 to 120
        ' gives ±2 units.
        del_X = (TChart.Axes.Bottom.Maximum - TChart.Axes.Bottom.Minimum) / 60
        del_Y = (TChart.Axes.Left.Maximum - TChart.Axes.Left.Minimum) / 60

        On Error Resume Next
        ' Move mode ignores mouse movement. Otherwise the corrected symbols' cursor is reset, and
        ' only erase mode continues.
        If Navigation.Flag_Move_Pts = True Then Exit Sub
        TChart.Series(SeriesIndice(4)).Cursor = System.Windows.Forms.Cursors.Default
        If Navigation.Flag_Gomme = False Then Exit Sub
        ' Once Shift is released, all points erased during the stroke go to the stack as one "add"
        ' record and the accumulator is reset.
        If Not My.Computer.Keyboard.ShiftKeyDown Then
            If UBound(Del_Values_SI, 2) > 0 Then
                With frmGEN_EditPoints.Stack
                    .Tag = "add"
                    .VarStack = Del_Values_SI.Clone
                    .Write_Record()
                End With
                ReDim Del_Values_SI(3, 0)
            End If
            Exit Sub
        End If
        ' knotPt of size 0 means nothing has been captured in this event. Each block below
        ' snapshots only while UBound < 3, so the first erased point of the event is the one
        ' recorded.
        ReDim knotPt(0)
        IndexSer = -1
        ' Scan the edited series for points inside the hit box; if several match, the last one
        ' wins.
        For Ipts = 0 To TChart.Series(SeriesIndice(2)).Count - 1
            If (TChart.Series(SeriesIndice(2)).Item(Ipts).X > (TChart.Series(SeriesIndice(2)).XScreenToValue(e.X) - del_X)) And
                   TChart.Series(SeriesIndice(2)).Item(Ipts).X < (TChart.Series(SeriesIndice(2)).XScreenToValue(e.X) + del_X) Then
                If TChart.Series(SeriesIndice(2)).Item(Ipts).Y > (TChart.Series(SeriesIndice(2)).YScreenToValue(e.Y) - del_Y) And
                           TChart.Series(SeriesIndice(2)).Item(Ipts).Y < (TChart.Series(SeriesIndice(2)).YScreenToValue(e.Y) + del_Y) Then
                    IndexSer = Ipts
                End If
            End If
        Next Ipts
        If IndexSer > -1 And TChart.Series(SeriesIndice(2)).Count >= IndexSer Then
            With VAR_EditPoints(frmIndex)
                ' An edited point that is an added point has its added tag negated and is also
                ' deleted from series 2, so it disappears at once.
                If .Values_SI(3, IndexSer + 1) >= (VAR_EditPoints_Cor(frmIndex).NbPoints + 1) Then
                    Ifind = .Values_SI(3, IndexSer + 1) - VAR_EditPoints_Cor(frmIndex).NbPoints
                    VAR_DataPoints_Added(frmIndex).Values_SI(3, Ifind) = -.Values_SI(3, IndexSer + 1)
                    If TChart.Series(2).Count() > 0 Then
                        Ifind1 = TChart.Series(2).XValues.Locate(VAR_GraphData(frmIndex).EditPoints_Value(1, IndexSer + 1))
                        If Ifind1 > -1 Then
                            TChart.Series(2).Delete(Ifind1)
                        End If
                    End If
                Else
                    ' An edited point that is a corrected point goes through the corrected removal
                    ' chain, and its symbol is repainted in the background colour: black when the
                    ' symbol colour is red, red otherwise.
                    If .Values_SI(3, (IndexSer + 1)) > 0.0# Then
                        Ifind = .Values_SI(3, IndexSer + 1)
                        VAR_EditPoints_Cor(frmIndex).Values_SI(3, Ifind) = -1
                        Ifind1 = Int(Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ifind)))
                        VAR_DataPoints(frmIndex).Values_SI(3, Ifind1) = -1
                        VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ifind) = -Ifind1
                        If TChart.Series(SeriesIndice(4)).Count > 0 Then
                            If VAR_DisplayGraph_EditPoints(frmIndex).SymColor(1, 0) = Color.Red Then
                                CType(TChart.Series(SeriesIndice(4)), Points)(Ifind - 1).Color = Color.Black
                            Else
                                CType(TChart.Series(SeriesIndice(4)), Points)(Ifind - 1).Color = Color.Red
                            End If

                        End If
                        ' EditPoints_Cor_Value is kept in step, so a redraw draws the removed
                        ' symbol in the background colour (tags of -0.5 or less).
                        VAR_GraphData(frmIndex).EditPoints_Cor_Value(3, Ifind) = VAR_EditPoints_Cor(frmIndex).Values_SI(3, Ifind)
                    End If
                End If
                ReDim knotPt(3)
                For i = 1 To 3
                    knotPt(i) = .Values_SI(i, (IndexSer + 1))
                Next i
                ' The edited point's tag is negated only after its snapshot is taken, so the
                ' snapshot keeps the positive number.
                .Values_SI(3, (IndexSer + 1)) = -.Values_SI(3, (IndexSer + 1))
                TChart.Series(SeriesIndice(2)).Delete(IndexSer)
            End With
        End If

        IndexSer = -1
        ' Same hit test on the added-points series (2). The matching added entry is found by
        ' locating its X, negated if still positive, and deleted from both series 2 and the edited
        ' series.
        For Ipts = 0 To TChart.Series(2).Count - 1
            If (TChart.Series(2).Item(Ipts).X > (TChart.Series(2).XScreenToValue(e.X) - del_X)) And
                   TChart.Series(2).Item(Ipts).X < (TChart.Series(2).XScreenToValue(e.X) + del_X) Then
                If TChart.Series(2).Item(Ipts).Y > (TChart.Series(2).YScreenToValue(e.Y) - del_Y) And
                           TChart.Series(2).Item(Ipts).Y < (TChart.Series(2).YScreenToValue(e.Y) + del_Y) Then
                    IndexSer = Ipts
                End If
            End If
        Next Ipts
        If IndexSer > -1 And TChart.Series(2).Count >= IndexSer Then
            With VAR_DataPoints_Added(frmIndex)
                For Ipts = 1 To .NbPoints
                    If TChart.Series(2).XValues.Locate(VAR_GraphData(frmIndex).AddedPoints_Value(1, Ipts)) = IndexSer Then
                        If .Values_SI(3, Ipts) > 0 Then
                            If UBound(knotPt) < 3 Then
                                ReDim knotPt(3)
                                For Ik = 1 To 3
                                    knotPt(Ik) = .Values_SI(Ik, Ipts)
                                Next Ik
                            End If
                            .Values_SI(3, Ipts) = -.Values_SI(3, Ipts)
                        End If
                        TChart.Series(2).Delete(IndexSer)
                        If TChart.Series(SeriesIndice(2)).Count() > 0 Then
                            Ifind = TChart.Series(SeriesIndice(2)).XValues.Locate(VAR_GraphData(frmIndex).AddedPoints_Value(1, Ipts))
                            If Ifind > -1 Then
                                TChart.Series(SeriesIndice(2)).Delete(Ifind)
                            End If
                        End If
                        Exit For
                    End If
                Next Ipts
            End With
        End If

        IndexSer = -1
        ' Same hit test on the corrected-symbols series. The symbol is recoloured even if it was
        ' already removed, but the tables change only when its tag is positive.
        For Ipts = 0 To TChart.Series(SeriesIndice(4)).Count - 1
            If (TChart.Series(SeriesIndice(4)).Item(Ipts).X > (TChart.Series(SeriesIndice(4)).XScreenToValue(e.X) - del_X)) And
                   TChart.Series(SeriesIndice(4)).Item(Ipts).X < (TChart.Series(SeriesIndice(4)).XScreenToValue(e.X) + del_X) Then
                If TChart.Series(SeriesIndice(4)).Item(Ipts).Y > (TChart.Series(SeriesIndice(4)).YScreenToValue(e.Y) - del_Y) And
                           TChart.Series(SeriesIndice(4)).Item(Ipts).Y < (TChart.Series(SeriesIndice(4)).YScreenToValue(e.Y) + del_Y) Then
                    IndexSer = Ipts
                End If
            End If
        Next Ipts
        If IndexSer > -1 And TChart.Series(SeriesIndice(4)).Count >= IndexSer Then
            With VAR_EditPoints_Cor(frmIndex)
                If VAR_DisplayGraph_EditPoints(frmIndex).SymColor(1, 0) = Color.Red Then
                    CType(TChart.Series(SeriesIndice(4)), Points)(IndexSer).Color = Color.Black
                Else
                    CType(TChart.Series(SeriesIndice(4)), Points)(IndexSer).Color = Color.Red
                End If

                If .Values_SI(3, (IndexSer + 1)) > 0.0# Then
                    If UBound(knotPt) < 3 Then
                        ReDim knotPt(3)
                        For Ik = 1 To 2
                            knotPt(Ik) = .Values_SI(Ik, (IndexSer + 1))
                        Next Ik
                        ' After For Ik = 1 To 2, Ik equals 3, so this stores the 1-based corrected
                        ' index as the third value.
                        knotPt(Ik) = (IndexSer + 1)
                    End If
                    Ipts = IndexSer + 1
                    .Values_SI(3, Ipts) = -1
                    Ifind = Int(Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ipts)))
                    VAR_DataPoints(frmIndex).Values_SI(3, Ifind) = -1
                    VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ipts) = -Ifind
                    VAR_GraphData(frmIndex).EditPoints_Cor_Value(3, Ipts) = .Values_SI(3, Ipts)
                    If TChart.Series(SeriesIndice(2)).Count > 0 Then
                        Ifind = TChart.Series(SeriesIndice(2)).XValues.Locate(VAR_GraphData(frmIndex).EditPoints_Cor_Value(1, Ipts))
                        If Ifind > -1 Then
                            TChart.Series(SeriesIndice(2)).Delete(Ifind)
                        End If
                    End If
                End If
            End With
        End If
        ' Appends the snapshot. On the first append UBound is 0, so j = 1 and the array becomes
        ' (3, 1); the next append gets j = 2. Column 0 stays unused.
        If UBound(knotPt) = 3 Then
            j = UBound(Del_Values_SI, 2) + 1
            If UBound(Del_Values_SI, 2) < 1 Then ReDim Del_Values_SI(3, 1)
            ReDim Preserve Del_Values_SI(3, j)
            Del_Values_SI(1, j) = knotPt(1)
            Del_Values_SI(2, j) = knotPt(2)
            Del_Values_SI(3, j) = knotPt(3)
            Actualisation_EditPoints()
            Exit Sub
        End If

        Navigation.Flag_ModifGraph_TeeChart = False

    End Sub

    Private Sub TChart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TChart.MouseDown
        ' A second MouseDown handler; it keeps the pixel used to tell a still click from a drag in
        ' mouse-up.
        clickLocation.X = e.X
        clickLocation.Y = e.Y

    End Sub
    Private Sub tChart_OnMouseUpEvent(ByVal enventSender As Object, ByVal eventArgs As MouseEventArgs) Handles TChart.MouseUp

        ' With Resume Next, errors inside the rectangle scan or the move commit skip single
        ' statements rather than aborting the handler.
        On Error Resume Next

        Dim facX As Double
        Dim ShiftX As Double
        Dim Facy As Double
        Dim ShiftY As Double
        Dim Ifind As Integer
        Dim J As Integer
        Dim IndexSer As Integer
        Dim i As Integer
        Dim Ipts As Integer
        Dim XCenter As Double
        Dim YCenter As Double
        Dim ValBefore As Double
        Dim IndMvBefore As String
        Dim Ifind1 As Integer
        Dim IndexPts As Integer
        Dim Siname As String
        Dim StackInfo(,) As Double
        With VAR_InfoGraph_EditPoints(frmIndex)
            If .UnitXFactor > 1.0E-30 Then
                facX = iY / .UnitXFactor + iX / .UnitYFactor
            Else
                Exit Sub
            End If
            If .UnitYFactor > 1.0E-30 Then
                Facy = iY / .UnitYFactor + iX / .UnitXFactor
            Else
                Exit Sub
            End If
            ShiftX = -iY * .UnitXshift - iX * .UnitYshift
            ShiftY = -iY * .UnitYshift - iX * .UnitXshift

            '
            'pour le graph gomme
            '
            If Navigation.Flag_Gomme = True And My.Computer.Keyboard.CtrlKeyDown = True And Local_Flag_SelectRect = True Then
                ReDim StackInfo(3, 1)

                J = 0

                For IndexSer = 1 To VAR_EditPoints(frmIndex).NbPoints
                    ' Classify by tag, in this order. A tag up to FirstPoint_Nb + 0.25 is the
                    ' lower end point. A tag of at least Cor.NbPoints + 1 is an added point,
                    ' tested before the upper end so added numbers are not taken for it. A tag of
                    ' at least LastPoint_Nb - 0.25 is the upper end. Anything else is a corrected
                    ' point.
                    Select Case VAR_EditPoints(frmIndex).Values_SI(3, IndexSer)
                        Case Is <= VAR_EditPoints(frmIndex).FirstPoint_Nb + 0.25
                            Siname = "EndPts_min"
                        Case Is >= VAR_EditPoints_Cor(frmIndex).NbPoints + 1
                            Siname = "Added"
                        Case Is >= VAR_EditPoints(frmIndex).LastPoint_Nb - 0.25
                            Siname = "EndPts_max"
                        Case Else
                            Siname = "Cor"
                    End Select

                    ' Find where the point is drawn: the edited series at position IndexSer - 1 if
                    ' that series has points, else the corrected symbols or added series. Undrawn
                    ' points are skipped.
                    IndexPts = 0
                    If TChart.Series(SeriesIndice(2)).Count > 0 Then
                        IndexPts = SeriesIndice(2)
                        Ipts = IndexSer - 1
                    Else
                        Select Case Siname
                            Case "Cor"   '#8
                                If TChart.Series(SeriesIndice(4)).Count > 0 Then
                                    Ipts = VAR_EditPoints(frmIndex).Values_SI(3, IndexSer) - 1
                                    IndexPts = SeriesIndice(4)
                                End If
                            Case "Added"
                                If TChart.Series(2).Count > 0 Then
                                    Ipts = VAR_EditPoints(frmIndex).Values_SI(3, IndexSer) - VAR_EditPoints_Cor(frmIndex).NbPoints
                                    Ipts = TChart.Series(2).XValues.Locate(VAR_GraphData(frmIndex).AddedPoints_Value(1, Ipts))
                                    If Ipts < 0 Then
                                        GoTo L3
                                    End If
                                    IndexPts = 2
                                End If
                        End Select
                    End If

                    If IndexPts = 0 Then GoTo L3

                    XCenter = TChart.Series(IndexPts).CalcXPos(Ipts)
                    YCenter = TChart.Series(IndexPts).CalcYPos(Ipts)
                    ' A point is inside the rectangle when its offsets from the two corners have
                    ' opposite signs on both axes. With start x = 100, release x = 200 and point x
                    ' = 150, the product is 50 × -50 < 0, so it is inside. Points exactly on an
                    ' edge give 0 and are left out.
                    If (XCenter - X_Move_Start) * (XCenter - eventArgs.X) < 0.0# And (YCenter - Y_Move_Start) * (YCenter - eventArgs.Y) < 0.0# Then
                        Select Case Siname
                            Case "EndPts_min", "EndPts_max"
                                ' End points inside the rectangle are not removed; a warning is
                                ' shown and the scan moves on to the next point.
                                MsgBox("Warning : first or last point will not be removed." & vbCrLf & "Please use appropriate Up-and-Down boxes.")
                                GoTo L3
                            Case "Cor"   '#8
                                Ipts = VAR_EditPoints(frmIndex).Values_SI(3, IndexSer)
                                VAR_EditPoints_Cor(frmIndex).Values_SI(3, Ipts) = -1
                                Ifind = Int(Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ipts)))
                                VAR_DataPoints(frmIndex).Values_SI(3, Ifind) = -1
                                VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ipts) = -Ifind
                            Case "Added"
                                Ipts = VAR_EditPoints(frmIndex).Values_SI(3, IndexSer) - VAR_EditPoints_Cor(frmIndex).NbPoints
                                VAR_DataPoints_Added(frmIndex).Values_SI(3, Ipts) = -VAR_EditPoints(frmIndex).Values_SI(3, IndexSer)
                            Case Else
                                GoTo L10
                        End Select

                        ' Each removed point is appended as a column of X, Y and its tag, taken
                        ' from the edited table.
                        J = J + 1
                        ReDim Preserve StackInfo(3, J)
                        StackInfo(1, J) = VAR_EditPoints(frmIndex).Values_SI(1, IndexSer)
                        StackInfo(2, J) = VAR_EditPoints(frmIndex).Values_SI(2, IndexSer)
                        StackInfo(3, J) = VAR_EditPoints(frmIndex).Values_SI(3, IndexSer)
                    Else
                        ' When data X is horizontal, rows ascend in screen X, so the scan stops at
                        ' the first point that is outside and lies right of the release X.
                        If iX = 0 And (XCenter - eventArgs.X) > 0.0# Then Exit For
                    End If
L3:
                Next IndexSer
L10:
                ' Second pass over the added-points series: added points inside the rectangle
                ' whose tag is not negative are recorded, and their tag is forced negative.
                If TChart.Series(2).Count > 0 Then
                    With VAR_DataPoints_Added(frmIndex)
                        For Ipts = 1 To .NbPoints
                            IndexSer = TChart.Series(2).XValues.Locate(VAR_GraphData(frmIndex).AddedPoints_Value(1, Ipts))
                            If IndexSer > -1 And .Values_SI(3, Ipts) >= 0.0# Then
                                XCenter = TChart.Series(2).CalcXPos(IndexSer)
                                YCenter = TChart.Series(2).CalcYPos(IndexSer)
                                If (XCenter - X_Move_Start) * (XCenter - eventArgs.X) < 0.0# And (YCenter - Y_Move_Start) * (YCenter - eventArgs.Y) < 0.0# Then
                                    J = J + 1
                                    ReDim Preserve StackInfo(3, J)
                                    StackInfo(1, J) = .Values_SI(1, Ipts)
                                    StackInfo(2, J) = .Values_SI(2, Ipts)
                                    StackInfo(3, J) = .Values_SI(3, Ipts)
                                    .Values_SI(3, Ipts) = -Math.Abs(.Values_SI(3, Ipts))
                                End If
                            End If
                        Next Ipts
                    End With
                End If

                ' The whole rectangle becomes one "add" stack record.
                With frmGEN_EditPoints.Stack
                    .Tag = "add"
                    .VarStack = StackInfo.Clone
                    .Write_Record()
                End With

            Else

                '
                'bouge les point
                '
                If Flag_Serie_Locked = True And Navigation.Flag_Move_Pts = True Then
                    ' Only points of the edited series can be moved, and the recorded index must
                    ' still be within that series.
                    If IndexSerMv <> SeriesIndice(2) Then GoTo L0
                    If IndexPtsMv + 1 > TChart.Series(IndexSerMv).Count Then GoTo L0

                    ReDim StackInfo(3, 2)
                    X_Move_End = eventArgs.X
                    Y_Move_End = eventArgs.Y

                    Dim RelMove_X As Double
                    Dim RelMove_Y As Double
                    Dim X_zoom As Double
                    Dim Y_zoom As Double
                    ' X_zoom and Y_zoom are the pixel positions of the axes' data extremes. A drag
                    ' below 1% of them on both axes is treated as no move. With X_zoom 500, a
                    ' 3-pixel drag gives 0.006, which is ignored if Y is small too.
                    X_zoom = TChart.Axes.Bottom.CalcXPosValue(TChart.Axes.Bottom.MaxXValue)
                    Y_zoom = TChart.Axes.Left.CalcYPosValue(TChart.Axes.Left.MinYValue)

                    If X_zoom <> 0.0# Then
                        RelMove_X = CDbl(X_Move_End - X_Move_Start) / X_zoom
                    Else
                        RelMove_X = 0.0#
                    End If
                    If Y_zoom <> 0.0# Then
                        RelMove_Y = CDbl(Y_Move_End - Y_Move_Start) / Y_zoom
                    Else
                        RelMove_Y = 0.0#
                    End If

                    If Math.Abs(RelMove_X) < 0.01 And Math.Abs(RelMove_Y) < 0.01 Then GoTo L0

                    ' DragPoint has already moved the point in the chart, so its current chart
                    ' values are converted back to SI. Val_Renamed(iX) is always data X and
                    ' Val_Renamed(iY) data Y, whatever the orientation.
                    Val_Renamed(0) = (TChart.Series(IndexSerMv).XValues.Value(IndexPtsMv) - ShiftX) / facX
                    Val_Renamed(1) = (TChart.Series(IndexSerMv).YValues.Value(IndexPtsMv) - ShiftY) / Facy
                    StackInfo(1, 1) = Val_Renamed(iX)
                    StackInfo(2, 1) = Val_Renamed(iY)

                    With VAR_EditPoints(frmIndex)
                        Select Case .Values_SI(3, (IndexPtsMv + 1))
                            Case Is <= .FirstPoint_Nb + 0.25
                                Siname = "EndPts_min"
                            Case Is >= VAR_EditPoints_Cor(frmIndex).NbPoints + 1
                                Siname = "Added"
                            Case Is >= .LastPoint_Nb - 0.25
                                Siname = "EndPts_max"
                            Case Else
                                Siname = "Cor"
                        End Select

                        ' Column 1 of StackInfo receives the new X, Y and number, and column 2 the
                        ' old values, for a "swap" record.
                        Select Case Siname
                            ' Moving an end point overrides the lower end with explicit values.
                            ' The underlying corrected and raw entries are tagged -0.5, which
                            ' Actualise_EditPoints_Cor draws in the background colour, like -1.
                            Case "EndPts_min"
                                With VAR_EditPoints(frmIndex)
                                    StackInfo(1, 2) = .LowerX_Values_SI
                                    StackInfo(2, 2) = .LowerY_Values_SI
                                    StackInfo(3, 2) = .Values_SI(3, 1)
                                    .LowerX_Type = "value"
                                    .LowerY_Type = "value"
                                    .LowerX_Values_SI = Val_Renamed(iX)
                                    .LowerY_Values_SI = Val_Renamed(iY)
                                    StackInfo(3, 1) = .FirstPoint_Nb - 0.25
                                    VAR_EditPoints_Cor(frmIndex).Values_SI(3, .FirstPoint_Nb) = -0.5
                                    IndexSer = Int(Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, .FirstPoint_Nb)))
                                    VAR_DataPoints(frmIndex).Values_SI(3, IndexSer) = -0.5
                                    VAR_EditPoints_NoCor(frmIndex).Values_SI(3, .FirstPoint_Nb) = -IndexSer
                                End With
                            Case "EndPts_max"
                                With VAR_EditPoints(frmIndex)
                                    StackInfo(1, 2) = .LargerX_Values_SI
                                    StackInfo(2, 2) = .LargerY_Values_SI
                                    StackInfo(3, 2) = .Values_SI(3, .NbPoints)
                                    .LargerX_Type = "value"
                                    .LargerY_Type = "value"
                                    .LargerX_Values_SI = Val_Renamed(iX)
                                    .LargerY_Values_SI = Val_Renamed(iY)
                                    StackInfo(3, 1) = .LastPoint_Nb + 0.25
                                    VAR_EditPoints_Cor(frmIndex).Values_SI(3, .LastPoint_Nb) = -0.5
                                    IndexSer = Int(Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, .LastPoint_Nb)))
                                    VAR_DataPoints(frmIndex).Values_SI(3, IndexSer) = -0.5
                                    VAR_EditPoints_NoCor(frmIndex).Values_SI(3, .LastPoint_Nb) = -IndexSer
                                End With
                            ' An added point is moved in place, but only inside the end-point X
                            ' interval from VAR_InfoProperties, and only if it is not already
                            ' removed.
                            Case "Added"
                                Ipts = VAR_EditPoints(frmIndex).Values_SI(3, IndexPtsMv + 1) - VAR_EditPoints_Cor(frmIndex).NbPoints
                                If VAR_DataPoints_Added(frmIndex).Values_SI(3, Ipts) < 0.0# Then GoTo L0
                                With VAR_DataPoints_Added(frmIndex)
                                    If Val_Renamed(iX) < VAR_InfoProperties(frmIndex).LowerX_Values_SI Or Val_Renamed(iX) > VAR_InfoProperties(frmIndex).LargerX_Values_SI Then
                                        MsgBox("An added point cannot be outside end points interval")
                                        GoTo L0
                                    Else
                                        StackInfo(1, 2) = .Values_SI(1, Ipts)
                                        StackInfo(2, 2) = .Values_SI(2, Ipts)
                                        StackInfo(3, 2) = .Values_SI(3, Ipts)
                                        .Values_SI(1, Ipts) = Val_Renamed(iX)
                                        .Values_SI(2, Ipts) = Val_Renamed(iY)
                                        StackInfo(3, 1) = StackInfo(3, 2)
                                    End If
                                End With
                            ' A corrected point is never moved in place. A new added point is
                            ' appended at the new position and the corrected point is removed
                            ' through the usual chain. Column 1 gets the new added number and
                            ' column 2 the old corrected index.
                            Case "Cor"
                                Ipts = VAR_EditPoints(frmIndex).Values_SI(3, IndexPtsMv + 1)
                                If Ipts > VAR_EditPoints_Cor(frmIndex).NbPoints Then GoTo L0
                                If VAR_EditPoints_Cor(frmIndex).Values_SI(3, Ipts) < 0.0# Then GoTo L0
                                With VAR_EditPoints_Cor(frmIndex)
                                    StackInfo(1, 2) = .Values_SI(1, Ipts)
                                    StackInfo(2, 2) = .Values_SI(2, Ipts)
                                    StackInfo(3, 2) = Ipts
                                    If Val_Renamed(iX) < VAR_InfoProperties(frmIndex).LowerX_Values_SI Or Val_Renamed(iX) > VAR_InfoProperties(frmIndex).LargerX_Values_SI Then
                                        MsgBox("A moved point cannot be outside end points interval")
                                        GoTo L0
                                    Else
                                        With VAR_DataPoints_Added(frmIndex)
                                            .NbPoints = .NbPoints + 1
                                            ReDim Preserve .Values_SI(3, .NbPoints)
                                            .Values_SI(1, .NbPoints) = Val_Renamed(iX)
                                            .Values_SI(2, .NbPoints) = Val_Renamed(iY)
                                            .Values_SI(3, .NbPoints) = VAR_EditPoints_Cor(frmIndex).NbPoints + .NbPoints
                                            StackInfo(3, 1) = VAR_EditPoints_Cor(frmIndex).NbPoints + .NbPoints
                                        End With
                                        VAR_EditPoints_Cor(frmIndex).Values_SI(3, Ipts) = -1
                                        Ifind = Int(Math.Abs(VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ipts)))
                                        VAR_DataPoints(frmIndex).Values_SI(3, Ifind) = -1
                                        VAR_EditPoints_NoCor(frmIndex).Values_SI(3, Ipts) = -Ifind
                                    End If
                                End With
                            Case Else
                                GoTo L0
                        End Select
                    End With
                    With frmGEN_EditPoints.Stack
                        .Tag = "swap"
                        .VarStack = StackInfo.Clone
                        .Write_Record()
                    End With
                Else
                    ' Neither rectangle nor move: fall through to click detection at L1.
                    GoTo L1
                End If
            End If
' Common recompute after a rectangle removal or a move attempt, including rejected ones. The
' tables are rebuilt, the fit recomputed, the analytical curve resampled with this event's
' factors, the graph redrawn, and the drag lock released.
L0:
            Actualisation_EditPoints()
            GEN_CalculFit_Fit()
            Graph_EdPts_Calc_Anal(facX, ShiftX, Facy, ShiftY)
            GEN_Lance_Graph_EditPoints()
            GEN_Actualisation_Feuilles()
            Flag_Serie_Locked = False
            Exit Sub
L1:
            IndexSerMv = 0
            IndexPtsMv = 0
            ' The release must be within 1 pixel of the press on both axes to count as a click. A
            ' press at (100, 50) with release at (101, 49) qualifies; a release at (103, 50) does
            ' not.
            If clickLocation.X <= eventArgs.X + 1 And clickLocation.X >= eventArgs.X - 1 _
               And clickLocation.Y <= eventArgs.Y + 1 And clickLocation.Y >= eventArgs.Y - 1 Then
                ' The lowest-indexed series hit by the click receives clickseries; if no series is
                ' hit, clickbackground is raised.
                For i = 0 To TChart.Series.Count - 1
                    If TChart.Series(i).Clicked(eventArgs.X, eventArgs.Y) <> -1 Then
                        RaiseEvent clickseries(enventSender, TChart.Series(i), TChart.Series(i).Clicked(eventArgs.X, eventArgs.Y), eventArgs)
                        Return
                    End If
                Next
                RaiseEvent clickbackground(enventSender, eventArgs)
            End If
        End With
    End Sub
    Private Sub tChart_OnUndoZoom(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TChart.UndoneZoom
        ' Undoing a zoom drops the saved zoom and restores the plain title.
        SaveZoom_EditPoints(frmIndex).Zoom_Enabled = False
        Text = VAR_InfoGraph_EditPoints(frmIndex).Title
    End Sub

    Private Sub tChart_OnZoom(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TChart.Zoomed
        On Error Resume Next
        ' A rectangle selection also triggers the chart's zoom, so the axes and automatic flags
        ' saved at mouse-down are put back.
        If Local_Flag_SelectRect = True Then
            TChart.Axes.Bottom.Minimum = Axes_MinMax(0)
            TChart.Axes.Bottom.Maximum = Axes_MinMax(2)
            TChart.Axes.Left.Minimum = Axes_MinMax(3)
            TChart.Axes.Left.Maximum = Axes_MinMax(1)
            TChart.Axes.Bottom.Automatic = Axis_Auto(0)
            TChart.Axes.Left.Automatic = Axis_Auto(1)
        Else
            With SaveZoom_EditPoints(frmIndex)
                ' Zoom is marked enabled unless Zoom_ReZoom is set, and the title shows " (zoom)"
                ' while it is enabled.
                If Not .Zoom_ReZoom Then .Zoom_Enabled = True

                If SaveZoom_EditPoints(frmIndex).Zoom_Enabled Then
                    Me.Text = VAR_InfoGraph_EditPoints(frmIndex).Title & " (zoom)"
                Else
                    Me.Text = VAR_InfoGraph_EditPoints(frmIndex).Title
                End If

            End With
        End If
    End Sub
    Private Sub Actualise_AddedPoints()
        Dim IK As Integer
        On Error GoTo L0

        If VAR_GraphData(frmIndex).AddedPoints_NbPoints = 0 Then Exit Sub
        With VAR_GraphData(frmIndex)

            For IK = 1 To .AddedPoints_NbPoints
                ' Only added points with a negative tag are skipped, so tag 0 is still drawn.
                ' Values are plotted as stored, swapped through iX and iY.
                If .AddedPoints_Value(3, IK) < 0.0# Then GoTo L1
                Val_Renamed(0) = .AddedPoints_Value(1, IK)
                Val_Renamed(1) = .AddedPoints_Value(2, IK)
                TChart.Series(2).Add(Val_Renamed(iX), Val_Renamed(iY), "", Color.Red)
L1:
            Next IK
            TChart.Series(2).Visible = True
        End With
        Exit Sub
L0:
    End Sub
    ''' <summary>
    ''' n selects the display: 0 hidden, 1 pointers only, 2 line only, 3 both. For example, n = 2
    ''' gives a visible line without symbols. Only chart series 10 gets a clickable line.
    ''' </summary>
    Private Sub Actualise_Affichage_Points_Lines(ByRef n As Integer, ByRef Icurve As Integer)
        Dim curve As Line = TChart.Series(Icurve)
        With curve
            .Pointer.Visible = ((n = 1) Or (n = 3))
            .LinePen.Visible = ((n = 2) Or (n = 3))
            .Visible = (0 <> n)
            .ClickableLine = (Icurve = 10)
        End With
        TChart.Series(Icurve) = curve

    End Sub

    Private Sub Actualise_Analytical()
        Dim IK As Integer
        On Error GoTo L0

        If VAR_GraphData(frmIndex).Analytical_NbPoints = 0 Then Exit Sub
        With VAR_GraphData(frmIndex)
            For IK = 1 To .Analytical_NbPoints
                ' Graph_EdPts_Calc_Anal tags every sample 1, so samples tagged 0 or less are left
                ' out.
                If .Analytical_Value(3, IK) <= 0.0# Then GoTo L1
                Val_Renamed(0) = .Analytical_Value(1, IK)
                Val_Renamed(1) = .Analytical_Value(2, IK)
                TChart.Series(SeriesIndice(3)).Add(Val_Renamed(iX), Val_Renamed(iY), "", VAR_DisplayGraph_EditPoints(frmIndex).LineColor(3, 0))
                TChart.Series(SeriesIndice(3)).Visible = True

L1:
            Next IK
            Actualise_Affichage_Points_Lines(VAR_DisplayGraph_EditPoints(frmIndex).Analytical_CodeLP, SeriesIndice(3))
        End With
        Exit Sub
L0:
    End Sub
    Private Sub Actualise_BlocTimes()
        Dim IK As Integer
        On Error GoTo L0

        ' Bloc times are drawn only when there are some. With iX = 0, series 5 stays vertical bars
        ' on the bottom and right axes; when swapped, it is cast to HorizBar on the top and left
        ' axes.
        If VAR_GraphData(frmIndex).BlocTimes_NbPoints = 0 Then Exit Sub
        If iX = 0 Then
            Dim Bar1 As Styles.Bar
            Bar1 = TChart.Series(5)
            With Bar1
                .HorizAxis = Styles.HorizontalAxis.Bottom
                .VertAxis = Styles.VerticalAxis.Right
                .CustomBarWidth = 1
                .Marks.Style = MarksStyles.Label
                .Marks.MultiLine = True
                .UseOrigin = False
            End With
            TChart.Series(5) = Bar1
        Else
            Dim Bar1 As Styles.HorizBar
            Bar1 = TChart.Series(5)
            With Bar1
                .HorizAxis = Styles.HorizontalAxis.Top
                .VertAxis = Styles.VerticalAxis.Left
                .Marks.Style = MarksStyles.Label
                .Marks.MultiLine = True
                .UseOrigin = False
            End With
            TChart.Series(5) = Bar1
        End If
        ' The bar length is 1000 times the fixed 0-to-1 axis maximum, so each bar runs past the
        ' visible axis range. A maximum of 1 gives 1000.
        Val_Renamed(1) = 1000.0# * TChart.Axes.Right.Maximum
        With VAR_GraphData(frmIndex)
            For IK = 1 To .BlocTimes_NbPoints
                ' This table is indexed with the point first and column 0, unlike the (row, point)
                ' layout of the other tables.
                Val_Renamed(0) = .BlocTimes_Value(IK, 0)
                TChart.Series(5).Add(Val_Renamed(iX), Val_Renamed(iY), "", Color.Red)
            Next IK
            TChart.Series(5).Visible = True
        End With
        Exit Sub
L0:
    End Sub
    Private Sub Actualise_DataPoints()
        Dim IK As Integer

        ' Raw data points are drawn without a tag filter and with no error handler; a failing
        ' index raises an error to the caller.
        If VAR_GraphData(frmIndex).DataPoints_NbPoints = 0 Then Exit Sub
        With VAR_GraphData(frmIndex)
            For IK = 1 To .DataPoints_NbPoints
                Val_Renamed(0) = .DataPoints_Value(1, IK)
                Val_Renamed(1) = .DataPoints_Value(2, IK)
                TChart.Series(SeriesIndice(0)).Add(Val_Renamed(iX), Val_Renamed(iY), "", VAR_DisplayGraph_EditPoints(frmIndex).LineColor(0, 0))
            Next IK
            Actualise_Affichage_Points_Lines(VAR_DisplayGraph_EditPoints(frmIndex).DataPoints_CodeLP, SeriesIndice(0))
        End With

    End Sub
    Private Sub Actualise_EditPoints()
        Dim IK As Integer

        ' Edited points are added in table order; the click and erase handlers rely on chart index
        ' i matching table column i + 1.
        If VAR_GraphData(frmIndex).EditPoints_NbPoints = 0 Then Exit Sub
        With VAR_GraphData(frmIndex)
            For IK = 1 To .EditPoints_NbPoints
                Val_Renamed(0) = .EditPoints_Value(1, IK)
                Val_Renamed(1) = .EditPoints_Value(2, IK)
                TChart.Series(SeriesIndice(2)).Add(Val_Renamed(iX), Val_Renamed(iY), "", VAR_DisplayGraph_EditPoints(frmIndex).LineColor(2, 0))
            Next IK
            Actualise_Affichage_Points_Lines(VAR_DisplayGraph_EditPoints(frmIndex).Editpoints_CodeLP, SeriesIndice(2))

        End With
    End Sub
    ''' <summary>
    ''' Same drawing as Actualise_EditPoints_Cor, except that the symbol pen takes the brush colour
    ''' and symbols are hatched: vertical for SymStyle up to 6, horizontal above.
    ''' </summary>
    Public Sub Actualise_EditPoints_Cor_BackUp_18_august_2016()
        Dim Isc1 As Integer
        Dim Isc2 As Integer
        Dim IK As Integer
        Dim cFond As System.Drawing.Color

        If VAR_DisplayGraph_EditPoints(frmIndex).SymColor(1, 0) = Color.Red Then
            cFond = Color.Black
        Else
            cFond = Color.Red
        End If

        Isc1 = SeriesIndice(1)
        Isc2 = SeriesIndice(4)

        With VAR_GraphData(frmIndex)
            Dim nbPt As Integer = .EditPoints_Cor_NbPoints_QVol

            If nbPt = 0 Then Exit Sub
            CType(TChart.Series(Isc2), Points).Pointer.Pen.Color = CType(TChart.Series(Isc2), Points).Pointer.Brush.Color

            For IK = 1 To nbPt
                Val_Renamed(0) = .EditPoints_Cor_Value(1, IK)
                Val_Renamed(1) = .EditPoints_Cor_Value(2, IK)
                TChart.Series(Isc1).Add(Val_Renamed(iX), Val_Renamed(iY), "", VAR_DisplayGraph_EditPoints(frmIndex).LineColor(1, 0))
                If .EditPoints_Cor_Value(3, IK) > -0.5 Then
                    TChart.Series(Isc2).Add(Val_Renamed(iX), Val_Renamed(iY), "", VAR_DisplayGraph_EditPoints(frmIndex).SymColor(1, 0))
                Else
                    TChart.Series(Isc2).Add(Val_Renamed(iX), Val_Renamed(iY), "", cFond)
                End If

            Next IK
            Actualise_Affichage_Points_Lines(VAR_DisplayGraph_EditPoints(frmIndex).Editpoints_Cor_CodeLP, Isc1)

            With CType(TChart.Series(Isc2), Points)
                .Pointer.Visible = CType(TChart.Series(Isc1), Line).Pointer.Visible
                If .Pointer.Visible Then
                    If VAR_DisplayGraph_EditPoints(frmIndex).SymStyle(1, 0) <= 6 Then
                        .Pointer.Brush.Style = System.Drawing.Drawing2D.HatchStyle.Vertical
                    Else
                        .Pointer.Brush.Style = System.Drawing.Drawing2D.HatchStyle.Horizontal
                    End If
                End If
            End With
        End With
    End Sub
    ''' <summary>
    ''' Draws corrected points twice: all of them as a line in SeriesIndice(1), and each as a
    ''' coloured symbol in SeriesIndice(4). Removed points (tag -0.5 or less) use the background
    ''' colour.
    ''' </summary>
    Public Sub Actualise_EditPoints_Cor()
        Dim Isc1 As Integer
        Dim Isc2 As Integer
        Dim IK As Integer
        Dim cFond As System.Drawing.Color

        If VAR_DisplayGraph_EditPoints(frmIndex).SymColor(1, 0) = Color.Red Then
            cFond = Color.Black
        Else
            cFond = Color.Red
        End If

        Isc1 = SeriesIndice(1)
        Isc2 = SeriesIndice(4)
        With VAR_GraphData(frmIndex)
            Dim nbPt As Integer = .EditPoints_Cor_NbPoints_QVol

            If nbPt = 0 Then Exit Sub
            With CType(TChart.Series(Isc2), Points)
                ' ColorEach must be on for the per-point colours passed to Add to show.
                .ColorEach = True
                .Pointer.Pen.Fill.Visible = True
            End With

            ' The symbol series stays hidden unless the line series' pointers are visible.
            TChart.Series(Isc2).Visible = False

            CType(TChart.Series(Isc2), Points).Pointer.Pen.Color = VAR_DisplayGraph_EditPoints(frmIndex).SymColor(1, 0)

            For IK = 1 To nbPt
                Val_Renamed(0) = .EditPoints_Cor_Value(1, IK)
                Val_Renamed(1) = .EditPoints_Cor_Value(2, IK)
                TChart.Series(Isc1).Add(Val_Renamed(iX), Val_Renamed(iY), "", VAR_DisplayGraph_EditPoints(frmIndex).LineColor(1, 0))
                If .EditPoints_Cor_Value(3, IK) > -0.5 Then
                    TChart.Series(Isc2).Add(Val_Renamed(iX), Val_Renamed(iY), "", VAR_DisplayGraph_EditPoints(frmIndex).SymColor(1, 0))
                Else
                    TChart.Series(Isc2).Add(Val_Renamed(iX), Val_Renamed(iY), "", cFond)
                End If
            Next IK

            Actualise_Affichage_Points_Lines(VAR_DisplayGraph_EditPoints(frmIndex).Editpoints_Cor_CodeLP, Isc1)

            With CType(TChart.Series(Isc2), Points)
                If CType(TChart.Series(Isc1), Line).Pointer.Visible Then
                    .Visible = True
                    .Pointer.Visible = True
                End If
                If .Pointer.Visible Then
                    Select Case VAR_DisplayGraph_EditPoints(frmIndex).SymStyle(1, 0)
                        ' Symbol styles 0 to 3 get a fully transparent brush, so only the outline
                        ' is drawn; other styles are filled.
                        Case 0 To 3
                            .Pointer.Brush.Transparency = 100
                        Case Else
                            .Pointer.Brush.Transparency = 0
                    End Select
                End If
            End With
        End With
        Exit Sub
    End Sub

    Private Sub Actualise_EndPoints()
        Dim IK As Integer
        On Error GoTo L0

        With VAR_GraphData(frmIndex)
            ' Exactly two end points are drawn, in blue, from columns 1 and 2.
            For IK = 1 To 2
                Val_Renamed(0) = .EndPoints_Value(1, IK)
                Val_Renamed(1) = .EndPoints_Value(2, IK)
                TChart.Series(1).Add(Val_Renamed(iX), Val_Renamed(iY), "", Color.Blue)
            Next IK
            TChart.Series(1).Visible = True
        End With
        Exit Sub
L0:
    End Sub

    Public Sub Actualise_Frames()
    End Sub
    Public Sub Graph_Export_EditPoints()
        Dim graphExp As Steema.TeeChart.TChart
        ' The clipboard and file exports run independently, each according to its own GEN_Info
        ' flag.
        If GEN_Info.GraphExport_Clip = True Then
            graphExp = Me.TChart
            GEN_Graph_Copy_Clipboard(graphExp)
            Me.TChart = graphExp
        End If

        If GEN_Info.GraphExport_File = True Then
            graphExp = Me.TChart
            GEN_ExportGraph_XY(graphExp)
            Me.TChart = graphExp
        End If

    End Sub
    Public Sub Actualise_Graph()
        Dim IK As Integer
        Dim Axe As String
        ' Redraws only when the global Indice is nonzero and equals this form's index, so callers
        ' must set Indice first.
        If Indice = 0 Then
            Exit Sub
        ElseIf Indice <> frmIndex Then
            Exit Sub
        End If

        ' "X_Left_Y_Bot" swaps the axes: iX = 1 puts data X on the left axis and data Y on the
        ' bottom.
        Axe = VAR_DisplayGraph_EditPoints(frmIndex).AxesAssociation
        If Axe = "X_Left_Y_Bot" Then
            iX = 1
            iY = 0
        Else
            iX = 0
            iY = 1
        End If

        With TChart
            For IK = 0 To TChart.Series.Count - 1
                .Series(IK).Clear()
                ' Order None keeps points in insertion order, so chart indices match the table
                ' columns used by the click and erase handlers.
                .Series(IK).XValues.Order = Styles.ValueListOrder.None
            Next

            ' VS2015: delete all dynamic series (fits)
            If CType(TChart.Series.Count - 1, System.Int32) > 12 Then
                For ik = CType(TChart.Series.Count - 1, System.Int32) To 13 Step -1
                    TChart.Series.RemoveAt(ik)
                Next
            End If

        End With
        Call GEN_Graph_Display_Commun(VAR_DisplayGraph_EditPoints(frmIndex), VAR_InfoGraph_EditPoints(frmIndex), TChart)

        If IsNothing(GEN_Info.SampleName) Then GEN_Info.SampleName = ""
        If IsNothing(GEN_Info.SousCategorie) Then GEN_Info.SousCategorie = ""
        If GEN_Info.SousCategorie = "CentriVinci" Then
            TChart.Header.Text = VAR_InfoProperties(frmIndex).Name
        End If

        With TChart
            For IK = 0 To .Series.Count - 1
                ' The date-time flag is set only on active series; inactive ones keep their
                ' previous setting.
                If VAR_InfoGraph_EditPoints(frmIndex).UnitX = "date" Then
                    If TChart.Series(IK).Active Then .Series(IK).XValues.DateTime = True
                Else
                    If TChart.Series(IK).Active Then .Series(IK).XValues.DateTime = False
                End If
                If VAR_InfoGraph_EditPoints(frmIndex).UnitY = "date" Then
                    If TChart.Series(IK).Active Then .Series(IK).YValues.DateTime = True
                Else
                    If TChart.Series(IK).Active Then .Series(IK).YValues.DateTime = False
                End If
            Next
        End With

        ' Label formats are captured here for Actualise_Series_Labels.
        With TChart.Axes.Bottom
            If .IsDateTime Then
                AxeX_F = .Labels.DateTimeFormat
            Else
                AxeX_F = .Labels.ValueFormat
            End If
        End With
        With TChart.Axes.Left
            If .IsDateTime Then
                AxeY_F = .Labels.DateTimeFormat
            Else
                AxeY_F = .Labels.ValueFormat
            End If
        End With

        '******** Sauvegarde du Zoom
        If SaveZoom_EditPoints(frmIndex).Zoom_Enabled Then
            Text = VAR_InfoGraph_EditPoints(frmIndex).Title + " (zoom)"
        Else
            Text = VAR_InfoGraph_EditPoints(frmIndex).Title
        End If

        '******** Series indices
        Actualise_Series_Indice()

        '******** Display
        With VAR_DisplayGraph_EditPoints(frmIndex)
            Val_Renamed(0) = 0.0#
            Val_Renamed(1) = 0.0#
            ' For date axes the origin point is shifted by minus the unit shift; otherwise it sits
            ' at (0, 0).
            If VAR_InfoGraph_EditPoints(frmIndex).UnitX = "date" Then
                xOshift = VAR_InfoGraph_EditPoints(frmIndex).UnitXshift
                Val_Renamed(0) = xOshift
            End If
            If VAR_InfoGraph_EditPoints(frmIndex).UnitY = "date" Then
                yOshift = VAR_InfoGraph_EditPoints(frmIndex).UnitYshift
                Val_Renamed(1) = yOshift
            End If

            If .Origine Then
                TChart.Series(0).Active = VAR_DisplayGraph_XY(frmIndex).Origine
                TChart.Series(0).Add(-Val_Renamed(iX), -Val_Renamed(iY), "", Color.Black)
            End If
            ' Data-bearing series are drawn first, then the axis extents are read into AxeMin and
            ' AxeMax. Knots, the reticule and bloc times come after, so the reticule spans the
            ' extent of the data just drawn.
            If .Analytical Then Actualise_Analytical()
            If .EndPoints Then Actualise_EndPoints()
            If .minmax Then Actualise_MinMax()
            If .AddedPoints Then Actualise_AddedPoints()
            If .Datapoints_Renamed Then Actualise_DataPoints()
            If .EditPoints_Renamed Then Actualise_EditPoints()
            If .Editpoints_Cor Then Actualise_EditPoints_Cor()

            With TChart.Axes.Bottom
                If .Automatic Then
                    AxeMin(0) = .MinXValue
                    AxeMax(0) = .MaxXValue
                Else
                    AxeMin(0) = .Minimum
                    AxeMax(0) = .Maximum
                End If
            End With

            With TChart.Axes.Left
                If .Automatic Then
                    AxeMin(1) = .MinYValue
                    AxeMax(1) = .MaxYValue
                Else
                    AxeMin(1) = .Minimum
                    AxeMax(1) = .Maximum
                End If


            End With

            If .knots Then Actualise_Knots()
            If .Reticule Then Actualise_Reticule()
            If .BlocTimes Then Actualise_BlocTimes()
        End With

        TChart.Update()
        'définit le mode PrintPreview pour les grahiques
        If GEN_Info.Graph_PrintPreview = True Then
            ' Print preview is one-shot; the flag is reset after use.
            TChart.Printer.Preview()
            GEN_Info.Graph_PrintPreview = False
        End If

        If GEN_Info.GraphExport_Clip = True Then
            Dim graphExp As Steema.TeeChart.TChart
            graphExp = Me.TChart
            GEN_Graph_Copy_Clipboard(graphExp)
            Me.TChart = graphExp
        End If

        If GEN_Info.GraphExport_File = True Then
            Dim graphExp As Steema.TeeChart.TChart
            graphExp = Me.TChart
            GEN_ExportGraph_XY(graphExp)
            Me.TChart = graphExp
        End If

        Actualise_Series_Labels()
        ' Tools(0) follows move mode and Tools(1) is off in erase mode. The edited series shows a
        ' hand cursor while points can be moved.
        TChart.Tools(0).Active = Navigation.Flag_Move_Pts
        TChart.Tools(1).Active = Not (Navigation.Flag_Gomme)
        If Navigation.Flag_Move_Pts Then
            TChart.Series(SeriesIndice(2)).Cursor = Cursors.Hand
        Else
            TChart.Series(SeriesIndice(2)).Cursor = Cursors.Default
        End If


    End Sub
    Private Sub Actualise_Knots()
        Dim IK As Integer
        On Error GoTo L0

        ' Knots are drawn in blue in series 3; none are drawn when the count is 0.
        If VAR_GraphData(frmIndex).Knots_NbPoints = 0 Then Exit Sub

        With VAR_GraphData(frmIndex)
            For IK = 1 To .Knots_NbPoints
                Val_Renamed(0) = .Knots_Value(1, IK)
                Val_Renamed(1) = .Knots_Value(2, IK)
                TChart.Series(3).Add(Val_Renamed(iX), Val_Renamed(iY), "", Color.Blue)
            Next IK
            TChart.Series(3).Visible = True
        End With
        Exit Sub
L0:
    End Sub
    Private Sub Actualise_MinMax()
        On Error GoTo L0

        With VAR_GraphData(frmIndex)
            ' The single min-max point has the date shifts subtracted, unlike the other series,
            ' which are plotted as stored.
            Val_Renamed(0) = (.MinMaxX_Value - xOshift)
            Val_Renamed(1) = (.MinMaxY_Value - yOshift)
            TChart.Series(4).Add(Val_Renamed(iX), Val_Renamed(iY), "", Color.Blue)
            TChart.Series(4).Visible = True
        End With
        Exit Sub
L0:
    End Sub
    Public Sub Actualise_Reticule()
        With VAR_GraphData(frmIndex)
            Val_Renamed(0) = .Reticule_Value

            If VAR_InfoGraph_EditPoints(frmIndex).UnitX = "date" Then
                ' For a date X axis, the reticule is clamped to no less than -xOshift.
                If Val_Renamed(0) < -xOshift Then Val_Renamed(0) = -xOshift
            End If


            frmReticule_value = Val_Renamed(0)
        End With

        With TChart
            ' Series 6 is a two-point segment from AxeMin(iY) to AxeMax(iY) at the reticule value.
            ' With iX = 0 it is vertical at X = r; swapped, it is horizontal at Y = r. Series 7
            ' marks its far end.
            .Series(6).Clear()
            .Series(7).Clear()

            Val_Renamed(1) = AxeMin(iY)
            .Series(6).Add(Val_Renamed(iX), Val_Renamed(iY), "", Color.Red)
            Val_Renamed(1) = AxeMax(iY)
            .Series(6).Add(Val_Renamed(iX), Val_Renamed(iY), "", Color.Red)

            .Series(7).Add(Val_Renamed(iX), Val_Renamed(iY), "", Color.Red)
            If iX = 1 Then
            Else
            End If
        End With
    End Sub
    Private Sub Actualise_Series_Indice()
        Dim ideb As Integer = 8
        Dim Ipt, Iser As Integer

        ' Reads through the global slot frmVAR_Graph_EditPoints(frmIndex), so that slot must
        ' already hold this form. A tag "seriesN" at position p sets SeriesIndice(N - 8) = p; with
        ' the tags from initTChartDesc, this gives 8 to 12.
        For Ipt = ideb To 12
            Iser = Replace(frmVAR_Graph_EditPoints(frmIndex).TChart.Series(Ipt).Tag, "series", "")
            SeriesIndice(Iser - ideb) = Ipt
        Next Ipt
    End Sub
    Private Sub Actualise_Series_Labels()
        Dim i, j As Integer
        Dim nserie As Integer
        Dim nval As Integer
        Dim XAffich, YAffich As String

        Dim myseries As Styles.Series
        nserie = TChart.Series.Count
        ' Starts at 1, so series 0 is never touched. Label marks are set for the listed series;
        ' SeriesIndice values are 8 to 12, so Case 3 is reached only for series 3.
        For i = 1 To nserie - 1
            '*** v8.3.2.6 - correction bug TeeChart avec l'indexation des séries
            myseries = TChart.Series(i)
            nval = myseries.Count

            Select Case i
                Case 0 To 2, 4, SeriesIndice(0), SeriesIndice(1), SeriesIndice(2), SeriesIndice(3), SeriesIndice(4)
                    myseries.Marks.Style = MarksStyles.Label

                    For j = 0 To nval - 1
                        XAffich = Format(myseries.XValues.Value(j), AxeX_F)
                        YAffich = Format(myseries.YValues.Value(j), AxeY_F)
                    Next
                Case 3
                    myseries.Marks.Style = MarksStyles.Label

                    For j = 0 To nval - 1
                        XAffich = Format(myseries.XValues.Value(j), AxeX_F)
                        YAffich = Format(myseries.YValues.Value(j), AxeY_F)
                        If iX = 1 Then
                        End If
                    Next
                Case 5
                    For j = 1 To nval - 1
                        XAffich = Format(myseries.XValues.Value(j), AxeX_F)
                        YAffich = Format(myseries.YValues.Value(j), AxeY_F)
                        If iX = 1 Then
                        End If
                    Next
                Case 7
                    myseries.Marks.Style = MarksStyles.Label
            End Select

            myseries = Nothing
        Next

    End Sub
    Public Sub Actualise_Series_Properties()
        Dim n As Integer
        Dim CodeSymColor As Integer
        Dim iserie As Integer

        ' Logical series 0 to 3 take their display settings by number. The corrected symbols
        ' (SeriesIndice(4)) are then set up with n = 1, sharing the corrected-point settings.
        For n = 0 To 3
            CodeSymColor = 0
            iserie = SeriesIndice(n)
            GEN_Actualise_Tchart_Series(n, CodeSymColor, VAR_DisplayGraph_EditPoints(frmIndex), TChart.Series(iserie))
        Next

        n = 1
        iserie = SeriesIndice(4)
        CodeSymColor = 0
        GEN_Actualise_Tchart_Series(n, CodeSymColor, VAR_DisplayGraph_EditPoints(frmIndex), TChart.Series(iserie))
    End Sub
    Private Sub Graph_EdPts_Calc_Anal(ByRef Xfactor As Double, ByRef Xshift As Double, ByRef Yfactor As Double, ByRef Yshift As Double)
        Dim IK As Integer
        Dim ithis As Integer
        Dim MinTcx As Double
        Dim MaxTcx As Double
        Dim AnalitY As Double
        Dim Tcx As Double
        Dim TcxAdim As Double
        Dim DeltaTcx As Double
        Dim N_pas As Integer
        Dim Appel_Physi_ok As Boolean

        ithis = frmIndex

        With VAR_GraphData(ithis)
            If VAR_InfoProperties(ithis).Analytical_Type = "" Then Exit Sub

            ' The X range is the end-point interval in SI when AutoX is set, otherwise the display
            ' minimum and maximum; an empty range draws nothing.
            If VAR_DisplayGraph_XY(ithis).AutoX Then
                MinTcx = VAR_InfoProperties(ithis).LowerX_Values_SI
                MaxTcx = VAR_InfoProperties(ithis).LargerX_Values_SI
            Else
                MinTcx = VAR_DisplayGraph_XY(ithis).MinX_SI
                MaxTcx = VAR_DisplayGraph_XY(ithis).MaxX_SI
            End If

            DeltaTcx = MaxTcx - MinTcx
            If DeltaTcx < 1.0E-30 Then Exit Sub
            N_pas = VAR_DisplayGraph_XY(ithis).Analytical_NbPoints
            ' A count of 0 means 99 samples. Samples are evenly spaced with step (Max - Min) /
            ' (N_pas - 1): a range of 0 to 98 with 99 samples gives step 1.
            If N_pas = 0 Then N_pas = 99
            ReDim .Analytical_Value(3, 1)
            .Analytical_NbPoints = 0

            For IK = 1 To N_pas
                Tcx = MinTcx + (IK - 1) * (MaxTcx - MinTcx) / (N_pas - 1)
                ' Indice is set to this graph before each call, since the called routines read it.
                Indice = ithis
                TcxAdim = GEN_Calcul_XAdim(Tcx)
                ' Samples whose dimensionless X falls outside 0 to 1, or whose evaluation fails,
                ' are skipped. The stored count covers only accepted samples.
                If TcxAdim < 0.0# Or TcxAdim > 1.0# Then GoTo L1
                Call Calcul_Analytical(TcxAdim, AnalitY, Appel_Physi_ok)
                If Not Appel_Physi_ok Then GoTo L1
                .Analytical_NbPoints = .Analytical_NbPoints + 1
                ReDim Preserve .Analytical_Value(3, .Analytical_NbPoints)
                .Analytical_Value(1, .Analytical_NbPoints) = Tcx / Xfactor - Xshift
                .Analytical_Value(2, .Analytical_NbPoints) = AnalitY / Yfactor - Yshift
                .Analytical_Value(3, .Analytical_NbPoints) = 1
L1:
            Next IK
        End With
    End Sub
    Private Sub initTChartDesc()
        ' Each series is tagged with its own position; Actualise_Series_Indice parses tags 8 to
        ' 12.
        TChart.Series(0).Tag = "series0"
        TChart.Series(1).Tag = "series1"
        TChart.Series(2).Tag = "series2"
        TChart.Series(3).Tag = "series3"
        TChart.Series(4).Tag = "series4"
        TChart.Series(5).Tag = "series5"
        TChart.Series(6).Tag = "series6"
        TChart.Series(7).Tag = "series7"
        TChart.Series(8).Tag = "series8"
        TChart.Series(9).Tag = "series9"
        TChart.Series(10).Tag = "series10"
        TChart.Series(11).Tag = "series11"
        TChart.Series(12).Tag = "series12"

    End Sub

    ''' <summary>
    ''' Keeps a dragged point strictly between its neighbours in X. Crossing a neighbour switches
    ''' the tool to vertical-only and sets X to 1% of the gap between the neighbours away from the
    ''' crossed one: neighbours at 50 and 100 give 50.5.
    ''' </summary>
    Private Sub DragPoint1_Drag(ByVal sender As Steema.TeeChart.Tools.DragPoint, ByVal index As Integer) Handles DragPoint1.Drag
        'Si moins de deux point - on ne touche à rien
        If sender.Series.Count > 1 Then
            ' For the first and last points, only the style switches to vertical-only; X is not
            ' pulled back.
            If index = 0 Then
                If sender.Series.Item(0).X >= sender.Series.Item(1).X Then
                    sender.Style = Tools.DragPointStyles.Y
                End If
            ElseIf index = sender.Series.Count - 1 Then
                If sender.Series.Item(sender.Series.Count - 1).X <= sender.Series.Item(sender.Series.Count - 2).X Then
                    sender.Style = Tools.DragPointStyles.Y
                End If
            Else
                If sender.Series.Item(index).X <= sender.Series.Item(index - 1).X Then
                    sender.Style = Tools.DragPointStyles.Y
                    sender.Series.Item(index).X = sender.Series.Item(index - 1).X + (sender.Series.Item(index + 1).X - sender.Series.Item(index - 1).X) / 100
                ElseIf sender.Series.Item(index).X >= sender.Series.Item(index + 1).X Then
                    sender.Style = Tools.DragPointStyles.Y
                    sender.Series.Item(index).X = sender.Series.Item(index + 1).X - (sender.Series.Item(index + 1).X - sender.Series.Item(index - 1).X) / 100
                Else
                    sender.Style = Tools.DragPointStyles.Both
                End If
            End If
        End If
        ' Locks the drag and records which point moved, so the next mouse-up in move mode commits
        ' it.
        If Not Flag_Serie_Locked Then Flag_Serie_Locked = True
        IndexSerMv = TChart.Series.IndexOf(sender.Series)
        IndexPtsMv = index
    End Sub
    Private Sub Points7_GetPointerStyle(ByVal series As Styles.CustomPoint, ByVal e As Steema.TeeChart.Styles.GetPointerStyleEventArgs) Handles Points7.GetPointerStyle
        ' The pointer outline takes each point's own colour, so the per-point colours set when
        ' drawing or erasing show on the outline too.
        series.Pointer.Pen.Fill.Color = CType(series, Styles.Points)(e.ValueIndex).Color
    End Sub
End Class
