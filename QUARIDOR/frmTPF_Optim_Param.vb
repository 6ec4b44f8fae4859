' Edits a set of optimisation parameters held in the shared TPF_Optim record. Actualise_Frames
' copies the record into the text boxes, the default checkbox and the solver combo.
' Validate_Renamed reads the controls back into the record and then redraws them. Validate_Renamed
' runs when a box is validated, when the combo selection changes or when the button is clicked.
' Navigation.Flag_ActualiseFrames is set while the controls are being filled from code, so their
' change events do not write back. Window position is kept in the "Settings_v8" settings between
' sessions, and Navigation.Feuille_Visible records whether the window is open.
Option Compare Text
Option Strict Off
Option Explicit On

Friend Class frmTPF_Optim_Param
	Inherits System.Windows.Forms.Form

	Private Sub frmTPF_Optim_Param_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' The modifier bits of KeyData sit above bit 16, so integer division by &H10000 moves them
		' down to Shift=1, Ctrl=2 and Alt=4, and And 7 keeps only those three. For example,
		' Ctrl+Shift gives &H30000 \ &H10000 = 3.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Navigation.Flag_KeyCode = KeyCode
		Navigation.Flag_KeyShift = Shift And 7
	End Sub
	
	Private Sub frmTPF_Optim_Param_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Releasing any key clears both flags, whichever key was pressed first.
		Navigation.Flag_KeyCode = 0
		Navigation.Flag_KeyShift = 0
	End Sub
	
	Private Sub frmTPF_Optim_Param_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Me.KeyPreview = True
		
		Dim labelArray() As Object
		' Label4 is sized to the array InitArray returns for the "_Label4_" name and then filled
		' from it.
		labelArray = InitArray(Me, "_Label4_", Nothing)
		ReDim Label4(labelArray.Length - 1)
		System.Array.Copy(labelArray, Label4, Label4.Length)
		
        Me.Left = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_ParamLeft", CStr(0))))
		Me.Top = CInt(CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_ParamTop", CStr(0))))
        ' A stored position too near the main window's bottom or right edge is replaced. For
        ' example, Top=600 with Main_Height=800 gives 3100 > 800, so Top becomes 300.
        If Me.Top + 2500 > GEN_Info.Main_Height Then
            Me.Top = 300
        End If
        If Me.Left + 1000 > GEN_Info.Main_Width Then
            Me.Left = 1000
        End If
        ' This fixed size overrides any size set in the designer.
        Me.Width = 235
        Me.Height = 350
        UpdateFrameFont(Me)
        Navigation.Feuille_Visible(FORM_TPF_OPTIM_PARAM) = True
	End Sub
	
    Private Sub frmTPF_Optim_Param_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' The visible flag is cleared only when the user closes the form, not when the application
        ' or Windows closes it.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Navigation.Feuille_Visible(FORM_TPF_OPTIM_PARAM) = False
        End If
        ' The Cancel value read above is written back unchanged, so this handler never blocks the
        ' close.
        eventArgs.Cancel = cancel
    End Sub

    Private Sub frmTPF_Optim_Param_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Position is saved only in the normal window state, so minimized or maximized coordinates
        ' are not restored on the next load.
        If (Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized) And (Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_ParamLeft", CStr(Me.Left))
            SaveSetting(My.Application.Info.Title, "Settings_v8", "TPF_Optim_ParamTop", CStr(Me.Top))
        End If
    End Sub

	Private Sub cboSolverType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboSolverType.SelectedIndexChanged
		' Actualise_Frames clears and refills this combo, which raises this event. Leaving here
		' avoids a nested Validate_Renamed while that refill runs.
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		Validate_Renamed()
	End Sub
	
	Private Sub CheckDefault_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkDefault.CheckStateChanged
		If Navigation.Flag_ActualiseFrames Then Exit Sub
		If Navigation.Flag_Initialization Then Exit Sub
		
		With TPF_Optim
			' Checked (1) and Indeterminate (2) both convert to True. Unchecking only clears the
			' flag and keeps the current values.
			.Parameters_default = CBool(checkDefault.CheckState)
			If .Parameters_default Then
				.MaxIter = .MaxIter_def
				.MaxFunction = .MaxFunction_def
				.Accuracy = .Accuracy_def
				.CT_NbPoints = .CT_NbPoints_def
				.Fit_Scalefactor = .Fit_Scalefactor_def
				.Gradient = .Gradient_def
				.Solver = .Solver_def
			End If
		End With
		Actualise_Frames()
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		Validate_Renamed()
	End Sub
	
	Private Sub txtAccuracy_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtAccuracy.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
	Private Sub txtCT_NbPoints_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtCT_NbPoints.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
	Private Sub txtgradient_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtgradient.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub

    Private Sub txtMaxFunction_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtMaxFunction.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
	Private Sub txtMaxIter_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtMaxIter.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub
	
	Private Sub txtScaleFactor_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtScaleFactor.Validating
        If Navigation.Flag_ActualiseFrames Then Exit Sub
        Validate_Renamed()
    End Sub


    Sub Actualise_Format()
        With TPF_Optim
            ' The display format for each real value is stored in its box's AccessibleDescription.
            ' Actualise_Frames writes these formats back, so they pass between the record and the
            ' controls on every refresh.
            .Accuracy_F = Me.txtAccuracy.AccessibleDescription
            .Fit_Scalefactor_F = Me.txtScaleFactor.AccessibleDescription
            .Gradient_F = Me.txtgradient.AccessibleDescription
        End With
    End Sub

    Sub Actualise_Frames()
        Navigation.Flag_ActualiseFrames = True
        With TPF_Optim
            ' -CInt(True) = 1 (Checked) and -CInt(False) = 0 (Unchecked).
            Me.checkDefault.CheckState = -CInt(.Parameters_default)
            Me.txtMaxIter.Text = Format(.MaxIter, "0")
            Me.txtMaxFunction.Text = Format(.MaxFunction, "0")
            Me.txtAccuracy.Text = Format(.Accuracy, .Accuracy_F)
            Me.txtScaleFactor.Text = Format(.Fit_Scalefactor, .Fit_Scalefactor_F)
            Me.txtgradient.Text = Format(.Gradient, .Gradient_F)
            Me.txtCT_NbPoints.Text = Format(.CT_NbPoints, "0")
            Me.txtAccuracy.AccessibleDescription = .Accuracy_F
            Me.txtScaleFactor.AccessibleDescription = .Fit_Scalefactor_F
            Me.txtgradient.AccessibleDescription = .Gradient_F

            'solver type
            With cboSolverType
                ' The combo is rebuilt on every refresh. Index 0 maps to "NCONF" and index 1 to
                ' "BCNLS". With any other Solver value no case matches, and the combo stays with
                ' no selection after Clear.
                .Items.Clear()
                .Items.Add("Successive quadratic programming")
                .Items.Add("Least Squares method")
            End With
            With TPF_Optim
                Select Case .Solver
                    Case "NCONF"
                        cboSolverType.SelectedIndex = 0
                    Case "BCNLS"
                        cboSolverType.SelectedIndex = 1
                End Select
            End With
        End With

        Navigation.Flag_ActualiseFrames = False
    End Sub

    Sub Validate_Renamed()
        Dim pastemp As Boolean
        ' Modif is set on every call, even when nothing differs.
        Navigation.Modif = True
        ' If a box holds text that CInt or CDbl cannot convert, that assignment is skipped and the
        ' field keeps its old value. Actualise_Frames at the end then puts the stored value back
        ' into the box.
        On Error Resume Next
        With TPF_Optim
            ' Each box is compared with the stored value in its own display format to detect an
            ' edit. For example, stored MaxIter 100 against a box reading "150" gives "150" <>
            ' "100", so defaults are switched off.
            If Me.txtMaxIter.Text <> Format(.MaxIter, "0") Or _
               Me.txtMaxFunction.Text <> Format(.MaxFunction, "0") Or _
               Me.txtAccuracy.Text <> Format(.Accuracy, .Accuracy_F) Or _
               Me.txtScaleFactor.Text <> Format(.Fit_Scalefactor, .Fit_Scalefactor_F) Or _
               Me.txtgradient.Text <> Format(.Gradient, .Gradient_F) Or _
               Me.txtCT_NbPoints.Text <> Format(.CT_NbPoints, "0") Or _
               (cboSolverType.SelectedIndex = 0 And .Solver <> "NCONF") Or _
               (cboSolverType.SelectedIndex = 1 And .Solver <> "BCNLS") Then
                .Parameters_default = False
            End If
            .MaxIter = CInt(Me.txtMaxIter.Text)
            .MaxFunction = CInt(Me.txtMaxFunction.Text)
            .Accuracy = CDbl(Me.txtAccuracy.Text)
            .Fit_Scalefactor = CDbl(Me.txtScaleFactor.Text)
            .Gradient = CDbl(Me.txtgradient.Text)
            .CT_NbPoints = CInt(Me.txtCT_NbPoints.Text)
            ' A SelectedIndex of -1 matches no case and leaves Solver unchanged.
            Select Case cboSolverType.SelectedIndex
                Case 0
                    .Solver = "NCONF"
                Case 1
                    .Solver = "BCNLS"
            End Select
        End With
        ' The formats are read from the boxes before the redraw, so Actualise_Frames formats the
        ' new values with them.
        Call Actualise_Format()
        Call Actualise_Frames()
        Exit Sub
    End Sub
End Class
