' Shows one XY graph window whose saved bounds, visibility and axis settings live in the shared
' GEN_Defaut.VAR_DisplayGraph_XY entry selected by frmIndex, which Load copies from Indice. Load
' restores the saved bounds, hides legends and marks, adds custom vertical axes when more than one
' Y axis is configured, and then calls Load_Series_PreProcess. The key handlers publish the
' pressed key and modifiers into GEN_Defaut.Navigation and move a reticule value along an axis
' with the arrow keys. Deactivate, Leave and FormClosed write the window position back to the
' entry. Clicks on the chart open or reuse the frmGEN_DisplayGraph_XY form for this index.
Option Compare Text
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports AxTeeChart
Imports Steema.TeeChart
Imports Steema.TeeChart.Styles
Imports Steema.TeeChart.Tools
Imports System.Drawing
Imports System.Windows.Forms
Partial Public Class frmGEN_Graph_XY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load sizes the chart to the form's client area, and every other handler here reaches the
    ''' series and axes through it.
    ''' </summary>
    Public WithEvents TChart As Steema.TeeChart.TChart
	''' <summary>
	''' These series fields are not used by name in this class; Load sets the legend and marks of
	''' whatever series TChart.Series holds.
	''' </summary>
	Friend WithEvents Points1 As Steema.TeeChart.Styles.Points
	Friend WithEvents Line1 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line2 As Steema.TeeChart.Styles.Line
	Friend WithEvents Points3 As Steema.TeeChart.Styles.Points
	Friend WithEvents Points2 As Steema.TeeChart.Styles.Points
	Friend WithEvents Bar2 As Steema.TeeChart.Styles.Bar
	Friend WithEvents Line3 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line4 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line5 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line6 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line7 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line8 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line9 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line10 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line11 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line12 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line13 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line14 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line15 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line16 As Steema.TeeChart.Styles.Line
	Friend WithEvents Line17 As Steema.TeeChart.Styles.Line
	Friend WithEvents MarksTip1 As Steema.TeeChart.Tools.MarksTip
	Private WithEvents popUp As System.Windows.Forms.ContextMenuStrip
    Private WithEvents DragPoint0 As Steema.TeeChart.Tools.DragPoint
    Private WithEvents DragPoint1 As Steema.TeeChart.Tools.DragPoint
    Private WithEvents DragPoint2 As Steema.TeeChart.Tools.DragPoint
    Private Sub frmGEN_Graph_XY_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

    End Sub
    ''' <summary>
    ''' Records the key and modifiers for other forms, then steps the reticule along the axis chosen
    ''' by iX: by 1/500 of the axis range, or 1/30 when only Shift is held.
    ''' </summary>
    Private Sub frmGEN_Graph_XY_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = CShort(eventArgs.KeyCode)
        ' Modifier bits in KeyData are Shift &H10000, Control &H20000 and Alt &H40000, so integer
        ' division gives 1, 2 or 4. For example, Ctrl+Left (&H20025) gives 2.
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)
        Dim Axevalue As Double
        Dim AxeValue_Next As Double
        Dim pas As Double
        Dim rng As Double
        Dim flag_log As Boolean

        GEN_Defaut.Navigation.Flag_KeyCode = KeyCode
        GEN_Defaut.Navigation.Flag_KeyShift = CShort((Shift And 7))

        ' F1 is not a case in the Select below, so after the editor opens the handler leaves
        ' through Case Else.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F1 Then
            TChart.ShowEditor()
        End If

        ' Only Escape and the two arrows go any further. Escape just raises the stop flag and then
        ' exits at the Exit Sub that follows the Select.
        Select Case KeyCode
            ' Si l'utilisateur tape sur la touche 'Escape', on retourne a la page principale
        Case System.Windows.Forms.Keys.Escape
            GEN_Defaut.Navigation.Flag_Simul_Stop = True
            '   The reticule is active when one of the LEFT/RIGHT arrow is hit
            '   and the focus is on a TeeChart (Graph or Histo)
        Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right
            ' These two lines tell the reticule code that the cursor belongs to an XY graph and to
            ' window frmIndex.
            GEN_Defaut.Navigation.Reticule_GraphType = "XY"
            GEN_Defaut.Navigation.Reticule_Focus = frmIndex
            GoTo resume_reticule
        Case Else
            Exit Sub
        End Select

        Exit Sub

