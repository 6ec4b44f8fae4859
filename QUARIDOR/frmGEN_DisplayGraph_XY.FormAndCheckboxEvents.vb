' Runs the XY graph display form's lifecycle and reacts to its option controls. Load swaps the
' placeholder panels for new instances held in arrays, restores the saved window position and
' snapshots the graph settings. Change handlers either call Validate_curves, Validate_axes,
' Validate_Table or Validate_General, or write straight into VAR_DisplayGraph_XY(frmIndex) and
' then call Lance_Actualisation. Most handlers first check Navigation.Flag_ActualiseFrames and
' Navigation.Flag_Initialization, so changes the program makes to the controls do not feed back
' into validation. Closing clears the Navigation state and saves the window position.
Option Compare Text
Partial Friend Class frmGEN_DisplayGraph_XY
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Panels placed at design time; Load disposes both and puts the new AxisProperties(0) and
    ''' AxisProperties(1) in their place.
    ''' </summary>
    Private WithEvents AxisProperties0 As AxisProperties
    Private WithEvents AxisProperties1 As AxisProperties
    ''' <summary>
    ''' Disposed in Load and replaced by CurveProperties(0), which takes the same Left as
    ''' tChartCurveList.
    ''' </summary>
    Private WithEvents CurveProperties0 As CurveProperties
    Private WithEvents btnRestoreDefault As System.Windows.Forms.Button
