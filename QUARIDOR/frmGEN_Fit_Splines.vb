' Dialog that edits the spline-fit settings of the graph selected by the shared Indice, converting
' between the SI values stored in VAR_splinesfit and the user units of the edit-points graph.
' Actualise_Frames copies the record into the controls while Flag_ActualiseFrames is raised, so
' the change events it fires do nothing. The control handlers call Validate_Renamed, which reads
' the controls back into the record, converts units and ends by calling Actualise_Format and
' Actualise_Frames to redisplay. The Calculate button validates, runs the fit through
' Select_Moteur and opens tables of knots and coefficients. Option Compare Text makes the string
' comparisons here, such as constraint names and window titles, ignore case.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmGEN_Fit_Splines
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Graph index captured at load time. It ties this window to one graph, and Actualise_Frames
    ''' refuses to refresh when the shared Indice differs from it.
    ''' </summary>
    Dim frmIndex As Integer 'index to know if indice has changed
    ''' <summary>
    ''' Handles both GotFocus and Activated. Switching back to this window from another graph's
    ''' window therefore makes the shared Indice point at this form's graph again before any of its
    ''' other handlers run.
    ''' </summary>
    Private Sub frmGEN_Fit_Splines_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus, Me.Activated

        Indice = frmIndex ' windows has changed

    End Sub

    Private Sub frmGEN_Fit_Splines_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData holds the key code in its low 16 bits and the Shift, Control and Alt modifiers
        ' as &H10000, &H20000 and &H40000. Integer division by &H10000 moves them to 1, 2 and 4,
        ' and And 7 below keeps just those bits, so Ctrl+Shift gives 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' The pressed key and modifiers are published in shared Navigation flags for other code to
        ' read. KeyPreview, set at load, lets the form see keys aimed at its child controls.
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
    End Sub
    Private Sub frmGEN_Fit_Splines_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Releasing any key clears both flags, so a combination is reported only between its
        ' KeyDown and the next KeyUp.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
    Private Sub frmGEN_Fit_Splines_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' -----------------------------------------------------------
        ' ________________________________
        ' Initialisation fonction
        Dim Ctrl_Control As Control
        ' KeyPreview makes the form's KeyDown and KeyUp handlers run before the focused control
        ' receives the key.
        Me.KeyPreview = True
        ' __________________________________
        '---Initialize location
        Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "VAR_splinesfitLeft", CStr(135)))
        ' The position comes from the application settings written on close, falling back to 135
        ' and 0 when nothing has been saved yet.
        Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "VAR_splinesfitTop", CStr(0)))
        '__________________________________________________
        ' dimensionssizing when opening
        Me.Width = 229
        Me.Height = 609
        ' A saved position beyond the main window's size is pulled back in: Top becomes 20 when
        ' Top plus 166 exceeds Main_Height, and Left becomes 66 when Left plus 66 exceeds
        ' Main_Width.
        If Me.Top + 166 > GEN_Info.Main_Height Then Me.Top = 20
        If Me.Left + 66 > GEN_Info.Main_Width Then Me.Left = 66
        Me.BackColor = Color_EditFit
        ' Radio buttons and check boxes take the form colour at the top level and one level down
        ' inside group boxes; controls nested deeper keep their own colour.
        For Each Ctrl_Control In Me.Controls
            If TypeOf Ctrl_Control Is RadioButton Or TypeOf Ctrl_Control Is CheckBox Then Ctrl_Control.BackColor = Me.BackColor

            If TypeOf Ctrl_Control Is GroupBox Then
                Ctrl_Control.BackColor = Me.BackColor
                For Each Ctrl_Control2 As Control In Ctrl_Control.Controls
                    If TypeOf Ctrl_Control2 Is RadioButton Or TypeOf Ctrl_Control2 Is CheckBox Then Ctrl_Control2.BackColor = Me.BackColor
                Next Ctrl_Control2
            End If
        Next Ctrl_Control
        ' Set after the colour loop so the Calculate button keeps its own colour.
        cmdCalculate.BackColor = Color_Calculate

        UpdateFrameFont(Me)
        '
        ' ___________________
        frmIndex = Indice
        Me.Text = VAR_InfoProperties(Indice).Name
        Navigation.Feuille_Visible(FORM_GEN_FIT_SPLINES) = True
        '_______________________________________
    End Sub
    '
    Private Sub frmGEN_Fit_Splines_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' -----------------------------------------------------------
        ' Do not save the position if the form is minimized or maximized.
        If Not (Me.WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (Me.WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
            ' Only a normal-state position is stored, so the coordinates of a minimized or
            ' maximized window are never written back as the next start position.
            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "VAR_splinesfitLeft", CStr(Me.Left))
            Call SaveSetting(My.Application.Info.Title, "Settings_v8", "VAR_splinesfitTop", CStr(Me.Top))

        End If
        ' The flag is cleared first so the checks below, and other code, see this window as
        ' closed.
        Navigation.Feuille_Visible(FORM_GEN_FIT_SPLINES) = False
        ' The edit-points graph of this index is hidden only when the edit-points window is not
        ' open, so it stays on screen while that window remains open.
        If Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) = False Then
            If VAR_DisplayGraph_EditPoints(Indice).Visible Then
                VAR_DisplayGraph_EditPoints(Indice).Visible = False
                ' Indice is set to -1 only for the duration of GEN_Efface_GraphEditPoints and is
                ' then restored, so code running after the close still sees the same graph index.
                Dim tmpIndice As Integer = Indice
                Indice = -1
                Call GEN_Efface_GraphEditPoints()
                Indice = tmpIndice
            End If
        End If
        ' The multi-spline window, when open, is closed together with this one.
        If Navigation.Feuille_Visible(FORM_GEN_FIT_SPLINES_MULTI) Then
            frmGEN_Fit_Splines_Multi.Close()
        End If
        '_______________________________________

    End Sub

    Private Sub cboCurvature_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCurvature.TextChanged
        ' Both guards matter. Flag_ActualiseFrames is raised while Actualise_Frames writes the
        ' controls; without it, each write would fire this event and call Validate_Renamed, which
        ' calls Actualise_Frames again. Flag_Initialization skips the work while forms are being
        ' set up.
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub cboSlope_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSlope.TextChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkcurvature_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkCurvature.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub CheckDefault_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckDefault.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' Checking Default puts the record into default mode, and Actualise_Frames then replaces
        ' the record with a clone of VAR_SplinesFit_Default and shows it. This handler does not
        ' call Validate_Renamed, because that would clear the flag again.
        If CheckDefault.CheckState = 1 Then
            VAR_splinesfit(Indice).Default_Renamed = True
        Else
            VAR_splinesfit(Indice).Default_Renamed = False
        End If
        ' Refreshes straight away, so the controls change as soon as the box is ticked or cleared.
        Call Actualise_Frames()
    End Sub

    Private Sub checkFirstPointDeriv_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkFirstPointDeriv.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkFirstPointValue_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkFirstPointValue.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checklastPointDeriv_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checklastPointDeriv.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkLastPointValue_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLastPointValue.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkLogScale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkLogScale.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub
    Private Sub checkLogScale_reverse_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChecklogScale_reverse.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkTable_Coeff_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkTable_Coeff.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub checkTable_Knots_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkTable_Knots.CheckStateChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        Call Validate_Renamed()
    End Sub

    Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
        ' Calculate ignores Flag_ActualiseFrames but not Flag_Initialization. The controls are
        ' validated first, so the fit runs on what is shown on screen.
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        Call Validate_Renamed()
        ' CYD_Calculate checks Indice itself and returns for index 0.
        Call CYD_Calculate()
EventExitSub:
        Exit Sub
    End Sub

    Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
        If Navigation.Flag_Initialization Then Exit Sub
        ' Leaving default mode explicitly makes the values in the controls, rather than the stored
        ' defaults, become the record.
        VAR_splinesfit(Indice).Default_Renamed = False
        Call Validate_Renamed()
    End Sub

    Private Sub optionFirstPointdata_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionFirstPointdata.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        ' CheckedChanged fires for the button being cleared as well as for the one being set.
        ' Testing Checked through the late-bound sender makes validation run once, for the newly
        ' selected option.
        If eventSender.Checked Then
            Call Validate_Renamed()
        End If
    End Sub

    Private Sub optionFirstPointValue_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionFirstPointValue.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            Call Validate_Renamed()
        End If
    End Sub

    Private Sub optionLastPointData_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLastPointData.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            Call Validate_Renamed()
        End If
    End Sub

    Private Sub optionLastPointValue_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionLastPointValue.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            Call Validate_Renamed()
        End If
    End Sub

    Private Sub optionNoConstrain_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionNoConstrain.CheckedChanged
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        If Navigation.Flag_Initialization Then Exit Sub
        If eventSender.Checked Then
            Call Validate_Renamed()
        End If
    End Sub

    ''' <summary>
    ''' Text boxes validate when focus leaves them, so each edit is stored and the whole form
    ''' redisplayed once per exit rather than once per keystroke.
    ''' </summary>
    Private Sub txtBase_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtBase.Validating
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        If Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
    End Sub

    Private Sub txtBase_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBase.Enter
        Dim Ctrl_Control As Control
        ' Selects the whole entry on focus so typing replaces it. The control is then assigned
        ' back to ActiveControl so focus stays on it.
        Ctrl_Control = Me.ActiveControl
        Call SelectAllText(Ctrl_Control)
        ' Assign the active control back to the form's ActiveControl property
        Me.ActiveControl = Ctrl_Control
    End Sub


    Private Sub txtDegree_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        If Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
    End Sub

    Private Sub txtDegree_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Ctrl_Control As Control
        Ctrl_Control = Me.ActiveControl
        Call SelectAllText(Ctrl_Control)
        Me.ActiveControl = Ctrl_Control
    End Sub
    Private Sub txtFirstPointDeriv_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFirstPointDeriv.Validating
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        If Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
    End Sub

    Private Sub txtFirstPointDeriv_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFirstPointDeriv.Enter
        Dim Ctrl_Control As Control
        Ctrl_Control = Me.ActiveControl
        Call SelectAllText(Ctrl_Control)
        Me.ActiveControl = Ctrl_Control
    End Sub

    Private Sub txtFirstPointValue_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFirstPointValue.Validating
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        If Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
    End Sub

    Private Sub txtFirstPointValue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFirstPointValue.Enter
        Dim Ctrl_Control As Control
        Ctrl_Control = Me.ActiveControl
        Call SelectAllText(Ctrl_Control)
        Me.ActiveControl = Ctrl_Control
    End Sub

    Private Sub txtFirstSlopeRange_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFirstSlopeRange.Validating
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        If Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
    End Sub

    Private Sub txtFirstSlopeRange_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFirstSlopeRange.Enter
        Dim Ctrl_Control As Control
        Ctrl_Control = Me.ActiveControl
        Call SelectAllText(Ctrl_Control)
        Me.ActiveControl = Ctrl_Control
    End Sub

    ''' <summary>
    ''' Unlike most text boxes here, this one is validated even while Flag_ActualiseFrames is set.
    ''' Cancel is read before validation and written back after it, so the event's Cancel value is
    ''' left as it was on entry.
    ''' </summary>
    Private Sub txtFormat_coeff_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFormat_Coeff.Validating
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        Dim Cancel As Boolean = eventArgs.Cancel
        Call Validate_Renamed()
        eventArgs.Cancel = Cancel