resume_reticule:

        '   Which axis is scrolled ?
        If iX = 0 Then
            flag_log = TChart.Axes.Bottom.Logarithmic
        Else
            flag_log = TChart.Axes.Left.Logarithmic
        End If
        ' The step starts from the last reticule value, so each key press moves on from where the
        ' previous one stopped.
        AxeValue_Next = frmReticule_value
        '   Linear or Log axis?
        If flag_log Then
            '   Exit if min or max is 0
            If AxeMax(iX) < 1.0E-30 Then Exit Sub
            ' This writes the 0.001 floor back into the shared AxeMin array, so later log steps
            ' also start from it.
            If AxeMin(iX) < 1.0E-30 Then AxeMin(iX) = 0.001
            '   Is it the intialization? frmReticule_value should be -1
            If AxeValue_Next <= 0 Then AxeValue_Next = AxeMin(iX)
            ' rng is the number of decades on the axis. For example, AxeMin = 1 and AxeMax = 1000
            ' give rng = 3.
            rng = Math.Log(AxeMax(iX)) - Math.Log(AxeMin(iX))
            rng = rng / Math.Log(10)
            If rng < 1.0E-30 Then Exit Sub

            ' With rng = 3 at value 10, Shift multiplies by 10^(0.1) ≈ 1.259, which gives pas ≈
            ' 2.59; otherwise the factor is 10^(0.006) ≈ 1.0139, which gives pas ≈ 0.139. Because
            ' pas is measured upward, Left subtracts that same amount.
            If Shift = 1 Then
                Axevalue = AxeValue_Next * ((10 ^ (rng / 30)))
            Else
                Axevalue = AxeValue_Next * ((10 ^ (rng / 500)))
            End If
            pas = Math.Abs(AxeValue_Next - Axevalue)
        Else
            ' On a linear axis the step is a fixed fraction of the range. For example, 0 to 100
            ' gives pas = 0.2, or 3.33 with Shift. Ctrl+Shift gives Shift = 3, so it uses the fine
            ' step.
            rng = AxeMax(iX) - AxeMin(iX)
            If rng < 1.0E-30 Then Exit Sub
            If Shift = 1 Then
                pas = rng / 30
            Else
                pas = rng / 500
            End If
        End If

        Select Case KeyCode

            Case System.Windows.Forms.Keys.Left         '   Arrow left
                AxeValue_Next = AxeValue_Next - pas
                ' The value is clamped to the axis limits before it is published, so holding an
                ' arrow key stops at the edge.
                If AxeValue_Next < AxeMin(iX) Then AxeValue_Next = AxeMin(iX)
                ' The new value is stored in Navigation before Select_Retour_Reticule is called,
                ' which lets that routine read it from there.
                GEN_Defaut.Navigation.Reticule_Value = AxeValue_Next
                Select_Retour_Reticule()

            Case System.Windows.Forms.Keys.Right        '   Arrow right
                AxeValue_Next = AxeValue_Next + pas
                If AxeValue_Next > AxeMax(iX) Then AxeValue_Next = AxeMax(iX)
                GEN_Defaut.Navigation.Reticule_Value = AxeValue_Next
                Select_Retour_Reticule()

        End Select

    End Sub
    ''' <summary>
    ''' Each typed character is handed to frmGEN_Main.KeyPress_Hack after focus is flagged as form
    ''' kind 38. The character is then always zeroed and marked handled, so the chart never receives
    ''' it.
    ''' </summary>
    Private Sub frmGEN_Graph_XY_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        GEN_Defaut.Navigation.Feuille_Focus = 38
        My.Forms.frmGEN_Main.KeyPress_Hack(KeyAscii)
        KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Clears the flags that KeyDown set, so other code no longer sees a key or modifier as held
    ''' once it is released.
    ''' </summary>
    Private Sub frmGEN_Graph_XY_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = CShort(eventArgs.KeyData \ &H10000)

        GEN_Defaut.Navigation.Flag_KeyCode = 0
        GEN_Defaut.Navigation.Flag_KeyShift = 0

    End Sub
    Public Sub frmGEN_Graph_XY_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i2 As Integer
        Dim frmLeft As Single
        Dim frmTop As Single
        Dim frmheight As Single
        Dim frmWidth As Single

        GEN_Defaut.Navigation.FirstPassage = True
        ' KeyPreview makes the form's key handlers run before the chart handles the keys.
        Me.KeyPreview = True
        frmIndex = Indice
        '   Do not load if the form has already been created
        If frmIndex = 0 Then Exit Sub

        Text = GEN_Defaut.VAR_InfoProperties(frmIndex).Name
        GEN_Defaut.Navigation.Flag_Load = True
        GEN_Defaut.GEN_Info.Main_Height = My.Forms.frmGEN_Main.Height
        GEN_Defaut.GEN_Info.Main_Width = My.Forms.frmGEN_Main.Width

        frmLeft = GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmLeft : frmTop = GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmTop
        frmheight = GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmHeight : frmWidth = GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmWidth
        ' Each dimension under 70 is replaced by 400 on its own; the saved left and top are always
        ' kept.
        If GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmHeight < 70 Then frmheight = 400
        If GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmWidth < 70 Then frmWidth = 400

        initTChartDesc()

        Dim axeScroll As Steema.TeeChart.Tools.AxisScroll

        '   Changé car problème sur certains PC couleur différente des courbes et des points
        '   des legendes.
        For i2 = 0 To TChart.Series.Count - 1
            TChart.Series(i2).Legend.Visible = False
            TChart.Series(i2).Marks.Style = Steema.TeeChart.Styles.MarksStyles.XY
            TChart.Series(i2).Marks.Visible = False
        Next

        TChart.Axes.Left.FixedLabelSize = False
        TChart.Axes.Bottom.FixedLabelSize = False
        ' The right and top axes are hidden and pinned to 0..1 so they do not scale with any data.
        With TChart.Axes.Right
            .Visible = False
            .Automatic = False
            .SetMinMax(0, 1)
        End With
        With TChart.Axes.Top
            .Visible = False
            .Automatic = False
            .SetMinMax(0, 1)
        End With

        ' The single-axis defaults are reset first. With NbAxesY = 3, for example, AxisIndice
        ' becomes 0..2, two custom axes are added, and AxisIndice(1) and AxisIndice(2) hold their
        ' positions in Axes.Custom, while AxisIndice(0) stays 0.
        FlagMultipleAxis = False
        ReDim AxisIndice(0)
        If (GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).NbAxesY > 1) Then
            iDisplay_MultiAxes = GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).iMultiAxes
            ReDim AxisIndice(GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).NbAxesY - 1)
            FlagMultipleAxis = True
            With TChart.Axes
                .Top.Automatic = False
                .Top.Maximum = 1.1
                .Top.Minimum = 1
                .Top.Visible = False
                For i2 = 1 To GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).NbAxesY - 1
                    .Custom.Add(New Axis)
                    AxisIndice(i2) = .Custom.Count - 1
                    With .Custom(AxisIndice(i2))
                        .Title.Angle = 90
                        .Horizontal = False
                        .FixedLabelSize = False
                    End With
                Next i2
            End With
            ' Actualise_MultiAxe runs only after all the custom axes exist and AxisIndice is
            ' filled.
            Actualise_MultiAxe()
        End If


        '   Scrolling of the TChart
        axeScroll = New AxisScroll(TChart.Chart)
        axeScroll.Axis = TChart.Axes.Bottom

        '   Chargement des series
        Load_Series_PreProcess()

        ' Flag_Load stays true for the whole series load and is cleared only afterwards.
        GEN_Defaut.Navigation.Flag_Load = False
        TChart.SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        Me.SetBounds(CInt(frmLeft), CInt(frmTop), CInt(frmWidth), CInt(frmheight))

        ' Slot 38 is the same form-kind number that KeyPress uses for Feuille_Focus; FormClosed
        ' clears it.
        GEN_Defaut.Navigation.Feuille_Visible(38) = True

    End Sub
    ''' <summary>
    ''' Bounds are saved only in the normal window state, so a minimized or maximized size is never
    ''' restored on the next Load. tChart_Leave also calls this handler.
    ''' </summary>
    Private Sub frmGEN_Graph_XY_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Deactivate
        If Not Me.WindowState = FormWindowState.Minimized And Not Me.WindowState = FormWindowState.Maximized Then
            GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmLeft = Me.Left : GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmTop = Me.Top
            GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmHeight = Me.Height : GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmWidth = Me.Width
        End If
    End Sub
    Private Sub frmGEN_Graph_XY_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '   Si on est en train de quitter l'application, on met l'indice visible
        '   du graphique a false puis on sort
        If GEN_Defaut.Navigation.Flag_Unload_Feuilles Then
            GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).Visible = False
        End If

        ' On a close by the user, Select_Retour_GraphUnload runs. If the last KeyDown recorded
        ' Control alone (Flag_KeyShift = 2), the screen cleanup also runs, and then the modifier
        ' flag is reset.
        If eventArgs.CloseReason = CloseReason.UserClosing And GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).Visible Then
            GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).Visible = False
            Select_Retour_GraphUnload()

            Select Case GEN_Defaut.Navigation.Flag_KeyShift
                Case 2
                    GEN_Nettoyage_Ecran_Perm()
                Case Else
            End Select
            GEN_Defaut.Navigation.Flag_KeyShift = 0
        End If
    End Sub
    ''' <summary>
    ''' Saves the final bounds, marks form kind 38 hidden, and closes the display-settings form if
    ''' it is bound to this index. Then it releases the frmVAR_Graph_XY slot.
    ''' </summary>
    Private Sub frmGEN_Graph_XY_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If Not Me.WindowState = FormWindowState.Minimized And Not Me.WindowState = FormWindowState.Maximized Then
            GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).Visible = False : GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmLeft = Me.Left : GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmTop = Me.Top
            GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmHeight = Me.Height : GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).FrmWidth = Me.Width
        End If
        GEN_Defaut.Navigation.Feuille_Visible(38) = False
        ' A points-move mode left "active" is set back to "enable", so it does not stay on for a
        ' window that no longer exists.
        If GEN_Defaut.Navigation.Flag_Move_Pts_Graph_XY(frmIndex) = "active" Then GEN_Defaut.Navigation.Flag_Move_Pts_Graph_XY(frmIndex) = "enable"
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
            If My.Forms.frmGEN_DisplayGraph_XY.frmIndex = frmIndex Then My.Forms.frmGEN_DisplayGraph_XY.Close()
        End If

        GEN_Defaut.frmVAR_Graph_XY(frmIndex) = Nothing
        ' frmIndex is reset only after every use of it above.
        frmIndex = 0

    End Sub
    ''' <summary>
    ''' Works only while Shift is held. It shows the clicked point's 1-based number and coordinates
    ''' to three decimals; for example, valueIndex 4 at (1.5, 2) shows "Point # 5" and "(1.500,
    ''' 2.000)".
    ''' </summary>
    Private Sub TChart_ClickSeries(ByVal sender As Object, ByVal s As Steema.TeeChart.Styles.Series, ByVal valueIndex As Integer, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TChart.ClickSeries

        If Not My.Computer.Keyboard.ShiftKeyDown Then Exit Sub

        ' Modif stays set after the message, but Flag_ModifGraph_TeeChart is raised only while the
        ' message box is open.
        GEN_Defaut.Navigation.Modif = True
        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = True

        Dim ptindex As Integer
        Dim sIndex As Integer
        Dim dX As Double
        Dim dY As Double

        ptindex = valueIndex
        sIndex = TChart.Series.IndexOf(s)

        dX = TChart.Series(sIndex).XValues.Value(ptindex)
        dY = TChart.Series(sIndex).YValues.Value(ptindex)

        MsgBox("Point # " & (ptindex + 1).ToString & _
                vbCrLf & "(x, y): (" & Format(dX, "0.000") & ", " & Format(dY, "0.000") & ")", MsgBoxStyle.OkOnly, "(X, Y)")

        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False

    End Sub
    ''' <summary>
    ''' Printing is enabled while the chart has focus. The Tag "G" &amp; frmIndex, such as "G3",
    ''' identifies which graph window the print menu targets.
    ''' </summary>
    Private Sub tChart_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TChart.Enter
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_TPF_OPTIM_HOME) Then
            Actualise_Tools()
        End If
        My.Forms.frmGEN_Main.mnuFilePrint.Enabled = True
        My.Forms.frmGEN_Main.mnuFilePrint.Tag = "G" & frmIndex
    End Sub
    ''' <summary>
    ''' Leaving the chart also saves the window bounds through the Deactivate handler.
    ''' </summary>
    Private Sub tChart_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TChart.Leave
        frmGEN_Graph_XY_Deactivate(eventSender, eventArgs)
        My.Forms.frmGEN_Main.mnuFilePrint.Enabled = False
    End Sub
    ''' <summary>
    ''' A right click activates the scroll tool at iToolScroll. Any other button opens the
    ''' display-settings form on tab 1 for this graph. On Error Resume Next lets each failing step
    ''' be skipped.
    ''' </summary>
    Private Sub tChart_OnClickAxis(ByVal eventSender As Object, ByVal eventArgs As AxTeeChart.ITChartEvents_OnClickAxisEvent)

