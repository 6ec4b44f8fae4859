' Edits the four parameters a, b, c and alpha of a "modified hyperbolic" analytical fit for the
' data set chosen by the shared Indice, converting between SI values kept in VAR_HyperbolicFit and
' the display units of VAR_InfoGraph_EditPoints. Validate_Renamed reads the text boxes into SI
' initial values, copies them to the final values, then calls Actualise_Format and
' Actualise_Frames to redisplay them in display units. The shared Navigation.Flag_ActualiseFrames
' is set while controls are filled by code, so the check box and Validating handlers ignore the
' events this triggers. Calculate runs Select_Moteur with Navigation.Fit_Asked raised, First Guess
' derives starting values from three data points, and Accept turns the final values into the new
' initial ones.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmGEN_Fit_Hyperbolic
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Holds the Indice current when the form loaded, so the form stays tied to one data set even
	''' when other forms change the global Indice.
	''' </summary>
	Dim frmIndex As Integer 'd'index au cas ou on a chargé plus de parametres
	
	''' <summary>
	''' On every focus or activation the global Indice is set back to this form's data set, so every
	''' later VAR_*(Indice) access in this form reads the right entry.
	''' </summary>
	Private Sub frmGEN_Fit_Hyperbolic_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus, Me.Activated
		Indice = frmIndex
	End Sub
	
	Private Sub frmGEN_Fit_Hyperbolic_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
        ' Modifier bits sit above bit 16 of KeyData; dividing by &H10000 brings Shift, Control and
        ' Alt down to 1, 2 and 4, and the And 7 below keeps only those three. Example: Ctrl+A
        ' gives KeyData &H20041, so Shift is 2.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Navigation.Flag_KeyCode = KeyCode
        Navigation.Flag_KeyShift = Shift And 7
    End Sub
    Private Sub frmGEN_Fit_Hyperbolic_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Releasing any key clears both shared flags, whichever key was pressed.
        Navigation.Flag_KeyCode = 0
        Navigation.Flag_KeyShift = 0
    End Sub
    Private Sub frmGEN_Fit_Hyperbolic_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Lets the form's KeyDown and KeyUp see keys before the focused control does, so the
		' Navigation key flags are kept for every control on the form.
		KeyPreview = True
		
		' Position comes from the application's stored settings, 135 and 0 when none are saved;
		' the key text contains "(indice)" literally, so every data set shares one stored
		' position.
		Me.Left = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_HyperbolicFit(indice)Left", 135))
		
		Me.Top = CSng(GetSetting(My.Application.Info.Title, "Settings_v8", "var_HyperbolicFit(indice)Top", 0))
		
		Width = 281
		Height = 512
		
		' Pulls the form back when the saved position would put it past the main window. Example:
		' Top 700 with Main_Height 800 gives 866 > 800, so Top becomes 20.
		If Top + 166 > GEN_Info.Main_Height Then
			Top = 20
		End If
		
		If Left + 66 > GEN_Info.Main_Width Then
			Left = 66
		End If
		
		BackColor = Color_EditFit
		PictureEquation.BackColor = Color_EditFit
		PictureGraph.BackColor = Color_EditFit
		checkHyper_a_Fit.BackColor = Color_EditFit
		checkHyper_b_Fit.BackColor = Color_EditFit
		checkHyper_c_Fit.BackColor = Color_EditFit
		CheckHyper_alpha_Fit.BackColor = Color_EditFit
		CheckAll.BackColor = Color_EditFit
		cmdCalculate.BackColor = Color_Calculate
		cmdAccept.BackColor = Color_Accept
        txtHyper_a_Final.BackColor = Color_Read_Only
        txtHyper_b_Final.BackColor = Color_Read_Only
        txtHyper_c_Final.BackColor = Color_Read_Only
        txtHyper_alpha_Final.BackColor = Color_Read_Only
		' Must be stored before Actualise_Frames is called, since that method exits when Indice
		' differs from frmIndex.
		frmIndex = Indice
		
		Text = VAR_InfoProperties(Indice).Name
		
		' Marks this form as open so FormClosed and other code can test it in
		' Navigation.Feuille_Visible.
		Navigation.Feuille_Visible(FORM_GEN_FIT_HYPERBOLIC) = True
		
	End Sub
	
	Private Sub frmGEN_Fit_Hyperbolic_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		' Only a normal-state window has a Left and Top worth saving; minimized or maximized
		' positions are skipped.
		If Not (WindowState = System.Windows.Forms.FormWindowState.Minimized) And Not (WindowState = System.Windows.Forms.FormWindowState.Maximized) Then
            SaveSetting(My.Application.Info.Title, "Settings_v8", "var_HyperbolicFit(indice)Left", Me.Left)
            SaveSetting(My.Application.Info.Title, "Settings_v8", "var_HyperbolicFit(indice)Top", Me.Top)
        End If
		
		Navigation.Feuille_Visible(FORM_GEN_FIT_HYPERBOLIC) = False
		' The edit-points graph of this data set is hidden only when the edit-points form is not
		' also open.
		If Not Navigation.Feuille_Visible(FORM_GEN_EDITPOINTS) Then
			If VAR_DisplayGraph_EditPoints(Indice).Visible Then
				VAR_DisplayGraph_EditPoints(Indice).Visible = False
				' GEN_Efface_GraphEditPoints runs with Indice at -1, and the old value is put back
				' right after so later code still sees this form's data set.
				Dim SaveIndice As Integer = Indice
				Indice = -1
				GEN_Efface_GraphEditPoints()
				Indice = SaveIndice
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Pushes the state of CheckAll to each enabled parameter box; disabled boxes keep their own
	''' state. The flag stops each box's handler from calling Actualise_Check_Box, which would
	''' otherwise reset CheckAll from the partly changed boxes after the first one changed.
	''' </summary>
	Private Sub CheckAll_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckAll.CheckStateChanged
		If Navigation.Flag_Initialization Then
			Exit Sub
		End If
		If Not Navigation.Flag_ActualiseFrames Then
			Navigation.Flag_ActualiseFrames = True
			If checkHyper_a_Fit.Enabled Then
				checkHyper_a_Fit.CheckState = CheckAll.CheckState
			End If
			If checkHyper_b_Fit.Enabled Then
				checkHyper_b_Fit.CheckState = CheckAll.CheckState
			End If
			If checkHyper_c_Fit.Enabled Then
				checkHyper_c_Fit.CheckState = CheckAll.CheckState
			End If
			If CheckHyper_alpha_Fit.Enabled Then
				CheckHyper_alpha_Fit.CheckState = CheckAll.CheckState
			End If
			Navigation.Flag_ActualiseFrames = False
		End If
	End Sub
	
	''' <summary>
	''' Each of the four parameter boxes routes to Actualise_Check_Box so CheckAll follows them.
	''' </summary>
	Private Sub checkHyper_a_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkHyper_a_Fit.CheckStateChanged
		If Navigation.Flag_Initialization Then
			Exit Sub
		End If
		Actualise_Check_Box()
	End Sub
	Private Sub CheckHyper_alpha_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckHyper_alpha_Fit.CheckStateChanged
		If Navigation.Flag_Initialization Then
			Exit Sub
		End If
		Actualise_Check_Box()
	End Sub
	Private Sub checkHyper_b_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkHyper_b_Fit.CheckStateChanged
		If Navigation.Flag_Initialization Then
			Exit Sub
		End If
		Actualise_Check_Box()
	End Sub
	Private Sub checkHyper_c_Fit_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles checkHyper_c_Fit.CheckStateChanged
		If Navigation.Flag_Initialization Then
			Exit Sub
		End If
		Actualise_Check_Box()
	End Sub
	
	''' <summary>
	''' Makes the fitted (final) values the starting values for the next fit.
	''' </summary>
	Private Sub cmdAccept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccept.Click
		With VAR_HyperbolicFit(Indice)
			.a_Initial_SI = .a_SI
			.b_Initial_SI = .b_SI
			.c_Initial_SI = .c_SI
			
			.Alpha_Initial_SI = .Alpha_SI
		End With
		' Storing the current formats first lets Actualise_Frames redisplay with the same formats
		' it reads back.
		Actualise_Format()
		Actualise_Frames()
	End Sub
	
	Private Sub cmdCalculate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalculate.Click
		' Validation first commits the typed values to the SI fields, and it also resets the final
		' values to the initial ones before the engine runs; Fit_Asked is raised only for the
		' duration of Select_Moteur.
		Validate_Renamed()
		Navigation.Fit_Asked = True
		Select_Moteur()
		Navigation.Fit_Asked = False
	End Sub
	
	Private Sub cmdFirstGuess_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFirstGuess.Click
		Fit_Hyperbolic_First_Guess()
	End Sub
	
	Private Sub cmdvalidate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidate.Click
		' The Validating handlers and this button do nothing while Flag_ActualiseFrames is set, so
		' text written by Actualise_Frames is not read back mid-update.
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_Renamed()
	End Sub
	
	Private Sub txtHyper_a_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHyper_a_Final.Validating
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_Renamed()
	End Sub
	Private Sub txtHyper_a_initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHyper_a_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_Renamed()
	End Sub
	''' <summary>
	''' Selecting the whole text on entry lets typing replace the old value.
	''' </summary>
	Private Sub txtHyper_a_initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHyper_a_Initial.Enter
		SelectAllText(ActiveControl)
	End Sub
	Private Sub txtHyper_alpha_Final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHyper_alpha_Final.Validating
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_Renamed()
	End Sub
	Private Sub txtHyper_alpha_Initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHyper_alpha_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_Renamed()
	End Sub
	Private Sub txtHyper_alpha_Initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHyper_alpha_Initial.Enter
		SelectAllText(ActiveControl)
	End Sub
	Private Sub txtHyper_b_final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHyper_b_Final.Validating
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_Renamed()
	End Sub
	Private Sub txtHyper_b_initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHyper_b_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_Renamed()
	End Sub
	Private Sub txtHyper_b_initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHyper_b_Initial.Enter
		SelectAllText(ActiveControl)
	End Sub
	Private Sub txtHyper_c_final_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHyper_c_Final.Validating
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_Renamed()
	End Sub
	Private Sub txtHyper_c_initial_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtHyper_c_Initial.Validating
		If Navigation.Flag_ActualiseFrames Then
			Exit Sub
		End If
		Validate_Renamed()
	End Sub
	Private Sub txtHyper_c_initial_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHyper_c_Initial.Enter
		SelectAllText(ActiveControl)
	End Sub
	
	
	''' <summary>
	''' Unchecked is 0 and Checked is 1, so a sum of 4 means all four are checked; the comparison
	''' gives -1 for True, and negating it gives 1 (Checked). Example: three checked boxes sum to 3,
	''' the test is False and CheckAll becomes 0.
	''' </summary>
	Private Sub Actualise_Check_Box()
        If Navigation.Flag_ActualiseFrames = False Then
            Navigation.Flag_ActualiseFrames = True
            CheckAll.CheckState = -CInt(checkHyper_a_Fit.CheckState + checkHyper_b_Fit.CheckState + checkHyper_c_Fit.CheckState + CheckHyper_alpha_Fit.CheckState = 4)
            Navigation.Flag_ActualiseFrames = False
        End If
    End Sub
	
	''' <summary>
	''' Each text box's AccessibleDescription holds the format string Actualise_Frames last used for
	''' it; copying them into the _F fields keeps those formats for the next display.
	''' </summary>
	Public Sub Actualise_Format()
		With VAR_HyperbolicFit(Indice)
            .a_Initial_F = txtHyper_a_Initial.AccessibleDescription
            .a_Final_F = txtHyper_a_Final.AccessibleDescription
            .b_Initial_F = txtHyper_b_Initial.AccessibleDescription
            .b_Final_F = txtHyper_b_Final.AccessibleDescription
            .c_Initial_F = txtHyper_c_Initial.AccessibleDescription
            .c_Final_F = txtHyper_c_Final.AccessibleDescription
            .Alpha_Initial_F = txtHyper_alpha_Initial.AccessibleDescription
            .Alpha_Final_F = txtHyper_alpha_Final.AccessibleDescription
		End With
		
	End Sub
	
	''' <summary>
	''' Converts SI values to display units: a uses the X unit as value / UnitXFactor - UnitXshift,
	''' b the same with the Y unit, c is divided by UnitXFactor ^ alpha * UnitYFactor, and alpha is
	''' shown unchanged. Nothing changes when Indice is 0 or belongs to another form.
	''' </summary>
	Public Sub Actualise_Frames()
		Dim UnitXFactor As Double
		Dim UnitYFactor As Double
		Dim UnitXshift As Double
		Dim UnitYshift As Double
		
		Dim UnitMessage As String = ""
		UnitMessage = "error in unit factor, will continue with 1 check the definition of units"
		
		Dim valsng As Double
		
		If Indice = 0 Then
			Exit Sub
		ElseIf Indice <> frmIndex Then 
			Exit Sub
		End If
		
		Navigation.Flag_ActualiseFrames = True
		
		
		With VAR_InfoGraph_EditPoints(Indice)
			' A unit factor not above 1E-30, including zero or a negative value, is replaced by 1
			' after a message; shifts are used as stored.
			If .UnitXFactor > 1.0E-30 Then
				UnitXFactor = .UnitXFactor
			Else
				MsgBox(UnitMessage)
				UnitXFactor = 1
			End If
			If .UnitYFactor > 1.0E-30 Then
				UnitYFactor = .UnitYFactor
			Else
				MsgBox(UnitMessage)
				UnitYFactor = 1
			End If
			UnitXshift = .UnitXshift
			UnitYshift = .UnitYshift
		End With
		
		With VAR_HyperbolicFit(Indice)
			
			checkHyper_a_Fit.CheckState = -CInt(.a_Fit)
			' Inverse of the conversion in Validate_Renamed. Example: a_Initial_SI 0.5,
			' UnitXFactor 0.001 and shift 0 display as 500.
			valsng = .a_Initial_SI / UnitXFactor - UnitXshift
			txtHyper_a_Initial.Text = Format(valsng, .a_Initial_F)
            txtHyper_a_Initial.AccessibleDescription = .a_Initial_F
            valsng = .a_SI / UnitXFactor - UnitXshift
			txtHyper_a_Final.Text = Format(valsng, .a_Final_F)
            txtHyper_a_Final.AccessibleDescription = .a_Final_F
            checkHyper_b_Fit.CheckState = -CInt(.b_Fit)
			valsng = .b_Initial_SI / UnitYFactor - UnitYshift
			txtHyper_b_Initial.Text = Format(valsng, .b_Initial_F)
            txtHyper_b_Initial.AccessibleDescription = .b_Initial_F
            valsng = .b_SI / UnitYFactor - UnitYshift
			txtHyper_b_Final.Text = Format(valsng, .b_Final_F)
            txtHyper_b_Final.AccessibleDescription = .b_Final_F
			checkHyper_c_Fit.CheckState = -CInt(.c_Fit)
			' Initial c uses the initial alpha and final c the final alpha, each with its own
			' exponent.
			valsng = .c_Initial_SI / (UnitXFactor ^ .Alpha_Initial_SI * UnitYFactor)
			txtHyper_c_Initial.Text = Format(valsng, .c_Initial_F)
            txtHyper_c_Initial.AccessibleDescription = .c_Initial_F
            valsng = .c_SI / (UnitXFactor ^ .Alpha_SI * UnitYFactor)
			txtHyper_c_Final.Text = Format(valsng, .c_Final_F)
            txtHyper_c_Final.AccessibleDescription = .c_Final_F
            CheckHyper_alpha_Fit.CheckState = -CInt(.Alpha_Fit)
			txtHyper_alpha_Initial.Text = Format(.Alpha_Initial_SI, .Alpha_Initial_F)
            txtHyper_alpha_Initial.AccessibleDescription = .Alpha_Initial_F
            txtHyper_alpha_Final.Text = Format(.Alpha_SI, .Alpha_Final_F)
            txtHyper_alpha_Final.AccessibleDescription = .Alpha_Final_F
            ' A VB Boolean True is -1, so -CInt gives 1 (Checked) only when all four Fit flags are
            ' True.
            CheckAll.CheckState = -CInt(.a_Fit And .b_Fit And .c_Fit And .Alpha_Fit)
		End With
		
		Navigation.Flag_ActualiseFrames = False
	End Sub
	
	
	''' <summary>
	''' Needs at least 3 points; takes the first, a middle pivot and the last point, passes them to
	''' GEN_CalculFit_PreHyperbolic, and on success stores a, b, c as final values with alpha fixed
	''' at 1.
	''' </summary>
	Private Sub Fit_Hyperbolic_First_Guess()
		Dim dummy(3) As Double
		Dim X(3) As Double
		Dim Y(3) As Double
		Dim nbvals As Integer
		Dim pivot As Integer
		Dim flg As Boolean
		
		' Commits the text boxes first; the final values it writes are then overwritten by the
		' guess when it succeeds.
		Validate_Renamed()
		
		With VAR_HyperbolicFit(Indice)
			
			nbvals = VAR_EditPoints(Indice).NbPoints
			
			If nbvals < 3 Then
				MsgBox("Need at least 3 points.")
			Else
				
				If nbvals > 3 Then
					' Pivot is the lower half of the count, 1-based like the point columns.
					' Example: 10 points give 5, 7 points give Int(3.5) = 3; with exactly 3 points
					' the middle one, 2, is used.
					pivot = Int(0.5 * nbvals)
				Else
					pivot = 2
				End If

                ' Values_SI row 1 holds X and row 2 holds Y; the second index is the point number.
                X(1) = VAR_EditPoints(Indice).Values_SI(1, 1)
				Y(1) = VAR_EditPoints(Indice).Values_SI(2, 1)
				
                X(2) = VAR_EditPoints(Indice).Values_SI(1, pivot)
				Y(2) = VAR_EditPoints(Indice).Values_SI(2, pivot)
				
                X(3) = VAR_EditPoints(Indice).Values_SI(1, nbvals)
				Y(3) = VAR_EditPoints(Indice).Values_SI(2, nbvals)
				
				GEN_CalculFit_PreHyperbolic(X(1), X(2), X(3), Y(1), Y(2), Y(3), dummy(1), dummy(2), dummy(3), True, True, True, flg)
				' Only the final values change here; Accept must be pressed to make them the
				' starting values.
				If flg Then
					.a_SI = dummy(1)
					.b_SI = dummy(2)
					.c_SI = dummy(3)
					.Alpha_SI = 1
				Else
					MsgBox("Erreur in calculation. Check the following:" & vbCrLf & "y(n)-y(1)<>0 and x(n)-x(1)<>0.")
					' Leaves before redisplay, so the form still shows the values Validate_Renamed
					' wrote.
					Exit Sub
				End If
				
				' Shows the guessed values, then redraws the edit-points graph with them.
				Actualise_Frames()
				
				GEN_Lance_Graph_EditPoints()
				
			End If
			
		End With
		
	End Sub
	
	''' <summary>
	''' Reads the four initial values and Fit flags from the controls into SI, resets each final
	''' value to its initial value, tags the data set as "modified hyperbolic", turns on its
	''' analytical curve when none is shown, then redisplays through Actualise_Format and
	''' Actualise_Frames.
	''' </summary>
	Public Sub Validate_Renamed()
		Dim UnitXFactor, UnitYFactor As Double
		Dim UnitXshift As Double
		Dim UnitYshift As Double
		
		Dim UnitMessage As String = ""
		
		Dim valsng As Double
		Dim change As Boolean = False
		' Any CDbl failure on empty or non-numeric text jumps to the handler; fields assigned
		' before the failing box keep their new values.
		On Error GoTo Error_Handler
		
		Navigation.Modif = True
		
		' With Indice 0 nothing is read; only the cursor is reset, though Navigation.Modif has
		' already been set.
		If Indice = 0 Then
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Sub
		Else
			UnitMessage = "error in unit factor, will continue with 1 check the definition of units"
			With VAR_InfoGraph_EditPoints(Indice)
				If .UnitXFactor > 1.0E-30 Then
					UnitXFactor = .UnitXFactor
				Else
					MsgBox(UnitMessage)
					UnitXFactor = 1
				End If
				If .UnitYFactor > 1.0E-30 Then
					UnitYFactor = .UnitYFactor
				Else
					MsgBox(UnitMessage)
					UnitYFactor = 1
				End If
				UnitXshift = .UnitXshift
				UnitYshift = .UnitYshift
			End With
		End If
		
		With VAR_HyperbolicFit(Indice)
			
			' Checked (1) negates to -1, VB's True value, and Unchecked gives 0 (False).
			.a_Fit = -checkHyper_a_Fit.CheckState
			valsng = CDbl(txtHyper_a_Initial.Text)
			' Example: UnitXFactor 0.001, shift 0 and text 500 give 0.5, the value
			' Actualise_Frames turns back into 500.
			.a_Initial_SI = UnitXFactor * (valsng + UnitXshift)
			
			.b_Fit = -checkHyper_b_Fit.CheckState
			valsng = CDbl(txtHyper_b_Initial.Text)
			.b_Initial_SI = UnitYFactor * (valsng + UnitYshift)
			
			.c_Fit = -checkHyper_c_Fit.CheckState
			valsng = CDbl(txtHyper_c_Initial.Text)
            ' c is stored as UnitXFactor ^ alpha * UnitYFactor * value. With UnitXFactor 2,
            ' UnitYFactor 3, alpha 1 and text 5, c_Initial_SI is 30. The alpha used is the one
            ' typed in the alpha box, the same one Actualise_Frames shows c with.
            .c_Initial_SI = ((UnitXFactor ^ CDbl(txtHyper_alpha_Initial.Text)) * UnitYFactor) * valsng
			
			.Alpha_Fit = -CheckHyper_alpha_Fit.CheckState
			.Alpha_Initial_SI = CDbl(txtHyper_alpha_Initial.Text)
			
			'default final values
			.a_SI = .a_Initial_SI
			.b_SI = .b_Initial_SI
			.c_SI = .c_Initial_SI
			
			.Alpha_SI = .Alpha_Initial_SI
			
			Navigation.Feuille_Nb = 86
			
			VAR_InfoProperties(Indice).Analytical_Type = "modified hyperbolic"
			
			' When none of the three analytical display flags is on, the main analytical curve is
			' switched on with CodeLP 2; otherwise CodeLP is set to 2 only if it is 0, keeping any
			' other code already chosen.
			If Not VAR_DisplayGraph_EditPoints(Indice).Analytical And Not VAR_DisplayGraph_EditPoints(Indice).Analytical_Ref And Not VAR_DisplayGraph_EditPoints(Indice).Analytical_NonRef Then
				VAR_DisplayGraph_EditPoints(Indice).Analytical = True
				VAR_DisplayGraph_EditPoints(Indice).Analytical_CodeLP = 2
			Else
				If VAR_DisplayGraph_EditPoints(Indice).Analytical_CodeLP = 0 Then
					VAR_DisplayGraph_EditPoints(Indice).Analytical_CodeLP = 2
				End If
			End If
			
			' Formats are stored before redisplay so Actualise_Frames keeps the formats the boxes
			' already had.
			Actualise_Format()
			Actualise_Frames()
		End With
		
		Exit Sub
		
Error_Handler: 
		' Only the message is shown; the redisplay is skipped, so the boxes keep the text that was
		' typed.
		MsgBox("error: missing or nonnumeric data")
	End Sub
End Class