EventExitSub:
    End Sub

    Private Sub txtFormat_coeff_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFormat_Coeff.Enter
        Dim Ctrl_Control As Control
        Ctrl_Control = Me.ActiveControl
        Call SelectAllText(Ctrl_Control)
        Me.ActiveControl = Ctrl_Control
    End Sub

    Private Sub txtFormat_Knots_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtFormat_Knots.Validating
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        Dim Cancel As Boolean = eventArgs.Cancel
        Call Validate_Renamed()
        eventArgs.Cancel = Cancel
EventExitSub:
    End Sub

    Private Sub txtFormat_Knots_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFormat_Knots.Enter
        Dim Ctrl_Control As Control
        Ctrl_Control = Me.ActiveControl
        Call SelectAllText(Ctrl_Control)
        Me.ActiveControl = Ctrl_Control
    End Sub

    ''' <summary>
    ''' Attached to ValueChanged rather than Validating. Every change of the knot count therefore
    ''' stores the settings and redraws the form, not only leaving the control.
    ''' </summary>
    Private Sub txtKnots_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKnots.ValueChanged
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        If Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
    End Sub

    Private Sub txtKnots_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKnots.Enter
        Dim Ctrl_Control As Control
        Ctrl_Control = Me.ActiveControl
        Call SelectAllText(Ctrl_Control)
        Me.ActiveControl = Ctrl_Control
    End Sub

    Private Sub txtLastPointDeriv_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLastPointDeriv.Validating
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        If Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
    End Sub

    Private Sub txtLastPointDeriv_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLastPointDeriv.Enter
        Dim Ctrl_Control As Control
        Ctrl_Control = Me.ActiveControl
        Call SelectAllText(Ctrl_Control)
        Me.ActiveControl = Ctrl_Control
    End Sub

    Private Sub txtlastpointValue_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtlastpointValue.Validating
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        If Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
    End Sub

    Private Sub txtlastpointValue_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlastpointValue.Enter
        Dim Ctrl_Control As Control
        Ctrl_Control = Me.ActiveControl
        Call SelectAllText(Ctrl_Control)
        Me.ActiveControl = Ctrl_Control
    End Sub

    Private Sub txtLastSlopeRange_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtLastSlopeRange.Validating
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        If Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
    End Sub

    Private Sub txtLastSlopeRange_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLastSlopeRange.Enter
        Dim Ctrl_Control As Control
        Ctrl_Control = Me.ActiveControl
        Call SelectAllText(Ctrl_Control)
        Me.ActiveControl = Ctrl_Control
    End Sub
    Private Sub txtLevel_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        If Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
    End Sub

    Private Sub txtLevel_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Ctrl_Control As Control
        Ctrl_Control = Me.ActiveControl
        Call SelectAllText(Ctrl_Control)
        Me.ActiveControl = Ctrl_Control
    End Sub

    ''' <summary>
    ''' Min and max are entered in user units; Validate_Renamed converts them to SI with the graph's
    ''' unit factor and shift.
    ''' </summary>
    Private Sub txtMiniMaxi_X_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtMiniMaxi_X.Validating
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        If Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
    End Sub

    Private Sub txtMiniMaxi_Y_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtMiniMaxi_Y.Validating
        If Navigation.Flag_Initialization Then GoTo EventExitSub
        If Navigation.Flag_ActualiseFrames Then GoTo EventExitSub
        Call Validate_Renamed()