On Error Resume Next
        Indice = frmIndex
        If eventArgs.button = TeeChart.EMouseButton.mbRight Then
            Scroll_On = True : TChart.Tools.Item(iToolScroll).Active = True
        Else
            TChart.Tools.Item(iToolScroll).Active = False

            GEN_Defaut.Navigation.SStab = 1
            If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
                ' A settings form bound to another graph is closed and Indice is set to this
                ' graph. Visibility is then tested again, so the form is either re-activated or
                ' shown fresh.
                If Not My.Forms.frmGEN_DisplayGraph_XY.frmIndex = frmIndex Then
                    My.Forms.frmGEN_DisplayGraph_XY.Close() : Indice = frmIndex
                End If
            End If
            If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
                My.Forms.frmGEN_DisplayGraph_XY.Activate()
                My.Forms.frmGEN_DisplayGraph_XY.SSTab1.SelectedIndex = 1
            Else
                ' Flag_Initialization is raised around Show and notFirstTime and lowered before
                ' the tab is selected and the frames are refreshed.
                GEN_Defaut.Navigation.Flag_Initialization = True
                My.Forms.frmGEN_DisplayGraph_XY.Show()
                My.Forms.frmGEN_DisplayGraph_XY.notFirstTime()
                GEN_Defaut.Navigation.Flag_Initialization = False
                My.Forms.frmGEN_DisplayGraph_XY.SSTab1.SelectedIndex = 1
                My.Forms.frmGEN_DisplayGraph_XY.Actualise_Frames()
            End If
            GEN_Defaut.Navigation.SStab = 1

            If GEN_Defaut.VAR_DisplayGraph_XY(frmIndex).NbAxesY > 1 Then
            End If

        End If

    End Sub
    ''' <summary>
    ''' Does the same as a non-right axis click, but selects tab 0 through SStab. Any error jumps
    ''' straight to the end of the handler.
    ''' </summary>
    Private Sub tChart_OnDblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TChart.DoubleClick
On Error GoTo error_handler

        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = True
        Indice = frmIndex
        GEN_Defaut.Navigation.SStab = 1

        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
            If Not My.Forms.frmGEN_DisplayGraph_XY.frmIndex = frmIndex Then
                My.Forms.frmGEN_DisplayGraph_XY.Close() : Indice = frmIndex
            End If
        End If
        If GEN_Defaut.Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) Then
            ' SStab is changed to 0 here, after the earlier assignment of 1, so the settings form
            ' opens on its first tab.
            GEN_Defaut.Navigation.SStab = 0
            My.Forms.frmGEN_DisplayGraph_XY.Activate()
        Else
            GEN_Defaut.Navigation.Flag_Initialization = True
            My.Forms.frmGEN_DisplayGraph_XY.Show()
            My.Forms.frmGEN_DisplayGraph_XY.notFirstTime()
            GEN_Defaut.Navigation.Flag_Initialization = False

            My.Forms.frmGEN_DisplayGraph_XY.Actualise_Frames()
            GEN_Defaut.Navigation.SStab = 0
        End If
        GEN_Defaut.Navigation.Flag_ModifGraph_TeeChart = False

        Exit Sub
error_handler:
    End Sub
End Class