#Region "Code"
#Region "Paramétres_Curves"
    ''' <summary>
    ''' Sets up the guard pattern most handlers below repeat: act only when neither navigation flag
    ''' is set, so only user edits reach validation.
    ''' </summary>
    Private Sub CheckPsensors_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CheckPsensors.CheckStateChanged

		If Not Navigation.Flag_ActualiseFrames Then
			If Not Navigation.Flag_Initialization Then
				Validate_curves()
			End If
		End If
    End Sub
    ''' <summary>
    ''' When Y axes are added, FlagActivateAxisTab marks that the axis panels must be moved onto the
    ''' tab pages; the next activation does this once and then clears the flag.
    ''' </summary>
    Private Sub frmGEN_DisplayGraph_XY_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        Dim X As Integer

        With VAR_DisplayGraph_XY(frmIndex)
            ' The two conditions are joined with And, not AndAlso, so both are evaluated; the
            ' reparenting runs only with more than one Y axis and the flag still set.
            If .NbAxesY > 1 And FlagActivateAxisTab Then
                With SSTabAxeY
                    ' Panels are mapped 1-based to pages 0-based: AxisProperties(1) goes to
                    ' TabPages(0), AxisProperties(2) to TabPages(1). AxisProperties(0) is not
                    ' moved here. The array needs an entry for each index from 1 to
                    ' TabPages.Count.
                    For X = 1 To .TabPages.Count
                        AxisProperties((X)).Parent = SSTabAxeY.TabPages(X - 1)
                    Next X
                End With
                FlagActivateAxisTab = False
            End If
        End With


    End Sub
    ''' <summary>
    ''' KeyPreview makes the form see keys before its child controls, so the key state is known even
    ''' while a control has focus.
    ''' </summary>
    Private Sub frmGEN_DisplayGraph_XY_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData keeps the modifiers in its high bits (Shift &H10000, Control &H20000, Alt
        ' &H40000). Integer division by &H10000 moves them down to 1, 2 and 4. For example, Ctrl+A
        ' gives &H20041 \ &H10000 = 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        Navigation.Flag_KeyCode = KeyCode
        ' Masking with 7 keeps only the Shift, Control and Alt bits. FormClosing checks the stored
        ' value for 2 (Control alone).
        Navigation.Flag_KeyShift = Shift And 7
    End Sub
    ''' <summary>
    ''' Clears the stored key state on key release, so a later close does not act on a modifier that
    ''' is no longer held.
    ''' </summary>
    Private Sub frmGEN_DisplayGraph_XY_KeyUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
    Private Sub frmGEN_DisplayGraph_XY_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        KeyPreview = True
        frmIndex = GEN_Definitions.Indice
        ' Rebuilds the typed control arrays from InitArray. Cast(Of T) throws InvalidCastException
        ' if an element is not of that control type.
        LabelDistanceAxe = GEN_Fonctions.InitArray(Me, "_LabelDistanceAxe_", Nothing).Cast(Of Label)().ToArray()
        LabelTitreAxes = GEN_Fonctions.InitArray(Me, "_LabelTitreAxes_", Nothing).Cast(Of Label)().ToArray()
        Label_Curve_Nb = GEN_Fonctions.InitArray(Me, "_Label_Curve_Nb_", Nothing).Cast(Of Label)().ToArray()
        OptionGradient = GEN_Fonctions.InitArray(Me, "_OptionGradient_", Nothing).Cast(Of RadioButton)().ToArray()
        lblAxesGrid = GEN_Fonctions.InitArray(Me, "_lblAxesGrid_", Nothing).Cast(Of Label)().ToArray()
        lblCurve = GEN_Fonctions.InitArray(Me, "_lblCurve_", Nothing).Cast(Of Label)().ToArray()
        lblExport = GEN_Fonctions.InitArray(Me, "_lblExport_", Nothing).Cast(Of Label)().ToArray()
        lblXY = GEN_Fonctions.InitArray(Me, "_lblXY_", Nothing).Cast(Of Label)().ToArray()
        lblZ = GEN_Fonctions.InitArray(Me, "_lblZ_", Nothing).Cast(Of Label)().ToArray()

        ' Each array starts with only the slots Load fills here: one curve panel, one curve
        ' display and two axis panels (indices 0 and 1).
        ReDim CurveProperties(0)
        ReDim CurvesDisplay(0)
        ReDim AxisProperties(1)

        CurveProperties0.Dispose()

        CurveProperties(0) = New CurveProperties
        CurveProperties(0).Left = tChartCurveList.Left
        _SSTab1_TabPage0.Controls.Add(CurveProperties(0))

        CurvesDisplay0.Dispose()

        CurvesDisplay(0) = New CurvesDisplay
        frameCurves_GEN.Controls.Add(CurvesDisplay(0))

        ' Both positions are read from the design-time axis panel before it is disposed. axFormLoc
        ' adds the tab control's offset to turn the page position into a form position.
        axPageLoc = AxisProperties1.Location
        axFormLoc = AxisProperties1.Location + SSTabAxeY.Location

        AxisProperties0.Dispose()
        AxisProperties1.Dispose()

        AxisProperties(0) = New AxisProperties
        _SSTab1_TabPage1.Controls.Add(AxisProperties(0))
        AxisProperties(1) = New AxisProperties
        _SSTab1_TabPage1.Controls.Add(AxisProperties(1))


        ' The registry key is a literal string; "frmIndex" inside it is not replaced by the index.
        ' If no value is stored, Left defaults to 461 and Top to 0. CSng output is rounded when
        ' assigned to the integer position.
        Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "VAR_DisplayGraph_XY(frmIndex)_XYLeft", 461))
        Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "VAR_DisplayGraph_XY(frmIndex)_XYTop", 0))
        ' The size is fixed on every load, whatever it was before. defaultMe_Height keeps the
        ' starting height.
        Width = 290
        Height = 685
        defaultMe_Height = Height

        ' Pulls a saved position back onto the main window. For example, with Main_Height 800 and
        ' a stored Top of 700, 700 + 166 = 866 > 800, so Top becomes 20.
        If Top + 166 > GEN_Info.Main_Height Then Top = 20
        If Left + 66 > GEN_Info.Main_Width Then Left = 66

        frame_BackColor.BackColor = Color_Graph_XY

        With tChartCurveList
            ' Removes at most one group, the one at index 0, before the curve list is bound to the
            ' graph's chart.
            If frmVAR_Graph_XY(frmIndex).TChart.Series.Groups.Count <> 0 Then
                frmVAR_Graph_XY(frmIndex).TChart.Series.Groups.RemoveAt(0)
            End If
            .Chart = frmVAR_Graph_XY(frmIndex).TChart
            .ShowActiveCheck = False
            .ShowSeriesIcon = False
            .HideEditor()
        End With

        frmWarningScientificNotation.Visible = False
        txtWarning.Text = "For Kr, scientific notation is recommended."
        txtWarning.ForeColor = System.Drawing.Color.Black

        ' Load_Controls runs before the snapshot, so the clone taken next is what
        ' cmdDefault_Cancel restores through Copy_Graph_Properties.
        Load_Controls()
        GEN_DisplayGraph_Sauvegarde = GEN_DisplayGraph_Sauvegarde_XY.Clone

        Text = VAR_InfoProperties(frmIndex).Name
        KeyPreview = True
        Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = True

        SSTab1.SelectedTab = _SSTab1_TabPage0


        ' With the "free" license type, the whole fifth tab page (index 4) is disabled.
        If Company.LicenseType = "free" Then
            _SSTab1_TabPage4.Enabled = False
        End If


    End Sub
    ''' <summary>
    ''' Only a close started by the user resets the Navigation state. Other close reasons leave it
    ''' as it was. Cancel is read and written back unchanged, so the close is never blocked.
    ''' </summary>
    Private Sub frmGEN_DisplayGraph_XY_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Select Case Navigation.Flag_KeyShift
                ' A close while Control alone was recorded from the last KeyDown also calls
                ' GEN_Nettoyage_Ecran_Perm.
                Case 2
                    GEN_Nettoyage_Ecran_Perm()
            End Select
            Navigation.Flag_KeyShift = 0
            Navigation.Flag_DisplayGraph = False
            Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = False
            ' The selected tab index is stored in Navigation.SStab.
            Navigation.SStab = SSTab1.SelectedIndex
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub frmGEN_DisplayGraph_XY_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Puts this form's index back into the shared Indice before the position is saved.
        Indice = frmIndex
        ' The position is saved only in the Normal window state, so minimized or maximized bounds
        ' are never stored.
        If Not WindowState = System.Windows.Forms.FormWindowState.Minimized And Not WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "VAR_DisplayGraph_XY(frmIndex)_XYLeft", CStr(Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "VAR_DisplayGraph_XY(frmIndex)_XYTop", CStr(Top))
        End If
        ' Index 0 is left alone; any other index has its table marked not visible.
        If frmIndex <> 0 Then
            VAR_DisplayGraph_XY(frmIndex).Table_Visible = False
        End If
        Navigation.Feuille_Visible(FORM_GEN_DISPLAYGRAPH_XY) = False
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' The AxisProperties handlers have no Handles clause and run only when attached to a panel's
    ''' events. They check Flag_ActualiseFrames but not Flag_Initialization.
    ''' </summary>
    Public Sub AxisProperties_AutoScaleClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        ' Finds which panel raised the event by its position in the AxisProperties array.
        Dim Index As Short = findIndexInArray(Sender, AxisProperties)

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        ' The auto-scale handler is the only one that stores the panel index in AxisTabIndice
        ' before Validate_axes runs.
        AxisTabIndice = Index
        Validate_axes()
    End Sub
    Public Sub AxisProperties_AxisFontClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim Index As Short = findIndexInArray(Sender, AxisProperties)

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        Validate_axes()
    End Sub
    Public Sub AxisProperties_GridMajorClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim Index As Short = findIndexInArray(Sender, AxisProperties)

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        Validate_axes()
    End Sub
    Public Sub AxisProperties_GridMinorClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim Index As Short = findIndexInArray(Sender, AxisProperties)
        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        Validate_axes()
    End Sub
    Public Sub AxisProperties_HScrollSeparationChange(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim Index As Short = findIndexInArray(Sender, AxisProperties)

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        Validate_axes()
    End Sub
    Public Sub AxisProperties_LogScaleClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim Index As Short = findIndexInArray(Sender, AxisProperties)

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        Validate_axes()
    End Sub
    Public Sub AxisProperties_tickMinorClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim Index As Short = findIndexInArray(Sender, AxisProperties)

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        Validate_axes()
    End Sub
    Public Sub AxisProperties_txtFormatValidate(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim Index As Short = findIndexInArray(Sender, AxisProperties)

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        Validate_axes()
    End Sub
    Public Sub AxisProperties_TxtIncrementValidate(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim Index As Short = findIndexInArray(Sender, AxisProperties)

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        Validate_axes()
    End Sub
    Public Sub AxisProperties_txtMaxValidate(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim Index As Short = findIndexInArray(Sender, AxisProperties)

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        Validate_axes()
    End Sub
    Public Sub AxisProperties_txtMinValidate(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim Index As Short = findIndexInArray(Sender, AxisProperties)

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        Validate_axes()
    End Sub
    Public Sub AxisProperties_UnitClick(ByVal Sender As Object, ByVal e As System.EventArgs)

        Dim Index As Short = findIndexInArray(Sender, AxisProperties)

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        Validate_axes()
    End Sub

    ''' <summary>
    ''' Changing the Z unit goes through Validate_Table, not the curve validation.
    ''' </summary>
    Private Sub cboUnitZ_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cboUnitZ.SelectedIndexChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then
                Validate_Table()
            End If
        End If
    End Sub

    Private Sub checkAnalytical_LogScale_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkAnalytical_LogScale.CheckStateChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then
                Validate_curves()
            End If
        End If
    End Sub
    Private Sub CheckBlocTimes_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CheckBlocTimes.CheckStateChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then
                Validate_curves()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Swapping the axes changes axis settings, so it goes to Validate_axes.
    ''' </summary>
    Private Sub CheckEchangeAxe_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CheckEchangeAxe.CheckStateChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then
                Validate_axes()
            End If
        End If
    End Sub
    Private Sub checkFullWindow_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkFullWindow.CheckStateChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then
                Validate_curves()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the setting directly and redraws with Lance_Actualisation instead of a Validate_
    ''' call.
    ''' </summary>
    Private Sub checkGradient_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkGradient.CheckStateChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then

                With VAR_DisplayGraph_XY(frmIndex)
                    ' CheckState is stored as is: Unchecked 0, Checked 1.
                    .Gradient = checkGradient.CheckState
                    OptionGradient(3).Enabled = .Gradient
                    OptionGradient(2).Enabled = .Gradient
                    OptionGradient(1).Enabled = .Gradient
                    OptionGradient(0).Enabled = .Gradient
                    ' Turning the gradient on also selects option 1 as the default style. Turning
                    ' it off unchecks option 1 and disables all four options.
                    OptionGradient(1).Checked = .Gradient
                End With
                Lance_Actualisation()

            End If
        End If
    End Sub
    Private Sub checkKnots_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkKnots.CheckStateChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then
                ' Flag_Series is set from checkMemory's state, not checkKnots', before the curves
                ' are revalidated.
                Flag_Series = -checkMemory.CheckState
                Validate_curves()
            End If
        End If
    End Sub
    Private Sub CheckLegend_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CheckLegend.CheckStateChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then
                Validate_curves()
            End If
        End If
    End Sub
    Private Sub checkMemory_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkMemory.CheckStateChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then

                ' Negating CheckState turns Checked (1) into -1, the integer value of True, and
                ' Unchecked into 0.
                Flag_Series = -checkMemory.CheckState
                Validate_curves()
            End If
        End If
    End Sub
    Private Sub CheckNoBackColor_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CheckNoBackColor.CheckStateChanged

        ' On Error Resume Next lets any failing statement be skipped, so Lance_Actualisation is
        ' still reached.
        On Error Resume Next

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        ' Only Checked counts as transparent; Unchecked and Indeterminate both set False.
        If CheckNoBackColor.CheckState = System.Windows.Forms.CheckState.Checked Then
            VAR_DisplayGraph_XY(frmIndex).Back_Transparent = True
        Else
            VAR_DisplayGraph_XY(frmIndex).Back_Transparent = False
        End If
        Lance_Actualisation()
    End Sub
    Private Sub checkorigine_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkOrigine.CheckStateChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then
                Validate_curves()
            End If
        End If
    End Sub
    Private Sub checkPanelBorder_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkPanelBorder.CheckStateChanged

        On Error Resume Next

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        ' As with the back color, only the Checked state turns the panel border on.
        If checkPanelBorder.CheckState = System.Windows.Forms.CheckState.Checked Then
            VAR_DisplayGraph_XY(frmIndex).PanelBorder = True
        Else
            VAR_DisplayGraph_XY(frmIndex).PanelBorder = False
        End If
        Lance_Actualisation()
    End Sub
    Private Sub checkReticule_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkReticule.CheckStateChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then
                Validate_curves()
            End If
        End If
    End Sub
    Private Sub checkTable_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkTable.CheckStateChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then
                Validate_Table()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The X and Y unit-in-caption boxes both go through Validate_General.
    ''' </summary>
    Private Sub checkXunitInCaption_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkXunitInCaption.CheckStateChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then
                Validate_General()
            End If
        End If
    End Sub
    Private Sub checkYunitInCaption_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles checkYunitInCaption.CheckStateChanged

        If Not Navigation.Flag_ActualiseFrames Then
            If Not Navigation.Flag_Initialization Then
                Validate_General()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other color buttons, this one checks only Flag_Initialization, so it also runs
    ''' while frames are being refreshed.
    ''' </summary>
    Private Sub cmdBackColor_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdBackColor.Click

        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        ' The dialog's custom palette is reset before it opens, and the dialog starts on the
        ' current swatch color.
        CommonDialog_Color.CustomColors = New Integer() {16645846, 12779006}
        With CommonDialog_Color
            .Color = txtBackColor.BackColor
            ' Cancel returns before Lance_Actualisation, so the graph is not redrawn.
            If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Try
                With txtBackColor
                    .BackColor = CommonDialog_Color.Color
                    VAR_DisplayGraph_XY(frmIndex).BackColor = CommonDialog_Color.Color
                End With
            Catch ex As Exception
                txtBackColor.BackColor = Color_BackColor_Graphs
                VAR_DisplayGraph_XY(frmIndex).BackColor = Color_BackColor_Graphs
            End Try
        End With
        Lance_Actualisation()
    End Sub
    Private Sub cmdpanelColor_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdPanelColor.Click

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        With CommonDialog_Color
            .Color = txtPanelColor.BackColor
            ' The panel color dialog gets a longer custom palette than the other color buttons.
            .CustomColors = New Integer() {16645846, 12779006, 16711680, 255, 10326885}
            If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Try
                txtPanelColor.BackColor = CommonDialog_Color.Color
                VAR_DisplayGraph_XY(frmIndex).PanelColor = CommonDialog_Color.Color
            Catch
                txtPanelColor.BackColor = Color_Graph_XY
                VAR_DisplayGraph_XY(frmIndex).PanelColor = Color_Graph_XY
            End Try
        End With
        Lance_Actualisation()
    End Sub
    Private Sub cmdStartColor_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdStartColor.Click

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        CommonDialog_Color.CustomColors = New Integer() {16645846, 12779006}
        With CommonDialog_Color
            .Color = txtGradient_StartColor.BackColor
            If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Try
                VAR_DisplayGraph_XY(frmIndex).Gradient_StartColor = CommonDialog_Color.Color
                txtGradient_StartColor.BackColor = CommonDialog_Color.Color
            Catch
                VAR_DisplayGraph_XY(frmIndex).Gradient_StartColor = System.Drawing.Color.Orange
                txtGradient_StartColor.BackColor = System.Drawing.Color.Orange
            End Try
        End With
        Lance_Actualisation()
    End Sub
    Private Sub cmdEndColor_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdEndColor.Click

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        CommonDialog_Color.CustomColors = New Integer() {16645846, 12779006}
        With CommonDialog_Color
            .Color = txtGradient_EndColor.BackColor
            If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Try
                VAR_DisplayGraph_XY(frmIndex).Gradient_EndColor = CommonDialog_Color.Color
                txtGradient_EndColor.BackColor = CommonDialog_Color.Color
            Catch
                VAR_DisplayGraph_XY(frmIndex).Gradient_EndColor = System.Drawing.Color.LightYellow
                txtGradient_EndColor.BackColor = System.Drawing.Color.LightYellow
            End Try
        End With
        Lance_Actualisation()
    End Sub
    ''' <summary>
    ''' Restores the settings saved at Load. Order matters: the copy comes first so Actualise_Frames
    ''' shows the restored values, then the graph is redrawn and the series properties are
    ''' reapplied.
    ''' </summary>
    Private Sub cmdDefault_Cancel_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdDefault_Cancel.Click

        If Navigation.Flag_Initialization Then
            Exit Sub
        End If
        Copy_Graph_Properties(VAR_DisplayGraph_XY(frmIndex), GEN_DisplayGraph_Sauvegarde)
        ' Flag_Series is set to True so the restore covers the series as well.
        Flag_Series = True
        Actualise_Frames()
        Lance_Actualisation()

        frmVAR_Graph_XY(frmIndex).Actualise_Series_Properties()
    End Sub
    Private Sub cmdDefault_Caption_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdDefault_Caption.Click

        If Navigation.Flag_ActualiseFrames Then
            Exit Sub
        End If
        If Navigation.Flag_Initialization Then
            Exit Sub
        End If

        ' Clears the three modified flags for the title and axis captions, then redraws the graph
        ' before refreshing the controls.
        With VAR_InfoGraph_XY(frmIndex)
            .Title_Modif_XY = False
            .CaptionX_Modif_XY = False
            .CaptionY_Modif_XY = False
        End With
        Lance_Actualisation()
        Actualise_Frames()
    End Sub
    Private Sub cmdExport_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdExport.Click
        ' GraphExport_File is True only while Graph_Export runs. It is reset only if Graph_Export
        ' returns normally.
        GEN_Info.GraphExport_File = True
        frmVAR_Graph_XY(frmIndex).Graph_Export()
        GEN_Info.GraphExport_File = False
    End Sub

End Class