EventExitSub:
    End Sub
    ' new format_ decision on unit changed ----------------------------------------
    Sub Actualise_Format()
        ' The number format of each displayed value is kept in its text box's
        ' AccessibleDescription. This copies all eight back into the record, so the formats
        ' survive the redisplay that follows in Validate_Renamed.
        With VAR_splinesfit(Indice)
            .MinMax_X_Given_F = Me.txtMiniMaxi_X.AccessibleDescription
            .MinMax_Y_Given_F = Me.txtMiniMaxi_Y.AccessibleDescription
            .FirstPoint_Value_Given_F = Me.txtFirstPointValue.AccessibleDescription
            .FirstPoint_Deriv_Given_F = Me.txtFirstPointDeriv.AccessibleDescription
            .FirstPoint_Deriv_Range_Given_F = Me.txtFirstSlopeRange.AccessibleDescription
            .LastPoint_Value_Given_F = Me.txtlastpointValue.AccessibleDescription
            .LastPoint_Deriv_Given_F = Me.txtLastPointDeriv.AccessibleDescription
            .LastPoint_Deriv_Range_Given_F = Me.txtLastSlopeRange.AccessibleDescription

        End With
    End Sub
    'New format --------------------------------------------
    '
    Public Sub Actualise_Frames()
        '
        ' -----------------------------------
        Dim ValueX As Double
        Dim NbEditPoints As Integer
        Dim ValueTXT As String = ""
        '
        ' __________________________________________________
        ' actualisation des cadres de dialogue
        ' Indice 0 means no graph is selected. A different Indice means another graph's window is
        ' current, so this form is not refreshed.
        If Indice = 0 Then Exit Sub
        If Indice <> frmIndex Then Exit Sub
        ' From here to the end of the method the flag stays up, so control events fired by the
        ' writes below return at once; it is lowered on the last line.
        Navigation.Flag_ActualiseFrames = True
        ' -----------------------------------
        ' resultats pour affichage
        ' -----------------------------------
        ' facteur pour unite de user vers SI
        ValueTXT = "error in unit factor, will continue with 1 can be corrected by redifining units on graph"
        ' Unit factors convert between the graph's user units and SI. A factor at or below 1e-30
        ' is treated as missing: it is reported and replaced by 1, so the divisions below never
        ' use zero. The same guard appears in Validate_Renamed and both table builders.
        Dim InfoEdit As InfoGraph = VAR_InfoGraph_EditPoints(Indice)
        Dim UnitXFactor, UnitYFactor, UnitXshift, UnitYshift As Double 'coefficients for unit compared to SI
        If InfoEdit.UnitXFactor > 1.0E-30 Then
            UnitXFactor = InfoEdit.UnitXFactor
        Else
            MsgBox(ValueTXT)
            UnitXFactor = 1
        End If
        If InfoEdit.UnitYFactor > 1.0E-30 Then
            UnitYFactor = InfoEdit.UnitYFactor
        Else
            MsgBox(ValueTXT)
            UnitYFactor = 1
        End If
        UnitXshift = InfoEdit.UnitXshift
        UnitYshift = InfoEdit.UnitYshift
        With VAR_splinesfit(Indice)
            ' A record with no visible knots is taken as never set up and replaced by a clone of
            ' the defaults. A record in default mode is likewise reloaded from the defaults on
            ' every refresh, so edits stick only once default mode is off.
            If .NbNoeudsVisibles = 0 Then
                VAR_splinesfit(Indice) = VAR_SplinesFit_Default(Indice).Clone
                .Default_Renamed = True
            End If
            '
            If .Default_Renamed Then
                VAR_splinesfit(Indice) = VAR_SplinesFit_Default(Indice).Clone
            End If
            ' A VB True is -1, so negating CInt gives 1 (Checked) for True and 0 (Unchecked) for
            ' False. Every check box here uses the same idiom.
            CheckDefault.CheckState = -CInt(.Default_Renamed)
            ' The point count is refreshed from the edit-points data on each redisplay;
            ' CYD_Calculate tests this count against its large-data limit.
            .NbPoints = VAR_EditPoints(Indice).NbPoints
            ' ________________________________
            checkLogScale.CheckState = -CInt(.LogScale)
            ' A base at or below 1.0001 is not shown; the record's base is reset to 2 instead, the
            ' default named in Validate_Renamed's error text.
            If .Base > 1.0001 Then
                txtBase.Text = Format(.Base, "0.00##############")
            Else
                .Base = 2.0
            End If
            ChecklogScale_reverse.CheckState = -CInt(.Logscale_Reverse)
            txtDegree.Text = Format(.Degree, "0")
            txtKnots.Text = Format(.NbNoeudsVisibles, "0")
            ' All four constraint options are cleared before one is set. A TypeContrainte that
            ' matches no case therefore leaves no option checked, Validate_Renamed then stores an
            ' empty type, and CYD_Calculate refuses to fit with an empty type.
            optionNoConstrain.Checked = False
            optionMinimum.Checked = False
            optionMaximum.Checked = False
            optionMonotonuous.Checked = False
            Select Case .TypeContrainte
                Case "no constrain"
                    optionNoConstrain.Checked = True
                Case "minimum"
                    optionMinimum.Checked = True
                Case "maximum"
                    optionMaximum.Checked = True
                Case "monotonuous"
                    optionMonotonuous.Checked = True
            End Select
            txtLevel.Text = Format(.Level_Contraintes, "0")
            ' different formats for precision of display
            If .MinMax_X_Given_F = "" Then
                ' An empty format string falls back to three decimals, and the same default is
                ' applied to every value format below.
                .MinMax_X_Given_F = "0.000"
            End If
            If .MinMax_Y_Given_F = "" Then
                .MinMax_Y_Given_F = "0.000"
            End If
            ' Stored values are SI; the display value is SI divided by the factor, minus the
            ' shift, which is the inverse of Validate_Renamed. With factor 1000 and shift 0, 2500
            ' is shown as 2.500.
            ValueX = .MinMax_X_Given / UnitXFactor - UnitXshift
            txtMiniMaxi_X.Text = Format(ValueX, .MinMax_X_Given_F)
            ' new format ------------------------------------------------------
            txtMiniMaxi_X.AccessibleDescription = .MinMax_X_Given_F
            ' ______________________________________________________________
            ValueX = .MinMax_Y_Given / UnitYFactor - UnitYshift
            txtMiniMaxi_Y.Text = Format(ValueX, .MinMax_Y_Given_F)
            ' new format ------------------------------------------------------
            txtMiniMaxi_Y.AccessibleDescription = .MinMax_Y_Given_F
            ' ______________________________________________________________
            ' forme dela premiere et derniere derivee
            ' curvature part
            checkCurvature.CheckState = -CInt(.Check_Curvature)
            ' Empty slope and curvature types default to "> 0" in both the record and the combo
            ' boxes.
            If .TypeSlope = "" Then
                .TypeSlope = "> 0"
            End If
            cboSlope.Text = .TypeSlope
            If .TypeCurvature = "" Then
                .TypeCurvature = "> 0"
            End If
            cboCurvature.Text = .TypeCurvature
            ' _____________________________________________________________________
            NbEditPoints = VAR_EditPoints(Indice).NbPoints
            '   first point part
            checkFirstPointValue.CheckState = -CInt(.Check_FirstPoint_Value)
            ' With the data option, the first value is read from the edit points at Values_SI(2,
            ' 1) and the box is disabled. With the value option, the stored given value is shown
            ' and can be edited.
            optionFirstPointdata.Checked = False
            optionFirstPointValue.Checked = False
            Select Case .TypeFirstPoint
                Case "data"
                    optionFirstPointdata.Checked = True
                    txtFirstPointValue.Enabled = False
                    ' extract value from data
                    If NbEditPoints > 1 Then
                        ValueX = VAR_EditPoints(Indice).Values_SI(2, 1)
                    End If
                Case "value"
                    optionFirstPointValue.Checked = True
                    txtFirstPointValue.Enabled = True
                    ValueX = .FirstPoint_Value_Given
            End Select
            If .FirstPoint_Value_Given_F = "" Then
                .FirstPoint_Value_Given_F = "0.000"
            End If
            ' Whichever source was chosen, the value is converted from SI to user y units in the
            ' same way as the min and max.
            ValueX = ValueX / UnitYFactor - UnitYshift

            txtFirstPointValue.Text = Format(ValueX, .FirstPoint_Value_Given_F)
            ' new format
            txtFirstPointValue.AccessibleDescription = .FirstPoint_Value_Given_F
            ' different formats for dtisplay of slopes
            If .FirstPoint_Deriv_Given_F = "" Then
                .FirstPoint_Deriv_Given_F = "0.000"
            End If
            checkFirstPointDeriv.CheckState = -CInt(.Check_FirstPoint_Deriv)
            ' Slopes are scaled by the x factor over the y factor, since a slope is y over x. With
            ' an x factor of 1 and a y factor of 1000, an SI slope of 500 is shown as 0.5.
            ValueX = (.FirstPoint_Deriv_Given * UnitXFactor) / UnitYFactor
            txtFirstPointDeriv.Text = Format(ValueX, .FirstPoint_Deriv_Given_F)

            ' new format
            txtFirstPointderiv.AccessibleDescription = .FirstPoint_Deriv_Given_F
            ' ______________________________________________________________
            ' different formats for display of slopes
            If .FirstPoint_Deriv_Range_Given_F = "" Then
                .FirstPoint_Deriv_Range_Given_F = "0.000"
            End If
            ' A range below 1e-10, including zero or a negative value, is replaced by 0.1. Ranges
            ' are shown without unit conversion.
            If .FirstPoint_Deriv_Range_Given < 0.0000000001 Then
                .FirstPoint_Deriv_Range_Given = 0.1
            End If
            txtFirstSlopeRange.Text = Format((.FirstPoint_Deriv_Range_Given), .FirstPoint_Deriv_Range_Given_F)
            ' new format
            txtFirstSlopeRange.AccessibleDescription = .FirstPoint_Deriv_Range_Given_F
            ' ______________________________________________________________
            '   last point part
            checkLastPointValue.CheckState = -CInt(.Check_LastPoint_Value)
            ' The last point mirrors the first point, but reads the last edit point's value when
            ' the data option is chosen.
            optionLastPointData.Checked = False
            optionLastPointValue.Checked = False
            Select Case .TypeLastPoint
                Case "data"
                    optionLastPointData.Checked = True
                    txtlastpointValue.Enabled = False
                    ' extract value from data
                    If NbEditPoints > 1 Then
                        ' Index NbEditPoints is the last point, since NbEditPoints holds the point count.
                        ValueX = VAR_EditPoints(Indice).Values_SI(2, NbEditPoints)
                    End If
                Case "value"
                    optionLastPointValue.Checked = True
                    txtlastpointValue.Enabled = True
                    ValueX = .LastPoint_Value_Given
            End Select
            If .LastPoint_Value_Given_F = "" Then
                .LastPoint_Value_Given_F = "0.000"
            End If
            ValueX = ValueX / UnitYFactor - UnitYshift

            txtlastpointValue.Text = Format(ValueX, .LastPoint_Value_Given_F)
            ' new format
            txtlastpointvalue.AccessibleDescription = .LastPoint_Value_Given_F
            ' ______________________________________________________________
            If .LastPoint_Deriv_Given_F = "" Then
                .LastPoint_Deriv_Given_F = "0.000"
            End If
            checklastPointDeriv.CheckState = -CInt(.Check_LastPoint_Deriv)
            ValueX = (.LastPoint_Deriv_Given * UnitXFactor / (UnitYFactor))
            txtLastPointDeriv.Text = Format(ValueX, .LastPoint_Deriv_Given_F)

            ' new format
            txtLastPointDeriv.AccessibleDescription = .LastPoint_Deriv_Given_F
            ' ______________________________________________________________
            If .LastPoint_Deriv_Range_Given_F = "" Then
                .LastPoint_Deriv_Range_Given_F = "0.000"
            End If
            If .LastPoint_Deriv_Range_Given < 0.0000000001 Then
                .LastPoint_Deriv_Range_Given = 0.1
            End If
            txtLastSlopeRange.Text = Format((.LastPoint_Deriv_Range_Given), .LastPoint_Deriv_Range_Given_F)
            ' new format
            txtLastSlopeRange.AccessibleDescription = .LastPoint_Deriv_Range_Given_F
            ' knots and coeffs formats
            ' ______________________________________________________________
            If .TableFormat_Knots_F = "" Then
                ' Table formats are only displayed here. An empty one shows 0.000 in the box, and
                ' Validate_Renamed then stores that text back into the record.
                txtFormat_Knots.Text = "0.000"
            Else
                txtFormat_Knots.Text = .TableFormat_Knots_F
            End If
            If .TableFormat_Coeff_F = "" Then
                txtFormat_Coeff.Text = "0.000"
            Else
                txtFormat_Coeff.Text = .TableFormat_Coeff_F
            End If

        End With
        ' Lowered only after every control is written, so events from the last writes are still
        ' ignored.
        Navigation.Flag_ActualiseFrames = False
    End Sub

    ''' <summary>
    ''' Runs a fit for the current graph, with a confirmation step for large data, and then rebuilds
    ''' the result tables. cmdCalculate_Click calls Validate_Renamed first, so the record matches
    ''' the controls.
    ''' </summary>
    Private Sub CYD_Calculate()
        '
        ' -----------------------------------
        Dim File, Titre As Object
        Dim Reponse As Object
        Dim BigFile As Boolean = False
        '
        If Indice = 0 Then Exit Sub
        '
        With VAR_splinesfit(Indice)
            ' Above 50000 points the user is asked once per session. No or Cancel stops the fit;
            ' Yes sets FlagBigFile_Warning, so the question is not repeated for later fits.
            If Not Navigation.FlagBigFile_Warning And .NbPoints > 50000 Then
                File = "the number of points is large: " & CStr(.NbPoints) & " . Depending of your computer, that can introduce a fatal error in calculation. Save your project before continuing. " & vbCrLf & "In case of error: Ctrl-Maj-Del to exit " & vbCrLf & " Do you want to continue?"
                Titre = vbYesNoCancel + vbQuestion
                Reponse = MsgBox(File, Titre, "splines fit")
                Select Case Reponse
                    Case MsgBoxResult.No
                        Exit Sub
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select
                Navigation.FlagBigFile_Warning = True
            End If
        End With
        '
        With VAR_splinesfit(Indice)
            ' An empty constraint type means no constraint option was checked at the last
            ' validation, so the fit is refused.
            If .TypeContrainte = "" Then
                MsgBox("error: one type of constrain must be selected")
                Exit Sub
            End If
            '
            Navigation.Fit_Asked = True
            ' Fit_Asked is raised only around Select_Moteur and is lowered as soon as that call
            ' returns.
            Navigation.Fit_Asked = True
            Call Select_Moteur()
            Navigation.Fit_Asked = False
        End With
        '
        With VAR_splinesfit(Indice)

            ' Both tables are rebuilt after each fit. Each builder first closes older windows with
            ' the same title and reopens one only if its check box is ticked.
            Call LanceTable_Knots()
            Call LanceTable_Coeff()
        End With
        '
    End Sub

    ''' <summary>
    ''' Shows the fitted spline coefficients of the current graph in a new frmGEN_Table window,
    ''' titled with the graph name plus " coefficients".
    ''' </summary>
    Private Sub LanceTable_Coeff()
        '
        ' -----------------------------------
        Dim String1 As String 'Name_Graph
        Dim Title As String
        Dim Boucle_Table1, Boucle_Table2, NbPoints As Integer
        Dim TableInstance As frmGEN_Table
        Dim UnitXFactor, UnitYFactor, UnitXshift, UnitYshift As Double 'coefficients for unit compared to SI
        Dim ValueY As Double
        '
        If Indice = 0 Then GoTo FinFOnction
        ' __________________________________
        ' conversion du nom du dessin
        String1 = VAR_InfoProperties(Indice).Name
        Title = String1 & " coefficients"
        ' Makes up to seven passes, each closing at most one open form whose title matches. Exit
        ' For after a close avoids using a shifted index, and the next pass catches further
        ' duplicates: with three matching tables open, three passes close them and the remaining
        ' four find nothing.
        For Boucle_Table1 = 1 To 7
            For Boucle_Table2 = System.Windows.Forms.Application.OpenForms.Count - 1 To 0 Step -1
                String1 = (System.Windows.Forms.Application.OpenForms.Item(Boucle_Table2).Text)
                ' Under Option Compare Text, this title match ignores case.
                If String1 = Title Then
                    System.Windows.Forms.Application.OpenForms.Item(Boucle_Table2).Close()
                    Exit For
                End If
            Next Boucle_Table2
        Next Boucle_Table1
        '
        ' __________________________________
        ' cas d'arret
        If Me.checkTable_Coeff.CheckState = System.Windows.Forms.CheckState.Unchecked Then GoTo FinFOnction
        ' ________________________________
        ' lancement de la table
        TableInstance = New frmGEN_Table()
        TableInstance.Text = Title
        ' Flag_Initialization is raised while the table form is shown, so handlers that test it,
        ' like those in this form, return early during its load.
        Navigation.Flag_Initialization = True
        TableInstance.Show()
        Navigation.Flag_Initialization = False
        '
        ' ________________________________
        ' construction du tableau
        ' -----------------------------------
        ' facteur pour unite de user vers SI
        String1 = ""
        String1 = "error in unit factor, will continue with 1 can be corrected by redifining units on graph"
        Dim UnitInfo As InfoGraph = VAR_InfoGraph_EditPoints(Indice)
        If UnitInfo.UnitXFactor > 1.0E-30 Then
            UnitXFactor = UnitInfo.UnitXFactor
        Else
            MsgBox(String1)
            UnitXFactor = 1
        End If
        If UnitInfo.UnitYFactor > 1.0E-30 Then
            UnitYFactor = UnitInfo.UnitYFactor
        Else
            MsgBox(String1)
            UnitYFactor = 1
        End If
        UnitXshift = UnitInfo.UnitXshift
        UnitYshift = UnitInfo.UnitYshift
        With GEN_TableData
            .NbCol = 2
            ' One row per coefficient. With no coefficients, the user is told there is no spline,
            ' and the table window opened above stays without data.
            NbPoints = VAR_splinesfit(Indice).NbCoef
            .NbRow = NbPoints
            If NbPoints = 0 Then
                MsgBox("error: no spline function")
                GoTo FinFOnction
            End If
            ' ReDim gives indices 0 to NbPoints. Rows fill 1 to NbPoints, and index 0 stays empty.
            ReDim .tableau(NbPoints)
            ReDim .header(1)
            .header(0) = "number"
            .header(1) = "coefficients"
            For Boucle_Table1 = 1 To NbPoints
                ' Coefficients are converted with the y unit factor and shift, the same way as y
                ' values, and formatted with the coefficient table format.
                ValueY = VAR_splinesfit(Indice).Coef(Boucle_Table1) / UnitYFactor - UnitYshift
                ' Each row is a tab, the row number, a tab and the formatted value.
                .tableau(Boucle_Table1) = vbTab & CStr(Boucle_Table1) & vbTab & Format(ValueY, VAR_splinesfit(Indice).TableFormat_Coeff_F)
            Next Boucle_Table1
            ' The join starts with the empty element 0, so the text begins with a line break
            ' followed by rows 1 to NbPoints. The whole text is stored back in element 1, which
            ' Join read before the assignment.
            .tableau(1) = Join(.tableau, vbCr)
            ' The header becomes one tab-led line (tab, "number", tab, column name), held in
            ' element 1.
            .header(1) = vbTab & Join(.header, vbTab)
            TableInstance.Actualise_Table(.NbCol, .NbRow, .tableau, .header)
        End With
FinFOnction:
        Exit Sub
    End Sub

    ''' <summary>
    ''' Works like LanceTable_Coeff but for knot positions, under a title ending in " knots", and
    ''' converts each knot with the x unit factor and shift.
    ''' </summary>
    Private Sub LanceTable_Knots()
        '
        ' -----------------------------------
        Dim String1 As String 'Name_Graph
        Dim Title As String
        Dim Boucle_Table1, Boucle_Table2, NbPoints As Integer
        Dim TableInstance As frmGEN_Table
        Dim UnitXFactor, UnitYFactor, UnitXshift, UnitYshift As Double 'coefficients for unit compared to SI
        Dim ValueX, ValueY As Double
        '
        If Indice = 0 Then GoTo FinFOnction
        ' __________________________________
        ' conversion du nom du dessin
        String1 = VAR_InfoProperties(Indice).Name
        Title = String1 & " knots"
        For Boucle_Table1 = 1 To 7
            ' Scans the open forms upward. After a close, Exit For leaves the scan, so the index
            ' shift caused by the close is never used.
            For Boucle_Table2 = 0 To System.Windows.Forms.Application.OpenForms.Count - 1
                String1 = (System.Windows.Forms.Application.OpenForms.Item(Boucle_Table2).Text)
                If String1 = Title Then
                    System.Windows.Forms.Application.OpenForms.Item(Boucle_Table2).Close()
                    Exit For
                End If
            Next Boucle_Table2
        Next Boucle_Table1
        '
        ' __________________________________
        ' cas d'arret
        If Me.checkTable_Knots.CheckState = System.Windows.Forms.CheckState.Unchecked Then GoTo FinFOnction
        ' ________________________________
        ' lancement de la table
        TableInstance = New frmGEN_Table()
        TableInstance.Text = Title
        Navigation.Flag_Initialization = True
        TableInstance.Show()
        Navigation.Flag_Initialization = False
        '
        ' ________________________________
        ' construction du tableau
        ' -----------------------------------
        ' facteur pour unite de user vers SI
        String1 = ""
        String1 = "error in unit factor, will continue with 1 can be corrected by redifining units on graph"

        Dim UnitInfo As InfoGraph = VAR_InfoGraph_EditPoints(Indice)

        If UnitInfo.UnitXFactor > 1.0E-30 Then
            UnitXFactor = UnitInfo.UnitXFactor
        Else
            MsgBox(String1)
            UnitXFactor = 1
        End If
        If UnitInfo.UnitYFactor > 1.0E-30 Then
            UnitYFactor = UnitInfo.UnitYFactor
        Else
            MsgBox(String1)
            UnitYFactor = 1
        End If
        UnitXshift = UnitInfo.UnitXshift
        UnitYshift = UnitInfo.UnitYshift
        With GEN_TableData
            .NbCol = 2
            ' The row count comes from NbNoeuds, not from the NbNoeudsVisibles entered on the
            ' form.
            NbPoints = VAR_splinesfit(Indice).NbNoeuds
            .NbRow = NbPoints
            If NbPoints = 0 Then
                MsgBox("error: no spline function")
                GoTo FinFOnction
            End If
            ReDim .tableau(NbPoints)
            ReDim .header(1)
            .header(0) = "number"
            .header(1) = "knots"
            For Boucle_Table1 = 1 To NbPoints
                ValueX = VAR_splinesfit(Indice).XNoeuds(Boucle_Table1)
                ' Each knot goes through GEN_Calcul_XReal before the SI-to-user conversion on the
                ' next line.
                ValueX = GEN_Calcul_XReal(ValueX)
                ValueY = ValueX / UnitXFactor - UnitXshift
                .tableau(Boucle_Table1) = vbTab & CStr(Boucle_Table1) & vbTab & Format(ValueY, VAR_splinesfit(Indice).TableFormat_Knots_F)
            Next Boucle_Table1
            .tableau(1) = Join(.tableau, vbCr)
            .header(1) = vbTab & Join(.header, vbTab)
            TableInstance.Actualise_Table(.NbCol, .NbRow, .tableau, .header)
        End With
FinFOnction:
        Exit Sub
    End Sub
    '
    Public Sub Validate_Renamed()
        ' Reads every control back into VAR_splinesfit for the current index, converting user
        ' units to SI, then redisplays the form. Any conversion error, such as non-numeric text,
        ' jumps to SortErreur; fields stored before the failing one keep their new values, and the
        ' redisplay is skipped.
        Dim ValueTXT As String
        Dim Value_tmp As Double
        ' -----------------------------------
        On Error GoTo SortErreur
        ' Marks the project as modified and clears Navigation.Moteur. Any edit also leaves default
        ' mode, so the next Actualise_Frames shows these values rather than the defaults.
        Navigation.Modif = True
        Navigation.Moteur = False
        VAR_splinesfit(Indice).Default_Renamed = False
        ' ___________________
        ValueTXT = ""
        ValueTXT = "error in unit factor, will continue with 1 can be corrected by redifining units on graph"
        ' -----------------------------------
        ' facteur pour unite de user vers SI
        Dim InfoEdit As InfoGraph = VAR_InfoGraph_EditPoints(Indice)
        Dim UnitXFactor, UnitYFactor, UnitXshift, UnitYShift As Double
        'coefficients for unit compared to SI
        If InfoEdit.UnitXFactor > 1.0E-30 Then
            UnitXFactor = InfoEdit.UnitXFactor
        Else
            MsgBox(ValueTXT)
            UnitXFactor = 1
        End If
        If InfoEdit.UnitYFactor > 1.0E-30 Then
            UnitYFactor = InfoEdit.UnitYFactor
        Else
            MsgBox(ValueTXT)
            UnitYFactor = 1
        End If
        UnitXshift = InfoEdit.UnitXshift
        UnitYShift = InfoEdit.UnitYshift
        With VAR_splinesfit(Indice)
            ' CBool of the negated CheckState gives True for Checked (1), False for Unchecked (0)
            ' and True for Indeterminate (2).
            .LogScale = CBool(-checkLogScale.CheckState)
            ' The base must exceed 1.0001. Otherwise an error is shown and the method returns
            ' here, after LogScale is stored but before any other field, and without a redisplay.
            If CDbl(txtBase.Text) > 1.0001 Then
                .Base = CDbl(txtBase.Text)
            Else
                ValueTXT = "error: the base for log scale must be >1, (default 2)"
                MsgBox(ValueTXT)
                Exit Sub
            End If
            .Logscale_Reverse = CBool(-ChecklogScale_reverse.CheckState)
            ' CInt rounds decimal text to the nearest integer, sending halves to the even
            ' neighbour, so "2.5" becomes 2. Non-numeric text raises the error handled at
            ' SortErreur.
            .Degree = CInt(txtDegree.Text)
            .NbNoeudsVisibles = CInt(txtKnots.Text)
            .Level_Contraintes = CInt(txtLevel.Text)
            ' Cleared first, so the type stays empty when no option is checked. If several were
            ' checked, the last test (minimum) would win.
            .TypeContrainte = ""
            If optionNoConstrain.Checked Then .TypeContrainte = "no constrain"
            If optionMonotonuous.Checked Then .TypeContrainte = "monotonuous"
            If optionMaximum.Checked Then .TypeContrainte = "maximum"
            If optionMinimum.Checked Then .TypeContrainte = "minimum"
            ' User to SI: add the shift, then multiply by the factor. With shift 0 and factor
            ' 1000, 1.5 is stored as 1500.
            .MinMax_X_Given = (CDbl(txtMiniMaxi_X.Text) + UnitXshift) * UnitXFactor
            .MinMax_Y_Given = (CDbl(txtMiniMaxi_Y.Text) + UnitYShift) * UnitYFactor
            ' Combo texts are stored as they stand; Actualise_Frames replaces them only when they
            ' are empty.
            .TypeSlope = cboSlope.Text
            .TypeCurvature = cboCurvature.Text
            .Check_Curvature = CBool(-checkCurvature.CheckState)
            .Check_FirstPoint_Value = CBool(-checkFirstPointValue.CheckState)
            .Check_FirstPoint_Deriv = CBool(-checkFirstPointDeriv.CheckState)
            .Check_LastPoint_Value = CBool(-checkLastPointValue.CheckState)
            .Check_LastPoint_Deriv = CBool(-checklastPointDeriv.CheckState)
            '   first point part
            If optionFirstPointdata.Checked Then .TypeFirstPoint = "data"
            If optionFirstPointValue.Checked Then .TypeFirstPoint = "value"
            ' A given value is read only when the value check box is ticked and the value option
            ' is chosen. For the data option nothing is stored, because Actualise_Frames reads
            ' that value from the edit points.
            If .Check_FirstPoint_Value = True Then
                Select Case .TypeFirstPoint
                    Case "data"
                    Case "value"
                        Value_tmp = CDbl(txtFirstPointValue.Text)
                        ' Entered value to SI: factor * (value + shift). With factor 1000 and shift
                        ' 0, 2.5 is stored as 2500.
                        .FirstPoint_Value_Given = UnitYFactor * (Value_tmp + UnitYshift)
                End Select
            End If
            ' Slopes are read and stored whether or not their boxes are ticked. The SI slope is
            ' the y factor times the entry over the x factor, so 0.5 with an x factor of 1 and a y
            ' factor of 1000 becomes 500.
            Value_tmp = CDbl(Me.txtFirstPointDeriv.Text)
            ' checking new format display ---------------------------
            .FirstPoint_Deriv_Given = (UnitYFactor * Value_tmp) / UnitXFactor

            ' Ranges are stored as typed, with no unit conversion, matching how Actualise_Frames
            ' shows them.
            .FirstPoint_Deriv_Range_Given = CDbl(Me.txtFirstSlopeRange.Text)
            '   last point part
            If Me.optionLastPointData.Checked Then .TypeLastPoint = "data"
            If Me.optionLastPointValue.Checked Then .TypeLastPoint = "value"
            If .Check_LastPoint_Value Then
                Select Case .TypeLastPoint
                    Case "data"
                    Case "value"
                        Value_tmp = CDbl(Me.txtlastpointValue.Text)
                        .LastPoint_Value_Given = UnitYFactor * (Value_tmp + UnitYshift)
                End Select
            End If
            Value_tmp = CDbl(Me.txtLastPointDeriv.Text)
            .LastPoint_Deriv_Given = (UnitYFactor * Value_tmp) / UnitXFactor
            .LastPoint_Deriv_Range_Given = CDbl(Me.txtLastSlopeRange.Text)
            ' Table format strings are stored as typed and passed to Format by LanceTable_Knots
            ' and LanceTable_Coeff.
            .TableFormat_Knots_F = txtFormat_Knots.Text
            .TableFormat_Coeff_F = txtFormat_Coeff.Text
            ' ----------- new format decision for  Ui graduations-
            Navigation.Feuille_Nb = 14
            ' Tags this graph's analytical type as splines.
            VAR_InfoProperties(Indice).Analytical_Type = "splines"
            ' Actualise_Format must run before Actualise_Frames, so the formats held on the text
            ' boxes are in the record when Actualise_Frames writes them back to the boxes.
            Call Actualise_Format()
            Call Actualise_Frames()
            ' Returns before the error label, so the message is shown only after a failure.
            Exit Sub
        End With
SortErreur:
        ValueTXT = "error: missing or nonnumeric data"
        MsgBox(ValueTXT)
    End Sub
End Class
